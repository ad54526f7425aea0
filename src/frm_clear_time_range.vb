''' <summary>
''' Clears the time signature of every bar in a range; bar 1 keeps its time signature.
''' </summary>
Public Class frm_clear_time_range
    ''' <summary>
    ''' Parsed and checked as in the sub-style range dialog: non-numeric text becomes 0 and fails
    ''' Von &lt; 1, and a range ending past the last bar or running backwards is refused before the
    ''' first-bar check.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Von As Integer = Val(txt_von.Text)
        Dim Bis As Integer = Val(txt_bis.Text)
        If Von < 1 Or Bis > frm_main.TaktFelder.Length Or Von > Bis Then
            MsgBox(Ü(115), MsgBoxStyle.Information)
            Exit Sub
        End If
        If Von = 1 Then
            MsgBox(Ü(116), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Both halves of the time are emptied and UpdateTaktArt runs for each bar, so the bar's
        ' Taktart follows and reads as empty afterwards.
        For i As Integer = Von - 1 To Bis - 1
            frm_main.TaktFelder(i).lbl_ta1.Text = ""
            frm_main.TaktFelder(i).lbl_ta2.Text = ""
            frm_main.TaktFelder(i).UpdateTaktArt()
        Next
        frm_main.SaveChanges = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
