' Downloads an upgrade file from UpgradeFileURL into Dpath and shows its progress in a window. The
' caller sets both public fields before the form loads. Load shows the URL and file name, then
' starts a one-shot timer whose tick creates a WebFileDownloader and starts the download. The
' downloader's events then move the progress bar and label, hide the form when the download
' completes, or report the error if it fails. Closing stops any running download and closes every
' open form of the application.
Option Compare Text

Imports System.ComponentModel

Namespace CYBENIX
Public Class frmXUpgrade
    Inherits System.Windows.Forms.Form
    Public UpgradeFileURL As String
    Public Dpath As String
    Dim myfolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\EvsaTra\"
    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to this field; it stays Nothing until the
    ''' timer tick creates the downloader, hence the check on close.
    ''' </summary>
    Private WithEvents _Downloader As CYBENIX.WebFileDownloader
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            If _Downloader IsNot Nothing Then _Downloader.KilDownload()
            ' ToArray copies the list first, because closing a form removes it from
            ' Application.OpenForms while the loop runs; any exception is swallowed so Me.Close
            ' still runs.
            For Each Form As Form In Application.OpenForms.Cast(Of Form).ToArray
                Form.Close()
            Next

        Catch ex As Exception
        End Try
        Me.Close()
    End Sub

    Private Sub _Downloader_FileDownloadSizeObtained(ByVal iFileSize As Long) Handles _Downloader.FileDownloadSizeObtained

        ' Value is reset before Maximum changes, so the old value cannot exceed a smaller new
        ' maximum.
        ProgBar.Value = 0
        ' Maximum is an Integer, so sizes above Integer.MaxValue raise an OverflowException here.
        ProgBar.Maximum = iFileSize

    End Sub

    Private Sub _Downloader_FileDownloadComplete() Handles _Downloader.FileDownloadComplete

        ' The form is hidden, not closed, once the bar is filled.
        ProgBar.Value = ProgBar.Maximum
        Me.Hide()
    End Sub

    Private Sub _Downloader_FileDownloadFailed(ByVal ex As System.Exception) Handles _Downloader.FileDownloadFailed

        MessageBox.Show("An error has occured during download: " & ex.Message)

    End Sub

    Private Sub _Downloader_AmountDownloadedChanged(ByVal iNewProgress As Long) Handles _Downloader.AmountDownloadedChanged

        ' Throws if the amount goes outside Minimum to Maximum.
        ProgBar.Value = iNewProgress
        lblProgress.Text = WebFileDownloader.FormatFileSize(iNewProgress) & " of " & WebFileDownloader.FormatFileSize(ProgBar.Maximum) & " downloaded"

        ' Lets pending paint and click messages run between progress updates.
        System.Windows.Forms.Application.DoEvents()

    End Sub

    Private Sub frmUpgrade_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.CybenixTrader_64
        lblProgress.Text = String.Empty
        txtURL.Text = UpgradeFileURL
        Dim fn As String
        fn = txtURL.Text.Substring(txtURL.Text.LastIndexOf("/") + 1)
        LblFname.Text = fn
        Me.Show()
        Timer1.Interval = 500
        Timer1.Enabled = True

    End Sub

    Private Sub lnkForums_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkForums.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub

    Private Sub txtDownloadTo_TextChanged(sender As Object, e As EventArgs)
        cmdDownload.Enabled = True
    End Sub

    ''' <summary>
    ''' Fires once, 500 ms after Load. It is disabled first so it cannot tick again, and the
    ''' download starts only after the window has been shown.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        ' With Option Compare Text this match ignores case; both branches run identical steps.
        If Master.UserType = "client" Then
            Try
                Dim loc As Object = Dpath

                ' The button stays disabled during the download and is re-enabled only if starting
                ' it throws.
                cmdDownload.Enabled = False
                _Downloader = New WebFileDownloader()
                _Downloader.DownloadFileWithProgress(txtURL.Text, loc)

            Catch ex As Exception
                cmdDownload.Enabled = True
                MessageBox.Show("Error: " & ex.Message)
            End Try
        Else
            Try
                Dim loc As Object = Dpath

                cmdDownload.Enabled = False
                _Downloader = New WebFileDownloader()
                _Downloader.DownloadFileWithProgress(txtURL.Text, loc)

            Catch ex As Exception
                cmdDownload.Enabled = True
                MessageBox.Show("Error: " & ex.Message)
            End Try

        End If


    End Sub
End Class
End Namespace
