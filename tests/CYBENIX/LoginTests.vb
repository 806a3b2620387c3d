Imports Xunit

Public Class LoginTests
    ' Job: the login form signs in with the typed user, password, server and port (cmdok_Click,
    ' through the XML-RPC authenticate call) and keeps the user id that the server gave.
    <Fact>
    Public Sub LoginFormSignsInAndKeepsTheServersUserId()
        ClientSession.RunInCybenix(GetType(LoginTests), "LoginFormSignsInAndKeepsTheServersUserIdBody")
    End Sub

    Private Shared Sub LoginFormSignsInAndKeepsTheServersUserIdBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim login = ClientSession.SignIn(httpPort)
            Dim master = ClientSession.Master
            Assert.Equal(1001L, master.GetField("tmpUserID", ClientSession.Flags).GetValue(Nothing))
            Assert.Equal("http://127.0.0.1:" & httpPort, master.GetField("ServerPath", ClientSession.Flags).GetValue(Nothing))
            Assert.False(ClientSession.WaitLoginEnd(login))
        Finally
            server.Kill()
        End Try
    End Sub
    ' A session's pollers that find it expired each re-login (Master.Relogin) on their own threads, at once: every
    ' authenticate call (RPCmethods.Auth) gets the user id from its own reply.
    <Fact>
    Public Sub ReloginsAtOnceEachGetTheUserId()
        ClientSession.RunInCybenix(GetType(LoginTests), "ReloginsAtOnceEachGetTheUserIdBody")
    End Sub

    Private Shared Sub ReloginsAtOnceEachGetTheUserIdBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim auth = ClientSession.App.GetType("CYBENIX.RPCmethods").GetMethod("Auth")
            Dim replies = Enumerable.Range(0, 8).AsParallel().WithDegreeOfParallelism(8).Select(Function(i) CStr(auth.Invoke(Nothing, New Object() {"demo", "", "C", "0", "1", "", "", "demo123", "", ""}))).ToArray
            Assert.All(replies, Sub(r) Assert.Equal("1001", r))
        Finally
            server.Kill()
        End Try
    End Sub
End Class
