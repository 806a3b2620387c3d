' Checks the older Manage Orders window's status boxes without a server. Four orders go straight
' into a fresh connection's order list, the window fills its grid from them, and a helper lists
' the rows still shown after each box is unticked. The Master fields it changes are saved first
' and written back at the end.
Imports Xunit

Public Class ManageOrdersStatusTests
    ' Job: unticking a status box of the older Manage Orders window (Completed, then Suspended) hides the orders of that status.
    <Fact>
    Public Sub OlderManageOrdersHidesAnUntickedStatus()
        ClientSession.RunInCybenix(GetType(ManageOrdersStatusTests), "OlderManageOrdersHidesAnUntickedStatusBody")
    End Sub

    Private Shared Sub OlderManageOrdersHidesAnUntickedStatusBody()
        ' Snapshot of the shared Master fields this test overwrites, so later tests find them as
        ' before.
        Dim saved = {"objMasterAPIConnection", "Lang", "MCompleted", "MSuspended"}.ToDictionary(Function(n) n, Function(n) ClientSession.Master.GetField(n, ClientSession.Flags).GetValue(Nothing))
        ClientSession.Master.GetField("Lang", ClientSession.Flags).SetValue(Nothing, 0)
        Dim conn As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.MasterAPIConnection"))
        ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).SetValue(Nothing, conn)
        ' Each entry is "id|status"; 22 is Completed and 24 Suspended.
        For Each o In {"21|Active", "22|Completed", "23|Active", "24|Suspended"}
            conn.OrderList.Add(New ZalriVio.Orders With {.OrderID = CInt(o.Split("|"c)(0)), .Status = o.Split("|"c)(1)})
        Next
        Dim form As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManageOrdr2009"))
        form.GetType().GetMethod("DoGetDatainitially", ClientSession.Flags).Invoke(form, Nothing)
        form.GetType().GetField("isloading", ClientSession.Flags).SetValue(form, False)
        ' IDs of the rows not filtered out, in grid order, so the asserts also check the order.
        Dim shown = Function()
                        Dim l As New List(Of String)
                        For Each r In ClientSession.Member(form, "iGrid1").Rows
                            If Not r.IsFilteredOut Then l.Add(CStr(r.Cells("OrderID").Value))
                        Next
                        Return l.ToArray
                    End Function
        ClientSession.Member(form, "chkCompleted").Checked = False
        Assert.Equal({"21", "23", "24"}, shown())
        ClientSession.Member(form, "chkSuspended").Checked = False
        ' The unticks add up: Completed stays hidden, so 22 and 24 are both gone.
        Assert.Equal({"21", "23"}, shown())
        form.Dispose()
        For Each kv In saved
            ClientSession.Master.GetField(kv.Key, ClientSession.Flags).SetValue(Nothing, kv.Value)
        Next
    End Sub
End Class
