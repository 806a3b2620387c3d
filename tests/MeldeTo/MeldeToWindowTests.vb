Imports System.IO
Imports System.Reflection
Imports Xunit

' MeldeTo's windows: the start argument choosing the window, the depth built from a depth message, the
' quote row filled from the tickers list and the feed, and a saved window opened again (LoadFile@).
' Master and Definitions are Friend modules of MeldeTo, reached here by reflection. Definitions opens
' its WCF client of 015's data service when first touched, which needs MeldeTo's endpoint settings:
' each test runs in an application domain that reads MeldeTo.exe.config, as the program does.
Public Class MeldeToWindowTests
    Private Shared ReadOnly Asm As Assembly = GetType(MeldeTo.TickerRow4).Assembly
    Private Shared ReadOnly Master As Type = Asm.GetType("MeldeTo.Master")
    Private Shared ReadOnly Definitions As Type = Asm.GetType("MeldeTo.Definitions")
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    Private Shared ReadOnly Meldeto As AppDomain = TestDomain.Create("MeldeTo", "MeldeTo.exe.config")

    Private Shared Sub RunInMeldeTo(body As String)
        TestDomain.Run(Meldeto, GetType(MeldeToWindowTests), body)
    End Sub

    Private Shared Function Field(owner As Type, name As String) As Object
        Return owner.GetField(name).GetValue(Nothing)
    End Function

    Private Shared Function Member(control As Object, name As String) As Object
        Return control.GetType().GetProperty(name, Flags).GetValue(control)
    End Function

    ' The data that 015 hands over at start (the connection manager and the tickers list of the WCF load).
    Private Shared Sub Prepare()
        If Field(Definitions, "objfrmConnectionManager") Is Nothing Then
            Definitions.GetField("objfrmConnectionManager").SetValue(Nothing, New MeldeTo.frmConnectionManager())
        End If
        Definitions.GetField("MyTickers").SetValue(Nothing, New List(Of ZalriVio.Tickers) From {
            New ZalriVio.Tickers With {.TickerID = 101, .Symbol = "EMAAR", .SymbolAlias = "Emaar", .Description = "Emaar Properties", .MarketSymbol = "DFM", .Prescion = 2}})
        ' The data counts as loaded, so no call waits on 015's data service.
        Master.GetField("isLoadingSymbolDone", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, True)
    End Sub

    Private Shared Function Opened(Of T As Windows.Forms.Form)() As T
        Windows.Forms.Application.DoEvents()
        Return Windows.Forms.Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    ' Job: "symbol@market@tickerid@mode" picks the window by its mode (here 10, the ticker bar) and
    ' sets the symbol, market and ticker the windows read. Taken through Master.loadfrm (the same parsing
    ' as frmstart's Master.Main, for the open service), since Main ends the process when its window closes.
    <Fact>
    Public Sub StartArgumentOpensTheWindowOfItsMode()
        RunInMeldeTo("StartArgumentOpensTheWindowOfItsModeBody")
    End Sub

    Private Shared Sub StartArgumentOpensTheWindowOfItsModeBody()
        Prepare()
        Master.GetMethod("loadfrm").Invoke(Nothing, New Object() {"EMAAR@DFM@101@10"})
        Dim bar = Opened(Of MeldeTo.frmTickerBar)()
        Try
            Assert.NotNull(bar)
            Assert.Equal(10, bar.mymode)
            Assert.Equal("101", CStr(Field(Definitions, "SelectedTickerId")))
            Assert.Equal("DFM", CStr(Field(Definitions, "SelectedMkt")))
        Finally
            bar?.Close()
        End Try
    End Sub

    ' Job: a realtime watchlist quote message (frmConnectionManager.ProcessMessage) reaches the WatchlistData event's
    ' listeners, its symbol and market split as for the feed sockets' quote lines.
    <Fact>
    Public Sub RealtimeQuoteMessageReachesTheWatchlists()
        RunInMeldeTo("RealtimeQuoteMessageReachesTheWatchlistsBody")
    End Sub

    Private Shared Sub RealtimeQuoteMessageReachesTheWatchlistsBody()
        Prepare()
        Dim cm As MeldeTo.frmConnectionManager = Field(Definitions, "objfrmConnectionManager")
        Dim got As String() = Nothing
        Dim done As New Threading.ManualResetEventSlim
        Dim listener As MeldeTo.frmConnectionManager.WatchlistDataEventHandler =
            Sub(sym, symAlias, desc, pClose, high, low, bid, bidVol, offer, offerVol, cPrice, trades, percent, mVolume, mValue, vChange, tickerId, avgPrice, mkt, shares, avgCost, max, min, l52, h52, open)
                got = {sym, symAlias, bid, offer, cPrice, CStr(vChange), CStr(tickerId), mkt}
                done.Set()
            End Sub
        Dim realtime = Definitions.GetField("IsRealTimeWatchlist")
        Dim was = realtime.GetValue(Nothing)
        AddHandler cm.WatchlistData, listener
        Try
            realtime.SetValue(Nothing, True)
            GetType(MeldeTo.frmConnectionManager).GetMethod("ProcessMessage", Flags).Invoke(cm, New Object() {"<WatchListStream Symbol='EMAAR@DFM' SymbolAlias='Emaar@DFM' bid='8.19' offer='8.21' cprice='8.2' vchange='0.1' ticker_id='101' />", "DFM"})
            Assert.True(done.Wait(5000))
            Assert.Equal({"EMAAR", "Emaar", "8.19", "8.21", "8.2", "0.1", "101", "DFM"}, got)
        Finally
            RemoveHandler cm.WatchlistData, listener
            realtime.SetValue(Nothing, was)
        End Try
    End Sub

    ' Job: a depth message (as the feed sends it) fills the bid and ask grids, best price first.
    <Fact>
    Public Sub DepthMessageFillsBidsAndAsks()
        RunInMeldeTo("DepthMessageFillsBidsAndAsksBody")
    End Sub

    Private Shared Sub DepthMessageFillsBidsAndAsksBody()
        Prepare()
        Dim depth As New MeldeTo.SuperMDP()
        depth.Initlize("EMAAR", "101")
        depth.DoProcessinThread("<MarketDepthMessage Type=""MBP"" Symbol=""EMAAR@DFM"" Market=""DFM"">" & vbCrLf &
            "<Buy>" & vbCrLf & "<DepthData col1=""8.19"" col2=""150000"" col3=""3""/>" & vbCrLf & "<DepthData col1=""8.18"" col2=""225000"" col3=""1""/>" & vbCrLf & "</Buy>" & vbCrLf &
            "<Sell>" & vbCrLf & "<DepthData col1=""8.21"" col2=""120000"" col3=""2""/>" & vbCrLf & "</Sell>" & vbCrLf & "</MarketDepthMessage>")

        Dim bids = CType(Member(depth, "UltraGrid1").DataSource, IList)
        Dim asks = CType(Member(depth, "UltraGrid2").DataSource, IList)
        Assert.Equal(2, bids.Count)
        Assert.Equal(8.19, Val(bids(0).Bid))
        Assert.Equal("150,000(3)", bids(0).Shares)
        Assert.Equal(1, asks.Count)
        Assert.Equal(8.21, Val(asks(0).Ask))
    End Sub

    ' Job: the quote row shows the ticker from the tickers list and takes the feed's quote for it.
    <Fact>
    Public Sub QuoteRowFilledFromTickerAndQuote()
        RunInMeldeTo("QuoteRowFilledFromTickerAndQuoteBody")
    End Sub

    Private Shared Sub QuoteRowFilledFromTickerAndQuoteBody()
        Prepare()
        Dim row As New MeldeTo.TickerRow4()
        row.Initilize("EMAAR", "101")
        Dim table As DataTable = Member(row, "DsWatchlist").DtWatchlistDs
        Dim until = Now.AddSeconds(10)
        While row.GetType().GetField("TimerItem", Flags).GetValue(row) Is Nothing AndAlso Now < until ' Con (on a pool thread) has filled the row: its timer, its last step, runs
            Threading.Thread.Sleep(50)
        End While
        Assert.Equal("EMAAR", table.Rows(0)(0))

        row.ActionProcessRow(New MeldeTo.TickerRow4.RowData With {.TickerId = "101", .cPrice = "8.20", .Bid = "8.19", .Offer = "8.21", .Trades = "1450", .Percent = "1.235", .vChange = "0.10"})
        Assert.Equal("8.20", table.Rows(0)("cprice"))
        Assert.Equal("1,450", table.Rows(0)("trades"))
    End Sub

    ' Job: a rise of the quote row's last price flashes its cell green, and the percent's colour follows this update's sign.
    <Fact>
    Public Sub QuoteRowShowsARiseInGreen()
        RunInMeldeTo("QuoteRowShowsARiseInGreenBody")
    End Sub

    Private Shared Sub QuoteRowShowsARiseInGreenBody()
        Prepare()
        Dim row As New MeldeTo.TickerRow4()
        row.Initilize("EMAAR", "101")
        Dim until = Now.AddSeconds(10)
        While row.GetType().GetField("TimerItem", Flags).GetValue(row) Is Nothing AndAlso Now < until
            Threading.Thread.Sleep(50)
        End While
        row.ActionProcessRow(New MeldeTo.TickerRow4.RowData With {.TickerId = "101", .cPrice = "8.20", .Bid = "8.19", .Offer = "8.21", .Trades = "1450", .Percent = "-0.500", .vChange = "-0.04"})
        row.ActionProcessRow(New MeldeTo.TickerRow4.RowData With {.TickerId = "101", .cPrice = "8.30", .Bid = "8.29", .Offer = "8.31", .Trades = "1451", .Percent = "0.700", .vChange = "0.06"})
        Dim band = Member(row, "UltraGrid1").DisplayLayout.Bands(0)
        Assert.Equal(Drawing.Color.LightGreen, band.Columns("cprice").CellAppearance.BackColor)
        Assert.Equal(Drawing.Color.Green, band.Columns("percent").CellAppearance.ForeColor)
    End Sub

    ' Job: a depth window saved to a file (the keys of saveMyForm, written as HashToXML writes them) opens
    ' again from "LoadFile@path" ("$" for a space) at the saved place and size, for the same symbol, and
    ' the file is used once.
    <Fact>
    Public Sub SavedDepthWindowOpensAgainFromItsFile()
        RunInMeldeTo("SavedDepthWindowOpensAgainFromItsFileBody")
    End Sub

    Private Shared Sub SavedDepthWindowOpensAgainFromItsFileBody()
        Prepare()
        Dim file = Path.Combine(Path.GetTempPath(), "melde to " & Guid.NewGuid().ToString("N") & ".FQT")
        Master.GetMethod("HashToXML2").Invoke(Nothing, New Object() {New Hashtable From {
            {"mode", -1}, {"symbol", "EMAAR"}, {"tickerid", "101"}, {"x", 40}, {"y", 50}, {"h", 400}, {"w", 600},
            {"color", Drawing.Color.Khaki.ToArgb}, {"colorname", "Khaki"}, {"userid", "1001"}, {"subid", "1"}, {"MKT", "DFM"}, {"mbo", 0}, {"scmode", 1}}, file})

        Master.GetMethod("loadfrm").Invoke(Nothing, New Object() {"LoadFile@" & file.Replace(" ", "$")})
        Dim restored = Opened(Of MeldeTo.frmSuperMarketDepth)()
        Try
            Assert.NotNull(restored)
            Assert.Equal("EMAAR", restored.SelectedSymbol)
            Assert.Equal("1001", restored.txtuserid.Text)
            Assert.Equal(New Drawing.Point(40, 50), restored.Location)
            Assert.Equal(New Drawing.Size(600, 400), restored.Size)
            Assert.False(System.IO.File.Exists(file))
        Finally
            restored?.Close()
        End Try
    End Sub

    ' Job: a small depth window (MyType Comp) saved to a file opens again from "LoadFile@path" at its saved size.
    <Fact>
    Public Sub SavedSmallDepthWindowOpensAtItsSavedSize()
        RunInMeldeTo("SavedSmallDepthWindowOpensAtItsSavedSizeBody")
    End Sub

    Private Shared Sub SavedSmallDepthWindowOpensAtItsSavedSizeBody()
        Prepare()
        Dim file = Path.Combine(Path.GetTempPath(), "meldeto" & Guid.NewGuid().ToString("N") & ".FQT")
        Master.GetMethod("HashToXML2").Invoke(Nothing, New Object() {New Hashtable From {
            {"mode", -1}, {"symbol", "EMAAR"}, {"tickerid", "101"}, {"x", 40}, {"y", 50}, {"h", 300}, {"w", 500},
            {"userid", "1001"}, {"subid", "1"}, {"MyType", "Comp"}, {"FontSize", 9}, {"MKT", "DFM"}, {"mbo", 0}}, file})
        CType(Field(Definitions, "TidVsMKT"), Dictionary(Of Integer, String))(101) = "DFM"

        Master.GetMethod("loadfrm").Invoke(Nothing, New Object() {"LoadFile@" & file})
        Dim restored = Opened(Of Windows.Forms.Form)()
        Try
            Assert.Equal("CYBENIX.FrmNewSmallDepth", restored.GetType().FullName)
            Dim until As DateTime = Now.AddSeconds(3)
            While restored.Size <> New Drawing.Size(500, 300) AndAlso Now < until
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Assert.Equal(New Drawing.Size(500, 300), restored.Size)
        Finally
            restored?.Close()
        End Try
    End Sub

    ' Job: a page that the server sends as UTF-8 ("text/html; charset=UTF-8", no semicolon after it) is read as UTF-8.
    <Fact>
    Public Sub Utf8PageIsReadAsUtf8()
        RunInMeldeTo("Utf8PageIsReadAsUtf8Body")
    End Sub

    Private Shared Sub Utf8PageIsReadAsUtf8Body()
        Dim address As String = Nothing
        Dim server = ClientSession.ServePages(address, "text/html; charset=UTF-8", "إعمار")
        Try
            Assert.Equal("إعمار", CStr(Definitions.GetMethod("GetSKPage").Invoke(Nothing, New Object() {address & "/", False, "", 0, "", "", "", 10000})))
        Finally
            server.Stop()
        End Try
    End Sub

    ' Job: MeldeTo takes its markets from CYBENIX's data service (net.tcp, port 9658), which CYBENIX
    ' opens at its login form and which serves the compressed markets list that CYBENIX keeps.
    <Fact>
    Public Sub MarketsComeFromCybenixDataService()
        Dim cybenix = Reflection.Assembly.Load("CYBENIX")
        KeepOneMarket()
        ' The service is opened once per test run, by the first of DepthWindowTests, this test and a sign-in, whose
        ' domain then serves it: the CYBENIX tests' domain keeps the same market.
        ClientSession.RunInCybenix(GetType(MeldeToWindowTests), "KeepOneMarket")
        Dim host As Object = cybenix.GetType("CYBENIX.wcfserver").GetField("selfHost", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        If host.State.ToString() <> "Opened" Then cybenix.GetType("CYBENIX.wcfserver").GetMethod("startWCFServer", BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        RunInMeldeTo("MarketsComeFromCybenixDataServiceBody")
    End Sub

    Private Shared Sub KeepOneMarket()
        Dim cybenix = Reflection.Assembly.Load("CYBENIX")
        ' As before any ticker was added: DataManager's 5 s TimerTask would otherwise build the list again from all the markets.
        cybenix.GetType("CYBENIX.DataManager").GetField("IsDataUpdated").SetValue(Nothing, False)
        cybenix.GetType("CYBENIX.Master").GetField("MarketsArr").SetValue(Nothing, cybenix.GetType("CYBENIX.DataManager").GetMethod("Compress").Invoke(Nothing, New Object() {
            ZalriVio.Serializer.SerializeMarketsToByte("", New List(Of ZalriVio.Markets) From {New ZalriVio.Markets With {.MarketID = 7, .MarketSymbol = "DFM"}})}))
    End Sub

    Private Shared Sub MarketsComeFromCybenixDataServiceBody()
        Definitions.GetMethod("ReadMemoryMappedMKT").Invoke(Nothing, Nothing)
        Dim markets = CType(Field(Definitions, "MyMarkets"), List(Of ZalriVio.Markets))
        Assert.Equal("DFM", markets.Single().MarketSymbol)
        Assert.Equal(7, markets.Single().MarketID)
    End Sub

    ' Job: the ticker bar (mode 10, started by 015 as "market@market@marketid@10") lists the markets of
    ' 015's data service and ticks the one it was started for.
    <Fact>
    Public Sub TickerBarListsTheMarketsAndTicksItsOwn()
        RunInMeldeTo("TickerBarListsTheMarketsAndTicksItsOwnBody")
    End Sub

    Private Shared Sub TickerBarListsTheMarketsAndTicksItsOwnBody()
        Prepare()
        Definitions.GetField("MyMarkets").SetValue(Nothing, New List(Of ZalriVio.Markets) From {
            New ZalriVio.Markets With {.MarketID = 1, .MarketSymbol = "DFM"}, New ZalriVio.Markets With {.MarketID = 2, .MarketSymbol = "ADX"}})
        Master.GetMethod("loadfrm").Invoke(Nothing, New Object() {"ADX@ADX@2@10"})
        Dim bar = Opened(Of MeldeTo.frmTickerBar)()
        Try
            Dim rows = Member(Member(bar, "TickerBarCybenix1"), "UltraDataSource1").Rows
            Assert.Equal(2, rows.Count)
            Assert.Equal(False, rows(0)(1))
            Assert.Equal(2, rows(1)(0))
            Assert.Equal(True, rows(1)(1))
        Finally
            bar?.Close()
        End Try
    End Sub

    ' Job: the market trades window (mode 5) lists the loaded markets and, for its market, turns a feed
    ' update whose cumulative volume rose into a trade row (price, symbol, description, the volume's rise);
    ' the first update of a symbol is its baseline.
    <Fact>
    Public Sub MarketTradesShowsTradeFromVolumeRise()
        RunInMeldeTo("MarketTradesShowsTradeFromVolumeRiseBody")
    End Sub

    Private Shared Sub MarketTradesShowsTradeFromVolumeRiseBody()
        Prepare()
        Definitions.GetField("MyMarkets").SetValue(Nothing, New List(Of ZalriVio.Markets) From {
            New ZalriVio.Markets With {.MarketID = 1, .MarketSymbol = "DFM", .MarketName = "Dubai Financial Market"}})
        Master.GetMethod("BulidHashAtRunTime").Invoke(Nothing, Nothing)
        Dim trades As New CYBENIX.frmMarketTrades With {.mymkt = "DFM", .OutCalled = True}
        Try
            trades.Show()
            Windows.Forms.Application.DoEvents()
            Assert.Equal("Dubai Financial Market", CType(Member(trades, "txtSymbol"), Windows.Forms.ComboBox).Text)

            Dim update = Function(volume As String, price As String) New CYBENIX.frmMarketTrades.RowData With {.symbol = "EMAAR", .TickerId = "101", .cPrice = price, .mVolume = volume}
            trades.ActionProcessRow(update("12,500,000", "8.20"))
            trades.ActionProcessRow(update("12,500,500", "8.21"))
            Dim rows As DataTable = trades.GetType().GetField("ds", Flags).GetValue(trades).MkP
            Assert.Equal(1, rows.Rows.Count)
            Assert.Equal({"8.21", "EMAAR", "Emaar Properties", "500"}, {rows.Rows(0)("Price"), rows.Rows(0)("Symbol"), rows.Rows(0)("Desc"), rows.Rows(0)("Qty")})
            Assert.Equal(1, CType(Member(trades, "Igrid1"), Windows.Forms.DataGridView).Rows.Count)
        Finally
            trades.Close()
        End Try
    End Sub

    ' Job: in Arabic (Master.lang 1) the market trades window names its columns in Arabic.
    <Fact>
    Public Sub MarketTradesHeadersInArabic()
        RunInMeldeTo("MarketTradesHeadersInArabicBody")
    End Sub

    Private Shared Sub MarketTradesHeadersInArabicBody()
        Prepare()
        Definitions.GetField("MyMarkets").SetValue(Nothing, New List(Of ZalriVio.Markets) From {
            New ZalriVio.Markets With {.MarketID = 1, .MarketSymbol = "DFM", .MarketName = "Dubai Financial Market", .MArketArabicName = "سوق دبي المالي"}})
        Dim lang = Master.GetField("lang").GetValue(Nothing)
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture, uiCulture = Threading.Thread.CurrentThread.CurrentUICulture
        Master.GetField("lang").SetValue(Nothing, 1)
        Master.GetMethod("BulidHashAtRunTime").Invoke(Nothing, Nothing) ' the Arabic market names, as at an Arabic start
        Dim trades As New CYBENIX.frmMarketTrades With {.mymkt = "DFM", .OutCalled = True}
        Try
            trades.Show()
            Windows.Forms.Application.DoEvents()
            Dim columns = Member(trades, "Igrid1").DisplayLayout.Bands(0).Columns
            Assert.Equal({"الوقت", "السعر", "الرمز", "الاسم", "الكمية"}, Enumerable.Range(0, 5).Select(Function(i) CStr(columns(i).Header.Caption)).ToArray())
        Finally
            trades.Close()
            Master.GetField("lang").SetValue(Nothing, lang)
            Master.GetMethod("BulidHashAtRunTime").Invoke(Nothing, Nothing)
            Threading.Thread.CurrentThread.CurrentCulture = culture
            Threading.Thread.CurrentThread.CurrentUICulture = uiCulture
        End Try
    End Sub
End Class
