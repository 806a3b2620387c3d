' Declares the callback signatures nested in the connection manager form: a general callback
' taking one object, a per-symbol watchlist data update, a server status notice by integer id, two
' boolean status notices, and a watchlist message.
Namespace CYBENIX
Partial Public Class FrmConnectionManager
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    Public Delegate Sub GeneralDelegate1(obj As Object)

    ''' <summary>
    ''' Every argument is a String except vChange (Double) and TickerID (Integer), so any numeric
    ''' use of the other values needs parsing.
    ''' </summary>
    Public Delegate Sub WatchlistDataEventHandler(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)

    Public Delegate Sub ServerStatusEventHandler(ByVal id As Integer)

    Public Delegate Sub IDConnStatusEventHandler(ByVal status As Boolean)

    ''' <summary>
    ''' Has the same signature as IDConnStatusEventHandler but is a separate delegate type.
    ''' </summary>
    Public Delegate Sub connectionStatusEventHandler(ByVal status As Boolean)

    ''' <summary>
    ''' TickerId is a String here, while WatchlistDataEventHandler passes TickerID as an Integer.
    ''' </summary>
    Public Delegate Sub watchlistMsgEventHandler(ByVal TickerId As String, ByVal Msg As String, ByVal Mkt As String)

#End Region

End Class

End Namespace
