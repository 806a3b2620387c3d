Imports Xunit

Public Class ManageOrdersStatusTests
    ' Job: unticking a status box of the older Manage Orders window hides the orders of that status.
    <Fact>
    Public Sub OlderManageOrdersHidesAnUntickedStatus()
        ClientSession.RunInCybenix(GetType(ManageOrdersStatusTests), "OlderManageOrdersHidesAnUntickedStatusBody")
    End Sub

    Private Shared Sub OlderManageOrdersHidesAnUntickedStatusBody()
        Dim saved = {"objMasterAPIConnection", "Lang", "MCompleted"}.ToDictionary(Function(n) n, Function(n) ClientSession.Master.GetField(n, ClientSession.Flags).GetValue(Nothing))
        ClientSession.Master.GetField("Lang", ClientSession.Flags).SetValue(Nothing, 0)
        Dim conn As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.MasterAPIConnection"))
        ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).SetValue(Nothing, conn)
        For Each o In {"21|Active", "22|Completed", "23|Active"}
            conn.OrderList.Add(New ZalriVio.Orders With {.OrderID = CInt(o.Split("|"c)(0)), .Status = o.Split("|"c)(1)})
        Next
        Dim form As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManageOrdr2009"))
        form.GetType().GetMethod("DoGetDatainitially", ClientSession.Flags).Invoke(form, Nothing)
        form.GetType().GetField("isloading", ClientSession.Flags).SetValue(form, False)
        ClientSession.Member(form, "chkCompleted").Checked = False
        Dim shown As New List(Of String)
        For Each r In ClientSession.Member(form, "iGrid1").Rows
            If Not r.IsFilteredOut Then shown.Add(CStr(r.Cells("OrderID").Value))
        Next
        Assert.Equal({"21", "23"}, shown.ToArray)
        form.Dispose()
        For Each kv In saved
            ClientSession.Master.GetField(kv.Key, ClientSession.Flags).SetValue(Nothing, kv.Value)
        Next
    End Sub
End Class
