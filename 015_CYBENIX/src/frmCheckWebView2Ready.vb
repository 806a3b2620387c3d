' A dialog that offers ways to get the WebView2 runtime: opening one of three web addresses in the
' default handler, copying two of them to the clipboard, or falling back on an external browser.
' Each open or copy action renames the dismiss button to "Close", but only after that action
' succeeds. Any exception is swallowed silently. BtnLater only closes the form, while
' BtnTryExternal sets a flag on Master before closing and can also pass the choice on.
Namespace CYBENIX
Public Class frmCheckWebView2Ready
    Private Sub BtnGotoPage_Click(sender As Object, e As EventArgs) Handles BtnGotoPage.Click
        Try
            Dim objProcess As New Process()
            ' Process.Start with a web address hands it to the shell, which opens it in the
            ' default browser; if that throws, the Catch skips the rename below.
            System.Diagnostics.Process.Start("https://developer.microsoft.com/en-us/microsoft-edge/webview2/")
            ' The rename shows the user has already acted, so dismissing no longer reads as
            ' putting it off.
            BtnLater.Text = "Close"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnDownOffline_Click(sender As Object, e As EventArgs) Handles BtnDownOffline.Click
        Try
            Dim objProcess As New Process()
            ' This address points straight at the installer file, so the browser downloads it
            ' rather than showing a page.
            System.Diagnostics.Process.Start("https://msedge.sf.dl.delivery.mp.microsoft.com/filestreamingservice/files/a690f17d-8dd9-428a-9aa7-c2ebc5f628fd/MicrosoftEdgeWebView2RuntimeInstallerX86.exe")
            BtnLater.Text = "Close"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnCopyDownOffline_Click(sender As Object, e As EventArgs) Handles BtnCopyDownOffline.Click
        Try
            ' Clipboard access can throw while another process holds the clipboard; the empty
            ' Catch then leaves the button text unchanged.
            My.Computer.Clipboard.SetText("https://msedge.sf.dl.delivery.mp.microsoft.com/filestreamingservice/files/a690f17d-8dd9-428a-9aa7-c2ebc5f628fd/MicrosoftEdgeWebView2RuntimeInstallerX86.exe")
            BtnLater.Text = "Close"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnCopyInstaller_Click(sender As Object, e As EventArgs) Handles BtnCopyInstaller.Click
        Try
            My.Computer.Clipboard.SetText("https://go.microsoft.com/fwlink/p/?LinkId=2124703")
            BtnLater.Text = "Close"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnDInstaller_Click(sender As Object, e As EventArgs) Handles BtnDInstaller.Click
        Try
            Dim objProcess As New Process()
            System.Diagnostics.Process.Start("https://go.microsoft.com/fwlink/p/?LinkId=2124703")
            BtnLater.Text = "Close"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes without touching Master, so nothing here asks for an external browser.
    ''' </summary>
    Private Sub BtnLater_Click(sender As Object, e As EventArgs) Handles BtnLater.Click
        Close()
    End Sub

    Private Sub BtnTryExternal_Click(sender As Object, e As EventArgs) Handles BtnTryExternal.Click
        ' The flag is set for every click, whether or not the checkbox is ticked.
        Master.TryExternalBrowser = True
        ' Only a ticked box also passes the choice to Master.frm through SetUseExternalBrowser.
        If ChkRememberIt.Checked Then Master.frm.SetUseExternalBrowser(True)
        BtnLater.Text = "Close"
        Close()
    End Sub

    ''' <summary>
    ''' The picture box copies the same link as BtnCopyInstaller.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Try
            My.Computer.Clipboard.SetText("https://go.microsoft.com/fwlink/p/?LinkId=2124703")
            BtnLater.Text = "Close"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The link labels mirror the buttons; this one opens the same link as BtnDInstaller.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            Dim objProcess As New Process()
            System.Diagnostics.Process.Start("https://go.microsoft.com/fwlink/p/?LinkId=2124703")
            BtnLater.Text = "Close"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors BtnDownOffline with the same direct file address.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Dim objProcess As New Process()
            System.Diagnostics.Process.Start("https://msedge.sf.dl.delivery.mp.microsoft.com/filestreamingservice/files/a690f17d-8dd9-428a-9aa7-c2ebc5f628fd/MicrosoftEdgeWebView2RuntimeInstallerX86.exe")
            BtnLater.Text = "Close"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors BtnCopyDownOffline.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Try
            My.Computer.Clipboard.SetText("https://msedge.sf.dl.delivery.mp.microsoft.com/filestreamingservice/files/a690f17d-8dd9-428a-9aa7-c2ebc5f628fd/MicrosoftEdgeWebView2RuntimeInstallerX86.exe")
            BtnLater.Text = "Close"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors BtnGotoPage, opening the same page.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            Dim objProcess As New Process()
            System.Diagnostics.Process.Start("https://developer.microsoft.com/en-us/microsoft-edge/webview2/")
            BtnLater.Text = "Close"
        Catch ex As Exception
        End Try


    End Sub
End Class
End Namespace
