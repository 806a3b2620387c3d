' 014_EvsaTra: the version check (Checker, run as the program itself) and the download (frmUpgrade).
Public Class EvsaTraTests
    ''' <summary>Runs EvsaTra.exe with its three arguments, its UpdateServer setting pointed at a folder of this machine.</summary>
    Private Shared Function RunChecker(folder As String, installed As String, act As Func(Of Process, Boolean)) As Boolean
        ' The test assembly's folder comes from its CodeBase URI, so EvsaTra.exe and its .config
        ' must be copied beside the test assembly.
        Dim exe = IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(EvsaTraTests).Assembly.CodeBase).LocalPath), "EvsaTra.exe")
        Dim config = IO.File.ReadAllText(exe & ".config")
        IO.File.WriteAllText(exe & ".config", config.Replace("http://feed.updates.example/desktop/", New Uri(folder).AbsoluteUri & "/"))
        Try
            ' The arguments are the installed version, the install path and the user type. The
            ' working folder is the temp folder, so the checker's version.txt lands where the test
            ' reads it.
            Using checker = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & installed & " /opt/cybenix client") With {.WorkingDirectory = folder, .UseShellExecute = False})
                Return act(checker)
            End Using
        Finally
            ' The original config is written back even when act throws, so every later run sees
            ' the real server URL.
            IO.File.WriteAllText(exe & ".config", config)
        End Try
    End Function

    <Xunit.Fact>
    Public Sub Checker_ExitsWhenCurrent_AndOffersTheUpgradeWhenOlder()
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "evsatra" & Guid.NewGuid().ToString("N"))).FullName
        IO.File.WriteAllText(IO.Path.Combine(dir, "version.php"), "1.2.0;Setup.msi")
        Xunit.Assert.True(RunChecker(dir, "1.2.0", Function(p) p.WaitForExit(30000)), "an up-to-date install must end the checker")
        ' The checker keeps the answer it fetched in its working folder.
        Xunit.Assert.Equal("1.2.0;Setup.msi", IO.File.ReadAllText(IO.Path.Combine(dir, "version.txt")))
        ' Deleting the file means the second run's wait for version.txt ends only when that run
        ' has fetched its own answer.
        IO.File.Delete(IO.Path.Combine(dir, "version.txt"))
        Dim waiting = RunChecker(dir, "1.1.9",
                                 Function(p)
                                     ' The wait is capped at 30 s; past that, the exit check below
                                     ' still runs.
                                     Dim until = Now.AddSeconds(30)
                                     While Not IO.File.Exists(IO.Path.Combine(dir, "version.txt")) AndAlso Now < until
                                         Threading.Thread.Sleep(200)
                                     End While
                                     ' An exit within 3 s of the fetch means the checker did not
                                     ' stay to offer the upgrade, so the lambda returns False.
                                     If p.WaitForExit(3000) Then Return False
                                     p.Kill()
                                     Return True
                                 End Function)
        Xunit.Assert.True(waiting, "an older install must stay to offer the upgrade")
    End Sub

    <Xunit.Fact>
    Public Sub Checker_ExitsWhenTheInstallIsANewerMajorVersion()
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "evsatra" & Guid.NewGuid().ToString("N"))).FullName
        IO.File.WriteAllText(IO.Path.Combine(dir, "version.php"), "1.9.9;Setup.msi")
        ' "2.0" against "1.9.9": the installed major 2 is above the server's 1, so the checker
        ' must exit.
        Xunit.Assert.True(RunChecker(dir, "2.0", Function(p)
                                                     ' On a timeout the checker is killed so it does not
                                                     ' outlive the test, and False fails the assert.
                                                     If p.WaitForExit(30000) Then Return True
                                                     p.Kill()
                                                     Return False
                                                 End Function), "an install newer than the server's version must end the checker")
    End Sub

    <Xunit.Fact>
    Public Sub Upgrade_DownloadsTheFileThatTheCheckerFound()
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "evsatra" & Guid.NewGuid().ToString("N"))).FullName
        ' The 50,000 bytes cycle through 0 to 250, so a dropped or repeated chunk changes the
        ' content.
        Dim setup = Enumerable.Range(0, 50000).Select(Function(i) CByte(i Mod 251)).ToArray()
        IO.File.WriteAllBytes(IO.Path.Combine(dir, "Setup.msi"), setup)
        EvsaTra.GlobalVars.UserType = "client"
        EvsaTra.GlobalVars.tmpFolder = dir
        ' A file URI lets the download run without any web server.
        EvsaTra.GlobalVars.UpgradeFileURL = New Uri(IO.Path.Combine(dir, "Setup.msi")).AbsoluteUri
        Using form As New EvsaTra.frmUpgrade()
            form.Show()
            Dim until = Now.AddSeconds(30)
            ' DoEvents pumps the form's messages on this thread, so the download's completion can
            ' hide it.
            While form.Visible AndAlso Now < until
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Xunit.Assert.False(form.Visible, "the window hides itself when the download is complete")
        End Using
        ' The download is saved in tmpFolder as LatestCybenix.msi and must match Setup.msi byte
        ' for byte.
        Xunit.Assert.Equal(setup, IO.File.ReadAllBytes(IO.Path.Combine(dir, "LatestCybenix.msi")))
    End Sub
End Class
