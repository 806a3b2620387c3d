Namespace CYBENIX
Public Class clsQueue
    Private colData As Collection


    Public Sub New()
        colData = New Collection

    End Sub

    Public Sub Clear()
        colData = New Collection

    End Sub

    Public Function Count() As Long

        Return colData.Count

    End Function

    Public Sub Enqueue(ByVal value As Object)

        colData.Add(value)

    End Sub

    Public Function Dequeue() As Object
        ' remove first in list and give it to caller
        Dim o As Object

        ' VB Collection indexes from 1, so item 1 is the oldest entry; on an empty queue this
        ' raises an error.
        o = colData.Item(1)
        colData.Remove(1)

        ' returns the value of the oldest element in the queue
        Return (o)

    End Function

    Public Function Peek() As Object

        Return colData.Item(1)

    End Function

End Class
End Namespace
