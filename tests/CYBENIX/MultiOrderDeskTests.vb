Imports Xunit

Public Class MultiOrderDeskTests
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
End Class
