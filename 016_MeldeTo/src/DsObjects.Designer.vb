Option Strict Off
Option Explicit On

Namespace Global.CYBENIX
Partial Public Class DsObjects
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("DtSymbols")) Is Nothing) Then
                MyBase.Tables.Add(New DtSymbolsDataTable(ds.Tables("DtSymbols")))
            End If
            If (Not (ds.Tables("DtGroups")) Is Nothing) Then
                MyBase.Tables.Add(New DtGroupsDataTable(ds.Tables("DtGroups")))
            End If
            If (Not (ds.Tables("DtBrokerUsers")) Is Nothing) Then
                MyBase.Tables.Add(New DtBrokerUsersDataTable(ds.Tables("DtBrokerUsers")))
            End If
            If (Not (ds.Tables("DtCustodians")) Is Nothing) Then
                MyBase.Tables.Add(New DtCustodiansDataTable(ds.Tables("DtCustodians")))
            End If
            If (Not (ds.Tables("DtExp")) Is Nothing) Then
                MyBase.Tables.Add(New DtExpDataTable(ds.Tables("DtExp")))
            End If
            If (Not (ds.Tables("DtMarktOrderOption")) Is Nothing) Then
                MyBase.Tables.Add(New DtMarktOrderOptionDataTable(ds.Tables("DtMarktOrderOption")))
            End If
            If (Not (ds.Tables("Dtordersource")) Is Nothing) Then
                MyBase.Tables.Add(New DtordersourceDataTable(ds.Tables("Dtordersource")))
            End If
            If (Not (ds.Tables("DtSecurity_Types")) Is Nothing) Then
                MyBase.Tables.Add(New DtSecurity_TypesDataTable(ds.Tables("DtSecurity_Types")))
            End If
            If (Not (ds.Tables("DtChartData")) Is Nothing) Then
                MyBase.Tables.Add(New DtChartDataDataTable(ds.Tables("DtChartData")))
            End If
            If (Not (ds.Tables("MarketPreTrades")) Is Nothing) Then
                MyBase.Tables.Add(New MarketPreTradesDataTable(ds.Tables("MarketPreTrades")))
            End If
            If (Not (ds.Tables("MarketTrades")) Is Nothing) Then
                MyBase.Tables.Add(New MarketTradesDataTable(ds.Tables("MarketTrades")))
            End If
            If (Not (ds.Tables("PreTrades")) Is Nothing) Then
                MyBase.Tables.Add(New PreTradesDataTable(ds.Tables("PreTrades")))
            End If
            If (Not (ds.Tables("DtMarketInstruction")) Is Nothing) Then
                MyBase.Tables.Add(New DtMarketInstructionDataTable(ds.Tables("DtMarketInstruction")))
            End If
            If (Not (ds.Tables("DtManageOrders")) Is Nothing) Then
                MyBase.Tables.Add(New DtManageOrdersDataTable(ds.Tables("DtManageOrders")))
            End If
            If (Not (ds.Tables("dtUserName")) Is Nothing) Then
                MyBase.Tables.Add(New dtUserNameDataTable(ds.Tables("dtUserName")))
            End If
            If (Not (ds.Tables("DtPortfolio")) Is Nothing) Then
                MyBase.Tables.Add(New DtPortfolioDataTable(ds.Tables("DtPortfolio")))
            End If
            If (Not (ds.Tables("DtAvailableForTrade")) Is Nothing) Then
                MyBase.Tables.Add(New DtAvailableForTradeDataTable(ds.Tables("DtAvailableForTrade")))
            End If
            If (Not (ds.Tables("DtSubUser")) Is Nothing) Then
                MyBase.Tables.Add(New DtSubUserDataTable(ds.Tables("DtSubUser")))
            End If
            If (Not (ds.Tables("DtWatchlistDs")) Is Nothing) Then
                MyBase.Tables.Add(New DtWatchlistDsDataTable(ds.Tables("DtWatchlistDs")))
            End If
            If (Not (ds.Tables("DtMarkets")) Is Nothing) Then
                MyBase.Tables.Add(New DtMarketsDataTable(ds.Tables("DtMarkets")))
            End If
            If (Not (ds.Tables("DtUserGroup")) Is Nothing) Then
                MyBase.Tables.Add(New DtUserGroupDataTable(ds.Tables("DtUserGroup")))
            End If
            If (Not (ds.Tables("dtCurnC")) Is Nothing) Then
                MyBase.Tables.Add(New dtCurnCDataTable(ds.Tables("dtCurnC")))
            End If
            If (Not (ds.Tables("DtItems")) Is Nothing) Then
                MyBase.Tables.Add(New DtItemsDataTable(ds.Tables("DtItems")))
            End If
            If (Not (ds.Tables("DtCashInte")) Is Nothing) Then
                MyBase.Tables.Add(New DtCashInteDataTable(ds.Tables("DtCashInte")))
            End If
            If (Not (ds.Tables("DtAccSumm")) Is Nothing) Then
                MyBase.Tables.Add(New DtAccSummDataTable(ds.Tables("DtAccSumm")))
            End If
            If (Not (ds.Tables("DtPorfNew")) Is Nothing) Then
                MyBase.Tables.Add(New DtPorfNewDataTable(ds.Tables("DtPorfNew")))
            End If
            If (Not (ds.Tables("DtCashNew")) Is Nothing) Then
                MyBase.Tables.Add(New DtCashNewDataTable(ds.Tables("DtCashNew")))
            End If
            If (Not (ds.Tables("DtNewPortf")) Is Nothing) Then
                MyBase.Tables.Add(New DtNewPortfDataTable(ds.Tables("DtNewPortf")))
            End If
            If (Not (ds.Tables("DtWatchSym")) Is Nothing) Then
                MyBase.Tables.Add(New DtWatchSymDataTable(ds.Tables("DtWatchSym")))
            End If
            If (Not (ds.Tables("DtWatchPort")) Is Nothing) Then
                MyBase.Tables.Add(New DtWatchPortDataTable(ds.Tables("DtWatchPort")))
            End If
            If (Not (ds.Tables("DsSymbolsX")) Is Nothing) Then
                MyBase.Tables.Add(New DsSymbolsXDataTable(ds.Tables("DsSymbolsX")))
            End If
            If (Not (ds.Tables("TmpPreTrades")) Is Nothing) Then
                MyBase.Tables.Add(New TmpPreTradesDataTable(ds.Tables("TmpPreTrades")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableDtSymbols = CType(MyBase.Tables("DtSymbols"),DtSymbolsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtSymbols) Is Nothing) Then
                Me.tableDtSymbols.InitVars
            End If
        End If
        Me.tableDtGroups = CType(MyBase.Tables("DtGroups"),DtGroupsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtGroups) Is Nothing) Then
                Me.tableDtGroups.InitVars
            End If
        End If
        Me.tableDtBrokerUsers = CType(MyBase.Tables("DtBrokerUsers"),DtBrokerUsersDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtBrokerUsers) Is Nothing) Then
                Me.tableDtBrokerUsers.InitVars
            End If
        End If
        Me.tableDtCustodians = CType(MyBase.Tables("DtCustodians"),DtCustodiansDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtCustodians) Is Nothing) Then
                Me.tableDtCustodians.InitVars
            End If
        End If
        Me.tableDtExp = CType(MyBase.Tables("DtExp"),DtExpDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtExp) Is Nothing) Then
                Me.tableDtExp.InitVars
            End If
        End If
        Me.tableDtMarktOrderOption = CType(MyBase.Tables("DtMarktOrderOption"),DtMarktOrderOptionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtMarktOrderOption) Is Nothing) Then
                Me.tableDtMarktOrderOption.InitVars
            End If
        End If
        Me.tableDtordersource = CType(MyBase.Tables("Dtordersource"),DtordersourceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtordersource) Is Nothing) Then
                Me.tableDtordersource.InitVars
            End If
        End If
        Me.tableDtSecurity_Types = CType(MyBase.Tables("DtSecurity_Types"),DtSecurity_TypesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtSecurity_Types) Is Nothing) Then
                Me.tableDtSecurity_Types.InitVars
            End If
        End If
        Me.tableDtChartData = CType(MyBase.Tables("DtChartData"),DtChartDataDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtChartData) Is Nothing) Then
                Me.tableDtChartData.InitVars
            End If
        End If
        Me.tableMarketPreTrades = CType(MyBase.Tables("MarketPreTrades"),MarketPreTradesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMarketPreTrades) Is Nothing) Then
                Me.tableMarketPreTrades.InitVars
            End If
        End If
        Me.tableMarketTrades = CType(MyBase.Tables("MarketTrades"),MarketTradesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMarketTrades) Is Nothing) Then
                Me.tableMarketTrades.InitVars
            End If
        End If
        Me.tablePreTrades = CType(MyBase.Tables("PreTrades"),PreTradesDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePreTrades) Is Nothing) Then
                Me.tablePreTrades.InitVars
            End If
        End If
        Me.tableDtMarketInstruction = CType(MyBase.Tables("DtMarketInstruction"),DtMarketInstructionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtMarketInstruction) Is Nothing) Then
                Me.tableDtMarketInstruction.InitVars
            End If
        End If
        Me.tableDtManageOrders = CType(MyBase.Tables("DtManageOrders"),DtManageOrdersDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtManageOrders) Is Nothing) Then
                Me.tableDtManageOrders.InitVars
            End If
        End If
        Me.tabledtUserName = CType(MyBase.Tables("dtUserName"),dtUserNameDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtUserName) Is Nothing) Then
                Me.tabledtUserName.InitVars
            End If
        End If
        Me.tableDtPortfolio = CType(MyBase.Tables("DtPortfolio"),DtPortfolioDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtPortfolio) Is Nothing) Then
                Me.tableDtPortfolio.InitVars
            End If
        End If
        Me.tableDtAvailableForTrade = CType(MyBase.Tables("DtAvailableForTrade"),DtAvailableForTradeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtAvailableForTrade) Is Nothing) Then
                Me.tableDtAvailableForTrade.InitVars
            End If
        End If
        Me.tableDtSubUser = CType(MyBase.Tables("DtSubUser"),DtSubUserDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtSubUser) Is Nothing) Then
                Me.tableDtSubUser.InitVars
            End If
        End If
        Me.tableDtWatchlistDs = CType(MyBase.Tables("DtWatchlistDs"),DtWatchlistDsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtWatchlistDs) Is Nothing) Then
                Me.tableDtWatchlistDs.InitVars
            End If
        End If
        Me.tableDtMarkets = CType(MyBase.Tables("DtMarkets"),DtMarketsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtMarkets) Is Nothing) Then
                Me.tableDtMarkets.InitVars
            End If
        End If
        Me.tableDtUserGroup = CType(MyBase.Tables("DtUserGroup"),DtUserGroupDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtUserGroup) Is Nothing) Then
                Me.tableDtUserGroup.InitVars
            End If
        End If
        Me.tabledtCurnC = CType(MyBase.Tables("dtCurnC"),dtCurnCDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtCurnC) Is Nothing) Then
                Me.tabledtCurnC.InitVars
            End If
        End If
        Me.tableDtItems = CType(MyBase.Tables("DtItems"),DtItemsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtItems) Is Nothing) Then
                Me.tableDtItems.InitVars
            End If
        End If
        Me.tableDtCashInte = CType(MyBase.Tables("DtCashInte"),DtCashInteDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtCashInte) Is Nothing) Then
                Me.tableDtCashInte.InitVars
            End If
        End If
        Me.tableDtAccSumm = CType(MyBase.Tables("DtAccSumm"),DtAccSummDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtAccSumm) Is Nothing) Then
                Me.tableDtAccSumm.InitVars
            End If
        End If
        Me.tableDtPorfNew = CType(MyBase.Tables("DtPorfNew"),DtPorfNewDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtPorfNew) Is Nothing) Then
                Me.tableDtPorfNew.InitVars
            End If
        End If
        Me.tableDtCashNew = CType(MyBase.Tables("DtCashNew"),DtCashNewDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtCashNew) Is Nothing) Then
                Me.tableDtCashNew.InitVars
            End If
        End If
        Me.tableDtNewPortf = CType(MyBase.Tables("DtNewPortf"),DtNewPortfDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtNewPortf) Is Nothing) Then
                Me.tableDtNewPortf.InitVars
            End If
        End If
        Me.tableDtWatchSym = CType(MyBase.Tables("DtWatchSym"),DtWatchSymDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtWatchSym) Is Nothing) Then
                Me.tableDtWatchSym.InitVars
            End If
        End If
        Me.tableDtWatchPort = CType(MyBase.Tables("DtWatchPort"),DtWatchPortDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDtWatchPort) Is Nothing) Then
                Me.tableDtWatchPort.InitVars
            End If
        End If
        Me.tableDsSymbolsX = CType(MyBase.Tables("DsSymbolsX"),DsSymbolsXDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDsSymbolsX) Is Nothing) Then
                Me.tableDsSymbolsX.InitVars
            End If
        End If
        Me.tableTmpPreTrades = CType(MyBase.Tables("TmpPreTrades"),TmpPreTradesDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTmpPreTrades) Is Nothing) Then
                Me.tableTmpPreTrades.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "DsObjects"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DsObjects.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableDtSymbols = New DtSymbolsDataTable
        MyBase.Tables.Add(Me.tableDtSymbols)
        Me.tableDtGroups = New DtGroupsDataTable
        MyBase.Tables.Add(Me.tableDtGroups)
        Me.tableDtBrokerUsers = New DtBrokerUsersDataTable
        MyBase.Tables.Add(Me.tableDtBrokerUsers)
        Me.tableDtCustodians = New DtCustodiansDataTable
        MyBase.Tables.Add(Me.tableDtCustodians)
        Me.tableDtExp = New DtExpDataTable
        MyBase.Tables.Add(Me.tableDtExp)
        Me.tableDtMarktOrderOption = New DtMarktOrderOptionDataTable
        MyBase.Tables.Add(Me.tableDtMarktOrderOption)
        Me.tableDtordersource = New DtordersourceDataTable
        MyBase.Tables.Add(Me.tableDtordersource)
        Me.tableDtSecurity_Types = New DtSecurity_TypesDataTable
        MyBase.Tables.Add(Me.tableDtSecurity_Types)
        Me.tableDtChartData = New DtChartDataDataTable
        MyBase.Tables.Add(Me.tableDtChartData)
        Me.tableMarketPreTrades = New MarketPreTradesDataTable
        MyBase.Tables.Add(Me.tableMarketPreTrades)
        Me.tableMarketTrades = New MarketTradesDataTable
        MyBase.Tables.Add(Me.tableMarketTrades)
        Me.tablePreTrades = New PreTradesDataTable
        MyBase.Tables.Add(Me.tablePreTrades)
        Me.tableDtMarketInstruction = New DtMarketInstructionDataTable
        MyBase.Tables.Add(Me.tableDtMarketInstruction)
        Me.tableDtManageOrders = New DtManageOrdersDataTable
        MyBase.Tables.Add(Me.tableDtManageOrders)
        Me.tabledtUserName = New dtUserNameDataTable
        MyBase.Tables.Add(Me.tabledtUserName)
        Me.tableDtPortfolio = New DtPortfolioDataTable
        MyBase.Tables.Add(Me.tableDtPortfolio)
        Me.tableDtAvailableForTrade = New DtAvailableForTradeDataTable
        MyBase.Tables.Add(Me.tableDtAvailableForTrade)
        Me.tableDtSubUser = New DtSubUserDataTable
        MyBase.Tables.Add(Me.tableDtSubUser)
        Me.tableDtWatchlistDs = New DtWatchlistDsDataTable
        MyBase.Tables.Add(Me.tableDtWatchlistDs)
        Me.tableDtMarkets = New DtMarketsDataTable
        MyBase.Tables.Add(Me.tableDtMarkets)
        Me.tableDtUserGroup = New DtUserGroupDataTable
        MyBase.Tables.Add(Me.tableDtUserGroup)
        Me.tabledtCurnC = New dtCurnCDataTable
        MyBase.Tables.Add(Me.tabledtCurnC)
        Me.tableDtItems = New DtItemsDataTable
        MyBase.Tables.Add(Me.tableDtItems)
        Me.tableDtCashInte = New DtCashInteDataTable
        MyBase.Tables.Add(Me.tableDtCashInte)
        Me.tableDtAccSumm = New DtAccSummDataTable
        MyBase.Tables.Add(Me.tableDtAccSumm)
        Me.tableDtPorfNew = New DtPorfNewDataTable
        MyBase.Tables.Add(Me.tableDtPorfNew)
        Me.tableDtCashNew = New DtCashNewDataTable
        MyBase.Tables.Add(Me.tableDtCashNew)
        Me.tableDtNewPortf = New DtNewPortfDataTable
        MyBase.Tables.Add(Me.tableDtNewPortf)
        Me.tableDtWatchSym = New DtWatchSymDataTable
        MyBase.Tables.Add(Me.tableDtWatchSym)
        Me.tableDtWatchPort = New DtWatchPortDataTable
        MyBase.Tables.Add(Me.tableDtWatchPort)
        Me.tableDsSymbolsX = New DsSymbolsXDataTable
        MyBase.Tables.Add(Me.tableDsSymbolsX)
        Me.tableTmpPreTrades = New TmpPreTradesDataTable
        MyBase.Tables.Add(Me.tableTmpPreTrades)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtSymbols() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtGroups() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtBrokerUsers() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtCustodians() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtExp() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtMarktOrderOption() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtordersource() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtSecurity_Types() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtChartData() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeMarketPreTrades() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeMarketTrades() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializePreTrades() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtMarketInstruction() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtManageOrders() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializedtUserName() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtPortfolio() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtAvailableForTrade() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtSubUser() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtWatchlistDs() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtMarkets() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtUserGroup() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializedtCurnC() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtItems() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtCashInte() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtAccSumm() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtPorfNew() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtCashNew() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtNewPortf() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtWatchSym() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDtWatchPort() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDsSymbolsX() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeTmpPreTrades() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DsObjects = New DsObjects
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
End Class
End Namespace
