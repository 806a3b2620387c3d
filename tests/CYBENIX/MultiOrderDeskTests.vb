Imports Xunit

Public Class MultiOrderDeskTests
    ''' <summary>Signs in (English), fills the orders list and opens the multi-order desk, which lists the user's parent orders (Load, Shown).</summary>
    Private Shared Function OpenDesk(httpPort As Integer) As Windows.Forms.Form
        ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
        ClientSession.Master.GetField("Lang", ClientSession.Flags).SetValue(Nothing, 0)
        Dim conn As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.MasterAPIConnection"))
        conn.ClearTimeStamp() ' the whole orders list, not the orders since an earlier test's session last asked
        ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).SetValue(Nothing, conn)
        conn.OrderResults(ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {conn.CallURLOrderApi2(), False, "", 0, "", "", "", 10000, False, False}))
        Dim desk As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmMultiOrders2"))
        desk.Show()
        Dim until As DateTime = Now.AddSeconds(20)
        While CInt(ClientSession.Member(desk, "iGridMultiOrders2").Rows.Count) < 3 AndAlso Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        ' The test refreshes the list itself, on this thread: the desk's 4 s poll (on pool threads) is stopped.
        ClientSession.Master.GetField("MultiOrdersTimerGetData").GetValue(Nothing).Stop()
        Return desk
    End Function

    Private Shared Function Shown(desk As Object) As Integer
        Return CInt(ClientSession.Member(desk, "iGridMultiOrders2").Rows.FilteredInRowCount)
    End Function

    ' Job: the desk's side box and parent filter narrow the list of parent orders (frmMultiOrders2's own handlers).
    <Fact>
    Public Sub BoxesAndParentFilterNarrowTheList()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "BoxesAndParentFilterNarrowTheListBody")
    End Sub

    Private Shared Sub BoxesAndParentFilterNarrowTheListBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            Assert.Equal(3, Shown(desk))
            ClientSession.Member(desk, "chkBuy").Checked = False ' the two buy orders go, the sell stays
            Assert.Equal(1, Shown(desk))
            ClientSession.Member(desk, "chkBuy").Checked = True
            ClientSession.Member(desk, "txtParentID").Text = "7003"
            Assert.Equal(1, Shown(desk))
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: a double-click on the order with a cancel request, then End/Cancel Parent and Yes in the desk's cancel dialog,
    ' cancels its children and the parent, and the next refresh lists the parent cancelled.
    <Fact>
    Public Sub CancelFromDeskListsParentCancelled()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "CancelFromDeskListsParentCancelledBody")
    End Sub

    Private Shared Sub CancelFromDeskListsParentCancelledBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            Dim click As New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 2, 0, 0, 0)
            For Each r In ClientSession.Member(desk, "iGridMultiOrders2").Rows
                If r.Cells("ID").Value.ToString = "7002" Then r.Activate()
            Next
            For Each handler In {"iGridMultiOrders2_MouseClick", "iGridMultiOrders2_MouseDoubleClick"}
                desk.GetType().GetMethod(handler, ClientSession.Flags).Invoke(desk, New Object() {Nothing, click})
            Next
            desk.GetType().GetMethod("BtnCancelApprove_Click", ClientSession.Flags).Invoke(desk, New Object() {Nothing, EventArgs.Empty})
            Dim dialog As Object = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Last(Function(f) f.GetType().Name = "frmDeletePendingOrders")
            ' The form's thread has its synchronization context, as the program's UI thread has.
            Threading.SynchronizationContext.SetSynchronizationContext(New Windows.Forms.WindowsFormsSynchronizationContext())
            ' Its confirmation is answered Yes; done when the dialog lists the children's results.
            ClientSession.AnsweringYes(Sub() dialog.GetType().GetMethod("Button1_Click_1", ClientSession.Flags).Invoke(dialog, New Object() {Nothing, EventArgs.Empty}),
                                       Function() CStr(ClientSession.Member(dialog, "btnstop").Text) = "Exit")
            ' The desk's next refresh (its poll's own call; one still running from before lets it pass, so tried again).
            Dim status As String = ""
            Dim until As DateTime = Now.AddSeconds(10)
            While status <> "Cancelled" AndAlso Now < until
                desk.GetType().GetMethod("UpdateMultiOrders", ClientSession.Flags).Invoke(desk, Nothing)
                For Each m In ClientSession.Master.GetField("MultiOrdersListDS").GetValue(Nothing)
                    If m.ID = "7002" Then status = m.Status
                Next
            End While
            Assert.True(status = "Cancelled", "parent " & status & ", cancel dialog's children " & CStr(ClientSession.Member(dialog, "Orders")))
            dialog.Dispose()
            desk.Dispose()
        Finally
            Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            server.Kill()
        End Try
    End Sub

    Private Shared Sub SelectParent(desk As Object, id As String)
        For Each r In ClientSession.Member(desk, "iGridMultiOrders2").Rows
            If r.Cells("ID").Value.ToString = id Then r.Activate()
        Next
        desk.GetType().GetMethod("iGridMultiOrders2_MouseClick", ClientSession.Flags).Invoke(desk, New Object() {Nothing, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    ' Job: a parent no longer open has its check box hidden by the desk's InitializeRow, also in a desk reopened on the filled list, and a click on that cell doesn't tick it.
    <Fact>
    Public Sub HiddenCheckBoxOfCancelledParentTakesNoClick()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "HiddenCheckBoxOfCancelledParentTakesNoClickBody")
    End Sub

    Private Shared Sub HiddenCheckBoxOfCancelledParentTakesNoClickBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            Dim list As Object = ClientSession.Master.GetField("MultiOrdersListDS").GetValue(Nothing)
            Dim i As Integer = Enumerable.Range(0, list.Count).First(Function(n) list(n).ID = "7001")
            list(i).Status = "Cancelled"
            desk.Dispose() ' reopened on the list already filled: the desk's InitializeRow at its binding hides the parent's check cell
            ClientSession.Master.GetField("MultiOrdersIsUpdating").SetValue(Nothing, True) ' its first refresh leaves the list as it is
            desk = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmMultiOrders2"))
            desk.Show()
            ClientSession.Pump(1)
            ClientSession.Master.GetField("MultiOrdersIsUpdating").SetValue(Nothing, False)
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(desk, "iGridMultiOrders2")
            Dim row = grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).First(Function(r) CStr(r.Cells("ID").Value) = "7001")
            Dim chk As Object = Nothing
            For Each r In ClientSession.Member(desk, "iGridMultiOrders2").Rows
                If r.Cells("ID").Value.ToString = "7001" Then chk = r.Cells("Chk")
            Next
            Assert.True(CBool(chk.Hidden))
            Dim place = grid.GetCellDisplayRectangle(grid.Columns("Chk").Index, row.Index, False)
            Dim click As New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, place.X + place.Width \ 2, place.Y + place.Height \ 2, 0)
            For Each m In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
                grid.GetType().GetMethod(m, ClientSession.Flags).Invoke(grid, New Object() {click})
            Next
            Assert.False(CBool(chk.Value))
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: a click on a parent shows its child orders (the orders pane's rows, narrowed to the parent) and names it in the menu's title.
    <Fact>
    Public Sub SelectedParentShowsItsChildOrders()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "SelectedParentShowsItsChildOrdersBody")
    End Sub

    Private Shared Sub SelectedParentShowsItsChildOrdersBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3")))
            Dim desk As Object = OpenDesk(httpPort)
            SelectParent(desk, "7001")
            Dim children As New List(Of String)
            For Each r In ClientSession.Member(ClientSession.Member(desk, "IgroupMultiOrderPage"), "iGridgrouped").Rows
                If Not r.IsFilteredOut Then children.Add(CStr(r.Cells("OrderID").Value))
            Next
            Assert.Equal({"5004"}, children.ToArray)
            Assert.Equal("7001 - Emaar", ClientSession.Member(desk, "OrderNumSymbolToolStripMenuItem").Text)
            desk.Dispose()
        Finally
            ClientSession.StopServerAndForgetMainWindow(server)
        End Try
    End Sub

    ' Job: Cancel/End Parent Order shows the panel on the parent; its Reject Order sends the typed reason to the server.
    <Fact>
    Public Sub PanelRejectSendsTheTypedReason()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "PanelRejectSendsTheTypedReasonBody")
    End Sub

    Private Shared Sub PanelRejectSendsTheTypedReasonBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim log As New Text.StringBuilder
        Dim reader = Threading.Tasks.Task.Run(Sub()
                                                  Dim line = server.StandardOutput.ReadLine()
                                                  While line IsNot Nothing
                                                      SyncLock log
                                                          log.AppendLine(line)
                                                      End SyncLock
                                                      line = server.StandardOutput.ReadLine()
                                                  End While
                                              End Sub)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            SelectParent(desk, "7003")
            desk.GetType().GetMethod("EndOfDayToolStripMenuItem_Click", ClientSession.Flags).Invoke(desk, New Object() {Nothing, EventArgs.Empty})
            Assert.True(ClientSession.Member(desk, "PnlRejectOrCancelParent").Visible)
            Assert.Contains("7003", CStr(ClientSession.Member(desk, "lblRejectOrder").Text))
            ClientSession.Member(desk, "txtRejectOrderReason").Text = "Outside limits"
            Dim sent = Function()
                           SyncLock log
                               Return log.ToString.Contains("MultiOrderRejectModifyRequestAPI.php?concealedOrderId=7003&cancelRequestReason=Outside%20limits")
                           End SyncLock
                       End Function
            ' The server's answer (a message box, after the reply) is answered; done when the reply is in.
            ClientSession.AnsweringYes(Sub() desk.GetType().GetMethod("BtnRejectOrderWithReason_Click", ClientSession.Flags).Invoke(desk, New Object() {Nothing, EventArgs.Empty}),
                                       Function() sent() AndAlso CBool(ClientSession.Member(desk, "btnOK").Enabled))
            Assert.False(ClientSession.Member(desk, "PnlRejectOrCancelParent").Visible)
            Assert.True(sent(), log.ToString)
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: when the last parent orders leave the list (the server's list comes back empty), the next refresh removes them.
    <Fact>
    Public Sub EmptyListRemovesTheLastParents()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "EmptyListRemovesTheLastParentsBody")
    End Sub

    Private Shared Sub EmptyListRemovesTheLastParentsBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            Dim list As Object = ClientSession.Master.GetField("MultiOrdersListDS").GetValue(Nothing)
            Assert.Equal(3, CInt(list.Count))
            ' Signed in again as a user with no parent orders: the server's list is empty.
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort, "trader", "trader123"))
            ' The refresh (one still running from before lets it pass, so tried again).
            Dim until As DateTime = Now.AddSeconds(10)
            While CInt(list.Count) > 0 AndAlso Now < until
                ClientSession.Master.GetMethod("UpdateMultiOrders").Invoke(Nothing, Nothing)
            End While
            Assert.Equal(0, CInt(list.Count))
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ''' <summary>The desk's Market Making Trade Station on its selected parent: the window it opens.</summary>
    Private Shared Function OpenMarketMaking(desk As Object) As Windows.Forms.Form
        desk.GetType().GetMethod("NewMarketMakingAlgoToolStripMenuItem_Click", ClientSession.Flags).Invoke(desk, New Object() {Nothing, EventArgs.Empty})
        Return Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Last(Function(f) f.GetType().Name = "frmMarketMakingAlgo")
    End Function

    ' Job: Market Making Trade Station opens the window on the selected parent's symbol, whose ticker row shows the symbol's quote.
    <Fact>
    Public Sub MarketMakingWindowShowsTheTickerRow()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "MarketMakingWindowShowsTheTickerRowBody")
    End Sub

    Private Shared Sub MarketMakingWindowShowsTheTickerRowBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            SelectParent(desk, "7001")
            Dim station As Windows.Forms.Form = OpenMarketMaking(desk)
            Dim rows As Object = ClientSession.Member(ClientSession.Member(station, "TickerRow21"), "UltraGrid1").Rows
            Dim until As DateTime = Now.AddSeconds(20)
            While (rows.Count = 0 OrElse CStr(rows(0).Cells("cprice").Value) = "") AndAlso Now < until
                ClientSession.Pump(0.2)
            End While
            Assert.Equal("8.2", CStr(rows(0).Cells("cprice").Value))
            station.GetType().GetField("isClosed", ClientSession.Flags).SetValue(station, True) ' as its closing does: its order poll stops invoking on it
            station.Dispose()
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: the market making window's Submit, with two bid levels typed and its confirmation answered Yes, passes the server's
    ' check and places both orders through it; its Verify and Submit lie inside their panel at the window's opening size.
    <Fact>
    Public Sub MarketMakingSubmitPlacesTheTypedBids()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "MarketMakingSubmitPlacesTheTypedBidsBody")
    End Sub

    Private Shared Sub MarketMakingSubmitPlacesTheTypedBidsBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            SelectParent(desk, "7002")
            Dim station As Windows.Forms.Form = OpenMarketMaking(desk)
            Dim panel As Windows.Forms.Control = ClientSession.Member(station, "UltraPanel5")
            Dim inPanel As Boolean = True
            For Each name In {"BtnVerify", "BtnSubmit"}
                Dim button As Windows.Forms.Control = ClientSession.Member(station, name)
                inPanel = inPanel AndAlso panel.ClientRectangle.Contains(panel.RectangleToClient(button.RectangleToScreen(button.ClientRectangle)))
            Next
            ClientSession.Pump(3) ' the ticker's limits come in
            Dim bids As Object = ClientSession.Member(station, "iGridBid").Rows
            bids(0).Cells("Price").Value = "5.93" : bids(0).Cells("Volume").Value = "1000"
            bids(1).Cells("Price").Value = "5.92" : bids(1).Cells("Volume").Value = "1000"
            ' The window's notes (the ask side is empty) and its confirmation are answered; done when the request's reply is in.
            ClientSession.AnsweringYes(Sub() station.GetType().GetMethod("BtnSubmit_Click", ClientSession.Flags).Invoke(station, New Object() {Nothing, EventArgs.Empty}),
                                       Function() CBool(ClientSession.Member(station, "BtnSubmit").Enabled))
            Dim conn As Object = ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).GetValue(Nothing)
            conn.OrderResults(ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {conn.CallURLOrderApi2(), False, "", 0, "", "", "", 10000, False, False}))
            Dim placed As New List(Of String)
            For Each o In CType(conn.OrderList, IEnumerable)
                If o.Symbol = "DIB" AndAlso o.OrderID > 5005 Then placed.Add(o.Type & " " & Val(o.Quantity) & " @ " & Val(o.Price))
            Next
            placed.Sort()
            Assert.Equal({"Buy 1000 @ 5.92", "Buy 1000 @ 5.93"}, placed.ToArray)
            station.GetType().GetField("isClosed", ClientSession.Flags).SetValue(station, True) ' as its closing does: its order poll (a pool timer) stops invoking on it
            station.Dispose()
            desk.Dispose()
            Assert.True(inPanel, "Verify and Submit are out of their panel")
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: the market making window's Verify puts the typed levels in price order, bids down and asks up, by the sort indicators
    ' that its SortGrid sets, so that the first priced row of each grid is its best level.
    <Fact>
    Public Sub MarketMakingVerifyPutsTheLevelsInPriceOrder()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "MarketMakingVerifyPutsTheLevelsInPriceOrderBody")
    End Sub

    Private Shared Sub MarketMakingVerifyPutsTheLevelsInPriceOrderBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            SelectParent(desk, "7002")
            Dim station As Windows.Forms.Form = OpenMarketMaking(desk)
            ClientSession.Pump(3) ' the ticker's limits come in
            Dim bid As Windows.Forms.DataGridView = ClientSession.Member(station, "iGridBid"), ask As Windows.Forms.DataGridView = ClientSession.Member(station, "iGridAsk")
            Dim bids As Object = CObj(bid).Rows, asks As Object = CObj(ask).Rows
            For i = 0 To 2
                bids(i).Cells("Price").Value = {"5.91", "5.93", "5.92"}(i) : bids(i).Cells("Volume").Value = "1000"
                asks(i).Cells("Price").Value = {"6.05", "6.03", "6.04"}(i) : asks(i).Cells("Volume").Value = "1000"
            Next
            ' Verify's notes are answered.
            ClientSession.AnsweringYes(Sub() station.GetType().GetMethod("BtnVerify_Click", ClientSession.Flags).Invoke(station, New Object() {Nothing, EventArgs.Empty}))
            ' The priced rows, top down (the window's blank rows, priced 0, sort among them).
            Dim prices = Function(g As Windows.Forms.DataGridView) g.Rows.Cast(Of Windows.Forms.DataGridViewRow).Select(Function(r) CStr(r.Cells("Price").Value)).Where(Function(p) Val(p) > 0).ToArray
            Assert.Equal({"5.93", "5.92", "5.91"}, prices(bid))
            Assert.Equal({"6.03", "6.04", "6.05"}, prices(ask))
            station.GetType().GetField("isClosed", ClientSession.Flags).SetValue(station, True) ' as its closing does: its order poll (a pool timer) stops invoking on it
            station.Dispose()
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: the market making window's Verify with ask levels typed and no bid level shows no spread (one side has no orders),
    ' as with bids and no ask, rather than a 200% spread reported as out of limits.
    <Fact>
    Public Sub MarketMakingVerifyWithNoBidShowsNoSpread()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "MarketMakingVerifyWithNoBidShowsNoSpreadBody")
    End Sub

    Private Shared Sub MarketMakingVerifyWithNoBidShowsNoSpreadBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            SelectParent(desk, "7002")
            Dim station As Windows.Forms.Form = OpenMarketMaking(desk)
            ClientSession.Pump(3) ' the ticker's limits come in
            Dim asks As Object = ClientSession.Member(station, "iGridAsk").Rows
            asks(0).Cells("Price").Value = "6.03" : asks(0).Cells("Volume").Value = "1000"
            asks(1).Cells("Price").Value = "6.04" : asks(1).Cells("Volume").Value = "1000"
            ClientSession.AnsweringYes(Sub() station.GetType().GetMethod("BtnVerify_Click", ClientSession.Flags).Invoke(station, New Object() {Nothing, EventArgs.Empty}))
            Assert.Equal("", CStr(ClientSession.Member(station, "txtOrderSpread").Text))
            station.GetType().GetField("isClosed", ClientSession.Flags).SetValue(station, True) ' as its closing does: its order poll (a pool timer) stops invoking on it
            station.Dispose()
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: in the market making window, after a price is typed into a cell of the ask grid, one click into a Price cell of the bid grid
    ' (a press and release through the grid's own messages) gives the bid grid the keys typed next.
    <Fact>
    Public Sub MarketMakingClickIntoTheOtherGridTakesTheKeys()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "MarketMakingClickIntoTheOtherGridTakesTheKeysBody")
    End Sub

    Private Shared Sub ClickCell(grid As Windows.Forms.DataGridView, row As Integer, column As String)
        Dim r As Drawing.Rectangle = grid.GetCellDisplayRectangle(grid.Columns(column).Index, row, False)
        Dim at As New IntPtr((r.Y + r.Height \ 2) << 16 Or (r.X + r.Width \ 2))
        For Each msg In {&H201, &H202} ' WM_LBUTTONDOWN, WM_LBUTTONUP
            GetType(Windows.Forms.Control).GetMethod("WndProc", ClientSession.Flags).Invoke(grid, New Object() {Windows.Forms.Message.Create(grid.Handle, msg, New IntPtr(1), at)})
        Next
        ClientSession.Pump(0.3)
    End Sub

    ''' <summary>Types the text as the keyboard does: each character (WM_CHAR) to the window that has the keyboard focus.</summary>
    Private Shared Sub TypeKeys(text As String)
        Dim focus As IntPtr = GetType(Windows.Forms.Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("GetFocus", ClientSession.Flags).Invoke(Nothing, Nothing)
        Dim target As Windows.Forms.Control = Windows.Forms.Control.FromHandle(focus)
        Assert.True(target IsNot Nothing, "no window has the keyboard focus")
        For Each c In text
            GetType(Windows.Forms.Control).GetMethod("WndProc", ClientSession.Flags).Invoke(target, New Object() {Windows.Forms.Message.Create(focus, &H102, New IntPtr(AscW(c)), IntPtr.Zero)})
        Next
        ClientSession.Pump(0.3)
    End Sub

    Private Shared Sub MarketMakingClickIntoTheOtherGridTakesTheKeysBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            SelectParent(desk, "7002")
            Dim station As Windows.Forms.Form = OpenMarketMaking(desk)
            ClientSession.Pump(3) ' the ticker's limits come in
            Dim ask As Object = ClientSession.Member(station, "iGridAsk"), bid As Object = ClientSession.Member(station, "iGridBid")
            ClickCell(ask, 0, "Price")
            TypeKeys("6.03")
            ClickCell(bid, 1, "Price")
            TypeKeys("5.92")
            bid.UpdateData()
            Dim asks As Object = ask.Rows, bids As Object = bid.Rows
            Assert.Equal(6.03, Val(asks(0).Cells("Price").Value))
            Assert.Equal(5.92, Val(bids(1).Cells("Price").Value))
            station.GetType().GetField("isClosed", ClientSession.Flags).SetValue(station, True) ' as its closing does: its order poll (a pool timer) stops invoking on it
            station.Dispose()
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: in the market making window, the keys typed into a Price cell that one click put in edit mode pass the window's digit filter
    ' (the grid's KeyPress): a letter and a second decimal point are refused.
    <Fact>
    Public Sub MarketMakingDigitFilterRefusesALetterTypedIntoACell()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "MarketMakingDigitFilterRefusesALetterTypedIntoACellBody")
    End Sub

    Private Shared Sub MarketMakingDigitFilterRefusesALetterTypedIntoACellBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            SelectParent(desk, "7002")
            Dim station As Windows.Forms.Form = OpenMarketMaking(desk)
            ClientSession.Pump(3) ' the ticker's limits come in
            Dim ask As Object = ClientSession.Member(station, "iGridAsk")
            ClickCell(ask, 0, "Price")
            TypeKeys("6.x0.1")
            ask.UpdateData()
            Dim asks As Object = ask.Rows
            Assert.Equal("6.01", CStr(asks(0).Cells("Price").Value))
            station.GetType().GetField("isClosed", ClientSession.Flags).SetValue(station, True) ' as its closing does: its order poll (a pool timer) stops invoking on it
            station.Dispose()
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: a double-click on a parent with a cancel request asks to cancel it (the desk's MouseDoubleClick), also on its Type cell, whose
    ' click action edits: the first press puts the cell in edit mode, the second lands on its editor.
    <Fact>
    Public Sub DoubleClickOnAnEditingCellShowsTheCancelParentPanel()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "DoubleClickOnAnEditingCellShowsTheCancelParentPanelBody")
    End Sub

    Private Shared Sub DoubleClickOnAnEditingCellShowsTheCancelParentPanelBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(desk, "iGridMultiOrders2")
            Dim row = grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).First(Function(r) CStr(r.Cells("ID").Value) = "7002")
            Dim cell As Drawing.Rectangle = grid.GetCellDisplayRectangle(grid.Columns("Type").Index, row.Index, False)
            Dim point As Drawing.Point = grid.PointToScreen(New Drawing.Point(cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2))
            For press = 1 To 2 ' each press and release to the window under the point, as the X server sends them
                Dim target As Windows.Forms.Control = grid
                While target.GetChildAtPoint(target.PointToClient(point)) IsNot Nothing
                    target = target.GetChildAtPoint(target.PointToClient(point))
                End While
                Dim at As Drawing.Point = target.PointToClient(point)
                For Each msg In {&H201, &H202} ' WM_LBUTTONDOWN, WM_LBUTTONUP
                    GetType(Windows.Forms.Control).GetMethod("WndProc", ClientSession.Flags).Invoke(target, New Object() {Windows.Forms.Message.Create(target.Handle, msg, New IntPtr(1), New IntPtr(at.Y << 16 Or at.X))})
                Next
                Windows.Forms.Application.DoEvents()
            Next
            Assert.True(CBool(ClientSession.Member(desk, "PnlCancelReject").Visible), "no cancel-parent panel")
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: the desk's parent filter, run by each poll while a double-click may be under way, leaves the parent pressed active: its filters,
    ' built up condition by condition, keep every parent they pass in the end (the double-click's first press found no active row).
    <Fact>
    Public Sub ParentFilterKeepsTheActiveParent()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "ParentFilterKeepsTheActiveParentBody")
    End Sub

    Private Shared Sub ParentFilterKeepsTheActiveParentBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            Dim grid As Object = ClientSession.Member(desk, "iGridMultiOrders2")
            For Each r In grid.Rows
                If r.Cells("ID").Value.ToString = "7003" Then r.Activate()
            Next
            desk.GetType().GetMethod("DoParentFilter", ClientSession.Flags).Invoke(desk, Nothing)
            ClientSession.Pump(0.3)
            Assert.True(grid.ActiveRow IsNot Nothing, "no active parent")
            Assert.Equal("7003", grid.ActiveRow.Cells("ID").Value.ToString)
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: a right press selects the parent and opens the menu, also a press into the current cell, whose click action edits: it begins no edit
    ' that the keys typed next would go into.
    <Fact>
    Public Sub RightPressIntoTheCurrentCellBeginsNoEdit()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "RightPressIntoTheCurrentCellBeginsNoEditBody")
    End Sub

    Private Shared Sub RightPressIntoTheCurrentCellBeginsNoEditBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(desk, "iGridMultiOrders2")
            Dim row = grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).First(Function(r) CStr(r.Cells("ID").Value) = "7002")
            Dim cell As Drawing.Rectangle = grid.GetCellDisplayRectangle(grid.Columns("Type").Index, row.Index, False)
            Dim at As New IntPtr((cell.Y + cell.Height \ 2) << 16 Or (cell.X + cell.Width \ 2))
            For press = 1 To 2 ' the second press is into the cell that the first made current
                For Each msg In {&H204, &H205} ' WM_RBUTTONDOWN, WM_RBUTTONUP
                    GetType(Windows.Forms.Control).GetMethod("WndProc", ClientSession.Flags).Invoke(grid, New Object() {Windows.Forms.Message.Create(grid.Handle, msg, New IntPtr(2), at)})
                Next
                ClientSession.Member(desk, "ContextM").Close()
                ClientSession.Pump(0.3)
            Next
            Assert.Equal(row.Index, grid.CurrentCellAddress.Y)
            Assert.False(grid.IsCurrentCellInEditMode, "the right press began an edit")
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: the desk's cancel dialog, its confirmation answered Yes, changes its buttons on its own thread, where they live.
    <Fact>
    Public Sub CancelDialogChangesItsButtonsOnItsThread()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "CancelDialogChangesItsButtonsOnItsThreadBody")
    End Sub

    Private Shared Sub CancelDialogChangesItsButtonsOnItsThreadBody()
        Dim dialog As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmDeletePendingOrders"))
        dialog.Orders = "7101,"
        dialog.IsMultiOrder = True
        dialog.Show()
        Dim changedOn As Integer = 0
        AddHandler CType(ClientSession.Member(dialog, "Button1"), Windows.Forms.Control).EnabledChanged, Sub() changedOn = Threading.Thread.CurrentThread.ManagedThreadId
        Threading.SynchronizationContext.SetSynchronizationContext(New Windows.Forms.WindowsFormsSynchronizationContext())   ' as the program's UI thread has
        Try
            ClientSession.AnsweringYes(Sub() dialog.GetType().GetMethod("Button1_Click_1", ClientSession.Flags).Invoke(dialog, New Object() {Nothing, EventArgs.Empty}), Function() changedOn <> 0)
        Finally
            Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        End Try
        dialog.Dispose()
        Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, changedOn)
    End Sub

    ' Job: the market making window's balance poll drops a held position that the server's next positions list no longer
    ' holds: after the reply with 101 and 201 comes one with only 102 (the stand-in's positions of 1001, then of 1002,
    ' both the broker's clients).
    <Fact>
    Public Sub MarketMakingBalancesDropPositionsNoLongerHeld()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "MarketMakingBalancesDropPositionsNoLongerHeldBody")
    End Sub

    Private Shared Sub MarketMakingBalancesDropPositionsNoLongerHeldBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim userType = ClientSession.Master.GetField("UserType", ClientSession.Flags)
        Dim wasType As Object = userType.GetValue(Nothing)
        Try
            userType.SetValue(Nothing, "broker")
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort, "broker", "broker123"))
            Dim station As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmMarketMakingAlgo"))
            Dim check = station.GetType().GetMethod("doCheckBalances", ClientSession.Flags)
            check.Invoke(station, New Object() {"1001"})
            check.Invoke(station, New Object() {"1002"})
            Dim held = CType(ClientSession.Member(station, "myPositions"), IEnumerable).Cast(Of Object).Select(Function(p) CStr(p.TickerID)).ToArray
            Assert.Equal({"102"}, held)
            station.Dispose()
        Finally
            userType.SetValue(Nothing, wasType)
            server.Kill()
        End Try
    End Sub
End Class
