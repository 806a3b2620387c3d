' Starts and watches the helper programs this client relies on, and finds the installed browsers.
' Start_DataServer launches ZalriVioServer.exe unless a process with that text in its name, or the
' tracked DataServerProcess, is still running. It then writes the session settings as XML to the
' file "in" under SetFolder and connects a remoting client, and the 3-second timer calls it again
' whenever the server is gone. MeldeTo.exe windows are opened by new processes or, in Start_MDP,
' by sending the same @-separated command to every connected MDPSession. The browser lookups read
' the Windows registry into module fields such as ChromePath, and each Chrome process started is
' kept in allOpenedProcess so closeALLchrome can end it. Option Compare Text makes plain = string
' comparisons in this file ignore case.
Option Compare Text
Imports Microsoft.Win32
Imports System.IO
Imports System.Xml.Serialization
Imports SuperSocket.SocketBase
Imports SuperSocket.SocketBase.Config
Imports SuperSocket.SocketBase.Protocol
Imports Newtonsoft.Json
Imports System.Data.Common
Imports ZalriVio


Namespace CYBENIX
Partial Module Master


    ''' <summary>
    ''' Copied as it stands into the settings object that Start_DataServer serializes.
    ''' </summary>
    Public StreamServer As Object

    ''' <summary>
    ''' Elapsed runs on a thread-pool thread. The handler restarts the data server if it has
    ''' stopped. The interval is 3000 ms, and the timer is not started here.
    ''' </summary>
    Public WithEvents ZalriVioServerAliveTimer As New System.Timers.Timer(3000)
    ' The data server that Start_DataServer started: under Mono every program's process is named
    ' mono-sgen, so the name checks below find no data server.
    Public DataServerProcess As Process

    ''' <summary>
    ''' Scans the settings rows in order and takes the first whose column 0 equals OrderID, ignoring
    ''' case under Option Compare Text, so "a1" matches a row keyed "A1". On a match it returns
    ''' columns 0 to 9 joined with "|", for example "A1|x|y|…"; with no match it returns "-1". Any
    ''' exception, such as a row with fewer than ten columns, is swallowed and the function returns
    ''' Nothing.
    ''' </summary>
    Public Function GetOrderListSettings(OrderID As String) As String
        Dim found As Boolean = False
        Try
            ' XI is declared outside the loop so that, after Exit For, it still indexes the
            ' matching row.
            Dim XI As Integer
            For XI = 0 To OrdrListSettings.OrdrListSettings.Rows.Count - 1
                If OrdrListSettings.OrdrListSettings.Rows(XI)(0) = OrderID Then found = True : Exit For
            Next
            If found = True Then
                Return OrdrListSettings.OrdrListSettings.Rows(XI)(0) & "|" & OrdrListSettings.OrdrListSettings.Rows(XI)(1) & "|" & OrdrListSettings.OrdrListSettings.Rows(XI)(2) & "|" & OrdrListSettings.OrdrListSettings.Rows(XI)(3) & "|" & OrdrListSettings.OrdrListSettings.Rows(XI)(4) & "|" & OrdrListSettings.OrdrListSettings.Rows(XI)(5) & "|" & OrdrListSettings.OrdrListSettings.Rows(XI)(6) & "|" & OrdrListSettings.OrdrListSettings.Rows(XI)(7) & "|" & OrdrListSettings.OrdrListSettings.Rows(XI)(8) & "|" & OrdrListSettings.OrdrListSettings.Rows(XI)(9)
            Else
                Return "-1"
            End If
        Catch ex As Exception
        End Try
    End Function
    '************************** Start_MDP ***************************
    Public Sub lunchChat(tid As String)

    End Sub

    Public Sub Launch_updater(mood As Boolean)

    End Sub

    ''' <summary>
    ''' Runs four steps in order: start the data server if none is running, make sure the alive
    ''' timer runs, write the XML settings file, then wait 2 s and connect a new remoting client on
    ''' MydataServerPort. Each step has its own Try, so a failure in one does not stop the next; for
    ''' example, the file is still written when the launch throws.
    ''' </summary>
    Public Sub Start_DataServer()
        Randomize()

        Dim FoundProcess As Boolean = False
        Try
            Dim oProcess As New Process()
            Dim AllProcesses() As Process = Diagnostics.Process.GetProcesses
            For n = 0 To AllProcesses.Length - 1
                oProcess = AllProcesses(n)
                ' Both sides are lowered before the binary InStr, so this is a case-insensitive
                ' substring test, and any name containing the text counts. Close only releases
                ' this Process object's handle; the matched program keeps running.
                If InStr(LCase(oProcess.ProcessName).ToLower, "ZalriVioServer".ToLower, CompareMethod.Binary) > 0 Then
                    oProcess.Close()
                    FoundProcess = True
                End If
            Next
            ' A tracked process that has not exited also counts, as a second check beside the name
            ' scan.
            If DataServerProcess IsNot Nothing AndAlso Not DataServerProcess.HasExited Then FoundProcess = True
        Catch ex As Exception
        End Try

        Try
            If FoundProcess = False Then
                Dim vDataServerPath As New ProcessStartInfo
                ' The executable is taken from a subfolder of SetFolder, and the working directory
                ' is SetFolder itself.
                vDataServerPath.FileName = Path.GetFullPath(SetFolder & "\ZalriVioServer\ZalriVioServer.exe")
                vDataServerPath.WorkingDirectory = Path.GetFullPath(SetFolder)
                Dim myarr(2) As String
                Dim SetAppVersion As String = AppVersion
                ' The data path is the only command-line argument, without its closing separator (Mono
                ' reads a closing backslash as an unfinished escape).
                vDataServerPath.Arguments = DataPath.TrimEnd("\"c)
                ' The returned Process is kept so that this method and the timer can check
                ' HasExited on later calls.
                DataServerProcess = Diagnostics.Process.Start(vDataServerPath)
            Else
            End If
        Catch ex As Exception
        Finally
            ' The flag is set only by the timer's first tick. Until then, each call starts the
            ' timer again. ZalriVioServerAliveTimer must be created before this runs.
            If IsZalriVioServerAliveOn = False Then
                ZalriVioServerAliveTimer.Start()
            End If
        End Try

        Try
            ' The fields are copied from module state at call time. The password is stored as its
            ' UTF-8 bytes in array1, and User2 is always blank.
            Dim CybenixPassData As New TorriLia
            CybenixPassData.Lang = Lang
            CybenixPassData.StreamServer = StreamServer
            CybenixPassData.StreamPort = StreamPort
            CybenixPassData.ServerPath = ServerPath.ToString
            CybenixPassData.UserName = UserName
            CybenixPassData.User2 = ""
            CybenixPassData.array1 = System.Text.Encoding.UTF8.GetBytes(pass)
            CybenixPassData.UserType = UserType
            CybenixPassData.SessionPHP = PHPSK
            CybenixPassData.DiffTime = DiffTime.ToString
            CybenixPassData.MyDataPath = MyDataPath
            CybenixPassData.IDCusername = objfrmConnectionManager.IDCusername
            CybenixPassData.IDCpassword = objfrmConnectionManager.IDCpassword
            CybenixPassData.IDCserver = objfrmConnectionManager.IDCserver
            CybenixPassData.RALMETECPort = objfrmConnectionManager.RALMETECPort
            ' XmlSerializer writes the object's public members as XML into the StringWriter. The
            ' text then replaces any earlier content of SetFolder\in.
            Dim x As New XmlSerializer(GetType(TorriLia))
            Dim ms As New StringWriter

            x.Serialize(ms, CybenixPassData)
            File.WriteAllText(SetFolder & "\in", ms.ToString)
        Catch ex As Exception
        End Try

        Try
            ' Blocks the calling thread for 2 s after the launch attempt before the client
            ' connects. When the timer triggers a restart, that thread is the timer's pool thread.
            Threading.Thread.Sleep(2000)

            ' Each call replaces frmclient with a new client instance.
            frmclient = New RemotingEvents.Client.Form1
            frmclient.MyserverPort = MydataServerPort
            frmclient.Connect()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fires every 3 s once started. It sets IsZalriVioServerAliveOn first, so later
    ''' Start_DataServer calls stop restarting the timer. It then repeats the same name and
    ''' HasExited checks, stopping at the first matching name, and calls Start_DataServer only when
    ''' neither check finds a server. A restart therefore also rewrites the settings file and
    ''' reconnects the client.
    ''' </summary>
    Public Sub ZalriVioServerAliveTimer_elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ZalriVioServerAliveTimer.Elapsed
        Try

            IsZalriVioServerAliveOn = True

            Dim FoundProcess As Boolean = False
            Dim oProcess As New Process()
            Dim AllProcesses() As Process = Diagnostics.Process.GetProcesses
            For n = 0 To AllProcesses.Length - 1
                oProcess = AllProcesses(n)
                If InStr(LCase(oProcess.ProcessName).ToLower, "ZalriVioServer".ToLower, CompareMethod.Binary) > 0 Then
                    FoundProcess = True
                    Exit For
                End If
            Next
            If DataServerProcess IsNot Nothing AndAlso Not DataServerProcess.HasExited Then FoundProcess = True

            If FoundProcess = False Then
                Start_DataServer()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Each running copy of the upgrader and its helper is killed and awaited, since Windows does
    ''' not let a running executable's file be overwritten. Both files are then copied from the
    ''' current directory into MyDataPath, and the copied upgrader is started. A failed copy is
    ''' logged but does not stop the launch.
    ''' </summary>
    Public Sub Start_Upgrade()

        Try

            Try
                Dim oProcess As New Process()
                Dim AllProcesses() As Process = Diagnostics.Process.GetProcesses
                For n = 0 To AllProcesses.Length - 1
                    oProcess = AllProcesses(n)
                    ' The search text is already lower case, so the match ignores case and any
                    ' process whose name contains it is killed.
                    If InStr(LCase(oProcess.ProcessName).ToLower, "evsatra", CompareMethod.Binary) > 0 Then
                        oProcess.Kill()
                        oProcess.WaitForExit()
                    End If
                Next
            Catch ex As Exception
            End Try

            Try
                Dim oProcess As New Process()
                Dim AllProcesses() As Process = Diagnostics.Process.GetProcesses
                For n = 0 To AllProcesses.Length - 1
                    oProcess = AllProcesses(n)
                    If InStr(LCase(oProcess.ProcessName).ToLower, "winrunafterinstall", CompareMethod.Binary) > 0 Then
                        oProcess.Kill()
                        oProcess.WaitForExit()
                    End If
                Next
            Catch ex As Exception
            End Try

            Try
                ' MyDataPath is joined with no separator, so it must already end in one for the
                ' copy to land inside that folder.
                System.IO.File.Copy("evsatra.exe", MyDataPath & "evsatra.exe", True)
            Catch ex As Exception
                Logger("Master.Start_Upgrade() ", Now, ex.ToString)
            End Try
            Try
                System.IO.File.Copy("winrunafterinstall.exe", MyDataPath & "winrunafterinstall.exe", True)
            Catch ex As Exception
                Logger("Master.Start_Upgrade() ", Now, ex.ToString)
            End Try
            ' The upgrader runs from the copy (named as built: Mono finds a program only by its exact name),
            ' with the installed version, this program's folder and the user type.
            Diagnostics.Process.Start(Path.GetFullPath(MyDataPath & "EvsaTra.exe"), AppVersion & " """ & Application.StartupPath & """ " & UserType)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Always starts a new MeldeTo process and never sends the command to existing sessions. Errors
    ''' are swallowed.
    ''' </summary>
    Public Sub Start_MDP_from_File(ByVal FileLocation As String)
        Try
            Dim vProcessInf As New ProcessStartInfo
            vProcessInf.FileName = Path.GetFullPath(SetFolder & "\MeldeTo.exe")
            vProcessInf.WorkingDirectory = Path.GetFullPath(SetFolder)

            Dim myarr(2) As String
            Dim SetAppVersion As String = AppVersion

            ' Spaces become "$" so the path stays one argument. For example "C:\My Files\a.dat" is
            ' passed as "LoadFile@C:\My$Files\a.dat". GetFullPath writes it with the system's separators
            ' (Mono's argument parser drops backslashes).
            vProcessInf.Arguments = "LoadFile@" & Path.GetFullPath(FileLocation).Replace(" ", "$")
            Diagnostics.Process.Start(vProcessInf)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' When IsloginAuto is False, starts a MeldeTo process directly with four fields: tickerid 7,
    ''' symbol ABC, market X and mode 1 give "ABC@X@7@1". Launch errors are shown in a message box.
    ''' Otherwise Start_MDP handles the request, which may replace the market and adds two user
    ''' fields.
    ''' </summary>
    Public Sub Start_TickerBar(ByVal tickerid As Integer, symbol As String, market As String, mode As Integer)
        If IsloginAuto = False Then
            Try
                Dim vProcessInf As New ProcessStartInfo
                vProcessInf.FileName = Path.GetFullPath(SetFolder & "\MeldeTo.exe")
                vProcessInf.WorkingDirectory = Path.GetFullPath(SetFolder)

                vProcessInf.Arguments = symbol & "@" & market & "@" & tickerid & "@" & mode
                Diagnostics.Process.Start(vProcessInf)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            Start_MDP(tickerid, symbol, market, mode)
        End If

    End Sub
    Public Sub StartExeServer()

    End Sub

    ''' <summary>
    ''' Scans every process without stopping early, looking for a name containing "meldeto" in any
    ''' case. If the enumeration throws before a match, FoundProcess stays False and the forced send
    ''' still happens.
    ''' </summary>
    Public Sub CheckDepthProcess()
        Dim FoundProcess As Boolean = False
        Try

            Dim oProcess As New Process()
            Dim AllProcesses() As Process = Diagnostics.Process.GetProcesses
            For n = 0 To AllProcesses.Length - 1
                oProcess = AllProcesses(n)
                If InStr(LCase(oProcess.ProcessName).ToLower, "MeldeTo".ToLower, CompareMethod.Binary) > 0 Then
                    FoundProcess = True
                End If
            Next


        Catch ex As Exception
        End Try

        ' A data send is forced through DataManager only when no MeldeTo process is found.
        If FoundProcess = False Then

            DataManager.ForcSendDataToSerivce()
        End If
    End Sub


    ''' <summary>
    ''' RaiseEvent calls the handlers synchronously, so an exception thrown by any handler ends up
    ''' in this Catch and is dropped.
    ''' </summary>
    Public Sub RawDataFromSocketFunc(ByVal RawData As String)

        Try

            RaiseEvent ForwardDataFromSocket(RawData)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' StartBitFlyer runs on a thread-pool task. The Catch sees only errors raised while scheduling
    ''' it; errors inside StartBitFlyer stay on the returned task, which is not kept.
    ''' </summary>
    Public Sub PingService()
        Try
            Task.Factory.StartNew(Sub() frmInstance.StartBitFlyer())

        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    Public Sub StartMDPServer()

        MasterServer.StartSolvoviaServer()

    End Sub
    ''' <summary>
    ''' Starts a new MeldeTo process with the six-field "Cache@1@1@1@1@1" command. UseShellExecute
    ''' False starts the executable directly. There is no Try, so a failed start throws to the
    ''' caller.
    ''' </summary>
    Public Sub start_MDP_Cached()
        Dim vProcessInf As New ProcessStartInfo
        vProcessInf.FileName = Path.GetFullPath(SetFolder & "\MeldeTo.exe")
        vProcessInf.WorkingDirectory = Path.GetFullPath(SetFolder)
        vProcessInf.UseShellExecute = False
        vProcessInf.Arguments = "Cache" & "@" & "1" & "@" & "1" & "@" & "1" & "@" & "1" & "@" & "1"
        Dim myarr(2) As String
        Diagnostics.Process.Start(vProcessInf)
    End Sub
    ' The windows that Start_MDP opens (its mode): 1 market depth, 2 time and sales, 3 full quote.
    Public Enum MDPID
        MarketDepth = 1
        TimeAndSales = 2
        FullQuote = 3
    End Enum
    ''' <summary>
    ''' Builds the six-field command symbol@market@tickerid@mode@mappedUserId@mappedsubId. With
    ''' tickerid -1 the caller's market is kept, so Start_MDP(-1, "ABC", "X", 2) begins
    ''' "ABC@X@-1@2@"; any other tickerid takes its market from TidVsMKT instead.
    ''' </summary>
    Public Sub Start_MDP(ByVal tickerid As Integer, symbol As String, market As String, mode As Integer)
        Dim vProcessInf As New ProcessStartInfo
        vProcessInf.FileName = Path.GetFullPath(SetFolder & "\MeldeTo.exe")
        vProcessInf.WorkingDirectory = Path.GetFullPath(SetFolder)

        Dim myarr(2) As String

        If tickerid <> -1 Then
            market = TidVsMKT(tickerid)

        End If
        Dim SetAppVersion As String = AppVersion
        vProcessInf.Arguments = symbol & "@" & market & "@" & tickerid & "@" & mode & "@" & mappedUserId & "@" & mappedsubId

        Try
            Dim RoF As Boolean = False
            Dim Sessions As List(Of MDPSession)
            ' If MasterServer.Server is not this AppServer type, the cast throws and the Catch
            ' below logs the error and starts a process instead.
            Sessions = CType(MasterServer.Server, AppServer(Of MDPSession, StringRequestInfo)).GetAllSessions.ToList

            ' Every connected session receives the command. A new MeldeTo process is started
            ' only when no session exists.
            For Each TmpSession As MDPSession In Sessions
                TmpSession.Send(vProcessInf.Arguments)
                RoF = True
            Next
            If RoF = False Then
                ' A new process is started only when the loop sent to no session at all.
                Diagnostics.Process.Start(vProcessInf)
            End If
        Catch ex As Exception
            Logger("Master.Start_MDP() ", Now, ex.ToString)
            ' Reached on any exception, including one thrown after some sessions were already sent
            ' the command.
            Diagnostics.Process.Start(vProcessInf)
        End Try
    End Sub

    ''' <summary>
    ''' Looks first under the WOW6432Node StartMenuInternet key and falls back to the plain key only
    ''' when the first is absent. If neither exists, Key is Nothing and GetSubKeyNames throws to the
    ''' caller, since it sits outside any Try. When "Google Chrome" is listed, its open command's
    ''' default value, with quotes removed, becomes ChromePath; if that read fails the result is
    ''' False and App Paths is not tried. When Chrome is not listed, the App Paths "Path" value is
    ''' read from HKCU and then HKLM, with \chrome.exe appended.
    ''' </summary>
    Public Function CheckIFChromeInstalled() As Boolean
        Dim Key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\Clients\StartMenuInternet")
        If IsNothing(Key) Then
            Key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Clients\StartMenuInternet")
        End If
        Dim appNames As String() = Key.GetSubKeyNames()
        Key.Close()

        ' Array Contains is an exact, case-sensitive match on the subkey name and is not affected
        ' by Option Compare Text.
        If appNames.Contains("Google Chrome") Then
            Try
                Dim t As Object = Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\Clients\StartMenuInternet\Google Chrome\shell\open\command")
                Dim v As Object = t.GetValue("").ToString()
                t.Close()
                ' Removing every double quote turns "C:\Apps\chrome.exe" into C:\Apps\chrome.exe.
                ChromePath = (CType(v.ToString.Replace("""", ""), String))
            Catch ex As Exception
                Return False
            End Try
            Return True
        End If

        Try
            Dim v As Object = Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\App Paths\chrome.exe", "Path", Nothing)
            If v IsNot Nothing Then

                ChromePath = (CType(v.ToString().Replace("""", "") & "\chrome.exe", String))
                Return True
            End If
            v = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\chrome.exe", "Path", Nothing)
            If v IsNot Nothing Then
                ChromePath = (CType(v.ToString().Replace("""", "") & "\chrome.exe", String))
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Uses the same Chrome lookup as CheckIFChromeInstalled, then looks up Firefox and Edge in App
    ''' Paths, HKCU first, only when the browser is listed under StartMenuInternet. The returned
    ''' object is filled from the module path fields. When a browser is not listed, those fields
    ''' keep whatever earlier calls set, and those values are returned.
    ''' </summary>
    Public Function CheckBrowsersInstalled() As WebBrowsersPaths
        Dim lcvBrowsers As New WebBrowsersPaths
        Dim Key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\Clients\StartMenuInternet")
        If IsNothing(Key) Then
            Key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Clients\StartMenuInternet")
        End If
        Dim appNames As String() = Key.GetSubKeyNames()
        Key.Close()

        If appNames.Contains("Google Chrome") Then
            Try
                Dim t As Object = Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\Clients\StartMenuInternet\Google Chrome\shell\open\command")
                Dim v As Object = t.GetValue("").ToString()
                t.Close()
                ChromePath = (CType(v.ToString.Replace("""", ""), String))

            Catch ex As Exception
                IsChromeInstalled = False
                IsEdgeInstalled = False
                IsFireFoxInstalled = False
            End Try
            IsChromeInstalled = True
        Else
            Try
                Dim v As Object = Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\App Paths\chrome.exe", "Path", Nothing)
                If v IsNot Nothing Then
                    ChromePath = (CType(v.ToString().Replace("""", "") & "\chrome.exe", String))
                    IsChromeInstalled = True
                Else
                    v = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\chrome.exe", "Path", Nothing)
                    If v IsNot Nothing Then
                        ChromePath = (CType(v.ToString().Replace("""", "") & "\chrome.exe", String))
                        IsChromeInstalled = True
                    Else
                        IsChromeInstalled = False
                    End If
                End If

            Catch ex As Exception
                IsChromeInstalled = False
            End Try
        End If


        '*************************Firefox**********************
        Dim FFName As String = ""
        ' Keeps the last listed name that starts with "Firefox" (case-sensitive): of "Firefox-A"
        ' and "Firefox-B" it keeps "Firefox-B".
        For t = 0 To appNames.Count - 1
            If appNames(t).StartsWith("Firefox") Then
                FFName = appNames(t)
            End If
        Next
        If appNames.Contains(FFName) Then
            Try
                Dim v As Object = Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\App Paths\firefox.exe", "Path", Nothing)

                If v IsNot Nothing Then
                    FireFoxPath = (CType(v.ToString().Replace("""", "") & "\firefox.exe", String))
                    IsFireFoxInstalled = True
                Else
                    v = Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\App Paths\firefox.exe", "Path", Nothing)

                    If v IsNot Nothing Then
                        FireFoxPath = (CType(v.ToString().Replace("""", "") & "\firefox.exe", String))
                        IsFireFoxInstalled = True
                    Else
                        FireFoxPath = ""
                        IsFireFoxInstalled = False
                    End If
                End If

            Catch ex As Exception
                IsFireFoxInstalled = False
            End Try
        End If

        '**************************Edge*************************
        If appNames.Contains("Microsoft Edge") Then
            Try
                Dim v As Object = Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\msedge.exe", "Path", Nothing)

                If v IsNot Nothing Then
                    EdgePath = (CType(v.ToString().Replace("""", "") & "\msedge.exe", String))
                    IsEdgeInstalled = True
                Else
                    v = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\msedge.exe", "Path", Nothing)

                    If v IsNot Nothing Then
                        EdgePath = (CType(v.ToString().Replace("""", "") & "\msedge.exe", String))
                        IsEdgeInstalled = True
                    Else
                        EdgePath = ""
                        IsEdgeInstalled = False
                    End If
                End If

            Catch ex As Exception
                IsEdgeInstalled = False
            End Try

        End If

        lcvBrowsers.Chrome = ChromePath
        lcvBrowsers.Edge = EdgePath
        lcvBrowsers.FireFox = FireFoxPath
        Return lcvBrowsers
    End Function
    ''' <summary>
    ''' The token joins the local date in yyyy-MM-dd form, a fixed middle part and tmpUserID. It
    ''' therefore stays the same for one user through a calendar day and changes at midnight by the
    ''' local clock.
    ''' </summary>
    Public Sub GenerateTokenForChrome()
        Token = Now.ToString("yyyy-MM-dd") & "_<TOKEN_SECRET>_" & tmpUserID
    End Sub

    ''' <summary>
    ''' Kills each tracked process that is still running. Per-item errors, such as access denied or
    ''' a process already gone, are swallowed so the rest are still tried. The list is not cleared
    ''' afterwards.
    ''' </summary>
    Public Sub closeALLchrome()
        Try
            For n As Integer = 0 To allOpenedProcess.Count - 1
                Try
                    If allOpenedProcess(n).HasExited = False Then
                        allOpenedProcess(n).Kill()
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Starts ChromePath with the given arguments and tracks the process so closeALLchrome can end
    ''' it. The window call is wrapped in a Try so that a failure there does not reach the caller.
    ''' </summary>
    Public Sub RunChromeWithSize(parameters As String, Wx As Integer, Hx As Integer)
        Dim vProcessInf As New ProcessStartInfo
        vProcessInf.FileName = ChromePath

        vProcessInf.Arguments = parameters
        Dim P As Process
        P = Diagnostics.Process.Start(vProcessInf)
        allOpenedProcess.Add(P)
        '****************Resize windows in big&small screens*********************
        Dim MyHandle = P.Handle
        Dim x As Integer = Math.Floor((My.Computer.Screen.WorkingArea.Width - 10 - Wx) / 2)
        Dim y As Integer = Math.Floor((My.Computer.Screen.WorkingArea.Height - 10 - Hx) / 2)
        Try
            frm.ResizeAndMoveChromeWindow(MyHandle, 10, 10, 100, 100, True)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Starts ChromePath with the given arguments and records the process for closeALLchrome.
    ''' ChromePath must have been set by one of the lookups first.
    ''' </summary>
    Public Sub RunChrome(parameters As String)
        Dim vProcessInf As New ProcessStartInfo
        vProcessInf.FileName = ChromePath

        vProcessInf.Arguments = parameters
        Dim P As Process
        P = Diagnostics.Process.Start(vProcessInf)
        allOpenedProcess.Add(P)
    End Sub
End Module
End Namespace
