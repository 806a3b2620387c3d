Namespace CYBENIX
''' <summary>
''' The docked live TV pane of the main window: the same live TV page as frmVedioStream, loaded
''' the first time the pane is shown.
''' </summary>
Public Class cnbctv1
    Inherits System.Windows.Forms.UserControl

    Public Const LiveTvUrl As String = "http://feedservice.example/livetv.php"

    Friend WithEvents WebBrowser1 As New System.Windows.Forms.WebBrowser
    Private loaded As Boolean = False

    Public Sub New()
        WebBrowser1.Dock = DockStyle.Fill
        WebBrowser1.ScriptErrorsSuppressed = True
        Controls.Add(WebBrowser1)
    End Sub

    Private Sub cnbctv1_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Visible AndAlso Not loaded AndAlso Not DesignMode AndAlso Parent IsNot Nothing Then
            loaded = True
            Try
                WebBrowser1.Navigate(LiveTvUrl)
            Catch ex As Exception
                Master.Logger(Name, Now, ex.ToString)
            End Try
        End If
    End Sub
End Class
End Namespace
