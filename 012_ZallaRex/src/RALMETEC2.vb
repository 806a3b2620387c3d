' Maintains a Dart.Sockets TCP session to a quote feed and turns its line-delimited JSON replies
' into watchlist update events. Connect1 opens the session and starts a background read loop that
' marshals each chunk to Tcp1_Data. Tcp1_Data sorts chunks by marker text, rebuilds lines split
' across chunks, and hands each complete line to RALMETEC_ProcessUpdateMessage. A 3-second timer
' started by StartTimer drives CallSubscribe, which requests a rolling window of RALMETECSymbols
' or reconnects when the session is down. Once Connected, a 60-second timer sends heartbeats, and
' closedFormally tells a deliberate close from a dropped link in the Closed state handler.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.Serialization.Json
Imports System.Text
Imports System.Timers
Imports Dart.Sockets
Imports ZalriVio

''' <summary>
''' Keeps a TCP session to the quote feed. It sends heartbeats, requests watchlist quotes in rolling
''' batches and raises RALMETECWatchlistData for each parsed update.
''' </summary>
Public Class RALMETEC2
    Public buffer As String
    Public Height2 As Integer
    Public Recived As Boolean
    ''' <summary>
    ''' Exchange code of the latest update; each parsed message overwrites it before raising the
    ''' event.
    ''' </summary>
    Public MKT As String
    Public IsRealTimeWatchlist As Boolean
    ''' <summary>
    ''' server and port are saved by Connect1 so that the parameterless Connect can reopen the same
    ''' endpoint.
    ''' </summary>
    Public server As String
    Public port As Integer
    ''' <summary>
    ''' Wraps Tcp1. Its State drives the state-change handler and Connect1, and its Write sends all
    ''' outgoing text.
    ''' </summary>
    Private socketModel As TcpModel
    Private hbTimer As System.Timers.Timer
    ''' <summary>
    ''' Set on every heartbeat tick and cleared only when sendBeat actually sends a beat.
    ''' </summary>
    Public timeToSendHeartbeat As Boolean = False
    ''' <summary>
    ''' The watchlist that CallSubscribe walks in batches. CallSubscribe may rewrite an entry's
    ''' Symbol to its feed symbol.
    ''' </summary>
    Public RALMETECSymbols As New List(Of Tickers)
    Public LastTimeDisconnect As DateTime
    Public Event AuthnticatedRefresh(sender As RALMETEC2, state As Boolean)
    Public Event DoRequestAuthintication(ByVal sender As RALMETEC2)
    Public Event Disc(ByVal sender As RALMETEC2)
    Public Event OnClose()
    Public Event OnConnect(sender As RALMETEC2)
    Public Event OnConnectionRequest(ByVal requestID As Integer)
    Public Event OnDataArrival(sender As RALMETEC2, ByVal bytesTotal As String)
    Public Event OnError(sender As RALMETEC2, ByVal Number As Short, ByVal Description As String)
    Public Event OnSendComplete()
    Public Event OnSendProgress(ByVal bytesSent As Integer, ByVal bytesRemaining As Integer)
    Public Event Authnticated(sender As RALMETEC2, state As Boolean)
    Public Event connected(state As Boolean)
    Public Event WatchlistData(strSymbol As String, strSymbolAlias As String, strDesc As String, pClose As String, High As String, Low As String, Bid As String, BidVol As String, Offer As String, OfferVol As String, cPrice As String, Trades As String, Percent As String, mVolume As String, mValue As String, vChange As String, TickerID As String, AvgPrice As String, mkt As String, max As String, min As String, l52 As String, h52 As String, open As String)
    Public Event watchlistMsg(TickerId As String, Msg As String, Mkt As String)
    Public Event StreamConnected(status As Object)

    Public Event PlayIcone(direction As Boolean)

    ''' <summary>
    ''' Raised once per parsed quote by processData and RALMETEC_ProcessUpdateMessage. The size,
    ''' volume, value and trade arguments arrive already passed through FormatNumber with no
    ''' decimals.
    ''' </summary>
    Public Event RALMETECWatchlistData(Symbol As String, Last As String, bid As String, offer As String, desc As String, pClose As String, High As String, Low As String, open As String, percent As String, mVolume As String,
                                  mValue As String, vChange As String, AvgPrice As String, Mkt As String, bidVol As String, Askvol As String, Trades As String)


    ''' <summary>
    ''' Scratch values that processData fills before raising its event. A field that processData
    ''' does not reassign, such as vChange, keeps the value it last had.
    ''' </summary>
    Private Symbol As String
    Private SymbolAlias As String
    Private desc As String
    Private pClose As String
    Private High As String
    Private Low As String
    Private bid As String
    Private BidVol As String
    Private Offer As String
    Private OfferVol As String
    Private cPrice As String
    Private Trades As String
    Private percent As String
    Private mVolume As String
    Private mValue As String
    Private vChange As String
    Private TickerID As String
    Private AvgPrice As String
    Private max As String
    Private min As String
    Private l52 As String
    Private h52 As String
    Private open As String
    ''' <summary>
    ''' Holds a partial line between Data events. Characters accumulate here until a NUL, CR or LF,
    ''' so a message split across two chunks is joined again.
    ''' </summary>
    Private WinsockMessageQ As String
    Public iscustome As Boolean
    Public symbols As String
    Public isAuth As Boolean = False
    Private oldTime As Double
    ''' <summary>
    ''' Set on Connected and cleared on Closed or when a chunk contains "error". CallSubscribe
    ''' reconnects instead of sending while this is False.
    ''' </summary>
    Public isConnectedToRALMETEC As Boolean = False
    Public closedFormally As Boolean = False
    ''' <summary>
    ''' Time of the last heartbeat actually sent. It starts at construction time.
    ''' </summary>
    Dim lastHeart As Date = Now
    Public IsTimerEnabled As Boolean
    ''' <summary>
    ''' Exclusive scheduler, so Connect1 calls queued through Connect run one at a time and never
    ''' overlap.
    ''' </summary>
    Private pairForForConnect As New ConcurrentExclusiveSchedulerPair()
    Private ConnectTasks As New TaskFactory(pairForForConnect.ExclusiveScheduler)

    Private pairForForConnect1 As New ConcurrentExclusiveSchedulerPair()
    Private ConnectTasks1 As New TaskFactory(pairForForConnect.ExclusiveScheduler)
    ''' <summary>
    ''' Both tables are keyed by the feed symbol string. htvol holds the last volume seen and
    ''' httrades a count of volume increases; both are used by RALMETEC_ProcessUpdateMessage.
    ''' </summary>
    Private htvol As New Hashtable
    Private httrades As New Hashtable
    Public mySymbols As String
    ''' <summary>
    ''' Nothing in this class changes this, so CallSubscribe sends SNAPSHOT requests rather than
    ''' ADVISE.
    ''' </summary>
    Dim snapshotonly As Boolean = True
    ''' <summary>
    ''' Rolling subscribe window. startRALMETEC is the first index and LimitRALMETEC the inclusive
    ''' offset to the last; CallSubscribe clamps, advances and resets both.
    ''' </summary>
    Dim LimitRALMETEC As Integer = 10
    Dim startRALMETEC As Integer = 0

    ''' <summary>
    ''' Re-entry guard. A timer tick that arrives while CallSubscribe is still running returns at
    ''' once.
    ''' </summary>
    Dim inCallSubscribe As Boolean = False
    Dim counter As Integer = 0
    Private subscribeTimer As Threading.Timer
    ''' <summary>
    ''' Number of running read loops. It is incremented before each Task.Run and decremented in
    ''' connectWriteRead's Finally, and Connect1 starts another loop only when it is zero.
    ''' </summary>
    Private readLoops As Integer = 0

    Private JsonParserobj As New DynamicJsonParser.Test

    Public Sub New()
        InitializeComponent()

        ' socketModel must exist before any state change fires, because the StateChanged handler
        ' reads its State.
        socketModel = New TcpModel(Tcp1)
        socketModel.Security.Protocols = System.Security.Authentication.SslProtocols.None

    End Sub

    ''' <summary>
    ''' Handles data marshaled from the read loop. Each inbound chunk is checked in this order:
    ''' "Authenticated", then "error", then DISCONNECT at characters 13 to 22, then "SOLVOVIA". Only
    ''' a chunk matching none of these is split into lines. Exceptions are swallowed, so a bad chunk
    ''' is dropped without stopping later ones.
    ''' </summary>
    Private Sub Tcp1_Data(sender As Object, e As DataEventArgs) Handles Tcp1.Data
        Try

            ' Data whose direction is not Receive is ignored.
            If e.Data.Direction = DataDirection.Receive Then

                Dim s As String = e.Data.ToString()
                Dim L As Integer

                Dim value2 As String
                Try
                Catch ex As Exception

                End Try

                value2 = Nothing

                ' A chunk that contains "Authenticated" is treated only as a notice. Any quote
                ' lines in the same chunk are not split or buffered.
                If InStr(s, "Authenticated") > 0 Then
                    RaiseEvent Authnticated(Me, True)

                    RaiseEvent PlayIcone(True)

                ElseIf InStr(s, "error") > 0 Then

                    ' Marks the session down without closing the socket. On the next subscribe
                    ' tick Connect runs, and because the socket is not Closed, it only restarts a
                    ' read loop if none is running.
                    isConnectedToRALMETEC = False

                    RaiseEvent PlayIcone(False)

                Else
                    ' Chunks shorter than 22 characters cannot hold the disconnect marker and go
                    ' on to line splitting.
                    If s.Length >= 22 AndAlso s.Substring(12, 10) = "DISCONNECT" Then
                        RaiseEvent PlayIcone(False)
                        Tcp1.Close()
                        ' The Closed state change raises Disc unless the close was formal.
                        If closedFormally Then RaiseEvent Disc(Me)

                    ElseIf InStr(s, "SOLVOVIA") > 0 Then
                        ' The SOLVOVIA greeting asks the owner to authenticate and reports the
                        ' stream as connected.
                        RaiseEvent DoRequestAuthintication(Me)
                        RaiseEvent StreamConnected(True)
                    Else
                        RaiseEvent PlayIcone(True)
                        L = Len(s)

                        Dim limit As Integer

                        ' Walks the chunk one character at a time, and a NUL, CR or LF ends the
                        ' pending line. For "AB" CR LF "CD", the CR passes on "AB" and the LF
                        ' passes on an empty string that the length test drops. "CD" waits in
                        ' WinsockMessageQ for the next chunk.
                        For limit = 1 To L
                            If Mid(s, limit, 1) <> Chr(0) And Mid(s, limit, 1) <> vbCr And Mid(s, limit, 1) <> vbLf Then
                                WinsockMessageQ = WinsockMessageQ & Mid(s, limit, 1)
                            Else

                                value2 = WinsockMessageQ

                                WinsockMessageQ = ""
                                ' These are substring tests, so any line containing "No data",
                                ' "Ok" or "Request Parsing Error" anywhere is dropped. Lines of
                                ' ten characters or fewer are dropped as well.
                                If Not value2.Contains("No data") Then
                                    If Not value2.Contains("Ok") Then
                                        If Not value2.Contains("Request Parsing Error") Then
                                            If Len(value2) > 10 Then
                                                Call RALMETEC_ProcessUpdateMessage(value2)

                                            End If
                                        End If
                                    End If
                                End If
                            End If

                        Next limit

                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' No event is raised here. Failures surface through the Closed state change or through
    ''' SendData's catch.
    ''' </summary>
    Private Sub Tcp1_Error(sender As Object, e As Dart.Sockets.ErrorEventArgs) Handles Tcp1.[Error]
    End Sub

    ''' <summary>
    ''' Maps socket state to flags and events. Connected starts a fresh heartbeat timer; Closed
    ''' reports an unplanned drop through Disc.
    ''' </summary>
    Private Sub Tcp1_StateChanged(sender As Object, e As EventArgs) Handles Tcp1.StateChanged
        Select Case socketModel.State
            Case Dart.Sockets.ConnectionState.Connecting

                Exit Select
            Case Dart.Sockets.ConnectionState.Connected

                RaiseEvent OnConnect(Me)

                ' Clearing closedFormally here means that a later drop without CloseWinsock is
                ' reported through Disc.
                closedFormally = False
                isConnectedToRALMETEC = True
                ' The previous heartbeat timer is disposed first, so a reconnect leaves only one
                ' timer firing.
                If hbTimer IsNot Nothing Then hbTimer.Dispose()
                hbTimer = New System.Timers.Timer(60000)
                AddHandler hbTimer.Elapsed, New System.Timers.ElapsedEventHandler(AddressOf OnTimedEvent)
                hbTimer.Enabled = True


                Exit Select
            Case Dart.Sockets.ConnectionState.Closed
                If Not closedFormally Then
                    isConnectedToRALMETEC = False

                    RaiseEvent Disc(Me)

                Else
                    isConnectedToRALMETEC = False
                    RaiseEvent PlayIcone(False)
                End If

                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' closedFormally is set before closing, so the resulting Closed state change takes the formal
    ''' branch and raises no Disc. StopTimer also ends the subscribe ticks, so CallSubscribe stops
    ''' reconnecting.
    ''' </summary>
    Public Sub CloseWinsock()
        closedFormally = True
        StopTimer()
        Tcp1.Close()
    End Sub
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread, so this runs off the socket's
    ''' event thread.
    ''' </summary>
    Private Sub OnTimedEvent(ByVal source As Object, ByVal e As ElapsedEventArgs)
        timeToSendHeartbeat = True
        sendBeat(Me)


    End Sub

    ''' <summary>
    ''' Sends a beat only when more than 20 seconds have passed since lastHeart. The first tick, 60
    ''' seconds after Connected, always sends because lastHeart is at least that old. A second call
    ''' within 20 seconds of a beat sends nothing.
    ''' </summary>
    Sub sendBeat(soc As RALMETEC2)

        If DateDiff(DateInterval.Second, lastHeart, Now) > 20 Then
            ' SendData appends its own CRLF, so this beat goes out followed by an extra empty
            ' line.
            Dim tosend As String = "{""msgType"": ""HEARTBEAT"", ""key"": 0 }" & vbCrLf
            soc.SendData(tosend)
            timeToSendHeartbeat = False
            lastHeart = Now
        End If
    End Sub
    Sub StopTimer()
        ' This clears the flag that StartTimer and RunTimer check before creating a timer and
        ' releases the running subscribe timer.
        IsTimerEnabled = False
        If subscribeTimer IsNot Nothing Then
            subscribeTimer.Dispose()
            subscribeTimer = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Blocks on Tcp1.Read in a loop on a pool thread. It takes a fresh 102301-element buffer for
    ''' each read instead of reusing the one just handed on. A Nothing result or an exception ends
    ''' the loop, and the Finally lets Connect1 start a new loop later.
    ''' </summary>
    Private Sub connectWriteRead(ByVal state As Object)
        Try


            Dim bytes As Byte() = New Byte(102300) {}
            Dim rxData As Dart.Sockets.Data = Tcp1.Read(bytes)

            While rxData IsNot Nothing
                bytes = New Byte(102300) {}

                ' Marshal passes the chunk to the Data event, where Tcp1_Data parses it.
                Tcp1.Marshal(rxData, Nothing, Nothing)

                rxData = Tcp1.Read(bytes)
            End While
        Catch ex As Exception

        Finally
            Threading.Interlocked.Decrement(readLoops)
        End Try
    End Sub
    Public Sub Initializelog1(logDirectory As String)

    End Sub


    ''' <summary>
    ''' Runs on ConnectTasks' exclusive scheduler when called through Connect. If the socket is
    ''' Closed, it opens a session and starts a read loop. If the socket is open, it restarts a read
    ''' loop only when readLoops is zero.
    ''' </summary>
    Public Sub Connect1(RemoteHost As String, RemotePort As Integer)
        server = RemoteHost
        port = RemotePort
        Recived = False
        Try

        Catch ex As Exception

        End Try

        Try
            ' When the socket is not Closed, no new session is opened; a read loop is started
            ' only if none is running.
            If socketModel.State = Dart.Sockets.ConnectionState.Closed Then
                Tcp1.SocketOption.ReceiveBufferSize = 1000000000
                ' If this throws, the Catch raises Disc and no read loop is started.
                Tcp1.Connect(New TcpSession(New IPEndPoint(RemoteHost, RemotePort)))
                ' readLoops is raised before the task starts, so a second Connect1 arriving in
                ' between sees a non-zero count and does not launch another loop.
                Threading.Interlocked.Increment(readLoops)

                ' The read loop blocks until it ends. It runs on its own task so that Connect1
                ' returns and Connect's Await can complete.
                Task.Run(Sub()

                             'Start write and read, blocking call until disconnect.
                             connectWriteRead(Nothing)

                         End Sub)
            ElseIf readLoops = 0 Then
                ' The socket is still open but no loop is reading, for example after
                ' connectWriteRead ended on an exception, so only the read loop is restarted.
                Tcp1.SocketOption.ReceiveBufferSize = 1000000000
                Threading.Interlocked.Increment(readLoops)
                Task.Run(Sub()

                             'Start write and read, blocking call until disconnect.
                             connectWriteRead(Nothing)

                         End Sub)
            End If
        Catch ex As Exception
            RaiseEvent Disc(Me)
        End Try

    End Sub
    ''' <summary>
    ''' Queues Connect1 on the exclusive scheduler and completes when Connect1 returns. Connect1
    ''' catches its own exceptions and reports failure through Disc.
    ''' </summary>
    Public Async Function Connect(RemoteHost As String, RemotePort As Integer) As Task
        Await ConnectTasks.StartNew(Sub() Connect1(RemoteHost, RemotePort))
    End Function
    ''' <summary>
    ''' Reconnects to the endpoint saved by the last Connect1 call. Before any such call, server is
    ''' Nothing and port is 0.
    ''' </summary>
    Public Async Function Connect() As Task
        Try
            Await Connect(server, port)
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Appends CRLF to the value and writes it through socketModel. After a formal close, a write
    ''' failure is silent. Otherwise it raises OnError with number 1 and then Disc.
    ''' </summary>
    Public Sub SendData(Data As Object)

        Try


        Catch ex As Exception

        End Try

        Try
            socketModel.Write(CStr(Data & vbCrLf))

        Catch ex As Exception
            If closedFormally Then
                Exit Sub
            End If
            Dim ErrNumber As Short = 1
            Dim ErrDesc As String = "error"
            RaiseEvent OnError(Me, ErrNumber, ErrDesc)
            RaiseEvent Disc(Me)

        End Try


    End Sub

    ''' <summary>
    ''' Cuts the text from startSearchField up to, but not including, endSearchField and strips
    ''' leading '[' characters. It deserializes the result into rtDataStruct, copies the trimmed
    ''' fields, derives percent, mValue and AvgPrice, and raises RALMETECWatchlistData. Any
    ''' exception is swallowed and no event is raised.
    ''' </summary>
    Public Sub processData(message As String, startSearchField As String, endSearchField As String)
        Try


            Dim ResponseStartIndex As Integer = message.IndexOf(startSearchField)
            Dim ResponseEndIndex As Integer = message.IndexOf(endSearchField)

            Dim rawJson As String

            If ResponseStartIndex = -1 OrElse ResponseEndIndex = -1 Then
                Exit Sub
            End If

            ' Example: message x{"a":1}] with start "{" and end "]" gives start index 1 and end
            ' index 8, so Substring(1, 7) yields {"a":1}.
            rawJson = message.Substring(ResponseStartIndex, ResponseEndIndex - ResponseStartIndex).TrimStart((New [Char]() {"["c}))
            Dim rtObject As New RT_DataStructure.rtDataStruct
            ' The JSON is encoded as UTF-16, which DataContractJsonSerializer reads by detecting
            ' the encoding from the bytes.
            Dim ms As New MemoryStream(Encoding.Unicode.GetBytes(rawJson))
            Dim serializer As New DataContractJsonSerializer(rtObject.GetType())
            rtObject = TryCast(serializer.ReadObject(ms), RT_DataStructure.rtDataStruct)

            ' A message with no "fields key is rejected here, after it has already been
            ' deserialized.
            If rawJson.IndexOf("""fields") = -1 Then
                Exit Sub
            End If

            ' Symbol is required. Missing fields below become Nothing, except desc and MKT, which
            ' become empty strings.
            If rtObject.symbol IsNot Nothing Then
                Symbol = rtObject.symbol.Trim
            Else
                Exit Sub
            End If
            If rtObject.fields.LAST IsNot Nothing Then
                cPrice = rtObject.fields.LAST.Trim
            Else
                cPrice = Nothing
            End If
            If rtObject.fields.BID IsNot Nothing Then
                bid = rtObject.fields.BID.Trim
            Else
                bid = Nothing
            End If
            If rtObject.fields.ASK IsNot Nothing Then
                Offer = rtObject.fields.ASK.Trim
            Else
                Offer = Nothing
            End If
            If rtObject.fields.DESCRIPTION IsNot Nothing Then
                desc = rtObject.fields.DESCRIPTION.Trim
            Else
                desc = ""
            End If

            If rtObject.fields.HIGH IsNot Nothing Then
                High = rtObject.fields.HIGH.Trim
            Else
                High = Nothing
            End If
            If rtObject.fields.LOW IsNot Nothing Then
                Low = rtObject.fields.LOW.Trim
            Else
                Low = Nothing
            End If
            If rtObject.fields.PREV IsNot Nothing Then
                pClose = rtObject.fields.PREV.Trim
            Else
                pClose = Nothing
            End If
            If rtObject.fields.OPEN IsNot Nothing Then
                open = rtObject.fields.OPEN.Trim
            Else
                open = Nothing
            End If
            If rtObject.fields.VOLUME IsNot Nothing Then
                mVolume = rtObject.fields.VOLUME.Trim

                ' Trades is taken from the volume text after removing ", ". Val stops at the first
                ' character it cannot read, so "1,200" becomes 1.
                Trades = CStr(CInt(Val(mVolume.Replace(", ", ""))))
            Else
                mVolume = Nothing
            End If
            If rtObject.fields.BID_SIZE IsNot Nothing Then
                BidVol = rtObject.fields.BID_SIZE.Trim
            Else
                BidVol = Nothing
            End If
            If rtObject.fields.ASK_SIZE IsNot Nothing Then
                OfferVol = rtObject.fields.ASK_SIZE.Trim
            Else
                OfferVol = Nothing
            End If
            If rtObject.fields.EXCHANGE IsNot Nothing Then
                MKT = rtObject.fields.EXCHANGE.Trim
            Else
                MKT = ""
            End If
            ' percent is computed relative to cPrice: last 110 and previous 100 give (110 - 100) /
            ' 110 * 100, about 9.09.
            If pClose Is Nothing And cPrice Is Nothing Then
                percent = Nothing
            Else
                percent = ((CDbl(cPrice) - CDbl(pClose)) / CDbl(cPrice) * 100).ToString
            End If
            ' Comparing the string cPrice with 0 makes VB convert cPrice to Double. The value is
            ' volume times last, for example 1000 * 2.5 = 2500.
            If mVolume <> "" And cPrice > 0 Then
                mValue = (CDbl(mVolume) * cPrice).ToString
            Else
                mValue = Nothing
            End If
            ' AvgPrice is the midpoint of last and open; last 10 and open 12 give 11. pClose is
            ' only tested here and does not enter the sum.
            If pClose Is Nothing Or cPrice Is Nothing Or open Is Nothing Then
                AvgPrice = Nothing
            Else
                AvgPrice = ((CDbl(cPrice) + CDbl(open)) / 2).ToString

            End If

            ' If any conversion here fails, the Catch swallows the exception and no event is
            ' raised for this message.
            RaiseEvent RALMETECWatchlistData(Symbol, cPrice, bid, Offer, desc, pClose, High, Low, open, percent, FormatNumber(CInt(mVolume), 0), FormatNumber(CLng(mValue), 0), vChange, AvgPrice, MKT, FormatNumber(CInt(BidVol), 0), FormatNumber(CInt(OfferVol), 0), FormatNumber(CInt(Trades), 0))

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Splits snapshot text into messages appended to arrMessages, after removing CR characters.
    ''' Text before a searchField becomes its own message. A message that starts at searchField runs
    ''' through the first "]}}". Whatever is left with no searchField or no "]}}" is added whole.
    ''' For "xx{A]}}{B" with searchField "{", the messages are "xx", "{A]}}" and "{B".
    ''' </summary>
    Public Function parseStringResponse(snapData As String, arrMessages As ArrayList, searchField As String) As ArrayList
        Dim startindex As Integer = 0
        Dim endindex As Integer = 0
        Dim counter As Integer = 0 ' Should be <= Limit, else there is problem with what does it mean by an end tag.
        Dim lastRecord As Boolean = False
        Dim singleMessage As String = ""

        While (startindex <> -1)

            ' Find next start and end tag
            snapData = snapData.Replace(vbCr, "")
            startindex = snapData.IndexOf(searchField)

            If startindex = -1 Then
                If snapData.Length = 0 Then
                    Exit While
                Else
                    startindex = 0
                    endindex = snapData.Length - If(snapData.EndsWith(vbLf), 1, 0)
                    lastRecord = True
                    ' When no searchField is left, the remainder is added without a trailing LF.
                    singleMessage = snapData.Substring(startindex, endindex)
                    arrMessages.Add(singleMessage)
                    Exit While
                End If

            ElseIf startindex > 0 Then
                startindex = 0
                endindex = snapData.IndexOf(searchField)

                ' With startindex reset to 0, this takes everything before the next searchField as
                ' one message.
                singleMessage = snapData.Substring(startindex, endindex)
                arrMessages.Add(singleMessage)

                snapData = snapData.Substring(endindex, (snapData.Length - endindex))
            Else

                ' Because startindex is 0 here, the Substring on the next line leaves snapData
                ' unchanged, so endindex still points into it.
                endindex = snapData.IndexOf("]}}")
                snapData = snapData.Substring(startindex, snapData.Length - startindex)

                If endindex = -1 Then
                    singleMessage = snapData
                    arrMessages.Add(singleMessage)
                    Exit While
                End If
                ' Adding 3 keeps the "]}}" terminator inside the message.
                singleMessage = snapData.Substring(startindex, endindex + 3)
                arrMessages.Add(singleMessage)
                snapData = snapData.Substring(singleMessage.Length, snapData.Length - singleMessage.Length)
                counter += 1
            End If

            If lastRecord Then
                Exit While
            End If

        End While

        Return arrMessages  ' This is turned not necessary to be returned, as .net passes Array List by references. So it is sufficient to simply pass array list to the calling function .

    End Function
    ''' <summary>
    ''' The IsTimerEnabled guard means repeated calls create one timer. StopTimer clears the flag so
    ''' the timer can be started again.
    ''' </summary>
    Public Sub StartTimer()
        If IsTimerEnabled Then Exit Sub

        RunTimer()
        ' The flag is set only after RunTimer, because RunTimer's own IsTimerEnabled check would
        ' otherwise stop it from creating the timer.
        IsTimerEnabled = True
    End Sub
    ''' <summary>
    ''' Called by each subscribe tick. It closes the socket when the watchlist is empty, starts a
    ''' reconnect when the session is down, and otherwise sends one SNAPSHOT request for the current
    ''' window. The window advances on every call that passes the empty-list check, whether or not a
    ''' request is sent.
    ''' </summary>
    Public Sub CallSubscribe()

        Try
            If inCallSubscribe Then Exit Sub

            inCallSubscribe = True
            Dim i As Short
            Dim Symbol As String
            Dim SymbolAlias As String
            Dim myData As String

            Symbol = mySymbols

            If RALMETECSymbols.Count < 3 Then
                If counter > 1 And counter Mod 3 <> 0 Then
                    inCallSubscribe = False
                    Exit Sub
                End If
            End If
            ' An empty watchlist closes the socket formally, which disposes this timer through
            ' StopTimer. The Finally still clears inCallSubscribe.
            If RALMETECSymbols.Count = 0 Then
                closedFormally = True
                CloseWinsock()
                Exit Sub
            End If

            closedFormally = False
            Dim tmpstr As String = ""
            ' LimitRALMETEC is clamped so the batch stays inside the list, but never drops below 1.
            If LimitRALMETEC >= RALMETECSymbols.Count - 1 Then
                LimitRALMETEC = RALMETECSymbols.Count - 1

            End If
            If startRALMETEC + LimitRALMETEC > RALMETECSymbols.Count Then
                LimitRALMETEC = RALMETECSymbols.Count - 1 - startRALMETEC
                If LimitRALMETEC = 0 Then
                    LimitRALMETEC = 1
                End If
            End If
            ' The range is inclusive, so a batch covers LimitRALMETEC + 1 entries and the next batch
            ' starts on the last entry of this one. With 25 tickers the calls cover 0..10, then
            ' 10..24, then 24, and then startRALMETEC wraps to 0.
            For i = startRALMETEC To startRALMETEC + LimitRALMETEC
                If i > RALMETECSymbols.Count - 1 Then
                    Exit For
                End If
                ' Entries with neither Symbol nor SymbolAlias are skipped. Entries whose Symbol
                ' contains "^" are left out of the request.
                If IsNothing(RALMETECSymbols.Item(i).Symbol) And IsNothing(RALMETECSymbols.Item(i).SymbolAlias) Then Continue For
                If IsNothing(RALMETECSymbols.Item(i).Symbol) OrElse Not RALMETECSymbols.Item(i).Symbol.Contains("^") Then


                    ' RALMETECSymbol defaults to the alias, and when non-empty it overwrites Symbol.
                    ' After the first pass Symbol holds the feed symbol.
                    If IsNothing(RALMETECSymbols.Item(i).RALMETECSymbol) Then RALMETECSymbols.Item(i).RALMETECSymbol = RALMETECSymbols.Item(i).SymbolAlias
                    If RALMETECSymbols.Item(i).RALMETECSymbol <> "" Then RALMETECSymbols.Item(i).Symbol = RALMETECSymbols.Item(i).RALMETECSymbol
                    If RALMETECSymbols.Item(i).RALMETECSymbol <> RALMETECSymbols.Item(i).Symbol Then RALMETECSymbols.Item(i).Symbol = RALMETECSymbols.Item(i).RALMETECSymbol
                    ' A non-empty IDCMKT is appended as SYMBOL-IDCMKT.
                    If RALMETECSymbols.Item(i).IDCMKT = "" Then
                        tmpstr = tmpstr + "'" + RALMETECSymbols.Item(i).Symbol + "',"
                    Else
                        tmpstr = tmpstr + "'" + RALMETECSymbols.Item(i).Symbol + "-" + RALMETECSymbols.Item(i).IDCMKT + "',"
                    End If
                End If
            Next i

            ' After each batch, the start moves forward by the clamped limit, or wraps to 0 at the
            ' end. The limit is reset to 50, so only the very first batch uses the initial 10.
            If startRALMETEC >= RALMETECSymbols.Count - 1 Then
                startRALMETEC = 0
                LimitRALMETEC = 50
            Else
                startRALMETEC += LimitRALMETEC

                LimitRALMETEC = 50
            End If
            Dim sfields As String
            If snapshotonly Then
                sfields = "SNAPSHOT"
            Else
                sfields = "ADVISE"
            End If

            If Not isConnectedToRALMETEC Then
                ' Connect is not awaited, so the reconnect runs on the connect scheduler while
                ' this call returns. The window has already advanced, so the skipped batch is
                ' requested only when the window wraps around to it again.
                Connect()
                inCallSubscribe = False

                Exit Sub

            Else
                Symbol = tmpstr

                Symbol = Trim(Symbol)

                'Remove last comma
                If Strings.Right(Symbol, 1) = "," Then
                    ' Cuts the trailing comma, so 'AAA','BBB', becomes 'AAA','BBB'.
                    Symbol = Strings.Left(Symbol, Symbol.Length - 1)
                End If
                'Replace quotation
                Symbol = Symbol.Replace("'", """")
                ' The request is written with single quotes, and the Replace below turns every one
                ' into a double quote. It ends in CR, and SendData then adds CRLF.
                myData = "{'msgType': '" + sfields + "', 'msg': {'symbols': [" + Symbol + " ], 'fields': ['LAST', 'BID', 'ASK', 'ASK_SIZE', 'BID_SIZE','EXCHANGE', 'HIGH', 'LOW', 'OPEN', 'PREV', 'VOLUME' , 'TRADE_SIZE']}}" + vbCr


            End If

            myData = Replace(myData, "'", """")
            SendData(myData)
        Catch ex As Exception
        Finally
            inCallSubscribe = False
        End Try

    End Sub

    ''' <summary>
    ''' Creates a System.Threading.Timer that calls TimerTask after 3 seconds and then every 3
    ''' seconds on pool threads. The timer is kept in subscribeTimer so that StopTimer can dispose
    ''' it.
    ''' </summary>
    Sub RunTimer()
        If IsTimerEnabled Then Exit Sub
        Dim my As New StateObjClass
        my.TimerCanceled = False
        my.SomeValue = 1

        Dim TimerCB As New Threading.TimerCallback(AddressOf TimerTask)
        Dim autoEvent As New Threading.Timer(TimerCB, my, 3000, 3000)
        ' Save a reference to Timer object in StateObjClass
        my.TimerReference = autoEvent
        subscribeTimer = autoEvent
    End Sub
    ''' <summary>
    ''' Threading.Timer does not wait for a previous callback to finish, so ticks can overlap. The
    ''' inCallSubscribe flag turns an overlapping tick into a no-op.
    ''' </summary>
    Public Sub TimerTask(ByVal StateObj As Object)


        CallSubscribe()

    End Sub

    ''' <summary>
    ''' Parses one complete feed line with DynamicJsonParser and reads the first symbol late-bound.
    ''' It acts only when that symbol's code is 200 or 201. Field text equal to "null" in any case
    ''' counts as absent. Only symbols(0) is read, and any failure drops the line without an event.
    ''' </summary>
    Public Sub RALMETEC_ProcessUpdateMessage(ByVal JSONMessage As String)
        Try
            Dim isProcessed As Boolean = True
            Dim sRALMETECResponse As Object
            JsonParserobj.Pars(JSONMessage, sRALMETECResponse)

            If Not IsNothing(sRALMETECResponse) Then

                If sRALMETECResponse.msg.symbols(0).code = 201 Or sRALMETECResponse.msg.symbols(0).code = 200 Then
                    ' Symbols are requested as SYMBOL-MKT (see CallSubscribe), so the part after
                    ' the first "-" becomes MKT. A symbol without "-" leaves MKT empty.
                    Dim ss As String() = Split(sRALMETECResponse.msg.symbols(0).symbol, "-")
                    Dim Sym As String
                    Sym = sRALMETECResponse.msg.symbols(0).symbol
                    If ss.Length > 1 Then MKT = ss(1) Else MKT = ""

                    Static k As Boolean
                    Dim bid1 As String
                    Dim offer1 As String
                    Dim desc1 As String
                    Dim percent1 As String
                    Dim mVolume1 As String
                    Dim vChange1 As String
                    Dim AvgPrice1 As String
                    Dim Trades1 As String
                    Dim open1 As String
                    Dim low2 As String
                    Dim High2 As String
                    Dim pClose2 As String
                    Dim Last1 As String
                    Dim vol2 As String
                    Dim bidVol1 As String
                    Dim offerVol1 As String
                    Dim trades2 As String

                    If isProcessed Then

                        If LCase(sRALMETECResponse.msg.symbols(0).fields.[OPEN]) <> "null" Then
                            open1 = sRALMETECResponse.msg.symbols(0).fields.[OPEN]
                        End If
                        If LCase(sRALMETECResponse.msg.symbols(0).fields.HIGH) <> "null" Then
                            High2 = sRALMETECResponse.msg.symbols(0).fields.HIGH
                        End If
                        If LCase(sRALMETECResponse.msg.symbols(0).fields.LOW) <> "null" Then
                            low2 = sRALMETECResponse.msg.symbols(0).fields.LOW
                        End If
                        If LCase(sRALMETECResponse.msg.symbols(0).fields.LAST) <> "null" Then
                            Last1 = sRALMETECResponse.msg.symbols(0).fields.LAST
                        End If
                        If LCase(sRALMETECResponse.msg.symbols(0).fields.PREV) <> "null" Then
                            pClose2 = sRALMETECResponse.msg.symbols(0).fields.PREV
                            ' vChange is last minus previous close, and Val reads a missing LAST
                            ' as 0. LAST 105 and PREV 100 give 5.
                            vChange1 = Format(Val(Last1) - Val(pClose2), "")
                        End If

                        If LCase(sRALMETECResponse.msg.symbols(0).fields.VOLUME) <> "null" Then
                            vol2 = Trim(sRALMETECResponse.msg.symbols(0).fields.VOLUME)
                            ' Trade counting per symbol: each update whose volume exceeds the
                            ' stored volume adds one. With 1000 stored and 1500 received, the
                            ' count rises by 1. A volume of "0" resets the count to 0, and a
                            ' positive volume below the stored one resets it to 1.
                            If Not htvol.ContainsKey(Sym) Then
                                htvol.Add(Sym, 0)

                            End If
                            If Not httrades.ContainsKey(Sym) Then
                                httrades.Add(Sym, 0)

                            End If
                            If Val(vol2) > Val(htvol(Sym)) Then
                                httrades(Sym) += 1

                            End If
                            If vol2 = "0" Then
                                httrades(Sym) = 0
                            End If
                            If Val(vol2) > 0 And Val(vol2) < Val(htvol(Sym)) Then
                                httrades(Sym) = 1
                                trades2 = httrades(Sym)
                            End If
                            trades2 = httrades(Sym)

                            Try
                                ' CInt throws on non-numeric or out-of-range text. The old volume
                                ' then stays in htvol, and the line below reports it.
                                htvol(Sym) = CInt(vol2)
                            Catch ex As Exception

                            End Try

                            mVolume1 = htvol(Sym)
                        End If
                        If LCase(sRALMETECResponse.msg.symbols(0).fields.BID) <> "null" Then
                            bid1 = sRALMETECResponse.msg.symbols(0).fields.BID
                        End If
                        If LCase(sRALMETECResponse.msg.symbols(0).fields.BID_SIZE) <> "null" Then
                            bidVol1 = sRALMETECResponse.msg.symbols(0).fields.BID_SIZE
                        End If
                        If LCase(sRALMETECResponse.msg.symbols(0).fields.ASK) <> "null" Then
                            offer1 = sRALMETECResponse.msg.symbols(0).fields.ASK
                        End If
                        If LCase(sRALMETECResponse.msg.symbols(0).fields.ASK_SIZE) <> "null" Then
                            offerVol1 = sRALMETECResponse.msg.symbols(0).fields.ASK_SIZE
                        End If

                        ' The average here is the midpoint of high and low; high 12 and low 10
                        ' give 11.
                        AvgPrice1 = Format((Val(High2) + Val(low2)) / 2, "")

                        ' This local holds traded value, volume times average price, for example
                        ' 2000 * 11 = 22000.
                        Dim mVolume = Format(Val(mVolume1) * Val(AvgPrice1), "")

                        Try
                            ' Non-numeric text is replaced by its Val prefix, so the CLng in the
                            ' event call gets a number.
                            If Not IsNumeric(mVolume1) Then
                                mVolume1 = Val(mVolume1)
                            End If
                        Catch ex As Exception
                            mVolume1 = 0
                        End Try
                        Try
                            If Not IsNumeric(mVolume) Then
                                mVolume = Val(mVolume)
                            End If
                        Catch ex As Exception
                            mVolume = 0
                        End Try


                        ' desc1 and percent1 are never assigned in this method, so the event
                        ' carries Nothing for them.
                        RaiseEvent RALMETECWatchlistData(Sym, Last1, bid1, offer1, desc1, pClose2, High2, low2, open1,
                    percent1, FormatNumber(CLng(mVolume1), 0), FormatNumber(CLng(mVolume), 0), vChange1, AvgPrice1, MKT, FormatNumber(CInt(bidVol1), 0), FormatNumber(CInt(offerVol1), 0), FormatNumber(CInt(trades2), 0))
                    End If

                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs)

    End Sub
End Class
