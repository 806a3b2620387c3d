Namespace CYBENIX
Partial Public Class frmConsol3
    ' The handler types of the events this console declares (the same shapes as frmConsol's).
    Public Delegate Sub nameReadyEventHandler(ByVal strName As String)
    Public Delegate Sub DsReadyEventHandler(ByVal Dv As DataTable)
    Public Delegate Sub dsReady2EventHandler(ByVal dv As DataTable)
    Public Delegate Sub CSubUserEventHandler(ByVal Dv As DataView)
End Class
End Namespace
