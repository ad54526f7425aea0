''' <summary>
''' Shows the manual; frm_main.btn_help points WebBrowser1 at it.
''' </summary>
Public Class frm_help
End Class
