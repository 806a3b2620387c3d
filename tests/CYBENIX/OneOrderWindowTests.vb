Imports Xunit

''' <summary>The one-order window (frmManagePOPUP), opened from the orders pane, signed in to the stand-in as the client demo (1001).</summary>
Partial Public Class TradingPaneTests
    ''' <summary>Opens the one-order window from the orders pane on the seed's order 5001 (DIB, buy 1000 at 5.5).</summary>
    Private Shared Function OpenOneOrderWindow(frm As Object) As Windows.Forms.Form
        Dim pane = ClientSession.Member(frm, "Igroup1")
        SelectInPane(pane, PaneRow(frm, 5001))
        Invoke(pane, "tlpop_Click", Nothing, EventArgs.Empty)
        Dim popup = OpenForm("frmManagePOPUP")
        ClientSession.Pump(1)
        Return popup
    End Function

    ' Job: the one-order window's right click offers Modify on a pending order (its edit flag "E" in the window's
    ' EditHistory column); the console it opens sends the new price (ModifyOrderAPI) and the next poll shows it;
    ' closing the console takes its client off the active count (Master.UserActive) that opening it raised.
    <Fact>
    Public Sub PendingOrderIsModifiedFromTheOneOrderWindow()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "PendingOrderIsModifiedFromTheOneOrderWindowBody")
    End Sub

    Private Shared Sub PendingOrderIsModifiedFromTheOneOrderWindowBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim popup = OpenOneOrderWindow(frm)
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(popup, "iGrid1")
            Dim row = grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).First(Function(r) r.Visible)   ' the filter shows the order alone
            Dim place = grid.GetRowDisplayRectangle(row.Index, False)
            Invoke(popup, "iGrid1_MouseClick", grid, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Right, 1, place.Width \ 2, place.Y + 5, 0))
            ClientSession.Member(popup, "ContextMenuStrip1").Close()
            Invoke(popup, "ModifyOrderToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim console = OpenForm("frmConsol")
            ClientSession.Pump(1)
            Dim active As Hashtable = ClientSession.Master.GetField("UserActive", ClientSession.Flags).GetValue(Nothing)
            Dim user As String = Trim(ClientSession.Member(console, "txtUName").Text)
            Dim opened As Integer = CInt(active(user))
            ClientSession.Member(console, "txtPrice").Text = "5.6"
            ClientSession.AnsweringYes(Sub() Invoke(console, "cmdSubmit_Click", Nothing, EventArgs.Empty))
            console.Close()
            ClientSession.Pump(1)
            Assert.Equal(opened - 1, CInt(active(user)))
            popup.Dispose()

            PollOrders()
            Assert.Equal(5.6, Val(PaneRow(frm, 5001).Cells("Price").Value.ToString))
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: the one-order window's right click on a suspended order offers Cancel only to a user with the cancel right
    ' (Master.AllowCancel), as on a pending one.
    <Fact>
    Public Sub SuspendedOrderOffersNoCancelWithoutTheRight()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "SuspendedOrderOffersNoCancelWithoutTheRightBody")
    End Sub

    Private Shared Sub SuspendedOrderOffersNoCancelWithoutTheRightBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim right = ClientSession.Master.GetField("AllowCancel")
        Try
            Dim frm = OpenMainWindow(httpPort)
            ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/ChangeOrderStatusAPI.php?orderId=5001&mode=suspend", False, "", 0, "", "", "", 10000, False, False})
            PollOrders()
            Dim popup = OpenOneOrderWindow(frm)
            right.SetValue(Nothing, False)
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(popup, "iGrid1")
            Dim place = grid.GetRowDisplayRectangle(grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).First(Function(r) r.Visible).Index, False)
            Invoke(popup, "iGrid1_MouseClick", grid, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Right, 1, place.Width \ 2, place.Y + 5, 0))
            ClientSession.Member(popup, "ContextMenuStrip1").Close()
            Dim offered As Boolean = ClientSession.Member(popup, "CancelOrderToolStripMenuItem").Enabled
            popup.Dispose()
            Assert.False(offered)
        Finally
            right.SetValue(Nothing, True)
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: the one-order window's right click offers Resubmit on a cancelled order (its status and resubmit flag "R",
    ' read by position); the console it opens takes the order's symbol (the symbols row of its name and market),
    ' side, quantity and price, and its Submit places a new order with them.
    <Fact>
    Public Sub CancelledOrderIsResubmittedFromTheOneOrderWindow()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "CancelledOrderIsResubmittedFromTheOneOrderWindowBody")
    End Sub

    Private Shared Sub CancelledOrderIsResubmittedFromTheOneOrderWindowBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            Dim pane = ClientSession.Member(frm, "Igroup1")
            PollOrders()
            SelectInPane(pane, PaneRow(frm, 5001))   ' the seed's pending order: DIB, buy 1000 at 5.5
            ClientSession.AnsweringYes(Sub() Invoke(pane, "CancelOrderToolStripMenuItem_Click", Nothing, EventArgs.Empty))
            PollOrders()
            Dim popup = OpenOneOrderWindow(frm)
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(popup, "iGrid1")
            Dim place = grid.GetRowDisplayRectangle(grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).First(Function(r) r.Visible).Index, False)
            Invoke(popup, "iGrid1_MouseClick", grid, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Right, 1, place.Width \ 2, place.Y + 5, 0))
            ClientSession.Member(popup, "ContextMenuStrip1").Close()
            Invoke(popup, "ResToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim console = OpenForm("frmConsol")
            ' Submit once the console shows the symbol's quote row (asked for on another thread), whose ticker it sends.
            Dim until = Now.AddSeconds(20)
            While ClientSession.Member(console, "DsWatchlist").DtWatchlistDs.Rows.Count = 0 AndAlso Now < until
                ClientSession.Pump(0.2)
            End While
            Dim subAccount As Object = ClientSession.Member(console, "cbosub")   ' the client's main account, as the console lists it first: a placed order's record reads it
            subAccount.Items.Add("0", "Main")
            subAccount.SelectedIndex = 0
            ClientSession.AnsweringYes(Sub() Invoke(console, "cmdSubmit_Click", Nothing, EventArgs.Empty))
            console.Dispose()
            popup.Dispose()

            PollOrders()
            Dim conn As Object = ClientSession.Master.GetField("objMasterAPIConnection").GetValue(Nothing)
            Assert.Contains(CType(conn.OrderList, IEnumerable).Cast(Of ZalriVio.Orders), Function(o) o.OrderID <> 5001 AndAlso o.Symbol.ToUpper = "DIB" AndAlso o.Buysell = "1" AndAlso Val(o.Quantity) = 1000 AndAlso Val(o.Price) = 5.5)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: the one-order window (filtered on its order id) still shows its order alone after a new order is put at the
    ' top of the orders list it is bound to (an orders poll, OrderResults).
    <Fact>
    Public Sub OneOrderWindowKeepsItsOrderWhenAnOrderArrives()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "OneOrderWindowKeepsItsOrderWhenAnOrderArrivesBody")
    End Sub

    Private Shared Sub OneOrderWindowKeepsItsOrderWhenAnOrderArrivesBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim popup = OpenOneOrderWindow(frm)
            ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/PlaceOrderAPI.php?apiTickerId=102&apiOrderType=1&apiQuantity=100&apiPrice=5.40", False, "", 0, "", "", "", 10000, False, False})
            PollOrders()
            ClientSession.Pump(1)
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(popup, "iGrid1")
            Dim shown = grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) CInt(Val(r.Cells("OrderID").Value))).ToArray
            popup.Dispose()
            Assert.Equal({5001}, shown)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ''' <summary>Trade > Manage (frmManageOrdr2009) shown, once its Shown has bound the orders.</summary>
    Private Shared Function OpenManageOrders() As Windows.Forms.Form
        Dim manage As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManageOrdr2009"))
        manage.Show()
        Dim until = Now.AddSeconds(20)
        While CBool(ClientSession.Member(manage, "isloading")) AndAlso Now < until
            ClientSession.Pump(0.2)
        End While
        Return manage
    End Function

    ' Job: opening the one-order window on two orders (the orders pane's double-click) leaves the rows of Manage Orders
    ' (frmManageOrdr2009, bound to the same orders list) as they were, also when it filters them again.
    <Fact>
    Public Sub OneOrderWindowLeavesTheRowsOfManageOrders()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "OneOrderWindowLeavesTheRowsOfManageOrdersBody")
    End Sub

    Private Shared Sub OneOrderWindowLeavesTheRowsOfManageOrdersBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim manage = OpenManageOrders()
            Dim until = Now.AddSeconds(20)
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(manage, "iGrid1")
            Dim shown = Function() grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) CInt(Val(r.Cells("OrderID").Value))).ToArray
            Dim before = shown()
            Dim pane = ClientSession.Member(frm, "Igroup1")
            For Each id In {5004, 5001}
                SelectInPane(pane, PaneRow(frm, id))
                Invoke(pane, "iGridgrouped_DoubleClickRow", Nothing, Nothing)
                While Not Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Any(Function(f) f.Text.EndsWith(" - " & id)) AndAlso Now < until   ' the end of its Shown
                    ClientSession.Pump(0.2)
                End While
            Next
            Invoke(manage, "doFilter")   ' as each of its filter boxes does
            Dim after = shown()
            For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Where(Function(x) x.GetType().Name = "frmManagePOPUP").ToArray
                f.Dispose()
            Next
            manage.Dispose()
            Assert.Equal({5005, 5004, 5001}, before)
            Assert.Equal(before, after)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: a header click in Manage Orders filtered to a symbol orders that symbol's rows by the clicked column, the others
    ' staying hidden, and leaves the rows of the one-order window, bound to the same orders list, as they were.
    <Fact>
    Public Sub HeaderClickSortsOnlyTheFilteredRowsOfItsWindow()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "HeaderClickSortsOnlyTheFilteredRowsOfItsWindowBody")
    End Sub

    Private Shared Sub HeaderClickSortsOnlyTheFilteredRowsOfItsWindowBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim manage = OpenManageOrders()
            ClientSession.Member(manage, "cbSymbols").Text = "DIB"
            Invoke(manage, "cbSymbols_RowSelected", Nothing, Nothing)
            Dim popup = OpenOneOrderWindow(frm)
            Dim ids = Function(f As Object, shownOnly As Boolean) CType(ClientSession.Member(f, "iGrid1"), Windows.Forms.DataGridView).Rows.Cast(Of Windows.Forms.DataGridViewRow).Where(Function(r) r.Visible OrElse Not shownOnly).Select(Function(r) CInt(Val(r.Cells("OrderID").Value))).ToArray
            Dim before = ids(popup, False)
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(manage, "iGrid1")
            Invoke(grid, "OnColumnHeaderMouseClick", New Windows.Forms.DataGridViewCellMouseEventArgs(grid.Columns("OrderID").Index, -1, 5, 5, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 5, 5, 0)))
            ClientSession.Pump(1)
            Dim shown = ids(manage, True)
            Dim after = ids(popup, False)
            popup.Dispose()
            manage.Dispose()
            Assert.Equal({5001, 5005}, shown)   ' DIB's orders, 5005 first before the click
            Assert.Equal(before, after)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub
End Class
