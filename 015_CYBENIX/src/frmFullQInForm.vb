' Embeds external programs inside Panel1. Each button handler starts a process and waits for its
' window. It then reparents that window into the panel with the Win32 SetParent call and maximizes
' it by sending a system command. Layout is suspended while a window is embedded and resumed
' afterwards, including on the error path of the MeldeTo launch. The MeldeTo launch also passes an
' at-sign separated argument string built from a market code, an index, a flag and mapped user and
' sub identifiers.
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Namespace CYBENIX
Public Class FrmFullQInForm
    Public Declare Auto Function SetParent Lib "user32.dll" (ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
    Private Const WM_SYSCOMMAND As Integer = &H112
    Private Const SC_MAXIMIZE As Integer = &HF030
    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As UInt32, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    End Function
    Private Sub FrmFullQInForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Dim incrementpath As Integer = 0
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.SuspendLayout()
        ' Notepad is found under the Windows directory named by the windir variable.
        ' WaitForInputIdle blocks until its message loop is ready, so MainWindowHandle can then be
        ' used.
        Dim p As Process = Process.Start(Environment.GetEnvironmentVariable("windir") & "\notepad.exe")
        p.WaitForInputIdle()
        SetParent(p.MainWindowHandle, Panel1.Handle)
        ' Maximizing after reparenting sizes the window to the panel's client area rather than the
        ' screen.
        SendMessage(p.MainWindowHandle, WM_SYSCOMMAND, SC_MAXIMIZE, 0)
        p.Dispose()
        Me.ResumeLayout()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim startInfo As New ProcessStartInfo()

        ' The executable and its working directory are both resolved from SetFolder, so relative
        ' paths inside MeldeTo resolve against that folder.
        startInfo.FileName = IO.Path.GetFullPath(SetFolder & "\MeldeTo.exe")
        startInfo.WorkingDirectory = IO.Path.GetFullPath(SetFolder)

        Dim sarg(2) As String
        Dim k As Integer = 2
        Dim ch As String = "DFM"
        Dim oc As String = "1"

        If k <> -1 Then
            ' With k fixed at 2 this branch always runs, so ch becomes TidVsMKT(2) and the DFM
            ' default is replaced.
            ch = TidVsMKT(k)
        End If
        Dim AppVersion As String = PublicDiff.AppVersion


        ' For example, this gives EMAAR@<market>@2@1@<user>@<sub>.
        startInfo.Arguments = "EMAAR" & "@" & ch & "@" & k & "@" & oc & "@" & mappedUserId & "@" & mappedsubId

        Try
            Me.SuspendLayout()

            Dim p As Process = Process.Start(startInfo)
            p.WaitForInputIdle()

            ' Delay and wait for window to open
            Threading.Thread.Sleep(500)

            SetParent(p.MainWindowHandle, Panel1.Handle)

            SendMessage(p.MainWindowHandle, WM_SYSCOMMAND, SC_MAXIMIZE, 0)
            p.Dispose()
            Me.ResumeLayout()
        Catch ex As Exception
            Me.ResumeLayout()
            MsgBox(ex.ToString)
        End Try
    End Sub

End Class
End Namespace
