Namespace CYBENIX
Partial Class frmConsol5
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance164 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsol5))
        Dim UltraGridBand33 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtAvailableForTrade", -1)
        Dim UltraGridColumn129 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencySymbol")
        Dim Appearance175 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn132 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserId")
        Dim UltraGridColumn133 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Type")
        Dim Appearance166 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn134 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencyDecimals")
        Dim UltraGridColumn135 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Amount")
        Dim Appearance177 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance

        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraGrid2 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DtAvailableForTradeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsObjectsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsObjects = New CYBENIX.DsObjects()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Holding = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowHideColmunsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DtNewPortfBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.SuperMDP1 = New MeldeTo.SuperMDP()
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Mdp1 = New MeldeTo.MDP()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.lnkPrintOrderDetails = New System.Windows.Forms.LinkLabel()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.IgroupConsole5 = New CYBENIX.Igroup()
        Me.UltraGridBagLayoutPanel7 = New Infragistics.Win.Misc.UltraGridBagLayoutPanel()
        Me.SymbolTextBox2 = New CYBENIX.SymbolTextBox()
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel()
        Me.CboOrderType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel()
        Me.CboOrderStatus = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.UczPositions1 = New CYBENIX.UCZPositions()
        Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UczCashCntrl1 = New CYBENIX.UCZCashCntrl()
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlPrice = New Infragistics.Win.Misc.UltraPanel()
        Me.txtLastPrice = New Infragistics.Win.Misc.UltraLabel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtVarince = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbopricetype = New System.Windows.Forms.ComboBox()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraPriceName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblpricesymbol = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraGrid3 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DtWatchlistDsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsWatchlist = New CYBENIX.DsWatchlist()
        Me.lblmsg = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraPanel2 = New Infragistics.Win.Misc.UltraPanel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.txtMargin = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblinitMargin = New Infragistics.Win.Misc.UltraLabel()
        Me.txtContract = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtmax = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cbValidity = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblcost = New System.Windows.Forms.Label()
        Me.lblLimitDown = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.LinkLabel()
        Me.cboDays = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.lblPrice = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLimitUP = New System.Windows.Forms.LinkLabel()
        Me.CkBasketOrder = New System.Windows.Forms.CheckBox()
        Me.lblSource = New Infragistics.Win.Misc.UltraLabel()
        Me.lblContract = New Infragistics.Win.Misc.UltraLabel()
        Me.txtqty = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPrice = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cboUsers = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblname1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtStopPrice = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblstop = New Infragistics.Win.Misc.UltraLabel()
        Me.chkMarketValue = New System.Windows.Forms.CheckBox()
        Me.Switch = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.txtmin = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.CboCustodian = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtUName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.RDsh = New System.Windows.Forms.RadioButton()
        Me.lblCom = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblmin = New Infragistics.Win.Misc.UltraLabel()
        Me.lblmax = New Infragistics.Win.Misc.UltraLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cboOrders = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.txtValue = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cmdSubmit = New Infragistics.Win.Misc.UltraButton()
        Me.lblSymbol = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSP = New Infragistics.Win.Misc.UltraLabel()
        Me.cboInst = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboOddlots = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.RdQty = New System.Windows.Forms.RadioButton()
        Me.lblValid = New Infragistics.Win.Misc.UltraLabel()
        Me.lblName = New Infragistics.Win.Misc.UltraLabel()
        Me.cbosub = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblSub = New Infragistics.Win.Misc.UltraLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LineWatchlist2 = New CYBENIX.LineWatchlist()
        Me.UltraTabControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.DtSymbolsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.bkFillWatchlist = New System.ComponentModel.BackgroundWorker()
        Me.BKUserFill = New System.ComponentModel.BackgroundWorker()
        Me.SellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreTradesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketDepthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DsCustodianBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsCustodian = New CYBENIX.DsCustodian()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblAviShares = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAvialableShares = New Infragistics.Win.Misc.UltraLabel()
        Me.cboAvForTrading = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboGroupG = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.DsGroupsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsNINs = New CYBENIX.DsNINs()
        Me.cboNIN = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.DsNinsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboPhone = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.DsPhoneBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.cboCnum = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.DsCnumberBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.brnFill = New System.Windows.Forms.Button()
        Me.cbSymbols = New CYBENIX.SymbolTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOrderStatus = New Infragistics.Win.Misc.UltraLabel()
        Me.lblTotalSell = New Infragistics.Win.Misc.UltraLabel()
        Me.lblTotalSellLabel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblTotalBuy = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraGridBagLayoutPanel6 = New Infragistics.Win.Misc.UltraGridBagLayoutPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.DtCustodiansBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraMessageBoxManager1 = New Infragistics.Win.UltraMessageBox.UltraMessageBoxManager(Me.components)
        Me.UltraPopupControlContainer1 = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.UltraGridBagLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.UltraPopupControlContainer2 = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtAvailableForTradeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.Holding, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.DtNewPortfBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.UltraTabPageControl8.SuspendLayout()
        CType(Me.UltraGridBagLayoutPanel7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGridBagLayoutPanel7.SuspendLayout()
        CType(Me.CboOrderType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboOrderStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.UltraTabPageControl10.SuspendLayout()
        Me.UltraTabPageControl9.SuspendLayout()
        Me.pnlPrice.ClientArea.SuspendLayout()
        Me.pnlPrice.SuspendLayout()
        CType(Me.txtVarince, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraPriceName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtWatchlistDsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsWatchlist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel2.ClientArea.SuspendLayout()
        Me.UltraPanel2.SuspendLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.txtMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContract, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtmax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbValidity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtqty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStopPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtmin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboCustodian, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOrders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboInst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOddlots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbosub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.UltraTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl2.SuspendLayout()
        CType(Me.DtSymbolsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsCustodianBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsCustodian, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.cboAvForTrading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboGroupG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsGroupsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsNINs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboNIN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsNinsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsPhoneBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCnum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsCnumberBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.UltraGridBagLayoutPanel6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGridBagLayoutPanel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.DtCustodiansBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGridBagLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGrid2)
        resources.ApplyResources(Me.UltraTabPageControl1, "UltraTabPageControl1")
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        '
        'UltraGrid2
        '
        Me.UltraGrid2.DataSource = Me.DtAvailableForTradeBindingSource
        Appearance164.BackColor = System.Drawing.SystemColors.Window
        Appearance164.BorderColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Appearance164, "Appearance1")
        Me.UltraGrid2.DisplayLayout.Appearance = Appearance164
        Me.UltraGrid2.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn129.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn129.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance175.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance175.FontData.Name = resources.GetString("resource.Name")
        UltraGridColumn129.Header.Appearance = Appearance175
        resources.ApplyResources(UltraGridColumn129.Header, "UltraGridColumn61.Header")
        UltraGridColumn129.Header.Editor = Nothing
        UltraGridColumn129.Header.VisiblePosition = 1
        UltraGridColumn129.MinWidth = 20
        UltraGridColumn129.Width = 122
        UltraGridColumn129.ForceApplyResources = "Header"
        UltraGridColumn132.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn132.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn132.Header.Editor = Nothing
        UltraGridColumn132.Header.VisiblePosition = 2
        UltraGridColumn132.Hidden = True
        UltraGridColumn132.Width = 45
        UltraGridColumn133.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn133.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance166.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        Appearance166.FontData.Name = resources.GetString("resource.Name1")
        UltraGridColumn133.Header.Appearance = Appearance166
        UltraGridColumn133.Header.Editor = Nothing
        UltraGridColumn133.Header.VisiblePosition = 0
        UltraGridColumn133.MinWidth = 30
        UltraGridColumn133.Width = 83
        resources.ApplyResources(UltraGridColumn133.Header, "UltraGridColumn63.Header")
        UltraGridColumn133.ForceApplyResources = "Header"
        UltraGridColumn134.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn134.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn134.Header, "UltraGridColumn64.Header")
        UltraGridColumn134.Header.Editor = Nothing
        UltraGridColumn134.Header.VisiblePosition = 3
        UltraGridColumn134.Hidden = True
        UltraGridColumn134.Width = 51
        UltraGridColumn134.ForceApplyResources = "Header"
        UltraGridColumn135.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn135.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance177.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        Appearance177.FontData.Name = resources.GetString("resource.Name2")
        UltraGridColumn135.Header.Appearance = Appearance177
        UltraGridColumn135.Header.Editor = Nothing
        UltraGridColumn135.Header.VisiblePosition = 4
        UltraGridColumn135.MinWidth = 90
        UltraGridColumn135.Width = 171
        resources.ApplyResources(UltraGridColumn135.Header, "UltraGridColumn65.Header")
        UltraGridColumn135.ForceApplyResources = "Header"
        UltraGridBand33.Columns.AddRange(New Object() {UltraGridColumn129, UltraGridColumn132, UltraGridColumn133, UltraGridColumn134, UltraGridColumn135})
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        UltraGridBand33.Override.RowAlternateAppearance = Appearance4
        Me.UltraGrid2.DisplayLayout.BandsSerializer.Add(UltraGridBand33)
        Me.UltraGrid2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance5.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.GroupByBox.Appearance = Appearance5
        Appearance34.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance34
        Me.UltraGrid2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance2.BackColor2 = System.Drawing.SystemColors.Control
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance2, "Appearance8")
        Me.UltraGrid2.DisplayLayout.GroupByBox.PromptAppearance = Appearance2
        Me.UltraGrid2.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance6.BackColor = System.Drawing.SystemColors.Window
        Appearance6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid2.DisplayLayout.Override.ActiveCellAppearance = Appearance6
        Appearance7.BackColor = System.Drawing.SystemColors.Highlight
        Appearance7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid2.DisplayLayout.Override.ActiveRowAppearance = Appearance7
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance8, "Appearance11")
        Me.UltraGrid2.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance3.BorderColor = System.Drawing.Color.Silver
        Appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid2.DisplayLayout.Override.CellAppearance = Appearance3
        Me.UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid2.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance9, "Appearance13")
        Me.UltraGrid2.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Me.UltraGrid2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Appearance10.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid2.DisplayLayout.Override.RowAppearance = Appearance10
        Me.UltraGrid2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance13.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Appearance13, "Appearance15")
        Me.UltraGrid2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance13
        Me.UltraGrid2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.UltraGrid2, "UltraGrid2")
        Me.UltraGrid2.Name = "UltraGrid2"
        Me.UltraGrid2.TabStop = False
        Me.UltraGrid2.UseAppStyling = False
        '
        'DtAvailableForTradeBindingSource
        '
        Me.DtAvailableForTradeBindingSource.DataMember = "DtAvailableForTrade"
        Me.DtAvailableForTradeBindingSource.DataSource = Me.DsObjectsBindingSource
        '
        'DsObjectsBindingSource
        '
        Me.DsObjectsBindingSource.DataSource = Me.DsObjects
        Me.DsObjectsBindingSource.Filter = ""
        Me.DsObjectsBindingSource.Position = 0
        '
        'DsObjects
        '
        Me.DsObjects.DataSetName = "DsObjects"
        Me.DsObjects.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.Holding)
        resources.ApplyResources(Me.UltraTabPageControl2, "UltraTabPageControl2")
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        '
        'Holding
        '
        Me.Holding.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Holding.DataSource = Me.DtNewPortfBindingSource
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Appearance14.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Holding.DisplayLayout.Appearance = Appearance14
        Me.Holding.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
End Namespace
