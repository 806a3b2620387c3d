' Keeps one TCP connection to a quote or order stream open, turns incoming text into events, and
' uses a five-second timer both to send heartbeats and to reconnect after a drop. Connect runs
' Connect1 on an exclusive scheduler. Connect1 opens the socket, starts the timer on first use and
' starts a background read loop whose data is marshalled into Tcp1_Data. Tcp1_Data inflates gzip
' payloads, recognises greeting and authentication replies, and passes order traffic straight out;
' it splits everything else into records for ProcessMessage2, which raises WatchlistData. Errors
' and closes queue the Tcp in quDis2 for the timer to reconnect, unless AppIsClosing has set
' closedFormally.
Imports ZalriVio
Imports System.Threading
Imports System.IO
Imports System.Net.Sockets
Imports System.Net
Imports System.IO.Compression
Imports Dart.Sockets
Imports System.Threading.Tasks

Public Class SocketTCP
    Public buffer As String
    Public Height2 As Integer
    Public Recived As Boolean
    Public MKT As String
    ''' <summary>
    ''' Maps each symbol found in SymbolStr to the number of times it appeared; BulidHashTable fills
    ''' it and getflysym reads its keys.
    ''' </summary>
    Public HtPlayingSymbol As New Hashtable
    Public IsRealTimeWatchlist As Boolean
    Public server As String
    Public port As Integer
    Public Event DoRequestAuthintication(ByVal sender As SocketTCP)
    Public Event Disc(ByVal sender As SocketTCP)
    Public Event OnClose()
    Public Event OnConnect(ByVal sender As SocketTCP)
    Public Event OnConnectionRequest(ByVal requestID As Integer)
    Public Event OnDataArrival(ByVal sender As SocketTCP, ByVal bytesTotal As String)
    Public Event OnError(ByVal sender As SocketTCP, ByVal Number As Short, ByVal Description As String)
    Public Event OnSendComplete()
    Public Event OnSendProgress(ByVal bytesSent As Integer, ByVal bytesRemaining As Integer)
    Public Event Authnticated(ByVal sender As SocketTCP, ByVal state As Boolean)
    Public Event AuthnticatedRefresh(ByVal sender As SocketTCP, ByVal state As Boolean)
    Public Event connected(ByVal state As Boolean)
    Public Event WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String, ByVal TickerID As String, ByVal AvgPrice As String, ByVal mkt As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
    Public Event watchlistMsg(ByVal TickerId As String, ByVal Msg As String, ByVal Mkt As String)
    Public Event StreamConnected(ByVal status As Object)
    Public Event PlayIcone(ByVal direction As Boolean)
    Public Event Authnticated2(ByVal sender As SocketTCP, ByVal state As Boolean)
    Public Event AuthnticatedRefresh2(ByVal sender As SocketTCP, ByVal state As Boolean)
    Public Event OrderData(ByVal Str As String)
    ''' <summary>
    ''' Holds the characters of a record whose terminator has not arrived yet, so a record split
    ''' across two Data events is joined before it is parsed.
    ''' </summary>
    Private WinsockMessageQ As String
    Public iscustome As Boolean
    Public symbols As String
    ''' <summary>
    ''' When True, payloads without a heartbeat tag are raised whole through OrderData and are not
    ''' parsed as watchlist records.
    ''' </summary>
    Public IsOrderConnection As Boolean = False
    ''' <summary>
    ''' The first authentication reply raises Authnticated and sets this; every later reply raises
    ''' AuthnticatedRefresh instead.
    ''' </summary>
    Public isAuth As Boolean = False
    Dim oldTime As Double
    Private socketModel As TcpModel
    Public flySym As String
    Public SymbolStr As String
    ''' <summary>
    ''' Sequence number put in front of every RawDataFromSocket message; it increases for both
    ''' received and sent data.
    ''' </summary>
    Private counter As Long = 0
    Public TimerOn As Boolean = False
    Class StateObjClass        ' Used to hold parameters for calls to TimerTask.
        Public SomeValue As Integer
        Public TimerReference As System.Threading.Timer
        Public TimerCanceled As Boolean
    End Class
    Private StateObj As New StateObjClass
    Private TimerDelegate As TimerCallback
    Private TimerItem As System.Threading.Timer

    ''' <summary>
    ''' Once True, errors and closes no longer queue a reconnect or raise Disc, and timer ticks send
    ''' nothing.
    ''' </summary>
    Public closedFormally As Boolean = False

    ''' <summary>
    ''' The exclusive scheduler runs one task at a time, so connect requests from the timer and from
    ''' callers run one after another instead of opening the socket concurrently.
    ''' </summary>
    Dim pairForForConnect As New ConcurrentExclusiveSchedulerPair()
    Dim ConnectTasks As New TaskFactory(pairForForConnect.ExclusiveScheduler)

    Dim pairForForConnect1 As New ConcurrentExclusiveSchedulerPair()
    Dim ConnectTasks1 As New TaskFactory(pairForForConnect.ExclusiveScheduler)
    ''' <summary>
    ''' Ensures that only the first Connect1 call starts the heartbeat timer.
    ''' </summary>
    Dim TimerStarted As Boolean = False
    ''' <summary>
    ''' Set by AppIsClosing; from then on Connect and Connect1 return without doing anything.
    ''' </summary>
    Public IsClosed As Boolean = False


    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Tcp1_StateChanged reads the connection state through this model.
        socketModel = New TcpModel(Tcp1)
        socketModel.Security.Protocols = System.Security.Authentication.SslProtocols.None
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Reads the gzip stream in 4096-byte chunks into a growing MemoryStream until Read returns 0;
    ''' a corrupt stream throws, and Tcp1_Data catches this and uses the raw text.
    ''' </summary>
    Private Shared Function Decompress(ByVal gzip As Byte()) As Byte()
        Using stream As GZipStream = New GZipStream(New MemoryStream(gzip), CompressionMode.Decompress)
            Dim buffer As Byte() = New Byte(4096 - 1) {}
            Using memory As MemoryStream = New MemoryStream()
                Dim count As Integer = 0

                Do
                    count = stream.Read(buffer, 0, 4096)
                    If (count > 0) Then
                        memory.Write(buffer, 0, count)
                    End If

                Loop While (count > 0)

                Return memory.ToArray()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Checks for the two gzip magic bytes 31 and 139 (0x1F 0x8B); an array shorter than two bytes
    ''' returns False before any indexing.
    ''' </summary>
    Public Shared Function IsGZip(ByVal arr() As Byte) As Boolean
        Return arr.Length >= 2 AndAlso arr(0) = 31 AndAlso arr(1) = 139
    End Function
    Private Sub Tcp1_Data(sender As Object, e As DataEventArgs) Handles Tcp1.Data
        Try
            If e.Data.Direction = 0 Then
                Dim strData As String
                Try
                    ' Gzip payloads are decoded as ASCII and others through Data.ToString; if
                    ' detection or inflation fails, it falls back to ToString so the packet is
                    ' still handled.
                    If IsGZip(e.Data.Buffer.ToArray()) Then
                        Dim Array() As Byte = Decompress(e.Data.Buffer.ToArray())
                        strData = System.Text.Encoding.ASCII.GetString(Array)
                    Else
                        strData = e.Data.ToString()
                    End If

                Catch ex As Exception
                    strData = e.Data.ToString()
                End Try
                ' The greeting marker tells listeners the connection is up, authentication should
                ' be sent and the stream is live; a greeting packet is logged but not split into
                ' records.
                If InStr(strData, "NORVAREL SOLVOVIA") > 0 Then
                    RaiseEvent OnConnect(Me)
                    RaiseEvent DoRequestAuthintication(Me)
                    RaiseEvent StreamConnected(True)
                    counter += 1
                    RaiseEvent RawDataFromSocket(counter.ToString & ".." & "|" & "MKT:" & MKT & "|" & strData)
                Else
                    ' Authentication replies are both signalled and then run through the record
                    ' splitter below, unlike the greeting.
                    If InStr(strData, "AuthenticationReply Value") > 0 Then
                        If isAuth = False Then
                            RaiseEvent Authnticated(Me, True)
                            RaiseEvent Authnticated2(Me, True)
                            isAuth = True
                        Else
                            RaiseEvent AuthnticatedRefresh(Me, True)
                            RaiseEvent AuthnticatedRefresh2(Me, True)
                        End If
                        counter += 1
                        RaiseEvent RawDataFromSocket(counter.ToString & ".." & "|" & "MKT:" & MKT & "|" & strData)
                    Else
                        counter += 1
                        RaiseEvent RawDataFromSocket(counter.ToString & ".." & "|" & "MKT:" & MKT & "|" & strData)
                        ' On an order connection, a payload with no heartbeat tag leaves here as
                        ' one string; a payload that contains a heartbeat falls through to the
                        ' splitter.
                        If IsOrderConnection = True Then
                            If strData.Contains("<HeartBeat></HeartBeat>") = False Then
                                RaiseEvent OrderData(strData)
                                Exit Sub
                            End If
                        End If
                    End If
                        Dim intLength As Integer
                        Dim intPosition As Integer
                        Dim strOne As String
                        intLength = Len(strData)
                        ' Any null, CR or LF ends a record. Example: "A|B" CR LF "C" processes
                        ' "A|B" at CR, then an empty record at LF (ProcessMessage2 drops it as
                        ' shorter than 20), and leaves "C" queued for the next packet.
                        For intPosition = 1 To intLength
                            strOne = Mid(strData, intPosition, 1)
                            If strOne <> vbNullChar And strOne <> vbCr And strOne <> vbLf Then
                                WinsockMessageQ = WinsockMessageQ & strOne
                            Else
                                Dim strMessage As String
                                strMessage = WinsockMessageQ
                                WinsockMessageQ = ""
                                ProcessMessage2(strMessage, MKT)
                            End If
                        Next
                    Try
                        Static oldTimeSet As Boolean
                        If Not oldTimeSet Then
                            oldTime = Microsoft.VisualBasic.DateAndTime.Timer
                        End If
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unless shutting down, this queues a reconnect and raises Disc; the next timer tick acts on
    ''' the queued entry.
    ''' </summary>
    Private Sub Tcp1_Error(sender As Object, e As Dart.Sockets.ErrorEventArgs) Handles Tcp1.Error
        If Not closedFormally Then
            RaiseEvent PlayIcone(False)
            quDis2.Enqueue(Tcp1)
            RaiseEvent Disc(Me)
        End If

    End Sub
    ''' <summary>
    ''' Pending reconnect requests. Each timer tick dequeues at most one. Reaching Connected clears
    ''' the queue, so entries left over from an error and a close that both fired do not cause extra
    ''' reconnects.
    ''' </summary>
    Dim quDis2 As New Queue(Of Tcp)
    ''' <summary>
    ''' Connecting is ignored, Connected clears pending reconnects, and an unexpected Closed queues
    ''' a reconnect just as an error does.
    ''' </summary>
    Private Sub Tcp1_StateChanged(sender As Object, e As EventArgs) Handles Tcp1.StateChanged
        Select Case socketModel.State
            Case ConnectionState.Connecting
                Exit Select
            Case ConnectionState.Connected
                quDis2.Clear()
                Exit Select
            Case ConnectionState.Closed
                If Not closedFormally Then
                    quDis2.Enqueue(Tcp1)
                    RaiseEvent PlayIcone(False)
                    RaiseEvent Disc(Me)
                End If

                Exit Select
        End Select
    End Sub
    ''' <summary>
    ''' Splits SymbolStr on commas and counts each entry, with the loop stopping at Length - 2 so
    ''' the last element is never counted. Example: "AAA,BBB,AAA," gives four elements, the fourth
    ''' empty, and yields AAA=2 and BBB=1.
    ''' </summary>
    Public Sub BulidHashTable()
        Try

            Dim strSymbolArray() As String = SymbolStr.Split(",")
            Dim i As Integer
            For i = 0 To strSymbolArray.Length - 2
                Try
                    If HtPlayingSymbol.ContainsKey(strSymbolArray(i)) = False Then
                        HtPlayingSymbol.Add(strSymbolArray(i), 1)
                    Else
                        HtPlayingSymbol(strSymbolArray(i)) = HtPlayingSymbol(strSymbolArray(i)) + 1
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Joins the symbol keys with " , " after each one, trailing separator included; the order
    ''' follows Hashtable enumeration, not insertion.
    ''' </summary>
    Public Function getflysym() As String
        flySym = ""
        For Each keyValue In HtPlayingSymbol.Keys
            flySym &= keyValue.ToString & " , "
        Next
        Return flySym
    End Function
    Public Event RawDataFromSocket(ByVal Msg As String)

    ''' <summary>
    ''' Heartbeat tags are removed first, and anything shorter than 20 characters is dropped, which
    ''' also discards the empty records made by CR LF pairs.
    ''' </summary>
    Private Sub ProcessMessage2(ByVal strProcess As String, ByVal objsocket As String)
        Try
            strProcess = strProcess.Replace("<HeartBeat></HeartBeat>", "")
            If strProcess.Length < 20 Then
                Exit Sub
            End If
            Dim mktCode As String = "0"
            If strProcess = "" Then Exit Sub
            Dim VarType As String = Nothing, Time_str As String = Nothing, count As String = Nothing, strSymbol As String = Nothing, strSymbolAlias As String = Nothing, strDesc As String = Nothing, pClose As String = Nothing, High As String = Nothing, Low As String = Nothing, Bid As String = Nothing, BidVol As String = Nothing, Offer As String = Nothing, OfferVol As String = Nothing, cPrice As String = Nothing, Trades As String = Nothing, Percent As String = Nothing, mVolume As String = Nothing, mValue As String = Nothing, vChange As String = Nothing, TickerID As String = Nothing, AvgPrice As String = Nothing, max As String = Nothing, min As String = Nothing, l52 As String = Nothing, h52 As String = Nothing, open As String = Nothing, DCH As String = Nothing, DCL As String = Nothing, IndicativeOpenPrice As String = Nothing, IndicativeOpenVolume As String = Nothing, IndicativeClosePrice As String = Nothing, IndicativeCloseVolume As String = Nothing
            Dim mbuffer() As String = strProcess.Split("|")
            ' Records are pipe-separated. Field 0 is not read, field 1 fills both symbol and
            ' alias, field 2 is the ticker and field 3 the market code, and prices and volumes
            ' follow in fixed positions.
            If mbuffer.Length > 19 Then
                strSymbol = mbuffer(1)
                strSymbolAlias = mbuffer(1)
                TickerID = mbuffer(2)
                mktCode = mbuffer(3)
                pClose = mbuffer(4)
                High = mbuffer(5)
                Low = mbuffer(6)
                Bid = mbuffer(7)
                BidVol = mbuffer(8)
                Offer = mbuffer(9)
                OfferVol = mbuffer(10)
                cPrice = mbuffer(11)
                Trades = mbuffer(12)
                Percent = mbuffer(13)
                mVolume = mbuffer(14)
                mValue = mbuffer(15)
                vChange = mbuffer(16)
                AvgPrice = mbuffer(17)
                max = mbuffer(18)
                min = mbuffer(20)
                ' The 52-week low and high are read only when there are more than 20 fields; the
                ' daily channel and indicative auction values only when there are more than 23.
                If mbuffer.Length > 20 Then
                    l52 = mbuffer(21)
                    h52 = mbuffer(22)
                    If mbuffer.Length > 23 Then

                        DCH = mbuffer(23)
                        DCL = mbuffer(24)
                        IndicativeOpenPrice = mbuffer(25)
                        IndicativeOpenVolume = mbuffer(26)
                        IndicativeClosePrice = mbuffer(27)
                        IndicativeCloseVolume = mbuffer(28)
                    End If
                End If


                If Bid Is Nothing And Offer Is Nothing And cPrice Is Nothing Then
                    Exit Sub
                End If

                ' The market argument is objsocket, this instance's MKT, not the parsed mktCode;
                ' strDesc and open are always passed as Nothing.
                RaiseEvent WatchlistData(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, objsocket, max, min, l52, h52, open, DCH, DCL, IndicativeOpenPrice, IndicativeOpenVolume, IndicativeClosePrice, IndicativeCloseVolume)
                RaiseEvent StreamConnected(True)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Any exception is swallowed, for example when no timer was ever created. TimerOn stays True,
    ''' so a later RunTimer call will not create a new timer.
    ''' </summary>
    Public Sub stopTimer()
        Try

            TimerDelegate = Nothing
            TimerItem.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite) ' Stops the Timer.
            TimerItem.Dispose() ' Frees timer resources.
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns early when a timer is already on, the connection was closed on purpose, or no server
    ''' is known; otherwise the first tick comes after 5000 ms and then every 5000 ms.
    ''' </summary>
    Public Sub RunTimer()
        If TimerOn = True Then
            Exit Sub
        End If
        If closedFormally = True Then
            Exit Sub
        End If
        If server Is Nothing Then
            Exit Sub
        End If
        If server.ToUpper <> "Localhost".ToUpper Or server <> "127.0.0.1" Then
        End If

        StateObj.TimerCanceled = False
        StateObj.SomeValue = 1
        TimerOn = True
        TimerDelegate = AddressOf Me.TimerTask
        TimerItem = New System.Threading.Timer(TimerDelegate, StateObj, 5000, 5000)
        StateObj.TimerReference = TimerItem ' Store reference so that Timer can be disposed.
    End Sub
    ''' <summary>
    ''' Each tick sends a heartbeat, then dequeues at most one pending reconnect and awaits Connect
    ''' with the stored server and port. The timer does not await the returned Task, so a slow
    ''' reconnect can overlap the next tick; the exclusive scheduler in Connect still runs the
    ''' connect steps one at a time.
    ''' </summary>
    Async Function TimerTask(ByVal StateObj As Object) As Task
        If closedFormally Then Exit Function
        ' The timer fires on a thread-pool thread, so the write is passed to the control's thread
        ' when it has one.
        If InvokeRequired Then
            ' SendData adds its own CR LF, so a heartbeat from here goes out followed by two line
            ' ends.
            BeginInvoke(New Action(Sub() SendData("<HeartBeat></HeartBeat>" & vbCrLf)))
        Else
            SendData("<HeartBeat></HeartBeat>" & vbCrLf)
        End If
        Try
            If quDis2.Count > 0 Then
                Dim Tcps As Tcp = quDis2.Dequeue
                Try
                Catch ex As Exception
                End Try
                Await Connect()

            End If
        Catch ex As Exception

        End Try
    End Function
    Public Sub CloseWinsock()
        If Not Tcp1 Is Nothing Then
            Tcp1.Close()
        End If
    End Sub
    ''' <summary>
    ''' Runs as a blocking read loop on a pool thread, with a new buffer of 102301 elements for each
    ''' read. Each block read is handed to Marshal, which feeds Tcp1_Data. The loop ends when Read
    ''' returns Nothing or throws.
    ''' </summary>
    Private Sub connectWriteRead(ByVal state As Object)
        Try
            Dim buffer = New Byte(102300) {}
            Dim data = Tcp1.Read(buffer)
            While (Not data Is Nothing)
                Tcp1.Marshal(data, Nothing, Nothing)
                buffer = New Byte(102300) {}
                data = Tcp1.Read(buffer)
            End While
        Catch ex As Exception
        End Try
    End Sub
    Public Event OnApplicationClosing(ByVal SocketTCP As Object)
    ''' <summary>
    ''' The flags are set before the socket is closed so that the resulting close and error events
    ''' see closedFormally and neither queue a reconnect nor raise Disc.
    ''' </summary>
    Public Sub AppIsClosing()
        IsClosed = True
        closedFormally = True
        quDis2.Clear()
        CloseWinsock()
        stopTimer()

    End Sub
    ''' <summary>
    ''' Stores the host and port so that timer reconnects can reuse them. When the socket is closed,
    ''' this connects and starts a reader; when it is not closed, it only starts another reader. A
    ''' failure queues a reconnect and raises Disc unless shutting down.
    ''' </summary>
    Sub Connect1(ByVal RemoteHost As String, ByVal RemotePort As Integer)
        If IsClosed Then
            Exit Sub
        End If
        server = RemoteHost
        port = RemotePort
        If TimerStarted = False Then
            TimerStarted = True
            RunTimer()
        End If

        Recived = False
        Try
            If socketModel.State = ConnectionState.Closed Then
                ' Clears any partial record left from the previous connection so it is not placed
                ' in front of the new stream's first record.
                WinsockMessageQ = ""
                Tcp1.Connect(New TcpSession(New Dart.Sockets.IPEndPoint(RemoteHost, RemotePort)))
                Task.Run(Sub()
                             connectWriteRead(Nothing)
                         End Sub)
                Exit Sub
            End If
            Task.Run(Sub()
                         connectWriteRead(Nothing)
                     End Sub)

        Catch ex As Exception
            If Not closedFormally Then
                quDis2.Enqueue(Tcp1)
                RaiseEvent Disc(Me)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Writes without checking the connection state and reports success or failure as a Boolean
    ''' instead of raising events.
    ''' </summary>
    Public Function SendHeartBeat() As Boolean
        Try
            Tcp1.Write("<HeartBeat></HeartBeat>" & vbCrLf)
            Return True
        Catch ex As Exception
            Return False
        Finally

        End Try

    End Function
    ''' <summary>
    ''' StreamConnected(True) is raised on the first successful send only; a failed send resets
    ''' this, so the next successful send raises it again.
    ''' </summary>
    Private raised As Boolean = False
    ''' <summary>
    ''' Writes only while the socket is connected or connecting. A failed write raises Disc and then
    ''' OnError with code 1, unless shutting down, but does not queue a reconnect.
    ''' </summary>
    Sub SendData(ByVal Data)
        Try
            If Tcp1.State = ConnectionState.Connected Or Tcp1.State = ConnectionState.Connecting Then

                Tcp1.Write(Data & vbCrLf)
                counter += 1
                RaiseEvent RawDataFromSocket(counter.ToString & ".." & "|" & Data)
                If raised = True Then
                    Exit Sub
                End If
                raised = True
                RaiseEvent StreamConnected(True)
            End If
        Catch ex As Exception
            If closedFormally Then Exit Sub
            Dim errorCode As Int16 = 1
            raised = False
            If Not closedFormally Then
                RaiseEvent Disc(Me)
                RaiseEvent OnError(Me, errorCode, "error")

            End If
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Writes user-state notifications from the socket component to the console.
    ''' </summary>
    Private Sub Tcp1_UserState(sender As Object, e As UserStateEventArgs) Handles Tcp1.UserState
        Console.WriteLine("------- TCP1.UserState-----------------" + e.UserState.ToString)
    End Sub

    ''' <summary>
    ''' Sends Connect1 to the exclusive scheduler and completes when that connect step has finished.
    ''' </summary>
    Async Function Connect(ByVal RemoteHost As String, ByVal RemotePort As Integer) As Task
        If IsClosed Then
            Exit Function
        End If
        Await ConnectTasks.StartNew(
            Sub()
                Connect1(RemoteHost, RemotePort)
            End Sub
        )
    End Function
    ''' <summary>
    ''' Reconnects using the server and port stored by the last Connect1 call and shows any
    ''' exception in a message box.
    ''' </summary>
    Async Function Connect() As Task
        Try
            Await Connect(server, port)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function


End Class
