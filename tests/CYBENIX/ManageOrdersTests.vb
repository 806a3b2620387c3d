Imports Xunit

Public Class ManageOrdersTests
    Private Shared Function Shown(grid As Object) As List(Of String)
        Dim l As New List(Of String)
        For Each r In grid.Rows
            If Not r.IsFilteredOut Then l.Add(CStr(r.Cells("OrderID").Value))
        Next
        Return l
    End Function

    ' Job: Manage Orders (grouped) narrows its orders to the custodian picked in its custodian box.
    <Fact>
    Public Sub GroupedManageOrdersFiltersOnTheCustodian()
        ClientSession.RunInCybenix(GetType(ManageOrdersTests), "GroupedManageOrdersFiltersOnTheCustodianBody")
    End Sub

    Private Shared Sub GroupedManageOrdersFiltersOnTheCustodianBody()
        Dim form As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManagorderGrouped"))
        Dim orders As Object = ClientSession.Member(form, "IgroupMaster")
        Dim data As Object = ClientSession.Member(orders, "UltraDataGrouped")
        Dim ordersGrid As Object = ClientSession.Member(orders, "iGridgrouped")
        For Each o In {"1|CUST-A", "2|CUST-B", "3|CUST-A"}
            Dim row = data.Rows.Add()
            row("OrderID") = o.Split("|"c)(0)
            row("CustodianName") = o.Split("|"c)(1)
        Next
        form.GetType().GetField("isloading", ClientSession.Flags).SetValue(form, False)
        Dim custodians As Windows.Forms.ComboBox = ClientSession.Member(form, "ComboBox1")
        For Each c In {"CUST-A", "CUST-B"}
            custodians.Items.Add(New ZalriVio.Custodians With {.CustodianName = c})
        Next
        Assert.Equal(3, Shown(ordersGrid).Count)
        custodians.SelectedIndex = 1
        Assert.Equal({"2"}, Shown(ordersGrid).ToArray)
        form.Dispose()
    End Sub

    ' Job: Manage Orders sorts its Date column with NORVARELCompareigruopDate (set by its layout); an order whose date
    ' cell is empty sorts on one side of a dated order, whichever of the two the sort compares first.
    <Fact>
    Public Sub DateSortKeepsAnEmptyDateOnOneSide()
        ClientSession.RunInCybenix(GetType(ManageOrdersTests), "DateSortKeepsAnEmptyDateOnOneSideBody")
    End Sub

    Private Shared Sub DateSortKeepsAnEmptyDateOnOneSideBody()
        Dim form As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManagorderGrouped"))
        Dim orders As Object = ClientSession.Member(form, "IgroupMaster")
        Dim data As Object = ClientSession.Member(orders, "UltraDataGrouped")
        Dim ordersGrid As Object = ClientSession.Member(orders, "iGridgrouped")
        For Each o In {"1|", "2|01/01/20 10:00:00"}
            Dim row = data.Rows.Add()
            row("OrderID") = o.Split("|"c)(0)
            row("Date") = o.Split("|"c)(1)
        Next
        Dim comparer As Collections.IComparer = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.NORVARELCompareigruopDate"))
        Dim cells As New List(Of Object)
        For Each r In ordersGrid.Rows
            cells.Add(r.Cells("Date"))
        Next
        Dim empty As Object = cells(0), dated As Object = cells(1)
        Assert.NotEqual(0, comparer.Compare(dated, empty))
        Assert.Equal(-comparer.Compare(dated, empty), comparer.Compare(empty, dated))
        form.Dispose()
    End Sub

    ' Job: the older Manage Orders window lists the client's orders and narrows them to the symbol
    ' picked in its symbol box.
    <Fact>
    Public Sub ManageOrdersFiltersOnThePickedSymbol()
        ClientSession.RunInCybenix(GetType(ManageOrdersTests), "ManageOrdersFiltersOnThePickedSymbolBody")
    End Sub

    Private Shared Sub ManageOrdersFiltersOnThePickedSymbolBody()
        Dim saved = UseOrders({"NeedSpSymbol", "MSymbol"}, {"11|EMAAR", "12|DIB", "13|EMAAR"})
        Dim form As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManageOrdr2009"))
        form.GetType().GetMethod("DoGetDatainitially", ClientSession.Flags).Invoke(form, Nothing)
        form.GetType().GetField("isloading", ClientSession.Flags).SetValue(form, False)
        Dim grid As Object = ClientSession.Member(form, "iGrid1")
        Assert.Equal(3, Shown(grid).Count)
        ClientSession.Member(form, "cbSymbols").Text = "DIB"
        form.GetType().GetMethod("cbSymbols_RowSelected", ClientSession.Flags).Invoke(form, New Object() {Nothing, Nothing})
        Assert.Equal({"12"}, Shown(grid).ToArray)
        form.Dispose()
        Restore(saved)
    End Sub

    ' Job: ticking two orders in the older Manage Orders window (Trade > Manage) enables Cancel All, which hands those
    ' two orders to the cancel window.
    <Fact>
    Public Sub TickedOrdersAreHandedToCancelAll()
        ClientSession.RunInCybenix(GetType(ManageOrdersTests), "TickedOrdersAreHandedToCancelAllBody")
    End Sub

    Private Shared Sub TickedOrdersAreHandedToCancelAllBody()
        Dim saved = UseOrders({"NeedSpSymbol", "NeedSPMkt"}, {"31|DIB", "32|DIB", "33|DIB"})
        ' The symbol table that the window's Load binds its symbol box to, as the main window's loadSettings builds it before
        ' Trade > Manage can be opened: without its columns Load throws, and Mono closes every open window for it.
        ClientSession.Master.GetMethod("FillConsoleSymbols").Invoke(Nothing, Nothing)
        Dim form As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManageOrdr2009"))
        form.Show()
        ClientSession.Pump(1)
        Dim grid As Windows.Forms.DataGridView = ClientSession.Member(form, "iGrid1")
        For Each id In {31, 33}
            ' The user's click on the order's check box, as the grid hears it.
            Dim row = grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).First(Function(r) CInt(r.Cells("OrderID").Value) = id)
            Dim place = grid.GetCellDisplayRectangle(grid.Columns("Chk").Index, row.Index, False)
            Dim click As New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, place.X + place.Width \ 2, place.Y + place.Height \ 2, 0)
            For Each m In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
                grid.GetType().GetMethod(m, ClientSession.Flags).Invoke(grid, New Object() {click})
            Next
        Next
        Dim cancelAll As Windows.Forms.Button = ClientSession.Member(form, "cmdCancelAll")
        Assert.True(cancelAll.Enabled)
        cancelAll.PerformClick()
        Dim dialog As Object = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Last(Function(f) f.GetType().Name = "frmDeletePendingOrders")
        Assert.Equal({"31", "33"}, CStr(dialog.Orders).Split(","c).Where(Function(o) o <> "").OrderBy(Function(o) o).ToArray)
        dialog.Dispose()
        form.Dispose()
        Restore(saved)
    End Sub

    ' Job: Cancel All in the cancel window, answered Yes, cancels the listed orders and marks each row with the server's answer.
    <Fact>
    Public Sub CancelAllCancelsTheListedOrders()
        ClientSession.RunInCybenix(GetType(ManageOrdersTests), "CancelAllCancelsTheListedOrdersBody")
    End Sub

    Private Shared Sub CancelAllCancelsTheListedOrdersBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            ' The row is marked in the language that the sign-in took (the saved one), which is also the server's.
            Dim english As Boolean = CInt(ClientSession.Master.GetField("Lang", ClientSession.Flags).GetValue(Nothing)) = 0
            Dim dialog As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmDeletePendingOrders"))
            dialog.GetType().GetField("Orders").SetValue(dialog, "5001,") ' demo's pending order, as Manage Orders hands it over
            dialog.Show()
            Dim grid As Object = ClientSession.Member(dialog, "UltraGrid1")
            Dim rows As Object = grid.Rows
            Dim row As Object = rows(0)
            ClientSession.AnsweringYes(Sub() CType(ClientSession.Member(dialog, "btncan"), Windows.Forms.Button).PerformClick(),
                                       Function() CStr(row.Cells(1).Value) <> "Waiting...")
            Assert.Equal(If(english, "Cancelled", "ملغى"), CStr(row.Cells(1).Value))
            dialog.Dispose()
        Finally
            ClientSession.StopServerAndForgetMainWindow(server)
        End Try
    End Sub

    ' Job: right-clicking an active order in the older Manage Orders window offers Cancel Order only where the order
    ' allows it (its Cancellable flag "C"), as for a pending order.
    <Fact>
    Public Sub ActiveOrderOffersCancelOnlyWhereItAllowsIt()
        ClientSession.RunInCybenix(GetType(ManageOrdersTests), "ActiveOrderOffersCancelOnlyWhereItAllowsItBody")
    End Sub

    Private Shared Sub ActiveOrderOffersCancelOnlyWhereItAllowsItBody()
        Dim saved = UseOrders({"Lang"}, {"41|DIB", "42|DIB"})
        ClientSession.Master.GetField("Lang", ClientSession.Flags).SetValue(Nothing, 0)
        For Each o In ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).GetValue(Nothing).OrderList
            o.Status = "Active"
            o.Cancellable = If(o.OrderID = 41, "C", "")
        Next
        ClientSession.Master.GetMethod("FillConsoleSymbols").Invoke(Nothing, Nothing)
        Dim form As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManageOrdr2009"))
        form.Show()
        ClientSession.Pump(1)
        Dim grid As Windows.Forms.DataGridView = ClientSession.Member(form, "iGrid1")
        Dim offered = Function(id As Integer) As Boolean
                          Dim row = grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).First(Function(r) CInt(r.Cells("OrderID").Value) = id)
                          Dim place = grid.GetRowDisplayRectangle(row.Index, False)
                          form.GetType().GetMethod("iGrid1_MouseClick", ClientSession.Flags).Invoke(form, New Object() {grid, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Right, 1, place.Width \ 2, place.Y + 5, 0)})
                          ClientSession.Member(form, "ContextMenuStrip1").Close()
                          Return ClientSession.Member(form, "CancelOrderToolStripMenuItem").Enabled
                      End Function
        Assert.True(offered(41))
        Assert.False(offered(42))
        form.Dispose()
        Restore(saved)
    End Sub

    ''' <summary>A connection of its own whose order list holds the orders ("id|symbol"); returns what it and the named
    ''' Master fields were, for Restore, so the next tests in this domain find the order state as it was.</summary>
    Friend Shared Function UseOrders(fields As String(), orders As String()) As Dictionary(Of String, Object)
        Dim saved = fields.Concat({"objMasterAPIConnection"}).ToDictionary(Function(n) n, Function(n) ClientSession.Master.GetField(n, ClientSession.Flags).GetValue(Nothing))
        Dim conn As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.MasterAPIConnection"))
        ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).SetValue(Nothing, conn)
        For Each o In orders
            conn.OrderList.Add(New ZalriVio.Orders With {.OrderID = CInt(o.Split("|"c)(0)), .Symbol = o.Split("|"c)(1)})
        Next
        Return saved
    End Function

    Friend Shared Sub Restore(saved As Dictionary(Of String, Object))
        For Each kv In saved
            ClientSession.Master.GetField(kv.Key, ClientSession.Flags).SetValue(Nothing, kv.Value)
        Next
    End Sub
End Class
