' Manages the removal, reconnection and routing of market data connections for a
' connection-manager form. Symbols and market sockets are reference-counted: HtPlayingSymbol
' counts per symbol, and Height2 counts per socket. Each removal that reaches the end refreshes
' the "My Web Watchlist" socket through AuthnticatedRefresh. Disconnect handlers put sockets on
' reconnect queues (quDis2 for stream sockets, quDisRALMETEC for RALMETEC sockets), and two
' System.Threading.Timer callbacks drain those queues on thread-pool threads, with quDisRALMETEC
' used as the lock for its queue and the hashinQIDC set. Option Compare Text makes every = and <>
' on strings here case-insensitive.
Option Compare Text

Imports System.Threading
Imports ZallaRex
Imports ZalriVio

Namespace CYBENIX
Partial Public Class FrmConnectionManager
    Inherits Form

    ''' <summary>
    ''' Holds the timer created by RunTimer, so the timer stays referenced and is not collected
    ''' while this form exists.
    ''' </summary>
    Private TimerItemStream As Threading.Timer


    ''' <summary>
    ''' Normalizes the key by upper-casing and trimming, then decrements its count in
    ''' HtPlayingSymbol. For example, a count of 3 becomes 2 and nothing else happens, while a count
    ''' of 1 removes the symbol from both HtPlayingSymbol and ConnectedSym and resubscribes the
    ''' watchlist socket.
    ''' </summary>
    Public Sub RemoveFlySymbol(ByVal str As String)
        str = str.ToUpper
        str = str.Trim
        If HtPlayingSymbol(str) > 1 Then
            HtPlayingSymbol(str) -= 1
        Else
            HtPlayingSymbol.Remove(str)
            ConnectedSym.Remove(str)
            ' Only the first control named "My Web Watchlist" is refreshed, because Exit Sub
            ' leaves the method after it.
            For Each x In arr.Controls
                If Trim(x.name).ToString = "My Web Watchlist" Then
                    AuthnticatedRefresh(x, True)
                    ' Pending window messages are pumped, and then the calling thread is blocked
                    ' for one second before the method returns.
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(1000)
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The connectionStatus event fires only while the Refresh flag is True, and RemoveMkt and
    ''' RemoveSMkt set that flag when they are called with Refreshing True.
    ''' </summary>
    Public Sub con(ByVal state As Boolean)

        If Refresh Then RaiseEvent connectionStatus(state)
    End Sub

    Public Sub WatchlistDataHandler(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String _
                                    , ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String _
                                    , ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String _
                                    , ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String, ByVal TickerID As String _
                                    , ByVal AvgPrice As String, ByVal mkt As String, ByVal max As String, ByVal min As String, ByVal l52 As String _
                                    , ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
        ' The passed TickerID is replaced by the mapped ID, with the alias map checked before the
        ' symbol map using the upper-cased symbol. If neither map has the symbol, or a lookup
        ' throws, the incoming TickerID is kept.
        Try
            If SymbolAliasAtMarketVsTickerID.ContainsKey(strSymbol.ToUpper) Then
                TickerID = SymbolAliasAtMarketVsTickerID(strSymbol.ToUpper).ToString
            ElseIf SymbolAtMarketVsTickerID.ContainsKey(strSymbol.ToUpper) Then
                TickerID = SymbolAtMarketVsTickerID(strSymbol.ToUpper).ToString
            End If
        Catch ex As Exception
        End Try
        Try
            ' For example, "ABC@XYZ" gives QS(0)="ABC" and QS(1)="XYZ", and QS(1) is passed as the
            ' market. If the alias has no "@", SA(0) is the whole alias.
            Dim QS() As String = strSymbol.Split("@")
            Dim SA() As String = strSymbolAlias.Split("@")
            ' Only values containing "@" are forwarded, split into symbol, alias and market. The work
            ' runs on a task so this handler returns at once.
            If QS.Length > 1 Then Task.Factory.StartNew(Sub()
                                                            ' This Try is needed because exceptions inside the
                                                            ' task occur after StartNew has returned, so the
                                                            ' outer Catch can no longer see them.
                                                            Try
                                                                RaiseEvent WatchlistData(QS(0), SA(0), strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, QS(1), -1, -1, max, min, l52, h52, open, DCH, DCL, IndicativeOpenPrice, IndicativeOpenVolume, IndicativeClosePrice, IndicativeCloseVolume)
                                                            Catch ex As Exception
                                                                Logger("Watchlist Data", Now, ex.ToString)
                                                            End Try
                                                        End Sub)

        Catch ex As Exception
            Logger("Watchlist Data", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Off the UI thread, the call is re-run synchronously on it through Invoke. Each control in
    ''' arr is cast to SocketTCP, so arr is expected to hold only such sockets.
    ''' </summary>
    Public Sub RefreshMKT(ByVal Mkt As Object)
        If InvokeRequired Then
            Invoke(New GeneralDelegate1(AddressOf RefreshMKT), New [Object]() {Mkt})
        Else
            For Each x As SocketTCP In arr.Controls
                If x.Name = Mkt Then
                    Try
                        ' Close errors are ignored so that the reconnect is still attempted.
                        x.CloseWinsock()
                    Catch ex As Exception
                    End Try
                    Try
                        x.Connect(StreamServer, Master.StreamPort)
                    Catch ex As Exception
                        ' If Connect throws, the socket is dropped with Refreshing True and the
                        ' market is added again by name through addMarket.
                        RemoveMkt(x.Name, True)
                        addMarket(x.Name)
                    End Try
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Markets other than the watchlist are ignored unless MktsVsMKTFullName has the untrimmed Mkt
    ''' as a key. A socket whose Height2 is above 1 is shared, so it is only decremented: 2 becomes
    ''' 1 and the socket stays. A later call with Height2 at 1 closes and disposes it.
    ''' </summary>
    Public Sub RemoveMkt(ByVal Mkt As String, ByVal Refreshing As Boolean)
        Try
            Dim str As String = Mkt.ToString
            str = str.Trim
            Dim strDefault As String = "My Web Watchlist"
            strDefault = strDefault.ToUpper
            If str.ToUpper <> strDefault Then
                If MktsVsMKTFullName.ContainsKey(Mkt) = False Then Exit Sub
            End If
            ' The closing flag is True only for the length of the removal, and it is reset to
            ' False below whichever branch runs.
            closing = True
            Dim MktID As Integer = -1
            Try
                ' Looks up the market ID in MktIdVsMktSymbol by its symbol value. MktID stays -1
                ' when no entry matches, and then ConnectedMkts only loses a key of -1 if one
                ' exists.
                For Each x As Integer In MktIdVsMktSymbol.Keys
                    If Mkt = MktIdVsMktSymbol(x).ToString Then
                        MktID = x
                        Exit For
                    End If
                Next
            Catch ex As Exception
            End Try
            If Refreshing Then Refresh = Refreshing
            If str.ToUpper <> strDefault Then
                Try
                    ' str is trimmed but not upper-cased here, while s is upper-cased. The names
                    ' still match because of Option Compare Text.
                    For i As Integer = 0 To arr.Controls.Count - 1
                        Try
                            Dim sock As SocketTCP = arr.Controls(i)
                            Dim s As String = sock.Name
                            s = s.ToUpper
                            s = s.Trim
                            If s = str Then
                                If sock.Height2 > 1 Then
                                    sock.Height2 -= 1
                                    Exit For
                                End If
                                ' The socket is marked closedFormally and its timer is stopped
                                ' before the connection is closed and the control is disposed.
                                sock.closedFormally = True
                                sock.stopTimer()
                                sock.CloseWinsock()
                                sock.Dispose()
                                If ConnectedMkts.ContainsKey(MktID) Then ConnectedMkts.Remove(MktID)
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

            ' The watchlist socket is refreshed even when the watchlist itself was the target, and
            ' errors from the refresh are ignored.
            For Each x In arr.Controls
                If Trim(x.name).ToString = "My Web Watchlist" Then
                    Dim AA As SocketTCP = x
                    Try
                        AuthnticatedRefresh(AA, True)
                    Catch ex As Exception
                    End Try
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Differs from RemoveMkt in several ways: it upper-cases the name up front, disconnects the
    ''' given symbols first, and searches arr2 instead of arr. It has no per-socket Try, and it
    ''' leaves through Exit Sub once the watchlist socket has been refreshed.
    ''' </summary>
    Public Sub RemoveSMkt(ByVal Mkt As String, ByVal Refreshing As Boolean, ByVal symbols As String)
        Try
            Dim str As String = Mkt.ToString
            str = str.ToUpper
            str = str.Trim
            Dim strDefault As String = "My Web Watchlist"
            strDefault = strDefault.ToUpper
            If str <> strDefault Then
                If MktsVsMKTFullName.ContainsKey(Mkt) = False Then Exit Sub
            End If
            ' This variant first disconnects the given Yahoo and RALMETEC symbols. It then looks for
            ' the socket in arr2 instead of arr.
            If (symbols IsNot Nothing) Then
                DisconnectYahooandID(symbols)
            End If
            Dim MktID As Integer = -1
            Try
                For Each x As Integer In MktIdVsMktSymbol.Keys
                    If Mkt = MktIdVsMktSymbol(x).ToString Then
                        MktID = x
                        Exit For
                    End If
                Next
            Catch ex As Exception
            End Try
            closing = True
            If Refreshing Then Refresh = Refreshing
            If str <> strDefault Then
                For i As Integer = 0 To arr2.Controls.Count - 1
                    Dim sock As SocketTCP = arr2.Controls(i)
                    Dim s As String = sock.Name
                    s = s.ToUpper
                    s = s.Trim
                    If s = str Then
                        If sock.Height2 > 1 Then
                            sock.Height2 -= 1
                            Exit For
                        End If
                        sock.closedFormally = True
                        sock.stopTimer()
                        sock.CloseWinsock()
                        sock.Dispose()
                        If ConnectedMkts.ContainsKey(MktID) Then ConnectedMkts.Remove(MktID)
                        closing = False
                        Exit For
                    End If
                Next
            End If
            closing = False
            For Each x In arr.Controls
                If Trim(x.name).ToString = "My Web Watchlist" Then
                    Dim AA As SocketTCP = x
                    Try
                        AuthnticatedRefresh(AA, True)
                    Catch ex As Exception
                    End Try
                    Exit Sub
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Re-authenticates the shared objRALMETECSock, passing True, each time it is invoked.
    ''' </summary>
    Public Sub TimerTaskRALMETEC(ByVal StateObj As [Object])
        AuthnticatedRALMETEC(objRALMETECSock, True)
    End Sub

    ''' <summary>
    ''' Runs every 5 seconds from RunTimer on a thread-pool thread. System.Threading.Timer does not
    ''' wait for a previous callback, so passes can overlap. For example, three queued sockets take
    ''' about 6 seconds of sleeps, which is longer than the 5-second period.
    ''' </summary>
    Public Sub TimerTask(ByVal StateObj As [Object])
        Try

        Catch ex As Exception
        End Try

        Try
            ' The loop count is fixed at the queue size when the loop starts, so sockets queued
            ' during the pass wait for a later pass.
            For i = 0 To quDis2.Count - 1
                If quDis2.Count > 0 Then
                    Dim sk As SocketTCP = quDis2.Dequeue

                    Try

                        ' Removing the market from hashinQ lets it be queued again.
                        hashinQ.Remove(sk.MKT)
                    Catch ex As Exception
                    End Try
                    ' Connect runs on its own thread so that a slow connect does not hold up the
                    ' rest of the drain loop.
                    Dim t As New Thread(Sub()
                                            sk.Connect(StreamServer, Master.StreamPort)
                                        End Sub)
                    t.Start()

                    Thread.Sleep(2000)
                End If
            Next
        Catch ex As Exception
        End Try
        Try
            ' RALMETEC reconnects run only while no chart is reading from RALMETEC and more than 5 seconds
            ' have passed since the last RALMETEC connect attempt.
            SyncLock quDisRALMETEC
                ' Clearing the set when the queue is empty lets every RALMETEC market be queued
                ' again.
                If quDisRALMETEC.Count = 0 Then hashinQIDC.Clear()
            End SyncLock
            ' The number of iterations is fixed at entry. For example, with one socket that
            ' disconnected 2 seconds ago, the single iteration dequeues it, puts it back, and the
            ' pass ends.
            For i = 0 To quDisRALMETEC.Count - 1
                If quDisRALMETEC.Count = 0 Then Exit Sub
                If ralmetecReadingFromChart = False Then
                    If DateDiff(DateInterval.Second, lasttimeRALMETEC, Now, FirstDayOfWeek.System, FirstWeekOfYear.System) > 5 Then
                        Dim sk As RALMETEC2
                        SyncLock quDisRALMETEC
                            ' The count is checked again under the lock because another thread may
                            ' have emptied the queue since the check at the top.
                            If quDisRALMETEC.Count = 0 Then Exit Sub
                            sk = quDisRALMETEC.Dequeue
                        End SyncLock
                        ' A socket that disconnected less than 5 seconds ago is put back on the
                        ' queue without being reconnected on this pass.
                        If Math.Abs(DateDiff(DateInterval.Second, sk.LastTimeDisconnect, Now)) < 5 Then
                            SyncLock quDisRALMETEC
                                quDisRALMETEC.Enqueue(sk)
                            End SyncLock
                            Continue For
                        End If

                        Try
                            ' The whole set is cleared, so any RALMETEC market can be queued again
                            ' after this connect.
                            SyncLock quDisRALMETEC
                                hashinQIDC.Clear()
                            End SyncLock
                        Catch ex As Exception
                        End Try

                        ' Unlike stream sockets, Connect runs on the timer thread itself.
                        ' lasttimeRALMETEC is stamped only after it returns, and that stamp starts
                        ' the next 5-second wait.
                        sk.Connect()

                        lasttimeRALMETEC = Now

                        Thread.Sleep(2000)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stamps the disconnect time that TimerTask compares against. The socket is queued only if its
    ''' market is not already in hashinQIDC, so each market is queued at most once until the set is
    ''' cleared. IDConnStatus(False) is raised on every call, including duplicates.
    ''' </summary>
    Public Sub DiscRALMETEC(ByVal sender As RALMETEC2)
        Try
            sender.LastTimeDisconnect = Now
            SyncLock quDisRALMETEC
                If hashinQIDC.ContainsKey(sender.MKT) = False Then
                    hashinQIDC.Add(sender.MKT, 1)
                    quDisRALMETEC.Enqueue(sender)
                End If
            End SyncLock
            RaiseEvent IDConnStatus(False)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Only marks the stream as unavailable.
    ''' </summary>
    Public Sub Disc2(ByVal sender As SocketTCP)
        Try
            StreamAvailable = False
        Catch ex As Exception
        End Try
    End Sub
    Public Sub Disc(ByVal sender As SocketTCP)
        StreamAvailable = False
        Try
            If hashinQ.ContainsKey(sender.MKT) = False Then
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The first callback fires after 5 seconds and then every 5 seconds. Each call creates a new
    ''' timer and replaces the reference held in TimerItemStream.
    ''' </summary>
    Public Sub RunTimer()
        Dim stateInfo As New Master.StateObjClass()
        stateInfo.TimerCanceled = False
        stateInfo.SomeValue = 1
        Dim TimerDelegate As New TimerCallback(AddressOf TimerTask)
        Dim TimerItem As New Threading.Timer(TimerDelegate, stateInfo, 5000, 5000)
        stateInfo.TimerReference = TimerItem
        TimerItemStream = TimerItem
    End Sub

    Public Sub RunTimerRALMETEC()
        ' ralmetecInitiated keeps a second RALMETEC timer from being started. It fires after 1 s and then
        ' every 7 s.
        If ralmetecInitiated Then Exit Sub
        Dim stateInfo As New Master.StateObjClass()
        stateInfo.TimerCanceled = False
        stateInfo.SomeValue = 1
        ' The timer is kept in TimerItemidc so that StopRALMETECTimer can dispose it.
        TimerItemidc = New Threading.Timer(TimerDelegateRALMETEC, stateInfo, 1000, 7000)
        stateInfo.TimerReference = TimerItemidc
        ralmetecInitiated = True
    End Sub

    ''' <summary>
    ''' Disposing the timer stops its callbacks. ralmetecInitiated is not reset here, so
    ''' RunTimerRALMETEC will not start the timer again afterwards.
    ''' </summary>
    Public Sub StopRALMETECTimer()
        TimerItemidc.Dispose()
    End Sub

    ''' <summary>
    ''' Any reported socket error only marks the stream as unavailable.
    ''' </summary>
    Sub onError(ByVal sender As SocketTCP, ByVal id As Short, ByVal des As String)
        StreamAvailable = False
    End Sub

    ''' <summary>
    ''' Passes every symbol key in MyWebSymbolsHash to AddFlySymbol, one at a time.
    ''' </summary>
    Sub ConnectMyWatchlist()
        For Each sym In MyWebSymbolsHash.Keys
            AddFlySymbol(sym)
        Next
    End Sub

    Function IsSymbolRALMETEC(ByVal ticketid As Integer) As Boolean
        ' Returns True if any market of any ticker with this ID uses the RALMETEC data source.
        Dim qq = (From itemx In MyTickers Where itemx.TickerID = ticketid).Select(Function(itemx) itemx)
        ' For example, a ticker listed in two markets, one YAHOO and one RALMETEC, returns True.
        ' The "RALMETEC" comparison is case-insensitive under Option Compare Text.
        For Each itemx As Tickers In qq
            Dim mkts = (From itemy In MyMarkets Where itemy.MarketSymbol = itemx.MarketSymbol).Select(Function(itemy) itemy)
            For Each itemy In mkts
                If itemy.DataSource = "RALMETEC" Then Return True
            Next
        Next
        Return False
    End Function
    ''' <summary>
    ''' Takes a comma-separated list of "symbol@market" entries and routes each matching ticker by
    ''' its market's DataSource. YAHOO, RALMETEC and HTTP tickers go into their tables; the rest are
    ''' returned for the stream. Each table holds a per-TickerID request count: the first request
    ''' adds 1 and, for YAHOO and RALMETEC, appends the ticker to the symbol list, and later requests
    ''' only increment.
    ''' </summary>
    Function DirctSymbolsToitsConnector(ByVal str As String) As String

        Dim ar() As String = str.Split(",")
        ' NewString starts as Nothing, and each entry is prepended with a trailing comma. For
        ' example, "A@M1,B@M2" with both tickers going to the stream returns "B@M2,A@M1,". If
        ' nothing goes to the stream, the result is Nothing.
        Dim NewString As String

        For i = 0 To ar.Length - 1
            Try
                ' Entries equal to "-15" are skipped without any lookup.
                If (ar(i) = "-15") Then
                    Continue For
                End If

                ar(i) = ar(i).Replace(" ", "")
                ' An empty entry is replaced by the fixed "XXX@XXXX" so that the split yields two
                ' parts. An entry without "@" makes tt(1) throw, and the Catch then skips that
                ' entry.
                If ar(i) = "" Then ar(i) = "XXX@XXXX"
                Dim tt() As String = ar(i).Split("@")
                Dim qq = (From itemx In MyTickers Where itemx.Symbol = tt(0) And itemx.MarketSymbol = tt(1)).Select(Function(itemx) itemx).ToList
                For Each itemx As Tickers In qq
                    Dim blnFound As Boolean = False
                    For Each itemy In (From itemi In MyMarkets Where itemi.MarketSymbol = itemx.MarketSymbol).Select(Function(itemi) itemi)
                        ' IDCMKT takes the RALMETECName of each matching market in turn, so the
                        ' last matching market wins.
                        itemx.IDCMKT = itemy.RALMETECName
                        blnFound = True
                        Select Case itemy.DataSource
                            Case "YAHOO"
                                If YahooTable.ContainsKey(itemx.TickerID) = False Then
                                    YahooTable.Add(itemx.TickerID, 1)
                                    YahooSymbols.Add(itemx)
                                Else
                                    YahooTable(itemx.TickerID) += 1
                                End If
                            Case "RALMETEC"
                                If IDCusername.Length > 2 Then
                                    NeedRALMETECToConnect = True
                                    If RALMETECTable.ContainsKey(itemx.TickerID) = False Then
                                        RALMETECTable.Add(itemx.TickerID, 1)
                                        RALMETECSymbols.Add(itemx)
                                    Else
                                        RALMETECTable(itemx.TickerID) += 1
                                    End If
                                Else
                                    ' Without an RALMETEC user name longer than 2 characters, RALMETEC
                                    ' tickers fall back to the stream string, and this case uses
                                    ' Symbol rather than SymbolAlias.
                                    NewString = itemx.Symbol & "@" & itemx.MarketSymbol & "," & NewString
                                End If

                            ' HTTP tickers are counted and the flag is set, but they are not added
                            ' to any symbol list and are not returned for the stream.
                            Case "HTTP"
                                NeedHTTPToConnect = True
                                If HtHTTPConnection.ContainsKey(itemx.TickerID) = False Then

                                    HtHTTPConnection.Add(itemx.TickerID, 1)
                                Else
                                    HtHTTPConnection(itemx.TickerID) += 1
                                End If


                            Case Else
                                NewString = itemx.SymbolAlias & "@" & itemx.MarketSymbol & "," & NewString
                        End Select

                    Next
                    ' A ticker whose market is missing from MyMarkets goes to the stream using its
                    ' SymbolAlias.
                    If blnFound = False Then
                        NewString = itemx.SymbolAlias & "@" & itemx.MarketSymbol & "," & NewString
                    End If
                Next
            Catch ex As Exception
            End Try

        Next
        Return NewString
    End Function

End Class
End Namespace
