''' <summary>
''' Shows the version; frm_main.Form1_Load fills Label1.
''' </summary>
Public Class frm_info
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
