' 014_EvsaTra: the version check (Checker, run as the program itself) and the download (frmUpgrade).
Public Class EvsaTraTests
    ''' <summary>A local update folder: answers version.php with "version;file" and serves the file's bytes.</summary>
    Private Class UpdateFolder
        Implements IDisposable
        Public ReadOnly Url As String
        Public ReadOnly Requests As New Concurrent.ConcurrentQueue(Of String)
        Public ReadOnly Setup As Byte() = Enumerable.Range(0, 50000).Select(Function(i) CByte(i Mod 251)).ToArray()
        Private ReadOnly Listener As New System.Net.HttpListener()

        Public Sub New()
            Dim probe As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
            probe.Start()
            Url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, System.Net.IPEndPoint).Port & "/desktop/"
            probe.Stop()
            Listener.Prefixes.Add(Url)
            Listener.Start()
            Task.Run(Sub()
                         While Listener.IsListening
                             Try
                                 Dim ctx = Listener.GetContext()
                                 Requests.Enqueue(ctx.Request.Url.AbsolutePath)
                                 Dim body = If(ctx.Request.Url.AbsolutePath.EndsWith("version.php"), Text.Encoding.ASCII.GetBytes("1.2.0;Setup.msi"), Setup)
                                 ctx.Response.ContentLength64 = body.Length
                                 ctx.Response.OutputStream.Write(body, 0, body.Length)
                                 ctx.Response.Close()
                             Catch
                             End Try
                         End While
                     End Sub)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Listener.Close()
        End Sub
    End Class

    ''' <summary>Runs EvsaTra.exe with its three arguments, its UpdateServer setting pointed at the folder.</summary>
    Private Shared Function RunChecker(folder As UpdateFolder, installed As String, dir As String, act As Func(Of Process, Boolean)) As Boolean
        Dim exe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EvsaTra.exe")
        Dim config = IO.File.ReadAllText(exe & ".config")
        IO.File.WriteAllText(exe & ".config", config.Replace("http://feed.updates.example/desktop/", folder.Url))
        Try
            Using checker = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & installed & " /opt/cybenix client") With {.WorkingDirectory = dir, .UseShellExecute = False})
                Return act(checker)
            End Using
        Finally
            IO.File.WriteAllText(exe & ".config", config)
        End Try
    End Function

    <Xunit.Fact>
    Public Sub Checker_ExitsWhenCurrent_AndOffersTheUpgradeWhenOlder()
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "evsatra" & Guid.NewGuid().ToString("N"))).FullName
        Using folder As New UpdateFolder()
            Xunit.Assert.True(RunChecker(folder, "1.2.0", dir, Function(p) p.WaitForExit(30000)), "an up-to-date install must end the checker")
            Xunit.Assert.Contains("/desktop/version.php", folder.Requests)
            Dim asked = folder.Requests.Count + 1
            Dim waiting = RunChecker(folder, "1.1.9", dir,
                                     Function(p)
                                         Dim until = Now.AddSeconds(30)
                                         While folder.Requests.Count < asked AndAlso Now < until
                                             Threading.Thread.Sleep(200)
                                         End While
                                         If p.WaitForExit(3000) Then Return False
                                         p.Kill()
                                         Return True
                                     End Function)
            Xunit.Assert.Equal(asked, folder.Requests.Count)
            Xunit.Assert.True(waiting, "an older install must stay to offer the upgrade")
        End Using
    End Sub

    <Xunit.Fact>
    Public Sub Upgrade_DownloadsTheFileThatTheCheckerFound()
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "evsatra" & Guid.NewGuid().ToString("N"))).FullName
        Dim expected As Byte()
        Using folder As New UpdateFolder()
            expected = folder.Setup
            EvsaTra.GlobalVars.UserType = "client"
            EvsaTra.GlobalVars.tmpFolder = dir
            EvsaTra.GlobalVars.UpgradeFileURL = folder.Url & "Setup.msi"
            Using form As New EvsaTra.frmUpgrade()
                form.Show()
                Dim until = Now.AddSeconds(30)
                While form.Visible AndAlso Now < until
                    Windows.Forms.Application.DoEvents()
                    Threading.Thread.Sleep(20)
                End While
                Xunit.Assert.False(form.Visible, "the window hides itself when the download is complete")
            End Using
        End Using
        Xunit.Assert.Equal(expected, IO.File.ReadAllBytes(IO.Path.Combine(dir, "LatestCybenix.msi")))
    End Sub
End Class
