Namespace CYBENIX
Partial Public Class frmManagorderGrouped
    ' The handler types of the events this form declares (the same shapes as Igroup's).
    Public Delegate Sub FullQouteRequestEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub MarketDepthEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
    Public Delegate Sub PreTradesEventEventHandler(ByVal SymbolName As String, ByVal TickerID As String)
End Class
End Namespace
