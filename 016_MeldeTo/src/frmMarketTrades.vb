' Shows a live feed of trades for one chosen market. The user picks a market in the combo box,
' cmdSubmit_Click resolves it into mymkt, and DoLookup subscribes ExtraWL to the connection
' manager's WatchlistData event. ExtraWL filters each update by market and queues a RowData copy
' onto the UI thread, where ActionProcessRow turns the growth in a symbol's cumulative volume into
' a new top row of the grid, or a chart point through updatechart for index tickers. HTbl and
' PriceHashTable hold each symbol's last volume and price and are emptied on every submit, so the
' first update per symbol only seeds them. A Winsock path (DataArrival, ProcessMessage) parses raw
' "<row " messages into MkP rows, with Mtrades as its per-alias baseline.
Option Compare Text
Imports CookComputing.XmlRpc
Imports AxMSWinsockLib
Imports System.Windows.Forms.DataVisualization.Charting
Namespace Global.CYBENIX
Partial Public Class frmMarketTrades
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Baseline trade count and cumulative volume of the symbol being processed; the methods that
    ''' read them load them first, so they carry nothing from one update to the next.
    ''' </summary>
    Public LastTrades, LastOverallQty As Long
    ''' <summary>
    ''' Characters received since the last NUL, CR or LF. DataArrival keeps appending across calls,
    ''' so a message split over several packets is reassembled before ProcessMessage sees it.
    ''' </summary>
    Dim WinsockMessageQ As String

    ''' <summary>
    ''' Mtrades keeps one baseline row per alias, with columns 1 and 2 read as trade count and
    ''' volume; MkP holds the rows bound to the grid. DoLookup clears both.
    ''' </summary>
    Dim ds As New MpTrades

    ''' <summary>
    ''' Row index that ProcessMessage advances per added row; ActionProcessRow zeroes it on the
    ''' first listed row and pulls it back to 195 once it reaches 199.
    ''' </summary>
    Dim LastSelectedRow As Integer

    Dim LookupTickerID As Integer

    ''' <summary>
    ''' When set before the form is shown, Shown selects mymkt in the combo and submits it, and
    ''' SelectedIndexChanged clears the flag instead of unsubscribing.
    ''' </summary>
    Public OutCalled As Boolean

    ''' <summary>
    ''' Ticker id to last price as a Double, used to colour the price cell against the previous
    ''' value; emptied on each submit.
    ''' </summary>
    Private PriceHashTable As Hashtable = New Hashtable()
    ''' <summary>
    ''' Set back to True on each user change of market; ActionProcessRow uses it once to zero
    ''' LastSelectedRow.
    ''' </summary>
    Dim firstTime As Boolean = True

    Private dv As DataView = New DataView()
    ''' <summary>
    ''' Trimmed symbol to its last cumulative volume. A key being present means the symbol's
    ''' baseline is seeded, and only then is a volume change computed.
    ''' </summary>
    Private HTbl As System.Collections.Hashtable = New System.Collections.Hashtable()

    ''' <summary>
    ''' Market code with all spaces removed, set by cmdSubmit_Click; ExtraWL keeps an update when
    ''' this text occurs inside the update's market string.
    ''' </summary>
    Public mymkt As String


    ''' <summary>
    ''' True until updatechart stores its first point. Nothing here sets it back, so every later
    ''' point is compared with the last stored row.
    ''' </summary>
    Public first As Boolean = True
    ''' <summary>
    ''' Snapshot of one watchlist update, all as strings. As a structure passed ByVal, each queued
    ''' UI call gets its own copy.
    ''' </summary>
    Public Structure RowData
        Dim symbol As String
        Dim SymbolAlias As String
        Dim desc As String
        Dim pClose As String
        Dim High As String
        Dim Low As String
        Dim Bid As String
        Dim BidVol As String
        Dim Offer As String
        Dim OfferVol As String
        Dim cPrice As String
        Dim Trades As String
        Dim Percent As String
        Dim mVolume As String
        Dim mValue As String
        Dim vChange As String
        Dim TickerId As String
        Dim AvgPrice As String
        Dim Shares As String
        Dim avgCost As String
    End Structure

    ''' <summary>
    ''' One chart point, handed to updatechart as the thread start argument.
    ''' </summary>
    Public Structure chart
        Dim time As Date
        Dim price As Double
    End Structure

    ''' <summary>
    ''' Parameterless delegate that doall uses to re-run itself on the combo box's thread.
    ''' </summary>
    Public Delegate Sub FileListDelegat()
    ''' <summary>
    ''' Clears both tables and binds the grid to the now empty MkP table, allowing only single
    ''' whole-row selection.
    ''' </summary>
    Public Sub DoLookup()
        ds.Mtrades.Clear()
        ds.MkP.Clear()
        Igrid1.DataSource = ds.MkP
        Igrid1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Igrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Igrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single

        ' Both dates are formatted as short-date strings, so only the day counts; with a past date
        ' picked, no market is added and the grid stays empty.
        If FormatDateTime(DateTimePicker1.Value, DateFormat.ShortDate) = FormatDateTime(Date.Now.Date, DateFormat.ShortDate) Then

            Definitions.objfrmConnectionManager.addMarket(mymkt)
            ' Removing before adding keeps a single subscription even when submit is pressed
            ' repeatedly; otherwise ExtraWL would run once per press for every update.
            RemoveHandler Definitions.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
            AddHandler Definitions.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
        End If
    End Sub


    ''' <summary>
    ''' Runs on whatever thread raises WatchlistData, so it touches no controls. It copies the
    ''' fields ActionProcessRow needs into RowData and queues that work on the form's thread;
    ''' parameters such as max, min, l52, h52 and open are not kept.
    ''' </summary>
    Public Sub ExtraWL(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal Mkt As String, ByVal shares As String, ByVal avgcost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String)

        ' Binary comparison makes this substring test case-sensitive despite Option Compare Text.
        ' With mymkt "ABC", Mkt "ABC" or "XABC" passes but "abc" does not; an empty mymkt drops
        ' every update.
        If mymkt <> "" AndAlso InStr(Mkt, mymkt, Microsoft.VisualBasic.CompareMethod.Binary) > 0 Then

            Dim MyRw As RowData
            MyRw.avgCost = avgcost
            MyRw.AvgPrice = AvgPrice
            MyRw.Bid = Bid
            MyRw.BidVol = BidVol
            MyRw.cPrice = cPrice
            MyRw.desc = strDesc
            MyRw.High = High
            MyRw.Low = Low
            MyRw.mValue = mValue
            MyRw.mVolume = mVolume
            MyRw.Offer = Offer
            MyRw.OfferVol = OfferVol
            MyRw.pClose = pClose
            MyRw.Percent = Percent
            MyRw.Shares = shares
            MyRw.symbol = strSymbol
            MyRw.SymbolAlias = strSymbolAlias
            ' The Integer ticker id is stored as a string here and turned back with CInt in
            ' ActionProcessRow.
            MyRw.TickerId = TickerID
            MyRw.Trades = Trades
            MyRw.vChange = vChange

            ' BeginInvoke returns at once. If it throws, for instance when the form has no window
            ' handle, the exception is swallowed and that update is lost.
            Try
                Me.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), MyRw)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The first update for a symbol only seeds HTbl with its volume and
    ''' PriceHashTable with its price. Later updates become a grid row for the volume traded since
    ''' the last listed update, or a chart point for index tickers.
    ''' </summary>
    Public Sub ActionProcessRow(ByVal Rw As RowData)
        ' Keeps its value across calls and fills column 5 of each new row, rising by 4 per listed
        ' row through the two steps of 2 below.
        Static adr As Integer
        Try
            ' Serialises use of the shared tables with any other code that locks ds; Exit Sub
            ' inside the block still releases the lock.
            SyncLock ds
                If HTbl.ContainsKey(Trim(Rw.symbol)) Then

                    ' Alias and description come from the Definitions lookups by ticker id, not
                    ' from the update; a missing description, or one shorter than two characters,
                    ' drops the update.
                    Rw.SymbolAlias = Definitions.TIDVSSymbol.Item(Rw.TickerId)
                    Rw.desc = Definitions.TidVsDesc.Item(CInt(Rw.TickerId))
                    If Rw.desc Is Nothing Then Exit Sub

                    If Rw.desc.Length < 2 Then Exit Sub

                    LastOverallQty = HTbl.Item(Trim(Rw.symbol))
                    Dim RowS(5) As String
                    ' Time is shifted by DiffTime minutes. "HH" is the 24-hour clock, so 14:05:00
                    ' shows as 14:05:00.
                    RowS(0) = Format(Now.AddMinutes(DiffTime), "HH:mm:ss")
                    RowS(1) = Rw.cPrice
                    ' Example: HTbl holds 1000 and mVolume is "1,250", so 1250 - 1000 = 250 is
                    ' shown as "250"; equal volumes give 0, which "#,###" formats as an empty
                    ' string.
                    RowS(2) = Format(Val(StripCommas(Rw.mVolume)) - LastOverallQty, "#,###")
                    RowS(3) = Rw.SymbolAlias
                    RowS(4) = Rw.desc

                    ' Val reads only up to the first non-numeric character, so "1,250.5" reads as
                    ' 1 here; only zero, negative or non-numeric prices stop the row.
                    If Val(RowS(1)) <= 0 Then Exit Sub
                    ' Index tickers never reach the grid: their price and shifted time go to
                    ' updatechart on a new thread, which marshals back to Chart2's thread, and
                    ' HTbl and PriceHashTable are not updated for them.
                    If Definitions.GeneralIndexTable.ContainsKey(Rw.TickerId) Then

                        Dim t As New System.Threading.Thread(AddressOf updatechart)

                        Dim tt As chart
                        tt.price = CDbl(Rw.cPrice)
                        tt.time = Now.AddMinutes(DiffTime)


                        t.Start(tt)
                        Exit Sub
                    Else
                        ' Aliases containing "^" are never listed.
                        If InStr(Rw.SymbolAlias, "^") > 0 Then
                            Rw.cPrice = ""
                            Exit Sub
                        Else
                            ' The empty string from a zero change reads as 0 and ends here. A
                            ' change such as "11,500" reads as 11, which still passes. Exiting
                            ' leaves HTbl untouched, so the next change is measured from the last
                            ' listed volume.
                            If RowS(2) Is Nothing Or Val(RowS(2)) <= 0 Then
                                Exit Sub
                            End If
                            Dim MyNewRow As Infragistics.Win.UltraWinGrid.UltraGridRow
                            ' AddNew appends a row to band 0, which is bound to ds.MkP. Cells get
                            ' time, price, alias, description and quantity, then the adr counter;
                            ' moving it to index 0 keeps the newest trade on top.
                            MyNewRow = Igrid1.DisplayLayout.Bands(0).AddNew
                            MyNewRow.Cells(0).SetValue(RowS(0), False)
                            MyNewRow.Cells(1).SetValue(RowS(1), False)
                            MyNewRow.Cells(2).SetValue(RowS(3), False)
                            MyNewRow.Cells(3).SetValue(RowS(4), False)
                            MyNewRow.Cells(4).SetValue(RowS(2), False)

                            MyNewRow.Cells(5).SetValue(adr, False)
                            MyNewRow.ParentCollection.Move(MyNewRow, 0)
                            Igrid1.ActiveRowScrollRegion.ScrollRowIntoView(MyNewRow)
                            adr += 2
                            ' The baseline advances only once a row is listed, so the next row
                            ' shows the volume traded after this one.
                            HTbl.Item(Trim(Rw.symbol)) = Val(StripCommas(Rw.mVolume))
                            adr += 2

                            ' Caps the list near 200 rows; since new rows go to the top, the last
                            ' grid row is the oldest one.
                            If ds.MkP.Rows.Count > 200 Then
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Delete(False)
                            End If
                            ' Leaves no active or selected row, so nothing stays highlighted as
                            ' rows arrive.
                            If Igrid1.ActiveRow IsNot Nothing Then
                                Igrid1.ActiveRow.Activated = False
                            End If
                            Igrid1.Selected.Rows.Clear()
                            If firstTime = True Then
                                LastSelectedRow = 0
                                firstTime = False
                            End If

                            ' Holds the index a few rows inside the 200-row cap.
                            If LastSelectedRow >= 199 Then LastSelectedRow = 195

                            ' Thousands separators are removed before Val, so "1,250.50" reads as
                            ' 1250.5. The old price is the one seeded or stored at the last listed
                            ' row; equal prices leave the cell uncoloured.
                            Dim oldPrice As Double = Val(PriceHashTable(CInt(Rw.TickerId)).ToString().Replace(",", ""))
                            Dim newPrice As Double = Val(Rw.cPrice.Replace(",", ""))

                            If oldPrice = newPrice Then

                            Else
                                If oldPrice < newPrice Then
                                    'Here the new price is > the old price so color it green
                                    MyNewRow.Cells(1).Appearance.BackColor = Color.LightGreen
                                    MyNewRow.Cells(1).Appearance.BackColor2 = Color.White
                                    MyNewRow.Cells(1).Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Circular
                                Else
                                    'Here the new price is < the old price so color it red
                                    MyNewRow.Cells(1).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                                    MyNewRow.Cells(1).Appearance.BackColor2 = Color.White
                                    MyNewRow.Cells(1).Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Circular
                                End If
                            End If
                            ' Becomes the reference for this ticker's next coloured row.
                            PriceHashTable(CInt(Rw.TickerId)) = newPrice

                        End If
                    End If
                Else
                    ' First sighting: the raw volume string becomes the baseline and nothing is
                    ' shown. Since cmdSubmit_Click empties both tables, each symbol needs one
                    ' update after every submit before its trades appear. Any exception in this
                    ' method is swallowed, dropping that update.
                    HTbl.Add(Trim(Rw.symbol), Rw.mVolume)
                    PriceHashTable.Add(CInt(Rw.TickerId), Val(Rw.cPrice.Replace(",", "")))
                End If
            End SyncLock


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Acts only when Master.Lang is 1, while lang picks the culture. Each control's resources are
    ''' looked up under its own Name, and the five captions follow the cell order written by
    ''' ActionProcessRow. The culture is set on the current thread, so later culture-dependent
    ''' formatting there, such as ToShortDateString, uses it too.
    ''' </summary>
    Public Sub ChangeLanguage(ByVal lang As String)
        Dim ctrl As System.Windows.Forms.Control
        If Master.Lang = 1 Then ' Arabic

            For Each ctrl In Me.Controls

                Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(frmMarketTrades))
                resources.ApplyResources(ctrl, ctrl.Name, New System.Globalization.CultureInfo(lang))

            Next
            Igrid1.DisplayLayout.Bands.Item(0).Columns.Item(0).Header.Caption = "الوقت"
            Igrid1.DisplayLayout.Bands.Item(0).Columns.Item(1).Header.Caption = "السعر"
            Igrid1.DisplayLayout.Bands.Item(0).Columns.Item(2).Header.Caption = "الرمز"
            Igrid1.DisplayLayout.Bands.Item(0).Columns.Item(3).Header.Caption = "الاسم"
            Igrid1.DisplayLayout.Bands.Item(0).Columns.Item(4).Header.Caption = "الكمية"

            Me.Icon = Nothing

            Dim culture As New System.Globalization.CultureInfo(lang)
            Dim resources1 As New System.ComponentModel.ComponentResourceManager(Me.GetType())
            System.Threading.Thread.CurrentThread.CurrentUICulture = culture
            System.Threading.Thread.CurrentThread.CurrentCulture = culture
            resources1.ApplyResources(Me, "$this", culture)


        End If
    End Sub
    Private Sub frmPrevTrade_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub
    ''' <summary>
    ''' Undoes what DoLookup and Load registered: the market, the data handler and the Master
    ''' front/back handlers.
    ''' </summary>
    Private Sub frmMarketTrades_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Definitions.objfrmConnectionManager.RemoveMkt(mymkt, False)
        RemoveHandler Definitions.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
        RemoveHandler Master.GoBack, AddressOf SetBack
        RemoveHandler Master.GoFront, AddressOf SetFront

    End Sub

    ''' <summary>
    ''' Lists one full market name per market, English or Arabic by Lang, reading arrMarkets from 1
    ''' to NumOfMarkets and skipping MarketID 999.
    ''' </summary>
    Private Sub frmPrevTrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim x As Integer
        For x = 1 To NumOfMarkets
            If arrMarkets(x).MarketID <> 999 Then
                If Lang = False Then
                    txtSymbol.Items.Add(MktsVsMKTFullName(arrMarkets(x).MarketSymbol))

                Else
                    txtSymbol.Items.Add(MKtsVsMKTFullArName(arrMarkets(x).MarketSymbol))
                End If

            End If

        Next
        ' The offsets -10, -15, -15, +75 and -35 sum to zero, so the five columns span the grid's
        ' width: a 500-pixel grid gives 90, 85, 85, 175 and 65.
        Igrid1.DisplayLayout.Bands(0).Columns(0).Width = Igrid1.Width / 5 - 10
        Igrid1.DisplayLayout.Bands(0).Columns(1).Width = Igrid1.Width / 5 - 15
        Igrid1.DisplayLayout.Bands(0).Columns(2).Width = Igrid1.Width / 5 - 15
        Igrid1.DisplayLayout.Bands(0).Columns(3).Width = Igrid1.Width / 5 + 75
        Igrid1.DisplayLayout.Bands(0).Columns(4).Width = Igrid1.Width / 5 - 35
        Igrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        txtSymbol.Focus()
        setServer(StreamServer)
        setPort(StreamPort)
        setUserName(UserName)
        setUserType(UserType)
        ' Lets Master change whether this form stays on top; FormClosing removes both handlers.
        AddHandler Master.GoBack, AddressOf SetBack
        AddHandler Master.GoFront, AddressOf SetFront

        If Master.Lang = 1 Then
            ChangeLanguage("ar-JO")
        End If
    End Sub

    Public Sub SetBack()
        Me.TopMost = False
    End Sub
    Public Sub SetFront()
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Callable from any thread: off the UI thread it blocks on Invoke until this same method has
    ''' run on the combo's thread. With an empty Tag it appends symbols 1 to NumOfSymbols and
    ''' selects the one equal to LastSelectedSymbol; items are appended, not replaced.
    ''' </summary>
    Public Sub doall()

        If txtSymbol.InvokeRequired = True Then
            Dim fld As New FileListDelegat(AddressOf doall)
            txtSymbol.Invoke(fld)
        Else
            If Me.Tag = "" Then
                txtSymbol.Enabled = False
                Dim x As Integer
                For x = 1 To NumOfSymbols
                    txtSymbol.Items.Add(arrSymbols(x).Symbol)
                    If LastSelectedSymbol = arrSymbols(x).Symbol Then txtSymbol.Text = arrSymbols(x).Symbol
                Next
                txtSymbol.Enabled = True
            End If
            txtSymbol.Focus()

            setServer(StreamServer)
            setPort(StreamPort)
            setUserName(UserName)
            setUserType(UserType)
        End If


    End Sub
    Public Sub setUserName(ByVal txtUserName)
        UserName = txtUserName
    End Sub
    Public Sub setUserType(ByVal txtUserType)
        UserType = txtUserType
    End Sub
    Public Sub setServer(ByVal txtServer)
        StreamServer = txtServer

    End Sub

    Public Sub setPort(ByVal intPort)
        StreamPort = intPort
    End Sub

    ''' <summary>
    ''' These socket handlers only update the status label, except DataArrival and ConnectEvent.
    ''' </summary>
    Private Sub Winsock1_CloseEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Label3.Text = "Resoving Host"
        Label3.BackColor = Color.Orange
    End Sub


    Private Sub Winsock1_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Sends the credentials as double-quoted attributes, only when a user name is set.
        If UserName <> "" Then SendData("<Authentication UserName=" & Chr(34) & UserName & Chr(34) & " Password=" & Chr(34) & pass & Chr(34) & " UserType=" & Chr(34) & UserType & Chr(34) & " />")
        Label3.Text = "Connected"
        Label3.BackColor = Color.FromArgb(255, 97, 192, 80)
    End Sub

    Public Sub ConnectSocket()

    End Sub
    ''' <summary>
    ''' Turns the received bytes into characters and splits them into messages: NUL, CR and LF end a
    ''' message, any other character is queued. CR+LF therefore yields one message and one empty
    ''' call, which ProcessMessage ignores.
    ''' </summary>
    Private Sub Winsock1_DataArrival(ByVal sender As System.Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent)
        Dim bytList As Object
        Dim chrData, Data As String
        Dim lngIndex As Long
        Dim bt As Byte
        For Each bt In bytList
            chrData = chrData & Chr(bt)
        Next bt
        Data = chrData
        For lngIndex = 1 To Len(Data)
            If Mid(Data, lngIndex, 1) <> Chr(0) And Mid(Data, lngIndex, 1) <> vbCr And Mid(Data, lngIndex, 1) <> vbLf Then
                WinsockMessageQ = WinsockMessageQ & Mid(Data, lngIndex, 1)
            Else
                ' The queue is emptied before the call, so for an empty message ProcessMessage's
                ' fallback to WinsockMessageQ finds nothing and returns.
                Dim z As String = WinsockMessageQ
                WinsockMessageQ = ""

                ProcessMessage(z)

            End If
        Next
        Label3.Text = "Connected"
        Label3.BackColor = Color.FromArgb(255, 97, 192, 80)

    End Sub
    Public Sub SendData(ByVal strMessage As String)

    End Sub


    ''' <summary>
    ''' Handles two message kinds. An authentication reply with value "1" triggers a stream request
    ''' for the chosen market. A "&lt;row " message is parsed into fields and, when its trade count
    ''' has risen against the Mtrades baseline for its alias, becomes a new MkP row.
    ''' </summary>
    Private Sub ProcessMessage(Optional ByVal strProcess As String = "")
        ' Keeps its value across calls and fills the last column of each MkP row, rising by 2 per
        ' added row.
        Static adS As Integer

        Dim SearchStr As String
        Dim i1, i2 As Integer

        Dim Symbol As String
        Dim SymbolAlias As String
        Dim desc As String
        Dim pClose As String
        Dim High As String
        Dim Low As String
        Dim Bid As String
        Dim BidVol As String
        Dim Offer As String
        Dim OfferVol As String
        Dim cPrice As String
        Dim Trades As String
        Dim Percent As String
        Dim mVolume As String
        Dim mValue As String
        Dim vChange As String
        Dim TickerId As String
        Dim AvgPrice As String


        ' An empty argument falls back to the queued text; if that is empty too, nothing happens.
        If (strProcess = "") Then strProcess = WinsockMessageQ
        If (strProcess = "") Then Exit Sub

        ' The prefix <AuthenticationReply Value="1" is exactly 30 characters, so the whole prefix
        ' is compared; both sides are lowercased.
        If LCase(Microsoft.VisualBasic.Left(strProcess, 30)) = LCase("<AuthenticationReply Value=" & Chr(34) & "1" & Chr(34)) Then


            Dim message As String
            ' Requests every symbol ("*") for the market text shown in the combo.
            message = "<WatchListStreamRequest LangID=" & Chr(34) & "1" & Chr(34) & " Symbol= " & Chr(34) & "*" & Chr(34) & " Market=" & Chr(34) & txtSymbol.Text & Chr(34) & "/>"
            SendData(message)
        ElseIf LCase(Microsoft.VisualBasic.Left(strProcess, 5)) = "<row " Then
            ' Each attribute is read the same way: find Name=' ignoring case, start just after it,
            ' take text up to the next apostrophe. In "<row Symbol='ABC'", i1 lands on A, i2 on
            ' the closing apostrophe, and Mid returns "ABC". Including =' keeps "bid='" from
            ' matching "bidvol='". A missing attribute leaves its variable Nothing.
            SearchStr = "Symbol='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                Symbol = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "SymbolAlias='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                SymbolAlias = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "Description='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                desc = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "pClose='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                pClose = Mid(strProcess, i1, i2 - i1)
            End If

            SearchStr = "high='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                High = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "low='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                Low = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "bid='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                Bid = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "bidvol='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                BidVol = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "offer='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                Offer = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "offervol='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                OfferVol = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "cprice='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                cPrice = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "trades='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                Trades = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "percent='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                Percent = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "mvolume='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                mVolume = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "mvalue='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                mValue = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "vchange='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                vChange = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "ticker_id='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                TickerId = Mid(strProcess, i1, i2 - i1)
            End If


            SearchStr = "avgPrice='"
            i1 = InStr(1, strProcess, SearchStr, vbTextCompare)
            If i1 > 0 Then
                i1 = i1 + Len(SearchStr)
                i2 = InStr(i1, strProcess, "'", vbTextCompare)
                AvgPrice = Mid(strProcess, i1, i2 - i1)
            End If
            Try
                ' Rows with neither bid nor offer are dropped before any baseline is touched.
                If Bid = "" And Offer = "" Then Exit Sub
                ' With no baseline row for this alias, orows is empty, orows(0) throws, and the
                ' Catch below seeds Mtrades with this message's trade count and volume, so the
                ' first message per alias lists nothing.
                Dim orows() As DataRow = ds.Mtrades.Select("Sym like '" & SymbolAlias & "'")

                LastTrades = orows(0).Item(1)
                LastOverallQty = orows(0).Item(2)
                ' Example: baseline 10 trades and 5,000 volume, message trades='12'
                ' mvolume='5,600' gives a row with quantity "600", and the baseline becomes 12 and
                ' 5600.
                If Val(StripCommas(Trades)) > LastTrades Then
                    Dim NewRow(5) As String
                    ' Date and time text follow the thread's culture, with "/" replaced by "-".
                    NewRow(0) = (Date.Now.ToShortDateString & " " & Now.ToLongTimeString).Replace("/", "-")
                    NewRow(1) = cPrice
                    NewRow(2) = Format(Val(StripCommas(mVolume)) - LastOverallQty, "#,###")
                    NewRow(3) = SymbolAlias
                    NewRow(4) = desc
                    If Val(NewRow(1)) <= 0 Then Exit Sub
                    If InStr(SymbolAlias, "^") > 0 Then Exit Sub
                    ' Same filters as ActionProcessRow: zero price, "^" aliases and zero quantity
                    ' add nothing.
                    If NewRow(2) Is Nothing Or CDbl(NewRow(2)) = 0 Then Exit Sub
                    ds.MkP.AddMkPRow(NewRow(0), NewRow(1), NewRow(3), NewRow(4), NewRow(2), adS)
                    ' The baseline moves only after a row is added.
                    orows(0).Item(1) = Val(StripCommas(Trades))
                    orows(0).Item(2) = Val(StripCommas(mVolume))
                    adS += 2
                    Dim dv As New DataView
                    LastSelectedRow += 1
                    Igrid1.DataSource = dv
                    Igrid1.Rows(0).Selected = False
                    Igrid1.Rows(LastSelectedRow).Selected = True
                    ' Processes pending window messages so the grid can repaint before returning.
                    Application.DoEvents()
                End If
            Catch ex As Exception
                Try
                    ds.Mtrades.AddMtradesRow(SymbolAlias, Val(StripCommas(Trades)), Val(StripCommas(mVolume)))

                Catch ex1 As Exception

                End Try
            End Try
        End If
    End Sub
    Private Sub Winsock1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Winsock1_Error(ByVal sender As System.Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent)
        Label3.Text = "Resovling Host"
        Label3.BackColor = Color.Orange
    End Sub


    Private Sub cmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click

        ' Emptying both tables makes every symbol reseed from its next update.
        HTbl.Clear()
        PriceHashTable.Clear()

        ' Hsh maps the displayed market name to its code.
        Dim mt As String = Hsh.Item(txtSymbol.Text)

        ' Stays disabled until the user picks another market.
        Me.cmdSubmit.Enabled = False
        mymkt = Trim(mt)
        mymkt = mymkt.Replace(" ", "")
        ' An empty character array makes TrimStart remove any leading white space, such as tabs,
        ' that Replace left.
        mymkt = mymkt.TrimStart(New Char() {})
        DoLookup()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Together with KeyPress, marks every key as handled so the combo's text is not edited from
    ''' the keyboard.
    ''' </summary>
    Private Sub txtSymbol_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSymbol.KeyDown
        e.Handled = True
    End Sub

    Private Sub txtSymbol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSymbol.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' A programmatic selection from Shown only clears OutCalled. A user change stops the current
    ''' market's stream and removes the handler; nothing resumes until submit is pressed again.
    ''' </summary>
    Private Sub txtSymbol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSymbol.SelectedIndexChanged
        If OutCalled Then
            OutCalled = False
        Else
            firstTime = True
            Me.cmdSubmit.Enabled = True

            Definitions.objfrmConnectionManager.RemoveMkt(mymkt, False)
            RemoveHandler Definitions.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL

        End If
    End Sub

    ''' <summary>
    ''' The first tick only counts; on the second the timer stops and doall runs on a new thread,
    ''' which marshals itself back, so doall runs once, two intervals after the timer starts.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Static adt As Integer
        If adt >= 1 Then
            Timer1.Enabled = False

            Dim t As New System.Threading.Thread(AddressOf doall)

            t.Start()
        End If
        adt += 1

    End Sub

    Private Sub frmMarketTrades_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' For a form opened with OutCalled set and mymkt preset, finds the combo index whose full
    ''' name, English or Arabic by Lang, matches mymkt.
    ''' </summary>
    Private Sub frmPrevTrade_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If OutCalled Then
            Dim I As Integer = 0
            If Lang = False Then


                For Each Strv As String In txtSymbol.Items
                    If Strv = MktsVsMKTFullName(mymkt) Then
                        Exit For
                    End If
                    I += 1
                Next
            Else
                For Each Strv As String In txtSymbol.Items
                    If Strv = MKtsVsMKTFullArName(mymkt) Then
                        Exit For
                    End If
                    I += 1

                Next
            End If
            ' When the index changes this raises SelectedIndexChanged, which consumes OutCalled
            ' instead of unsubscribing.
            txtSymbol.SelectedIndex = I
            ' Submits as if the button were clicked, subscribing to mymkt.
            cmdSubmit_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Records the clicked row as the last selected one.
    ''' </summary>
    Private Sub IGrid1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        LastSelectedRow = e.RowIndex
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Reads the previous price keyed by the cell 2 value and the new price from cell 1 with commas
    ''' removed, then stores the new price under the cell 0 value.
    ''' </summary>
    Private Sub IGrid1_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)
        Dim oldPrice As Double = PriceHashTable(Igrid1.Rows(e.RowIndex).Cells(2).Value)
        Dim newPrice As Double = Val(Igrid1.Rows(e.RowIndex).Cells(1).Value.Replace(",", ""))

        If oldPrice = newPrice Then

        Else
            If oldPrice > newPrice Then

            Else

            End If
        End If
        PriceHashTable(Igrid1.Rows(e.RowIndex).Cells(0).Value) = newPrice
    End Sub

    Private Sub Igrid1_AfterRowInsert(sender As Object, e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles Igrid1.AfterRowInsert
    End Sub

    Private Sub Igrid1_ClickCell(sender As Object, e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles Igrid1.ClickCell

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Adds one price point to the chart's data table, keeping at most about 200 points.
    ''' </summary>
    Public Sub updatechart(ByVal data As chart)
        If Chart2.InvokeRequired() Then
            ' Re-posts itself to Chart2's thread with the same point and returns without waiting.
            Chart2.BeginInvoke(New GeneralDelegate3(AddressOf updatechart), New Object() {data})

        Else
            Static adu As Date
            Dim t As Date = data.time
            Dim p As Double = data.price
            Try
                ' The very first point is stored unconditionally.
                If first = True Then

                    DsFullQ1.Intera.AddInteraRow(t, p)
                    adu = t
                    first = False
                Else
                    ' Column 0 of the last row is the previous point's time; points DateDiff puts
                    ' zero or fewer seconds after it are dropped, keeping out same-moment repeats
                    ' and out-of-order times.
                    Dim secondsDiff As Integer = DateDiff(DateInterval.Second, CDate(DsFullQ1.Intera.Rows(DsFullQ1.Intera.Rows.Count - 1)(0)), t)
                    If secondsDiff > 0 Then
                        DsFullQ1.Intera.AddInteraRow(t, p)
                    End If
                    adu = t

                End If

                ' Drops the oldest point once the table grows past 200 rows.
                If DsFullQ1.Intera.Rows.Count > 200 Then
                    DsFullQ1.Intera.Rows(0).Delete()
                End If
                ' Rebinding makes Chart2 redraw from the updated table.
                Chart2.DataBind()
            Catch ex As Exception

            End Try
        End If
    End Sub

End Class
End Namespace
