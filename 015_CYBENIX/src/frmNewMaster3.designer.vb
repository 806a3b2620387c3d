Namespace CYBENIX
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtTotals", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKT")
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Currncy")
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TotalBuy", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TotalSell")
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Net")
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Commission")
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TotalValue")
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AvgComm")
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Info, Nothing, Infragistics.Win.DefaultableBoolean.[False])
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand9 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtDailyTotals", -1)
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKT")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Currncy")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TotalBuy")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TotalSell")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Net")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Commission")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TotalValue")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AvgComm")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.Info, Nothing, Infragistics.Win.DefaultableBoolean.[False])
        Dim UltraTreeNode1 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode()
        Dim UltraTreeNode2 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand8 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Number")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Time")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Category")
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Message")
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance1 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.FormulaCondition("[BKColor] = ""Green"""), New Infragistics.Win.FormulaCondition("[BKColor] = ""Blue"""), New Infragistics.Win.FormulaCondition("[BKColor] = ""Red"""), New Infragistics.Win.FormulaCondition("[BKColor] = ""White"""), New Infragistics.Win.FormulaCondition("[BKColor] = ""Lime"""), New Infragistics.Win.FormulaCondition("[BKColor] = ""LightGreen""")}, New Infragistics.Win.Appearance() {Appearance42, Appearance43, Appearance44, Appearance45, Appearance46, Appearance47})
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BKColor")
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance2 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Blue", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "green", False, GetType(String))}, New Infragistics.Win.Appearance() {Appearance48, Appearance49})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewMaster3))
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraCalcManagermaster = New Infragistics.Win.UltraWinCalcManager.UltraCalcManager(Me.components)
        Me.DtTotalsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsTotals = New CYBENIX.DsTotals()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.iGridDailyTotals = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DtDailyTotalsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.WatchList1 = New CYBENIX.WatchList2()
        Me.UltraTree1 = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.Cnbctv11 = New CYBENIX.cnbctv1()
        Me.NewsBar1 = New CYBENIX.NewsBar()
        Me.UczPositions1 = New CYBENIX.UCZPositions()
        Me.UczCashCntrl1 = New CYBENIX.UCZCashCntrl()
        Me.Igroup2 = New CYBENIX.Igroup()
        Me.Positions = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.IgroupComp = New CYBENIX.Igroup()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.NoCustomer2 = New Infragistics.Win.Misc.UltraLabel()
        Me.Igroup1 = New CYBENIX.Igroup()
        Me.NetPosGrid1 = New CYBENIX.NetPosGrid()
        Me.IGMesg = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DtMesges = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.TriggersCntrl1 = New CYBENIX.TriggersCntrl()
        Me.TriggALRTCntrl = New CYBENIX.TriggersCntrl()
        Me.UcZmyOrders1 = New CYBENIX.UCZmyOrders()
        Me.DtCashNewBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsObjectsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsObjects = New CYBENIX.DsObjects()
        Me.DtPositionsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsPositions = New CYBENIX.DsPositions()
        Me.IndexHolder1 = New CYBENIX.indexHolder()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnChangLang = New System.Windows.Forms.ToolStripButton()
        Me.TLM1mm = New System.Windows.Forms.ToolStrip()
        Me.TLUserIDLabel = New System.Windows.Forms.ToolStripLabel()
        Me.TlAccountName = New System.Windows.Forms.ToolStripLabel()
        Me.TLAccountNo = New System.Windows.Forms.ToolStripTextBox()
        Me.TLSearchUsers = New System.Windows.Forms.ToolStripButton()
        Me.TLlblNAme = New System.Windows.Forms.ToolStripLabel()
        Me.Tlhead = New System.Windows.Forms.ToolStripButton()
        Me.TLAccs = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlAccValue = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlFilter = New System.Windows.Forms.ToolStripLabel()
        Me.ttfilter = New System.Windows.Forms.ToolStripTextBox()
        Me.spIn = New System.Windows.Forms.ToolStripSeparator()
        Me.TlPopup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.IDCLOGO = New System.Windows.Forms.ToolStripLabel()
        Me.OpenCybenixWebApp = New System.Windows.Forms.ToolStripLabel()
        Me.TLNewUpgrade = New System.Windows.Forms.ToolStripLabel()
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataGrouped = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource3 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDataSource4 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.Grid4BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsDock = New CYBENIX.DsDock()
        Me.UltraDesktopAlert1 = New Infragistics.Win.Misc.UltraDesktopAlert(Me.components)
        Me.UltraDockManager1 = New Infragistics.Win.UltraWinDock.UltraDockManager(Me.components)
        Me._frmNewMasterUnpinnedTabAreaLeft = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmNewMasterUnpinnedTabAreaRight = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmNewMasterUnpinnedTabAreaTop = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmNewMasterUnpinnedTabAreaBottom = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmNewMasterAutoHideControl = New Infragistics.Win.UltraWinDock.AutoHideControl()
        Me.DockableWindow21 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow19 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow16 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow18 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow13 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow15 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow17 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow12 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow9 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow14 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow11 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow20 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow22 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.DockableWindow5 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewChartToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangePwdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TradeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewTradeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewSellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupTradeConsoleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupTradeConsoleSellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MassPlacingOrdersToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MassPlacingConditionalOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewConditionalOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewAlertToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ManageConditionalOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ManageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TLMenApproveOrders = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmultiOrderPage = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistoricalOrdersClientsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistoricalOrdersBrokers = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrderInstr = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.ManualOQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ManageOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyWaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyWebWatchlistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem49 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MyPortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.FXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageWatchlistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WatchListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomWatchlistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarketDepthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PTradesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestSocketToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemAlertsAnnouncementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TradingSystemEventViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.WatchlistUpdatePeriodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WatchlistFontSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripSeparator()
        Me.VideoStreamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketsHeatMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.FlipperSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlipperRunToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SepLiquidateSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.LiquidatePortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetWatchlistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepItemStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssetSummaryToolStripMenuItem1_Brokers = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfAccountConsolidatedDailyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomerGainLossToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistoricalOrdersReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MultiOrdersReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketMakingReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShortSellQuantityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RebateMarketMakerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketViolationReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TickerMarketMakingSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketMakingInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketMakingPositionsInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutomersReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FundingHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PassportVisaStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SharesDistributionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditsOverdraftsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomerTradingPerformanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomersTransactionOnShareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsolidatedStatementOfAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineWithdrawalRequestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.accReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.GLReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrialBalanceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalanceSheetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncomeStatementToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountsBalancesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalanceFlowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceivablesAgedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaybaleAgedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditAgedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisticsRpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.TopOfficesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TopBrokersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TopClientsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TopGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DailyStatisticalReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TradeDetailedViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodaysTradesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TradeDailySummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NetPositionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrokerageRPT = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransfareHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TradeDetailedViewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DailyStatisticalReportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarginRatioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.otherRpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserRegistrationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Usersrpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomersMarginAccountMappingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RprtMarketMarginReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarginDetailsReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarginRatioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarginTradesStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RprtWeeklyMarginReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RprtAdvanceWeeklyMarginReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthlyMarginStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RprtAccountsReceivablesT10AgedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DerivativesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DerivativesConfirmationMemoControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DerivativesExposureReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DerivativesScriptWisePositionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MTMReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TradesReportsInvoicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrderBookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CallRecordingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SharesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SharesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuditTraiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IvestorStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageGroupsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvestorProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvestorLookupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssetSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountLookupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SharesReservationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransfersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomerOnlineWithdrawalRequestToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferSecuritiesRequestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CurrencyExchangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TradingHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FundingHistoryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrefToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangePasswordToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.GeneralSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PersonalProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TradingSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubAccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageSubscriptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemOBR = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator()
        Me.TechnicalInsightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValueAnalyzerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TechnicalScreenerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FundamentalScreenerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.StrategyBuilderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArgaamMarketPulseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArgaamMarketResearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TechnicalAnalysisAndEventsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntroductionToValueInvestingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnderstandingFairValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SyncronizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketsSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverrideHighDPIScalingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemEnhancedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlSelectCustomerinConsole = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopUpOrderAfterAcceptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoundOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideManageOrdersTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlDepthOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlAutoRunApprove = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlConsoleMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.TLConsoleTypeOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlConsoleAdvanced = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlWorkStation = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlconsoleOptions1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlShowNIN = New System.Windows.Forms.ToolStripMenuItem()
        Me.DontAutoFillSymbolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideISINFromSymbolSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideBloombergFromSymbolSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowConsoleHistoricalOrdersTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllowBypassPriceDecimalsCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlShowMKTStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlShowDepthWithConsole = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseClassicChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesktopAlertsSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlShowWhatsNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlStopShowingInfoTips = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseVisualEnhancementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetAveragePrecisionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllowManualFillInManageOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowManualFillOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AskBeforeCancelOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectSelectedUserWithManageOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowZeroBalanceInConsoleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenSearchWhenUserIDIsWrongToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenWebPagesInTopMostStateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserLookupCraiteriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContainsSearchStringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartsWithSearchStringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndsWithSearchStringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExactStringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecutionTotalsOptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowBothTotalsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseModifyConsoleOnSubmitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AskForCredentialsToCancelAllOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseF1F2WithGroupConsoleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideCashPieChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowForceCancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowSystemAdminMessagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowGetAllRejectedOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowMyOrdersAndCustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionGetMultiClientsOnSelectingARowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseExternalBrowserForWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseLegacyWebBrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstallOptionsForWebViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutPeltaRiaEBrokerageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeveloperWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DotNetFramWorkVersionInstalledToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMain = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TemplatesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.tickerbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem48 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiniWatchlistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavigatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CnbcTv = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripSeparator()
        Me.CashToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.PosToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrderToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcuationsToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyOrderstOOLsTRIP = New System.Windows.Forms.ToolStripMenuItem()
        Me.NetPositionsToolstrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessagesToosStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConditionalOrdersToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlertsToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketsNewsBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.rpclient = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalancesPositionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GainLossReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatementOfAccountToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TradingHistoryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientStatementOfAccountConsolidatedDailyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.miMyAcclount = New System.Windows.Forms.ToolStripMenuItem()
        Me.CurrencyExchangeToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashWithdrawalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemServicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemAlertsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorporateActionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdersImportToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailSMSSystemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabbedMDIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVirtacllyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizantallyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwitchToWindowViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator()
        Me.MinimizeAllWindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAllWindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Grid3BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ChangePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.UltraTabbedMdiManager1 = New Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager(Me.components)
        Me.UltraFormManager1 = New Infragistics.Win.UltraWinForm.UltraFormManager(Me.components)
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Left = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Right = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Top = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Bottom = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me.AppStylistRuntime1 = New Infragistics.Win.AppStyling.Runtime.AppStylistRuntime(Me.components)
        Me._ToolStripContainer1_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ToolStripContainer1_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ToolStripContainer1_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ToolStripContainer1_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsManager2 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.LoadSettingsBk = New System.ComponentModel.BackgroundWorker()
        Me.cbmkts = New CYBENIX.mktDropDownList()
        Me.InboxControlStyler1 = New Infragistics.Win.AppStyling.Runtime.InboxControlStyler(Me.components)
        Me.WindowDockingArea7 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.WindowDockingArea4 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.WindowDockingArea5 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.WindowDockingArea6 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.WindowDockingArea3 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.WindowDockingArea1 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.NewAlertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.UltraGridDocumentExporter1 = New Infragistics.Win.UltraWinGrid.DocumentExport.UltraGridDocumentExporter(Me.components)
        Me.UltraGridPrintDocument1 = New Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(Me.components)
        Me.UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
        Me.UltraDesktopAlert2 = New Infragistics.Win.Misc.UltraDesktopAlert(Me.components)
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraCalcManagermaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtTotalsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsTotals, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.iGridDailyTotals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtDailyTotalsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTree1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Positions.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.IGMesg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtMesges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtCashNewBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtPositionsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsPositions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TLM1mm.SuspendLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataGrouped, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid4BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsDock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDesktopAlert1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._frmNewMasterAutoHideControl.SuspendLayout()
        Me.DockableWindow21.SuspendLayout()
        Me.DockableWindow19.SuspendLayout()
        Me.DockableWindow16.SuspendLayout()
        Me.DockableWindow18.SuspendLayout()
        Me.DockableWindow13.SuspendLayout()
        Me.DockableWindow15.SuspendLayout()
        Me.DockableWindow17.SuspendLayout()
        Me.DockableWindow12.SuspendLayout()
        Me.DockableWindow9.SuspendLayout()
        Me.DockableWindow14.SuspendLayout()
        Me.DockableWindow11.SuspendLayout()
        Me.DockableWindow20.SuspendLayout()
        Me.DockableWindow22.SuspendLayout()
        Me.DockableWindow5.SuspendLayout()
        Me.MnuMain.SuspendLayout()
        CType(Me.Grid3BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraToolbarsManager2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InboxControlStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WindowDockingArea4.SuspendLayout()
        CType(Me.UltraDesktopAlert2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGrid1)
        resources.ApplyResources(Me.UltraTabPageControl1, "UltraTabPageControl1")
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        '
        'UltraGrid1
        '
        Me.UltraGrid1.CalcManager = Me.UltraCalcManagermaster
        Me.UltraGrid1.DataSource = Me.DtTotalsBindingSource
        Appearance22.BackColor = System.Drawing.Color.White
        Appearance22.BackColor2 = System.Drawing.Color.White
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance22.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Appearance22.FontData.BoldAsString = resources.GetString("resource.BoldAsString13")
        Appearance22.FontData.Name = resources.GetString("resource.Name1")
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance22
        Me.UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance61, "Appearance61")
        UltraGridColumn1.CellAppearance = Appearance61
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance62.FontData.BoldAsString = resources.GetString("resource.BoldAsString14")
        Appearance62.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        resources.ApplyResources(Appearance62, "Appearance62")
        UltraGridColumn1.Header.Appearance = Appearance62
        UltraGridColumn1.Header.Caption = resources.GetString("resource.Caption10")
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 70
        UltraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance63, "Appearance63")
        UltraGridColumn2.CellAppearance = Appearance63
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance64.FontData.BoldAsString = resources.GetString("resource.BoldAsString15")
        Appearance64.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        resources.ApplyResources(Appearance64, "Appearance64")
        UltraGridColumn2.Header.Appearance = Appearance64
        UltraGridColumn2.Header.Caption = resources.GetString("resource.Caption11")
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 67
        UltraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance65, "Appearance65")
        UltraGridColumn3.CellAppearance = Appearance65
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance66.FontData.BoldAsString = resources.GetString("resource.BoldAsString16")
        Appearance66.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        resources.ApplyResources(Appearance66, "Appearance66")
        UltraGridColumn3.Header.Appearance = Appearance66
        UltraGridColumn3.Header.Caption = resources.GetString("resource.Caption12")
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 67
        UltraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance67, "Appearance67")
        UltraGridColumn4.CellAppearance = Appearance67
        UltraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance68.FontData.BoldAsString = resources.GetString("resource.BoldAsString17")
        Appearance68.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints3"), Single)
        resources.ApplyResources(Appearance68, "Appearance68")
        UltraGridColumn4.Header.Appearance = Appearance68
        UltraGridColumn4.Header.Caption = resources.GetString("resource.Caption13")
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Width = 67
        UltraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance69, "Appearance69")
        UltraGridColumn5.CellAppearance = Appearance69
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance70.FontData.BoldAsString = resources.GetString("resource.BoldAsString18")
        Appearance70.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints4"), Single)
        resources.ApplyResources(Appearance70, "Appearance70")
        UltraGridColumn5.Header.Appearance = Appearance70
        UltraGridColumn5.Header.Caption = resources.GetString("resource.Caption14")
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Width = 67
        resources.ApplyResources(Appearance71, "Appearance71")
        UltraGridColumn6.CellAppearance = Appearance71
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance72, "Appearance72")
        UltraGridColumn6.Header.Appearance = Appearance72
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.Hidden = True
        UltraGridColumn6.Width = 70
        resources.ApplyResources(Appearance73, "Appearance73")
        UltraGridColumn7.CellAppearance = Appearance73
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance74, "Appearance74")
        UltraGridColumn7.Header.Appearance = Appearance74
        UltraGridColumn7.Header.Caption = resources.GetString("resource.Caption15")
        UltraGridColumn7.Header.Editor = Nothing
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn7.Width = 67
        resources.ApplyResources(Appearance75, "Appearance75")
        UltraGridColumn8.CellAppearance = Appearance75
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance76.FontData.BoldAsString = resources.GetString("resource.BoldAsString19")
        resources.ApplyResources(Appearance76, "Appearance76")
        UltraGridColumn8.Header.Appearance = Appearance76
        UltraGridColumn8.Header.Caption = resources.GetString("resource.Caption16")
        UltraGridColumn8.Header.Editor = Nothing
        UltraGridColumn8.Header.ToolTipText = resources.GetString("resource.ToolTipText")
        UltraGridColumn8.Header.VisiblePosition = 7
        UltraGridColumn8.Width = 67
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8})
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance77.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance77.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance77.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance77.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance77
        Appearance78.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance78
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance79.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance79.BackColor2 = System.Drawing.SystemColors.Control
        Appearance79.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance79.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance79
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance80.BackColor = System.Drawing.SystemColors.Window
        Appearance80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance80
        Me.UltraGrid1.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance81.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance81
        Appearance82.BorderColor = System.Drawing.Color.Silver
        Appearance82.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance82
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance83.BackColor = System.Drawing.SystemColors.Control
        Appearance83.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance83.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance83.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance83.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance83
        Appearance84.FontData.BoldAsString = resources.GetString("resource.BoldAsString20")
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance84
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance85.BackColor = System.Drawing.SystemColors.AppWorkspace
        Appearance85.BackColor2 = System.Drawing.Color.White
        Appearance85.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance85.FontData.BoldAsString = resources.GetString("resource.BoldAsString21")
        Me.UltraGrid1.DisplayLayout.Override.HotTrackHeaderAppearance = Appearance85
        Appearance86.BackColor = System.Drawing.SystemColors.AppWorkspace
        Appearance86.BackColor2 = System.Drawing.Color.DarkGray
        Appearance86.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        Appearance86.FontData.BoldAsString = resources.GetString("resource.BoldAsString22")
        Appearance86.ForeColor = System.Drawing.Color.Black
        Me.UltraGrid1.DisplayLayout.Override.HotTrackRowAppearance = Appearance86
        Appearance87.BackColor = System.Drawing.Color.Lavender
        Me.UltraGrid1.DisplayLayout.Override.RowAlternateAppearance = Appearance87
        Appearance88.BackColor = System.Drawing.SystemColors.Window
        Appearance88.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance88
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.ExtendedAutoDrag
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Appearance89.BackColor = System.Drawing.Color.White
        Me.UltraGrid1.DisplayLayout.Override.SummaryFooterAppearance = Appearance89
        Appearance90.BackColor = System.Drawing.Color.White
        Me.UltraGrid1.DisplayLayout.Override.SummaryFooterCaptionAppearance = Appearance90
        Appearance91.BackColor = System.Drawing.Color.White
        Me.UltraGrid1.DisplayLayout.Override.SummaryValueAppearance = Appearance91
        Appearance93.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance93
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.UltraGrid1, "UltraGrid1")
        Me.UltraGrid1.Name = "UltraGrid1"
        UltraToolTipInfo2.Enabled = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolTipInfo2.ToolTipImage = Infragistics.Win.ToolTipImage.Info
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraGrid1, UltraToolTipInfo2)
        Me.UltraGrid1.UseAppStyling = False
        '
        'UltraCalcManagermaster
        '
        Me.UltraCalcManagermaster.AsynchronousCalcDuration = 100
        Me.UltraCalcManagermaster.AsynchronousCalcInterval = 20
        Me.UltraCalcManagermaster.ContainingControl = Me
        '
        'DtTotalsBindingSource
        '
        Me.DtTotalsBindingSource.DataMember = "DtTotals"
        Me.DtTotalsBindingSource.DataSource = Me.DsTotals
        '
        'DsTotals
        '
        Me.DsTotals.DataSetName = "DsTotals"
        Me.DsTotals.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.iGridDailyTotals)
        resources.ApplyResources(Me.UltraTabPageControl2, "UltraTabPageControl2")
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        '
        'iGridDailyTotals
        '
        Me.iGridDailyTotals.CalcManager = Me.UltraCalcManagermaster
        Me.iGridDailyTotals.DataSource = Me.DtDailyTotalsBindingSource
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.White
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance3.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Appearance3.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance3.FontData.Name = resources.GetString("resource.Name")
        Me.iGridDailyTotals.DisplayLayout.Appearance = Appearance3
        Me.iGridDailyTotals.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        resources.ApplyResources(Appearance4, "Appearance3")
        UltraGridColumn20.CellAppearance = Appearance4
        UltraGridColumn20.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance5.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        resources.ApplyResources(Appearance5, "Appearance4")
        UltraGridColumn20.Header.Appearance = Appearance5
        UltraGridColumn20.Header.Caption = resources.GetString("resource.Caption")
        UltraGridColumn20.Header.Editor = Nothing
        UltraGridColumn20.Header.VisiblePosition = 0
        UltraGridColumn20.Width = 70
        resources.ApplyResources(Appearance6, "Appearance5")
        UltraGridColumn21.CellAppearance = Appearance6
        UltraGridColumn21.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance7.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        resources.ApplyResources(Appearance7, "Appearance6")
        UltraGridColumn21.Header.Appearance = Appearance7
        UltraGridColumn21.Header.Caption = resources.GetString("resource.Caption1")
        UltraGridColumn21.Header.Editor = Nothing
        UltraGridColumn21.Header.VisiblePosition = 1
        UltraGridColumn21.Width = 67
        resources.ApplyResources(Appearance8, "Appearance7")
        UltraGridColumn22.CellAppearance = Appearance8
        UltraGridColumn22.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance9.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        resources.ApplyResources(Appearance9, "Appearance8")
        UltraGridColumn22.Header.Appearance = Appearance9
        UltraGridColumn22.Header.Caption = resources.GetString("resource.Caption2")
        UltraGridColumn22.Header.Editor = Nothing
        UltraGridColumn22.Header.VisiblePosition = 2
        UltraGridColumn22.Width = 67
        resources.ApplyResources(Appearance10, "Appearance9")
        UltraGridColumn23.CellAppearance = Appearance10
        UltraGridColumn23.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance11.FontData.BoldAsString = resources.GetString("resource.BoldAsString4")
        resources.ApplyResources(Appearance11, "Appearance10")
        UltraGridColumn23.Header.Appearance = Appearance11
        UltraGridColumn23.Header.Caption = resources.GetString("resource.Caption3")
        UltraGridColumn23.Header.Editor = Nothing
        UltraGridColumn23.Header.VisiblePosition = 3
        UltraGridColumn23.Width = 67
        resources.ApplyResources(Appearance12, "Appearance11")
        UltraGridColumn24.CellAppearance = Appearance12
        UltraGridColumn24.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance13.FontData.BoldAsString = resources.GetString("resource.BoldAsString5")
        resources.ApplyResources(Appearance13, "Appearance12")
        UltraGridColumn24.Header.Appearance = Appearance13
        UltraGridColumn24.Header.Caption = resources.GetString("resource.Caption4")
        UltraGridColumn24.Header.Editor = Nothing
        UltraGridColumn24.Header.VisiblePosition = 4
        UltraGridColumn24.Width = 67
        resources.ApplyResources(Appearance14, "Appearance13")
        UltraGridColumn25.CellAppearance = Appearance14
        UltraGridColumn25.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance15.FontData.BoldAsString = resources.GetString("resource.BoldAsString6")
        resources.ApplyResources(Appearance15, "Appearance14")
        UltraGridColumn25.Header.Appearance = Appearance15
        UltraGridColumn25.Header.Editor = Nothing
        UltraGridColumn25.Header.VisiblePosition = 5
        UltraGridColumn25.Hidden = True
        UltraGridColumn25.Width = 63
        resources.ApplyResources(Appearance16, "Appearance15")
        UltraGridColumn26.CellAppearance = Appearance16
        UltraGridColumn26.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance17.FontData.BoldAsString = resources.GetString("resource.BoldAsString7")
        resources.ApplyResources(Appearance17, "Appearance16")
        UltraGridColumn26.Header.Appearance = Appearance17
        UltraGridColumn26.Header.Caption = resources.GetString("resource.Caption5")
        UltraGridColumn26.Header.Editor = Nothing
        UltraGridColumn26.Header.VisiblePosition = 6
        UltraGridColumn26.Width = 67
        resources.ApplyResources(Appearance18, "Appearance17")
        UltraGridColumn27.CellAppearance = Appearance18
        UltraGridColumn27.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance19.FontData.BoldAsString = resources.GetString("resource.BoldAsString8")
        resources.ApplyResources(Appearance19, "Appearance18")
        UltraGridColumn27.Header.Appearance = Appearance19
        UltraGridColumn27.Header.Caption = resources.GetString("resource.Caption6")
        UltraGridColumn27.Header.Editor = Nothing
        UltraGridColumn27.Header.VisiblePosition = 7
        UltraGridColumn27.Width = 67
        UltraGridBand9.Columns.AddRange(New Object() {UltraGridColumn20, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn24, UltraGridColumn25, UltraGridColumn26, UltraGridColumn27})
        Me.iGridDailyTotals.DisplayLayout.BandsSerializer.Add(UltraGridBand9)
        Me.iGridDailyTotals.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.iGridDailyTotals.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance20.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance20.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance20.BorderColor = System.Drawing.SystemColors.Window
        Me.iGridDailyTotals.DisplayLayout.GroupByBox.Appearance = Appearance20
        Appearance21.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGridDailyTotals.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance21
        Me.iGridDailyTotals.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance1.BackColor2 = System.Drawing.SystemColors.Control
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance1.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGridDailyTotals.DisplayLayout.GroupByBox.PromptAppearance = Appearance1
        Me.iGridDailyTotals.DisplayLayout.MaxColScrollRegions = 1
        Me.iGridDailyTotals.DisplayLayout.MaxRowScrollRegions = 1
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Appearance23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.iGridDailyTotals.DisplayLayout.Override.ActiveCellAppearance = Appearance23
        Me.iGridDailyTotals.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGridDailyTotals.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.iGridDailyTotals.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance24.BackColor = System.Drawing.SystemColors.Window
        Me.iGridDailyTotals.DisplayLayout.Override.CardAreaAppearance = Appearance24
        Appearance25.BorderColor = System.Drawing.Color.Silver
        Appearance25.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.iGridDailyTotals.DisplayLayout.Override.CellAppearance = Appearance25
        Me.iGridDailyTotals.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.iGridDailyTotals.DisplayLayout.Override.CellPadding = 0
        Appearance26.BackColor = System.Drawing.SystemColors.Control
        Appearance26.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance26.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance26.BorderColor = System.Drawing.SystemColors.Window
        Me.iGridDailyTotals.DisplayLayout.Override.GroupByRowAppearance = Appearance26
        Appearance27.FontData.BoldAsString = resources.GetString("resource.BoldAsString9")
        Me.iGridDailyTotals.DisplayLayout.Override.HeaderAppearance = Appearance27
        Me.iGridDailyTotals.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.iGridDailyTotals.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance28.BackColor = System.Drawing.SystemColors.AppWorkspace
        Appearance28.BackColor2 = System.Drawing.Color.White
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance28.FontData.BoldAsString = resources.GetString("resource.BoldAsString10")
        Me.iGridDailyTotals.DisplayLayout.Override.HotTrackHeaderAppearance = Appearance28
        Appearance29.BackColor = System.Drawing.SystemColors.AppWorkspace
        Appearance29.BackColor2 = System.Drawing.Color.DarkGray
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        Appearance29.FontData.BoldAsString = resources.GetString("resource.BoldAsString11")
        Appearance29.ForeColor = System.Drawing.Color.Black
        Me.iGridDailyTotals.DisplayLayout.Override.HotTrackRowAppearance = Appearance29
        Appearance30.BackColor = System.Drawing.Color.Lavender
        Me.iGridDailyTotals.DisplayLayout.Override.RowAlternateAppearance = Appearance30
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Appearance31.BorderColor = System.Drawing.Color.Silver
        Me.iGridDailyTotals.DisplayLayout.Override.RowAppearance = Appearance31
        Me.iGridDailyTotals.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGridDailyTotals.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.iGridDailyTotals.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.ExtendedAutoDrag
        Me.iGridDailyTotals.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Appearance32.BackColor = System.Drawing.Color.White
        Me.iGridDailyTotals.DisplayLayout.Override.SummaryFooterAppearance = Appearance32
        Appearance33.BackColor = System.Drawing.Color.White
        Me.iGridDailyTotals.DisplayLayout.Override.SummaryFooterCaptionAppearance = Appearance33
        Appearance34.BackColor = System.Drawing.Color.White
        Me.iGridDailyTotals.DisplayLayout.Override.SummaryValueAppearance = Appearance34
        Appearance35.BackColor = System.Drawing.SystemColors.ControlLight
        Me.iGridDailyTotals.DisplayLayout.Override.TemplateAddRowAppearance = Appearance35
        Me.iGridDailyTotals.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.iGridDailyTotals.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.iGridDailyTotals, "iGridDailyTotals")
        Me.iGridDailyTotals.Name = "iGridDailyTotals"
        UltraToolTipInfo1.Enabled = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolTipInfo1.ToolTipImage = Infragistics.Win.ToolTipImage.Info
        Me.UltraToolTipManager1.SetUltraToolTip(Me.iGridDailyTotals, UltraToolTipInfo1)
        Me.iGridDailyTotals.UseAppStyling = False
        '
        'DtDailyTotalsBindingSource
        '
        Me.DtDailyTotalsBindingSource.DataMember = "DtDailyTotals"
        Me.DtDailyTotalsBindingSource.DataSource = Me.DsTotals
        '
        'WatchList1
        '
        resources.ApplyResources(Me.WatchList1, "WatchList1")
        Me.WatchList1.Name = "WatchList1"
        '
        'UltraTree1
        '
        Me.UltraTree1.ImageTransparentColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.UltraTree1, "UltraTree1")
        Me.UltraTree1.Name = "UltraTree1"
        Me.UltraTree1.NodeConnectorColor = System.Drawing.SystemColors.ControlDark
        UltraTreeNode2.LeftImages.Add(resources.GetObject("UltraTreeNode2.LeftImages"))
        resources.ApplyResources(UltraTreeNode2, "UltraTreeNode2")
        UltraTreeNode2.ForceApplyResources = ""
        UltraTreeNode1.Nodes.AddRange(New Infragistics.Win.UltraWinTree.UltraTreeNode() {UltraTreeNode2})
        resources.ApplyResources(UltraTreeNode1, "UltraTreeNode1")
        UltraTreeNode1.ForceApplyResources = ""
        Me.UltraTree1.Nodes.AddRange(New Infragistics.Win.UltraWinTree.UltraTreeNode() {UltraTreeNode1})
        '
        'Cnbctv11
        '
        resources.ApplyResources(Me.Cnbctv11, "Cnbctv11")
        Me.Cnbctv11.Name = "Cnbctv11"
        '
        'NewsBar1
        '
        resources.ApplyResources(Me.NewsBar1, "NewsBar1")
        Me.NewsBar1.Name = "NewsBar1"
        '
        'UczPositions1
        '
        resources.ApplyResources(Me.UczPositions1, "UczPositions1")
        Me.UczPositions1.Name = "UczPositions1"
        '
        'UczCashCntrl1
        '
        resources.ApplyResources(Me.UczCashCntrl1, "UczCashCntrl1")
        Me.UczCashCntrl1.Name = "UczCashCntrl1"
        '
        'Igroup2
        '
        resources.ApplyResources(Me.Igroup2, "Igroup2")
        Me.Igroup2.Name = "Igroup2"
        Me.Igroup2.Tag = "Orders"
        '
        'Positions
        '
        Me.Positions.Controls.Add(Me.SplitContainer1)
        Me.Positions.Controls.Add(Me.NoCustomer2)
        resources.ApplyResources(Me.Positions, "Positions")
        Me.Positions.Name = "Positions"
        Me.InboxControlStyler1.SetStyleSettings(Me.Positions, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.IgroupComp)
        Me.InboxControlStyler1.SetStyleSettings(Me.SplitContainer1.Panel1, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraTabControl1)
        Me.InboxControlStyler1.SetStyleSettings(Me.SplitContainer1.Panel2, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.InboxControlStyler1.SetStyleSettings(Me.SplitContainer1, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        '
        'IgroupComp
        '
        resources.ApplyResources(Me.IgroupComp, "IgroupComp")
        Me.IgroupComp.Name = "IgroupComp"
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        resources.ApplyResources(Me.UltraTabControl1, "UltraTabControl1")
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        UltraTab1.TabPage = Me.UltraTabPageControl1
        resources.ApplyResources(UltraTab1, "UltraTab1")
        UltraTab1.ForceApplyResources = ""
        UltraTab2.TabPage = Me.UltraTabPageControl2
        resources.ApplyResources(UltraTab2, "UltraTab2")
        UltraTab2.ForceApplyResources = ""
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        '
        'UltraTabSharedControlsPage1
        '
        resources.ApplyResources(Me.UltraTabSharedControlsPage1, "UltraTabSharedControlsPage1")
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        '
        'NoCustomer2
        '
        resources.ApplyResources(Me.NoCustomer2, "NoCustomer2")
        Me.NoCustomer2.Name = "NoCustomer2"
        Me.NoCustomer2.UseAppStyling = False
        Me.NoCustomer2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Igroup1
        '
        resources.ApplyResources(Me.Igroup1, "Igroup1")
        Me.Igroup1.Name = "Igroup1"
        Me.Igroup1.Tag = "My Order"
        '
        'NetPosGrid1
        '
        resources.ApplyResources(Me.NetPosGrid1, "NetPosGrid1")
        Me.NetPosGrid1.Name = "NetPosGrid1"
        '
        'IGMesg
        '
        Me.IGMesg.CalcManager = Me.UltraCalcManagermaster
        Me.IGMesg.DataMember = "Band 0"
        Me.IGMesg.DataSource = Me.DtMesges
        Appearance36.BackColor = System.Drawing.SystemColors.Window
        Appearance36.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.IGMesg.DisplayLayout.Appearance = Appearance36
        Me.IGMesg.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn10.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn10.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn10.DefaultCellValue = "0"
        resources.ApplyResources(Appearance37, "Appearance36")
        UltraGridColumn10.Header.Appearance = Appearance37
        UltraGridColumn10.Header.Caption = resources.GetString("resource.Caption7")
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.VisiblePosition = 0
        UltraGridColumn10.Hidden = True
        UltraGridColumn10.Width = 41
        UltraGridColumn11.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance38, "Appearance37")
        UltraGridColumn11.CellAppearance = Appearance38
        UltraGridColumn11.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn11.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        resources.ApplyResources(UltraGridColumn11, "UltraGridColumn10")
        resources.ApplyResources(Appearance39, "Appearance38")
        UltraGridColumn11.Header.Appearance = Appearance39
        UltraGridColumn11.Header.Caption = resources.GetString("resource.Caption8")
        UltraGridColumn11.Header.Editor = Nothing
        UltraGridColumn11.Header.VisiblePosition = 1
        UltraGridColumn11.Width = 153
        UltraGridColumn11.ForceApplyResources = ""
        UltraGridColumn12.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance40, "Appearance39")
        UltraGridColumn12.CellAppearance = Appearance40
        UltraGridColumn12.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn12.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        resources.ApplyResources(Appearance41, "Appearance40")
        UltraGridColumn12.Header.Appearance = Appearance41
        UltraGridColumn12.Header.Caption = resources.GetString("resource.Caption9")
        UltraGridColumn12.Header.Editor = Nothing
        UltraGridColumn12.Header.VisiblePosition = 2
        UltraGridColumn12.Width = 204
        UltraGridColumn13.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn13.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn13.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn13.Header.Editor = Nothing
        UltraGridColumn13.Header.VisiblePosition = 3
        Appearance42.BackColor = System.Drawing.Color.FromArgb(72, 137, 45)
        Appearance42.ForeColor = System.Drawing.Color.FromArgb(243, 247, 242)
        Appearance43.BackColor = System.Drawing.Color.FromArgb(52, 129, 203)
        Appearance43.ForeColor = System.Drawing.Color.FromArgb(245, 252, 254)
        Appearance44.BackColor = System.Drawing.Color.FromArgb(211, 64, 75)
        Appearance44.ForeColor = System.Drawing.Color.FromArgb(253, 223, 243)
        Appearance45.BackColor = System.Drawing.Color.White
        Appearance45.ForeColor = System.Drawing.Color.Black
        Appearance46.BackColor = System.Drawing.Color.LimeGreen
        Appearance46.FontData.BoldAsString = resources.GetString("resource.BoldAsString12")
        Appearance46.ForeColor = System.Drawing.Color.FromArgb(250, 248, 252)
        Appearance47.BackColor = System.Drawing.Color.FromArgb(164, 186, 41)
        Appearance47.ForeColor = System.Drawing.Color.FromArgb(248, 251, 238)
        ConditionValueAppearance1.ApplyAllMatchingConditions = False
        UltraGridColumn13.ValueBasedAppearance = ConditionValueAppearance1
        UltraGridColumn13.Width = 957
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.VisiblePosition = 4
        UltraGridColumn14.Hidden = True
        Appearance48.BackColor = System.Drawing.Color.FromArgb(33, 110, 153)
        Appearance48.ForeColor = System.Drawing.Color.FromArgb(245, 252, 254)
        Appearance49.BackColor = System.Drawing.Color.FromArgb(72, 137, 45)
        Appearance49.ForeColor = System.Drawing.Color.FromArgb(243, 247, 242)
        ConditionValueAppearance2.ApplyAllMatchingConditions = False
        UltraGridColumn14.ValueBasedAppearance = ConditionValueAppearance2
        UltraGridColumn14.Width = 78
        UltraGridBand8.Columns.AddRange(New Object() {UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14})
        Me.IGMesg.DisplayLayout.BandsSerializer.Add(UltraGridBand8)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
End Namespace
