Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Collections.Generic

Module Module1
    Public Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal procHandle As IntPtr, ByVal min As IntPtr, ByVal max As IntPtr) As Boolean

    Private ActiveTimers As New List(Of Timer)

    Public Sub RunTimer()

        Dim StateObj As New StateObjClass
        StateObj.TimerCanceled = False
        StateObj.SomeValue = 1

        ' 3rd parameter is the amount of time in milliseconds to
        ' delay before calling the delegate. 1000 ms = 1 second.

        ' Here we give it 1 second before the TimerTask runs

        Dim TimerItem As New Timer(AddressOf TimerTask, StateObj, 1000, 1000)

        ' set the StateObj's TimerReference so it can cancel itself.
        StateObj.TimerReference = TimerItem
        SyncLock ActiveTimers
            ActiveTimers.Add(TimerItem)
        End SyncLock

    End Sub


    Sub TimerTask(ByVal StateObj As Object)

        ' Each tick starts a new thread, so trims can overlap if one runs past a second.
        Dim t1 As New Threading.Thread(AddressOf thrdTimer)
        t1.Start()

    End Sub


    Public Sub thrdTimer()
        ' Passing -1 for both sizes asks Windows to trim this process's working set, paging out as
        ' much as it can.
        SetProcessWorkingSetSize(Process.GetCurrentProcess.Handle, -1, -1)

    End Sub

End Module
