' Module-level helpers that fetch pages from the trading server, re-authenticate the session and
' open server pages in in-app web windows. Page fetches attach the session id in
' NORVARELExtream.PHPSK as a PHPSESSID cookie. GetSKPage can answer from the global cache keyed by
' URL, which RemoveItemFromCache clears. Otherwise it records the URL in incall and blocks on a
' background GetServerFunction task. The open* methods build server-relative paths with display
' flags and all hand them to Open_WEB_ContentPage. Option Compare Text makes every plain = and <>
' string comparison in this file case-insensitive, including the UserType and title checks.
Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web
Imports System.Text.RegularExpressions
Imports MRG.Controls.UI
Imports RestSharp
Imports System.Data.SqlClient
Imports System.Threading
Imports Newtonsoft.Json
Imports System.ServiceModel
Imports System.Data.OleDb
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing.Printing

Namespace CYBENIX
Partial Module Master

    ''' <summary>
    ''' Uses the same URL key that GetSKPage reads with UseCach, so the next cached request for this
    ''' URL goes back to the server.
    ''' </summary>
    Public Sub RemoveItemFromCache(url As String)
        CachingObjects.GlobalCachingProvider.Instance.RemoveItem(url)
    End Sub
    ''' <summary>
    ''' Fetches a page through RestSharp against the ServerPath base address and returns the
    ''' response body as a string.
    ''' </summary>
    Public Function getSKPageByRest(url As String) As String
        url = url.Replace(ServerPath.ToString() & "/", "")
        Dim client As New RestClient(New Uri(CStr(ServerPath)))
        Dim request As RestRequest = New RestRequest(url, Method.GET)
        ' The session cookie is what lets the server treat this request as part of the logged-in
        ' session.
        request.AddCookie("PHPSESSID", NORVARELExtream.PHPSK)
        Dim response As IRestResponse = client.Execute(request)

        Return response.Content
    End Function
    ''' <summary>
    ''' Parses a formatted number after removing thousands commas and spaces, so "1,234.50" becomes
    ''' 1234.50. After stripping, an empty string gives 0. Any other non-numeric text makes CDec
    ''' throw InvalidCastException.
    ''' </summary>
    Public Function CDEC_FIXED(ByVal Str As String) As Decimal
        Str = Str.Replace(",", "").Replace(" ", "")
        If Str = "" Then
            CDEC_FIXED = 0.0
        Else
            CDEC_FIXED = CDec(Str)
        End If
    End Function
    ''' <summary>
    ''' Reads the DefaultConnectionSettings binary value under the current user's Internet
    ''' Settings\Connections key and reports True only when the byte at index 8 equals 9. A missing
    ''' key or value, or an array shorter than nine bytes, lands in the empty Catch, and the
    ''' function returns its default, False.
    ''' </summary>
    Public Function IsIEAutoDetectProxy(ByVal SetIt As Boolean) As Boolean
        Try
            Using IeSettings As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\\Microsoft" & "\\Windows\\CurrentVersion" & "\\Internet Settings\\Connections", True)
            Dim TheResult As Byte() = CType(IeSettings.GetValue("DefaultConnectionSettings"), Byte())
            If TheResult(8) = Convert.ToByte(9) Then
                IsIEAutoDetectProxy = True
            Else
                IsIEAutoDetectProxy = False
            End If
            End Using
        Catch e As Exception
        End Try
    End Function
    ''' <summary>
    ''' Asks InternetGetConnectedState for the connection flags and reports only whether the proxy
    ''' bit is set. The API's own return value is not checked, so only the flags decide the result.
    ''' </summary>
    Public Function connectingThroughProxy() As Boolean
        Dim flags As InternetConnectionState_e = 0
        InternetGetConnectedState(flags, 0)

        If (flags And InternetConnectionState_e.INTERNET_CONNECTION_PROXY) <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Re-raises tracker data as EventFromWebTracker; any exception thrown by a handler is
    ''' swallowed so the caller carries on.
    ''' </summary>
    Public Sub FromWebTracker(StreamAvailable As String, url As String, TimeCalled As String, PHPSess As String, response As String)
        Try
            RaiseEvent EventFromWebTracker(StreamAvailable, url, TimeCalled, PHPSess, response)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns page text, optionally from the global cache. With UseCach and a cache hit, the
    ''' cached text is returned at once. If cacheforUsers is also set, the entry is removed and
    ''' addUrlToDic is started on a background task. On a miss, or without UseCach, the URL is
    ''' recorded in incall and GetThePage runs on a task that this thread waits for.
    ''' </summary>
    Public Function GetSKPage(ByVal URL As String, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = 0, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "", Optional timestamp As Integer = 10000, Optional UseCach As Boolean = False, Optional cacheforUsers As Boolean = False) As String
        ' returns the source of the page requested
        Dim CachedResults As String
        Dim oGetServerFunction As New GetServerFunction
        oGetServerFunction.myurl = URL
        oGetServerFunction.mytimestamp = timestamp
        oGetServerFunction.mycacheforUsers = cacheforUsers
        Dim IfInCach As Boolean = False

        If UseCach = True Then
            ' GetItem giving Nothing means a miss and leaves IfInCach False; an empty cached
            ' string still counts as a hit.
            CachedResults = CachingObjects.GlobalCachingProvider.Instance.GetItem(oGetServerFunction.myurl)
            If Not (IsNothing(CachedResults)) Then
                IfInCach = True
            End If
        End If
        If IfInCach Then
            If oGetServerFunction.mycacheforUsers = True Then
                CachingObjects.GlobalCachingProvider.Instance.RemoveItem(oGetServerFunction.myurl)
                Task.Factory.StartNew(AddressOf oGetServerFunction.addUrlToDic)
            End If
            Return CachedResults
        Else
            ' The check and the Add happen under one lock, so concurrent calls for the same URL
            ' leave a single entry; the Try still guards the Add. Nothing here removes entries
            ' from incall.
            SyncLock incall
                If Not incall.ContainsKey(oGetServerFunction.myurl) Then
                    Try
                        incall.Add(oGetServerFunction.myurl, "1")
                    Catch ex As Exception

                    End Try
                End If
            End SyncLock

            Dim t = Task(Of String).Factory.StartNew(AddressOf oGetServerFunction.GetThePage)

            ' Result blocks the calling thread until GetThePage finishes, and any exception from
            ' it surfaces here wrapped in an AggregateException.
            Dim x = t.Result
            ' The "hh" format is a 12-hour clock, so a call at 14:05:09 is reported as "02:05:09".
            RaiseEvent FromWeb(oGetServerFunction.myurl, Now.ToString("hh:mm:ss"), x)
            Return x

        End If
    End Function
    ''' <summary>
    ''' Fire-and-forget variant: it fills the same GetServerFunction fields, also passing UseCach,
    ''' starts GetThePageOnlyForCach on a task and returns without waiting or observing the task.
    ''' </summary>
    Public Sub GetSKPageOnlyForCach(ByVal URL As String, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = 0, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "", Optional timestamp As Integer = 10000, Optional UseCach As Boolean = False, Optional cacheforUsers As Boolean = False)
        Dim CachedResults As String
        Dim oGetServerFunction As New GetServerFunction
        oGetServerFunction.myurl = URL
        oGetServerFunction.mytimestamp = timestamp
        oGetServerFunction.mycacheforUsers = cacheforUsers

        oGetServerFunction.myUseCach = UseCach

        Dim IfInCach As Boolean = False

        If oGetServerFunction.myUseCach = True Then


        End If

        Dim t = Task(Of String).Factory.StartNew(AddressOf oGetServerFunction.GetThePageOnlyForCach)

    End Sub


    ''' <summary>
    ''' Runs getSKPageByRest on the caller's thread and wraps the text in a TaskCompletionSource.
    ''' The returned task is therefore already complete, and awaiting it never yields.
    ''' </summary>
    Public Function GetSKPageAsync(ByVal URL As String, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = 0, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "", Optional timestamp As Integer = 10000) As Task(Of String)

        Dim oRestServerFunction As New RestServerFunction
        oRestServerFunction.myurl = URL
        oRestServerFunction.mytimestamp = timestamp

        oRestServerFunction.TaskCompletionSource1 = New TaskCompletionSource(Of String)

        oRestServerFunction.TaskCompletionSource1.SetResult(getSKPageByRest(oRestServerFunction.myurl))
        Return oRestServerFunction.TaskCompletionSource1.Task
    End Function
    ''' <summary>
    ''' Starts Start_DataServer on a background task and returns immediately. The returned task
    ''' finishes only when something sets oStart_DataServerFunction.TaskCompletionSource1, which
    ''' this method never does itself.
    ''' </summary>
    Public Function Start_DataServerAsync() As Task(Of String)
        Dim oStart_DataServerFunction As New Start_DataServerFunction

        oStart_DataServerFunction.TaskCompletionSource1 = New TaskCompletionSource(Of String)

        Task.Factory.StartNew(Of Object)(AddressOf oStart_DataServerFunction.Start_DataServer)
        Return oStart_DataServerFunction.TaskCompletionSource1.Task
    End Function
    Public Sub LogToDeveloperHandler(sender As String, Msg As String)
        RaiseEvent LogToDeveloper(sender, Msg)
    End Sub

    ''' <summary>
    ''' Re-authenticates with the stored user name and password through RPCmethods.Auth. A positive
    ''' user id in the reply ends quietly; every other reply shows a message and, except for a
    ''' failed security question, forces a logout. The language is sent one-based: Lang 0 is sent as
    ''' "1". The client code is "B" for brokers and "C" for everyone else.
    ''' </summary>
    Public Sub Relogin()
        Dim pass As String
        pass = PublicDiff.pass


        ' Skips re-login entirely while the application is closing.
        If appinclose = True Then
            Exit Sub
        End If

        Dim loginLang As Integer = Lang + 1
        Dim res
        If UserType = "broker" Then
            res = RPCmethods.Auth(UserName, "", "B", "0", loginLang.ToString, "", Appver, pass, appver2, "")
        Else
            res = RPCmethods.Auth(UserName, "", "C", "0", loginLang.ToString, "", Appver, pass, appver2, "")
        End If

        ' These known "0|..." replies are matched anywhere in the text, case-insensitively, before
        ' the general parsing below.
        If InStr(res, "0|Your subscription has expired. You can only use the web portal", CompareMethod.Text) > 0 Then
            MessageBox.Show("Your subscription has expired. You can only use the web portal", "CybenixTrader")
            frm.Force_Logout()
            Exit Sub
        ElseIf InStr(res, "0|Desktop login is disabled for this user", CompareMethod.Text) > 0 Then
            playSounds.PlaySound2("Sounds\BadPassword.wav", 0, 1)

            MessageBox.Show("Desktop login is disabled for this user", "CybenixTrader")
            frm.Force_Logout()

            Exit Sub
        ElseIf InStr(res, "0|ASK_SEC_QUESTION", CompareMethod.Text) > 0 Then
            Dim sf As New SecurityForm
            Dim r As DialogResult = sf.ShowDialog
            ' After a confirmed security answer, res is replaced with qUid and then parsed like
            ' any server reply below.
            If r = DialogResult.OK Then
                res = qUid
            Else
                playSounds.PlaySound2("Sounds\BadPassword.wav", 0, 1)

                ' A failed or cancelled security answer exits after the message without calling
                ' Force_Logout, unlike every other failure path here.
                If Lang = 0 Then
                    MessageBox.Show("The answer you have supplied is not as per our records. Please try again.", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    MessageBox.Show("ÇáÅÌÇÈÉ ÇáÊí ÃÌÈÊåÇ  áíÓÊ ãæÌæÏÉ Ýí ÓÌáÇÊäÇ  , äÑÌæ ÅÚÇÏÉ ÇáãÍÇæáÉ", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

            End If
        End If


        Dim i As Integer
        ' A reply not starting with "0" is read as a user id. Val reads the leading number, so
        ' "1532|x" gives 1532. An empty reply also takes this branch: Val("") is 0, and the empty
        ' res then reaches the generic failure message.
        If Not Left(res, 1) = "0" Then
            tmpUserID = Val(res)
        Else
            tmpUserID = 0
            ' For a "0" reply the text after the first "|" is kept as the reason, so "0|Bad
            ' password" becomes "Bad password". A bare "0" stays "0" and is shown as the reason.
            i = InStr(1, res, "|", CompareMethod.Text)
            If i > 0 Then
                res = Mid(res, i + 1)
            End If
        End If

        ' Success only needs a positive id; the rest of the session state is left as it was.
        If tmpUserID > 0 Then
            Exit Sub


        ElseIf res <> "" Then
            playSounds.PlaySound2("Sounds\BadPassword.wav", 0, 1)

            MessageBox.Show("Login Failed, Reason:" & vbCrLf & res, "Login", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            frm.Force_Logout()
            Exit Sub


        Else
            playSounds.PlaySound2("Sounds\BadPassword.wav", 0, 1)

            MessageBox.Show("Login Failed, possible causes:" & vbCrLf & _
                            "- Invalid User Name or Password." & vbCrLf & _
                            "- Connection Error.", "Login", MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            frm.Force_Logout()
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Takes the text after the first "=" of the document cookie as PHP, so "PHPSESSID=abc" yields
    ''' "abc". A cookie string with no "=" throws on index 1, is caught, and PHP keeps its previous
    ''' value.
    ''' </summary>
    Private Sub web_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles web.DocumentCompleted
        Try
            Dim cookes As String()
            cookes = web.Document.Cookie.ToString.Split("=")

            PHP = cookes(1)


            Exit Sub

        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Opens the profile tab (selectedTab=1) at a fixed 1030 by 600 size; the path is set only when
    ''' UserType is "client".
    ''' </summary>
    Public Sub openProfile()
        Dim _subDomain As String
        Dim Tilte As String
        Tilte = "My Profile "

        If UserType = "client" Then
            _subDomain = "/clients/user_profile.php?selectedTab=1&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        End If


        Open_WEB_ContentPage(_subDomain, Tilte, -1, -1, 1030, 600, 0)
    End Sub
    ''' <summary>
    ''' Adds the display flags with "&amp;" when the URL already has a query and with "?" otherwise.
    ''' So "/a.php" becomes "/a.php?displayHeader=0..." and "/a.php?id=5" becomes
    ''' "/a.php?id=5&amp;displayHeader=0...". The window is the screen working width minus 10 by
    ''' 627.
    ''' </summary>
    Public Sub openFrmMSG(url1 As String)
        Dim _subDomain As String
        Dim mytitle As String
        mytitle = "CybenixTrader"

        _subDomain = url1 & If(InStr(url1, "?") > 0, "&", "?") & "displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Open_WEB_ContentPage(_subDomain, mytitle, -1, -1, My.Computer.Screen.WorkingArea.Width - 10, 627, 0)
    End Sub
    Public Sub openWebPage(Url As String, title As String)
        Dim Interval As Integer

        Url = Url.Substring(ServerPath.ToString.Length, Url.Length - (ServerPath.ToString.Length))
        Interval = 1

        ' The title picks the window size: a 342-high strip or nearly the full working area, each
        ' 40 pixels smaller than the screen. Any other title passes -1 for both sizes.
        If title = "Market Summary" Then
            Dim w As Integer = My.Computer.Screen.WorkingArea.Width - 40
            Dim h As Integer = 342
            Open_WEB_ContentPage(Url, title, -1, -1, w, h, Interval)
        ElseIf title = "CybenixTrader Web App" Then
            Dim w As Integer = My.Computer.Screen.WorkingArea.Width - 40
            Dim h As Integer = My.Computer.Screen.WorkingArea.Height - 40

            Open_WEB_ContentPage(Url, title, -1, -1, w, h, Interval)
        Else
            Open_WEB_ContentPage(Url, title, -1, -1, -1, -1, Interval)
        End If

    End Sub
    ''' <summary>
    ''' Each of these settings openers loads the same user_profile.php and differs only in
    ''' selectedTab: 0 general, 2 groups, 3 sub-accounts, 4 trading, 5 subscriptions. Lang 0 gives
    ''' an English title and anything else an Arabic one.
    ''' </summary>
    Sub openGenral()
        Dim _subDomain As String
        Dim Tilte As String
        If Lang = 0 Then
            Tilte = "General Settings "
        Else
            Tilte = "الاعدادات العامة "
        End If

        _subDomain = "/clients/user_profile.php?selectedTab=0&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"

        Open_WEB_ContentPage(_subDomain, Tilte, -1, -1, My.Computer.Screen.WorkingArea.Width - 10, 627, 0)
    End Sub
    ''' <summary>
    ''' mktid goes into marketId as given, -1 when omitted. Clients get the clients path and every
    ''' other user type the brokers path, both with popup=1.
    ''' </summary>
    Public Sub openHeatMap(Optional mktid As Integer = -1)
        Dim _subDomain As String
        Dim Tilte As String
        If Lang = 0 Then
            Tilte = "Market Heat Map "
        Else
            Tilte = "خارطة السوق الحرارية "
        End If
        If UserType = "client" Then
            _subDomain = "/clients/market_heat_map.php?marketId=" & mktid & "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&popup=1"
        Else
            _subDomain = "/brokers/market_heat_map.php?marketId=" & mktid & "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&popup=1"
        End If

        Open_WEB_ContentPage(_subDomain, Tilte, -1, -1, My.Computer.Screen.WorkingArea.Width - 10, 627, 0)
    End Sub
    Sub openTradingSetting()
        Dim _subDomain As String
        Dim Tilte As String
        If Lang = 0 Then
            Tilte = "Trading Settings "
        Else
            Tilte = "إعدادات التداول "
        End If

        ' Same page as openGenral, on tab 4.
        _subDomain = "/clients/user_profile.php?selectedTab=4&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Open_WEB_ContentPage(_subDomain, Tilte, -1, -1, My.Computer.Screen.WorkingArea.Width - 10, 627, 0)
    End Sub
    Sub openGroup()
        Dim _subDomain As String
        Dim Tilte As String
        If Lang = 0 Then
            Tilte = "Group Management "
        Else
            Tilte = "إعدادات المجموعات "
        End If

        ' Same page as openGenral, on tab 2.
        _subDomain = "/clients/user_profile.php?selectedTab=2&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Open_WEB_ContentPage(_subDomain, Tilte, -1, -1, My.Computer.Screen.WorkingArea.Width - 10, 627, 0)
    End Sub
    Sub openSub()
        Dim _subDomain As String
        Dim Tilte As String
        If Lang = 0 Then
            Tilte = "Sub Accounts"
        Else
            Tilte = "الحسابات الفرعية "
        End If

        ' Same page as openGenral, on tab 3.
        _subDomain = "/clients/user_profile.php?selectedTab=3&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Open_WEB_ContentPage(_subDomain, Tilte, -1, -1, My.Computer.Screen.WorkingArea.Width - 10, 627, 0)
    End Sub

    Sub OpenManageSubscriptions()
        Dim _subDomain As String
        Dim Tilte As String
        If Lang = 0 Then
            Tilte = "Manage Subscriptions"
        Else
            Tilte = "إدارة الاشتراكات "
        End If

        ' Same page as openGenral, on tab 5.
        _subDomain = "/clients/user_profile.php?selectedTab=5&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Open_WEB_ContentPage(_subDomain, Tilte, -1, -1, My.Computer.Screen.WorkingArea.Width - 10, 627, 0)
    End Sub

    ''' <summary>
    ''' Shows the WebView2 readiness form modelessly; any failure to create or show it is ignored.
    ''' </summary>
    Public Sub AskToGetWebView2()
        Try
            Dim f As New frmCheckWebView2Ready
            f.Show()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ExecChartCommand(cmd As String)
        Try
            ' CompareMethod.Binary keeps this one match case-sensitive despite Option Compare
            ' Text.
            If InStr(cmd, "trade://", CompareMethod.Binary) > 0 Then
                Dim command As String = cmd
                Dim action As String = command.Split("/"c)(2)
                Dim parts As String() = action.Split("_"c)
                If parts(0).ToUpper = "B" Then
                    If TIDVSSymbol.ContainsKey(CInt(parts(1))) Then frm.ChartWantToBuy(parts(1), TIDVSSymbol(CInt(parts(1))).ToString)
                Else
                    If TIDVSSymbol.ContainsKey(CInt(parts(1))) Then frm.ChartWantToSell(parts(1), TIDVSSymbol(CInt(parts(1))).ToString)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the flag so the WebView2 message may be shown again.
    ''' </summary>
    Public Sub ResetWebView2MsgShownOnce()
        WebView2MsgShownOnce = False
    End Sub

    Public Sub BroadCastBackRequest()
        RaiseEvent GoBack()

    End Sub
    Public Sub BroadCastFrontRequiest()
        RaiseEvent GoFront()
    End Sub

    ''' <summary>
    ''' True only when the current user is authenticated and in the "Administrators" role.
    ''' </summary>
    Public Function isAdministrator1() As Boolean
        If My.User.IsAuthenticated Then
            If My.User.IsInRole("Administrators") Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Downloads a page with the session cookie and decodes it with ResultEncoding. If UseProxy is
    ''' set, the proxy gets credentials that include Domain only when it is non-empty. The timeout
    ''' is 120000 ms, two minutes.
    ''' </summary>
    Public Function GetHTMLPage2(ByVal URL As String, ByVal ResultEncoding As Encoding, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = 0, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "") As String
        Dim page As String
        Try
            Dim response As WebResponse
            Dim request As WebRequest = WebRequest.Create(URL)
            request.Headers.Add(HttpRequestHeader.Cookie, "PHPSESSID=" & NORVARELExtream.PHPSK)
            request.AuthenticationLevel = Net.Security.AuthenticationLevel.None
            Dim reader As StreamReader
            If UseProxy Then
                Dim proxy As New WebProxy(ProxyAddress, ProxyPort)
                If Domain <> "" Then
                    proxy.Credentials = New NetworkCredential(UserName, PassWord, Domain)
                Else
                    proxy.Credentials = New NetworkCredential(UserName, PassWord)
                End If
                request.Proxy = proxy
            End If
            request.Method = "GET"
            request.Timeout = 120000
            response = request.GetResponse()
            reader = New StreamReader(response.GetResponseStream(), ResultEncoding)
            page = reader.ReadToEnd()
            reader.Close()
            GetHTMLPage2 = page
        Catch ex As WebException
            Try
                Dim client As New WebClient
                client.Headers.Add("user-agent", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR 1.0.3705;)")
                client.Headers.Add(HttpRequestHeader.Cookie, "PHPSESSID=" & NORVARELExtream.PHPSK)
                Dim downloaded As String = client.DownloadString(URL)
                GetHTMLPage2 = downloaded
            Catch ex2 As Exception
                GetHTMLPage2 = msg
            End Try
        End Try
    End Function

    Public Function DownloadImage(ByVal sI2D_URL2Download As String) As MemoryStream
        Try
            Dim imageStream As MemoryStream
            Dim client As New WebClient
            If ServerPort <> 443 Then
                Dim prefix As String = "http://"
                If Not sI2D_URL2Download.ToLower.StartsWith("http://") Then sI2D_URL2Download = prefix & sI2D_URL2Download
                imageStream = New MemoryStream(client.DownloadData(sI2D_URL2Download))
                DownloadImage = imageStream
            Else
                Dim securePrefix As String = "https://"
                If Not (sI2D_URL2Download.ToLower.StartsWith("http://") OrElse sI2D_URL2Download.ToLower.StartsWith("https://")) Then sI2D_URL2Download = securePrefix & sI2D_URL2Download
                imageStream = New MemoryStream(client.DownloadData(sI2D_URL2Download))
                DownloadImage = imageStream
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Writes "Control ( name )  @ date : description" at Fatal level, with one fixed folder path
    ''' removed from the description. Logging errors are swallowed.
    ''' </summary>
    Public Sub Logger(ByVal ControlName As String, ByVal DateOfOccuerance As Date, ByVal Description As String)
        Try
            Dim line As String = "Control ( " & ControlName & " )  @ " & DateOfOccuerance.ToString & " : " & Description.Replace("D:\Cybenix Projects\Cybenix41\CybenixTrader89\CybenixTrader4.0.0.10\CybenixTrader24NewTcp", "")
            log.Fatal(line)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the hashtable as a DataSet named HashToXML holding an Item table with string Key and
    ''' Value columns. A Nothing value makes ToString throw, and nothing here catches it.
    ''' </summary>
    Public Function HashToXML2(ByVal ht As Hashtable, ByVal FileName As String) As Object
        Dim sb As New StringBuilder
        Dim sw As New StringWriter(sb)
        Dim ds As New DataSet("HashToXML")
        Dim dt As New DataTable("Item")
        dt.Columns.Add("Key")
        dt.Columns.Add("Value")
        ds.Tables.Add(dt)
        For Each key As Object In ht.Keys
            dt.Rows.Add(key.ToString, ht(key).ToString)
        Next
        ds.WriteXml(FileName)
    End Function

    ''' <summary>
    ''' Same XML layout as HashToXML2, written under SetFolder's Settings folder; SetFolder is
    ''' concatenated directly, so it must end with a path separator. A row whose key or value fails
    ''' is skipped alone, and any other error abandons the write silently.
    ''' </summary>
    Public Function HashToXML(ByVal ht As Hashtable, ByVal FileName As String) As Object
        Dim sb As StringBuilder
        Dim sw As StringWriter
        Dim ds As DataSet
        Dim dt As DataTable
        Try
            sb = New StringBuilder
            sw = New StringWriter(sb)
            ds = New DataSet("HashToXML")
            dt = New DataTable("Item")
            dt.Columns.Add("Key")
            dt.Columns.Add("Value")
            ds.Tables.Add(dt)
            For Each key As Object In ht.Keys
                Try
                    dt.Rows.Add(key.ToString, ht(key).ToString)
                Catch ex As Exception
                End Try
            Next
            ds.WriteXml(SetFolder & "Settings\" & FileName)
        Catch ex As Exception
        End Try
    End Function

End Module
End Namespace
