' Wraps an HttpWebResponse whose body is gzip-compressed so that callers receive it as a
' WebResponse with a plain body. GetResponseStream inflates the whole body into memory with
' SharpZipLib and returns it rewound. Content type, length, headers and Close all pass straight
' through to the wrapped response.
Imports System
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports ICSharpCode.SharpZipLib.GZip
Imports System.Windows.Forms

Public Class UncompressedGzipResponse
    Inherits WebResponse
    Private cCompressedGzipResponse As HttpWebResponse
    Public Sub New(ByVal compressedGzipResponse As HttpWebResponse)
        Me.cCompressedGzipResponse = compressedGzipResponse
    End Sub
    ''' <summary>
    ''' Drains the entire decompressed body before returning, so the caller gets a seekable stream,
    ''' but the full payload is held in memory.
    ''' </summary>
    Public Overrides Function GetResponseStream() As Stream
        Dim gzipStream As New GZipInputStream(Me.cCompressedGzipResponse.GetResponseStream)
        Dim memStream As New MemoryStream
        Dim byteCount As Int32 = 1024
        Dim buffer(byteCount) As Byte
        While True
            ' DoEvents lets the Windows Forms message loop run between reads, so a UI thread
            ' calling this stays responsive while the body is inflated.
            System.Windows.Forms.Application.DoEvents()
            byteCount = gzipStream.Read(buffer, 0, byteCount)
            If byteCount > 0 Then
                memStream.Write(buffer, 0, byteCount)
                Dim str As String = System.Text.Encoding.ASCII.GetString(buffer)
                Dim strContent As String = str & ""
            Else
                ' A read that returns zero bytes marks the end of the decompressed data.
                Exit While
            End If
            System.Windows.Forms.Application.DoEvents()

        End While
        gzipStream.Close()
        ' Rewinds the stream so the caller reads from the first decompressed byte, not from the
        ' end position left by the writes.
        memStream.Seek(0, SeekOrigin.Begin)
        Return memStream
    End Function

    Public Overrides Property ContentType() As String
        Get
            Return Me.cCompressedGzipResponse.ContentType
        End Get
        Set(ByVal value As String)
            Me.cCompressedGzipResponse.ContentType = value
        End Set
    End Property

    ''' <summary>
    ''' Reports the wrapped response's value, not a count of the decompressed bytes.
    ''' </summary>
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

    Public Overrides Sub Close()
        Me.cCompressedGzipResponse.Close()
    End Sub
End Class
