' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DSOrdersSettings")>
Partial Public Class DSOrdersSettings
    Inherits Global.System.Data.DataSet
    Private tableOrdrListSettings As OrdrListSettingsDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property OrdrListSettings() As OrdrListSettingsDataTable
        Get
            Return Me.tableOrdrListSettings
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DSOrdersSettings = CType(MyBase.Clone, DSOrdersSettings)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableOrdrListSettings = CType(MyBase.Tables("OrdrListSettings"), OrdrListSettingsDataTable)
        If (Not (Me.tableOrdrListSettings) Is Nothing) Then Me.tableOrdrListSettings.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DSOrdersSettings"
        Me.Namespace = "http://tempuri.org/DSOrdersSettings.xsd"
        Me.EnforceConstraints = True
        Me.tableOrdrListSettings = New OrdrListSettingsDataTable
        MyBase.Tables.Add(Me.tableOrdrListSettings)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class OrdrListSettingsDataTable
        Inherits Global.System.Data.TypedTableBase(Of OrdrListSettingsRow)
        Private columnOrderID As Global.System.Data.DataColumn
        Private columnOrderType As Global.System.Data.DataColumn
        Private columnExpiryId As Global.System.Data.DataColumn
        Private columnExpiryDate As Global.System.Data.DataColumn
        Private columnInstructionID As Global.System.Data.DataColumn
        Private columnOrderSource As Global.System.Data.DataColumn
        Private columnCustodian As Global.System.Data.DataColumn
        Private columnSubUserID As Global.System.Data.DataColumn
        Private columnDisclosedQty As Global.System.Data.DataColumn
        Private columnNotes As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "OrdrListSettings"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property OrderIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrderID
            End Get
        End Property
        Public ReadOnly Property OrderTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrderType
            End Get
        End Property
        Public ReadOnly Property ExpiryIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpiryId
            End Get
        End Property
        Public ReadOnly Property ExpiryDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpiryDate
            End Get
        End Property
        Public ReadOnly Property InstructionIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInstructionID
            End Get
        End Property
        Public ReadOnly Property OrderSourceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrderSource
            End Get
        End Property
        Public ReadOnly Property CustodianColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustodian
            End Get
        End Property
        Public ReadOnly Property SubUserIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubUserID
            End Get
        End Property
        Public ReadOnly Property DisclosedQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisclosedQty
            End Get
        End Property
        Public ReadOnly Property NotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNotes
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As OrdrListSettingsRow
            Get
                Return CType(Me.Rows(index), OrdrListSettingsRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As OrdrListSettingsDataTable = CType(MyBase.Clone, OrdrListSettingsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New OrdrListSettingsDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnOrderID = MyBase.Columns("OrderID")
            Me.columnOrderType = MyBase.Columns("OrderType")
            Me.columnExpiryId = MyBase.Columns("ExpiryId")
            Me.columnExpiryDate = MyBase.Columns("ExpiryDate")
            Me.columnInstructionID = MyBase.Columns("InstructionID")
            Me.columnOrderSource = MyBase.Columns("OrderSource")
            Me.columnCustodian = MyBase.Columns("Custodian")
            Me.columnSubUserID = MyBase.Columns("SubUserID")
            Me.columnDisclosedQty = MyBase.Columns("DisclosedQty")
            Me.columnNotes = MyBase.Columns("Notes")
        End Sub
        Private Sub InitClass()
            Me.columnOrderID = New Global.System.Data.DataColumn("OrderID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderID)
            Me.columnOrderType = New Global.System.Data.DataColumn("OrderType", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderType)
            Me.columnExpiryId = New Global.System.Data.DataColumn("ExpiryId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpiryId)
            Me.columnExpiryDate = New Global.System.Data.DataColumn("ExpiryDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpiryDate)
            Me.columnInstructionID = New Global.System.Data.DataColumn("InstructionID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInstructionID)
            Me.columnOrderSource = New Global.System.Data.DataColumn("OrderSource", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderSource)
            Me.columnCustodian = New Global.System.Data.DataColumn("Custodian", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustodian)
            Me.columnSubUserID = New Global.System.Data.DataColumn("SubUserID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubUserID)
            Me.columnDisclosedQty = New Global.System.Data.DataColumn("DisclosedQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisclosedQty)
            Me.columnNotes = New Global.System.Data.DataColumn("Notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotes)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New OrdrListSettingsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(OrdrListSettingsRow)
        End Function
    End Class

    Partial Public Class OrdrListSettingsRow
        Inherits Global.System.Data.DataRow
        Private tableOrdrListSettings As OrdrListSettingsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableOrdrListSettings = CType(Me.Table, OrdrListSettingsDataTable)
        End Sub
        Public Property [OrderID]() As String
            Get
                Try
                    Return CType(Me(Me.tableOrdrListSettings.OrderIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OrderID' in table 'OrdrListSettings' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableOrdrListSettings.OrderIDColumn) = value
            End Set
        End Property
        Public Property [OrderType]() As String
            Get
                Try
                    Return CType(Me(Me.tableOrdrListSettings.OrderTypeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OrderType' in table 'OrdrListSettings' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableOrdrListSettings.OrderTypeColumn) = value
            End Set
        End Property
        Public Property [ExpiryId]() As String
            Get
                Try
                    Return CType(Me(Me.tableOrdrListSettings.ExpiryIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpiryId' in table 'OrdrListSettings' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableOrdrListSettings.ExpiryIdColumn) = value
            End Set
        End Property
        Public Property [ExpiryDate]() As String
            Get
                Try
                    Return CType(Me(Me.tableOrdrListSettings.ExpiryDateColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpiryDate' in table 'OrdrListSettings' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableOrdrListSettings.ExpiryDateColumn) = value
            End Set
        End Property
        Public Property [InstructionID]() As String
            Get
                Try
                    Return CType(Me(Me.tableOrdrListSettings.InstructionIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InstructionID' in table 'OrdrListSettings' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableOrdrListSettings.InstructionIDColumn) = value
            End Set
        End Property
        Public Property [OrderSource]() As String
            Get
                Try
                    Return CType(Me(Me.tableOrdrListSettings.OrderSourceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OrderSource' in table 'OrdrListSettings' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableOrdrListSettings.OrderSourceColumn) = value
            End Set
        End Property
        Public Property [Custodian]() As String
            Get
                Try
                    Return CType(Me(Me.tableOrdrListSettings.CustodianColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custodian' in table 'OrdrListSettings' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableOrdrListSettings.CustodianColumn) = value
            End Set
        End Property
        Public Property [SubUserID]() As String
            Get
                Try
                    Return CType(Me(Me.tableOrdrListSettings.SubUserIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubUserID' in table 'OrdrListSettings' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableOrdrListSettings.SubUserIDColumn) = value
            End Set
        End Property
        Public Property [Notes]() As String
            Get
                Try
                    Return CType(Me(Me.tableOrdrListSettings.NotesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Notes' in table 'OrdrListSettings' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableOrdrListSettings.NotesColumn) = value
            End Set
        End Property
    End Class

End Class

End Namespace
