' The caller sets FileName and DownloadUrl before showing the window, and Shown starts one
' asynchronous WebClient download. Its progress and completion events update the bar and then
' close the window. Cancel asks the client to stop, which ends in the same completion handler
' without a message, and FormClosed disposes the client.
Imports System.Net

Namespace CYBENIX
''' <summary>
''' Downloads DownloadUrl into FileName once shown, with the session cookie, showing the progress;
''' the window closes when the file is saved and reports a failure in a message box.
''' </summary>
Public Class frmDownloader2
    Inherits System.Windows.Forms.Form

    Public FileName As String
    Public DownloadUrl As String

    Friend WithEvents lblFile As New Label
    Friend WithEvents ProgBar As New ProgressBar
    Friend WithEvents lblProgress As New Label
    Friend WithEvents cmdCancel As New Button
    Private WithEvents Client As WebClient

    Public Sub New()
        Text = "Downloading"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(380, 110)
        lblFile.SetBounds(12, 10, 356, 20)
        ProgBar.SetBounds(12, 34, 356, 20)
        lblProgress.SetBounds(12, 58, 260, 20)
        cmdCancel.Text = "Cancel"
        cmdCancel.SetBounds(288, 72, 80, 28)
        Controls.AddRange(New Control() {lblFile, ProgBar, lblProgress, cmdCancel})
    End Sub

    Private Sub frmDownloader2_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        lblFile.Text = IO.Path.GetFileName(FileName)
        Client = New WebClient
        ' The session id goes in as a cookie header on the request.
        Client.Headers.Add(HttpRequestHeader.Cookie, "PHPSESSID=" & NORVARELExtream.PHPSK)
        Try
            ' Only errors raised when starting, such as a malformed DownloadUrl, land here;
            ' network failures arrive later in e.Error.
            Client.DownloadFileAsync(New Uri(DownloadUrl), FileName)
        Catch ex As Exception
            MessageBox.Show("An error has occured during download: " & ex.Message)
            Close()
        End Try
    End Sub

    Private Sub Client_DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs) Handles Client.DownloadProgressChanged
        ' Clamped because a ProgressBar value outside 0 to 100 throws.
        ProgBar.Value = Math.Max(0, Math.Min(100, e.ProgressPercentage))
        ' Integer division: 1,536,000 bytes shows as 1500 KB.
        lblProgress.Text = (e.BytesReceived \ 1024) & " KB"
    End Sub

    Private Sub Client_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles Client.DownloadFileCompleted
        ' A cancelled download closes silently.
        If e.Error IsNot Nothing AndAlso Not e.Cancelled Then
            MessageBox.Show("An error has occured during download: " & e.Error.Message)
        End If
        Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' With no download running, the button just closes the window.
        If Client IsNot Nothing AndAlso Client.IsBusy Then Client.CancelAsync() Else Close()
    End Sub

    Private Sub frmDownloader2_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Client IsNot Nothing Then Client.Dispose()
    End Sub
End Class
End Namespace
