' Holds one selected ticker, sub-user and custodian, and checks whether a trigger record matches
' them for one price direction and trade type. "Below" checks need operator LT or LTE and compare
' the custodian with SelectedCustodianId. "Above" checks need GT or GTE and compare it with
' OuterScope.aot(10), so OuterScope must be set before they run. Option Compare Text makes each
' string "=" here case-insensitive.
Option Compare Text
Namespace CYBENIX
Partial Public Class frmConsol5

    Partial Friend NotInheritable Class bt
        Public SelectedTickerId As String
        Public SelectedSubUserId As String
        Public SelectedCustodianId As String
        Public OuterScope As bu
        ''' <summary>
        ''' Copies the three selected IDs from another instance. Passing Nothing leaves all three as
        ''' Nothing. OuterScope is never copied and must be assigned separately.
        ''' </summary>
        Public Sub New(other As bt)
            If other IsNot Nothing Then
                SelectedTickerId = other.SelectedTickerId
                SelectedSubUserId = other.SelectedSubUserId
                SelectedCustodianId = other.SelectedCustodianId
            End If
        End Sub
        Friend Function IsSellBelowTrigger(item As ZalriVio.Triggers) As Boolean
            ' VB's And and Or do not short-circuit, so every comparison is evaluated even after
            ' one fails. Under Option Compare Text, "sell" or "SELL" also matches.
            Return ((item.OperatorOfTrigger = "LT") Or (item.OperatorOfTrigger = "LTE")) And (item.TickerId = SelectedTickerId) And (item.SubUserID = SelectedSubUserId) And (item.CustodianId = SelectedCustodianId) And (item.TradeType = "Sell")
        End Function
        Friend Function IsSellAboveTrigger(item As ZalriVio.Triggers) As Boolean
            ' Because And does not short-circuit, OuterScope.aot(10) is evaluated for every item.
            ' A Nothing OuterScope throws even when the operator does not match.
            Return ((((item.OperatorOfTrigger = "GT") Or (item.OperatorOfTrigger = "GTE")) And (item.TickerId = SelectedTickerId) And (item.SubUserID = SelectedSubUserId)) And (item.CustodianId = OuterScope.aot(10))) And (item.TradeType = "Sell")
        End Function
        Friend Function IsBuyBelowTrigger(item As ZalriVio.Triggers) As Boolean
            Return ((item.OperatorOfTrigger = "LT") Or (item.OperatorOfTrigger = "LTE")) And (item.TickerId = SelectedTickerId) And (item.SubUserID = SelectedSubUserId) And (item.CustodianId = SelectedCustodianId) And (item.TradeType = "Buy")
        End Function
        Friend Function IsBuyAboveTrigger(item As ZalriVio.Triggers) As Boolean
            Return ((((item.OperatorOfTrigger = "GT") Or (item.OperatorOfTrigger = "GTE")) And (item.TickerId = SelectedTickerId) And (item.SubUserID = SelectedSubUserId)) And (item.CustodianId = OuterScope.aot(10))) And (item.TradeType = "Buy")
        End Function
        Friend Function IsArabicSellBelowTrigger(item As ZalriVio.Triggers) As Boolean
            ' Matches only the literal Arabic trade-type labels, so English "Sell" or "Buy"
            ' records never pass these checks.
            Return ((item.OperatorOfTrigger = "LT") Or (item.OperatorOfTrigger = "LTE")) And (item.TickerId = SelectedTickerId) And (item.SubUserID = SelectedSubUserId) And (item.CustodianId = SelectedCustodianId) And (item.TradeType = "بيع")
        End Function
        Friend Function IsArabicSellAboveTrigger(item As ZalriVio.Triggers) As Boolean
            Return ((((item.OperatorOfTrigger = "GT") Or (item.OperatorOfTrigger = "GTE")) And (item.TickerId = SelectedTickerId) And (item.SubUserID = SelectedSubUserId)) And (item.CustodianId = OuterScope.aot(10))) And (item.TradeType = "بيع")
        End Function
        Friend Function IsArabicBuyBelowTrigger(item As ZalriVio.Triggers) As Boolean
            Return ((item.OperatorOfTrigger = "LT") Or (item.OperatorOfTrigger = "LTE")) And (item.TickerId = SelectedTickerId) And (item.SubUserID = SelectedSubUserId) And (item.CustodianId = SelectedCustodianId) And (item.TradeType = "شراء")
        End Function
    End Class
End Class
End Namespace
