' Downloads an upgrade installer with a progress display, then hands it to a follow-up install
' form. On load, the form hides any open form titled "Version Checker", fills in the URL and file
' name, and starts a one-shot timer. The timer's tick picks a local .msi path by user type, stores
' it in GlobalVars.LocalFileLocation and starts a WebFileDownloader. The downloader's events then
' drive the progress bar. On completion the form writes a batch file that runs msiexec on that
' stored path and shows UpgradeProcess, so the path must be set before the download starts.
Imports System.DirectoryServices.AccountManagement
Imports System.Media
Imports System.Security.Principal
Public Class frmUpgrade
    Dim myfolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\EvsaTra\"
    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below bind to this field; each time a new
    ''' downloader is assigned, its events are routed to these handlers.
    ''' </summary>
    Private WithEvents _Downloader As WebFileDownloader

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        ' Any exception while closing is swallowed, so Me.Close below is still reached.
        Try
            'kill the downloader first if necessary, so it isn't holding
            'open the file
            If _Downloader IsNot Nothing Then _Downloader.KilDownload()
            ' The forms are copied into a list first, because closing a form removes it from
            ' Application.OpenForms while that collection would otherwise still be enumerated.
            Dim formsToClose As New List(Of Form)
            For Each openForm As Form In Application.OpenForms
                formsToClose.Add(openForm)
            Next
            For Each frmItem As Form In formsToClose
                frmItem.Close()


            Next
        Catch ex As Exception

        End Try

        Me.Close()
    End Sub

    Private Sub cmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click

    End Sub

    Private Sub _Downloader_FileDownloadSizeObtained(iFileSize As Long) Handles _Downloader.FileDownloadSizeObtained
        ProgBar.Value = 0
        ' Convert.ToInt32 throws OverflowException for sizes above Int32.MaxValue, about 2 GB.
        ProgBar.Maximum = Convert.ToInt32(iFileSize)


    End Sub

    Private Sub _Downloader_FileDownloadComplete() Handles _Downloader.FileDownloadComplete
        ' This fills the bar even if the last progress event fell short of the reported size.
        ProgBar.Value = ProgBar.Maximum
        Me.Hide()
        ' The install step: the batch file runs the downloaded installer once UpgradeProcess has closed the platform.
        System.IO.File.WriteAllText(GlobalVars.tmpFolder & "\UpgradeCybenix.bat", "msiexec /i """ & GlobalVars.LocalFileLocation & """" & vbCrLf)
        Dim installStep As New UpgradeProcess()
        installStep.Show()

    End Sub

    Private Sub _Downloader_FileDownloadFailed(ex As Exception) Handles _Downloader.FileDownloadFailed
        MessageBox.Show("An error has occured during download: " & ex.Message)
    End Sub

    Private Sub _Downloader_AmountDownloadedChanged(iNewProgress As Long) Handles _Downloader.AmountDownloadedChanged
        ProgBar.Value = Convert.ToInt32(iNewProgress)
        lblProgress.Text = WebFileDownloader.FormatFileSize(iNewProgress) & " of " & WebFileDownloader.FormatFileSize(ProgBar.Maximum) & " downloaded"
        ' DoEvents lets the label and bar repaint between progress events.
        Application.DoEvents()


    End Sub

    Private Sub frmUpgrade_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.download64
        lblProgress.Text = String.Empty
        For Each frmItem As Form In Application.OpenForms
            If frmItem.Text = "Version Checker" Then
                frmItem.Hide()
                Exit For
            End If
        Next

        txtURL.Text = GlobalVars.UpgradeFileURL
        ' This takes the text after the last slash, so ".../files/setup.msi" gives "setup.msi";
        ' with no slash, LastIndexOf returns -1 and the whole URL is used.
        Dim fname As String = txtURL.Text.Substring(txtURL.Text.LastIndexOf("/") + 1)
        LblFname.Text = fname
        Me.Show()

        ' The 500 ms delay lets the form finish showing before the download begins.
        Timer1.Interval = 500
        Timer1.Enabled = True

    End Sub

    Private Sub lnkForums_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkForums.LinkClicked
        Process.Start("http://www.vendor.example")

    End Sub

    Private Sub txtDownloadTo_TextChanged(sender As Object, e As EventArgs)
        cmdDownload.Enabled = True

    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes the tick run only once.
        Timer1.Enabled = False
        ' Any UserType other than "client" gets the other installer file name.
        If GlobalVars.UserType = "client" Then


            Try

                Dim downloadLocalFname As String = GlobalVars.tmpFolder & "\LatestCybenix.msi"
                GlobalVars.LocalFileLocation = downloadLocalFname
                cmdDownload.Enabled = False

                _Downloader = New WebFileDownloader()
                _Downloader.DownloadFileWithProgress(txtURL.Text, downloadLocalFname)

            Catch ex As Exception
                ' On failure the button is re-enabled.
                cmdDownload.Enabled = True
                MessageBox.Show("Error: " & ex.Message)

            End Try
        Else
            Try

                Dim downloadLocalFname As String = GlobalVars.tmpFolder & "\LatestBrokerCybenix.msi"
                GlobalVars.LocalFileLocation = downloadLocalFname
                cmdDownload.Enabled = False

                _Downloader = New WebFileDownloader()
                _Downloader.DownloadFileWithProgress(txtURL.Text, downloadLocalFname)

            Catch ex As Exception
                cmdDownload.Enabled = True
                MessageBox.Show("Error: " & ex.Message)

            End Try

        End If
    End Sub

    Private Sub LblFname_Click(sender As Object, e As EventArgs) Handles LblFname.Click

    End Sub
End Class
