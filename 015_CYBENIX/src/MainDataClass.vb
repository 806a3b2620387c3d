' Declares a nested value type that holds one record of four text fields and fifteen Double
' fields, with no behaviour of its own.
Namespace CYBENIX
Public Class MainDataClass
    ''' <summary>
    ''' Dim inside a Structure makes each field Public, and copying an Obj copies all its fields, so
    ''' changes to a copy never reach the original.
    ''' </summary>
    Structure Obj
        Dim O_Symbol As String
        Dim O_SymbolAlias As String
        Dim O_Direction As String
        Dim O_Description As String
        Dim O_ClosePrice As Double
        Dim O_High As Double
        Dim O_Low As Double
        Dim O_Bid As Double
        Dim O_BidVol As Double
        Dim O_Offer As Double
        Dim O_OfferVol As Double
        Dim O_Price As Double
        Dim O_Trades As Double
        Dim O_Percent As Double
        Dim O_VolShare As Double
        Dim O_Value As Double
        Dim O_Change As Double
        Dim O_TickerID As Double
        Dim O_AvgPrice As Double
    End Structure

End Class
End Namespace
