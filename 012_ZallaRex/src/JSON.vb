Imports System.Web.Script.Serialization

''' <summary>
''' JSON.parse turns a JSON message into nested items read with .item(key): a JSON object is a
''' Dictionary read by name, a JSON array is a Collection read from index 1.
''' </summary>
Module JSON
    Private ReadOnly serializer As New JavaScriptSerializer

    ''' <summary>
    ''' Returns the parsed message, or Nothing when the text is not JSON.
    ''' </summary>
    Public Function parse(ByVal str As String) As Object
        Try
            Return ToItems(serializer.DeserializeObject(str))
        Catch ex As ArgumentException
            Return Nothing
        Catch ex As InvalidOperationException
            Return Nothing
        End Try
    End Function

    Private Function ToItems(ByVal value As Object) As Object
        Dim obj = TryCast(value, Dictionary(Of String, Object))
        If obj IsNot Nothing Then
            Dim items As New Dictionary(Of String, Object)
            For Each pair In obj
                items.Add(pair.Key, ToItems(pair.Value))
            Next
            Return items
        End If
        Dim arr = TryCast(value, Object())
        If arr IsNot Nothing Then
            Dim items As New Collection
            For Each element In arr
                items.Add(ToItems(element))
            Next
            Return items
        End If
        Return value
    End Function
End Module
