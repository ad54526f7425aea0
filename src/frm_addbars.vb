''' <summary>
''' Inserts empty bars before (Davor) or behind bar TaktNr. The bars after them move down with
''' their chords, sub-style and time; the bar numbers stay with the places.
''' </summary>
Public Class frm_addbars
    Public Davor As Boolean
    Public TaktNr As Integer

    Private Sub frm_addbars_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set_Language does not reach this form, so it takes its texts here.
        Label1.Text = Ü(127)
        Button1.Text = Ü(57)
        Button2.Text = Ü(58)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Anzahl As Integer
        If Not Integer.TryParse(txt_anzahl.Text, Anzahl) OrElse Anzahl < 1 Then
            MsgBox(Ü(129), MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Alt As Integer = frm_main.TaktFelder.Length
        If Alt + Anzahl > 1000 Then
            MsgBox(Ü(128), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Index of the first new bar
        Dim Ab As Integer = TaktNr
        If Davor Then Ab = TaktNr - 1

        frm_main.txt_bars.Text = (Alt + Anzahl).ToString
        frm_main.UpdateBars()
        With frm_main
            For i As Integer = Alt - 1 To Ab Step -1
                .TaktFelder(i + Anzahl).txt_chord.Text = .TaktFelder(i).txt_chord.Text
                .TaktFelder(i + Anzahl).lbl_substyle.Text = .TaktFelder(i).lbl_substyle.Text
                .TaktFelder(i + Anzahl).lbl_ta1.Text = .TaktFelder(i).lbl_ta1.Text
                .TaktFelder(i + Anzahl).lbl_ta2.Text = .TaktFelder(i).lbl_ta2.Text
                .TaktFelder(i + Anzahl).BackColor = .TaktFelder(i).BackColor
                .TaktFelder(i + Anzahl).txt_chord.BackColor = .TaktFelder(i).txt_chord.BackColor
                .TaktFelder(i + Anzahl).UpdateTaktArt()
            Next
            For i As Integer = Ab To Ab + Anzahl - 1
                .TaktFelder(i).txt_chord.Text = ""
                ' Bar 1 keeps its sub-style and time signature.
                If i > 0 Then
                    .TaktFelder(i).lbl_substyle.Text = ""
                    .TaktFelder(i).lbl_ta1.Text = ""
                    .TaktFelder(i).lbl_ta2.Text = ""
                End If
                .TaktFelder(i).BackColor = Color.White
                .TaktFelder(i).txt_chord.BackColor = Color.White
                .TaktFelder(i).UpdateTaktArt()
            Next
            .Update_Substyle_Colors(0)
            .SaveChanges = True
        End With
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
