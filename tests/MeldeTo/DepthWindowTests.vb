Imports System.Reflection
Imports Xunit

' MeldeTo's depth window: the user's own orders that 015's data service hands over mark their price
' levels, and a symbol typed in the window's box switches it to that ticker. Master and Definitions are
' Friend modules of MeldeTo, reached by reflection; each body runs in a domain that reads MeldeTo.exe.config.
Public Class DepthWindowTests
    Private Shared ReadOnly Asm As Assembly = GetType(MeldeTo.TickerRow4).Assembly
    Private Shared ReadOnly Master As Type = Asm.GetType("MeldeTo.Master")
    Private Shared ReadOnly Definitions As Type = Asm.GetType("MeldeTo.Definitions")
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    Private Shared ReadOnly Meldeto As AppDomain = TestDomain.Create("MeldeTo", "MeldeTo.exe.config")

    ' The data that 015 hands over at start: the connection manager and the tickers (EMAAR and DIB on DFM).
    Private Shared Sub Prepare()
        If Definitions.GetField("objfrmConnectionManager").GetValue(Nothing) Is Nothing Then
            Definitions.GetField("objfrmConnectionManager").SetValue(Nothing, New MeldeTo.frmConnectionManager())
        End If
        Definitions.GetField("MyTickers").SetValue(Nothing, New List(Of ZalriVio.Tickers) From {
            New ZalriVio.Tickers With {.TickerID = 101, .Symbol = "EMAAR", .SymbolAlias = "Emaar", .MarketSymbol = "DFM", .Prescion = 2},
            New ZalriVio.Tickers With {.TickerID = 102, .Symbol = "DIB", .SymbolAlias = "DIB", .MarketSymbol = "DFM", .Prescion = 2}})
        Master.GetField("isLoadingSymbolDone", Flags).SetValue(Nothing, True)
    End Sub

    ''' <summary>015's side, in English, with an order list of its own (a new connection) and its data service open; gives the connection.</summary>
    Private Shared Function OpenCybenixService() As Object
        Dim cybenix = Assembly.Load("CYBENIX")
        Dim cMaster = cybenix.GetType("CYBENIX.Master")
        cMaster.GetField("Lang").SetValue(Nothing, CInt(Charting.Language.en_US))
        CType(cMaster.GetField("TIDVSSymbol").GetValue(Nothing), Dictionary(Of Integer, String))(101) = "EMAAR"
        Dim connection = Activator.CreateInstance(cybenix.GetType("CYBENIX.MasterAPIConnection"))
        cMaster.GetField("objMasterAPIConnection").SetValue(Nothing, connection)
        Dim host As Object = cybenix.GetType("CYBENIX.wcfserver").GetField("selfHost", Flags).GetValue(Nothing)
        If host.State.ToString() <> "Opened" Then cybenix.GetType("CYBENIX.wcfserver").GetMethod("startWCFServer", Flags).Invoke(Nothing, Nothing)
        Return connection
    End Function

    ' Job: an order line of 015's order feed lands in 015's order list; the depth window, once its first
    ' book is in, asks 015's data service (net.tcp, port 9658) for the user's orders of the symbol and
    ' shows their quantity at their price level.
    <Fact>
    Public Sub OwnOrdersFromCybenixShowAtTheirPriceLevel()
        Dim connection = OpenCybenixService()
        connection.UpdateOrderStatusNORVAREL("2026-12-15 10:00:00", "1001", "5004", "0", "1", "101", "1000", "8.18", "DFM", "demo", "MO5004", "", "0", "0", "0", "0", "0", "1", "0", "A", "Demo", "0", "0", "", "1000", "0", "", "1", "", "0", "No")
        TestDomain.Run(Meldeto, GetType(DepthWindowTests), "OwnOrdersFromCybenixShowAtTheirPriceLevelBody")
    End Sub

    Private Shared Sub OwnOrdersFromCybenixShowAtTheirPriceLevelBody()
        Prepare()
        Master.GetField("mappeduserid").SetValue(Nothing, "1001")
        Dim window As New MeldeTo.frmSuperMarketDepth With {.SelectedSymbol = "EMAAR", .SelectedTicker = "101"}
        Dim depth As MeldeTo.SuperMDP = window.GetType().GetProperty("SuperMDP1", Flags).GetValue(window)
        depth.Initlize("EMAAR", "101")
        depth.DoProcessinThread("<MarketDepthMessage Type=""MBP"" Symbol=""EMAAR@DFM"" Market=""DFM"">" & vbCrLf &
            "<Buy>" & vbCrLf & "<DepthData col1=""8.19"" col2=""150000"" col3=""3""/>" & vbCrLf & "<DepthData col1=""8.18"" col2=""225000"" col3=""1""/>" & vbCrLf & "</Buy>" & vbCrLf &
            "<Sell>" & vbCrLf & "<DepthData col1=""8.21"" col2=""120000"" col3=""2""/>" & vbCrLf & "</Sell>" & vbCrLf & "</MarketDepthMessage>")

        Dim bids = CType(depth.GetType().GetProperty("UltraGrid1", Flags).GetValue(depth).DataSource, IList)
        Assert.Equal("1,000", CStr(bids(1).MyQTY))
    End Sub

    ' Job: the first book of a symbol fills the depth window; a first message cut short (no sell side) is
    ' replaced by the next one, not added to it.
    <Fact>
    Public Sub CutFirstBookIsReplacedByTheNext()
        TestDomain.Run(Meldeto, GetType(DepthWindowTests), "CutFirstBookIsReplacedByTheNextBody")
    End Sub

    Private Shared Sub CutFirstBookIsReplacedByTheNextBody()
        Prepare()
        Dim window As New MeldeTo.frmSuperMarketDepth With {.SelectedSymbol = "DIB", .SelectedTicker = "102"}
        Dim depth As MeldeTo.SuperMDP = window.GetType().GetProperty("SuperMDP1", Flags).GetValue(window)
        depth.Initlize("DIB", "102")
        Dim buy = "<Buy>" & vbCrLf & "<DepthData col1=""3.10"" col2=""5000"" col3=""2""/>" & vbCrLf & "<DepthData col1=""3.09"" col2=""7000"" col3=""1""/>" & vbCrLf & "</Buy>" & vbCrLf
        depth.DoProcessinThread("<MarketDepthMessage Type=""MBP"" Symbol=""DIB@DFM"" Market=""DFM"">" & vbCrLf & buy)
        depth.DoProcessinThread("<MarketDepthMessage Type=""MBP"" Symbol=""DIB@DFM"" Market=""DFM"">" & vbCrLf & buy &
            "<Sell>" & vbCrLf & "<DepthData col1=""3.12"" col2=""4000"" col3=""1""/>" & vbCrLf & "</Sell>" & vbCrLf & "</MarketDepthMessage>")

        Dim bids = CType(depth.GetType().GetProperty("UltraGrid1", Flags).GetValue(depth).DataSource, IList)
        Assert.Equal(2, bids.Count)
        window.Dispose()
    End Sub

    ' Job: a double-click on the depth's top bid level hands its price and its whole quantity, shown with a
    ' thousands separator, to the order console (015's Call4Sell).
    <Fact>
    Public Sub TopBidDoubleClickSendsItsWholeQuantity()
        TestDomain.Run(Meldeto, GetType(DepthWindowTests), "TopBidDoubleClickSendsItsWholeQuantityBody")
    End Sub

    Private Shared Sub TopBidDoubleClickSendsItsWholeQuantityBody()
        Prepare()
        Dim depth As New MeldeTo.MDP()
        Dim form As New Windows.Forms.Form()
        form.Controls.Add(depth)
        form.Show()
        Dim bids As New DataTable()
        bids.Columns.Add("Bid")
        bids.Columns.Add("QTY")
        bids.Rows.Add("8.19", "150,000")
        depth.UltraGrid1.DataSource = bids
        depth.UltraGrid1.ActiveRow = depth.UltraGrid1.Rows(0)
        Dim price As Double, volume As Double
        AddHandler depth.DepthToSell, Sub(p, v)
                                          price = p
                                          volume = v
                                      End Sub
        GetType(MeldeTo.MDP).GetMethod("UltraGrid1_MouseDoubleClick", Flags).Invoke(depth, New Object() {depth.UltraGrid1, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 2, 5, 5, 0)})
        Assert.Equal(8.19, price)
        Assert.Equal(150000.0, volume)
        form.Dispose()
    End Sub

    ' Job: a drag over the bids released outside the grid ends the selection and hides its summary.
    <Fact>
    Public Sub BidDragReleasedOutsideTheGridHidesTheSummary()
        TestDomain.Run(Meldeto, GetType(DepthWindowTests), "BidDragReleasedOutsideTheGridHidesTheSummaryBody")
    End Sub

    Private Shared Sub BidDragReleasedOutsideTheGridHidesTheSummaryBody()
        Prepare()
        Dim depth As New MeldeTo.MDP()
        Dim form As New Windows.Forms.Form()
        form.Controls.Add(depth)
        form.Show()
        Dim hidden As Boolean
        AddHandler depth.HideSelectionSummary, Sub() hidden = True
        GetType(MeldeTo.MDP).GetMethod("UltraGrid1_MouseUp", Flags).Invoke(depth, New Object() {depth.UltraGrid1, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, -20, -20, 0)})
        Assert.True(hidden)
        form.Dispose()
    End Sub

    ' Job: the top bid levels selected with a drag, the mouse let go below the grid (past its last row) asks for a
    ' sell of their whole volume at the deepest selected price.
    <Fact>
    Public Sub BidsDraggedAndReleasedBelowTheGridAskForASell()
        TestDomain.Run(Meldeto, GetType(DepthWindowTests), "BidsDraggedAndReleasedBelowTheGridAskForASellBody")
    End Sub

    Private Shared Sub BidsDraggedAndReleasedBelowTheGridAskForASellBody()
        Prepare()
        Dim form As New Windows.Forms.Form With {.Size = New Drawing.Size(600, 400)}
        Dim depth As New MeldeTo.SuperMDP With {.Dock = Windows.Forms.DockStyle.Fill}
        form.Controls.Add(depth)
        form.Show()
        Try
            depth.Initlize("EMAAR", "101")
            depth.DoProcessinThread("<MarketDepthMessage Type=""MBP"" Symbol=""EMAAR@DFM"" Market=""DFM"">" & vbCrLf &
                "<Buy>" & vbCrLf & "<DepthData col1=""8.19"" col2=""150000"" col3=""3""/>" & vbCrLf & "<DepthData col1=""8.18"" col2=""225000"" col3=""1""/>" & vbCrLf & "</Buy>" & vbCrLf &
                "<Sell>" & vbCrLf & "<DepthData col1=""8.21"" col2=""120000"" col3=""2""/>" & vbCrLf & "</Sell>" & vbCrLf & "</MarketDepthMessage>")
            Dim sell As String = ""
            AddHandler depth.DepthToSell, Sub(price, volume) sell = price & " x " & volume
            Dim grid = depth.GetType().GetProperty("UltraGrid1", Flags).GetValue(depth)
            Dim rows As Object = grid.Rows
            rows(0).Selected = True
            rows(1).Selected = True
            GetType(MeldeTo.SuperMDP).GetMethod("UltraGrid1_MouseUp", Flags).Invoke(depth, New Object() {grid, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 20, grid.Height + 40, 0)})
            Assert.Equal("8.18 x 375000", sell)
        Finally
            form.Close()
        End Try
    End Sub

    ' Job: the depth window's Modify All dialog on orders none of which is still open lists no order; the arrow keys
    ' and the wheel in its price box then leave the price as it is.
    <Fact>
    Public Sub ModifyAllWithNoOpenOrderTakesArrowsAndWheel()
        TestDomain.Run(Meldeto, GetType(DepthWindowTests), "ModifyAllWithNoOpenOrderTakesArrowsAndWheelBody")
    End Sub

    Private Shared Sub ModifyAllWithNoOpenOrderTakesArrowsAndWheelBody()
        Master.GetField("myorder").SetValue(Nothing, New List(Of ZalriVio.Orders) From {New ZalriVio.Orders With {.OrderID = 5002, .Status = "Completed", .Type = "Buy"}})
        Dim dialog As Windows.Forms.Form = Activator.CreateInstance(Asm.GetType("CYBENIX.frmModifyAllOrders"), 1)
        Try
            For Each kv In {New KeyValuePair(Of String, Object)("myorders", "5002|"), New KeyValuePair(Of String, Object)("mynprice", "7.80"),
                            New KeyValuePair(Of String, Object)("BidDT", New ComponentModel.BindingList(Of MeldeTo.MD)), New KeyValuePair(Of String, Object)("AskDT", New ComponentModel.BindingList(Of MeldeTo.MO))}
                dialog.GetType().GetField(kv.Key).SetValue(dialog, kv.Value)
            Next
            dialog.Show()
            Windows.Forms.Application.DoEvents()
            Dim price As Windows.Forms.TextBox = dialog.GetType().GetProperty("txtprice", Flags).GetValue(dialog)
            price.GetType().GetMethod("OnKeyDown", Flags).Invoke(price, New Object() {New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.Up)})
            price.GetType().GetMethod("OnMouseWheel", Flags).Invoke(price, New Object() {New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.None, 0, 0, 0, 120)})
            Assert.Equal("7.80", price.Text)
        Finally
            dialog.Close()
        End Try
    End Sub

    ' Job: CYBENIX's reload of all data (ReLoadALL) reloads a small depth window shown By Order (its Mdp1 book)
    ' with the reloaded tickers: here a new precision of the ticker.
    <Fact>
    Public Sub ReloadAllReloadsTheByOrderBook()
        TestDomain.Run(Meldeto, GetType(DepthWindowTests), "ReloadAllReloadsTheByOrderBookBody")
    End Sub

    Private Shared Sub ReloadAllReloadsTheByOrderBookBody()
        Prepare()
        Dim small As Type = Asm.GetType("CYBENIX.FrmNewSmallDepth")
        Dim window As Object = Activator.CreateInstance(small)
        window.SelectedSymbol = "EMAAR"
        window.SelectedTicker = "101"
        Dim byPrice As Object = small.GetProperty("b", Flags).GetValue(window)
        byPrice.Text = "By Price"
        small.GetMethod("b_MouseDown", Flags).Invoke(window, New Object() {byPrice, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0)})
        CType(Definitions.GetField("MyTickers").GetValue(Nothing), List(Of ZalriVio.Tickers))(0).Prescion = 3
        small.GetMethod("frmclint_CodeWrapping", Flags).Invoke(window, New Object() {"ReLoadALL"})
        Dim depth As Object = small.GetProperty("Mdp1", Flags).GetValue(window)
        Assert.Equal("#,##0.000", CStr(GetType(MeldeTo.MDP).GetField("BidAskFormatString", Flags).GetValue(depth)))
        window.Dispose()
    End Sub

    ' Job: a symbol typed in the window's box (in any case) and Enter switch the window to its ticker.
    <Fact>
    Public Sub TypedSymbolSwitchesTheWindow()
        TestDomain.Run(Meldeto, GetType(DepthWindowTests), "TypedSymbolSwitchesTheWindowBody")
    End Sub

    Private Shared Sub TypedSymbolSwitchesTheWindowBody()
        Prepare()
        Definitions.GetField("SelectedMkt").SetValue(Nothing, "DFM")
        CType(Master.GetField("SymbolAtMarketVsTickerID").GetValue(Nothing), Dictionary(Of String, Integer))("DIB@DFM") = 102
        Dim window As New MeldeTo.frmSuperMarketDepth With {.SelectedSymbol = "EMAAR", .SelectedTicker = "101"}
        window.cbSymbols.Text = "dib"
        GetType(MeldeTo.QuoteWindow).GetMethod("cbSymbols_KeyDown", Flags).Invoke(window, New Object() {window.cbSymbols, New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.Enter)})
        Assert.Equal("dib", window.SelectedSymbol)
        Assert.Equal("102", window.SelectedTicker)
    End Sub
    ' Job: with a depth window open, a new order that CYBENIX's orders poll brings in reaches the window through
    ' the data server (004's remoting relay), and its quantity shows in My Qty at its price level.
    <Fact>
    Public Sub OpenWindowShowsANewOrderFromCybenix()
        Dim cMaster = Assembly.Load("CYBENIX").GetType("CYBENIX.Master")
        Dim connection = OpenCybenixService()
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Dim relay As New RemotingEvents.Server.frm_Main(port)
        relay.Show()
        Dim client As New RemotingEvents.Client.Form1 With {.MyserverPort = port}
        Try
            client.Connect()
            ' A sign-in made earlier in this domain left its data server watch running (LogoutTests stops its own): each of its
            ' restarts replaces Master.frmclient, so it is stopped and a restart under way given the time to end.
            Dim watch = cMaster.GetProperty("ZalriVioServerAliveTimer").GetValue(Nothing)
            If watch IsNot Nothing AndAlso watch.Enabled Then
                watch.Stop()
                Threading.Thread.Sleep(3000)
            End If
            cMaster.GetProperty("frmclient").SetValue(Nothing, client)
            Meldeto.SetData("port", port.ToString)
            TestDomain.Run(Meldeto, GetType(DepthWindowTests), "OpenWindowBody")
            ' The window subscribes on a pool thread (QuoteWindow_Shown): the list goes out once the relay holds both subscriptions.
            Dim subscribers = Function() CType(GetType(RemotingEvents.Server.ServerObject).GetField("OrdersArrived", Flags).GetValue(relay.GetType().GetField("server", Flags).GetValue(relay)), [Delegate])?.GetInvocationList().Length
            Dim until As DateTime = Now.AddSeconds(10)
            While If(subscribers(), 0) < 2 AndAlso Now < until
                Threading.Thread.Sleep(20)
            End While
            connection.UpdateOrderStatusNORVAREL("2026-12-15 10:00:00", "1001", "5006", "0", "1", "101", "300", "8.17", "DFM", "demo", "MO5006", "", "0", "0", "0", "0", "0", "1", "0", "A", "Demo", "0", "0", "", "300", "0", "", "1", "", "0", "No")
            cMaster.GetMethod("PublishOrders").Invoke(Nothing, New Object() {connection.OrderList})
            TestDomain.Run(Meldeto, GetType(DepthWindowTests), "NewOrderShowsBody")
        Finally
            client.Close()
            relay.Close()
        End Try
    End Sub

    Private Shared OpenWindow As MeldeTo.frmSuperMarketDepth

    Private Shared Function Bids() As IList
        Dim depth As Object = GetType(MeldeTo.QuoteWindow).GetProperty("SuperMDP1", Flags).GetValue(OpenWindow)
        Return CType(depth.GetType().GetProperty("UltraGrid1", Flags).GetValue(depth).DataSource, IList)
    End Function

    Private Shared Sub OpenWindowBody()
        Prepare()
        Master.GetField("mappeduserid").SetValue(Nothing, "1001")
        Master.GetField("MasterClientPort").SetValue(Nothing, CStr(AppDomain.CurrentDomain.GetData("port")))
        OpenWindow = New MeldeTo.frmSuperMarketDepth With {.SelectedSymbol = "EMAAR", .SelectedTicker = "101"}
        OpenWindow.Show()
        Dim relay As Object = GetType(MeldeTo.QuoteWindow).GetProperty("frmclint", Flags).GetValue(OpenWindow)
        Dim until As DateTime = Now.AddSeconds(10)
        While relay.GetType().GetField("server", Flags).GetValue(relay) Is Nothing AndAlso Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        GetType(MeldeTo.QuoteWindow).GetProperty("SuperMDP1", Flags).GetValue(OpenWindow).DoProcessinThread("<MarketDepthMessage Type=""MBP"" Symbol=""EMAAR@DFM"" Market=""DFM"">" & vbCrLf &
            "<Buy>" & vbCrLf & "<DepthData col1=""8.18"" col2=""225000"" col3=""1""/>" & vbCrLf & "<DepthData col1=""8.17"" col2=""300000"" col3=""1""/>" & vbCrLf & "</Buy>" & vbCrLf &
            "<Sell>" & vbCrLf & "<DepthData col1=""8.21"" col2=""120000"" col3=""2""/>" & vbCrLf & "</Sell>" & vbCrLf & "</MarketDepthMessage>")
        Assert.True(CStr(Bids()(1).MyQTY) = "") ' no own order at 8.17 yet
    End Sub

    Private Shared Sub NewOrderShowsBody()
        Dim until As DateTime = Now.AddSeconds(10)
        While CStr(Bids()(1).MyQTY) = "" AndAlso Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.Equal("300", CStr(Bids()(1).MyQTY))
        OpenWindow.Dispose()
    End Sub
End Class
