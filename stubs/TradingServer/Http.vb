' Stand-in for the back end's web server: the XML-RPC login channel on /RPC/XML/general.php
' (NORVARELExtreme.authenticate, which sets the PHPSESSID cookie, and getGeneralSystemSettings), the /api
' pages (see Api.vb), which ask for that cookie and answer 403 "Error:Invalid Session" without it, the
' version pages of the updater and the web server's own (/Component/version.php), the external-browser redirect, and every other web page as plain HTML that
' names the page and its query. Paths are matched without regard to case.
Imports System.Xml


    ''' <summary>Query and form values by name, without regard to case; a name not sent reads as "".</summary>
    Public Class Args
        Inherits Dictionary(Of String, String)
        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub
        Default Public Shadows Property Item(key As String) As String
            Get
                Dim v As String = Nothing
                If TryGetValue(key, v) Then Return v
                Return ""
            End Get
            Set(value As String)
                MyBase.Item(key) = value
            End Set
        End Property
        Public Sub AddEncoded(text As String)
            For Each pair In text.TrimStart("?"c).Split("&"c)
                If pair = "" Then Continue For
                Dim i = pair.IndexOf("="c)
                Dim k = If(i < 0, pair, pair.Substring(0, i)), v = If(i < 0, "", pair.Substring(i + 1))
                MyBase.Item(Uri.UnescapeDataString(k.Replace("+", " "))) = Uri.UnescapeDataString(v.Replace("+", " "))
            Next
        End Sub
    End Class

    Public Class Reply
        Public Body As String, ContentType As String, Status As Integer = 200
        Public Data As Byte()   ' sent instead of Body when set (images)
        Public Gzip As Boolean  ' sent gzipped when the request's Accept-Encoding names gzip (the orders list)
        Public Headers As New List(Of KeyValuePair(Of String, String))
        Public Sub New(body As String, contentType As String, Optional status As Integer = 200)
            Me.Body = body : Me.ContentType = contentType : Me.Status = status
        End Sub
    End Class

    Public Class Session
        Public UserId As Integer
        Public Authenticated As Boolean   ' False while the user still has to answer a security question
        Public Lang As String             ' the language id that the sign-in sent (1 English, 2 Arabic)
    End Class

    Public Class Http
        Private ReadOnly S As Store
        Private ReadOnly Api As Api
        Private ReadOnly Port As Integer, FeedPort As Integer
        Private ReadOnly Sessions As New Dictionary(Of String, Session)
        ''' <summary>Market data pages that some callers fetch without the session cookie (MeldeTo's depth, the compare chart).</summary>
        Private Shared ReadOnly OpenPages As String() = {"chartdataapi2.php", "marketdepthapi.php"}
        Private Shared ReadOnly BlankGif As Byte() = Convert.FromBase64String("R0lGODlhAQABAIAAAAAAAP///yH5BAEAAAAALAAAAAABAAEAAAIBRAA7")

        Public Sub New(store As Store, api As Api, port As Integer, feedPort As Integer)
            S = store : Me.Api = api : Me.Port = port : Me.FeedPort = feedPort
        End Sub

        Public Sub Start()
            Dim l As New HttpListener
            l.Prefixes.Add("http://127.0.0.1:" & Port & "/")
            l.Start()
            Dim th As New Thread(Sub()
                                     Do
                                         Dim ctx = l.GetContext()
                                         ThreadPool.QueueUserWorkItem(Sub() Serve(ctx))
                                     Loop
                                 End Sub) With {.IsBackground = True}
            th.Start()
        End Sub

        Private Sub Serve(ctx As HttpListenerContext)
            Dim r As Reply
            Try
                r = Answer(ctx.Request)
            Catch ex As Exception
                Console.WriteLine("error on " & ctx.Request.RawUrl & ": " & ex.ToString)
                r = New Reply("", "text/html; charset=UTF-8", 500)
            End Try
            Try
                Dim resp = ctx.Response
                resp.StatusCode = r.Status
                resp.ContentType = r.ContentType
                For Each h In r.Headers
                    resp.AppendHeader(h.Key, h.Value)
                Next
                Dim b = If(r.Data, Encoding.UTF8.GetBytes(If(r.Body, "")))
                If r.Gzip AndAlso If(ctx.Request.Headers("Accept-Encoding"), "").Contains("gzip") Then
                    Using ms As New MemoryStream
                        Using z As New IO.Compression.GZipStream(ms, IO.Compression.CompressionMode.Compress)
                            z.Write(b, 0, b.Length)
                        End Using
                        b = ms.ToArray
                    End Using
                    resp.AppendHeader("Content-Encoding", "gzip")
                End If
                resp.ContentLength64 = b.Length
                If ctx.Request.HttpMethod <> "HEAD" Then resp.OutputStream.Write(b, 0, b.Length)
                resp.Close()
            Catch ex As Exception
            End Try
            Console.WriteLine(ctx.Request.HttpMethod & " " & ctx.Request.RawUrl & " -> " & r.Status & " (" & If(r.Body, "").Length & " chars)")
        End Sub

        Private Function SessionOf(req As HttpListenerRequest) As Session
            Dim cookie = If(req.Headers("Cookie"), "")
            For Each part In cookie.Split(";"c)
                Dim kv = part.Trim.Split({"="c}, 2)
                If kv.Length = 2 AndAlso kv(0) = "PHPSESSID" Then
                    SyncLock Sessions
                        Dim s As Session = Nothing
                        If Sessions.TryGetValue(kv(1), s) Then Return s
                    End SyncLock
                End If
            Next
            Return Nothing
        End Function

        Private Function NewSession(r As Reply, userId As Integer, authenticated As Boolean, Optional lang As String = "") As String
            Dim id = Guid.NewGuid.ToString("N").Substring(0, 26)
            SyncLock Sessions
                Sessions(id) = New Session With {.UserId = userId, .Authenticated = authenticated, .Lang = lang}
            End SyncLock
            r.Headers.Add(New KeyValuePair(Of String, String)("Set-Cookie", "PHPSESSID=" & id & "; path=/"))
            Return id
        End Function

        Private Function Answer(req As HttpListenerRequest) As Reply
            Dim path = req.Url.AbsolutePath
            Dim lower = path.ToLowerInvariant
            Dim name = lower.Substring(lower.LastIndexOf("/"c) + 1)
            Dim body = ""
            If req.HasEntityBody Then
                Using sr As New StreamReader(req.InputStream, Encoding.UTF8)
                    body = sr.ReadToEnd
                End Using
            End If
            Dim q As New Args
            q.AddEncoded(req.Url.Query)
            If req.HttpMethod = "POST" AndAlso Not lower.StartsWith("/rpc/") Then q.AddEncoded(body)
            Dim sess = SessionOf(req)

            If lower = "/rpc/xml/general.php" Then Return XmlRpc(body, sess)
            If lower = "/component/version.php" Then ' the web server's own version, "<name> v<version> © ...", read by Master.GetWebVersion
                SyncLock S.Lock
                    Return Api.Text("Trading Web v" & S.Setting("WebVersion") & " © stand-in")
                End SyncLock
            End If
            If name = "version.php" OrElse name = "brokerversion.php" Then
                Dim prefix = If(name = "version.php", "Desktop", "BrokerDesktop")
                SyncLock S.Lock
                    Return Api.Text(S.Setting(prefix & "Version") & ";" & S.Setting(prefix & "SetupFile"))
                End SyncLock
            End If
            If name = "redirecturi.php" Then Return Redirect(q)

            If lower.StartsWith("/api/") OrElse lower.StartsWith("/ebrokerage_lib/api/") OrElse name = "multi_client_order_action.php" Then
                SyncLock S.Lock
                    If name = "checksecurityquestionanswerapi.php" AndAlso sess IsNot Nothing Then
                        Dim ok = S.Questions.Any(Function(e) e(0) = sess.UserId.ToString AndAlso e(1) = q("questionId") AndAlso String.Equals(e(3), q("answer").Trim, StringComparison.OrdinalIgnoreCase))
                        If ok Then sess.Authenticated = True
                        Return Api.Text(If(ok, sess.UserId.ToString, "0"))
                    End If
                    Dim valid = sess IsNot Nothing AndAlso (sess.Authenticated OrElse name = "getrandomsecurityquestionapi.php")
                    If Not valid AndAlso Not OpenPages.Contains(name) Then Return New Reply("Error:Invalid Session", "text/html; charset=UTF-8", 403)
                    Dim u = If(sess Is Nothing, Nothing, S.FindUser(sess.UserId))
                    If name = "logoutuser.php" OrElse name = "logoutbroker.php" Then
                        SyncLock Sessions
                            For Each k In Sessions.Where(Function(kv) kv.Value Is sess).Select(Function(kv) kv.Key).ToList : Sessions.Remove(k) : Next
                        End SyncLock
                    End If
                    Return Api.Handle(name, q, u, If(sess Is Nothing, "", sess.Lang))
                End SyncLock
            End If

            If name = "mass_placing_orders_sample.php" Then Return SampleSheet(q)
            If name.EndsWith(".php") OrElse name = "" Then Return Page(path, req.Url.Query, sess)
            ' Market flags (MarketRows gives /Images/flags/<market>.gif): a blank 1x1 GIF for each.
            If lower.StartsWith("/images/flags/") Then Return New Reply("", "image/gif") With {.Data = BlankGif}
            Return Api.Text("")
        End Function

        ''' <summary>
        ''' The mass placing sample as CSV: the header that frmMassPlacingOrders reads, with the ticker named as the
        ''' lookupType asks (SM symbol and market, IM ISIN and market, BC Bloomberg code), custodian and sub-user
        ''' columns when asked, and a buy and a sell row of the first two tickers.
        ''' </summary>
        Private Function SampleSheet(q As Args) As Reply
            Dim cols As New List(Of String) From {"UserID", "BuySell"}
            cols.AddRange(If(q("lookupType") = "IM", {"ISIN", "MarketSymbol"}, If(q("lookupType") = "BC", {"BloombergCode"}, {"Symbol", "MarketSymbol"})))
            cols.AddRange({"Quantity", "Price"})
            If q("includeCustodian") = "1" Then cols.Add("CustodianID")
            If q("includeSubUser") = "1" Then cols.Add("SubUserID")
            Dim sb As New StringBuilder(String.Join(",", cols))
            Dim side = "Buy"
            SyncLock S.Lock
                For Each t In S.Tickers.Where(Function(x) Not x.IsIndex).Take(2)
                    Dim m = S.MarketOf(t)
                    Dim v As New List(Of String) From {"1001", side}
                    v.AddRange(If(q("lookupType") = "IM", {t.Isin, m.Symbol}, If(q("lookupType") = "BC", {t.Symbol & " " & m.Symbol}, {t.SymbolAlias, m.Symbol})))
                    v.AddRange({"100", Store.Inv(t.Last)})
                    If q("includeCustodian") = "1" Then v.Add("0")
                    If q("includeSubUser") = "1" Then v.Add("0")
                    sb.Append(vbCrLf).Append(String.Join(",", v))
                    side = "Sell"
                Next
            End SyncLock
            Return New Reply(sb.ToString, If(q("type") = "csv", "text/csv; charset=UTF-8", "application/vnd.ms-excel"))
        End Function

        ''' <summary>Any web page: plain HTML naming the page, its query and the signed-in user.</summary>
        Private Function Page(path As String, query As String, sess As Session) As Reply
            Dim who = "not signed in"
            If sess IsNot Nothing AndAlso sess.Authenticated Then
                SyncLock S.Lock
                    who = S.FindUser(sess.UserId).NameEn
                End SyncLock
            End If
            Dim e = Function(t As String) System.Net.WebUtility.HtmlEncode(t)
            Return New Reply("<html><head><title>" & e(path) & "</title></head><body><h1>" & e(path) & "</h1><p>Query: " & e(Uri.UnescapeDataString(query.TrimStart("?"c))) &
                             "</p><p>User: " & e(who) & "</p></body></html>", "text/html; charset=UTF-8")
        End Function

        ''' <summary>
        ''' The external browser's way in: a one-time token from GenerateToken becomes a session cookie and a 302 to
        ''' the page, whose query travels with _ZTQM_, _ZTAND_ and _ZTEQ_ for ?, &amp; and =. Without a token it only
        ''' answers 200 (the client's reachability check).
        ''' </summary>
        Private Function Redirect(q As Args) As Reply
            If q("token") = "" Then Return Api.Text("")
            Dim userId As Integer
            SyncLock S.Lock
                If Not Api.Tokens.TryGetValue(q("token"), userId) Then Return Api.Html("<html><body><h1>Invalid or used token</h1></body></html>")
                Api.Tokens.Remove(q("token"))
            End SyncLock
            Dim r As New Reply("", "text/html; charset=UTF-8", 302)
            NewSession(r, userId, True)
            r.Headers.Add(New KeyValuePair(Of String, String)("Location", q("path").Replace("_ZTQM_", "?").Replace("_ZTAND_", "&").Replace("_ZTEQ_", "=")))
            Return r
        End Function

        ' ---------------- XML-RPC ----------------

        Private Shared Function RpcString(value As String) As Reply
            Return Api.Xml("<?xml version=""1.0""?><methodResponse><params><param><value><string>" & System.Security.SecurityElement.Escape(value) &
                           "</string></value></param></params></methodResponse>")
        End Function

        Private Shared Function RpcFault(code As Integer, message As String) As Reply
            Return Api.Xml("<?xml version=""1.0""?><methodResponse><fault><value><struct><member><name>faultCode</name><value><int>" & code &
                           "</int></value></member><member><name>faultString</name><value><string>" & System.Security.SecurityElement.Escape(message) &
                           "</string></value></member></struct></value></fault></methodResponse>")
        End Function

        Private Function XmlRpc(body As String, sess As Session) As Reply
            Dim doc As New XmlDocument
            Try
                doc.LoadXml(body)
            Catch ex As Exception
                Return RpcFault(-32700, "parse error")
            End Try
            Dim method = doc.SelectSingleNode("/methodCall/methodName")?.InnerText
            Dim p = doc.SelectNodes("/methodCall/params/param/value").Cast(Of XmlNode).Select(Function(v) v.InnerText).ToList
            Select Case method
                Case "NORVARELExtreme.authenticate"
                    If p.Count < 10 Then Return RpcFault(-32602, "authenticate takes 10 parameters")
                    Return Authenticate(p(0), If(p(7) <> "", p(7), p(1)), p(2), p(4))
                Case "NORVARELExtreme.getGeneralSystemSettings"
                    If sess Is Nothing OrElse Not sess.Authenticated Then Return New Reply("Error:Invalid Session", "text/html; charset=UTF-8", 403)
                    Return RpcString(GeneralSettings())
            End Select
            Return RpcFault(-32601, "unknown method " & method)
        End Function

        ''' <summary>
        ''' A user id on success, else "0|reason". Like PHP, every answer sets a PHPSESSID cookie (the client reads
        ''' it before the reply); only a good sign-in makes the session valid, and a user with a security question
        ''' gets a session that opens the two question pages until answered. The session keeps the sign-in's language.
        ''' </summary>
        Private Function Authenticate(userName As String, password As String, userType As String, lang As String) As Reply
            Dim result As String
            Dim userId = 0, valid = False
            SyncLock S.Lock
                Dim u = S.FindUserByName(userName)
                If u Is Nothing OrElse u.Password <> password Then
                    result = "0|Invalid user name or password"
                ElseIf Not String.Equals(u.Type, userType, StringComparison.OrdinalIgnoreCase) Then
                    result = "0|This account can not sign in as " & If(userType = "B", "a broker", "a client")
                ElseIf u.Status = "expired" Then
                    result = "0|Your subscription has expired. You can only use the web portal"
                ElseIf u.Status = "nodesktop" Then
                    result = "0|Desktop login is disabled for this user"
                ElseIf u.Status = "question" Then
                    result = "0|ASK_SEC_QUESTION" : userId = u.Id
                Else
                    result = u.Id.ToString : userId = u.Id : valid = True
                End If
            End SyncLock
            Dim r = RpcString(result)
            NewSession(r, userId, valid, lang)
            Return r
        End Function

        ''' <summary>The feed's address, as an XML table of name/value rows.</summary>
        Private Function GeneralSettings() As String
            Dim sb As New StringBuilder("<GeneralSettings>")
            Dim add = Sub(n As String, v As String) sb.Append("<Setting><name>").Append(System.Security.SecurityElement.Escape(n)).Append("</name><value>").Append(System.Security.SecurityElement.Escape(v)).Append("</value></Setting>")
            add("StreamServer", "127.0.0.1") : add("StreamPort", FeedPort.ToString)
            add("StreamOrderServer", "127.0.0.1") : add("StreamOrderPort", FeedPort.ToString)
            Return sb.Append("</GeneralSettings>").ToString
        End Function
    End Class

