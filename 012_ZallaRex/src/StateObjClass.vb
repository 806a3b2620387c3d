''' <summary>
''' Bundles the value, timer and cancel flag that one Timer callback shares.
''' </summary>
Public Class StateObjClass
    ' Used to hold parameters for calls to Timer.
    Public SomeValue As Integer

    ' A Timer object used for scheduling.
    Public TimerReference As System.Threading.Timer

    ' A flag to indicate that the Timer was canceled.
    Public TimerCanceled As Boolean
End Class
