''' <summary>
''' Plain data holder for one symbol: its identifiers, descriptions, limit and bid/ask figures, last
''' price, update time and price precision. It has no behaviour of its own.
''' </summary>
Public Class clsSymbols

    Public TickerID As Integer
    Public Symbol As String
    Public SymbolAlias As String
    Public Description As String
    Public Description_AR As String
    Public PerlID As Integer
    Public MarketID As Integer
    Public LimitUp As Double
    Public LimitDown As Double
    Public BidPrice As Double
    Public BidVolume As Double
    Public AskPrice As Double
    Public AskVolume As Double
    Public Price As Double
    Public LastUpdatedTime As Double
    Public sec_Type_id As Integer
    Public PricePrec As Integer

End Class
