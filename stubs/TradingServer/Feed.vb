' Stand-in for the back end's streaming TCP feed ("NORVAREL SOLVOVIA"): a banner, the Authentication /
' AuthenticationReply handshake checked against the Store's users, WatchListStreamRequest answered with
' 29-field "|" quote lines for the symbols or market asked, heartbeats, MarketDepthRequest answered with
' MarketDepthMessage, and the "OS|" order-status push to sockets that sent &lt;orderrequest&gt;.
Imports System.Net.Sockets
Imports System.Text.RegularExpressions


    Public Class Feed
        Private ReadOnly S As Store
        Public Api As Api
        Private ReadOnly Port As Integer
        Private ReadOnly Clients As New List(Of FeedClient)

        Public Sub New(store As Store, port As Integer)
            S = store
            Me.Port = port
            AddHandler S.TickerChanged, AddressOf OnTicker
            AddHandler S.OrderChanged, AddressOf OnOrder
        End Sub

        Public Sub Start()
            Dim listener As New TcpListener(IPAddress.Loopback, Port)
            listener.Start()
            Dim accept As New Thread(Sub()
                                         Do
                                             Dim c = New FeedClient(Me, listener.AcceptTcpClient())
                                             SyncLock Clients : Clients.Add(c) : End SyncLock
                                             Dim th As New Thread(AddressOf c.Run) With {.IsBackground = True}
                                             th.Start()
                                         Loop
                                     End Sub) With {.IsBackground = True}
            accept.Start()
            Dim beater As New Thread(AddressOf Beat) With {.IsBackground = True}
            beater.Start()
        End Sub

        ''' <summary>Every 5 s: a heartbeat packet to every socket, then the quotes of the symbols each one watches.</summary>
        Private Sub Beat()
            Do
                Thread.Sleep(5000)
                For Each c In Snapshot()
                    c.Send("<HeartBeat></HeartBeat>" & vbCrLf)
                    Thread.Sleep(20)
                    c.SendQuotes()
                Next
            Loop
        End Sub

        Private Function Snapshot() As List(Of FeedClient)
            SyncLock Clients
                Clients.RemoveAll(Function(c) c.Closed)
                Return Clients.ToList
            End SyncLock
        End Function

        Private Sub OnTicker(t As Ticker)
            For Each c In Snapshot()
                If c.Watched.Contains(t.Id) Then c.Send(QuoteLine(t) & vbCrLf)
                If c.DepthTicker = t.Id Then c.SendDepth()
            Next
        End Sub

        Private Sub OnOrder(o As Order, owner As User)
            For Each c In Snapshot()
                If c.DepthTicker = o.TickerId Then c.SendDepth()
                If c.IsOrderSocket AndAlso c.User IsNot Nothing AndAlso S.MayActFor(c.User, o.UserId) Then
                    Dim st = If(o.Status = "Pending", "ACTIVE", o.Status.ToUpperInvariant)
                    c.Send("OS|" & o.Id & "|" & st & "|" & owner.UserName & "|" & owner.Id & vbCrLf)
                End If
            Next
        End Sub

        ''' <summary>type | ALIAS@MKT | tickerId | mkt | prevClose | high | low | bid | bidVol | ask | askVol | last | trades | percent | volume | value | change | avgPrice | max | (unused) | min | 52wLow | 52wHigh | dayChangeHigh | dayChangeLow | indOpenPrice | indOpenVol | indClosePrice | indCloseVol</summary>
        Public Function QuoteLine(t As Ticker) As String
            Dim m = S.MarketOf(t)
            Dim n = Function(d As Double) Store.Inv(d)
            Return String.Join("|", {"Q", t.SymbolAlias & "@" & m.Symbol, t.Id.ToString, m.Symbol, n(t.PrevClose), n(t.High), n(t.Low), n(t.Bid), n(t.BidVol), n(t.Ask), n(t.AskVol),
                n(t.Last), t.Trades.ToString, n(t.Percent), n(t.Volume), n(t.Value), n(t.Change), n(t.AvgPrice), n(t.MaxPrice), "0", n(t.MinPrice), n(t.Low52), n(t.High52),
                n(Math.Round(t.High - t.PrevClose, 6)), n(Math.Round(t.Low - t.PrevClose, 6)), n(t.Open), "0", n(t.Last), "0"})
        End Function

        Public Function DepthMessage(t As Ticker, type As String) As String
            Dim m = S.MarketOf(t)
            Dim sb As New StringBuilder
            sb.AppendFormat("<MarketDepthMessage Type=""{0}"" Symbol=""{1}@{2}"" Market=""{2}"">", type, t.SymbolAlias.ToUpperInvariant, m.Symbol).Append(vbCrLf)
            Dim rows = Api.Depth(t, type = "MBO")
            For Each side In {"buy", "sell"}
                sb.Append(If(side = "buy", "<Buy>", "<Sell>")).Append(vbCrLf)
                For Each r In rows.Where(Function(x) x.Item1 = side)
                    sb.AppendFormat("<DepthData col1=""{0}"" col2=""{1}"" col3=""{2}""/>", Store.Inv(r.Item2), Store.Inv(r.Item3), r.Item4).Append(vbCrLf)
                Next
                sb.Append(If(side = "buy", "</Buy>", "</Sell>")).Append(vbCrLf)
            Next
            Return sb.Append("</MarketDepthMessage>").Append(vbCrLf).ToString
        End Function

        Public Class FeedClient
            Private ReadOnly F As Feed
            Private ReadOnly Tcp As TcpClient
            Private ReadOnly Stream As NetworkStream
            Public Closed As Boolean
            Public User As User
            Public Watched As New HashSet(Of Integer)
            Public DepthTicker As Integer = -1
            Public DepthType As String = "MBP"
            Public IsOrderSocket As Boolean

            Public Sub New(feed As Feed, tcp As TcpClient)
                F = feed
                Me.Tcp = tcp
                tcp.NoDelay = True
                tcp.SendTimeout = 3000
                Stream = tcp.GetStream
            End Sub

            Public Sub Send(text As String)
                If Closed Then Return
                Try
                    Dim b = Encoding.UTF8.GetBytes(text)
                    SyncLock Stream
                        Stream.Write(b, 0, b.Length)
                    End SyncLock
                Catch ex As Exception
                    Close()
                End Try
            End Sub

            Private Sub Close()
                Closed = True
                Try : Tcp.Close() : Catch : End Try
            End Sub

            Public Sub SendQuotes()
                If Watched.Count = 0 Then Return
                Dim sb As New StringBuilder
                SyncLock F.S.Lock
                    For Each id In Watched.ToList
                        Dim t = F.S.FindTicker(id)
                        If t IsNot Nothing Then sb.Append(F.QuoteLine(t)).Append(vbCrLf)
                    Next
                End SyncLock
                Send(sb.ToString)
            End Sub

            Public Sub SendDepth()
                Dim msg As String
                SyncLock F.S.Lock
                    Dim t = F.S.FindTicker(DepthTicker)
                    If t Is Nothing Then Return
                    msg = F.DepthMessage(t, DepthType)
                End SyncLock
                Send(msg)
            End Sub

            ''' <summary>Banner in its own packet, then every element the client sends is handled as it completes.</summary>
            Public Sub Run()
                Send("NORVAREL SOLVOVIA stand-in feed" & vbCrLf)
                Dim buf(8191) As Byte
                Dim pending As String = ""
                Try
                    Do
                        Dim n = Stream.Read(buf, 0, buf.Length)
                        If n <= 0 Then Exit Do
                        pending &= Encoding.UTF8.GetString(buf, 0, n)
                        Dim m As Match = Regex.Match(pending, "<[^<>]*>")
                        Dim used = 0
                        While m.Success
                            Handle(m.Value)
                            used = m.Index + m.Length
                            m = m.NextMatch
                        End While
                        pending = pending.Substring(used)
                    Loop
                Catch ex As Exception
                End Try
                Close()
            End Sub

            Private Shared Function Attrs(element As String) As Dictionary(Of String, String)
                ' Some values arrive unquoted (GlobalSymbology=1), so attributes are read with a pattern, not an XML parser.
                Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each m As Match In Regex.Matches(element, "(\w+)\s*=\s*(?:""([^""]*)""|([^\s/>]+))")
                    d(m.Groups(1).Value) = If(m.Groups(2).Success, m.Groups(2).Value, m.Groups(3).Value)
                Next
                Return d
            End Function

            Private Sub Handle(element As String)
                Dim name = Regex.Match(element, "^<\s*(\w+)").Groups(1).Value.ToLowerInvariant
                Dim a = Attrs(element)
                Select Case name
                    Case "authentication"
                        Dim userName = If(a.ContainsKey("UserName"), a("UserName").Split("*"c)(0), "")
                        SyncLock F.S.Lock
                            Dim u = F.S.FindUserByName(userName)
                            If u IsNot Nothing AndAlso a.ContainsKey("Password") AndAlso u.Password = a("Password") Then User = u
                        End SyncLock
                        Thread.Sleep(50)
                        Send("<AuthenticationReply Value=""" & If(User Is Nothing, "0", "1") & """/>" & vbCrLf)
                        Thread.Sleep(50)
                        If User Is Nothing Then Close()
                    Case "watchliststreamrequest"
                        If User Is Nothing Then Return
                        Dim ids As New HashSet(Of Integer)
                        SyncLock F.S.Lock
                            If a.ContainsKey("symbol") AndAlso a("symbol").Trim <> "*" AndAlso a("symbol").Trim <> "" Then
                                For Each part In a("symbol").Split(","c)
                                    Dim t = F.S.FindTicker(part)
                                    If t IsNot Nothing Then ids.Add(t.Id)
                                Next
                            ElseIf a.ContainsKey("market") Then
                                Dim mk = F.S.FindMarket(a("market"))
                                If mk IsNot Nothing Then ids.UnionWith(F.S.Tickers.Where(Function(t) t.MarketId = mk.Id).Select(Function(t) t.Id))
                            End If
                        End SyncLock
                        Watched = ids
                        SendQuotes()
                    Case "marketdepthrequest"
                        If User Is Nothing Then Return
                        SyncLock F.S.Lock
                            Dim t = If(a.ContainsKey("Symbol") AndAlso a("Symbol") <> "", F.S.FindTicker(a("Symbol")), Nothing)
                            If t Is Nothing AndAlso a.ContainsKey("TickerID") Then t = F.S.FindTicker(CInt(Val(a("TickerID"))))
                            DepthTicker = If(t Is Nothing, -1, t.Id)
                        End SyncLock
                        DepthType = If(a.ContainsKey("Type") AndAlso a("Type").ToUpperInvariant = "MBO", "MBO", "MBP")
                        SendDepth()
                    Case "orderrequest"
                        If User IsNot Nothing Then IsOrderSocket = True
                End Select
            End Sub
        End Class
    End Class

