<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_transpose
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_instruments1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbo_source = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbo_chords = New System.Windows.Forms.ComboBox()
        Me.lbl_instruments2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_instruments3 = New System.Windows.Forms.Label()
        Me.cbo_playback = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_instruments1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cbo_source)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(451, 87)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Input Settings"
        '
        'lbl_instruments1
        '
        Me.lbl_instruments1.Location = New System.Drawing.Point(231, 50)
        Me.lbl_instruments1.Name = "lbl_instruments1"
        Me.lbl_instruments1.Size = New System.Drawing.Size(208, 33)
        Me.lbl_instruments1.TabIndex = 7
        Me.lbl_instruments1.Text = "Piano, guitar, bass, strings, flute, trombone, c-trumpet, oboe"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Most common instruments:"
        '
        'cbo_source
        '
        Me.cbo_source.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_source.FormattingEnabled = True
        Me.cbo_source.Items.AddRange(New Object() {"C (Concert Pitch)", "C#/Db", "D", "D#/Eb", "E", "F", "F#/Gb", "G", "G#/Ab", "A", "A#/Bb", "B"})
        Me.cbo_source.Location = New System.Drawing.Point(231, 24)
        Me.cbo_source.Name = "cbo_source"
        Me.cbo_source.Size = New System.Drawing.Size(208, 21)
        Me.cbo_source.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(209, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "The chords you entered are transposing in:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.lbl_instruments3)
        Me.GroupBox2.Controls.Add(Me.cbo_playback)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.lbl_instruments2)
        Me.GroupBox2.Controls.Add(Me.cbo_chords)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 105)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(451, 166)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Output Settings"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Show the chords in:"
        '
        'cbo_chords
        '
        Me.cbo_chords.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_chords.FormattingEnabled = True
        Me.cbo_chords.Items.AddRange(New Object() {"C (Concert Pitch)", "C#/Db", "D", "D#/Eb", "E", "F", "F#/Gb", "G", "G#/Ab", "A", "A#/Bb", "B"})
        Me.cbo_chords.Location = New System.Drawing.Point(231, 30)
        Me.cbo_chords.Name = "cbo_chords"
        Me.cbo_chords.Size = New System.Drawing.Size(208, 21)
        Me.cbo_chords.TabIndex = 6
        '
        'lbl_instruments2
        '
        Me.lbl_instruments2.Location = New System.Drawing.Point(231, 56)
        Me.lbl_instruments2.Name = "lbl_instruments2"
        Me.lbl_instruments2.Size = New System.Drawing.Size(208, 33)
        Me.lbl_instruments2.TabIndex = 8
        Me.lbl_instruments2.Text = "Piano, guitar, bass, strings, flute, trombone, c-trumpet, oboe"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(132, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Most common instruments:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Most common instruments:"
        '
        'lbl_instruments3
        '
        Me.lbl_instruments3.Location = New System.Drawing.Point(231, 128)
        Me.lbl_instruments3.Name = "lbl_instruments3"
        Me.lbl_instruments3.Size = New System.Drawing.Size(208, 33)
        Me.lbl_instruments3.TabIndex = 12
        Me.lbl_instruments3.Text = "Piano, guitar, bass, strings, flute, trombone, c-trumpet, oboe"
        '
        'cbo_playback
        '
        Me.cbo_playback.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_playback.FormattingEnabled = True
        Me.cbo_playback.Items.AddRange(New Object() {"C (Concert Pitch)", "C#/Db", "D", "D#/Eb", "E", "F", "F#/Gb", "G", "G#/Ab", "A", "A#/Bb", "B"})
        Me.cbo_playback.Location = New System.Drawing.Point(231, 102)
        Me.cbo_playback.Name = "cbo_playback"
        Me.cbo_playback.Size = New System.Drawing.Size(208, 21)
        Me.cbo_playback.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(118, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Playback the chords in:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(388, 277)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(307, 277)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frm_transpose
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(475, 306)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_transpose"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Transpose"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_instruments1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbo_source As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbo_chords As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_instruments2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl_instruments3 As System.Windows.Forms.Label
    Friend WithEvents cbo_playback As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
