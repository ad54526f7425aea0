''' <summary>
''' Clears the sub-style of every bar in a range; bar 1 keeps its sub-style.
''' </summary>
Public Class frm_clear_range
    ''' <summary>
    ''' Val reads the leading number of each box and gives 0 for text that does not start with one,
    ''' so such input fails the Von &lt; 1 test. The range check runs before the first-bar check, so
    ''' 1 to 0 gets the range message and not the first-bar one.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Von As Integer = Val(txt_von.Text)
        Dim Bis As Integer = Val(txt_bis.Text)
        If Von < 1 Or Bis > frm_main.TaktFelder.Length Or Von > Bis Then
            MsgBox(Ü(115), MsgBoxStyle.Information)
            Exit Sub
        End If
        If Von = 1 Then
            MsgBox(Ü(114), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Bar n sits at index n - 1, so bars 2 to 3 clear indices 1 and 2.
        For i As Integer = Von - 1 To Bis - 1
            frm_main.TaktFelder(i).lbl_substyle.Text = ""
        Next
        ' Runs after the loop so the bar colours follow the cleared sub-styles; a cleared bar
        ' takes the colour of the sub-style before it.
        frm_main.Update_Substyle_Colors(0)
        frm_main.SaveChanges = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
