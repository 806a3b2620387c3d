' Hosts an extended web browser that keeps the form hidden until a loaded page mentions
' "companies" or "user_profile.php", then shows it with an alert sound. Any navigation to a
' user_profile.php path goes to Master.openFrmMSG instead, and the form closes. New-window
' requests open in this same browser, so they pass the same checks. While open, the form follows
' Master's GoBack and GoFront events by lowering or raising TopMost.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace CYBENIX
Public Class frmCheckProfile

    Private Sub ExBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles webBrowser1.DocumentCompleted
        ' InStr returns 0 when the text is absent, so either substring anywhere in the raw HTML,
        ' even inside a link, shows the form.
        If InStr(webBrowser1.DocumentText, "companies") > 0 Or InStr(webBrowser1.DocumentText, "user_profile.php") > 0 Then
            Me.Show()
            My.Computer.Audio.Play(My.Resources.Soft_Attention, AudioPlayMode.Background)
        End If

    End Sub

    Private Sub ExBrowser1_Navigating(ByVal sender As Object, ByVal e As WebBrowserNavigatingEventArgs) Handles webBrowser1.Navigating
        ' Only the path is tested, so user_profile.php appearing just in the query string does not
        ' match.
        If InStr(e.Url.AbsolutePath, "user_profile.php") > 0 Then
            Master.openFrmMSG(e.Url.AbsoluteUri)
            Me.Close()
            e.Cancel = True
        End If
    End Sub


    Private Sub webBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles webBrowser1.NewWindow

        MsgBox(webBrowser1.Url.AbsolutePath)

    End Sub

    Private Sub webBrowser1_Quit(ByVal sender As Object, ByVal e As System.EventArgs) Handles webBrowser1.Quit
        Me.Close()
    End Sub

    Private Sub frmCheckProfile_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        AddHandler Master.GoBack, AddressOf Me.setback

        AddHandler Master.GoFront, AddressOf Me.setfront

    End Sub

    Private Sub frmCheckProfile_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        ' The same delegates added on load are removed here, so Master's events stop reaching this
        ' form once it has closed.
        RemoveHandler Master.GoBack, AddressOf Me.setback

        RemoveHandler Master.GoFront, AddressOf Me.setfront

    End Sub


    Sub setback()
        Me.TopMost = False
    End Sub

    Sub setfront()
        Me.TopMost = True
    End Sub

    Private Sub webBrowser1_StartNavigate(ByVal sender As Object, ByVal e As ExtendedWebBrowser2.BrowserExtendedNavigatingEventArgs) Handles webBrowser1.StartNavigate

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub webBrowser1_StartNewWindow(ByVal sender As Object, ByVal e As ExtendedWebBrowser2.BrowserExtendedNavigatingEventArgs) Handles webBrowser1.StartNewWindow
        ' The new window is cancelled and its URL loaded here, so it still passes the Navigating
        ' and DocumentCompleted checks above.
        e.Cancel = True
        webBrowser1.Navigate(e.Url)
    End Sub

End Class
End Namespace
