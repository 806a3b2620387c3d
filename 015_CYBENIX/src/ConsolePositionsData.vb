' Holds one position row as auto-implemented properties, each typed String, so quantities, prices,
' costs and percentages arrive as text with no parsing, rounding or validation here; any caller
' doing arithmetic must convert them first.
Namespace CYBENIX
''' <summary>
''' With no constructor of its own, every property starts as Nothing rather than an empty string or
''' zero until a caller assigns it.
''' </summary>
Public Class ConsolePositionsData
    Public Property UserId() As String
    Public Property Symbol() As String
    Public Property Market() As String
    Public Property Curr() As String
    ''' <summary>
    ''' Kept as text like the other numeric fields, so a value such as "1,000" must be parsed before
    ''' comparison.
    ''' </summary>
    Public Property Qty() As String
    Public Property LastPrice() As String
    Public Property Change() As String
    Public Property Pers() As String
    Public Property TotalMarketValue() As String
    Public Property AvgCost() As String
    Public Property CustodianID() As String
    Public Property subuserid() As String
    Public Property contractsize() As String
    Public Property reserved() As String
    Public Property available() As String
    Public Property custodianName() As String
    Public Property TickerID() As String
    Public Property TP() As String
    Public Property TPQty() As String
    Public Property SL() As String
    Public Property SLQTY() As String
    Public Property BEP() As String
    Public Property LastBid() As String
    Public Property LastAsk() As String
    Public Property LastVolume() As String
    Public Property MarginPaid() As String
    Public Property PL() As String
    Public Property PLPer() As String
    Public Property TotalCost() As String
    Public Property Desc() As String
    Public Property PendingQuantity() As String
    Public Property ActualCost() As String
    Public Property PendingQuantityBuy() As String
    Public Property PendingQuantitySell() As String
    Public Property AverageCostComm() As String
End Class
End Namespace
