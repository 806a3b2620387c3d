' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("dsMktcbo")>
Partial Public Class dsMktcbo
    Inherits Global.System.Data.DataSet
    Private tableMKT As MKTDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property MKT() As MKTDataTable
        Get
            Return Me.tableMKT
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsMktcbo = CType(MyBase.Clone, dsMktcbo)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableMKT = CType(MyBase.Tables("MKT"), MKTDataTable)
        If (Not (Me.tableMKT) Is Nothing) Then Me.tableMKT.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "dsMktcbo"
        Me.Namespace = "http://tempuri.org/dsMktcbo.xsd"
        Me.EnforceConstraints = True
        Me.tableMKT = New MKTDataTable
        MyBase.Tables.Add(Me.tableMKT)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class MKTDataTable
        Inherits Global.System.Data.TypedTableBase(Of MKTRow)
        Private columnMarketID As Global.System.Data.DataColumn
        Private columnMarket As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "MKT"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property MarketIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketID
            End Get
        End Property
        Public ReadOnly Property MarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarket
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As MKTRow
            Get
                Return CType(Me.Rows(index), MKTRow)
            End Get
        End Property
        Public Overloads Function AddMKTRow(ByVal [MarketID] As String, ByVal [Market] As String) As MKTRow
            Dim rowMKTRow As MKTRow = CType(Me.NewRow, MKTRow)
            rowMKTRow.ItemArray = New Object() {[MarketID], [Market]}
            Me.Rows.Add(rowMKTRow)
            Return rowMKTRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MKTDataTable = CType(MyBase.Clone, MKTDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MKTDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnMarketID = MyBase.Columns("MarketID")
            Me.columnMarket = MyBase.Columns("Market")
        End Sub
        Private Sub InitClass()
            Me.columnMarketID = New Global.System.Data.DataColumn("MarketID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketID)
            Me.columnMarket = New Global.System.Data.DataColumn("Market", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarket)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MKTRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MKTRow)
        End Function
    End Class

    Partial Public Class MKTRow
        Inherits Global.System.Data.DataRow
        Private tableMKT As MKTDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMKT = CType(Me.Table, MKTDataTable)
        End Sub
        Public Property [MarketID]() As String
            Get
                Try
                    Return CType(Me(Me.tableMKT.MarketIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketID' in table 'MKT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMKT.MarketIDColumn) = value
            End Set
        End Property
        Public Property [Market]() As String
            Get
                Try
                    Return CType(Me(Me.tableMKT.MarketColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Market' in table 'MKT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMKT.MarketColumn) = value
            End Set
        End Property
    End Class

End Class

End Namespace
