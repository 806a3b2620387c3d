Imports Xunit

Public Class OrderTests
    ''' <summary>Reads the orders page (MasterAPIConnection.CallURLOrderApi2) and parses it into OrderList (OrderResults); gives the order's state (Pending, Filled or Cancelled, whatever the interface language).</summary>
    Private Shared Function ListedStatus(conn As Object, orderId As Integer) As String
        Dim url As String = conn.CallURLOrderApi2()
        conn.OrderResults(ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {url, False, "", 0, "", "", "", 10000, False, False}))
        For Each o In CType(conn.OrderList, IEnumerable)
            If o.OrderID = orderId Then Return [Enum].GetName(ClientSession.App.GetType("CYBENIX.OrderStates"), CInt(o.OrderState))
        Next
        Return Nothing
    End Function

    ' Job: a signed-in client places an order from the order console (doExecuteorderREST), sees it
    ' in its orders list, cancels it and sees it cancelled there.
    <Fact>
    Public Sub PlacedOrderIsListedThenCancelled()
        ClientSession.RunInCybenix(GetType(OrderTests), "PlacedOrderIsListedThenCancelledBody")
    End Sub

    Private Shared Sub PlacedOrderIsListedThenCancelledBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim app = ClientSession.App

            Dim console As Object = Activator.CreateInstance(app.GetType("CYBENIX.frmConsol3"))
            For Each kv In {"BuySell=1", "CustomerNumber=1001", "TickerId=101", "Expiry=1", "ExpireDay=0", "Instruction=0", "OrderSource=1", "custodian=0"}
                console.GetType().GetField(kv.Split("="c)(0), ClientSession.Flags).SetValue(console, kv.Split("="c)(1))
            Next
            ClientSession.Member(console, "txtqty").Text = "100"
            ClientSession.Member(console, "txtPrice").Text = "8.00"
            console.GetType().GetMethod("doExecuteorderREST", ClientSession.Flags).Invoke(console, Nothing)
            Dim placed As Object = ClientSession.Master.GetMethod("GetPlaceOrderResponse").Invoke(Nothing, New Object() {ClientSession.Member(console, "Response")})
            Dim orderId As Integer = CInt(placed.OrderId)
            Assert.True(orderId > 0, CStr(ClientSession.Member(console, "Response")))

            Dim conn As Object = Activator.CreateInstance(app.GetType("CYBENIX.MasterAPIConnection"))
            ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).SetValue(Nothing, conn)
            conn.ClearTimeStamp() ' the whole list of pending orders, not the changes since an earlier test's server
            Assert.Equal("Pending", ListedStatus(conn, orderId))
            Dim since As Object = ClientSession.Master.GetField("TimeStamp", ClientSession.Flags).GetValue(Nothing)

            ' The market-making window cancels its parent order; its confirmation and the server's
            ' answer are answered as the user would (Yes, then OK).
            Dim algo As Object = Activator.CreateInstance(app.GetType("CYBENIX.frmMarketMakingAlgo"))
            algo.GetType().GetField("ParentAlgoID", ClientSession.Flags).SetValue(algo, orderId.ToString)
            Dim answer As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler answer.Tick, Sub()
                                        For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToArray
                                            If f.Modal Then f.DialogResult = Windows.Forms.DialogResult.Yes
                                        Next
                                    End Sub
            answer.Start()
            algo.GetType().GetMethod("BtnCancelOrders_Click", ClientSession.Flags).Invoke(algo, New Object() {Nothing, EventArgs.Empty})
            answer.Stop()
            algo.Dispose() ' here, not on the finalizer thread, where its drawing resources can no longer be freed

            ' The changes since that reading (a main window left by an earlier test in this domain may have read them already).
            ClientSession.Master.GetField("TimeStamp", ClientSession.Flags).SetValue(Nothing, since)
            Assert.Equal("Cancelled", ListedStatus(conn, orderId))
        Finally
            server.Kill()
        End Try
    End Sub
    Private Shared Fronts As Integer
    Private Shared Sub CountFront()
        Fronts += 1
    End Sub

    ' Job: a broker places a group order from the group console (GroupConsole.DoRestinThread) and sees each member's
    ' answer; when the server places it for no member, the console still releases the back request of the submit
    ' (BroadCastFrontRequiest), so the other windows come back to the front.
    <Fact>
    Public Sub GroupOrderPlacedForNoMemberBringsTheOtherWindowsBack()
        ClientSession.RunInCybenix(GetType(OrderTests), "GroupOrderPlacedForNoMemberBringsTheOtherWindowsBackBody")
    End Sub

    Private Shared Sub GroupOrderPlacedForNoMemberBringsTheOtherWindowsBackBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim goFront = ClientSession.Master.GetEvent("GoFront")
        Dim counter As [Delegate] = [Delegate].CreateDelegate(goFront.EventHandlerType, GetType(OrderTests).GetMethod("CountFront", ClientSession.Flags))
        Dim userType = ClientSession.Master.GetField("UserType", ClientSession.Flags)
        Dim wasType As Object = userType.GetValue(Nothing)
        Try
            userType.SetValue(Nothing, "broker") ' the group console is a broker's
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort, "broker", "broker123"))
            Dim console As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.GroupConsole"))
            Dim handle = console.Handle ' the request thread hands its answer back to the console's thread
            For Each kv In {"BuySell=1", "CustomerNumber=1", "TickerId=101", "Expiry=1", "ExpireDay=0", "Instruction=0", "OrderSource=1"}
                console.GetType().GetField(kv.Split("="c)(0), ClientSession.Flags).SetValue(console, kv.Split("="c)(1))
            Next
            ClientSession.Member(console, "RdQty").Checked = True
            ClientSession.Member(console, "txtQty2").Text = "100000000" ' more than either member of group 1 can buy: each answers no
            ClientSession.Member(console, "txtPrice2").Text = "8.00"
            Fronts = 0
            goFront.AddEventHandler(Nothing, counter)
            Dim request As New Threading.Thread(Sub() console.GetType().GetMethod("DoRestinThread").Invoke(console, Nothing))
            request.Start()
            Dim until As DateTime = Now.AddSeconds(40)
            While request.IsAlive AndAlso Now < until
                ClientSession.Pump(0.1)
            End While
            Dim answers As New List(Of String)
            For Each r In ClientSession.Member(console, "UltraDataSource1").Rows
                answers.Add(r(0).ToString)
            Next
            Assert.True(answers.Where(Function(a) a <> "").Count = 2, String.Join(" / ", answers) & " :: " & CStr(ClientSession.Member(console, "Response")))
            Assert.Equal(1, Fronts)
            console.Dispose()
        Finally
            goFront.RemoveEventHandler(Nothing, counter)
            userType.SetValue(Nothing, wasType)
            server.Kill()
        End Try
    End Sub
End Class
