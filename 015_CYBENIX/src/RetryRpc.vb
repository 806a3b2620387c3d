' Declares XML-RPC proxy interfaces for the CookComputing.XmlRpc library, each bound by attributes
' to a default endpoint and to a remote method name. Because they inherit IXmlRpcProxy, callers
' can override the Url at runtime. A module holds the shared PHPSK string.
Imports Newtonsoft.Json

Namespace CYBENIX

    <CookComputing.XmlRpc.XmlRpcUrl("http://127.0.0.1/RPC/XML/general.php")>
    Public Interface GetG
        Inherits CookComputing.XmlRpc.IXmlRpcProxy
        <CookComputing.XmlRpc.XmlRpcMethod("NORVARELExtreme.getGeneralSystemSettings")>
        Function GetGenralSettings(ByVal x As String) As String
    End Interface

    <CookComputing.XmlRpc.XmlRpcUrl("http://127.0.0.1/RPC/XML/general.php")>
    Public Interface Authe
        Inherits CookComputing.XmlRpc.IXmlRpcProxy
        ''' <summary>
        ''' XML-RPC passes arguments by position, so these ten strings must stay in this order.
        ''' </summary>
        <CookComputing.XmlRpc.XmlRpcMethod("NORVARELExtreme.authenticate")>
        Function authenticate(ByVal Username As String, ByVal Pass As String, ByVal usertype As String, ByVal parm1 As String, ByVal Langid As String, ByVal parm2 As String, ByVal appver As String, ByVal encpass As String, ByVal appver2 As String, ByVal parm3 As String) As String
    End Interface

    Module NORVARELExtream

        Public PHPSK As String

    End Module

End Namespace
