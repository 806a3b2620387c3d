Imports System.Windows.Forms
Imports Xunit

Public Class ManageOrdersFilterTests
    ' Job: choosing a symbol in the grouped Manage Orders window's symbol box leaves only that symbol's orders.
    <Fact>
    Public Sub GroupedSymbolBoxNarrowsTheOrders()
        ClientSession.RunInCybenix(GetType(ManageOrdersFilterTests), "GroupedSymbolBoxNarrowsTheOrdersBody")
    End Sub

    Private Shared Sub GroupedSymbolBoxNarrowsTheOrdersBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim main As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, main)
            Dim conn As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.MasterAPIConnection"))
            ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).SetValue(Nothing, conn)
            conn.ClearTimeStamp()
            conn.OrderResults(ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {conn.CallURLOrderApi2(), False, "", 0, "", "", "", 10000, False, False}))
            main.Show()
            Dim manage As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManagorderGrouped"))
            manage.MdiParent = main
            manage.Show()
            Application.DoEvents()

            Dim shown = Function()
                            Dim symbols As New List(Of String)
                            For Each r In ClientSession.Member(ClientSession.Member(manage, "IgroupMaster"), "iGridgrouped").Rows
                                If Not r.IsFilteredOut Then symbols.Add(CStr(r.Cells("Symbol").Value))
                            Next
                            Return symbols
                        End Function
            Assert.Contains("DIB", shown()) ' demo's pending order 5001
            ClientSession.Member(manage, "cbSymbols").Text = "EMAAR"
            manage.GetType().GetMethod("cbSymbols_RowSelected", ClientSession.Flags).Invoke(manage, New Object() {Nothing, Nothing})
            Assert.DoesNotContain("DIB", shown())
            ' The grid shows it so at once: the pending order's row, as the grid initialized it, left its row sync running.
            Dim grid As DataGridView = ClientSession.Member(ClientSession.Member(manage, "IgroupMaster"), "iGridgrouped")
            Assert.DoesNotContain("DIB", grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells("Symbol").Value)))
            manage.Close()
        Finally
            ClientSession.StopServerAndForgetMainWindow(server)
        End Try
    End Sub

    ' Job: in Trade > Manage, an order that comes in with the number looked for in the Order ID box, which no order had, is in view.
    <Fact>
    Public Sub AnOrderComingInWithTheNumberLookedForIsInView()
        ClientSession.RunInCybenix(GetType(ManageOrdersFilterTests), "AnOrderComingInWithTheNumberLookedForIsInViewBody")
    End Sub

    Private Shared Sub AnOrderComingInWithTheNumberLookedForIsInViewBody()
        Dim saved = ManageOrdersTests.UseOrders({"NeedSpSymbol", "NeedSPMkt", "NeedSpInv"}, Enumerable.Range(1, 80).Select(Function(id) id & "|").ToArray) ' more than the grid holds in view
        For Each n In {"NeedSpSymbol", "NeedSPMkt", "NeedSpInv"}
            ClientSession.Master.GetField(n, ClientSession.Flags).SetValue(Nothing, False)
        Next
        Dim conn As Object = ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).GetValue(Nothing)
        Dim form As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManageOrdr2009"))
        form.Show()
        ClientSession.Pump(1)
        ClientSession.Member(form, "txtOrderID").Text = "81"
        conn.OrderList.Insert(0, New ZalriVio.Orders With {.OrderID = 81}) ' where MasterAPIConnection puts a new order
        ClientSession.Pump(0.5)
        Dim grid As DataGridView = ClientSession.Member(form, "iGrid1")
        Assert.True(grid.GetRowDisplayRectangle(0, False).Height > 0)
        form.Dispose()
        ManageOrdersTests.Restore(saved)
    End Sub
End Class
