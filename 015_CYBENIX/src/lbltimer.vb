' Shows a shifted clock in a label. On load, a System.Threading timer fires every two seconds, and
' each tick starts a new thread that formats the time and posts it to the UI thread with
' BeginInvoke. The timer is disposed along with the form.
Imports System.Threading

Namespace CYBENIX
Public Class lbltimer
    Private stateTimer As System.Threading.Timer


    ''' <summary>
    ''' The first tick comes two seconds after load, then one every two seconds.
    ''' </summary>
    Private Sub lbltimer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sc As New Master.StateObjClass
        sc.TimerCanceled = False
        sc.SomeValue = 1
        Dim dueTime As Integer = 2000
        Dim intervalTime As Integer = 2000
        Dim timerDelegate As New TimerCallback(AddressOf TimerTask)
        stateTimer = New System.Threading.Timer(timerDelegate, sc, dueTime, intervalTime)
        ' The state object keeps a reference to its own timer; TimerTask does not read the state.
        sc.TimerReference = stateTimer
    End Sub
    Private Sub lbltimer_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        ' Stops further ticks once the form is gone.
        If stateTimer IsNot Nothing Then stateTimer.Dispose()
    End Sub
    Public Sub TimerTask(StateObj As Object)
        Dim gettime As New Thread(New ThreadStart(AddressOf thrdtimer))
        gettime.Start()
    End Sub
    Public Sub thrdtimer()
        ' Local time shifted by Master.DiffTime minutes, e.g. 10:00:00 with DiffTime 60 shows
        ' 11:00:00.
        Dim timeText As String = Now().AddMinutes(Master.DiffTime).ToLongTimeString
        ' BeginInvoke needs a live window handle, so a tick that arrives before the handle exists
        ' or after disposal is dropped.
        If Me.IsDisposed OrElse Not Me.IsHandleCreated Then Return
        ' Only the UI thread may set the label, so the update is queued there without waiting.
        Me.BeginInvoke(New Action(Sub() UltraLabel1.Text = timeText))


    End Sub
End Class
End Namespace
