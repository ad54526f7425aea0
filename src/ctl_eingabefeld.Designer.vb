<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctl_eingabefeld
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lbl_barnr = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lbl_substyle = New System.Windows.Forms.Label()
        Me.txt_chord = New System.Windows.Forms.TextBox()
        Me.ctx_menü = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.lbl_ta1 = New System.Windows.Forms.Label()
        Me.lbl_ta2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_barnr
        '
        Me.lbl_barnr.BackColor = System.Drawing.Color.Blue
        Me.lbl_barnr.ForeColor = System.Drawing.Color.White
        Me.lbl_barnr.Location = New System.Drawing.Point(0, -1)
        Me.lbl_barnr.Name = "lbl_barnr"
        Me.lbl_barnr.Size = New System.Drawing.Size(27, 17)
        Me.lbl_barnr.TabIndex = 1
        Me.lbl_barnr.Text = "1"
        Me.lbl_barnr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(106, -1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(19, 17)
        Me.Button1.TabIndex = 1
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lbl_substyle
        '
        Me.lbl_substyle.AutoEllipsis = True
        Me.lbl_substyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl_substyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_substyle.Location = New System.Drawing.Point(25, 0)
        Me.lbl_substyle.Name = "lbl_substyle"
        Me.lbl_substyle.Size = New System.Drawing.Size(83, 16)
        Me.lbl_substyle.TabIndex = 2
        Me.lbl_substyle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_chord
        '
        Me.txt_chord.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_chord.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_chord.Location = New System.Drawing.Point(1, 21)
        Me.txt_chord.Name = "txt_chord"
        Me.txt_chord.Size = New System.Drawing.Size(124, 19)
        Me.txt_chord.TabIndex = 0
        '
        'ctx_menü
        '
        Me.ctx_menü.Name = "ctx_menü"
        Me.ctx_menü.ShowImageMargin = False
        Me.ctx_menü.Size = New System.Drawing.Size(36, 4)
        '
        'lbl_ta1
        '
        Me.lbl_ta1.AutoSize = True
        Me.lbl_ta1.BackColor = System.Drawing.Color.LightGray
        Me.lbl_ta1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ta1.Location = New System.Drawing.Point(-2, 16)
        Me.lbl_ta1.Name = "lbl_ta1"
        Me.lbl_ta1.Size = New System.Drawing.Size(0, 13)
        Me.lbl_ta1.TabIndex = 3
        '
        'lbl_ta2
        '
        Me.lbl_ta2.AutoSize = True
        Me.lbl_ta2.BackColor = System.Drawing.Color.LightGray
        Me.lbl_ta2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ta2.Location = New System.Drawing.Point(-2, 30)
        Me.lbl_ta2.Name = "lbl_ta2"
        Me.lbl_ta2.Size = New System.Drawing.Size(0, 13)
        Me.lbl_ta2.TabIndex = 4
        '
        'ctl_eingabefeld
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lbl_ta2)
        Me.Controls.Add(Me.lbl_ta1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txt_chord)
        Me.Controls.Add(Me.lbl_substyle)
        Me.Controls.Add(Me.lbl_barnr)
        Me.DoubleBuffered = True
        Me.Name = "ctl_eingabefeld"
        Me.Size = New System.Drawing.Size(125, 45)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_barnr As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lbl_substyle As System.Windows.Forms.Label
    Friend WithEvents txt_chord As System.Windows.Forms.TextBox
    Friend WithEvents ctx_menü As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents lbl_ta1 As System.Windows.Forms.Label
    Friend WithEvents lbl_ta2 As System.Windows.Forms.Label

End Class
