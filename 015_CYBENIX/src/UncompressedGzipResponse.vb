Imports System.IO
Imports System.Net
Imports System.IO.Compression

Namespace CYBENIX
''' <summary>
''' Wraps an HttpWebResponse and returns its body gzip-decompressed. ContentLength and Headers still
''' come from the wrapped, compressed response.
''' </summary>
Public Class UncompressedGzipResponse
    Inherits WebResponse
    ' this response class wraps a real WebResponse
    ' and automatically decompresses any gzip output
    Private cCompressedGzipResponse As HttpWebResponse

    Public Sub New(ByVal compressedGzipResponse As HttpWebResponse)
        cCompressedGzipResponse = compressedGzipResponse
    End Sub


    ''' <summary>
    ''' Reads the whole body into memory and returns it seeked to 0. DoEvents keeps the UI
    ''' responsive while reading, but lets other UI events run in the middle of the read.
    ''' </summary>
    Public Overrides Function GetResponseStream() As Stream
        Dim s As Stream =
        New GZipStream(cCompressedGzipResponse.GetResponseStream(),
        CompressionMode.Decompress)

        Dim ms1 As New MemoryStream()

        Dim b As Integer = 2048
        Dim Bytes(0 To 2048) As Byte


        Do While True
            System.Windows.Forms.Application.DoEvents()
            b = s.Read(Bytes, 0, b)

            ' A read of zero bytes means the end of the decompressed data.
            If b > 0 Then
                ms1.Write(Bytes, 0, b)
                Dim temp As String
                temp = System.Text.Encoding.ASCII.GetString(Bytes)
                temp = temp + ""
            Else
                b = 256
                Exit Do
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' Closing the read body frees the connection (under Mono a reply read to its end keeps it
        ' until closed, and two such replies stall every later call to the server).
        s.Close()

        ms1.Seek(0, SeekOrigin.Begin)
        Return ms1
    End Function

    ' the rest of the methods simply call the methods on the
    ' contained response

    Public Overrides Property ContentType() As String
        Get
            Return cCompressedGzipResponse.ContentType
        End Get
        Set(ByVal value As String)
            cCompressedGzipResponse.ContentType = value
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

    Public Overrides ReadOnly Property Headers() As WebHeaderCollection
        Get
            Return cCompressedGzipResponse.Headers
        End Get
    End Property
End Class
End Namespace
