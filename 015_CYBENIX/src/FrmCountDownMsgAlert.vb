' Shows a topmost message window that counts down from TimeToLive seconds and closes itself when
' that time has passed. When the form is shown it records the start time and starts a one-shot
' thread-pool timer. Each tick marshals CheckLive onto the UI thread and then rearms the timer for
' another second. Closing sets IsClosed and forceStopTimer and disposes the timer, so any later
' tick skips the check and its rearm attempt is caught.
Namespace CYBENIX
Public Class FrmCountDownMsgAlert
    Public IsOn As Boolean = True
    Public TimeToLive As Integer = 10
    Public TimeStarted As DateTime

    Public forceStopTimer As Boolean = False
    Public IsClosed As Boolean = False
    ''' <summary>
    ''' Runs with an infinite period, so it fires once per arming and ticks cannot overlap.
    ''' </summary>
    Dim OneSecondTimer As System.Threading.Timer = Nothing

    Public Sub SetText(TText As String)

        lblAlertText.Text = TText
    End Sub
    Public Sub SetTimeLeft(Ttime As Integer)

        lblTimeLeft.Text = Ttime.ToString
    End Sub

    Private Sub FrmCountDownMsgAlert_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        lblTimeLeft.Text = TimeToLive.ToString
        TimeStarted = Now
        Me.TopMost = True
        OneSecondTimer = New System.Threading.Timer(AddressOf OneSecondTimer_Tick, Nothing, 1000, System.Threading.Timeout.Infinite)

    End Sub

    Private Sub CheckLive()
        ' BeginInvoke queues the call and returns at once, so exceptions from the UI-side run
        ' never reach the tick's Try block.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf CheckLive))
            Return
        End If
        Try
            If IsClosed Then
                Return
            End If
            If (Now - TimeStarted).TotalSeconds < TimeToLive Then
                ' The shown number drops once per tick, while closing depends on wall time. With
                ' TimeToLive 10, the label goes 10, 9 and so on to about 1 before the tick near
                ' ten seconds closes the form.
                Dim t As Integer = CInt(lblTimeLeft.Text)
                SetTimeLeft(t - 1)

            Else
                forceStopTimer = True
                Me.Close()
            End If

        Catch ex As Exception

        Finally

        End Try


    End Sub

    ''' <summary>
    ''' The flags are set before the timer is disposed, so a tick already running skips CheckLive.
    ''' </summary>
    Private Sub FrmCountDownMsgAlert_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        IsClosed = True
        forceStopTimer = True
        Try
            If OneSecondTimer IsNot Nothing Then
                OneSecondTimer.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmCountDownMsgAlert_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        IsClosed = True
        forceStopTimer = True
        Try
            If OneSecondTimer IsNot Nothing Then
                OneSecondTimer.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs on a thread-pool thread, not the UI thread.
    ''' </summary>
    Private Sub OneSecondTimer_Tick(state As Object)
        If forceStopTimer Then
        Else

            Try

                CheckLive()
            Catch ex As Exception
                Master.Logger("FrmCountDownMsgAlert Call X-SecondTimer", Now, ex.ToString)
            End Try
        End If
        Try
            OneSecondTimer.Change(1000, System.Threading.Timeout.Infinite)
        Catch ex As System.ObjectDisposedException
            ' The form closed and disposed the timer during this tick; nothing left to rearm.
        End Try
    End Sub
End Class
End Namespace
