' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsCustodian")>
Partial Public Class DsCustodian
    Inherits Global.System.Data.DataSet
    Private tableDtCustodian As DtCustodianDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtCustodian() As DtCustodianDataTable
        Get
            Return Me.tableDtCustodian
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsCustodian = CType(MyBase.Clone, DsCustodian)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableDtCustodian = CType(MyBase.Tables("DtCustodian"), DtCustodianDataTable)
        If (Not (Me.tableDtCustodian) Is Nothing) Then Me.tableDtCustodian.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DsCustodian"
        Me.Namespace = "http://tempuri.org/DsCustodian.xsd"
        Me.EnforceConstraints = True
        Me.tableDtCustodian = New DtCustodianDataTable
        MyBase.Tables.Add(Me.tableDtCustodian)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class DtCustodianDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtCustodianRow)
        Private columndefault As Global.System.Data.DataColumn
        Private columncustodianId As Global.System.Data.DataColumn
        Private columnmarketId As Global.System.Data.DataColumn
        Private columnenglishName As Global.System.Data.DataColumn
        Private columnarabicName As Global.System.Data.DataColumn
        Private columnUserId As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtCustodian"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property defaultColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndefault
            End Get
        End Property
        Public ReadOnly Property custodianIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncustodianId
            End Get
        End Property
        Public ReadOnly Property marketIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmarketId
            End Get
        End Property
        Public ReadOnly Property englishNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnenglishName
            End Get
        End Property
        Public ReadOnly Property arabicNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnarabicName
            End Get
        End Property
        Public ReadOnly Property UserIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserId
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtCustodianRow
            Get
                Return CType(Me.Rows(index), DtCustodianRow)
            End Get
        End Property
        Public Overloads Function AddDtCustodianRow(ByVal [default] As String, ByVal [custodianId] As String, ByVal [marketId] As String, ByVal [englishName] As String, ByVal [arabicName] As String, ByVal [UserId] As String) As DtCustodianRow
            Dim rowDtCustodianRow As DtCustodianRow = CType(Me.NewRow, DtCustodianRow)
            rowDtCustodianRow.ItemArray = New Object() {[default], [custodianId], [marketId], [englishName], [arabicName], [UserId]}
            Me.Rows.Add(rowDtCustodianRow)
            Return rowDtCustodianRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtCustodianDataTable = CType(MyBase.Clone, DtCustodianDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtCustodianDataTable()
        End Function
        Friend Sub InitVars()
            Me.columndefault = MyBase.Columns("default")
            Me.columncustodianId = MyBase.Columns("custodianId")
            Me.columnmarketId = MyBase.Columns("marketId")
            Me.columnenglishName = MyBase.Columns("englishName")
            Me.columnarabicName = MyBase.Columns("arabicName")
            Me.columnUserId = MyBase.Columns("UserId")
        End Sub
        Private Sub InitClass()
            Me.columndefault = New Global.System.Data.DataColumn("default", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndefault)
            Me.columncustodianId = New Global.System.Data.DataColumn("custodianId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustodianId)
            Me.columnmarketId = New Global.System.Data.DataColumn("marketId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmarketId)
            Me.columnenglishName = New Global.System.Data.DataColumn("englishName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnenglishName)
            Me.columnarabicName = New Global.System.Data.DataColumn("arabicName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarabicName)
            Me.columnUserId = New Global.System.Data.DataColumn("UserId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserId)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtCustodianRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtCustodianRow)
        End Function
    End Class

    Partial Public Class DtCustodianRow
        Inherits Global.System.Data.DataRow
        Private tableDtCustodian As DtCustodianDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtCustodian = CType(Me.Table, DtCustodianDataTable)
        End Sub
        Public Property [default]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCustodian.defaultColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'default' in table 'DtCustodian' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCustodian.defaultColumn) = value
            End Set
        End Property
        Public Property [custodianId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCustodian.custodianIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custodianId' in table 'DtCustodian' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCustodian.custodianIdColumn) = value
            End Set
        End Property
        Public Property [marketId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCustodian.marketIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'marketId' in table 'DtCustodian' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCustodian.marketIdColumn) = value
            End Set
        End Property
        Public Property [englishName]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCustodian.englishNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'englishName' in table 'DtCustodian' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCustodian.englishNameColumn) = value
            End Set
        End Property
        Public Property [arabicName]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCustodian.arabicNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'arabicName' in table 'DtCustodian' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCustodian.arabicNameColumn) = value
            End Set
        End Property
        Public Property [UserId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCustodian.UserIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserId' in table 'DtCustodian' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCustodian.UserIdColumn) = value
            End Set
        End Property
    End Class

End Class

End Namespace
