' Wraps an HttpWebResponse whose body is gzip-compressed and presents it as a WebResponse with a
' plain body. GetResponseStream decompresses the whole body into memory and returns that buffer
' rewound to the start. ContentType, ContentLength, Headers and Close all pass through to the
' wrapped response.
Imports System.IO.Compression
Imports System.Net
Imports System.ServiceModel
Imports System.ServiceModel.Description

Public Class UncompressedGzipResponse
    Inherits WebResponse

    Private cCompressedGzipResponse As HttpWebResponse

    Public Sub New(ByVal compressedGzipResponse As HttpWebResponse)
        cCompressedGzipResponse = compressedGzipResponse
    End Sub

    Public Overrides Function GetResponseStream() As IO.Stream

        Dim responseStream As IO.Stream = New GZipStream(cCompressedGzipResponse.GetResponseStream, CompressionMode.Decompress)

        'This buffer will store Actual DATA
        Dim decompressedResponse As New IO.MemoryStream

        'Create buffer
        Dim bufferSize As Integer = 2048
        ' A VB array is declared by its upper bound, so this one holds 2049 bytes.
        Dim responseBuffer(2048) As Byte

        ' Reading stops when Read returns 0, which marks the end of the gzip data. DoEvents lets
        ' the UI keep pumping messages during long downloads.
        While True
            Application.DoEvents()
            bufferSize = responseStream.Read(responseBuffer, 0, bufferSize)

            If bufferSize > 0 Then
                decompressedResponse.Write(responseBuffer, 0, bufferSize)
                Dim S As String = System.Text.ASCIIEncoding.ASCII.GetString(responseBuffer)

                S = If(S Is Nothing, "", S)

            Else
                bufferSize = 256
                Exit While
            End If
            Application.DoEvents()
        End While
        responseStream.Close()
        ' Rewinds the stream so the caller reads from the first decompressed byte.
        decompressedResponse.Seek(0, IO.SeekOrigin.Begin)

        GetResponseStream = decompressedResponse
    End Function


    Public Overrides Property ContentType() As String
        Get
            Return cCompressedGzipResponse.ContentType
        End Get
        Set(ByVal NewValue As String)
            cCompressedGzipResponse.ContentType = NewValue
        End Set
    End Property

    Public Overrides Property ContentLength() As Long
        Get
            Return cCompressedGzipResponse.ContentLength
        End Get
        Set(ByVal value As Long)
            cCompressedGzipResponse.ContentLength = value
        End Set
    End Property

    Public Overrides ReadOnly Property Headers() As System.Net.WebHeaderCollection
        Get
            Headers = cCompressedGzipResponse.Headers
        End Get
    End Property

    ''' <summary>
    ''' Closes only the wrapped response, because the gzip stream was already closed after
    ''' decompression.
    ''' </summary>
    Public Overrides Sub Close()
        cCompressedGzipResponse.Close()
    End Sub

End Class
