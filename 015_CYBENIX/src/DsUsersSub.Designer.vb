' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsUsersSub")>
Partial Public Class DsUsersSub
    Inherits Global.System.Data.DataSet
    Private tableDtSubUser As DtSubUserDataTable
    Private tableDtUsers As DtUsersDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtSubUser() As DtSubUserDataTable
        Get
            Return Me.tableDtSubUser
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtUsers() As DtUsersDataTable
        Get
            Return Me.tableDtUsers
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsUsersSub = CType(MyBase.Clone, DsUsersSub)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableDtSubUser = CType(MyBase.Tables("DtSubUser"), DtSubUserDataTable)
        If (Not (Me.tableDtSubUser) Is Nothing) Then Me.tableDtSubUser.InitVars
        Me.tableDtUsers = CType(MyBase.Tables("DtUsers"), DtUsersDataTable)
        If (Not (Me.tableDtUsers) Is Nothing) Then Me.tableDtUsers.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DsUsersSub"
        Me.Namespace = "http://tempuri.org/DsUsersSub.xsd"
        Me.EnforceConstraints = True
        Me.tableDtSubUser = New DtSubUserDataTable
        MyBase.Tables.Add(Me.tableDtSubUser)
        Me.tableDtUsers = New DtUsersDataTable
        MyBase.Tables.Add(Me.tableDtUsers)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class DtSubUserDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtSubUserRow)
        Private columnUserId As Global.System.Data.DataColumn
        Private columnSubID As Global.System.Data.DataColumn
        Private columnSubEnName As Global.System.Data.DataColumn
        Private columnnameAr As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtSubUser"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property UserIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserId
            End Get
        End Property
        Public ReadOnly Property SubIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubID
            End Get
        End Property
        Public ReadOnly Property SubEnNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSubEnName
            End Get
        End Property
        Public ReadOnly Property nameArColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnameAr
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtSubUserRow
            Get
                Return CType(Me.Rows(index), DtSubUserRow)
            End Get
        End Property
        Public Overloads Function AddDtSubUserRow(ByVal [UserId] As String, ByVal [SubID] As String, ByVal [SubEnName] As String, ByVal [nameAr] As String) As DtSubUserRow
            Dim rowDtSubUserRow As DtSubUserRow = CType(Me.NewRow, DtSubUserRow)
            rowDtSubUserRow.ItemArray = New Object() {[UserId], [SubID], [SubEnName], [nameAr]}
            Me.Rows.Add(rowDtSubUserRow)
            Return rowDtSubUserRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtSubUserDataTable = CType(MyBase.Clone, DtSubUserDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtSubUserDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnUserId = MyBase.Columns("UserId")
            Me.columnSubID = MyBase.Columns("SubID")
            Me.columnSubEnName = MyBase.Columns("SubEnName")
            Me.columnnameAr = MyBase.Columns("nameAr")
        End Sub
        Private Sub InitClass()
            Me.columnUserId = New Global.System.Data.DataColumn("UserId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserId)
            Me.columnSubID = New Global.System.Data.DataColumn("SubID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubID)
            Me.columnSubEnName = New Global.System.Data.DataColumn("SubEnName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubEnName)
            Me.columnnameAr = New Global.System.Data.DataColumn("nameAr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnameAr)
        End Sub
        Public Function NewDtSubUserRow() As DtSubUserRow
            Return CType(Me.NewRow, DtSubUserRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtSubUserRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtSubUserRow)
        End Function
        Public Sub RemoveDtSubUserRow(ByVal row As DtSubUserRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    Partial Public Class DtSubUserRow
        Inherits Global.System.Data.DataRow
        Private tableDtSubUser As DtSubUserDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtSubUser = CType(Me.Table, DtSubUserDataTable)
        End Sub
        Public Property [UserId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSubUser.UserIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserId' in table 'DtSubUser' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSubUser.UserIdColumn) = value
            End Set
        End Property
        Public Property [SubID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSubUser.SubIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubID' in table 'DtSubUser' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSubUser.SubIDColumn) = value
            End Set
        End Property
        Public Property [SubEnName]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSubUser.SubEnNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SubEnName' in table 'DtSubUser' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSubUser.SubEnNameColumn) = value
            End Set
        End Property
        Public Property [nameAr]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSubUser.nameArColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nameAr' in table 'DtSubUser' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSubUser.nameArColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtUsersDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtUsersRow)
        Private columnUserId As Global.System.Data.DataColumn
        Private columnUserName As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtUsers"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property UserIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserId
            End Get
        End Property
        Public ReadOnly Property UserNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserName
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtUsersRow
            Get
                Return CType(Me.Rows(index), DtUsersRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtUsersDataTable = CType(MyBase.Clone, DtUsersDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtUsersDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnUserId = MyBase.Columns("UserId")
            Me.columnUserName = MyBase.Columns("UserName")
        End Sub
        Private Sub InitClass()
            Me.columnUserId = New Global.System.Data.DataColumn("UserId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserId)
            Me.columnUserName = New Global.System.Data.DataColumn("UserName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserName)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtUsersRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtUsersRow)
        End Function
    End Class

    Partial Public Class DtUsersRow
        Inherits Global.System.Data.DataRow
        Private tableDtUsers As DtUsersDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtUsers = CType(Me.Table, DtUsersDataTable)
        End Sub
        Public Property [UserId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtUsers.UserIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserId' in table 'DtUsers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtUsers.UserIdColumn) = value
            End Set
        End Property
        Public Property [UserName]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtUsers.UserNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserName' in table 'DtUsers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtUsers.UserNameColumn) = value
            End Set
        End Property
    End Class

End Class

End Namespace
