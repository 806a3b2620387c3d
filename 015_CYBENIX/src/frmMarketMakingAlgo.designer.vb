Namespace CYBENIX
Partial Class frmMarketMakingAlgo
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance376 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand9 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("MM_AskSide", -1)
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Volume")
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Value")
        Dim UltraGridColumn31 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance2 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Active", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "فعّال", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "---", False, GetType(String))}, New Infragistics.Win.Appearance() {Appearance14, Appearance15, Appearance16})
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderID")
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Cloned")
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Cancel")
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NewPrice")
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NewVolume")
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NewValue")
        Dim UltraGridColumn29 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SortKey")
        Dim UltraGridColumn30 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencyDecimals")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullVolume")
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand10 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("MM_BidSide", -1)
        Dim UltraGridColumn47 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullVolume")
        Dim UltraGridColumn54 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NewValue")
        Dim UltraGridColumn80 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NewVolume")
        Dim UltraGridColumn83 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NewPrice")
        Dim UltraGridColumn84 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Cancel")
        Dim UltraGridColumn86 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Cloned")
        Dim UltraGridColumn87 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderID")
        Dim UltraGridColumn94 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance3 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Active", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "فعّال", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "---", False, GetType(String))}, New Infragistics.Win.Appearance() {Appearance41, Appearance42, Appearance43})
        Dim UltraGridColumn96 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Value")
        Dim UltraGridColumn99 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Volume")
        Dim UltraGridColumn101 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim UltraGridColumn102 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SortKey")
        Dim UltraGridColumn103 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencyDecimals")
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance260 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance291 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance348 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance350 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance351 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance352 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance353 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance354 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand11 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("MM_UserCash", -1)
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserID")
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance195 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn32 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubUserID")
        Dim UltraGridColumn36 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AvailableForTrading")
        Dim Appearance225 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance233 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn37 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("GLBalance")
        Dim Appearance229 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance230 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn43 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencyID")
        Dim UltraGridColumn44 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencySymbol")
        Dim Appearance232 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance235 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn48 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Precision")
        Dim UltraGridColumn49 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IsMinorCurrency")
        Dim UltraGridColumn52 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MinorToNormalRatio")
        Dim UltraGridColumn58 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AvailableQty")
        Dim Appearance302 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn85 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AvgCost")
        Dim Appearance304 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn95 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MaxSpread")
        Dim Appearance306 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn97 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarketMinOrderValue")
        Dim Appearance308 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn98 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MaxQtyLong")
        Dim Appearance310 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn108 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MaxQtyShort")
        Dim Appearance312 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn109 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DailyPresence")
        Dim Appearance314 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn110 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MonthlyPresence")
        Dim Appearance316 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn111 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DailyTradeValuePercent")
        Dim Appearance318 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn112 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MonthTradeValuePercent")
        Dim Appearance320 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn113 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("isActive")
        Dim UltraGridColumn114 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ViolationID")
        Dim UltraGridColumn115 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NoofBuys")
        Dim UltraGridColumn116 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NoOfSells")
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMarketMakingAlgo))
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.SuperMDP1 = New MeldeTo.SuperMDP()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Mdp1 = New MeldeTo.MDP()
        Me.pnlTickerBar = New Infragistics.Win.Misc.UltraPanel()
        Me.TickerRow21 = New TickerRow4()
        Me.pnlControls = New Infragistics.Win.Misc.UltraPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.UltraPanel4 = New Infragistics.Win.Misc.UltraPanel()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.iGridAsk = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.MMAskSideBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraPanel3 = New Infragistics.Win.Misc.UltraPanel()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.iGridBid = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.MMBidSideBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UcZ_ExecutionsTotals1 = New CYBENIX.UCZ_ExecutionsTotals()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.UltraPanel2 = New Infragistics.Win.Misc.UltraPanel()
        Me.txtBidOrderValue = New System.Windows.Forms.TextBox()
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtOrderSpread = New System.Windows.Forms.TextBox()
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraPanel5 = New Infragistics.Win.Misc.UltraPanel()
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtAskOrderValue = New System.Windows.Forms.TextBox()
        Me.BtnSuggest1 = New System.Windows.Forms.Button()
        Me.BtnSubmit = New System.Windows.Forms.Button()
        Me.BtnVerify = New System.Windows.Forms.Button()
        Me.BtnCancelOrders = New System.Windows.Forms.Button()
        Me.BtnBidDown = New Infragistics.Win.Misc.UltraButton()
        Me.BtnBidUp = New Infragistics.Win.Misc.UltraButton()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtSuggestSpread = New System.Windows.Forms.TextBox()
        Me.BtnAskDown = New Infragistics.Win.Misc.UltraButton()
        Me.BtnAskUp = New Infragistics.Win.Misc.UltraButton()
        Me.btnSuggestBid = New System.Windows.Forms.Button()
        Me.txtSuggestBid = New System.Windows.Forms.TextBox()
        Me.txtSuggestedPrice = New System.Windows.Forms.TextBox()
        Me.BtnClacAskFromSpread = New System.Windows.Forms.Button()
        Me.txtMinSpread = New System.Windows.Forms.TextBox()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.pnlUserInfo = New Infragistics.Win.Misc.UltraPanel()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.MMUserCashBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FrmMarketMakingAlgoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PnlPositions = New Infragistics.Win.Misc.UltraPanel()
        Me.PicStatus = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.CMnuMMTS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetAsTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.pnlTickerBar.ClientArea.SuspendLayout()
        Me.pnlTickerBar.SuspendLayout()
        Me.pnlControls.ClientArea.SuspendLayout()
        Me.pnlControls.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.UltraPanel4.ClientArea.SuspendLayout()
        Me.UltraPanel4.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.iGridAsk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MMAskSideBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel3.ClientArea.SuspendLayout()
        Me.UltraPanel3.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.iGridBid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MMBidSideBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.UltraPanel2.ClientArea.SuspendLayout()
        Me.UltraPanel2.SuspendLayout()
        Me.UltraPanel5.ClientArea.SuspendLayout()
        Me.UltraPanel5.SuspendLayout()
        Me.pnlUserInfo.ClientArea.SuspendLayout()
        Me.pnlUserInfo.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MMUserCashBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrmMarketMakingAlgoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlPositions.ClientArea.SuspendLayout()
        Me.PnlPositions.SuspendLayout()
        Me.CMnuMMTS.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.SuperMDP1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(616, 198)
        '
        'SuperMDP1
        '
        Me.SuperMDP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperMDP1.Location = New System.Drawing.Point(0, 0)
        Me.SuperMDP1.Margin = New System.Windows.Forms.Padding(0)
        Me.SuperMDP1.Name = "SuperMDP1"
        Me.SuperMDP1.Size = New System.Drawing.Size(616, 198)
        Me.SuperMDP1.TabIndex = 1
        Me.SuperMDP1.TabStop = False
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.Mdp1)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(616, 198)
        '
        'Mdp1
        '
        Me.Mdp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Mdp1.Location = New System.Drawing.Point(0, 0)
        Me.Mdp1.Name = "Mdp1"
        Me.Mdp1.Size = New System.Drawing.Size(616, 198)
        Me.Mdp1.TabIndex = 1
        '
        'pnlTickerBar
        '
        '
        'pnlTickerBar.ClientArea
        '
        Me.pnlTickerBar.ClientArea.Controls.Add(Me.TickerRow21)
        Me.pnlTickerBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTickerBar.Location = New System.Drawing.Point(0, 0)
        Me.pnlTickerBar.Name = "pnlTickerBar"
        Me.pnlTickerBar.Size = New System.Drawing.Size(1251, 43)
        Me.pnlTickerBar.TabIndex = 0
        '
        'TickerRow21
        '
        Me.TickerRow21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TickerRow21.Location = New System.Drawing.Point(0, 0)
        Me.TickerRow21.Name = "TickerRow21"
        Me.TickerRow21.Size = New System.Drawing.Size(1251, 43)
        Me.TickerRow21.TabIndex = 0
        Me.TickerRow21.Tag = "هلا"
        '
        'pnlControls
        '
        '
        'pnlControls.ClientArea
        '
        Me.pnlControls.ClientArea.Controls.Add(Me.TableLayoutPanel1)
        Me.pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControls.Location = New System.Drawing.Point(0, 114)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(1251, 387)
        Me.pnlControls.TabIndex = 1
        Me.pnlControls.UseAppStyling = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.UltraPanel4, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraPanel3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraPanel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraTabControl1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraPanel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraPanel5, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1251, 387)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'UltraPanel4
        '
        '
        'UltraPanel4.ClientArea
        '
        Me.UltraPanel4.ClientArea.Controls.Add(Me.UltraGroupBox2)
        Me.UltraPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraPanel4.Location = New System.Drawing.Point(628, 233)
        Me.UltraPanel4.Name = "UltraPanel4"
        Me.UltraPanel4.Size = New System.Drawing.Size(620, 122)
        Me.UltraPanel4.TabIndex = 3
        Me.UltraPanel4.UseAppStyling = False
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.iGridAsk)
        Me.UltraGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(620, 122)
        Me.UltraGroupBox2.TabIndex = 2
        Me.UltraGroupBox2.UseAppStyling = False
        '
        'iGridAsk
        '
        Me.iGridAsk.DataSource = Me.MMAskSideBindingSource
        Appearance376.BackColor = System.Drawing.SystemColors.Window
        Appearance376.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.iGridAsk.DisplayLayout.Appearance = Appearance376
        Me.iGridAsk.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn17.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        UltraGridColumn17.Header.Caption = "Ask"
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.VisiblePosition = 0
        UltraGridColumn17.Width = 59
        UltraGridColumn18.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        UltraGridColumn18.Header.Caption = "Qty"
        UltraGridColumn18.Header.Editor = Nothing
        UltraGridColumn18.Header.VisiblePosition = 1
        UltraGridColumn18.Width = 65
        UltraGridColumn19.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn19.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn19.Header.Editor = Nothing
        UltraGridColumn19.Header.VisiblePosition = 2
        UltraGridColumn19.Width = 64
        UltraGridColumn31.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn31.Header.Editor = Nothing
        UltraGridColumn31.Header.VisiblePosition = 4
        Appearance14.BackColor = System.Drawing.Color.Blue
        Appearance14.BackColor2 = System.Drawing.Color.Transparent
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance14.FontData.BoldAsString = "True"
        Appearance15.BackColor = System.Drawing.Color.Blue
        Appearance15.BackColor2 = System.Drawing.Color.Transparent
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance15.FontData.BoldAsString = "True"
        Appearance16.BackColor = System.Drawing.Color.Red
        Appearance16.BackColor2 = System.Drawing.Color.Transparent
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance16.FontData.BoldAsString = "True"
        UltraGridColumn31.ValueBasedAppearance = ConditionValueAppearance2
        UltraGridColumn31.Width = 47
        UltraGridColumn21.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn21.Header.Caption = "Order ID"
        UltraGridColumn21.Header.Editor = Nothing
        UltraGridColumn21.Header.VisiblePosition = 5
        UltraGridColumn21.Width = 58
        UltraGridColumn22.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn22.Header.Editor = Nothing
        UltraGridColumn22.Header.VisiblePosition = 6
        UltraGridColumn22.Hidden = True
        UltraGridColumn22.Width = 28
        UltraGridColumn23.Header.Editor = Nothing
        UltraGridColumn23.Header.VisiblePosition = 7
        UltraGridColumn23.Width = 54
        UltraGridColumn24.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        UltraGridColumn24.Header.Caption = "New Ask"
        UltraGridColumn24.Header.Editor = Nothing
        UltraGridColumn24.Header.VisiblePosition = 8
        UltraGridColumn24.Width = 72
        UltraGridColumn25.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        UltraGridColumn25.Header.Caption = "New Qty"
        UltraGridColumn25.Header.Editor = Nothing
        UltraGridColumn25.Header.VisiblePosition = 9
        UltraGridColumn25.Width = 63
        UltraGridColumn27.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn27.Header.Caption = "New Value"
        UltraGridColumn27.Header.Editor = Nothing
        UltraGridColumn27.Header.VisiblePosition = 10
        UltraGridColumn27.Width = 70
        UltraGridColumn29.Header.Editor = Nothing
        UltraGridColumn29.Header.VisiblePosition = 11
        UltraGridColumn29.Hidden = True
        UltraGridColumn29.Width = 31
        UltraGridColumn30.Header.Editor = Nothing
        UltraGridColumn30.Header.VisiblePosition = 12
        UltraGridColumn30.Hidden = True
        UltraGridColumn30.Width = 105
        UltraGridColumn6.Header.Caption = "Full Qty"
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.VisiblePosition = 3
        UltraGridColumn6.Width = 60
        UltraGridBand9.Columns.AddRange(New Object() {UltraGridColumn17, UltraGridColumn18, UltraGridColumn19, UltraGridColumn31, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn24, UltraGridColumn25, UltraGridColumn27, UltraGridColumn29, UltraGridColumn30, UltraGridColumn6})
        UltraGridBand9.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.iGridAsk.DisplayLayout.BandsSerializer.Add(UltraGridBand9)
        Me.iGridAsk.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.iGridAsk.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGridAsk.DisplayLayout.DefaultSelectedBackColor = System.Drawing.Color.White
        Me.iGridAsk.DisplayLayout.DefaultSelectedForeColor = System.Drawing.Color.Black
        Appearance95.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance95.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance95.BorderColor = System.Drawing.SystemColors.Window
        Me.iGridAsk.DisplayLayout.GroupByBox.Appearance = Appearance95
        Appearance96.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGridAsk.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance96
        Me.iGridAsk.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.iGridAsk.DisplayLayout.GroupByBox.Hidden = True
        Appearance97.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance97.BackColor2 = System.Drawing.SystemColors.Control
        Appearance97.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance97.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGridAsk.DisplayLayout.GroupByBox.PromptAppearance = Appearance97
        Me.iGridAsk.DisplayLayout.MaxColScrollRegions = 1
        Me.iGridAsk.DisplayLayout.MaxRowScrollRegions = 1
        Appearance105.ForeColor = System.Drawing.Color.Black
        Appearance105.TextHAlignAsString = "Center"
        Appearance105.TextVAlignAsString = "Middle"
        Me.iGridAsk.DisplayLayout.Override.ActiveCellAppearance = Appearance105
        Appearance107.ForeColor = System.Drawing.Color.Black
        Me.iGridAsk.DisplayLayout.Override.ActiveRowAppearance = Appearance107
        Me.iGridAsk.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.iGridAsk.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance108.TextHAlignAsString = "Center"
        Appearance108.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Appearance108.TextVAlignAsString = "Middle"
        Me.iGridAsk.DisplayLayout.Override.CellAppearance = Appearance108
        Me.iGridAsk.DisplayLayout.Override.CellPadding = 0
        Appearance109.BackColor = System.Drawing.SystemColors.Control
        Appearance109.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance109.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance109.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance109.BorderColor = System.Drawing.SystemColors.Window
        Me.iGridAsk.DisplayLayout.Override.GroupByRowAppearance = Appearance109
        Appearance110.FontData.BoldAsString = "True"
        Appearance110.TextHAlignAsString = "Center"
        Appearance110.TextVAlignAsString = "Middle"
        Me.iGridAsk.DisplayLayout.Override.HeaderAppearance = Appearance110
        Me.iGridAsk.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.iGridAsk.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.Standard
        Appearance111.BackColor = System.Drawing.SystemColors.Window
        Appearance111.BorderColor = System.Drawing.Color.Silver
        Me.iGridAsk.DisplayLayout.Override.RowAppearance = Appearance111
        Me.iGridAsk.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance112.BackColor = System.Drawing.SystemColors.ControlLight
        Me.iGridAsk.DisplayLayout.Override.TemplateAddRowAppearance = Appearance112
        Me.iGridAsk.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.iGridAsk.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.iGridAsk.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.iGridAsk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.iGridAsk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iGridAsk.Location = New System.Drawing.Point(3, 3)
        Me.iGridAsk.Name = "iGridAsk"
        Me.iGridAsk.Size = New System.Drawing.Size(614, 116)
        Me.iGridAsk.TabIndex = 1
        Me.iGridAsk.Text = "UltraGrid3"
        Me.iGridAsk.UseAppStyling = False
        '
        'MMAskSideBindingSource
        '
        Me.MMAskSideBindingSource.DataSource = GetType(CYBENIX.MM_AskSide)
        '
        'UltraPanel3
        '
        '
        'UltraPanel3.ClientArea
        '
        Me.UltraPanel3.ClientArea.Controls.Add(Me.UltraGroupBox1)
        Me.UltraPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraPanel3.Location = New System.Drawing.Point(3, 233)
        Me.UltraPanel3.Name = "UltraPanel3"
        Me.UltraPanel3.Size = New System.Drawing.Size(619, 122)
        Me.UltraPanel3.TabIndex = 2
        Me.UltraPanel3.UseAppStyling = False
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.iGridBid)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(619, 122)
        Me.UltraGroupBox1.TabIndex = 1
        Me.UltraGroupBox1.UseAppStyling = False
        '
        'iGridBid
        '
        Me.iGridBid.DataSource = Me.MMBidSideBindingSource
        Appearance113.BackColor = System.Drawing.SystemColors.Window
        Appearance113.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.iGridBid.DisplayLayout.Appearance = Appearance113
        Me.iGridBid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn47.Header.Caption = "Full Qty"
        UltraGridColumn47.Header.Editor = Nothing
        UltraGridColumn47.Header.VisiblePosition = 7
        UltraGridColumn47.Width = 61
        UltraGridColumn54.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn54.Header.Caption = "New Value"
        UltraGridColumn54.Header.Editor = Nothing
        UltraGridColumn54.Header.VisiblePosition = 0
        UltraGridColumn54.Width = 75
        UltraGridColumn80.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        UltraGridColumn80.Header.Caption = "New Qty"
        UltraGridColumn80.Header.Editor = Nothing
        UltraGridColumn80.Header.VisiblePosition = 1
        UltraGridColumn80.Width = 67
        UltraGridColumn83.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        UltraGridColumn83.Header.Caption = "New Bid"
        UltraGridColumn83.Header.Editor = Nothing
        UltraGridColumn83.Header.VisiblePosition = 2
        UltraGridColumn83.Width = 58
        UltraGridColumn84.Header.Editor = Nothing
        UltraGridColumn84.Header.VisiblePosition = 3
        UltraGridColumn84.Width = 45
        UltraGridColumn86.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn86.Header.Editor = Nothing
        UltraGridColumn86.Header.VisiblePosition = 4
        UltraGridColumn86.Hidden = True
        UltraGridColumn86.Width = 28
        UltraGridColumn87.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn87.Header.Caption = "Order ID"
        UltraGridColumn87.Header.Editor = Nothing
        UltraGridColumn87.Header.VisiblePosition = 5
        UltraGridColumn87.Width = 64
        UltraGridColumn94.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn94.Header.Editor = Nothing
        UltraGridColumn94.Header.VisiblePosition = 6
        Appearance41.BackColor = System.Drawing.Color.Blue
        Appearance41.BackColor2 = System.Drawing.Color.Transparent
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance41.FontData.BoldAsString = "True"
        Appearance42.BackColor = System.Drawing.Color.Blue
        Appearance42.BackColor2 = System.Drawing.Color.Transparent
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance42.FontData.BoldAsString = "True"
        Appearance43.BackColor = System.Drawing.Color.Red
        Appearance43.BackColor2 = System.Drawing.Color.Transparent
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance43.FontData.BoldAsString = "True"
        UltraGridColumn94.ValueBasedAppearance = ConditionValueAppearance3
        UltraGridColumn94.Width = 54
        UltraGridColumn96.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn96.Header.Editor = Nothing
        UltraGridColumn96.Header.VisiblePosition = 8
        UltraGridColumn96.Width = 70
        UltraGridColumn99.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        UltraGridColumn99.Header.Caption = "Qty"
        UltraGridColumn99.Header.Editor = Nothing
        UltraGridColumn99.Header.VisiblePosition = 9
        UltraGridColumn99.Width = 60
        UltraGridColumn101.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        UltraGridColumn101.Header.Caption = "Bid"
        UltraGridColumn101.Header.Editor = Nothing
        UltraGridColumn101.Header.VisiblePosition = 10
        UltraGridColumn101.Width = 57
        UltraGridColumn102.Header.Editor = Nothing
        UltraGridColumn102.Header.VisiblePosition = 11
        UltraGridColumn102.Hidden = True
        UltraGridColumn102.Width = 40
        UltraGridColumn103.Header.Editor = Nothing
        UltraGridColumn103.Header.VisiblePosition = 12
        UltraGridColumn103.Hidden = True
        UltraGridColumn103.Width = 105
        UltraGridBand10.Columns.AddRange(New Object() {UltraGridColumn47, UltraGridColumn54, UltraGridColumn80, UltraGridColumn83, UltraGridColumn84, UltraGridColumn86, UltraGridColumn87, UltraGridColumn94, UltraGridColumn96, UltraGridColumn99, UltraGridColumn101, UltraGridColumn102, UltraGridColumn103})
        UltraGridBand10.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.iGridBid.DisplayLayout.BandsSerializer.Add(UltraGridBand10)
        Me.iGridBid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.iGridBid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGridBid.DisplayLayout.DefaultSelectedBackColor = System.Drawing.Color.White
        Me.iGridBid.DisplayLayout.DefaultSelectedForeColor = System.Drawing.Color.Black
        Appearance52.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance52.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance52.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance52.BorderColor = System.Drawing.SystemColors.Window
        Me.iGridBid.DisplayLayout.GroupByBox.Appearance = Appearance52
        Appearance53.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGridBid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance53
        Me.iGridBid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance54.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance54.BackColor2 = System.Drawing.SystemColors.Control
        Appearance54.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance54.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGridBid.DisplayLayout.GroupByBox.PromptAppearance = Appearance54
        Me.iGridBid.DisplayLayout.MaxColScrollRegions = 1
        Me.iGridBid.DisplayLayout.MaxRowScrollRegions = 1
        Me.iGridBid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.iGridBid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance55.BackColor = System.Drawing.SystemColors.Window
        Me.iGridBid.DisplayLayout.Override.CardAreaAppearance = Appearance55
        Appearance63.BorderColor = System.Drawing.Color.Silver
        Appearance63.TextHAlignAsString = "Center"
        Appearance63.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Appearance63.TextVAlignAsString = "Middle"
        Me.iGridBid.DisplayLayout.Override.CellAppearance = Appearance63
        Me.iGridBid.DisplayLayout.Override.CellPadding = 0
        Appearance64.BackColor = System.Drawing.SystemColors.Control
        Appearance64.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance64.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance64.BorderColor = System.Drawing.SystemColors.Window
        Me.iGridBid.DisplayLayout.Override.GroupByRowAppearance = Appearance64
        Appearance65.FontData.BoldAsString = "True"
        Appearance65.TextHAlignAsString = "Center"
        Appearance65.TextVAlignAsString = "Top"
        Me.iGridBid.DisplayLayout.Override.HeaderAppearance = Appearance65
        Me.iGridBid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.iGridBid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.Standard
        Appearance66.BackColor = System.Drawing.SystemColors.Window
        Appearance66.BorderColor = System.Drawing.Color.Silver
        Me.iGridBid.DisplayLayout.Override.RowAppearance = Appearance66
        Me.iGridBid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance67.BackColor = System.Drawing.SystemColors.ControlLight
        Me.iGridBid.DisplayLayout.Override.TemplateAddRowAppearance = Appearance67
        Me.iGridBid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.iGridBid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.iGridBid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.iGridBid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iGridBid.Location = New System.Drawing.Point(3, 3)
        Me.iGridBid.Name = "iGridBid"
        Me.iGridBid.Size = New System.Drawing.Size(613, 116)
        Me.iGridBid.TabIndex = 0
        Me.iGridBid.Text = "UltraGrid2"
        Me.iGridBid.UseAppStyling = False
        '
        'MMBidSideBindingSource
        '
        Me.MMBidSideBindingSource.DataSource = GetType(CYBENIX.MM_BidSide)
        '
        'UltraPanel1
        '
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Panel2)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Panel1)
        Me.UltraPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraPanel1.Location = New System.Drawing.Point(3, 3)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(619, 224)
        Me.UltraPanel1.TabIndex = 0
        Me.UltraPanel1.UseAppStyling = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.UcZ_ExecutionsTotals1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 140)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(619, 84)
        Me.Panel2.TabIndex = 1
        '
        'UcZ_ExecutionsTotals1
        '
        Me.UcZ_ExecutionsTotals1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcZ_ExecutionsTotals1.Location = New System.Drawing.Point(0, 0)
        Me.UcZ_ExecutionsTotals1.Name = "UcZ_ExecutionsTotals1"
        Me.UcZ_ExecutionsTotals1.Size = New System.Drawing.Size(619, 84)
        Me.UcZ_ExecutionsTotals1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(619, 140)
        Me.Panel1.TabIndex = 0
        '
        'UltraTabControl1
        '
        Appearance69.BorderColor = System.Drawing.Color.Navy
        Me.UltraTabControl1.Appearance = Appearance69
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabControl1.Location = New System.Drawing.Point(628, 3)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(620, 224)
        Me.UltraTabControl1.TabIndex = 5
        UltraTab4.Key = "MBP"
        UltraTab4.TabPage = Me.UltraTabPageControl1
        UltraTab4.Text = "Level II (By Price)"
        UltraTab5.Key = "MBO"
        UltraTab5.TabPage = Me.UltraTabPageControl2
        UltraTab5.Text = "Level II (By Order)"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab4, UltraTab5})
        Me.UltraTabControl1.UseAppStyling = False
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(616, 198)
        '
        'UltraPanel2
        '
        '
        'UltraPanel2.ClientArea
        '
        Me.UltraPanel2.ClientArea.Controls.Add(Me.txtBidOrderValue)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel14)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.txtOrderSpread)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.UltraLabel13)
        Me.UltraPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraPanel2.Location = New System.Drawing.Point(0, 358)
        Me.UltraPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraPanel2.Name = "UltraPanel2"
        Me.UltraPanel2.Size = New System.Drawing.Size(625, 29)
        Me.UltraPanel2.TabIndex = 6
        Me.UltraPanel2.UseAppStyling = False
        '
        'txtBidOrderValue
        '
        Me.txtBidOrderValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBidOrderValue.BackColor = System.Drawing.Color.White
        Me.txtBidOrderValue.Location = New System.Drawing.Point(529, 4)
        Me.txtBidOrderValue.Name = "txtBidOrderValue"
        Me.txtBidOrderValue.ReadOnly = True
        Me.txtBidOrderValue.Size = New System.Drawing.Size(93, 20)
        Me.txtBidOrderValue.TabIndex = 12
        Me.txtBidOrderValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UltraLabel14
        '
        Me.UltraLabel14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance260.TextHAlignAsString = "Right"
        Appearance260.TextVAlignAsString = "Middle"
        Me.UltraLabel14.Appearance = Appearance260
        Me.UltraLabel14.Location = New System.Drawing.Point(395, 6)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(128, 17)
        Me.UltraLabel14.TabIndex = 13
        Me.UltraLabel14.Text = "Bid Side Value (KWD)"
        Me.UltraLabel14.UseAppStyling = False
        '
        'txtOrderSpread
        '
        Me.txtOrderSpread.BackColor = System.Drawing.Color.White
        Me.txtOrderSpread.Location = New System.Drawing.Point(122, 4)
        Me.txtOrderSpread.Name = "txtOrderSpread"
        Me.txtOrderSpread.ReadOnly = True
        Me.txtOrderSpread.Size = New System.Drawing.Size(104, 20)
        Me.txtOrderSpread.TabIndex = 10
        Me.txtOrderSpread.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UltraLabel13
        '
        Appearance291.TextHAlignAsString = "Center"
        Appearance291.TextVAlignAsString = "Middle"
        Me.UltraLabel13.Appearance = Appearance291
        Me.UltraLabel13.Location = New System.Drawing.Point(19, 6)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(97, 17)
        Me.UltraLabel13.TabIndex = 11
        Me.UltraLabel13.Text = "Order Spread %"
        Me.UltraLabel13.UseAppStyling = False
        '
        'UltraPanel5
        '
        '
        'UltraPanel5.ClientArea
        '
        Me.UltraPanel5.ClientArea.Controls.Add(Me.UltraLabel16)
        Me.UltraPanel5.ClientArea.Controls.Add(Me.txtAskOrderValue)
        Me.UltraPanel5.ClientArea.Controls.Add(Me.BtnSuggest1)
        Me.UltraPanel5.ClientArea.Controls.Add(Me.BtnSubmit)
        Me.UltraPanel5.ClientArea.Controls.Add(Me.BtnVerify)
        Me.UltraPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraPanel5.Location = New System.Drawing.Point(625, 358)
        Me.UltraPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraPanel5.Name = "UltraPanel5"
        Me.UltraPanel5.Size = New System.Drawing.Size(626, 29)
        Me.UltraPanel5.TabIndex = 4
        Me.UltraPanel5.UseAppStyling = False
        '
        'UltraLabel16
        '
        Appearance348.TextHAlignAsString = "Left"
        Appearance348.TextVAlignAsString = "Middle"
        Me.UltraLabel16.Appearance = Appearance348
        Me.UltraLabel16.Location = New System.Drawing.Point(102, 6)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(121, 17)
        Me.UltraLabel16.TabIndex = 15
        Me.UltraLabel16.Text = "Ask Side Value (KWD)"
        Me.UltraLabel16.UseAppStyling = False
        '
        'txtAskOrderValue
        '
        Me.txtAskOrderValue.BackColor = System.Drawing.Color.White
        Me.txtAskOrderValue.Location = New System.Drawing.Point(3, 4)
        Me.txtAskOrderValue.Name = "txtAskOrderValue"
        Me.txtAskOrderValue.ReadOnly = True
        Me.txtAskOrderValue.Size = New System.Drawing.Size(92, 20)
        Me.txtAskOrderValue.TabIndex = 14
        Me.txtAskOrderValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnSuggest1
        '
        Me.BtnSuggest1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSuggest1.Location = New System.Drawing.Point(301, 2)
        Me.BtnSuggest1.Name = "BtnSuggest1"
        Me.BtnSuggest1.Size = New System.Drawing.Size(41, 23)
        Me.BtnSuggest1.TabIndex = 3
        Me.BtnSuggest1.Text = "Suggest (1)"
        Me.BtnSuggest1.UseVisualStyleBackColor = True
        Me.BtnSuggest1.Visible = False
        '
        'BtnSubmit
        '
        Me.BtnSubmit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSubmit.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.BtnSubmit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSubmit.ForeColor = System.Drawing.Color.White
        Me.BtnSubmit.Location = New System.Drawing.Point(543, 3)
        Me.BtnSubmit.Name = "BtnSubmit"
        Me.BtnSubmit.Size = New System.Drawing.Size(75, 23)
        Me.BtnSubmit.TabIndex = 2
        Me.BtnSubmit.Text = "Submit"
        Me.BtnSubmit.UseVisualStyleBackColor = False
        '
        'BtnVerify
        '
        Me.BtnVerify.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnVerify.BackColor = System.Drawing.Color.SkyBlue
        Me.BtnVerify.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnVerify.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVerify.ForeColor = System.Drawing.Color.White
        Me.BtnVerify.Location = New System.Drawing.Point(462, 3)
        Me.BtnVerify.Name = "BtnVerify"
        Me.BtnVerify.Size = New System.Drawing.Size(75, 23)
        Me.BtnVerify.TabIndex = 0
        Me.BtnVerify.Text = "Verify"
        Me.BtnVerify.UseVisualStyleBackColor = False
        '
        'BtnCancelOrders
        '
        Me.BtnCancelOrders.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancelOrders.BackColor = System.Drawing.Color.DarkOrange
        Me.BtnCancelOrders.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCancelOrders.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancelOrders.ForeColor = System.Drawing.Color.White
        Me.BtnCancelOrders.Location = New System.Drawing.Point(1076, 7)
        Me.BtnCancelOrders.Name = "BtnCancelOrders"
        Me.BtnCancelOrders.Size = New System.Drawing.Size(126, 20)
        Me.BtnCancelOrders.TabIndex = 1
        Me.BtnCancelOrders.Text = "Cancel ALL Orders"
        Me.BtnCancelOrders.UseVisualStyleBackColor = False
        '
        'BtnBidDown
        '
        Appearance350.Image = My.Resources.Resources.ImageDownI_Small
        Appearance350.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance350.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance350.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.BtnBidDown.Appearance = Appearance350
        Me.BtnBidDown.Location = New System.Drawing.Point(504, 6)
        Me.BtnBidDown.Name = "BtnBidDown"
        Me.BtnBidDown.Size = New System.Drawing.Size(27, 22)
        Me.BtnBidDown.TabIndex = 23
        Me.BtnBidDown.UseAppStyling = False
        '
        'BtnBidUp
        '
        Appearance351.Image = My.Resources.Resources.ImageUpI_small
        Appearance351.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance351.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance351.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.BtnBidUp.Appearance = Appearance351
        Me.BtnBidUp.Location = New System.Drawing.Point(477, 6)
        Me.BtnBidUp.Name = "BtnBidUp"
        Me.BtnBidUp.Size = New System.Drawing.Size(27, 22)
        Me.BtnBidUp.TabIndex = 21
        Me.BtnBidUp.UseAppStyling = False
        '
        'UltraLabel3
        '
        Appearance352.TextHAlignAsString = "Center"
        Appearance352.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance352
        Me.UltraLabel3.Location = New System.Drawing.Point(848, 7)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(97, 20)
        Me.UltraLabel3.TabIndex = 26
        Me.UltraLabel3.Text = "Calculated Spread"
        Me.UltraLabel3.UseAppStyling = False
        '
        'txtSuggestSpread
        '
        Me.txtSuggestSpread.BackColor = System.Drawing.Color.White
        Me.txtSuggestSpread.Location = New System.Drawing.Point(951, 7)
        Me.txtSuggestSpread.Name = "txtSuggestSpread"
        Me.txtSuggestSpread.ReadOnly = True
        Me.txtSuggestSpread.Size = New System.Drawing.Size(120, 20)
        Me.txtSuggestSpread.TabIndex = 25
        Me.txtSuggestSpread.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnAskDown
        '
        Appearance353.Image = My.Resources.Resources.ImageDownI_Small
        Appearance353.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance353.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance353.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.BtnAskDown.Appearance = Appearance353
        Me.BtnAskDown.Location = New System.Drawing.Point(814, 6)
        Me.BtnAskDown.Name = "BtnAskDown"
        Me.BtnAskDown.Size = New System.Drawing.Size(27, 22)
        Me.BtnAskDown.TabIndex = 24
        Me.BtnAskDown.UseAppStyling = False
        '
        'BtnAskUp
        '
        Appearance354.Image = My.Resources.Resources.ImageUpI_small
        Appearance354.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance354.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance354.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.BtnAskUp.Appearance = Appearance354
        Me.BtnAskUp.Location = New System.Drawing.Point(787, 6)
        Me.BtnAskUp.Name = "BtnAskUp"
        Me.BtnAskUp.Size = New System.Drawing.Size(27, 22)
        Me.BtnAskUp.TabIndex = 22
        Me.BtnAskUp.UseAppStyling = False
        '
        'btnSuggestBid
        '
        Me.btnSuggestBid.Location = New System.Drawing.Point(225, 6)
        Me.btnSuggestBid.Name = "btnSuggestBid"
        Me.btnSuggestBid.Size = New System.Drawing.Size(121, 22)
        Me.btnSuggestBid.TabIndex = 15
        Me.btnSuggestBid.Text = "Suggest Bid"
        Me.btnSuggestBid.UseVisualStyleBackColor = True
        '
        'txtSuggestBid
        '
        Me.txtSuggestBid.BackColor = System.Drawing.Color.White
        Me.txtSuggestBid.Location = New System.Drawing.Point(351, 7)
        Me.txtSuggestBid.Name = "txtSuggestBid"
        Me.txtSuggestBid.Size = New System.Drawing.Size(120, 20)
        Me.txtSuggestBid.TabIndex = 0
        Me.txtSuggestBid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSuggestedPrice
        '
        Me.txtSuggestedPrice.BackColor = System.Drawing.Color.White
        Me.txtSuggestedPrice.Location = New System.Drawing.Point(661, 7)
        Me.txtSuggestedPrice.Name = "txtSuggestedPrice"
        Me.txtSuggestedPrice.Size = New System.Drawing.Size(120, 20)
        Me.txtSuggestedPrice.TabIndex = 1
        Me.txtSuggestedPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnClacAskFromSpread
        '
        Me.BtnClacAskFromSpread.Location = New System.Drawing.Point(535, 6)
        Me.BtnClacAskFromSpread.Name = "BtnClacAskFromSpread"
        Me.BtnClacAskFromSpread.Size = New System.Drawing.Size(121, 22)
        Me.BtnClacAskFromSpread.TabIndex = 12
        Me.BtnClacAskFromSpread.Text = "Calculate Ask"
        Me.BtnClacAskFromSpread.UseVisualStyleBackColor = True
        '
        'txtMinSpread
        '
        Me.txtMinSpread.Location = New System.Drawing.Point(101, 7)
        Me.txtMinSpread.Name = "txtMinSpread"
        Me.txtMinSpread.Size = New System.Drawing.Size(120, 20)
        Me.txtMinSpread.TabIndex = 8
        Me.txtMinSpread.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Location = New System.Drawing.Point(12, 7)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(85, 20)
        Me.UltraLabel4.TabIndex = 5
        Me.UltraLabel4.Text = "Suggest Spread"
        Me.UltraLabel4.UseAppStyling = False
        '
        'pnlUserInfo
        '
        '
        'pnlUserInfo.ClientArea
        '
        Me.pnlUserInfo.ClientArea.Controls.Add(Me.UltraGrid1)
        Me.pnlUserInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUserInfo.Location = New System.Drawing.Point(0, 43)
        Me.pnlUserInfo.Name = "pnlUserInfo"
        Me.pnlUserInfo.Size = New System.Drawing.Size(1251, 40)
        Me.pnlUserInfo.TabIndex = 0
        '
        'UltraGrid1
        '
        Me.UltraGrid1.DataSource = Me.MMUserCashBindingSource
        Appearance103.BackColor = System.Drawing.SystemColors.Window
        Appearance103.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance103
        Me.UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance33.TextHAlignAsString = "Center"
        Appearance33.TextVAlignAsString = "Middle"
        UltraGridColumn14.CellAppearance = Appearance33
        Appearance195.TextHAlignAsString = "Center"
        Appearance195.TextVAlignAsString = "Top"
        UltraGridColumn14.Header.Appearance = Appearance195
        UltraGridColumn14.Header.Caption = "User ID"
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.VisiblePosition = 0
        UltraGridColumn32.Header.Editor = Nothing
        UltraGridColumn32.Header.VisiblePosition = 1
        UltraGridColumn32.Hidden = True
        Appearance225.TextHAlignAsString = "Center"
        Appearance225.TextVAlignAsString = "Middle"
        UltraGridColumn36.CellAppearance = Appearance225
        Appearance233.TextHAlignAsString = "Center"
        Appearance233.TextVAlignAsString = "Middle"
        UltraGridColumn36.Header.Appearance = Appearance233
        UltraGridColumn36.Header.Caption = "Available For Trading"
        UltraGridColumn36.Header.Editor = Nothing
        UltraGridColumn36.Header.VisiblePosition = 2
        UltraGridColumn36.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(157, 0)
        Appearance229.TextHAlignAsString = "Center"
        Appearance229.TextVAlignAsString = "Middle"
        UltraGridColumn37.CellAppearance = Appearance229
        Appearance230.TextHAlignAsString = "Center"
        Appearance230.TextVAlignAsString = "Middle"
        UltraGridColumn37.Header.Appearance = Appearance230
        UltraGridColumn37.Header.Caption = "GL Balance"
        UltraGridColumn37.Header.Editor = Nothing
        UltraGridColumn37.Header.VisiblePosition = 3
        UltraGridColumn37.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(138, 0)
        UltraGridColumn43.Header.Editor = Nothing
        UltraGridColumn43.Header.VisiblePosition = 4
        UltraGridColumn43.Hidden = True
        Appearance232.TextHAlignAsString = "Center"
        Appearance232.TextVAlignAsString = "Middle"
        UltraGridColumn44.CellAppearance = Appearance232
        Appearance235.TextHAlignAsString = "Center"
        Appearance235.TextVAlignAsString = "Middle"
        UltraGridColumn44.Header.Appearance = Appearance235
        UltraGridColumn44.Header.Caption = "Currency"
        UltraGridColumn44.Header.Editor = Nothing
        UltraGridColumn44.Header.VisiblePosition = 5
        UltraGridColumn44.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(55, 0)
        UltraGridColumn48.Header.Editor = Nothing
        UltraGridColumn48.Header.VisiblePosition = 6
        UltraGridColumn48.Hidden = True
        UltraGridColumn49.Header.Editor = Nothing
        UltraGridColumn49.Header.VisiblePosition = 7
        UltraGridColumn49.Hidden = True
        UltraGridColumn52.Header.Editor = Nothing
        UltraGridColumn52.Header.VisiblePosition = 8
        UltraGridColumn52.Hidden = True
        Appearance302.TextHAlignAsString = "Center"
        Appearance302.TextVAlignAsString = "Middle"
        UltraGridColumn58.CellAppearance = Appearance302
        UltraGridColumn58.Header.Caption = "Available Qty"
        UltraGridColumn58.Header.Editor = Nothing
        UltraGridColumn58.Header.VisiblePosition = 9
        UltraGridColumn58.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(132, 0)
        Appearance304.TextHAlignAsString = "Center"
        Appearance304.TextVAlignAsString = "Middle"
        UltraGridColumn85.CellAppearance = Appearance304
        UltraGridColumn85.Header.Caption = "Avg Cost"
        UltraGridColumn85.Header.Editor = Nothing
        UltraGridColumn85.Header.VisiblePosition = 10
        UltraGridColumn85.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(138, 0)
        Appearance306.TextHAlignAsString = "Center"
        Appearance306.TextVAlignAsString = "Middle"
        UltraGridColumn95.CellAppearance = Appearance306
        UltraGridColumn95.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn95.Header.Caption = "Max Spread"
        UltraGridColumn95.Header.Editor = Nothing
        UltraGridColumn95.Header.VisiblePosition = 11
        UltraGridColumn95.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(76, 0)
        Appearance308.TextHAlignAsString = "Center"
        Appearance308.TextVAlignAsString = "Middle"
        UltraGridColumn97.CellAppearance = Appearance308
        UltraGridColumn97.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn97.Header.Caption = "Min Order Value"
        UltraGridColumn97.Header.Editor = Nothing
        UltraGridColumn97.Header.VisiblePosition = 12
        Appearance310.TextHAlignAsString = "Center"
        Appearance310.TextVAlignAsString = "Middle"
        UltraGridColumn98.CellAppearance = Appearance310
        UltraGridColumn98.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn98.Header.Caption = "Max Qty Long"
        UltraGridColumn98.Header.Editor = Nothing
        UltraGridColumn98.Header.VisiblePosition = 13
        Appearance312.TextHAlignAsString = "Center"
        Appearance312.TextVAlignAsString = "Middle"
        UltraGridColumn108.CellAppearance = Appearance312
        UltraGridColumn108.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        UltraGridColumn108.Header.Caption = "Max Qty Short"
        UltraGridColumn108.Header.Editor = Nothing
        UltraGridColumn108.Header.VisiblePosition = 14
        UltraGridColumn108.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(218, 0)
        Appearance314.TextHAlignAsString = "Center"
        Appearance314.TextVAlignAsString = "Middle"
        UltraGridColumn109.CellAppearance = Appearance314
        UltraGridColumn109.Header.Caption = "D. Presence"
        UltraGridColumn109.Header.Editor = Nothing
        UltraGridColumn109.Header.VisiblePosition = 15
        Appearance316.TextHAlignAsString = "Center"
        Appearance316.TextVAlignAsString = "Middle"
        UltraGridColumn110.CellAppearance = Appearance316
        UltraGridColumn110.Header.Caption = "M. Presence"
        UltraGridColumn110.Header.Editor = Nothing
        UltraGridColumn110.Header.VisiblePosition = 16
        Appearance318.TextHAlignAsString = "Center"
        Appearance318.TextVAlignAsString = "Middle"
        UltraGridColumn111.CellAppearance = Appearance318
        UltraGridColumn111.Header.Caption = "D. Trade Val %"
        UltraGridColumn111.Header.Editor = Nothing
        UltraGridColumn111.Header.VisiblePosition = 17
        Appearance320.TextHAlignAsString = "Center"
        Appearance320.TextVAlignAsString = "Middle"
        UltraGridColumn112.CellAppearance = Appearance320
        UltraGridColumn112.Header.Caption = "M. Trade Val %"
        UltraGridColumn112.Header.Editor = Nothing
        UltraGridColumn112.Header.VisiblePosition = 18
        UltraGridColumn113.Header.Editor = Nothing
        UltraGridColumn113.Header.VisiblePosition = 19
        UltraGridColumn113.Hidden = True
        UltraGridColumn114.Header.Editor = Nothing
        UltraGridColumn114.Header.VisiblePosition = 20
        UltraGridColumn114.Hidden = True
        UltraGridColumn115.Header.Editor = Nothing
        UltraGridColumn115.Header.VisiblePosition = 21
        UltraGridColumn115.Hidden = True
        UltraGridColumn116.Header.Editor = Nothing
        UltraGridColumn116.Header.VisiblePosition = 22
        UltraGridColumn116.Hidden = True
        UltraGridBand11.Columns.AddRange(New Object() {UltraGridColumn14, UltraGridColumn32, UltraGridColumn36, UltraGridColumn37, UltraGridColumn43, UltraGridColumn44, UltraGridColumn48, UltraGridColumn49, UltraGridColumn52, UltraGridColumn58, UltraGridColumn85, UltraGridColumn95, UltraGridColumn97, UltraGridColumn98, UltraGridColumn108, UltraGridColumn109, UltraGridColumn110, UltraGridColumn111, UltraGridColumn112, UltraGridColumn113, UltraGridColumn114, UltraGridColumn115, UltraGridColumn116})
        UltraGridBand11.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand11)
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.DefaultSelectedBackColor = System.Drawing.Color.Transparent
        Me.UltraGrid1.DisplayLayout.DefaultSelectedForeColor = System.Drawing.Color.Black
        Appearance70.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance70.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance70.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance70.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance70
        Appearance71.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance71
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance80.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance80.BackColor2 = System.Drawing.SystemColors.Control
        Appearance80.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance80.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance80
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance81.BackColor = System.Drawing.SystemColors.Window
        Appearance81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance81
        Me.UltraGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup
        Me.UltraGrid1.DisplayLayout.Override.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        Appearance82.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance82
        Appearance83.BorderColor = System.Drawing.Color.Silver
        Appearance83.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance83
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.UltraGrid1.DisplayLayout.Override.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FullEditorDisplay
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance84.BackColor = System.Drawing.SystemColors.Control
        Appearance84.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance84.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance84.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance84.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance84
        Appearance85.TextHAlignAsString = "Center"
        Appearance85.TextVAlignAsString = "Middle"
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance85
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance87.BackColor = System.Drawing.SystemColors.Window
        Appearance87.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance87
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.UltraGrid1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Horizontal
        Me.UltraGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGrid1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(1251, 40)
        Me.UltraGrid1.TabIndex = 0
        Me.UltraGrid1.Text = "UltraGrid1"
        Me.UltraGrid1.UseAppStyling = False
        '
        'MMUserCashBindingSource
        '
        Me.MMUserCashBindingSource.DataSource = GetType(CYBENIX.MM_UserCash)
        '
        'FrmMarketMakingAlgoBindingSource
        '
        Me.FrmMarketMakingAlgoBindingSource.DataSource = GetType(CYBENIX.frmMarketMakingAlgo)
        '
        'PnlPositions
        '
        '
        'PnlPositions.ClientArea
        '
        Me.PnlPositions.ClientArea.Controls.Add(Me.PicStatus)
        Me.PnlPositions.ClientArea.Controls.Add(Me.txtSuggestSpread)
        Me.PnlPositions.ClientArea.Controls.Add(Me.UltraLabel3)
        Me.PnlPositions.ClientArea.Controls.Add(Me.BtnBidDown)
        Me.PnlPositions.ClientArea.Controls.Add(Me.BtnCancelOrders)
        Me.PnlPositions.ClientArea.Controls.Add(Me.UltraLabel4)
        Me.PnlPositions.ClientArea.Controls.Add(Me.BtnAskDown)
        Me.PnlPositions.ClientArea.Controls.Add(Me.BtnBidUp)
        Me.PnlPositions.ClientArea.Controls.Add(Me.BtnAskUp)
        Me.PnlPositions.ClientArea.Controls.Add(Me.txtMinSpread)
        Me.PnlPositions.ClientArea.Controls.Add(Me.txtSuggestedPrice)
        Me.PnlPositions.ClientArea.Controls.Add(Me.btnSuggestBid)
        Me.PnlPositions.ClientArea.Controls.Add(Me.BtnClacAskFromSpread)
        Me.PnlPositions.ClientArea.Controls.Add(Me.txtSuggestBid)
        Me.PnlPositions.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlPositions.Location = New System.Drawing.Point(0, 83)
        Me.PnlPositions.Name = "PnlPositions"
        Me.PnlPositions.Size = New System.Drawing.Size(1251, 31)
        Me.PnlPositions.TabIndex = 2
        Me.PnlPositions.UseAppStyling = False
        '
        'PicStatus
        '
        Appearance86.BorderColor = System.Drawing.Color.Transparent
        Me.PicStatus.Appearance = Appearance86
        Me.PicStatus.BorderShadowColor = System.Drawing.Color.Empty
        Me.PicStatus.Location = New System.Drawing.Point(1212, 5)
        Me.PicStatus.Name = "PicStatus"
        Me.PicStatus.Size = New System.Drawing.Size(25, 25)
        Me.PicStatus.TabIndex = 27
        Me.PicStatus.Visible = False
        '
        'CMnuMMTS
        '
        Me.CMnuMMTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetAsTabToolStripMenuItem})
        Me.CMnuMMTS.Name = "CMnuMMTS"
        Me.CMnuMMTS.Size = New System.Drawing.Size(168, 26)
        '
        'SetAsTabToolStripMenuItem
        '
        Me.SetAsTabToolStripMenuItem.Name = "SetAsTabToolStripMenuItem"
        Me.SetAsTabToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.SetAsTabToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SetAsTabToolStripMenuItem.Text = "Set As Tab"
        '
        'frmMarketMakingAlgo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1251, 501)
        Me.Controls.Add(Me.pnlControls)
        Me.Controls.Add(Me.PnlPositions)
        Me.Controls.Add(Me.pnlUserInfo)
        Me.Controls.Add(Me.pnlTickerBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMarketMakingAlgo"
        Me.Text = "Market Making Trade Station"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.pnlTickerBar.ClientArea.ResumeLayout(False)
        Me.pnlTickerBar.ResumeLayout(False)
        Me.pnlControls.ClientArea.ResumeLayout(False)
        Me.pnlControls.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.UltraPanel4.ClientArea.ResumeLayout(False)
        Me.UltraPanel4.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.iGridAsk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MMAskSideBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel3.ClientArea.ResumeLayout(False)
        Me.UltraPanel3.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.iGridBid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MMBidSideBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.UltraPanel2.ClientArea.ResumeLayout(False)
        Me.UltraPanel2.ClientArea.PerformLayout()
        Me.UltraPanel2.ResumeLayout(False)
        Me.UltraPanel5.ClientArea.ResumeLayout(False)
        Me.UltraPanel5.ClientArea.PerformLayout()
        Me.UltraPanel5.ResumeLayout(False)
        Me.pnlUserInfo.ClientArea.ResumeLayout(False)
        Me.pnlUserInfo.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MMUserCashBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrmMarketMakingAlgoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlPositions.ClientArea.ResumeLayout(False)
        Me.PnlPositions.ClientArea.PerformLayout()
        Me.PnlPositions.ResumeLayout(False)
        Me.CMnuMMTS.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
