' Text comparison makes string equality here case-insensitive. These classes hold market and
' symbol records as public fields, and the market class builds comma-separated lists of expiry and
' instruction identifiers.
Option Compare Text

Namespace CYBENIX
Public Class clsMarkets
    Public MarketID As Integer
    Public MarketSymbol As String
    Public ExpiryID As String
    Public InstructionID As String
    Public IsIntegradted As Boolean
    Public FullName As String


    Public Sub AddExpiryType(ByVal strExpiry As String)

        ' Uninitialized Nothing compares equal to an empty string in VB, so the first call stores
        ' the value alone; calling "A" then "B" gives "A,B", and duplicates are kept.
        If ExpiryID = "" Then
            ExpiryID = strExpiry
        Else
            ExpiryID = ExpiryID & "," & strExpiry
        End If


    End Sub

    Public Sub AddInstructionType(ByVal strInstruction As String)

        ' Same pattern as the expiry list: "X" then "Y" gives "X,Y".
        If InstructionID = "" Then
            InstructionID = strInstruction
        Else
            InstructionID = InstructionID & "," & strInstruction
        End If
    End Sub


End Class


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
End Namespace
