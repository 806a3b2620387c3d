' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsNorvaRel")>
Partial Public Class DsNorvaRel
    Inherits Global.System.Data.DataSet
    Private tableDtTickers As DtTickersDataTable
    Private tableDtMKT As DtMKTDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtTickers() As DtTickersDataTable
        Get
            Return Me.tableDtTickers
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtMKT() As DtMKTDataTable
        Get
            Return Me.tableDtMKT
        End Get
    End Property
    ''' <summary>The users table (cleared when a client's data reloads).</summary>
    Public ReadOnly Property DtUsers() As Global.System.Data.DataTable
        Get
            Return MyBase.Tables("DtUsers")
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsNorvaRel = CType(MyBase.Clone, DsNorvaRel)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableDtTickers = CType(MyBase.Tables("DtTickers"), DtTickersDataTable)
        If (Not (Me.tableDtTickers) Is Nothing) Then Me.tableDtTickers.InitVars
        Me.tableDtMKT = CType(MyBase.Tables("DtMKT"), DtMKTDataTable)
        If (Not (Me.tableDtMKT) Is Nothing) Then Me.tableDtMKT.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DsNorvaRel"
        Me.Namespace = "http://tempuri.org/DsNorvaRel.xsd"
        Me.EnforceConstraints = True
        Me.tableDtTickers = New DtTickersDataTable
        MyBase.Tables.Add(Me.tableDtTickers)
        Me.tableDtMKT = New DtMKTDataTable
        MyBase.Tables.Add(Me.tableDtMKT)
        MyBase.Tables.Add(New Global.System.Data.DataTable("DtUsers"))
        MyBase.Tables("DtUsers").Columns.Add("UserId", GetType(String))
        MyBase.Tables("DtUsers").Columns.Add("UserName", GetType(String))
    End Sub

    <Global.System.Serializable()>
    Partial Public Class DtTickersDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtTickersRow)
        Private columnTickerID As Global.System.Data.DataColumn
        Private columnMarketID As Global.System.Data.DataColumn
        Private columnSymbolAlias As Global.System.Data.DataColumn
        Private columnDescription As Global.System.Data.DataColumn
        Private columnLimitUp As Global.System.Data.DataColumn
        Private columnLimitDown As Global.System.Data.DataColumn
        Private columnpClose As Global.System.Data.DataColumn
        Private columnHigh As Global.System.Data.DataColumn
        Private columnLow As Global.System.Data.DataColumn
        Private columnBid As Global.System.Data.DataColumn
        Private columnBidVol As Global.System.Data.DataColumn
        Private columnOffer As Global.System.Data.DataColumn
        Private columnOfferVol As Global.System.Data.DataColumn
        Private columncPrice As Global.System.Data.DataColumn
        Private columnTrades As Global.System.Data.DataColumn
        Private columnPercent As Global.System.Data.DataColumn
        Private columnmVolume As Global.System.Data.DataColumn
        Private columnmValue As Global.System.Data.DataColumn
        Private columnvChange As Global.System.Data.DataColumn
        Private columnSymbol As Global.System.Data.DataColumn
        Private columnArabicDescription As Global.System.Data.DataColumn
        Private columnMktSym As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtTickers"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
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
        Public ReadOnly Property MarketIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMarketID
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
        Public ReadOnly Property pCloseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpClose
            End Get
        End Property
        Public ReadOnly Property HighColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHigh
            End Get
        End Property
        Public ReadOnly Property LowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLow
            End Get
        End Property
        Public ReadOnly Property BidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBid
            End Get
        End Property
        Public ReadOnly Property BidVolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBidVol
            End Get
        End Property
        Public ReadOnly Property OfferColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOffer
            End Get
        End Property
        Public ReadOnly Property OfferVolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOfferVol
            End Get
        End Property
        Public ReadOnly Property cPriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncPrice
            End Get
        End Property
        Public ReadOnly Property TradesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTrades
            End Get
        End Property
        Public ReadOnly Property PercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPercent
            End Get
        End Property
        Public ReadOnly Property mVolumeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmVolume
            End Get
        End Property
        Public ReadOnly Property mValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmValue
            End Get
        End Property
        Public ReadOnly Property vChangeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvChange
            End Get
        End Property
        Public ReadOnly Property SymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSymbol
            End Get
        End Property
        Public ReadOnly Property ArabicDescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArabicDescription
            End Get
        End Property
        Public ReadOnly Property MktSymColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMktSym
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtTickersRow
            Get
                Return CType(Me.Rows(index), DtTickersRow)
            End Get
        End Property
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtTickersDataTable = CType(MyBase.Clone, DtTickersDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtTickersDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnTickerID = MyBase.Columns("TickerID")
            Me.columnMarketID = MyBase.Columns("MarketID")
            Me.columnSymbolAlias = MyBase.Columns("SymbolAlias")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnLimitUp = MyBase.Columns("LimitUp")
            Me.columnLimitDown = MyBase.Columns("LimitDown")
            Me.columnpClose = MyBase.Columns("pClose")
            Me.columnHigh = MyBase.Columns("High")
            Me.columnLow = MyBase.Columns("Low")
            Me.columnBid = MyBase.Columns("Bid")
            Me.columnBidVol = MyBase.Columns("BidVol")
            Me.columnOffer = MyBase.Columns("Offer")
            Me.columnOfferVol = MyBase.Columns("OfferVol")
            Me.columncPrice = MyBase.Columns("cPrice")
            Me.columnTrades = MyBase.Columns("Trades")
            Me.columnPercent = MyBase.Columns("Percent")
            Me.columnmVolume = MyBase.Columns("mVolume")
            Me.columnmValue = MyBase.Columns("mValue")
            Me.columnvChange = MyBase.Columns("vChange")
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnArabicDescription = MyBase.Columns("ArabicDescription")
            Me.columnMktSym = MyBase.Columns("MktSym")
        End Sub
        Private Sub InitClass()
            ' In the order that WatchList2's and LineWatchlist's loaders (NewLoading, GetRowDetails) read a row by position.
            Me.columnTickerID = New Global.System.Data.DataColumn("TickerID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTickerID)
            Me.columnMktSym = New Global.System.Data.DataColumn("MktSym", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMktSym)
            Me.columnSymbol = New Global.System.Data.DataColumn("Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbol)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columncPrice = New Global.System.Data.DataColumn("cPrice", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncPrice)
            Me.columnmVolume = New Global.System.Data.DataColumn("mVolume", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmVolume)
            Me.columnMarketID = New Global.System.Data.DataColumn("MarketID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketID)
            Me.columnBid = New Global.System.Data.DataColumn("Bid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBid)
            Me.columnOffer = New Global.System.Data.DataColumn("Offer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOffer)
            Me.columnvChange = New Global.System.Data.DataColumn("vChange", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvChange)
            Me.columnpClose = New Global.System.Data.DataColumn("pClose", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpClose)
            Me.columnLimitUp = New Global.System.Data.DataColumn("LimitUp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLimitUp)
            Me.columnHigh = New Global.System.Data.DataColumn("High", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHigh)
            Me.columnLow = New Global.System.Data.DataColumn("Low", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLow)
            Me.columnBidVol = New Global.System.Data.DataColumn("BidVol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBidVol)
            Me.columnOfferVol = New Global.System.Data.DataColumn("OfferVol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOfferVol)
            Me.columnTrades = New Global.System.Data.DataColumn("Trades", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTrades)
            Me.columnmValue = New Global.System.Data.DataColumn("mValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmValue)
            Me.columnPercent = New Global.System.Data.DataColumn("Percent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercent)
            Me.columnSymbolAlias = New Global.System.Data.DataColumn("SymbolAlias", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbolAlias)
            Me.columnArabicDescription = New Global.System.Data.DataColumn("ArabicDescription", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArabicDescription)
            Me.columnLimitDown = New Global.System.Data.DataColumn("LimitDown", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLimitDown)
            ' The custom watchlist files keep their row order in SortOrder (WatchList2 sorts on it).
            MyBase.Columns.Add(New Global.System.Data.DataColumn("SortOrder", GetType(Integer), Nothing, Global.System.Data.MappingType.Element))
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtTickersRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtTickersRow)
        End Function
    End Class

    Partial Public Class DtTickersRow
        Inherits Global.System.Data.DataRow
        Private tableDtTickers As DtTickersDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtTickers = CType(Me.Table, DtTickersDataTable)
        End Sub
        Public Property [TickerID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.TickerIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TickerID' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.TickerIDColumn) = value
            End Set
        End Property
        Public Property [MarketID]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.MarketIDColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MarketID' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.MarketIDColumn) = value
            End Set
        End Property
        Public Property [SymbolAlias]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.SymbolAliasColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SymbolAlias' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.SymbolAliasColumn) = value
            End Set
        End Property
        Public Property [Description]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.DescriptionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.DescriptionColumn) = value
            End Set
        End Property
        Public Property [LimitUp]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.LimitUpColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LimitUp' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.LimitUpColumn) = value
            End Set
        End Property
        Public Property [LimitDown]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.LimitDownColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LimitDown' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.LimitDownColumn) = value
            End Set
        End Property
        Public Property [pClose]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.pCloseColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pClose' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.pCloseColumn) = value
            End Set
        End Property
        Public Property [High]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.HighColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'High' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.HighColumn) = value
            End Set
        End Property
        Public Property [Low]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.LowColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Low' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.LowColumn) = value
            End Set
        End Property
        Public Property [Bid]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.BidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Bid' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.BidColumn) = value
            End Set
        End Property
        Public Property [BidVol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.BidVolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BidVol' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.BidVolColumn) = value
            End Set
        End Property
        Public Property [Offer]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.OfferColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Offer' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.OfferColumn) = value
            End Set
        End Property
        Public Property [OfferVol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.OfferVolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OfferVol' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.OfferVolColumn) = value
            End Set
        End Property
        Public Property [cPrice]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.cPriceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cPrice' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.cPriceColumn) = value
            End Set
        End Property
        Public Property [Trades]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.TradesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Trades' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.TradesColumn) = value
            End Set
        End Property
        Public Property [Percent]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.PercentColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Percent' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.PercentColumn) = value
            End Set
        End Property
        Public Property [mVolume]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.mVolumeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'mVolume' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.mVolumeColumn) = value
            End Set
        End Property
        Public Property [mValue]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.mValueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'mValue' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.mValueColumn) = value
            End Set
        End Property
        Public Property [vChange]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.vChangeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vChange' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.vChangeColumn) = value
            End Set
        End Property
        Public Property [Symbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.SymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Symbol' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.SymbolColumn) = value
            End Set
        End Property
        Public Property [ArabicDescription]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.ArabicDescriptionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ArabicDescription' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.ArabicDescriptionColumn) = value
            End Set
        End Property
        Public Property [MktSym]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtTickers.MktSymColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MktSym' in table 'DtTickers' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtTickers.MktSymColumn) = value
            End Set
        End Property
    End Class

    <Global.System.Serializable()>
    Partial Public Class DtMKTDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtMKTRow)
        Private columnMarketID As Global.System.Data.DataColumn
        Private columnMKTSym As Global.System.Data.DataColumn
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
        End Sub
        Private Sub InitClass()
            Me.columnMarketID = New Global.System.Data.DataColumn("MarketID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMarketID)
            Me.columnMKTSym = New Global.System.Data.DataColumn("MKTSym", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMKTSym)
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
    End Class

End Class

End Namespace
