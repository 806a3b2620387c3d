' Fetches server pages over HTTP for the rest of the program, opens research pages in web content
' windows, and provides a few window and hashing helpers. The GET fetchers share one pattern:
' build a WebRequest, attach the PHPSK session cookie (except GetSKPagewithoutSession), block on
' GetResponse, then read the body through gzip, deflate or plain decoding. They report failure
' differently: an empty string, "-1"/"-2", or an "Error:" text, depending on the function. The
' Open* routines only compose a relative page path, choosing a clients or brokers prefix from
' UserType, and pass it to Open_WEB_ContentPage. GetSKBalnces and GetSKPageForText run an
' SKPageRequest on a task, while ResponseCallback, TimeoutCallback and AbortBalnceCall work on the
' module's shared myRequestState and allDone. Option Compare Text makes every string = and <> in
' this module case-insensitive, so the header and UserType checks ignore case.
Option Compare Text

Imports System.Data.OleDb
Imports System.Math
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.ComponentModel
Imports System.Xml
Imports System.Threading
Imports System.Reflection
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabControl
Imports System.Net.Cache
Imports System.Net.Security
Imports Infragistics.Win.UltraWinChart
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices

Namespace CYBENIX
Partial Module Master

    ''' <summary>
    ''' Blocking GET that returns the body as text, or an empty string when a WebException occurs
    ''' (timeout, name resolution failure, HTTP error status); any other exception type reaches the
    ''' caller. The Application.DoEvents calls let the UI process queued messages between steps, but
    ''' GetResponse itself still blocks the calling thread for up to the 120000 ms timeout set
    ''' below.
    ''' </summary>
    Public Function GetHTMLPage(URL As String, _
                                Optional UseProxy As Boolean = False, _
                                Optional ProxyAddress As String = "", _
                                Optional ProxyPort As Integer = 0, _
                                Optional UserName As String = "", _
                                Optional PassWord As String = "", _
                                Optional Domain As String = "") As String
        Dim lsResponse As String
        Try
            Dim myHttpWebRequest As WebRequest = WebRequest.Create(URL)
            Application.DoEvents()
            ' The session id held in PHPSK travels as a cookie, so the server sees this request as
            ' part of the logged-in session.
            myHttpWebRequest.Headers.Add(HttpRequestHeader.Cookie, "PHPSESSID=" + PHPSK)
            myHttpWebRequest.AuthenticationLevel = AuthenticationLevel.None

            'Handle proxy server 
            If UseProxy Then
                ' The three-argument NetworkCredential is used only when Domain is non-empty; with
                ' the defaults, UserName and PassWord are empty strings.
                Dim myProxy As WebProxy = New WebProxy(ProxyAddress, ProxyPort)

                'Handle windows domain account (if required) 
                If (Domain <> "") Then
                    myProxy.Credentials = New NetworkCredential(UserName, PassWord, Domain)
                Else
                    myProxy.Credentials = New NetworkCredential(UserName, PassWord)
                End If

                myHttpWebRequest.Proxy = myProxy
            End If
            Application.DoEvents()
            myHttpWebRequest.Method = "GET"
            myHttpWebRequest.Timeout = 120000

            Dim myWebResponse As WebResponse = myHttpWebRequest.GetResponse()

            ' Headers gives Nothing when Content-Encoding is absent, and VB compares Nothing as an
            ' empty string, so the plain branch runs; under Option Compare Text a value of GZIP
            ' also matches.
            If myWebResponse.Headers("Content-Encoding") = "gzip" Then
                Application.DoEvents()
                Dim myGzipResponse As New UncompressedGzipResponse(CType(myWebResponse, HttpWebResponse))
                Application.DoEvents()
                ' Passing True makes StreamReader detect the encoding from a byte-order mark,
                ' falling back to UTF-8, whereas the uncompressed branch decodes with
                ' Encoding.Default, the system ANSI code page.
                Dim sr As New System.IO.StreamReader(myGzipResponse.GetResponseStream(), True)
                lsResponse = sr.ReadToEnd()
                Application.DoEvents()
                sr.Close()
            Else
                ' Open data stream
                Dim myStreamReader As System.IO.StreamReader = New StreamReader(myWebResponse.GetResponseStream(), System.Text.Encoding.Default)
                lsResponse = myStreamReader.ReadToEnd()
                myStreamReader.Close()
            End If
            Application.DoEvents()
            Return lsResponse
        Catch ex As WebException
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Opens the event lookup research page for a ticker id. The id is appended unescaped, so it
    ''' must already be URL-safe; a UserType of client in any case picks the /clients/ path, and
    ''' every other value, including an empty one, picks /brokers/.
    ''' </summary>
    Public Sub OpenTechInsigt(tickerId As String, symbol As String)
        Dim title, link As String
        title = "Technical Insight - " & symbol
        If UserType = "client" Then
            link = "/clients/research_holder.php?researchPage=event_lookup&framed=1&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&tickerId=" + tickerId
        Else
            link = "/brokers/research_holder.php?researchPage=event_lookup&framed=1&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&tickerId=" + tickerId
        End If

        ' Across all the openers here only the two middle numbers change; the leading -1 pair and
        ' the trailing 0 are the same in every call.
        Open_WEB_ContentPage(link, title, -1, -1, 1030, 600, 0)
    End Sub

    Public Sub openContractSpecs(tid As String, symbol As String)
        Dim title, link As String
        title = "Contract Specification  - " + symbol
        ' There is no UserType split here: clients and brokers share one component path.
        link = "/component/contract_spec.php?tickerId=" + tid + "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Open_WEB_ContentPage(link, title, -1, -1, 1200, 462, 0)
    End Sub

    Public Sub OpenTechInsigt2(symbol As String)
        Dim title, link As String
        ' A symbol of zero or one character leaves it out of the title, so A gives Technical
        ' Insight with a trailing space; a Nothing symbol throws at Length.
        If (symbol.Length > 1) Then
            title = "Technical Insight - " & symbol
        Else
            title = "Technical Insight "
        End If
        If UserType = "client" Then
            ' Unlike the tickerId openers, the symbol is escaped, so A&B is sent as A%26B and
            ' cannot end the query string early.
            link = "/clients/research_holder.php?researchPage=event_lookup&displayHeader=0&framed=1&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&tickerSymbol=" + Uri.EscapeDataString(symbol)
        Else
            link = "/brokers/research_holder.php?researchPage=event_lookup&displayHeader=0&framed=1&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&tickerSymbol=" + Uri.EscapeDataString(symbol)
        End If
        Open_WEB_ContentPage(link, title, -1, -1, 1030, 600, 0)
    End Sub
    ''' <summary>
    ''' Same one-character title rule as OpenTechInsigt2, but tickerId is appended unescaped and the
    ''' page requested is browse_screens.
    ''' </summary>
    Public Sub openStratigyBulider(tickerId As String, symbol As String)
        Dim title, link As String
        If (symbol.Length > 1) Then
            title = "Strategy Builder - " & symbol
        Else
            title = "Strategy Builder "
        End If

        If UserType = "client" Then
            link = "/clients/research_holder.php?researchPage=browse_screens&framed=1&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0" + "&tickerId=" + tickerId
        Else
            link = "/brokers/research_holder.php?researchPage=browse_screens&framed=1&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0" + "&tickerId=" + tickerId
        End If
        Open_WEB_ContentPage(link, title, -1, -1, 1030, 600, 0)
    End Sub
    ''' <summary>
    ''' News page for a ticker id, using the same clients/brokers split and display flags as the
    ''' research openers.
    ''' </summary>
    Public Sub OpenNews(Tid As String, symbol As String)
        Dim title, link As String
        title = "News - " & symbol
        If UserType = "client" Then
            link = "/clients/ticker_news.php?tickerId=" + Tid + "&displayMenu=0&displayHeader=0&displayBreadCrumbs=0&displaySpace=0"
        Else
            link = "/brokers/ticker_news.php?tickerId=" + Tid + "&displayMenu=0&displayHeader=0&displayBreadCrumbs=0&displaySpace=0"
        End If
        Open_WEB_ContentPage(link, title, -1, -1, 1030, 600, 0)
    End Sub
    Public Sub OpenIndependantResearch(tickerId As String, symbol As String)
        Dim title, link, symboll, mkt As String
        ' The title is built from two lookups on tickerId rather than from the symbol argument,
        ' joining the symbol and market they return with @.
        symboll = TIDVSSymbol(tickerId)
        mkt = TidVsMKT(tickerId)
        title = "Symbol Info " & symboll & "@" & mkt
        If UserType = "client" Then
            link = "/clients/full_symbol_info.php?tickerId=" + tickerId + "&displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0&displayCommands=0"
        Else
            link = "/brokers/full_symbol_info.php?tickerId=" + tickerId + "&displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0&displayCommands=0"
        End If
        Open_WEB_ContentPage(link, title, -1, -1, 1040, 462, 0)
    End Sub
    Public Sub OpenCompanyFinancials(tickerId As String, symbol As String)
        Dim title, link As String
        title = "Company Financials - " & symbol
        If UserType = "client" Then
            ' desktop=1 is added only for the profile and financials pages and the three
            ' report-tab pages below.
            link = "/clients/wvb_company_financials.php?tickerId=" + tickerId + "&displayHeader=0&displayMenu=0&displayBreadCrubms=0&displaySpace=0&displayFooter=0&desktop=1"
        Else
            link = "/brokers/wvb_company_financials.php?tickerId=" + tickerId + "&displayHeader=0&displayMenu=0&displayBreadCrubms=0&displaySpace=0&displayFooter=0&desktop=1"
        End If

        Open_WEB_ContentPage(link, title, -1, -1, 910, 600, 0)
    End Sub
    Public Sub OpenCompanyProfile(tickerId As String, symbol As String)
        Dim title, link As String
        title = "Company Profile - " & symbol
        If UserType = "client" Then
            link = "/clients/wvb_company_profile.php?tickerId=" + tickerId + "&displayHeader=0&displayMenu=0&displayBreadCrubms=0&displaySpace=0&displayFooter=0&desktop=1"
        Else
            link = "/brokers/wvb_company_profile.php?tickerId=" + tickerId + "&displayHeader=0&displayMenu=0&displayBreadCrubms=0&displaySpace=0&displayFooter=0&desktop=1"
        End If

        Open_WEB_ContentPage(link, title, -1, -1, 1133, 600, 0)
    End Sub
    Public Sub OpenGPRV(tickerId As String, symbol As String)
        Dim title, link As String
        title = "GPRV Analysis - " & symbol
        If UserType = "client" Then
            ' Unlike most other openers, no display flags are appended, so the page shows its
            ' normal header and menus unless the server decides otherwise.
            link = "/clients/infinancials_research.php?productCode=infinancials_gprv&tickerId=" + tickerId
        Else
            link = "/brokers/infinancials_research.php?productCode=infinancials_gprv&tickerId=" + tickerId
        End If
        Open_WEB_ContentPage(link, title, -1, -1, 725, 595, 0)
    End Sub

    Public Sub OpenCriditRisk(tickerId As String, symbol As String)
        Dim title, link As String
        title = "GPRV Analysis - " & symbol
        If UserType = "client" Then
            ' A path is set only when UserType is client. The three report-tab openers differ only
            ' in the type code (crr, bus, sha) and the title.
            link = "/clients/full_symbol_wvb_report_tab.php?tickerId=" + tickerId + "&type=crr&desktop=1"
        End If
        Open_WEB_ContentPage(link, title, -1, -1, 725, 595, 0)
    End Sub
    Public Sub OpenBusinessRisk(tickerId As String, symbol As String)
        Dim title, link As String
        title = "Business Risk Report - " & symbol
        If UserType = "client" Then
            link = "/clients/full_symbol_wvb_report_tab.php?tickerId=" + tickerId + "&type=bus&desktop=1"
        End If

        Open_WEB_ContentPage(link, title, -1, -1, 1030, 600, 0)
    End Sub
    Public Sub OpenShariaaRating(tickerId As String, symbol As String)
        Dim title, link As String
        title = "Shariaa Rating - " & symbol
        If UserType = "client" Then
            link = "/clients/full_symbol_wvb_report_tab.php?tickerId=" + tickerId + "&type=sha&desktop=1"
        End If
        Open_WEB_ContentPage(link, title, -1, -1, 1030, 600, 0)
    End Sub
    Public Sub OpenValueAnlyaser(tickerId As String, symbol As String)
        Dim title, link As String
        title = "Value Analyzer - " & symbol
        If UserType = "client" Then
            ' Same research_holder page as the technical insight openers, selected with
            ' researchPage=va_lookup.
            link = "/clients/research_holder.php?researchPage=va_lookup&displayHeader=0&framed=1&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&tickerId=" + tickerId
        Else
            link = "/brokers/research_holder.php?researchPage=va_lookup&displayHeader=0&framed=1&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&tickerId=" + tickerId
        End If

        Open_WEB_ContentPage(link, title, -1, -1, 1030, 600, 0)
    End Sub

    ''' <summary>
    ''' Blocking GET with the session cookie that asks for gzip and returns the decoded body, "-2"
    ''' when the server answers 403, or "-1" for any other failure, including non-web exceptions, so
    ''' callers cannot tell those apart from a network error.
    ''' </summary>
    Public Function GetSKPageUzip(URL As String, _
                                Optional UseProxy As Boolean = False, _
                                Optional ProxyAddress As String = "", _
                                Optional ProxyPort As Integer = 0, _
                                Optional UserName As String = "", _
                                Optional PassWord As String = "", _
                                Optional Domain As String = "") As String
        Dim lsResponse As String
        Try
            Dim myHttpWebRequest As WebRequest = WebRequest.Create(URL)
            ' Header failures are swallowed so the request still goes out, just without any header
            ' that came after the failing one.
            Try

                myHttpWebRequest.Headers.Add(HttpRequestHeader.Cookie, "PHPSESSID=" & PHPSK)
                myHttpWebRequest.Headers.Add(HttpRequestHeader.AcceptEncoding, "gzip")
                myHttpWebRequest.Headers.Add("AcceptLanguage", "en-gb")
            Catch e As Exception

            End Try
            myHttpWebRequest.Method = "GET"
            ' 170000 ms, longer than the 120000 ms used by the other session fetchers.
            myHttpWebRequest.Timeout = 170000
            Dim myWebResponse As WebResponse = myHttpWebRequest.GetResponse()
            ' The content type must equal "text/xml; charset=utf-8", with or without a trailing
            ' semicolon, in any case. Every other type is decoded as Windows code page 1256 (Arabic).
            If myWebResponse.ContentType.ToLower.TrimEnd(";"c) = "text/xml; charset=UTF-8".ToLower Then

                ' myencod is a module-level field set by each fetcher just before it reads a body,
                ' not a local variable.
                myencod = System.Text.Encoding.UTF8
            Else
                myencod = System.Text.Encoding.GetEncoding(1256)
            End If
            If myWebResponse.Headers("Content-Encoding") = "gzip" Then
                ' If decompression throws, the response is closed and the function returns "-1".
                Try

                    ' The stream from UncompressedGzipResponse is decoded with the charset chosen
                    ' above, so a gzip body labelled text/xml; charset=utf-8 is read as UTF-8.
                    Dim sr As New System.IO.StreamReader(New UncompressedGzipResponse(myWebResponse).GetResponseStream(), myencod)
                    lsResponse = sr.ReadToEnd()
                    sr.Close()

                Catch ex As Exception
                    myWebResponse.Close()
                    Return "-1"
                End Try
            Else
                Dim myStreamReader As System.IO.StreamReader = New StreamReader(myWebResponse.GetResponseStream(), myencod)
                lsResponse = myStreamReader.ReadToEnd()
                myStreamReader.Close()

            End If
            Return lsResponse
        Catch ex As WebException
            ' The 403 case is recognised by the response's status code; other errors fall through
            ' to "-1".
            If TryCast(ex.Response, HttpWebResponse)?.StatusCode = HttpStatusCode.Forbidden Then
                Return "-2"
            End If
            Return "-1"
        Catch ex As Exception
            Return "-1"
        End Try
    End Function
    ''' <summary>
    ''' Same request as GetSKPageUzip but with a browser-style Accept list, a 120000 ms timeout and
    ''' an extra deflate branch. Although declared As Object, every value it returns is a String.
    ''' </summary>
    Public Function GetSKPageObj(URL As String, _
                                Optional UseProxy As Boolean = False, _
                                Optional ProxyAddress As String = "", _
                                Optional ProxyPort As Integer = 0, _
                                Optional UserName As String = "", _
                                Optional PassWord As String = "", _
                                Optional Domain As String = "") As Object
        Dim lsResponse
        Try
            Dim myHttpWebRequest As WebRequest = WebRequest.Create(URL)
            Try

                myHttpWebRequest.Headers.Add(HttpRequestHeader.Cookie, "PHPSESSID=" & PHPSK)
                myHttpWebRequest.Headers.Add(HttpRequestHeader.AcceptEncoding, "gzip")
                myHttpWebRequest.Headers.Add("AcceptLanguage", "en-gb")
                ' CType to HttpWebRequest throws for a non-HTTP request; the empty catch lets the
                ' call continue and keeps the cookie and encoding headers already added.
                CType(myHttpWebRequest, HttpWebRequest).Accept = "image/jpeg, application/x-ms-application, image/gif, application/xaml+xml, image/pjpeg, application/x-ms-xbap, application/vnd.ms-excel, application/vnd.ms-powerpoint, application/msword, application/x-shockwave-flash, */*"

            Catch e As Exception

            End Try
            myHttpWebRequest.Method = "GET"
            myHttpWebRequest.Timeout = 120000
            Dim myWebResponse As WebResponse = myHttpWebRequest.GetResponse()
            If myWebResponse.ContentType.ToLower.TrimEnd(";"c) = "text/xml; charset=UTF-8".ToLower Then
                myencod = System.Text.Encoding.UTF8
            Else
                myencod = System.Text.Encoding.GetEncoding(1256)
            End If
            If myWebResponse.Headers("Content-Encoding") = "gzip" Then
                Try

                    Dim sr As New System.IO.StreamReader(New UncompressedGzipResponse(myWebResponse).GetResponseStream(), myencod)
                    lsResponse = sr.ReadToEnd()
                    sr.Close()

                Catch ex As Exception
                    Return "-1"
                End Try
            Else
                If myWebResponse.Headers("Content-Encoding") = "deflate" Then
                    ' Deflate bodies are read with StreamReader's default UTF-8 detection, not
                    ' myencod, so the content-type charset choice above does not apply to them.
                    Dim myGzipStream As System.IO.Compression.DeflateStream = New System.IO.Compression.DeflateStream(myWebResponse.GetResponseStream(), System.IO.Compression.CompressionMode.Decompress)
                    Dim sr As New System.IO.StreamReader(myGzipStream)
                    lsResponse = sr.ReadToEnd()
                    sr.Close()

                Else
                    Dim myStreamReader As System.IO.StreamReader = New StreamReader(myWebResponse.GetResponseStream(), myencod)
                    lsResponse = myStreamReader.ReadToEnd()
                    myStreamReader.Close()
                End If

            End If
            Return lsResponse
        Catch ex As WebException
            If TryCast(ex.Response, HttpWebResponse)?.StatusCode = HttpStatusCode.Forbidden Then
                Return "-2"
            End If
            Return "-1"
        End Try
    End Function

    ''' <summary>
    ''' Declared WithEvents so that procedures in this module can handle its events through Handles
    ''' clauses.
    ''' </summary>
    Public WithEvents myweb As New exBrowser()

    ''' <summary>
    ''' This sends no session cookie. The timeout is in milliseconds. Any exception returns an
    ''' "Error:" marker; a 403 gives "Error:Invalid Session" after a relogin.
    ''' </summary>
    Public Function GetSKPagewithoutSession(URL As String, _
                                Optional UseProxy As Boolean = False, _
                                Optional ProxyAddress As String = "", _
                                Optional ProxyPort As Integer = 0, _
                                Optional UserName As String = "", _
                                Optional PassWord As String = "", _
                                Optional Domain As String = "", Optional timestamp As Integer = 120000) As String
        Dim lsResponse
        Dim lsError
        Try

            Dim myHttpWebRequest As WebRequest = WebRequest.Create(URL)
            Try

                ' A failure while adding these headers is ignored and the request proceeds without
                ' them.
                myHttpWebRequest.Headers.Add(HttpRequestHeader.AcceptEncoding, "gzip")
                myHttpWebRequest.Headers.Add("AcceptLanguage", "en-gb")
            Catch e As Exception

            End Try
            myHttpWebRequest.Method = "GET"
            myHttpWebRequest.Timeout = timestamp
            Dim myWebResponse As WebResponse = myHttpWebRequest.GetResponse()
            If myWebResponse.ContentType.ToLower.TrimEnd(";"c) = "text/xml; charset=UTF-8".ToLower Then
                myencod = System.Text.Encoding.UTF8
            Else
                myencod = System.Text.Encoding.GetEncoding(1256)
            End If
            If myWebResponse.Headers("Content-Encoding") = "gzip" Then
                Try

                    Dim sr As New System.IO.StreamReader(New UncompressedGzipResponse(myWebResponse).GetResponseStream(), myencod)
                    lsResponse = sr.ReadToEnd()
                    sr.Close()
                Catch ex As Exception
                    ' Rethrowing sends a decompression failure to the outer catch, which turns it
                    ' into an Error: text carrying the exception message.
                    Throw
                End Try
            Else
                If myWebResponse.Headers("Content-Encoding") = "deflate" Then
                    Dim myGzipStream As System.IO.Compression.DeflateStream = New System.IO.Compression.DeflateStream(myWebResponse.GetResponseStream(), System.IO.Compression.CompressionMode.Decompress)
                    Dim sr As New System.IO.StreamReader(myGzipStream)
                    lsResponse = sr.ReadToEnd()
                    sr.Close()
                Else
                    Dim myStreamReader As System.IO.StreamReader = New StreamReader(myWebResponse.GetResponseStream(), myencod)
                    lsResponse = myStreamReader.ReadToEnd()
                    myStreamReader.Close()
                End If

            End If
            Return lsResponse
        Catch ex As Exception
            lsError = "Error:" & ex.Message
            ' The double TryCast gives Nothing for an exception that is not a WebException or
            ' carries no HTTP response. Comparing Nothing with Forbidden is not True, so those
            ' cases keep the Error: plus message text.
            If TryCast(TryCast(ex, WebException)?.Response, HttpWebResponse)?.StatusCode = HttpStatusCode.Forbidden Then
                lsError = "Error:Invalid Session"
                ' Relogin is called on this thread before the marker is returned, so the caller
                ' waits for it to finish.
                Relogin()
            End If
            Return lsError
        End Try
    End Function



    ''' <summary>
    ''' Caller info attributes make the compiler fill memberName, sourcefilePath and
    ''' sourceLineNumber at each call site, so callers pass only message.
    ''' </summary>
    Sub TraceMessage(ByVal message As String, _
                 <CallerMemberName> Optional ByVal memberName As String = Nothing, _
                 <CallerFilePath> Optional ByVal sourcefilePath As String = Nothing, _
                 <CallerLineNumber> Optional ByVal sourceLineNumber As Integer = 0)
        Trace.WriteLine("Source file path: " & sourcefilePath)
        Trace.WriteLine("Member name: " & memberName)
        Trace.WriteLine("Source line number: " & sourceLineNumber)
        Trace.WriteLine("Message: " & message)
        ' WriteAllText replaces the file each time, so TraceTest.log holds only the latest
        ' message. MyDataPath is joined by plain concatenation and must therefore end with a path
        ' separator.
        System.IO.File.WriteAllText(MyDataPath & "TraceTest.log", "Source file path: " & sourcefilePath & vbCrLf & "Member name: " & memberName & vbCrLf & "Source line number: " & sourceLineNumber & vbCrLf & "Message: " & message)
    End Sub

    ''' <summary>
    ''' Aborts the request held in myRequestState; any exception, including one from myRequestState
    ''' or its request being Nothing, is swallowed.
    ''' </summary>
    Public Sub AbortBalnceCall()
        Try
            myRequestState.request.Abort()
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Completion callback for an asynchronous response whose state object is a RequestState; it
    ''' stores the HttpWebResponse on that object for the thread waiting on allDone.
    ''' </summary>
    Sub ResponseCallback(ByVal ar As IAsyncResult)
        Try

            ' Get the RequestState object from the async result.
            Dim rs As RequestState = CType(ar.AsyncState, RequestState)

            ' Call EndGetResponse, which produces the WebResponse object
            '  that came from the request issued above.
            rs.response = CType(rs.request.EndGetResponse(ar), System.Net.HttpWebResponse)

            Console.WriteLine("Done Call")
        Catch e As WebException
            ' A WebException is only written to the console; rs.response is then not assigned, and
            ' execution still reaches allDone.Set. Any other exception type escapes before the
            ' signal.
            Console.WriteLine("Exception in Main:")
            Console.WriteLine("Message: {0}", e.Message)
            Console.WriteLine("Status: {0}", e.Status)
        End Try

        ' Signal the main thread that we are done...
        allDone.Set()

    End Sub
    ''' <summary>
    ''' Matches the registered-wait callback shape. When timedOut is True the state is treated as
    ''' the HttpWebRequest and aborted, which makes its pending EndGetResponse throw a WebException
    ''' that ResponseCallback handles.
    ''' </summary>
    Sub TimeoutCallback(ByVal state As Object, ByVal timedOut As Boolean)
        If timedOut Then
            ' Assigning the Object state to an HttpWebRequest is an implicit cast that throws if
            ' state holds another type.
            Dim request As HttpWebRequest = state

            If request IsNot Nothing Then
                request.Abort()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs SKPageRequest.GetSKPage on a thread-pool task and blocks on Result, so the caller waits
    ''' for the whole request; if GetSKPage throws, Result raises an AggregateException.
    ''' </summary>
    Public Function GetSKBalnces(URL As String, _
                                Optional UseProxy As Boolean = False, _
                                Optional ProxyAddress As String = "", _
                                Optional ProxyPort As Integer = 0, _
                                Optional UserName As String = "", _
                                Optional PassWord As String = "", _
                                Optional Domain As String = "", Optional timestamp As Integer = 120000) As String
        Dim balanceCall As New SKPageRequest With {.JustGet = URL, .DefultTimeOut = timestamp}
        Dim myTask = Task(Of String).Factory.StartNew(AddressOf balanceCall.GetSKPage)
        Return myTask.Result
    End Function
    ''' <summary>
    ''' Posts data as a URL-encoded form with the session cookie and returns the body decoded as
    ''' UTF-8 after undoing gzip or deflate. Errors are passed to Logger, and the function then ends
    ''' without a Return statement, so the caller receives Nothing.
    ''' </summary>
    Public Function PostSKPage(URL As String, _
                                ByVal data As Dictionary(Of String, String)) As String
        Try
            Using wc As WebClient = New WebClient()

                Dim objParamCollection As Collections.Specialized.NameValueCollection = New Collections.Specialized.NameValueCollection()
                ' Because data is a Dictionary its keys are distinct, so each key becomes exactly
                ' one form field.
                For Each objKeyValuePair As KeyValuePair(Of String, String) In data
                    objParamCollection.Add(objKeyValuePair.Key, objKeyValuePair.Value)
                Next
                wc.Headers.Add(HttpRequestHeader.Cookie, "ui-tabs-1=0; PHPSESSID=" + PHPSK + ";")
                wc.Headers.Add(HttpRequestHeader.Accept, "application/json, text/javascript, */*; q=0.01")
                wc.Headers.Add(HttpRequestHeader.AcceptLanguage, "en-US,en;q=0.8,ar;q=0.6")
                wc.Headers.Add(HttpRequestHeader.AcceptEncoding, "gzip,deflate,sdch")
                wc.Headers.Add(HttpRequestHeader.ContentType, "application/x-www-form-urlencoded")
                wc.Headers.Add(HttpRequestHeader.UserAgent, "Mozilla/5.0 (Windows NT 6.3; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/36.0.1985.143 Safari/537.36")


                ' UploadValues sends a POST and returns the whole body as bytes; WebClient leaves
                ' it compressed, which is why Content-Encoding is checked by hand below.
                Dim val As Byte() = wc.UploadValues(URL, objParamCollection)
                ' Create a stream object to receive the zipped response data. 
                ' Note:  The response data will have come into memory 
                ' and might be held in a buffer. 
                Dim respStream As Stream = New MemoryStream(val)
                Try
                    ' ResponseHeaders is filled by the upload above, so it must be read after
                    ' UploadValues; the comparison ignores case.
                    If wc.ResponseHeaders("Content-Encoding") = "gzip" Then
                        ' The data is zipped. 
                        ' Create a decompressor that reads the compressed output stream. 
                        Dim decompStream As Stream = New System.IO.Compression.GZipStream(respStream, IO.Compression.CompressionMode.Decompress)
                        ' Pay attention to this part. 
                        ' The StreamReader will request data from the decompressor,  
                        ' which will call read on the compressed stream  
                        ' as needed and provide the decompressed data in addition to handling 
                        ' the decompression mechanics.   
                        Dim buffer As MemoryStream = New MemoryStream()
                        Dim eof As Integer
                        eof = 2048
                        ' New Byte(2048) has 2049 elements because VB takes the upper bound, so a
                        ' read of up to 2048 bytes always fits.
                        Dim b As [Byte]() = New [Byte](2048) {}
                        While True
                            Application.DoEvents()
                            ' Each read asks for at most what the previous read returned, so once
                            ' a read yields fewer bytes, e.g. 700, later reads ask for at most
                            ' 700. The loop still ends only when Read returns 0.
                            eof = decompStream.Read(b, 0, eof)
                            If eof > 0 Then
                                buffer.Write(b, 0, eof)
                                Dim str As String = Text.Encoding.ASCII.GetString(b)
                                str = str & ""
                            Else
                                eof = 256
                                Exit While
                            End If
                            Application.DoEvents()
                        End While
                        ' Write leaves the position at the end; without rewinding, ReadToEnd would
                        ' return an empty string.
                        buffer.Seek(0, IO.SeekOrigin.Begin)
                        Dim ms As Stream = buffer

                        Dim reader As StreamReader = New StreamReader(ms, System.Text.Encoding.UTF8)
                        Dim strPage As String = reader.ReadToEnd()
                        reader.Close()
                        Return strPage
                    ElseIf wc.ResponseHeaders("Content-Encoding") = "deflate" Then

                        ' Same read loop as the gzip branch, with DeflateStream for raw deflate
                        ' data.
                        Dim decompStream As Stream = New System.IO.Compression.DeflateStream(respStream, IO.Compression.CompressionMode.Decompress)
                        ' Pay attention to this part. 
                        ' The StreamReader will request data from the decompressor,  
                        ' which will call read on the compressed stream  
                        ' as needed and provide the decompressed data in addition to handling 
                        ' the decompression mechanics.   
                        Dim buffer As MemoryStream = New MemoryStream()
                        Dim eof As Integer
                        eof = 2048
                        Dim b As [Byte]() = New [Byte](2048) {}
                        While True
                            Application.DoEvents()
                            eof = decompStream.Read(b, 0, eof)
                            If eof > 0 Then
                                buffer.Write(b, 0, eof)
                                Dim str As String = Text.Encoding.ASCII.GetString(b)
                                str = str & ""
                            Else
                                eof = 256
                                Exit While
                            End If
                            Application.DoEvents()
                        End While
                        buffer.Seek(0, IO.SeekOrigin.Begin)
                        Dim ms As Stream = buffer

                        Dim reader As StreamReader = New StreamReader(ms, System.Text.Encoding.UTF8)
                        Dim strPage As String = reader.ReadToEnd()
                        reader.Close()
                        Return strPage

                    Else
                        ' Uncompressed bodies are decoded as UTF-8 whatever charset the server
                        ' declares.
                        Dim reader As StreamReader = New StreamReader(respStream, System.Text.Encoding.UTF8)
                        Dim strPage As String = reader.ReadToEnd()
                        reader.Close()
                        Return strPage
                    End If

                Catch ex As Exception
                    Logger("PostSKPage()", Now, ex.ToString)
                End Try
            End Using
        Catch ex As Exception
            Logger("PostSKPage()...", Now, ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Returns the task without waiting, so the caller can await or poll it. The default timeout
    ''' here is 10000, far shorter than the 120000 used by GetSKBalnces.
    ''' </summary>
    Public Function GetSKPageForText(URL As String, _
                                Optional UseProxy As Boolean = False, _
                                Optional ProxyAddress As String = "", _
                                Optional ProxyPort As Integer = 0, _
                                Optional UserName As String = "", _
                                Optional PassWord As String = "", _
                                Optional Domain As String = "", Optional timestamp As Integer = 10000) As Task(Of String)
        Dim textCall As New SKPageRequest With {.JustGet = URL, .DefultTimeOut = timestamp}
        Dim myobj = Task(Of String).Factory.StartNew(AddressOf textCall.GetSKPage)
        Return myobj
    End Function
    Public Sub SetWindowStartPositionToCenterScreen(ByRef TheWindow As Form)

        ' The window is centred on the monitor showing frm, not the one showing TheWindow. This
        ' call is outside the Try, so frm being Nothing throws here. For a screen at Left 1920,
        ' 1920x1080, and an 800x600 window: LeftPos = 1920 + 960 - 400 = 2480 and TopPos = 0 + 540 -
        ' 300 = 240.
        Dim myCurrentScreen As Screen = Screen.FromControl(frm)

        Try

            ' CInt rounds halves to even. An 801-pixel-wide window on that screen gives 1920 + 960
            ' - 400.5 = 2479.5, which becomes 2480; 799 gives 2480.5, which also becomes 2480.
            Dim LeftPos As Integer = CInt(myCurrentScreen.Bounds.Left + ((myCurrentScreen.Bounds.Width / 2) - (TheWindow.Width / 2)))
            Dim TopPos As Integer = CInt(myCurrentScreen.Bounds.Top + (myCurrentScreen.Bounds.Height / 2 - TheWindow.Height / 2))
            ' StartPosition matters only before a form is first shown, so both this branch and the
            ' fallback assume TheWindow is not yet visible.
            TheWindow.StartPosition = FormStartPosition.Manual
            TheWindow.Location = New System.Drawing.Point(LeftPos, TopPos)
        Catch ex As Exception

            ' If the manual positioning throws, the form is centred by Windows on its own screen
            ' instead.
            TheWindow.StartPosition = FormStartPosition.CenterScreen

        End Try

    End Sub
    ''' <summary>
    ''' Returns the MD5 of theInput's UTF-8 bytes as 32 uppercase hex characters, two for each byte
    ''' of the 16-byte digest. Comparisons against lowercase hex work with = in this module because
    ''' of Option Compare Text.
    ''' </summary>
    Public Function GetMD5Hash(ByVal theInput As String) As String

        ' Create a new instance of the MD5CryptoServiceProvider object.
        Using theMd5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()

            ' Convert the input string to a byte array and compute the hash.
            Dim data As Byte() = theMd5.ComputeHash(Encoding.UTF8.GetBytes(theInput))

            ' Create a new Stringbuilder to collect the bytes
            ' and create a string.
            Dim sBuilder As New StringBuilder()

            ' Loop through each byte of the hashed data 
            ' and format each one as a hexadecimal string.
            For i As Integer = 0 To data.Length - 1
                ' X2 pads each byte to two digits, so 0x0A becomes 0A rather than A and the total
                ' length stays fixed at 32.
                sBuilder.Append(data(i).ToString("X2"))
            Next

            ' Return the hexadecimal string.
            Return sBuilder.ToString()

        End Using

    End Function

End Module

End Namespace
