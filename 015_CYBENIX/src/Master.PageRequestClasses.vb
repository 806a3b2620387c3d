' Fetches server pages over HTTP with the session cookie, decodes gzip, deflate or plain bodies,
' and launches and connects to a local data server. SKPageRequest, SKPageCacheRequest and
' SKPageAsyncRequest each send a GET for JustGet with PHPSESSID taken from PHPSK. Each picks UTF-8
' or code page 1256 from the content type and reads the body. They differ in where the text goes:
' it is returned and cached, only cached, or handed to PageTask. DataServerStarter starts the
' server process if none is running, writes the login data file, connects the remoting client and
' then completes AutoTask. GetSessionToken goes through the module's GetSKPageAsync, which uses
' the rest path instead of these classes.
Option Compare Text

Imports System.Text
Imports System.IO.Compression
Imports System.IO
Imports System.Reflection
Imports System.Net
Imports System.Security.Cryptography
Imports System.Web.HttpUtility
Imports Infragistics.Win.UltraWinGrid
Imports System.Web
Imports System.Threading
Imports System.Xml
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinStatusBar
Imports winHorzantalTogle.AlignControls
Imports RemotingEvents.Client
Imports Infragistics.Win
Imports Infragistics.Shared
Imports System.ComponentModel.Design
Imports System.IO.IsolatedStorage
Imports System.ServiceModel

Imports System.Security.Permissions
Imports System.Threading.Tasks
Imports System.Web.Script.Serialization
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Namespace CYBENIX
Partial Module Master

#Region "------------Dim--------------"
    Partial Friend NotInheritable Class SKPageRequest
        ''' <summary>
        ''' The full URL to request. It is also the cache key, and the key removed from incall once
        ''' the fetch succeeds.
        ''' </summary>
        Public JustGet As String
        ''' <summary>
        ''' Passed straight to WebRequest.Timeout, so it is in milliseconds.
        ''' </summary>
        Public DefultTimeOut As Integer
        ''' <summary>
        ''' Selects the cache: AddUItem when True, AddItem when False. Exactly one of the two is
        ''' written.
        ''' </summary>
        Public InUI As Boolean

        ''' <summary>
        ''' Returns the body text on success, the literal "Timeout" on a timeout and the body of a
        ''' 403 reply. Any other failure is logged and the function ends without a Return, so the
        ''' caller gets Nothing.
        ''' </summary>
        Friend Function GetSKPage() As String
            Try
                Dim pageContent As Object
                Dim rq As HttpWebRequest
                Dim Response As WebResponse
                Dim request As WebRequest = WebRequest.Create(JustGet)
                Try
                    ' Uses the system proxy with the current user's credentials. If this fails,
                    ' the request keeps its default proxy settings.
                    Dim defaultWebProxy As IWebProxy = WebRequest.GetSystemWebProxy
                    defaultWebProxy.Credentials = CredentialCache.DefaultCredentials
                    request.Proxy = defaultWebProxy
                    request.PreAuthenticate = True
                Catch ex As Exception

                End Try

                Try
                    ' The session travels as the PHPSESSID cookie. Header failures are absorbed,
                    ' so the request still goes out, possibly without the cookie.
                    request.Headers.Add(HttpRequestHeader.Cookie, "PHPSESSID=" & PHPSK)
                    request.Headers.Add(HttpRequestHeader.AcceptEncoding, "gzip")
                    request.Headers.Add("AcceptLanguage", "en-gb")
                Catch ex As Exception

                End Try

                request.Method = "GET"
                request.Timeout = DefultTimeOut
                If JustGet.Contains("multi_client_order_action.php") Then
                    Dim myvar As String = "Catch me here !!"
                End If
                Response = request.GetResponse()

                ' The whole content type must match one of these texts exactly. Option Compare
                ' Text makes the match case-insensitive. For example, "text/html; charset=UTF-8"
                ' selects UTF-8, while "application/json" or "text/html;charset=utf-8" (no space)
                ' falls to code page 1256.
                If Response.ContentType.ToString.ToLower = "text/xml; charset=UTF-8;".ToLower Or Response.ContentType.ToString.ToLower = "text/html; charset=UTF-8;".ToLower Or Response.ContentType.ToString.ToLower = "text/xml;charset=UTF-8" Or Response.ContentType.ToString.ToLower = "text/html; charset=UTF-8" Then
                    myencod = System.Text.Encoding.UTF8
                Else
                    myencod = System.Text.Encoding.GetEncoding(1256)
                End If
                'UncompressedGzipStream
                If Response.Headers("Content-Encoding") = "gzip" Then
                    Try

                        ' The body is read through UncompressedGzipResponse rather than the raw
                        ' response stream, with the encoding chosen above.
                        Dim pageRes As New UncompressedGzipResponse(Response)
                        Dim pageStream As New StreamReader(pageRes.GetResponseStream(), myencod)
                        pageContent = pageStream.ReadToEnd()
                        pageStream.Close()
                    Catch ex As Exception
                        ' The response is closed before the rethrow. The outer Catch then logs the
                        ' error, and the caller gets Nothing.
                        Response.Close()
                        Throw
                    End Try
                ElseIf Response.Headers("Content-Encoding") = "deflate" Then ' UseingComperssions
                    ' This branch ignores myencod. The StreamReader uses its default encoding on
                    ' the inflated bytes.
                    Dim pageStr As New System.IO.Compression.DeflateStream(Response.GetResponseStream(), CompressionMode.Decompress)
                    Dim pageSrd As New StreamReader(pageStr)
                    pageContent = pageSrd.ReadToEnd()
                    pageSrd.Close()
                Else
                    Dim pageStream As New StreamReader(Response.GetResponseStream, myencod)
                    pageContent = pageStream.ReadToEnd()
                    pageStream.Close()
                End If


                Response.Close()
                ' Cache failures are absorbed, so the page text is still returned to the caller.
                If InUI = False Then
                    Try
                        CachingObjects.GlobalCachingProvider.Instance.AddItem(JustGet, pageContent)
                    Catch ex As Exception
                    End Try
                End If

                If InUI Then
                    Try
                        CachingObjects.GlobalCachingProvider.Instance.AddUItem(JustGet, pageContent)

                    Catch ex As Exception
                    End Try
                End If
                ' Only this success path removes the URL from incall. After any exception the
                ' entry is still present.
                incall.Remove(JustGet)
                Return pageContent
            Catch webEx As System.Net.WebException
                ' A timeout is reported as the page text "Timeout" instead of an exception, so
                ' callers must test for that string.
                If webEx.Status = WebExceptionStatus.Timeout Then Return "Timeout"
                Dim webRes As HttpWebResponse = TryCast(webEx.Response, HttpWebResponse)
                ' A 403 reply still carries a body. It is read here with code page 1256, whatever
                ' its content type.
                If webRes IsNot Nothing AndAlso webRes.StatusCode = HttpStatusCode.Forbidden Then
                    Dim ErrorResponce As Object

                    If webEx.Response.Headers("Content-Encoding") = "gzip" Then
                        Try
                            Dim pageRes As New UncompressedGzipResponse(webEx.Response)
                            Dim pageStream As New StreamReader(pageRes.GetResponseStream(), System.Text.Encoding.GetEncoding(1256))
                            ErrorResponce = pageStream.ReadToEnd
                            pageStream.Close()
                        Catch ex As Exception
                        End Try
                    ElseIf webEx.Response.Headers("Content-Encoding") = "deflate" Then
                        Dim pageStr As New System.IO.Compression.DeflateStream(webEx.Response.GetResponseStream(), CompressionMode.Decompress)
                        Dim pageSrd As New StreamReader(pageStr, System.Text.Encoding.GetEncoding(1256))
                        ErrorResponce = pageSrd.ReadToEnd()
                        pageSrd.Close()
                    Else
                        Dim pageStream As New StreamReader(webEx.Response.GetResponseStream(), System.Text.Encoding.GetEncoding(1256))
                        ErrorResponce = pageStream.ReadToEnd()
                        pageStream.Close()
                    End If
                    ' Under Option Compare Text this exact match is case-insensitive. Relogin runs
                    ' before the error text is returned.
                    If ErrorResponce = "Error:Invalid Session" Then Relogin()
                    Return ErrorResponce
                End If
                ' Every other web error is logged, and the function returns Nothing.
                Logger("Master.GetSKPage()", Now, webEx.ToString)
            Catch ex As Exception
                Logger("Master.GetSKPage()", Now, ex.ToString)
            End Try
        End Function
    End Class
    ''' <summary>
    ''' Performs the same fetch without the system-proxy setup and only fills a cache. The function
    ''' never returns a value.
    ''' </summary>
    Friend NotInheritable Class SKPageCacheRequest
        Public JustGet As String
        Public TimeOut As Integer
        ''' <summary>
        ''' Only applies when InUI is False. InUI True always writes to AddUItem, whatever this flag
        ''' says.
        ''' </summary>
        Public AddToCashing As Boolean
        Public InUI As Boolean

        Friend Function GetSKPageOnlyForCach() As String
            Try
                Dim pageContent As Object
                Dim rq As HttpWebRequest
                Dim Response As WebResponse
                Dim request As WebRequest = WebRequest.Create(JustGet)
                Try
                    request.Headers.Add(HttpRequestHeader.Cookie, "PHPSESSID=" & PHPSK)
                    request.Headers.Add(HttpRequestHeader.AcceptEncoding, "gzip")
                    request.Headers.Add("AcceptLanguage", "en-gb")
                Catch ex As Exception

                End Try

                request.Method = "GET"
                request.Timeout = TimeOut
                Response = request.GetResponse()
                If Response.ContentType.ToString.ToLower = "text/xml; charset=UTF-8;".ToLower Or Response.ContentType.ToString.ToLower = "text/html; charset=UTF-8;".ToLower Or Response.ContentType.ToString.ToLower = "text/xml;charset=UTF-8" Or Response.ContentType.ToString.ToLower = "text/html; charset=UTF-8" Then
                    myencod = System.Text.Encoding.UTF8
                Else
                    myencod = System.Text.Encoding.GetEncoding(1256)
                End If
                'UncompressedGzipStream
                If Response.Headers("Content-Encoding") = "gzip" Then
                    ' A gzip read failure is absorbed here. pageContent then stays Nothing, and
                    ' Nothing is what gets cached.
                    Try
                        Dim pageRes As New UncompressedGzipResponse(Response)
                        Dim pageStream As New StreamReader(pageRes.GetResponseStream(), myencod)
                        pageContent = pageStream.ReadToEnd()
                        pageStream.Close()
                    Catch ex As Exception

                    End Try
                ElseIf Response.Headers("Content-Encoding") = "deflate" Then ' UseingComperssions
                    Dim pageStr As New System.IO.Compression.DeflateStream(Response.GetResponseStream(), CompressionMode.Decompress)
                    Dim pageSrd As New StreamReader(pageStr)
                    pageContent = pageSrd.ReadToEnd()
                    pageSrd.Close()
                Else
                    Dim pageStream As New StreamReader(Response.GetResponseStream, myencod)
                    pageContent = pageStream.ReadToEnd()
                    pageStream.Close()
                End If


                ' For example, AddToCashing True with InUI False writes AddItem, and AddToCashing
                ' False with InUI False caches nothing.
                If AddToCashing = True And InUI = False Then
                    Try
                        CachingObjects.GlobalCachingProvider.Instance.AddItem(JustGet, pageContent)
                    Catch ex As Exception
                    End Try
                End If
                If InUI = True Then
                    Try
                        CachingObjects.GlobalCachingProvider.Instance.AddUItem(JustGet, pageContent)
                    Catch ex As Exception
                    End Try
                End If
            Catch webEx As System.Net.WebException

                ' When webEx.Response is not an HttpWebResponse, the ?. comparison yields Nothing
                ' and the If treats it as False, so the error is logged. On a 403 the body stream
                ' is opened and closed without being read, and Relogin is not called.
                If TryCast(webEx.Response, HttpWebResponse)?.StatusCode = HttpStatusCode.Forbidden Then

                    If webEx.Response.Headers("Content-Encoding") = "gzip" Then
                        Try
                            Dim pageRes As New UncompressedGzipResponse(webEx.Response)
                            Dim pageStream As New StreamReader(pageRes.GetResponseStream(), System.Text.Encoding.GetEncoding(1256))
                            pageStream.Close()
                        Catch ex As Exception
                        End Try
                    ElseIf webEx.Response.Headers("Content-Encoding") = "deflate" Then
                        Dim pageStr As New System.IO.Compression.DeflateStream(webEx.Response.GetResponseStream(), CompressionMode.Decompress)
                        Dim pageSrd As New StreamReader(pageStr, System.Text.Encoding.GetEncoding(1256))
                        pageSrd.Close()
                    Else
                        Dim pageStream As New StreamReader(webEx.Response.GetResponseStream(), System.Text.Encoding.GetEncoding(1256))
                        pageStream.Close()
                    End If
                Else
                    Logger("Master.GetSKPageOnlyForCach()", Now, webEx.ToString)
                End If
            Catch ex As Exception
                Logger("Master.GetSKPageOnlyForCach()", Now, ex.ToString)
            End Try
        End Function
    End Class
    ''' <summary>
    ''' Fetches a page and reports the outcome through PageTask. Callers await PageTask.Task and do
    ''' not use the return value.
    ''' </summary>
    Friend NotInheritable Class SKPageAsyncRequest
        Public JustGet As String
        Public TimeOut As Integer
        Public PageTask As TaskCompletionSource(Of String)

        ''' <summary>
        ''' The outcome reaches the caller only through PageTask: a result on success or on a 403,
        ''' an exception otherwise.
        ''' </summary>
        Friend Function GetSKPageAsync()
            Try
                Dim pageContent As Object
                Dim rq As HttpWebRequest
                Dim Response As WebResponse
                Dim request As WebRequest = System.Net.WebRequest.Create(JustGet)
                Try
                    request.Headers.Add(HttpRequestHeader.Cookie, "PHPSESSID=" & PHPSK)
                    request.Headers.Add(HttpRequestHeader.AcceptEncoding, "gzip")
                    request.Headers.Add("AcceptLanguage", "en-gb")
                Catch ex As Exception

                End Try

                request.Method = "GET"
                request.Timeout = TimeOut
                Response = request.GetResponse()

                ' The accepted content types differ from the other two classes. Here "text/xml;
                ' charset=UTF-8" needs the space after the semicolon.
                If Response.ContentType.ToString.ToLower = "text/xml; charset=UTF-8;".ToLower Or Response.ContentType.ToString.ToLower = "text/html; charset=UTF-8".ToLower Or Response.ContentType.ToString.ToLower = "text/xml; charset=UTF-8".ToLower Or Response.ContentType.ToString.ToLower = "text/html; charset=UTF-8;".ToLower Then
                    myencod = System.Text.Encoding.UTF8
                Else
                    myencod = System.Text.Encoding.GetEncoding(1256)
                End If
                'UncompressedGzipStream
                If Response.Headers("Content-Encoding") = "gzip" Then
                    Try

                        Dim pageRes As New UncompressedGzipResponse(Response)
                        Dim pageStream As New StreamReader(pageRes.GetResponseStream(), myencod)
                        pageContent = pageStream.ReadToEnd()
                        pageStream.Close()
                    Catch ex As Exception

                    End Try
                ElseIf Response.Headers("Content-Encoding") = "deflate" Then ' UseingComperssions
                    Dim pageStr As New System.IO.Compression.DeflateStream(Response.GetResponseStream(), CompressionMode.Decompress)
                    Dim pageSrd As New StreamReader(pageStr)
                    pageContent = pageSrd.ReadToEnd()
                    pageSrd.Close()
                Else
                    Dim pageStream As New StreamReader(Response.GetResponseStream, myencod)
                    pageContent = pageStream.ReadToEnd()
                    pageStream.Close()
                End If

                ' SetResult throws if PageTask was already completed. The outer Catch then calls
                ' TrySetException, which leaves the first result in place.
                PageTask.SetResult(pageContent)

            Catch webEx As System.Net.WebException

                If TryCast(webEx.Response, HttpWebResponse)?.StatusCode = HttpStatusCode.Forbidden Then
                    Dim ErrorResponce As Object

                    If webEx.Response.Headers("Content-Encoding") = "gzip" Then
                        Try
                            Dim pageRes As New UncompressedGzipResponse(webEx.Response)
                            Dim pageStream As New StreamReader(pageRes.GetResponseStream(), System.Text.Encoding.GetEncoding(1256))
                            ErrorResponce = pageStream.ReadToEnd
                            pageStream.Close()
                        Catch ex As Exception
                        End Try
                    ElseIf webEx.Response.Headers("Content-Encoding") = "deflate" Then
                        Dim pageStr As New System.IO.Compression.DeflateStream(webEx.Response.GetResponseStream(), CompressionMode.Decompress)
                        Dim pageSrd As New StreamReader(pageStr, System.Text.Encoding.GetEncoding(1256))
                        ErrorResponce = pageSrd.ReadToEnd()
                        pageSrd.Close()
                    Else
                        Dim pageStream As New StreamReader(webEx.Response.GetResponseStream(), System.Text.Encoding.GetEncoding(1256))
                        ErrorResponce = pageStream.ReadToEnd()
                        pageStream.Close()
                    End If
                    ' As in SKPageRequest, an invalid-session reply triggers Relogin, and the 403
                    ' text becomes the task result rather than an error.
                    If ErrorResponce = "Error:Invalid Session" Then Relogin()
                    PageTask.SetResult(ErrorResponce)
                Else
                    ' Any other web error faults the task, so an awaiting caller sees the
                    ' WebException.
                    PageTask.TrySetException(webEx)
                End If
            Catch ex As Exception
                PageTask.TrySetException(ex)
            End Try

        End Function
    End Class
    ''' <summary>
    ''' Ensures the local data server runs, hands it the login data through a file and connects to
    ''' it. AutoTask is completed at the end.
    ''' </summary>
    Friend NotInheritable Class DataServerStarter
        Public AutoTask As TaskCompletionSource(Of String)

        ''' <summary>
        ''' Only AutoTask is copied. Passing Nothing leaves AutoTask as Nothing, and then
        ''' OpenServer's final SetResult throws.
        ''' </summary>
        Public Sub New(ByVal other As DataServerStarter)
            If other IsNot Nothing Then AutoTask = other.AutoTask
        End Sub

        Friend Function OpenServer() As Object
            Randomize()
            Dim check As Boolean = False
            Try
                Dim proc As New System.Diagnostics.Process
                Dim prc As System.Diagnostics.Process
                For Each prc In System.Diagnostics.Process.GetProcesses
                    proc = prc
                    ' Any process whose name contains the server name, in any case, counts as
                    ' running. Close only releases this handle and does not stop the process.
                    If (InStr(LCase(proc.ProcessName).ToLower, "ZalriVioServer".ToLower, CompareMethod.Binary)) > 0 Then
                        proc.Close()
                        check = True
                    End If
                Next prc
            Catch ex As Exception
            End Try
            Try
                If check = False Then
                    Dim ProcessStartInfo0 As New ProcessStartInfo
                    ' The executable sits in a subfolder of SetFolder and is started with DataPath
                    ' as its whole argument string.
                    ProcessStartInfo0.FileName = SetFolder & "\ZalriVioServer\ZalriVioServer.exe"
                    ProcessStartInfo0.WorkingDirectory = SetFolder
                    Dim starg(2) As String
                    Dim App_Version As String = AppVersion
                    ProcessStartInfo0.Arguments = DataPath
                    System.Diagnostics.Process.Start(ProcessStartInfo0)
                End If
            Catch ex As Exception
            Finally
                ' Runs even when the start failed. The alive timer starts unless the server is
                ' already flagged alive.
                If IsZalriVioServerAliveOn = False Then
                    ZalriVioServerAliveTimer.Start()
                End If
            End Try

            Try
                ' The file is read as lines in a fixed order: language, stream server, stream
                ' port, server path, user name, password passed through Encrypt_Decrypt, user
                ' type, PHPSK, DiffTime, and then MyDataPath with no trailing newline. Reordering
                ' these lines changes what each position holds.
                Dim AllData As String = Lang & vbNewLine 'language??1
                AllData += StreamServer & vbNewLine '/////stream ip server???2
                AllData += StreamPort & vbNewLine '///stream port???3
                AllData += ServerPath.ToString & vbNewLine '///master server ip???4
                AllData += UserName & vbNewLine '/////user name???5
                AllData += Encrypt_Decrypt(pass) & vbNewLine '/////password???6
                AllData += UserType & vbNewLine '//userype???7
                AllData += PHPSK & vbNewLine '//PHPSK???8
                AllData += DiffTime.ToString & vbNewLine
                AllData &= MyDataPath
                allLoginData = AllData
                ' allLoginData keeps the same text in memory that the file "in" under SetFolder
                ' receives.
                File.WriteAllText(SetFolder & "\in", AllData)

            Catch ex As Exception
            End Try


            Try
                ' The two-second pause gives a newly started server time to listen before Connect.
                ' A failed connect is absorbed.
                Thread.Sleep(2000)
                frmclient = New RemotingEvents.Client.Form1
                frmclient.MyserverPort = MydataServerPort
                frmclient.Connect()
            Catch ex As Exception
            End Try
            ' The task completes with "Done." whether or not the start, the file write or the
            ' connect succeeded.
            AutoTask.SetResult("Done.")
            Return Nothing
        End Function
    End Class
#End Region


    ''' <summary>
    ''' Returns the token page text, or "" when the call throws. Both If branches return the same
    ''' value.
    ''' </summary>
    Public Async Function GetSessionToken() As Task(Of String)
        Dim pageContent As String = ""
        Dim JustGet As String = "/api/GenerateToken.php?outputType=csv"
        Try
            ' The relative path goes through getSKPageByRest with the PHPSESSID cookie. The task
            ' handed back is already completed, so the Await continues at once.
            pageContent = Await GetSKPageAsync(JustGet, False, "", 0, "", "", "", 10000)
            If Not IsNothing(pageContent) Then
                Return pageContent
            Else
                Return pageContent
            End If
        Catch ex As Exception
            Return pageContent
        End Try
    End Function

    '----------------end---------------

End Module
End Namespace
