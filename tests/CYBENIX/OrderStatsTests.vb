Imports Xunit

''' <summary>Order Statistics (frmOrderStats, Trade > Order Statistics), signed in to the stand-in as the client demo (1001).</summary>
Partial Public Class TradingPaneTests
    ' Job: Order Statistics opens on the completed orders with Buy and Sell ticked, all markets and symbols: opened
    ' once on a filled buy, then again after a sell filled, it shows both.
    <Fact>
    Public Sub OrderStatisticsShowsTheCompletedBuyAndSell()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "OrderStatisticsShowsTheCompletedBuyAndSellBody")
    End Sub

    Private Shared Sub OrderStatisticsShowsTheCompletedBuyAndSellBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim placed As New List(Of Integer)
            Dim shown As New List(Of Integer)
            ' EMAAR bought at the ask, then sold at the bid: each fills at once.
            For Each sideAndPrice In {"1&apiPrice=8.21", "-1&apiPrice=8.19"}
                Dim answer As String = ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/PlaceOrderAPI.php?apiTickerId=101&apiQuantity=100&apiOrderType=" & sideAndPrice, False, "", 0, "", "", "", 10000, False, False})
                placed.Add(CInt(Val(answer.Split(":"c)(1))))
                PollOrders()
                Invoke(frm, "ToolStripMenuItem14_Click", Nothing, EventArgs.Empty)
                Dim stats = OpenForm("frmOrderStats")
                ClientSession.Pump(1)
                shown.Clear()
                For Each r In CType(ClientSession.Member(stats, "UltraGrid1").Rows, IEnumerable)
                    If Not r.IsFilteredOut Then shown.Add(CInt(Val(r.Cells("OrderID").Value)))
                Next
                stats.Close()
            Next
            Assert.Equal(placed, shown.OrderBy(Function(id) id))
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: Order Statistics grouped by Symbol (as a header dropped on its group-by box groups it) totals each symbol under
    ' its group: two filled buys of EMAAR and a filled sell of FAB give EMAAR 300 bought for 2,463.0 and FAB 100 sold.
    <Fact>
    Public Sub OrderStatisticsGroupedBySymbolTotalsEachSymbol()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "OrderStatisticsGroupedBySymbolTotalsEachSymbolBody")
    End Sub

    Private Shared Sub OrderStatisticsGroupedBySymbolTotalsEachSymbolBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            For Each order In {"101&apiQuantity=100&apiOrderType=1&apiPrice=8.21", "101&apiQuantity=200&apiOrderType=1&apiPrice=8.21", "201&apiQuantity=100&apiOrderType=-1&apiPrice=13.50"}
                ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/PlaceOrderAPI.php?apiTickerId=" & order, False, "", 0, "", "", "", 10000, False, False})
            Next
            PollOrders()
            Dim stats = OpenOrderStatsGroupedBy(frm, "Symbol")
            Dim grid = ClientSession.Member(stats, "UltraGrid1")
            ClientSession.Pump(1)
            ' The values the grid shows in the group's footer (the stand-in's own, as the form's code reads none).
            Dim total = Function(symbol As String, key As String) ClientSession.Member(ClientSession.Member(ClientSession.Member(CType(grid.Rows, IEnumerable).Cast(Of Object).First(Function(r) r.Cells("Symbol").Value = symbol).ParentRow, "Rows"), "SummaryValues").Item(key), "SummaryText")
            Assert.Equal({"Total Buy Qty = 300", "Total Buy Value = 2,463.0", "Total Sell Qty = 100"}, {total("EMAAR", "Total Buy Qty"), total("EMAAR", "Total Buy Value"), total("FAB", "Total Sell Qty")})
            stats.Close()
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: in Order Statistics grouped by MKT, a header click sorts each group's rows by the clicked column alone, also after
    ' a click on another header (HeaderClickAction SortMulti): three filled EMAAR buys, shown by OrderID, then by Price.
    <Fact>
    Public Sub OrderStatisticsSortsByTheLastClickedHeader()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "OrderStatisticsSortsByTheLastClickedHeaderBody")
    End Sub

    Private Shared Sub OrderStatisticsSortsByTheLastClickedHeaderBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim placed As New List(Of Integer)
            For Each quantityAndPrice In {"300&apiPrice=8.23", "100&apiPrice=8.21", "200&apiPrice=8.22"}
                Dim answer As String = ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/PlaceOrderAPI.php?apiTickerId=101&apiOrderType=1&apiQuantity=" & quantityAndPrice, False, "", 0, "", "", "", 10000, False, False})
                placed.Add(CInt(Val(answer.Split(":"c)(1))))
            Next
            PollOrders()
            Dim stats = OpenOrderStatsGroupedBy(frm, "MKT")
            Dim grid = ClientSession.Member(stats, "UltraGrid1")
            For Each key In {"OrderID", "Price"}
                ' The user's click on the column's header, as the grid hears it.
                Invoke(grid, "OnColumnHeaderMouseClick", New Windows.Forms.DataGridViewCellMouseEventArgs(grid.Columns(key).Index, -1, 5, 5, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 5, 5, 0)))
            Next
            Dim shown = CType(grid.Rows, IEnumerable).Cast(Of Object).Select(Function(r) CInt(r.Cells("OrderID").Value)).Where(Function(id) placed.Contains(id))
            Assert.Equal({placed(1), placed(2), placed(0)}, shown)
            stats.Close()
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: Order Statistics' side totals (its custom summaries on the Type column) over orders bound from a table where the
    ' price is empty (DBNull): a buy of 100 and a sell of 50 count in the quantities and add nothing to the values.
    <Fact>
    Public Sub OrderStatisticsTotalsTakeAnOrderWithNoPrice()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "OrderStatisticsTotalsTakeAnOrderWithNoPriceBody")
    End Sub

    Private Shared Sub OrderStatisticsTotalsTakeAnOrderWithNoPriceBody()
        Dim table As New Data.DataTable
        table.Columns.Add("Type")
        table.Columns.Add("Price")
        table.Columns.Add("Quantity", GetType(Integer))
        table.Rows.Add("Buy", DBNull.Value, 100)
        table.Rows.Add("Sell", DBNull.Value, 50)
        Using form As New Windows.Forms.Form, grid As New Infragistics.Win.UltraWinGrid.UltraGrid With {.DataSource = table}
            form.Controls.Add(grid)
            form.Show()
            Dim band = grid.DisplayLayout.Bands(0)
            Dim names = {"CountBuyCalculator", "CountSellCalculator", "BuyValueCalculator", "SellValueCalculator", "BuyAvgCalculator", "SellAvgCalculator"}
            For Each n In names
                band.Summaries.Add(n, Infragistics.Win.UltraWinGrid.SummaryType.Custom, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX." & n)), band.Columns("Type"), Infragistics.Win.UltraWinGrid.SummaryPosition.Left, Nothing)
            Next
            Dim values = ClientSession.Member(grid.Rows, "SummaryValues")
            Assert.Equal({"100", "50", "0", "0", "0", "0"}, names.Select(Function(n) CStr(ClientSession.Member(values.Item(n), "SummaryText"))).ToArray)
        End Using
    End Sub

    ''' <summary>Trade > Order Statistics opened from the main window, its rows grouped by the column.</summary>
    Private Shared Function OpenOrderStatsGroupedBy(frm As Object, column As String) As Object
        Invoke(frm, "ToolStripMenuItem14_Click", Nothing, EventArgs.Empty)
        Dim stats = OpenForm("frmOrderStats")
        ClientSession.Pump(1)
        Dim grid = ClientSession.Member(stats, "UltraGrid1")
        grid.DisplayLayout.Bands(0).SortedColumns.Add(grid.DisplayLayout.Bands(0).Columns(column), False, True)
        Return stats
    End Function
End Class
