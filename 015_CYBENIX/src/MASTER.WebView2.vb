' Decides how a server web page is shown in the desktop client: in a WebView2 window, in an
' external Edge, Chrome or Firefox app window, or in a legacy WebBrowser form or Flexible Q page.
' External windows reach the page through the server's redirect script with a session token.
' WebView2Ready probes the registry for the WebView2 runtime and sets the shared flags
' WebView2RuntimeExists, WebViewRuntimeLocation and WebView2RuntimeCheckDone. Open_WEB_ContentPage
' reads those flags to choose a path, calls WebView2PageCaller or OpenInExternalBrowser, and
' starts the probe itself when it has not finished. Option Compare Text makes the = string
' comparisons here case-insensitive.
Option Compare Text
Imports System.Linq
Imports System.Data
Imports System.DirectoryServices
Imports System.Diagnostics
Imports System.IO
Imports System.Data.SqlClient
Imports System.Net.Mail

Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Reflection
Imports System.Net
Imports System.Web
Imports System.Web.Http
Imports System.Threading.Tasks
Imports System.Management
Imports NAudio.CoreAudioApi
Imports NAudio.Wave
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports Infragistics.Win.UltraWinGrid
Imports RemotingEvents
Imports CookComputing.XmlRpc
Imports WindowsProgressRingSample
Imports NAudio
Imports System.ServiceModel.Description
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.FormattedLinkLabel
Imports System.Net.NetworkInformation
Imports Charting

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports ModulusFE.StockChartX
Imports Infragistics.Win.UltraWinTabControl
Imports System.Threading.Thread
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.ServiceModel
Imports Cybenix.Chat
Imports CYBENIXWinFormsApp.MicroServices
Imports System.Runtime.CompilerServices
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Threading.Tasks.Dataflow
Imports OwnTitleBar
Imports textBoxwitholder
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinDock
Imports CYBENIXWinFormsApp
Imports System.Runtime.InteropServices.ComTypes
Imports Microsoft.Office.Interop
Imports Infragistics.Win.UltraWinEditors
Imports System.Text.Json.Nodes
Imports Infragistics.Excel
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.AppStylist
Imports WebKitBrowser.Events
Imports System.Reflection.Emit
Imports Telerik.WinControls.UI
Imports Infragistics.Win.UltraWinDataSource
Imports System.Web.UI
Imports Infragistics.Win.UltraWinSchedule
Imports System.Web.Security
Imports AxMSWinsockLib
Imports System.Security.Claims
Imports System.Threading.Tasks.Task
Imports System.Text.RegularExpressions.Regex
Imports Microsoft.AspNetCore.Identity
Imports System.Text.Json

Namespace CYBENIX
Partial Module Master
    Public Async Sub WebView2Ready()
        ' Keeps a second probe from running at the same time; the flag is cleared in Finally, so a
        ' failed probe does not block later ones.
        If WebView2CheckIsRunning Then Exit Sub
        Try
            WebView2CheckIsRunning = True
            Dim val1 As String = ""

            ' Four locations are checked in turn: the machine and user hives, each under
            ' WOW6432Node and under the plain path. A "pv" value under the client key counts as
            ' proof that the runtime is installed, and GetValue returns Nothing for an absent key,
            ' so that location is simply skipped.
            Dim pv1 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\WOW6432Node\Microsoft\EdgeUpdate\Clients\{F3017226-FE2A-4295-8BDF-00C3A9A7E4C5}", "pv", Nothing)
            Try
                If pv1 IsNot Nothing Then
                    WebView2RuntimeExists = True
                    Dim val2 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\WOW6432Node\Microsoft\EdgeUpdate\Clients\{F3017226-FE2A-4295-8BDF-00C3A9A7E4C5}", "location", "")
                    val1 = IIf(val2 IsNot Nothing, val2, "")
                    ' Each later hit overwrites this, so when several locations hold the runtime,
                    ' the last one checked (current user, plain path) supplies the location.
                    WebViewRuntimeLocation = val1
                End If
            Catch ex As Exception
                ' Each lookup has its own Try, so a failure in one hive is shown to the user and
                ' the remaining hives are still checked.
                MsgBox(ex.ToString)
            End Try

            Dim pv2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\WOW6432Node\Microsoft\EdgeUpdate\Clients\{F3017226-FE2A-4295-8BDF-00C3A9A7E4C5}", "pv", Nothing)
            Try
                If pv2 IsNot Nothing Then
                    WebView2RuntimeExists = True
                    Dim val2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\WOW6432Node\Microsoft\EdgeUpdate\Clients\{F3017226-FE2A-4295-8BDF-00C3A9A7E4C5}", "location", "")
                    val1 = IIf(val2 IsNot Nothing, val2, "")
                    WebViewRuntimeLocation = val1
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            Dim pv3 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\EdgeUpdate\Clients\{F3017226-FE2A-4295-8BDF-00C3A9A7E4C5}", "pv", Nothing)
            Try
                If pv3 IsNot Nothing Then
                    WebView2RuntimeExists = True
                    Dim val2 = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\EdgeUpdate\Clients\{F3017226-FE2A-4295-8BDF-00C3A9A7E4C5}", "location", "")
                    val1 = IIf(val2 IsNot Nothing, val2, "")
                    WebViewRuntimeLocation = val1
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            Dim pv4 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\EdgeUpdate\Clients\{F3017226-FE2A-4295-8BDF-00C3A9A7E4C5}", "pv", Nothing)
            Try
                If pv4 IsNot Nothing Then
                    WebView2RuntimeExists = True
                    Dim val2 = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\EdgeUpdate\Clients\{F3017226-FE2A-4295-8BDF-00C3A9A7E4C5}", "location", "")
                    val1 = IIf(val2 IsNot Nothing, val2, "")
                    WebViewRuntimeLocation = val1
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

        Catch ex As Exception
            Logger("WebView2Ready() ", Now(), ex.ToString)
        Finally
            ' Set even when lookups failed, so callers stop waiting on the probe;
            ' WebView2RuntimeExists stays as it was when no location had "pv".
            WebView2RuntimeCheckDone = True
            WebView2CheckIsRunning = False
        End Try
    End Sub
    ''' <summary>
    ''' Opens the page in a new WebView2 window using the caller's title, size and position, and
    ''' shows dev tools when ShowDevToolsOnWebContentPage is set.
    ''' </summary>
    Public Async Sub WebView2PageCaller(Url As String, Title As String, Width As Integer, Height As Integer, x As Integer, y As Integer)
        Try
            If Url.Contains(ServerPath.ToString) Then Url = Url.Substring(ServerPath.ToString.Length, Url.Length - ServerPath.ToString.Length)
            Dim MyWebContentPage1 As New WebView2C.WebContent(ServerIP.ToString, ServerPath.ToString, NORVARELExtream.PHPSK)
            MyWebContentPage1.SetTitle(Title)
            MyWebContentPage1.SetMySize(Width, Height)
            MyWebContentPage1.SetLocation(x, y)
            MyWebContentPage1.StartPosition = FormStartPosition.CenterScreen
            ' Only TradingView component pages call HideToolsBar(False); other pages leave the
            ' toolbar setting as it is.
            If Url.Contains("/component/tradingview/") Then MyWebContentPage1.HideToolsBar(False)
            If ShowDevToolsOnWebContentPage Then MyWebContentPage1.ShowDevTools()
            MyWebContentPage1.WebViewRuntimeLocation = WebViewRuntimeLocation
            MyWebContentPage1.MyDataPath = MyDataPath
            ' Initialization is awaited before the handler is attached, the window is shown and
            ' the URL is loaded. If it throws, control goes to the Catch and the window is never
            ' shown.
            Await MyWebContentPage1.InitializeAsync()
            ' Chart commands raised from the page are routed to ExecChartCommand.
            AddHandler MyWebContentPage1.ChartCommand, AddressOf ExecChartCommand
            MyWebContentPage1.Show()
            MyWebContentPage1.SetTopMost()
            MyWebContentPage1.CallUrl(Url)
        Catch ex As Exception
            Logger("WebView2PageCaller", Now(), ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' to open standard html web pages
    ''' </summary>
    ''' <param name="Url">url to the page</param>
    ''' <param name="Title">Title of form</param>
    ''' <param name="x">top left x position </param>
    ''' <param name="y">top left y position </param>
    ''' <param name="width">width of the web form client area</param>
    ''' <param name="height">height of the web form client area</param>
    ''' <param name="FQ">if left at default 0 then the form will be out of Fexible Q and in normal mode.  </param>
    Public Async Sub Open_WEB_ContentPage(Url As String, Title As String, x As Integer, y As Integer, width As Integer, height As Integer, Optional FQ As Integer = 0)
        Try
            ' The install prompt appears only after the probe has finished and found no runtime,
            ' and at most once while WebView2MsgShownOnce stays set.
            If WebView2RuntimeCheckDone And Not WebView2RuntimeExists Then
                If Not WebView2MsgShownOnce Then
                    WebView2MsgShownOnce = True
                    AskToGetWebView2()
                End If
            End If
            ' A fresh token is fetched on every call; an empty token rules out both external
            ' browser paths below.
            ExternalBrowserToken = Await GetSessionToken()
            ' First path: runtime confirmed, with legacy and external modes both off. The call is
            ' not awaited, so this method returns while the WebView2 window is still being set up.
            If WebView2RuntimeCheckDone And WebView2RuntimeExists And Not UseLegacyBrowser And Not (UseExternalBrowser Or TryExternalBrowser) Then
                WebView2PageCaller(Url, Title, width, height, x, y)

            ElseIf WebView2RuntimeCheckDone And WebView2RuntimeExists And (UseExternalBrowser Or TryExternalBrowser) And Not String.IsNullOrEmpty(ExternalBrowserToken) And Not RedirectUrlIsMissing Then
                ' Second path: runtime confirmed, external mode on, and both a token and a
                ' redirect URL available.
                OpenInExternalBrowser(Url, Title, x, y, width, height, ExternalBrowserToken, FQ)
            Else

                ' If the probe has not finished, it is started on the thread pool without waiting.
                ' This call then falls through to the fallbacks, and later calls can take the
                ' WebView2 path once WebView2RuntimeCheckDone is set.
                If Not WebView2RuntimeCheckDone Then
                    Dim ReadyTask As Object = Task.Run(Sub() WebView2Ready())
                End If
                ' External mode is still tried here even without a confirmed runtime. When
                ' UseLegacyBrowser is on, or the token is empty, control reaches the legacy
                ' branches below.
                If (UseExternalBrowser Or TryExternalBrowser) And Not String.IsNullOrEmpty(ExternalBrowserToken) And Not RedirectUrlIsMissing Then
                    OpenInExternalBrowser(Url, Title, x, y, width, height, ExternalBrowserToken, FQ)
                Else
                    If FQ = 0 Then


                        Dim NF As New FrmOutofMDI
                        NF.StartPosition = FormStartPosition.CenterScreen
                        ' A value of -1 for either dimension means the working-area width minus 10
                        ' by 627 pixels; otherwise 25 is added to the requested height.
                        If width = -1 Or height = -1 Then
                            NF.Size = New System.Drawing.Size(My.Computer.Screen.WorkingArea.Width - 10, 627)
                        Else
                            NF.Size = New System.Drawing.Size(width, height + 25)
                        End If
                        NF.Text = Title
                        NF.Show()
                        ' The legacy browser needs an absolute URL, so ServerPath is prepended to
                        ' relative paths; URLs that already contain it are used as given.
                        If Url.Contains(ServerPath.ToString) Then
                            NF.webBrowser1.Navigate(Url)
                        Else
                            NF.webBrowser1.Navigate(ServerPath.ToString + Url)
                        End If
                    Else
                        If Url.Contains(ServerPath.ToString) Then
                            ' OpenSimpleWebPageInFullQ takes height before width, unlike this
                            ' method's own parameters.
                            OpenSimpleWebPageInFullQ(Url, Title, height, width)
                        Else
                            OpenSimpleWebPageInFullQ(ServerPath.ToString + Url, Title, height, width)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Logger("OpenWebContentPage() ", Now(), ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' <paramref name="Url"/> Url to be visited, <paramref name="Title"/> the window title or the name of the external browser icon in the taskbar, <paramref name="x"/> x postion, <paramref name="y"/> y postion, <paramref name="width"/> width, <paramref name="height"/> height, <paramref name="FQ"/> means to be run in the Flexible Q as an OFG object and not a form.
    ''' </summary>
    Friend Async Sub OpenInExternalBrowser(Url As String, Title As String, x As Integer, y As Integer, width As Integer, height As Integer, ExternalBrowserToken As String, Optional FQ As Integer = 0)
        Try
            If ExternalBrowserToken = "-1" Then
                If ServerPath.Contains(":80") And Not Url.Contains(":80") Then
                    Dim val As String = ServerPath.Replace(":80", "")
                    Url = Url.Substring(val.ToString.Length, Url.Length - val.ToString.Length)
                End If
            End If
            ' The token passed in is replaced by a freshly fetched one before the redirect link is
            ' built.
            ExternalBrowserToken = Await GetSessionToken()
            ' The work runs on the caller's synchronization context when there is one, so the
            ' fallback forms below are created on that thread; without a context it runs on the
            ' default scheduler.
            Await Task.Factory.StartNew(
                Sub()
                    ' PageUrl keeps the URL as it was before the rewrites below, and the in-app
                    ' fallbacks navigate to it.
                    Dim PageUrl As String = Url
                    If Url.Contains(ServerPath.ToString) Then Url = Url.Substring(ServerPath.ToString.Length, Url.Length - ServerPath.ToString.Length)
                    If width = -1 Or height = -1 Then
                        width = My.Computer.Screen.WorkingArea.Width - 30
                        height = 627
                    End If
                    Dim txt As String = "?token=" & WebUtility.UrlEncode(ExternalBrowserToken) & "&path="

                    ' The page path travels as a single query parameter of the redirect script, so
                    ' its own &, ? and = are swapped for placeholder tokens before URL encoding.
                    ' For example, "/p.php?id=5&m=1" becomes
                    ' "/p.php_ZTQM_id_ZTEQ_5_ZTAND_m_ZTEQ_1".
                    Url = Url.Replace("&", "_ZTAND_").Replace("?", "_ZTQM_").Replace("=", "_ZTEQ_")
                    ' The result has the form ServerPath/api/redirecturi.php?token=<encoded
                    ' token>&path=<encoded path>.
                    Dim url2 = ServerPath.ToString & "/api/redirecturi.php" & txt & WebUtility.UrlEncode(Url)


                    Dim proc As New Process
                    ' Browsers are tried in the order Edge, Chrome, Firefox, and a configured path
                    ' of 10 characters or fewer counts as absent. Edge and Chrome open the link in
                    ' an incognito app-mode window of the computed size.
                    If IsEdgeInstalled And EdgePath.Length > 10 Then
                        If width = -1 Or height = -1 Then
                            width = My.Computer.Screen.WorkingArea.Width - 30
                            height = 627
                        End If
                        proc.StartInfo.FileName = EdgePath
                        proc.StartInfo.Arguments = "--incognito --window-size=" & width & "," & height & " --disable-plugins --no-referrers --app=" & url2
                        proc.StartInfo.UseShellExecute = False
                        proc.StartInfo.RedirectStandardOutput = False
                        proc.StartInfo.CreateNoWindow = True
                        proc.Start()
                        Task.Delay(100)
                        ' Dispose frees only the Process object; the browser that was started
                        ' keeps running.
                        proc.Dispose()
                    ElseIf IsChromeInstalled And ChromePath.Length > 10 Then
                        If width = -1 Or height = -1 Then
                            width = My.Computer.Screen.WorkingArea.Width - 30
                            height = 627
                        End If
                        proc.StartInfo.FileName = ChromePath
                        proc.StartInfo.Arguments = "--incognito --window-size=" & width & "," & height & " --disable-plugins --no-referrers --app=" & url2
                        proc.StartInfo.UseShellExecute = False
                        proc.StartInfo.RedirectStandardOutput = False
                        proc.StartInfo.CreateNoWindow = True
                        proc.Start()
                        Task.Delay(100)
                        proc.Dispose()
                    ElseIf IsFireFoxInstalled And FireFoxPath.Length > 10 Then
                        proc.StartInfo.FileName = FireFoxPath
                        ' Firefox gets a new private window with no size arguments, so width and
                        ' height are not used on this path.
                        proc.StartInfo.Arguments = "-new-window " & "-private " & "-private-window " & url2
                        proc.StartInfo.UseShellExecute = False
                        proc.StartInfo.RedirectStandardOutput = False
                        proc.StartInfo.CreateNoWindow = True
                        proc.Start()
                        Task.Delay(100)
                        proc.Dispose()
                    Else
                        ' With no usable browser, the page opens in-app the same way as the legacy
                        ' path of Open_WEB_ContentPage, using PageUrl rather than the rewritten
                        ' path.
                        If FQ = 0 Then
                            Dim NF As New FrmOutofMDI
                            NF.StartPosition = FormStartPosition.CenterScreen
                            If width = -1 Or height = -1 Then
                                NF.Size = New System.Drawing.Size(My.Computer.Screen.WorkingArea.Width - 30, 627)
                            Else
                                NF.Size = New System.Drawing.Size(width, height + 25)
                            End If
                            NF.Text = Title
                            NF.Show()
                            If PageUrl.Contains(ServerPath.ToString) Then
                                NF.webBrowser1.Navigate(PageUrl)
                            Else
                                NF.webBrowser1.Navigate(ServerPath.ToString + PageUrl)
                            End If
                        Else
                            If PageUrl.Contains(ServerPath.ToString) Then
                                OpenSimpleWebPageInFullQ(PageUrl, Title, height, width)
                            Else
                                OpenSimpleWebPageInFullQ(ServerPath.ToString + PageUrl, Title, height, width)
                            End If
                        End If
                    End If
                End Sub, System.Threading.CancellationToken.None, TaskCreationOptions.None, If(System.Threading.SynchronizationContext.Current IsNot Nothing, TaskScheduler.FromCurrentSynchronizationContext(), TaskScheduler.Default))
        Catch ex As Exception
            Logger("OpenInExternalBrowser()", Now(), ex.ToString)
        End Try
    End Sub

End Module
End Namespace
