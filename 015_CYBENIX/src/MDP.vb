' Shows a two-sided market depth view for one symbol, bids in UltraGrid1 and offers in UltraGrid2,
' each with a progress-bar column scaled to the largest quantity on either side. Data comes from a
' socket stream, where Initlize2 connects, the connect event authenticates and DataArrival
' reassembles tagged depth messages line by line, or from an HTTP CSV poll that Timer2 starts
' while no stream is active. Both paths reach DoProcessinThread on the UI thread: the first
' message fills the bound tables, later ones are merged by CompareAndFormat with highlights that
' Timer1 clears. Option Compare Text makes string tests case-insensitive.
Option Compare Text
Imports System.Threading
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Public Class MDP
    ''' <summary>
    ''' Numeric ticker id kept as text. It goes through CInt into Master.TidVsMKT and
    ''' Master.TickerIdVsPrecision, so a non-numeric value makes those lookups throw. getMDPFromAPI
    ''' skips polling when Val of it is 0 or less.
    ''' </summary>
    Public tickerId As String
    ''' <summary>
    ''' When this is 2, Initlize2, Timer2_Tick and the Winsock error handler return at once, so the
    ''' control neither connects, polls nor reconnects.
    ''' </summary>
    Public myparentmod As Integer
    Dim BidChtDT As New DataTable
    Dim OfferChtDt As New DataTable
    Dim FakeDT As New DataTable
    ''' <summary>
    ''' Set by Calculate to whether the bound bid or offer table had no rows at its last run.
    ''' </summary>
    Dim EmptyBidFlag As Boolean = False
    Dim EmptyOfferFlag As Boolean = False
    ''' <summary>
    ''' Expected to be 0 or 1. It selects the caption set and column order in Initlize2 and the
    ''' stream request type (1 sends MBO, anything else MBP). It also sets the byOrder query value
    ''' and message shape in getMDPFromAPI, and whether bar text in Calculate appends the order
    ''' count in parentheses (only for 0).
    ''' </summary>
    Public GrpByOpt As Integer
    Public DepthSymbol As String
    ''' <summary>
    ''' Set by the connect and data events and cleared by the close and error handlers. While it is
    ''' True, getMDPFromAPI returns without polling, so HTTP polling fills the grids only while the
    ''' socket is down.
    ''' </summary>
    Dim isStream As Boolean = False
    Public MktID As Integer
    ''' <summary>
    ''' BidDT and OfferDT are bound to UltraGrid1 and UltraGrid2 and hold what is shown. BidDT2 and
    ''' OfferDT2 receive each later message and are merged into the bound tables by
    ''' CompareAndFormat. All four use the same column order: price, quantity text, broker or order
    ''' count, numeric Shares.
    ''' </summary>
    Private BidDT As New DataTable, BidDT2 As New DataTable
    Private OfferDT As New DataTable, OfferDT2 As New DataTable
    Private MktDpthDs As New DataSet
    ''' <summary>
    ''' True after Initlize2 until one message has been parsed through both its Buy and Sell
    ''' sections. While it is True, DoProcessinThread loads straight into the bound tables;
    ''' afterwards it loads into the shadow tables.
    ''' </summary>
    Dim First_Time As Boolean = True
    ''' <summary>
    ''' Keeps Timer2_Tick from starting a second poll thread while one is running. Timer2_Tick sets
    ''' it, and every return path of getMDPFromAPI clears it.
    ''' </summary>
    Dim working As Boolean = False
    ''' <summary>
    ''' Partial-line buffer that survives across DataArrival events, because a socket read can end
    ''' in the middle of a line.
    ''' </summary>
    Private WinsockMessageQ As String
    ''' <summary>
    ''' Collects the lines of one depth message, from its opening MarketDepthMessage line to its
    ''' closing tag, across any number of DataArrival reads.
    ''' </summary>
    Private DepthMessageQ As String
    Public Event DrawCols(ByVal symbol As String, ByVal DT As DSFullQ.BarColDataTable)

    ''' <summary>
    ''' Last symbol and ticker id passed to Initlize2. Timer2_Tick and Winsock1_Error reuse them
    ''' when they restart initialization.
    ''' </summary>
    Private mysym As String, myid As String
    ''' <summary>
    ''' Scratch positions shared by the string parsing in DoProcessinThread. Because they are fields
    ''' rather than locals, that method marshals to the UI thread and holds a SyncLock before it
    ''' touches them.
    ''' </summary>
    Dim i As Integer
    Dim j As Integer
    Dim k As Integer

    Dim RowIndexB As Integer
    Dim RowIndexS As Integer
    Dim AverageB As Single
    ''' <summary>
    ''' Running quantity and price-times-quantity sums accumulated by the parsing loops in
    ''' DoProcessinThread. The code here adds to them and does not reset them between messages.
    ''' </summary>
    Dim TotalB As Double
    Dim TotalVB As Double

    Dim AverageS As Single
    Dim TotalS As Double
    Dim TotalVS As Double

    Dim Symbol As String, Col1 As String, Col2 As String, Col3 As String
    Private strMarketSymbol As String

    ''' <summary>
    ''' Counts calls to Initlize2. On the third call it wraps to 0 and clears the pending-connect
    ''' flag, so a new connect attempt can start.
    ''' </summary>
    Dim DepthSocketTrials As Integer
    Dim rowSelected As UltraGridRow

    ''' <summary>
    ''' UltraLabel1 also serves as a connection indicator. It turns green once connected or when
    ''' data arrives, orange while an HTTP poll runs, and red after a close or socket error.
    ''' </summary>
    Public Sub HideCon()
        UltraLabel1.Visible = False
    End Sub

    Public Sub ShowCon()
        UltraLabel1.Visible = True
    End Sub

    ''' <summary>
    ''' Returns without work when the control is disposed or hidden. Otherwise it starts a new
    ''' thread, which at once marshals Initlize2 back to the UI thread, so the caller doesn't wait.
    ''' Exceptions from starting the thread are swallowed.
    ''' </summary>
    Public Sub Initlize(ByVal Selectedsymbol As String, ByVal tickerIdx As String)
        Try
            If Me.IsDisposed Then Exit Sub
            If Not Me.Visible Then Exit Sub
            Dim initThread As New Thread(Sub() Initlize2(Selectedsymbol, tickerIdx))
            initThread.Start()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Initlize2(ByVal Selectedsymbol As String, ByVal tickerIdx As String)
        ' Static, so it keeps its value between calls. It is True from the moment Connect is
        ' issued until the socket reports state 9 or DepthSocketTrials wraps. This stops repeated
        ' calls from closing a connection that is still being set up.
        Static socketConnecting As Boolean
        ' This is reached from Initlize's worker thread, so it re-invokes itself synchronously on
        ' the UI thread before it touches the grids or the socket.
        If Me.InvokeRequired Then
            Me.Invoke(New Definitions.GeneralDelegate4(AddressOf Initlize2), New Object() {Selectedsymbol, tickerIdx})
        Else
            If myparentmod = 2 Then Exit Sub
            Try
                mysym = Selectedsymbol
                myid = tickerIdx
                ' mysym and myid are stored before the Nothing check, so a later re-initialization
                ' repeats whatever was passed here.
                If Selectedsymbol Is Nothing Then Exit Sub
                tickerId = tickerIdx
                Symbol = Selectedsymbol
                DepthSymbol = Selectedsymbol
                ' Columns are cleared and rebuilt on every call, so a new symbol starts from an
                ' empty layout. Resetting First_Time makes the next message a full load rather
                ' than a merge.
                FakeDT.Columns.Clear()
                BidChtDT.Columns.Clear()
                OfferChtDt.Columns.Clear()
                BidDT.Columns.Clear()
                OfferDT.Columns.Clear()
                BidDT2.Columns.Clear()
                OfferDT2.Columns.Clear()
                First_Time = True
                FakeDT.Columns.Add("   ", GetType(Double))
                BidChtDT.Columns.Add("x", GetType(Double))
                OfferChtDt.Columns.Add("x", GetType(Double))
                BidChtDT.Rows.Add()
                BidChtDT.Rows(0)(0) = 0
                OfferChtDt.Rows.Add()
                OfferChtDt.Rows(0)(0) = 0

                ' Other code addresses these columns by index: 0 is price, 1 is comma-formatted
                ' quantity text, 2 is broker or order count, and 3 is the numeric Shares used for
                ' the progress bar.
                BidDT.Columns.Add("Bid")
                BidDT.Columns.Add("QTY")
                BidDT.Columns.Add("Broker")
                BidDT.Columns.Add("Shares", System.Type.GetType("System.Double"))
                OfferDT.Columns.Add("Ask")
                OfferDT.Columns.Add("QTY")
                OfferDT.Columns.Add("Broker")
                OfferDT.Columns.Add("Shares", System.Type.GetType("System.Double"))
                BidDT.Rows.Clear()
                OfferDT.Rows.Clear()

                BidDT2.Columns.Add("Last")
                BidDT2.Columns.Add("QTY")
                BidDT2.Columns.Add(" ")
                BidDT2.Columns.Add("Shares", System.Type.GetType("System.Double"))
                OfferDT2.Columns.Add("Last")
                OfferDT2.Columns.Add("QTY")
                OfferDT2.Columns.Add(" ")
                OfferDT2.Columns.Add("Shares", System.Type.GetType("System.Double"))

                ' Binding the grids fires their InitializeLayout handlers, which add the hidden
                ' Total formula column that the summaries built below refer to.
                UltraGrid1.DataSource = BidDT
                UltraGrid2.DataSource = OfferDT
                UltraGrid1.DisplayLayout.Override.CellClickAction = CType(2, CellClickAction)
                UltraGrid2.DisplayLayout.Override.CellClickAction = CType(2, CellClickAction)

                ' Summaries are cleared first because Initlize2 can run many times and each Build
                ' call adds a new one. The price summaries show a volume-weighted average.
                ' Example: bids of 10 x 100 and 11 x 300 give Total 1000 + 3300 = 4300 over 400
                ' shares, which is 10.75.
                UltraGrid2.DisplayLayout.Bands(0).Summaries.Clear()
                UltraGrid1.DisplayLayout.Bands(0).Summaries.Clear()
                BuildCurrencySummaryask("ASK", UltraGrid2.DisplayLayout.Bands(0).Columns(0))
                BuildCurrencySummaryshares("shares", UltraGrid2.DisplayLayout.Bands(0).Columns(1))
                BuildCurrencySummaryask2("ASK", UltraGrid1.DisplayLayout.Bands(0).Columns(0))
                BuildCurrencySummaryshares1("shares", UltraGrid1.DisplayLayout.Bands(0).Columns(1))

                ' Captions and column order depend on GrpByOpt and on Master.Lang, where 0 gives
                ' English captions and any other value the Arabic set. ColumnsByOrder or
                ' ColumnsByPrice then sets the header positions.
                If GrpByOpt = 0 Then
                    If Master.Lang = 0 Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Bid"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Shares"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Shares"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Orders"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Ask"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Shares"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Orders"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Shares"
                    Else
                        UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "الطلب"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "عدد الأوامر"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "العرض"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "عدد الأوامر"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                    End If
                    ColumnsByOrder()
                Else
                    If Master.Lang = 0 Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Bid"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Shares"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Broker"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Ask"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Shares"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Broker"
                    Else
                        UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "الطلب"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "العرض"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                    End If
                    ColumnsByPrice()
                End If

                UltraGrid1.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = HAlign.Center

                ' The quantity and broker columns are hidden because Calculate writes their text
                ' into the progress bar in column 3. Each grid therefore shows the price and the
                ' bar.
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Hidden = True
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Hidden = True
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Hidden = True
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Hidden = True

                UltraGrid1.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = HAlign.Center

                UltraGrid1.DisplayLayout.Bands(0).Columns(0).MaxWidth = 60
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).MaxWidth = 60
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).MinWidth = 50
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).MinWidth = 50

                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = HAlign.Center

                ' Example with no connection: the first two calls raise the count to 1 and 2. The
                ' third raises it to 3, which resets it to 0 and clears socketConnecting, so Close
                ' and Connect run again.
                DepthSocketTrials += 1
                If DepthSocketTrials > 2 Then
                    socketConnecting = False
                    DepthSocketTrials = 0
                End If
                Console.WriteLine(" Start Conecction ")
                Application.DoEvents()
                ' In the Winsock control's state values, 9 is error and 7 is connected. An error
                ' state ends a pending attempt. Any state other than connected leads to a
                ' reconnect, while a live connection gets the depth request straight away.
                If Winsock1.CtlState = 9 Then socketConnecting = False
                If Not (Winsock1.CtlState = 7) Then
                    Try
                        If Not socketConnecting Then
                            Winsock1.Close()
                            ' Only the connect is started here. Authentication and the depth
                            ' request follow asynchronously, from the connect event and from the
                            ' authentication reply handled in DataArrival.
                            Winsock1.Connect(Master.StreamServer, Master.StreamPort)
                            socketConnecting = True
                        End If
                    Catch ex As Exception
                    End Try
                Else
                    ' The request names the symbol as SYMBOL@MARKET in upper case, with the market
                    ' looked up by ticker id. GrpByOpt 1 asks for MBO data and any other value for
                    ' MBP.
                    Dim requestSymbol As String = DepthSymbol
                    Dim market As String = Master.TidVsMKT(CInt(tickerIdx))
                    requestSymbol = requestSymbol & "@" & market
                    If GrpByOpt = 1 Then
                        SendData("<MarketDepthRequest Type=""MBO"" TickerID="""" Symbol=""" & UCase(requestSymbol) & """ Market="""" />")
                        Exit Sub
                    End If
                    SendData("<MarketDepthRequest Type=""MBP"" TickerID="""" Symbol=""" & UCase(requestSymbol) & """ Market="""" />")
                    Exit Sub
                End If

                ' The connected branch above exits early, so these header-click settings are
                ' applied only on calls that found the socket not connected.
                UltraGrid1.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select
                UltraGrid2.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select
                UltraGrid1.DisplayLayout.Override.SelectTypeCol = SelectType.None
                UltraGrid2.DisplayLayout.Override.SelectTypeCol = SelectType.None
            Catch ex As Exception
                ' Any failure while building the layout is shown to the user in a message box.
                MsgBox(ex.ToString)
            Finally
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets the header display order for the by-order layout, with English and the other language
    ''' placing columns differently. It only moves existing headers, so it relies on Initlize2
    ''' having bound the tables and created columns 0 to 3.
    ''' </summary>
    Public Sub ColumnsByOrder()
        If Master.Lang = 0 Then
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
            UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 2
        Else
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 0
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 1
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 0
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
        End If
        UltraGrid1.DisplayLayout.Bands(0).Columns(0).Width = 50
        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Width = 50
    End Sub

    ''' <summary>
    ''' Counterpart of ColumnsByOrder for the by-price layout, with positions chosen per language.
    ''' Exceptions, such as columns that don't exist yet, are swallowed.
    ''' </summary>
    Public Sub ColumnsByPrice()
        Try
            If Master.Lang = 0 Then
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 2
            Else
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 0
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 2
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
            End If
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Width = 50
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Width = 50
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the socket connects. It sends the authentication line with user name, password,
    ''' user type and compression flag, then turns the label green. The depth request waits for a
    ''' successful AuthenticationReply in DataArrival.
    ''' </summary>
    Private Sub Winsock1_ConnectEvent() Handles Winsock1.ConnectEvent
        isStream = True
        SendData("<Authentication UserName=""" & Master.UserName & """ Password=""" & PublicDiff.pass & """ UserType=""" & Master.UserType & """ UseCompression=""1"" GlobalSymbology=1 />")
        UltraLabel1.Appearance.BackColor = Color.Green
    End Sub

    ''' <summary>
    ''' Every outgoing message ends with CRLF, the same delimiters DataArrival splits incoming lines
    ''' on.
    ''' </summary>
    Public Sub SendData(ByVal strMessage As String)
        Winsock1.SendData(strMessage & vbCrLf)
    End Sub

    ''' <summary>
    ''' Reassembles the byte stream into lines, and lines into whole depth messages. Characters
    ''' build up in WinsockMessageQ until a NUL, CR or LF, and each finished line is then checked.
    ''' Depth-related lines gather in DepthMessageQ until the closing tag hands the whole message to
    ''' ProcessMessage.
    ''' </summary>
    Private Sub Winsock1_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles Winsock1.DataArrival
        isStream = True
        Dim rawData As Object = Nothing
        Winsock1.GetData(rawData)
        Dim strData As String
        Dim pos As Long
        Dim received As String = Nothing
        Dim strLine As String
        ' Each byte becomes one character through Chr, so incoming text is treated one byte per
        ' character.
        For Each byteValue As Byte In rawData
            received &= Chr(byteValue)
        Next
        If UltraLabel1.Appearance.BackColor = Color.Green Then
        Else
            UltraLabel1.Appearance.BackColor = Color.Green
        End If
        strLine = received
        strData = strLine
        ' A CRLF pair produces one real line followed by one empty line. The empty line matches
        ' none of the tests below and has no effect.
        For pos = 1 To Len(strData)
            If Mid(strData, pos, 1) <> vbNullChar And Mid(strData, pos, 1) <> vbCr And Mid(strData, pos, 1) <> vbLf Then
                WinsockMessageQ &= Mid(strData, pos, 1)
            Else
                strLine = WinsockMessageQ
                WinsockMessageQ = ""
                ' The literal is exactly 30 characters long, so comparing the first 30 characters
                ' of the line tests for the success-reply prefix regardless of case. On a match
                ' the depth request is sent and Exit For leaves the loop, so characters after this
                ' line in the same read are not queued.
                If LCase(Strings.Left(strLine, 30)) = LCase("<AuthenticationReply Value=""1""") Then
                    Dim requestSymbol As String = DepthSymbol
                    Dim market As String = Master.TidVsMKT(CInt(tickerId))
                    requestSymbol = requestSymbol & "@" & market
                    If GrpByOpt = 1 Then
                        SendData("<MarketDepthRequest Type=""MBO"" TickerID="""" Symbol=""" & UCase(requestSymbol) & """ Market="""" />")
                        Exit For
                    End If
                    SendData("<MarketDepthRequest Type=""MBP"" TickerID="""" Symbol=""" & UCase(requestSymbol) & """ Market="""" />")
                    Exit For
                End If
                ' An opening MarketDepthMessage line replaces whatever was buffered, so a message
                ' cut off before its closing tag is discarded when the next one starts. Lines
                ' holding Buy or Sell tags or DepthData are appended, and other lines are dropped.
                If InStr(1, strLine, "<MarketDepthMessage") > 0 Then DepthMessageQ = strLine & vbCrLf
                If InStr(1, strLine, "<Buy>") > 0 Then DepthMessageQ = DepthMessageQ & strLine & vbCrLf
                If InStr(1, strLine, "</Buy>") > 0 Then DepthMessageQ = DepthMessageQ & strLine & vbCrLf
                If InStr(1, strLine, "<Sell>") > 0 Then DepthMessageQ = DepthMessageQ & strLine & vbCrLf
                If InStr(1, strLine, "</Sell>") > 0 Then DepthMessageQ = DepthMessageQ & strLine & vbCrLf
                If InStr(1, strLine, "<DepthData") > 0 Then DepthMessageQ = DepthMessageQ & strLine & vbCrLf
                ' The buffer is reset before processing, so the next message starts clean even if
                ' ProcessMessage fails.
                If InStr(1, strLine, "</MarketDepthMessage>") > 0 Then
                    DepthMessageQ = DepthMessageQ & strLine & vbCrLf
                    strLine = DepthMessageQ
                    DepthMessageQ = ""
                    ProcessMessage(strLine)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' HTTP fallback that Timer2_Tick runs on a worker thread while the stream is not active. It
    ''' fetches the depth as CSV, rewrites it into the same tagged text the socket delivers, and
    ''' passes it to ProcessMessage. Every exit path clears working, so the next timer tick can
    ''' start another poll.
    ''' </summary>
    Public Sub getMDPFromAPI()
        If Not Me.Visible Then
            working = False
            Exit Sub
        End If
        If isStream Then
            working = False
            Exit Sub
        End If
        If Val(tickerId) <= 0 Then
            working = False
            Exit Sub
        End If
        ' BeginInvoke is used because this runs off the UI thread. The orange label shows the
        ' display is fed by polling.
        UltraLabel1.BeginInvoke(New Action(Sub() UltraLabel1.Appearance.BackColor = Color.Orange))
        Dim url As String = Master.ServerPath & "/api/marketdepthapi.php?tickerId=" & tickerId & "&type=csv&byOrder=" & GrpByOpt
        Dim response As String = Master.GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)
        ' A response of "-2" from Master.GetSKPage ends the poll without touching the grids.
        If response = "-2" Then
            working = False
            Exit Sub
        End If
        Try
            Dim strMsg As String
            ' GrpByOpt 0 builds levels with three values each, and the other setting builds levels
            ' with two values and an empty col3. Both keep the Buy-then-Sell layout that
            ' DoProcessinThread expects.
            If GrpByOpt = 0 Then
                strMsg = "<MarketDepthMessage Type=""MBO"" Symbol=""" & DepthSymbol & """ Market=""" & vbCrLf
                strMsg &= "<Buy>" & vbCrLf
                ' The response is split on CR, and elements 0, 1 and the last piece are not used
                ' as levels. Lines before the first whose first field contains "sell" are bids.
                ' Example: the pieces h1, h2, "buy,10.5,200,3", "sell,10.6,100,2" and an empty
                ' last piece give one bid and one offer.
                Dim lines() As String = response.Split(ControlChars.Cr)
                If lines.Length > 2 Then
                    Dim lineIndex As Integer
                    Dim sellStarted As Boolean = False
                    For lineIndex = 2 To lines.Length - 2
                        Dim fields() As String = lines(lineIndex).Split(","c)
                        If InStr(fields(0).ToLower(), "sell") > 0 And Not sellStarted Then
                            strMsg &= "</Buy>" & vbCrLf
                            strMsg &= "<Sell>" & vbCrLf
                            sellStarted = True
                        End If
                        ' Fields 1 to 3 are read by index, so a line with fewer than four
                        ' comma-separated fields raises an exception. The Catch below then ends
                        ' this poll before anything is processed.
                        strMsg = strMsg & "<DepthData col1=""" & fields(1) & """ col2=""" & fields(2) & """ col3=""" & fields(3) & """/>" & vbCrLf
                    Next
                    ' If no sell line was seen, the Sell section is still opened.
                    ' DoProcessinThread then finds both sections and shows an empty offer side.
                    If Not sellStarted Then strMsg &= "</Buy>" & vbCrLf & "<Sell>" & vbCrLf
                End If
                strMsg &= "</Sell>" & vbCrLf
                strMsg &= "</MarketDepthMessage>"
                ProcessMessage(strMsg)
            Else
                strMsg = "<MarketDepthMessage Type=""MBP"" Symbol=""" & DepthSymbol & """ Market=""" & vbCrLf
                strMsg &= "<Buy>" & vbCrLf
                Dim lines() As String = response.Split(ControlChars.Cr)
                If lines.Length > 2 Then
                    Dim lineIndex As Integer
                    Dim sellStarted As Boolean = False
                    For lineIndex = 2 To lines.Length - 2
                        Dim fields() As String = lines(lineIndex).Split(","c)
                        If InStr(fields(0).ToLower(), "sell") > 0 And Not sellStarted Then
                            strMsg &= "</Buy>" & vbCrLf
                            strMsg &= "<Sell>" & vbCrLf
                            sellStarted = True
                        End If
                        strMsg = strMsg & "<DepthData col1=""" & fields(1) & """ col2=""" & fields(2) & """ col3=""" & """/>" & vbCrLf
                    Next
                    If Not sellStarted Then strMsg &= "</Buy>" & vbCrLf & "<Sell>" & vbCrLf
                End If
                strMsg &= "</Sell>" & vbCrLf
                strMsg &= "</MarketDepthMessage>"
                ProcessMessage(strMsg)
                working = False
            End If
        Catch ex As Exception
            working = False
        End Try
        working = False
    End Sub

    ''' <summary>
    ''' Parses one depth message and updates the grids. It marshals itself onto UltraGrid1's thread,
    ''' then under a SyncLock either loads the bound tables directly and runs Calculate (first
    ''' message), or loads the shadow tables and lets CompareAndFormat merge them. It then groups
    ''' the parsed rows into per-price level tables. It returns early on a hidden control, empty
    ''' text, or a missing Buy or Sell tag.
    ''' </summary>
    Public Sub DoProcessinThread(ByVal strProcess As String)
        Try
            If Not Me.Visible Then Exit Sub
            If UltraGrid1.InvokeRequired Then
                UltraGrid1.Invoke(New Definitions.GeneralDelegate2(AddressOf DoProcessinThread), New Object() {strProcess})
            Else
                Try
                    Dim BidBars As New DSFullQ.BarColDataTable
                    Dim OfferBars As New DSFullQ.BarColDataTable
                    Console.WriteLine(strProcess)
                    SyncLock UltraGrid2
                        Dim rowIdx As Integer
                        If First_Time Then
                            BidDT.Clear()
                            OfferDT.Clear()
                            Try
                                If strProcess = "" Then Exit Sub
                                ' Attribute values are cut out by position. "Symbol=" is seven
                                ' characters, so i+7 is the opening quote and i+8 the first
                                ' character of the value, while j is the closing quote. Example:
                                ' with i = 31 and the value ABC, the text starts at 39, the
                                ' closing quote is at 42, and the length is 42 - 31 - 8 = 3.
                                i = InStr(1, strProcess, "Symbol=")
                                If i > 0 Then
                                    j = InStr(i + 8, strProcess, """")
                                    Symbol = Mid(strProcess, i + 8, j - i - 8)
                                End If
                                i = InStr(1, strProcess, "Market=")
                                If i > 0 Then
                                    j = InStr(i + 8, strProcess, """")
                                    strMarketSymbol = Mid(strProcess, i + 8, j - i - 8)
                                End If
                                ' Text before the Buy tag is dropped, so positions from here on
                                ' count from the start of the Buy section. i then marks the end of
                                ' the bid list.
                                i = InStr(1, strProcess, "<Buy>")
                                If i = 0 Then Exit Sub
                                strProcess = Mid(strProcess, i)
                                i = InStr(1, strProcess, "</Buy>")
                                j = 1
                                RowIndexB = 0
                                ' Walks the DepthData elements one at a time. j finds the next
                                ' element, k finds each attribute after it, and j moves to the
                                ' col3 position so the next search starts past this element. The
                                ' loop stops when no element is left or when the next one lies
                                ' beyond </Buy>, in the Sell section.
                                Do
                                    j = InStr(j, strProcess, "DepthData")
                                    If j > 0 And j < i Then
                                        RowIndexB += 1
                                        k = InStr(j, strProcess, "col1=")
                                        Col1 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                        k = InStr(j, strProcess, "col2=")
                                        ' The quantity is normalized through Val and the "#,0"
                                        ' format, so "1500" becomes "1,500". Commas are removed
                                        ' again wherever a number is needed, and the bar table
                                        ' stores the quantity in thousands (1.5).
                                        Col2 = Format(Val(Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)), "#,0")
                                        TotalB += Val(Col2)
                                        TotalVB += Val(Col2) * Val(Col1)
                                        k = InStr(j, strProcess, "col3=")
                                        Col3 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                        BidDT.Rows.Add()
                                        BidBars.AddBarColRow(Val(Col1), Val(Col2.Replace(",", "")) / 1000, 0, 0)
                                        ' The price is formatted with the ticker's precision, so
                                        ' 10.5 with precision 3 is stored as "10.500".
                                        Dim precision As Integer = Master.TickerIdVsPrecision(CInt(tickerId))
                                        BidDT.Rows(BidDT.Rows.Count - 1)(0) = FormatNumber(Val(Col1), precision)
                                        BidDT.Rows(BidDT.Rows.Count - 1)(1) = Col2
                                        BidDT.Rows(BidDT.Rows.Count - 1)(3) = Val(Col2.Replace(",", ""))
                                        ' A col3 value whose Val is 0, such as a broker code or
                                        ' "--", is kept as text; otherwise its number is stored.
                                        ' Calculate skips offer rows whose column 2 equals "--"
                                        ' when it looks for the largest quantity.
                                        BidDT.Rows(BidDT.Rows.Count - 1)(2) = IIf(Val(Col3) = 0, Col3, Val(Col3))
                                        j = k
                                    End If
                                Loop Until j = 0 Or j > i

                                ' The Sell section is searched for in the text already trimmed to
                                ' start at Buy. The text is then trimmed again, so i marks
                                ' </Sell>.
                                i = InStr(1, strProcess, "<Sell>")
                                If i = 0 Then Exit Sub
                                strProcess = Mid(strProcess, i)
                                i = InStr(1, strProcess, "</Sell>")
                                j = 1
                                RowIndexS = 0
                                Do
                                    j = InStr(j, strProcess, "DepthData")
                                    If j > 0 And j < i Then
                                        RowIndexS += 1
                                        k = InStr(j, strProcess, "col1=")
                                        Col1 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                        k = InStr(j, strProcess, "col2=")
                                        Col2 = Format(Val(Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)), "#,0")
                                        TotalS += Val(StripCommas(Col2))
                                        TotalVS += Val(StripCommas(Col2)) * Val(StripCommas(Col1))
                                        k = InStr(j, strProcess, "col3=")
                                        Col3 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                        OfferDT.Rows.Add()
                                        Dim precision As Integer = Master.TickerIdVsPrecision(CInt(tickerId))
                                        OfferBars.AddBarColRow(0, 0, Val(Col1), Val(Col2.Replace(",", "")) / 1000)
                                        OfferDT.Rows(OfferDT.Rows.Count - 1)(0) = FormatNumber(Val(Col1), precision)
                                        OfferDT.Rows(OfferDT.Rows.Count - 1)(1) = Col2
                                        OfferDT.Rows(OfferDT.Rows.Count - 1)(3) = Val(Col2.Replace(",", ""))
                                        OfferDT.Rows(OfferDT.Rows.Count - 1)(2) = IIf(Val(Col3) = 0, Col3, Val(Col3))
                                        j = k
                                    End If
                                Loop Until j = 0 Or j > i

                                i = RowIndexB
                                If RowIndexS > i Then i = RowIndexS
                                i += 1
                                ' This is cleared only after both sections are parsed. An early
                                ' Exit Sub or an exception leaves it True, so the next message is
                                ' again treated as a full load.
                                First_Time = False
                            Catch ex As Exception
                                Console.WriteLine(ex.ToString)
                            End Try
                            ' Runs even when parsing stopped partway, so the bars reflect whatever
                            ' rows were added.
                            Calculate()
                        Else
                            ' Later messages go into the shadow tables first. The bound tables
                            ' change only through CompareAndFormat, which highlights the
                            ' differences.
                            BidDT2.Rows.Clear()
                            OfferDT2.Rows.Clear()
                            If strProcess = "" Then Exit Sub
                            i = InStr(1, strProcess, "Symbol=")
                            If i > 0 Then
                                j = InStr(i + 8, strProcess, """")
                                Symbol = Mid(strProcess, i + 8, j - i - 8)
                            End If
                            i = InStr(1, strProcess, "Market=")
                            If i > 0 Then
                                j = InStr(i + 8, strProcess, """")
                                strMarketSymbol = Mid(strProcess, i + 8, j - i - 8)
                            End If
                            i = InStr(1, strProcess, "<Buy>")
                            If i = 0 Then Exit Sub
                            strProcess = Mid(strProcess, i)
                            i = InStr(1, strProcess, "</Buy>")
                            j = 1
                            RowIndexB = 0
                            Do
                                j = InStr(j, strProcess, "DepthData")
                                If j > 0 And j < i Then
                                    RowIndexB += 1
                                    k = InStr(j, strProcess, "col1=")
                                    Col1 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                    k = InStr(j, strProcess, "col2=")
                                    Col2 = Format(Val(Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)), "#,0")
                                    TotalB += Val(Col2)
                                    TotalVB += Val(Col2) * Val(Col1)
                                    k = InStr(j, strProcess, "col3=")
                                    Col3 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                    BidDT2.Rows.Add()
                                    Dim precision As Integer = Master.TickerIdVsPrecision(CInt(tickerId))
                                    BidDT2.Rows(BidDT2.Rows.Count - 1)(0) = FormatNumber(Val(Col1), precision)
                                    BidDT2.Rows(BidDT2.Rows.Count - 1)(1) = Col2
                                    BidDT2.Rows(BidDT2.Rows.Count - 1)(3) = Val(Col2.Replace(",", ""))
                                    BidDT2.Rows(BidDT2.Rows.Count - 1)(2) = IIf(Val(Col3) = 0, Col3, Val(Col3))
                                    j = k
                                End If
                            Loop Until j = 0 Or j > i

                            i = InStr(1, strProcess, "<Sell>")
                            If i = 0 Then Exit Sub
                            strProcess = Mid(strProcess, i)
                            i = InStr(1, strProcess, "</Sell>")
                            j = 1
                            RowIndexS = 0
                            Do
                                j = InStr(j, strProcess, "DepthData")
                                If j > 0 And j < i Then
                                    RowIndexS += 1
                                    k = InStr(j, strProcess, "col1=")
                                    Col1 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                    k = InStr(j, strProcess, "col2=")
                                    Col2 = Format(Val(Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)), "#,0")
                                    TotalS += Val(StripCommas(Col2))
                                    TotalVS += Val(StripCommas(Col2)) * Val(StripCommas(Col1))
                                    k = InStr(j, strProcess, "col3=")
                                    Col3 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                    OfferDT2.Rows.Add()
                                    OfferBars.AddBarColRow(0, 0, Val(Col1), Val(Col2.Replace(",", "")) / 1000)
                                    Dim precision As Integer = Master.TickerIdVsPrecision(CInt(tickerId))
                                    OfferDT2.Rows(OfferDT2.Rows.Count - 1)(0) = FormatNumber(Val(Col1), precision)
                                    OfferDT2.Rows(OfferDT2.Rows.Count - 1)(1) = Col2
                                    OfferDT2.Rows(OfferDT2.Rows.Count - 1)(3) = Val(Col2.Replace(",", ""))
                                    OfferDT2.Rows(OfferDT2.Rows.Count - 1)(2) = IIf(Val(Col3) = 0, Col3, Val(Col3))
                                    j = k
                                End If
                            Loop Until j = 0 Or j > i

                            i = RowIndexB
                            If RowIndexS > i Then i = RowIndexS
                            i += 1
                            CompareAndFormat()
                        End If

                        Dim combined As New DSFullQ.BarColDataTable
                        ' Groups parsed rows by price. For each row whose price is not yet in the
                        ' level table, all rows with that price are summed. Example: bid rows
                        ' (10.5, 1.5), (10.5, 0.5) and (10.4, 2) give levels (10.5, 2) and (10.4,
                        ' 2). Each total is rounded to the ticker precision.
                        Dim bidLevels As New DSFullQ.BarColDataTable
                        For i = 0 To BidBars.Rows.Count - 1
                            Try
                                Dim levelTotal As Double = 0
                                Dim found As Boolean = False
                                For levelIdx As Integer = 0 To bidLevels.Rows.Count - 1
                                    If Val(BidBars.Rows(i)(0)) = Val(bidLevels.Rows(levelIdx)(0)) Then
                                        found = True
                                        Exit For
                                    End If
                                Next
                                If Not found Then
                                    For rowIdx = 0 To BidBars.Rows.Count - 1
                                        If BidBars.Rows(i)(0) = BidBars.Rows(rowIdx)(0) Then levelTotal += Val(BidBars.Rows(rowIdx)(1).ToString().Replace(",", ""))
                                    Next
                                    Dim precision As Integer = Master.TickerIdVsPrecision(CInt(tickerId))
                                    bidLevels.AddBarColRow(CDbl(BidBars.Rows(i)(0)), Math.Round(levelTotal, precision), 0, 0)
                                End If
                            Catch ex As Exception
                                Console.WriteLine(ex.ToString)
                            End Try
                        Next

                        ' Offer levels are grouped the same way, keyed on column 2 (the ask price)
                        ' and summing column 3.
                        Dim offerLevels As New DSFullQ.BarColDataTable
                        For i = 0 To OfferBars.Rows.Count - 1
                            Try
                                Dim levelTotal As Double = 0
                                Dim found As Boolean = False
                                For levelIdx As Integer = 0 To offerLevels.Rows.Count - 1
                                    If OfferBars.Rows(i)(2) = offerLevels.Rows(levelIdx)(2) Then
                                        found = True
                                        Exit For
                                    End If
                                Next
                                If Not found Then
                                    For rowIdx = 0 To OfferBars.Rows.Count - 1
                                        If OfferBars.Rows(i)(2) = OfferBars.Rows(rowIdx)(2) Then levelTotal += Val(OfferBars.Rows(rowIdx)(3).ToString().Replace(",", ""))
                                    Next
                                    Dim precision As Integer = Master.TickerIdVsPrecision(CInt(tickerId))
                                    offerLevels.AddBarColRow(0, 0, Math.Round(OfferBars.Rows(i)(2), precision), levelTotal)
                                End If
                            Catch ex As Exception
                                Console.WriteLine(ex.ToString)
                            End Try
                        Next

                        ' Bid and offer levels are paired row by row into combined. When the bid
                        ' side has as many levels as the offer side, or at most one fewer, rows
                        ' are paired by index. If bids remain after that, the last offer level is
                        ' repeated beside them. Each pairing has its own Try, so a missing index
                        ' drops only that row.
                        If Not (bidLevels.Rows.Count < offerLevels.Rows.Count - 1) Then
                            For i = 0 To offerLevels.Rows.Count - 1
                                Try
                                    Dim precision As Integer = Master.TickerIdVsPrecision(CInt(tickerId))
                                    Dim bidPrice As String = FormatNumber(Val(bidLevels.Rows(i)(0)), precision)
                                    Dim askPrice As String = FormatNumber(Val(offerLevels.Rows(i)(2)), precision)
                                    combined.AddBarColRow(CDbl(bidPrice), CDbl(bidLevels.Rows(i)(1)), CDbl(askPrice), CDbl(offerLevels.Rows(i)(3)))
                                Catch ex As Exception
                                End Try
                            Next
                            If bidLevels.Rows.Count > offerLevels.Rows.Count - 1 Then
                                For i = offerLevels.Rows.Count To bidLevels.Rows.Count - 1
                                    Try
                                        Dim precision As Integer = Master.TickerIdVsPrecision(CInt(tickerId))
                                        Dim bidPrice As String = FormatNumber(Val(bidLevels.Rows(i)(0)), precision)
                                        Dim askPrice As String = FormatNumber(Val(offerLevels.Rows(offerLevels.Rows.Count - 1)(2)), precision)
                                        combined.AddBarColRow(CDbl(bidPrice), CDbl(bidLevels.Rows(i)(1)), CDbl(askPrice), CDbl(offerLevels.Rows(offerLevels.Rows.Count - 1)(3)))
                                    Catch ex As Exception
                                    End Try
                                Next
                            End If
                        Else
                            ' When there are clearly fewer bid levels, the pairing instead repeats
                            ' the last bid level beside the remaining offer levels.
                            For i = 0 To bidLevels.Rows.Count - 1
                                Try
                                    combined.AddBarColRow(CDbl(bidLevels.Rows(i)(0)), CDbl(bidLevels.Rows(i)(1)), CDbl(offerLevels.Rows(i)(2)), CDbl(offerLevels.Rows(i)(3)))
                                Catch ex As Exception
                                End Try
                            Next
                            If offerLevels.Rows.Count > bidLevels.Rows.Count - 1 Then
                                For i = bidLevels.Rows.Count - 1 To offerLevels.Rows.Count
                                    Try
                                        Dim precision As Integer = Master.TickerIdVsPrecision(CInt(tickerId))
                                        Dim bidPrice As String = FormatNumber(Val(bidLevels.Rows(bidLevels.Rows.Count - 1)(0)), precision)
                                        Dim askPrice As String = FormatNumber(Val(offerLevels.Rows(i)(2)), precision)
                                        combined.AddBarColRow(CDbl(bidPrice), CDbl(bidLevels.Rows(bidLevels.Rows.Count - 1)(1)), CDbl(askPrice), CDbl(offerLevels.Rows(i)(3)))
                                    Catch ex As Exception
                                    End Try
                                Next
                            End If
                        End If
                    End SyncLock
                Catch ex As Exception
                    Console.WriteLine(ex.ToString)
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Single entry point for both the socket and HTTP paths. Any exception that escapes
    ''' DoProcessinThread is swallowed here.
    ''' </summary>
    Private Sub ProcessMessage(ByVal strProcess As String)
        Try
            DoProcessinThread(strProcess)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sizes the progress bars in column 3 of both grids. It finds the largest quantity among the
    ''' bids and the non-"--" offers and uses it as every bar's Maximum. Each row's quantity, plus
    ''' the order count for GrpByOpt 0, becomes the bar text. Example: bid quantities 1,500 and 800
    ''' with an offer of 2,000 give a maximum of 2000.
    ''' </summary>
    Private Sub Calculate()
        Dim average As Double = 0
        Dim sum As Double = 0
        Dim n As Integer
        Dim maxBid As Double = 0
        Dim maxOffer As Double = 0
        Try
            If BidDT.Rows.Count = 0 Then
                EmptyBidFlag = True
            Else
                EmptyBidFlag = False
                For n = 0 To BidDT.Rows.Count - 1
                    ' Column 1 holds comma-formatted text, so commas are removed first; Val would
                    ' otherwise stop reading at the first comma.
                    maxBid = Math.Max(maxBid, Val(BidDT.Rows(n)(1).ToString().Replace(",", "")))
                Next
                average /= BidDT.Rows.Count
            End If
            average = 0
            sum = 0
            If OfferDT.Rows.Count = 0 Then
                EmptyOfferFlag = True
            Else
                EmptyOfferFlag = False
                For n = 0 To OfferDT.Rows.Count - 1
                    If OfferDT.Rows(n)(2) = "--" Then Continue For
                    maxOffer = Math.Max(maxOffer, Val(OfferDT.Rows(n)(1).ToString().Replace(",", "")))
                Next
                average /= OfferDT.Rows.Count
            End If
        Catch ex As Exception
        End Try
        ' Both grids share one maximum so bar lengths can be compared across the bid and offer
        ' sides.
        maxBid = Math.Max(maxBid, maxOffer)
        Try
            Dim u As Integer
            Dim offerBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
            For u = 0 To UltraGrid2.Rows.Count - 1
                Try
                    ' An existing editor on the cell is reused and restyled. A new progress bar is
                    ' created only for cells that have none.
                    If IsNothing(UltraGrid2.Rows(u).Cells(3).EditorComponent) Then
                        offerBar = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
                    Else
                        offerBar = CType(UltraGrid2.Rows(u).Cells(3).EditorComponent, Infragistics.Win.UltraWinProgressBar.UltraProgressBar)
                    End If
                    offerBar.FillAppearance.BackColor = Color.FromArgb(255, 253, 181, 188)
                    offerBar.FillAppearance.ForeColor = Color.Black
                    offerBar.FillAppearance.ThemedElementAlpha = CType(3, Alpha)
                    offerBar.UseOsThemes = DefaultableBoolean.False
                    offerBar.UseAppStyling = False
                    offerBar.Maximum = CInt(maxBid)
                    If GrpByOpt = 0 Then
                        offerBar.Text = UltraGrid2.Rows(u).Cells(1).Text & " (" & UltraGrid2.Rows(u).Cells(2).Text & ")"
                    Else
                        offerBar.Text = UltraGrid2.Rows(u).Cells(1).Text
                    End If
                    offerBar.Step = 1
                    ' For offers, column 3 holds the plain quantity and the bar's value matches
                    ' it. With a maximum of 2000, a 1,500 offer sets the bar to 1500 of 2000.
                    UltraGrid2.Rows(u).Cells(3).Value = Val(UltraGrid2.Rows(u).Cells(1).Value.Replace(",", ""))
                    offerBar.Value = CInt(Val(UltraGrid2.Rows(u).Cells(1).Value.Replace(",", "")))
                    UltraGrid2.Rows(u).Cells(3).EditorComponent = offerBar
                    offerBar.PerformLayout()
                Catch ex As Exception
                End Try
            Next
            For rowNo As Integer = 0 To UltraGrid1.Rows.Count - 1
                Try
                    Dim bidBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
                    If IsNothing(UltraGrid1.Rows(rowNo).Cells(3).EditorComponent) Then
                        bidBar = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
                    Else
                        bidBar = CType(UltraGrid1.Rows(rowNo).Cells(3).EditorComponent, Infragistics.Win.UltraWinProgressBar.UltraProgressBar)
                    End If
                    ' Bid bars take the row or alternate-row background as their fill color,
                    ' depending on row parity, so they match the grid's row striping.
                    If rowNo Mod 2 <> 0 Then
                        bidBar.FillAppearance.BackColor = UltraGrid1.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor
                    Else
                        bidBar.FillAppearance.BackColor = UltraGrid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColor
                    End If
                    bidBar.FillAppearance.ForeColor = Color.Black
                    bidBar.Maximum = CInt(maxBid)
                    bidBar.Step = 1
                    If GrpByOpt = 0 Then
                        bidBar.Text = UltraGrid1.Rows(rowNo).Cells(1).Text & " (" & UltraGrid1.Rows(rowNo).Cells(2).Text & ")"
                    Else
                        bidBar.Text = UltraGrid1.Rows(rowNo).Cells(1).Text
                    End If
                    ' For bids, column 3 stores the distance to the maximum instead. With a
                    ' maximum of 2000, a 1,500 bid stores 500.
                    UltraGrid1.Rows(rowNo).Cells(3).Value = maxBid - Val(UltraGrid1.Rows(rowNo).Cells(1).Text.Replace(",", ""))
                    bidBar.UseAppStyling = False
                    bidBar.Appearance.ForeColor = Color.White
                    ' This background is part of the cell appearance that ResetCells clears, which
                    ' is why ResetCells calls Calculate again afterwards.
                    UltraGrid1.Rows(rowNo).Cells(3).Appearance.BackColor = Color.FromArgb(255, 205, 250, 143)
                    UltraGrid1.Rows(rowNo).Cells(3).EditorComponent = bidBar
                    bidBar.PerformLayout()
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes the stream socket. Unlike DisconnectMe, it lets any exception from Close propagate to
    ''' the caller.
    ''' </summary>
    Public Sub disableALL()
        Winsock1.Close()
    End Sub

    ''' <summary>
    ''' Merges the shadow tables into the bound ones after a later message. It first makes each
    ''' bound table the same length as its shadow, then compares price and quantity row by row. Any
    ''' changed value is copied and highlighted: pink for a higher new value, light green for a
    ''' lower one. Broker values are copied without comparison. Calculate runs in Finally, so the
    ''' bars update even if the merge fails.
    ''' </summary>
    Private Sub CompareAndFormat()
        ' An empty shadow table clears the bound table before the length loop starts.
        If BidDT2.Rows.Count = 0 Then BidDT.Rows.Clear()
        If OfferDT2.Rows.Count = 0 Then OfferDT.Rows.Clear()
        Dim n As Integer
        Do Until BidDT.Rows.Count = BidDT2.Rows.Count
            Console.WriteLine(BidDT.Rows.Count & " Vs " & BidDT2.Rows.Count)
            Try
                ' Example: bound 3 rows and shadow 5 means shadow rows 3 and 4 are appended whole.
                ' Bound 5 and shadow 3 means rows 4 and then 3 are removed, working from the end
                ' so the remaining indexes stay valid.
                If BidDT2.Rows.Count > BidDT.Rows.Count Then
                    Dim startRow As Integer = BidDT.Rows.Count
                    If startRow < 0 Then startRow = 0
                    For n = startRow To BidDT2.Rows.Count - 1
                        BidDT.Rows.Add(BidDT2.Rows(n).ItemArray)
                    Next
                ElseIf BidDT2.Rows.Count < BidDT.Rows.Count Then
                    Dim fromRow As Integer = BidDT2.Rows.Count
                    Dim toRow As Integer = BidDT.Rows.Count - 1
                    If fromRow < 0 Then fromRow = 0
                    If toRow < 0 Then toRow = 0
                    For n = toRow To fromRow Step -1
                        BidDT.Rows.RemoveAt(n)
                    Next
                End If
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try
        Loop
        Try
            For n = 0 To BidDT2.Rows.Count - 1
                ' Appended rows can hold DBNull, which is replaced by 0 so the numeric comparison
                ' sees a number.
                If IsDBNull(BidDT.Rows(n)(0)) Then BidDT.Rows(n)(0) = 0
                ' Example: a bound price of "10.50" and a new price of "10.60" compare as 10.5 <
                ' 10.6, so the new text is copied and the cell turns bold on pink. Equal values
                ' leave the cell and its appearance untouched.
                If NumOf(BidDT.Rows(n)(0)) < NumOf(BidDT2.Rows(n)(0)) Then
                    BidDT.Rows(n)(0) = BidDT2.Rows(n)(0)
                    UltraGrid1.Rows(n).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid1.Rows(n).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                    UltraGrid1.Rows(n).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                ElseIf NumOf(BidDT.Rows(n)(0)) > NumOf(BidDT2.Rows(n)(0)) Then
                    BidDT.Rows(n)(0) = BidDT2.Rows(n)(0)
                    UltraGrid1.Rows(n).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid1.Rows(n).Cells(0).Appearance.BackColor = Color.LightGreen
                    UltraGrid1.Rows(n).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                End If
                ' A quantity change also highlights column 3, the bar cell, and gives it a black
                ' border. Timer1's ResetCells clears all these highlights on its next tick.
                If NumOf(BidDT.Rows(n)(1)) < NumOf(BidDT2.Rows(n)(1)) Then
                    BidDT.Rows(n)(1) = BidDT2.Rows(n)(1)
                    UltraGrid1.Rows(n).Cells(1).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid1.Rows(n).Cells(1).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                    UltraGrid1.Rows(n).Cells(1).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid1.Rows(n).Cells(3).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid1.Rows(n).Cells(3).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                    UltraGrid1.Rows(n).Cells(3).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid1.Rows(n).Cells(3).Appearance.BorderColor = Color.Black
                ElseIf NumOf(BidDT.Rows(n)(1)) > NumOf(BidDT2.Rows(n)(1)) Then
                    BidDT.Rows(n)(1) = BidDT2.Rows(n)(1)
                    UltraGrid1.Rows(n).Cells(1).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid1.Rows(n).Cells(1).Appearance.BackColor = Color.LightGreen
                    UltraGrid1.Rows(n).Cells(1).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid1.Rows(n).Cells(3).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid1.Rows(n).Cells(3).Appearance.BackColor = Color.LightGreen
                    UltraGrid1.Rows(n).Cells(3).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid1.Rows(n).Cells(3).Appearance.BorderColor = Color.Black
                End If
                BidDT.Rows(n)(2) = BidDT2.Rows(n)(2)
            Next

            Try
                ' Offers are resized the same way as bids. Exceptions are logged, and the offer
                ' comparisons below still run.
                Do Until OfferDT.Rows.Count = OfferDT2.Rows.Count
                    Console.WriteLine(OfferDT.Rows.Count & " Vs " & OfferDT2.Rows.Count)
                    Try
                        If OfferDT2.Rows.Count > OfferDT.Rows.Count Then
                            Dim startRow As Integer = OfferDT.Rows.Count
                            If startRow < 0 Then startRow = 0
                            For n = startRow To OfferDT2.Rows.Count - 1
                                OfferDT.Rows.Add(OfferDT2.Rows(n).ItemArray)
                            Next
                        ElseIf OfferDT2.Rows.Count < OfferDT.Rows.Count Then
                            Dim fromRow As Integer = OfferDT2.Rows.Count
                            Dim toRow As Integer = OfferDT.Rows.Count - 1
                            If fromRow < 0 Then fromRow = 0
                            If toRow < 0 Then toRow = 0
                            For n = toRow To fromRow Step -1
                                OfferDT.Rows.RemoveAt(n)
                            Next
                        End If
                    Catch ex As Exception
                        Console.WriteLine(ex.ToString)
                    End Try
                Loop
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try

            For n = 0 To OfferDT2.Rows.Count - 1
                If IsDBNull(OfferDT.Rows(n)(0)) Then OfferDT.Rows(n)(0) = 0
                If NumOf(OfferDT.Rows(n)(0)) < NumOf(OfferDT2.Rows(n)(0)) Then
                    OfferDT.Rows(n)(0) = OfferDT2.Rows(n)(0)
                    UltraGrid2.Rows(n).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid2.Rows(n).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                    UltraGrid2.Rows(n).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                ElseIf NumOf(OfferDT.Rows(n)(0)) > NumOf(OfferDT2.Rows(n)(0)) Then
                    OfferDT.Rows(n)(0) = OfferDT2.Rows(n)(0)
                    UltraGrid2.Rows(n).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid2.Rows(n).Cells(0).Appearance.BackColor = Color.LightGreen
                    UltraGrid2.Rows(n).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                End If
                If NumOf(OfferDT.Rows(n)(1)) < NumOf(OfferDT2.Rows(n)(1)) Then
                    OfferDT.Rows(n)(1) = OfferDT2.Rows(n)(1)
                    UltraGrid2.Rows(n).Cells(1).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid2.Rows(n).Cells(1).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                    UltraGrid2.Rows(n).Cells(1).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid2.Rows(n).Cells(3).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid2.Rows(n).Cells(3).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                    UltraGrid2.Rows(n).Cells(3).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid2.Rows(n).Cells(3).Appearance.BorderColor = Color.Black
                ElseIf NumOf(OfferDT.Rows(n)(1)) > NumOf(OfferDT2.Rows(n)(1)) Then
                    OfferDT.Rows(n)(1) = OfferDT2.Rows(n)(1)
                    UltraGrid2.Rows(n).Cells(1).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid2.Rows(n).Cells(1).Appearance.BackColor = Color.LightGreen
                    UltraGrid2.Rows(n).Cells(1).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid2.Rows(n).Cells(3).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid2.Rows(n).Cells(3).Appearance.BackColor = Color.LightGreen
                    UltraGrid2.Rows(n).Cells(3).Appearance.FontData.Bold = DefaultableBoolean.True
                    UltraGrid2.Rows(n).Cells(3).Appearance.BorderColor = Color.Black
                End If
                OfferDT.Rows(n)(2) = OfferDT2.Rows(n)(2)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        Finally
            Calculate()
        End Try
    End Sub

    ''' <summary>
    ''' Val stops at the first comma, so Val("1,500") is 1; removing commas first gives 1500. A
    ''' DBNull value becomes empty text and yields 0.
    ''' </summary>
    Private Function NumOf(ByVal v As Object) As Double
        Return Val(v.ToString().Replace(",", ""))
    End Function

    ''' <summary>
    ''' Returns its argument unchanged, typed as Object. The callers pass the result to Val.
    ''' </summary>
    Public Function StripCommas(ByVal str As String) As Object
        Return str
    End Function

    ''' <summary>
    ''' Stripes UltraGrid1 rows: even indexes get Gainsboro and odd indexes White.
    ''' </summary>
    Private Sub ColorGrid()
        Dim n As Integer
        For n = 0 To UltraGrid1.Rows.Count - 1
            If n Mod 2 = 0 Then
                UltraGrid1.Rows(n).Appearance.BackColor = Color.Gainsboro
            Else
                UltraGrid1.Rows(n).Appearance.BackColor = Color.White
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the change highlights while the control is visible. This timer's interval decides how
    ''' long a CompareAndFormat highlight stays on screen.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If Not Me.Visible Then Exit Sub
            ResetCells()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resets the appearance of all four cells in every row of both grids. Calculate then runs
    ''' again because the bid bar cell's background was part of what was reset.
    ''' </summary>
    Private Sub ResetCells()
        Dim n As Integer
        For n = 0 To UltraGrid1.Rows.Count - 1
            UltraGrid1.Rows(n).Cells(0).Appearance.Reset()
            UltraGrid1.Rows(n).Cells(1).Appearance.Reset()
            UltraGrid1.Rows(n).Cells(2).Appearance.Reset()
            UltraGrid1.Rows(n).Cells(3).Appearance.Reset()
        Next
        For n = 0 To UltraGrid2.Rows.Count - 1
            UltraGrid2.Rows(n).Cells(0).Appearance.Reset()
            UltraGrid2.Rows(n).Cells(1).Appearance.Reset()
            UltraGrid2.Rows(n).Cells(2).Appearance.Reset()
            UltraGrid2.Rows(n).Cells(3).Appearance.Reset()
        Next
        Calculate()
    End Sub

    ''' <summary>
    ''' Waits one second on the calling thread, then restarts initialization with the last symbol
    ''' and ticker id.
    ''' </summary>
    Private Sub Winsock1_Error(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent)
        System.Threading.Thread.Sleep(1000)
        Initlize(mysym, myid)
    End Sub

    ''' <summary>
    ''' Closes the socket and ignores any exception from doing so.
    ''' </summary>
    Public Sub DisconnectMe()
        Try
            Winsock1.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MDP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Public Sub New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Adds the hidden Total column, computed as [Bid] * [QTY], that the bid price summary divides.
    ''' The band switches to column layout with resizable labels, and every column, Total included,
    ''' gets a 20-pixel-high header label as wide as the column.
    ''' </summary>
    Private Sub UltraGrid1_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        e.Layout.Override.SelectTypeRow = SelectType.None

        e.Layout.Bands(0).Columns.Add("Total")
        e.Layout.Bands(0).Columns("Total").Formula = "[Bid] * [QTY]"
        e.Layout.Bands(0).Columns("Total").Hidden = True


        UltraGrid1.DisplayLayout.Bands(0).RowLayoutStyle = RowLayoutStyle.ColumnLayout

        UltraGrid1.DisplayLayout.Bands(0).Override.AllowRowLayoutLabelSizing = RowLayoutSizing.Both

        Dim col As UltraGridColumn
        Dim labelHeight As Integer
        Dim layout As UltraGridLayout
        Dim oride As UltraGridOverride
        Dim enumerator As Infragistics.Win.UltraWinGrid.ColumnEnumerator = UltraGrid1.DisplayLayout.Bands(0).Columns.GetEnumerator()
        Do While enumerator.MoveNext()
            col = CType(enumerator.Current, UltraGridColumn)
            labelHeight = 20
            col.RowLayoutColumnInfo.MinimumLabelSize = New Size(1, 1)
            col.RowLayoutColumnInfo.PreferredLabelSize = New Size(col.Width, labelHeight)
            col.RowLayoutColumnInfo.ActualLabelSize = New Size(col.Width, labelHeight)
        Loop
        layout = e.Layout
        oride = layout.Override
        layout.CaptionAppearance.FontData.Bold = DefaultableBoolean.True

    End Sub

    Private Sub UltraGrid1_InitializeRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid1.InitializeRow

    End Sub

    ''' <summary>
    ''' "ar" turns the form right-to-left and sets the localized captions. Any other value sets
    ''' English captions, left-to-right layout and the label text. Errors, such as columns that
    ''' don't exist yet, are ignored.
    ''' </summary>
    Private Sub ChangeLanguage(ByVal lang2 As String)
        Try
            If lang2 = "ar" Then
                Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "السعر"
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"

                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "السعر"
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"
            Else
                UltraLabel1.Text = "Bid                                          Offer"
                UltraLabel1.RightToLeft = Windows.Forms.RightToLeft.No
                Me.RightToLeft = Windows.Forms.RightToLeft.No
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Price"
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "qty"
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Broker"

                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Price"
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "qty"
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Broker"

            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Drives the polling fallback. It does nothing when myparentmod is 2, the control is hidden,
    ''' or a poll is already running. If the stream is marked active but both grids are empty, the
    ''' depth request is repeated through Initlize. A worker thread then runs getMDPFromAPI, which
    ''' returns at once while streaming.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If myparentmod = 2 Then Exit Sub
        If Not Me.Visible Then Exit Sub
        If working Then Exit Sub
        ' Set here on the UI thread and cleared by getMDPFromAPI on the worker thread, so at most
        ' one poll runs at a time.
        working = True
        If UltraGrid1.Rows.Count = 0 And UltraGrid2.Rows.Count = 0 And isStream = True Then
            Initlize(mysym, myid)
        End If
        Dim workerThread As Thread = New Thread(AddressOf getMDPFromAPI)


        workerThread.Start()
    End Sub
    ''' <summary>
    ''' On a close event the stream is marked inactive, which lets Timer2 polling resume. The
    ''' handler then blocks the UI thread for two seconds and reconnects; authentication follows
    ''' from the connect event.
    ''' </summary>
    Private Sub Winsock1_onDisconnect() Handles Winsock1.CloseEvent


        isStream = False
        UltraLabel1.Appearance.BackColor = Color.Red

        System.Threading.Thread.Sleep(2000)

        Winsock1.Close()
        Winsock1.Connect(Master.StreamServer, Master.StreamPort)

    End Sub

    ''' <summary>
    ''' Same reconnect sequence as the close handler, except that it does nothing when myparentmod
    ''' is 2.
    ''' </summary>
    Private Sub Winsock1_Error1(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles Winsock1.Error
        If myparentmod = 2 Then Exit Sub
        isStream = False

        UltraLabel1.Appearance.BackColor = Color.Red
        System.Threading.Thread.Sleep(2000)

        Winsock1.Close()
        Winsock1.Connect(Master.StreamServer, Master.StreamPort)

    End Sub

    Private Sub Winsock1_onDisconnect(ByVal sender As Object, ByVal e As System.EventArgs) Handles Winsock1.CloseEvent
    End Sub

    Private Sub Winsock1_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Winsock1.ConnectEvent
    End Sub


    Private Sub UltraCalcManager1_FormulaCalculationError(ByVal sender As Object, ByVal e As Infragistics.Win.CalcEngine.FormulaCalculationErrorEventArgs) Handles UltraCalcManager1.FormulaCalculationError

    End Sub

    Private Sub UltraCalcManager1_FormulaSyntaxError(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinCalcManager.FormulaSyntaxErrorEventArgs) Handles UltraCalcManager1.FormulaSyntaxError

    End Sub

    Private Sub UltraCalcManager1_ValueDirtied(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinCalcManager.ValueDirtiedEventArgs) Handles UltraCalcManager1.ValueDirtied

    End Sub

    ''' <summary>
    ''' Adds the offer grid's average price summary: the sum of the hidden Total ([Ask] * [Shares])
    ''' over the sum of Shares. Shares can serve as the weight because offer column 3 holds the
    ''' numeric quantity. The format "#,##0.00#" shows two or three decimals, so 1234.5678 appears
    ''' as 1,234.568.
    ''' </summary>
    Private Sub BuildCurrencySummaryask(ByVal name As String, ByVal col As Infragistics.Win.UltraWinGrid.UltraGridColumn)

        Dim Summary As Infragistics.Win.UltraWinGrid.SummarySettings = UltraGrid2.DisplayLayout.Bands(0).Summaries.Add(name, "sum([Total]) / sum([Shares]) ")
        Summary.SummaryPositionColumn = col
        Summary.SummaryPosition = CType(3, Infragistics.Win.UltraWinGrid.SummaryPosition)
        Summary.Appearance.FontData.Bold = DefaultableBoolean.True
        Summary.Appearance.ForeColor = Color.Black
        Summary.Appearance.TextHAlign = HAlign.Right
        Summary.DisplayFormat = "{0:#,##0.00#}"
        Summary.Appearance.TextHAlign = HAlign.Center
        Summary.Appearance.TextVAlign = VAlign.Middle
        Summary.Appearance.BackColor = Color.White
        Summary.Appearance.BorderColor = Color.Black
    End Sub


    ''' <summary>
    ''' Sums the column passed in (column 1, the hidden quantity) but finally places the total under
    ''' column 3, the visible bar column. "#,##0" shows whole numbers with thousands separators.
    ''' </summary>
    Private Sub BuildCurrencySummaryshares(ByVal name As String, ByVal col As Infragistics.Win.UltraWinGrid.UltraGridColumn)

        Dim Summary As Infragistics.Win.UltraWinGrid.SummarySettings = UltraGrid2.DisplayLayout.Bands(0).Summaries.Add(name, Infragistics.Win.UltraWinGrid.SummaryType.Sum, col)

        Summary.SummaryPositionColumn = col
        Summary.SummaryPosition = CType(3, Infragistics.Win.UltraWinGrid.SummaryPosition)
        Summary.Appearance.FontData.Bold = DefaultableBoolean.True
        Summary.Appearance.ForeColor = Color.Black
        Summary.Appearance.TextHAlign = HAlign.Right
        Summary.DisplayFormat = "{0:#,##0}"
        Summary.Appearance.TextHAlign = HAlign.Center
        Summary.Appearance.TextVAlign = VAlign.Middle

        Summary.Appearance.BackColor = Color.White
        Summary.SummaryPositionColumn = UltraGrid2.DisplayLayout.Bands(0).Columns(3)
        Summary.Appearance.BorderColor = Color.Black
    End Sub


    ''' <summary>
    ''' Bid version of the average price summary. It is weighted by QTY rather than Shares because
    ''' Calculate sets bid column 3 to the distance from the largest quantity, not to the quantity
    ''' itself.
    ''' </summary>
    Private Sub BuildCurrencySummaryask2(ByVal name As String, ByVal col As Infragistics.Win.UltraWinGrid.UltraGridColumn)

        Dim Summary As Infragistics.Win.UltraWinGrid.SummarySettings = UltraGrid1.DisplayLayout.Bands(0).Summaries.Add(name, "sum([Total]) / sum([QTY]) ")
        Summary.SummaryPositionColumn = col
        Summary.SummaryPosition = CType(3, Infragistics.Win.UltraWinGrid.SummaryPosition)
        Summary.Appearance.FontData.Bold = DefaultableBoolean.True
        Summary.Appearance.ForeColor = Color.Black
        Summary.Appearance.TextHAlign = HAlign.Right
        Summary.DisplayFormat = "{0:#,##0.00#}"
        Summary.Appearance.TextHAlign = HAlign.Center
        Summary.Appearance.TextVAlign = VAlign.Middle
        Summary.Appearance.BackColor = Color.White
        Summary.Appearance.BorderColor = Color.Black
    End Sub


    ''' <summary>
    ''' Bid quantity total, built like the offer total and also shown under column 3.
    ''' </summary>
    Private Sub BuildCurrencySummaryshares1(ByVal name As String, ByVal col As Infragistics.Win.UltraWinGrid.UltraGridColumn)

        Dim Summary As Infragistics.Win.UltraWinGrid.SummarySettings = UltraGrid1.DisplayLayout.Bands(0).Summaries.Add(name, Infragistics.Win.UltraWinGrid.SummaryType.Sum, col)
        Summary.SummaryPositionColumn = col
        Summary.SummaryPosition = CType(3, Infragistics.Win.UltraWinGrid.SummaryPosition)
        Summary.Appearance.FontData.Bold = DefaultableBoolean.True
        Summary.Appearance.ForeColor = Color.Black
        Summary.Appearance.TextHAlign = HAlign.Right
        Summary.DisplayFormat = "{0:#,##0}"
        Summary.Appearance.TextHAlign = HAlign.Center
        Summary.Appearance.TextVAlign = VAlign.Middle
        Summary.Appearance.BackColor = Color.White
        Summary.SummaryPositionColumn = UltraGrid1.DisplayLayout.Bands(0).Columns(3)
        Summary.Appearance.BorderColor = Color.Black
    End Sub

    ''' <summary>
    ''' Offer version of UltraGrid1_InitializeLayout, with the hidden Total computed as [Ask] *
    ''' [Shares]. It does not turn off row selection.
    ''' </summary>
    Private Sub UltraGrid2_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid2.InitializeLayout
        e.Layout.Bands(0).Columns.Add("Total")
        e.Layout.Bands(0).Columns("Total").Formula = "[Ask] * [Shares]"
        e.Layout.Bands(0).Columns("Total").Hidden = True

        UltraGrid2.DisplayLayout.Bands(0).RowLayoutStyle = RowLayoutStyle.ColumnLayout

        UltraGrid2.DisplayLayout.Bands(0).Override.AllowRowLayoutLabelSizing = RowLayoutSizing.Both

        Dim layout As UltraGridLayout
        Dim oride As UltraGridOverride
        layout = e.Layout
        oride = layout.Override

        layout.CaptionAppearance.FontData.Bold = DefaultableBoolean.True

        Dim col As UltraGridColumn
        Dim labelHeight As Integer

        Dim enumerator As Infragistics.Win.UltraWinGrid.ColumnEnumerator = UltraGrid2.DisplayLayout.Bands(0).Columns.GetEnumerator()
        Do While enumerator.MoveNext()
            col = CType(enumerator.Current, UltraGridColumn)
            labelHeight = 20
            col.RowLayoutColumnInfo.MinimumLabelSize = New Size(1, 1)
            col.RowLayoutColumnInfo.PreferredLabelSize = New Size(col.Width, labelHeight)
            col.RowLayoutColumnInfo.ActualLabelSize = New Size(col.Width, labelHeight)
        Loop
    End Sub
End Class
End Namespace
