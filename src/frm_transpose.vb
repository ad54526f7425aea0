''' <summary>
''' Lets the user pick a source key, a chord key and a playback key from three combo boxes, and
''' applies them to the bar fields of frm_main. Each combo index is a key offset plus 8, so index 8
''' means offset 0, and Load and Button1_Click convert in opposite directions. Button1_Click first
''' checks every chord of every bar with TransposeChord, then rewrites the bar texts, then stores
''' the keys in frm_main.Transponieren.
''' </summary>
Public Class frm_transpose
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Sets the label under the source combo only for indices 5 to 8 (offsets -3 to 0) and clears
    ''' it for every other index; the chords and playback handlers below repeat the same mapping for
    ''' their own labels.
    ''' </summary>
    Private Sub cbo_source_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_source.SelectedIndexChanged
        Select Case cbo_source.SelectedIndex
            Case 8
                lbl_instruments1.Text = Ü(72)
            Case 5
                lbl_instruments1.Text = Ü(74)
            Case 7
                lbl_instruments1.Text = Ü(75)
            Case 6
                lbl_instruments1.Text = Ü(73)
            Case Else
                lbl_instruments1.Text = ""
        End Select
    End Sub

    Private Sub cbo_chords_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_chords.SelectedIndexChanged
        Select Case cbo_chords.SelectedIndex
            Case 8
                lbl_instruments2.Text = Ü(72)
            Case 5
                lbl_instruments2.Text = Ü(74)
            Case 7
                lbl_instruments2.Text = Ü(75)
            Case 6
                lbl_instruments2.Text = Ü(73)
            Case Else
                lbl_instruments2.Text = ""
        End Select
    End Sub

    Private Sub cbo_playback_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_playback.SelectedIndexChanged
        Select Case cbo_playback.SelectedIndex
            Case 8
                lbl_instruments3.Text = Ü(72)
            Case 5
                lbl_instruments3.Text = Ü(74)
            Case 7
                lbl_instruments3.Text = Ü(75)
            Case 6
                lbl_instruments3.Text = Ü(73)
            Case Else
                lbl_instruments3.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Closes without touching the bars or the stored keys.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim k As Integer, i As Integer
        Dim Chords() As String, Chord As String

        ' Equal indices skip both passes because no chord would move, but the keys below are still
        ' stored.
        If cbo_source.SelectedIndex <> cbo_chords.SelectedIndex Then 'wenn nicht zwei gleiche Tonarten angegegen sind

            'prüfen ob alle Chords transponiert werden können
            For i = 0 To frm_main.TaktFelder.Length - 1 'alle takte

                Chords = frm_main.TaktFelder(i).txt_chord.Text.Trim.Split(CChar(" ")) 'alle Chords trennen

                For k = 0 To Chords.Length - 1
                    ' Both arguments are offsets, so with source index 8 and chords index 10 the
                    ' chords are shifted from offset 0 to offset +2.
                    Chord = TransposeChord(Chords(k), cbo_source.SelectedIndex - 8, cbo_chords.SelectedIndex - 8) ' ttransponieren durchführen
                    ' An empty result for a chord counts as untransposable; an empty bar passes. This pass
                    ' exits before any bar is written, so a bad chord leaves every bar unchanged.
                    If Chord = "" And Chords(k) <> "" Then MsgBox(Ü(81) & Chords(k) & Ü(82) & (i + 1).ToString & Ü(83)) : Exit Sub
                Next
            Next

            'wenn alles ok ist, dann die Aktion durchführen !
            For i = 0 To frm_main.TaktFelder.Length - 1 'alle takte

                Chords = frm_main.TaktFelder(i).txt_chord.Text.Trim.Split(CChar(" ")) 'alle Chords trennen

                Dim Textbox As String = ""
                For k = 0 To Chords.Length - 1
                    Textbox = Textbox & TransposeChord(Chords(k), cbo_source.SelectedIndex - 8, cbo_chords.SelectedIndex - 8) & " " ' ttransponieren durchführen
                Next

                ' Every chord was appended with a trailing space, so for two chords the text is
                ' built as first & " " & second & " ", and this cuts the final space.
                If Mid(Textbox, Len(Textbox)) = " " Then Textbox = Mid(Textbox, 1, Len(Textbox) - 1)
                frm_main.TaktFelder(i).txt_chord.Text = Textbox
            Next
        End If

        With frm_main
            ' InputKey takes the chords key, not the source key, because the bar chords are now
            ' written in that key; on the next Load both the source and chords combos show it.
            .Transponieren.InputKey = cbo_chords.SelectedIndex - 8
            .Transponieren.OutputKey = cbo_chords.SelectedIndex - 8
            .Transponieren.PlaybackKey = cbo_playback.SelectedIndex - 8
        End With
        Me.Close()
    End Sub

    Private Sub frm_transpose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With frm_main
            ' Reverses the offset, so a stored key of -3 selects index 5.
            cbo_source.SelectedIndex = .Transponieren.InputKey + 8
            cbo_chords.SelectedIndex = .Transponieren.OutputKey + 8
            cbo_playback.SelectedIndex = .Transponieren.PlaybackKey + 8
        End With
    End Sub
End Class
