' Presents a gzip-compressed HttpWebResponse as a WebResponse whose stream yields the decompressed
' body. GetResponseStream inflates the whole body into memory and returns it rewound to the start.
' ContentType, ContentLength, Headers and Close pass straight through to the wrapped response.
' ContentLength therefore reports the wrapped response's value, not the decompressed size.
Imports System
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Text
Imports System.Windows.Forms


Public Class UncompressedGzipResponse
    Inherits WebResponse

    Private cCompressedGzipResponse As HttpWebResponse

    Public Sub New(ByVal compressedGzipResponse As HttpWebResponse)
        Me.cCompressedGzipResponse = compressedGzipResponse
    End Sub

    Public Overrides Function GetResponseStream() As Stream
        Dim zipStream As Stream = New GZipStream(Me.cCompressedGzipResponse.GetResponseStream(), CompressionMode.Decompress)

        Dim UncompressedStream = New MemoryStream()

        ' The size variable is reused as the read count. After a read returns 500 bytes, the next
        ' read asks for at most 500.
        Dim size = 2048
        Dim writeData(2048) As Byte
        While (True)
            ' Pumps window messages during the loop so the UI stays responsive while a large body
            ' inflates.
            Application.DoEvents()
            size = zipStream.Read(writeData, 0, size)
            If (size > 0) Then
                UncompressedStream.Write(writeData, 0, size)
                System.Text.Encoding.ASCII.GetString(writeData)
                Application.DoEvents()
            Else
                Exit While
            End If
        End While

        ' Closing the GZipStream also closes the underlying response stream.
        zipStream.Close()

        ' Rewinds to the start so callers read the body from its first byte.
        UncompressedStream.Seek(0, SeekOrigin.Begin)
        Return UncompressedStream
    End Function

    Public Overrides Property ContentType() As String
        Get
            Return Me.cCompressedGzipResponse.ContentType
        End Get
        Set(ByVal value As String)
            Me.cCompressedGzipResponse.ContentType = value
        End Set
    End Property

    Public Overrides Property ContentLength() As Long
        Get
            Return Me.cCompressedGzipResponse.ContentLength
        End Get
        Set(ByVal value As Long)
            Me.cCompressedGzipResponse.ContentLength = value
        End Set
    End Property

    Public Overrides ReadOnly Property Headers() As WebHeaderCollection
        Get
            Return Me.cCompressedGzipResponse.Headers
        End Get
    End Property

    ''' <summary>
    ''' Releases the wrapped response's connection. Streams already returned by GetResponseStream
    ''' are separate in-memory copies.
    ''' </summary>
    Public Overrides Sub Close()
        Me.cCompressedGzipResponse.Close()
    End Sub

End Class
