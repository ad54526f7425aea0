<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_language
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rdb_us = New System.Windows.Forms.RadioButton()
        Me.rdb_de = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rdb_us
        '
        Me.rdb_us.AutoSize = True
        Me.rdb_us.Checked = True
        Me.rdb_us.Location = New System.Drawing.Point(20, 15)
        Me.rdb_us.Name = "rdb_us"
        Me.rdb_us.TabIndex = 0
        Me.rdb_us.TabStop = True
        Me.rdb_us.Text = "English"
        '
        'rdb_de
        '
        Me.rdb_de.AutoSize = True
        Me.rdb_de.Location = New System.Drawing.Point(20, 40)
        Me.rdb_de.Name = "rdb_de"
        Me.rdb_de.TabIndex = 1
        Me.rdb_de.Text = "Deutsch"
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Location = New System.Drawing.Point(127, 70)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frm_language
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(214, 105)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.rdb_de)
        Me.Controls.Add(Me.rdb_us)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_language"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Language / Sprache"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rdb_us As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_de As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
