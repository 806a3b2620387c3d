' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsPositions")>
Partial Public Class DsPositions
    Inherits Global.System.Data.DataSet
    Private tableDtPositions As DtPositionsDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtPositions() As DtPositionsDataTable
        Get
            Return Me.tableDtPositions
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsPositions = CType(MyBase.Clone, DsPositions)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableDtPositions = CType(MyBase.Tables("DtPositions"), DtPositionsDataTable)
        If (Not (Me.tableDtPositions) Is Nothing) Then Me.tableDtPositions.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DsPositions"
        Me.Namespace = "http://tempuri.org/DsPositions.xsd"
        Me.EnforceConstraints = True
        Me.tableDtPositions = New DtPositionsDataTable
        MyBase.Tables.Add(Me.tableDtPositions)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class DtPositionsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtPositionsRow)
        Private columnID As Global.System.Data.DataColumn
        Private columnSymbol As Global.System.Data.DataColumn
        Private columnMKT As Global.System.Data.DataColumn
        Private columnShares As Global.System.Data.DataColumn
        Private columnPrice As Global.System.Data.DataColumn
        Private columnValue As Global.System.Data.DataColumn
        Private columnavg_cost As Global.System.Data.DataColumn
        Private columntotal_cost As Global.System.Data.DataColumn
        Private columnProfit As Global.System.Data.DataColumn
        Private columnsub_user_id As Global.System.Data.DataColumn
        Private columnCustodian As Global.System.Data.DataColumn
        Private columnContractSize As Global.System.Data.DataColumn
        Private columnreserved As Global.System.Data.DataColumn
        Private columnavailable As Global.System.Data.DataColumn
        Private columncustodianName As Global.System.Data.DataColumn
        Private columnTP As Global.System.Data.DataColumn
        Private columnTPQty As Global.System.Data.DataColumn
        Private columnSL As Global.System.Data.DataColumn
        Private columnSLQty As Global.System.Data.DataColumn
        Private columnTakeProfit As Global.System.Data.DataColumn
        Private columnStopLoss As Global.System.Data.DataColumn
        Private columnBEP As Global.System.Data.DataColumn
        Private columnLastBid As Global.System.Data.DataColumn
        Private columnLastAsk As Global.System.Data.DataColumn
        Private columnLastVolume As Global.System.Data.DataColumn
        Private columnMarginPaid As Global.System.Data.DataColumn
        Private columnPer As Global.System.Data.DataColumn
        Private columnDir As Global.System.Data.DataColumn
        Private columnDesc As Global.System.Data.DataColumn
        Private columnPLPer As Global.System.Data.DataColumn
        Private columnPendingQuantity As Global.System.Data.DataColumn
        Private columnActualCost As Global.System.Data.DataColumn
        Private columnOnBuyOnSell As Global.System.Data.DataColumn
        Private columnAverageCostComm As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtPositions"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        Public ReadOnly Property SymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSymbol
            End Get
        End Property
        Public ReadOnly Property MKTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMKT
            End Get
        End Property
        Public ReadOnly Property SharesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShares
            End Get
        End Property
        Public ReadOnly Property PriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrice
            End Get
        End Property
        Public ReadOnly Property ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValue
            End Get
        End Property
        Public ReadOnly Property avg_costColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnavg_cost
            End Get
        End Property
        Public ReadOnly Property total_costColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_cost
            End Get
        End Property
        Public ReadOnly Property ProfitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProfit
            End Get
        End Property
        Public ReadOnly Property sub_user_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsub_user_id
            End Get
        End Property
        Public ReadOnly Property CustodianColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCustodian
            End Get
        End Property
        Public ReadOnly Property ContractSizeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContractSize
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
        Public ReadOnly Property SLQtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSLQty
            End Get
        End Property
        Public ReadOnly Property TakeProfitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTakeProfit
            End Get
        End Property
        Public ReadOnly Property StopLossColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStopLoss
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
        Public ReadOnly Property PerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPer
            End Get
        End Property
        Public ReadOnly Property DirColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDir
            End Get
        End Property
        Public ReadOnly Property DescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDesc
            End Get
        End Property
        Public ReadOnly Property PLPerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPLPer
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
        Public ReadOnly Property OnBuyOnSellColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOnBuyOnSell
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtPositionsRow
            Get
                Return CType(Me.Rows(index), DtPositionsRow)
            End Get
        End Property
        Public Overloads Function AddDtPositionsRow(ByVal [Symbol] As String, ByVal [MKT] As String, ByVal [Shares] As String, ByVal [Price] As String, ByVal [Value] As String, ByVal [avg_cost] As String, ByVal [total_cost] As String, ByVal [Profit] As String, ByVal [sub_user_id] As String, ByVal [Custodian] As String, ByVal [ContractSize] As String, ByVal [reserved] As String, ByVal [available] As String, ByVal [custodianName] As String, ByVal [TP] As String, ByVal [TPQty] As String, ByVal [SL] As String, ByVal [SLQty] As String, ByVal [TakeProfit] As String, ByVal [StopLoss] As String, ByVal [BEP] As String, ByVal [LastBid] As String, ByVal [LastAsk] As String, ByVal [LastVolume] As String, ByVal [MarginPaid] As String, ByVal [Per] As String, ByVal [Dir] As String, ByVal [Desc] As String, ByVal [PLPer] As String, ByVal [PendingQuantity] As String, ByVal [ActualCost] As String, ByVal [OnBuyOnSell] As String, ByVal [AverageCostComm] As String) As DtPositionsRow
            Dim rowDtPositionsRow As DtPositionsRow = CType(Me.NewRow, DtPositionsRow)
            rowDtPositionsRow.ItemArray = New Object() {Nothing, [Symbol], [MKT], [Shares], [Price], [Value], [avg_cost], [total_cost], [Profit], [sub_user_id], [Custodian], [ContractSize], [reserved], [available], [custodianName], [TP], [TPQty], [SL], [SLQty], [TakeProfit], [StopLoss], [BEP], [LastBid], [LastAsk], [LastVolume], [MarginPaid], [Per], [Dir], [Desc], [PLPer], [PendingQuantity], [ActualCost], [OnBuyOnSell], [AverageCostComm]}
            Me.Rows.Add(rowDtPositionsRow)
            Return rowDtPositionsRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtPositionsDataTable = CType(MyBase.Clone, DtPositionsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtPositionsDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnMKT = MyBase.Columns("MKT")
            Me.columnShares = MyBase.Columns("Shares")
            Me.columnPrice = MyBase.Columns("Price")
            Me.columnValue = MyBase.Columns("Value")
            Me.columnavg_cost = MyBase.Columns("avg_cost")
            Me.columntotal_cost = MyBase.Columns("total_cost")
            Me.columnProfit = MyBase.Columns("Profit")
            Me.columnsub_user_id = MyBase.Columns("sub_user_id")
            Me.columnCustodian = MyBase.Columns("Custodian")
            Me.columnContractSize = MyBase.Columns("ContractSize")
            Me.columnreserved = MyBase.Columns("reserved")
            Me.columnavailable = MyBase.Columns("available")
            Me.columncustodianName = MyBase.Columns("custodianName")
            Me.columnTP = MyBase.Columns("TP")
            Me.columnTPQty = MyBase.Columns("TPQty")
            Me.columnSL = MyBase.Columns("SL")
            Me.columnSLQty = MyBase.Columns("SLQty")
            Me.columnTakeProfit = MyBase.Columns("TakeProfit")
            Me.columnStopLoss = MyBase.Columns("StopLoss")
            Me.columnBEP = MyBase.Columns("BEP")
            Me.columnLastBid = MyBase.Columns("LastBid")
            Me.columnLastAsk = MyBase.Columns("LastAsk")
            Me.columnLastVolume = MyBase.Columns("LastVolume")
            Me.columnMarginPaid = MyBase.Columns("MarginPaid")
            Me.columnPer = MyBase.Columns("Per")
            Me.columnDir = MyBase.Columns("Dir")
            Me.columnDesc = MyBase.Columns("Desc")
            Me.columnPLPer = MyBase.Columns("PLPer")
            Me.columnPendingQuantity = MyBase.Columns("PendingQuantity")
            Me.columnActualCost = MyBase.Columns("ActualCost")
            Me.columnOnBuyOnSell = MyBase.Columns("OnBuyOnSell")
            Me.columnAverageCostComm = MyBase.Columns("AverageCostComm")
        End Sub
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnSymbol = New Global.System.Data.DataColumn("Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbol)
            Me.columnMKT = New Global.System.Data.DataColumn("MKT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMKT)
            Me.columnShares = New Global.System.Data.DataColumn("Shares", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShares)
            Me.columnPrice = New Global.System.Data.DataColumn("Price", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrice)
            Me.columnValue = New Global.System.Data.DataColumn("Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValue)
            Me.columnavg_cost = New Global.System.Data.DataColumn("avg_cost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnavg_cost)
            Me.columntotal_cost = New Global.System.Data.DataColumn("total_cost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_cost)
            Me.columnProfit = New Global.System.Data.DataColumn("Profit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProfit)
            Me.columnsub_user_id = New Global.System.Data.DataColumn("sub_user_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsub_user_id)
            Me.columnCustodian = New Global.System.Data.DataColumn("Custodian", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCustodian)
            Me.columnContractSize = New Global.System.Data.DataColumn("ContractSize", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContractSize)
            Me.columnreserved = New Global.System.Data.DataColumn("reserved", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserved)
            Me.columnavailable = New Global.System.Data.DataColumn("available", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnavailable)
            Me.columncustodianName = New Global.System.Data.DataColumn("custodianName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustodianName)
            Me.columnTP = New Global.System.Data.DataColumn("TP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTP)
            Me.columnTPQty = New Global.System.Data.DataColumn("TPQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTPQty)
            Me.columnSL = New Global.System.Data.DataColumn("SL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSL)
            Me.columnSLQty = New Global.System.Data.DataColumn("SLQty", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSLQty)
            Me.columnTakeProfit = New Global.System.Data.DataColumn("TakeProfit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTakeProfit)
            Me.columnStopLoss = New Global.System.Data.DataColumn("StopLoss", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStopLoss)
            Me.columnBEP = New Global.System.Data.DataColumn("BEP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBEP)
            Me.columnLastBid = New Global.System.Data.DataColumn("LastBid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastBid)
            Me.columnLastAsk = New Global.System.Data.DataColumn("LastAsk", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastAsk)
            Me.columnLastVolume = New Global.System.Data.DataColumn("LastVolume", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastVolume)
            Me.columnMarginPaid = New Global.System.Data.DataColumn("MarginPaid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarginPaid)
            Me.columnPer = New Global.System.Data.DataColumn("Per", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPer)
            Me.columnDir = New Global.System.Data.DataColumn("Dir", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDir)
            Me.columnDesc = New Global.System.Data.DataColumn("Desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesc)
            Me.columnPLPer = New Global.System.Data.DataColumn("PLPer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLPer)
            Me.columnPendingQuantity = New Global.System.Data.DataColumn("PendingQuantity", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPendingQuantity)
            Me.columnActualCost = New Global.System.Data.DataColumn("ActualCost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActualCost)
            Me.columnOnBuyOnSell = New Global.System.Data.DataColumn("OnBuyOnSell", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOnBuyOnSell)
            Me.columnAverageCostComm = New Global.System.Data.DataColumn("AverageCostComm", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAverageCostComm)
            Me.columnID.AutoIncrement = True
            Me.columnID.AutoIncrementSeed = 1
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtPositionsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtPositionsRow)
        End Function
    End Class

    Partial Public Class DtPositionsRow
        Inherits Global.System.Data.DataRow
        Private tableDtPositions As DtPositionsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtPositions = CType(Me.Table, DtPositionsDataTable)
        End Sub
        Public Property [ID]() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.IDColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ID' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDtPositions.IDColumn) = value
            End Set
        End Property
        Public Property [Symbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.SymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Symbol' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.SymbolColumn) = value
            End Set
        End Property
        Public Property [MKT]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.MKTColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MKT' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.MKTColumn) = value
            End Set
        End Property
        Public Property [Shares]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.SharesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Shares' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.SharesColumn) = value
            End Set
        End Property
        Public Property [Price]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.PriceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Price' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.PriceColumn) = value
            End Set
        End Property
        Public Property [Value]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.ValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Value' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.ValueColumn) = value
            End Set
        End Property
        Public Property [avg_cost]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.avg_costColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'avg_cost' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.avg_costColumn) = value
            End Set
        End Property
        Public Property [total_cost]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.total_costColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_cost' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.total_costColumn) = value
            End Set
        End Property
        Public Property [Profit]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.ProfitColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Profit' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.ProfitColumn) = value
            End Set
        End Property
        Public Property [sub_user_id]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.sub_user_idColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sub_user_id' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.sub_user_idColumn) = value
            End Set
        End Property
        Public Property [Custodian]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.CustodianColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Custodian' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.CustodianColumn) = value
            End Set
        End Property
        Public Property [ContractSize]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.ContractSizeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContractSize' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.ContractSizeColumn) = value
            End Set
        End Property
        Public Property [reserved]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.reservedColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'reserved' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.reservedColumn) = value
            End Set
        End Property
        Public Property [available]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.availableColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'available' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.availableColumn) = value
            End Set
        End Property
        Public Property [custodianName]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.custodianNameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'custodianName' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.custodianNameColumn) = value
            End Set
        End Property
        Public Property [TP]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.TPColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TP' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.TPColumn) = value
            End Set
        End Property
        Public Property [TPQty]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.TPQtyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TPQty' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.TPQtyColumn) = value
            End Set
        End Property
        Public Property [SL]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.SLColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SL' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.SLColumn) = value
            End Set
        End Property
        Public Property [SLQty]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.SLQtyColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SLQty' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.SLQtyColumn) = value
            End Set
        End Property
        Public Property [TakeProfit]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.TakeProfitColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TakeProfit' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.TakeProfitColumn) = value
            End Set
        End Property
        Public Property [StopLoss]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.StopLossColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'StopLoss' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.StopLossColumn) = value
            End Set
        End Property
        Public Property [BEP]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.BEPColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BEP' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.BEPColumn) = value
            End Set
        End Property
        Public Property [LastBid]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.LastBidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastBid' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.LastBidColumn) = value
            End Set
        End Property
        Public Property [LastAsk]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.LastAskColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastAsk' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.LastAskColumn) = value
            End Set
        End Property
        Public Property [LastVolume]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.LastVolumeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastVolume' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.LastVolumeColumn) = value
            End Set
        End Property
        Public Property [MarginPaid]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.MarginPaidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarginPaid' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.MarginPaidColumn) = value
            End Set
        End Property
        Public Property [Per]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.PerColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Per' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.PerColumn) = value
            End Set
        End Property
        Public Property [Dir]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.DirColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dir' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.DirColumn) = value
            End Set
        End Property
        Public Property [Desc]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.DescColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Desc' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.DescColumn) = value
            End Set
        End Property
        Public Property [PLPer]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.PLPerColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PLPer' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.PLPerColumn) = value
            End Set
        End Property
        Public Property [PendingQuantity]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.PendingQuantityColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PendingQuantity' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.PendingQuantityColumn) = value
            End Set
        End Property
        Public Property [ActualCost]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.ActualCostColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ActualCost' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.ActualCostColumn) = value
            End Set
        End Property
        Public Property [OnBuyOnSell]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.OnBuyOnSellColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OnBuyOnSell' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.OnBuyOnSellColumn) = value
            End Set
        End Property
        Public Property [AverageCostComm]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtPositions.AverageCostCommColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AverageCostComm' in table 'DtPositions' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtPositions.AverageCostCommColumn) = value
            End Set
        End Property
    End Class

End Class

End Namespace
