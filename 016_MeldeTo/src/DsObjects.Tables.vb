' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace Global.CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsObjects")>
Partial Public Class DsObjects
    Private tableDtSymbols As DtSymbolsDataTable
    Private tableDtGroups As DtGroupsDataTable
    Private tableDtBrokerUsers As DtBrokerUsersDataTable
    Private tableDtCustodians As DtCustodiansDataTable
    Private tableDtExp As DtExpDataTable
    Private tableDtMarktOrderOption As DtMarktOrderOptionDataTable
    Private tableDtordersource As DtordersourceDataTable
    Private tableDtSecurity_Types As DtSecurity_TypesDataTable
    Private tableDtChartData As DtChartDataDataTable
    Private tableMarketPreTrades As MarketPreTradesDataTable
    Private tableMarketTrades As MarketTradesDataTable
    Private tablePreTrades As PreTradesDataTable
    Private tableDtMarketInstruction As DtMarketInstructionDataTable
    Private tableDtManageOrders As DtManageOrdersDataTable
    Private tabledtUserName As dtUserNameDataTable
    Private tableDtPortfolio As DtPortfolioDataTable
    Private tableDtAvailableForTrade As DtAvailableForTradeDataTable
    Private tableDtSubUser As DtSubUserDataTable
    Private tableDtWatchlistDs As DtWatchlistDsDataTable
    Private tableDtMarkets As DtMarketsDataTable
    Private tableDtUserGroup As DtUserGroupDataTable
    Private tabledtCurnC As dtCurnCDataTable
    Private tableDtItems As DtItemsDataTable
    Private tableDtCashInte As DtCashInteDataTable
    Private tableDtAccSumm As DtAccSummDataTable
    Private tableDtPorfNew As DtPorfNewDataTable
    Private tableDtCashNew As DtCashNewDataTable
    Private tableDtNewPortf As DtNewPortfDataTable
    Private tableDtWatchSym As DtWatchSymDataTable
    Private tableDtWatchPort As DtWatchPortDataTable
    Private tableDsSymbolsX As DsSymbolsXDataTable
    Private tableTmpPreTrades As TmpPreTradesDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        AddHandler MyBase.Tables.CollectionChanged, AddressOf Me.SchemaChanged
        AddHandler MyBase.Relations.CollectionChanged, AddressOf Me.SchemaChanged
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtSymbols() As DtSymbolsDataTable
        Get
            Return Me.tableDtSymbols
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtBrokerUsers() As DtBrokerUsersDataTable
        Get
            Return Me.tableDtBrokerUsers
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtCustodians() As DtCustodiansDataTable
        Get
            Return Me.tableDtCustodians
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtExp() As DtExpDataTable
        Get
            Return Me.tableDtExp
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtMarktOrderOption() As DtMarktOrderOptionDataTable
        Get
            Return Me.tableDtMarktOrderOption
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Dtordersource() As DtordersourceDataTable
        Get
            Return Me.tableDtordersource
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtSecurity_Types() As DtSecurity_TypesDataTable
        Get
            Return Me.tableDtSecurity_Types
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtMarketInstruction() As DtMarketInstructionDataTable
        Get
            Return Me.tableDtMarketInstruction
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtManageOrders() As DtManageOrdersDataTable
        Get
            Return Me.tableDtManageOrders
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property dtUserName() As dtUserNameDataTable
        Get
            Return Me.tabledtUserName
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtSubUser() As DtSubUserDataTable
        Get
            Return Me.tableDtSubUser
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtWatchlistDs() As DtWatchlistDsDataTable
        Get
            Return Me.tableDtWatchlistDs
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtMarkets() As DtMarketsDataTable
        Get
            Return Me.tableDtMarkets
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtUserGroup() As DtUserGroupDataTable
        Get
            Return Me.tableDtUserGroup
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property dtCurnC() As dtCurnCDataTable
        Get
            Return Me.tabledtCurnC
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DsSymbolsX() As DsSymbolsXDataTable
        Get
            Return Me.tableDsSymbolsX
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsObjects = CType(MyBase.Clone, DsObjects)
        cln.InitVars
        Return cln
    End Function

    <Global.System.Serializable()>
    Partial Public Class DtSymbolsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtSymbolsRow)
        Private columnTickerID As Global.System.Data.DataColumn
        Private columnSymbol As Global.System.Data.DataColumn
        Private columnSymbolAlias As Global.System.Data.DataColumn
        Private columnDescription As Global.System.Data.DataColumn
        Private columnDescription_AR As Global.System.Data.DataColumn
        Private columnMarketID As Global.System.Data.DataColumn
        Private columnLimitUp As Global.System.Data.DataColumn
        Private columnLimitDown As Global.System.Data.DataColumn
        Private columnBidPrice As Global.System.Data.DataColumn
        Private columnBidVolume As Global.System.Data.DataColumn
        Private columnAskPrice As Global.System.Data.DataColumn
        Private columnAskVolume As Global.System.Data.DataColumn
        Private columnPrice As Global.System.Data.DataColumn
        Private columnLastUpdatedTime As Global.System.Data.DataColumn
        Private columnSec_Type_id As Global.System.Data.DataColumn
        Private columnMarketName As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtSymbols"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property TickerIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTickerID
            End Get
        End Property
        Public ReadOnly Property SymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSymbol
            End Get
        End Property
        Public ReadOnly Property SymbolAliasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSymbolAlias
            End Get
        End Property
        Public ReadOnly Property DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescription
            End Get
        End Property
        Public ReadOnly Property MarketIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketID
            End Get
        End Property
        Public ReadOnly Property LimitUpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLimitUp
            End Get
        End Property
        Public ReadOnly Property LimitDownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLimitDown
            End Get
        End Property
        Public ReadOnly Property BidVolumeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBidVolume
            End Get
        End Property
        Public ReadOnly Property AskVolumeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAskVolume
            End Get
        End Property
        Public ReadOnly Property PriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrice
            End Get
        End Property
        Public ReadOnly Property LastUpdatedTimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastUpdatedTime
            End Get
        End Property
        Public ReadOnly Property Sec_Type_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSec_Type_id
            End Get
        End Property
        Public ReadOnly Property MarketNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketName
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtSymbolsRow
            Get
                Return CType(Me.Rows(index), DtSymbolsRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtSymbolsDataTable = CType(MyBase.Clone, DtSymbolsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtSymbolsDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnTickerID = MyBase.Columns("TickerID")
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnSymbolAlias = MyBase.Columns("SymbolAlias")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnDescription_AR = MyBase.Columns("Description_AR")
            Me.columnMarketID = MyBase.Columns("MarketID")
            Me.columnLimitUp = MyBase.Columns("LimitUp")
            Me.columnLimitDown = MyBase.Columns("LimitDown")
            Me.columnBidPrice = MyBase.Columns("BidPrice")
            Me.columnBidVolume = MyBase.Columns("BidVolume")
            Me.columnAskPrice = MyBase.Columns("AskPrice")
            Me.columnAskVolume = MyBase.Columns("AskVolume")
            Me.columnPrice = MyBase.Columns("Price")
            Me.columnLastUpdatedTime = MyBase.Columns("LastUpdatedTime")
            Me.columnSec_Type_id = MyBase.Columns("Sec_Type_id")
            Me.columnMarketName = MyBase.Columns("MarketName")
        End Sub
        Private Sub InitClass()
            Me.columnTickerID = New Global.System.Data.DataColumn("TickerID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTickerID)
            Me.columnSymbol = New Global.System.Data.DataColumn("Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbol)
            Me.columnSymbolAlias = New Global.System.Data.DataColumn("SymbolAlias", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbolAlias)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnDescription_AR = New Global.System.Data.DataColumn("Description_AR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription_AR)
            Me.columnMarketID = New Global.System.Data.DataColumn("MarketID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketID)
            Me.columnLimitUp = New Global.System.Data.DataColumn("LimitUp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLimitUp)
            Me.columnLimitDown = New Global.System.Data.DataColumn("LimitDown", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLimitDown)
            Me.columnBidPrice = New Global.System.Data.DataColumn("BidPrice", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBidPrice)
            Me.columnBidVolume = New Global.System.Data.DataColumn("BidVolume", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBidVolume)
            Me.columnAskPrice = New Global.System.Data.DataColumn("AskPrice", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAskPrice)
            Me.columnAskVolume = New Global.System.Data.DataColumn("AskVolume", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAskVolume)
            Me.columnPrice = New Global.System.Data.DataColumn("Price", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrice)
            Me.columnLastUpdatedTime = New Global.System.Data.DataColumn("LastUpdatedTime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastUpdatedTime)
            Me.columnSec_Type_id = New Global.System.Data.DataColumn("Sec_Type_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSec_Type_id)
            Me.columnMarketName = New Global.System.Data.DataColumn("MarketName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketName)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtSymbolsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtSymbolsRow)
        End Function
    End Class

    Partial Public Class DtSymbolsRow
        Inherits Global.System.Data.DataRow
        Private tableDtSymbols As DtSymbolsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtSymbols = CType(Me.Table, DtSymbolsDataTable)
        End Sub
        Public Property [TickerID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.TickerIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TickerID' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.TickerIDColumn) = value
            End Set
        End Property
        Public Property [Symbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.SymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Symbol' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.SymbolColumn) = value
            End Set
        End Property
        Public Property [SymbolAlias]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.SymbolAliasColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SymbolAlias' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.SymbolAliasColumn) = value
            End Set
        End Property
        Public Property [Description]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.DescriptionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.DescriptionColumn) = value
            End Set
        End Property
        Public Property [MarketID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.MarketIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketID' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.MarketIDColumn) = value
            End Set
        End Property
        Public Property [LimitUp]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.LimitUpColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LimitUp' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.LimitUpColumn) = value
            End Set
        End Property
        Public Property [LimitDown]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.LimitDownColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LimitDown' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.LimitDownColumn) = value
            End Set
        End Property
        Public Property [BidVolume]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.BidVolumeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BidVolume' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.BidVolumeColumn) = value
            End Set
        End Property
        Public Property [AskVolume]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.AskVolumeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AskVolume' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.AskVolumeColumn) = value
            End Set
        End Property
        Public Property [Price]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.PriceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Price' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.PriceColumn) = value
            End Set
        End Property
        Public Property [LastUpdatedTime]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.LastUpdatedTimeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastUpdatedTime' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.LastUpdatedTimeColumn) = value
            End Set
        End Property
        Public Property [Sec_Type_id]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.Sec_Type_idColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sec_Type_id' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.Sec_Type_idColumn) = value
            End Set
        End Property
        Public Property [MarketName]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSymbols.MarketNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketName' in table 'DtSymbols' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSymbols.MarketNameColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtGroupsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtGroupsRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "DtGroups"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtGroupsRow
            Get
                Return CType(Me.Rows(index), DtGroupsRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtGroupsDataTable = CType(MyBase.Clone, DtGroupsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtGroupsDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtGroupsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtGroupsRow)
        End Function
    End Class

    Partial Public Class DtGroupsRow
        Inherits Global.System.Data.DataRow
        Private tableDtGroups As DtGroupsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtGroups = CType(Me.Table, DtGroupsDataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtBrokerUsersDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtBrokerUsersRow)
        Private columnBrokerID As Global.System.Data.DataColumn
        Private columnBrokerUserName As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtBrokerUsers"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public ReadOnly Property BrokerUserNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrokerUserName
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtBrokerUsersRow
            Get
                Return CType(Me.Rows(index), DtBrokerUsersRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtBrokerUsersDataTable = CType(MyBase.Clone, DtBrokerUsersDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtBrokerUsersDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnBrokerID = MyBase.Columns("BrokerID")
            Me.columnBrokerUserName = MyBase.Columns("BrokerUserName")
        End Sub
        Private Sub InitClass()
            Me.columnBrokerID = New Global.System.Data.DataColumn("BrokerID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrokerID)
            Me.columnBrokerUserName = New Global.System.Data.DataColumn("BrokerUserName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrokerUserName)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtBrokerUsersRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtBrokerUsersRow)
        End Function
    End Class

    Partial Public Class DtBrokerUsersRow
        Inherits Global.System.Data.DataRow
        Private tableDtBrokerUsers As DtBrokerUsersDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtBrokerUsers = CType(Me.Table, DtBrokerUsersDataTable)
        End Sub
        Public Property [BrokerID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtBrokerUsers.BrokerIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BrokerID' in table 'DtBrokerUsers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtBrokerUsers.BrokerIDColumn) = value
            End Set
        End Property
        Public Property [BrokerUserName]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtBrokerUsers.BrokerUserNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BrokerUserName' in table 'DtBrokerUsers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtBrokerUsers.BrokerUserNameColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtCustodiansDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtCustodiansRow)
        Private columnCustodian As Global.System.Data.DataColumn
        Private columnMarketID As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtCustodians"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property CustodianColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustodian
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtCustodiansRow
            Get
                Return CType(Me.Rows(index), DtCustodiansRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtCustodiansDataTable = CType(MyBase.Clone, DtCustodiansDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtCustodiansDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnCustodian = MyBase.Columns("Custodian")
            Me.columnMarketID = MyBase.Columns("MarketID")
        End Sub
        Private Sub InitClass()
            Me.columnCustodian = New Global.System.Data.DataColumn("Custodian", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustodian)
            Me.columnMarketID = New Global.System.Data.DataColumn("MarketID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketID)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtCustodiansRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtCustodiansRow)
        End Function
    End Class

    Partial Public Class DtCustodiansRow
        Inherits Global.System.Data.DataRow
        Private tableDtCustodians As DtCustodiansDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtCustodians = CType(Me.Table, DtCustodiansDataTable)
        End Sub
        Public Property [Custodian]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCustodians.CustodianColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custodian' in table 'DtCustodians' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCustodians.CustodianColumn) = value
            End Set
        End Property
        Public Property [MarketID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCustodians.MarketIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketID' in table 'DtCustodians' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCustodians.MarketIDColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtExpDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtExpRow)
        Private columnMarketID As Global.System.Data.DataColumn
        Private columnExpiryId As Global.System.Data.DataColumn
        Private columnExpiryDesc As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtExp"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public ReadOnly Property ExpiryIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpiryId
            End Get
        End Property
        Public ReadOnly Property ExpiryDescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpiryDesc
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtExpRow
            Get
                Return CType(Me.Rows(index), DtExpRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtExpDataTable = CType(MyBase.Clone, DtExpDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtExpDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnMarketID = MyBase.Columns("MarketID")
            Me.columnExpiryId = MyBase.Columns("ExpiryId")
            Me.columnExpiryDesc = MyBase.Columns("ExpiryDesc")
        End Sub
        Private Sub InitClass()
            Me.columnMarketID = New Global.System.Data.DataColumn("MarketID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketID)
            Me.columnExpiryId = New Global.System.Data.DataColumn("ExpiryId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpiryId)
            Me.columnExpiryDesc = New Global.System.Data.DataColumn("ExpiryDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpiryDesc)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtExpRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtExpRow)
        End Function
    End Class

    Partial Public Class DtExpRow
        Inherits Global.System.Data.DataRow
        Private tableDtExp As DtExpDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtExp = CType(Me.Table, DtExpDataTable)
        End Sub
        Public Property [MarketID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtExp.MarketIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketID' in table 'DtExp' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtExp.MarketIDColumn) = value
            End Set
        End Property
        Public Property [ExpiryId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtExp.ExpiryIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpiryId' in table 'DtExp' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtExp.ExpiryIdColumn) = value
            End Set
        End Property
        Public Property [ExpiryDesc]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtExp.ExpiryDescColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExpiryDesc' in table 'DtExp' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtExp.ExpiryDescColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtMarktOrderOptionDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtMarktOrderOptionRow)
        Private columnMarket_Id As Global.System.Data.DataColumn
        Private columnSec_Type_id As Global.System.Data.DataColumn
        Private columnOrderTypes As Global.System.Data.DataColumn
        Private columnValidities As Global.System.Data.DataColumn
        Private columnInstructions As Global.System.Data.DataColumn
        Private columnAllowMax As Global.System.Data.DataColumn
        Private columnAllowMin As Global.System.Data.DataColumn
        Private columnAllowOddLots As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtMarktOrderOption"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property Sec_Type_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSec_Type_id
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtMarktOrderOptionRow
            Get
                Return CType(Me.Rows(index), DtMarktOrderOptionRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtMarktOrderOptionDataTable = CType(MyBase.Clone, DtMarktOrderOptionDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtMarktOrderOptionDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnMarket_Id = MyBase.Columns("Market_Id")
            Me.columnSec_Type_id = MyBase.Columns("Sec_Type_id")
            Me.columnOrderTypes = MyBase.Columns("OrderTypes")
            Me.columnValidities = MyBase.Columns("Validities")
            Me.columnInstructions = MyBase.Columns("Instructions")
            Me.columnAllowMax = MyBase.Columns("AllowMax")
            Me.columnAllowMin = MyBase.Columns("AllowMin")
            Me.columnAllowOddLots = MyBase.Columns("AllowOddLots")
        End Sub
        Private Sub InitClass()
            Me.columnMarket_Id = New Global.System.Data.DataColumn("Market_Id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarket_Id)
            Me.columnSec_Type_id = New Global.System.Data.DataColumn("Sec_Type_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSec_Type_id)
            Me.columnOrderTypes = New Global.System.Data.DataColumn("OrderTypes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderTypes)
            Me.columnValidities = New Global.System.Data.DataColumn("Validities", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValidities)
            Me.columnInstructions = New Global.System.Data.DataColumn("Instructions", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInstructions)
            Me.columnAllowMax = New Global.System.Data.DataColumn("AllowMax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAllowMax)
            Me.columnAllowMin = New Global.System.Data.DataColumn("AllowMin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAllowMin)
            Me.columnAllowOddLots = New Global.System.Data.DataColumn("AllowOddLots", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAllowOddLots)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtMarktOrderOptionRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtMarktOrderOptionRow)
        End Function
    End Class

    Partial Public Class DtMarktOrderOptionRow
        Inherits Global.System.Data.DataRow
        Private tableDtMarktOrderOption As DtMarktOrderOptionDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtMarktOrderOption = CType(Me.Table, DtMarktOrderOptionDataTable)
        End Sub
        Public Property [Sec_Type_id]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtMarktOrderOption.Sec_Type_idColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sec_Type_id' in table 'DtMarktOrderOption' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtMarktOrderOption.Sec_Type_idColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtordersourceDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtordersourceRow)
        Private columnOrderSourceID As Global.System.Data.DataColumn
        Private columnOrderSourceDesc As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "Dtordersource"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtordersourceRow
            Get
                Return CType(Me.Rows(index), DtordersourceRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtordersourceDataTable = CType(MyBase.Clone, DtordersourceDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtordersourceDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnOrderSourceID = MyBase.Columns("OrderSourceID")
            Me.columnOrderSourceDesc = MyBase.Columns("OrderSourceDesc")
        End Sub
        Private Sub InitClass()
            Me.columnOrderSourceID = New Global.System.Data.DataColumn("OrderSourceID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderSourceID)
            Me.columnOrderSourceDesc = New Global.System.Data.DataColumn("OrderSourceDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderSourceDesc)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtordersourceRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtordersourceRow)
        End Function
    End Class

    Partial Public Class DtordersourceRow
        Inherits Global.System.Data.DataRow
        Private tableDtordersource As DtordersourceDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtordersource = CType(Me.Table, DtordersourceDataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtSecurity_TypesDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtSecurity_TypesRow)
        Private columnSec_Type_id As Global.System.Data.DataColumn
        Private columnquantityDecimals As Global.System.Data.DataColumn
        Private columnSec_Type_Desc As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtSecurity_Types"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property Sec_Type_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSec_Type_id
            End Get
        End Property
        Public ReadOnly Property Sec_Type_DescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSec_Type_Desc
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtSecurity_TypesRow
            Get
                Return CType(Me.Rows(index), DtSecurity_TypesRow)
            End Get
        End Property
        Public Overloads Function AddDtSecurity_TypesRow(ByVal [Sec_Type_id] As String, ByVal [quantityDecimals] As String, ByVal [Sec_Type_Desc] As String) As DtSecurity_TypesRow
            Dim rowDtSecurity_TypesRow As DtSecurity_TypesRow = CType(Me.NewRow, DtSecurity_TypesRow)
            rowDtSecurity_TypesRow.ItemArray = New Object() {[Sec_Type_id], [quantityDecimals], [Sec_Type_Desc]}
            Me.Rows.Add(rowDtSecurity_TypesRow)
            Return rowDtSecurity_TypesRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtSecurity_TypesDataTable = CType(MyBase.Clone, DtSecurity_TypesDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtSecurity_TypesDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnSec_Type_id = MyBase.Columns("Sec_Type_id")
            Me.columnquantityDecimals = MyBase.Columns("quantityDecimals")
            Me.columnSec_Type_Desc = MyBase.Columns("Sec_Type_Desc")
        End Sub
        Private Sub InitClass()
            Me.columnSec_Type_id = New Global.System.Data.DataColumn("Sec_Type_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSec_Type_id)
            Me.columnquantityDecimals = New Global.System.Data.DataColumn("quantityDecimals", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnquantityDecimals)
            Me.columnSec_Type_Desc = New Global.System.Data.DataColumn("Sec_Type_Desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSec_Type_Desc)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtSecurity_TypesRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtSecurity_TypesRow)
        End Function
    End Class

    Partial Public Class DtSecurity_TypesRow
        Inherits Global.System.Data.DataRow
        Private tableDtSecurity_Types As DtSecurity_TypesDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtSecurity_Types = CType(Me.Table, DtSecurity_TypesDataTable)
        End Sub
        Public Property [Sec_Type_id]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSecurity_Types.Sec_Type_idColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sec_Type_id' in table 'DtSecurity_Types' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSecurity_Types.Sec_Type_idColumn) = value
            End Set
        End Property
        Public Property [Sec_Type_Desc]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtSecurity_Types.Sec_Type_DescColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sec_Type_Desc' in table 'DtSecurity_Types' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtSecurity_Types.Sec_Type_DescColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtChartDataDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtChartDataRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "DtChartData"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtChartDataRow
            Get
                Return CType(Me.Rows(index), DtChartDataRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtChartDataDataTable = CType(MyBase.Clone, DtChartDataDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtChartDataDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtChartDataRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtChartDataRow)
        End Function
    End Class

    Partial Public Class DtChartDataRow
        Inherits Global.System.Data.DataRow
        Private tableDtChartData As DtChartDataDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtChartData = CType(Me.Table, DtChartDataDataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class MarketPreTradesDataTable
        Inherits Global.System.Data.TypedTableBase(Of MarketPreTradesRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "MarketPreTrades"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MarketPreTradesRow
            Get
                Return CType(Me.Rows(index), MarketPreTradesRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MarketPreTradesDataTable = CType(MyBase.Clone, MarketPreTradesDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MarketPreTradesDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MarketPreTradesRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MarketPreTradesRow)
        End Function
    End Class

    Partial Public Class MarketPreTradesRow
        Inherits Global.System.Data.DataRow
        Private tableMarketPreTrades As MarketPreTradesDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMarketPreTrades = CType(Me.Table, MarketPreTradesDataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class MarketTradesDataTable
        Inherits Global.System.Data.TypedTableBase(Of MarketTradesRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "MarketTrades"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MarketTradesRow
            Get
                Return CType(Me.Rows(index), MarketTradesRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MarketTradesDataTable = CType(MyBase.Clone, MarketTradesDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MarketTradesDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MarketTradesRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MarketTradesRow)
        End Function
    End Class

    Partial Public Class MarketTradesRow
        Inherits Global.System.Data.DataRow
        Private tableMarketTrades As MarketTradesDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMarketTrades = CType(Me.Table, MarketTradesDataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class PreTradesDataTable
        Inherits Global.System.Data.TypedTableBase(Of PreTradesRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "PreTrades"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As PreTradesRow
            Get
                Return CType(Me.Rows(index), PreTradesRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PreTradesDataTable = CType(MyBase.Clone, PreTradesDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PreTradesDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PreTradesRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PreTradesRow)
        End Function
    End Class

    Partial Public Class PreTradesRow
        Inherits Global.System.Data.DataRow
        Private tablePreTrades As PreTradesDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePreTrades = CType(Me.Table, PreTradesDataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtMarketInstructionDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtMarketInstructionRow)
        Private columnMarketID As Global.System.Data.DataColumn
        Private columnInstructionID As Global.System.Data.DataColumn
        Private columnInstructionDesc As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtMarketInstruction"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public ReadOnly Property InstructionIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInstructionID
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtMarketInstructionRow
            Get
                Return CType(Me.Rows(index), DtMarketInstructionRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtMarketInstructionDataTable = CType(MyBase.Clone, DtMarketInstructionDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtMarketInstructionDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnMarketID = MyBase.Columns("MarketID")
            Me.columnInstructionID = MyBase.Columns("InstructionID")
            Me.columnInstructionDesc = MyBase.Columns("InstructionDesc")
        End Sub
        Private Sub InitClass()
            Me.columnMarketID = New Global.System.Data.DataColumn("MarketID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketID)
            Me.columnInstructionID = New Global.System.Data.DataColumn("InstructionID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInstructionID)
            Me.columnInstructionDesc = New Global.System.Data.DataColumn("InstructionDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInstructionDesc)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtMarketInstructionRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtMarketInstructionRow)
        End Function
    End Class

    Partial Public Class DtMarketInstructionRow
        Inherits Global.System.Data.DataRow
        Private tableDtMarketInstruction As DtMarketInstructionDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtMarketInstruction = CType(Me.Table, DtMarketInstructionDataTable)
        End Sub
        Public Property [MarketID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtMarketInstruction.MarketIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketID' in table 'DtMarketInstruction' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtMarketInstruction.MarketIDColumn) = value
            End Set
        End Property
        Public Property [InstructionID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtMarketInstruction.InstructionIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InstructionID' in table 'DtMarketInstruction' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtMarketInstruction.InstructionIDColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtManageOrdersDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtManageOrdersRow)
        Private columnOrderDate As Global.System.Data.DataColumn
        Private columnCustomerID As Global.System.Data.DataColumn
        Private columnOrderid As Global.System.Data.DataColumn
        Private columnBuySell As Global.System.Data.DataColumn
        Private columnSymbol As Global.System.Data.DataColumn
        Private columnQty As Global.System.Data.DataColumn
        Private columnPrice As Global.System.Data.DataColumn
        Private columnMarketSymbol As Global.System.Data.DataColumn
        Private columnBrokerUser As Global.System.Data.DataColumn
        Private columnMarketOrderID As Global.System.Data.DataColumn
        Private columnMarketTicketID As Global.System.Data.DataColumn
        Private columnStatus As Global.System.Data.DataColumn
        Private columnAutoManual As Global.System.Data.DataColumn
        Private columnCancellable As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtManageOrders"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property OrderDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrderDate
            End Get
        End Property
        Public ReadOnly Property OrderidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrderid
            End Get
        End Property
        Public ReadOnly Property BuySellColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBuySell
            End Get
        End Property
        Public ReadOnly Property SymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSymbol
            End Get
        End Property
        Public ReadOnly Property QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQty
            End Get
        End Property
        Public ReadOnly Property PriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrice
            End Get
        End Property
        Public ReadOnly Property MarketSymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketSymbol
            End Get
        End Property
        Public ReadOnly Property StatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus
            End Get
        End Property
        Public ReadOnly Property AutoManualColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAutoManual
            End Get
        End Property
        Public ReadOnly Property CancellableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCancellable
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtManageOrdersRow
            Get
                Return CType(Me.Rows(index), DtManageOrdersRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtManageOrdersDataTable = CType(MyBase.Clone, DtManageOrdersDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtManageOrdersDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnOrderDate = MyBase.Columns("OrderDate")
            Me.columnCustomerID = MyBase.Columns("CustomerID")
            Me.columnOrderid = MyBase.Columns("Orderid")
            Me.columnBuySell = MyBase.Columns("BuySell")
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnQty = MyBase.Columns("Qty")
            Me.columnPrice = MyBase.Columns("Price")
            Me.columnMarketSymbol = MyBase.Columns("MarketSymbol")
            Me.columnBrokerUser = MyBase.Columns("BrokerUser")
            Me.columnMarketOrderID = MyBase.Columns("MarketOrderID")
            Me.columnMarketTicketID = MyBase.Columns("MarketTicketID")
            Me.columnStatus = MyBase.Columns("Status")
            Me.columnAutoManual = MyBase.Columns("AutoManual")
            Me.columnCancellable = MyBase.Columns("Cancellable")
        End Sub
        Private Sub InitClass()
            Me.columnOrderDate = New Global.System.Data.DataColumn("OrderDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderDate)
            Me.columnCustomerID = New Global.System.Data.DataColumn("CustomerID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustomerID)
            Me.columnOrderid = New Global.System.Data.DataColumn("Orderid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrderid)
            Me.columnBuySell = New Global.System.Data.DataColumn("BuySell", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBuySell)
            Me.columnSymbol = New Global.System.Data.DataColumn("Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbol)
            Me.columnQty = New Global.System.Data.DataColumn("Qty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQty)
            Me.columnPrice = New Global.System.Data.DataColumn("Price", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrice)
            Me.columnMarketSymbol = New Global.System.Data.DataColumn("MarketSymbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketSymbol)
            Me.columnBrokerUser = New Global.System.Data.DataColumn("BrokerUser", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrokerUser)
            Me.columnMarketOrderID = New Global.System.Data.DataColumn("MarketOrderID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketOrderID)
            Me.columnMarketTicketID = New Global.System.Data.DataColumn("MarketTicketID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketTicketID)
            Me.columnStatus = New Global.System.Data.DataColumn("Status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus)
            Me.columnAutoManual = New Global.System.Data.DataColumn("AutoManual", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAutoManual)
            Me.columnCancellable = New Global.System.Data.DataColumn("Cancellable", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCancellable)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtManageOrdersRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtManageOrdersRow)
        End Function
    End Class

    Partial Public Class DtManageOrdersRow
        Inherits Global.System.Data.DataRow
        Private tableDtManageOrders As DtManageOrdersDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtManageOrders = CType(Me.Table, DtManageOrdersDataTable)
        End Sub
        Public Property [OrderDate]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtManageOrders.OrderDateColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OrderDate' in table 'DtManageOrders' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtManageOrders.OrderDateColumn) = value
            End Set
        End Property
        Public Property [Orderid]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtManageOrders.OrderidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Orderid' in table 'DtManageOrders' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtManageOrders.OrderidColumn) = value
            End Set
        End Property
        Public Property [BuySell]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtManageOrders.BuySellColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BuySell' in table 'DtManageOrders' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtManageOrders.BuySellColumn) = value
            End Set
        End Property
        Public Property [Symbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtManageOrders.SymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Symbol' in table 'DtManageOrders' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtManageOrders.SymbolColumn) = value
            End Set
        End Property
        Public Property [Qty]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtManageOrders.QtyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Qty' in table 'DtManageOrders' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtManageOrders.QtyColumn) = value
            End Set
        End Property
        Public Property [Price]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtManageOrders.PriceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Price' in table 'DtManageOrders' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtManageOrders.PriceColumn) = value
            End Set
        End Property
        Public Property [MarketSymbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtManageOrders.MarketSymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketSymbol' in table 'DtManageOrders' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtManageOrders.MarketSymbolColumn) = value
            End Set
        End Property
        Public Property [Status]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtManageOrders.StatusColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Status' in table 'DtManageOrders' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtManageOrders.StatusColumn) = value
            End Set
        End Property
        Public Property [AutoManual]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtManageOrders.AutoManualColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AutoManual' in table 'DtManageOrders' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtManageOrders.AutoManualColumn) = value
            End Set
        End Property
        Public Property [Cancellable]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtManageOrders.CancellableColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Cancellable' in table 'DtManageOrders' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtManageOrders.CancellableColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class dtUserNameDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtUserNameRow)
        Private columnUserId As Global.System.Data.DataColumn
        Private columnUserName As Global.System.Data.DataColumn
        Private columnNoOfConnections As Global.System.Data.DataColumn
        Private columnTimeToLiveBP As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "dtUserName"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtUserNameRow
            Get
                Return CType(Me.Rows(index), dtUserNameRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtUserNameDataTable = CType(MyBase.Clone, dtUserNameDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtUserNameDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnUserId = MyBase.Columns("UserId")
            Me.columnUserName = MyBase.Columns("UserName")
            Me.columnNoOfConnections = MyBase.Columns("NoOfConnections")
            Me.columnTimeToLiveBP = MyBase.Columns("TimeToLiveBP")
        End Sub
        Private Sub InitClass()
            Me.columnUserId = New Global.System.Data.DataColumn("UserId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserId)
            Me.columnUserName = New Global.System.Data.DataColumn("UserName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserName)
            Me.columnNoOfConnections = New Global.System.Data.DataColumn("NoOfConnections", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNoOfConnections)
            Me.columnTimeToLiveBP = New Global.System.Data.DataColumn("TimeToLiveBP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimeToLiveBP)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtUserNameRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtUserNameRow)
        End Function
    End Class

    Partial Public Class dtUserNameRow
        Inherits Global.System.Data.DataRow
        Private tabledtUserName As dtUserNameDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtUserName = CType(Me.Table, dtUserNameDataTable)
        End Sub
        Public Property [UserId]() As String
            Get
                Try
                    Return CType(Me(Me.tabledtUserName.UserIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserId' in table 'dtUserName' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tabledtUserName.UserIdColumn) = value
            End Set
        End Property
        Public Property [UserName]() As String
            Get
                Try
                    Return CType(Me(Me.tabledtUserName.UserNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserName' in table 'dtUserName' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tabledtUserName.UserNameColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtPortfolioDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtPortfolioRow)
        Private columnTickerID As Global.System.Data.DataColumn
        Private columnUserName As Global.System.Data.DataColumn
        Private columnSymbol As Global.System.Data.DataColumn
        Private columnQty As Global.System.Data.DataColumn
        Private columnRowNo As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtPortfolio"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property TickerIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTickerID
            End Get
        End Property
        Public ReadOnly Property UserNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserName
            End Get
        End Property
        Public ReadOnly Property SymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSymbol
            End Get
        End Property
        Public ReadOnly Property QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQty
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtPortfolioRow
            Get
                Return CType(Me.Rows(index), DtPortfolioRow)
            End Get
        End Property
        Public Overloads Function AddDtPortfolioRow(ByVal [TickerID] As String, ByVal [UserName] As String, ByVal [Symbol] As String, ByVal [Qty] As String, ByVal [RowNo] As String) As DtPortfolioRow
            Dim rowDtPortfolioRow As DtPortfolioRow = CType(Me.NewRow, DtPortfolioRow)
            rowDtPortfolioRow.ItemArray = New Object() {[TickerID], [UserName], [Symbol], [Qty], [RowNo]}
            Me.Rows.Add(rowDtPortfolioRow)
            Return rowDtPortfolioRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtPortfolioDataTable = CType(MyBase.Clone, DtPortfolioDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtPortfolioDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnTickerID = MyBase.Columns("TickerID")
            Me.columnUserName = MyBase.Columns("UserName")
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnQty = MyBase.Columns("Qty")
            Me.columnRowNo = MyBase.Columns("RowNo")
        End Sub
        Private Sub InitClass()
            Me.columnTickerID = New Global.System.Data.DataColumn("TickerID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTickerID)
            Me.columnUserName = New Global.System.Data.DataColumn("UserName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserName)
            Me.columnSymbol = New Global.System.Data.DataColumn("Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbol)
            Me.columnQty = New Global.System.Data.DataColumn("Qty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQty)
            Me.columnRowNo = New Global.System.Data.DataColumn("RowNo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRowNo)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtPortfolioRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtPortfolioRow)
        End Function
    End Class

    Partial Public Class DtPortfolioRow
        Inherits Global.System.Data.DataRow
        Private tableDtPortfolio As DtPortfolioDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtPortfolio = CType(Me.Table, DtPortfolioDataTable)
        End Sub
        Public Property [TickerID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPortfolio.TickerIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TickerID' in table 'DtPortfolio' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPortfolio.TickerIDColumn) = value
            End Set
        End Property
        Public Property [UserName]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPortfolio.UserNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserName' in table 'DtPortfolio' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPortfolio.UserNameColumn) = value
            End Set
        End Property
        Public Property [Symbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPortfolio.SymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Symbol' in table 'DtPortfolio' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPortfolio.SymbolColumn) = value
            End Set
        End Property
        Public Property [Qty]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPortfolio.QtyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Qty' in table 'DtPortfolio' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPortfolio.QtyColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtAvailableForTradeDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtAvailableForTradeRow)
        Private columnCurrencySymbol As Global.System.Data.DataColumn
        Private columnUserId As Global.System.Data.DataColumn
        Private columnType As Global.System.Data.DataColumn
        Private columnCurrencyDecimals As Global.System.Data.DataColumn
        Private columnAmount As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtAvailableForTrade"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property CurrencySymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrencySymbol
            End Get
        End Property
        Public ReadOnly Property UserIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserId
            End Get
        End Property
        Public ReadOnly Property TypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnType
            End Get
        End Property
        Public ReadOnly Property CurrencyDecimalsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrencyDecimals
            End Get
        End Property
        Public ReadOnly Property AmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmount
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtAvailableForTradeRow
            Get
                Return CType(Me.Rows(index), DtAvailableForTradeRow)
            End Get
        End Property
        Public Overloads Function AddDtAvailableForTradeRow(ByVal [CurrencySymbol] As String, ByVal [UserId] As String, ByVal [Type] As String, ByVal [CurrencyDecimals] As String, ByVal [Amount] As String) As DtAvailableForTradeRow
            Dim rowDtAvailableForTradeRow As DtAvailableForTradeRow = CType(Me.NewRow, DtAvailableForTradeRow)
            rowDtAvailableForTradeRow.ItemArray = New Object() {[CurrencySymbol], [UserId], [Type], [CurrencyDecimals], [Amount]}
            Me.Rows.Add(rowDtAvailableForTradeRow)
            Return rowDtAvailableForTradeRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtAvailableForTradeDataTable = CType(MyBase.Clone, DtAvailableForTradeDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtAvailableForTradeDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnCurrencySymbol = MyBase.Columns("CurrencySymbol")
            Me.columnUserId = MyBase.Columns("UserId")
            Me.columnType = MyBase.Columns("Type")
            Me.columnCurrencyDecimals = MyBase.Columns("CurrencyDecimals")
            Me.columnAmount = MyBase.Columns("Amount")
        End Sub
        Private Sub InitClass()
            Me.columnCurrencySymbol = New Global.System.Data.DataColumn("CurrencySymbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrencySymbol)
            Me.columnUserId = New Global.System.Data.DataColumn("UserId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserId)
            Me.columnType = New Global.System.Data.DataColumn("Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType)
            Me.columnCurrencyDecimals = New Global.System.Data.DataColumn("CurrencyDecimals", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrencyDecimals)
            Me.columnAmount = New Global.System.Data.DataColumn("Amount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAmount)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtAvailableForTradeRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtAvailableForTradeRow)
        End Function
    End Class

    Partial Public Class DtAvailableForTradeRow
        Inherits Global.System.Data.DataRow
        Private tableDtAvailableForTrade As DtAvailableForTradeDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtAvailableForTrade = CType(Me.Table, DtAvailableForTradeDataTable)
        End Sub
        Public Property [CurrencySymbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtAvailableForTrade.CurrencySymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencySymbol' in table 'DtAvailableForTrade' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtAvailableForTrade.CurrencySymbolColumn) = value
            End Set
        End Property
        Public Property [UserId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtAvailableForTrade.UserIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserId' in table 'DtAvailableForTrade' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtAvailableForTrade.UserIdColumn) = value
            End Set
        End Property
        Public Property [Type]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtAvailableForTrade.TypeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Type' in table 'DtAvailableForTrade' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtAvailableForTrade.TypeColumn) = value
            End Set
        End Property
        Public Property [CurrencyDecimals]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtAvailableForTrade.CurrencyDecimalsColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyDecimals' in table 'DtAvailableForTrade' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtAvailableForTrade.CurrencyDecimalsColumn) = value
            End Set
        End Property
        Public Property [Amount]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtAvailableForTrade.AmountColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Amount' in table 'DtAvailableForTrade' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtAvailableForTrade.AmountColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtSubUserDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtSubUserRow)
        Private columnUserId As Global.System.Data.DataColumn
        Private columnSubID As Global.System.Data.DataColumn
        Private columnnameEn As Global.System.Data.DataColumn
        Private columnnameAr As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtSubUser"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public ReadOnly Property nameEnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnameEn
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
        Public Overloads Function AddDtSubUserRow(ByVal [UserId] As String, ByVal [SubID] As String, ByVal [nameEn] As String, ByVal [nameAr] As String) As DtSubUserRow
            Dim rowDtSubUserRow As DtSubUserRow = CType(Me.NewRow, DtSubUserRow)
            rowDtSubUserRow.ItemArray = New Object() {[UserId], [SubID], [nameEn], [nameAr]}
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
            Me.columnnameEn = MyBase.Columns("nameEn")
            Me.columnnameAr = MyBase.Columns("nameAr")
        End Sub
        Private Sub InitClass()
            Me.columnUserId = New Global.System.Data.DataColumn("UserId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserId)
            Me.columnSubID = New Global.System.Data.DataColumn("SubID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSubID)
            Me.columnnameEn = New Global.System.Data.DataColumn("nameEn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnameEn)
            Me.columnnameAr = New Global.System.Data.DataColumn("nameAr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnameAr)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtSubUserRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtSubUserRow)
        End Function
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
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtMarketsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtMarketsRow)
        Private columnMarketID As Global.System.Data.DataColumn
        Private columnMarketSymbol As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtMarkets"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtMarketsRow
            Get
                Return CType(Me.Rows(index), DtMarketsRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtMarketsDataTable = CType(MyBase.Clone, DtMarketsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtMarketsDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnMarketID = MyBase.Columns("MarketID")
            Me.columnMarketSymbol = MyBase.Columns("MarketSymbol")
        End Sub
        Private Sub InitClass()
            Me.columnMarketID = New Global.System.Data.DataColumn("MarketID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketID)
            Me.columnMarketSymbol = New Global.System.Data.DataColumn("MarketSymbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketSymbol)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtMarketsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtMarketsRow)
        End Function
    End Class

    Partial Public Class DtMarketsRow
        Inherits Global.System.Data.DataRow
        Private tableDtMarkets As DtMarketsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtMarkets = CType(Me.Table, DtMarketsDataTable)
        End Sub
        Public Property [MarketID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtMarkets.MarketIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketID' in table 'DtMarkets' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtMarkets.MarketIDColumn) = value
            End Set
        End Property
        Public Property [MarketSymbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtMarkets.MarketSymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketSymbol' in table 'DtMarkets' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtMarkets.MarketSymbolColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtUserGroupDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtUserGroupRow)
        Private columnUserId As Global.System.Data.DataColumn
        Private columnUsername As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtUserGroup"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public ReadOnly Property UsernameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsername
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtUserGroupRow
            Get
                Return CType(Me.Rows(index), DtUserGroupRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtUserGroupDataTable = CType(MyBase.Clone, DtUserGroupDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtUserGroupDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnUserId = MyBase.Columns("UserId")
            Me.columnUsername = MyBase.Columns("Username")
        End Sub
        Private Sub InitClass()
            Me.columnUserId = New Global.System.Data.DataColumn("UserId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserId)
            Me.columnUsername = New Global.System.Data.DataColumn("Username", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsername)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtUserGroupRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtUserGroupRow)
        End Function
    End Class

    Partial Public Class DtUserGroupRow
        Inherits Global.System.Data.DataRow
        Private tableDtUserGroup As DtUserGroupDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtUserGroup = CType(Me.Table, DtUserGroupDataTable)
        End Sub
        Public Property [UserId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtUserGroup.UserIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserId' in table 'DtUserGroup' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtUserGroup.UserIdColumn) = value
            End Set
        End Property
        Public Property [Username]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtUserGroup.UsernameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Username' in table 'DtUserGroup' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtUserGroup.UsernameColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class dtCurnCDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtCurnCRow)
        Private columnCurrencyID As Global.System.Data.DataColumn
        Private columnCurrencyDesc As Global.System.Data.DataColumn
        Private columnCurrencyDescAR As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "dtCurnC"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property CurrencyIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurrencyID
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtCurnCRow
            Get
                Return CType(Me.Rows(index), dtCurnCRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtCurnCDataTable = CType(MyBase.Clone, dtCurnCDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtCurnCDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnCurrencyID = MyBase.Columns("CurrencyID")
            Me.columnCurrencyDesc = MyBase.Columns("CurrencyDesc")
            Me.columnCurrencyDescAR = MyBase.Columns("CurrencyDescAR")
        End Sub
        Private Sub InitClass()
            Me.columnCurrencyID = New Global.System.Data.DataColumn("CurrencyID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrencyID)
            Me.columnCurrencyDesc = New Global.System.Data.DataColumn("CurrencyDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrencyDesc)
            Me.columnCurrencyDescAR = New Global.System.Data.DataColumn("CurrencyDescAR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrencyDescAR)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtCurnCRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtCurnCRow)
        End Function
    End Class

    Partial Public Class dtCurnCRow
        Inherits Global.System.Data.DataRow
        Private tabledtCurnC As dtCurnCDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtCurnC = CType(Me.Table, dtCurnCDataTable)
        End Sub
        Public Property [CurrencyID]() As String
            Get
                Try
                    Return CType(Me(Me.tabledtCurnC.CurrencyIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CurrencyID' in table 'dtCurnC' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tabledtCurnC.CurrencyIDColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtItemsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtItemsRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "DtItems"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtItemsRow
            Get
                Return CType(Me.Rows(index), DtItemsRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtItemsDataTable = CType(MyBase.Clone, DtItemsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtItemsDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtItemsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtItemsRow)
        End Function
    End Class

    Partial Public Class DtItemsRow
        Inherits Global.System.Data.DataRow
        Private tableDtItems As DtItemsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtItems = CType(Me.Table, DtItemsDataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtCashInteDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtCashInteRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "DtCashInte"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtCashInteRow
            Get
                Return CType(Me.Rows(index), DtCashInteRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtCashInteDataTable = CType(MyBase.Clone, DtCashInteDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtCashInteDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtCashInteRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtCashInteRow)
        End Function
    End Class

    Partial Public Class DtCashInteRow
        Inherits Global.System.Data.DataRow
        Private tableDtCashInte As DtCashInteDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtCashInte = CType(Me.Table, DtCashInteDataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtAccSummDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtAccSummRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "DtAccSumm"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtAccSummRow
            Get
                Return CType(Me.Rows(index), DtAccSummRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtAccSummDataTable = CType(MyBase.Clone, DtAccSummDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtAccSummDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtAccSummRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtAccSummRow)
        End Function
    End Class

    Partial Public Class DtAccSummRow
        Inherits Global.System.Data.DataRow
        Private tableDtAccSumm As DtAccSummDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtAccSumm = CType(Me.Table, DtAccSummDataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtPorfNewDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtPorfNewRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "DtPorfNew"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtPorfNewRow
            Get
                Return CType(Me.Rows(index), DtPorfNewRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtPorfNewDataTable = CType(MyBase.Clone, DtPorfNewDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtPorfNewDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtPorfNewRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtPorfNewRow)
        End Function
    End Class

    Partial Public Class DtPorfNewRow
        Inherits Global.System.Data.DataRow
        Private tableDtPorfNew As DtPorfNewDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtPorfNew = CType(Me.Table, DtPorfNewDataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtCashNewDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtCashNewRow)
        Private columnUserId As Global.System.Data.DataColumn
        Private columncurrencySymbol As Global.System.Data.DataColumn
        Private columncashBalance As Global.System.Data.DataColumn
        Private columnavailableForTrading As Global.System.Data.DataColumn
        Private columnavailableForWithdrawal As Global.System.Data.DataColumn
        Private columnreserved As Global.System.Data.DataColumn
        Private columncurrencyDesc As Global.System.Data.DataColumn
        Private columnsuspendedCurrency As Global.System.Data.DataColumn
        Private columncurrencyId As Global.System.Data.DataColumn
        Private columnoverdraft As Global.System.Data.DataColumn
        Private columnMarginExposure As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtCashNew"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public ReadOnly Property currencySymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncurrencySymbol
            End Get
        End Property
        Public ReadOnly Property cashBalanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncashBalance
            End Get
        End Property
        Public ReadOnly Property availableForTradingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnavailableForTrading
            End Get
        End Property
        Public ReadOnly Property reservedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserved
            End Get
        End Property
        Public ReadOnly Property currencyIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncurrencyId
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtCashNewRow
            Get
                Return CType(Me.Rows(index), DtCashNewRow)
            End Get
        End Property
        Public Overloads Function AddDtCashNewRow(ByVal [UserId] As String, ByVal [currencySymbol] As String, ByVal [cashBalance] As String, ByVal [availableForTrading] As String, ByVal [availableForWithdrawal] As String, ByVal [reserved] As String, ByVal [currencyDesc] As String, ByVal [suspendedCurrency] As String, ByVal [currencyId] As String, ByVal [overdraft] As String, ByVal [MarginExposure] As String) As DtCashNewRow
            Dim rowDtCashNewRow As DtCashNewRow = CType(Me.NewRow, DtCashNewRow)
            rowDtCashNewRow.ItemArray = New Object() {[UserId], [currencySymbol], [cashBalance], [availableForTrading], [availableForWithdrawal], [reserved], [currencyDesc], [suspendedCurrency], [currencyId], [overdraft], [MarginExposure]}
            Me.Rows.Add(rowDtCashNewRow)
            Return rowDtCashNewRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtCashNewDataTable = CType(MyBase.Clone, DtCashNewDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtCashNewDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnUserId = MyBase.Columns("UserId")
            Me.columncurrencySymbol = MyBase.Columns("currencySymbol")
            Me.columncashBalance = MyBase.Columns("cashBalance")
            Me.columnavailableForTrading = MyBase.Columns("availableForTrading")
            Me.columnavailableForWithdrawal = MyBase.Columns("availableForWithdrawal")
            Me.columnreserved = MyBase.Columns("reserved")
            Me.columncurrencyDesc = MyBase.Columns("currencyDesc")
            Me.columnsuspendedCurrency = MyBase.Columns("suspendedCurrency")
            Me.columncurrencyId = MyBase.Columns("currencyId")
            Me.columnoverdraft = MyBase.Columns("overdraft")
            Me.columnMarginExposure = MyBase.Columns("MarginExposure")
        End Sub
        Private Sub InitClass()
            Me.columnUserId = New Global.System.Data.DataColumn("UserId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserId)
            Me.columncurrencySymbol = New Global.System.Data.DataColumn("currencySymbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrencySymbol)
            Me.columncashBalance = New Global.System.Data.DataColumn("cashBalance", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncashBalance)
            Me.columnavailableForTrading = New Global.System.Data.DataColumn("availableForTrading", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnavailableForTrading)
            Me.columnavailableForWithdrawal = New Global.System.Data.DataColumn("availableForWithdrawal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnavailableForWithdrawal)
            Me.columnreserved = New Global.System.Data.DataColumn("reserved", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserved)
            Me.columncurrencyDesc = New Global.System.Data.DataColumn("currencyDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrencyDesc)
            Me.columnsuspendedCurrency = New Global.System.Data.DataColumn("suspendedCurrency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsuspendedCurrency)
            Me.columncurrencyId = New Global.System.Data.DataColumn("currencyId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrencyId)
            Me.columnoverdraft = New Global.System.Data.DataColumn("overdraft", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoverdraft)
            Me.columnMarginExposure = New Global.System.Data.DataColumn("MarginExposure", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarginExposure)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtCashNewRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtCashNewRow)
        End Function
    End Class

    Partial Public Class DtCashNewRow
        Inherits Global.System.Data.DataRow
        Private tableDtCashNew As DtCashNewDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtCashNew = CType(Me.Table, DtCashNewDataTable)
        End Sub
        Public Property [UserId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCashNew.UserIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserId' in table 'DtCashNew' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCashNew.UserIdColumn) = value
            End Set
        End Property
        Public Property [currencySymbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCashNew.currencySymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'currencySymbol' in table 'DtCashNew' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCashNew.currencySymbolColumn) = value
            End Set
        End Property
        Public Property [cashBalance]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCashNew.cashBalanceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cashBalance' in table 'DtCashNew' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCashNew.cashBalanceColumn) = value
            End Set
        End Property
        Public Property [availableForTrading]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCashNew.availableForTradingColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'availableForTrading' in table 'DtCashNew' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCashNew.availableForTradingColumn) = value
            End Set
        End Property
        Public Property [reserved]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCashNew.reservedColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'reserved' in table 'DtCashNew' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCashNew.reservedColumn) = value
            End Set
        End Property
        Public Property [currencyId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtCashNew.currencyIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'currencyId' in table 'DtCashNew' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtCashNew.currencyIdColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtNewPortfDataTable
        Public Sub New()
            MyBase.New
            Me.TableName = "DtNewPortf"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public ReadOnly Property SymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSymbol
            End Get
        End Property
        Public ReadOnly Property MarketColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarket
            End Get
        End Property
        Public ReadOnly Property CurrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCurr
            End Get
        End Property
        Public ReadOnly Property QtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQty
            End Get
        End Property
        Public ReadOnly Property LastPriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastPrice
            End Get
        End Property
        Public ReadOnly Property ChangeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChange
            End Get
        End Property
        Public ReadOnly Property PersColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPers
            End Get
        End Property
        Public ReadOnly Property TotalMarketValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalMarketValue
            End Get
        End Property
        Public ReadOnly Property AvgCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAvgCost
            End Get
        End Property
        Public ReadOnly Property CustodianIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustodianID
            End Get
        End Property
        Public ReadOnly Property subuseridColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsubuserid
            End Get
        End Property
        Public ReadOnly Property contractsizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncontractsize
            End Get
        End Property
        Public ReadOnly Property reservedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserved
            End Get
        End Property
        Public ReadOnly Property availableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnavailable
            End Get
        End Property
        Public ReadOnly Property custodianNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncustodianName
            End Get
        End Property
        Public ReadOnly Property TickerIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTickerID
            End Get
        End Property
        Public ReadOnly Property TPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTP
            End Get
        End Property
        Public ReadOnly Property TPQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTPQty
            End Get
        End Property
        Public ReadOnly Property SLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSL
            End Get
        End Property
        Public ReadOnly Property SLQTYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSLQTY
            End Get
        End Property
        Public ReadOnly Property BEPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBEP
            End Get
        End Property
        Public ReadOnly Property LastBidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastBid
            End Get
        End Property
        Public ReadOnly Property LastAskColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastAsk
            End Get
        End Property
        Public ReadOnly Property LastVolumeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastVolume
            End Get
        End Property
        Public ReadOnly Property MarginPaidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarginPaid
            End Get
        End Property
        Public ReadOnly Property PLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPL
            End Get
        End Property
        Public ReadOnly Property PLPerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPLPer
            End Get
        End Property
        Public ReadOnly Property TotalCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalCost
            End Get
        End Property
        Public ReadOnly Property DescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDesc
            End Get
        End Property
        Public ReadOnly Property PendingQuantityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPendingQuantity
            End Get
        End Property
        Public ReadOnly Property ActualCostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActualCost
            End Get
        End Property
        Public ReadOnly Property PendingQuantityBuyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPendingQuantityBuy
            End Get
        End Property
        Public ReadOnly Property PendingQuantitySellColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPendingQuantitySell
            End Get
        End Property
        Public ReadOnly Property AverageCostCommColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAverageCostComm
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtNewPortfRow
            Get
                Return CType(Me.Rows(index), DtNewPortfRow)
            End Get
        End Property
        Public Event DtNewPortfRowChanging As DtNewPortfRowChangeEventHandler
        Public Event DtNewPortfRowChanged As DtNewPortfRowChangeEventHandler
        Public Event DtNewPortfRowDeleting As DtNewPortfRowChangeEventHandler
        Public Event DtNewPortfRowDeleted As DtNewPortfRowChangeEventHandler
        Public Overloads Function AddDtNewPortfRow(ByVal [UserId] As String, ByVal [Symbol] As String, ByVal [Market] As String, ByVal [Curr] As String, ByVal [Qty] As String, ByVal [LastPrice] As String, ByVal [Change] As String, ByVal [Pers] As String, ByVal [TotalMarketValue] As String, ByVal [AvgCost] As String, ByVal [CustodianID] As String, ByVal [subuserid] As String, ByVal [contractsize] As String, ByVal [reserved] As String, ByVal [available] As String, ByVal [custodianName] As String, ByVal [TickerID] As String, ByVal [TP] As String, ByVal [TPQty] As String, ByVal [SL] As String, ByVal [SLQTY] As String, ByVal [BEP] As String, ByVal [LastBid] As String, ByVal [LastAsk] As String, ByVal [LastVolume] As String, ByVal [MarginPaid] As String, ByVal [PL] As String, ByVal [PLPer] As String, ByVal [TotalCost] As String, ByVal [Desc] As String, ByVal [PendingQuantity] As String, ByVal [ActualCost] As String, ByVal [PendingQuantityBuy] As String, ByVal [PendingQuantitySell] As String, ByVal [AverageCostComm] As String) As DtNewPortfRow
            Dim rowDtNewPortfRow As DtNewPortfRow = CType(Me.NewRow, DtNewPortfRow)
            rowDtNewPortfRow.ItemArray = New Object() {[UserId], [Symbol], [Market], [Curr], [Qty], [LastPrice], [Change], [Pers], [TotalMarketValue], [AvgCost], [CustodianID], [subuserid], [contractsize], [reserved], [available], [custodianName], [TickerID], [TP], [TPQty], [SL], [SLQTY], [BEP], [LastBid], [LastAsk], [LastVolume], [MarginPaid], [PL], [PLPer], [TotalCost], [Desc], [PendingQuantity], [ActualCost], [PendingQuantityBuy], [PendingQuantitySell], [AverageCostComm]}
            Me.Rows.Add(rowDtNewPortfRow)
            Return rowDtNewPortfRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtNewPortfDataTable = CType(MyBase.Clone, DtNewPortfDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtNewPortfDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnUserId = MyBase.Columns("UserId")
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnMarket = MyBase.Columns("Market")
            Me.columnCurr = MyBase.Columns("Curr")
            Me.columnQty = MyBase.Columns("Qty")
            Me.columnLastPrice = MyBase.Columns("LastPrice")
            Me.columnChange = MyBase.Columns("Change")
            Me.columnPers = MyBase.Columns("Pers")
            Me.columnTotalMarketValue = MyBase.Columns("TotalMarketValue")
            Me.columnAvgCost = MyBase.Columns("AvgCost")
            Me.columnCustodianID = MyBase.Columns("CustodianID")
            Me.columnsubuserid = MyBase.Columns("subuserid")
            Me.columncontractsize = MyBase.Columns("contractsize")
            Me.columnreserved = MyBase.Columns("reserved")
            Me.columnavailable = MyBase.Columns("available")
            Me.columncustodianName = MyBase.Columns("custodianName")
            Me.columnTickerID = MyBase.Columns("TickerID")
            Me.columnTP = MyBase.Columns("TP")
            Me.columnTPQty = MyBase.Columns("TPQty")
            Me.columnSL = MyBase.Columns("SL")
            Me.columnSLQTY = MyBase.Columns("SLQTY")
            Me.columnBEP = MyBase.Columns("BEP")
            Me.columnLastBid = MyBase.Columns("LastBid")
            Me.columnLastAsk = MyBase.Columns("LastAsk")
            Me.columnLastVolume = MyBase.Columns("LastVolume")
            Me.columnMarginPaid = MyBase.Columns("MarginPaid")
            Me.columnPL = MyBase.Columns("PL")
            Me.columnPLPer = MyBase.Columns("PLPer")
            Me.columnTotalCost = MyBase.Columns("TotalCost")
            Me.columnDesc = MyBase.Columns("Desc")
            Me.columnPendingQuantity = MyBase.Columns("PendingQuantity")
            Me.columnActualCost = MyBase.Columns("ActualCost")
            Me.columnPendingQuantityBuy = MyBase.Columns("PendingQuantityBuy")
            Me.columnPendingQuantitySell = MyBase.Columns("PendingQuantitySell")
            Me.columnAverageCostComm = MyBase.Columns("AverageCostComm")
        End Sub
    End Class

    Partial Public Class DtNewPortfRow
        Inherits Global.System.Data.DataRow
        Private tableDtNewPortf As DtNewPortfDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtNewPortf = CType(Me.Table, DtNewPortfDataTable)
        End Sub
        Public Property [UserId]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.UserIdColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UserId' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.UserIdColumn) = value
            End Set
        End Property
        Public Property [Symbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.SymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Symbol' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.SymbolColumn) = value
            End Set
        End Property
        Public Property [Market]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.MarketColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Market' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.MarketColumn) = value
            End Set
        End Property
        Public Property [Curr]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.CurrColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Curr' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.CurrColumn) = value
            End Set
        End Property
        Public Property [Qty]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.QtyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Qty' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.QtyColumn) = value
            End Set
        End Property
        Public Property [LastPrice]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.LastPriceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastPrice' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.LastPriceColumn) = value
            End Set
        End Property
        Public Property [Change]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.ChangeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Change' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.ChangeColumn) = value
            End Set
        End Property
        Public Property [Pers]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.PersColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Pers' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.PersColumn) = value
            End Set
        End Property
        Public Property [TotalMarketValue]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.TotalMarketValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalMarketValue' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.TotalMarketValueColumn) = value
            End Set
        End Property
        Public Property [AvgCost]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.AvgCostColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AvgCost' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.AvgCostColumn) = value
            End Set
        End Property
        Public Property [CustodianID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.CustodianIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CustodianID' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.CustodianIDColumn) = value
            End Set
        End Property
        Public Property [subuserid]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.subuseridColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'subuserid' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.subuseridColumn) = value
            End Set
        End Property
        Public Property [contractsize]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.contractsizeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'contractsize' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.contractsizeColumn) = value
            End Set
        End Property
        Public Property [reserved]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.reservedColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'reserved' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.reservedColumn) = value
            End Set
        End Property
        Public Property [available]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.availableColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'available' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.availableColumn) = value
            End Set
        End Property
        Public Property [custodianName]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.custodianNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custodianName' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.custodianNameColumn) = value
            End Set
        End Property
        Public Property [TickerID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.TickerIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TickerID' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.TickerIDColumn) = value
            End Set
        End Property
        Public Property [TP]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.TPColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TP' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.TPColumn) = value
            End Set
        End Property
        Public Property [TPQty]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.TPQtyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TPQty' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.TPQtyColumn) = value
            End Set
        End Property
        Public Property [SL]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.SLColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SL' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.SLColumn) = value
            End Set
        End Property
        Public Property [SLQTY]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.SLQTYColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SLQTY' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.SLQTYColumn) = value
            End Set
        End Property
        Public Property [BEP]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.BEPColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEP' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.BEPColumn) = value
            End Set
        End Property
        Public Property [LastBid]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.LastBidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastBid' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.LastBidColumn) = value
            End Set
        End Property
        Public Property [LastAsk]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.LastAskColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastAsk' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.LastAskColumn) = value
            End Set
        End Property
        Public Property [LastVolume]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.LastVolumeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastVolume' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.LastVolumeColumn) = value
            End Set
        End Property
        Public Property [MarginPaid]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.MarginPaidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarginPaid' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.MarginPaidColumn) = value
            End Set
        End Property
        Public Property [PL]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.PLColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PL' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.PLColumn) = value
            End Set
        End Property
        Public Property [PLPer]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.PLPerColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PLPer' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.PLPerColumn) = value
            End Set
        End Property
        Public Property [TotalCost]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.TotalCostColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TotalCost' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.TotalCostColumn) = value
            End Set
        End Property
        Public Property [Desc]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.DescColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Desc' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.DescColumn) = value
            End Set
        End Property
        Public Property [PendingQuantity]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.PendingQuantityColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PendingQuantity' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.PendingQuantityColumn) = value
            End Set
        End Property
        Public Property [ActualCost]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.ActualCostColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActualCost' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.ActualCostColumn) = value
            End Set
        End Property
        Public Property [PendingQuantityBuy]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.PendingQuantityBuyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PendingQuantityBuy' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.PendingQuantityBuyColumn) = value
            End Set
        End Property
        Public Property [PendingQuantitySell]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.PendingQuantitySellColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PendingQuantitySell' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.PendingQuantitySellColumn) = value
            End Set
        End Property
        Public Property [AverageCostComm]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtNewPortf.AverageCostCommColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AverageCostComm' in table 'DtNewPortf' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtNewPortf.AverageCostCommColumn) = value
            End Set
        End Property
    End Class

    Public Delegate Sub DtNewPortfRowChangeEventHandler(ByVal sender As Object, ByVal e As DtNewPortfRowChangeEvent)
    Public Class DtNewPortfRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As DtNewPortfRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As DtNewPortfRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As DtNewPortfRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Partial Public Class DtWatchSymRow
        Inherits Global.System.Data.DataRow
        Private tableDtWatchSym As DtWatchSymDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtWatchSym = CType(Me.Table, DtWatchSymDataTable)
        End Sub
        Public Property [Symbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchSym.SymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Symbol' in table 'DtWatchSym' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchSym.SymbolColumn) = value
            End Set
        End Property
    End Class

    Public Delegate Sub DtWatchSymRowChangeEventHandler(ByVal sender As Object, ByVal e As DtWatchSymRowChangeEvent)
    Public Class DtWatchSymRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As DtWatchSymRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As DtWatchSymRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As DtWatchSymRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtWatchPortDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtWatchPortRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "DtWatchPort"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtWatchPortRow
            Get
                Return CType(Me.Rows(index), DtWatchPortRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtWatchPortDataTable = CType(MyBase.Clone, DtWatchPortDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtWatchPortDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtWatchPortRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtWatchPortRow)
        End Function
    End Class

    Partial Public Class DtWatchPortRow
        Inherits Global.System.Data.DataRow
        Private tableDtWatchPort As DtWatchPortDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtWatchPort = CType(Me.Table, DtWatchPortDataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class DsSymbolsXDataTable
        Inherits Global.System.Data.TypedTableBase(Of DsSymbolsXRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "DsSymbolsX"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DsSymbolsXRow
            Get
                Return CType(Me.Rows(index), DsSymbolsXRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DsSymbolsXDataTable = CType(MyBase.Clone, DsSymbolsXDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DsSymbolsXDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DsSymbolsXRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DsSymbolsXRow)
        End Function
    End Class

    Partial Public Class DsSymbolsXRow
        Inherits Global.System.Data.DataRow
        Private tableDsSymbolsX As DsSymbolsXDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDsSymbolsX = CType(Me.Table, DsSymbolsXDataTable)
        End Sub
    End Class

    <Global.System.Serializable()>
    Partial Public Class TmpPreTradesDataTable
        Inherits Global.System.Data.TypedTableBase(Of TmpPreTradesRow)
        Public Sub New()
            MyBase.New
            Me.TableName = "TmpPreTrades"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            Me.CaseSensitive = table.CaseSensitive
            Me.Locale = table.Locale
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TmpPreTradesRow
            Get
                Return CType(Me.Rows(index), TmpPreTradesRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TmpPreTradesDataTable = CType(MyBase.Clone, TmpPreTradesDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TmpPreTradesDataTable()
        End Function
        Friend Sub InitVars()
        End Sub
        Private Sub InitClass()
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TmpPreTradesRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TmpPreTradesRow)
        End Function
    End Class

    Partial Public Class TmpPreTradesRow
        Inherits Global.System.Data.DataRow
        Private tableTmpPreTrades As TmpPreTradesDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTmpPreTrades = CType(Me.Table, TmpPreTradesDataTable)
        End Sub
    End Class

End Class

End Namespace
