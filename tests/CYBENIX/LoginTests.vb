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
    ' Job: after sign-in the main window's first orders request (MasterAPIConnection.Initialize, from loadSettings)
    ' asks for the server's day, so the day's earlier orders and fills are listed.
    <Fact>
    Public Sub FirstOrdersRequestAsksForToday()
        ' A domain of its own, as in ExecutionsPaneTests: the sign-in goes on to the main window.
        TestDomain.Run(TestDomain.Create("CYBENIX-signin", "CYBENIX.exe.config"), GetType(LoginTests), "FirstOrdersRequestAsksForTodayBody")
    End Sub

    Private Shared Sub FirstOrdersRequestAsksForTodayBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ' The server logs each request it answers.
            Dim first = Task.Run(Function()
                                     Do
                                         Dim line As String = server.StandardOutput.ReadLine()
                                         If line Is Nothing OrElse line.Contains("/API/OrdersListAPI2.php") Then Return line
                                     Loop
                                 End Function)
            ' The login's awaits come back to this thread, as to the program's message loop: the main window is made here.
            Threading.SynchronizationContext.SetSynchronizationContext(New Windows.Forms.WindowsFormsSynchronizationContext)
            Dim login = ClientSession.SignIn(httpPort)
            login.GetType().GetField("cancellogin", ClientSession.Flags).SetValue(login, False) ' on to the main window
            Dim until As DateTime = Now.AddSeconds(30)
            While Not first.IsCompleted AndAlso Now < until
                ClientSession.Pump(0.2)
            End While
            Assert.True(first.IsCompleted)
            Assert.Contains("startDay=" & Now.Day & "&startMonth=" & Now.Month & "&startYear=" & Now.Year & "&", first.Result)
        Finally
            server.Kill()
        End Try
    End Sub
End Class
