' Manages the market-depth stream connection of the MDP control. SetData stores the server and
' login settings, Initlize picks the price formats and hands over to Initlize2, and ConnectTASK
' opens Tcp1 and starts a background reader that hands each received chunk to Tcp1_Data. Tcp1_Data
' sends the depth request after a successful authentication reply, and otherwise buffers text
' until a complete MarketDepthMessage arrives for ProcessMessage. Tcp1_Error, a Disconnected state
' and a failed SendData put Tcp1 into quDis2, and TimerTask, run every 5 seconds by RunTimer,
' reconnects from that queue or else sends a heartbeat or repeats the request. Closeme sets
' isCLosed first, so queued reconnects are no longer acted on.
Option Compare Text
Imports Dart.Sockets
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports System.Windows
Imports log4net
Imports Infragistics.Win
Imports Infragistics.Win.Misc

Partial Public Class MDP
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Link status indicator: SetData and HideCon hide it, and its back colour turns green on
    ''' connect or incoming data and red on disconnect.
    ''' </summary>
    Public WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' Ask grid, which Initlize2 binds to OfferDT.
    ''' </summary>
    Public WithEvents UltraGrid2 As Infragistics.Win.UltraWinGrid.UltraGrid
    ''' <summary>
    ''' Bid grid, which Initlize2 binds to BidDT.
    ''' </summary>
    Public WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid

    Sub HideCon()
        UltraLabel1.Visible = False
    End Sub

    Sub ShowCon()
        UltraLabel1.Visible = True
    End Sub

    Private Sub UltraGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UltraGrid1.KeyDown
        If e.KeyCode = Keys.Escape Then
            RaiseEvent Escaping()
        End If
    End Sub


    Private Sub UltraGrid2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UltraGrid2.KeyDown
        If e.KeyCode = Keys.Escape Then
            RaiseEvent Escaping()
        End If
    End Sub

    ''' <summary>
    ''' The settings go into Definitions fields, which Connect, the authentication message and the
    ''' requests read later. GrpByOpt is forced to 1, so depth requests ask for MBO.
    ''' </summary>
    Public Sub SetData(stServer As String, stPort As Integer, spath As String, php As String, uname As String, pwd As String, utype As String, ticks As List(Of ZalriVio.Tickers), mk As List(Of ZalriVio.Markets))
        Definitions.StreamServer = stServer
        Definitions.StreamPort = stPort
        Definitions.ServerPath = spath
        Definitions.PHPSK = php
        Definitions.UserName = uname
        Definitions.Pass = pwd
        Definitions.usertype = utype
        Definitions.MyTickers = ticks
        GrpByOpt = 1
        Definitions.MyMarkets = mk

        Master.BulidHashAtRunTime()

        UltraLabel1.Visible = False
    End Sub


    Private Sub Tcp1_Data(ByVal sender As Object, ByVal e As Dart.Sockets.DataEventArgs) Handles Tcp1.Data
        Try
            If e.Data.Direction = DataDirection.Read Then
                isStream = True
                Dim sText As Object = e.Data.ToString()

                If (UltraLabel1.Appearance.BackColor = Color.Green) Then
                Else
                    UltraLabel1.Appearance.BackColor = Color.Green
                End If
                Dim bodyStr As String = sText
                Dim orgString As String = bodyStr
                Console.WriteLine("get data in mdpo: " + bodyStr)
                ' The literal is exactly 30 characters long, so Left(bodyStr, 30) compares the
                ' whole reply prefix. A successful reply triggers the depth request and is not
                ' added to the buffer.
                If LCase(Microsoft.VisualBasic.Left(bodyStr, 30)) = LCase("<AuthenticationReply Value=""1""") Then
                    ' If tickerId is not a key of TidVsMKT, this lookup throws and the Catch only
                    ' logs it, so no request is sent.
                    Dim tosend As String = DepthSymbol & "@" & Definitions.TidVsMKT(tickerId)
                    If String.IsNullOrWhiteSpace(tosend) Then Exit Sub
                    If GrpByOpt = 1 Then
                        SendData("<MarketDepthRequest Type=""MBO"" TickerID="""" Symbol=""" & UCase(tosend) & """ Market="""" />")
                    Else
                        SendData("<MarketDepthRequest Type=""MBP"" TickerID="""" Symbol=""" & UCase(tosend) & """ Market="""" />")
                    End If

                    Exit Sub
                End If

                ' Chunks are appended until the closing tag appears. The whole accumulated text,
                ' including anything after that tag in the same chunk, then goes to ProcessMessage
                ' and the buffer is emptied.
                tmpstr = tmpstr & bodyStr
                If tmpstr.Contains("</MarketDepthMessage>") Then
                    bodyStr = tmpstr
                    tmpstr = ""
                    ProcessMessage(bodyStr)
                End If

            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Returns without sending when tickerId is Nothing, has no market entry, or DepthSymbol is
    ''' blank. Otherwise it sends SYMBOL@MARKET upper-cased, so abc with market 5 becomes "ABC@5".
    ''' </summary>
    Sub ResendRequest()

        Dim tosend As String = DepthSymbol

        If tickerId Is Nothing Then
            Exit Sub
        End If
        If Not Definitions.TidVsMKT.ContainsKey(tickerId) Then Exit Sub
        Dim mktid As String = Definitions.TidVsMKT(tickerId)

        If String.IsNullOrWhiteSpace(tosend) Then Exit Sub
        tosend = tosend & "@" & mktid

        If GrpByOpt = 1 Then
            SendData("<MarketDepthRequest Type=""MBO"" TickerID="""" Symbol=""" & UCase(tosend) & """ Market="""" />")
        Else
            SendData("<MarketDepthRequest Type=""MBP"" TickerID="""" Symbol=""" & UCase(tosend) & """ Market="""" />")
        End If
    End Sub


    Sub TimerTask(StateObj As Object)

        ' The guard stops overlapping timer callbacks. An exit on isCLosed skips the reset at the
        ' end, so every later tick returns here.
        If isWorkingInConnectCheck Then Exit Sub
        isWorkingInConnectCheck = True
        Try
            If isCLosed Then
                Exit Sub
            End If

            If quDis2.Count = 0 Then
                ' tickis is only reset in this method, never advanced. Whenever it is a multiple
                ' of 10, including 0, the depth request is repeated instead of a heartbeat.
                If tickis Mod 10 = 0 Then
                    ResendRequest()
                Else
                    SendData("<HeartBeat></HeartBeat>" & vbCrLf)
                End If
                If tickis > 100000 Then tickis = 0
            End If

            ' Only one queued entry is taken per tick. Connect runs on a new thread, and the
            ' 2-second sleep keeps this callback and its guard busy while that attempt starts.
            If quDis2.Count > 0 Then
                Dim cn As Tcp = quDis2.Dequeue

                Try

                Catch ex As Exception

                End Try

                Dim thd As New System.Threading.Thread(AddressOf Connect)
                thd.Start()

                System.Threading.Thread.Sleep(2000)
            End If

        Catch ex As Exception

        End Try
        isWorkingInConnectCheck = False
    End Sub

    Private Sub UltraGrid1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UltraGrid1.MouseClick
        Try


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The timer first fires 5 seconds after this call and then every 5 seconds, on a thread-pool
    ''' thread rather than the UI thread.
    ''' </summary>
    Public Sub RunTimer()
        StateObj.TimerCanceled = False
        StateObj.SomeValue = 1

        'Create the delegate that invokes methods for the timer.
        TimerDelegate = AddressOf TimerTask

        'Create a timer that signals the delegate to start in 5 sec.
        TimerItem = New System.Threading.Timer(TimerDelegate, StateObj, 5000, 5000)

    End Sub

    ''' <summary>
    ''' isCLosed is set first so that Error and Disconnected events raised by closing Tcp1 queue no
    ''' reconnect. Close has its own Try, so the timers are still stopped if it throws.
    ''' </summary>
    Sub Closeme()
        isCLosed = True
        Try
            Try
                Tcp1.Close()
            Catch ex As Exception

            End Try
            Timer1.Enabled = False
            Timer2.Enabled = False
            If TimerItem IsNot Nothing Then TimerItem.Dispose()
            TimerItem = Nothing
            StateObj.TimerCanceled = True
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Tcp1_Error(ByVal sender As Object, ByVal e As Dart.Sockets.ErrorEventArgs) Handles Tcp1.[Error]
        Try
            If isCLosed Then
                Exit Sub
            End If

            ImConnected = False
            isStream = False
            ' The Count check means this path never adds a second entry while one is pending.
            If quDis2.Count = 0 Then quDis2.Enqueue(Tcp1)


        Catch ex As Exception

        End Try
    End Sub

    Private Sub Tcp1_StateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tcp1.StateChanged
        Select Case Tcp1.State
            Case Dart.Sockets.ConnectionState.Connecting

            Case Dart.Sockets.ConnectionState.Connected

                Try
                    isStream = True
                    ImConnected = True

                    ' The user name is extended with "*MarketDepth*MBO*:" and DepthSymbol before
                    ' it is sent.
                    SendData("<Authentication UserName=""" & Definitions.UserName & "*MarketDepth*MBO*:" & DepthSymbol & """ Password=""" & Definitions.Pass & """ UserType=""" & Definitions.usertype & """ UseCompression=""1"" GlobalSymbology=1 />")

                    ' This drops any reconnect that was queued before this connection succeeded.
                    quDis2.Clear()
                    UltraLabel1.Appearance.BackColor = Color.Green

                Catch ex As Exception

                End Try


            Case Dart.Sockets.ConnectionState.Disconnected
                Try
                    ' This is cleared even after Closeme, before the isCLosed exit.
                    ImConnected = False
                    If isCLosed Then
                        Exit Sub
                    End If
                    isStream = False
                    UltraLabel1.Appearance.BackColor = Color.Red
                    ' Unlike the Error handler, this enqueues without checking Count, so quDis2
                    ' can hold several entries. TimerTask takes one per tick.
                    quDis2.Enqueue(Tcp1)


                Catch ex As Exception

                End Try

        End Select
    End Sub

    ''' <summary>
    ''' ConnectTASK sets DontTryToConnect when getCOnnectionType returns False, and Initlize2 clears
    ''' it. While it is set, this method does nothing.
    ''' </summary>
    Sub Connect()
        If DontTryToConnect Then
            Exit Sub
        End If
        Try
            ConnectTASK(Definitions.StreamServer, Definitions.StreamPort)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub connectWriteRead(state As Object)
        Try
            ' Byte(102300) allocates 102301 bytes because VB upper bounds are inclusive. Each
            ' chunk read is passed to Marshal, which raises Tcp1.Data for Tcp1_Data. The loop ends
            ' when Read returns Nothing or throws.
            Dim buffer As Byte() = New Byte(102300) {}
            Dim tdata As Dart.Sockets.Data = Tcp1.Read(buffer)

            While tdata IsNot Nothing
                Tcp1.Marshal(tdata, Nothing, Nothing)
                buffer = New Byte(102300) {}
                tdata = Tcp1.Read(buffer)
            End While
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The cache is created on first use and then reused.
    ''' </summary>
    Private ReadOnly Property EditorCache As EditorCache
        Get
            If (MyeditorCache2 Is Nothing) Then
                MyeditorCache2 = New EditorCache
            End If
            Return MyeditorCache2
        End Get
    End Property

    Public Sub ConnectTASK(ByVal RemoteHost As String, ByVal RemotePort As Integer)

        ' No attempt is made when already connected or when no symbol has been set yet.
        If ImConnected Then Exit Sub

        If DepthSymbol = "" Then Exit Sub

        server = RemoteHost
        port = RemotePort
        If getCOnnectionType(tickerId) = False Then
            isStream = False
            DontTryToConnect = True
        Else
            Recived = False

            Try
                ' Only a disconnected socket is reconnected. In any other state, another reader
                ' task is just started.
                If Tcp1.State = Dart.Sockets.ConnectionState.Disconnected Then

                    Tcp1.Connect(New Dart.Sockets.TcpSession(New IPEndPoint(RemoteHost, RemotePort)))

                    System.Threading.Tasks.Task.Run(New Action(Sub() connectWriteRead(Nothing)))
                Else

                    Try

                    Catch ex As Exception

                    End Try
                    System.Threading.Tasks.Task.Run(New Action(Sub() connectWriteRead(Nothing)))

                    Dim tosend As String = DepthSymbol
                    Dim mktid As String = Definitions.TidVsMKT(tickerId)

                    tosend = tosend & "@" & mktid

                End If
            Catch ex As Exception
                If closedFormally = False Then
                End If
            End Try
        End If
    End Sub

    Sub Initlize(Selectedsymbol As String, tickerIdx As String)
        ' Every exception is swallowed here, so a failed lookup skips Initlize2 entirely.
        Try
            If Me.IsDisposed Then
                Exit Sub
            End If
            Dim sec As Integer = 0


            ' When no ticker has this id, precision 16 is used and the bid/ask format comes from
            ' FormatSmartly instead of FixSummaryFormat.
            MyTickerData = Definitions.MyTickers.Where(Function(s) s.TickerID = tickerIdx).FirstOrDefault
            If Not IsNothing(MyTickerData) Then

                MyPrecision = MyTickerData.Prescion
                sec = MyTickerData.SecurityID
                Dim myst = FixSummaryFormat(MyPrecision)
                SummaryFormatString = myst.SummaryFormatStringFormat
                BidAskFormatString = myst.BidAskFormat

            Else
                MyPrecision = 16

                Dim myst = FixSummaryFormat(MyPrecision)
                SummaryFormatString = myst.SummaryFormatStringFormat
                BidAskFormatString = FormatSmartly(MyPrecision)
            End If

            Initlize2(Selectedsymbol, tickerIdx)

        Catch ex As Exception

        End Try
    End Sub

End Class
