<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_print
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_print))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_instrument = New System.Windows.Forms.TextBox()
        Me.chk_repeat = New System.Windows.Forms.CheckBox()
        Me.chk_barnumbers = New System.Windows.Forms.CheckBox()
        Me.txt_arranger = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_composer = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chk_tempo = New System.Windows.Forms.CheckBox()
        Me.txt_copyright = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.chk_title = New System.Windows.Forms.CheckBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbo_bpl = New System.Windows.Forms.ComboBox()
        Me.chk_pagenumbers = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbl_color = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.lbl_bartext = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_othertext = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Instrument name:"
        '
        'txt_instrument
        '
        Me.txt_instrument.Location = New System.Drawing.Point(130, 74)
        Me.txt_instrument.Name = "txt_instrument"
        Me.txt_instrument.Size = New System.Drawing.Size(177, 20)
        Me.txt_instrument.TabIndex = 1
        '
        'chk_repeat
        '
        Me.chk_repeat.AutoSize = True
        Me.chk_repeat.Checked = True
        Me.chk_repeat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_repeat.Location = New System.Drawing.Point(12, 340)
        Me.chk_repeat.Name = "chk_repeat"
        Me.chk_repeat.Size = New System.Drawing.Size(154, 17)
        Me.chk_repeat.TabIndex = 2
        Me.chk_repeat.Text = "Print repeat/progression list"
        Me.chk_repeat.UseVisualStyleBackColor = True
        '
        'chk_barnumbers
        '
        Me.chk_barnumbers.AutoSize = True
        Me.chk_barnumbers.Checked = True
        Me.chk_barnumbers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_barnumbers.Location = New System.Drawing.Point(12, 363)
        Me.chk_barnumbers.Name = "chk_barnumbers"
        Me.chk_barnumbers.Size = New System.Drawing.Size(108, 17)
        Me.chk_barnumbers.TabIndex = 3
        Me.chk_barnumbers.Text = "Print bar numbers"
        Me.chk_barnumbers.UseVisualStyleBackColor = True
        '
        'txt_arranger
        '
        Me.txt_arranger.Location = New System.Drawing.Point(130, 50)
        Me.txt_arranger.Name = "txt_arranger"
        Me.txt_arranger.Size = New System.Drawing.Size(177, 20)
        Me.txt_arranger.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Arranger name:"
        '
        'txt_composer
        '
        Me.txt_composer.Location = New System.Drawing.Point(130, 26)
        Me.txt_composer.Name = "txt_composer"
        Me.txt_composer.Size = New System.Drawing.Size(177, 20)
        Me.txt_composer.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Composer name:"
        '
        'chk_tempo
        '
        Me.chk_tempo.AutoSize = True
        Me.chk_tempo.Checked = True
        Me.chk_tempo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_tempo.Location = New System.Drawing.Point(12, 387)
        Me.chk_tempo.Name = "chk_tempo"
        Me.chk_tempo.Size = New System.Drawing.Size(133, 17)
        Me.chk_tempo.TabIndex = 8
        Me.chk_tempo.Text = "Print tempo information"
        Me.chk_tempo.UseVisualStyleBackColor = True
        '
        'txt_copyright
        '
        Me.txt_copyright.Location = New System.Drawing.Point(130, 100)
        Me.txt_copyright.Multiline = True
        Me.txt_copyright.Name = "txt_copyright"
        Me.txt_copyright.Size = New System.Drawing.Size(177, 61)
        Me.txt_copyright.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Copyright information:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(364, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Please just leave the fields above blank if you don't want to print its content."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(301, 418)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Print"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(139, 418)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'chk_title
        '
        Me.chk_title.AutoSize = True
        Me.chk_title.Checked = True
        Me.chk_title.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_title.Location = New System.Drawing.Point(12, 317)
        Me.chk_title.Name = "chk_title"
        Me.chk_title.Size = New System.Drawing.Size(66, 17)
        Me.chk_title.TabIndex = 14
        Me.chk_title.Text = "Print title"
        Me.chk_title.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.ShowIcon = False
        Me.PrintPreviewDialog1.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 208)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Bars per line: "
        '
        'cbo_bpl
        '
        Me.cbo_bpl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_bpl.FormattingEnabled = True
        Me.cbo_bpl.Items.AddRange(New Object() {"2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cbo_bpl.Location = New System.Drawing.Point(130, 205)
        Me.cbo_bpl.Name = "cbo_bpl"
        Me.cbo_bpl.Size = New System.Drawing.Size(51, 21)
        Me.cbo_bpl.TabIndex = 16
        '
        'chk_pagenumbers
        '
        Me.chk_pagenumbers.AutoSize = True
        Me.chk_pagenumbers.Checked = True
        Me.chk_pagenumbers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_pagenumbers.Location = New System.Drawing.Point(198, 317)
        Me.chk_pagenumbers.Name = "chk_pagenumbers"
        Me.chk_pagenumbers.Size = New System.Drawing.Size(117, 17)
        Me.chk_pagenumbers.TabIndex = 17
        Me.chk_pagenumbers.Text = "Print page numbers"
        Me.chk_pagenumbers.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(220, 418)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "Preview"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Bar background color:"
        '
        'lbl_color
        '
        Me.lbl_color.BackColor = System.Drawing.Color.Beige
        Me.lbl_color.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_color.Location = New System.Drawing.Point(130, 229)
        Me.lbl_color.Name = "lbl_color"
        Me.lbl_color.Size = New System.Drawing.Size(51, 23)
        Me.lbl_color.TabIndex = 20
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AllowFullOpen = False
        '
        'lbl_bartext
        '
        Me.lbl_bartext.BackColor = System.Drawing.Color.Black
        Me.lbl_bartext.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_bartext.Location = New System.Drawing.Point(130, 254)
        Me.lbl_bartext.Name = "lbl_bartext"
        Me.lbl_bartext.Size = New System.Drawing.Size(51, 23)
        Me.lbl_bartext.TabIndex = 22
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 257)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Bar text color:"
        '
        'lbl_othertext
        '
        Me.lbl_othertext.BackColor = System.Drawing.Color.Black
        Me.lbl_othertext.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_othertext.Location = New System.Drawing.Point(130, 279)
        Me.lbl_othertext.Name = "lbl_othertext"
        Me.lbl_othertext.Size = New System.Drawing.Size(51, 23)
        Me.lbl_othertext.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 282)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Other text color:"
        '
        'frm_print
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 454)
        Me.Controls.Add(Me.lbl_othertext)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lbl_bartext)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lbl_color)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.chk_pagenumbers)
        Me.Controls.Add(Me.cbo_bpl)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chk_title)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txt_copyright)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chk_tempo)
        Me.Controls.Add(Me.txt_composer)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_arranger)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chk_barnumbers)
        Me.Controls.Add(Me.chk_repeat)
        Me.Controls.Add(Me.txt_instrument)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_print"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Lead Sheet"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_instrument As System.Windows.Forms.TextBox
    Friend WithEvents chk_repeat As System.Windows.Forms.CheckBox
    Friend WithEvents chk_barnumbers As System.Windows.Forms.CheckBox
    Friend WithEvents txt_arranger As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_composer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chk_tempo As System.Windows.Forms.CheckBox
    Friend WithEvents txt_copyright As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chk_title As System.Windows.Forms.CheckBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbo_bpl As System.Windows.Forms.ComboBox
    Friend WithEvents chk_pagenumbers As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl_color As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents lbl_bartext As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbl_othertext As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
