''' <summary>
''' Deletes the bars of a range, one by one through frm_main.DeleteBar.
''' </summary>
Public Class frm_delbars
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Von As Integer = Val(txt_von.Text)
        Dim Bis As Integer = Val(txt_bis.Text)
        If Von < 1 Or Bis > frm_main.TaktFelder.Length Or Von > Bis Then
            MsgBox(Ü(115), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Each deletion moves the following bars up, so the range is deleted at its first bar.
        For i As Integer = Von To Bis
            frm_main.DeleteBar(Von)
        Next
        frm_main.SaveChanges = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
