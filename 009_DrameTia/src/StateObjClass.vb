Imports System
Imports System.Threading

''' <summary>
''' One instance per RunTimer call; the timer hands it to every TimerTask call.
''' </summary>
Friend Class StateObjClass
    ' Used to hold parameters for calls to TimerTask.
    Public SomeValue As Integer
    Public TimerReference As Timer
    Public TimerCanceled As Boolean

End Class
