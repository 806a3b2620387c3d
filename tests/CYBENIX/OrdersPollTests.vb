Imports Xunit

Public Class OrdersPollTests
    ' Job: the orders poll hands each batch to AnalyzeResultsNORVAREL, which keeps the batch's timestamp for the next
    ' poll; for a client, a reject notice about an order that is not its own only goes without its alert.
    <Fact>
    Public Sub RejectNoticeForAnotherOrderKeepsTheBatch()
        ClientSession.RunInCybenix(GetType(OrdersPollTests), "RejectNoticeForAnotherOrderKeepsTheBatchBody")
    End Sub

    Private Shared Sub RejectNoticeForAnotherOrderKeepsTheBatchBody()
        Dim saved = {"TimeStamp", "UserType"}.ToDictionary(Function(n) n, Function(n) ClientSession.Master.GetField(n, ClientSession.Flags).GetValue(Nothing))
        ClientSession.Master.GetField("UserType", ClientSession.Flags).SetValue(Nothing, "client")
        Dim conn As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.MasterAPIConnection"))
        conn.AnalyzeResultsNORVAREL("TimeStamp|*|77" & vbCrLf & "Message|*|2024-01-01 10:00|*|5|*|999|*|Reject notification received", "No", False)
        Assert.Equal("77", ClientSession.Master.GetField("TimeStamp", ClientSession.Flags).GetValue(Nothing))
        ClientSession.Master.GetField("timesArray", ClientSession.Flags).GetValue(Nothing).Remove("77")
        For Each kv In saved
            ClientSession.Master.GetField(kv.Key, ClientSession.Flags).SetValue(Nothing, kv.Value)
        Next
    End Sub
End Class
