Imports System.IO
Imports Xunit

Public Class LogoutTests
    ' Job: File > Logout (the main window's LogoutToolStripMenuItem_Click) ends the session on the
    ' server (logoutUser.php) and saves the main window's dock layout for the next start (Options > Layout set
    ' to ask, the question answered Yes). It runs in
    ' this, the default, domain: there the handler's AppDomain.Unload(CurrentDomain) throws and is
    ' caught, as in the program, where in the tests' own domain it would unload that domain.
    <Fact>
    Public Sub LogoutEndsTheSessionAndSavesTheLayout()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim master = ClientSession.Master
            ' The domain outlives the session, as the program's process does not: the sign-in's data server watch (its server
            ' ends at once here, with no CYBENIX process) would start it again every 3 s and replace Master.frmclient, also the
            ' one a later test sets (DepthWindowTests). Stopped this early, a restart under way ends within this test.
            master.GetProperty("ZalriVioServerAliveTimer").GetValue(Nothing).Stop()
            Dim field = Function(name As String) master.GetField(name, ClientSession.Flags)
            field("newServer").SetValue(Nothing, False) ' signed in again to the same server: its layout is kept
            Dim main As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            Dim layout As String = CStr(field("SetFolder").GetValue(Nothing)) & If(CInt(field("Lang").GetValue(Nothing)) = 1, "interfaceAR.EX1.norvarel", "interfaceEN.EX2.norvarel")
            File.Delete(layout)
            SaveSetting("NORVAREL", "Setting", "AlwaysSaveLayout", "0") ' Options > Layout: ask, answered Yes

            ClientSession.AnsweringYes(Sub() main.GetType().GetMethod("LogoutToolStripMenuItem_Click").Invoke(main, New Object() {Nothing, EventArgs.Empty}))

            Assert.True(File.Exists(layout))
            ' The server logs each request it answers.
            Dim logout = Task.Run(Function()
                                      Do
                                          Dim line As String = server.StandardOutput.ReadLine()
                                          If line Is Nothing OrElse line.Contains("/API/logoutUser.php") Then Return line
                                      Loop
                                  End Function)
            Assert.True(logout.Wait(10000) AndAlso logout.Result IsNot Nothing)
        Finally
            server.Kill()
        End Try
    End Sub
End Class
