Imports System.DirectoryServices.AccountManagement
Imports System.Security.Principal

Public Class UpgradeProcess
    Dim myfolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\EvsaTra\"

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim MyPrograms As New Process
        Dim RunningPrograms() As Process

        ' Return an array containing all of the processes that you are running.
        RunningPrograms = Process.GetProcesses()

        ' Loop through the list of all programs that are running, and
        ' close the ones that belong to the platform.
        For Each MyPrograms In RunningPrograms
            If InStr(LCase(MyPrograms.ProcessName).ToLower, "cybenix") > 0 Then

                MyPrograms.Kill()

            End If
        Next
        For Each MyPrograms In Process.GetProcesses()
            If InStr(LCase(MyPrograms.ProcessName).ToLower, "drametia") > 0 Then


                MyPrograms.Kill()

            End If
        Next
        Dim proc As New ProcessStartInfo
        proc.WorkingDirectory = GlobalVars.tmpFolder
        proc.WindowStyle = ProcessWindowStyle.Hidden
        proc.FileName = GlobalVars.tmpFolder & "\UpgradeCybenix.bat"
        Try
            Dim _process As Process = System.Diagnostics.Process.Start(proc)
        Catch ex As Exception
            ' Under Mono a batch file is not a program (no cmd.exe): the installer is not run there.
        End Try
        Application.Exit()
    End Sub
End Class
