' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace Global.CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DSFullQ")>
Partial Public Class DSFullQ
    Inherits Global.System.Data.DataSet
    Private tableBarCol As BarColDataTable
    Private tableIntera As InteraDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Intera() As InteraDataTable
        Get
            Return Me.tableIntera
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DSFullQ = CType(MyBase.Clone, DSFullQ)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableBarCol = CType(MyBase.Tables("BarCol"), BarColDataTable)
        If (Not (Me.tableBarCol) Is Nothing) Then Me.tableBarCol.InitVars
        Me.tableIntera = CType(MyBase.Tables("Intera"), InteraDataTable)
        If (Not (Me.tableIntera) Is Nothing) Then Me.tableIntera.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DSFullQ"
        Me.Namespace = "http://tempuri.org/DSFullQ.xsd"
        Me.EnforceConstraints = True
        Me.tableBarCol = New BarColDataTable
        MyBase.Tables.Add(Me.tableBarCol)
        Me.tableIntera = New InteraDataTable
        MyBase.Tables.Add(Me.tableIntera)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class BarColDataTable
        Inherits Global.System.Data.TypedTableBase(Of BarColRow)
        Private columnPrice As Global.System.Data.DataColumn
        Private columnVolume As Global.System.Data.DataColumn
        Private columnOrders As Global.System.Data.DataColumn
        Private columnFlag As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "BarCol"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property PriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrice
            End Get
        End Property
        Public ReadOnly Property VolumeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVolume
            End Get
        End Property
        Public ReadOnly Property OrdersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrders
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As BarColRow
            Get
                Return CType(Me.Rows(index), BarColRow)
            End Get
        End Property
        Public Overloads Function AddBarColRow(ByVal [Price] As String, ByVal [Volume] As String, ByVal [Orders] As String, ByVal [Flag] As String) As BarColRow
            Dim rowBarColRow As BarColRow = CType(Me.NewRow, BarColRow)
            rowBarColRow.ItemArray = New Object() {[Price], [Volume], [Orders], [Flag]}
            Me.Rows.Add(rowBarColRow)
            Return rowBarColRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As BarColDataTable = CType(MyBase.Clone, BarColDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New BarColDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnPrice = MyBase.Columns("Price")
            Me.columnVolume = MyBase.Columns("Volume")
            Me.columnOrders = MyBase.Columns("Orders")
            Me.columnFlag = MyBase.Columns("Flag")
        End Sub
        Private Sub InitClass()
            Me.columnPrice = New Global.System.Data.DataColumn("Price", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrice)
            Me.columnVolume = New Global.System.Data.DataColumn("Volume", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVolume)
            Me.columnOrders = New Global.System.Data.DataColumn("Orders", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrders)
            Me.columnFlag = New Global.System.Data.DataColumn("Flag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlag)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New BarColRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(BarColRow)
        End Function
    End Class

    Partial Public Class BarColRow
        Inherits Global.System.Data.DataRow
        Private tableBarCol As BarColDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBarCol = CType(Me.Table, BarColDataTable)
        End Sub
        Public Property [Price]() As String
            Get
                Try
                    Return CType(Me(Me.tableBarCol.PriceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Price' in table 'BarCol' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableBarCol.PriceColumn) = value
            End Set
        End Property
        Public Property [Volume]() As String
            Get
                Try
                    Return CType(Me(Me.tableBarCol.VolumeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Volume' in table 'BarCol' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableBarCol.VolumeColumn) = value
            End Set
        End Property
        Public Property [Orders]() As String
            Get
                Try
                    Return CType(Me(Me.tableBarCol.OrdersColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Orders' in table 'BarCol' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableBarCol.OrdersColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class InteraDataTable
        Inherits Global.System.Data.TypedTableBase(Of InteraRow)
        Private columnTime As Global.System.Data.DataColumn
        Private columnPrice As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "Intera"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property TimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTime
            End Get
        End Property
        Public ReadOnly Property PriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrice
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As InteraRow
            Get
                Return CType(Me.Rows(index), InteraRow)
            End Get
        End Property
        Public Overloads Function AddInteraRow(ByVal [Time] As String, ByVal [Price] As String) As InteraRow
            Dim rowInteraRow As InteraRow = CType(Me.NewRow, InteraRow)
            rowInteraRow.ItemArray = New Object() {[Time], [Price]}
            Me.Rows.Add(rowInteraRow)
            Return rowInteraRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As InteraDataTable = CType(MyBase.Clone, InteraDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New InteraDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnTime = MyBase.Columns("tes")
            Me.columnPrice = MyBase.Columns("Price")
        End Sub
        Private Sub InitClass()
            Me.columnTime = New Global.System.Data.DataColumn("tes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTime)
            Me.columnPrice = New Global.System.Data.DataColumn("Price", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrice)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InteraRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InteraRow)
        End Function
    End Class

    Partial Public Class InteraRow
        Inherits Global.System.Data.DataRow
        Private tableIntera As InteraDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableIntera = CType(Me.Table, InteraDataTable)
        End Sub
        Public Property [Time]() As String
            Get
                Try
                    Return CType(Me(Me.tableIntera.TimeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Time' in table 'Intera' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableIntera.TimeColumn) = value
            End Set
        End Property
        Public Property [Price]() As String
            Get
                Try
                    Return CType(Me(Me.tableIntera.PriceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Price' in table 'Intera' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableIntera.PriceColumn) = value
            End Set
        End Property
    End Class

End Class

End Namespace
