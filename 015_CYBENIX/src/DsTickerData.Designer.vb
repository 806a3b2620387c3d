' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsTickerData")>
Partial Public Class DsTickerData
    Inherits Global.System.Data.DataSet
    Private tableDtBrokers As DtBrokersDataTable
    Private tableGroups As GroupsDataTable
    Private tableDtMKT As DtMKTDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtBrokers() As DtBrokersDataTable
        Get
            Return Me.tableDtBrokers
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Groups() As GroupsDataTable
        Get
            Return Me.tableGroups
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtMKT() As DtMKTDataTable
        Get
            Return Me.tableDtMKT
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsTickerData = CType(MyBase.Clone, DsTickerData)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableDtBrokers = CType(MyBase.Tables("DtBrokers"), DtBrokersDataTable)
        If (Not (Me.tableDtBrokers) Is Nothing) Then Me.tableDtBrokers.InitVars
        Me.tableGroups = CType(MyBase.Tables("Groups"), GroupsDataTable)
        If (Not (Me.tableGroups) Is Nothing) Then Me.tableGroups.InitVars
        Me.tableDtMKT = CType(MyBase.Tables("DtMKT"), DtMKTDataTable)
        If (Not (Me.tableDtMKT) Is Nothing) Then Me.tableDtMKT.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DsTickerData"
        Me.Namespace = "http://tempuri.org/DsTickerData.xsd"
        Me.EnforceConstraints = True
        Me.tableDtBrokers = New DtBrokersDataTable
        MyBase.Tables.Add(Me.tableDtBrokers)
        Me.tableGroups = New GroupsDataTable
        MyBase.Tables.Add(Me.tableGroups)
        Me.tableDtMKT = New DtMKTDataTable
        MyBase.Tables.Add(Me.tableDtMKT)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class DtBrokersDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtBrokersRow)
        Private columnBrokerID As Global.System.Data.DataColumn
        Private columnBName As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtBrokers"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property BrokerIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrokerID
            End Get
        End Property
        Public ReadOnly Property BNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBName
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtBrokersRow
            Get
                Return CType(Me.Rows(index), DtBrokersRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtBrokersDataTable = CType(MyBase.Clone, DtBrokersDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtBrokersDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnBrokerID = MyBase.Columns("BrokerID")
            Me.columnBName = MyBase.Columns("BName")
        End Sub
        Private Sub InitClass()
            Me.columnBrokerID = New Global.System.Data.DataColumn("BrokerID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrokerID)
            Me.columnBName = New Global.System.Data.DataColumn("BName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBName)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtBrokersRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtBrokersRow)
        End Function
    End Class

    Partial Public Class DtBrokersRow
        Inherits Global.System.Data.DataRow
        Private tableDtBrokers As DtBrokersDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtBrokers = CType(Me.Table, DtBrokersDataTable)
        End Sub
        Public Property [BrokerID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtBrokers.BrokerIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BrokerID' in table 'DtBrokers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtBrokers.BrokerIDColumn) = value
            End Set
        End Property
        Public Property [BName]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtBrokers.BNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BName' in table 'DtBrokers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtBrokers.BNameColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class GroupsDataTable
        Inherits Global.System.Data.TypedTableBase(Of GroupsRow)
        Private columnGroupID As Global.System.Data.DataColumn
        Private columnGName As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "Groups"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property GroupIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupID
            End Get
        End Property
        Public ReadOnly Property GNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGName
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As GroupsRow
            Get
                Return CType(Me.Rows(index), GroupsRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As GroupsDataTable = CType(MyBase.Clone, GroupsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New GroupsDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnGroupID = MyBase.Columns("GroupID")
            Me.columnGName = MyBase.Columns("GName")
        End Sub
        Private Sub InitClass()
            Me.columnGroupID = New Global.System.Data.DataColumn("GroupID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupID)
            Me.columnGName = New Global.System.Data.DataColumn("GName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGName)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GroupsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GroupsRow)
        End Function
    End Class

    Partial Public Class GroupsRow
        Inherits Global.System.Data.DataRow
        Private tableGroups As GroupsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGroups = CType(Me.Table, GroupsDataTable)
        End Sub
        Public Property [GroupID]() As String
            Get
                Try
                    Return CType(Me(Me.tableGroups.GroupIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GroupID' in table 'Groups' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGroups.GroupIDColumn) = value
            End Set
        End Property
        Public Property [GName]() As String
            Get
                Try
                    Return CType(Me(Me.tableGroups.GNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GName' in table 'Groups' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableGroups.GNameColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtMKTDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtMKTRow)
        Private columnMarketID As Global.System.Data.DataColumn
        Private columnMKTSym As Global.System.Data.DataColumn
        Private columnMarketSymbol As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtMKT"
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
        Public ReadOnly Property MKTSymColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMKTSym
            End Get
        End Property
        Public ReadOnly Property MarketSymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketSymbol
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtMKTRow
            Get
                Return CType(Me.Rows(index), DtMKTRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtMKTDataTable = CType(MyBase.Clone, DtMKTDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtMKTDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnMarketID = MyBase.Columns("MarketID")
            Me.columnMKTSym = MyBase.Columns("MKTSym")
            Me.columnMarketSymbol = MyBase.Columns("MarketSymbol")
        End Sub
        Private Sub InitClass()
            Me.columnMarketID = New Global.System.Data.DataColumn("MarketID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketID)
            Me.columnMKTSym = New Global.System.Data.DataColumn("MKTSym", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMKTSym)
            Me.columnMarketSymbol = New Global.System.Data.DataColumn("MarketSymbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketSymbol)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtMKTRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtMKTRow)
        End Function
    End Class

    Partial Public Class DtMKTRow
        Inherits Global.System.Data.DataRow
        Private tableDtMKT As DtMKTDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtMKT = CType(Me.Table, DtMKTDataTable)
        End Sub
        Public Property [MarketID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtMKT.MarketIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketID' in table 'DtMKT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtMKT.MarketIDColumn) = value
            End Set
        End Property
        Public Property [MKTSym]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtMKT.MKTSymColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MKTSym' in table 'DtMKT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtMKT.MKTSymColumn) = value
            End Set
        End Property
        Public Property [MarketSymbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtMKT.MarketSymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketSymbol' in table 'DtMKT' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtMKT.MarketSymbolColumn) = value
            End Set
        End Property
    End Class

End Class

End Namespace
