' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsNews")>
Partial Public Class DsNews
    Inherits Global.System.Data.DataSet
    Private tableDtNews As DtNewsDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtNews() As DtNewsDataTable
        Get
            Return Me.tableDtNews
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsNews = CType(MyBase.Clone, DsNews)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableDtNews = CType(MyBase.Tables("DtNews"), DtNewsDataTable)
        If (Not (Me.tableDtNews) Is Nothing) Then Me.tableDtNews.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DsNews"
        Me.Namespace = "http://tempuri.org/DsNews.xsd"
        Me.EnforceConstraints = True
        Me.tableDtNews = New DtNewsDataTable
        MyBase.Tables.Add(Me.tableDtNews)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class DtNewsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtNewsRow)
        Private columnNewsDate As Global.System.Data.DataColumn
        Private columnNews As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtNews"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property NewsDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNewsDate
            End Get
        End Property
        Public ReadOnly Property NewsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNews
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtNewsRow
            Get
                Return CType(Me.Rows(index), DtNewsRow)
            End Get
        End Property
        Public Overloads Function AddDtNewsRow(ByVal [NewsDate] As String, ByVal [News] As String) As DtNewsRow
            Dim rowDtNewsRow As DtNewsRow = CType(Me.NewRow, DtNewsRow)
            rowDtNewsRow.ItemArray = New Object() {[NewsDate], [News]}
            Me.Rows.Add(rowDtNewsRow)
            Return rowDtNewsRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtNewsDataTable = CType(MyBase.Clone, DtNewsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtNewsDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnNewsDate = MyBase.Columns("NewsDate")
            Me.columnNews = MyBase.Columns("News")
        End Sub
        Private Sub InitClass()
            Me.columnNewsDate = New Global.System.Data.DataColumn("NewsDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNewsDate)
            Me.columnNews = New Global.System.Data.DataColumn("News", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNews)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtNewsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtNewsRow)
        End Function
    End Class

    Partial Public Class DtNewsRow
        Inherits Global.System.Data.DataRow
        Private tableDtNews As DtNewsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtNews = CType(Me.Table, DtNewsDataTable)
        End Sub
        Public Property [News]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNews.NewsColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'News' in table 'DtNews' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNews.NewsColumn) = value
            End Set
        End Property
    End Class

End Class

End Namespace
