' Connects to a market data server through the Tcp1 socket wrapped in a TcpModel, keeps the link
' alive with a heartbeat, and turns the server's JSON quote frames into RALMETECWatchlistData
' events. Connect stores the endpoint and starts a read loop on Tcp1. The Connecting state change
' then raises OnConnect and starts a 60-second timer whose ticks call sendBeat. Tcp1_Data rebuilds
' inbound text into frames split on NUL, CR and LF, and hands each kept frame to
' RALMETEC_ProcessUpdateMessage. Quote fields live at class level, so each frame overwrites them
' in place, while htvol and httrades carry per-symbol volume and trade counts from one frame to
' the next.
Partial Public Class RALMETEC
    Public buffer As String
    Public Height2 As Integer
    ''' <summary>
    ''' Reset to False by each Connect call.
    ''' </summary>
    Public Recived As Boolean

    Public MKT As String

    Public IsRealTimeWatchlist As Boolean
    Public server As String
    Public port As Integer
    ''' <summary>
    ''' Wraps Tcp1 for state, session endpoint, the read loop and writes; created once in the
    ''' constructor and reused across reconnects.
    ''' </summary>
    Private tcpModel As TcpModel
    ''' <summary>
    ''' Replaced on every Connecting state change and turned off when a DISCONNECT frame arrives;
    ''' Nothing until the first connection attempt.
    ''' </summary>
    Dim hbTimer As System.Timers.Timer
    ''' <summary>
    ''' Set True when the timer ticks and back to False once sendBeat has written the heartbeat.
    ''' </summary>
    Public timeToSendHeartbeat As Boolean = False

    Public Event DoRequestAuthintication(ByVal sender As RALMETEC)
    Public Event Disc(ByVal sender As RALMETEC)
    Public Event OnClose()
    Public Event OnConnect(ByVal sender As RALMETEC)
    Public Event OnConnectionRequest(ByVal requestID As Integer)
    Public Event OnDataArrival(ByVal sender As RALMETEC, ByVal bytesTotal As String)
    Public Event OnError(ByVal sender As RALMETEC, ByVal Number As Short, ByVal Description As String)
    Public Event OnSendComplete()
    Public Event OnSendProgress(ByVal bytesSent As Integer, ByVal bytesRemaining As Integer)
    Public Event Authnticated(ByVal sender As RALMETEC, ByVal state As Boolean)
    Public Event AuthnticatedRefresh(ByVal sender As RALMETEC, ByVal state As Boolean)
    Public Event connected(ByVal state As Boolean)
    Public Event WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String, ByVal TickerID As String, ByVal AvgPrice As String, ByVal mkt As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String)
    Public Event watchlistMsg(ByVal TickerId As String, ByVal Msg As String, ByVal Mkt As String)
    Public Event StreamConnected(ByVal status As Object)
    Public Event PlayIcone(ByVal direction As Boolean)
    ''' <summary>
    ''' Carries one symbol's quote; both parsers raise it with volume, value, bid size, ask size and
    ''' trade figures already passed through FormatNumber with no decimals.
    ''' </summary>
    Public Event RALMETECWatchlistData(ByVal Symbol As String, ByVal Last As String, ByVal bid As String, ByVal offer As String, ByVal desc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal open As String, ByVal percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String, ByVal AvgPrice As String, ByVal Mkt As String, ByVal bidVol As String, ByVal Askvol As String, ByVal Trades As String)

    ''' <summary>
    ''' These quote fields are shared by every frame and every symbol; a value not refreshed by the
    ''' current frame keeps what an earlier frame stored.
    ''' </summary>
    Dim Symbol As String
    Dim SymbolAlias As String
    Dim desc As String
    Dim pClose As String
    Dim High As String
    Dim Low As String
    Dim bid As String
    Dim BidVol As String
    Dim Offer As String
    Dim OfferVol As String
    Dim cPrice As String
    Dim Trades As String
    Dim percent As String
    Dim mVolume As String
    Dim mValue As String
    Dim vChange As String
    Dim TickerID As String
    Dim AvgPrice As String
    Dim max As String
    Dim min As String
    Dim l52 As String
    Dim h52 As String
    Dim open As String
    ''' <summary>
    ''' Holds the characters of a frame whose terminator has not arrived yet, so a frame split
    ''' across two Data events is joined before parsing.
    ''' </summary>
    Dim WinsockMessageQ As String

    Public iscustome As Boolean
    Public symbols As String
    Public isAuth As Boolean = False
    Dim oldTime As Double

    ''' <summary>
    ''' Only SendData reads this: when True, a failed write raises no OnError or Disc.
    ''' </summary>
    Public closedFormally As Boolean = False

    ''' <summary>
    ''' Keyed by symbol; htvol keeps the last volume seen and httrades a count of updates in which
    ''' that volume rose.
    ''' </summary>
    Dim htvol As New Hashtable
    Dim httrades As New Hashtable

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Tcp1 must already exist here, so this line has to follow InitializeComponent.
        tcpModel = New TcpModel(Tcp1)
        tcpModel.Security.Protocols = System.Security.Authentication.SslProtocols.None
    End Sub

    Private Sub Tcp1_Data(sender As Object, e As Dart.Sockets.DataEventArgs) Handles Tcp1.Data
        ' An exception from a frame's parsing or from an event handler drops that frame without
        ' raising anything further; the frames after it in the chunk are still handled.
        Try
            ' Outbound data is ignored; only received text is parsed.
            If e.Data.Direction = Dart.Sockets.DataDirection.Inbound Then
                Dim strMessage As String = e.Data.ToString

                Dim stat As String
                Dim Msg1 As String = Nothing
                ' The first three checks end handling of the whole chunk, so any frame text in a
                ' chunk that matches one of them is neither buffered nor parsed.
                If InStr(strMessage, "Authenticated") > 0 Then
                    RaiseEvent Authnticated(Me, True)
                    RaiseEvent PlayIcone(True)
                    Return
                ElseIf InStr(strMessage, "error") > 0 Then
                    RaiseEvent PlayIcone(False)
                    Return
                ElseIf strMessage.Length >= 22 AndAlso strMessage.Substring(12, 10) = "DISCONNECT" Then
                    RaiseEvent PlayIcone(False)
                    ' Stops further heartbeats; a new Connecting state creates a new timer.
                    hbTimer.Enabled = False
                    Return
                ElseIf InStr(strMessage, "SOLVOVIA") > 0 Then
                    RaiseEvent DoRequestAuthintication(Me)
                    RaiseEvent StreamConnected(True)

                End If

                RaiseEvent PlayIcone(True)
                Dim Size As Integer = Len(strMessage)
                Dim ii As Integer
                For ii = 1 To Size
                    ' NUL, CR and LF all end a frame. A CR LF pair yields an empty frame for the
                    ' LF, which the length test below drops.
                    If (Mid(strMessage, ii, 1) <> Chr(0) And Mid(strMessage, ii, 1) <> Chr(13) And Mid(strMessage, ii, 1) <> Chr(10)) Then
                        WinsockMessageQ = WinsockMessageQ & Mid(strMessage, ii, 1)
                    Else
                        stat = WinsockMessageQ
                        WinsockMessageQ = ""
                        ' Status replies and frames of 10 characters or fewer are dropped;
                        ' everything else is treated as a quote update.
                        If Not stat.Contains("No data") Then
                            If Not stat.Contains("Ok") Then
                                If Not stat.Contains("Request Parsing Error") Then
                                    If Len(stat) > 10 Then
                                        Try
                                            ' The inner Try lets one bad frame fail without
                                            ' stopping the loop over the remaining characters.
                                            RALMETEC_ProcessUpdateMessage(stat)
                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Tcp1_Error(sender As Object, e As Dart.Sockets.ErrorEventArgs) Handles Tcp1.[Error]
        RaiseEvent PlayIcone(False)
        ' Reports error number 11 and then Disc, so listeners see an error before the disconnect.
        RaiseEvent OnError(Me, "11", "error")
        RaiseEvent Disc(Me)
    End Sub

    Private Sub Tcp1_StateChanged(sender As Object, e As EventArgs) Handles Tcp1.StateChanged
        Select Case tcpModel.State

            ' No action on Connected; the heartbeat timer is already started in the Connecting
            ' case.
            Case Dart.Sockets.ConnectionState.Connected

            Case Dart.Sockets.ConnectionState.Connecting
                RaiseEvent OnConnect(Me)
                'send an authntication request
                If hbTimer IsNot Nothing Then
                    RemoveHandler hbTimer.Elapsed, AddressOf OnTimedEvent
                    hbTimer.Dispose()
                End If
                ' 60000 ms gives one heartbeat a minute; with System.Timers.Timer the Elapsed
                ' handler runs on a thread-pool thread.
                hbTimer = New System.Timers.Timer(60000)
                AddHandler hbTimer.Elapsed, AddressOf OnTimedEvent
                hbTimer.Enabled = True

            Case Dart.Sockets.ConnectionState.Disconnected
                RaiseEvent Disc(Me)
        End Select
    End Sub

    'implement close imediatly
    Public Sub CloseWinsock()
        Tcp1.Close()
    End Sub

    Private Sub OnTimedEvent(source As Object, e As System.Timers.ElapsedEventArgs)
        timeToSendHeartbeat = True
        ' Runs on the timer's thread, so the write can overlap writes from other threads.
        Me.sendBeat(Me)
    End Sub

    Public Sub sendBeat(ByVal soc As RALMETEC)
        ' The heartbeat already ends in CR LF, and SendData appends another newline, so the server
        ' receives a blank line after each heartbeat.
        Dim Data As String = "{""msgType"": ""HEARTBEAT"", ""key"": 0 }" & vbCrLf
        soc.SendData(Data)
        timeToSendHeartbeat = False
        ' Re-enables the timer in case it was turned off, so heartbeats carry on after each send.
        hbTimer.Enabled = True
    End Sub

    ''' <summary>
    '''connect to RALMETEC market data feeds
    ''' </summary>
    ''' <param name="RemoteHost">RALMETEC Server</param>
    ''' <param name="RemotePort">RALMETEC port</param>
    ''' <remarks></remarks>
    Public Sub Connect(ByVal RemoteHost As String, ByVal RemotePort As Integer)
        server = RemoteHost
        port = RemotePort
        Recived = False
        Try
            ' An open or opening connection is closed first, so Connect also serves as a reconnect
            ' to a possibly different endpoint.
            If tcpModel.State = Dart.Sockets.ConnectionState.Disconnected Then
                tcpModel.Session.RemoteEndPoint = New Dart.Sockets.IPEndPoint(RemoteHost, RemotePort)
                ' ConnectAndRead runs on a worker started by Tcp1, so Connect returns before the
                ' connection exists; progress is reported through StateChanged and Data.
                Tcp1.Start(New Threading.WaitCallback(AddressOf tcpModel.ConnectAndRead), Nothing)
            Else
                Tcp1.Close()
                tcpModel.Session.RemoteEndPoint = New Dart.Sockets.IPEndPoint(RemoteHost, RemotePort)
                Tcp1.Start(New Threading.WaitCallback(AddressOf tcpModel.ConnectAndRead), Nothing)
            End If
        Catch ex As Exception
            ' A failure to set up the endpoint or start the worker is reported only as Disc, with
            ' no OnError.
            RaiseEvent Disc(Me)
        End Try
    End Sub

    Public Sub Connect()
        Try
            ' Reconnects to the server and port stored by the last Connect(host, port) call; any
            ' exception is swallowed.
            Connect(server, port)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    '''send data to RALMETEC marketdata server
    ''' </summary>
    ''' <param name="Data">message to be send</param>
    ''' <remarks></remarks>
    Public Sub SendData(ByVal Data As Object)
        Try
            ' Data is concatenated as text, and a newline is added so the server sees one line per
            ' message.
            tcpModel.Write(Data & vbNewLine)
        Catch ex As Exception
            If closedFormally Then
                Return
            End If
            RaiseEvent OnError(Me, 1, "error")
            RaiseEvent Disc(Me)
        End Try
    End Sub

    Public Sub processData(ByVal message As String, ByVal startSearchField As String, ByVal endSearchField As String)
        Try
            Dim fieldStart As Integer
            Dim fieldEnd As Integer
            ' The slice runs from the first start marker up to, not including, the first end
            ' marker; if either is missing nothing is raised.
            fieldStart = message.IndexOf(startSearchField)
            fieldEnd = message.IndexOf(endSearchField)
            If fieldStart = -1 OrElse fieldEnd = -1 Then
                Exit Sub
            End If
            Dim tmp As String = message.Substring(fieldStart, fieldEnd - fieldStart).TrimStart(New Char() {"["c})
            Dim newRTData = New RT_DataStructure.rtDataStruct
            ' The slice is encoded as UTF-16 bytes and read by DataContractJsonSerializer into an
            ' rtDataStruct.
            Dim jstream2 As IO.MemoryStream = New IO.MemoryStream(System.Text.Encoding.Unicode.GetBytes(tmp))
            Dim js2 As New System.Runtime.Serialization.Json.DataContractJsonSerializer(newRTData.GetType)
            newRTData = TryCast(js2.ReadObject(jstream2), RT_DataStructure.rtDataStruct)
            ' Frames without a fields object, or with no symbol, raise no event.
            If tmp.IndexOf("""fields") = -1 Then Exit Sub
            If Not newRTData.symbol Is Nothing Then
                Me.Symbol = newRTData.symbol.Trim
            Else
                Exit Sub
            End If
            If Not newRTData.fields.LAST Is Nothing Then
                cPrice = newRTData.fields.LAST.Trim
            Else
                cPrice = Nothing
            End If
            If Not newRTData.fields.BID Is Nothing Then
                bid = newRTData.fields.BID.Trim
            Else
                bid = Nothing
            End If
            If Not newRTData.fields.ASK Is Nothing Then
                Offer = newRTData.fields.ASK.Trim
            Else
                Offer = Nothing
            End If
            If Not newRTData.fields.DESCRIPTION Is Nothing Then
                desc = newRTData.fields.DESCRIPTION.Trim
            Else
                ' Missing description and exchange become empty strings, while other missing
                ' fields become Nothing.
                desc = ""
            End If
            If Not newRTData.fields.HIGH Is Nothing Then
                High = newRTData.fields.HIGH.Trim
            Else
                High = Nothing
            End If
            If Not newRTData.fields.LOW Is Nothing Then
                Low = newRTData.fields.LOW.Trim
            Else
                Low = Nothing
            End If
            If Not newRTData.fields.PREV Is Nothing Then
                pClose = newRTData.fields.PREV.Trim
            Else
                pClose = Nothing
            End If
            If Not newRTData.fields.OPEN Is Nothing Then
                open = newRTData.fields.OPEN.Trim
            Else
                open = Nothing
            End If
            If Not newRTData.fields.VOLUME Is Nothing Then
                mVolume = newRTData.fields.VOLUME.Trim
                ' Commas followed by a space are removed before Val, so "1, 234" gives 1234;
                ' Trades takes this volume figure.
                Trades = CInt(Val(mVolume.Replace(", ", "")))
            Else
                mVolume = Nothing
            End If
            If Not newRTData.fields.BID_SIZE Is Nothing Then
                BidVol = newRTData.fields.BID_SIZE.Trim
            Else
                BidVol = Nothing
            End If
            If Not newRTData.fields.ASK_SIZE Is Nothing Then
                OfferVol = newRTData.fields.ASK_SIZE.Trim
            Else
                OfferVol = Nothing
            End If
            If Not newRTData.fields.EXCHANGE Is Nothing Then
                MKT = newRTData.fields.EXCHANGE.Trim
            Else
                MKT = ""
            End If
            If pClose Is Nothing And cPrice Is Nothing Then
                percent = Nothing
            Else
                ' Late-bound string arithmetic: last "10" and previous close "8" give (10 - 8) /
                ' 10 * 100 = 20.
                percent = ((cPrice - pClose) / cPrice * 100).ToString
            End If
            If mVolume <> "" And cPrice > 0 Then
                ' Volume times last price, e.g. 1000 × 10 = 10000, later shown by FormatNumber as
                ' "10,000".
                mValue = (mVolume * cPrice).ToString
            Else
                mValue = Nothing
            End If
            If open Is Nothing Or cPrice Is Nothing Then
                AvgPrice = Nothing
            Else
                ' Average of last and open, e.g. last 11 and open 9 give 10.
                AvgPrice = ((CDbl(cPrice) + CDbl(open)) / 2).ToString
            End If
            ' Any conversion failure here or above lands in the empty Catch, and then no event is
            ' raised for this frame.
            RaiseEvent RALMETECWatchlistData(Me.Symbol, cPrice, bid, Offer, desc, pClose, High, Low, open, percent, FormatNumber(CInt(mVolume), 0), FormatNumber(CLng(mValue), 0), vChange, AvgPrice, MKT, FormatNumber(CInt(BidVol), 0), FormatNumber(CInt(OfferVol), 0), FormatNumber(CInt(Trades), 0))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any exception thrown here, such as CInt on a non-numeric volume, goes back to Tcp1_Data,
    ''' which drops the frame.
    ''' </summary>
    Public Sub RALMETEC_ProcessUpdateMessage(ByVal JSONMessage As String)
        Dim objLogs = JSON.parse(JSONMessage)
        Dim msg As String()
        Dim IsNew As Boolean = False
        If Not objLogs Is Nothing Then
            ' Only entries with code 200 or 201 are processed; every field is read from the entry
            ' at index 1 of msg.symbols.
            If objLogs.item("msg").item("symbols").item( _
                1).item("code") = 200 Or objLogs.item( _
                "msg").item("symbols").item(1).item("code") = 201 Then
                msg = Split(objLogs.item("msg").item("symbols").item(1).item( _
                     "symbol"), "-")
                Me.Symbol = Trim(objLogs.item("msg").item("symbols").item(1).item("symbol"))
                IsNew = True
                If IsNew Then
                    ' Fields whose text is "null" (case-insensitive) are skipped, so the
                    ' class-level value from an earlier frame, possibly for another symbol, is
                    ' sent again.
                    If LCase(objLogs.item("msg").item("symbols").item(1).item("fields").item("OPEN")) <> "null" Then
                        Me.open = objLogs.item("msg").item("symbols").item(1).item( _
                            "fields").item("OPEN")
                    End If
                    If LCase(objLogs.item("msg").item("symbols").item(1).item("fields").item("HIGH")) <> "null" Then
                        Me.High = objLogs.item("msg").item("symbols").item(1).item( _
                            "fields").item("HIGH")
                    End If
                    If LCase(objLogs.item("msg").item("symbols").item(1).item("fields").item("LOW")) <> "null" Then
                        Me.Low = objLogs.item("msg").item("symbols").item(1).item( _
                            "fields").item("LOW")
                    End If
                    If LCase(objLogs.item("msg").item("symbols").item(1).item("fields").item("LAST")) <> "null" Then
                        Me.cPrice = objLogs.item("msg").item("symbols").item( _
                            1).item("fields").item("LAST")
                    End If
                    If LCase(objLogs.item("msg").item("symbols").item(1).item("fields").item("PREV")) <> "null" Then

                        Me.pClose = objLogs.item("msg").item("symbols").item(1).item( _
                            "fields").item("PREV")
                        ' Uses the LAST just read when present, e.g. 12.5 and 12 give "0.5"; the
                        ' empty format string gives general formatting.
                        Me.vChange = Format(Val(cPrice) - Val(pClose), "")

                    End If
                    If LCase(objLogs.item("msg").item("symbols").item(1).item("fields").item("VOLUME")) <> "null" Then
                        Dim strVolume As String = Trim(objLogs.item("msg").item("symbols").item(1).item( _
                            "fields").item("VOLUME"))
                        ' Seeding both tables with 0 makes the first positive volume for a symbol
                        ' count as one trade.
                        If Not htvol.ContainsKey(Me.Symbol) Then
                            htvol.Add(Me.Symbol, 0)
                        End If
                        If Not httrades.ContainsKey(Me.Symbol) Then
                            httrades.Add(Me.Symbol, 0)
                        End If
                        ' A rise from the stored 1000 to 1500 adds one trade, while an unchanged
                        ' 1500 adds none.
                        If Val(strVolume) > Val(htvol.Item(Me.Symbol)) Then
                            httrades(Me.Symbol) = httrades(Me.Symbol) + 1
                        End If
                        If strVolume = "0" Then
                            httrades(Me.Symbol) = (0)
                        End If
                        ' A positive volume below the stored one, e.g. 200 after 1500, restarts
                        ' the count at 1.
                        If Val(strVolume) > 0 And Val(strVolume) < Val(htvol.Item(Me.Symbol)) Then
                            httrades(Me.Symbol) = 1
                            Trades = httrades.Item(Me.Symbol)
                        End If
                        Trades = httrades.Item(Me.Symbol)
                        ' The stored volume must be updated after the comparisons above, since
                        ' they test against the previous value.
                        htvol.Item(Me.Symbol) = CInt(strVolume)
                        mVolume = htvol.Item(Me.Symbol)
                    End If
                    If LCase(objLogs.item("msg").item("symbols").item(1).item("fields").item("BID")) <> "null" Then
                        Me.bid = objLogs.item("msg").item("symbols").item(1).item( _
                            "fields").item("BID")
                    End If
                    If LCase(objLogs.item("msg").item("symbols").item(1).item("fields").item("BID_SIZE")) <> "null" Then
                        BidVol = objLogs.item("msg").item("symbols").item(1).item( _
                            "fields").item("BID_SIZE")
                    End If
                    If LCase(objLogs.item("msg").item("symbols").item(1).item("fields").item("ASK")) <> "null" Then
                        Me.Offer = objLogs.item("msg").item("symbols").item(1).item( _
                            "fields").item("ASK")
                    End If
                    If LCase(objLogs.item("msg").item("symbols").item(1).item("fields").item("ASK_SIZE")) <> "null" Then
                        OfferVol = objLogs.item("msg").item("symbols").item( _
                            1).item("fields").item("ASK_SIZE")
                    End If
                    ' Unlike processData, the average here is the midpoint of high and low, e.g.
                    ' 12 and 10 give 11, and value is volume times that midpoint.
                    AvgPrice = Format(((Val(High) + Val(Low)) / 2), "")
                    mValue = Format(Val(mVolume) * Val(AvgPrice), "")
                    ' Percent is not computed here, so the event carries whatever percent value is
                    ' already stored in the field.
                    RaiseEvent RALMETECWatchlistData(Me.Symbol, cPrice, bid, Offer, desc, pClose, High, Low, open, percent, FormatNumber(CInt(mVolume), 0), FormatNumber(CLng(mValue), 0), vChange, AvgPrice, MKT, FormatNumber(CInt(BidVol), 0), FormatNumber(CInt(OfferVol), 0), FormatNumber(CInt(Trades), 0))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Splits snapData into pieces that each start with searchField and end with "]}}". Pieces are
    ''' appended to the caller's arrMessages, and the same list is returned.
    ''' </summary>
    Public Function parseStringResponse(ByVal snapData As String, ByVal arrMessages As ArrayList, ByVal searchField As String) As ArrayList
        Dim startPos As Integer = 0, endPos As Integer = 0, pad As Integer = 0
        Dim lastLine As Boolean = False
        Dim msg As String = ""
        While startPos <> -1
            ' CRs are stripped on every pass, so "]}}" matching and the pieces themselves never
            ' include them.
            snapData = snapData.Replace(vbCr, "")
            startPos = snapData.IndexOf(searchField)

            ' With no marker left, the remaining text becomes the last piece.
            If startPos = -1 Then
                If snapData.Length = 0 Then
                    Exit While
                Else
                    startPos = 0
                    endPos = snapData.Length - If(snapData.EndsWith(vbLf), 1, 0)
                    lastLine = True
                    ' Drops a trailing LF if there is one. For example, "abc" followed by LF
                    ' gives "abc".
                    msg = snapData.Substring(startPos, endPos)
                    arrMessages.Add(msg)
                    Exit While
                End If
            End If

            ' Text before the first marker is added as a piece of its own, e.g. "x{A…]}}" gives
            ' "x" first, and the data then starts at the marker.
            If startPos > 0 Then
                startPos = 0
                endPos = snapData.IndexOf(searchField)
                msg = snapData.Substring(startPos, endPos)
                arrMessages.Add(msg)
                snapData = snapData.Substring(endPos, snapData.Length - (endPos))
            Else
                ' Only the first "]}}" counts, so a piece ends at its first nested close.
                endPos = snapData.IndexOf("]}}")
                snapData = snapData.Substring(startPos, snapData.Length - (startPos))
                If endPos = -1 Then 'lastline without newline break
                    msg = snapData
                    arrMessages.Add(msg)
                    Exit While
                Else
                    ' Keeps the piece through the closing "]}}": if it starts at index 40, the
                    ' piece is 43 characters long.
                    msg = snapData.Substring(startPos, endPos + 3)
                    arrMessages.Add(msg)
                    snapData = snapData.Substring(msg.Length, snapData.Length - msg.Length)
                    pad += 1
                End If
            End If
            If lastLine Then
                Exit While
            End If
        End While
        Return arrMessages
    End Function

    Private Sub RALMETEC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
