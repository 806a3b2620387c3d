' Displays a quote snapshot for one ticker and then keeps it current from a live feed. A caller
' sets Tickerid and calls GetInfo, which loads the ticker from DataManager, fills the labels, and
' starts Con to subscribe the symbol and attach WatchlistData to the connection manager's feed.
' WatchlistData drops updates for other tickers, packs the matching ones into a RowData and posts
' them to ActionProcessRow on the UI thread. The ticker field is shared state, read by the feed
' filter, by the unsubscribe code and by every button. Closing detaches the template and feed
' handlers and removes the symbol subscription.
Option Compare Text
Imports System.IO
Imports ZalriVio

Namespace CYBENIX
Public Class frmSymbolInfo
    ''' <summary>
    ''' Must be set before GetInfo, which sends its string form to the server lookup.
    ''' </summary>
    Public Tickerid As Integer
    ''' <summary>
    ''' Starts as an empty Tickers and is replaced by GetInfo; the feed filter, discon and all
    ''' button handlers read it, so they rely on GetInfo having run.
    ''' </summary>
    Dim ticker As New Tickers
    Public Sub New()
        InitializeComponent()
        Try
            ' Only the form's direct child controls are double buffered, not controls nested
            ' inside them. Any exception from this or from the template colouring is swallowed so
            ' construction still finishes.
            For Each c As Control In Me.Controls : SetDoubleBuffered(c, True) : Next c
            ReflictTemplateView()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' DoubleBuffered is a non-public member of Control, so it is found and set through reflection.
    ''' Nothing is changed when running in a Terminal Services session.
    ''' </summary>
    Public Shared Sub SetDoubleBuffered(ByVal c As Control, ByVal DBVal As Boolean)
        'If Terminal Services is not Enabled , do the tweak
        If SystemInformation.TerminalServerSession Then
            Return
        End If

        'Get the Property 
        Dim aProp As Reflection.PropertyInfo = GetType(Control).GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        'Set the Property value
        aProp.SetValue(c, True, Nothing)

    End Sub
    ''' <summary>
    ''' Fills every label from one server lookup and then subscribes to live updates;
    ''' ActionProcessRow later overwrites the same labels from feed data.
    ''' </summary>
    Public Sub GetInfo()
        ticker = DataManager.GetTickerInfoFromServer(Tickerid.ToString())
        lbldes.Text = ticker.Description
        Me.Text = "Symbol Info" + "-" + ticker.Symbol + "@" + ticker.MarketSymbol
        ' Empty volume, value and trade fields become "0" so labels never show a bare gap, e.g.
        ' Ask "10.5" with an empty AskVolume shows "10.5 (0)".
        If ticker.AskVolume = "" Then ticker.AskVolume = "0"
        If ticker.BidVolume = "" Then ticker.BidVolume = "0"
        If ticker.Value = "" Then ticker.Value = "0"
        If ticker.Volume = "" Then ticker.Volume = "0"
        If ticker.Trades = "" Then ticker.Trades = "0"
        lblAsk.Text = ticker.Ask + " (" + ticker.AskVolume + ")"
        lblLast.Text = ticker.Price
        lblBid.Text = ticker.Bid + " (" + ticker.BidVolume + ")"
        lblPer.Text = ticker.Change + " / " + ticker.Percent

        ' Val reads the leading number, so a Change of "-0.25" gives the down colour and "0.3" the
        ' up colour. A zero or non-numeric Change matches neither branch and leaves the current
        ' colour.
        If Val(ticker.Change) < 0 Then
            lblPer.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
        ElseIf Val(ticker.Change) > 0 Then
            lblPer.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
        End If
        lblMin.Text = ticker.Low + " - " + ticker.High
        lblVal.Text = ticker.Value
        lblVol.Text = ticker.Volume
        lblTrades.Text = ticker.Trades
        lblisin.Text = ticker.ISIN
        lblbloo.Text = ticker.Bloomberg
        ' The subscription is started on a pool thread; Con marshals itself back onto the UI
        ' thread before touching the connection manager.
        Task.Factory.StartNew(Sub()
                                  Con()
                              End Sub)
    End Sub


    ''' <summary>
    ''' Carries one feed update from the event thread to the UI thread; every field is a String, so
    ''' the Double change and Integer id are converted to text when assigned.
    ''' </summary>
    Structure RowData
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
        Dim open As String
        Dim max As String
        Dim min As String
    End Structure

    ''' <summary>
    ''' Undoes Con: removes the feed handler and the subscription keyed by SymbolAlias@MarketSymbol,
    ''' the same key Con adds. Errors are swallowed so closing continues.
    ''' </summary>
    Sub discon()
        Try
            RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
            Master.objfrmConnectionManager.RemoveFlySymbol(ticker.SymbolAlias + "@" + ticker.MarketSymbol)
            RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When called off the UI thread it re-invokes itself synchronously and returns, so the body
    ''' runs once and only on the UI thread.
    ''' </summary>
    Sub Con()
        If InvokeRequired Then
            Invoke(New Definitions.GeneralDelegate(AddressOf Con))
            Return

        End If

        Try
            If ticker Is Nothing Then Exit Sub

            Master.objfrmConnectionManager.AddFlySymbol(ticker.SymbolAlias + "@" + ticker.MarketSymbol)
            ' Removing before adding keeps a single handler attached even if Con runs more than
            ' once.
            RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
            AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Raised for every symbol on the shared feed, possibly off the UI thread, so it only filters
    ''' and copies; all control updates happen in ActionProcessRow.
    ''' </summary>
    Private Sub WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal symbolTickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, DCH As String, DCL As String, IndicativeOpenPrice As String, IndicativeOpenVolume As String, IndicativeClosePrice As String, IndicativeCloseVolume As String)


        Try
            Console.WriteLine("getting  data  for  : " + strSymbol)
            Dim sid As Double = ticker.TickerID
            ' Both ids are compared as numbers through Val, so only updates for this form's ticker
            ' pass.
            If Val(sid) = Val(symbolTickerID) Then
                ' A negative Low drops the update, e.g. Low "-1" gives -1 and exits, while an
                ' empty Low gives 0 and is shown.
                If Val(Low) < 0 Then Exit Sub

                Dim d As New RowData
                d.avgCost = AvgCost
                d.AvgPrice = AvgPrice
                d.Bid = Bid
                d.BidVol = BidVol
                d.cPrice = cPrice
                d.desc = strDesc
                d.High = High
                d.Low = Low
                d.mValue = mValue
                d.mVolume = mVolume
                d.Offer = Offer
                d.OfferVol = OfferVol
                d.pClose = pClose
                d.Percent = Percent
                d.Shares = Shares
                d.symbol = strSymbol
                d.SymbolAlias = strSymbolAlias
                d.TickerId = symbolTickerID
                d.Trades = Trades
                d.vChange = vChange
                d.open = open
                d.max = max
                d.min = min
                ' BeginInvoke posts the update without blocking the feed thread; RowData is a
                ' structure, so the UI thread works on its own copy.
                Me.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), d)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Offer maps to the ask label, cPrice to last and vChange to the change
    ''' label; Rw is passed by value, so the "0" defaults stay local.
    ''' </summary>
    Public Sub ActionProcessRow(ByVal Rw As RowData)

        If Rw.OfferVol = "" Then Rw.OfferVol = "0"
        If Rw.BidVol = "" Then Rw.BidVol = "0"
        If Rw.mValue = "" Then Rw.mValue = "0"
        If Rw.mVolume = "" Then Rw.mVolume = "0"
        If Rw.Trades = "" Then Rw.Trades = "0"
        lblAsk.Text = Rw.Offer + " (" + Rw.OfferVol + ")"
        lblLast.Text = Rw.cPrice
        lblBid.Text = Rw.Bid + " (" + Rw.BidVol + ")"
        ' vChange was converted from a Double when the RowData was filled, so a change of -0.5
        ' shows as "-0.5 / " followed by the percent text.
        lblPer.Text = Rw.vChange + " / " + Rw.Percent

        ' Same colour rule as GetInfo; a move from -0.5 to 0 keeps the down colour because neither
        ' branch runs.
        If Val(Rw.vChange) < 0 Then
            lblPer.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
        ElseIf Val(Rw.vChange) > 0 Then
            lblPer.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
        End If

        lblMin.Text = Rw.Low + " - " + Rw.High
        lblVal.Text = Rw.mValue
        lblVol.Text = Rw.mVolume
        lblTrades.Text = Rw.Trades
    End Sub

    ''' <summary>
    ''' Fills the watchlist picker from the names in all.WL under Master.SetFolder. Lines of one
    ''' character or fewer after trimming are skipped; a missing file or any read error leaves the
    ''' picker empty.
    ''' </summary>
    Private Sub frmSymbolInfo_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim sAllwl As String = File.ReadAllText(Master.SetFolder & "WLCustome\all.WL")
            Dim ssALl() As String = sAllwl.Split(vbNewLine)
            If ssALl.Length > 0 Then
                For i As Integer = 0 To ssALl.Length - 1
                    If Len(Trim(ssALl(i))) > 1 Then
                        cboCustomWatchlist.Items.Add(Trim(ssALl(i)))
                    End If
                Next i
                ' Selects the first name; if no line qualified this throws and the catch leaves
                ' the picker without a selection.
                cboCustomWatchlist.SelectedIndex = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Template changes from Master recolour this form while it is open; remove-then-add prevents a
    ''' second subscription if Shown is raised again.
    ''' </summary>
    Private Sub frmSymbolInfo_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
        AddHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
    End Sub

    ''' <summary>
    ''' Applies the current template's row colours to every label, giving lblto a transparent
    ''' background. The inner Try lets the change colour still be applied if a label fails. lblPer
    ''' is then recoloured from ticker.Change, the GetInfo snapshot, not from the latest feed
    ''' change.
    ''' </summary>
    Sub ReflictTemplateView()
        Try
            Try
                lblAsk.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblBid.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblPer.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lbldes.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblLast.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblMin.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblTrades.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblVal.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblVol.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                UltraLabel10.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                UltraLabel11.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                UltraLabel2.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                UltraLabel3.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                UltraLabel4.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                UltraLabel6.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                UltraLabel7.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                UltraLabel8.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblisin.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblisin1.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblblo1.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblbloo.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                lblto.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor

                lblAsk.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lblBid.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lblPer.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lbldes.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lblLast.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lblMin.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lblTrades.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lblVal.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lblVol.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                UltraLabel10.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                UltraLabel11.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                UltraLabel2.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                UltraLabel3.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                UltraLabel4.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                UltraLabel6.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                UltraLabel7.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                UltraLabel8.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lblisin.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lblisin1.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lblblo1.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lblbloo.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                lblto.Appearance.BackColor = System.Drawing.Color.Transparent
            Catch ex As Exception

            End Try
            If Val(ticker.Change) < 0 Then
                lblPer.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
            ElseIf Val(ticker.Change) > 0 Then
                lblPer.Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Opens the order console chosen by TLConsoleTypeOptions: frmConsol4 when unchecked, otherwise
    ''' frmConsol3. Either one receives this ticker's id and is put in buy mode after Show.
    ''' </summary>
    Private Sub BtnBuy_Click(sender As Object, e As EventArgs) Handles BtnBuy.Click
        If Master.frm.TLConsoleTypeOptions.Checked = False Then
            Dim frmConsol4 As New frmConsol4()
            frmConsol4.Tag = "Called"
            frmConsol4.CalledSymid = ticker.TickerID

            frmConsol4.cbSymbols_Leave(Nothing, Nothing)

            If Not Master.frm.tlShowDepthWithConsole.Checked Then
                ' Centres the console vertically at x = 10, e.g. a 1040-pixel working area and a
                ' 400-pixel form give y = (1040 - 400) / 2 = 320. This is skipped when depth is
                ' shown with the console.
                Dim location As Double = My.Computer.Screen.WorkingArea.Height
                location -= frmConsol4.Height
                location /= 2
                frmConsol4.StartPosition = FormStartPosition.Manual
                frmConsol4.Location = New Point(10, CInt(location))
            End If

            frmConsol4.Show()
            frmConsol4.setBuyMode()

        Else
            Dim frm As New frmConsol3()
            frm.Tag = "Called"
            frm.CalledSymid = ticker.TickerID
            frm.SwitchToBuy.Checked = True
            frm.SwitchToBuy.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
            frm.SwitchToSell.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
            frm.SwitchToSell.Checked = False
            frm.Show()
            frm.setBuyMode()
        End If
    End Sub

    ''' <summary>
    ''' Sell counterpart of BtnBuy_Click, with the same console choice and positioning, ending in
    ''' setSellMode.
    ''' </summary>
    Private Sub UltraButton1_Click(sender As Object, e As EventArgs) Handles UltraButton1.Click
        If Master.frm.TLConsoleTypeOptions.Checked = False Then
            Dim frmConsol4 As New frmConsol4()
            frmConsol4.Tag = "Called"
            frmConsol4.CalledSymid = ticker.TickerID

            If Not Master.frm.tlShowDepthWithConsole.Checked Then
                Dim location As Double = My.Computer.Screen.WorkingArea.Height
                location -= frmConsol4.Height
                location /= 2
                frmConsol4.StartPosition = FormStartPosition.Manual
                frmConsol4.Location = New Point(10, CInt(location))
            End If
            frmConsol4.Show()
            frmConsol4.setSellMode()

        Else
            Dim frm As New frmConsol3()
            frm.Tag = "Called"
            frm.CalledSymid = ticker.TickerID
            frm.SwitchToBuy.Checked = True
            frm.SwitchToBuy.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
            frm.SwitchToSell.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
            frm.SwitchToSell.Checked = False
            frm.Show()
            frm.setSellMode()
        End If
    End Sub

    Private Sub UltraButton2_Click(sender As Object, e As EventArgs) Handles UltraButton2.Click
        ' Opens market depth for this ticker by id, alias and market.
        Master.Start_MDP(ticker.TickerID, ticker.SymbolAlias, ticker.MarketSymbol, "1")
    End Sub

    Private Sub UltraButton3_Click(sender As Object, e As EventArgs) Handles UltraButton3.Click
        ' Opens a chart for this ticker by id and symbol.
        Master.frm.CallChart(ticker.TickerID, ticker.Symbol)
    End Sub

    ''' <summary>
    ''' Does nothing when no watchlist name is selected. Otherwise it loads the named list through
    ''' frmCustomeWatchlist, appends this ticker's id and saves it back. If that list is open it is
    ''' also updated live. Inner errors are swallowed; errors from loading or saving the list are
    ''' shown in a message box.
    ''' </summary>
    Private Sub UltraButton4_Click(sender As Object, e As EventArgs) Handles UltraButton4.Click
        Try
            If cboCustomWatchlist.Text = "" Then Exit Sub
            Dim ms As New MemoryStream()
            Dim sSymbol As String = ticker.Symbol
            Dim sSymbolid As String = ticker.TickerID
            Dim customwatchlist As New frmCustomeWatchlist
            customwatchlist.loadfrmText(cboCustomWatchlist.Text)
            customwatchlist.AddRowbyId(ticker.TickerID)
            customwatchlist.savwWL(cboCustomWatchlist.Text)

            Try
                Dim m_frm As Boolean = False
                Dim wl As FrmNewWatchlist
                ' Searches the MDI children tagged "WL" for a window showing the chosen list,
                ' stopping at the first match.
                For Each f As Form In Master.frm.MdiChildren
                    If f.Tag = "WL" Then
                        Dim chWl As FrmNewWatchlist
                        chWl = f
                        ' Option Compare Text makes this name match case-insensitive, and line
                        ' feeds are stripped from the picker text before comparing.
                        If chWl.WatchList1.MKTName = cboCustomWatchlist.Text.Replace(vbLf, "") Then

                            wl = f
                            m_frm = True
                            Exit For
                        End If
                    End If
                Next
                If m_frm Then

                    ' The grid layout is saved before adding the symbol and reloaded afterwards so
                    ' the grid keeps its layout. The stream is rewound to position 0 so Load reads
                    ' what Save wrote.
                    wl.WatchList1.WlGrid.DisplayLayout.Save(ms)
                    wl.WatchList1.ADDSymbolsToWatchlist(sSymbol, sSymbolid)
                    ms.Position = 0
                    wl.WatchList1.WlGrid.DisplayLayout.Load(ms)

                End If
                Me.Focus()
            Catch ex As Exception

            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the window first, then detaches the template handler and the feed subscription so
    ''' Master and the connection manager stop calling into the closing form.
    ''' </summary>
    Private Sub frmSymbolInfo_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        Me.Hide()
        RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
        discon()
    End Sub

End Class
End Namespace
