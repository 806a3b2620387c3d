' Keeps streaming price connections alive and turns every feed's replies into one watchlist update
' stream for the rest of the program. SocketTCP controls are kept in two hidden containers: arr
' holds sockets for markets, "Chart", "My Web Watchlist", "Indices" and "ALL", and arr2 holds
' sockets that each carry their own symbol list. A new socket is wired to handlers first and then
' connected; sock_OnConnect sends the login, and the Authnticated handlers send a
' WatchListStreamRequest. A 7-second timer also polls the HTTP price API and the YahooSymbols
' list, and a single RALMETEC2 socket speaks JSON messages. Reference-count hashtables and the
' Height2 counter on each socket decide when a request is resent and when a socket is closed.
Option Compare Text
Option Explicit On
Imports ZallaRex
Imports System.Net
Imports ZalriVio
Public Class frmConnectionManager
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Raised once per price update from every feed. vChange is Double and TickerID is Integer,
    ''' while the callers pass strings, so a value that cannot convert throws inside the raiser.
    ''' Both raisers in this class pass -1 for Shares and AvgCost.
    ''' </summary>
    Public Event WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String)
    Public Event connectionStatus(ByVal status As Boolean)
    Public Event watchlistMsg(ByVal TickerId As String, ByVal Msg As String, ByVal Mkt As String)
    Public Event StreamConnected(ByVal Status As Boolean)
    Public Event ServerStatus(ByVal id As Integer)
    ''' <summary>
    ''' The one RALMETEC2 connection, shared by ConnectRALMETEC, AuthnticatedRALMETEC,
    ''' unsubscribeRALMETEC, RemoveIDMarket and DisconnectYahooandID; its handlers are attached in
    ''' ConnectRALMETEC.
    ''' </summary>
    Public WithEvents objRALMETECSock As New RALMETEC2
    Public IDCusername As String = ""
    Public IDCpassword As String = ""
    Public Refresh As Boolean
    ''' <summary>
    ''' Maps TickerID to the number of callers that routed that ticker to YAHOO. It stays paired
    ''' with YahooSymbols: the ticker enters the list on the first count and leaves it when the
    ''' count drops from 1.
    ''' </summary>
    Public YahooTable As New Hashtable
    ''' <summary>
    ''' Same pairing as YahooTable, for RALMETECSymbols, filled by DirctSymbolsToitsConnector and
    ''' released by DisconnectYahooandID.
    ''' </summary>
    Public RALMETECTable As New Hashtable
    Public Event IDConnStatus(ByVal status As Boolean)
    Public StreamAvailable As Boolean

    Public ConnectionCheckTimer As New System.Timers.Timer(10000)

    ''' <summary>
    ''' Watches the current user's Internet Settings registry key; any change raises RegChanged, and
    ''' Reg_RegChanged then reconnects every socket in arr.
    ''' </summary>
    WithEvents Reg As New RegistryUtils.RegistryMonitor(
        Microsoft.Win32.Registry.CurrentUser.Name +
        "\SOFTWARE\Microsoft\Windows\CurrentVersion\Internet Settings"
        )
    ''' <summary>
    ''' Socket registry looked up by control Name. Each socket's Height2 acts as a use count:
    ''' addMarket raises it when a market is requested again, and RemoveMkt lowers it before it will
    ''' dispose the socket.
    ''' </summary>
    Private arr As New ContainerControl
    ''' <summary>
    ''' Holds the sockets made by addMarkets, which are wired to the "2" handlers (sock_OnConnect2,
    ''' Authnticated2, AuthnticatedRefresh2, Disc2) and request their own SymbolStr list.
    ''' </summary>
    Private arr2 As New ContainerControl
    Public FlyingSymbol As New Hashtable
    Public youCanConnect As Boolean = False
    ''' <summary>
    ''' Maps "SYMBOL@MKT" to a use count for the "Chart" socket. getPortsym and HttpConnect read its
    ''' keys.
    ''' </summary>
    Public HtPortfolioSymbols As New Hashtable
    ''' <summary>
    ''' Its Elapsed handler runs HttpConnect and then GetQuots, and disables the timer while they
    ''' run so that runs do not overlap.
    ''' </summary>
    Public WithEvents MostActiveTickers As New System.Timers.Timer(7000)
    ''' <summary>
    ''' Maps "SYMBOL@MKT" to a use count for the "My Web Watchlist" request. ConnectedSym receives
    ''' the same keys and is what HttpConnect enumerates.
    ''' </summary>
    Public HtPlayingSymbol As New Hashtable
    Public ConnectedSym As New Hashtable
    ''' <summary>
    ''' Maps a market id from GetMarketID to the market name. HttpConnect sends every key that is
    ''' not negative as the marketId list.
    ''' </summary>
    Public ConnectedMkts As New Hashtable
    ''' <summary>
    ''' Holds the first line of the last HTTP price response, and is sent back as tstamp on the next
    ''' HttpConnect. addMarkets and addSMarket reset it to "0".
    ''' </summary>
    Public HttpTimeStamp As String
    ''' <summary>
    ''' In-flight guard: holds the full URL while HttpConnect fetches it, so a second call that
    ''' builds the same URL returns at once.
    ''' </summary>
    Public PricesURLhash As New Hashtable
    ''' <summary>
    ''' Comma list of "SYM@MKT" entries. HttpConnect adds their ticker ids, and the "Indices"
    ''' request sends the list verbatim.
    ''' </summary>
    Public IndicesAtMkt As String
    Public closing As Boolean = False
    ''' <summary>
    ''' Time of the last RALMETEC2 reconnect. TimerTask only reconnects again once more than 20
    ''' seconds have passed since this time.
    ''' </summary>
    Private lasttimeRALMETEC As DateTime = Now
    Private quDis As New Queue(Of SocketTCP)
    ''' <summary>
    ''' Sockets waiting for a reconnect. TimerTask drains it, reconnecting them 2 seconds apart.
    ''' </summary>
    Private quDis2 As New Queue(Of SocketTCP)
    ''' <summary>
    ''' RALMETEC2 sockets queued by DiscRALMETEC. Every access to it from DiscRALMETEC and TimerTask
    ''' is under SyncLock on the queue itself.
    ''' </summary>
    Private quDisRALMETEC As New Queue(Of RALMETEC2)
    Dim sTrace As New StackTrace(True)
    ''' <summary>
    ''' Marks by MKT a socket that is already waiting, so it is queued at most once; sock_OnConnect
    ''' clears the mark.
    ''' </summary>
    Private hashinQ As New Hashtable
    ''' <summary>
    ''' Plays the same role as hashinQ for quDisRALMETEC, keyed by RALMETEC2.MKT, and is guarded by
    ''' the same lock.
    ''' </summary>
    Private hashinQIDC As New Hashtable
    Private TimerDelegateRALMETEC As New System.Threading.TimerCallback(AddressOf TimerTaskRALMETEC)
    Private TimerItemidc As System.Threading.Timer
    Private TimerItemStream As System.Threading.Timer
    ''' <summary>
    ''' Makes RunTimerRALMETEC a one-time start. The flag is never cleared, so the timer is not
    ''' recreated after StopRALMETECTimer.
    ''' </summary>
    Private ralmetecInitiated As Boolean = False
    Public RALMETECConnected1 As Boolean = False
    ''' <summary>
    ''' Set by DirctSymbolsToitsConnector once any ticker is routed to RALMETEC with a username
    ''' longer than 2 characters. The add methods then connect or resubscribe the RALMETEC2 socket.
    ''' </summary>
    Public NeedRALMETECToConnect As Boolean = False
    Public NeedHTTPToConnect As Boolean = False
    Public IDCserver As String = ""
    ''' <summary>
    ''' Passed as the port to objRALMETECSock.Connect in ConnectRALMETEC.
    ''' </summary>
    Public RALMETECPort As String = ""
    Public HtHTTPConnection As New Hashtable
    ''' <summary>
    ''' Shared scratch buffer that getflysym, getPortsym and all four Authnticated handlers
    ''' overwrite. Two sockets authenticating at once on different threads can see each other's
    ''' list.
    ''' </summary>
    Dim flySym As String = ""
    Public ServerYahooIp As String = "http://quote.yahoo.com/d/quotes.csv"
    Public YahooSymbols As New List(Of Tickers)
    Public RALMETECSymbols As New List(Of Tickers)
    ''' <summary>
    ''' Used synchronously through DownloadString in GetQuots, so each batch blocks the timer thread
    ''' until its reply arrives.
    ''' </summary>
    Private WithEvents myRe As New Net.WebClient
    ''' <summary>
    ''' Gate for GetQuots. It is cleared at the end of myRe_DownloadDataCompleted, or by
    ''' MostActiveTickers_Elapsed when an exception escapes.
    ''' </summary>
    Public Proccessing As Boolean = False
    ''' <summary>
    ''' Re-entry guard for refreshConnections, which can take 500 ms per socket.
    ''' </summary>
    Dim startRefreshment As Boolean = False
    ''' <summary>
    ''' RALMETEC keys in "alias-IDCMKT" form, gathered while DisconnectYahooandID releases tickers
    ''' and cleared at its end. RemoveIDMarket turns whatever it holds into an UNSUBSCRIBE list.
    ''' </summary>
    Dim symArray As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Set by RALMETECStatus from the RALMETEC2 PlayIcone event. AuthnticatedRALMETEC does nothing
    ''' while it is False.
    ''' </summary>
    Dim IDCavilable As Boolean
    Dim startRALMETEC As Integer = 0
    ''' <summary>
    ''' Index of the symbol that AuthnticatedRALMETEC writes last in its list. It moves forward in
    ''' steps of 75 and returns to 75 after the end of RALMETECSymbols is reached.
    ''' </summary>
    Dim LimitRALMETEC As Integer = 75
    ''' <summary>
    ''' Re-entry guard for AuthnticatedRALMETEC, which both the 7-second timer and the add methods
    ''' call. It is reset in Finally.
    ''' </summary>
    Dim isRALMETECWorking As Boolean = False

#Region "Events OF Formes"
    ''' <summary>
    ''' Builds the form and starts the 5-second TimerTask through RunTimer. Any exception here is
    ''' swallowed, so a form that fails to initialize has no reconnect timer.
    ''' </summary>
    Public Sub New()
        Try

            InitializeComponent()
            Me.ShowInTaskbar = True
            RunTimer()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Concatenates every open form's Tag and pumps messages after each one, then shows the
    ''' difference between the two Timer readings in the title. Because the earlier reading is
    ''' first, the shown value is zero or negative whole seconds.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, _
        ByVal e As System.EventArgs)

        Dim tempString As String
        Dim int1 As Integer = DateAndTime.Timer()
        Dim frm As Form

        Try
            For Each frm In My.Application.OpenForms
                tempString += frm.Tag
                Application.DoEvents()
            Next
        Catch ex As Exception

        End Try

        Dim int2 As Integer = int1 - DateAndTime.Timer()
        Me.Text = (int2)


    End Sub
#End Region 'Events  OF forms
    ''' <summary>
    ''' Handler for a socket's StreamConnected event. While StreamAvailable is True, HttpConnect
    ''' skips the HTTP poll and reports ServerStatus(1).
    ''' </summary>
    Public Sub SreamState(ByVal status As Boolean)
        StreamAvailable = status

    End Sub
    Public Sub PlayImage(ByVal dir As Boolean)

    End Sub

    ''' <summary>
    ''' One-off, non-incremental fetch (tstamp=0). The tickers text goes into tickerId as given and
    ''' the reply goes through ProcessHttpData; unlike GetTickerWatchlist, no leading "2" is added.
    ''' </summary>
    Public Sub GetWatchlist2(ByVal tickers As String)

        Try

            Dim str As String = ServerPath & "/api/pricequoteapi.php?tstamp=0" & "&tickerId=" & tickers & "&marketIndexOnly=0"
            Dim s As String

            s = GetSKPageUzip(str, False, "", 0, "", "", "")
            ProcessHttpData(s)


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns the raw reply text instead of parsing it. If building or fetching the URL throws,
    ''' the function returns Nothing.
    ''' </summary>
    Public Function GetTickerWatchlistforMDP(ByVal tickers As String) As String
        Try
            Dim ss As String = ""
            Dim str As String =
                ServerPath & "/api/pricequoteapi.php?tstamp=0" &
                          "&tickerId=" & tickers & "&marketIndexOnly=0"
            Dim s As String
            s = GetSKPageUzip(str, False, "", 0, "", "", "")
            Return s
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Callback for an asynchronous TcpClient connect. Both branches set youCanConnect to True, so
    ''' the flag shows only that the attempt finished.
    ''' </summary>
    Public Sub connected(ByVal ar As System.IAsyncResult)

        Dim tcp As System.Net.Sockets.TcpClient = CType(ar.AsyncState, System.Net.Sockets.TcpClient)
        If tcp.Connected Then
            youCanConnect = True

        Else
            youCanConnect = True

        End If
    End Sub
    Public Sub watchlistMsgHandler(ByVal TickerId As String, ByVal Msg As String, ByVal Mkt As String)

        RaiseEvent watchlistMsg(TickerId, Msg, Mkt)

    End Sub

    ''' <summary>
    ''' Adds a portfolio symbol under the key "SYMBOL@MKT"; the symbol is trimmed and uppercased but
    ''' MKT is used as given. For example, (" abc ", "X") becomes "ABC@X". Only the first reference
    ''' to a key touches a socket; later calls only raise its count.
    ''' </summary>
    Public Sub AddPortfolio(ByVal symbol As String, ByVal MKT As String)

        Dim str As String
        str = symbol.ToString
        str = str.ToUpper
        str = str.Trim

        str = str & "@" & MKT
        If HtPortfolioSymbols.ContainsKey(str) Then
            HtPortfolioSymbols(str) += 1
        Else
            HtPortfolioSymbols.Add(str, 1)
            Try
                Try


                    ' If a "Chart" socket already exists, resend its request with the enlarged
                    ' portfolio list and return, so only one Chart socket is ever created here.
                    For Each objsoket In arr.Controls

                        If Trim(objsoket.name).ToString = "Chart" Then

                            Dim sc As SocketTCP = objsoket
                            Try

                                AuthnticatedRefresh(sc, True)
                            Catch ex As Exception

                            End Try
                            Exit Sub
                        End If
                    Next
                Catch ex As Exception

                    Logger("Socket 1  ", Now, ex.Message)

                End Try

                Try
                    ' All handlers are attached before Connect, so the OnConnect login and the
                    ' Authnticated symbol request cannot be missed.
                    Dim objsocket As New SocketTCP()
                    ' The unqualified IsRealTimeWatchlist is the shared flag that ProcessMessage
                    ' reads to decide between parsing and forwarding raw messages.
                    IsRealTimeWatchlist = True
                    objsocket.IsRealTimeWatchlist = True
                    objsocket.MKT = "Chart"
                    objsocket.Name = "Chart"
                    'Create our new socket, name it, setthe height (important that this is set so that the custom painting with blue and white lines works correctly), Add it to the controls collection of the panel to be displayed
                    objsocket.Height2 = 1
                    arr.Controls.Add(objsocket)
                    AddHandler objsocket.OnConnect, AddressOf sock_OnConnect

                    AddHandler objsocket.OnSendComplete, AddressOf Done

                    AddHandler objsocket.Disc, AddressOf Disc
                    AddHandler objsocket.Authnticated, AddressOf Authnticated
                    AddHandler objsocket.AuthnticatedRefresh, AddressOf AuthnticatedRefresh
                    AddHandler objsocket.connected, AddressOf con
                    AddHandler objsocket.OnClose, AddressOf sock_OnClose
                    AddHandler objsocket.OnError, AddressOf onError
                    objsocket.Connect(StreamServer, StreamPort)


                Catch ex As Exception
                    Logger("Socket ", Now, ex.Source & vbNewLine & ex.StackTrace)
                End Try
            Catch ex As Exception
                Logger("Connection Manager ", Now, ex.Message & vbNewLine & If(ex.InnerException IsNot Nothing, ex.InnerException.StackTrace, ex.StackTrace))
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Polls the HTTP price API when no stream is up. It collects ticker ids from ConnectedSym,
    ''' HtPortfolioSymbols and IndicesAtMkt, and market ids from ConnectedMkts. It raises
    ''' ServerStatus 0 when the reply starts with -1 or -2, and otherwise raises 2 and parses the
    ''' reply.
    ''' </summary>
    Public Sub HttpConnect()
        If StreamAvailable Then RaiseEvent ServerStatus(1) : Exit Sub
        Dim tempstring As String = ""
        Dim marketstring As String = ""
        Dim dtsk() As String

        Try
            If HtPlayingSymbol.Keys.Count > 0 Then
                dtsk = HtPlayingSymbol.Keys(0).ToString.Split("@")

                ' Keys are "SYMBOL@MKT". A key without "@" makes strs(1) throw, and that key is
                ' skipped. Each id is added as ",id", so tempstring always starts with a comma.
                For Each str As String In ConnectedSym.Keys
                    Try
                        Dim strs() = str.Split("@")
                        Dim i As String = GetTickerID(strs(0), "1", strs(1))
                        tempstring &= "," & i 'Symbols(0)
                    Catch ex As Exception

                    End Try
                Next
            End If
            If HtPortfolioSymbols.Keys.Count > 0 Then
                dtsk = HtPortfolioSymbols.Keys(0).ToString.Split("@")
                For Each str As String In HtPortfolioSymbols.Keys
                    Try
                        Dim strs() = str.Split("@")
                        Dim i As String = GetTickerID(strs(0), "1", strs(1))
                        tempstring &= "," & i 'Symbols(0)
                    Catch ex As Exception

                    End Try
                Next
            End If

            Try

                If IndicesAtMkt IsNot Nothing Then
                    ' When IndicesAtMkt is Nothing, splitting an empty string gives one empty
                    ' entry, which fails the two-part check below and adds nothing.
                    dtsk = IndicesAtMkt.Split(",")
                Else
                    dtsk = "".Split(".")
                End If

                For Each sfromz As String In dtsk
                    Try
                        Dim xvt() As String = sfromz.Split("@")
                        If xvt.Length = 2 Then

                            Dim i As String = GetTickerID(xvt(0), "1", xvt(1))
                            tempstring &= "," & i
                        End If
                    Catch ex As Exception

                    End Try

                Next
            Catch ex As Exception

            End Try


            ' Marketstring starts with "1" and then adds ",id" for each key that is not negative,
            ' in Hashtable order. For example, keys {3, -1, 5} can give "1,3,5".
            If ConnectedMkts.Count > 0 Then
                marketstring &= "1" 'searchID="1"
                For Each ii As Integer In ConnectedMkts.Keys
                    If ii < 0 Then Continue For
                    marketstring &= "," & ii 'Symbols(0)
                Next
            End If
        Catch ex As Exception

        End Try

        Try

            ' A negative stored timestamp is sent as "0" instead.
            If Val(HttpTimeStamp) < 0 Then HttpTimeStamp = "0"
            ' The literal 2 leads the tickerId list because every collected id already begins with
            ' a comma. For example, ids 15 and 27 give "tickerId=2,15,27".
            Dim str As String =
                ServerPath & "/api/pricequoteapi.php?tstamp=" &
                          HttpTimeStamp & "&tickerId=" &
                          2 & tempstring & "&marketId=" & marketstring & "&marketIndexOnly=0"


            ' The exact URL is in flight on another call, so this call is dropped rather than
            ' queued.
            If PricesURLhash.ContainsKey(str) Then Exit Sub
            PricesURLhash.Add(str, 1)

            Dim s As String
            s = GetSKPageUzip(str, False, "", 0, "", "", "")
            PricesURLhash.Remove(str)
            If Val(s) = -2 Or Val(s) = -1 Then
                RaiseEvent ServerStatus(0)
            Else
                RaiseEvent ServerStatus(2)
                ProcessHttpData(s)
            End If


        Catch ex As Exception
            ' Clears every in-flight marker, including other callers' markers, so that a failed
            ' fetch cannot block later polls for that URL.
            PricesURLhash.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' The tickers text must begin with a comma, because it is appended straight after the leading
    ''' 2. For example, ",15,27" gives tickerId=2,15,27.
    ''' </summary>
    Public Sub GetTickerWatchlist(ByVal tickers As String)

        Try

            Dim ss As String = ""
            Dim str As String =
                ServerPath & "/api/pricequoteapi.php?tstamp=0" &
                          "&tickerId=" & 2 & tickers & "&marketIndexOnly=0"


            Dim s As String = GetSKPageUzip(str, False, "", 0, "", "", "")
            ProcessHttpData(s)


        Catch ex As Exception


        End Try

    End Sub


    ''' <summary>
    ''' Same request as GetTickerWatchlist, with marketId fixed at "1".
    ''' </summary>
    Public Sub GetWatchlist(ByVal tickers As String)

        Try

            Dim marketid As String = "1"
            Dim str As String =
                ServerPath & "/api/pricequoteapi.php?tstamp=0" &
                          "&tickerId=" & 2 & tickers & "&marketId=" & marketid & "&marketIndexOnly=0"


            Dim s As String = GetSKPageUzip(str, False, "", 0, "", "", "")
            ProcessHttpData(s)


        Catch ex As Exception


        End Try

    End Sub
    Public Sub ProcessHttpData(ByVal data As String)
        Try
            Dim sa() As String = data.Split(vbCr)
            Dim SASa() As String
            ' Stored as the number read from the first line, and sent back as tstamp on the next
            ' HttpConnect.
            HttpTimeStamp = Val(sa(0))

            Dim d1, d2, d3, d4, d5, d6, d7, d8, d9, d10, d11, d12, d13, d14, d15, d16, d17, d18 As String
            Dim prec As Integer
            Dim d19, d20, d21, d22, d23 As String
            If sa.Length > 2 Then

                For k = 2 To sa.Length - 1


                    SASa = (sa(k).Split(","))

                    ' More than 15 fields means indices 0 to 15 all exist. Shorter lines are
                    ' ignored without notice.
                    If SASa.Length > 15 Then

                        Try
                            If CInt(SASa(0)) = 155550 Then
                                Dim l As Object = 999
                            End If
                            prec = TickerIdVsPrecision(CInt(SASa(0)))
                            ' Builds the "SYMBOL@MKT" key from the ticker id through the
                            ' TIDVSSymbol and TidVsMKT lookups; WatchlistDataHandler later needs
                            ' the "@" part.
                            d1 = TIDVSSymbol(SASa(0)) & "@" & TidVsMKT(SASa(0))
                            d2 = d1
                            ' "###,##0.0####" keeps 1 to 5 decimals with grouping. For example,
                            ' 1234.5 gives "1,234.5", 12 gives "12.0", and 0.123456 rounds to
                            ' "0.12346".
                            d4 = Format(Val(SASa(5)), "###,##0.0####") 'pClose
                            d5 = Format(Val(SASa(3)), "###,##0.0####") 'High
                            d6 = Format(Val(SASa(4)), "###,##0.0####") 'Low
                            d7 = Format(Val(SASa(7)), "###,##0.0####") 'Bid
                            d8 = Format(Val(SASa(8)), "###,##0") 'BidVol
                            d9 = Format(Val(SASa(9)), "###,##0.0####") 'Offer
                            d10 = Format(Val(SASa(10)), "###,##0") 'OfferVol
                            d11 = Format(Val(SASa(1)), "###,##0.0####") 'Cprice
                            ' CInt throws on a value that is not a number, and the inner Catch
                            ' then drops the whole record.
                            d12 = CInt(SASa(11))  'Trades
                            d13 = SASa(15) 'percent
                            d14 = CInt(SASa(12))
                            ' FormatNumber with 0 decimals groups digits by the current culture.
                            ' For example, 1234567 gives "1,234,567".
                            d14 = FormatNumber(CInt(SASa(12)), 0) 'MVolume
                            d15 = FormatNumber(SASa(13), 0) 'mvalue
                            d16 = Format(Val(SASa(6)), "###,##0.0####") 'vchange
                            d17 = SASa(0) 'TickerID
                            d18 = Format(Val(SASa(14)), "###,##0.0####") 'AvgPrice
                            d19 = TidVsMKT(SASa(0))
                            d20 = Nothing
                            d21 = Nothing
                            d22 = Nothing
                            d23 = Nothing
                            Dim d24 As String = Format(Val(SASa(2)), "###,##0.0####") 'open price

                            Try
                                ' With 18 or 19 fields, reading index 19 throws and the exception
                                ' is swallowed, so d23 stays Nothing while d22 may already be set.
                                If SASa.Length > 17 Then
                                    d22 = Format(Val(SASa(18)), "###,##0.0####") 'l52
                                    d23 = Format(Val(SASa(19)), "###,##0.0####") 'h52

                                End If
                            Catch ex As Exception

                            End Try
                            ' Index 17 is read first, so with exactly 16 or 17 fields both max and
                            ' min stay Nothing.
                            Try
                                d20 = Format(Val(SASa(17)), "###,##0.0####") 'max
                                d21 = Format(Val(SASa(16)), "###,##0.0####") 'min

                            Catch ex As Exception

                            End Try
                            If d7 Is Nothing And d9 Is Nothing And d11 Is Nothing Then Exit Sub

                            ' d3 was never assigned, so the description is Nothing. The six
                            ' trailing empty strings fill the indicative and DCH/DCL parameters,
                            ' which the handler does not use.
                            WatchlistDataHandler(d1, d2, d3, d4, d5, d6, d7, d8, d9, d10, d11, d12, d13, d14, d15, d16, CInt(d17), d18, d19, d20, d21, d22, d23, d24, "", "", "", "", "", "")
                            ' Pumps the UI message loop after each record, so a long reply does
                            ' not freeze the form.
                            Application.DoEvents()
                        Catch ex As Exception

                        End Try
                    End If
                Next

            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Subscribes one symbol on the "My Web Watchlist" socket. A bare symbol gets its market from
    ''' SymbolsVsMarket; for example, "abc" with market X becomes "ABC@X". The first reference to a
    ''' key creates or refreshes the socket, and later calls only raise its count.
    ''' </summary>
    Public Sub AddFlySymbol(ByVal symbol As String)
        Static boolsocket4 As Boolean
        Dim str As String
        str = symbol.ToString
        If Not boolsocket4 Then boolsocket4 = True
        str = str.ToUpper
        str = str.Trim

        ' CompareMethod.Binary is given explicitly because Option Compare Text applies to this
        ' file. It does not matter for "@".
        If InStr(symbol, "@", CompareMethod.Binary) = 0 Then
            Dim S As String = SymbolsVsMarket(str)
            str = str & "@" & S

        Else
            str = symbol

            str = str.ToUpper
            str = str.Trim
        End If
        Dim xstr As String = str
        ' Routing uses the globally selected ticker id, not the symbol argument. The ",-15" entry
        ' is one that DirctSymbolsToitsConnector skips.
        Dim Symbols As String = SelectedTickerId & ",-15"
        Try

            str = DirctSymbolsToitsConnector(Symbols)
        Catch ex As Exception

        End Try

        ' While RALMETEC is needed but not connected, the call starts the connection and returns
        ' before the symbol is counted, so that call subscribes nothing on the stream socket.
        If NeedRALMETECToConnect Then
            If Not RALMETECConnected1 Then
                ConnectRALMETEC()
                Exit Sub
            Else
                AuthnticatedRALMETEC()

            End If


        End If
        Try
            ' Only the first reference adds the key to ConnectedSym. If ConnectedSym already holds
            ' it (for example from addMarkets), Add throws, and the outer Catch skips the socket
            ' work.
            If HtPlayingSymbol.ContainsKey(xstr) Then
                HtPlayingSymbol(xstr) += 1
            Else
                HtPlayingSymbol.Add(xstr, 1)
                ConnectedSym.Add(xstr, 1)
                Try
                    Try

                        ' Reuses the existing watchlist socket: resend the full symbol list and
                        ' return, instead of opening a second connection.
                        For Each objsoket In arr.Controls

                            If Trim(objsoket.name).ToString = "My Web Watchlist" Then

                                Dim sc As SocketTCP = objsoket
                                Try

                                    AuthnticatedRefresh(sc, True)
                                Catch ex As Exception

                                End Try
                                Exit Sub
                            End If
                        Next
                    Catch ex As Exception

                        Logger("Socket 1  ", Now, ex.Message)

                    End Try

                    Try
                        ' This socket, unlike the Chart socket, also reports StreamConnected,
                        ' which sets StreamAvailable and so pauses HTTP polling.
                        Dim objsocket As New SocketTCP()
                        IsRealTimeWatchlist = True
                        objsocket.IsRealTimeWatchlist = True
                        objsocket.MKT = "My Web Watchlist"
                        objsocket.Name = "My Web Watchlist"
                        'Create our new socket, name it, setthe height (important that this is set so that the custom painting with blue and white lines works correctly), Add it to the controls collection of the panel to be displayed
                        objsocket.Height2 = 1
                        arr.Controls.Add(objsocket)
                        AddHandler objsocket.StreamConnected, AddressOf SreamState
                        AddHandler objsocket.OnConnect, AddressOf sock_OnConnect

                        AddHandler objsocket.OnSendComplete, AddressOf Done

                        AddHandler objsocket.Disc, AddressOf Disc
                        AddHandler objsocket.Authnticated, AddressOf Authnticated
                        AddHandler objsocket.AuthnticatedRefresh, AddressOf AuthnticatedRefresh
                        AddHandler objsocket.connected, AddressOf con
                        AddHandler objsocket.OnClose, AddressOf sock_OnClose
                        AddHandler objsocket.OnError, AddressOf onError
                        objsocket.Connect(StreamServer, StreamPort)


                    Catch ex As Exception
                        Logger("Socket ", Now, ex.Source & vbNewLine & ex.StackTrace)
                    End Try
                Catch ex As Exception

                    Logger("Connection Manager ", Now, ex.Message & vbNewLine & If(ex.InnerException IsNot Nothing, ex.InnerException.StackTrace, ex.StackTrace))

                End Try
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Releases one reference to a watchlist key; the key must match the stored "SYMBOL@MKT" form
    ''' after trimming and uppercasing. A key that is not present reads as Nothing, falls through,
    ''' and its Remove calls do nothing. The list is then resent.
    ''' </summary>
    Public Sub RemoveFlySymbol(ByVal str As String)


        str = str.ToUpper
        str = str.Trim

        If HtPlayingSymbol(str) > 1 Then
            HtPlayingSymbol(str) -= 1
            Exit Sub
        End If

        HtPlayingSymbol.Remove(str)
        ConnectedSym.Remove(str)

        For Each objsoket In arr.Controls
            If Trim(objsoket.name).ToString = "My Web Watchlist" Then
                Dim sc As SocketTCP = objsoket
                ' AuthnticatedRefresh closes the socket instead when HtPlayingSymbol has become
                ' empty.
                AuthnticatedRefresh(sc, True)
                Application.DoEvents()
                ' Blocks the calling thread for one second after the resend.
                System.Threading.Thread.Sleep(1000)
                Exit Sub
            End If
        Next

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    ''' <summary>
    ''' Status changes are forwarded only while Refresh is True; RemoveMkt sets Refresh, and a
    ''' market-name request resets it.
    ''' </summary>
    Public Sub con(ByVal state As Boolean)
        If Refresh Then
            RaiseEvent connectionStatus(state)

        End If
    End Sub
    ''' <summary>
    ''' Common sink for stream, HTTP and Yahoo data. It swaps in the TickerID found for "SYM@MKT",
    ''' first in the alias map and then in the symbol map. It splits both keys on "@" and raises
    ''' WatchlistData only when the symbol has a market part, which becomes the mkt argument.
    ''' </summary>
    Public Sub WatchlistDataHandler(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String, ByVal TickerID As String, ByVal AvgPrice As String, ByVal mkt As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)

        Try
            If (Master.SymbolAliasAtMarketVsTickerID.ContainsKey(strSymbol.ToUpper)) Then
                TickerID = Master.SymbolAliasAtMarketVsTickerID(strSymbol.ToUpper).ToString
            ElseIf (Master.SymbolAtMarketVsTickerID.ContainsKey(strSymbol.ToUpper)) Then
                TickerID = Master.SymbolAtMarketVsTickerID(strSymbol.ToUpper).ToString
            End If
        Catch ex As Exception

        End Try

        Try
            Dim symbolts() As String = strSymbol.Split("@")
            Dim symbolzag() As String = strSymbolAlias.Split("@")

            If symbolts.Length > 1 Then
                ' The event is raised on a thread-pool task, so subscribers run off the caller's
                ' thread and must marshal to the UI themselves. A Nothing alias makes Split throw,
                ' and that is logged as "Watchlist Data..".
                Task.Factory.StartNew(Sub()
                                          Try
                                              RaiseEvent WatchlistData(symbolts(0), symbolzag(0), strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, symbolts(1), -1, -1, max, min, l52, h52, open)
                                          Catch ex As Exception
                                              Logger("Watchlist Data.", Now, ex.ToString)
                                          End Try
                                      End Sub)
            End If
        Catch ex As Exception
            Logger("Watchlist Data..", Now, ex.ToString)

        End Try

    End Sub
    ''' <summary>
    ''' Reconnects the arr socket whose name matches Mkt; under Option Compare Text the comparison
    ''' ignores case. Calls from other threads are re-run on the UI thread through Invoke, because
    ''' arr.Controls belongs to it.
    ''' </summary>
    Public Sub RefreshMKT(ByVal Mkt)
        If Me.InvokeRequired Then
            Me.Invoke(New GeneralDelegate1(AddressOf RefreshMKT), Mkt)
            Return
        End If
        For Each obj As SocketTCP In arr.Controls
            If obj.Name = Mkt Then
                Try
                    obj.CloseWinsock()
                Catch ex As Exception

                End Try
                Try
                    obj.Connect(StreamServer, StreamPort)
                Catch ex As Exception
                    ' If Connect throws, the market is rebuilt. If Height2 is above 1, RemoveMkt
                    ' only lowers it and addMarket then raises it on the same socket, so no new
                    ' socket is made.
                    RemoveMkt(obj.Name, True)
                    addMarket(obj.Name)
                End Try

            End If
        Next

    End Sub
    Public Delegate Sub GeneralDelegate1(ByVal obj As Object)
    ''' <summary>
    ''' Drops one use of a market socket in arr. "My Web Watchlist" skips the name check and the
    ''' close, and other names must be keys of MktsVsMKTFullName. At Height2 1 the socket is
    ''' stopped, closed and disposed. The watchlist request is resent at the end.
    ''' </summary>
    Public Sub RemoveMkt(ByVal Mkt As String, ByVal Refreshing As Boolean)
        Try
            Console.WriteLine("MKT Removed :" & Mkt)
            Dim str As String
            str = Mkt.ToString
            str = str.ToUpper
            str = str.Trim

            Dim str3 As String
            str3 = "My Web Watchlist"
            str3 = str3.ToUpper
            If str <> str3 Then

                If Not MktsVsMKTFullName.ContainsKey(str) Then Exit Sub
            End If
            closing = True
            If Refreshing Then
                ' Refresh is only ever set to True here. It stays set until a market-name request
                ' in one of the Authnticated handlers resets it, so sock_OnClose stays quiet
                ' meanwhile.
                Refresh = Refreshing
            End If

            If str <> str3 Then

                Try
                    For i = 0 To (arr.Controls.Count - 1)
                        Try
                            Dim obj As SocketTCP = arr.Controls(i)
                            Dim ss As String = obj.Name
                            ss = ss.ToUpper
                            ss = ss.Trim

                            If ss = str Then
                                ' Height2 is the socket's use count, so another user of the market
                                ' keeps the connection.
                                If obj.Height2 > 1 Then
                                    obj.Height2 -= 1
                                    Exit For
                                End If

                                obj.closedFormally = True
                                obj.stopTimer()
                                obj.CloseWinsock()
                                ' Disposing a control removes it from arr.Controls, which shifts
                                ' the indexes; the Exit For that follows keeps the loop from
                                ' reading a shifted index.
                                obj.Dispose()
                                closing = False
                                Exit For
                            End If
                        Catch ex As Exception


                        End Try
                    Next
                Catch ex As Exception

                End Try


            End If

            closing = False
            For Each objsoket In arr.Controls

                If Trim(objsoket.name).ToString = "My Web Watchlist" Then

                    Dim sc As SocketTCP = objsoket
                    Try

                        AuthnticatedRefresh(sc, True)
                    Catch ex As Exception

                    End Try
                    Exit Sub
                End If
            Next

        Catch ex As Exception


        End Try
    End Sub
    ''' <summary>
    ''' Same release as RemoveMkt, for sockets in arr2. DisconnectYahooandID first releases the
    ''' routing counts that addMarkets took for the symbols string, which must be the same comma
    ''' list of ticker ids.
    ''' </summary>
    Public Sub RemoveSMkt(ByVal Mkt As String, ByVal Refreshing As Boolean, ByVal symbols As String)
        Try
            Console.WriteLine("MKT Removed :" & Mkt)
            Dim str As String
            str = Mkt.ToString
            str = str.ToUpper
            str = str.Trim

            Dim str3 As String
            str3 = "My Web Watchlist"
            str3 = str3.ToUpper
            If str <> str3 Then

                If Not MktsVsMKTFullName.ContainsKey(str) Then Exit Sub
            End If
            DisconnectYahooandID(symbols)
            closing = True
            If Refreshing Then
                Refresh = Refreshing
            End If

            If str <> str3 Then

                For i = 0 To (arr2.Controls.Count - 1)
                    Dim obj As SocketTCP = arr2.Controls(i)
                    Dim ss As String = obj.Name
                    ss = ss.ToUpper
                    ss = ss.Trim

                    If ss = str Then
                        If obj.Height2 > 1 Then
                            obj.Height2 -= 1
                            Exit For
                        End If

                        obj.closedFormally = True
                        obj.stopTimer()
                        obj.CloseWinsock()
                        obj.Dispose()
                        closing = False

                        Exit For

                    End If
                Next


            End If

            closing = False
            For Each objsoket In arr.Controls

                If Trim(objsoket.name).ToString = "My Web Watchlist" Then

                    Dim sc As SocketTCP = objsoket
                    Try

                        AuthnticatedRefresh(sc, True)
                    Catch ex As Exception

                    End Try
                    Exit Sub
                End If
            Next

        Catch ex As Exception


        End Try
    End Sub
    ''' <summary>
    ''' Callback of TimerItemidc: 1 second after start and then every 7 seconds, the RALMETEC list
    ''' is rebuilt and handed to the socket.
    ''' </summary>
    Public Sub TimerTaskRALMETEC(ByVal StateObj As Object)
        AuthnticatedRALMETEC()
    End Sub
    ''' <summary>
    ''' Runs on a thread-pool timer every 5 seconds. It drains quDis2 and reconnects each socket on
    ''' its own thread 2 seconds apart, reconnects at most one queued RALMETEC2, and then resends
    ''' the watchlist request.
    ''' </summary>
    Public Sub TimerTask(ByVal StateObj As Object)

        Try


            ' The loop bound is fixed at the queue length on entry, and the Count check guards
            ' against another thread having emptied it.
            For i As Integer = 0 To quDis2.Count - 1
                If quDis2.Count > 0 Then
                    Dim obj As SocketTCP = quDis2.Dequeue
                    Try
                        obj.CloseWinsock()
                        hashinQ.Remove(obj.MKT)

                    Catch ex As Exception

                    End Try
                    Dim th As New Threading.Thread(Sub() obj.Connect())
                    th.Start()
                    Threading.Thread.Sleep(2000)
                End If
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
        Try


            For i As Integer = 0 To quDisRALMETEC.Count - 1
                If quDisRALMETEC.Count = 0 Then Exit Sub
                ' After a reconnect, lasttimeRALMETEC is Now and the 2-second sleep can never
                ' reach 20 seconds, so at most one RALMETEC2 reconnects per tick; the rest wait
                ' for later ticks.
                If DateDiff(DateInterval.Second, lasttimeRALMETEC, Now) > 20 Then
                    Dim obj As RALMETEC2
                    SyncLock quDisRALMETEC
                        If quDisRALMETEC.Count = 0 Then Exit Sub
                        obj = quDisRALMETEC.Dequeue
                    End SyncLock
                    Try
                        obj.CloseWinsock()
                        SyncLock quDisRALMETEC
                            hashinQIDC.Remove(obj.MKT)
                        End SyncLock

                    Catch ex As Exception

                    End Try
                    obj.Connect()
                    lasttimeRALMETEC = Now
                    Threading.Thread.Sleep(2000)
                End If
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

        Try
            For Each objsoket In arr.Controls

                If Trim(objsoket.name).ToString = "My Web Watchlist" Then

                    Dim sc As SocketTCP = objsoket
                    Try


                        AuthnticatedRefresh(sc, True)
                    Catch ex As Exception

                    End Try
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            Logger("Socket 1  ", Now, ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Queues a dropped RALMETEC2 for TimerTask at most once per MKT, under the queue lock, and
    ''' reports IDConnStatus(False) on every drop.
    ''' </summary>
    Public Sub DiscRALMETEC(ByVal sender As RALMETEC2)
        Try
            Console.WriteLine("Q : " & sender.MKT)

            SyncLock quDisRALMETEC
                If Not hashinQIDC.ContainsKey(sender.MKT) Then
                    hashinQIDC.Add(sender.MKT, 1)

                    quDisRALMETEC.Enqueue(sender)
                End If
            End SyncLock

            RaiseEvent IDConnStatus(False)

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handler for arr2 sockets: it only marks the stream down so HTTP polling resumes, and queues
    ''' nothing for reconnect.
    ''' </summary>
    Public Sub Disc2(ByVal sender As SocketTCP)


        Try
            Console.WriteLine("Q : " & sender.MKT)

            StreamAvailable = False

        Catch ex As Exception
            Console.WriteLine("Error  in Q : " & ex.Message)
        End Try
    End Sub

    Public Sub Disc(ByVal sender As SocketTCP)
        Try

            StreamAvailable = False
            Console.WriteLine("Q : " & sender.MKT)
            StreamAvailable = False

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Starts the 5-second TimerTask. Keeping the timer in TimerItemStream keeps it referenced, so
    ''' it is not collected while the form lives.
    ''' </summary>
    Public Sub RunTimer()
        Dim StateObj As New StateObjClass()
        StateObj.TimerCanceled = False
        StateObj.SomeValue = 1
        Dim TimerDelegate As New System.Threading.TimerCallback(AddressOf TimerTask)
        Dim TimerItem As New System.Threading.Timer(TimerDelegate, StateObj, 5000, 5000)
        StateObj.TimerReference = TimerItem
        TimerItemStream = TimerItem
    End Sub
    ''' <summary>
    ''' Starts the RALMETEC resubscribe timer at most once per form instance.
    ''' </summary>
    Public Sub RunTimerRALMETEC()
        If ralmetecInitiated Then Exit Sub
        Dim StateObj As New StateObjClass()
        StateObj.TimerCanceled = False
        StateObj.SomeValue = 1
        TimerItemidc = New System.Threading.Timer(TimerDelegateRALMETEC, StateObj, 1000, 7000)
        StateObj.TimerReference = TimerItemidc
        ralmetecInitiated = True

    End Sub
    ''' <summary>
    ''' RunTimerRALMETEC must have run first, since TimerItemidc is Nothing before then.
    ''' </summary>
    Public Sub StopRALMETECTimer()
        TimerItemidc.Dispose()
    End Sub

    Public Sub onError(sender As SocketTCP, id As Short, des As String)
        StreamAvailable = False
    End Sub
    ''' <summary>
    ''' Subscribes each key of MysymbolsHash through AddFlySymbol, one at a time, so each key takes
    ''' its own reference and may refresh the socket.
    ''' </summary>
    Public Sub ConnectMyWatchlist()
        For Each sym In Definitions.MysymbolsHash.Keys

            AddFlySymbol(sym)
        Next
    End Sub
    ''' <summary>
    ''' Returns True when the ticker belongs to a market whose DataSource is "RALMETEC", and False
    ''' whenever IDCusername is empty.
    ''' </summary>
    Public Function IsSymbolRALMETEC(ByVal ticketid As Integer) As Boolean
        Dim a As Boolean
        If IDCusername = "" Then
            a = False
            Return a
        End If

        Dim query = From itemx In MyTickers
                    Where (itemx.TickerID = ticketid)
                    Select itemx

        For Each tick1 As Tickers In query
            Dim queryy = From item In MyMarkets
                         Where (item.MarketID = tick1.MarketID)
                         Select item
            For Each it As Markets In queryy
                If it.DataSource = "RALMETEC" Then
                    a = True
                    Return a
                End If
            Next


        Next
        a = False
        Return a
    End Function
    ''' <summary>
    ''' Splits a comma list of ticker ids by each market's DataSource. YAHOO, HTTP and RALMETEC
    ''' tickers are counted into their tables instead of the result. Every other ticker is put in
    ''' front of the result as "ALIAS@MKT,"; for example, ids A then B give "B@M2,A@M1,". It returns
    ''' Nothing when everything was routed away, and the input unchanged when IDCusername is empty.
    ''' </summary>
    Public Function DirctSymbolsToitsConnector(ByVal str As String) As String
        Dim a As String
        If IDCusername = "" Then
            DirctSymbolsToitsConnector = str
            Return str
        End If


        Dim list() As String = str.Split(",")

        For i As Integer = 0 To list.Length - 1
            Try
                ' "-15" entries are skipped; AddFlySymbol appends one to every list.
                If list(i) = "-15" Then
                    Continue For
                End If
                list(i) = list(i).Replace(" ", "")
                ' An empty entry becomes a text that CInt cannot convert, so the query below
                ' throws and the entry is skipped.
                If list(i) = "" Then list(i) = "XXX@XXXX"
                Dim dd() As String = list(i).Split("@")

                Dim query = From itemx In MyTickers
                            Where (itemx.TickerID = CInt(list(i)))
                            Select itemx
                For Each tick As Tickers In query
                    Dim bb As Boolean = False
                    Dim queryy = From item In MyMarkets
                                 Where (item.MarketID = tick.MarketID)
                                 Select item
                    For Each it As Markets In queryy
                        ' Every matched ticker has its IDCMKT overwritten with the market's
                        ' RALMETECName, whatever the source; GetQuots and the RALMETEC keys later
                        ' use it.
                        tick.IDCMKT = it.RALMETECName
                        bb = True

                        Console.WriteLine("Feed Target is :" & it.DataSource)
                        Select Case it.DataSource
                            Case "YAHOO"
                                If YahooTable.ContainsKey(tick.TickerID) Then
                                    YahooTable(tick.TickerID) += 1
                                Else
                                    YahooTable.Add(tick.TickerID, 1)
                                    YahooSymbols.Add(tick)
                                End If

                            Case "RALMETEC"

                                Console.WriteLine("RALMETEC Username = " & IDCusername)
                                If IDCusername.Length > 2 Then
                                    Me.NeedRALMETECToConnect = True
                                    If Not RALMETECTable.ContainsKey(tick.TickerID) Then
                                        RALMETECTable.Add(tick.TickerID, 1)
                                        RALMETECSymbols.Add(tick)
                                        Console.WriteLine("Adding Item To RALMETEC : " & tick.SymbolAlias)
                                    Else
                                        RALMETECTable(tick.TickerID) += 1
                                    End If

                                Else
                                    ' With a username of 2 characters or less, a RALMETEC ticker
                                    ' goes back to the stream list, using Symbol rather than
                                    ' SymbolAlias.
                                    a = tick.Symbol & "@" & tick.MarketSymbol & "," & a
                                End If

                            Case "HTTP"


                                NeedHTTPToConnect = True
                                If Me.HtHTTPConnection.ContainsKey(tick.TickerID) Then
                                    Me.HtHTTPConnection(tick.TickerID) += 1
                                Else
                                    HtHTTPConnection.Add(tick.TickerID, 1)
                                End If

                            Case Else
                                a = tick.SymbolAlias & "@" & tick.MarketSymbol & "," & a
                        End Select

                    Next

                    ' A ticker whose market is missing from MyMarkets still reaches the stream
                    ' list.
                    If bb = False Then a = tick.SymbolAlias & "@" & tick.MarketSymbol & "," & a
                Next


            Catch ex As Exception

            End Try
        Next
        DirctSymbolsToitsConnector = a

    End Function
    ''' <summary>
    ''' Reverses DirctSymbolsToitsConnector for a comma list of ticker ids. Each count is lowered,
    ''' and an entry is removed from its list when its count is 1. Released RALMETEC tickers are
    ''' noted in symArray. With no RALMETEC symbols left, the RALMETEC socket is closed as a formal
    ''' close.
    ''' </summary>
    Public Sub DisconnectYahooandID(ByVal str As String)
        Dim list() As String = str.Split(",")

        For i As Integer = 0 To list.Length - 1

            Try
                list(i) = list(i).Replace(" ", "")

                Dim query = From itemx In YahooSymbols
                            Where (itemx.TickerID = CInt(list(i)))
                            Select itemx

                For Each tick As Tickers In query
                    If YahooTable(tick.TickerID) = 1 Then
                        YahooTable.Remove(tick.TickerID)
                        YahooSymbols.Remove(tick)
                    Else
                        YahooTable(tick.TickerID) -= 1
                    End If
                Next
            Catch ex As Exception

            End Try

            Try
                list(i) = list(i).Replace(" ", "")

                Dim query = From itemx In RALMETECSymbols
                            Where (itemx.TickerID = CInt(list(i)))
                            Select itemx

                For Each tick As Tickers In query
                    If RALMETECTable(tick.TickerID) = 1 Then
                        RALMETECTable.Remove(tick.TickerID)
                        RALMETECSymbols.Remove(tick)
                        symArray.Add(tick.SymbolAlias & "-" & tick.IDCMKT)
                    Else
                        RALMETECTable(tick.TickerID) -= 1
                    End If
                Next
            Catch ex As Exception

            End Try
            Try
                If HtHTTPConnection.ContainsKey(CInt(list(i))) Then
                    HtHTTPConnection(CInt(list(i))) -= 1

                    If HtHTTPConnection(CInt(list(i))) < 1 Then HtHTTPConnection.Remove(CInt(list(i)))
                End If

            Catch ex As Exception

            End Try
        Next
        ' closedFormally is set before CloseWinsock.
        If RALMETECSymbols.Count = 0 Then
            objRALMETECSock.closedFormally = True
            objRALMETECSock.CloseWinsock()

        End If
        Try
            ' The socket shares this class's list object.
            objRALMETECSock.RALMETECSymbols = RALMETECSymbols
        Catch ex As Exception

        End Try

        symArray.Clear()

    End Sub
    ''' <summary>
    ''' Releases only the YAHOO routing counts; RALMETEC and HTTP counts are left as they are.
    ''' </summary>
    Public Sub DisconnectYahooandID2(ByVal str As String)
        Dim list() As String = str.Split(",")

        For i As Integer = 0 To list.Length - 1

            Try
                list(i) = list(i).Replace(" ", "")

                Dim query = From itemx In YahooSymbols
                            Where (itemx.TickerID = CInt(list(i)))
                            Select itemx

                For Each tick As Tickers In query
                    If YahooTable(tick.TickerID) = 1 Then
                        YahooTable.Remove(tick.TickerID)
                        YahooSymbols.Remove(tick)
                    Else
                        YahooTable(tick.TickerID) -= 1
                    End If
                Next
            Catch ex As Exception

            End Try
        Next

    End Sub
    Public Sub CheckMarketOpen(ByVal mkt As String, ByVal Symbols As String, ByVal ids As String)

    End Sub
    ''' <summary>
    ''' Adds one use to the first arr2 socket named mkt and resends its own symbol list. If no
    ''' socket has that name, nothing happens.
    ''' </summary>
    Public Sub RefreshSymbolsInMKT(ByVal mkt As String)
        Dim str As String
        str = mkt.ToString
        str = str.ToUpper
        str = str.Trim
        Dim str3 As String

        str3 = "My Web Watchlist"
        str3 = str3.ToUpper

        Try
            Dim sock As Object
            For Each objsocket In arr2.Controls

                If Trim(objsocket.name).ToString = str Then
                    sock = objsocket
                    sock.Height2 += 1

                    For Each objsocket2 In arr2.Controls

                        If Trim(objsocket2.name).ToString = str Then

                            Dim sc As SocketTCP = objsocket2
                            Try

                                AuthnticatedRefresh2(sc, True)
                            Catch ex As Exception

                            End Try
                            Exit For
                        End If
                    Next
                    Exit Sub
                End If
            Next


        Catch ex As Exception

            Logger("Socket 1  ", Now, ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Subscribes a market's symbol list on an arr2 socket. Symbols are routed first, and the
    ''' method stops when nothing is left for the stream. Every entry of the global MySymbols except
    ''' the last is counted into the watchlist tables. An existing socket gets one more use and the
    ''' new list; otherwise a socket is created.
    ''' </summary>
    Public Sub addMarkets(ByVal mkt As String, ByVal Symbols As String, ByVal ids As String)
        Static boolsocket2 As Boolean
        Try
            Symbols = DirctSymbolsToitsConnector(Symbols)
        Catch ex As Exception

        End Try

        If NeedRALMETECToConnect Then
            If Not RALMETECConnected1 Then
                ConnectRALMETEC()
            Else
                AuthnticatedRALMETEC()
            End If

        End If
        If IsNothing(Symbols) Then Exit Sub
        Dim str As String
        str = mkt.ToString
        str = str.ToUpper
        str = str.Trim
        Dim str3 As String

        str3 = "My Web Watchlist"
        str3 = str3.ToUpper

        ' The watchlist name goes to ConnectMyWatchlist, which uses the arr socket instead of
        ' arr2.
        If str = str3 Then ConnectMyWatchlist() : Exit Sub
        Try
            If Not boolsocket2 Then boolsocket2 = True
        Catch ex As Exception

        End Try
        Try
            Dim ss() As String = MySymbols.Split(",")
            ' Stops before the last element because MySymbols ends with a comma; for example,
            ' "A@X,B@Y," counts only A@X and B@Y.
            For i As Integer = 0 To ss.Length - 2
                Try
                    If Not HtPlayingSymbol.ContainsKey(ss(i)) Then
                        HtPlayingSymbol.Add(ss(i), 1)
                        ConnectedSym.Add(ss(i), 1)
                    Else
                        HtPlayingSymbol(ss(i)) += 1
                        ConnectedSym(ss(i)) += 1
                    End If
                Catch ex As Exception

                End Try
            Next

            Try
                HttpTimeStamp = "0"

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

        If str = "" Then Exit Sub
        Try
            Try
                Dim sock As Object
                For Each objsocket In arr2.Controls

                    If Trim(objsocket.name).ToString = str Then
                        sock = objsocket
                        sock.Height2 += 1

                        For Each objsocket2 In arr2.Controls

                            If Trim(objsocket2.name).ToString = str Then

                                Dim sc As SocketTCP = objsocket2
                                Try

                                    ' The reused socket takes the new list, and BulidHashTable is
                                    ' called before the resend, because AuthnticatedRefresh2 sends
                                    ' that socket's getflysym.
                                    sc.SymbolStr = Symbols
                                    sc.BulidHashTable()
                                    AuthnticatedRefresh2(sc, True)
                                Catch ex As Exception

                                End Try
                                Exit For
                            End If
                        Next
                        Exit Sub
                    End If
                Next


            Catch ex As Exception

                Logger("Socket 1  ", Now, ex.Message)

            End Try

            Try

                Dim objsocket As New SocketTCP()
                ' The market id is looked up from mkt as given, not from the uppercased name used
                ' for the socket.
                If Not ConnectedMkts.ContainsKey(GetMarketID(mkt)) Then
                    ConnectedMkts.Add(GetMarketID(mkt), mkt)
                End If
                IsRealTimeWatchlist = True
                objsocket.IsRealTimeWatchlist = True
                objsocket.MKT = str
                objsocket.Name = str
                'Create our new socket, name it, setthe height (important that this is set so that the custom painting with blue and white lines works correctly), Add it to the controls collection of the panel to be displayed
                objsocket.Height2 = 1
                arr2.Controls.Add(objsocket)
                objsocket.SymbolStr = Symbols
                objsocket.BulidHashTable()
                AddHandler objsocket.OnConnect, AddressOf sock_OnConnect2

                AddHandler objsocket.OnSendComplete, AddressOf Done

                AddHandler objsocket.Disc, AddressOf Disc2
                AddHandler objsocket.StreamConnected, AddressOf SreamState
                AddHandler objsocket.Authnticated2, AddressOf Authnticated2
                AddHandler objsocket.AuthnticatedRefresh2, AddressOf AuthnticatedRefresh2

                AddHandler objsocket.connected, AddressOf con
                AddHandler objsocket.OnClose, AddressOf sock_OnClose
                AddHandler objsocket.OnError, AddressOf onError
                objsocket.Connect(StreamServer, StreamPort)


            Catch ex As Exception
                Logger("Socket ", Now, ex.Source & vbNewLine & ex.StackTrace)
            End Try
        Catch ex As Exception
            Logger("Connection Manager ", Now, ex.Message & vbNewLine & If(ex.InnerException IsNot Nothing, ex.InnerException.StackTrace, ex.StackTrace))
        End Try
    End Sub
    ''' <summary>
    ''' Subscribes a whole market on an arr socket. The name must be "INDICES", "My Web Watchlist"
    ''' or a key of MktsVsMKTFullName. A second request for the same market only raises Height2 and
    ''' resends the market request.
    ''' </summary>
    Public Sub addMarket(ByVal mkt As String)
        Static boolsocket3 As Boolean
        Dim str As String
        str = mkt.ToString
        str = str.ToUpper
        str = str.Trim
        Dim str3 As String

        str3 = "My Web Watchlist"
        str3 = str3.ToUpper

        If str <> "INDICES" Then
            If str <> str3 Then

                If Not MktsVsMKTFullName.ContainsKey(str) Then Exit Sub
            End If
        End If


        ' The watchlist has no market socket; it is built symbol by symbol through
        ' ConnectMyWatchlist.
        If str = str3 Then ConnectMyWatchlist() : Exit Sub
        Try
            If Not boolsocket3 Then boolsocket3 = True
        Catch ex As Exception

        End Try
        Try
            Try
                For Each objsoket In arr.Controls

                    If Trim(objsoket.name).ToString = str Then
                        ' Height2 counts users, and RemoveMkt only disposes the socket when it is
                        ' at 1.
                        objsoket.Height2 += 1
                        For Each objsoket2 In arr.Controls
                            If Trim(objsoket2.name).ToString = str Then

                                Dim sc As SocketTCP = objsoket2
                                Try

                                    AuthnticatedRefresh(sc, True)
                                Catch ex As Exception

                                End Try
                                Exit For
                            End If
                        Next
                        Exit Sub
                    End If
                Next
            Catch ex As Exception

                Logger("Socket 1  ", Now, ex.Message)

            End Try

            Try

                Dim objsocket As New SocketTCP()
                If Not ConnectedMkts.ContainsKey(GetMarketID(mkt)) Then
                    ConnectedMkts.Add(GetMarketID(mkt), mkt)
                End If
                IsRealTimeWatchlist = True
                objsocket.IsRealTimeWatchlist = True
                objsocket.MKT = str
                objsocket.Name = str
                'Create our new socket, name it, setthe height (important that this is set so that the custom painting with blue and white lines works correctly), Add it to the controls collection of the panel to be displayed
                objsocket.Height2 = 1
                arr.Controls.Add(objsocket)


                AddHandler objsocket.OnConnect, AddressOf sock_OnConnect

                AddHandler objsocket.OnSendComplete, AddressOf Done

                AddHandler objsocket.Disc, AddressOf Disc
                AddHandler objsocket.StreamConnected, AddressOf SreamState
                AddHandler objsocket.Authnticated, AddressOf Authnticated
                AddHandler objsocket.AuthnticatedRefresh, AddressOf AuthnticatedRefresh

                AddHandler objsocket.connected, AddressOf con
                AddHandler objsocket.OnClose, AddressOf sock_OnClose
                AddHandler objsocket.OnError, AddressOf onError
                objsocket.Connect(StreamServer, StreamPort)


            Catch ex As Exception
                Logger("Socket ", Now, ex.Source & vbNewLine & ex.StackTrace)
            End Try
        Catch ex As Exception
            Logger("Connection Manager ", Now, ex.Message & vbNewLine & If(ex.InnerException IsNot Nothing, ex.InnerException.StackTrace, ex.StackTrace))
        End Try

    End Sub

    ''' <summary>
    ''' Subscribes a routed symbol list on a single socket always named "ALL", with iscustome set,
    ''' so the Authnticated handlers send its symbols text. When "ALL" already exists, its Height2
    ''' rises but the resend goes to the "My Web Watchlist" socket. A routing failure is shown in a
    ''' message box.
    ''' </summary>
    Public Sub addSMarket(ByVal mkt As String, ByVal mySymbols As String)

        Try
            mySymbols = DirctSymbolsToitsConnector(mySymbols)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If NeedRALMETECToConnect Then
            If Not RALMETECConnected1 Then
                ConnectRALMETEC()
            Else
                AuthnticatedRALMETEC()
            End If

        End If
        Dim str As String
        str = mkt.ToString
        str = str.ToUpper
        str = str.Trim
        str = "ALL"
        Try

            Dim ss() As String = mySymbols.Split(",")
            ' Each entry except the last is counted, because the routed list ends with a comma.
            For i As Integer = 0 To ss.Length - 2
                Try
                    If Not HtPlayingSymbol.ContainsKey(ss(i)) Then
                        HtPlayingSymbol.Add(ss(i), 1)
                        ConnectedSym.Add(ss(i), 1)
                    Else
                        HtPlayingSymbol(ss(i)) += 1
                        ConnectedSym(ss(i)) += 1
                    End If
                Catch ex As Exception

                End Try
            Next

            Try
                HttpTimeStamp = "0"

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

        Try
            Try
                For Each objsoket In arr.Controls

                    If Trim(objsoket.name).ToString = str Then
                        objsoket.Height2 += 1
                        For Each objsoket2 In arr.Controls
                            If Trim(objsoket2.name).ToString = "My Web Watchlist" Then

                                Dim sc As SocketTCP = objsoket2
                                Try

                                    AuthnticatedRefresh(sc, True)
                                Catch ex As Exception

                                End Try
                                Exit For
                            End If
                        Next
                        Exit Sub
                    End If
                Next


            Catch ex As Exception

                Logger("Socket 1  ", Now, ex.Message)

            End Try

            Try

                Dim objsocket As New SocketTCP()
                IsRealTimeWatchlist = True
                objsocket.IsRealTimeWatchlist = True
                objsocket.iscustome = True
                objsocket.symbols = mySymbols
                objsocket.MKT = str
                objsocket.Name = str
                'Create our new socket, name it, setthe height (important that this is set so that the custom painting with blue and white lines works correctly), Add it to the controls collection of the panel to be displayed
                objsocket.Height2 = 1
                arr.Controls.Add(objsocket)


                AddHandler objsocket.OnConnect, AddressOf sock_OnConnect

                AddHandler objsocket.OnSendComplete, AddressOf Done


                AddHandler objsocket.Authnticated, AddressOf Authnticated
                AddHandler objsocket.AuthnticatedRefresh, AddressOf AuthnticatedRefresh

                AddHandler objsocket.connected, AddressOf con
                AddHandler objsocket.OnClose, AddressOf sock_OnClose
                AddHandler objsocket.OnError, AddressOf onError
                objsocket.Connect(StreamServer, StreamPort)


            Catch ex As Exception
                Logger("Socket ", Now, ex.Source & vbNewLine & ex.StackTrace)
            End Try
        Catch ex As Exception
            Logger("Connection Manager ", Now, ex.Message & vbNewLine & If(ex.InnerException IsNot Nothing, ex.InnerException.StackTrace, ex.StackTrace))
        End Try

    End Sub
    ''' <summary>
    ''' Creates an "Indices" socket in arr with the "2" handlers, so after login it requests that
    ''' socket's own getflysym list rather than IndicesAtMkt.
    ''' </summary>
    Public Sub addIndices()

        Dim objsocket As New SocketTCP()
        objsocket.IsRealTimeWatchlist = True
        objsocket.MKT = "Indices"
        objsocket.Name = "Indices"
        'Create our new socket, name it, setthe height (important that this is set so that the custom painting with blue and white lines works correctly), Add it to the controls collection of the panel to be displayed
        objsocket.Height2 = 1
        arr.Controls.Add(objsocket)


        AddHandler objsocket.OnConnect, AddressOf sock_OnConnect2

        AddHandler objsocket.OnSendComplete, AddressOf Done

        AddHandler objsocket.Authnticated, AddressOf Authnticated2
        AddHandler objsocket.AuthnticatedRefresh, AddressOf AuthnticatedRefresh2

        AddHandler objsocket.connected, AddressOf con
        AddHandler objsocket.OnClose, AddressOf sock_OnClose
        AddHandler objsocket.OnError, AddressOf onError
        objsocket.Connect(StreamServer, StreamPort)
    End Sub
    ''' <summary>
    ''' Pushes the shared IsRealTimeWatchlist flag to every arr socket; the function returns
    ''' Nothing.
    ''' </summary>
    Public Function ChanageBehav()
        For Each objsocket As SocketTCP In arr.Controls
            objsocket.IsRealTimeWatchlist = IsRealTimeWatchlist
        Next


    End Function

    ''' <summary>
    ''' Returns True when the symbol's market, from SymbolsVsMarket, already has its own socket in
    ''' arr. A lookup failure counts as not connected.
    ''' </summary>
    Public Function IsMktConected(ByVal Symb As String) As Boolean
        Try
            If Not SymbolsVsMarket.ContainsKey(Symb.ToUpper.Trim) Then Return False
            Dim Mkt As String = SymbolsVsMarket(Symb.ToUpper.Trim)

            If Mkt Is Nothing Then Return False
            Dim str As String
            str = Mkt.ToString
            str = str.ToUpper
            str = str.Trim
            For Each objsoket In arr.Controls

                If Trim(objsoket.name).ToString = str Then

                    Return True
                End If

            Next
            Return False


        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Lists the watchlist keys whose market has no socket of its own, as "KEY , KEY , "; symbols
    ''' already covered by a market socket are left out. For example, keys ABC@X and DEF@Y with a
    ''' socket for X give "DEF@Y , ". The InStr check keeps a key from appearing twice.
    ''' </summary>
    Public Function getflysym() As String
        flySym = ""
        For Each sym1 In HtPlayingSymbol.Keys


            If Not IsMktConected(sym1.ToString) Then

                Dim gh = InStr(" " & flySym, " " & CStr(sym1) & " , ", CompareMethod.Text)

                If gh <= 0 Then
                    flySym += (sym1.ToString & " , ")
                End If

            End If

        Next

        Return flySym

    End Function
    ''' <summary>
    ''' Lists every portfolio key as "KEY , KEY , "; nothing is filtered, since the Chart request
    ''' covers them all.
    ''' </summary>
    Public Function getPortsym() As String
        flySym = ""
        For Each sym1 In HtPortfolioSymbols.Keys

            flySym += (sym1.ToString & " , ")


        Next

        Return flySym

    End Function

    ''' <summary>
    ''' Runs when a socket reports successful login. It subscribes to the socket's data events and
    ''' sends one WatchListStreamRequest chosen by socket name: symbol lists for the watchlist,
    ''' Chart, INDICES and custom sockets, and market= for plain market sockets. Each call adds the
    ''' handlers again.
    ''' </summary>
    Public Sub Authnticated(ByVal sender As SocketTCP, ByVal state As Boolean)
        Static startDS As Boolean
        AddHandler sender.WatchlistData, AddressOf WatchlistDataHandler
        AddHandler sender.watchlistMsg, AddressOf watchlistMsgHandler

        AddHandler sender.PlayIcone, AddressOf PlayImage
        Dim msg As String
        Dim msg2, msg3, msg4, msg5 As String
        Dim str3 As String = "My Web Watchlist"
        str3 = str3.ToUpper

        ' Under Option Compare Text these name tests ignore case, so the uppercased names that
        ' addMarket gives its sockets still match these mixed-case literals.
        If sender.Name = "My Web Watchlist" Then

            flySym = getflysym()
            ' With no watchlist symbols left, the connection is closed instead of sending an empty
            ' request.
            If HtPlayingSymbol.Count = 0 Then sender.CloseWinsock() : Exit Sub

            ' Every watchlist symbol already comes from a market socket, so no request is needed.
            If flySym = "" Then
                Exit Sub
            End If
            msg = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & flySym & """/>"

            sender.SendData(msg & vbCr)

        ElseIf sender.Name = "Chart" Then

            ' The static flag limits this to the first Chart login in the process.
            If Not startDS Then
                PlayImage(True)
                startDS = True
            End If
            flySym = getPortsym()
            If HtPortfolioSymbols.Count = 0 Then sender.CloseWinsock() : Exit Sub

            If flySym = "" Then
                Exit Sub
            End If
            msg2 = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & flySym & """/>"

            sender.SendData(msg2 & vbCr)


        ElseIf sender.Name = "INDICES" Then
            flySym = IndicesAtMkt
            msg3 = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & flySym & """/>"
            sender.SendData(msg3 & vbCr)


        Else
            If sender.iscustome Then
                msg4 = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & sender.symbols & """/>"
                sender.SendData(msg4 & vbCr)

            Else

                If sender.Name <> str3 Then
                    msg5 = "<WatchListStreamRequest LangID=""1""" & " market= """ & sender.Name & """/>"
                    sender.SendData(msg5 & vbCr)
                Else
                    Exit Sub
                End If
                ' After a market request, Refresh goes back to False, so sock_OnClose reports
                ' closes again and con stops forwarding.
                Refresh = False
            End If
        End If


    End Sub
    ''' <summary>
    ''' Resends the request for a socket that is already logged in, with the same choice by name as
    ''' Authnticated but without adding event handlers again. Callers use it whenever a symbol set
    ''' changes.
    ''' </summary>
    Public Sub AuthnticatedRefresh(ByVal sender As SocketTCP, ByVal state As Boolean)
        Static startDS2 As Boolean
        Dim str3 As String = "My Web Watchlist"
        str3 = str3.ToUpper
        If sender.Name = "My Web Watchlist" Then

            flySym = getflysym()
            If HtPlayingSymbol.Count = 0 Then sender.CloseWinsock() : Exit Sub
            If flySym = "" Then
                Exit Sub
            End If

            Dim msg As String = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & flySym & """/>"


            sender.SendData(msg & vbCr)
        ElseIf sender.Name = "Chart" Then
            If Not startDS2 Then
                PlayImage(True)
                startDS2 = True
            End If
            flySym = getPortsym()
            If HtPortfolioSymbols.Count = 0 Then sender.CloseWinsock() : Exit Sub
            If flySym = "" Then
                Exit Sub
            End If

            Dim msg As String = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & flySym & """/>"


            sender.SendData(msg & vbCr)
        ElseIf sender.Name = "Indices" Then
            flySym = IndicesAtMkt
            Dim msg3 As String = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & flySym & """/>"
            sender.SendData(msg3 & vbCr)

        Else

            If sender.iscustome Then
                Dim msg4 As String = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & sender.symbols & """/>"
                sender.SendData(msg4 & vbCr)

            Else
                If sender.Name <> str3 Then
                    Dim msg5 As String = "<WatchListStreamRequest LangID=""1""" & " market= """ & sender.Name & """/>"
                    sender.SendData(msg5 & vbCr)
                Else
                    Exit Sub
                End If
                Refresh = False
            End If
        End If


    End Sub
    ''' <summary>
    ''' Login handler for arr2 and Indices sockets: it subscribes to data events and requests the
    ''' socket's own getflysym list, and sends nothing when that list is empty.
    ''' </summary>
    Public Sub Authnticated2(ByVal sender As SocketTCP, ByVal state As Boolean)
        AddHandler sender.WatchlistData, AddressOf WatchlistDataHandler
        AddHandler sender.watchlistMsg, AddressOf watchlistMsgHandler
        AddHandler sender.PlayIcone, AddressOf PlayImage
        Dim str3 As String = "My Web Watchlist"
        str3 = str3.ToUpper
        Try
            flySym = sender.getflysym()
            If flySym = "" Then
                Exit Sub
            End If

            Dim msg As String = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & flySym & """/>"


            sender.SendData(msg & vbCr)
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Resend for arr2 sockets. The socket's own list is sent, and the socket is closed when the
    ''' global HtPlayingSymbol is empty. The name-based branches after the Try run only when the Try
    ''' throws, since every path through it exits.
    ''' </summary>
    Public Sub AuthnticatedRefresh2(ByVal sender As SocketTCP, ByVal state As Boolean)
        Static startDS3 As Boolean
        Dim str3 As String = "My Web Watchlist"
        str3 = str3.ToUpper
        Try
            flySym = sender.getflysym()
            If HtPlayingSymbol.Count = 0 Then sender.CloseWinsock() : Exit Sub
            If flySym = "" Then
                Exit Sub
            End If

            Dim msg As String = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & flySym & """/>"


            sender.SendData(msg & vbCr)
            Exit Sub
        Catch ex As Exception

        End Try

        If sender.Name = "Chart" Then
            If Not startDS3 Then
                PlayImage(True)
                startDS3 = True
            End If
            flySym = getPortsym()
            If HtPortfolioSymbols.Count = 0 Then sender.CloseWinsock() : Exit Sub
            If flySym = "" Then
                Exit Sub
            End If

            Dim msg As String = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & flySym & """/>"


            sender.SendData(msg & vbCr)
        ElseIf sender.Name = "Indices" Then
            flySym = IndicesAtMkt
            Dim msg3 As String = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & flySym & """/>"
            sender.SendData(msg3 & vbCr)

        Else

            If sender.iscustome Then
                Dim msg4 As String = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & sender.symbols & """/>"
                sender.SendData(msg4 & vbCr)

            Else
                If sender.Name <> str3 Then
                    Dim msg5 As String = "<WatchListStreamRequest LangID=""1""" & " market= """ & sender.Name & """/>"
                    sender.SendData(msg5 & vbCr)
                Else
                    Exit Sub
                End If
                Refresh = False
            End If
        End If



    End Sub
    ''' <summary>
    ''' Handles one framed message. On Error Resume Next means a failed step is skipped and the rest
    ''' still runs. A login reply makes it send the socket's request. Otherwise the message is
    ''' forwarded raw, or parsed into WatchlistDataHandler when IsRealTimeWatchlist is set.
    ''' </summary>
    Private Sub ProcessMessage(ByVal strProcess As String, ByVal objsocket As String)
        On Error Resume Next
        If strProcess = "" Then Exit Sub

        Dim strField As String
        Dim lPosS As Long
        Dim lPosE As Long

        Dim strSymbol As String
        Dim strSymbolAlias As String
        Dim strDesc As String
        Dim pClose As String
        Dim High As String
        Dim Low As String
        Dim bid As String
        Dim offer As String
        Dim cPrice As String
        Dim Trades As String
        Dim Percent As String
        Dim mVolume As String
        Dim mValue As String
        Dim vChange As String
        Dim TickerID As String
        Dim AvgPrice As String
        Dim BidVol As String
        Dim OfferVol As String

        ' Exactly the first 30 characters are compared, which is the length of
        ' <AuthenticationReply Value="1" (quotes included). LCase on both sides makes the test
        ' ignore case.
        If LCase(Strings.Left(strProcess, 30)) = LCase("<AuthenticationReply Value=""1""") Then
            If objsocket <> "My Web Watchlist" Then

                Dim msg As String = "<WatchListStreamRequest LangID=""1""" & " market= """ & objsocket & """/>"

                For Each objsoket In arr.Controls

                    If (objsoket).name = objsocket Then
                        Dim sc As SocketTCP = objsoket
                        sc.SendData(msg & vbCr)
                    End If
                Next

            Else
                ' The watchlist socket requests the global MySymbols list, not the getflysym list.
                Dim smsg As String = "<WatchListStreamRequest LangID=""1""" & " symbol= """ & Definitions.MySymbols & """/>"
                For Each objsoket In arr.Controls

                    If (objsoket).name = objsocket Then
                        Dim sc As SocketTCP = objsoket

                        sc.SendData(smsg & vbCr)
                    End If
                Next
            End If


            Exit Sub
        End If
        ' In non-real-time mode only ticker_id is pulled out, and subscribers receive the raw text
        ' together with the socket name as the market.
        If IsRealTimeWatchlist = False Then
            strField = "ticker_id='"
            lPosS = InStr(1, strProcess, strField, vbTextCompare)
            If lPosS > 0 Then
                lPosS = lPosS + Len(strField)
                lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
                TickerID = Mid$(strProcess, lPosS, lPosE - lPosS)
            End If

            RaiseEvent watchlistMsg(TickerID, strProcess, objsocket)
            Exit Sub
        End If

        ' Each field is read as the text between name=' and the next quote, using the first match
        ' found with a case-insensitive search. For example, "cprice='12.5'" gives "12.5"; a
        ' missing field stays Nothing.
        strField = "Symbol='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            strSymbol = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "SymbolAlias='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            strSymbolAlias = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "Description='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            strDesc = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If


        strField = "pClose='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            pClose = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "high='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            High = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "low='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            Low = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "bid='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            bid = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "bidvol='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            BidVol = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "offer='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            offer = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If


        strField = "offervol='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            OfferVol = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "cprice='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            cPrice = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If


        strField = "trades='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            Trades = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "percent='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            Percent = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "mvolume='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            mVolume = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "mvalue='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            mValue = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "vchange='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            vChange = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "ticker_id='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            TickerID = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If

        strField = "avgPrice='"
        lPosS = InStr(1, strProcess, strField, vbTextCompare)
        If lPosS > 0 Then
            lPosS = lPosS + Len(strField)
            lPosE = InStr(lPosS, strProcess, "'", vbTextCompare)
            AvgPrice = Mid$(strProcess, lPosS, lPosE - lPosS)
        End If
        ' The socket name is passed as mkt, and the data handler only raises the event when
        ' strSymbol contains "@".
        WatchlistDataHandler(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, bid, BidVol, offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, objsocket, "", "", "", "", "", "", "", "", "", "", "")

    End Sub
    ''' <summary>
    ''' Turns received bytes into characters one by one with Chr, and gathers them in sender.tag
    ''' until a NUL, CR or LF. Each terminator sends the gathered text to ProcessMessage. For
    ''' example, "A" CR LF "B" processes "A", then an empty string that is ignored, and keeps "B"
    ''' for the next arrival.
    ''' </summary>
    Private Sub Winsock1_DataArrival(ByVal sender As Object, ByVal e As Object)

        Try

            Dim arrBytes
            Dim lBuffer As Long
            Dim strData As String = ""
            Dim textArray As String
            Dim byteSingle As Byte
            Dim strProcess As String


            sender.GetData(arrBytes)
            For Each byteSingle In arrBytes

                strData = strData & Chr(byteSingle)
            Next


            textArray = strData
            For lBuffer = 1 To Len(textArray)

                If Mid$(textArray, lBuffer, 1) <> vbNullChar And Mid$(textArray, lBuffer, 1) <> vbCr And Mid$(textArray, lBuffer, 1) <> vbLf Then
                    sender.tag = sender.tag & Mid$(textArray, lBuffer, 1)
                Else
                    strProcess = sender.tag

                    sender.tag = ""

                    ProcessMessage(strProcess, sender.name)
                End If

            Next

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reconnects, through RefreshMKT, every arr socket whose Recived flag is False.
    ''' </summary>
    Private Sub CheckRecivedData(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)

        Try
            Dim it As SocketTCP
            For Each objsocket In arr.Controls

                it = objsocket
                If Not it.Recived Then RefreshMKT(it.Name)

            Next
        Catch ex As Exception

        End Try


    End Sub

    Private Sub RestoreAppearance_Tick(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
        Catch ex As Exception
            RaiseEvent connectionStatus(False)

            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' A close during a refresh is not reported; otherwise listeners get connectionStatus(False).
    ''' </summary>
    Private Sub sock_OnClose()

        If Refresh Then Exit Sub

        RaiseEvent connectionStatus(False)
    End Sub

    Public Sub Done()

        Try

            Me.Text = "Done"

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Sends the login for a newly connected arr socket and clears its reconnect mark. The username
    ''' carries a "*Desktop*" tag followed by the app version, and compression is requested.
    ''' connectionStatus(True) is raised as soon as the login is sent, before any reply.
    ''' </summary>
    Private Sub sock_OnConnect(ByVal sender As SocketTCP)
        Dim kl As SocketTCP = sender
        If hashinQ.ContainsKey(sender.MKT) Then
            hashinQ.Remove(sender.MKT)
        End If

        Try


            Dim str As String

            str = "<Authentication UserName=""" & UserName & "*Desktop*" & AppVersion & """ Password=""" _
            & Pass & """ UserType=""" & usertype & """ UseCompression=""1""  GlobalSymbology=1  />"


            kl.SendData(str & vbCr)

            RaiseEvent connectionStatus(True)


        Catch ex As Exception
            Logger("Connection Manager ", Now, ex.Message & vbNewLine & If(ex.InnerException IsNot Nothing, ex.InnerException.StackTrace, ex.StackTrace))
        End Try

    End Sub
    ''' <summary>
    ''' Same login as sock_OnConnect, for arr2 and Indices sockets, whose reply is handled by
    ''' Authnticated2.
    ''' </summary>
    Private Sub sock_OnConnect2(ByVal sender As SocketTCP)

        Dim kl As SocketTCP = sender
        If hashinQ.ContainsKey(sender.MKT) Then
            hashinQ.Remove(sender.MKT)
        End If
        Try


            Dim str As String

            str = "<Authentication UserName=""" & UserName & "*Desktop*" & AppVersion & """ Password=""" _
            & Pass & """ UserType=""" & usertype & """ UseCompression=""1""  GlobalSymbology=1  />"


            kl.SendData(str & vbCr)

            RaiseEvent connectionStatus(True)


        Catch ex As Exception
            Logger("Connection Manager ", Now, ex.Message & vbNewLine & If(ex.InnerException IsNot Nothing, ex.InnerException.StackTrace, ex.StackTrace))
        End Try
    End Sub


    ''' <summary>
    ''' Same framing as Winsock1_DataArrival, but the data arrives as text and the partial message
    ''' is kept in sender.buffer.
    ''' </summary>
    Private Sub sock_OnDataArrival(ByVal sender As SocketTCP, ByVal bytesTotal As String)

        Try
            Dim a As Object
            a = bytesTotal
            Dim textArray As String
            Dim lBuffer As Long

            textArray = a
            For lBuffer = 1 To Len(textArray)  ' Loop or parse text.

                If Mid$(textArray, lBuffer, 1) <> vbNullChar And Mid$(textArray, lBuffer, 1) <> vbCr And Mid$(textArray, lBuffer, 1) <> vbLf Then
                    sender.buffer += Mid$(textArray, lBuffer, 1)
                Else
                    Dim strProcess1 = sender.buffer
                    sender.buffer = ""
                    ProcessMessage(strProcess1, sender.Name)
                End If

            Next
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Fetches quotes for YahooSymbols in batches of up to 200 symbols joined by "+"; non-index
    ''' symbols get their IDCMKT suffix. Items 1 to 199 only raise i, and item 200 is appended and
    ''' triggers the request. The remainder is sent after the loop, which may be empty when the
    ''' count is a multiple of 200.
    ''' </summary>
    Public Sub GetQuots()
        If Proccessing Then Exit Sub
        If YahooSymbols.Count = 0 Then Exit Sub


        ' Proccessing stays set until myRe_DownloadDataCompleted finishes; if an exception
        ' escapes, MostActiveTickers_Elapsed clears it.
        Proccessing = True
        Dim c As String
        Dim i As Integer = 0
        For Each item In YahooSymbols
            If i >= 199 Then
                If Not item.IsIndex Then
                    c &= item.Symbol & item.IDCMKT & "+"
                Else
                    c &= item.Symbol & "+"
                End If
                Dim uri As Uri = New Uri(ServerYahooIp & "?s=" & c & "&f=sohgl1vb3b2pjkc1bac6")
                myRe_DownloadDataCompleted(myRe.DownloadString(uri))
                i = 0
                c = ""
            Else
                i += 1
                If Not item.IsIndex Then
                    c &= item.Symbol & item.IDCMKT & "+"
                Else
                    c &= item.Symbol & "+"
                End If
            End If
        Next
        Dim uri2 As Uri = New Uri(ServerYahooIp & "?s=" & c & "&f=sohgl1vb3b2pjkc1bac6")
        myRe_DownloadDataCompleted(myRe.DownloadString(uri2))

    End Sub
    ''' <summary>
    ''' Cleans the CSV reply and parses each line without ":" by position: 1 open, 2 high, 3 low, 4
    ''' price, 5 volume, 8 previous close, 9 and 10 the 52-week low and high, 11 change, 12 bid and
    ''' 13 ask. The symbol before the first "." is matched to YahooSymbols. A line is passed on only
    ''' when the price changed or the volume rose.
    ''' </summary>
    Private Sub myRe_DownloadDataCompleted(ByVal str As String)
        Try
            Dim obj As Object = str
            obj = Replace(obj, "N/A -", "", 1, , vbTextCompare)
            obj = Replace(obj, "N/A", "", 1, , vbTextCompare)
            obj = Replace(obj, " ", "", 1, , vbTextCompare)
            obj = Replace(obj, "<b>", "", 1, , vbTextCompare)
            obj = Replace(obj, "</b>", "", 1, , vbTextCompare)
            obj = Replace(obj, """", "", 1, , vbTextCompare)
            obj = Replace(obj, "+", "", 1, , vbTextCompare)
            Dim myArr As String() = obj.Split(vbNewLine)

            Dim Tracks As Integer = 1
            Dim symbol As String, desc As String, pclose As String, high As String, low As String, change As String

            For i As Integer = 0 To myArr.Length - 1
                Try
                    myArr(i) = myArr(i).Replace(vbLf, "")
                    ' Removes the first <img...> tag by cutting from "<img" to the first ">" in
                    ' the line.
                    Dim intPos As Integer = InStr(1, myArr(i), "<img", CompareMethod.Text)
                    If intPos > 0 Then
                        myArr(i) = Strings.Left(myArr(i), intPos - 1) & Mid(myArr(i), InStr(1, myArr(i), ">", CompareMethod.Text) + 1)
                    End If
                    If InStr(1, myArr(i), ":", CompareMethod.Text) = 0 Then
                        Dim values() As String = Split(myArr(i), ",", , CompareMethod.Text)
                        If UBound(values) < 0 Then Continue For
                        Dim symbols() As String = values(0).Split(".")
                        For Each Symboll As Tickers In From item In YahooSymbols Where item.Symbol.ToUpper = symbols(0).ToUpper Select item
                            Tracks = 1
                            ' LSE prices are divided by 100; for example, 1250 is stored as 12.5.
                            ' Every other market uses a divisor of 1.
                            If Symboll.MarketSymbol = "LSE" Then Tracks = 100
                            symbol = Symboll.Symbol
                            desc = Symboll.SymbolAlias
                            Dim bid As String
                            Dim ask As String
                            Dim Price As String
                            Dim Trades As String
                            Dim CummVolume As String
                            Dim Value As String

                            bid = Format((Val(values(12)) / Tracks), "")
                            Symboll.Bid = bid
                            ask = Format((Val(values(13)) / Tracks), "")

                            Symboll.Ask = ask
                            change = Format((Val(values(11)) / Tracks), "")
                            Symboll.Change = change
                            high = Format((Val(values(2)) / Tracks), "")

                            Symboll.High = high
                            low = Format((Val(values(3)) / Tracks), "")

                            Symboll.Low = low
                            pclose = Format((Val(values(8)) / Tracks), "")

                            Symboll.Close = pclose

                            Symboll.Open = Format((Val(values(1)) / Tracks), "")

                            If Not Format((Val(values(4)) / Tracks), "") = Format(Val(Symboll.Price), "") Or Val(values(5)) > Val(Symboll.Volume) Then

                                ' Trades is a local counter that grows by one for each accepted
                                ' change, not a value from the reply.
                                Symboll.Trades = Val(Symboll.Trades) + 1
                                Trades = Symboll.Trades
                                If Val(values(5)) = 0 Then
                                    ' A zero volume is replaced by the seconds since midnight, so
                                    ' the stored volume still changes between updates.
                                    Symboll.Volume = Format((DateAndTime.Timer), "#")
                                Else
                                    Symboll.Volume = Format(Val(values(5)), "")
                                End If
                                CummVolume = Symboll.Volume
                                Price = Format((Val(values(4)) / Tracks), "")
                                Symboll.Price = Price
                                ' Value is estimated as volume times the high-low midpoint. For
                                ' example, 1000 × (12 + 10) / 2 gives 11000.
                                Value = Format((Val(CummVolume) * ((Val(high) + Val(low)) / 2)), "")
                                Symboll.Value = Value

                                ' When the reply's change is zero but the price differs from the
                                ' close, the change becomes price minus previous close.
                                If Symboll.Change = "0" And Not Symboll.Close = Symboll.Price Then
                                    Symboll.Change = Format(Val(Symboll.Price) - Val(pclose), "")
                                    change = Symboll.Change
                                End If
                                Symboll.High52 = Format((Val(values(10)) / Tracks), "")
                                Symboll.Low52 = Format((Val(values(9)) / Tracks), "")

                                Dim bidVol As String = "0"
                                Dim askVol As String = "0"
                                ' Sets the global Definitions.mkt for each matched symbol before
                                ' the "@MKT" keys are built from it.
                                Definitions.mkt = Symboll.MarketSymbol

                                Dim tickerid As String = Symboll.TickerID
                                symbol = symbol & "@" & Definitions.mkt
                                desc = desc & "@" & Definitions.mkt
                                WatchlistDataHandler(symbol, desc, Nothing, pclose, high, low, bid, bidVol, ask, askVol, Price, Trades, Nothing, CummVolume, Value, change, CInt(tickerid), Nothing, Definitions.mkt, "0", "0", "0", "0", Symboll.Open, "", "", "", "", "", "")


                                Application.DoEvents()
                            End If

                        Next
                    End If

                Catch ex As Exception
                End Try
            Next

        Catch ex As Exception
        End Try
        Proccessing = False

    End Sub
    ''' <summary>
    ''' Each run calls HttpConnect and then GetQuots. The timer is disabled for the run and enabled
    ''' again in Finally, even after an error, so runs never overlap.
    ''' </summary>
    Private Sub MostActiveTickers_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles MostActiveTickers.Elapsed

        Try


            MostActiveTickers.Enabled = False
            HttpConnect()

            GetQuots()


        Catch ex As Exception
            Proccessing = False
        Finally
            MostActiveTickers.Enabled = True
        End Try

    End Sub
    ''' <summary>
    ''' Tells each SocketTCP in arr, walking backwards, that the application is closing; sockets in
    ''' arr2 are not covered.
    ''' </summary>
    Public Sub WinSock_AppClosing()
        If arr IsNot Nothing Then
            Try

                For iCount As Integer = arr.Controls.Count - 1 To 0 Step -1
                    If TypeOf arr.Controls(iCount) Is SocketTCP Then
                        CType(arr.Controls(iCount), SocketTCP).AppIsClosing()
                    End If
                Next

            Catch ex As Exception
            End Try
        End If

    End Sub
    Private Sub Reg_RegChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Reg.RegChanged
        Try
            refreshConnections()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reconnects every arr socket, waiting 500 ms between close and connect. The startRefreshment
    ''' gate drops calls made while a refresh is already running.
    ''' </summary>
    Public Sub refreshConnections()

        If startRefreshment Then Exit Sub
        startRefreshment = True

        Try
            Try

                For Each k In arr.Controls
                    Try
                        Dim obj As SocketTCP = k
                        obj.CloseWinsock()

                        Threading.Thread.Sleep(500)
                        Application.DoEvents()

                        obj.Connect(StreamServer, StreamPort)


                    Catch ex As Exception

                    End Try
                Next
            Catch ex As Exception
                Logger("Socket 1  ", Now, ex.Message)
            End Try
        Catch ex As Exception

        End Try
        startRefreshment = False


    End Sub

    ''' <summary>
    ''' Sends one UNSUBSCRIBE message listing the symArray entries, each in quotes and separated by
    ''' ", ". For example, ["A-X", "B-Y" ].
    ''' </summary>
    Public Sub RemoveIDMarket()
        Dim IDScribeQwithSyms As String
        Try
            Dim list As String = ""
            For i As Integer = 0 To symArray.Count - 1
                If i = (symArray.Count - 1) Then
                    list &= """" & symArray(i) & """" & " "
                Else
                    list &= """" & symArray(i) & """" & ", "
                End If
            Next


            IDScribeQwithSyms = "{""msgType"": ""UNSUBSCRIBE"", ""msg"": {""symbols"": ["
            IDScribeQwithSyms &= list & "]}}" & vbCr

            objRALMETECSock.SendData(IDScribeQwithSyms)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Handler for the RALMETEC2 PlayIcone event; it records whether that feed is usable and passes
    ''' the status on.
    ''' </summary>
    Public Sub RALMETECStatus(ByVal Status As Boolean)
        IDCavilable = Status
        RaiseEvent IDConnStatus(Status)
    End Sub
    ''' <summary>
    ''' Connects the RALMETEC2 socket to the first address DNS returns for IDCserver. Handlers are
    ''' removed before being added again, so repeated calls do not deliver events twice. It returns
    ''' without action when the server or username is blank or the username is shorter than 2
    ''' characters.
    ''' </summary>
    Public Sub ConnectRALMETEC()
        Try
            Console.WriteLine("- - - frmConnectionManager.vb - ConnectRALMETEC() :U|P:  " & IDCserver & "|" & "****")

            If IDCserver = "" Then Exit Sub
            If IDCusername = "" Then Exit Sub
            If IDCusername.Length < 2 Then Exit Sub
            Try

                RemoveHandler objRALMETECSock.OnConnect, AddressOf RALMETECConnected
                RemoveHandler objRALMETECSock.Authnticated, AddressOf AuthnticatedRALMETEC
                RemoveHandler objRALMETECSock.RALMETECWatchlistData, AddressOf RALMETECWatchlistData
                RemoveHandler objRALMETECSock.PlayIcone, AddressOf RALMETECStatus

                RemoveHandler objRALMETECSock.Disc, AddressOf DiscRALMETEC
            Catch ex As Exception

            End Try
            AddHandler objRALMETECSock.OnConnect, AddressOf RALMETECConnected

            AddHandler objRALMETECSock.Authnticated, AddressOf AuthnticatedRALMETEC

            AddHandler objRALMETECSock.RALMETECWatchlistData, AddressOf RALMETECWatchlistData
            AddHandler objRALMETECSock.PlayIcone, AddressOf RALMETECStatus

            AddHandler objRALMETECSock.Disc, AddressOf DiscRALMETEC

            Dim ipHostInfo As System.Net.IPHostEntry = Nothing
            ipHostInfo = System.Net.Dns.GetHostEntry(IDCserver)
            Dim address As System.Net.IPAddress = System.Net.IPAddress.Parse(ipHostInfo.AddressList(0).ToString)
            objRALMETECSock.Connect(ipHostInfo.AddressList(0).ToString, RALMETECPort)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Marks the feed connected and sends the username and password as an AUTHENTICATE JSON message
    ''' ending in CRLF.
    ''' </summary>
    Public Sub RALMETECConnected(ByVal ObjRALMETEC As RALMETEC2)
        Try

            RALMETECConnected1 = True
            Dim strTT As String = "{""msgType"": ""AUTHENTICATE"", ""msg"": {""username"": """ & IDCusername & """, ""pwd"": """ & IDCpassword & """}}" & vbCrLf
            ObjRALMETEC.SendData(strTT)


        Catch ex As Exception
            Logger("RALMETEC Connected ", Now, ex.ToString)
        End Try


    End Sub

    Public Sub unsubscribeRALMETEC()
        Try

            ' "*" asks to unsubscribe all symbols at once.
            Dim strUnsubscribeAllSymbols =
                "{""msgType"": ""UNSUBSCRIBE"", ""msg"": {""symbols"": [" &
                """*""" & "]}}"
            objRALMETECSock.SendData(strUnsubscribeAllSymbols)

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Builds the quoted "symbol-IDCMKT" list and hands it to the RALMETEC2 socket through
    ''' mySymbols and RALMETECSymbols, then starts its timer. The item at LimitRALMETEC goes last
    ''' and the final index is never added by the loop. For example, with 100 symbols the first call
    ''' sends 99 of them without index 99, and the next call sends all 100. With no symbols, index
    ''' -1 throws and is caught.
    ''' </summary>
    Public Sub AuthnticatedRALMETEC()
        If isRALMETECWorking Then Exit Sub
        If Not IDCavilable Then Exit Sub
        isRALMETECWorking = True

        Console.WriteLine("Sending  Request  @ " & Now)

        Try

            Dim list As String = ""


            If LimitRALMETEC >= RALMETECSymbols.Count - 1 Then
                LimitRALMETEC = RALMETECSymbols.Count - 1
            End If
            For i As Integer = 0 To RALMETECSymbols.Count - 1

                If i <> LimitRALMETEC Then
                    If i >= RALMETECSymbols.Count - 1 Then Exit For
                    ' Overwrites the shared Tickers.Symbol with its RALMETECSymbol, so later
                    ' lookups by Symbol see the RALMETEC name.
                    If RALMETECSymbols(i).RALMETECSymbol <> "" Then RALMETECSymbols(i).Symbol = RALMETECSymbols(i).RALMETECSymbol

                    If i = LimitRALMETEC Then
                        If RALMETECSymbols(i).IDCMKT = "" Then
                            list &= """" & RALMETECSymbols(i).Symbol & """"
                        Else
                            list &= """" & RALMETECSymbols(i).Symbol & "-" & RALMETECSymbols(i).IDCMKT & """"
                        End If

                    Else
                        If RALMETECSymbols(i).IDCMKT = "" Then
                            list &= """" & RALMETECSymbols(i).Symbol & """" & ", "
                        Else
                            list &= """" & RALMETECSymbols(i).Symbol & "-" & RALMETECSymbols(i).IDCMKT & """" & ", "
                        End If
                    End If
                End If
            Next
            If RALMETECSymbols(LimitRALMETEC).IDCMKT = "" Then
                list &= """" & RALMETECSymbols(LimitRALMETEC).Symbol & """"
            Else
                list &= """" & RALMETECSymbols(LimitRALMETEC).Symbol & "-" & RALMETECSymbols(LimitRALMETEC).IDCMKT & """"
            End If
            ' Once the window reaches the end, paging starts again at 75; otherwise it moves
            ' forward by 75.
            If LimitRALMETEC >= RALMETECSymbols.Count - 1 Then
                startRALMETEC = 0
                LimitRALMETEC = 75
            Else
                startRALMETEC = LimitRALMETEC
                LimitRALMETEC += 75
            End If

            Dim strSubscribeToWhatEverSymbolsYouWantToRecieve =
                "{""msgType"": ""ADVISE"", ""msg"": {""symbols"": ["
            strSubscribeToWhatEverSymbolsYouWantToRecieve &=
                list &
                "], ""fields"": [""LAST"", ""BID"", ""ASK"", ""DESCRIPTION"", ""HIGH"", ""LOW"", ""PREV"", ""OPEN"", ""VOLUME"", ""EXCHANGE"" , ""BID_SIZE"" , ""ASK_SIZE"" , ""TRADE_SIZE""]}}" & vbCr
            objRALMETECSock.mySymbols = list
            objRALMETECSock.RALMETECSymbols = RALMETECSymbols
            objRALMETECSock.StartTimer()
        Catch ex As Exception
            Console.WriteLine("AuthntecatedRALMETEC() : " & ex.ToString)
        Finally
            isRALMETECWorking = False
        End Try

    End Sub

    ''' <summary>
    ''' Formats a number with pres decimals and grouping; for example, ("1234.5", 2) gives
    ''' "1,234.50". Nothing or text that is not a number yields "0".
    ''' </summary>
    Public Function Fixit(ByVal number As String, ByVal pres As Integer) As String
        Try
            If Not number Is Nothing Then
                number = FormatNumber(CDbl(number), pres)
            Else
                number = 0

            End If
            Fixit = number
        Catch
            Fixit = 0
        End Try
    End Function
    ''' <summary>
    ''' Handles one RALMETEC2 update. It splits "SYM-MKT", finds the ticker whose symbol and market
    ''' match (the last match wins), and formats prices to its precision. Zero volumes, trades, bid
    ''' and offer become Nothing. WatchlistData is raised directly on this thread, without the
    ''' Master lookup or Task that WatchlistDataHandler uses.
    ''' </summary>
    Public Sub RALMETECWatchlistData(ByVal Symbol As String, ByVal Last As String, ByVal bid As String, ByVal offer As String, ByVal desc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal open As String, ByVal percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String, ByVal AvgPrice As String, ByVal mkt As String, ByVal bidVol As String, ByVal Askvol As String, ByVal Trades As String)

        Try

            Console.WriteLine("Data from RALMETEC for " & Symbol)
            Dim TickerID As String = ""
            Dim SymbolAlias As String = ""
            Dim Prescion As Integer = 0
            Dim IDCMKT As String = ""
            ' IndexOf > 0 means a leading "-" is not treated as a separator.
            If Symbol.IndexOf("-") > 0 Then
                Dim sy = Symbol.Split("-")
                Symbol = sy(0)
                IDCMKT = sy(1)
            End If


            Dim query = From item In Definitions.MyTickers
                        Where (item.RALMETECSymbol = Symbol Or item.Symbol = Symbol) And (item.MarketSymbol = mkt Or item.IDCMKT = IDCMKT)
                        Select item

            For Each item2 In query
                Symbol = item2.Symbol
                TickerID = item2.TickerID
                SymbolAlias = item2.SymbolAlias
                Prescion = item2.Prescion
            Next

            If TickerID Is Nothing Then TickerID = "XXXXX"
            Try


                pClose = Fixit(pClose, Prescion)
                High = Fixit(High, Prescion)
                Low = Fixit(Low, Prescion)
                bid = Fixit(bid, Prescion)
                offer = Fixit(offer, Prescion)
                Last = Fixit(Last, Prescion)
                ' Percent and change always get 2 decimals, whatever the ticker's precision.
                percent = Fixit(percent, 2)
                vChange = Fixit(vChange, 2)
                AvgPrice = Fixit(AvgPrice, Prescion)
                open = Fixit(open, Prescion)
            Catch ex As Exception
                Console.WriteLine("RALMETEC:" & ex.ToString)
            End Try

            Try
                If Val(mVolume.Replace(",", "")) = 0 Then mVolume = Nothing
                If Val(mValue.Replace(",", "")) = 0 Then mValue = Nothing

                If Val(bidVol.Replace(",", "")) = 0 Then bidVol = Nothing
                If Val(Askvol.Replace(",", "")) = 0 Then Askvol = Nothing
                If Val(Trades.Replace(",", "")) = 0 Then Trades = Nothing
                If Val(bid.Replace(",", "")) = 0 Then bid = Nothing
                If Val(offer.Replace(",", "")) = 0 Then offer = Nothing
            Catch ex As Exception
                Console.WriteLine("RALMETEC:" & ex.ToString)
            End Try

            ' When no ticker matched, TickerID is an empty string, which cannot convert to the
            ' Integer parameter; the exception is logged and the update is dropped.
            RaiseEvent WatchlistData(Symbol, SymbolAlias, desc, pClose, High, Low, bid, bidVol, offer, Askvol, Last, Trades, percent, mVolume, mValue, (vChange), TickerID, Val(AvgPrice.Replace(",", "")), mkt, -1, -1, "", "", "", "", open)
        Catch ex As Exception
            Logger("RALMETEC Data ", Now, ex.ToString)
        End Try
    End Sub


End Class
