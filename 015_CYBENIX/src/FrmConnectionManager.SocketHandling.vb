' Streamed quote text arrives from per-market sockets, is cut into lines at NUL, CR or LF, and
' each line goes to ProcessMessage. On connect a socket sends an authentication message. An
' authentication reply then triggers a watchlist stream request on the same socket, keyed by
' market name or, for "My Web Watchlist", by the web symbol list. After that, quote lines are
' either raised raw with their ticker_id through watchlistMsg or, for real-time watchlists, parsed
' into fields and passed to WatchlistDataHandler. The fields hold the socket containers, reconnect
' queues and per-ticker request tables that the routing, removal and timer code share, and
' GetQuots fetches Yahoo quotes in batches.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports System.Threading
Imports AxMSWinsockLib
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports ZallaRex
Imports System.Runtime.InteropServices

Namespace CYBENIX
Partial Public Class FrmConnectionManager
    Inherits System.Windows.Forms.Form

    Private gh As New SocketTCP
    ''' <summary>
    ''' TimerTaskRALMETEC passes this socket to AuthnticatedRALMETEC on every RALMETEC timer tick,
    ''' and DiscRALMETEC queues RALMETEC2 senders for reconnection.
    ''' </summary>
    Public WithEvents objRALMETECSock As New ZallaRex.RALMETEC2
    ''' <summary>
    ''' DirctSymbolsToitsConnector routes tickers to RALMETEC only when this is longer than 2
    ''' characters. Otherwise they go to the stream string.
    ''' </summary>
    Public IDCusername As String = ""
    Public IDCpassword As String = ""
    Private WithEvents Reg As RegistryUtils.RegistryMonitor = New RegistryUtils.RegistryMonitor(Registry.CurrentUser.Name & "\SOFTWARE\Microsoft\Windows\CurrentVersion\Internet Settings")
    ''' <summary>
    ''' Both tables are keyed by TickerID and hold request counts. YahooTable pairs with
    ''' YahooSymbols, which GetQuots reads.
    ''' </summary>
    Public YahooTable As New Hashtable
    Public RALMETECTable As New Hashtable
#Region " Connection Monitor Logic"
    ''' <summary>
    ''' Intervals are in milliseconds, so this is 10 s and MostActiveTickers below is 7 s.
    ''' </summary>
    Public ConnectionCheckTimer As New System.Timers.Timer(10000)
    Public WithEvents MostActiveTickers As New System.Timers.Timer(7000)
    ''' <summary>
    ''' Holds one SocketTCP per market, found by Name. Loops here and in the removal code use For
    ''' Each x As SocketTCP, so every child must be a SocketTCP or the cast throws.
    ''' </summary>
    Dim arr As New ContainerControl
    ''' <summary>
    ''' RemoveSMkt searches this container instead of arr.
    ''' </summary>
    Dim arr2 As New ContainerControl
    Public FlyingSymbol As New Hashtable
#End Region

#Region "  PROPERTIES AND VARIABLES  "

    Public TstampOfpriceQuoteAPI As String = "0"
    Public youCanConnect As Boolean = False

    Public HtPortfolioSymbols As New Hashtable
    Private URLCALLCOUNT As Integer = 0
    ''' <summary>
    ''' RemoveMkt and RemoveSMkt set this True while a socket is being torn down and reset it to
    ''' False before they finish.
    ''' </summary>
    Public closing As Boolean = False
    ''' <summary>
    ''' TimerTask reconnects a RALMETEC socket only when more than 5 s have passed since this time.
    ''' It starts at construction, so the first RALMETEC reconnect comes at least 5 s after the form
    ''' is created.
    ''' </summary>
    Dim lasttimeRALMETEC As DateTime = Now
    Private quDis As System.Collections.Generic.Queue(Of SocketTCP) = New System.Collections.Generic.Queue(Of SocketTCP)
    ''' <summary>
    ''' TimerTask dequeues each socket here and reconnects it on its own thread.
    ''' </summary>
    Private quDis2 As System.Collections.Generic.Queue(Of SocketTCP) = New System.Collections.Generic.Queue(Of SocketTCP)
    ''' <summary>
    ''' Also the lock object for both this queue and hashinQIDC.
    ''' </summary>
    Private quDisRALMETEC As System.Collections.Generic.Queue(Of RALMETEC2) = New System.Collections.Generic.Queue(Of RALMETEC2)
    Private sTrace As System.Diagnostics.StackTrace = New StackTrace(True)
    ''' <summary>
    ''' Markets currently waiting for reconnection. An entry is removed when its socket connects or
    ''' when TimerTask dequeues it.
    ''' </summary>
    Private hashinQ As New Hashtable
    ''' <summary>
    ''' Holds at most one entry per queued RALMETEC market. It is cleared when the queue is empty
    ''' and before each RALMETEC connect.
    ''' </summary>
    Private hashinQIDC As New Hashtable
    ''' <summary>
    ''' Callback for the timer created in RunTimerRALMETEC.
    ''' </summary>
    Private TimerDelegateRALMETEC As TimerCallback = AddressOf TimerTaskRALMETEC
    ''' <summary>
    ''' RunTimerRALMETEC exits at once while this is True.
    ''' </summary>
    Private ralmetecInitiated As Boolean = False
    Public RALMETECConnected1 As Boolean = False
    ''' <summary>
    ''' DirctSymbolsToitsConnector sets these flags when it routes a ticker to RALMETEC or HTTP.
    ''' </summary>
    Public NeedRALMETECToConnect As Boolean = False
    Public NeedHTTPToConnect As Boolean = False
    Public IDCserver As String = ""
    Public RALMETECPort As String = ""
    ''' <summary>
    ''' Per-TickerID request counts for HTTP tickers, kept the same way as YahooTable.
    ''' </summary>
    Public HtHTTPConnection As New Hashtable
    Dim flySym As String = ""
    ''' <summary>
    ''' GetQuots appends "?s=" plus the symbol list and a field string to this base address.
    ''' </summary>
    Public ServerYahooIp As String = "http://finance.yahoo.com/d/quotes.csv"
    Public YahooSymbols As New List(Of ZalriVio.Tickers)
    Public RALMETECSymbols As New List(Of ZalriVio.Tickers)
    ''' <summary>
    ''' GetQuots calls DownloadString synchronously and passes the text straight to
    ''' myRe_DownloadDataCompleted.
    ''' </summary>
    Private WithEvents myRe As New System.Net.WebClient()
    ''' <summary>
    ''' GetQuots returns at once while this is True and sets it before fetching.
    ''' </summary>
    Public Proccessing As Boolean = False
    Private startRefreshment As Boolean = False
    Private symArray As List(Of String) = New List(Of String)
    Private startRALMETEC As Integer = 0
    Private LimitRALMETEC As Integer = 75
    Private isRALMETECWorking As Boolean = False
#End Region

#Region "  SOCKET HANDELING  "

    Private Sub ProcessMessage(ByVal strProcess As String, ByVal objsocket As String)
        ' With Resume Next, a failing step is skipped. For example, when a field's closing quote
        ' is missing, InStr returns 0, the Mid length goes negative and throws, and that variable
        ' keeps its previous value.
        On Error Resume Next
        ' A CR LF pair yields an empty line between the two terminators, and that empty line is
        ' dropped here.
        If strProcess = "" Then Exit Sub
        Dim mystart, myend As Integer
        Dim myStartString As String
        Dim myY, SymAlias, Key, TickerDesc, pClose, High, Low, bid, bidVol, [OF], offerVol, LastPrice, trades, percent, mvolume, mvalue, vchange, avgPrice As String

        ' The literal is exactly 30 characters, so the whole prefix is compared, ignoring case.
        If LCase(Strings.Left(strProcess, 30)) = LCase("<AuthenticationReply Value=""1""") Then

            ' Market sockets ask for their market by name. The web watchlist socket asks for
            ' Master.MyWebSymbols instead.
            If objsocket <> "My Web Watchlist" Then
                Dim str As String = "<WatchListStreamRequest LangID=""1"" market= """ + objsocket + """/>"
                ' Every socket in arr whose Name matches gets the request. The request ends with
                ' vbCr, the same terminator the parsers here split on.
                For Each myControl As SocketTCP In arr.Controls
                    If CType(myControl, SocketTCP).Name = objsocket Then
                        CType(myControl, SocketTCP).SendData(str + vbCr)
                        System.Diagnostics.Debug.WriteLine(CType(myControl, SocketTCP).Name, objsocket)
                    End If
                Next
            Else
                Dim str As String = "<WatchListStreamRequest LangID=""1"" symbol= """ + Master.MyWebSymbols + """/>"
                For Each myControl As SocketTCP In arr.Controls
                    If CType(myControl, SocketTCP).Name = objsocket Then
                        CType(myControl, SocketTCP).SendData(str + vbCr)
                    End If
                Next
            End If
        Else

            ' Without a real-time watchlist only ticker_id is extracted, and the whole line is
            ' raised. Key is Nothing when the attribute is absent.
            If Not Master.IsRealTimeWatchlist Then
                myStartString = "ticker_id='"
                ' InStr is 1-based, and adding the tag length points at the value's first
                ' character. For "x ticker_id='42'", InStr gives 3, so mystart is 14, the next
                ' quote is at 16, and Mid(14, 2) is "42".
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    Key = Mid(strProcess, mystart, myend - mystart)
                End If
                RaiseEvent watchlistMsg(Key, strProcess, objsocket)
            Else
                ' Each search takes the first match and ignores case. "Symbol='" does not match
                ' inside "SymbolAlias='", because "A" follows "Symbol" there, not "='".
                myStartString = "Symbol='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    myY = Mid(strProcess, mystart, myend - mystart)
                End If

                myStartString = "SymbolAlias='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    SymAlias = Mid(strProcess, mystart, myend - mystart)
                End If
                myStartString = "Description='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    TickerDesc = Mid(strProcess, mystart, myend - mystart)
                End If


                myStartString = "pClose='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    pClose = Mid(strProcess, mystart, myend - mystart)
                End If
                myStartString = "high='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    High = Mid(strProcess, mystart, myend - mystart)
                End If
                myStartString = "low='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    Low = Mid(strProcess, mystart, myend - mystart)
                End If
                myStartString = "bid='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    bid = Mid(strProcess, mystart, myend - mystart)
                End If

                myStartString = "bidvol='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    bidVol = Mid(strProcess, mystart, myend - mystart)
                End If
                myStartString = "offer='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    [OF] = Mid(strProcess, mystart, myend - mystart)
                End If
                myStartString = "offervol='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    offerVol = Mid(strProcess, mystart, myend - mystart)
                End If
                myStartString = "cprice='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    LastPrice = Mid(strProcess, mystart, myend - mystart)
                End If
                myStartString = "trades='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    trades = Mid(strProcess, mystart, myend - mystart)
                End If

                myStartString = "percent='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    percent = Mid(strProcess, mystart, myend - mystart)
                End If
                myStartString = "mvolume='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    mvolume = Mid(strProcess, mystart, myend - mystart)
                End If


                myStartString = "mvalue='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    mvalue = Mid(strProcess, mystart, myend - mystart)
                End If


                myStartString = "vchange='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    vchange = Mid(strProcess, mystart, myend - mystart)
                End If

                myStartString = "ticker_id='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    Key = Mid(strProcess, mystart, myend - mystart)
                End If
                myStartString = "avgPrice='"
                mystart = InStr(1, strProcess, myStartString, vbTextCompare)
                If mystart > 0 Then
                    mystart = mystart + Len(myStartString)
                    myend = InStr(mystart, strProcess, "'", vbTextCompare)
                    avgPrice = Mid(strProcess, mystart, myend - mystart)
                End If
                ' The socket name is passed as the market argument, and the trailing fields are
                ' empty strings. WatchlistDataHandler forwards the line only when myY contains
                ' "@", and it may replace Key by alias or symbol lookup.
                WatchlistDataHandler(myY, SymAlias, TickerDesc, pClose, High, Low, bid, bidVol, [OF], offerVol, LastPrice, trades, percent, mvolume, mvalue, vchange, Key, avgPrice, objsocket, "", "", "", "", "", "", "", "", "", "", "")
            End If

        End If
    End Sub

    ''' <summary>
    ''' The Winsock variant turns each byte into a character with Chr and keeps the partial line in
    ''' sender.tag. A line split across two arrivals is therefore joined before it is processed.
    ''' </summary>
    Private Sub Winsock1_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent)

        Try


            Dim vtData As Object
            sender.GetData(vtData)
            Dim strData As String
            Dim i As Long

            Dim arrByteData As Byte
            Dim sAns As String
            Dim strProcess As String

            For Each arrByteData In vtData
                sAns = sAns & Chr(arrByteData)
            Next

            strData = sAns
            For i = 1 To Len(strData)
                If Mid(strData, i, 1) <> vbNullChar And Mid(strData, i, 1) <> vbCr And Mid(strData, i, 1) <> vbLf Then
                    sender.tag = sender.tag & Mid(strData, i, 1)
                Else

                    ' The finished line is taken from tag and tag is reset before processing, so
                    ' the next line starts from an empty buffer.
                    strProcess = sender.tag
                    sender.tag = ""
                    ProcessMessage(strProcess, sender.name())

                End If
            Next i
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Any socket in arr whose Recived flag is False is closed and reconnected through RefreshMKT,
    ''' which marshals to the UI thread.
    ''' </summary>
    Private Sub CheckRecivedData(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try

            For Each SocketCont As SocketTCP In arr.Controls
                If Not SocketCont.Recived Then
                    RefreshMKT(SocketCont.Name)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RestoreAppearance_Tick(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
        Catch ex As Exception
            RaiseEvent connectionStatus(False)
        End Try
    End Sub

    ''' <summary>
    ''' While Refresh is True, a close does not report a lost connection.
    ''' </summary>
    Private Sub sock_OnClose()
        If Refresh = False Then
            RaiseEvent connectionStatus(False)
        End If

    End Sub

    Public Sub Finialize()

    End Sub

    Public Sub Done()
        Try
            Text = "Done"

        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Connection order: connect, then send authentication, then the server's AuthenticationReply
    ''' makes ProcessMessage send the stream request. Removing the market from hashinQ lets a later
    ''' disconnect queue it again.
    ''' </summary>
    Private Sub sock_OnConnect(ByVal sender As SocketTCP)
        Dim Sock As SocketTCP
        Sock = sender
        If hashinQ.ContainsKey(sender.MKT) Then
            hashinQ.Remove(sender.MKT)
        End If

        Try
            Dim strSMsg As String = "<Authentication UserName=""" & Master.UserName & "*Desktop*" & PublicDiff.AppVersion & """ Password=""" & PublicDiff.pass & """ UserType=""" & Master.UserType & """ UseCompression=""1""  GlobalSymbology=1 StringCompress=1 " & " />"
            Sock.SendData(strSMsg & vbCr)
            RaiseEvent connectionStatus(True)

        Catch ex As Exception
            Master.Logger("Connection Manager ", Now, ex.Message & vbNewLine & If(ex.InnerException IsNot Nothing, ex.InnerException.StackTrace, ex.StackTrace))
        End Try


    End Sub

    ''' <summary>
    ''' Performs the same steps as sock_OnConnect.
    ''' </summary>
    Private Sub sock_OnConnect2(ByVal sender As SocketTCP)

        Dim Sock As SocketTCP
        Sock = sender
        If hashinQ.ContainsKey(sender.MKT) Then
            hashinQ.Remove(sender.MKT)
        End If

        Try
            Dim strSMsg As String = "<Authentication UserName=""" & Master.UserName & "*Desktop*" & PublicDiff.AppVersion & """ Password=""" & PublicDiff.pass & """ UserType=""" & Master.UserType & """ UseCompression=""1""  GlobalSymbology=1 StringCompress=1 " & " />"
            Sock.SendData(strSMsg & vbCr)
            RaiseEvent connectionStatus(True)

        Catch ex As Exception
            Master.Logger("Connection Manager ", Now, ex.Message & vbNewLine & If(ex.InnerException IsNot Nothing, ex.InnerException.StackTrace, ex.StackTrace))
        End Try


    End Sub

    ''' <summary>
    ''' Same line splitting as Winsock1_DataArrival, but the data is already a string and the
    ''' partial line is kept in sender.buffer.
    ''' </summary>
    Private Sub sock_OnDataArrival(ByVal sender As SocketTCP, ByVal bytesTotal As String)
        Try
            Dim vtData As Object
            vtData = bytesTotal
            Dim strData As String
            Dim i As Long

            Dim strProcess As String

            strData = vtData
            For i = 1 To Len(strData)
                If Mid(strData, i, 1) <> vbNullChar And Mid(strData, i, 1) <> vbCr And Mid(strData, i, 1) <> vbLf Then
                    sender.buffer = sender.buffer & Mid(strData, i, 1)
                Else

                    strProcess = sender.buffer
                    sender.buffer = ""

                    ProcessMessage(strProcess, sender.name())

                End If
            Next i
        Catch ex As Exception

        End Try


    End Sub
#End Region


    ''' <summary>
    ''' RunTimer starts the 5-second reconnect timer that drains quDis2 and quDisRALMETEC. If
    ''' InitializeComponent throws, the Catch swallows it and RunTimer is skipped.
    ''' </summary>
    Public Sub New()
        Try
            InitializeComponent()
            ShowInTaskbar = True
            RunTimer()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' DateAndTime.Timer returns seconds since midnight. The elapsed time for walking the open
    ''' forms is stored in an Integer, so it is rounded to whole seconds, and it is shown in the
    ''' form's Text.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim start As Integer
        Dim before As Integer
        Dim kk As String
        start = Microsoft.VisualBasic.DateAndTime.Timer
        Try
            For Each tmpFrm As Form In My.Application.OpenForms
                kk = kk + tmpFrm.Tag
                Application.DoEvents()
            Next
        Catch ex As Exception
        End Try
        before = Microsoft.VisualBasic.DateAndTime.Timer - start
        Text = before
    End Sub

#Region " Yahoo Fetching Section "

    ''' <summary>
    ''' The symbols are joined with "+". Non-index tickers get IDCMKT appended, which
    ''' DirctSymbolsToitsConnector set from the market's RALMETECName.
    ''' </summary>
    Public Sub GetQuots()
        If Proccessing = True Then Exit Sub
        If YahooSymbols.Count = 0 Then Exit Sub

        Proccessing = True
        Dim symString As String
        Dim counter As Integer = 0

        Dim quoteUri As Uri
        For Each zagtic As ZalriVio.Tickers In YahooSymbols
            ' counter reaches 199 on the 199th ticker, and the 200th ticker is appended and sent.
            ' Batches are therefore 200 symbols, and the request after the loop carries the
            ' remainder.
            If counter < 199 Then
                counter = counter + 1
                If Not zagtic.IsIndex Then
                    symString = symString + zagtic.Symbol + zagtic.IDCMKT + "+"
                Else
                    symString = symString + zagtic.Symbol + "+"
                End If
            Else
                If Not zagtic.IsIndex Then
                    symString = symString + zagtic.Symbol + zagtic.IDCMKT + "+"
                Else
                    symString = symString + zagtic.Symbol + "+"
                End If
                quoteUri = New Uri(ServerYahooIp + "?s=" + symString + "&f=sohgl1vb3b2pjkc1bac6")
                ' The download blocks the calling thread, and each batch is handed to
                ' myRe_DownloadDataCompleted before the next batch is built.
                myRe_DownloadDataCompleted(myRe.DownloadString(quoteUri))
                counter = 0
                symString = ""

            End If
        Next

        quoteUri = New Uri(ServerYahooIp + "?s=" + symString + "&f=sohgl1vb3b2pjkc1bac6")
        myRe_DownloadDataCompleted(myRe.DownloadString(quoteUri))


    End Sub


#End Region

End Class
End Namespace
