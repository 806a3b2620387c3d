' Handles application-level events. At startup, the first command-line argument can open a console
' and set two shared flags, then running processes are scanned for two names. On an unhandled
' exception, details go to the console and Logger, and the application keeps running. Option
' Compare Text makes = string comparisons case-insensitive.
Option Compare Text

Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' This Win32 call gives the GUI process a console window, so Console.WriteLine output
        ''' becomes visible.
        ''' </summary>
        Declare Function AllocConsole Lib "kernel32" Alias "AllocConsole" () As Integer

        Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged

        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

        End Sub

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup

            Try
                ' Only the first argument is examined. For example, "all" opens a console and sets
                ' ALLservers to True, while "full" sets CheckForExtraSetting to False.
                If e.CommandLine.Count > 0 Then

                    If e.CommandLine(0).ToUpper = "DEBUG" Then AllocConsole()
                    If e.CommandLine(0).ToUpper = "ALL" Then
                        AllocConsole()
                        ALLservers = True
                    End If
                    If e.CommandLine(0).ToUpper = "FULL" Then CheckForExtraSetting = False

                End If
            Catch ex As Exception

            End Try

            Try

                Try
                    Dim foundit As Boolean = False
                    Dim theprocess As String = "ZalriVioServer"

                    Dim thisprocess As New Process

                    ' For each process whose lower-cased name matches, Close is called on its
                    ' Process object, releasing that object's resources.
                    For Each thisprocess In System.Diagnostics.Process.GetProcesses()
                        If LCase(thisprocess.ProcessName).ToLower.ToString.Equals(theprocess.ToLower) Then
                            thisprocess.Close()
                        End If
                    Next
                Catch ex As Exception

                End Try

            Catch ex As Exception

            End Try


            Try

                Try
                    Dim foundit As Boolean = False
                    Dim theprocess As String = "MeldeTo"

                    Dim thisprocess As New Process

                    For Each thisprocess In System.Diagnostics.Process.GetProcesses()
                        If LCase(thisprocess.ProcessName).ToLower.ToString.Equals(theprocess.ToLower) Then
                            thisprocess.Close()
                        End If
                    Next
                Catch ex As Exception

                End Try

            Catch ex As Exception

            End Try


        End Sub

        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' Setting ExitApplication to False keeps the application running instead of ending it.
            e.ExitApplication = False
            Try
                Console.WriteLine(e.Exception.ToString)
                Console.WriteLine(e.Exception.StackTrace.ToString)
                Logger("Unhalded Exception", Now, e.Exception.ToString)
                ' sender is used late-bound as the application object, and each open form's name
                ' is logged with its index.
                For i As Integer = 0 To sender.openforms.count - 1
                    Logger("Unhalded Exception: Open Forms:(" & i & ")", Now, sender.openforms(i).name)
                Next
                ' If there is no InnerException, this line throws and the empty Catch discards it,
                ' keeping the earlier entries.
                Logger("Unhalded Exception", Now, e.Exception.InnerException.ToString)

            Catch ex As Exception

            End Try

        End Sub
    End Class
End Namespace
