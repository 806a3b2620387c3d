Namespace CYBENIX
Partial Class WatchList2
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WatchList2))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Band_0 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Watchlist", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SymbolAlias")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Dirction")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PClose")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("High")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Low")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Bid")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BidVolume")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Ask")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AskVolume")
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Last")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Trades")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Percent")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Volume")
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Value")
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Change")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerID")
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AvgPrice")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("High52")
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Low52")
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Open")
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitUP")
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitDown")
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Market")
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ISIN")
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BloomBerg")
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DCH")
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn29 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DCL")
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn30 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IMP")
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn31 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IMV")
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn32 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ICP")
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn33 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ICV")
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn34 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CMAP")
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn35 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Sector")
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn36 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ReutersCode")
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn37 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn38 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Bond_Issue_Date")
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn39 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Bond_Mutu_Date")
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn40 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Bond_Dist_Rate")
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn41 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Bond_Distributions")
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn42 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Next_Distribution")
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn43 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Last_Distribution")
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn44 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SecurityType")
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn45 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContractSize")
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn46 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("InitiMargin")
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn47 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SecurityCode")
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn48 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Note")
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn49 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnderlyingTickerID")
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn50 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UnderlyingSymbol")
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn51 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencySymbol")
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn52 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DescLocal")
        Dim UltraGridColumn53 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IndicativeMatchingPrice")
        Dim UltraGridColumn54 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IndicativeMatchingVolume")
        Dim UltraGridColumn55 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IndicativeClosingPrice")
        Dim UltraGridColumn56 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IndicativeClosingVolume")
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook2 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.WlGrid = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.WatchlistBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MktRealTimes1 = New CYBENIX.MKTRealTimes()
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.UltraGridColumnChooser1 = New Infragistics.Win.UltraWinGrid.UltraGridColumnChooser()
        Me.GrpDisplay = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.CmdRefresh = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ChkDynamic = New System.Windows.Forms.CheckBox()
        Me.PicConnected = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ChkBoxView = New System.Windows.Forms.CheckBox()
        Me.PicDisconnected = New System.Windows.Forms.PictureBox()
        Me.ChkHideEmpty = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ChkZeroValues = New System.Windows.Forms.CheckBox()
        Me.LblConnected = New System.Windows.Forms.Label()
        Me.ChkLight = New System.Windows.Forms.CheckBox()
        Me.LblDisconnected = New System.Windows.Forms.Label()
        Me.GrpMngCol = New System.Windows.Forms.GroupBox()
        Me.CmdOkHide = New System.Windows.Forms.Button()
        Me.CmdOkShow = New System.Windows.Forms.Button()
        Me.CboHide = New System.Windows.Forms.ComboBox()
        Me.CboShow = New System.Windows.Forms.ComboBox()
        Me.LblHide = New System.Windows.Forms.Label()
        Me.LblShow = New System.Windows.Forms.Label()
        Me.GrpMktOpt = New System.Windows.Forms.GroupBox()
        Me.CmDepth = New System.Windows.Forms.Button()
        Me.CmdAdd = New System.Windows.Forms.Button()
        Me.CboTickers = New System.Windows.Forms.ComboBox()
        Me.CboMkts = New System.Windows.Forms.ComboBox()
        Me.MenStrp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SymName = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuyOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.SellOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewAlertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewConditionalOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MktOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChartOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviousTradesOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlContract = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowFuturesContractsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketRealTimeTradesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DockedMKTTradesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SymbolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ISINToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloombergToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescriptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.CustomWatchlistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparatorRemoveFromCustom = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveFromWatchlistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YellowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecurityTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CurrencyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnderlyingSymbolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveGroupingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.DisplayAndLayoutOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoFitColumnsWidth2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetWatchlistLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHighLowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowVolumeValueToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwitchBlinkingColorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisplayOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TemplatesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowVolumeValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddToMyWatchlist = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMyWatchlistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanyProfileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanyFinancialsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GPRVAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResearchTechnicalInsightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResearchValueAnalyzerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndependantResearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditRiskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BusinessRiskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShariaaRatingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanyProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinancalInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowColumnChooserToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowChangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowPercentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CboWl = New System.Windows.Forms.ComboBox()
        Me.GrpLoading = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Reset_All = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.WlGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WatchlistBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlMain.SuspendLayout()
        CType(Me.UltraGridColumnChooser1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpDisplay.SuspendLayout()
        CType(Me.PicConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDisconnected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpMngCol.SuspendLayout()
        Me.GrpMktOpt.SuspendLayout()
        Me.MenStrp.SuspendLayout()
        CType(Me.GrpLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpLoading.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'SplitContainer1
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        'SplitContainer1.Panel1
        Me.SplitContainer1.Panel1.Controls.Add(Me.WlGrid)
        'SplitContainer1.Panel2
        Me.SplitContainer1.Panel2.Controls.Add(Me.MktRealTimes1)
        'WlGrid
        Me.WlGrid.DataSource = Me.WatchlistBindingSource
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(101, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(101, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance1.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Appearance1.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance1.FontData.Name = resources.GetString("resource.Name")
        Appearance1.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance1.ImageBackground = CType(resources.GetObject("Appearance1.ImageBackground"), System.Drawing.Image)
        Appearance1.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.WlGrid.DisplayLayout.Appearance = Appearance1
        UltraGridColumn1.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance2, "Appearance2")
        UltraGridColumn1.CellAppearance = Appearance2
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn1.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance3.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        resources.ApplyResources(Appearance3, "Appearance3")
        UltraGridColumn1.Header.Appearance = Appearance3
        UltraGridColumn1.Header.Caption = resources.GetString("resource.Caption")
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn1.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn1.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(84, 0)
        UltraGridColumn1.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn1.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn2.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Appearance4.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        Appearance4.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        resources.ApplyResources(Appearance4, "Appearance4")
        UltraGridColumn2.CellAppearance = Appearance4
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn2.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance5.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        resources.ApplyResources(Appearance5, "Appearance5")
        UltraGridColumn2.Header.Appearance = Appearance5
        UltraGridColumn2.Header.Caption = resources.GetString("resource.Caption1")
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Hidden = True
        UltraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Appearance6.FontData.BoldAsString = resources.GetString("resource.BoldAsString4")
        Appearance6.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        Appearance6.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance6.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance6.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance6, "Appearance6")
        UltraGridColumn3.CellAppearance = Appearance6
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance7.FontData.BoldAsString = resources.GetString("resource.BoldAsString5")
        Appearance7.Image = resources.GetObject("Appearance7.Image")
        Appearance7.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance7.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance7, "Appearance7")
        UltraGridColumn3.Header.Appearance = Appearance7
        UltraGridColumn3.Header.Caption = resources.GetString("resource.Caption2")
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn3.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn3.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(32, 0)
        UltraGridColumn3.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn3.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn4.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance8, "Appearance8")
        UltraGridColumn4.CellAppearance = Appearance8
        UltraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn4.FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance9.FontData.BoldAsString = resources.GetString("resource.BoldAsString6")
        resources.ApplyResources(Appearance9, "Appearance9")
        UltraGridColumn4.Header.Appearance = Appearance9
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Hidden = True
        UltraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance10, "Appearance10")
        UltraGridColumn5.CellAppearance = Appearance10
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance11.FontData.BoldAsString = resources.GetString("resource.BoldAsString7")
        resources.ApplyResources(Appearance11, "Appearance11")
        UltraGridColumn5.Header.Appearance = Appearance11
        UltraGridColumn5.Header.Caption = resources.GetString("resource.Caption3")
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.RowLayoutColumnInfo.OriginX = 10
        UltraGridColumn5.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn5.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(69, 0)
        UltraGridColumn5.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn5.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn6.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance12, "Appearance12")
        UltraGridColumn6.CellAppearance = Appearance12
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance13.FontData.BoldAsString = resources.GetString("resource.BoldAsString8")
        resources.ApplyResources(Appearance13, "Appearance13")
        UltraGridColumn6.Header.Appearance = Appearance13
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.VisiblePosition = 6
        UltraGridColumn6.RowLayoutColumnInfo.OriginX = 22
        UltraGridColumn6.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn6.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(64, 0)
        UltraGridColumn6.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn6.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn7.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance14, "Appearance14")
        UltraGridColumn7.CellAppearance = Appearance14
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance15.FontData.BoldAsString = resources.GetString("resource.BoldAsString9")
        resources.ApplyResources(Appearance15, "Appearance15")
        UltraGridColumn7.Header.Appearance = Appearance15
        UltraGridColumn7.Header.Editor = Nothing
        UltraGridColumn7.Header.VisiblePosition = 8
        UltraGridColumn7.RowLayoutColumnInfo.OriginX = 24
        UltraGridColumn7.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn7.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(64, 0)
        UltraGridColumn7.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn7.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance16, "Appearance16")
        UltraGridColumn8.CellAppearance = Appearance16
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance17.FontData.BoldAsString = resources.GetString("resource.BoldAsString10")
        resources.ApplyResources(Appearance17, "Appearance17")
        UltraGridColumn8.Header.Appearance = Appearance17
        UltraGridColumn8.Header.Editor = Nothing
        UltraGridColumn8.Header.VisiblePosition = 10
        UltraGridColumn8.RowLayoutColumnInfo.OriginX = 14
        UltraGridColumn8.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn8.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(64, 0)
        UltraGridColumn8.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn8.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn9.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance18, "Appearance18")
        UltraGridColumn9.CellAppearance = Appearance18
        UltraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance19.FontData.BoldAsString = resources.GetString("resource.BoldAsString11")
        resources.ApplyResources(Appearance19, "Appearance19")
        UltraGridColumn9.Header.Appearance = Appearance19
        UltraGridColumn9.Header.Caption = resources.GetString("resource.Caption4")
        UltraGridColumn9.Header.Editor = Nothing
        UltraGridColumn9.Header.VisiblePosition = 11
        UltraGridColumn9.RowLayoutColumnInfo.OriginX = 12
        UltraGridColumn9.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn9.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(88, 0)
        UltraGridColumn9.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn9.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn10.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance20, "Appearance20")
        UltraGridColumn10.CellAppearance = Appearance20
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance21.FontData.BoldAsString = resources.GetString("resource.BoldAsString12")
        resources.ApplyResources(Appearance21, "Appearance21")
        UltraGridColumn10.Header.Appearance = Appearance21
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.VisiblePosition = 12
        UltraGridColumn10.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn10.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn10.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(64, 0)
        UltraGridColumn10.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn10.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn11.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance22, "Appearance22")
        UltraGridColumn11.CellAppearance = Appearance22
        UltraGridColumn11.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance23.FontData.BoldAsString = resources.GetString("resource.BoldAsString13")
        resources.ApplyResources(Appearance23, "Appearance23")
        UltraGridColumn11.Header.Appearance = Appearance23
        UltraGridColumn11.Header.Caption = resources.GetString("resource.Caption5")
        UltraGridColumn11.Header.Editor = Nothing
        UltraGridColumn11.Header.VisiblePosition = 13
        UltraGridColumn11.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn11.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn11.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(88, 0)
        UltraGridColumn11.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn11.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn12.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Appearance24.FontData.BoldAsString = resources.GetString("resource.BoldAsString14")
        Appearance24.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints3"), Single)
        resources.ApplyResources(Appearance24, "Appearance24")
        UltraGridColumn12.CellAppearance = Appearance24
        UltraGridColumn12.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance25.FontData.BoldAsString = resources.GetString("resource.BoldAsString15")
        resources.ApplyResources(Appearance25, "Appearance25")
        UltraGridColumn12.Header.Appearance = Appearance25
        UltraGridColumn12.Header.Caption = resources.GetString("resource.Caption6")
        UltraGridColumn12.Header.Editor = Nothing
        UltraGridColumn12.Header.VisiblePosition = 14
        UltraGridColumn12.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn12.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn12.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(64, 0)
        UltraGridColumn12.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn12.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn13.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance26, "Appearance26")
        UltraGridColumn13.CellAppearance = Appearance26
        UltraGridColumn13.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance27.FontData.BoldAsString = resources.GetString("resource.BoldAsString16")
        resources.ApplyResources(Appearance27, "Appearance27")
        UltraGridColumn13.Header.Appearance = Appearance27
        UltraGridColumn13.Header.Editor = Nothing
        UltraGridColumn13.Header.VisiblePosition = 15
        UltraGridColumn13.RowLayoutColumnInfo.OriginX = 26
        UltraGridColumn13.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn13.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(64, 0)
        UltraGridColumn13.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn13.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn14.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance28, "Appearance28")
        UltraGridColumn14.CellAppearance = Appearance28
        UltraGridColumn14.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn14, "UltraGridColumn14")
        Appearance29.FontData.BoldAsString = resources.GetString("resource.BoldAsString17")
        resources.ApplyResources(Appearance29, "Appearance29")
        UltraGridColumn14.Header.Appearance = Appearance29
        UltraGridColumn14.Header.Caption = resources.GetString("resource.Caption7")
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.VisiblePosition = 16
        UltraGridColumn14.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn14.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn14.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(43, 0)
        UltraGridColumn14.RowLayoutColumnInfo.SpanX = 1
        UltraGridColumn14.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn14.ForceApplyResources = ""
        UltraGridColumn15.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance30, "Appearance30")
        UltraGridColumn15.CellAppearance = Appearance30
        UltraGridColumn15.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance31.FontData.BoldAsString = resources.GetString("resource.BoldAsString18")
        resources.ApplyResources(Appearance31, "Appearance31")
        UltraGridColumn15.Header.Appearance = Appearance31
        UltraGridColumn15.Header.Editor = Nothing
        UltraGridColumn15.Header.VisiblePosition = 17
        UltraGridColumn15.RowLayoutColumnInfo.OriginX = 28
        UltraGridColumn15.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn15.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(88, 0)
        UltraGridColumn15.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn15.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn16.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance32, "Appearance32")
        UltraGridColumn16.CellAppearance = Appearance32
        UltraGridColumn16.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance33.FontData.BoldAsString = resources.GetString("resource.BoldAsString19")
        resources.ApplyResources(Appearance33, "Appearance33")
        UltraGridColumn16.Header.Appearance = Appearance33
        UltraGridColumn16.Header.Editor = Nothing
        UltraGridColumn16.Header.VisiblePosition = 18
        UltraGridColumn16.RowLayoutColumnInfo.OriginX = 30
        UltraGridColumn16.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn16.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(85, 0)
        UltraGridColumn16.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn16.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn17.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Appearance34.FontData.BoldAsString = resources.GetString("resource.BoldAsString20")
        Appearance34.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints4"), Single)
        resources.ApplyResources(Appearance34, "Appearance34")
        UltraGridColumn17.CellAppearance = Appearance34
        UltraGridColumn17.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance35.FontData.BoldAsString = resources.GetString("resource.BoldAsString21")
        resources.ApplyResources(Appearance35, "Appearance35")
        UltraGridColumn17.Header.Appearance = Appearance35
        UltraGridColumn17.Header.Caption = resources.GetString("resource.Caption8")
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.VisiblePosition = 19
        UltraGridColumn17.RowLayoutColumnInfo.OriginX = 7
        UltraGridColumn17.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn17.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(41, 0)
        UltraGridColumn17.RowLayoutColumnInfo.SpanX = 1
        UltraGridColumn17.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn18.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance36, "Appearance36")
        UltraGridColumn18.CellAppearance = Appearance36
        UltraGridColumn18.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn18.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance37.FontData.BoldAsString = resources.GetString("resource.BoldAsString22")
        resources.ApplyResources(Appearance37, "Appearance37")
        UltraGridColumn18.Header.Appearance = Appearance37
        UltraGridColumn18.Header.Editor = Nothing
        UltraGridColumn18.Header.VisiblePosition = 20
        UltraGridColumn18.Hidden = True
        UltraGridColumn19.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Appearance38.FontData.BoldAsString = resources.GetString("resource.BoldAsString23")
        Appearance38.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints5"), Single)
        resources.ApplyResources(Appearance38, "Appearance38")
        UltraGridColumn19.CellAppearance = Appearance38
        UltraGridColumn19.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance39.FontData.BoldAsString = resources.GetString("resource.BoldAsString24")
        resources.ApplyResources(Appearance39, "Appearance39")
        UltraGridColumn19.Header.Appearance = Appearance39
        UltraGridColumn19.Header.Caption = resources.GetString("resource.Caption9")
        UltraGridColumn19.Header.Editor = Nothing
        UltraGridColumn19.Header.VisiblePosition = 21
        UltraGridColumn19.RowLayoutColumnInfo.OriginX = 8
        UltraGridColumn19.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn19.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(73, 0)
        UltraGridColumn19.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn19.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn20.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance40, "Appearance40")
        UltraGridColumn20.CellAppearance = Appearance40
        UltraGridColumn20.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance41.FontData.BoldAsString = resources.GetString("resource.BoldAsString25")
        resources.ApplyResources(Appearance41, "Appearance41")
        UltraGridColumn20.Header.Appearance = Appearance41
        UltraGridColumn20.Header.Caption = resources.GetString("resource.Caption10")
        UltraGridColumn20.Header.Editor = Nothing
        UltraGridColumn20.Header.VisiblePosition = 5
        UltraGridColumn20.Hidden = True
        UltraGridColumn20.Width = 80
        UltraGridColumn21.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance42, "Appearance42")
        UltraGridColumn21.CellAppearance = Appearance42
        UltraGridColumn21.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance43.FontData.BoldAsString = resources.GetString("resource.BoldAsString26")
        resources.ApplyResources(Appearance43, "Appearance43")
        UltraGridColumn21.Header.Appearance = Appearance43
        UltraGridColumn21.Header.Caption = resources.GetString("resource.Caption11")
        UltraGridColumn21.Header.Editor = Nothing
        UltraGridColumn21.Header.VisiblePosition = 7
        UltraGridColumn21.Hidden = True
        UltraGridColumn21.Width = 80
        UltraGridColumn22.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance44, "Appearance44")
        UltraGridColumn22.CellAppearance = Appearance44
        UltraGridColumn22.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance45.FontData.BoldAsString = resources.GetString("resource.BoldAsString27")
        resources.ApplyResources(Appearance45, "Appearance45")
        UltraGridColumn22.Header.Appearance = Appearance45
        UltraGridColumn22.Header.Editor = Nothing
        UltraGridColumn22.Header.VisiblePosition = 9
        UltraGridColumn22.RowLayoutColumnInfo.OriginX = 20
        UltraGridColumn22.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn22.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(64, 0)
        UltraGridColumn22.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn22.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn22.Width = 80
        UltraGridColumn23.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance46, "Appearance46")
        UltraGridColumn23.CellAppearance = Appearance46
        UltraGridColumn23.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance47.FontData.BoldAsString = resources.GetString("resource.BoldAsString28")
        resources.ApplyResources(Appearance47, "Appearance47")
        UltraGridColumn23.Header.Appearance = Appearance47
        UltraGridColumn23.Header.Caption = resources.GetString("resource.Caption12")
        UltraGridColumn23.Header.Editor = Nothing
        UltraGridColumn23.Header.VisiblePosition = 22
        UltraGridColumn23.Hidden = True
        UltraGridColumn24.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance48, "Appearance48")
        UltraGridColumn24.CellAppearance = Appearance48
        UltraGridColumn24.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance49.FontData.BoldAsString = resources.GetString("resource.BoldAsString29")
        resources.ApplyResources(Appearance49, "Appearance49")
        UltraGridColumn24.Header.Appearance = Appearance49
        UltraGridColumn24.Header.Caption = resources.GetString("resource.Caption13")
        UltraGridColumn24.Header.Editor = Nothing
        UltraGridColumn24.Header.VisiblePosition = 23
        UltraGridColumn24.Hidden = True
        UltraGridColumn25.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance50, "Appearance50")
        UltraGridColumn25.CellAppearance = Appearance50
        UltraGridColumn25.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance51.FontData.BoldAsString = resources.GetString("resource.BoldAsString30")
        resources.ApplyResources(Appearance51, "Appearance51")
        UltraGridColumn25.Header.Appearance = Appearance51
        UltraGridColumn25.Header.Editor = Nothing
        UltraGridColumn25.Header.VisiblePosition = 24
        UltraGridColumn25.Hidden = True
        UltraGridColumn26.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance52, "Appearance52")
        UltraGridColumn26.CellAppearance = Appearance52
        UltraGridColumn26.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance53.FontData.BoldAsString = resources.GetString("resource.BoldAsString31")
        resources.ApplyResources(Appearance53, "Appearance53")
        UltraGridColumn26.Header.Appearance = Appearance53
        UltraGridColumn26.Header.Editor = Nothing
        UltraGridColumn26.Header.VisiblePosition = 25
        UltraGridColumn26.Hidden = True
        UltraGridColumn27.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance54, "Appearance54")
        UltraGridColumn27.CellAppearance = Appearance54
        UltraGridColumn27.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance55.FontData.BoldAsString = resources.GetString("resource.BoldAsString32")
        resources.ApplyResources(Appearance55, "Appearance55")
        UltraGridColumn27.Header.Appearance = Appearance55
        UltraGridColumn27.Header.Caption = resources.GetString("resource.Caption14")
        UltraGridColumn27.Header.Editor = Nothing
        UltraGridColumn27.Header.VisiblePosition = 26
        UltraGridColumn27.Hidden = True
        UltraGridColumn28.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance56, "Appearance56")
        UltraGridColumn28.CellAppearance = Appearance56
        UltraGridColumn28.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance57.FontData.BoldAsString = resources.GetString("resource.BoldAsString33")
        resources.ApplyResources(Appearance57, "Appearance57")
        UltraGridColumn28.Header.Appearance = Appearance57
        UltraGridColumn28.Header.Caption = resources.GetString("resource.Caption15")
        UltraGridColumn28.Header.Editor = Nothing
        UltraGridColumn28.Header.ToolTipText = resources.GetString("resource.ToolTipText")
        UltraGridColumn28.Header.VisiblePosition = 27
        UltraGridColumn28.Hidden = True
        UltraGridColumn29.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance58, "Appearance58")
        UltraGridColumn29.CellAppearance = Appearance58
        UltraGridColumn29.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance59.FontData.BoldAsString = resources.GetString("resource.BoldAsString34")
        resources.ApplyResources(Appearance59, "Appearance59")
        UltraGridColumn29.Header.Appearance = Appearance59
        UltraGridColumn29.Header.Caption = resources.GetString("resource.Caption16")
        UltraGridColumn29.Header.Editor = Nothing
        UltraGridColumn29.Header.ToolTipText = resources.GetString("resource.ToolTipText1")
        UltraGridColumn29.Header.VisiblePosition = 28
        UltraGridColumn29.Hidden = True
        UltraGridColumn30.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance60, "Appearance60")
        UltraGridColumn30.CellAppearance = Appearance60
        UltraGridColumn30.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn30.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[False]
        Appearance61.FontData.BoldAsString = resources.GetString("resource.BoldAsString35")
        resources.ApplyResources(Appearance61, "Appearance61")
        UltraGridColumn30.Header.Appearance = Appearance61
        UltraGridColumn30.Header.Caption = resources.GetString("resource.Caption17")
        UltraGridColumn30.Header.Editor = Nothing
        UltraGridColumn30.Header.ToolTipText = resources.GetString("resource.ToolTipText2")
        UltraGridColumn30.Header.VisiblePosition = 29
        UltraGridColumn30.Hidden = True
        UltraGridColumn30.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(91, 0)
        UltraGridColumn31.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance62, "Appearance62")
        UltraGridColumn31.CellAppearance = Appearance62
        UltraGridColumn31.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn31.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[False]
        Appearance63.FontData.BoldAsString = resources.GetString("resource.BoldAsString36")
        resources.ApplyResources(Appearance63, "Appearance63")
        UltraGridColumn31.Header.Appearance = Appearance63
        UltraGridColumn31.Header.Caption = resources.GetString("resource.Caption18")
        UltraGridColumn31.Header.Editor = Nothing
        UltraGridColumn31.Header.ToolTipText = resources.GetString("resource.ToolTipText3")
        UltraGridColumn31.Header.VisiblePosition = 30
        UltraGridColumn31.Hidden = True
        UltraGridColumn31.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(108, 0)
        UltraGridColumn32.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance64, "Appearance64")
        UltraGridColumn32.CellAppearance = Appearance64
        UltraGridColumn32.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn32.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance65.FontData.BoldAsString = resources.GetString("resource.BoldAsString37")
        resources.ApplyResources(Appearance65, "Appearance65")
        UltraGridColumn32.Header.Appearance = Appearance65
        UltraGridColumn32.Header.Caption = resources.GetString("resource.Caption19")
        UltraGridColumn32.Header.Editor = Nothing
        UltraGridColumn32.Header.ToolTipText = resources.GetString("resource.ToolTipText4")
        UltraGridColumn32.Header.VisiblePosition = 31
        UltraGridColumn32.Hidden = True
        UltraGridColumn33.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance66, "Appearance66")
        UltraGridColumn33.CellAppearance = Appearance66
        UltraGridColumn33.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn33.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance67.FontData.BoldAsString = resources.GetString("resource.BoldAsString38")
        resources.ApplyResources(Appearance67, "Appearance67")
        UltraGridColumn33.Header.Appearance = Appearance67
        UltraGridColumn33.Header.Caption = resources.GetString("resource.Caption20")
        UltraGridColumn33.Header.Editor = Nothing
        UltraGridColumn33.Header.ToolTipText = resources.GetString("resource.ToolTipText5")
        UltraGridColumn33.Header.VisiblePosition = 32
        UltraGridColumn33.Hidden = True
        UltraGridColumn34.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Appearance68.BackColor = System.Drawing.Color.Red
        Appearance68.BorderColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance68, "Appearance68")
        Appearance68.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        UltraGridColumn34.CellAppearance = Appearance68
        UltraGridColumn34.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance69.FontData.BoldAsString = resources.GetString("resource.BoldAsString39")
        resources.ApplyResources(Appearance69, "Appearance69")
        UltraGridColumn34.Header.Appearance = Appearance69
        UltraGridColumn34.Header.Caption = resources.GetString("resource.Caption21")
        UltraGridColumn34.Header.Editor = Nothing
        UltraGridColumn34.Header.VisiblePosition = 33
        UltraGridColumn34.RowLayoutColumnInfo.OriginX = 32
        UltraGridColumn34.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn34.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn34.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn35.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance70, "Appearance70")
        UltraGridColumn35.CellAppearance = Appearance70
        UltraGridColumn35.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance71.FontData.BoldAsString = resources.GetString("resource.BoldAsString40")
        resources.ApplyResources(Appearance71, "Appearance71")
        UltraGridColumn35.Header.Appearance = Appearance71
        UltraGridColumn35.Header.Editor = Nothing
        UltraGridColumn35.Header.VisiblePosition = 34
        UltraGridColumn35.Hidden = True
        UltraGridColumn36.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance72, "Appearance72")
        UltraGridColumn36.CellAppearance = Appearance72
        UltraGridColumn36.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance73.FontData.BoldAsString = resources.GetString("resource.BoldAsString41")
        resources.ApplyResources(Appearance73, "Appearance73")
        UltraGridColumn36.Header.Appearance = Appearance73
        UltraGridColumn36.Header.Caption = resources.GetString("resource.Caption22")
        UltraGridColumn36.Header.Editor = Nothing
        UltraGridColumn36.Header.VisiblePosition = 35
        UltraGridColumn36.Hidden = True
        UltraGridColumn37.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance74, "Appearance74")
        UltraGridColumn37.CellAppearance = Appearance74
        UltraGridColumn37.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance75.FontData.BoldAsString = resources.GetString("resource.BoldAsString42")
        resources.ApplyResources(Appearance75, "Appearance75")
        UltraGridColumn37.Header.Appearance = Appearance75
        UltraGridColumn37.Header.Editor = Nothing
        UltraGridColumn37.Header.VisiblePosition = 36
        UltraGridColumn37.Hidden = True
        UltraGridColumn38.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance76, "Appearance76")
        UltraGridColumn38.CellAppearance = Appearance76
        UltraGridColumn38.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance77.FontData.BoldAsString = resources.GetString("resource.BoldAsString43")
        resources.ApplyResources(Appearance77, "Appearance77")
        UltraGridColumn38.Header.Appearance = Appearance77
        UltraGridColumn38.Header.Caption = resources.GetString("resource.Caption23")
        UltraGridColumn38.Header.Editor = Nothing
        UltraGridColumn38.Header.ToolTipText = resources.GetString("resource.ToolTipText6")
        UltraGridColumn38.Header.VisiblePosition = 37
        UltraGridColumn38.Hidden = True
        UltraGridColumn39.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance78, "Appearance78")
        UltraGridColumn39.CellAppearance = Appearance78
        UltraGridColumn39.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance79.FontData.BoldAsString = resources.GetString("resource.BoldAsString44")
        resources.ApplyResources(Appearance79, "Appearance79")
        UltraGridColumn39.Header.Appearance = Appearance79
        UltraGridColumn39.Header.Caption = resources.GetString("resource.Caption24")
        UltraGridColumn39.Header.Editor = Nothing
        UltraGridColumn39.Header.VisiblePosition = 38
        UltraGridColumn39.Hidden = True
        UltraGridColumn40.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance80, "Appearance80")
        UltraGridColumn40.CellAppearance = Appearance80
        UltraGridColumn40.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance81.FontData.BoldAsString = resources.GetString("resource.BoldAsString45")
        resources.ApplyResources(Appearance81, "Appearance81")
        UltraGridColumn40.Header.Appearance = Appearance81
        UltraGridColumn40.Header.Caption = resources.GetString("resource.Caption25")
        UltraGridColumn40.Header.Editor = Nothing
        UltraGridColumn40.Header.ToolTipText = resources.GetString("resource.ToolTipText7")
        UltraGridColumn40.Header.VisiblePosition = 39
        UltraGridColumn40.Hidden = True
        UltraGridColumn41.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance82, "Appearance82")
        UltraGridColumn41.CellAppearance = Appearance82
        UltraGridColumn41.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance83.FontData.BoldAsString = resources.GetString("resource.BoldAsString46")
        resources.ApplyResources(Appearance83, "Appearance83")
        UltraGridColumn41.Header.Appearance = Appearance83
        UltraGridColumn41.Header.Caption = resources.GetString("resource.Caption26")
        UltraGridColumn41.Header.Editor = Nothing
        UltraGridColumn41.Header.VisiblePosition = 40
        UltraGridColumn41.Hidden = True
        UltraGridColumn42.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance84, "Appearance84")
        UltraGridColumn42.CellAppearance = Appearance84
        UltraGridColumn42.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance85.FontData.BoldAsString = resources.GetString("resource.BoldAsString47")
        resources.ApplyResources(Appearance85, "Appearance85")
        UltraGridColumn42.Header.Appearance = Appearance85
        UltraGridColumn42.Header.Caption = resources.GetString("resource.Caption27")
        UltraGridColumn42.Header.Editor = Nothing
        UltraGridColumn42.Header.VisiblePosition = 41
        UltraGridColumn42.Hidden = True
        UltraGridColumn43.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance86, "Appearance86")
        UltraGridColumn43.CellAppearance = Appearance86
        UltraGridColumn43.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance87.FontData.BoldAsString = resources.GetString("resource.BoldAsString48")
        resources.ApplyResources(Appearance87, "Appearance87")
        UltraGridColumn43.Header.Appearance = Appearance87
        UltraGridColumn43.Header.Caption = resources.GetString("resource.Caption28")
        UltraGridColumn43.Header.Editor = Nothing
        UltraGridColumn43.Header.VisiblePosition = 42
        UltraGridColumn43.Hidden = True
        resources.ApplyResources(Appearance88, "Appearance88")
        UltraGridColumn44.CellAppearance = Appearance88
        resources.ApplyResources(Appearance89, "Appearance89")
        UltraGridColumn44.Header.Appearance = Appearance89
        UltraGridColumn44.Header.Caption = resources.GetString("resource.Caption29")
        UltraGridColumn44.Header.Editor = Nothing
        UltraGridColumn44.Header.VisiblePosition = 43
        UltraGridColumn44.Hidden = True
        resources.ApplyResources(Appearance90, "Appearance90")
        UltraGridColumn45.CellAppearance = Appearance90
        resources.ApplyResources(Appearance91, "Appearance91")
        UltraGridColumn45.Header.Appearance = Appearance91
        UltraGridColumn45.Header.Caption = resources.GetString("resource.Caption30")
        UltraGridColumn45.Header.Editor = Nothing
        UltraGridColumn45.Header.VisiblePosition = 44
        UltraGridColumn45.Hidden = True
        resources.ApplyResources(Appearance92, "Appearance92")
        UltraGridColumn46.CellAppearance = Appearance92
        resources.ApplyResources(Appearance93, "Appearance93")
        UltraGridColumn46.Header.Appearance = Appearance93
        UltraGridColumn46.Header.Caption = resources.GetString("resource.Caption31")
        UltraGridColumn46.Header.Editor = Nothing
        UltraGridColumn46.Header.VisiblePosition = 45
        UltraGridColumn46.Hidden = True
        resources.ApplyResources(Appearance94, "Appearance94")
        UltraGridColumn47.CellAppearance = Appearance94
        UltraGridColumn47.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance95.FontData.BoldAsString = resources.GetString("resource.BoldAsString49")
        resources.ApplyResources(Appearance95, "Appearance95")
        UltraGridColumn47.Header.Appearance = Appearance95
        UltraGridColumn47.Header.Caption = resources.GetString("resource.Caption32")
        UltraGridColumn47.Header.Editor = Nothing
        UltraGridColumn47.Header.VisiblePosition = 46
        UltraGridColumn47.Hidden = True
        resources.ApplyResources(Appearance96, "Appearance96")
        UltraGridColumn48.CellAppearance = Appearance96
        UltraGridColumn48.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance97.FontData.BoldAsString = resources.GetString("resource.BoldAsString50")
        resources.ApplyResources(Appearance97, "Appearance97")
        UltraGridColumn48.Header.Appearance = Appearance97
        UltraGridColumn48.Header.Editor = Nothing
        UltraGridColumn48.Header.VisiblePosition = 47
        resources.ApplyResources(Appearance98, "Appearance98")
        UltraGridColumn49.CellAppearance = Appearance98
        UltraGridColumn49.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn49.Header.Editor = Nothing
        UltraGridColumn49.Header.VisiblePosition = 48
        UltraGridColumn49.Hidden = True
        resources.ApplyResources(Appearance99, "Appearance99")
        UltraGridColumn50.CellAppearance = Appearance99
        UltraGridColumn50.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn50.Header.Caption = resources.GetString("resource.Caption33")
        UltraGridColumn50.Header.Editor = Nothing
        UltraGridColumn50.Header.VisiblePosition = 49
        resources.ApplyResources(Appearance100, "Appearance100")
        UltraGridColumn51.CellAppearance = Appearance100
        UltraGridColumn51.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance101.FontData.BoldAsString = resources.GetString("resource.BoldAsString51")
        resources.ApplyResources(Appearance101, "Appearance101")
        UltraGridColumn51.Header.Appearance = Appearance101
        UltraGridColumn51.Header.Caption = resources.GetString("resource.Caption34")
        UltraGridColumn51.Header.Editor = Nothing
        UltraGridColumn51.Header.VisiblePosition = 50
        UltraGridColumn52.Header.Editor = Nothing
        UltraGridColumn52.Header.VisiblePosition = 51
        UltraGridColumn53.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn53.Header.Editor = Nothing
        UltraGridColumn53.Header.VisiblePosition = 52
        UltraGridColumn53.Hidden = True
        UltraGridColumn54.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn54.Header.Editor = Nothing
        UltraGridColumn54.Header.VisiblePosition = 53
        UltraGridColumn54.Hidden = True
        UltraGridColumn55.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn55.Header.Editor = Nothing
        UltraGridColumn55.Header.VisiblePosition = 54
        UltraGridColumn55.Hidden = True
        UltraGridColumn56.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn56.Header.Editor = Nothing
        UltraGridColumn56.Header.VisiblePosition = 55
        UltraGridColumn56.Hidden = True
        Band_0.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18, UltraGridColumn19, UltraGridColumn20, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn24, UltraGridColumn25, UltraGridColumn26, UltraGridColumn27, UltraGridColumn28, UltraGridColumn29, UltraGridColumn30, UltraGridColumn31, UltraGridColumn32, UltraGridColumn33, UltraGridColumn34, UltraGridColumn35, UltraGridColumn36, UltraGridColumn37, UltraGridColumn38, UltraGridColumn39, UltraGridColumn40, UltraGridColumn41, UltraGridColumn42, UltraGridColumn43, UltraGridColumn44, UltraGridColumn45, UltraGridColumn46, UltraGridColumn47, UltraGridColumn48, UltraGridColumn49, UltraGridColumn50, UltraGridColumn51, UltraGridColumn52, UltraGridColumn53, UltraGridColumn54, UltraGridColumn55, UltraGridColumn56})
        Band_0.Header.Editor = Nothing
        Band_0.Header.FixOnRight = Infragistics.Win.DefaultableBoolean.[False]
        Band_0.Override.AllowRowLayoutColMoving = Infragistics.Win.Layout.GridBagLayoutAllowMoving.None
        Appearance102.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(129, Byte), Integer))
        Appearance102.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(129, Byte), Integer))
        Appearance102.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints6"), Single)
        Appearance102.ForeColor = System.Drawing.Color.White
        Band_0.Override.HeaderAppearance = Appearance102
        Appearance103.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(101, Byte), Integer))
        Band_0.Override.RowAlternateAppearance = Appearance103
        Appearance104.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(129, Byte), Integer))
        Appearance104.FontData.Name = resources.GetString("resource.Name1")
        Appearance104.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints7"), Single)
        Appearance104.ForeColor = System.Drawing.Color.White
        Band_0.Override.RowAppearance = Appearance104
        Band_0.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Band_0.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.WlGrid.DisplayLayout.BandsSerializer.Add(Band_0)
        Me.WlGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.WlGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.WlGrid.DisplayLayout.ColumnScrollbarSmallChange = 100
        Appearance105.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance105.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance105.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance105.BorderColor = System.Drawing.SystemColors.Window
        Me.WlGrid.DisplayLayout.GroupByBox.Appearance = Appearance105
        Appearance106.ForeColor = System.Drawing.SystemColors.GrayText
        Me.WlGrid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance106
        Me.WlGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance107.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance107.BackColor2 = System.Drawing.SystemColors.Control
        Appearance107.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance107.ForeColor = System.Drawing.SystemColors.GrayText
        Me.WlGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance107
        Me.WlGrid.DisplayLayout.MaxColScrollRegions = 1
        Me.WlGrid.DisplayLayout.MaxRowScrollRegions = 1
        Me.WlGrid.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.[False]
        Me.WlGrid.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free
        Me.WlGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.WlGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.WlGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Appearance108.BackColor = System.Drawing.SystemColors.Window
        Me.WlGrid.DisplayLayout.Override.CardAreaAppearance = Appearance108
        Appearance109.TextTrimming = Infragistics.Win.TextTrimming.Word
        Me.WlGrid.DisplayLayout.Override.CellAppearance = Appearance109
        Me.WlGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.WlGrid.DisplayLayout.Override.CellPadding = 0
        resources.ApplyResources(Appearance110, "Appearance110")
        Me.WlGrid.DisplayLayout.Override.HeaderAppearance = Appearance110
        Me.WlGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.WlGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance111.BackColor = System.Drawing.Color.Lavender
        Appearance111.BackColor2 = System.Drawing.Color.Lavender
        Appearance111.ForeColor = System.Drawing.Color.Black
        Me.WlGrid.DisplayLayout.Override.HotTrackHeaderAppearance = Appearance111
        Me.WlGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.WlGrid.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.[False]
        Me.WlGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.WlGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.ExtendedAutoDrag
        Me.WlGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        ScrollBarLook2.ScrollBarArrowStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarArrowStyle.WindowsVista
        ScrollBarLook2.ShowMinMaxButtons = Infragistics.Win.DefaultableBoolean.[True]
        Me.WlGrid.DisplayLayout.ScrollBarLook = ScrollBarLook2
        Me.WlGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.WlGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.WlGrid.DisplayLayout.SelectionOverlayBorderColor = System.Drawing.SystemColors.Highlight
        Me.WlGrid.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        resources.ApplyResources(Me.WlGrid, "WlGrid")
        Me.WlGrid.Name = "WlGrid"
        Me.WlGrid.UpdateMode = Infragistics.Win.UltraWinGrid.UpdateMode.OnCellChangeOrLostFocus
        Me.WlGrid.UseAppStyling = False
        'WatchlistBindingSource
        Me.WatchlistBindingSource.DataSource = GetType(ZalriVio.Watchlist)
        'MktRealTimes1
        resources.ApplyResources(Me.MktRealTimes1, "MktRealTimes1")
        Me.MktRealTimes1.Name = "MktRealTimes1"
        'PnlMain
        resources.ApplyResources(Me.PnlMain, "PnlMain")
        Me.PnlMain.Controls.Add(Me.UltraGridColumnChooser1)
        Me.PnlMain.Controls.Add(Me.GrpDisplay)
        Me.PnlMain.Controls.Add(Me.GrpMngCol)
        Me.PnlMain.Controls.Add(Me.GrpMktOpt)
        Me.PnlMain.Name = "PnlMain"
        'UltraGridColumnChooser1
        Appearance112.BackColor = System.Drawing.Color.White
        Appearance112.BackColor2 = System.Drawing.Color.White
        Appearance112.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance112.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Appearance112.FontData.BoldAsString = resources.GetString("resource.BoldAsString52")
        Appearance112.FontData.Name = resources.GetString("resource.Name2")
        Me.UltraGridColumnChooser1.DisplayLayout.Appearance = Appearance112
        Me.UltraGridColumnChooser1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.UltraGridColumnChooser1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGridColumnChooser1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGridColumnChooser1.DisplayLayout.MaxRowScrollRegions = 1
        Me.UltraGridColumnChooser1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.UltraGridColumnChooser1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None
        Me.UltraGridColumnChooser1.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None
        Me.UltraGridColumnChooser1.DisplayLayout.Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None
        Me.UltraGridColumnChooser1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UltraGridColumnChooser1.DisplayLayout.Override.CellPadding = 2
        Me.UltraGridColumnChooser1.DisplayLayout.Override.ExpansionIndicator = Infragistics.Win.UltraWinGrid.ShowExpansionIndicator.Never
        Me.UltraGridColumnChooser1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.[Select]
        Me.UltraGridColumnChooser1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Me.UltraGridColumnChooser1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGridColumnChooser1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFixed
        Me.UltraGridColumnChooser1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGridColumnChooser1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGridColumnChooser1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGridColumnChooser1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None
        Me.UltraGridColumnChooser1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGridColumnChooser1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.UltraGridColumnChooser1, "UltraGridColumnChooser1")
        Me.UltraGridColumnChooser1.Name = "UltraGridColumnChooser1"
        Me.UltraGridColumnChooser1.SerializedCurrentBandKey = "Band 0"
        Me.UltraGridColumnChooser1.SourceGrid = Me.WlGrid
        Me.UltraGridColumnChooser1.StyleLibraryName = ""
        Me.UltraGridColumnChooser1.StyleSetName = ""
        'GrpDisplay
        Me.GrpDisplay.Controls.Add(Me.Button4)
        Me.GrpDisplay.Controls.Add(Me.CmdRefresh)
        Me.GrpDisplay.Controls.Add(Me.Button3)
        Me.GrpDisplay.Controls.Add(Me.ChkDynamic)
        Me.GrpDisplay.Controls.Add(Me.PicConnected)
        Me.GrpDisplay.Controls.Add(Me.Button2)
        Me.GrpDisplay.Controls.Add(Me.ChkBoxView)
        Me.GrpDisplay.Controls.Add(Me.PicDisconnected)
        Me.GrpDisplay.Controls.Add(Me.ChkHideEmpty)
        Me.GrpDisplay.Controls.Add(Me.Button1)
        Me.GrpDisplay.Controls.Add(Me.ChkZeroValues)
        Me.GrpDisplay.Controls.Add(Me.LblConnected)
        Me.GrpDisplay.Controls.Add(Me.ChkLight)
        Me.GrpDisplay.Controls.Add(Me.LblDisconnected)
        resources.ApplyResources(Me.GrpDisplay, "GrpDisplay")
        Me.GrpDisplay.Name = "GrpDisplay"
        Me.GrpDisplay.TabStop = False
        'Button4
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        'CmdRefresh
        resources.ApplyResources(Me.CmdRefresh, "CmdRefresh")
        Me.CmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.UseVisualStyleBackColor = True
        'Button3
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        'ChkDynamic
        resources.ApplyResources(Me.ChkDynamic, "ChkDynamic")
        Me.ChkDynamic.Name = "ChkDynamic"
        Me.ChkDynamic.UseVisualStyleBackColor = True
        'PicConnected
        resources.ApplyResources(Me.PicConnected, "PicConnected")
        Me.PicConnected.Name = "PicConnected"
        Me.PicConnected.TabStop = False
        'Button2
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        'ChkBoxView
        resources.ApplyResources(Me.ChkBoxView, "ChkBoxView")
        Me.ChkBoxView.Name = "ChkBoxView"
        Me.ChkBoxView.UseVisualStyleBackColor = True
        'PicDisconnected
        resources.ApplyResources(Me.PicDisconnected, "PicDisconnected")
        Me.PicDisconnected.Name = "PicDisconnected"
        Me.PicDisconnected.TabStop = False
        'ChkHideEmpty
        resources.ApplyResources(Me.ChkHideEmpty, "ChkHideEmpty")
        Me.ChkHideEmpty.Name = "ChkHideEmpty"
        Me.ChkHideEmpty.UseVisualStyleBackColor = True
        'Button1
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        'ChkZeroValues
        resources.ApplyResources(Me.ChkZeroValues, "ChkZeroValues")
        Me.ChkZeroValues.Checked = True
        Me.ChkZeroValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkZeroValues.Name = "ChkZeroValues"
        Me.ChkZeroValues.UseVisualStyleBackColor = True
        'LblConnected
        Me.LblConnected.BackColor = System.Drawing.Color.ForestGreen
        resources.ApplyResources(Me.LblConnected, "LblConnected")
        Me.LblConnected.ForeColor = System.Drawing.Color.White
        Me.LblConnected.Name = "LblConnected"
        'ChkLight
        resources.ApplyResources(Me.ChkLight, "ChkLight")
        Me.ChkLight.Name = "ChkLight"
        Me.ChkLight.UseVisualStyleBackColor = True
        'LblDisconnected
        Me.LblDisconnected.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.LblDisconnected, "LblDisconnected")
        Me.LblDisconnected.ForeColor = System.Drawing.Color.White
        Me.LblDisconnected.Name = "LblDisconnected"
        'GrpMngCol
        Me.GrpMngCol.Controls.Add(Me.CmdOkHide)
        Me.GrpMngCol.Controls.Add(Me.CmdOkShow)
        Me.GrpMngCol.Controls.Add(Me.CboHide)
        Me.GrpMngCol.Controls.Add(Me.CboShow)
        Me.GrpMngCol.Controls.Add(Me.LblHide)
        Me.GrpMngCol.Controls.Add(Me.LblShow)
        resources.ApplyResources(Me.GrpMngCol, "GrpMngCol")
        Me.GrpMngCol.Name = "GrpMngCol"
        Me.GrpMngCol.TabStop = False
        'CmdOkHide
        Me.CmdOkHide.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.CmdOkHide, "CmdOkHide")
        Me.CmdOkHide.Name = "CmdOkHide"
        Me.CmdOkHide.UseVisualStyleBackColor = True
        'CmdOkShow
        Me.CmdOkShow.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.CmdOkShow, "CmdOkShow")
        Me.CmdOkShow.Name = "CmdOkShow"
        Me.CmdOkShow.UseVisualStyleBackColor = True
        'CboHide
        Me.CboHide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboHide.DropDownWidth = 120
        Me.CboHide.FormattingEnabled = True
        resources.ApplyResources(Me.CboHide, "CboHide")
        Me.CboHide.Name = "CboHide"
        Me.CboHide.Sorted = True
        'CboShow
        Me.CboShow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboShow.DropDownWidth = 120
        Me.CboShow.FormattingEnabled = True
        resources.ApplyResources(Me.CboShow, "CboShow")
        Me.CboShow.Name = "CboShow"
        Me.CboShow.Sorted = True
        'LblHide
        resources.ApplyResources(Me.LblHide, "LblHide")
        Me.LblHide.Name = "LblHide"
        'LblShow
        resources.ApplyResources(Me.LblShow, "LblShow")
        Me.LblShow.Name = "LblShow"
        'GrpMktOpt
        Me.GrpMktOpt.Controls.Add(Me.CmDepth)
        Me.GrpMktOpt.Controls.Add(Me.CmdAdd)
        Me.GrpMktOpt.Controls.Add(Me.CboTickers)
        Me.GrpMktOpt.Controls.Add(Me.CboMkts)
        resources.ApplyResources(Me.GrpMktOpt, "GrpMktOpt")
        Me.GrpMktOpt.Name = "GrpMktOpt"
        Me.GrpMktOpt.TabStop = False
        'CmDepth
        resources.ApplyResources(Me.CmDepth, "CmDepth")
        Me.CmDepth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmDepth.Name = "CmDepth"
        Me.CmDepth.UseVisualStyleBackColor = True
        'CmdAdd
        resources.ApplyResources(Me.CmdAdd, "CmdAdd")
        Me.CmdAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.UseVisualStyleBackColor = True
        'CboTickers
        Me.CboTickers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTickers.DropDownWidth = 120
        Me.CboTickers.FormattingEnabled = True
        resources.ApplyResources(Me.CboTickers, "CboTickers")
        Me.CboTickers.Name = "CboTickers"
        'CboMkts
        resources.ApplyResources(Me.CboMkts, "CboMkts")
        Me.CboMkts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMkts.DropDownWidth = 100
        Me.CboMkts.FormattingEnabled = True
        Me.CboMkts.Name = "CboMkts"
        'MenStrp
        Me.MenStrp.BackColor = System.Drawing.SystemColors.Menu
        Me.MenStrp.ImageScalingSize = New System.Drawing.Size(20, 20)
        resources.ApplyResources(Me.MenStrp, "MenStrp")
        Me.MenStrp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SymName, Me.BuyOpt, Me.SellOpt, Me.ToolStripSeparator1, Me.NewAlertToolStripMenuItem, Me.NewConditionalOrderToolStripMenuItem, Me.ToolStripSeparator7, Me.MktOpt, Me.ToolStripMenuItem7, Me.ChartOpt, Me.PreviousTradesOpt, Me.ToolStripMenuItem2, Me.NewsToolStripMenuItem, Me.tlContract, Me.ShowFuturesContractsToolStripMenuItem, Me.MarketRealTimeTradesToolStripMenuItem, Me.ToolStripSeparator9, Me.CopyToolStripMenuItem, Me.ToolStripSeparator10, Me.CustomWatchlistToolStripMenuItem, Me.ToolStripSeparatorRemoveFromCustom, Me.RemoveFromWatchlistToolStripMenuItem, Me.ToolStripSeparator6, Me.ToolStripMenuItem6, Me.ToolStripSeparator5, Me.ToolStripMenuItem10, Me.ToolStripMenuItem8, Me.ToolStripSeparator8, Me.DisplayAndLayoutOptionsToolStripMenuItem, Me.TemplatesToolStripMenuItem, Me.ShowVolumeValueToolStripMenuItem, Me.ToolStripMenuItem1, Me.AddToMyWatchlist, Me.EditMyWatchlistToolStripMenuItem, Me.RemoveOpt, Me.ToolStripSeparator2, Me.ResearchToolStripMenuItem, Me.ToolStripMenuItem11, Me.ToolStripMenuItem4, Me.CompanyProfileToolStripMenuItem, Me.FinancalInfoToolStripMenuItem, Me.ToolStripMenuItem5, Me.ToolStripSeparator3, Me.ShowColumnChooserToolStripMenuItem3, Me.ToolStripSeparator4, Me.ShowChangeToolStripMenuItem, Me.ShowPercentToolStripMenuItem})
        Me.MenStrp.Name = "ContextMenuStrip1"
        Me.MenStrp.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        'SymName
        resources.ApplyResources(Me.SymName, "SymName")
        Me.SymName.BackColor = System.Drawing.SystemColors.Menu
        Me.SymName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SymName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SymName.Name = "SymName"
        Me.SymName.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        'BuyOpt
        Me.BuyOpt.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.BuyOpt, "BuyOpt")
        Me.BuyOpt.ForeColor = System.Drawing.Color.SeaGreen
        Me.BuyOpt.Image = My.Resources.Resources.data_stream_next_48
        Me.BuyOpt.Name = "BuyOpt"
        'SellOpt
        resources.ApplyResources(Me.SellOpt, "SellOpt")
        Me.SellOpt.ForeColor = System.Drawing.Color.Red
        Me.SellOpt.Image = My.Resources.Resources.data_stream_back_48
        Me.SellOpt.Name = "SellOpt"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        'NewAlertToolStripMenuItem
        Me.NewAlertToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.NewAlertToolStripMenuItem.Name = "NewAlertToolStripMenuItem"
        resources.ApplyResources(Me.NewAlertToolStripMenuItem, "NewAlertToolStripMenuItem")
        'NewConditionalOrderToolStripMenuItem
        Me.NewConditionalOrderToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.NewConditionalOrderToolStripMenuItem.Name = "NewConditionalOrderToolStripMenuItem"
        resources.ApplyResources(Me.NewConditionalOrderToolStripMenuItem, "NewConditionalOrderToolStripMenuItem")
        'ToolStripSeparator7
        Me.ToolStripSeparator7.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        'MktOpt
        Me.MktOpt.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.MktOpt, "MktOpt")
        Me.MktOpt.ForeColor = System.Drawing.Color.Navy
        Me.MktOpt.Image = My.Resources.Resources.comparison_chart_48
        Me.MktOpt.Name = "MktOpt"
        'ToolStripMenuItem7
        Me.ToolStripMenuItem7.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        Me.ToolStripMenuItem7.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        'ChartOpt
        Me.ChartOpt.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.ChartOpt, "ChartOpt")
        Me.ChartOpt.ForeColor = System.Drawing.Color.Navy
        Me.ChartOpt.Image = My.Resources.Resources.business_impact_analysis_48
        Me.ChartOpt.Name = "ChartOpt"
        'PreviousTradesOpt
        Me.PreviousTradesOpt.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.PreviousTradesOpt, "PreviousTradesOpt")
        Me.PreviousTradesOpt.ForeColor = System.Drawing.Color.Navy
        Me.PreviousTradesOpt.Image = My.Resources.Resources.script_2_config_48_hot
        Me.PreviousTradesOpt.Name = "PreviousTradesOpt"
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        Me.ToolStripMenuItem2.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        'NewsToolStripMenuItem
        Me.NewsToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.NewsToolStripMenuItem, "NewsToolStripMenuItem")
        Me.NewsToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.NewsToolStripMenuItem.Name = "NewsToolStripMenuItem"
        'tlContract
        Me.tlContract.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.tlContract, "tlContract")
        Me.tlContract.ForeColor = System.Drawing.Color.Navy
        Me.tlContract.Name = "tlContract"
        'ShowFuturesContractsToolStripMenuItem
        resources.ApplyResources(Me.ShowFuturesContractsToolStripMenuItem, "ShowFuturesContractsToolStripMenuItem")
        Me.ShowFuturesContractsToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ShowFuturesContractsToolStripMenuItem.Name = "ShowFuturesContractsToolStripMenuItem"
        'MarketRealTimeTradesToolStripMenuItem
        Me.MarketRealTimeTradesToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.MarketRealTimeTradesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PopupToolStripMenuItem, Me.DockedMKTTradesToolStripMenuItem})
        resources.ApplyResources(Me.MarketRealTimeTradesToolStripMenuItem, "MarketRealTimeTradesToolStripMenuItem")
        Me.MarketRealTimeTradesToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.MarketRealTimeTradesToolStripMenuItem.Name = "MarketRealTimeTradesToolStripMenuItem"
        'PopupToolStripMenuItem
        Me.PopupToolStripMenuItem.Name = "PopupToolStripMenuItem"
        resources.ApplyResources(Me.PopupToolStripMenuItem, "PopupToolStripMenuItem")
        'DockedMKTTradesToolStripMenuItem
        Me.DockedMKTTradesToolStripMenuItem.Name = "DockedMKTTradesToolStripMenuItem"
        resources.ApplyResources(Me.DockedMKTTradesToolStripMenuItem, "DockedMKTTradesToolStripMenuItem")
        'ToolStripSeparator9
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        'CopyToolStripMenuItem
        Me.CopyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SymbolToolStripMenuItem, Me.ISINToolStripMenuItem, Me.BloombergToolStripMenuItem, Me.DescriptionToolStripMenuItem})
        Me.CopyToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.CopyToolStripMenuItem.Image = My.Resources.Resources.CopyIcon
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        resources.ApplyResources(Me.CopyToolStripMenuItem, "CopyToolStripMenuItem")
        'SymbolToolStripMenuItem
        Me.SymbolToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.SymbolToolStripMenuItem.Name = "SymbolToolStripMenuItem"
        resources.ApplyResources(Me.SymbolToolStripMenuItem, "SymbolToolStripMenuItem")
        'ISINToolStripMenuItem
        Me.ISINToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ISINToolStripMenuItem.Name = "ISINToolStripMenuItem"
        resources.ApplyResources(Me.ISINToolStripMenuItem, "ISINToolStripMenuItem")
        'BloombergToolStripMenuItem
        Me.BloombergToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.BloombergToolStripMenuItem.Name = "BloombergToolStripMenuItem"
        resources.ApplyResources(Me.BloombergToolStripMenuItem, "BloombergToolStripMenuItem")
        'DescriptionToolStripMenuItem
        Me.DescriptionToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.DescriptionToolStripMenuItem.Name = "DescriptionToolStripMenuItem"
        resources.ApplyResources(Me.DescriptionToolStripMenuItem, "DescriptionToolStripMenuItem")
        'ToolStripSeparator10
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        'CustomWatchlistToolStripMenuItem
        Me.CustomWatchlistToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.CustomWatchlistToolStripMenuItem.Name = "CustomWatchlistToolStripMenuItem"
        resources.ApplyResources(Me.CustomWatchlistToolStripMenuItem, "CustomWatchlistToolStripMenuItem")
        'ToolStripSeparatorRemoveFromCustom
        Me.ToolStripSeparatorRemoveFromCustom.Name = "ToolStripSeparatorRemoveFromCustom"
        resources.ApplyResources(Me.ToolStripSeparatorRemoveFromCustom, "ToolStripSeparatorRemoveFromCustom")
        'RemoveFromWatchlistToolStripMenuItem
        Me.RemoveFromWatchlistToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.RemoveFromWatchlistToolStripMenuItem.Name = "RemoveFromWatchlistToolStripMenuItem"
        resources.ApplyResources(Me.RemoveFromWatchlistToolStripMenuItem, "RemoveFromWatchlistToolStripMenuItem")
        'ToolStripSeparator6
        Me.ToolStripSeparator6.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        'ToolStripMenuItem6
        Me.ToolStripMenuItem6.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RedToolStripMenuItem, Me.YellowToolStripMenuItem, Me.GreenToolStripMenuItem, Me.OrangeToolStripMenuItem})
        Me.ToolStripMenuItem6.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripMenuItem6.Image = My.Resources.Resources.broadcast
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        'RedToolStripMenuItem
        Me.RedToolStripMenuItem.BackColor = System.Drawing.Color.Red
        Me.RedToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RedToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.RedToolStripMenuItem.Name = "RedToolStripMenuItem"
        resources.ApplyResources(Me.RedToolStripMenuItem, "RedToolStripMenuItem")
        'YellowToolStripMenuItem
        Me.YellowToolStripMenuItem.BackColor = System.Drawing.Color.LightSteelBlue
        Me.YellowToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.YellowToolStripMenuItem.Name = "YellowToolStripMenuItem"
        resources.ApplyResources(Me.YellowToolStripMenuItem, "YellowToolStripMenuItem")
        'GreenToolStripMenuItem
        Me.GreenToolStripMenuItem.BackColor = System.Drawing.Color.YellowGreen
        Me.GreenToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.GreenToolStripMenuItem.Name = "GreenToolStripMenuItem"
        resources.ApplyResources(Me.GreenToolStripMenuItem, "GreenToolStripMenuItem")
        'OrangeToolStripMenuItem
        Me.OrangeToolStripMenuItem.BackColor = System.Drawing.Color.Orange
        Me.OrangeToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.OrangeToolStripMenuItem.Name = "OrangeToolStripMenuItem"
        resources.ApplyResources(Me.OrangeToolStripMenuItem, "OrangeToolStripMenuItem")
        'ToolStripSeparator5
        Me.ToolStripSeparator5.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        'ToolStripMenuItem10
        Me.ToolStripMenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SectorToolStripMenuItem, Me.SecurityTypeToolStripMenuItem, Me.CurrencyToolStripMenuItem, Me.UnderlyingSymbolToolStripMenuItem, Me.ToolStripMenuItem3, Me.RemoveGroupingToolStripMenuItem})
        Me.ToolStripMenuItem10.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
        'SectorToolStripMenuItem
        Me.SectorToolStripMenuItem.Name = "SectorToolStripMenuItem"
        resources.ApplyResources(Me.SectorToolStripMenuItem, "SectorToolStripMenuItem")
        'SecurityTypeToolStripMenuItem
        Me.SecurityTypeToolStripMenuItem.Name = "SecurityTypeToolStripMenuItem"
        resources.ApplyResources(Me.SecurityTypeToolStripMenuItem, "SecurityTypeToolStripMenuItem")
        'CurrencyToolStripMenuItem
        Me.CurrencyToolStripMenuItem.Name = "CurrencyToolStripMenuItem"
        resources.ApplyResources(Me.CurrencyToolStripMenuItem, "CurrencyToolStripMenuItem")
        'UnderlyingSymbolToolStripMenuItem
        Me.UnderlyingSymbolToolStripMenuItem.Name = "UnderlyingSymbolToolStripMenuItem"
        resources.ApplyResources(Me.UnderlyingSymbolToolStripMenuItem, "UnderlyingSymbolToolStripMenuItem")
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        'RemoveGroupingToolStripMenuItem
        Me.RemoveGroupingToolStripMenuItem.Name = "RemoveGroupingToolStripMenuItem"
        resources.ApplyResources(Me.RemoveGroupingToolStripMenuItem, "RemoveGroupingToolStripMenuItem")
        'ToolStripMenuItem8
        Me.ToolStripMenuItem8.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripMenuItem8.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        'ToolStripSeparator8
        Me.ToolStripSeparator8.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        'DisplayAndLayoutOptionsToolStripMenuItem
        Me.DisplayAndLayoutOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutoFitColumnsWidth2ToolStripMenuItem, Me.ResetWatchlistLayoutToolStripMenuItem, Me.ShowHighLowToolStripMenuItem, Me.ShowVolumeValueToolStripMenuItem1, Me.SwitchBlinkingColorsToolStripMenuItem, Me.DisplayOptionsToolStripMenuItem, Me.TemplatesToolStripMenuItem1})
        Me.DisplayAndLayoutOptionsToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.DisplayAndLayoutOptionsToolStripMenuItem.Name = "DisplayAndLayoutOptionsToolStripMenuItem"
        resources.ApplyResources(Me.DisplayAndLayoutOptionsToolStripMenuItem, "DisplayAndLayoutOptionsToolStripMenuItem")
        'AutoFitColumnsWidth2ToolStripMenuItem
        Me.AutoFitColumnsWidth2ToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.AutoFitColumnsWidth2ToolStripMenuItem.Name = "AutoFitColumnsWidth2ToolStripMenuItem"
        resources.ApplyResources(Me.AutoFitColumnsWidth2ToolStripMenuItem, "AutoFitColumnsWidth2ToolStripMenuItem")
        'ResetWatchlistLayoutToolStripMenuItem
        Me.ResetWatchlistLayoutToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ResetWatchlistLayoutToolStripMenuItem.Name = "ResetWatchlistLayoutToolStripMenuItem"
        resources.ApplyResources(Me.ResetWatchlistLayoutToolStripMenuItem, "ResetWatchlistLayoutToolStripMenuItem")
        'ShowHighLowToolStripMenuItem
        Me.ShowHighLowToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ShowHighLowToolStripMenuItem.Name = "ShowHighLowToolStripMenuItem"
        resources.ApplyResources(Me.ShowHighLowToolStripMenuItem, "ShowHighLowToolStripMenuItem")
        'ShowVolumeValueToolStripMenuItem1
        Me.ShowVolumeValueToolStripMenuItem1.ForeColor = System.Drawing.Color.Navy
        Me.ShowVolumeValueToolStripMenuItem1.Name = "ShowVolumeValueToolStripMenuItem1"
        resources.ApplyResources(Me.ShowVolumeValueToolStripMenuItem1, "ShowVolumeValueToolStripMenuItem1")
        'SwitchBlinkingColorsToolStripMenuItem
        Me.SwitchBlinkingColorsToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.SwitchBlinkingColorsToolStripMenuItem.Name = "SwitchBlinkingColorsToolStripMenuItem"
        resources.ApplyResources(Me.SwitchBlinkingColorsToolStripMenuItem, "SwitchBlinkingColorsToolStripMenuItem")
        'DisplayOptionsToolStripMenuItem
        Me.DisplayOptionsToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.DisplayOptionsToolStripMenuItem.Name = "DisplayOptionsToolStripMenuItem"
        resources.ApplyResources(Me.DisplayOptionsToolStripMenuItem, "DisplayOptionsToolStripMenuItem")
        'TemplatesToolStripMenuItem1
        Me.TemplatesToolStripMenuItem1.ForeColor = System.Drawing.Color.Navy
        Me.TemplatesToolStripMenuItem1.Name = "TemplatesToolStripMenuItem1"
        resources.ApplyResources(Me.TemplatesToolStripMenuItem1, "TemplatesToolStripMenuItem1")
        'TemplatesToolStripMenuItem
        Me.TemplatesToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.TemplatesToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.TemplatesToolStripMenuItem.Name = "TemplatesToolStripMenuItem"
        resources.ApplyResources(Me.TemplatesToolStripMenuItem, "TemplatesToolStripMenuItem")
        'ShowVolumeValueToolStripMenuItem
        Me.ShowVolumeValueToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.ShowVolumeValueToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ShowVolumeValueToolStripMenuItem.Name = "ShowVolumeValueToolStripMenuItem"
        resources.ApplyResources(Me.ShowVolumeValueToolStripMenuItem, "ShowVolumeValueToolStripMenuItem")
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        'AddToMyWatchlist
        Me.AddToMyWatchlist.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.AddToMyWatchlist, "AddToMyWatchlist")
        Me.AddToMyWatchlist.ForeColor = System.Drawing.Color.Navy
        Me.AddToMyWatchlist.Name = "AddToMyWatchlist"
        'EditMyWatchlistToolStripMenuItem
        Me.EditMyWatchlistToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.EditMyWatchlistToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.EditMyWatchlistToolStripMenuItem.Name = "EditMyWatchlistToolStripMenuItem"
        resources.ApplyResources(Me.EditMyWatchlistToolStripMenuItem, "EditMyWatchlistToolStripMenuItem")
        'RemoveOpt
        Me.RemoveOpt.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.RemoveOpt, "RemoveOpt")
        Me.RemoveOpt.ForeColor = System.Drawing.Color.Red
        Me.RemoveOpt.Image = My.Resources.Resources.cmdCancel
        Me.RemoveOpt.Name = "RemoveOpt"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        'ResearchToolStripMenuItem
        Me.ResearchToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.ResearchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompanyProfileToolStripMenuItem1, Me.CompanyFinancialsToolStripMenuItem, Me.GPRVAnalysisToolStripMenuItem, Me.ResearchTechnicalInsightToolStripMenuItem, Me.ResearchValueAnalyzerToolStripMenuItem, Me.IndependantResearchToolStripMenuItem, Me.CreditRiskToolStripMenuItem, Me.BusinessRiskToolStripMenuItem, Me.ShariaaRatingToolStripMenuItem})
        Me.ResearchToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ResearchToolStripMenuItem.Name = "ResearchToolStripMenuItem"
        resources.ApplyResources(Me.ResearchToolStripMenuItem, "ResearchToolStripMenuItem")
        'CompanyProfileToolStripMenuItem1
        Me.CompanyProfileToolStripMenuItem1.ForeColor = System.Drawing.Color.Navy
        Me.CompanyProfileToolStripMenuItem1.Name = "CompanyProfileToolStripMenuItem1"
        resources.ApplyResources(Me.CompanyProfileToolStripMenuItem1, "CompanyProfileToolStripMenuItem1")
        'CompanyFinancialsToolStripMenuItem
        Me.CompanyFinancialsToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.CompanyFinancialsToolStripMenuItem.Name = "CompanyFinancialsToolStripMenuItem"
        resources.ApplyResources(Me.CompanyFinancialsToolStripMenuItem, "CompanyFinancialsToolStripMenuItem")
        'GPRVAnalysisToolStripMenuItem
        Me.GPRVAnalysisToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.GPRVAnalysisToolStripMenuItem.Name = "GPRVAnalysisToolStripMenuItem"
        resources.ApplyResources(Me.GPRVAnalysisToolStripMenuItem, "GPRVAnalysisToolStripMenuItem")
        'ResearchTechnicalInsightToolStripMenuItem
        Me.ResearchTechnicalInsightToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ResearchTechnicalInsightToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ResearchTechnicalInsightToolStripMenuItem.Name = "ResearchTechnicalInsightToolStripMenuItem"
        resources.ApplyResources(Me.ResearchTechnicalInsightToolStripMenuItem, "ResearchTechnicalInsightToolStripMenuItem")
        'ResearchValueAnalyzerToolStripMenuItem
        Me.ResearchValueAnalyzerToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ResearchValueAnalyzerToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ResearchValueAnalyzerToolStripMenuItem.Name = "ResearchValueAnalyzerToolStripMenuItem"
        resources.ApplyResources(Me.ResearchValueAnalyzerToolStripMenuItem, "ResearchValueAnalyzerToolStripMenuItem")
        'IndependantResearchToolStripMenuItem
        Me.IndependantResearchToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.IndependantResearchToolStripMenuItem.Name = "IndependantResearchToolStripMenuItem"
        resources.ApplyResources(Me.IndependantResearchToolStripMenuItem, "IndependantResearchToolStripMenuItem")
        'CreditRiskToolStripMenuItem
        Me.CreditRiskToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.CreditRiskToolStripMenuItem.Name = "CreditRiskToolStripMenuItem"
        resources.ApplyResources(Me.CreditRiskToolStripMenuItem, "CreditRiskToolStripMenuItem")
        'BusinessRiskToolStripMenuItem
        Me.BusinessRiskToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.BusinessRiskToolStripMenuItem.Name = "BusinessRiskToolStripMenuItem"
        resources.ApplyResources(Me.BusinessRiskToolStripMenuItem, "BusinessRiskToolStripMenuItem")
        'ShariaaRatingToolStripMenuItem
        Me.ShariaaRatingToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ShariaaRatingToolStripMenuItem.Name = "ShariaaRatingToolStripMenuItem"
        resources.ApplyResources(Me.ShariaaRatingToolStripMenuItem, "ShariaaRatingToolStripMenuItem")
        'ToolStripMenuItem11
        Me.ToolStripMenuItem11.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        resources.ApplyResources(Me.ToolStripMenuItem11, "ToolStripMenuItem11")
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripMenuItem4.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        'CompanyProfileToolStripMenuItem
        Me.CompanyProfileToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.CompanyProfileToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.CompanyProfileToolStripMenuItem.Name = "CompanyProfileToolStripMenuItem"
        resources.ApplyResources(Me.CompanyProfileToolStripMenuItem, "CompanyProfileToolStripMenuItem")
        'FinancalInfoToolStripMenuItem
        Me.FinancalInfoToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.FinancalInfoToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.FinancalInfoToolStripMenuItem.Name = "FinancalInfoToolStripMenuItem"
        resources.ApplyResources(Me.FinancalInfoToolStripMenuItem, "FinancalInfoToolStripMenuItem")
        'ToolStripMenuItem5
        Me.ToolStripMenuItem5.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripMenuItem5.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        'ToolStripSeparator3
        Me.ToolStripSeparator3.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        'ShowColumnChooserToolStripMenuItem3
        Me.ShowColumnChooserToolStripMenuItem3.BackColor = System.Drawing.SystemColors.Menu
        Me.ShowColumnChooserToolStripMenuItem3.ForeColor = System.Drawing.Color.Navy
        Me.ShowColumnChooserToolStripMenuItem3.Name = "ShowColumnChooserToolStripMenuItem3"
        resources.ApplyResources(Me.ShowColumnChooserToolStripMenuItem3, "ShowColumnChooserToolStripMenuItem3")
        'ToolStripSeparator4
        Me.ToolStripSeparator4.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        'ShowChangeToolStripMenuItem
        Me.ShowChangeToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.ShowChangeToolStripMenuItem.Checked = True
        Me.ShowChangeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowChangeToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ShowChangeToolStripMenuItem.Name = "ShowChangeToolStripMenuItem"
        resources.ApplyResources(Me.ShowChangeToolStripMenuItem, "ShowChangeToolStripMenuItem")
        'ShowPercentToolStripMenuItem
        Me.ShowPercentToolStripMenuItem.BackColor = System.Drawing.SystemColors.Menu
        Me.ShowPercentToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ShowPercentToolStripMenuItem.Name = "ShowPercentToolStripMenuItem"
        resources.ApplyResources(Me.ShowPercentToolStripMenuItem, "ShowPercentToolStripMenuItem")
        'CboWl
        resources.ApplyResources(Me.CboWl, "CboWl")
        Me.CboWl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboWl.FormattingEnabled = True
        Me.CboWl.Items.AddRange(New Object() {resources.GetString("CboWl.Items")})
        Me.CboWl.Name = "CboWl"
        Me.CboWl.Sorted = True
        'GrpLoading
        Appearance113.BackColor = System.Drawing.SystemColors.ActiveCaption
        Appearance113.BackColor2 = System.Drawing.Color.White
        Appearance113.BackGradientAlignment = Infragistics.Win.GradientAlignment.[Global]
        Appearance113.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance113.BorderColor = System.Drawing.Color.Black
        Appearance113.BorderColor3DBase = System.Drawing.Color.Black
        Appearance113.ForeColor = System.Drawing.Color.Black
        Me.GrpLoading.Appearance = Appearance113
        Me.GrpLoading.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RaisedSoft
        Me.GrpLoading.Controls.Add(Me.Label1)
        Me.GrpLoading.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.GrpLoading, "GrpLoading")
        Me.GrpLoading.Name = "GrpLoading"
        'Label1
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        'PictureBox1
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        'Reset_All
        Me.Reset_All.Enabled = True
        Me.Reset_All.Interval = 200
        'WatchList2
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.GrpLoading)
        Me.Controls.Add(Me.CboWl)
        Me.Controls.Add(Me.PnlMain)
        Me.Name = "WatchList2"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.WlGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WatchlistBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlMain.ResumeLayout(False)
        CType(Me.UltraGridColumnChooser1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpDisplay.ResumeLayout(False)
        Me.GrpDisplay.PerformLayout()
        CType(Me.PicConnected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDisconnected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpMngCol.ResumeLayout(False)
        Me.GrpMngCol.PerformLayout()
        Me.GrpMktOpt.ResumeLayout(False)
        Me.GrpMktOpt.PerformLayout()
        Me.MenStrp.ResumeLayout(False)
        CType(Me.GrpLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpLoading.ResumeLayout(False)
        Me.GrpLoading.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
