' Holds the control's delegate signatures, a structure of quote and position fields kept as
' strings, and a check for whether the mapped user and sub-user already have a pending or active
' order of a given type at a given price on the current symbol; Option Compare Text makes each
' string = here case-insensitive.
Option Compare Text

Namespace CYBENIX
Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    Function checkIfPutExist(ByVal price As String, ByVal type As String) As Boolean
        ' Commas are stripped before Val, so "1,250.5" and "1250.50" compare equal; English status
        ' labels are tested first.
        If ZalriVio.Orders.ToList.Exists(Function(itemx) Val(itemx.Price.Replace(",", "")) = Val(price.Replace(",", "")) And itemx.Type = type And (itemx.Status = "Pending" Or itemx.Status = "Active") And itemx.Symbol = mysymbol And itemx.InvNum = Master.mappedUserId And itemx.SubUserID = Master.mappedsubId) Then
            Return True
        End If
        ' The same test is repeated for Arabic status labels, so an order matches whichever
        ' language its status was stored in.
        If ZalriVio.Orders.ToList.Exists(Function(itemx) Val(itemx.Price.Replace(",", "")) = Val(price.Replace(",", "")) And itemx.Type = type And (itemx.Status = "قيد التنفيذ" Or itemx.Status = "فعّال") And itemx.Symbol = mysymbol And itemx.InvNum = Master.mappedUserId And itemx.SubUserID = Master.mappedsubId) Then
            Return True
        End If
        Return False
    End Function


    Public Delegate Sub ChangeMeEventHandler()

    Public Delegate Sub CnnectionIndicatorEventHandler(ByVal num As Integer)

    Public Delegate Sub DrawColsEventHandler(ByVal symbol As String, ByVal DT As DSFullQ.BarColDataTable)


    ''' <summary>
    ''' Every field is a String, so numeric values keep their display formatting.
    ''' </summary>
    Public Structure RowData
        Public symbol As String
        Public SymbolAlias As String
        Public desc As String
        Public pClose As String
        Public High As String
        Public Low As String
        Public Bid As String
        Public BidVol As String
        Public Offer As String
        Public OfferVol As String
        Public cPrice As String
        Public Trades As String
        Public Percent As String
        Public mVolume As String
        Public mValue As String
        Public vChange As String
        Public TickerId As String
        Public AvgPrice As String
        Public Shares As String
        Public avgCost As String
        Public open As String
    End Structure

    Public Delegate Sub getAllOrderEventHandler()

End Class
End Namespace
