Option Compare Text

Namespace CYBENIX
''' <summary>
''' Shows the current time moved by DiffTime minutes, with the long date as the tooltip.
''' </summary>
Public Class myclock
    Private clockTimer As System.Threading.Timer
    Public Sub RunTimer()
        ' An empty tooltip means it was never set up, so the delays and date are set only once and
        ' the date is not refreshed after that.
        If ToolTip1.GetToolTip(Me.Label1) = "" Then
            ToolTip1.AutoPopDelay = 5000
            ToolTip1.InitialDelay = 1000
            ToolTip1.ReshowDelay = 500
            ' Force the ToolTip text to be be displayed whether Or Not the Control is active.
            ToolTip1.ShowAlways = True

            ' Set up the ToolTip text for the Control.
            ToolTip1.SetToolTip(Me.Label1, Now.ToLongDateString)
        End If

        Dim myState As New StateObjClass()
        myState.TimerCanceled = False
        myState.SomeValue = 1

        ' Create a timer that calls a procedure every 2 seconds.
        ' The returned System.Threading.Timer object is assigned to the
        ' myState.TimerReference property.
        Dim tsc As New System.Threading.TimerCallback(AddressOf Me.TimerTask)

        ' first interval = 2000 ms; subsequent intervals = 2000 ms
        Dim tr As Threading.Timer
        ' TimerTask runs on a thread-pool thread, first 2000 ms after this call and then every
        ' 2000 ms; each call to RunTimer replaces the previous timer.
        If clockTimer IsNot Nothing Then
            clockTimer.Dispose()
        End If
        tr = New System.Threading.Timer(tsc, myState, 2000, 2000)
        myState.TimerReference = tr
        clockTimer = tr
    End Sub
    Public Sub TimerTask(ByVal StateObj As Object)
        ' A tick that comes while the worker is still busy is skipped, so updates never pile up.
        If BackgroundWorker1.IsBusy <> True Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub
    Sub UpdateTime()
        ' Any exception is swallowed, leaving the previous text on screen.
        Try
            ' With DiffTime = 30 and a clock reading 09:15:00, this shows 09:45:00 in the current
            ' culture's long time format.
            Me.Label1.Text = Now.AddMinutes(DiffTime).ToLongTimeString
            If ToolTip1.GetToolTip(Me.Label1) = "" Then
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 1000
                ToolTip1.ReshowDelay = 500
                ' Force the ToolTip text to be be displayed whether Or Not the Control is active.
                ToolTip1.ShowAlways = True

                ' Set up the ToolTip text for the Control.
                ToolTip1.SetToolTip(Me.Label1, Now.ToLongDateString)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Tm_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub myclock_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub myclock_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        If clockTimer IsNot Nothing Then
            clockTimer.Dispose()
            clockTimer = Nothing
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            If isClosed = True Then
                Exit Sub
            End If
            Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub() Me.Label1.Text = Now.AddMinutes(DiffTime).ToLongTimeString))
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
