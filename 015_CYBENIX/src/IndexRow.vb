' A row in the index bar. The user picks an index or sector from a combo, and the row subscribes
' to that instrument's live feed and shows its last price, change, percent, trades, volume and
' value. init attaches the connection manager's WatchlistData event, restores the saved choice and
' runs the selection handler; the handler stores the choice, calls connect to swap feed
' subscriptions and starts a thread to request watchlist data. Feed events for the selected ticker
' are packed into RowData on a task and passed to ActionProcessRow on the UI thread. A
' self-rearming timer clears the change highlights and periodically retries connect. Option
' Compare Text makes string comparisons such as the name checks case-insensitive.
Option Compare Text
Imports Infragistics.Win
Imports System.Threading
Imports System.Threading.Tasks
Namespace CYBENIX
Public Class IndexRow

    ''' <summary>
    ''' selectedTicker holds the selected item's DataValue as text, and WatchlistData matches
    ''' incoming TickerIDs against it with Val.
    ''' </summary>
    Dim selectedTicker As String
    ''' <summary>
    ''' Precision looked up from Master.TickerIdVsPrecision for the selected ticker, or 5 when the
    ''' ticker is not listed.
    ''' </summary>
    Dim priceDecimal As Integer
    ''' <summary>
    ''' The last "SYMBOL@market" key passed to AddFlySymbol, kept so the next connect can
    ''' unsubscribe it.
    ''' </summary>
    Dim oldsymbol As String
    Dim selectedSymbol As String

    ''' <summary>
    ''' Icons for imgdir, chosen in ActionProcessRow by the sign of the change.
    ''' </summary>
    Public ImageUp As New Bitmap(My.Resources.Resources.Up2)
    Public ImageDown As New Bitmap(My.Resources.Resources.Down2)
    Public ImageUpi As New Bitmap(My.Resources.Resources.ImageUpI)
    Public ImageDowni As New Bitmap(My.Resources.Resources.ImageDownI)
    Public ImageEqual As New Bitmap(My.Resources.Resources.Equal2)
    ''' <summary>
    ''' A one-shot timer: each callback re-arms it, so ticks never overlap. Callbacks run on a
    ''' thread-pool thread, which is why they reach the controls through BeginInvoke.
    ''' </summary>
    Private RunEverySecTimer As System.Threading.Timer = Nothing
    ''' <summary>
    ''' Fills the combo with every index keyed by its integer id. Only the row named IndexRow2
    ''' inside indexHolder1 also gets sectors, and keys already present are skipped. If a parent is
    ''' missing, the exception is swallowed and the combo keeps indices only.
    ''' </summary>
    Private Sub IndexRow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        For Each Key As Integer In Master.indices.Keys
            UltraComboEditor1.Items.Add(Key, Master.indices(Key))
        Next

        Try
            If Me.Parent.Parent.Name = "indexHolder1" Then
                If Me.Name = "IndexRow2" Then
                    For Each k As Integer In Master.Sectors.Keys
                        If Not UltraComboEditor1.Items.Contains(k) Then
                            UltraComboEditor1.Items.Add(k, Master.Sectors.Item(k))
                        End If
                    Next
                End If
            End If
        Catch ex As Exception

        End Try

        ' Sorting runs after all items are added, so SelectedIndex, including the value saved in
        ' the settings, refers to a position in the sorted list.
        UltraComboEditor1.SortStyle = Infragistics.Win.ValueListSortStyle.Ascending

    End Sub

    ''' <summary>
    ''' Called by the combo and directly by init with Nothing arguments. If nothing is selected,
    ''' SelectedItem is Nothing, the exception is swallowed and no state changes.
    ''' </summary>
    Private Sub UltraComboEditor1_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles UltraComboEditor1.SelectionChangeCommitted

        Try
            selectedTicker = UltraComboEditor1.SelectedItem.DataValue
            selectedSymbol = UltraComboEditor1.Text


            If Master.TickerIdVsPrecision.ContainsKey(selectedTicker) Then
                priceDecimal = Master.TickerIdVsPrecision(selectedTicker)
            Else
                priceDecimal = 5
            End If

            Try
                ' Stores the index under this row's name; init reads it back at the next start.
                SaveSetting("CybenixTrader" & Master.UserType, "IndexBar", Me.Name, UltraComboEditor1.SelectedIndex)
                ' connect must run after selectedTicker and selectedSymbol are set, because it
                ' builds the subscription key from both.
                Me.connect()
                ' Produces a comma-prefixed id, for example ticker "12" gives ",12". A non-numeric
                ' ticker throws here, so no request thread starts, although connect has already
                ' run.
                Dim nsymbol As String = "," & CType(selectedTicker, Integer)
                ' The watchlist request runs on its own thread so the UI thread is not blocked.
                Dim t As Thread = New Thread(AddressOf Master.objfrmConnectionManager.GetTickerWatchlist)
                t.Start(nsymbol)
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Raised for every ticker the connection manager receives. Rows whose TickerID differs
    ''' numerically from selectedTicker are dropped, and an empty combo drops everything.
    ''' </summary>
    Private Sub WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String _
, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
        Try
            If UltraComboEditor1.Items.Count = 0 Then Exit Sub
            If Val(selectedTicker) <> Val(TickerID) Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        ' Only part of the fields is forwarded: mkt, DCH, DCL and the indicative open and close
        ' values are not passed on. The Double change and Integer id become strings in
        ' ProcessComingRows.
        Task.Factory.StartNew(Sub() ProcessComingRows(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, Shares, AvgCost, l52, h52, open, max, min))
    End Sub

    Sub ProcessComingRows(ByVal Symbol As String, ByVal SymbolAlias As String, ByVal Desc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String, ByVal TickerID As String, ByVal AvgPrice As String, ByVal shares As String, ByVal avgcost As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal max As String, ByVal min As String)

        ' Stops once isClosed is True, so no further UI work is queued.
        If isClosed = True Then Exit Sub
        If UltraComboEditor1.Items.Count = 0 Then Exit Sub
        ' RowData is a structure, so BeginInvoke receives its own copy of these values.
        Dim Rw As RowData
        With Rw
            .avgCost = avgcost
            .AvgPrice = AvgPrice
            .Bid = Bid
            .BidVol = BidVol
            .cPrice = cPrice
            .desc = Desc
            .High = High
            .Low = Low
            .mValue = mValue
            .mVolume = mVolume
            .Offer = Offer
            .OfferVol = OfferVol
            .pClose = cPrice
            .Percent = Percent
            .Shares = shares
            .symbol = Symbol
            .SymbolAlias = SymbolAlias
            .TickerId = TickerID
            .Trades = Trades
            .vChange = vChange
            .l52 = l52
            .h52 = h52
            .open = open
            .limitup = max
            .limitdown = min
            .pClose = pClose

        End With

        Try
            ' Posts the copy to the UI thread. If the control has no handle, BeginInvoke throws
            ' and the row is silently dropped.
            Me.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), Rw)
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Runs on the UI thread. The sign of vChange picks the color and icon: for example "-0.35"
    ''' gives red text and ImageDown, "0" gives black and ImageEqual.
    ''' </summary>
    Sub ActionProcessRow(ByVal Rw As RowData)

        Try
            If UltraComboEditor1.Items.Count = 0 Then Exit Sub
            lblchg.Text = Rw.vChange
            lblPrec.Text = Rw.Percent
            If Val(Rw.vChange) > 0 Then
                lblchg.ForeColor = Color.Green
                lblPrec.ForeColor = Color.Green
                imgdir.Image = ImageUp
                imgdir.Appearance.BackColor = Color.White
            ElseIf Val(Rw.vChange) < 0 Then
                lblchg.ForeColor = Color.Red
                lblPrec.ForeColor = Color.Red
                imgdir.Image = ImageDown
                imgdir.Appearance.BackColor = Color.White
            Else
                lblchg.ForeColor = Color.Black
                lblPrec.ForeColor = Color.Black
                imgdir.Image = ImageEqual
                imgdir.Appearance.BackColor = Color.White
            End If

            Try
                PrevCValue.Text = Rw.pClose
            Catch ex As Exception

            End Try

            Try
                ' Commas are removed before parsing and added back by FormatNumber: "1,234"
                ' becomes 1234, then "1,234".
                lblTrades.Text = FormatNumber(CInt(Val(Rw.Trades.Replace(",", ""))), 0)
                ' Volumes above 1000 are shown in thousands: "2,500,000" becomes 2500000 / 1000 =
                ' 2500, shown as "2,500K". A volume of exactly 1000 is shown as "1,000".
                If Val(Rw.mVolume.Replace(",", "")) > 1000 Then
                    lblvol.Text = FormatNumber(Val(Rw.mVolume.Replace(",", "")) / 1000, 0) & "K"
                Else
                    lblvol.Text = FormatNumber(Rw.mVolume.Replace(",", ""), 0)
                End If

                If Val(Rw.mValue.Replace(",", "")) > 1000 Then
                    lblval.Text = FormatNumber(Val(Rw.mValue.Replace(",", "")) / 1000, 0) & "K"
                Else
                    lblval.Text = FormatNumber(Rw.mValue.Replace(",", ""), 0)
                End If
            Catch ex As Exception

            End Try
            ' The new price is compared with the text still on screen before it is overwritten. A
            ' higher price gives AliceBlue and a lower one gives pink; an equal price leaves the
            ' current background.
            If Val(Rw.cPrice.Replace(",", "")) > Val(lblLast.Text.Replace(",", "")) Then
                lblLast.BackColor = Color.AliceBlue
            ElseIf Val(Rw.cPrice.Replace(",", "")) < Val(lblLast.Text.Replace(",", "")) Then
                lblLast.BackColor = Color.FromArgb(255, 255, 192, 192)
            End If

            lblLast.Text = Rw.cPrice
            lblLast.Tag = Rw.cPrice
            ' Each label's Tag holds the previous raw value. A numeric difference turns the label
            ' pale yellow until RestBk clears it on the next timer tick.
            If Val(Rw.vChange.Replace(",", "")) <> Val(lblchg.Tag.ToString.Replace(",", "")) Then
                lblchg.BackColor = Color.FromArgb(255, 252, 193)
            End If
            lblchg.Tag = Rw.vChange
            If Val(Rw.Percent.Replace(",", "")) <> Val(lblPrec.Tag.ToString.Replace(",", "")) Then
                lblPrec.BackColor = Color.FromArgb(255, 252, 193)
            End If
            lblPrec.Tag = Rw.Percent

            If Val(Rw.Trades.Replace(",", "")) <> Val(lblTrades.Tag.ToString.Replace(",", "")) Then
                lblTrades.BackColor = Color.FromArgb(255, 252, 193)
            End If
            lblTrades.Tag = Rw.Trades
            If Val(Rw.mVolume.Replace(",", "")) <> Val(lblvol.Tag.ToString.Replace(",", "")) Then
                lblvol.BackColor = Color.FromArgb(255, 252, 193)
            End If
            lblvol.Tag = Rw.mVolume

            If Val(Rw.mValue.Replace(",", "")) <> Val(lblval.Tag.ToString.Replace(",", "")) Then
                lblval.BackColor = Color.FromArgb(255, 252, 193)
            End If
            lblval.Tag = Rw.mValue

        Catch ex As Exception

        End Try

    End Sub

    Public Sub TimerTask(ByVal StateObj As Object)

    End Sub

    Public Sub RunTimer()

    End Sub

    ''' <summary>
    ''' Posted by RunTracing through BeginInvoke, so it runs on the UI thread. Each color is
    ''' assigned only when it is not already white.
    ''' </summary>
    Public Sub RestBk()
        Try
            If lblLast.BackColor <> Color.White Then lblLast.BackColor = Color.White
            If lblchg.BackColor <> Color.White Then lblchg.BackColor = Color.White
            If lblPrec.BackColor <> Color.White Then lblPrec.BackColor = Color.White
            If lblTrades.BackColor <> Color.White Then lblTrades.BackColor = Color.White
            If lblvol.BackColor <> Color.White Then lblvol.BackColor = Color.White
            If lblval.BackColor <> Color.White Then lblval.BackColor = Color.White

        Catch ex As Exception

        End Try
    End Sub

    Private Sub IndexRow_ControlRemoved(sender As Object, e As ControlEventArgs) Handles Me.ControlRemoved

    End Sub

    ''' <summary>
    ''' Stopping the timer with Infinite before disposing it prevents any further callbacks from
    ''' being scheduled.
    ''' </summary>
    Private Sub IndexRow_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Try
            If Me.RunEverySecTimer IsNot Nothing Then
                Me.RunEverySecTimer.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
                Me.RunEverySecTimer.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private IsRunOnce As Boolean = False
    ''' <summary>
    ''' The handler is removed before it is added, so repeated calls never attach WatchlistData
    ''' twice. With an empty combo the row stays detached and no timer starts.
    ''' </summary>
    Public Async Sub init()
        RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf Me.WatchlistData
        If UltraComboEditor1.Items.Count = 0 Then Exit Sub
        AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf Me.WatchlistData

        ' The first tick comes after 1100 ms; RunTracing then re-arms the timer every 2000 ms.
        Me.RunEverySecTimer = New Threading.Timer(AddressOf RunTracing, Nothing, CInt(1100.0F), Threading.Timeout.Infinite)

        Dim DefaultSelectionStr As String
        ' With nothing saved, IndexRow1 selects index 0 and every other row selects index 1.
        If Me.Name = "IndexRow1" Then
            DefaultSelectionStr = "0"
        Else
            DefaultSelectionStr = "1"
        End If
        Dim DefaultSelection As Object = GetSetting("CybenixTrader" & Master.UserType, "IndexBar", Me.Name, DefaultSelectionStr)

        ' If the saved index is beyond the list, this waits 5 s on a background task without
        ' blocking the UI, then checks again. For example, a saved 7 with 5 items still falls back
        ' to 0 after the wait.
        If UltraComboEditor1.Items.Count <= Val(DefaultSelection) Then

            Await Task.Factory.StartNew(Sub() Thread.Sleep(5000))

        End If

        Dim Anything As String = ""

        If UltraComboEditor1.Items.Count > DefaultSelection Then
            UltraComboEditor1.SelectedIndex = DefaultSelection
        Else
            UltraComboEditor1.SelectedIndex = 0
        End If

        ' Calls the handler directly so that the restored selection is saved, subscribed and
        ' requested.
        UltraComboEditor1_SelectionChangeCommitted(Nothing, Nothing)

        Label1.Visible = True
        lblLast.Visible = True
        Panel3.Visible = True
        Try
            ' connect runs again only if the handler did not leave the row connected, for example
            ' because the ticker had no market.
            If Connected = False Then connect()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Counts timer ticks between reconnect checks; Connected is set only by connect.
    ''' </summary>
    Private ConnectDumpCheckCount As Integer = 0
    Private Connected As Boolean = False

    ''' <summary>
    ''' On every tick this posts RestBk and re-arms the timer for 2 s. The 20th tick, about 1.1 + 19
    ''' × 2 = 39.1 s after init, posts a reconnect check. The counter is then reset to 1, so later
    ''' checks come every 19 ticks, about 38 s apart.
    ''' </summary>
    Private Sub RunTracing(ByVal state As Object)
        ' A disposed control has no handle for BeginInvoke, so the tick stops here.
        If Me.IsDisposed Then Exit Sub
        Try
            Me.BeginInvoke(New Action(AddressOf Me.RestBk))
        Catch ex As Exception

        End Try
        Try
            If Me.RunEverySecTimer IsNot Nothing Then
                Me.RunEverySecTimer.Change(CInt(2000.0F), Threading.Timeout.Infinite)
            End If
        Catch ex As Exception

        End Try
        ConnectDumpCheckCount += 1
        If ConnectDumpCheckCount = 20 Then
            Try
                Me.BeginInvoke(New Action(Sub()
                                              If Connected = False Then connect()
                                          End Sub))
                ConnectDumpCheckCount = 1
            Catch ex As Exception

            End Try
        End If
    End Sub


    ''' <summary>
    ''' Unsubscribes the previous key, then subscribes "SYMBOL@market" for the current selection.
    ''' For example, " abc " in market "X" becomes "ABC@X". Connected stays False when the new
    ''' ticker has no market, so the timer keeps retrying.
    ''' </summary>
    Public Async Sub connect()

        If isClosed = True Then
            Exit Sub
        End If

        Try
            'Unsubscribe old
            If oldsymbol IsNot Nothing Then
                If oldsymbol <> "" Then

                    ' Removal adds a trailing comma to the stored key.
                    Master.objfrmConnectionManager.RemoveFlySymbol(oldsymbol & ",")
                    Connected = False
                End If
            End If

            'Subscribe current
            If Master.TidVsMKT.ContainsKey(selectedTicker) Then
                ' When selectedTicker has no entry in TidVsMKT, the oldsymbol assignment below
                ' throws and is swallowed, so oldsymbol keeps its previous value.
                Master.objfrmConnectionManager.AddFlySymbol(selectedSymbol.ToUpper.Trim & "@" & Master.TidVsMKT(selectedTicker))
                Connected = True
            End If

            'Keep current as old
            oldsymbol = selectedSymbol.ToUpper.Trim & "@" & Master.TidVsMKT(selectedTicker)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' All fields are display text carried from the feed's task to ActionProcessRow on the UI
    ''' thread.
    ''' </summary>
    Public Structure RowData
        Public symbol, SymbolAlias, desc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerId, AvgPrice, Shares, avgCost As String
        Public l52, h52, open, limitup, limitdown As String
    End Structure


End Class
End Namespace
