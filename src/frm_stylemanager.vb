' Lets the user browse the styles in frm_main.Styles, remap each instrument of the current style
' to a General MIDI sound and set its volume. On load, the style list and the labels of the detail
' grid are filled. Copying the main window's selected index then raises SelectedIndexChanged,
' which fills in the details. NewStyleSelected builds the instrument grid and rebuilds
' frm_main.InsRender from the style at frm_main.AktuellerStyleIndex, then calls ResetMixer for the
' volume sliders. The apply buttons write grid choices and slider values back into InsRender,
' which this form and frm_main share.
Imports System.Windows.Forms
Imports Toub.Sound.Midi

Public Class frm_stylemanager
    Dim grd_rows() As DataGridViewRow
    Dim grd_s1() As DataGridViewTextBoxCell
    ''' <summary>
    ''' One combo cell per instrument, at the same index as the instrument's entry in
    ''' frm_main.InsRender.
    ''' </summary>
    Public grd_s2() As DataGridViewComboBoxCell
    ''' <summary>
    ''' Holds the GeneralMidiInstruments names in enum order. The Collection is 1-based, so
    ''' Button2_Click_1 turns position i into sound ID i-1.
    ''' </summary>
    Dim MIDIInstruments As Collection
    Dim lbl_instrument() As Label
    Dim lbl_volume() As Label
    Public tbr_volume() As TrackBar

    ''' <summary>
    ''' Rebuilds one name label, slider and caption per instrument, spaced 35 px apart. For example,
    ''' i=2 puts the labels at y=87 and the slider at y=85. Names come from InsRender, so
    ''' NewStyleSelected must have filled it first.
    ''' </summary>
    Sub ResetMixer()
        pnl_mixer.Controls.Clear()
        ReDim lbl_instrument(0 To frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments.Length - 1)
        ReDim tbr_volume(0 To frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments.Length - 1)
        ReDim lbl_volume(0 To frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments.Length - 1)
        For i = 0 To frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments.Length - 1
            lbl_instrument(i) = New Label
            tbr_volume(i) = New TrackBar
            lbl_volume(i) = New Label
            With lbl_instrument(i)
                .Text = frm_main.InsRender(i).Name
                .Location = New Point(25, 17 + i * 35)
                .AutoSize = False
                .Width = 125
                .Height = 33
                .TextAlign = ContentAlignment.TopRight
            End With
            With lbl_volume(i)
                .Text = "(loud)"
                .Location = New Point(310, 17 + i * 35)
                .AutoSize = False
                .Width = 50
                .Height = 33
                .TextAlign = ContentAlignment.TopLeft
            End With
            With tbr_volume(i)
                .Minimum = 0
                .Maximum = 127
                .AutoSize = False
                .Location = New Point(155, 15 + i * 35)
                .Width = 150
                .Height = 33
                ' Sliders start from the style's stored Velocity, not InsRender.Volume, so a reset
                ' drops volumes applied with Button4. Velocity must stay within 0 to 127, or
                ' setting Value throws.
                .Value = frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments(i).Velocity
                .TickFrequency = 10
                .LargeChange = 10
                .BackColor = Color.White
            End With
            pnl_mixer.Controls.Add(lbl_instrument(i)) : pnl_mixer.Controls.Add(tbr_volume(i)) : pnl_mixer.Controls.Add(lbl_volume(i))
        Next
    End Sub

    Sub NewStyleSelected()
        'Neue Daten aufbereiten
        MIDIInstruments = New Collection
        ' Filled here only, so Button2_Click_1 depends on this method having run.
        For Each ins In [Enum].GetValues(GetType(GeneralMidiInstruments))
            MIDIInstruments.Add(ins.ToString)
        Next

        'Spalte 2 der Instrumenten-Tabelle neu generieren
        grd_instruments.Rows.Clear()
        ReDim grd_rows(0 To frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments.Length - 1)
        ReDim grd_s1(0 To frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments.Length - 1)
        ReDim grd_s2(0 To frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments.Length - 1)
        ' ReDim without Preserve throws away every earlier InsRender entry, including applied
        ' sounds and volumes.
        ReDim frm_main.InsRender(0 To frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments.Length - 1)

        For z = 0 To frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments.Length - 1
            grd_rows(z) = New DataGridViewRow
            grd_s1(z) = New DataGridViewTextBoxCell
            grd_s2(z) = New DataGridViewComboBoxCell
            grd_s1(z).Value = frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments(z).Name
            ' The name check ignores case and surrounding spaces. Drum rows get a single item
            ' equal to their own name and are made read-only further down.
            Dim drum As Boolean = (Trim(LCase(grd_s1(z).Value)) = "drums")
            If drum Or (Trim(LCase(grd_s1(z).Value)) = "drum") Then
                grd_s2(z).Items.Add(grd_s1(z).Value)
                grd_s2(z).Value = grd_s1(z).Value
            Else
                grd_s2(z).MaxDropDownItems = 100
                For Each ins In [Enum].GetValues(GetType(GeneralMidiInstruments))
                    grd_s2(z).Items.Add(ins.ToString)
                Next
                ' SoundID is used as an index into the enum-ordered item list. It must be below
                ' the item count, or Items() throws.
                grd_s2(z).Value = grd_s2(z).Items(frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments(z).SoundID)
            End If
            grd_rows(z).Cells.Add(grd_s1(z)) : grd_rows(z).Cells.Add(grd_s2(z))
            If (Trim(LCase(grd_s1(z).Value)) = "drums") Or (Trim(LCase(grd_s1(z).Value)) = "drum") Then
                grd_s2(z).ReadOnly = True
            End If

            ' InsRender starts as a copy of the style's sound, name and velocity for each
            ' instrument.
            With frm_main.InsRender(z)
                .ID = frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments(z).SoundID
                .Name = frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments(z).Name
                .Volume = frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments(z).Velocity
            End With
        Next
        grd_instruments.Rows.AddRange(grd_rows)

        ResetMixer()
    End Sub

    ''' <summary>
    ''' The detail labels are added first. Setting SelectedIndex at the end raises
    ''' cbo_styles_SelectedIndexChanged, which clears and refills the grid with values.
    ''' </summary>
    Private Sub frm_assistent_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        cbo_styles.Items.Clear()
        For Each style In frm_main.Styles
            cbo_styles.Items.Add(style.Name)
        Next

        'Style-Grid initialisieren
        grd_details.Rows.Clear()
        Dim row(0 To 1) As String
        row(0) = md_language.Ü(48) 'titel
        grd_details.Rows.Add(row)
        row(0) = "Author:"
        grd_details.Rows.Add(row)
        row(0) = md_language.Ü(49) 'info / anleitung
        grd_details.Rows.Add(row)
        row(0) = "Genre:"
        grd_details.Rows.Add(row)
        row(0) = "Tempo:"
        grd_details.Rows.Add(row)
        row(0) = md_language.Ü(50) 'instrumente
        grd_details.Rows.Add(row)

        'Index von hauptfenster-cbo übernehmen (also den aktuell gewählten Style)
        cbo_styles.SelectedIndex = frm_main.cbo_styles.SelectedIndex
    End Sub

    ''' <summary>
    ''' Combo positions match Styles indices because Load added the names in Styles order. The same
    ''' row array is reused for each Rows.Add, because the values are taken into new cells at each
    ''' call.
    ''' </summary>
    Private Sub cbo_styles_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbo_styles.SelectedIndexChanged
        grd_details.Rows.Clear()
        Dim row(0 To 1) As String
        row(0) = md_language.Ü(48) : row(1) = cbo_styles.SelectedItem
        grd_details.Rows.Add(row)
        row(0) = "Author:" : row(1) = frm_main.Styles(cbo_styles.SelectedIndex).Author
        grd_details.Rows.Add(row)
        row(0) = md_language.Ü(49) : row(1) = frm_main.Styles(cbo_styles.SelectedIndex).Description
        grd_details.Rows.Add(row)
        row(0) = "Genre:" : row(1) = frm_main.Styles(cbo_styles.SelectedIndex).Genre
        grd_details.Rows.Add(row)
        row(0) = "Tempo:" : row(1) = frm_main.Styles(cbo_styles.SelectedIndex).RecommandedTempo
        grd_details.Rows.Add(row)
        row(0) = md_language.Ü(50) : row(1) = ""
        For Each inst In frm_main.Styles(cbo_styles.SelectedIndex).Instruments
            ' Instrument names are joined into one cell, each followed by vbCr.
            row(1) += inst.Name + vbCr
        Next
        grd_details.Rows.Add(row)
    End Sub

    ''' <summary>
    ''' Needs a selection. It marks the changes for saving and pushes the chosen index back to the
    ''' main window's combo before closing.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If cbo_styles.SelectedIndex = -1 Then
            MsgBox(md_language.Ü(51), MsgBoxStyle.Information) : Exit Sub
        End If
        frm_main.SaveChanges = True
        frm_main.cbo_styles.SelectedIndex = cbo_styles.SelectedIndex
        Me.Close()
    End Sub

    Private Sub grd_details_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles grd_details.SelectionChanged
        ' Clearing every selection keeps the detail grid a display with no highlighted cell.
        grd_details.ClearSelection()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        'reset
        NewStyleSelected()
    End Sub

    ''' <summary>
    ''' Each row's combo text is searched case-insensitively in MIDIInstruments, and a match at
    ''' position i gives ID i-1. For example, a match at the third entry gives ID 2. A drum name
    ''' that matches no entry keeps its old ID but still takes the name.
    ''' </summary>
    Private Sub Button2_Click_1(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        For z = 0 To grd_s1.Length - 1
            With frm_main.InsRender(z)
                For i = 1 To MIDIInstruments.Count
                    If grd_s2(z).Value.ToString.ToLower = MIDIInstruments(i).ToString.ToLower Then
                        .ID = i - 1
                        Exit For
                    End If
                Next
                .Name = grd_s2(z).Value
            End With
        Next
        ' Rebuilt so the mixer labels show the newly applied names.
        ResetMixer()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' Copies slider values into InsRender volumes only; the style's own Velocity values stay
        ' unchanged.
        For i = 0 To frm_main.Styles(frm_main.AktuellerStyleIndex).Instruments.Length - 1
            frm_main.InsRender(i).Volume = tbr_volume(i).Value
        Next
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' Discards slider moves that were not applied and reloads the style velocities.
        ResetMixer()
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' Closes without setting frm_main.SaveChanges, unlike Button1.
        Me.Close()
    End Sub
End Class
