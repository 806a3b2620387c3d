' Checks that a gzip-encoded HTTP reply, once wrapped in UncompressedGzipResponse, reads back as
' plain text. A local HttpListener serves one compressed reply, and the test requests it, wraps
' the response and compares the read text with the original body.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports DrameTia
Imports Xunit

Public Class UncompressedGzipResponseTests
    <Fact>
    Public Sub GzipBodyComesBackPlain()
        ' Binding to port 0 lets the system pick a free port; stopping the probe frees that port
        ' for the HttpListener.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim body As String = New String("x"c, 3000) & "1,TADAWUL,10696"
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim server = Threading.Tasks.Task.Run(Sub()
                                                  Dim ctx = listener.GetContext()
                                                  Dim ms As New MemoryStream
                                                  ' Passing True leaves ms open after the GZipStream
                                                  ' is disposed, and End Using writes the gzip
                                                  ' trailer, so ms holds the complete stream only
                                                  ' after this block.
                                                  Using gz As New GZipStream(ms, CompressionMode.Compress, True)
                                                      Dim raw = Encoding.ASCII.GetBytes(body)
                                                      gz.Write(raw, 0, raw.Length)
                                                  End Using
                                                  ' The header must be added before the body is
                                                  ' written, since the headers go out with the first
                                                  ' write.
                                                  ctx.Response.AddHeader("Content-Encoding", "gzip")
                                                  ctx.Response.OutputStream.Write(ms.ToArray(), 0, CInt(ms.Length))
                                                  ctx.Response.Close()
                                              End Sub)
        Try
            Dim req = CType(WebRequest.Create("http://127.0.0.1:" & port & "/"), HttpWebRequest)
            Dim plain As New UncompressedGzipResponse(CType(req.GetResponse(), HttpWebResponse))
            ' The wrapper still reports the original gzip header even though its stream gives
            ' plain text.
            Assert.Equal("gzip", plain.Headers("Content-Encoding"))
            Assert.Equal(body, New StreamReader(plain.GetResponseStream()).ReadToEnd())
        Finally
            ' The server task gets up to 5 seconds to finish before the listener is stopped.
            server.Wait(5000)
            listener.Stop()
        End Try
    End Sub
End Class
