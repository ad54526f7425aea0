''' <summary>
''' Asked at the first start. Form1_Load reads the ticked language after the dialog closes.
''' </summary>
Public Class frm_language
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
