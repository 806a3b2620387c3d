' Runs as an invisible form that decides whether to offer a newer release. Load runs an
' administrator check on a worker thread and sets CheckForPreviligesFinished when it is done.
' Shown reads the running version, a path and a user type from the command line, downloads a
' "version;fileName" text from the update server, and compares the two versions with
' CompareVersions. If the server's version is newer, Shown waits for the privilege result, asks
' the user, and stores the download URL in GlobalVars before opening frmUpgrade; otherwise the
' application exits. Load and Shown share the privilege fields, so Shown polls the flag instead of
' assuming Load has finished.
Imports System.IO
Public Class Checker
    ''' <summary>
    ''' Becomes True only when an administrator confirms the prompt, and it alone decides whether
    ''' frmUpgrade opens at the end of Shown.
    ''' </summary>
    Private NeedsUpdate As Boolean
    Private HasPrevilige As Boolean = False
    ''' <summary>
    ''' Set only after the background check has written HasPrevilige, so each wait loop polls this
    ''' flag before reading HasPrevilige.
    ''' </summary>
    Private CheckForPreviligesFinished As Boolean = False

    Private Async Sub Checker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A zero size and an off-screen location keep the form out of sight while it hosts the
        ' checks and dialogs.
        Me.Size = New Size(0, 0)
        Me.Location = New Point(-100, -100)
        Me.Icon = My.Resources.TaltaLor_64

        ' The check may query directory services, so it runs off the UI thread; the Await resumes
        ' on the UI thread before the flag is set.
        Await Task.Factory.StartNew(Sub() HasPrevilige = GlobalVars.IsAdministrator())

        Me.CheckForPreviligesFinished = True
    End Sub

    Private Async Sub Checker_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Try
            Dim ProcessCheckId As String
            Dim contents As String
            ' Expects the running version, a path and the user type as arguments 0, 1 and 2; with
            ' fewer arguments the indexing throws, and the outer Catch exits.
            ProcessCheckId = My.Application.CommandLineArgs(0)
            GlobalVars.UserType = My.Application.CommandLineArgs(2)
            GlobalVars.cybenixPath = My.Application.CommandLineArgs(1)
            Me.NeedsUpdate = False
            ' Any user type other than "client" takes the broker branch, which uses
            ' BrokerVersion.php and BrokerVersion.txt.
            If GlobalVars.UserType = "client" Then
                Try
                    Dim ran As New Random()
                    Dim hi As Integer
                    ' The random query value makes each request URL different, so a cached copy of
                    ' the version text is not reused.
                    hi = ran.Next()

                    Dim myWebClient As New System.Net.WebClient()
                    ' Deleting first means a failed download leaves no old file behind;
                    ' ReadAllText then throws, the inner Catch ends the branch, and Shown finishes
                    ' without updating or exiting.
                    If File.Exists("version.txt") Then File.Delete("version.txt")

                    Try

                        ' Download errors are ignored here; a missing file is caught later, when
                        ' it is read.
                        myWebClient.DownloadFile(My.Settings.UpdateServer & "version.php?random=" & hi, "version.txt")
                    Catch ex As Exception

                    End Try
                    Try
                        If File.Exists("CybenixVersionToDownload.norvarel") Then File.Delete("CybenixVersionToDownload.norvarel")
                    Catch ex As Exception

                    End Try

                    contents = System.IO.File.ReadAllText("version.txt")
                    Dim lines As String()
                    Dim fileName As String
                    ' Splits the server text at ";", for example "2.1.0;setup.msi" gives version
                    ' "2.1.0" and file name "setup.msi"; text without a semicolon makes lines(1)
                    ' throw.
                    lines = contents.Split(";")
                    fileName = Trim(lines(1))
                    contents = Trim(lines(0))
                    ' A negative result means the running version from the first argument is older
                    ' than the server's version.
                    If CompareVersions(ProcessCheckId, contents) < 0 Then
                        ' Load may still be checking; awaiting Task.Delay polls every 100 ms
                        ' without blocking the UI thread.
                        While Not CheckForPreviligesFinished
                            Await Task.Delay(100)
                        End While
                        If HasPrevilige Then
                            If MsgBox("A newer version is available. If you wish to update it, click OK to download it.", MsgBoxStyle.OkCancel, "Update application") = MsgBoxResult.Ok Then
                                NeedsUpdate = True
                                ' The download URL is the update server base followed by the file
                                ' name from the version text.
                                GlobalVars.UpgradeFileURL = My.Settings.UpdateServer & Trim(fileName)

                            Else
                                ' Cancelling ends the application, while a user without rights
                                ' only sees a notice and Shown continues.
                                Application.Exit()
                            End If
                        Else
                            MessageBox.Show(Me, "A newer version is available, please login with a windows user that has installation rights to start the upgrade process.", "Update application", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                        ' On a worker thread, builds a text with the time, version, file name,
                        ' full URL and privilege flag, one item per line.
                        Await Task.Factory.StartNew(Sub()
                                                        While Not CheckForPreviligesFinished
                                                            Task.Delay(1000).Wait()
                                                        End While

                                                        Dim Temp As String = ""
                                                        Temp &= Now.ToString("HH:mm:ss") & System.Environment.NewLine
                                                        Temp &= contents & System.Environment.NewLine
                                                        Temp &= Trim(fileName).Replace(vbCrLf, "") & System.Environment.NewLine
                                                        Temp &= My.Settings.UpdateServer & Trim(fileName).Replace(vbCrLf, "") & System.Environment.NewLine
                                                        Temp &= HasPrevilige.ToString & System.Environment.NewLine

                                                    End Sub)
                    Else
                        ' An equal or newer running version needs no update, so the checker exits.
                        Application.Exit()

                    End If
                Catch ex As Exception

                End Try
            Else
                Try
                    Dim myWebClient As New System.Net.WebClient()
                    If File.Exists("BrokerVersion.txt") Then File.Delete("BrokerVersion.txt")

                    Try
                        Dim hi As Integer
                        hi = New Random().Next()
                        myWebClient.DownloadFile(My.Settings.UpdateServer & "BrokerVersion.php?random=" & hi, "BrokerVersion.txt")
                    Catch ex As Exception

                    End Try
                    Try
                        If File.Exists("CybenixVersionToDownload.norvarel") Then File.Delete("CybenixVersionToDownload.norvarel")
                    Catch ex As Exception

                    End Try

                    contents = System.IO.File.ReadAllText("BrokerVersion.txt")
                    Dim lines As String()
                    Dim fileName As String
                    lines = contents.Split(";")
                    fileName = Trim(lines(1))
                    contents = Trim(lines(0))
                    If CompareVersions(ProcessCheckId, contents) < 0 Then
                        While Not CheckForPreviligesFinished
                            Await Task.Delay(100)
                        End While
                        If HasPrevilige Then
                            If MsgBox("A newer version is available if you wish to downloaded it, press OK.", MsgBoxStyle.OkCancel, "Update application") = MsgBoxResult.Ok Then
                                NeedsUpdate = True
                                GlobalVars.UpgradeFileURL = My.Settings.UpdateServer & Trim(fileName)

                            Else
                                Application.Exit()
                            End If
                        Else
                            MessageBox.Show(Me, "A newer version is available, please login with a windows user that has installation rights to start the upgrade process.", "Update application", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                        Await Task.Factory.StartNew(Sub()
                                                        While Not CheckForPreviligesFinished
                                                            Task.Delay(1000).Wait()
                                                        End While

                                                        Dim Temp As String = ""
                                                        Temp &= Now.ToString("HH:mm:ss") & System.Environment.NewLine
                                                        Temp &= contents & System.Environment.NewLine
                                                        Temp &= Trim(fileName).Replace(vbCrLf, "") & System.Environment.NewLine
                                                        Temp &= My.Settings.UpdateServer & Trim(fileName).Replace(vbCrLf, "") & System.Environment.NewLine
                                                        Temp &= HasPrevilige.ToString & System.Environment.NewLine
                                                        ' Writes the summary to the working directory; the
                                                        ' file was deleted earlier, so it reflects only this
                                                        ' run.
                                                        System.IO.File.WriteAllText("CybenixVersionToDownload.norvarel", Temp)

                                                    End Sub)
                    Else
                        Application.Exit()

                    End If
                Catch ex As Exception

                End Try
            End If
            ' Also reached after a caught error in either branch, where NeedsUpdate is still
            ' False.
            If NeedsUpdate Then
                Dim upgradeForm As New frmUpgrade()
                upgradeForm.Show()
            End If
        Catch ex As Exception
            Application.Exit()

        End Try

    End Sub

    ''' <summary>
    ''' Compares dot-separated parts numerically with Val and counts missing parts as 0, returning
    ''' the sign of the first difference: "1.2" against "1.10" compares 2 with 10 and gives -1,
    ''' while "1.0" against "1" gives 0.
    ''' </summary>
    Public Shared Function CompareVersions(a As String, b As String) As Integer
        Dim pa As String() = a.Split("."c)
        Dim pb As String() = b.Split("."c)
        For i As Integer = 0 To Math.Max(pa.Length, pb.Length) - 1
            Dim va As Double = If(i < pa.Length, Val(pa(i)), 0)
            Dim vb As Double = If(i < pb.Length, Val(pb(i)), 0)
            If va <> vb Then Return va.CompareTo(vb)
        Next
        Return 0
    End Function
End Class
