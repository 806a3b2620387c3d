' Plain container of public String fields for one row of market quote data; every value is kept as
' text with no conversion or checks.
Namespace CYBENIX
Public Class RowObject
    Public pClose As String
    Public High As String
    Public Low As String

    Public Bid As String
    Public Offer As String

    Public OfferVol As String
    Public cPrice As String

    Public Trades As String
    Public percent As String

    Public mVolume As String
    Public mValue As String
    Public vChange As String
    Public TickerID As String
    Public AvgPrice As String
    Public BidVol As String
End Class
End Namespace
