' Polls the server's price-quote API for watchlist prices and turns each reply into per-ticker
' updates for WatchlistDataHandler, and adds symbols to a socket-based watchlist. HttpConnect
' builds a ticker-ID list from the playing, connected, portfolio and index symbols plus a
' market-ID list, suppresses repeats through Master.PricesURLhash, posts the request and hands the
' reply to ProcessHttpData. GetWatchlist, GetWatchlistAsync and GetTickerWatchlist send narrower
' requests through the same parser. ProcessHttpData stores the reply's leading timestamp in
' Master.HttpTimeStamp and TstampOfpriceQuoteAPI, which later request URLs reuse. AddFlySymbol
' records symbols in HtPlayingSymbol and ConnectedSym, which HttpConnect later reads. Option
' Compare Text makes the string comparisons below case-insensitive.
Option Compare Text

Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports CookComputing.XmlRpc
Imports Microsoft.Office.Interop
Imports ZallaRex
Imports ZalriVio

Namespace CYBENIX
Partial Public Class FrmConnectionManager
    Inherits Form

    ''' <summary>
    ''' Set to True by AddFlySymbol; nothing in this file sets it back to False.
    ''' </summary>
    Private aed As Boolean

    ''' <summary>
    ''' Polls only while no stream is available; when streaming is available it reports the
    ''' Streaming status and logs the stream server and port instead of sending a request.
    ''' </summary>
    Public Sub HttpConnect()
        ' Logged before the settings check, so every call leaves a trace even when it returns
        ' early.
        FromWebTracker("Being HttpConnect()", "loadingSettingDone= " & Master.loadingSettingDone & " , StreamAvailable = " & StreamAvailable & " StreamServer= " & Master.StreamServer.ToString(), Now.ToString("hh:mm:ss"), NORVARELExtream.PHPSK, "Begin")

        ' Until settings loading finishes, nothing is sent and no status event is raised; the
        ' caller has to call again later.
        If Not Master.loadingSettingDone Then Return
        If Not StreamAvailable Then

            Dim tickerIdArray() As String

            Dim tickerList As String = ""
            Dim mkList As String = ""

            Try
                ' The first ticker with a positive ID seeds the list; if there is none, "0" takes
                ' its place, so the list is never empty once any symbol is playing.
                Dim Tick1 As Tickers = Master.MyTickers.Where(Function(r) r.TickerID > 0).FirstOrDefault

                If Master.HtPlayingSymbol.Keys.Count > 0 Then
                    tickerIdArray = Master.HtPlayingSymbol.Keys(0).ToString.Split("@")

                    If IsNothing(Tick1) Then

                        tickerList &= "0"
                    Else
                        tickerList = Tick1.TickerID.ToString
                    End If

                    ' Keys have the form SYMBOL@MARKET. For example, "ABC@12" becomes
                    ' GetTickerID("ABC", "1", "12"), with any commas stripped from the market
                    ' part. A key that fails lookup is skipped by the empty handler, so one bad
                    ' symbol does not stop the loop.
                    For Each s As String In Master.ConnectedSym.Keys
                        Try
                            If Not s.Contains("@") Then Continue For
                            Dim VVZZ() As String = s.Split("@")

                            Dim tickID = ModAll.GetTickerID(VVZZ(0), "1", VVZZ(1).Replace(",", "")).ToString

                            tickerList &= "," & tickID

                        Catch ex As Exception

                        End Try
                    Next
                    ' These debug boxes appear only when TEST_STREAMINGMSGS is set, and each one
                    ' blocks the calling thread until it is dismissed.
                    If Master.TEST_STREAMINGMSGS Then
                        MsgBox("HttpTimeStamp = " & Master.HttpTimeStamp & " HtPlayingSymbol.Keys.Count= " & Master.HtPlayingSymbol.Keys.Count & vbCrLf & " TickersList= " & tickerList)
                    End If

                End If

                ' There is no "@" check here. A portfolio key without one makes VVZZ(1) throw, and
                ' the inner handler skips that key.
                If HtPortfolioSymbols.Keys.Count > 0 Then
                    tickerIdArray = HtPortfolioSymbols.Keys(0).ToString.Split("@")

                    For Each s As String In HtPortfolioSymbols.Keys
                        Try
                            Dim VVZZ() As String = s.Split("@")

                            Dim tickID = ModAll.GetTickerID(VVZZ(0), "1", VVZZ(1).Replace(",", "")).ToString

                            tickerList &= "," & tickID

                        Catch ex As Exception

                        End Try

                    Next
                    If Master.TEST_STREAMINGMSGS Then
                        MsgBox("HtPortfolioSymbols.Keys.Count= " & HtPortfolioSymbols.Keys.Count & vbCrLf & " TickersList= " & tickerList)
                    End If

                End If
                Try
                    ' IndicesAtMkt is a comma-separated list of SYMBOL@MARKET entries. An empty
                    ' value leaves only this inner Try, so the market list below is still built.
                    If IsNothing(Master.IndicesAtMkt) OrElse Master.IndicesAtMkt.Length() = 0 Then
                        Exit Try
                    End If
                    tickerIdArray = Master.IndicesAtMkt.Split(",")
                    For Each s In tickerIdArray
                        Try
                            Dim VZ() As String = s.Split("@")
                            If VZ.Length = 2 Then
                                Dim tickID = ModAll.GetTickerID(VZ(0), "1", VZ(1).Replace(",", "")).ToString
                                tickerList &= "," & tickID

                            End If
                        Catch ex As Exception

                        End Try
                    Next
                Catch ex As Exception
                    Logger(" IndicesAtMkt ", Now, ex.ToString)
                End Try

                ' The market list starts with "0" followed by each non-negative market key. For
                ' example, keys {3, -1, 7} give "0,3,7". With no connected markets it stays "".
                If Master.ConnectedMkts.Count > 0 Then
                    mkList &= "0"
                    For Each mk As Integer In Master.ConnectedMkts.Keys
                        If mk < 0 Then Continue For
                        mkList &= "," & mk
                    Next
                End If

                If Master.TEST_STREAMINGMSGS Then
                    MsgBox("HttpTimeStamp = " & Master.HttpTimeStamp & " ConnectedMkts.Count= " & Master.ConnectedMkts.Count & vbCrLf & " mkts= " & mkList)
                End If

            Catch ex As Exception
                Logger("HTTPConnect() ", Now, ex.ToString)
            End Try
            Try

                ' Val yields 0 for non-numeric text, so only a parsable negative timestamp is
                ' reset here.
                If Val(Master.HttpTimeStamp) < 0 Then Master.HttpTimeStamp = "0"
                ' theURL serves only as the duplicate-request key and in the tracker log. The
                ' actual request is a POST to theURl2 with form fields.
                Dim theURL = Master.ServerPath.ToString() + "/api/pricequoteapi.php?tstamp=" + Master.HttpTimeStamp & "&tickerId=2" + tickerList + "&marketId=" + mkList & "&marketIndexOnly=0"
                Dim theURl2 = Master.ServerPath.ToString() + "/api/pricequoteapi.php"
                ' An identical URL already in the hash makes this call return without sending.
                ' URLCALLCOUNT is not reset in this method, so once it passes 2 every further hit
                ' clears the whole hash, and the next identical call goes through.
                If Master.PricesURLhash.ContainsKey(theURL) Then
                    URLCALLCOUNT += 1
                    If URLCALLCOUNT > 2 Then
                        Master.PricesURLhash.Clear()
                    End If
                    If Master.TEST_STREAMINGMSGS Then
                        MsgBox("URL already called , " & theURL)
                    End If
                    Return
                Else
                    Master.PricesURLhash.Add(theURL, 1)
                End If
                ' If the ticker list holds at most "0" and there are no markets, there is nothing
                ' to ask for. The key is removed so it cannot block a later call with the same
                ' URL.
                If (tickerList = "" OrElse tickerList = "0") And mkList = "" Then
                    FromWebTracker("Tickers Empty! going out!", theURL, Now.ToString("hh:mm:ss"), NORVARELExtream.PHPSK, "No Call")
                    Master.PricesURLhash.Remove(theURL)
                    Return
                End If
                Dim postData As New Dictionary(Of String, String)
                ' The body sends Master.HttpTimeStamp2, not the HttpTimeStamp used in theURL.
                ' ProcessHttpData updates only the latter.
                postData.Add("tstamp", Master.HttpTimeStamp2)
                postData.Add("tickerId", tickerList)
                postData.Add("marketId", mkList)
                postData.Add("marketIndexOnly", "0")

                If Master.TEST_STREAMINGMSGS Then
                    MsgBox("Before the PriceQuote Call !")
                End If
                Dim result = Master.PostSKPage(theURl2, postData)

                ' The key is released once the call returns, so the next poll with the same lists
                ' can go out. If anything throws, the outer handler clears the whole hash instead.
                Master.PricesURLhash.Remove(theURL)


                ' A numeric reply of -1 or -2 is treated as no connection. Any other reply is
                ' taken as valid and parsed.
                If Val(result) = -2 Or Val(result) = -1 Then ' No Connection
                    RaiseEvent ServerStatus(ServerStatusEnum.NoConection)
                    Try
                        If result Is Nothing Then result = "Null"
                        FromWebTracker(StreamAvailable, theURL, Now.ToString("hh:mm:ss"), NORVARELExtream.PHPSK, result)
                    Catch ex As Exception
                        Logger("HttpCOnnect FromWebTracker Call ", Now, ex.ToString)
                    End Try
                Else 'validated Connection

                    RaiseEvent ServerStatus(ServerStatusEnum.Connected)
                    ' Parsing happens before the tracker call, so a failure in logging cannot stop
                    ' the update. The separate Try keeps such a failure from clearing
                    ' PricesURLhash.
                    ProcessHttpData(result) ' result from Query

                    Try
                        FromWebTracker(StreamAvailable, theURL, Now.ToString("hh:mm:ss"), NORVARELExtream.PHPSK, result)
                    Catch ex As Exception
                        Logger("HttpConnect FromWebTracker Call ", Now, ex.ToString)
                    End Try
                End If

            Catch ex As Exception
                Logger("HTTPConnect Call ", Now, ex.ToString)
                Master.PricesURLhash.Clear()
            End Try
        Else

            RaiseEvent ServerStatus(ServerStatusEnum.Streaming)

            FromWebTracker(StreamAvailable, Master.StreamServer, Now.ToString("hh:mm:ss"), NORVARELExtream.PHPSK, Master.StreamPort)

        End If

    End Sub
    ''' <summary>
    ''' Fetches a full snapshot (tstamp=0) with a GET. The tickers argument is appended right after
    ''' "tickerId=2", so a value like ",15,16" yields tickerId=2,15,16. Errors are swallowed
    ''' silently.
    ''' </summary>
    Public Sub GetTickerWatchlist(ByVal tickers As String)
        Try
            Dim side As String = ""
            Dim theURL = Master.ServerPath.ToString() + "/api/pricequoteapi.php?tstamp=0&tickerId=2" + tickers + "&marketIndexOnly=0"
            Dim result = Master.GetSKPageUzip(theURL, False, "", 0, "", "", "")
            ProcessHttpData(result)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The work runs synchronously on the caller's thread, and the returned Task is already
    ''' completed. It downloads the market's active-ticker XML and passes it to
    ''' DataManager.LoadTickersFromWatchlistData.
    ''' </summary>
    Public Function GetTickerWatchlistXML(ByVal marketID As String) As Task
        Try
            '' api / MarketActiveTickerInformationAPI.php ? marketId = @marketId@ & type = xml

            Dim xmlString As String = Master.GetSKPage(Master.ServerPath.ToString() + "/api/MarketActiveTickerInformationAPI.php?marketId=" + marketID + "&type=xml", False, "", 0, "", "", "", 5000, False, False)
            ' Every "&" that does not start an entity is replaced before loading so the loader
            ' never sees an unescaped ampersand.
            xmlString = Regex.Replace(If(xmlString, "-1"), "&(?!(amp|lt|gt|quot|apos|#[0-9]+|#x[0-9a-fA-F]+);)", "and")
            ' A null download becomes "-1" before the replacement. As an example of the
            ' replacement, "Fish & Chips &amp; Co" loads as "Fish and Chips &amp; Co".
            DataManager.LoadTickersFromWatchlistData(If(xmlString, "-1"))
        Catch ex As Exception
        End Try
        Return Task.FromResult(0)
    End Function
    ''' <summary>
    ''' Posts a synchronous request for market 0 using the caller's ticker list and parses the
    ''' reply. Unlike HttpConnect, it skips the duplicate-URL check and status events, and it
    ''' swallows errors.
    ''' </summary>
    Public Sub GetWatchlist(ByVal tickers As String)
        Try
            Dim marketId As String = "0"
            Dim theURll = Master.ServerPath.ToString() + "/api/pricequoteapi.php?tstamp=" + TstampOfpriceQuoteAPI & "&tickerId=2" + tickers + "&marketId=" + marketId & "&marketIndexOnly=0"
            Dim theURL = Master.ServerPath.ToString() + "/api/pricequoteapi.php"
            Dim postData As New Dictionary(Of String, String)
            postData.Add("tstamp", Master.HttpTimeStamp2)
            postData.Add("tickerId", tickers)
            postData.Add("marketId", marketId)
            postData.Add("marketIndexOnly", "0")

            Dim result = Master.PostSKPage(theURL, postData)

            ProcessHttpData(result)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Does the same work as GetWatchlist on a LongRunning task, so it gets its own thread. The
    ''' task completes with the raw reply only after ProcessHttpData has run, and it faults if
    ''' building or posting the request throws.
    ''' </summary>
    Function GetWatchlistAsync(ByVal tickers As String) As Task(Of String)
        Dim tcs As New TaskCompletionSource(Of String)()
        Task.Factory.StartNew(
            Sub()
                Try
                    Dim marketId As String = "0"
                    Dim theURL = Master.ServerPath.ToString() + "/api/pricequoteapi.php?tstamp=" + TstampOfpriceQuoteAPI & "&tickerId=2" + tickers + "&marketId=" + marketId & "&marketIndexOnly=0"
                    Dim theURL2 = Master.ServerPath.ToString() + "/api/pricequoteapi.php"
                    Dim postData As New Dictionary(Of String, String)
                    postData.Add("tstamp", Master.HttpTimeStamp2)
                    postData.Add("tickerId", tickers)
                    postData.Add("marketId", marketId)
                    postData.Add("marketIndexOnly", "0")

                    Dim result = Master.PostSKPage(theURL2, postData)

                    ProcessHttpData(result)
                    tcs.SetResult(result)
                Catch ex As Exception
                    tcs.SetException(ex)
                End Try
            End Sub, TaskCreationOptions.LongRunning)

        Return tcs.Task
    End Function

    ''' <summary>
    ''' The reply is split on carriage returns. Segment 0 is the timestamp, segment 1 is ignored,
    ''' and each later segment is one comma-separated ticker record whose field 0 is the ticker ID.
    ''' </summary>
    Public Sub ProcessHttpData(data As String)
        Try

            If data Is Nothing Then Return
            Dim tsTemp() As String
            tsTemp = data.Split(ControlChars.Cr)
            ' Val keeps only the leading number of the segment, for example "1700 x" becomes
            ' "1700". Both timestamps are updated even when no record parses.
            Master.HttpTimeStamp = Val(tsTemp(0)).ToString()
            TstampOfpriceQuoteAPI = Val(tsTemp(0)).ToString()
            ' A reply with two or fewer segments carries only the timestamp and produces no
            ' updates.
            If tsTemp.Length > 2 Then
                For i As Integer = 2 To tsTemp.Length() - 1
                    ' Line feeds are stripped, so records separated by CR+LF parse the same as
                    ' CR-only ones.
                    Dim Data2() As String = tsTemp(i).Replace(vbLf, "").Split(",")
                    ' Records must have more than 15 fields. Fields 16 and 17 are also read
                    ' outside any guard, so a shorter record throws and is skipped by the
                    ' per-record handler. In effect, at least 18 fields are needed.
                    If Data2.Length > 15 Then
                        Try

                            ' Without a stored precision the default is 5 places. If
                            ' FormatSmartly2 fails, a fixed pattern with up to nine decimals is
                            ' used.
                            Dim PricePrecision = 5
                            If Master.TickerIdVsPrecision.ContainsKey(Data2(0)) Then
                                PricePrecision = Master.TickerIdVsPrecision(Data2(0))

                            End If

                            Dim FormatString = "#,#0.#####"
                            Try

                                FormatString = Master.FormatSmartly2(PricePrecision)
                            Catch ex As Exception
                                FormatString = "#,#0.#########"
                            End Try
                            Dim QtyPrecision = 0
                            Dim QtyFormatString = "#,0.##"
                            Try
                                ' Quantity formatting has its own precision per ticker, falling
                                ' back to "#,0.##".
                                QtyPrecision = Master.GetQtyDecimal(Data2(0))
                                QtyFormatString = Master.FormatSmartly2(QtyPrecision)

                            Catch ex As Exception
                                QtyFormatString = "#,0.##"
                            End Try

                            ' Records whose ticker ID is missing from either map are skipped. The
                            ' key built here has the same SYMBOL@MARKET shape as HtPlayingSymbol
                            ' keys.
                            If Master.TIDVSSymbol.ContainsKey(Data2(0)) = False Then Continue For
                            If Master.TidVsMKT.ContainsKey(Data2(0)) = False Then Continue For
                            Dim symbol As String = Master.TIDVSSymbol(Data2(0)).ToString() + "@" + Master.TidVsMKT(Data2(0)).ToString()
                            Dim Symbol1 As String = symbol
                            ' Fields 8, 10 and 12 are formatted with the quantity pattern; the
                            ' other numeric fields use the price pattern.
                            Dim PriceHigh As String = Format(Val(Data2(5)), FormatString)
                            Dim PriceLast As String = Format(Val(Data2(3)), FormatString)
                            Dim PriceLastClosing As String = Format(Val(Data2(4)), FormatString)
                            Dim PriceLastOpening As String = Format(Val(Data2(7)), FormatString)
                            Dim PriceLastSessionFirst As String = Format(Val(Data2(8)), QtyFormatString)
                            Dim PriceLastSessionLast As String = Format(Val(Data2(9)), FormatString)
                            Dim PriceLow As String = Format(Val(Data2(10)), QtyFormatString)
                            Dim QuoteBid As String = Format(Val(Data2(1)), FormatString)
                            ' CInt throws on non-numeric text, which drops the whole record. "#,#"
                            ' renders 1234 as "1,234" and renders zero as an empty string.
                            Dim QuoteBidQty As String = Format(CInt(Data2(11)), "#,#")

                            ' Field 15 is passed through as raw text, without formatting.
                            Dim QuoteOffer As String = Data2(15)
                            Dim QuoteOfferQty As String = Format(Val(Data2(12)), QtyFormatString)
                            Dim TradeQtyLast As String = Format(Val(Data2(13)), FormatString)
                            Dim TradeToday As String = Format(Val(Data2(6)), FormatString)
                            Dim tickerid As String = Data2(0)
                            Dim TradeType As String = Format(Val(Data2(14)), FormatString)

                            Dim exchange As String = Master.TidVsMKT(Data2(0)).ToString()

                            Dim PriceBA As String = Format(Val(Data2(17)), FormatString)
                            Dim PriceBB As String = Format(Val(Data2(16)), FormatString)
                            Dim apiName As String = Format(Val(Data2(2)), FormatString)

                            Dim bidTime As String
                            Dim askTIme As String

                            Try

                                ' Both times stay Nothing on an 18-field record. With exactly 19
                                ' fields, bidTime is set, then reading field 19 throws, leaving
                                ' askTIme Nothing.
                                If Data2.Length > 17 Then
                                    bidTime = Format(Val(Data2(18)), FormatString)
                                    askTIme = Format(Val(Data2(19)), FormatString)

                                End If

                            Catch ex As Exception

                            End Try
                            Try
                                PriceBA = Format(Val(Data2(17)), FormatString)
                                PriceBB = Format(Val(Data2(16)), FormatString)


                            Catch ex As Exception

                            End Try

                            If PriceLastOpening Is Nothing And PriceLastSessionLast Is Nothing And QuoteBid Is Nothing Then
                                Return
                            End If


                            ' When field 7 is zero but field 8 is positive, the opening value is
                            ' replaced by "99999". Likewise, a zero field 9 with a positive field
                            ' 10 replaces the session-last value with "-0.1".
                            If Val(Data2(7)) = 0 And Val(Data2(8)) > 0 Then
                                PriceLastOpening = "99999"
                            End If
                            If Val(Data2(9)) = 0 And Val(Data2(10)) > 0 Then
                                PriceLastSessionLast = "-0.1"
                            End If
                            ' On a short record, the first missing index throws. That field and
                            ' every later one stay Nothing, while the earlier ones keep their
                            ' values.
                            Dim COUPON_SPRD As String, OAS_SPRD As String, BETA_ADJ_DURATION As String, BOND_YLD As String, BOND_SPRD_BENCH As String, BOND_SPRD As String, ISSUE_SIZE As String
                            Try
                                COUPON_SPRD = Format(Val(Data2(20)), FormatString)
                                OAS_SPRD = Format(Val(Data2(21)), FormatString)
                                BETA_ADJ_DURATION = Format(Val(Data2(22)), FormatString)
                                BOND_YLD = Format(Val(Data2(23)), FormatString)
                                BOND_SPRD_BENCH = Format(Val(Data2(24)), QtyFormatString)
                                BOND_SPRD = Format(Val(Data2(25)), FormatString)
                                ISSUE_SIZE = Format(Val(Data2(26)), QtyFormatString)
                            Catch ex As Exception

                            End Try
                            ' The same key is passed as both symbol arguments.
                            WatchlistDataHandler(symbol, Symbol1, Nothing, PriceHigh, PriceLast, PriceLastClosing, PriceLastOpening, PriceLastSessionFirst, PriceLastSessionLast, PriceLow, QuoteBid, QuoteBidQty, QuoteOffer, QuoteOfferQty, TradeQtyLast, TradeToday, CInt(tickerid), TradeType, exchange, PriceBA, PriceBB, bidTime, askTIme, apiName, COUPON_SPRD, OAS_SPRD, BOND_YLD, BOND_SPRD_BENCH, BOND_SPRD, ISSUE_SIZE)

                            ' Lets the UI process pending messages between records, so a large
                            ' batch does not freeze the form.
                            Application.DoEvents()
                        Catch ex As Exception
                        End Try
                    Else
                    End If
                Next
            Else
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Normalises the symbol to upper-case SYMBOL@MARKET and routes it through
    ''' DirctSymbolsToitsConnector. It then reference-counts it in HtPlayingSymbol. On the first add
    ''' only, it also records the symbol in ConnectedSym and makes sure the "My Web Watchlist"
    ''' socket exists.
    ''' </summary>
    Public Sub AddFlySymbol(ByVal symbol As String)
        Dim SymX As String = symbol

        If Not aed Then
            aed = True
        End If

        Dim exchange As String
        Dim symbolFull As String
        SymX = SymX.ToUpper()
        SymX = SymX.Trim()

        ' A binary search for "@" decides the path. A bare symbol gets its market from
        ' SymbolsVsMarket, so " abc " becomes "ABC@" plus that market.
        If InStr(symbol, "@", CompareMethod.Binary) = 0 Then


            exchange = Master.SymbolsVsMarket(SymX)


            SymX = SymX + "@" + exchange
        Else
            SymX = symbol
            SymX = SymX.ToUpper()
            SymX = SymX.Trim()

        End If

        ' The suffix is added only to the value passed to the router. If the router throws, SymX
        ' keeps the plain SYMBOL@MARKET form.
        symbolFull = SymX + ",-15"

        Try


            SymX = DirctSymbolsToitsConnector(symbolFull)

        Catch ex As Exception

        End Try

        ' When RALMETEC is needed but not connected, this connects and returns without recording the
        ' symbol, so the symbol must be added again later.
        If NeedRALMETECToConnect Then
            If Not RALMETECConnected1 Then
                ConnectRALMETEC()
                Return
            Else


                ' When already connected, the RALMETEC socket is re-authenticated and the symbol
                ' is then recorded below.
                AuthnticatedRALMETEC(objRALMETECSock, True)
            End If
        End If

        Try
            ' A repeat add only increments the count. The socket work below runs only the first
            ' time a key appears.
            If Master.HtPlayingSymbol.ContainsKey(SymX) Then
                Master.HtPlayingSymbol(SymX) += 1
            Else
                Master.HtPlayingSymbol.Add(SymX, 1)
                Master.ConnectedSym.Add(SymX, 1)

                Try
                    Try
                        ' The existing socket is found by trimmed name, compared
                        ' case-insensitively. When found, it is refreshed and the method returns,
                        ' so at most one such socket is created here.
                        For Each ctrl In arr.Controls
                            If Trim(ctrl.name).ToString = "My Web Watchlist" Then
                                Dim Sock As SocketTCP = ctrl
                                Try
                                    AuthnticatedRefresh(Sock, True)
                                Catch ex As Exception
                                End Try
                                Return
                            End If
                        Next

                    Catch ex As Exception
                        Logger("Socket 1  ", Now, ex.Message)
                    End Try
                    Try
                        ' With no socket found, a real-time watchlist socket is created and added
                        ' to arr. Its handlers are attached before Connect, so events raised while
                        ' connecting reach this form.
                        Dim sock1 As New SocketTCP
                        Master.IsRealTimeWatchlist = True
                        sock1.IsRealTimeWatchlist = True
                        sock1.MKT = "My Web Watchlist"
                        sock1.Name = "My Web Watchlist"
                        sock1.Height2 = 1
                        Me.arr.Controls.Add(sock1)
                        AddHandler sock1.StreamConnected, AddressOf SreamState
                        AddHandler sock1.OnConnect, AddressOf sock_OnConnect
                        AddHandler sock1.OnSendComplete, AddressOf Done
                        AddHandler sock1.Disc, AddressOf Disc
                        AddHandler sock1.Authnticated, AddressOf Authnticated
                        AddHandler sock1.AuthnticatedRefresh, AddressOf AuthnticatedRefresh
                        AddHandler sock1.connected, AddressOf con
                        AddHandler sock1.OnClose, AddressOf sock_OnClose
                        AddHandler sock1.OnError, AddressOf onError
                        sock1.Connect(Master.StreamServer, Master.StreamPort)
                    Catch ex As Exception
                        Logger("Socket ", Now, ex.Source & vbCrLf & ex.StackTrace)

                    End Try
                Catch ex As Exception
                    Logger("Connection Manager ", Now, ex.Message & vbCrLf & ex.InnerException.StackTrace)
                End Try
            End If
        Catch ex As Exception

        End Try

    End Sub


End Class
End Namespace
