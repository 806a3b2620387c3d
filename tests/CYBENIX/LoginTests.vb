Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports Xunit

Public Class LoginTests
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    ' Job: the login form signs in with the typed user, password, server and port (cmdok_Click,
    ' through the XML-RPC authenticate call) and keeps the user id that the server gave.
    <Fact>
    Public Sub LoginFormSignsInAndKeepsTheServersUserId()
        Dim root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(LoginTests).Assembly.Location), "..", "..", ".."))
        Dim httpPort As Integer = FreePort(), feedPort As Integer = FreePort()
        Dim server As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(root, "stubs", "TradingServer", "bin", "Release", "TradingServer.exe") & """ " & httpPort & " " & feedPort) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            server.StandardOutput.ReadLine() ' the server says it listens
            Dim app As Assembly = Assembly.Load("CYBENIX")
            Dim master As Type = app.GetType("CYBENIX.Master")
            Dim login As Windows.Forms.Form = Activator.CreateInstance(app.GetType("CYBENIX.frmLognew"))
            Dim ctl = Function(name As String) CType(login.GetType().GetProperty(name, Flags).GetValue(login), Windows.Forms.Control)
            ctl("txtUserName").Text = "demo"
            ctl("txtPassword").Text = "demo123"
            ctl("cboClientServer").Text = "127.0.0.1"
            ctl("txtPort").Text = httpPort.ToString

            login.GetType().GetMethod("cmdok_Click", Flags).Invoke(login, New Object() {Nothing, Nothing})
            ' The sign-in is done when cmdok_Click first awaits; the rest (reference data, then the
            ' main window) is left off as when the login form is closed meanwhile.
            login.GetType().GetField("cancellogin", Flags).SetValue(login, True)

            Assert.Equal(1001L, master.GetField("tmpUserID", Flags).GetValue(Nothing))
            Assert.Equal("http://127.0.0.1:" & httpPort, master.GetField("ServerPath", Flags).GetValue(Nothing))
            ' The form made this thread a WinForms one: its awaits come back here, through the messages.
            Dim until As DateTime = Now.AddSeconds(30)
            While CBool(login.GetType().GetField("logStarted", Flags).GetValue(login)) AndAlso Now < until
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Assert.False(login.GetType().GetField("logStarted", Flags).GetValue(login))
        Finally
            server.Kill()
        End Try
    End Sub
End Class
