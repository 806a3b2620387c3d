Namespace CYBENIX
Partial Class UCZPositions
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCZPositions))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint1 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtPositions", -1)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ID")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKT")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Shares")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Value")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("avg_cost")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("total_cost")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Profit")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("sub_user_id")
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Custodian")
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContractSize")
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("reserved")
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("available")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("custodianName")
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TP")
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TPQty")
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SL")
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SLQty")
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TakeProfit")
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("StopLoss")
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BEP")
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastBid")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn29 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastAsk")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn30 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastVolume")
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn31 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarginPaid")
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn61 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Per")
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn62 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Dir")
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn63 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Desc")
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn64 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PLPer")
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn65 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PendingQuantity")
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn66 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ActualCost")
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn69 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OnBuyOnSell")
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AverageCostComm")
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint2 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint3 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint4 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint5 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint6 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint7 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint8 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint9 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint10 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim UltraStatusPanel3 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel()
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel()
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.UltraGrid2 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DtPositionsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsPositions = New CYBENIX.DsPositions()
        Me.MenStrp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SymName = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuyOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.SellOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.StopLossToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TakeProfitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearSLTPTriggersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteTakeProfitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteStopLossToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MktOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChartOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviousTradesOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlcontract = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowFuturesContractsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveOpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupByMarketToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HighLowOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoFitColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMyWatchlistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetGenral = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetForConsole = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetFiltersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetLayoutFullColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindASymbolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinancalInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanyProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanyProfileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanyFinancialsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResearchTechnicalInsightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResearchValueAnalyzerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GPRVAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndependantResearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblSummary1 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSummary3 = New Infragistics.Win.Misc.UltraLabel()
        Me.lbl3 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSummary4 = New Infragistics.Win.Misc.UltraLabel()
        Me.lbl4 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSummary2 = New Infragistics.Win.Misc.UltraLabel()
        Me.lbl2 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSummary5 = New Infragistics.Win.Misc.UltraLabel()
        Me.lbl5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraGridBagLayoutPanel1 = New Infragistics.Win.Misc.UltraGridBagLayoutPanel()
        Me.InboxControlStyler1 = New Infragistics.Win.AppStyling.Runtime.InboxControlStyler(Me.components)
        Me.UltraFormattedLinkLabel1 = New Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel()
        Me.UltraStatusBar1 = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtPositionsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsPositions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenStrp.SuspendLayout()
        CType(Me.UltraGridBagLayoutPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGridBagLayoutPanel1.SuspendLayout()
        CType(Me.InboxControlStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraStatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraStatusBar1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PictureBox1.Image = My.Resources.Resources.closeIcon8
        Me.PictureBox1.InitialImage = My.Resources.Resources.closeIcon8
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.UltraStatusBar1.SetStatusBarText(Me.PictureBox1, "Close")
        Me.InboxControlStyler1.SetStyleSettings(Me.PictureBox1, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.PictureBox1.TabStop = False
        '
        'lbl1
        '
        Appearance1.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance1.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        resources.ApplyResources(Appearance1, "Appearance1")
        Me.lbl1.Appearance = Appearance1
        GridBagConstraint1.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint1.OriginX = 0
        GridBagConstraint1.OriginY = 0
        Me.UltraGridBagLayoutPanel1.SetGridBagConstraint(Me.lbl1, GridBagConstraint1)
        resources.ApplyResources(Me.lbl1, "lbl1")
        Me.lbl1.Name = "lbl1"
        Me.UltraGridBagLayoutPanel1.SetPreferredSize(Me.lbl1, New System.Drawing.Size(43, 20))
        Me.lbl1.UseAppStyling = False
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.txtSearch, "txtSearch")
        Me.txtSearch.Name = "txtSearch"
        Me.InboxControlStyler1.SetStyleSettings(Me.txtSearch, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.txtSearch.TabStop = False
        '
        'UltraGrid2
        '
        Me.UltraGrid2.DataSource = Me.DtPositionsBindingSource
        Appearance11.BackColor = System.Drawing.Color.Black
        Appearance11.BackColor2 = System.Drawing.Color.Black
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance11.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Appearance11.FontData.BoldAsString = resources.GetString("resource.BoldAsString10")
        Appearance11.FontData.Name = resources.GetString("resource.Name")
        resources.ApplyResources(Appearance11, "Appearance11")
        Me.UltraGrid2.DisplayLayout.Appearance = Appearance11
        Me.UltraGrid2.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn2.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn2.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        resources.ApplyResources(Appearance12, "Appearance12")
        UltraGridColumn2.Header.Appearance = Appearance12
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 2
        UltraGridColumn2.Hidden = True
        UltraGridColumn2.RowLayoutColumnInfo.OriginX = 42
        UltraGridColumn2.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn2.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn2.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn2.Width = 105
        UltraGridColumn3.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[True]
        UltraGridColumn3.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance13, "Appearance13")
        UltraGridColumn3.CellAppearance = Appearance13
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn3.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        resources.ApplyResources(Appearance14, "Appearance14")
        UltraGridColumn3.Header.Appearance = Appearance14
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.VisiblePosition = 3
        UltraGridColumn3.MinWidth = 75
        UltraGridColumn3.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn3.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn3.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(99, 0)
        UltraGridColumn3.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn3.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn3.Width = 75
        UltraGridColumn7.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn7.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance15, "Appearance15")
        UltraGridColumn7.CellAppearance = Appearance15
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn7.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[False]
        resources.ApplyResources(Appearance16, "Appearance16")
        UltraGridColumn7.Header.Appearance = Appearance16
        resources.ApplyResources(UltraGridColumn7.Header, "UltraGridColumn7.Header")
        UltraGridColumn7.Header.Editor = Nothing
        UltraGridColumn7.Header.VisiblePosition = 4
        UltraGridColumn7.Hidden = True
        UltraGridColumn7.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn7.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn7.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(57, 0)
        UltraGridColumn7.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn7.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn7.Width = 91
        UltraGridColumn7.ForceApplyResources = "Header"
        UltraGridColumn8.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance17, "Appearance17")
        UltraGridColumn8.CellAppearance = Appearance17
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn8, "UltraGridColumn8")
        resources.ApplyResources(Appearance18, "Appearance18")
        UltraGridColumn8.Header.Appearance = Appearance18
        resources.ApplyResources(UltraGridColumn8.Header, "UltraGridColumn8.Header")
        UltraGridColumn8.Header.Editor = Nothing
        UltraGridColumn8.Header.Fixed = True
        UltraGridColumn8.Header.VisiblePosition = 1
        UltraGridColumn8.MinWidth = 75
        UltraGridColumn8.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn8.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn8.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(115, 0)
        UltraGridColumn8.RowLayoutColumnInfo.SpanX = 3
        UltraGridColumn8.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn8.Width = 75
        UltraGridColumn8.ForceApplyResources = "|Header"
        UltraGridColumn9.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn9.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn9.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance19, "Appearance19")
        UltraGridColumn9.CellAppearance = Appearance19
        UltraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance20, "Appearance20")
        UltraGridColumn9.Header.Appearance = Appearance20
        resources.ApplyResources(UltraGridColumn9.Header, "UltraGridColumn9.Header")
        UltraGridColumn9.Header.Editor = Nothing
        UltraGridColumn9.Header.VisiblePosition = 10
        UltraGridColumn9.MinWidth = 75
        UltraGridColumn9.RowLayoutColumnInfo.OriginX = 11
        UltraGridColumn9.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn9.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(103, 0)
        UltraGridColumn9.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn9.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn9.Width = 75
        UltraGridColumn9.ForceApplyResources = "Header"
        UltraGridColumn10.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn10.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance21, "Appearance21")
        UltraGridColumn10.CellAppearance = Appearance21
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn10, "UltraGridColumn10")
        resources.ApplyResources(Appearance22, "Appearance22")
        UltraGridColumn10.Header.Appearance = Appearance22
        resources.ApplyResources(UltraGridColumn10.Header, "UltraGridColumn10.Header")
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.VisiblePosition = 13
        UltraGridColumn10.Hidden = True
        UltraGridColumn10.RowLayoutColumnInfo.OriginX = 40
        UltraGridColumn10.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn10.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(84, 0)
        UltraGridColumn10.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn10.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn10.Width = 124
        UltraGridColumn10.ForceApplyResources = "|Header"
        UltraGridColumn11.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance23, "Appearance23")
        UltraGridColumn11.CellAppearance = Appearance23
        UltraGridColumn11.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance24, "Appearance24")
        UltraGridColumn11.Header.Appearance = Appearance24
        resources.ApplyResources(UltraGridColumn11.Header, "UltraGridColumn11.Header")
        UltraGridColumn11.Header.Editor = Nothing
        UltraGridColumn11.Header.Fixed = True
        UltraGridColumn11.Header.VisiblePosition = 0
        UltraGridColumn11.MinWidth = 75
        UltraGridColumn11.RowLayoutColumnInfo.OriginX = 9
        UltraGridColumn11.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn11.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(78, 0)
        UltraGridColumn11.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn11.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn11.Width = 75
        resources.ApplyResources(UltraGridColumn11, "UltraGridColumn11")
        UltraGridColumn11.ForceApplyResources = "|Header"
        UltraGridColumn12.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn12.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance25, "Appearance25")
        UltraGridColumn12.CellAppearance = Appearance25
        UltraGridColumn12.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance26, "Appearance26")
        UltraGridColumn12.Header.Appearance = Appearance26
        resources.ApplyResources(UltraGridColumn12.Header, "UltraGridColumn12.Header")
        UltraGridColumn12.Header.Editor = Nothing
        UltraGridColumn12.Header.VisiblePosition = 14
        UltraGridColumn12.MinWidth = 75
        UltraGridColumn12.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn12.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn12.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(90, 0)
        UltraGridColumn12.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn12.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn12.Width = 100
        resources.ApplyResources(UltraGridColumn12, "UltraGridColumn12")
        UltraGridColumn12.ForceApplyResources = "|Header"
        UltraGridColumn13.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[True]
        UltraGridColumn13.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn13.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance27, "Appearance27")
        UltraGridColumn13.CellAppearance = Appearance27
        UltraGridColumn13.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance28, "Appearance28")
        UltraGridColumn13.Header.Appearance = Appearance28
        resources.ApplyResources(UltraGridColumn13.Header, "UltraGridColumn13.Header")
        UltraGridColumn13.Header.Editor = Nothing
        UltraGridColumn13.Header.VisiblePosition = 15
        UltraGridColumn13.MinWidth = 75
        UltraGridColumn13.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn13.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn13.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(78, 0)
        UltraGridColumn13.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn13.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn13.Width = 75
        resources.ApplyResources(UltraGridColumn13, "UltraGridColumn13")
        UltraGridColumn13.ForceApplyResources = "|Header"
        UltraGridColumn14.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn14.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn14.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[False]
        resources.ApplyResources(Appearance29, "Appearance29")
        UltraGridColumn14.Header.Appearance = Appearance29
        resources.ApplyResources(UltraGridColumn14.Header, "UltraGridColumn14.Header")
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.VisiblePosition = 20
        UltraGridColumn14.Hidden = True
        UltraGridColumn14.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn14.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn14.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(62, 0)
        UltraGridColumn14.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn14.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn14.Width = 77
        UltraGridColumn14.ForceApplyResources = "Header"
        UltraGridColumn15.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance30, "Appearance30")
        UltraGridColumn15.CellAppearance = Appearance30
        UltraGridColumn15.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn15.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        resources.ApplyResources(Appearance31, "Appearance31")
        UltraGridColumn15.Header.Appearance = Appearance31
        resources.ApplyResources(UltraGridColumn15.Header, "UltraGridColumn15.Header")
        UltraGridColumn15.Header.Editor = Nothing
        UltraGridColumn15.Header.VisiblePosition = 5
        UltraGridColumn15.Hidden = True
        UltraGridColumn15.RowLayoutColumnInfo.OriginX = 42
        UltraGridColumn15.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn15.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(58, 0)
        UltraGridColumn15.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn15.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn15.Width = 84
        UltraGridColumn15.ForceApplyResources = "Header"
        UltraGridColumn16.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn16.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance32, "Appearance32")
        UltraGridColumn16.Header.Appearance = Appearance32
        resources.ApplyResources(UltraGridColumn16.Header, "UltraGridColumn16.Header")
        UltraGridColumn16.Header.Editor = Nothing
        UltraGridColumn16.Header.VisiblePosition = 7
        UltraGridColumn16.Hidden = True
        UltraGridColumn16.RowLayoutColumnInfo.OriginX = 17
        UltraGridColumn16.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn16.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(75, 0)
        UltraGridColumn16.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn16.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn16.Width = 114
        UltraGridColumn16.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance33, "Appearance33")
        UltraGridColumn17.CellAppearance = Appearance33
        resources.ApplyResources(Appearance34, "Appearance34")
        UltraGridColumn17.Header.Appearance = Appearance34
        resources.ApplyResources(UltraGridColumn17.Header, "UltraGridColumn17.Header")
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.VisiblePosition = 8
        UltraGridColumn17.Hidden = True
        UltraGridColumn17.RowLayoutColumnInfo.OriginX = 42
        UltraGridColumn17.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn17.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(80, 0)
        UltraGridColumn17.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn17.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn17.Width = 89
        UltraGridColumn17.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance35, "Appearance35")
        UltraGridColumn18.CellAppearance = Appearance35
        resources.ApplyResources(Appearance36, "Appearance36")
        UltraGridColumn18.Header.Appearance = Appearance36
        resources.ApplyResources(UltraGridColumn18.Header, "UltraGridColumn18.Header")
        UltraGridColumn18.Header.Editor = Nothing
        UltraGridColumn18.Header.VisiblePosition = 9
        UltraGridColumn18.Hidden = True
        UltraGridColumn18.RowLayoutColumnInfo.OriginX = 9
        UltraGridColumn18.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn18.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(60, 0)
        UltraGridColumn18.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn18.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn18.Width = 72
        UltraGridColumn18.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn19, "UltraGridColumn19")
        resources.ApplyResources(UltraGridColumn19.Header, "UltraGridColumn19.Header")
        UltraGridColumn19.Header.Editor = Nothing
        UltraGridColumn19.Header.VisiblePosition = 6
        UltraGridColumn19.Hidden = True
        UltraGridColumn19.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn19.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn19.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(57, 0)
        UltraGridColumn19.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn19.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn19.Width = 86
        UltraGridColumn19.ForceApplyResources = "Header|"
        UltraGridColumn20.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn20.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn20.Header.Editor = Nothing
        UltraGridColumn20.Header.VisiblePosition = 16
        UltraGridColumn20.Hidden = True
        UltraGridColumn20.RowLayoutColumnInfo.OriginX = 44
        UltraGridColumn20.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn20.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(43, 0)
        UltraGridColumn20.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn20.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn20.Width = 42
        UltraGridColumn21.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn21.Header.Editor = Nothing
        UltraGridColumn21.Header.VisiblePosition = 17
        UltraGridColumn21.Hidden = True
        UltraGridColumn21.RowLayoutColumnInfo.OriginX = 52
        UltraGridColumn21.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn21.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(42, 0)
        UltraGridColumn21.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn21.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn21.Width = 66
        UltraGridColumn22.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn22.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn22.Header.Editor = Nothing
        UltraGridColumn22.Header.VisiblePosition = 19
        UltraGridColumn22.Hidden = True
        UltraGridColumn22.RowLayoutColumnInfo.OriginX = 46
        UltraGridColumn22.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn22.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(46, 0)
        UltraGridColumn22.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn22.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn22.Width = 42
        UltraGridColumn23.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn23.Header.Editor = Nothing
        UltraGridColumn23.Header.VisiblePosition = 23
        UltraGridColumn23.Hidden = True
        UltraGridColumn23.RowLayoutColumnInfo.OriginX = 54
        UltraGridColumn23.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn23.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(56, 0)
        UltraGridColumn23.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn23.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn23.Width = 66
        UltraGridColumn25.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn25.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[False]
        resources.ApplyResources(UltraGridColumn25.Header, "UltraGridColumn25.Header")
        UltraGridColumn25.Header.Editor = Nothing
        UltraGridColumn25.Header.VisiblePosition = 25
        UltraGridColumn25.Hidden = True
        UltraGridColumn25.RowLayoutColumnInfo.OriginX = 32
        UltraGridColumn25.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn25.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(60, 0)
        UltraGridColumn25.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn25.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn25.Width = 124
        UltraGridColumn25.ForceApplyResources = "Header"
        UltraGridColumn26.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn26.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[False]
        resources.ApplyResources(UltraGridColumn26.Header, "UltraGridColumn26.Header")
        UltraGridColumn26.Header.Editor = Nothing
        UltraGridColumn26.Header.VisiblePosition = 27
        UltraGridColumn26.Hidden = True
        UltraGridColumn26.RowLayoutColumnInfo.OriginX = 34
        UltraGridColumn26.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn26.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(57, 0)
        UltraGridColumn26.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn26.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn26.Width = 128
        UltraGridColumn26.ForceApplyResources = "Header"
        UltraGridColumn27.Header.Editor = Nothing
        UltraGridColumn27.Header.VisiblePosition = 21
        UltraGridColumn27.MinWidth = 75
        UltraGridColumn27.RowLayoutColumnInfo.OriginX = 7
        UltraGridColumn27.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn27.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(102, 0)
        UltraGridColumn27.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn27.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn27.Width = 75
        UltraGridColumn28.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance37, "Appearance37")
        UltraGridColumn28.CellAppearance = Appearance37
        UltraGridColumn28.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance38, "Appearance38")
        UltraGridColumn28.Header.Appearance = Appearance38
        resources.ApplyResources(UltraGridColumn28.Header, "UltraGridColumn28.Header")
        UltraGridColumn28.Header.Editor = Nothing
        UltraGridColumn28.Header.VisiblePosition = 22
        UltraGridColumn28.Hidden = True
        UltraGridColumn28.RowLayoutColumnInfo.OriginX = 21
        UltraGridColumn28.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn28.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(81, 0)
        UltraGridColumn28.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn28.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn28.ForceApplyResources = "Header"
        UltraGridColumn29.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance39, "Appearance39")
        UltraGridColumn29.CellAppearance = Appearance39
        UltraGridColumn29.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance40, "Appearance40")
        UltraGridColumn29.Header.Appearance = Appearance40
        resources.ApplyResources(UltraGridColumn29.Header, "UltraGridColumn29.Header")
        UltraGridColumn29.Header.Editor = Nothing
        UltraGridColumn29.Header.VisiblePosition = 24
        UltraGridColumn29.Hidden = True
        UltraGridColumn29.RowLayoutColumnInfo.OriginX = 23
        UltraGridColumn29.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn29.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(85, 0)
        UltraGridColumn29.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn29.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn29.ForceApplyResources = "Header"
        UltraGridColumn30.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance41, "Appearance41")
        UltraGridColumn30.CellAppearance = Appearance41
        UltraGridColumn30.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance42, "Appearance42")
        UltraGridColumn30.Header.Appearance = Appearance42
        resources.ApplyResources(UltraGridColumn30.Header, "UltraGridColumn30.Header")
        UltraGridColumn30.Header.Editor = Nothing
        UltraGridColumn30.Header.VisiblePosition = 26
        UltraGridColumn30.Hidden = True
        UltraGridColumn30.RowLayoutColumnInfo.OriginX = 36
        UltraGridColumn30.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn30.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(99, 0)
        UltraGridColumn30.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn30.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn30.ForceApplyResources = "Header"
        UltraGridColumn31.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance43, "Appearance43")
        UltraGridColumn31.CellAppearance = Appearance43
        UltraGridColumn31.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance44, "Appearance44")
        UltraGridColumn31.Header.Appearance = Appearance44
        resources.ApplyResources(UltraGridColumn31.Header, "UltraGridColumn31.Header")
        UltraGridColumn31.Header.Editor = Nothing
        UltraGridColumn31.Header.VisiblePosition = 28
        UltraGridColumn31.Hidden = True
        UltraGridColumn31.RowLayoutColumnInfo.OriginX = 44
        UltraGridColumn31.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn31.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(72, 0)
        UltraGridColumn31.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn31.RowLayoutColumnInfo.SpanY = 2
        resources.ApplyResources(UltraGridColumn31, "UltraGridColumn31")
        UltraGridColumn31.ForceApplyResources = "|Header"
        UltraGridColumn61.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn61.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance45, "Appearance45")
        UltraGridColumn61.CellAppearance = Appearance45
        UltraGridColumn61.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance46, "Appearance46")
        UltraGridColumn61.Header.Appearance = Appearance46
        resources.ApplyResources(UltraGridColumn61.Header, "UltraGridColumn61.Header")
        UltraGridColumn61.Header.Editor = Nothing
        UltraGridColumn61.Header.VisiblePosition = 12
        UltraGridColumn61.MinWidth = 20
        UltraGridColumn61.RowLayoutColumnInfo.OriginX = 15
        UltraGridColumn61.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn61.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(34, 0)
        UltraGridColumn61.RowLayoutColumnInfo.SpanX = 1
        UltraGridColumn61.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn61.Width = 25
        UltraGridColumn61.ForceApplyResources = "Header"
        UltraGridColumn62.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn62.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        Appearance47.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance47.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance47, "Appearance47")
        UltraGridColumn62.CellAppearance = Appearance47
        UltraGridColumn62.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance48, "Appearance48")
        UltraGridColumn62.Header.Appearance = Appearance48
        resources.ApplyResources(UltraGridColumn62.Header, "UltraGridColumn62.Header")
        UltraGridColumn62.Header.Editor = Nothing
        UltraGridColumn62.Header.VisiblePosition = 11
        UltraGridColumn62.MinWidth = 20
        UltraGridColumn62.RowLayoutColumnInfo.OriginX = 13
        UltraGridColumn62.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn62.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(31, 0)
        UltraGridColumn62.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn62.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn62.Width = 20
        UltraGridColumn62.ForceApplyResources = "Header"
        UltraGridColumn63.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn63.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance49, "Appearance49")
        UltraGridColumn63.CellAppearance = Appearance49
        UltraGridColumn63.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn63, "UltraGridColumn63")
        UltraGridColumn63.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[False]
        resources.ApplyResources(Appearance50, "Appearance50")
        UltraGridColumn63.Header.Appearance = Appearance50
        resources.ApplyResources(UltraGridColumn63.Header, "UltraGridColumn63.Header")
        UltraGridColumn63.Header.Editor = Nothing
        UltraGridColumn63.Header.VisiblePosition = 18
        UltraGridColumn63.Hidden = True
        UltraGridColumn63.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn63.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn63.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(121, 0)
        UltraGridColumn63.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn63.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn63.ForceApplyResources = "Header|"
        UltraGridColumn64.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance51, "Appearance51")
        UltraGridColumn64.CellAppearance = Appearance51
        UltraGridColumn64.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance52, "Appearance52")
        UltraGridColumn64.Header.Appearance = Appearance52
        resources.ApplyResources(UltraGridColumn64.Header, "UltraGridColumn64.Header")
        UltraGridColumn64.Header.Editor = Nothing
        UltraGridColumn64.Header.VisiblePosition = 29
        UltraGridColumn64.RowLayoutColumnInfo.OriginX = 20
        UltraGridColumn64.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn64.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(66, 0)
        UltraGridColumn64.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn64.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn64.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance53, "Appearance53")
        UltraGridColumn65.CellAppearance = Appearance53
        UltraGridColumn65.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance54, "Appearance54")
        UltraGridColumn65.Header.Appearance = Appearance54
        resources.ApplyResources(UltraGridColumn65.Header, "UltraGridColumn65.Header")
        UltraGridColumn65.Header.Editor = Nothing
        UltraGridColumn65.Header.VisiblePosition = 30
        UltraGridColumn65.Hidden = True
        UltraGridColumn65.RowLayoutColumnInfo.OriginX = 32
        UltraGridColumn65.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn65.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(75, 0)
        UltraGridColumn65.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn65.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn65.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance55, "Appearance55")
        UltraGridColumn66.CellAppearance = Appearance55
        UltraGridColumn66.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance56, "Appearance56")
        UltraGridColumn66.Header.Appearance = Appearance56
        resources.ApplyResources(UltraGridColumn66.Header, "UltraGridColumn66.Header")
        UltraGridColumn66.Header.Editor = Nothing
        UltraGridColumn66.Header.VisiblePosition = 31
        UltraGridColumn66.Hidden = True
        UltraGridColumn66.RowLayoutColumnInfo.OriginX = 34
        UltraGridColumn66.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn66.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn66.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn66.ForceApplyResources = "Header"
        UltraGridColumn69.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance57.FontData.BoldAsString = resources.GetString("resource.BoldAsString11")
        resources.ApplyResources(Appearance57, "Appearance57")
        UltraGridColumn69.Header.Appearance = Appearance57
        resources.ApplyResources(UltraGridColumn69.Header, "UltraGridColumn69.Header")
        UltraGridColumn69.Header.Editor = Nothing
        UltraGridColumn69.Header.VisiblePosition = 32
        UltraGridColumn69.Hidden = True
        UltraGridColumn69.RowLayoutColumnInfo.OriginX = 38
        UltraGridColumn69.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn69.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn69.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn69.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance58, "Appearance58")
        UltraGridColumn1.CellAppearance = Appearance58
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance59.FontData.BoldAsString = resources.GetString("resource.BoldAsString12")
        resources.ApplyResources(Appearance59, "Appearance59")
        UltraGridColumn1.Header.Appearance = Appearance59
        resources.ApplyResources(UltraGridColumn1.Header, "UltraGridColumn1.Header")
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 33
        UltraGridColumn1.Hidden = True
        UltraGridColumn1.ForceApplyResources = "Header"
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn2, UltraGridColumn3, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18, UltraGridColumn19, UltraGridColumn20, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn25, UltraGridColumn26, UltraGridColumn27, UltraGridColumn28, UltraGridColumn29, UltraGridColumn30, UltraGridColumn31, UltraGridColumn61, UltraGridColumn62, UltraGridColumn63, UltraGridColumn64, UltraGridColumn65, UltraGridColumn66, UltraGridColumn69, UltraGridColumn1})
        Appearance60.BackColor = System.Drawing.Color.Black
        Appearance60.BackColor2 = System.Drawing.Color.Black
        Appearance60.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints10"), Single)
        Appearance60.ForeColor = System.Drawing.Color.White
        UltraGridBand1.Override.HeaderAppearance = Appearance60
        Appearance61.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(36, Byte), Integer), CType(CType(36, Byte), Integer))
        UltraGridBand1.Override.RowAlternateAppearance = Appearance61
        Appearance62.BackColor = System.Drawing.Color.Black
        Appearance62.FontData.Name = resources.GetString("resource.Name1")
        Appearance62.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints11"), Single)
        Appearance62.ForeColor = System.Drawing.Color.White
        UltraGridBand1.Override.RowAppearance = Appearance62
        UltraGridBand1.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        resources.ApplyResources(UltraGridBand1, "UltraGridBand1")
        UltraGridBand1.VisiblePosition = 6
        Me.UltraGrid2.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.UltraGrid2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance63.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance63.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance63.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance63.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.GroupByBox.Appearance = Appearance63
        Appearance64.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance64
        Me.UltraGrid2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance65.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance65.BackColor2 = System.Drawing.SystemColors.Control
        Appearance65.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance65.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid2.DisplayLayout.GroupByBox.PromptAppearance = Appearance65
        Me.UltraGrid2.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid2.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.UltraGrid2.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid2.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid2.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Appearance66.BackColor = System.Drawing.Color.Maroon
        Me.UltraGrid2.DisplayLayout.Override.CardAreaAppearance = Appearance66
        Appearance67.BorderColor = System.Drawing.Color.Silver
        Appearance67.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid2.DisplayLayout.Override.CellAppearance = Appearance67
        Me.UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UltraGrid2.DisplayLayout.Override.CellPadding = 0
        Me.UltraGrid2.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None
        Me.UltraGrid2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.UltraGrid2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance68.BackColor = System.Drawing.Color.Lavender
        Me.UltraGrid2.DisplayLayout.Override.RowAlternateAppearance = Appearance68
        Appearance69.BackColor = System.Drawing.SystemColors.Window
        Appearance69.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid2.DisplayLayout.Override.RowAppearance = Appearance69
        Me.UltraGrid2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid2.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid2.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.UltraGrid2.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Appearance70.BackColor = System.Drawing.Color.Black
        Appearance70.ForeColor = System.Drawing.Color.White
        Me.UltraGrid2.DisplayLayout.Override.SummaryFooterAppearance = Appearance70
        Appearance71.BackColor = System.Drawing.Color.Black
        Appearance71.ForeColor = System.Drawing.Color.White
        Me.UltraGrid2.DisplayLayout.Override.SummaryFooterCaptionAppearance = Appearance71
        Appearance72.BackColor = System.Drawing.Color.Black
        Appearance72.ForeColor = System.Drawing.Color.White
        Me.UltraGrid2.DisplayLayout.Override.SummaryValueAppearance = Appearance72
        Me.UltraGrid2.DisplayLayout.SelectionOverlayBorderColor = System.Drawing.SystemColors.Highlight
        Me.UltraGrid2.DisplayLayout.SummaryButtonImage = CType(resources.GetObject("UltraGrid2.DisplayLayout.SummaryButtonImage"), System.Drawing.Image)
        resources.ApplyResources(Me.UltraGrid2, "UltraGrid2")
        Me.UltraGrid2.Name = "UltraGrid2"
        Me.UltraGrid2.SyncWithCurrencyManager = False
        Me.UltraGrid2.UseAppStyling = False
        '
        'DtPositionsBindingSource
        '
        Me.DtPositionsBindingSource.DataMember = "DtPositions"
        Me.DtPositionsBindingSource.DataSource = Me.DsPositions
        '
        'DsPositions
        '
        Me.DsPositions.DataSetName = "DsPositions"
        Me.DsPositions.Locale = New System.Globalization.CultureInfo("en-US")
        Me.DsPositions.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'MenStrp
        '
        Me.MenStrp.BackColor = System.Drawing.SystemColors.Menu
        resources.ApplyResources(Me.MenStrp, "MenStrp")
        Me.MenStrp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SymName, Me.BuyOpt, Me.SellOpt, Me.ToolStripSeparator25, Me.StopLossToolStripMenuItem, Me.TakeProfitToolStripMenuItem, Me.ClearSLTPTriggersToolStripMenuItem, Me.DeleteTakeProfitToolStripMenuItem, Me.DeleteStopLossToolStripMenuItem, Me.ToolStripSeparator7, Me.MktOpt, Me.ToolStripMenuItem8, Me.ChartOpt, Me.PreviousTradesOpt, Me.tlcontract, Me.ShowFuturesContractsToolStripMenuItem, Me.ToolStripMenuItem29, Me.RemoveOpt, Me.ToolStripSeparator26, Me.GroupByMarketToolStripMenuItem, Me.ToolStripSeparator1, Me.HighLowOption, Me.AutoFitColumnsToolStripMenuItem, Me.EditMyWatchlistToolStripMenuItem, Me.ResetGenral, Me.ResetForConsole, Me.ResetFiltersToolStripMenuItem, Me.ResetLayoutFullColumnsToolStripMenuItem, Me.ToolStripMenuItem7, Me.FindASymbolToolStripMenuItem, Me.ToolStripSeparator27, Me.NewsToolStripMenuItem, Me.FinancalInfoToolStripMenuItem, Me.CompanyProfileToolStripMenuItem, Me.ToolStripSeparator34, Me.ResearchToolStripMenuItem})
        Me.MenStrp.Name = "ContextMenuStrip1"
        Me.MenStrp.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.InboxControlStyler1.SetStyleSettings(Me.MenStrp, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        '
        'SymName
        '
        resources.ApplyResources(Me.SymName, "SymName")
        Me.SymName.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.SymName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SymName.ForeColor = System.Drawing.Color.DimGray
        Me.SymName.Name = "SymName"
        Me.SymName.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        '
        'BuyOpt
        '
        Me.BuyOpt.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.BuyOpt, "BuyOpt")
        Me.BuyOpt.ForeColor = System.Drawing.Color.SeaGreen
        Me.BuyOpt.Name = "BuyOpt"
        '
        'SellOpt
        '
        Me.SellOpt.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.SellOpt, "SellOpt")
        Me.SellOpt.ForeColor = System.Drawing.Color.Red
        Me.SellOpt.Name = "SellOpt"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        resources.ApplyResources(Me.ToolStripSeparator25, "ToolStripSeparator25")
        '
        'StopLossToolStripMenuItem
        '
        Me.StopLossToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.StopLossToolStripMenuItem, "StopLossToolStripMenuItem")
        Me.StopLossToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.StopLossToolStripMenuItem.Name = "StopLossToolStripMenuItem"
        '
        'TakeProfitToolStripMenuItem
        '
        Me.TakeProfitToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.TakeProfitToolStripMenuItem, "TakeProfitToolStripMenuItem")
        Me.TakeProfitToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.TakeProfitToolStripMenuItem.Name = "TakeProfitToolStripMenuItem"
        '
        'ClearSLTPTriggersToolStripMenuItem
        '
        Me.ClearSLTPTriggersToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.ClearSLTPTriggersToolStripMenuItem, "ClearSLTPTriggersToolStripMenuItem")
        Me.ClearSLTPTriggersToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ClearSLTPTriggersToolStripMenuItem.Name = "ClearSLTPTriggersToolStripMenuItem"
        '
        'DeleteTakeProfitToolStripMenuItem
        '
        Me.DeleteTakeProfitToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.DeleteTakeProfitToolStripMenuItem, "DeleteTakeProfitToolStripMenuItem")
        Me.DeleteTakeProfitToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.DeleteTakeProfitToolStripMenuItem.Name = "DeleteTakeProfitToolStripMenuItem"
        '
        'DeleteStopLossToolStripMenuItem
        '
        Me.DeleteStopLossToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.DeleteStopLossToolStripMenuItem, "DeleteStopLossToolStripMenuItem")
        Me.DeleteStopLossToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.DeleteStopLossToolStripMenuItem.Name = "DeleteStopLossToolStripMenuItem"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'MktOpt
        '
        Me.MktOpt.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.MktOpt, "MktOpt")
        Me.MktOpt.ForeColor = System.Drawing.Color.Navy
        Me.MktOpt.Name = "MktOpt"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        Me.ToolStripMenuItem8.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        '
        'ChartOpt
        '
        Me.ChartOpt.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.ChartOpt, "ChartOpt")
        Me.ChartOpt.ForeColor = System.Drawing.Color.Navy
        Me.ChartOpt.Name = "ChartOpt"
        '
        'PreviousTradesOpt
        '
        Me.PreviousTradesOpt.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.PreviousTradesOpt, "PreviousTradesOpt")
        Me.PreviousTradesOpt.ForeColor = System.Drawing.Color.Navy
        Me.PreviousTradesOpt.Name = "PreviousTradesOpt"
        '
        'tlcontract
        '
        Me.tlcontract.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.tlcontract, "tlcontract")
        Me.tlcontract.ForeColor = System.Drawing.Color.Navy
        Me.tlcontract.Name = "tlcontract"
        '
        'ShowFuturesContractsToolStripMenuItem
        '
        resources.ApplyResources(Me.ShowFuturesContractsToolStripMenuItem, "ShowFuturesContractsToolStripMenuItem")
        Me.ShowFuturesContractsToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ShowFuturesContractsToolStripMenuItem.Name = "ShowFuturesContractsToolStripMenuItem"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.ToolStripMenuItem29, "ToolStripMenuItem29")
        Me.ToolStripMenuItem29.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        '
        'RemoveOpt
        '
        Me.RemoveOpt.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.RemoveOpt, "RemoveOpt")
        Me.RemoveOpt.ForeColor = System.Drawing.Color.Red
        Me.RemoveOpt.Image = My.Resources.Resources.cmdCancel
        Me.RemoveOpt.Name = "RemoveOpt"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.BackColor = System.Drawing.Color.Lavender
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        resources.ApplyResources(Me.ToolStripSeparator26, "ToolStripSeparator26")
        '
        'GroupByMarketToolStripMenuItem
        '
        Me.GroupByMarketToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.GroupByMarketToolStripMenuItem, "GroupByMarketToolStripMenuItem")
        Me.GroupByMarketToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.GroupByMarketToolStripMenuItem.Name = "GroupByMarketToolStripMenuItem"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'HighLowOption
        '
        Me.HighLowOption.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.HighLowOption, "HighLowOption")
        Me.HighLowOption.ForeColor = System.Drawing.Color.Navy
        Me.HighLowOption.Name = "HighLowOption"
        '
        'AutoFitColumnsToolStripMenuItem
        '
        resources.ApplyResources(Me.AutoFitColumnsToolStripMenuItem, "AutoFitColumnsToolStripMenuItem")
        Me.AutoFitColumnsToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.AutoFitColumnsToolStripMenuItem.Name = "AutoFitColumnsToolStripMenuItem"
        '
        'EditMyWatchlistToolStripMenuItem
        '
        Me.EditMyWatchlistToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.EditMyWatchlistToolStripMenuItem, "EditMyWatchlistToolStripMenuItem")
        Me.EditMyWatchlistToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.EditMyWatchlistToolStripMenuItem.Name = "EditMyWatchlistToolStripMenuItem"
        '
        'ResetGenral
        '
        Me.ResetGenral.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.ResetGenral, "ResetGenral")
        Me.ResetGenral.ForeColor = System.Drawing.Color.Navy
        Me.ResetGenral.Name = "ResetGenral"
        '
        'ResetForConsole
        '
        Me.ResetForConsole.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.ResetForConsole, "ResetForConsole")
        Me.ResetForConsole.ForeColor = System.Drawing.Color.Navy
        Me.ResetForConsole.Name = "ResetForConsole"
        '
        'ResetFiltersToolStripMenuItem
        '
        Me.ResetFiltersToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.ResetFiltersToolStripMenuItem, "ResetFiltersToolStripMenuItem")
        Me.ResetFiltersToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ResetFiltersToolStripMenuItem.Name = "ResetFiltersToolStripMenuItem"
        '
        'ResetLayoutFullColumnsToolStripMenuItem
        '
        Me.ResetLayoutFullColumnsToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.ResetLayoutFullColumnsToolStripMenuItem, "ResetLayoutFullColumnsToolStripMenuItem")
        Me.ResetLayoutFullColumnsToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ResetLayoutFullColumnsToolStripMenuItem.Name = "ResetLayoutFullColumnsToolStripMenuItem"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        Me.ToolStripMenuItem7.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        '
        'FindASymbolToolStripMenuItem
        '
        resources.ApplyResources(Me.FindASymbolToolStripMenuItem, "FindASymbolToolStripMenuItem")
        Me.FindASymbolToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.FindASymbolToolStripMenuItem.Name = "FindASymbolToolStripMenuItem"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.BackColor = System.Drawing.Color.Lavender
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        resources.ApplyResources(Me.ToolStripSeparator27, "ToolStripSeparator27")
        '
        'NewsToolStripMenuItem
        '
        Me.NewsToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.NewsToolStripMenuItem, "NewsToolStripMenuItem")
        Me.NewsToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.NewsToolStripMenuItem.Name = "NewsToolStripMenuItem"
        '
        'FinancalInfoToolStripMenuItem
        '
        Me.FinancalInfoToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.FinancalInfoToolStripMenuItem, "FinancalInfoToolStripMenuItem")
        Me.FinancalInfoToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.FinancalInfoToolStripMenuItem.Name = "FinancalInfoToolStripMenuItem"
        '
        'CompanyProfileToolStripMenuItem
        '
        Me.CompanyProfileToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.CompanyProfileToolStripMenuItem, "CompanyProfileToolStripMenuItem")
        Me.CompanyProfileToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.CompanyProfileToolStripMenuItem.Name = "CompanyProfileToolStripMenuItem"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        resources.ApplyResources(Me.ToolStripSeparator34, "ToolStripSeparator34")
        '
        'ResearchToolStripMenuItem
        '
        Me.ResearchToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        Me.ResearchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompanyProfileToolStripMenuItem1, Me.CompanyFinancialsToolStripMenuItem, Me.ResearchTechnicalInsightToolStripMenuItem, Me.ResearchValueAnalyzerToolStripMenuItem, Me.GPRVAnalysisToolStripMenuItem, Me.IndependantResearchToolStripMenuItem})
        resources.ApplyResources(Me.ResearchToolStripMenuItem, "ResearchToolStripMenuItem")
        Me.ResearchToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ResearchToolStripMenuItem.Name = "ResearchToolStripMenuItem"
        '
        'CompanyProfileToolStripMenuItem1
        '
        Me.CompanyProfileToolStripMenuItem1.ForeColor = System.Drawing.Color.Navy
        Me.CompanyProfileToolStripMenuItem1.Name = "CompanyProfileToolStripMenuItem1"
        resources.ApplyResources(Me.CompanyProfileToolStripMenuItem1, "CompanyProfileToolStripMenuItem1")
        '
        'CompanyFinancialsToolStripMenuItem
        '
        Me.CompanyFinancialsToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.CompanyFinancialsToolStripMenuItem.Name = "CompanyFinancialsToolStripMenuItem"
        resources.ApplyResources(Me.CompanyFinancialsToolStripMenuItem, "CompanyFinancialsToolStripMenuItem")
        '
        'ResearchTechnicalInsightToolStripMenuItem
        '
        Me.ResearchTechnicalInsightToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        Me.ResearchTechnicalInsightToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ResearchTechnicalInsightToolStripMenuItem.Name = "ResearchTechnicalInsightToolStripMenuItem"
        resources.ApplyResources(Me.ResearchTechnicalInsightToolStripMenuItem, "ResearchTechnicalInsightToolStripMenuItem")
        '
        'ResearchValueAnalyzerToolStripMenuItem
        '
        Me.ResearchValueAnalyzerToolStripMenuItem.BackColor = System.Drawing.Color.Lavender
        Me.ResearchValueAnalyzerToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.ResearchValueAnalyzerToolStripMenuItem.Name = "ResearchValueAnalyzerToolStripMenuItem"
        resources.ApplyResources(Me.ResearchValueAnalyzerToolStripMenuItem, "ResearchValueAnalyzerToolStripMenuItem")
        '
        'GPRVAnalysisToolStripMenuItem
        '
        Me.GPRVAnalysisToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.GPRVAnalysisToolStripMenuItem.Name = "GPRVAnalysisToolStripMenuItem"
        resources.ApplyResources(Me.GPRVAnalysisToolStripMenuItem, "GPRVAnalysisToolStripMenuItem")
        '
        'IndependantResearchToolStripMenuItem
        '
        Me.IndependantResearchToolStripMenuItem.ForeColor = System.Drawing.Color.Navy
        Me.IndependantResearchToolStripMenuItem.Name = "IndependantResearchToolStripMenuItem"
        resources.ApplyResources(Me.IndependantResearchToolStripMenuItem, "IndependantResearchToolStripMenuItem")
        '
        'lblSummary1
        '
        Appearance8.FontData.BoldAsString = resources.GetString("resource.BoldAsString7")
        Appearance8.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints7"), Single)
        resources.ApplyResources(Appearance8, "Appearance8")
        Me.lblSummary1.Appearance = Appearance8
        GridBagConstraint2.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint2.OriginX = 1
        GridBagConstraint2.OriginY = 0
        Me.UltraGridBagLayoutPanel1.SetGridBagConstraint(Me.lblSummary1, GridBagConstraint2)
        resources.ApplyResources(Me.lblSummary1, "lblSummary1")
        Me.lblSummary1.Name = "lblSummary1"
        Me.UltraGridBagLayoutPanel1.SetPreferredSize(Me.lblSummary1, New System.Drawing.Size(110, 20))
        Me.lblSummary1.UseAppStyling = False
        '
        'lblSummary3
        '
        Appearance2.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        Appearance2.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        resources.ApplyResources(Appearance2, "Appearance2")
        Me.lblSummary3.Appearance = Appearance2
        Me.lblSummary3.AutoEllipsis = False
        GridBagConstraint3.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint3.OriginX = 7
        GridBagConstraint3.OriginY = 0
        Me.UltraGridBagLayoutPanel1.SetGridBagConstraint(Me.lblSummary3, GridBagConstraint3)
        resources.ApplyResources(Me.lblSummary3, "lblSummary3")
        Me.lblSummary3.Name = "lblSummary3"
        Me.UltraGridBagLayoutPanel1.SetPreferredSize(Me.lblSummary3, New System.Drawing.Size(90, 20))
        Me.lblSummary3.UseAppStyling = False
        '
        'lbl3
        '
        Appearance7.FontData.BoldAsString = resources.GetString("resource.BoldAsString6")
        Appearance7.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints6"), Single)
        resources.ApplyResources(Appearance7, "Appearance7")
        Me.lbl3.Appearance = Appearance7
        GridBagConstraint4.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint4.OriginX = 6
        GridBagConstraint4.OriginY = 0
        Me.UltraGridBagLayoutPanel1.SetGridBagConstraint(Me.lbl3, GridBagConstraint4)
        resources.ApplyResources(Me.lbl3, "lbl3")
        Me.lbl3.Name = "lbl3"
        Me.UltraGridBagLayoutPanel1.SetPreferredSize(Me.lbl3, New System.Drawing.Size(39, 20))
        Me.lbl3.UseAppStyling = False
        '
        'lblSummary4
        '
        Appearance3.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        Appearance3.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        resources.ApplyResources(Appearance3, "Appearance3")
        Me.lblSummary4.Appearance = Appearance3
        GridBagConstraint5.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint5.OriginX = 9
        GridBagConstraint5.OriginY = 0
        Me.UltraGridBagLayoutPanel1.SetGridBagConstraint(Me.lblSummary4, GridBagConstraint5)
        resources.ApplyResources(Me.lblSummary4, "lblSummary4")
        Me.lblSummary4.Name = "lblSummary4"
        Me.UltraGridBagLayoutPanel1.SetPreferredSize(Me.lblSummary4, New System.Drawing.Size(90, 20))
        Me.lblSummary4.UseAppStyling = False
        '
        'lbl4
        '
        Appearance6.FontData.BoldAsString = resources.GetString("resource.BoldAsString5")
        Appearance6.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints5"), Single)
        resources.ApplyResources(Appearance6, "Appearance6")
        Me.lbl4.Appearance = Appearance6
        Me.lbl4.AutoEllipsis = False
        GridBagConstraint6.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint6.OriginX = 8
        GridBagConstraint6.OriginY = 0
        Me.UltraGridBagLayoutPanel1.SetGridBagConstraint(Me.lbl4, GridBagConstraint6)
        resources.ApplyResources(Me.lbl4, "lbl4")
        Me.lbl4.Name = "lbl4"
        Me.UltraGridBagLayoutPanel1.SetPreferredSize(Me.lbl4, New System.Drawing.Size(80, 15))
        Me.lbl4.UseAppStyling = False
        '
        'lblSummary2
        '
        Appearance4.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        Appearance4.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints3"), Single)
        resources.ApplyResources(Appearance4, "Appearance4")
        Me.lblSummary2.Appearance = Appearance4
        GridBagConstraint7.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint7.OriginX = 5
        GridBagConstraint7.OriginY = 0
        Me.UltraGridBagLayoutPanel1.SetGridBagConstraint(Me.lblSummary2, GridBagConstraint7)
        resources.ApplyResources(Me.lblSummary2, "lblSummary2")
        Me.lblSummary2.Name = "lblSummary2"
        Me.UltraGridBagLayoutPanel1.SetPreferredSize(Me.lblSummary2, New System.Drawing.Size(90, 20))
        Me.lblSummary2.UseAppStyling = False
        '
        'lbl2
        '
        Appearance9.FontData.BoldAsString = resources.GetString("resource.BoldAsString8")
        Appearance9.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints8"), Single)
        resources.ApplyResources(Appearance9, "Appearance9")
        Me.lbl2.Appearance = Appearance9
        GridBagConstraint8.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint8.OriginX = 4
        GridBagConstraint8.OriginY = 0
        Me.UltraGridBagLayoutPanel1.SetGridBagConstraint(Me.lbl2, GridBagConstraint8)
        resources.ApplyResources(Me.lbl2, "lbl2")
        Me.lbl2.Name = "lbl2"
        Me.UltraGridBagLayoutPanel1.SetPreferredSize(Me.lbl2, New System.Drawing.Size(90, 20))
        Me.lbl2.UseAppStyling = False
        '
        'lblSummary5
        '
        Appearance5.FontData.BoldAsString = resources.GetString("resource.BoldAsString4")
        Appearance5.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints4"), Single)
        resources.ApplyResources(Appearance5, "Appearance5")
        Me.lblSummary5.Appearance = Appearance5
        GridBagConstraint9.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint9.OriginX = 3
        GridBagConstraint9.OriginY = 0
        Me.UltraGridBagLayoutPanel1.SetGridBagConstraint(Me.lblSummary5, GridBagConstraint9)
        resources.ApplyResources(Me.lblSummary5, "lblSummary5")
        Me.lblSummary5.Name = "lblSummary5"
        Me.UltraGridBagLayoutPanel1.SetPreferredSize(Me.lblSummary5, New System.Drawing.Size(90, 20))
        Me.lblSummary5.UseAppStyling = False
        '
        'lbl5
        '
        Appearance10.FontData.BoldAsString = resources.GetString("resource.BoldAsString9")
        Appearance10.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints9"), Single)
        resources.ApplyResources(Appearance10, "Appearance10")
        Me.lbl5.Appearance = Appearance10
        GridBagConstraint10.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint10.OriginX = 2
        GridBagConstraint10.OriginY = 0
        Me.UltraGridBagLayoutPanel1.SetGridBagConstraint(Me.lbl5, GridBagConstraint10)
        resources.ApplyResources(Me.lbl5, "lbl5")
        Me.lbl5.Name = "lbl5"
        Me.UltraGridBagLayoutPanel1.SetPreferredSize(Me.lbl5, New System.Drawing.Size(64, 20))
        Me.lbl5.UseAppStyling = False
        '
        'UltraGridBagLayoutPanel1
        '
        Me.UltraGridBagLayoutPanel1.Controls.Add(Me.lblSummary3)
        Me.UltraGridBagLayoutPanel1.Controls.Add(Me.lblSummary4)
        Me.UltraGridBagLayoutPanel1.Controls.Add(Me.lblSummary2)
        Me.UltraGridBagLayoutPanel1.Controls.Add(Me.lblSummary5)
        Me.UltraGridBagLayoutPanel1.Controls.Add(Me.lbl4)
        Me.UltraGridBagLayoutPanel1.Controls.Add(Me.lbl3)
        Me.UltraGridBagLayoutPanel1.Controls.Add(Me.lblSummary1)
        Me.UltraGridBagLayoutPanel1.Controls.Add(Me.lbl2)
        Me.UltraGridBagLayoutPanel1.Controls.Add(Me.lbl1)
        Me.UltraGridBagLayoutPanel1.Controls.Add(Me.lbl5)
        resources.ApplyResources(Me.UltraGridBagLayoutPanel1, "UltraGridBagLayoutPanel1")
        Me.UltraGridBagLayoutPanel1.ExpandToFitHeight = True
        Me.UltraGridBagLayoutPanel1.ExpandToFitWidth = True
        Me.UltraGridBagLayoutPanel1.Name = "UltraGridBagLayoutPanel1"
        Me.InboxControlStyler1.SetStyleSettings(Me.UltraGridBagLayoutPanel1, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[True]))
        '
        'UltraFormattedLinkLabel1
        '
        resources.ApplyResources(Me.UltraFormattedLinkLabel1, "UltraFormattedLinkLabel1")
        Me.UltraFormattedLinkLabel1.Name = "UltraFormattedLinkLabel1"
        Me.UltraFormattedLinkLabel1.TabStop = True
        '
        'UltraStatusBar1
        '
        Me.UltraStatusBar1.Controls.Add(Me.PictureBox1)
        Me.UltraStatusBar1.Controls.Add(Me.txtSearch)
        resources.ApplyResources(Me.UltraStatusBar1, "UltraStatusBar1")
        Me.UltraStatusBar1.Name = "UltraStatusBar1"
        UltraStatusPanel3.Control = Me.PictureBox1
        UltraStatusPanel3.Key = "BtnClose"
        UltraStatusPanel3.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.ControlContainer
        UltraStatusPanel3.Width = 20
        resources.ApplyResources(UltraStatusPanel3, "UltraStatusPanel3")
        resources.ApplyResources(UltraStatusPanel3.KeyStateInfo, "UltraStatusPanel3.KeyStateInfo")
        resources.ApplyResources(UltraStatusPanel3.ProgressBarInfo, "UltraStatusPanel3.ProgressBarInfo")
        UltraStatusPanel3.ForceApplyResources = "|KeyStateInfo|ProgressBarInfo"
        UltraStatusPanel1.Control = Me.lbl1
        UltraStatusPanel1.Key = "lblFind"
        resources.ApplyResources(UltraStatusPanel1, "UltraStatusPanel1")
        resources.ApplyResources(UltraStatusPanel1.KeyStateInfo, "UltraStatusPanel1.KeyStateInfo")
        resources.ApplyResources(UltraStatusPanel1.ProgressBarInfo, "UltraStatusPanel1.ProgressBarInfo")
        UltraStatusPanel1.ForceApplyResources = "|KeyStateInfo|ProgressBarInfo"
        UltraStatusPanel2.Control = Me.txtSearch
        UltraStatusPanel2.Key = "txtFind"
        UltraStatusPanel2.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.ControlContainer
        resources.ApplyResources(UltraStatusPanel2, "UltraStatusPanel2")
        resources.ApplyResources(UltraStatusPanel2.KeyStateInfo, "UltraStatusPanel2.KeyStateInfo")
        resources.ApplyResources(UltraStatusPanel2.ProgressBarInfo, "UltraStatusPanel2.ProgressBarInfo")
        UltraStatusPanel2.ForceApplyResources = "|KeyStateInfo|ProgressBarInfo"
        Me.UltraStatusBar1.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel3, UltraStatusPanel1, UltraStatusPanel2})
        Me.UltraStatusBar1.UseAppStyling = False
        '
        'UCZPositions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UltraFormattedLinkLabel1)
        Me.Controls.Add(Me.UltraGrid2)
        Me.Controls.Add(Me.UltraStatusBar1)
        Me.Controls.Add(Me.UltraGridBagLayoutPanel1)
        Me.Name = "UCZPositions"
        Me.InboxControlStyler1.SetStyleSettings(Me, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtPositionsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsPositions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenStrp.ResumeLayout(False)
        CType(Me.UltraGridBagLayoutPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGridBagLayoutPanel1.ResumeLayout(False)
        CType(Me.InboxControlStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraStatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraStatusBar1.ResumeLayout(False)
        Me.UltraStatusBar1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
