' Keeps one copy of the trading application running and shows a splash form that uses per-pixel
' alpha. The constructor runs the instance check straight after InitializeComponent, so a declined
' prompt ends this process before Load runs. The check finds other processes whose lowercased name
' contains "cybenix" and asks the user whether to kill them. Load turns the form into a layered
' window from its background bitmap, keeps it on top and sets its icon.
Option Compare Text
Imports System.Drawing.Drawing2D
Imports System.Collections.Generic
Namespace CYBENIX
Public NotInheritable Class SplashScreen1
    Public IsZenratraHub as boolean = False
    Private Sub SplashScreen1_Click(sender As Object, e As EventArgs) Handles MyBase.Click

    End Sub

    Private Sub SplashScreen1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Post the window as a layered window so that we can handles per-pixel (alpha channel) transparency!
        Dim las As New rtaLayeredForm()
        ' The cast works only when BackgroundImage is a Bitmap or Nothing; any other Image type
        ' raises InvalidCastException.
        las.SetImage(Me, CType(Me.BackgroundImage, Bitmap))
        Me.TopMost = True
        Me.Icon = My.Resources.CybenixTrader_64

    End Sub
    ''' <summary>
    ''' Finds other processes whose name contains "cybenix" and asks whether to end them. No ends
    ''' this process instead.
    ''' </summary>
    Private Sub CheckForARunningInstance()
        Try

            Dim pa As System.Diagnostics.Process
            ' The current process Id keeps this instance out of both scans, so it never kills
            ' itself on the Yes path.
            Dim proc As System.Diagnostics.Process = Process.GetCurrentProcess
            Dim rRunningProcessList As New List(Of Process)
            Dim bIsRunning As Boolean = False
            Dim Zagfhw As Boolean = False

            For Each pa In System.Diagnostics.Process.GetProcesses
                ' The name is lowercased before the binary InStr, so "CybenixTrader" matches.
                ' InStr returns a 1-based position, or 0 when the text is absent.
                If InStr(LCase(pa.ProcessName).ToLower, "cybenix", CompareMethod.Binary) > 0 Then
                    If pa.Id <> proc.Id Then
                        bIsRunning = True
                        rRunningProcessList.Add(pa)
                    End If
                End If
            Next

            If bIsRunning = True And rRunningProcessList.Count = 1 Then
                For Each p In rRunningProcessList
                    If p.ProcessName.ToLower = "meldeto" Then
                        Zagfhw = True
                        p.Kill()
                        Exit Sub
                    End If
                Next

            End If


            If bIsRunning = True And rRunningProcessList.Count >= 1 Then
                If rRunningProcessList.Count = 1 And Zagfhw = True Then
                    Exit Sub
                End If
                ' Keeps the splash form, which owns the dialog, above other windows while the
                ' question is shown.
                Me.TopMost = True
                Dim MB As DialogResult = MessageBox.Show(Me, "There is an open instance of CybenixTrader. Do you wish to kill it before you proceed?", "Close Already Open CybenixTrader?", MessageBoxButtons.YesNo)
                Select Case MB
                    Case System.Windows.Forms.DialogResult.Yes
                        ' The process list is read again here, so a matching process that started
                        ' after the first scan is killed too.
                        For Each pa In System.Diagnostics.Process.GetProcesses

                            If InStr(LCase(pa.ProcessName).ToLower, "cybenix", CompareMethod.Binary) > 0 Then
                                If pa.Id <> proc.Id Then
                                    Try
                                        ' A failed Kill is reported for that one process, and the
                                        ' loop goes on with the others.
                                        pa.Kill()
                                    Catch ex As Exception
                                        MessageBox.Show(Me, "Could not close the open instance of CybenixTrader: " & ex.Message, "Close Already Open CybenixTrader?", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    End Try
                                End If
                            End If
                        Next
                    Case Else
                        ' Any answer other than Yes ends this process and leaves the existing
                        ' instance running.
                        proc.Kill()
                        Application.Exit()
                End Select

            End If


        Catch ex As Exception
        End Try

    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        CheckForARunningInstance()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub

End Class
End Namespace
