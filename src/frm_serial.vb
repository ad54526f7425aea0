''' <summary>
''' Serial number entry of the full version. It closes only for a number that frm_main.CheckSerial
''' accepts; Button2 ends the program.
''' </summary>
Public Class frm_serial
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If frm_main.CheckSerial(TextBox1.Text.Trim) Then
            MsgBox(Ü(89), MsgBoxStyle.Information)
            Me.Close()
        Else
            MsgBox(Ü(88), MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub
End Class
