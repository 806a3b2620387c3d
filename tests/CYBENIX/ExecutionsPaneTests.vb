Imports Xunit

Public Class ExecutionsPaneTests
    ''' <summary>Places an order for client 1001 from the classic console, as OrderTests does.</summary>
    Private Shared Function Place(price As String) As Integer
        Dim console As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmConsol3"))
        For Each kv In {"BuySell=1", "CustomerNumber=1001", "TickerId=101", "Expiry=1", "ExpireDay=0", "Instruction=0", "OrderSource=1", "custodian=0"}
            console.GetType().GetField(kv.Split("="c)(0), ClientSession.Flags).SetValue(console, kv.Split("="c)(1))
        Next
        ClientSession.Member(console, "txtqty").Text = "100"
        ClientSession.Member(console, "txtPrice").Text = price
        console.GetType().GetMethod("doExecuteorderREST", ClientSession.Flags).Invoke(console, Nothing)
        Return CInt(ClientSession.Master.GetMethod("GetPlaceOrderResponse").Invoke(Nothing, New Object() {ClientSession.Member(console, "Response")}).OrderId)
    End Function

    ' Job: in the main window, the executions pane (IgroupComp) lists only the named client's
    ' executed orders, a later fill beside the first, and its totals and daily totals grids show their sums (frmNewMaster3's
    ' catchname and the orders refresh, Igroup.DoFilterCompleted, UCZ_ExecutionsTotals.DoCalcs).
    <Fact>
    Public Sub ExecutionsPaneListsFillsWithTheirTotals()
        ' A domain of its own: the broker's main window stays out of the other tests' way.
        TestDomain.Run(TestDomain.Create("CYBENIX-broker", "CYBENIX.exe.config"), GetType(ExecutionsPaneTests), "ExecutionsPaneListsFillsWithTheirTotalsBody")
    End Sub

    Private Shared Sub ExecutionsPaneListsFillsWithTheirTotalsBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ' The totals are a broker's (UCZ_ExecutionsTotals.DoCalcs fills them for brokers only).
            ClientSession.Master.GetField("UserType", ClientSession.Flags).SetValue(Nothing, "broker")
            Dim login = ClientSession.SignIn(httpPort, "broker", "broker123")
            login.GetType().GetField("cancellogin", ClientSession.Flags).SetValue(login, False)
            ClientSession.WaitLoginEnd(login)
            Dim main As Object = ClientSession.Master.GetField("frm", ClientSession.Flags).GetValue(Nothing)
            ClientSession.Pump(10)
            ' The user opens the executions pane (its tab in the docked area).
            Dim pane As Windows.Forms.Control = ClientSession.Member(main, "IgroupComp")
            While Not TypeOf pane Is Windows.Forms.TabPage
                pane = pane.Parent
            End While
            CType(pane.Parent, Windows.Forms.TabControl).SelectedTab = pane
            Dim filled As Integer = Place("8.25")
            Place("8.00") ' stays pending
            ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).GetValue(Nothing).GetUserInfo("1001", False)
            ClientSession.Pump(15)
            Dim grid As Object = ClientSession.Member(ClientSession.Member(main, "IgroupComp"), "iGridgrouped")
            Dim shown As New List(Of Integer)
            For Each r In grid.Rows
                If Not r.IsFilteredOut Then shown.Add(CInt(r.Cells(3).Value))
            Next
            Assert.Equal({filled}, shown.ToArray)
            ' The filled 100 at 8.25: a row of the symbol and the total, overall and of the day.
            Dim ds As Data.DataSet = ClientSession.Member(main, "DsTotals")
            For Each t In {"DtTotals", "DtDailyTotals"}
                Assert.Equal({"EMAAR 825.0", "Total 825.0"}, ds.Tables(t).Rows.Cast(Of Data.DataRow).Select(Function(x) x(0) & " " & x(2)).ToArray)
            Next
            ' A second fill: Igroup moves each updated row to the top, and both fills stay shown.
            Dim second As Integer = Place("8.30")
            ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).GetValue(Nothing).GetUserInfo("1001", False)
            ClientSession.Pump(15)
            shown.Clear()
            For Each r In grid.Rows
                If Not r.Hidden Then shown.Add(CInt(r.Cells(3).Value))
            Next
            Assert.Equal({filled, second}, shown.OrderBy(Function(x) x).ToArray)
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: the executions pane's Export Executions to Excel (frmNewMaster3.ExportExcutionToExcel), cancelled in its save
    ' dialog, leaves the pane's column captions as they were.
    <Fact>
    Public Sub CancelledExcelExportLeavesTheCaptions()
        ClientSession.RunInCybenix(GetType(ExecutionsPaneTests), "CancelledExcelExportLeavesTheCaptionsBody")
    End Sub

    Private Shared Sub CancelledExcelExportLeavesTheCaptionsBody()
        Dim main As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
        Dim layout As Object = ClientSession.Member(ClientSession.Member(main, "IgroupComp"), "iGridgrouped").DisplayLayout
        Dim captions = Function() New String() {layout.Bands(0).Columns("MktOrdID").Header.Caption, layout.Bands(0).Columns("OrderID").Header.Caption, layout.Bands(1).Columns("MktTicket").Header.Caption}
        Dim before As String() = captions()
        Dim cancel As New Windows.Forms.Timer With {.Interval = 100} ' the save dialog's Cancel
        AddHandler cancel.Tick, Sub()
                                    For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToArray
                                        If f.Modal Then f.DialogResult = Windows.Forms.DialogResult.Cancel
                                    Next
                                End Sub
        cancel.Start()
        main.GetType().GetMethod("ExportExcutionToExcel").Invoke(main, Nothing)
        cancel.Stop()
        Assert.Equal(before, captions())
    End Sub
End Class
