Imports ZalriVio

Namespace CYBENIX
''' <summary>
''' The broker's net positions pane ("NetPos", orders summary): the day's completed orders of
''' Master.objMasterAPIConnection.OrderList summed per market (band 0) and, under each market, per
''' trader account (band 1): bought value, quantity, bought plus sold value and bought minus sold
''' value. Start refreshes it every few seconds.
''' </summary>
Public Class NetPosGrid
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents iGridgrouped As New Infragistics.Win.UltraWinGrid.UltraGrid
    Private WithEvents RefreshTimer As New Timer With {.Interval = 5000}
    Private ReadOnly ds As New DataSet("NetPos")

    Public Sub New()
        Dim mkt As DataTable = ds.Tables.Add("Markets")
        mkt.Columns.Add("Market", GetType(String))
        mkt.Columns.Add("BuyValue", GetType(Double))
        mkt.Columns.Add("Qty", GetType(Double))
        mkt.Columns.Add("TotalValue", GetType(Double))
        mkt.Columns.Add("NetValue", GetType(Double))
        Dim trd As DataTable = ds.Tables.Add("Traders")
        trd.Columns.Add("Trader", GetType(String))
        trd.Columns.Add("BuyValue", GetType(Double))
        trd.Columns.Add("Volume", GetType(Double))
        trd.Columns.Add("TotalValue", GetType(Double))
        trd.Columns.Add("NetValue", GetType(Double))
        trd.Columns.Add("Market", GetType(String))
        ds.Relations.Add("MarketTraders", mkt.Columns("Market"), trd.Columns("Market"))
        iGridgrouped.Dock = DockStyle.Fill
        Controls.Add(iGridgrouped)
        iGridgrouped.DataSource = ds
        iGridgrouped.DataMember = "Markets"
    End Sub

    Public Sub Start()
        Fill()
        RefreshTimer.Start()
    End Sub

    Private Sub RefreshTimer_Tick(sender As Object, e As EventArgs) Handles RefreshTimer.Tick
        Fill()
    End Sub

    ''' <summary>One order's signed value: price x quantity x contract size, negative for a sell.</summary>
    Public Shared Function OrderValue(ByVal o As Orders, ByRef qty As Double) As Double
        qty = Val(o.Quantity.Replace(",", ""))
        Dim v As Double = Val(o.Price.Replace(",", "")) * qty * If(o.ContractSize = 0, 1, o.ContractSize)
        Return If(o.Type = "Buy", v, -v)
    End Function

    ''' <summary>Rebuilds both tables from the completed orders.</summary>
    Public Sub Fill(Optional ByVal orders As IEnumerable(Of Orders) = Nothing)
        If orders Is Nothing Then
            If Master.objMasterAPIConnection Is Nothing Then Exit Sub
            orders = Master.objMasterAPIConnection.OrderList.ToList
        End If
        Dim done As List(Of Orders) = orders.Where(Function(o) o.Status = "Completed" Or o.Status = "منجز").ToList
        ds.Tables("Traders").Clear()
        ds.Tables("Markets").Clear()
        For Each m In done.GroupBy(Function(o) o.MKT)
            ds.Tables("Markets").Rows.Add(SumRow(m.Key, m))
            For Each t In m.GroupBy(Function(o) o.InvNum)
                Dim r() As Object = SumRow(t.Key, t)
                ds.Tables("Traders").Rows.Add(r(0), r(1), r(2), r(3), r(4), m.Key)
            Next
        Next
    End Sub

    Private Shared Function SumRow(ByVal key As String, ByVal orders As IEnumerable(Of Orders)) As Object()
        Dim bought, sold, qty As Double
        For Each o As Orders In orders
            Dim q As Double
            Dim v As Double = OrderValue(o, q)
            qty += q
            If v >= 0 Then bought += v Else sold -= v
        Next
        Return New Object() {key, bought, qty, bought + sold, bought - sold}
    End Function
End Class
End Namespace
