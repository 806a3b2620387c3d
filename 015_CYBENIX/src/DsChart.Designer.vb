' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsChart")>
Partial Public Class DsChart
    Inherits Global.System.Data.DataSet
    Private tablechartData As chartDataDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property chartData() As chartDataDataTable
        Get
            Return Me.tablechartData
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsChart = CType(MyBase.Clone, DsChart)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tablechartData = CType(MyBase.Tables("chartData"), chartDataDataTable)
        If (Not (Me.tablechartData) Is Nothing) Then Me.tablechartData.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DsChart"
        Me.Namespace = "http://tempuri.org/DsChart.xsd"
        Me.EnforceConstraints = True
        Me.tablechartData = New chartDataDataTable
        MyBase.Tables.Add(Me.tablechartData)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class chartDataDataTable
        Inherits Global.System.Data.TypedTableBase(Of chartDataRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "chartData"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As chartDataRow
            Get
                Return CType(Me.Rows(index), chartDataRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As chartDataDataTable = CType(MyBase.Clone, chartDataDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New chartDataDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New chartDataRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(chartDataRow)
        End Function
    End Class

    Partial Public Class chartDataRow
        Inherits Global.System.Data.DataRow
        Private tablechartData As chartDataDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablechartData = CType(Me.Table, chartDataDataTable)
        End Sub
    End Class

End Class

End Namespace
