' Talks to the server's general.php XML-RPC endpoint through CookComputing.XmlRpc proxies and
' keeps the PHP session between calls. Auth signs in, pulls the PHPSESSID value out of the reply's
' Set-Cookie headers into NORVARELExtream.PHPSK, and also stores it in the WinINet cookie store.
' getGenral sends that value back as a cookie, so it depends on Auth having run first. Both return
' the server's reply text, or "Error" when any step throws.
Imports System.Net
Namespace CYBENIX
Module RPCmethods
    Private Const ERROR_NO_MORE_ITEMS As Integer = 259I
    Private Const ERROR_INSUFFICIENT_BUFFER As Integer = 122I
    ''' <summary>
    ''' Holds the whole "PHPSESSID=value" pair, which is the first ;-separated part of the last
    ''' matching Set-Cookie header.
    ''' </summary>
    Private u As String
    Public Declare Function InternetSetCookie Lib "wininet.dll" Alias "InternetSetCookieA" (ByVal lpszUrlName As String, ByVal lpszCookieName As String, ByVal lpszCookieData As String) As Boolean
    Public Declare Function InternetSetOption Lib "wininet.dll" Alias "InternetSetOption" (ByVal hInternet As Integer, ByVal dwOption As Integer, ByVal lpBuffer As String, ByVal dwBufferLength As Integer) As Boolean


    Public Declare Function InternetGetCookie Lib "wininet.dll" Alias "InternetGetCookieA" (ByVal lpszUrlName As String, ByVal lpszCookieName As String, ByVal lpszCookieData As String, ByVal lpdwSize As Long) As Boolean
    ''' <summary>
    ''' Module-level proxy; inside Auth, a local of the same name shadows it.
    ''' </summary>
    Public proxyauth As Authe
    ''' <summary>
    ''' Signs in through general.php and keeps the PHPSESSID cookie value in NORVARELExtream.PHPSK for
    ''' later calls. Returns the server's reply text, or "Error" if any step throws.
    ''' </summary>
    Public Function Auth(ByVal Username As String, ByVal Pass As String, ByVal usertype As String, ByVal parm1 As String, ByVal Langid As String, ByVal parm2 As String, ByVal appver As String, ByVal encpass As String, ByVal appver2 As String, ByVal parm3 As String) As String

        Dim Result As String
        Try
            ' A proxy of this call's own: a re-login on another thread (Relogin) must not swap it before its reply is read.
            Dim proxyauth As Authe = CookComputing.XmlRpc.XmlRpcProxyGen.Create(GetType(CYBENIX.Authe))
            proxyauth.Url = Master.ServerPath + "/RPC/XML/general.php"


            proxyauth.PreAuthenticate = True
            ' This callback is process-wide, so it applies to every later HTTPS request in the
            ' application. It accepts a certificate only when there are no policy errors.
            ServicePointManager.ServerCertificateValidationCallback = AddressOf AcceptAllCertifications
            Result = proxyauth.authenticate(Username, "", usertype, parm1, Langid, parm2, appver, encpass, appver2, parm3)
            Dim headers = proxyauth.ResponseHeaders
            ' GetValues returns Nothing when the reply sets no cookie; ToArray then throws, and
            ' Auth returns "Error" even though the server answered.
            Dim names() As String = headers.GetValues("Set-Cookie").ToArray
            Dim arrlength As Integer = names.Count - 1
            ' For example, "PHPSESSID=abc123; path=/" splits on ";" to "PHPSESSID=abc123" and on
            ' "=" to "abc123". If several headers carry PHPSESSID, the last one wins.
            For i As Integer = 0 To arrlength
                If names(i).Contains("PHPSESSID") = True Then
                    Dim arrSplit(), arrSpitSpace() As String
                    arrSplit = names(i).Split(";")
                    u = arrSplit(0)
                    arrSpitSpace = arrSplit(0).Split("=")

                    NORVARELExtream.PHPSK = arrSpitSpace(1)
                End If
            Next
            Dim url1 As String = Master.ServerPath
            Dim SessionCookieName As String = "PHPSESSID"
            ' Puts the session into the WinINet cookie store, so WebBrowser pages opened on this
            ' server, such as the change-password page below, share the login. Without WinINet
            ' (not Windows) the call fails and the sign-in goes on.
            Try
                CYBENIX.InternetSetCookie(url1, SessionCookieName, NORVARELExtream.PHPSK)
            Catch ex As Exception
            End Try
            ' This has its own Try so that a failure showing the password page does not replace
            ' the reply with "Error". String.Contains is case-sensitive here.
            Try
                If Result.ToString.Contains("Your password has expired") Then
                    If Master.UseExternalBrowser Then
                        Master.Open_WEB_ContentPage("/brokers/change_password.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&fromDesktop=1", "Your password has expired!", 30, 30, 770, 330, 0)
                    Else
                        Master.WebPassExpired = New FrmOutofMDI
                        Master.WebPassExpired.TopMost = True
                        Master.WebPassExpired.StartPosition = FormStartPosition.Manual
                        Master.WebPassExpired.Location = New Point(35, 35)
                        Master.WebPassExpired.Text = "Your password has expired!"
                        Master.WebPassExpired.Size = New Size(770, 330)
                        Master.WebPassExpired.webBrowser1.ScrollBarsEnabled = False
                        Master.WebPassExpired.Show()
                        Master.WebPassExpired.webBrowser1.Navigate(Master.ServerPath.ToString + "/brokers/change_password.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&fromDesktop=1")
                        Master.WebPassExpired.Called(1)
                    End If
                End If
            Catch ex As Exception
            End Try

            ' The reply is returned even when it reports an expired password.
            Auth = Result
        Catch exp As Exception
            Auth = "Error"
        End Try
    End Function



    Private Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function
    ''' <summary>
    ''' Each call builds a new proxy. The session cookie is scoped to Master.ServerIP, and a
    ''' CookieContainer sends it only to matching hosts, so ServerPath must point at that host for
    ''' the session to reach the server.
    ''' </summary>
    Public Function getGenral() As String
        Dim Result As String
        Try
            Dim proxyGenral As GetG
            proxyGenral = CookComputing.XmlRpc.XmlRpcProxyGen.Create(GetType(CYBENIX.GetG))
            proxyGenral.Url = Master.ServerPath + "/RPC/XML/general.php"
            proxyGenral.PreAuthenticate = True
            Dim mycookie As New Cookie("PHPSESSID", (NORVARELExtream.PHPSK))
            mycookie.Domain = Master.ServerIP
            proxyGenral.CookieContainer.Add(mycookie)
            Result = proxyGenral.GetGenralSettings("0")
            getGenral = Result

        Catch exp As Exception
            getGenral = "Error"
        End Try
    End Function


End Module

End Namespace
