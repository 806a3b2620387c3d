' Reads the .NET Framework 4.x release number from the local registry when the form loads and
' shows the verdict in TextBox1. The check also sets the window's state: Button1 turns red and
' LinkLabel1 appears when the framework is too old, and Button1 turns green otherwise. Button1
' closes the form, and the link opens a download page.
#Region "Imports"
Imports Microsoft.Win32
Imports Microsoft.Win32.Registry
Imports System.Diagnostics


#End Region

Namespace CYBENIX
Public Class frmSystemHealthCheck

    Private Sub frmSystemHealthCheck_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim message As String = hasMinimumDotNetFrameWork()
        Console.WriteLine(message)
        TextBox1.Text = message
    End Sub
    Private Function hasMinimumDotNetFrameWork() As String
        ' An empty machine name opens the local machine's hive. Both keys are disposed when any
        ' Return leaves the Using block.
        Using registrycatalog As RegistryKey = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, ""), net45or40 As RegistryKey = registrycatalog.OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full")

            ' A missing v4 Full key takes the same red path as a low release number.
            If IsNothing(net45or40) Then
                LinkLabel1.Visible = True
                Button1.BackColor = Color.Red
                Return vbCrLf + "You don't have the latest .Net FrameWork to use this application properly." + vbCrLf +
                   "Please upgrade to .Net FrameWork 4.5 or later." + vbCrLf +
                   "See the link below for more info"
            End If

            ' A missing Release value becomes 0, which falls to the final Else branch.
            Dim releasekey As String = net45or40.GetValue("Release", 0).ToString
            Dim releasekeyint As Long = releasekey

            ' For example, a Release of 390000 gives the 4.5 message and 400000 gives the 4.6
            ' message. Anything below 378389 is reported as too old.
            If releasekeyint >= 378389 And releasekeyint < 393295 Then
                LinkLabel1.Visible = False
                Button1.BackColor = Color.GreenYellow
                Return vbCrLf + "Your .Net FrameWork is 4.5 or later"

            ElseIf releasekeyint >= 393295 Then
                LinkLabel1.Visible = False
                Button1.BackColor = Color.GreenYellow
                Return vbCrLf + "Your .Net FrameWork is 4.6 or later"

            Else
                LinkLabel1.Visible = True
                Button1.BackColor = Color.Red
                Return vbCrLf + "You don't have the latest .Net FrameWork to use this application properly." + vbCrLf +
                   "Please upgrade to .Net FrameWork 4.5 or later." + vbCrLf +
                   "See the link below for more info"
            End If
        End Using

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()


    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.microsoft.com/en-us/download/details.aspx?id=30653")
    End Sub
End Class
End Namespace
