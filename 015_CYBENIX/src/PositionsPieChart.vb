Imports System.Windows.Forms.DataVisualization.Charting
Imports ZalriVio

Namespace CYBENIX
''' <summary>
''' A pie of one account's positions (Master.CurrentPostions): one slice per symbol@market, sized
''' by its market value (shares x last price).
''' </summary>
Public Class PositionsPieChart
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents Chart1 As New Chart

    Public Sub New()
        Chart1.Dock = DockStyle.Fill
        Chart1.ChartAreas.Add(New ChartArea("Positions"))
        Chart1.Legends.Add(New Legend("Symbols"))
        Dim s As New Series("Value") With {.ChartType = SeriesChartType.Pie, .ChartArea = "Positions", .Legend = "Symbols"}
        s.Label = "#PERCENT{P1}"
        Chart1.Series.Add(s)
        Controls.Add(Chart1)
    End Sub

    ''' <summary>The slices for userid: symbol@market and value, positive values only, largest first.</summary>
    Public Shared Function Slices(ByVal positions As IEnumerable(Of Positions), ByVal userid As String) As List(Of KeyValuePair(Of String, Double))
        Return positions.Where(Function(p) p.UserID.ToString = userid.Trim).
            GroupBy(Function(p) p.Symbol & "@" & p.MKT).
            Select(Function(g) New KeyValuePair(Of String, Double)(g.Key, g.Sum(Function(p) p.Shares * p.Price))).
            Where(Function(kv) kv.Value > 0).
            OrderByDescending(Function(kv) kv.Value).ToList
    End Function

    Public Sub loadData(ByVal userid As String)
        Dim s As Series = Chart1.Series("Value")
        s.Points.Clear()
        For Each kv In Slices(Master.CurrentPostions.ToList, If(userid, ""))
            Dim i As Integer = s.Points.AddXY(kv.Key, kv.Value)
            s.Points(i).LegendText = kv.Key
        Next
    End Sub
End Class
End Namespace
