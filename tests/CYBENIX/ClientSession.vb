Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>Starts the stand-in server on free ports and signs in through frmLognew, as the user does (shared by the CYBENIX tests).
''' The tests run in an application domain that reads CYBENIX.exe.config, as the program does: the depth and quote
''' controls that CYBENIX takes from MeldeTo open their data service client by its endpoint settings.</summary>
Public Class ClientSession
    Private Shared ReadOnly Cybenix As AppDomain = TestDomain.Create("CYBENIX", "CYBENIX.exe.config")

    Public Shared Sub RunInCybenix(owner As Type, body As String)
        Try
            TestDomain.Run(Cybenix, owner, body)
        Finally
            TestDomain.Run(Cybenix, GetType(ClientSession), "DisableLeftWindows")
        End Try
    End Sub

    ''' <summary>The windows a test left open are disabled once, here: a later test's message box disables every enabled
    ''' window, and the main window's TV browser (which has no engine under Mono) throws when its window is disabled.
    ''' Their controls also stop hearing Master's events: they were made on this test's thread, which no later test pumps,
    ''' so a handler that invokes on them (an orders grid's StartUpdate, raised by a console's placed order) would wait for ever.</summary>
    Private Shared Sub DisableLeftWindows()
        ' The session's connection stops polling, as when its main window closes (ApplicationGoingOut): its timers would
        ' go on asking the next test's server for this session's orders, balances and triggers, and hand them to that test's panes.
        Dim conn As Object = Master.GetField("objMasterAPIConnection").GetValue(Nothing)
        If conn IsNot Nothing Then conn.ApplicationGoingOut()
        For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToArray
            Try
                f.Enabled = False
            Catch ex As NullReferenceException
            End Try
        Next
        For Each f In Master.GetFields(BindingFlags.Static Or BindingFlags.NonPublic).Where(Function(x) x.Name.EndsWith("Event"))
            Dim d = TryCast(f.GetValue(Nothing), [Delegate])
            If d Is Nothing Then Continue For
            For Each h In d.GetInvocationList().Where(Function(x) TypeOf x.Target Is Windows.Forms.Control)
                d = [Delegate].Remove(d, h)
            Next
            f.SetValue(Nothing, d)
        Next
    End Sub

    Public Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static
    Public Shared ReadOnly App As Assembly = Assembly.Load("CYBENIX")
    Public Shared ReadOnly Master As Type = App.GetType("CYBENIX.Master")

    ''' <summary>Stops the stand-in server after a test that made the main window itself: the next tests in this domain
    ''' read orders from timestamp 0 without a main window. Its connection stops polling first, as when the main window
    ''' closes: its timers would go on asking the next tests' servers for orders and hand them to their panes on pool threads.</summary>
    Public Shared Sub StopServerAndForgetMainWindow(server As Process)
        Dim conn As Object = Master.GetField("objMasterAPIConnection").GetValue(Nothing)
        If conn IsNot Nothing Then conn.ApplicationGoingOut()
        server.Kill()
        For Each kv In {New KeyValuePair(Of String, Object)("TimeStamp", "0"), New KeyValuePair(Of String, Object)("frm", Nothing), New KeyValuePair(Of String, Object)("objMasterAPIConnection", Nothing)}
            Master.GetField(kv.Key, Flags).SetValue(Nothing, kv.Value)
        Next
    End Sub

    ''' <summary>A field or property of the program's object, as its own code reads it.</summary>
    Public Shared Function Member(o As Object, name As String) As Object
        Dim f = o.GetType().GetField(name, Flags)
        Return If(f IsNot Nothing, f.GetValue(o), o.GetType().GetProperty(name, Flags).GetValue(o))
    End Function

    ''' <summary>Lets the program's timers and awaits run on this thread for a while.</summary>
    Public Shared Sub Pump(seconds As Double)
        Dim until As DateTime = Now.AddSeconds(seconds)
        While Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Runs an action while every modal window (a confirmation, the server's answer) is answered Yes, and lets its
    ''' awaits come back until done (at most 20 s; 2 s when not given).</summary>
    Public Shared Sub AnsweringYes(action As Action, Optional done As Func(Of Boolean) = Nothing)
        Dim answer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToArray
                                        If f.Modal Then f.DialogResult = Windows.Forms.DialogResult.Yes
                                    Next
                                End Sub
        answer.Start()
        Try
            action()
            Dim until = Now.AddSeconds(If(done Is Nothing, 2, 20))
            While Now < until AndAlso (done Is Nothing OrElse Not done())
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
        Finally
            answer.Stop()
        End Try
    End Sub

    Friend Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    ''' <summary>A page server on a free local port (its address, with no closing "/", in address) that answers each
    ''' request in turn with the next reply, in UTF-8 and of the content type where one is given. Stop it when done.</summary>
    Friend Shared Function ServePages(ByRef address As String, contentType As String, ParamArray replies As String()) As HttpListener
        address = "http://127.0.0.1:" & FreePort()
        Dim listener As New HttpListener
        listener.Prefixes.Add(address & "/")
        listener.Start()
        Threading.Tasks.Task.Run(Sub()
                                     For Each reply In replies
                                         Dim ctx = listener.GetContext()
                                         Dim raw = Text.Encoding.UTF8.GetBytes(reply)
                                         If contentType <> "" Then ctx.Response.ContentType = contentType
                                         ctx.Response.OutputStream.Write(raw, 0, raw.Length)
                                         ctx.Response.Close()
                                     Next
                                 End Sub)
        Return listener
    End Function

    Public Shared Function StartServer(ByRef httpPort As Integer) As Process
        Dim root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(ClientSession).Assembly.Location), "..", "..", ".."))
        httpPort = FreePort()
        Dim server As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(root, "stubs", "TradingServer", "bin", "Release", "TradingServer.exe") & """ " & httpPort & " " & FreePort()) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        server.StandardOutput.ReadLine() ' the server says it listens
        Return server
    End Function

    ''' <summary>Types user, password, server and port into the login form and runs cmdok_Click up to its first await.</summary>
    Public Shared Function SignIn(httpPort As Integer, Optional user As String = "demo", Optional password As String = "demo123") As Windows.Forms.Form
        ' As the main window's Load does under Mono: no form installs its synchronization context on a pool
        ' thread, where a web request's continuation would wait for a message loop that never runs.
        Windows.Forms.WindowsFormsSynchronizationContext.AutoInstall = False
        Dim login As Windows.Forms.Form = Activator.CreateInstance(App.GetType("CYBENIX.frmLognew"))
        Dim ctl = Function(name As String) CType(login.GetType().GetProperty(name, Flags).GetValue(login), Windows.Forms.Control)
        ctl("txtUserName").Text = user
        ctl("txtPassword").Text = password
        ctl("cboClientServer").Text = "127.0.0.1"
        ctl("txtServerIP").Text = "127.0.0.1" ' a broker's server box
        ctl("txtPort").Text = httpPort.ToString
        login.GetType().GetMethod("cmdok_Click", Flags).Invoke(login, New Object() {Nothing, Nothing})
        ' The sign-in is done when cmdok_Click first awaits; the rest (reference data, then the
        ' main window) is left off as when the login form is closed meanwhile.
        login.GetType().GetField("cancellogin", Flags).SetValue(login, True)
        Return login
    End Function

    ''' <summary>Lets the form's awaits come back to this thread (cmdok_Click made it a WinForms one) until the login ends.</summary>
    Public Shared Function WaitLoginEnd(login As Windows.Forms.Form) As Boolean
        Dim until As DateTime = Now.AddSeconds(30)
        While CBool(login.GetType().GetField("logStarted", Flags).GetValue(login)) AndAlso Now < until
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return CBool(login.GetType().GetField("logStarted", Flags).GetValue(login))
    End Function
End Class
