' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsNINs")>
Partial Public Class DsNINs
    Inherits Global.System.Data.DataSet
    Private tableDsNins As _DsNinsDataTable
    Private tableDsGroups As DsGroupsDataTable
    Private tableDsPhone As DsPhoneDataTable
    Private tableDsCnumber As DsCnumberDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property _DsNins() As _DsNinsDataTable
        Get
            Return Me.tableDsNins
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DsGroups() As DsGroupsDataTable
        Get
            Return Me.tableDsGroups
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DsPhone() As DsPhoneDataTable
        Get
            Return Me.tableDsPhone
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DsCnumber() As DsCnumberDataTable
        Get
            Return Me.tableDsCnumber
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsNINs = CType(MyBase.Clone, DsNINs)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableDsNins = CType(MyBase.Tables("DsNins"), _DsNinsDataTable)
        If (Not (Me.tableDsNins) Is Nothing) Then Me.tableDsNins.InitVars
        Me.tableDsGroups = CType(MyBase.Tables("DsGroups"), DsGroupsDataTable)
        If (Not (Me.tableDsGroups) Is Nothing) Then Me.tableDsGroups.InitVars
        Me.tableDsPhone = CType(MyBase.Tables("DsPhone"), DsPhoneDataTable)
        If (Not (Me.tableDsPhone) Is Nothing) Then Me.tableDsPhone.InitVars
        Me.tableDsCnumber = CType(MyBase.Tables("DsCnumber"), DsCnumberDataTable)
        If (Not (Me.tableDsCnumber) Is Nothing) Then Me.tableDsCnumber.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DsNINs"
        Me.Namespace = "http://tempuri.org/DsNINs.xsd"
        Me.EnforceConstraints = True
        Me.tableDsNins = New _DsNinsDataTable
        MyBase.Tables.Add(Me.tableDsNins)
        Me.tableDsGroups = New DsGroupsDataTable
        MyBase.Tables.Add(Me.tableDsGroups)
        Me.tableDsPhone = New DsPhoneDataTable
        MyBase.Tables.Add(Me.tableDsPhone)
        Me.tableDsCnumber = New DsCnumberDataTable
        MyBase.Tables.Add(Me.tableDsCnumber)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class _DsNinsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DsNinsRow)
        Private columnUserID As Global.System.Data.DataColumn
        Private columnfieldValue As Global.System.Data.DataColumn
        Private columnfieldDesc As Global.System.Data.DataColumn
        Private columnmarketId As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DsNins"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property UserIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserID
            End Get
        End Property
        Public ReadOnly Property fieldValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfieldValue
            End Get
        End Property
        Public ReadOnly Property fieldDescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfieldDesc
            End Get
        End Property
        Public ReadOnly Property marketIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmarketId
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DsNinsRow
            Get
                Return CType(Me.Rows(index), DsNinsRow)
            End Get
        End Property
        Public Overloads Function AddDsNinsRow(ByVal [UserID] As String, ByVal [fieldValue] As String, ByVal [fieldDesc] As String, ByVal [marketId] As String) As DsNinsRow
            Dim rowDsNinsRow As DsNinsRow = CType(Me.NewRow, DsNinsRow)
            rowDsNinsRow.ItemArray = New Object() {[UserID], [fieldValue], [fieldDesc], [marketId]}
            Me.Rows.Add(rowDsNinsRow)
            Return rowDsNinsRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As _DsNinsDataTable = CType(MyBase.Clone, _DsNinsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New _DsNinsDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnUserID = MyBase.Columns("UserID")
            Me.columnfieldValue = MyBase.Columns("fieldValue")
            Me.columnfieldDesc = MyBase.Columns("fieldDesc")
            Me.columnmarketId = MyBase.Columns("marketId")
        End Sub
        Private Sub InitClass()
            Me.columnUserID = New Global.System.Data.DataColumn("UserID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserID)
            Me.columnfieldValue = New Global.System.Data.DataColumn("fieldValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfieldValue)
            Me.columnfieldDesc = New Global.System.Data.DataColumn("fieldDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfieldDesc)
            Me.columnmarketId = New Global.System.Data.DataColumn("marketId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmarketId)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DsNinsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DsNinsRow)
        End Function
    End Class

    Partial Public Class DsNinsRow
        Inherits Global.System.Data.DataRow
        Private tableDsNins As _DsNinsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDsNins = CType(Me.Table, _DsNinsDataTable)
        End Sub
        Public Property [UserID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsNins.UserIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserID' in table 'DsNins' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsNins.UserIDColumn) = value
            End Set
        End Property
        Public Property [fieldValue]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsNins.fieldValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fieldValue' in table 'DsNins' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsNins.fieldValueColumn) = value
            End Set
        End Property
        Public Property [fieldDesc]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsNins.fieldDescColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'fieldDesc' in table 'DsNins' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsNins.fieldDescColumn) = value
            End Set
        End Property
        Public Property [marketId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsNins.marketIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'marketId' in table 'DsNins' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsNins.marketIdColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DsGroupsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DsGroupsRow)
        Private columnGroupUserID As Global.System.Data.DataColumn
        Private columngroupUserFullName As Global.System.Data.DataColumn
        Private columnnameSuffix As Global.System.Data.DataColumn
        Private columnduplicateOfUserId As Global.System.Data.DataColumn
        Private columnAllowMargin As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DsGroups"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property GroupUserIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupUserID
            End Get
        End Property
        Public ReadOnly Property groupUserFullNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngroupUserFullName
            End Get
        End Property
        Public ReadOnly Property nameSuffixColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnameSuffix
            End Get
        End Property
        Public ReadOnly Property duplicateOfUserIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnduplicateOfUserId
            End Get
        End Property
        Public ReadOnly Property AllowMarginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAllowMargin
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DsGroupsRow
            Get
                Return CType(Me.Rows(index), DsGroupsRow)
            End Get
        End Property
        Public Overloads Function AddDsGroupsRow(ByVal [GroupUserID] As String, ByVal [groupUserFullName] As String, ByVal [nameSuffix] As String, ByVal [duplicateOfUserId] As String, ByVal [AllowMargin] As String) As DsGroupsRow
            Dim rowDsGroupsRow As DsGroupsRow = CType(Me.NewRow, DsGroupsRow)
            rowDsGroupsRow.ItemArray = New Object() {[GroupUserID], [groupUserFullName], [nameSuffix], [duplicateOfUserId], [AllowMargin]}
            Me.Rows.Add(rowDsGroupsRow)
            Return rowDsGroupsRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DsGroupsDataTable = CType(MyBase.Clone, DsGroupsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DsGroupsDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnGroupUserID = MyBase.Columns("GroupUserID")
            Me.columngroupUserFullName = MyBase.Columns("groupUserFullName")
            Me.columnnameSuffix = MyBase.Columns("nameSuffix")
            Me.columnduplicateOfUserId = MyBase.Columns("duplicateOfUserId")
            Me.columnAllowMargin = MyBase.Columns("AllowMargin")
        End Sub
        Private Sub InitClass()
            Me.columnGroupUserID = New Global.System.Data.DataColumn("GroupUserID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupUserID)
            Me.columngroupUserFullName = New Global.System.Data.DataColumn("groupUserFullName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngroupUserFullName)
            Me.columnnameSuffix = New Global.System.Data.DataColumn("nameSuffix", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnameSuffix)
            Me.columnduplicateOfUserId = New Global.System.Data.DataColumn("duplicateOfUserId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnduplicateOfUserId)
            Me.columnAllowMargin = New Global.System.Data.DataColumn("AllowMargin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAllowMargin)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DsGroupsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DsGroupsRow)
        End Function
    End Class

    Partial Public Class DsGroupsRow
        Inherits Global.System.Data.DataRow
        Private tableDsGroups As DsGroupsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDsGroups = CType(Me.Table, DsGroupsDataTable)
        End Sub
        Public Property [GroupUserID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsGroups.GroupUserIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GroupUserID' in table 'DsGroups' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsGroups.GroupUserIDColumn) = value
            End Set
        End Property
        Public Property [groupUserFullName]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsGroups.groupUserFullNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'groupUserFullName' in table 'DsGroups' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsGroups.groupUserFullNameColumn) = value
            End Set
        End Property
        Public Property [nameSuffix]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsGroups.nameSuffixColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nameSuffix' in table 'DsGroups' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsGroups.nameSuffixColumn) = value
            End Set
        End Property
        Public Property [duplicateOfUserId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsGroups.duplicateOfUserIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'duplicateOfUserId' in table 'DsGroups' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsGroups.duplicateOfUserIdColumn) = value
            End Set
        End Property
        Public Property [AllowMargin]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsGroups.AllowMarginColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AllowMargin' in table 'DsGroups' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsGroups.AllowMarginColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DsPhoneDataTable
        Inherits Global.System.Data.TypedTableBase(Of DsPhoneRow)
        Private columnUserID As Global.System.Data.DataColumn
        Private columnPhoneNumber As Global.System.Data.DataColumn
        Private columnPhoneDesc As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DsPhone"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property UserIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserID
            End Get
        End Property
        Public ReadOnly Property PhoneNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneNumber
            End Get
        End Property
        Public ReadOnly Property PhoneDescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPhoneDesc
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DsPhoneRow
            Get
                Return CType(Me.Rows(index), DsPhoneRow)
            End Get
        End Property
        Public Overloads Function AddDsPhoneRow(ByVal [UserID] As String, ByVal [PhoneNumber] As String, ByVal [PhoneDesc] As String) As DsPhoneRow
            Dim rowDsPhoneRow As DsPhoneRow = CType(Me.NewRow, DsPhoneRow)
            rowDsPhoneRow.ItemArray = New Object() {[UserID], [PhoneNumber], [PhoneDesc]}
            Me.Rows.Add(rowDsPhoneRow)
            Return rowDsPhoneRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DsPhoneDataTable = CType(MyBase.Clone, DsPhoneDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DsPhoneDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnUserID = MyBase.Columns("UserID")
            Me.columnPhoneNumber = MyBase.Columns("PhoneNumber")
            Me.columnPhoneDesc = MyBase.Columns("PhoneDesc")
        End Sub
        Private Sub InitClass()
            Me.columnUserID = New Global.System.Data.DataColumn("UserID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserID)
            Me.columnPhoneNumber = New Global.System.Data.DataColumn("PhoneNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoneNumber)
            Me.columnPhoneDesc = New Global.System.Data.DataColumn("PhoneDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPhoneDesc)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DsPhoneRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DsPhoneRow)
        End Function
    End Class

    Partial Public Class DsPhoneRow
        Inherits Global.System.Data.DataRow
        Private tableDsPhone As DsPhoneDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDsPhone = CType(Me.Table, DsPhoneDataTable)
        End Sub
        Public Property [UserID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsPhone.UserIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserID' in table 'DsPhone' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsPhone.UserIDColumn) = value
            End Set
        End Property
        Public Property [PhoneNumber]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsPhone.PhoneNumberColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PhoneNumber' in table 'DsPhone' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsPhone.PhoneNumberColumn) = value
            End Set
        End Property
        Public Property [PhoneDesc]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsPhone.PhoneDescColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PhoneDesc' in table 'DsPhone' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsPhone.PhoneDescColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DsCnumberDataTable
        Inherits Global.System.Data.TypedTableBase(Of DsCnumberRow)
        Private columnUserID As Global.System.Data.DataColumn
        Private columnCNumber As Global.System.Data.DataColumn
        Private columnDesc As Global.System.Data.DataColumn
        Private columnMarketID As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DsCnumber"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property UserIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserID
            End Get
        End Property
        Public ReadOnly Property CNumberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCNumber
            End Get
        End Property
        Public ReadOnly Property DescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDesc
            End Get
        End Property
        Public ReadOnly Property MarketIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketID
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DsCnumberRow
            Get
                Return CType(Me.Rows(index), DsCnumberRow)
            End Get
        End Property
        Public Overloads Function AddDsCnumberRow(ByVal [UserID] As String, ByVal [CNumber] As String, ByVal [Desc] As String, ByVal [MarketID] As String) As DsCnumberRow
            Dim rowDsCnumberRow As DsCnumberRow = CType(Me.NewRow, DsCnumberRow)
            rowDsCnumberRow.ItemArray = New Object() {[UserID], [CNumber], [Desc], [MarketID]}
            Me.Rows.Add(rowDsCnumberRow)
            Return rowDsCnumberRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DsCnumberDataTable = CType(MyBase.Clone, DsCnumberDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DsCnumberDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnUserID = MyBase.Columns("UserID")
            Me.columnCNumber = MyBase.Columns("CNumber")
            Me.columnDesc = MyBase.Columns("Desc")
            Me.columnMarketID = MyBase.Columns("MarketID")
        End Sub
        Private Sub InitClass()
            Me.columnUserID = New Global.System.Data.DataColumn("UserID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserID)
            Me.columnCNumber = New Global.System.Data.DataColumn("CNumber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCNumber)
            Me.columnDesc = New Global.System.Data.DataColumn("Desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesc)
            Me.columnMarketID = New Global.System.Data.DataColumn("MarketID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketID)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DsCnumberRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DsCnumberRow)
        End Function
    End Class

    Partial Public Class DsCnumberRow
        Inherits Global.System.Data.DataRow
        Private tableDsCnumber As DsCnumberDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDsCnumber = CType(Me.Table, DsCnumberDataTable)
        End Sub
        Public Property [UserID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsCnumber.UserIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserID' in table 'DsCnumber' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsCnumber.UserIDColumn) = value
            End Set
        End Property
        Public Property [CNumber]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsCnumber.CNumberColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CNumber' in table 'DsCnumber' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsCnumber.CNumberColumn) = value
            End Set
        End Property
        Public Property [Desc]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsCnumber.DescColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Desc' in table 'DsCnumber' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsCnumber.DescColumn) = value
            End Set
        End Property
        Public Property [MarketID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDsCnumber.MarketIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketID' in table 'DsCnumber' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDsCnumber.MarketIDColumn) = value
            End Set
        End Property
    End Class

End Class

End Namespace
