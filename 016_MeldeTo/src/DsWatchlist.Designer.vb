' Typed DataSet with the tables and columns that the program's code reads and writes.
Option Strict Off
Option Explicit On

Namespace Global.CYBENIX

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True), Global.System.Xml.Serialization.XmlRoot("DsWatchlist")>
Partial Public Class DsWatchlist
    Inherits Global.System.Data.DataSet
    Private tableDtWatchlistDs As DtWatchlistDsDataTable
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    <Global.System.ComponentModel.Browsable(False), Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>
    Public ReadOnly Property DtWatchlistDs() As DtWatchlistDsDataTable
        Get
            Return Me.tableDtWatchlistDs
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DsWatchlist = CType(MyBase.Clone, DsWatchlist)
        cln.InitVars
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableDtWatchlistDs = CType(MyBase.Tables("DtWatchlistDs"), DtWatchlistDsDataTable)
        If (Not (Me.tableDtWatchlistDs) Is Nothing) Then Me.tableDtWatchlistDs.InitVars
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "DsWatchlist"
        Me.Namespace = "http://tempuri.org/DsWatchlist.xsd"
        Me.EnforceConstraints = True
        Me.tableDtWatchlistDs = New DtWatchlistDsDataTable
        MyBase.Tables.Add(Me.tableDtWatchlistDs)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class DtWatchlistDsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DtWatchlistDsRow)
        Private columnSymbol As Global.System.Data.DataColumn
        Private columnSymbolAlias As Global.System.Data.DataColumn
        Private columnDescription As Global.System.Data.DataColumn
        Private columnpClose As Global.System.Data.DataColumn
        Private columnhigh As Global.System.Data.DataColumn
        Private columnlow As Global.System.Data.DataColumn
        Private columnbid As Global.System.Data.DataColumn
        Private columnbidvol As Global.System.Data.DataColumn
        Private columnoffer As Global.System.Data.DataColumn
        Private columnoffervol As Global.System.Data.DataColumn
        Private columncprice As Global.System.Data.DataColumn
        Private columntrades As Global.System.Data.DataColumn
        Private columnpercent As Global.System.Data.DataColumn
        Private columnmvolume As Global.System.Data.DataColumn
        Private columnmvalue As Global.System.Data.DataColumn
        Private columnvchange As Global.System.Data.DataColumn
        Private columnticker_id As Global.System.Data.DataColumn
        Private columnavgPrice As Global.System.Data.DataColumn
        Private columnLimitUp As Global.System.Data.DataColumn
        Private columnLimitDown As Global.System.Data.DataColumn
        Private columnarbcds As Global.System.Data.DataColumn
        Private columnHigh52 As Global.System.Data.DataColumn
        Private columnLow52 As Global.System.Data.DataColumn
        Private columnOpen As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New
            Me.TableName = "DtWatchlistDs"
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
        Public ReadOnly Property pCloseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpClose
            End Get
        End Property
        Public ReadOnly Property highColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnhigh
            End Get
        End Property
        Public ReadOnly Property lowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlow
            End Get
        End Property
        Public ReadOnly Property bidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbid
            End Get
        End Property
        Public ReadOnly Property bidvolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbidvol
            End Get
        End Property
        Public ReadOnly Property offerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoffer
            End Get
        End Property
        Public ReadOnly Property offervolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoffervol
            End Get
        End Property
        Public ReadOnly Property cpriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncprice
            End Get
        End Property
        Public ReadOnly Property tradesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntrades
            End Get
        End Property
        Public ReadOnly Property percentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpercent
            End Get
        End Property
        Public ReadOnly Property mvolumeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmvolume
            End Get
        End Property
        Public ReadOnly Property mvalueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmvalue
            End Get
        End Property
        Public ReadOnly Property vchangeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvchange
            End Get
        End Property
        Public ReadOnly Property avgPriceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnavgPrice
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
        Public ReadOnly Property High52Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnHigh52
            End Get
        End Property
        Public ReadOnly Property Low52Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLow52
            End Get
        End Property
        Public ReadOnly Property OpenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpen
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As DtWatchlistDsRow
            Get
                Return CType(Me.Rows(index), DtWatchlistDsRow)
            End Get
        End Property
        Public Overloads Function AddDtWatchlistDsRow(ByVal [Symbol] As String, ByVal [SymbolAlias] As String, ByVal [Description] As String, ByVal [pClose] As String, ByVal [high] As String, ByVal [low] As String, ByVal [bid] As String, ByVal [bidvol] As String, ByVal [offer] As String, ByVal [offervol] As String, ByVal [cprice] As String, ByVal [trades] As String, ByVal [percent] As String, ByVal [mvolume] As String, ByVal [mvalue] As String, ByVal [vchange] As String, ByVal [ticker_id] As String, ByVal [avgPrice] As String, ByVal [LimitUp] As String, ByVal [LimitDown] As String, ByVal [arbcds] As String, ByVal [High52] As String, ByVal [Low52] As String, ByVal [Open] As String) As DtWatchlistDsRow
            Dim rowDtWatchlistDsRow As DtWatchlistDsRow = CType(Me.NewRow, DtWatchlistDsRow)
            rowDtWatchlistDsRow.ItemArray = New Object() {[Symbol], [SymbolAlias], [Description], [pClose], [high], [low], [bid], [bidvol], [offer], [offervol], [cprice], [trades], [percent], [mvolume], [mvalue], [vchange], [ticker_id], [avgPrice], [LimitUp], [LimitDown], [arbcds], [High52], [Low52], [Open]}
            Me.Rows.Add(rowDtWatchlistDsRow)
            Return rowDtWatchlistDsRow
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DtWatchlistDsDataTable = CType(MyBase.Clone, DtWatchlistDsDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DtWatchlistDsDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnSymbol = MyBase.Columns("Symbol")
            Me.columnSymbolAlias = MyBase.Columns("SymbolAlias")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnpClose = MyBase.Columns("pClose")
            Me.columnhigh = MyBase.Columns("high")
            Me.columnlow = MyBase.Columns("low")
            Me.columnbid = MyBase.Columns("bid")
            Me.columnbidvol = MyBase.Columns("bidvol")
            Me.columnoffer = MyBase.Columns("offer")
            Me.columnoffervol = MyBase.Columns("offervol")
            Me.columncprice = MyBase.Columns("cprice")
            Me.columntrades = MyBase.Columns("trades")
            Me.columnpercent = MyBase.Columns("percent")
            Me.columnmvolume = MyBase.Columns("mvolume")
            Me.columnmvalue = MyBase.Columns("mvalue")
            Me.columnvchange = MyBase.Columns("vchange")
            Me.columnticker_id = MyBase.Columns("ticker_id")
            Me.columnavgPrice = MyBase.Columns("avgPrice")
            Me.columnLimitUp = MyBase.Columns("LimitUp")
            Me.columnLimitDown = MyBase.Columns("LimitDown")
            Me.columnarbcds = MyBase.Columns("arbcds")
            Me.columnHigh52 = MyBase.Columns("High52")
            Me.columnLow52 = MyBase.Columns("Low52")
            Me.columnOpen = MyBase.Columns("Open")
        End Sub
        Private Sub InitClass()
            Me.columnSymbol = New Global.System.Data.DataColumn("Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbol)
            Me.columnSymbolAlias = New Global.System.Data.DataColumn("SymbolAlias", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSymbolAlias)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnpClose = New Global.System.Data.DataColumn("pClose", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpClose)
            Me.columnhigh = New Global.System.Data.DataColumn("high", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhigh)
            Me.columnlow = New Global.System.Data.DataColumn("low", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlow)
            Me.columnbid = New Global.System.Data.DataColumn("bid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbid)
            Me.columnbidvol = New Global.System.Data.DataColumn("bidvol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbidvol)
            Me.columnoffer = New Global.System.Data.DataColumn("offer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoffer)
            Me.columnoffervol = New Global.System.Data.DataColumn("offervol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoffervol)
            Me.columncprice = New Global.System.Data.DataColumn("cprice", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncprice)
            Me.columntrades = New Global.System.Data.DataColumn("trades", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntrades)
            Me.columnpercent = New Global.System.Data.DataColumn("percent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpercent)
            Me.columnmvolume = New Global.System.Data.DataColumn("mvolume", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmvolume)
            Me.columnmvalue = New Global.System.Data.DataColumn("mvalue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmvalue)
            Me.columnvchange = New Global.System.Data.DataColumn("vchange", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvchange)
            Me.columnticker_id = New Global.System.Data.DataColumn("ticker_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnticker_id)
            Me.columnavgPrice = New Global.System.Data.DataColumn("avgPrice", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnavgPrice)
            Me.columnLimitUp = New Global.System.Data.DataColumn("LimitUp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLimitUp)
            Me.columnLimitDown = New Global.System.Data.DataColumn("LimitDown", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLimitDown)
            Me.columnarbcds = New Global.System.Data.DataColumn("arbcds", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnarbcds)
            Me.columnHigh52 = New Global.System.Data.DataColumn("High52", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHigh52)
            Me.columnLow52 = New Global.System.Data.DataColumn("Low52", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLow52)
            Me.columnOpen = New Global.System.Data.DataColumn("Open", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpen)
        End Sub
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DtWatchlistDsRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DtWatchlistDsRow)
        End Function
    End Class

    Partial Public Class DtWatchlistDsRow
        Inherits Global.System.Data.DataRow
        Private tableDtWatchlistDs As DtWatchlistDsDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDtWatchlistDs = CType(Me.Table, DtWatchlistDsDataTable)
        End Sub
        Public Property [Symbol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.SymbolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Symbol' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.SymbolColumn) = value
            End Set
        End Property
        Public Property [SymbolAlias]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.SymbolAliasColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SymbolAlias' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.SymbolAliasColumn) = value
            End Set
        End Property
        Public Property [Description]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.DescriptionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Description' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.DescriptionColumn) = value
            End Set
        End Property
        Public Property [pClose]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.pCloseColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pClose' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.pCloseColumn) = value
            End Set
        End Property
        Public Property [high]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.highColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'high' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.highColumn) = value
            End Set
        End Property
        Public Property [low]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.lowColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'low' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.lowColumn) = value
            End Set
        End Property
        Public Property [bid]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.bidColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'bid' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.bidColumn) = value
            End Set
        End Property
        Public Property [bidvol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.bidvolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'bidvol' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.bidvolColumn) = value
            End Set
        End Property
        Public Property [offer]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.offerColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'offer' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.offerColumn) = value
            End Set
        End Property
        Public Property [offervol]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.offervolColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'offervol' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.offervolColumn) = value
            End Set
        End Property
        Public Property [cprice]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.cpriceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cprice' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.cpriceColumn) = value
            End Set
        End Property
        Public Property [trades]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.tradesColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'trades' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.tradesColumn) = value
            End Set
        End Property
        Public Property [percent]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.percentColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'percent' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.percentColumn) = value
            End Set
        End Property
        Public Property [mvolume]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.mvolumeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'mvolume' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.mvolumeColumn) = value
            End Set
        End Property
        Public Property [mvalue]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.mvalueColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'mvalue' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.mvalueColumn) = value
            End Set
        End Property
        Public Property [vchange]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.vchangeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'vchange' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.vchangeColumn) = value
            End Set
        End Property
        Public Property [avgPrice]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.avgPriceColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'avgPrice' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.avgPriceColumn) = value
            End Set
        End Property
        Public Property [LimitUp]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.LimitUpColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LimitUp' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.LimitUpColumn) = value
            End Set
        End Property
        Public Property [LimitDown]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.LimitDownColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LimitDown' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.LimitDownColumn) = value
            End Set
        End Property
        Public Property [High52]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.High52Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'High52' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.High52Column) = value
            End Set
        End Property
        Public Property [Low52]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.Low52Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Low52' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.Low52Column) = value
            End Set
        End Property
        Public Property [Open]() As String
            Get
                Try
                    Return CType(Me(Me.tableDtWatchlistDs.OpenColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Open' in table 'DtWatchlistDs' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDtWatchlistDs.OpenColumn) = value
            End Set
        End Property
    End Class

End Class

End Namespace
