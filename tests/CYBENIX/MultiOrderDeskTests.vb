Imports Xunit

Public Class MultiOrderDeskTests
    Private Shared Function Member(o As Object, name As String) As Object
        Dim f = o.GetType().GetField(name, ClientSession.Flags)
        Return If(f IsNot Nothing, f.GetValue(o), o.GetType().GetProperty(name, ClientSession.Flags).GetValue(o))
    End Function

    ''' <summary>Signs in (English), fills the orders list and opens the multi-order desk, which lists the user's parent orders (Load, Shown).</summary>
    Private Shared Function OpenDesk(httpPort As Integer) As Windows.Forms.Form
        ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
        ClientSession.Master.GetField("Lang", ClientSession.Flags).SetValue(Nothing, 0)
        Dim conn As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.MasterAPIConnection"))
        ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).SetValue(Nothing, conn)
        conn.OrderResults(ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {conn.CallURLOrderApi2(), False, "", 0, "", "", "", 10000, False, False}))
        Dim desk As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmMultiOrders2"))
        desk.Show()
        Dim until As DateTime = Now.AddSeconds(20)
        While CInt(Member(desk, "iGridMultiOrders2").Rows.Count) < 3 AndAlso Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        ' The test refreshes the list itself, on this thread: the desk's 4 s poll (on pool threads) is stopped.
        ClientSession.Master.GetField("MultiOrdersTimerGetData").GetValue(Nothing).Stop()
        Return desk
    End Function

    Private Shared Function Shown(desk As Object) As Integer
        Return CInt(Member(desk, "iGridMultiOrders2").Rows.FilteredInRowCount)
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
            Member(desk, "chkBuy").Checked = False ' the two buy orders go, the sell stays
            Assert.Equal(1, Shown(desk))
            Member(desk, "chkBuy").Checked = True
            Member(desk, "txtParentID").Text = "7003"
            Assert.Equal(1, Shown(desk))
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: from the desk, End/Cancel Parent on an order with a cancel request cancels its children after the
    ' confirmation, and the next refresh lists the parent cancelled.
    <Fact>
    Public Sub CancelFromDeskListsParentCancelled()
        ClientSession.RunInCybenix(GetType(MultiOrderDeskTests), "CancelFromDeskListsParentCancelledBody")
    End Sub

    Private Shared Sub CancelFromDeskListsParentCancelledBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim desk As Object = OpenDesk(httpPort)
            Dim grid As Object = Member(desk, "iGridMultiOrders2")
            For Each r In grid.Rows
                If r.Cells("ID").Value.ToString = "7002" Then desk.GetType().GetField("Selected_Row").SetValue(desk, r)
            Next
            desk.GetType().GetMethod("BtnCancelApprove_Click", ClientSession.Flags).Invoke(desk, New Object() {Nothing, EventArgs.Empty})
            Dim dialog As Object = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).First(Function(f) f.GetType().Name = "frmDeletePendingOrders" AndAlso CStr(Member(f, "MultiOrderID")) = "7002")
            dialog.GetType().GetMethod("Button1_Click_1", ClientSession.Flags).Invoke(dialog, New Object() {Nothing, EventArgs.Empty})
            ' The confirmation is answered Yes, as the user would.
            Dim until As DateTime = Now.AddSeconds(60)
            While CStr(Member(dialog, "btnstop").Text) <> "Exit" AndAlso Now < until
                For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToArray
                    If f.Modal Then f.DialogResult = Windows.Forms.DialogResult.Yes
                Next
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            ' The next refresh (the desk's 4 s poll, or one run here) lists the parent cancelled.
            Dim status As String = ""
            until = Now.AddSeconds(20)
            While status <> "Cancelled" AndAlso Now < until
                ClientSession.Master.GetMethod("UpdateMultiOrders").Invoke(Nothing, Nothing)
                For Each m In ClientSession.Master.GetField("MultiOrdersListDS").GetValue(Nothing)
                    If m.ID = "7002" Then status = m.Status
                Next
                Threading.Thread.Sleep(200)
            End While
            Assert.True(status = "Cancelled", "parent " & status & ", cancel dialog " & CStr(Member(dialog, "btnstop").Text))
            dialog.Dispose()
            desk.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub
End Class
