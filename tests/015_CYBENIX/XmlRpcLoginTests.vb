Imports System.IO
Imports System.Net
Imports System.Threading.Tasks
Imports System.Xml.Linq
Imports Xunit

''' <summary>
''' The login goes through the XML-RPC proxy (015 RPCmethods.Auth over the stand-in CookComputing.XmlRpc):
''' the call must arrive as an XML-RPC methodCall with its parameters in order, the reply must come back
''' decoded, and the PHPSESSID cookie must be readable from the reply's headers and sent on the next call.
''' </summary>
Public Class XmlRpcLoginTests

    <CookComputing.XmlRpc.XmlRpcUrl("http://127.0.0.1/RPC/XML/general.php")>
    Public Interface Authe
        Inherits CookComputing.XmlRpc.IXmlRpcProxy
        <CookComputing.XmlRpc.XmlRpcMethod("NORVARELExtreme.authenticate")>
        Function authenticate(Username As String, Pass As String, usertype As String, parm1 As String, Langid As String, parm2 As String, appver As String, encpass As String, appver2 As String, parm3 As String) As String
    End Interface

    <CookComputing.XmlRpc.XmlRpcUrl("http://127.0.0.1/RPC/XML/general.php")>
    Public Interface GetG
        Inherits CookComputing.XmlRpc.IXmlRpcProxy
        <CookComputing.XmlRpc.XmlRpcMethod("NORVARELExtreme.getGeneralSystemSettings")>
        Function GetGenralSettings(x As String) As String
    End Interface

    Private Shared Function FreePort() As Integer
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    ''' <summary>Answers one XML-RPC call: authenticate gives "7" for alice/secret, else "0|Wrong"; any other
    ''' method echoes its method name and the PHPSESSID cookie that it got.</summary>
    Private Shared Function ServeOnce(listener As HttpListener) As Task
        Return Task.Run(Sub()
                            Dim ctx = listener.GetContext()
                            Dim doc As XDocument
                            Using r As New StreamReader(ctx.Request.InputStream)
                                doc = XDocument.Parse(r.ReadToEnd())
                            End Using
                            Dim name = doc.Root.Element("methodName").Value
                            Dim args = doc.Root.Element("params").Elements("param").Select(Function(p) p.Element("value").Element("string").Value).ToList()
                            Dim reply As String
                            If name = "NORVARELExtreme.authenticate" Then
                                reply = If(args.Count = 10 AndAlso args(0) = "alice" AndAlso args(7) = "secret" AndAlso args(2) = "C", "7", "0|Wrong")
                                ctx.Response.AddHeader("Set-Cookie", "PHPSESSID=s" & reply & "; path=/")
                            Else
                                Dim c = ctx.Request.Cookies("PHPSESSID")
                                reply = name & ":" & If(c Is Nothing, "", c.Value)
                            End If
                            Dim body = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0""?><methodResponse><params><param><value><string>" & System.Security.SecurityElement.Escape(reply) & "</string></value></param></params></methodResponse>")
                            ctx.Response.ContentType = "text/xml"
                            ctx.Response.OutputStream.Write(body, 0, body.Length)
                            ctx.Response.Close()
                        End Sub)
    End Function

    <Fact>
    Public Sub Authenticate_RoundTrip_DecodesReplyAndSessionCookie()
        Dim url = "http://127.0.0.1:" & FreePort() & "/RPC/XML/general.php"
        Using listener As New HttpListener()
            listener.Prefixes.Add(url.Replace("RPC/XML/general.php", ""))
            listener.Start()
            Dim served = ServeOnce(listener)
            Dim proxy As Authe = CookComputing.XmlRpc.XmlRpcProxyGen.Create(GetType(Authe))
            proxy.Url = url
            Dim res = proxy.authenticate("alice", "", "C", "0", "1", "", "", "secret", "Desktop|1.0", "")
            served.Wait(5000)
            Assert.Equal("7", res)
            Dim cookie = proxy.ResponseHeaders.GetValues("Set-Cookie").ToArray
            Assert.Contains(cookie, Function(c) c.StartsWith("PHPSESSID=s7"))
        End Using
    End Sub

    <Fact>
    Public Sub SecondCall_SendsCookieFromContainer()
        Dim url = "http://127.0.0.1:" & FreePort() & "/RPC/XML/general.php"
        Using listener As New HttpListener()
            listener.Prefixes.Add(url.Replace("RPC/XML/general.php", ""))
            listener.Start()
            Dim served = ServeOnce(listener)
            Dim proxy As GetG = CookComputing.XmlRpc.XmlRpcProxyGen.Create(GetType(GetG))
            proxy.Url = url
            Dim mycookie As New Cookie("PHPSESSID", "abc")
            mycookie.Domain = "127.0.0.1"
            proxy.CookieContainer.Add(mycookie)
            Dim res = proxy.GetGenralSettings("0")
            served.Wait(5000)
            Assert.Equal("NORVARELExtreme.getGeneralSystemSettings:abc", res)
        End Using
    End Sub
End Class
