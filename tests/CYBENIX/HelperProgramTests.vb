Imports System.IO
Imports Xunit

' CYBENIX's helper programs: MeldeTo started by Master.Start_MDP, and the upgrade check of the main window.
Public Class HelperProgramTests
    ' Job: Start_MDP starts MeldeTo from CYBENIX's data folder (SetFolder, which ends in a separator),
    ' with the window's "symbol@market@tickerid@mode..." argument, running in that folder.
    <Fact>
    Public Sub StartMdpStartsMeldeToInTheDataFolder()
        ClientSession.RunInCybenix(GetType(HelperProgramTests), "StartMdpStartsMeldeToInTheDataFolderBody")
    End Sub

    Private Shared Sub StartMdpStartsMeldeToInTheDataFolderBody()
        ' The tests' folder holds MeldeTo.exe and what it loads, as the sign-in's copy puts them in the data folder.
        Dim folder = Path.GetDirectoryName(GetType(HelperProgramTests).Assembly.Location)
        ClientSession.Master.GetField("SetFolder", ClientSession.Flags).SetValue(Nothing, folder & "\")
        ClientSession.Master.GetMethod("Start_MDP").Invoke(Nothing, New Object() {-1, "EMAAR", "DFM", 1})
        ' Under Mono a process shows its program in its command line; the one started is found there.
        Dim started As String = Nothing
        Dim until = Now.AddSeconds(20)
        While started Is Nothing AndAlso Now < until
            For Each p In Directory.GetDirectories("/proc").Select(Function(d) Path.GetFileName(d)).Where(Function(n) n.All(AddressOf Char.IsDigit))
                Try
                    If File.ReadAllText("/proc/" & p & "/cmdline").Contains("MeldeTo.exe" & ChrW(0) & "EMAAR@DFM@-1@1@") Then started = p
                Catch ex As IOException
                End Try
            Next
            Threading.Thread.Sleep(50)
        End While
        Assert.NotNull(started)
        Try
            ' It runs in the data folder (its working folder holds MeldeTo.exe).
            Assert.True(File.Exists("/proc/" & started & "/cwd/MeldeTo.exe"))
        Finally
            Process.GetProcessById(CInt(started)).Kill()
        End Try
    End Sub

    ' Job: the main window's upgrade check (CheckMyUpdates, run when the window is shown) asks the update
    ' server of its UpdateServer setting for version.php and, the server offering a newer version, shows
    ' the notice whose click starts the upgrader, with the setup file's address.
    <Fact>
    Public Sub UpgradeCheckShowsTheNoticeOfTheServersNewerVersion()
        ClientSession.RunInCybenix(GetType(HelperProgramTests), "UpgradeCheckShowsTheNoticeOfTheServersNewerVersionBody")
    End Sub

    Private Shared Sub UpgradeCheckShowsTheNoticeOfTheServersNewerVersionBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim settings = ClientSession.App.GetType("My.MySettings").GetProperty("Default").GetValue(Nothing)
            settings("UpdateServer") = "http://127.0.0.1:" & httpPort & "/desktop/"
            Dim main As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            Dim notice = CType(main.GetType().GetProperty("TLNewUpgrade", ClientSession.Flags).GetValue(main), Windows.Forms.ToolStripItem)
            Assert.Null(notice.Tag)
            main.GetType().GetMethod("CheckMyUpdates").Invoke(main, Nothing)
            Dim until = Now.AddSeconds(20)
            While notice.Tag Is Nothing AndAlso Now < until
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            Assert.Equal("http://127.0.0.1:" & httpPort & "/desktop/CybenixTraderSetup.msi", notice.Tag)
        Finally
            server.Kill()
        End Try
    End Sub
End Class
