Imports System.Threading

Namespace CYBENIX
Public Class lbltimer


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
        Dim stateTimer = New System.Threading.Timer(timerDelegate, sc, dueTime, intervalTime)
        sc.TimerReference = stateTimer
    End Sub
    Public Sub TimerTask(StateObj As Object)
        Dim gettime As New Thread(New ThreadStart(AddressOf thrdtimer))
        gettime.Start()
    End Sub
    Public Sub thrdtimer()
        ' Local time shifted by Master.DiffTime minutes, e.g. 10:00:00 with DiffTime 60 shows
        ' 11:00:00.
        UltraLabel1.Text = Now().AddMinutes(Master.DiffTime).ToLongTimeString


    End Sub
End Class
End Namespace
