Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms

Namespace WebView2C
''' <summary>
''' The program's WebView2 window for server pages (Master.WebView2PageCaller): the session cookie
''' is set for the server, pages open under ServerPath, and a page's trade://B_id or trade://S_id
''' link comes back as ChartCommand. Used only where the WebView2 runtime is installed.
''' </summary>
Public Class WebContent
    Inherits System.Windows.Forms.Form

    Public Event ChartCommand(ByVal cmd As String)
    Public WebViewRuntimeLocation As String
    Public MyDataPath As String

    Friend WithEvents ToolStrip1 As New ToolStrip
    Friend WithEvents tlBack As New ToolStripButton("Back")
    Friend WithEvents tlForward As New ToolStripButton("Forward")
    Friend WithEvents tlRefresh As New ToolStripButton("Refresh")
    Friend WithEvents WebView21 As New WebView2

    Private ReadOnly myServerPath As String
    Private ReadOnly mySessionID As String
    Private devTools As Boolean

    Public Sub New(ByVal ServerIP As String, ByVal ServerPath As String, ByVal SessionID As String)
        myServerPath = ServerPath
        mySessionID = SessionID
        ToolStrip1.Items.AddRange(New ToolStripItem() {tlBack, tlForward, tlRefresh})
        WebView21.Dock = DockStyle.Fill
        Controls.Add(WebView21)
        Controls.Add(ToolStrip1)
    End Sub

    Public Sub SetTitle(ByVal Title As String)
        Text = Title
    End Sub

    ''' <summary>Width and height of the page area; -1 in either one: the working-area width less 10 and 627 high.</summary>
    Public Sub SetMySize(ByVal Width As Integer, ByVal Height As Integer)
        If Width = -1 Or Height = -1 Then
            Size = New Size(My.Computer.Screen.WorkingArea.Width - 10, 627)
        Else
            ClientSize = New Size(Width, Height + ToolStrip1.Height)
        End If
    End Sub

    Public Sub SetLocation(ByVal x As Integer, ByVal y As Integer)
        If x <> -1 And y <> -1 Then Location = New Point(x, y)
    End Sub

    Public Sub HideToolsBar(ByVal Show As Boolean)
        ToolStrip1.Visible = Show
    End Sub

    Public Sub ShowDevTools()
        devTools = True
    End Sub

    Public Sub SetTopMost()
        Activate()
    End Sub

    ''' <summary>Starts WebView2 with its user data under MyDataPath and gives it the session cookie.</summary>
    Public Async Function InitializeAsync() As Task
        Dim env As CoreWebView2Environment = Await CoreWebView2Environment.CreateAsync(Nothing, IO.Path.Combine(MyDataPath, "WebView2"))
        Await WebView21.EnsureCoreWebView2Async(env)
        Dim host As String = New Uri(myServerPath).Host
        WebView21.CoreWebView2.CookieManager.AddOrUpdateCookie(WebView21.CoreWebView2.CookieManager.CreateCookie("PHPSESSID", mySessionID, host, "/"))
        AddHandler WebView21.CoreWebView2.NavigationStarting, AddressOf WebView21_NavigationStarting
        If devTools Then WebView21.CoreWebView2.OpenDevToolsWindow()
    End Function

    ''' <summary>Opens a page: a path is taken under ServerPath.</summary>
    Public Sub CallUrl(ByVal Url As String)
        If Url.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then
            WebView21.CoreWebView2.Navigate(Url)
        Else
            WebView21.CoreWebView2.Navigate(myServerPath & Url)
        End If
    End Sub

    Private Sub WebView21_NavigationStarting(ByVal sender As Object, ByVal e As CoreWebView2NavigationStartingEventArgs)
        If e.Uri.StartsWith("trade://", StringComparison.OrdinalIgnoreCase) Then
            e.Cancel = True
            RaiseEvent ChartCommand(e.Uri)
        End If
    End Sub

    Private Sub tlBack_Click(sender As Object, e As EventArgs) Handles tlBack.Click
        If WebView21.CanGoBack Then WebView21.GoBack()
    End Sub

    Private Sub tlForward_Click(sender As Object, e As EventArgs) Handles tlForward.Click
        If WebView21.CanGoForward Then WebView21.GoForward()
    End Sub

    Private Sub tlRefresh_Click(sender As Object, e As EventArgs) Handles tlRefresh.Click
        WebView21.Reload()
    End Sub
End Class
End Namespace
