' Shows a live quote for one symbol over a Winsock stream connection, with Option Compare Text
' making every plain string comparison here case-insensitive. On load the form fills the shared
' Master connection settings, looks up the ticker ID for symb and connects. The connect event
' sends an Authentication message. Incoming bytes collect in WinsockMessageQ until a NUL, CR or LF
' ends a message, which then goes to ProcessMessage. A successful authentication reply triggers a
' watch-list request for symb, and each later "<row " message whose ticker_id matches
' LookupTickerID updates the price labels, flashing changes that the timer later clears.
Option Compare Text
Imports System
Imports System.Windows.Forms


Namespace CYBENIX
Public Class frmWebConsol

    ''' <summary>
    ''' Holds the characters of an unfinished message between DataArrival calls, since one socket
    ''' read can end partway through a message or hold several messages.
    ''' </summary>
    Dim WinsockMessageQ As String
    ''' <summary>
    ''' Ticker ID of symb, set once at load; ProcessMessage drops any row whose ticker_id is not
    ''' numerically equal to it.
    ''' </summary>
    Public LookupTickerID As Integer
    ''' <summary>
    ''' Symbol to stream; callers must set it before the form loads, because Load uses it for the
    ''' ticker lookup and ProcessMessage trims it into the watch-list request.
    ''' </summary>
    Public symb As String
    Private Sub frmWebConsol_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Each setter writes its argument into Master, so these four calls store Master's current
        ' values back into Master before connecting.
        Call setServer(Master.StreamServer)
        Call setPort(Master.StreamPort)
        Call setUserName(Master.UserName)
        Call setUserType(Master.UserType)
        ' The three arguments are passed as they stand; only the returned ID is used, as the
        ' filter for incoming rows.
        LookupTickerID = GetTickerID(symb, "0", "")
        ' Nothing is sent here; authentication waits for ConnectEvent.
        Winsock1.Connect(Master.StreamServer, Master.StreamPort)
    End Sub

    ''' <summary>
    ''' The parameters of these setters are untyped, so whatever value is passed is assigned
    ''' straight to the matching Master field, which is shared with the rest of the program.
    ''' </summary>
    Public Sub setUserName(ByVal txtUserName)
        Master.UserName = txtUserName
    End Sub

    Public Sub setUserType(ByVal txtUserType)
        Master.UserType = txtUserType
    End Sub

    Public Sub setServer(ByVal txtServer)
        Master.StreamServer = txtServer
    End Sub

    Public Sub setPort(ByVal intPort)
        Master.StreamPort = intPort
    End Sub

    ''' <summary>
    ''' On a remote close the socket is closed and at once reconnected to the same Master server and
    ''' port, and a successful reconnect runs ConnectEvent again and so re-authenticates.
    ''' </summary>
    Private Sub Winsock1_CloseEvent(sender As Object, e As EventArgs) Handles Winsock1.CloseEvent
        Winsock1.Close()
        Winsock1.Connect(Master.StreamServer, Master.StreamPort)
    End Sub

    ''' <summary>
    ''' Authentication is skipped when Master.UserName is empty, and then no watch-list request
    ''' follows, because that request is only sent after an authentication reply.
    ''' </summary>
    Private Sub Winsock1_ConnectEvent(sender As Object, e As EventArgs) Handles Winsock1.ConnectEvent
        If Master.UserName <> "" Then SendData("<Authentication UserName=""" & Master.UserName & """ Password=""" & pass & """ UserType=""" & Master.UserType & """ />")
    End Sub

    ''' <summary>
    ''' Sets RemoteHost and RemotePort from Master before connecting, as a second way to open the
    ''' same connection that Load opens.
    ''' </summary>
    Public Sub ConnectSocket()
        Winsock1.RemoteHost = Master.StreamServer
        Winsock1.RemotePort = Master.StreamPort
        Winsock1.Connect(Master.StreamServer, Master.StreamPort) 'connect socket
    End Sub

    ''' <summary>
    ''' Turns raw socket bytes into text and splits it into messages, handing each finished message
    ''' to ProcessMessage in the order it arrived.
    ''' </summary>
    Private Sub Winsock1_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles Winsock1.DataArrival
        Dim strReceiveData As String
        Dim strReceive As String
        Dim varByteArray
        Dim CurrentMessage As String
        Dim lngCount As Long
        Dim intI As Byte

        ' GetData fills the variant with the received bytes, and each byte becomes one character
        ' through Chr.
        Call Winsock1.GetData(varByteArray)
        For Each intI In varByteArray
            strReceive &= Chr(intI)
        Next intI
        strReceiveData = strReceive
        ' Scans one character at a time so that a message split across two reads is completed from
        ' WinsockMessageQ on the next call.
        For lngCount = 1 To Len(strReceiveData)
            ' NUL, CR and LF all end a message; for example "<row .../>" followed by CR LF gives
            ' one call with the row text and then one call with an empty string.
            If Mid(strReceiveData, lngCount, 1) <> vbNullChar And Mid(strReceiveData, lngCount, 1) <> vbCr And Mid(strReceiveData, lngCount, 1) <> vbLf Then
                WinsockMessageQ &= Mid(strReceiveData, lngCount, 1)
            Else
                ' The queue is copied and cleared before processing, so text added during
                ' ProcessMessage starts a new message.
                CurrentMessage = WinsockMessageQ
                WinsockMessageQ = ""
                Call ProcessMessage(CurrentMessage)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Every outgoing message ends with CR, the same character DataArrival treats as a message end.
    ''' </summary>
    Public Sub SendData(ByVal strMessage As String)
        Winsock1.SendData(strMessage + vbCr)
    End Sub

    ''' <summary>
    ''' Handles two message kinds told apart by their opening text: an authentication reply and a
    ''' data row; anything else is ignored.
    ''' </summary>
    Private Sub ProcessMessage(Optional ByVal strProcess As String = "")
        Dim strTemp As String
        Dim strSearchString As String
        Dim lngStartPosition As Integer
        Dim lngEndPosition As Integer

        Dim Symbol As String
        Dim SymbolAlias As String
        Dim Description As String
        Dim pclose As String
        Dim high As String
        Dim low As String
        Dim bid As String
        Dim bidvol As String
        Dim offer As String
        Dim offervol As String
        Dim cprice As String
        Dim trades As String
        Dim percent As String
        Dim mvolume As String
        Dim mvalue As String
        Dim vchange As String
        Dim ticker_id As String
        ' Static keeps this flag across calls for this form instance, so the symbol label is
        ' written only by the first matching row.
        Static SymbolSYMBOLHasFired As Boolean

        ' The empty string passed for a bare terminator falls back to WinsockMessageQ, which
        ' DataArrival has just cleared, so the method then exits here.
        If strProcess = "" Then strProcess = WinsockMessageQ
        If strProcess = "" Then Exit Sub

        ' The literal is exactly 30 characters, so only a reply starting with Value="1"
        ' (case-insensitive) leads to the watch-list request; any other reply is ignored.
        If LCase(Strings.Left(strProcess, 30)) = LCase("<AuthenticationReply Value=""1""") Then

            Dim strWatchListRequest As String
            ' Requests streaming for the trimmed symb with LangID 1; the server's answers come
            ' back as "<row " messages.
            strWatchListRequest = "<WatchListStreamRequest LangID=""1"" Symbol=""" & Trim(symb) & """ />"
            SendData(strWatchListRequest)
        ElseIf LCase(Strings.Left(strProcess, 5)) = "<row " Then

            ' Each block finds "name='" case-insensitively, skips past it and takes the text up to
            ' the next single quote; for bid='12.5', start lands on 1, the closing quote is 4
            ' characters later, and Mid returns "12.5". An attribute that is not found leaves its
            ' variable unset.
            strSearchString = "Symbol='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                Symbol = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            strSearchString = "SymbolAlias='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                SymbolAlias = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            strSearchString = "Description='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                Description = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            strSearchString = "pClose='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                pclose = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            strSearchString = "high='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                high = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            strSearchString = "low='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                low = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            strSearchString = "bid='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                bid = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If
            strSearchString = "bidvol='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                bidvol = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            strSearchString = "offer='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                offer = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            strSearchString = "offervol='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                offervol = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            strSearchString = "cprice='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                cprice = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            strSearchString = "trades='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                trades = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            strSearchString = "percent='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                percent = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            strSearchString = "mvolume='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                mvolume = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If


            strSearchString = "mvalue='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                mvalue = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If
            'vchange
            strSearchString = "vchange='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                vchange = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If
            strSearchString = "ticker_id='"
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                ticker_id = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If
            'avgPrice='
            strSearchString = "avgPrice='"
            ' Follows the same pattern, but avgPrice is declared inside the If and is not read
            ' after it.
            lngStartPosition = InStr(1, strProcess, strSearchString, vbTextCompare)
            If lngStartPosition > 0 Then
                lngStartPosition = lngStartPosition + Len(strSearchString)
                lngEndPosition = InStr(lngStartPosition, strProcess, "'", vbTextCompare)
                Dim avgPrice As String
                avgPrice = Mid(strProcess, lngStartPosition, lngEndPosition - lngStartPosition)
            End If

            ' Val reads the leading number of the text, so ticker_id "0042" matches a
            ' LookupTickerID of 42.
            If LookupTickerID = Val(ticker_id) Then

                ' Sets the symbol label from the first matching row only; later rows do not change
                ' it.
                If Not SymbolSYMBOLHasFired Then

                    lblSym.Text = Symbol
                    SymbolSYMBOLHasFired = True
                End If

                Try

                    ' Each new value is compared with the text the label still shows, so green
                    ' means up and pink means down from the last shown value, and an equal value
                    ' leaves the colour as it was.
                    If Val(bid) > Val(lblB.Text) Then
                        lblB.BackColor = Color.LightGreen
                    ElseIf Val(bid) < Val(lblB.Text) Then
                        lblB.BackColor = Color.LightPink
                    Else

                    End If
                    If Val(offer) > Val(LblA.Text) Then
                        LblA.BackColor = Color.LightGreen
                    ElseIf Val(offer) < Val(LblA.Text) Then
                        LblA.BackColor = Color.LightPink
                    Else

                    End If


                    If Val(cprice) > Val(lblP.Text) Then
                        lblP.BackColor = Color.LightGreen
                    ElseIf Val(cprice) < Val(lblP.Text) Then
                        lblP.BackColor = Color.LightPink
                    Else

                    End If

                    ' Labels are overwritten only after all three comparisons, because the
                    ' comparisons need the previous values still displayed.
                    lblB.Text = bid
                    LblA.Text = offer
                    lblO.Text = pclose
                    lblH.Text = high
                    lblL.Text = low
                    lblP.Text = cprice

                Catch ex As Exception
                    ' Any exception raised while updating the labels is shown in a message box,
                    ' and processing continues with the next message.
                    MsgBox(ex.Message)
                End Try


            End If


        End If
    End Sub

    Private Sub Label9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblP.Click

    End Sub

    ''' <summary>
    ''' Resets the bid, offer and price labels to white on each tick, so a green or pink flash lasts
    ''' at most until the next tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        lblB.BackColor = Color.White
        LblA.BackColor = Color.White
        lblP.BackColor = Color.White
    End Sub
End Class
End Namespace
