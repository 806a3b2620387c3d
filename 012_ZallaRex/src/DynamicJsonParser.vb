Imports System.Dynamic
Imports System.Web.Script.Serialization

Namespace DynamicJsonParser
    ''' <summary>
    ''' Parses a JSON message into a late-bound object: JSON objects become dynamic objects whose
    ''' members are read by name (msg.symbols(0).code), JSON arrays become Object arrays.
    ''' </summary>
    Public Class Test
        Private ReadOnly serializer As New JavaScriptSerializer

        ''' <summary>
        ''' Sets result to the parsed message, or to Nothing when the text is not JSON.
        ''' </summary>
        Public Sub Pars(ByVal json As String, ByRef result As Object)
            Try
                result = ToDynamic(serializer.DeserializeObject(json))
            Catch ex As ArgumentException
                result = Nothing
            Catch ex As InvalidOperationException
                result = Nothing
            End Try
        End Sub

        Private Shared Function ToDynamic(ByVal value As Object) As Object
            Dim obj = TryCast(value, Dictionary(Of String, Object))
            If obj IsNot Nothing Then
                Dim expando As IDictionary(Of String, Object) = New ExpandoObject
                For Each pair In obj
                    expando(pair.Key) = ToDynamic(pair.Value)
                Next
                Return expando
            End If
            Dim arr = TryCast(value, Object())
            If arr IsNot Nothing Then
                Return arr.Select(AddressOf ToDynamic).ToArray
            End If
            Return value
        End Function
    End Class
End Namespace
