Imports RemotingEvents.Server
Imports RemotingEvents.Client
Imports System.Timers
Imports ZalriVio
Imports System.IO.MemoryMappedFiles
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Public Class ZalriVioServer
    ''' <summary>
    ''' The lists are published as they stand when the create methods run. Later changes stay
    ''' invisible to readers until the mapping is written again.
    ''' </summary>
    Public MyMarkets As New List(Of Markets)
    Public MyMarketsForManageOrder As New List(Of Markets)
    Public MyTickers As New List(Of Tickers)
    Public MySymbolsList As New List(Of DtSymbols)
    
    Dim datapath As String = "c:\"
    Public WithEvents ParantCheckTimer As New System.Timers.Timer(3000)
    Dim WithEvents frmclint As New Form1
    Public isOuterExe As Boolean = False
    ''' <summary>
    ''' Runs every 3000 ms on a worker thread, not the UI thread. If no process named "cybenix" is
    ''' running, this process is stopped at once without closing forms (killed: under Mono End, that is
    ''' Environment.Exit, can hang for good while it suspends the other threads). Errors are swallowed,
    ''' so the check simply repeats on the next tick.
    ''' </summary>
    Private Sub CheckParant(sender As Object, e As ElapsedEventArgs) Handles ParantCheckTimer.Elapsed
        Try
            Dim mycheck As Boolean = False
            Dim searchterm = "cybenix"
            Dim proc As New Process
            Dim arrProcess As Process() = Process.GetProcesses
            For Each p As Process In arrProcess
                ' ProcessName has no ".exe" suffix, and the comparison is an exact, lower-cased
                ' match, so "Cybenix.exe" matches but "cybenix2" does not.
                If (LCase(ProgramName(p)).ToLower.ToString.Equals(searchterm)) Then
                    mycheck = True
                    Exit For
                End If
            Next
            If mycheck = False Then
                Process.GetCurrentProcess.Kill()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ' A process's program name: under Mono every program's process is named after the runtime
    ' (mono-sgen), and its program is the .exe that its command line names.
    Private Function ProgramName(p As Process) As String
        If p.ProcessName.StartsWith("mono") AndAlso File.Exists("/proc/" & p.Id & "/cmdline") Then
            For Each arg In File.ReadAllText("/proc/" & p.Id & "/cmdline").Split(ChrW(0))
                If arg.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then Return Path.GetFileNameWithoutExtension(arg)
            Next
        End If
        Return p.ProcessName
    End Function
    ''' <summary>
    ''' The server and client always use port 15000, whatever port is passed.
    ''' </summary>
    Public Sub LoadData(port As Integer)
        Try
            Console.WriteLine("start  loading  main data @ " & Now())
            ReadLists()
            Console.WriteLine("End   loading  main data @ " & Now())
        Catch ex As Exception

        End Try
        Try
            Dim frmserver As New frm_Main(15000)
            frmserver.Show()
        Catch ex As Exception
            Console.WriteLine("Exception : " & ex.ToString)

        End Try

        ' Lets the newly shown server form process its messages before the client tries to
        ' connect.
        Application.DoEvents()
        Try
            frmclint.MyserverPort = 15000
            frmclint.Connect()
        Catch ex As Exception

        End Try
        Console.WriteLine("end   loading  main data @ " & Now())
    End Sub
    Public Sub LoadAll(path As String, port As Integer)
        Try
            datapath = path
        Catch ex As Exception
            Exit Sub
        End Try
        Try
            LoadData(port)
            Application.DoEvents()
            Try
                frmclint.MyserverPort = 15000
                frmclint.Connect()
            Catch ex As Exception

            End Try
            createMemoryMarketsFile()
            createMemoryTickerFile()
            createMemorySymbolFile()
            ' The parent check starts only after all three mappings are written.
            ParantCheckTimer.Start()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reads the lists again and publishes them anew. The old mappings are closed first, so that a
    ''' longer list gets a mapping of its own size.
    ''' </summary>
    Public Sub ReLoadData()
        Try
            ReadLists()
            If File1 IsNot Nothing Then File1.Dispose()
            If File2 IsNot Nothing Then File2.Dispose()
            If File3 IsNot Nothing Then File3.Dispose()
            createMemoryMarketsFile()
            createMemoryTickerFile()
            createMemorySymbolFile()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The lists as CYBENIX saves them in the data path (frmMktSettings, frmNewMaster3). A file that
    ''' is not there leaves its list as it was.
    ''' </summary>
    Private Sub ReadLists()
        If File.Exists(datapath & "\mkts.cybenix") Then MyMarkets = Serializer.DeserializeMarkets(datapath & "\mkts.cybenix")
        If File.Exists(datapath & "\Tickers.Cybenix") Then MyTickers = Serializer.DeserializeTickers(datapath & "\Tickers.Cybenix")
        If File.Exists(datapath & "\Symbols.Cybenix") Then MySymbolsList = Serializer.DeserializeSymbols(datapath & "\Symbols.Cybenix")
    End Sub
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If (isOuterExe = False) Then
            Try
                ' The first command-line argument is taken relative to the current directory.
                ' Without it, loading is skipped and the parent check never starts.
                datapath = IO.Directory.GetCurrentDirectory & "\" & My.Application.CommandLineArgs(0).ToString
            Catch ex As Exception
                Exit Sub
            End Try

            Try
                LoadData(15000)
                createMemoryMarketsFile()
                createMemoryTickerFile()
                createMemorySymbolFile()
                ParantCheckTimer.Start()
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' These fields keep the mappings open. A named mapping with no backing file exists only while
    ''' some handle to it is open.
    ''' </summary>
    Dim File1 As MemoryMappedFiles.MemoryMappedFile
    Dim File2 As MemoryMappedFile
    Dim File3 As MemoryMappedFile
    Sub createMemoryTickerFile()
        Try

            ' If a list item is not serializable, this throws, the catch below logs it, and no
            ' mapping is published for this list.
            Dim serializedObject As Byte() = ObjectToByteArray(MyTickers)
            Dim binaryFormatter As New BinaryFormatter


            Dim security1 As MemoryMappedFileSecurity = New MemoryMappedFileSecurity()
            'Allow the current user Full Control and everyone Read access over the created file
            security1.AddAccessRule(New System.Security.AccessControl.AccessRule(Of MemoryMappedFiles.MemoryMappedFileRights)(System.Security.Principal.WindowsIdentity.GetCurrent().User,
            MemoryMappedFileRights.FullControl,
            System.Security.AccessControl.AccessControlType.Allow))
            ' Other accounts get only Read, so readers must open the mapping with read access.
            security1.AddAccessRule(New System.Security.AccessControl.AccessRule(Of MemoryMappedFiles.MemoryMappedFileRights)("everyone",
            MemoryMappedFileRights.Read,
            System.Security.AccessControl.AccessControlType.Allow))
            ' "Local\" names the mapping within the current session only. Readers open
            ' "Local\Tickers" and must deserialize it with BinaryFormatter into the same types.
            ' The extra byte keeps the capacity above zero when serialization yields no bytes.
            File1 = MemoryMappedFile.CreateOrOpen("Local\Tickers", serializedObject.Length + 1, MemoryMappedFileAccess.ReadWriteExecute, MemoryMappedFileOptions.None, security1, IO.HandleInheritability.Inheritable)

            Dim writer1 As MemoryMappedViewAccessor = File1.CreateViewAccessor()
            writer1.WriteArray(Of Byte)(0, serializedObject, 0, serializedObject.Length)



        Catch ex As Exception
            Console.WriteLine("Exception : " & ex.ToString)
        End Try
    End Sub
    Function ObjectToByteArray(ByVal inputObject As Object) As Byte()
        Dim binaryFormatter As New BinaryFormatter
        Dim memStream As New MemoryStream
        binaryFormatter.Serialize(memStream, inputObject)
        Return memStream.ToArray
    End Function
    Sub createMemoryMarketsFile()
        Try

            Dim serializedObject As Byte() = ObjectToByteArray(MyMarkets)
            Dim binaryFormatter As New BinaryFormatter


            Dim security1 As MemoryMappedFileSecurity = New MemoryMappedFileSecurity()
            'Allow the current user Full Control and everyone Read access over the created file
            security1.AddAccessRule(New System.Security.AccessControl.AccessRule(Of MemoryMappedFiles.MemoryMappedFileRights)(System.Security.Principal.WindowsIdentity.GetCurrent().User,
            MemoryMappedFileRights.FullControl,
            System.Security.AccessControl.AccessControlType.Allow))
            security1.AddAccessRule(New System.Security.AccessControl.AccessRule(Of MemoryMappedFiles.MemoryMappedFileRights)("everyone",
            MemoryMappedFileRights.Read,
            System.Security.AccessControl.AccessControlType.Allow))
            File2 = MemoryMappedFile.CreateOrOpen("Local\Markets", serializedObject.Length + 1, MemoryMappedFileAccess.ReadWriteExecute, MemoryMappedFileOptions.None, security1, IO.HandleInheritability.Inheritable)

            Dim writer1 As MemoryMappedViewAccessor = File2.CreateViewAccessor()
            writer1.WriteArray(Of Byte)(0, serializedObject, 0, serializedObject.Length)



        Catch ex As Exception

        End Try
    End Sub
    Sub createMemorySymbolFile()
        Try
            Dim serializedObject As Byte() = ObjectToByteArray(MySymbolsList)
            Dim binaryFormatter As New BinaryFormatter


            Dim security1 As MemoryMappedFileSecurity = New MemoryMappedFileSecurity()
            'Allow the current user Full Control and everyone Read access over the created file
            security1.AddAccessRule(New System.Security.AccessControl.AccessRule(Of MemoryMappedFiles.MemoryMappedFileRights)(System.Security.Principal.WindowsIdentity.GetCurrent().User,
            MemoryMappedFileRights.FullControl,
            System.Security.AccessControl.AccessControlType.Allow))
            security1.AddAccessRule(New System.Security.AccessControl.AccessRule(Of MemoryMappedFiles.MemoryMappedFileRights)("everyone",
            MemoryMappedFileRights.Read,
            System.Security.AccessControl.AccessControlType.Allow))
            File3 = MemoryMappedFile.CreateOrOpen("Local\Symbols", serializedObject.Length + 1, MemoryMappedFileAccess.ReadWriteExecute, MemoryMappedFileOptions.None, security1, IO.HandleInheritability.Inheritable)

            Dim writer3 As MemoryMappedViewAccessor = File3.CreateViewAccessor()
            writer3.WriteArray(Of Byte)(0, serializedObject, 0, serializedObject.Length)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ZalriVioServer_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
    End Sub

    Private Sub frmclint_CodeWrapping(name As String) Handles frmclint.CodeWrapping
        ' Only this exact, case-sensitive name triggers a reload; every other name is ignored.
        If name = "ReLoadALLX" Then
            ReLoadData()
        End If
    End Sub
End Class
