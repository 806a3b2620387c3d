' Wraps a Dart.Sockets Tcp component as a market-data client. Connect stores the host and port and
' starts tcpModel.ConnectAndRead on a worker, and incoming chunks then arrive in Tcp1_Data. That
' handler watches for a greeting marker and authentication replies. It then splits the text on
' NUL, CR and LF, carrying any partial line in WinsockMessageQ to the next chunk, and passes each
' finished line to ProcessMessage2, which raises WatchlistData for pipe-delimited records. The
' first authentication reply starts a one-second heartbeat timer. While closedFormally is True,
' socket errors, a Closed state and failed writes raise no Disc or OnError.
Imports System.Net.Sockets
Imports Dart.Sockets
Imports System.Security.Cryptography.X509Certificates

Partial Public Class MD

    Friend WithEvents Timer1 As Timer
    Public Event Authnticated(ByVal sender As MD, ByVal state As Boolean)
    Public Event AuthnticatedRefresh(ByVal sender As MD, ByVal state As Boolean)
    Public Event connected(ByVal state As Boolean)
    Public Event watchlistMsg(ByVal TickerId As String, ByVal Msg As String, ByVal Mkt As String)
    Public Event StreamConnected(ByVal status As Object)
    Public Event PlayIcone(ByVal direction As Boolean)
    Public Delegate Sub Authnticated2EventHandler(ByVal sender As MD, ByVal state As Boolean)
    Public Event Authnticated2 As Authnticated2EventHandler
    Public Delegate Sub AuthnticatedRefresh2EventHandler(ByVal sender As MD, ByVal state As Boolean)
    Public Event AuthnticatedRefresh2 As AuthnticatedRefresh2EventHandler
    Public Delegate Sub MDDataEventHandler(ByVal symbol As String, ByVal msg As String)
    Public Event MDData As MDDataEventHandler

    ''' <summary>
    ''' Holds the characters of the current line that have not yet met a terminator. It lives across
    ''' Data events, so a line split between two chunks is rebuilt, and Connect resets it to empty.
    ''' </summary>
    Private WinsockMessageQ As String

    Public buffer As String
    Public Height2 As Integer
    Public Recived As Boolean
    Public iscustome As Boolean
    Public symbols As String
    ''' <summary>
    ''' Separates the first authentication reply, which raises the Authnticated events and starts
    ''' the heartbeat, from later ones, which raise the refresh events.
    ''' </summary>
    Public isAuth As Boolean = False
    Private oldTime As Double
    Private tcpModel As TcpModel
    Public flySym As String
    Public SymbolStr As String
    Public TimerOn As Boolean = False
    Public IsRealTimeWatchlist As Boolean
    ''' <summary>
    ''' Handed to the heartbeat timer as its state; RunTimer sets its fields and stores the timer in
    ''' it.
    ''' </summary>
    Private StateObj As New StateObjClass

    Class StateObjClass
        Public SomeValue As Integer
        Public TimerReference As System.Threading.Timer
        Public TimerCanceled As Boolean
    End Class

    Dim TimerDelegate As System.Threading.TimerCallback
    Dim TimerItem As System.Threading.Timer

    Public server As String
    Public port As Integer

    Public MKT As String
    ''' <summary>
    ''' Counts how many times BulidHashTable has met each symbol; getflysym lists its keys.
    ''' </summary>
    Public HtPlayingSymbol As New Hashtable
    Public closedFormally As Boolean = False
    ''' <summary>
    ''' Makes SendData raise StreamConnected only on its first successful write. A failed write
    ''' clears it, so the next success raises it again.
    ''' </summary>
    Dim raised As Boolean = False

    Public Event DoRequestAuthintication(ByVal sender As MD)
    Public Event Disc(ByVal sender As MD)
    Public Event OnClose()
    Public Event OnConnect(ByVal sender As MD)
    Public Event OnConnectionRequest(ByVal requestID As System.Int32)
    Public Event OnDataArrival(ByVal sender As MD, ByVal bytesTotal As String)
    Public Event OnError(ByVal sender As MD, ByVal Number As Short, ByVal Description As String)
    Public Event OnSendComplete()
    Public Event OnSendProgress(ByVal bytesSent As Integer, ByVal bytesRemaining As Integer)
    ''' <summary>
    ''' tcpModel wraps Tcp1, and Connect and Tcp1_StateChanged read its State, so it is built here
    ''' before any connect.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        tcpModel = New TcpModel(Tcp1)
        tcpModel.Security.Protocols = System.Security.Authentication.SslProtocols.None
    End Sub

    Private Sub Tcp1_Data(sender As Object, e As DataEventArgs) Handles Tcp1.Data
        Try

            If e.Data.Direction = Dart.Sockets.DataDirection.Incoming Then

                Dim msg As String = e.Data.ToString()
                ' A chunk holding the SOLVOVIA marker is taken as the server greeting: listeners
                ' learn the link is up and are asked to authenticate.
                If InStr(msg, "SOLVOVIA") > 0 Then
                    RaiseEvent OnConnect(Me)
                    RaiseEvent DoRequestAuthintication(Me)
                    RaiseEvent StreamConnected(True)
                End If

                ' A chunk that holds the reply still goes on to line splitting below.
                If InStr(msg, "AuthenticationReply Value") > 0 Then
                    ' Only the first reply starts the timer; RunTimer also guards itself with
                    ' TimerOn.
                    If isAuth = False Then
                        RaiseEvent Authnticated(Me, True)
                        RaiseEvent Authnticated2(Me, True)
                        RunTimer()
                        isAuth = True
                    Else
                        RaiseEvent AuthnticatedRefresh(Me, True)
                        RaiseEvent AuthnticatedRefresh2(Me, True)
                    End If
                End If
                    Dim i As Integer
                    ' Each NUL, CR or LF ends the pending line. For "A|B" CR LF "C", the CR
                    ' flushes "A|B", the LF flushes an empty string that ProcessMessage2 ignores,
                    ' and "C" stays queued for the next chunk.
                    For i = 1 To Len(msg)
                        If Mid(msg, i, 1) <> Chr(0) And Mid(msg, i, 1) <> Chr(13) And Mid(msg, i, 1) <> Chr(10) Then
                            WinsockMessageQ = WinsockMessageQ & Mid(msg, i, 1)
                        Else
                            ' Copied and cleared before the call, so ProcessMessage2 gets the
                            ' finished line and the queue starts fresh.
                            Dim strQ As String = WinsockMessageQ
                            WinsockMessageQ = ""
                            ProcessMessage2(strQ, MKT)
                        End If
                    Next

                Try
                    ' Records DateAndTime.Timer, in seconds since midnight, at the end of each
                    ' incoming chunk while raised2 is False.
                    If Not raised2 Then oldTime = DateAndTime.Timer
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Tcp1_Error(sender As Object, e As ErrorEventArgs) Handles Tcp1.Error
        ' Errors after a deliberate close are ignored. Otherwise listeners get OnError with number
        ' 11, converted from the string to Short, and then Disc.
        If closedFormally = False Then
            RaiseEvent PlayIcone(False)
            RaiseEvent OnError(Me, "11", "error")
            RaiseEvent Disc(Me)
        End If
    End Sub

    Private Sub Tcp1_StateChanged(sender As Object, e As EventArgs) Handles Tcp1.StateChanged
        ' Only Closed acts; the Connecting and Streaming cases do nothing.
        Select Case tcpModel.State
            Case ConnectionState.Connecting

            Case ConnectionState.Streaming

            Case ConnectionState.Closed
                If closedFormally = False Then
                    RaiseEvent PlayIcone(False)
                    RaiseEvent Disc(Me)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Splits SymbolStr on commas and skips the last element, which suits a list that ends in a
    ''' comma. "A,B,A," gives A=2 and B=1, but "A,B" counts only A. An empty SymbolStr adds nothing,
    ''' and any exception is swallowed.
    ''' </summary>
    Public Sub BulidHashTable()
        Try
            Dim i As Integer
            Dim a() As String
            a = SymbolStr.Split(",")
            For i = 0 To a.Length - 2
                Try
                    If Not HtPlayingSymbol.ContainsKey(a(i)) Then
                        HtPlayingSymbol.Add(a(i), 1)
                    Else
                        HtPlayingSymbol(a(i)) += 1
                    End If
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds flySym from the table keys in Hashtable order, each followed by " , ". A non-empty
    ''' result ends with that separator, and an empty table gives an empty string.
    ''' </summary>
    Public Function getflysym() As String
        flySym = ""
        For Each tick In HtPlayingSymbol.Keys
            flySym += tick.ToString & " , "
        Next
        Return flySym
    End Function

    Public Event WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String,
                            ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String,
                            ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String,
                            ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String,
                            ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String, ByVal TickerID As String,
                            ByVal AvgPrice As String, ByVal mkt As String, ByVal max As String, ByVal min As String,
                            ByVal l52 As String, ByVal h52 As String, ByVal open As String)

    ''' <summary>
    ''' Fields are split on the pipe character and index 0 is not read; index 1 serves as both
    ''' symbol and alias. Because of On Error Resume Next, a failing statement is skipped and the
    ''' following ones still run. strL52 and strH52 are never assigned, so they reach the event as
    ''' Nothing.
    ''' </summary>
    Private Sub ProcessMessage2(ByVal strProcess As String, ByVal objsocket As String)
        On Error Resume Next
        If strProcess = "" Then Exit Sub
        Dim arr() As String

        Dim strSymbol, strSymbolAlias, strDesc, strClose, strHigh, strLow, strOpen As String
        Dim strBid, strBidVol, strOffer, strOfferVol, strPrice, strTrades, strPercent, strVolume, strValue As String
        Dim strChange, strID As String
        Dim strAvgPrice, strMkt As String

        Dim strL52, strH52 As String
        Dim strMxH As String = Nothing, strMnL As String = Nothing

        arr = strProcess.Split(Chr(124))

        ' Requires at least 20 fields, that is 19 pipes; shorter lines are dropped.
        If arr.Length > 19 Then
            strSymbol = arr(1)
            strSymbolAlias = arr(1)
            strDesc = arr(2)
            strClose = arr(3)
            strHigh = arr(4)
            strLow = arr(5)
            strBid = arr(6)
            strBidVol = arr(7)
            strOffer = arr(8)
            strOfferVol = arr(9)
            strPrice = arr(10)
            strTrades = arr(11)
            strPercent = arr(12)
            strVolume = arr(13)
            strValue = arr(14)
            strChange = arr(15)
            strID = arr(16)
            strAvgPrice = arr(17)
            strMkt = arr(18)
            strOpen = arr(20)

            ' Max and min are read only when more than 20 fields exist; otherwise they stay
            ' Nothing.
            If arr.Length > 20 Then
                strMxH = arr(21)
                strMnL = arr(22)
            End If

            ' In VB a string compared with Nothing is equal when it is empty, so a record whose
            ' bid volume, offer volume and price are all empty raises nothing.
            If strBidVol = Nothing And strOfferVol = Nothing And strPrice = Nothing Then
                Exit Sub
            End If
            RaiseEvent WatchlistData(strSymbol, strSymbolAlias, strDesc, strClose, strHigh, strLow, strBid, strBidVol, strOffer, strOfferVol, strPrice, strTrades, strPercent, strVolume, strValue, strChange, strID, strAvgPrice, strMkt, strMxH, strMnL, strL52, strH52, strOpen)
            ' Each raised record also tells listeners the stream is live.
            RaiseEvent StreamConnected(True)
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Heartbeat callback. Once the connection has been closed on purpose it sends nothing.
    ''' </summary>
    Sub TimerTask(ByVal StateObj As Object)
        If closedFormally = True Then Exit Sub
        ' The timer fires on a thread-pool thread, so the write is passed to the control's thread
        ' when it has one. SendData appends vbCrLf again, so each beat is sent as
        ' "<HeartBeat></HeartBeat>" followed by two CRLFs, once a second.
        Try
            If Me.InvokeRequired Then
                Me.BeginInvoke(New Action(Sub() SendData("<HeartBeat></HeartBeat>" + vbCrLf)))
            Else
                SendData("<HeartBeat></HeartBeat>" + vbCrLf)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Sub stopTimer()

        TimerDelegate = Nothing
        ' The timer is halted before Dispose so no further callbacks are scheduled. RunTimer must
        ' have created TimerItem first.
        TimerItem.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        TimerItem.Dispose()

    End Sub

    Sub RunTimer()
        If TimerOn = True Then
        Else
            If server.ToUpper <> "Localhost".ToUpper Or server <> "127.0.0.1" Then
            End If

            StateObj.TimerCanceled = False
            StateObj.SomeValue = 1
            ' TimerOn makes RunTimer act once; later calls do nothing.
            TimerOn = True

            ' The timer built next fires first 1000 ms after creation and then every 1000 ms.
            TimerDelegate = AddressOf TimerTask

            'Create a Timer referencing the state object and the callback method.
            TimerItem = New System.Threading.Timer(TimerDelegate, StateObj, 1000, 1000)

            'Create the reference within the state object for eventual cancelation.
            StateObj.TimerReference = TimerItem
        End If
    End Sub

    Sub CloseWinsock()
        Tcp1.Close()
    End Sub

    Public Sub Connect(ByVal RemoteHost As String, ByVal RemotePort As Integer)
        server = RemoteHost
        port = RemotePort
        Recived = False
        WinsockMessageQ = ""

        Try
            ' A socket that is not Closed is closed first. Both branches then set the endpoint and
            ' start ConnectAndRead through Tcp1.Start.
            If tcpModel.State = ConnectionState.Closed Then
                tcpModel.Session.RemoteEndPoint = New IPEndPoint(RemoteHost, RemotePort)
                Tcp1.Start(New System.Threading.WaitCallback(AddressOf tcpModel.ConnectAndRead), Nothing)
            Else
                Tcp1.Close()
                tcpModel.Session.RemoteEndPoint = New IPEndPoint(RemoteHost, RemotePort)
                Tcp1.Start(New System.Threading.WaitCallback(AddressOf tcpModel.ConnectAndRead), Nothing)
            End If
        Catch ex As Exception
            ' A failure to start raises Disc unless the close was deliberate.
            If closedFormally = False Then
                RaiseEvent Disc(Me)
            End If
        End Try

    End Sub




    ''' <summary>
    ''' Reconnects with the host and port stored by the last Connect(host, port); any exception is
    ''' swallowed.
    ''' </summary>
    Public Sub Connect()
        Try
            Connect(server, port)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes one CRLF-terminated heartbeat straight to Tcp1, unlike TimerTask, which goes through
    ''' SendData. A write failure is reported as False instead of raising events.
    ''' </summary>
    Public Function SendHeartBeat() As Boolean

        Try
            Tcp1.Write("<HeartBeat></HeartBeat>" + vbCrLf)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private raised2 As Boolean

    Public Sub SendData(ByVal Data)
        Try
            ' Every payload gets a trailing CRLF.
            Tcp1.Write(Data & vbCrLf)

            If raised = True Then Exit Sub
            raised = True

            RaiseEvent StreamConnected(True)
        Catch ex2 As Exception
            If closedFormally = True Then Exit Sub
            ' Error number 1 comes from a string-to-Short conversion. Clearing raised lets the
            ' next good write announce the stream again.
            Dim ex As Short = "1"
            raised = False
            If closedFormally = False Then
                RaiseEvent OnError(Me, ex, "error")
                RaiseEvent Disc(Me)
            End If

        End Try
    End Sub

    Private Sub Tcp1_UserState(sender As Object, e As UserStateEventArgs) Handles Tcp1.UserState

    End Sub
End Class
