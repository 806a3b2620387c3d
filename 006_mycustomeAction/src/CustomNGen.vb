Imports System.Diagnostics
Imports System.ComponentModel
Imports System.Collections

<RunInstaller(True)> _
Public Class CustomNGen
    Inherits System.Configuration.Install.Installer

#Region " Component designer generated code "


    Public Sub New()
        MyBase.New()

    End Sub

    'Installer overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer


    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

#End Region

    Public Overrides Sub Install(ByVal stateSaver As System.Collections.IDictionary)
        MyBase.Install(stateSaver)
        ' generate the native images of the installed executables
        ExecuteNGen("install", True)
    End Sub
    Public Overrides Sub Uninstall(ByVal savedState As IDictionary)
        ' when user is uninstalling, uninstall the native images that were added
        MyBase.Uninstall(savedState)
        ExecuteNGen("uninstall", False)

    End Sub
    ''' <summary>
    ''' cmd is passed as ngen's first argument for both executables.
    ''' </summary>
    Private Sub ExecuteNGen(ByVal cmd As String, ByVal validate As Boolean)
        Try
            ' ngenFilePath points to framework's ngen.exe
            Dim ngenFilePath As String = IO.Path.Combine(System.Runtime.InteropServices.RuntimeEnvironment.GetRuntimeDirectory(), "ngen")
            ' since ngen operates on assembly path, need to retrieve full path
            ' of the installed assembly from Context.Parameters

            Dim fullAssemblyPath As String = Context.Parameters("assemblypath")

            ' Keeps the installed assembly's folder without the trailing backslash, e.g.
            ' "C:\App\setup.dll" gives "C:\App". A path with no backslash makes Substring throw,
            ' which the Catch below reports.
            Dim fullAssemblyPath1 As String = fullAssemblyPath.Substring(0, fullAssemblyPath.LastIndexOf("\"))

            ' Saved before "cybenix.exe" is appended, so the second path starts from the bare folder.
            Dim cybenixExePath As String = fullAssemblyPath1

            If Not fullAssemblyPath1.EndsWith("\") Then
                fullAssemblyPath1 = fullAssemblyPath1 + "\"
                fullAssemblyPath1 += "cybenix.exe"

            End If
            ' following code launches ngen with appropriate parameters
            ' and waits for it to exit
            Dim cybenixProcess As New Process
            cybenixProcess.StartInfo.FileName = ngenFilePath
            ' Quotes keep folders with spaces as one argument, e.g. install "C:\App\cybenix.exe".
            cybenixProcess.StartInfo.Arguments = String.Format("{0} ""{1}""", cmd, fullAssemblyPath1)
            cybenixProcess.StartInfo.CreateNoWindow = True
            ' CreateNoWindow only takes effect when UseShellExecute is False.
            cybenixProcess.StartInfo.UseShellExecute = False
            cybenixProcess.Start()
            ' Waits so the two ngen runs never overlap.
            cybenixProcess.WaitForExit()
            If validate AndAlso cybenixProcess.ExitCode <> 0 Then
                ' there's a problem in this native image generation
            End If

            Dim fullAssemblyPathz As String = cybenixExePath

            If Not fullAssemblyPathz.EndsWith("\") Then
                fullAssemblyPathz += "\"
                fullAssemblyPathz += "MeldeTo.exe"

            End If

            Dim meldeToProcess As New Process
            meldeToProcess.StartInfo.FileName = ngenFilePath
            meldeToProcess.StartInfo.Arguments = String.Format("{0} ""{1}""", cmd, fullAssemblyPathz)
            meldeToProcess.StartInfo.CreateNoWindow = True
            meldeToProcess.StartInfo.UseShellExecute = False
            meldeToProcess.Start()
            meldeToProcess.WaitForExit()

        Catch exp As Exception
            ' Errors are only shown, never rethrown, so install or uninstall carries on after a
            ' failed ngen run.
            MsgBox(exp.Message, MsgBoxStyle.OkOnly)

        End Try
    End Sub

End Class
