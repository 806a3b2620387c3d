' Shows a form whose embedded browser opens a fixed live TV web page.
Namespace CYBENIX
Public Class frmVedioStream

    Private Sub frmVedioStream_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub frmVedioStream_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Navigating in Shown rather than Load starts the page load only after the form is
        ' displayed.
        Me.WebBrowser1.Navigate("http://feedservice.example/livetv.php")
    End Sub
End Class
End Namespace
