''' <summary>
''' Typed DataSet of a chart's bars: table chartData with the date, open, high, low, close and
''' volume of each bar, as FrmViewChartData shows and exports them.
''' </summary>
<System.ComponentModel.DesignerCategory("code")>
Partial Public Class DsChart
    Inherits DataSet

    Private ReadOnly _chartData As chartDataDataTable

    Public Sub New()
        DataSetName = "DsChart"
        _chartData = New chartDataDataTable()
        Tables.Add(_chartData)
    End Sub

    Public ReadOnly Property chartData As chartDataDataTable
        Get
            Return _chartData
        End Get
    End Property

    Public Class chartDataDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("chartData")
            Columns.Add("Cdate", GetType(DateTime))
            Columns.Add("OpenPrice", GetType(Double))
            Columns.Add("HighPrice", GetType(Double))
            Columns.Add("LowPrice", GetType(Double))
            Columns.Add("ClosePrice", GetType(Double))
            Columns.Add("Volume", GetType(Double))
        End Sub

        Public Function AddchartDataRow(BarDate As DateTime, OpenPrice As Double, HighPrice As Double, LowPrice As Double, ClosePrice As Double, Volume As Double) As DataRow
            Return Rows.Add(BarDate, OpenPrice, HighPrice, LowPrice, ClosePrice, Volume)
        End Function
    End Class
End Class
