Namespace CYBENIX
Partial Class frmConsol4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsol4))
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtAvailableForTrade", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencySymbol")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserId")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Type")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencyDecimals")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Amount")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance234 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance235 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance236 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtNewPortf", -1)
        Dim UltraGridColumn460 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserId")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn461 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn462 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Market")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn463 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Curr")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn464 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Qty")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn465 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastPrice")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn466 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Change")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn467 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Pers")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn468 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TotalMarketValue")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn469 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AvgCost")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn470 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustodianID")
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn471 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubUserId")
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn472 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContractSize")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn473 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Reserved")
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn474 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Available")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn475 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustodianName")
        Dim UltraGridColumn476 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerID")
        Dim UltraGridColumn477 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TP")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn478 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TPQty")
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn479 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SL")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn480 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SLQTY")
        Dim UltraGridColumn481 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BEP")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn482 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastBid")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn483 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastAsk")
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn484 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastVolume")
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn485 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarginPaid")
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn486 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PL")
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn487 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PLPer")
        Dim UltraGridColumn488 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TotalCost")
        Dim UltraGridColumn489 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Desc")
        Dim UltraGridColumn490 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PendingQuantity")
        Dim UltraGridColumn491 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ActualCost")
        Dim UltraGridColumn492 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PendingQuantityBuy")
        Dim UltraGridColumn493 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PendingQuantitySell")
        Dim UltraGridColumn494 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AverageCostComm")
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DsNins", -1)
        Dim UltraGridColumn128 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserID")
        Dim UltraGridColumn129 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NinNumber")
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance1 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(CType(6, Infragistics.Win.ConditionOperator), "Active", True, GetType(String)), New Infragistics.Win.OperatorCondition(CType(6, Infragistics.Win.ConditionOperator), "Suspend", True, GetType(String)), New Infragistics.Win.OperatorCondition(CType(6, Infragistics.Win.ConditionOperator), "Suspended", True, GetType(String))}, New Infragistics.Win.Appearance() {Appearance56, Appearance57, Appearance58})
        Dim UltraGridColumn131 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Desc")
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance2 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(CType(6, Infragistics.Win.ConditionOperator), "AuthorizedPerson", False, GetType(String)), New Infragistics.Win.OperatorCondition(CType(6, Infragistics.Win.ConditionOperator), "POAExpiryDate", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "NoteForAuthorizedPerson", False, GetType(String))}, New Infragistics.Win.Appearance() {Appearance59, Appearance60, Appearance61})
        Dim UltraGridColumn130 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarketID")
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraGrid2 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ContextMnuBuyPower = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowHideColsBuyPowerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DtAvailableForTradeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsObjectsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsObjects = New CYBENIX.DsObjects()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Holding = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowHideColmunsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PositionResetLayoutToolStripItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DtNewPortfBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.SuperMDP1 = New MeldeTo.SuperMDP()
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Mdp1 = New MeldeTo.MDP()
        Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.PicJust4CursorLocation = New System.Windows.Forms.PictureBox()
        Me.UltraNins = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DsNinsBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsNINsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsNINs = New CYBENIX.DsNINs()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.lnkPrintOrderDetails = New System.Windows.Forms.LinkLabel()
        Me.lblmsg = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UltraTabPageControl12 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.SuperMDP2 = New MeldeTo.SuperMDP()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.iGPremium = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraDataSourcePremuim = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlTPSL = New Infragistics.Win.Misc.UltraPanel()
        Me.BtnTPSLRemove = New System.Windows.Forms.Button()
        Me.lblTPLimit = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSLLimit = New Infragistics.Win.Misc.UltraLabel()
        Me.ChkSLMKT = New System.Windows.Forms.CheckBox()
        Me.ChkTPMKT = New System.Windows.Forms.CheckBox()
        Me.txtSLLimit = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtTPLimit = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.BtnTPSLCancel = New System.Windows.Forms.Button()
        Me.btnTPSLOK = New System.Windows.Forms.Button()
        Me.txtSLValue = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblSL = New Infragistics.Win.Misc.UltraLabel()
        Me.txtTPValue = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblTP = New Infragistics.Win.Misc.UltraLabel()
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
        Me.UltraTabPageControl11 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.MenuHistoricalOrders = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExpandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UltraTabPageControl13 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlAddNotes = New Infragistics.Win.Misc.UltraPanel()
        Me.BtnClearNotes = New System.Windows.Forms.Button()
        Me.BtnCancelSaveNotes = New System.Windows.Forms.Button()
        Me.txtNotesToSend = New System.Windows.Forms.TextBox()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.BtnSaveNotesToSend = New System.Windows.Forms.Button()
        Me.LinkedUsersList = New Infragistics.Win.Misc.UltraPanel()
        Me.lblLinkedUsers = New Infragistics.Win.Misc.UltraLabel()
        Me.CboLinkedUsers = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.BtnLinkedCancel = New System.Windows.Forms.Button()
        Me.BtnSelectLinked = New System.Windows.Forms.Button()
        Me.InfoTabContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mItemCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ContextMenuChangeMode = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuSwitchToBuy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSwitchToSell = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuClearForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuForceRefreshCustomerOrders = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PicRefreshUser = New System.Windows.Forms.PictureBox()
        Me.LinkAddNotes = New System.Windows.Forms.LinkLabel()
        Me.lblUserID = New Infragistics.Win.Misc.UltraLabel()
        Me.lnkUserID = New System.Windows.Forms.LinkLabel()
        Me.PicUserInfo = New System.Windows.Forms.PictureBox()
        Me.ChkLblSymbolFilter = New System.Windows.Forms.CheckBox()
        Me.LinkQuickAction = New System.Windows.Forms.LinkLabel()
        Me.txtMargin = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtContract = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblContractSize = New Infragistics.Win.Misc.UltraLabel()
        Me.lblMarginValue = New Infragistics.Win.Misc.UltraLabel()
        Me.PicUserComments = New System.Windows.Forms.PictureBox()
        Me.txtPrice = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cbosub = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.DtSubUserDataTableBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtNINID = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblshownin = New Infragistics.Win.Misc.UltraLabel()
        Me.lblTPSLDetails = New System.Windows.Forms.LinkLabel()
        Me.chkTPSL = New System.Windows.Forms.CheckBox()
        Me.lblinitMargin = New Infragistics.Win.Misc.UltraLabel()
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
        Me.cboUsers = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblname1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtStopPrice = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblstop = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.chkMarketValue = New System.Windows.Forms.CheckBox()
        Me.Switch = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.txtmin = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.CboCustodian = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.lblCustodian = New Infragistics.Win.Misc.UltraLabel()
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
        Me.lblSub = New Infragistics.Win.Misc.UltraLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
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
        Me.CMenuBuyWithAllValue = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemBuyWithAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.DtCustodiansBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraMessageBoxManager1 = New Infragistics.Win.UltraMessageBox.UltraMessageBoxManager(Me.components)
        Me.UltraPopupControlContainer1 = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.UltraPopupControlContainer3 = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraPopupControlContainer4 = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.UltraPopupControlContainer5 = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.UczPositions1 = New CYBENIX.UCZPositions()
        Me.UczCashCntrl1 = New CYBENIX.UCZCashCntrl()
        Me.TimeControl1 = New CYBENIX.timeControl()
        Me.cbSymbols = New CYBENIX.SymbolTextBox()
        Me.UltraPopupControlContainer2 = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMnuBuyPower.SuspendLayout()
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
        Me.UltraTabPageControl10.SuspendLayout()
        CType(Me.PicJust4CursorLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraNins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsNinsBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsNINsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsNINs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.UltraTabPageControl12.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.iGPremium, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSourcePremuim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.UltraTabPageControl9.SuspendLayout()
        Me.pnlTPSL.ClientArea.SuspendLayout()
        Me.pnlTPSL.SuspendLayout()
        CType(Me.txtSLLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTPLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSLValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTPValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPrice.ClientArea.SuspendLayout()
        Me.pnlPrice.SuspendLayout()
        CType(Me.txtVarince, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraPriceName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtWatchlistDsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsWatchlist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl11.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.MenuHistoricalOrders.SuspendLayout()
        Me.UltraTabPageControl13.SuspendLayout()
        Me.pnlAddNotes.ClientArea.SuspendLayout()
        Me.pnlAddNotes.SuspendLayout()
        Me.LinkedUsersList.ClientArea.SuspendLayout()
        Me.LinkedUsersList.SuspendLayout()
        CType(Me.CboLinkedUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InfoTabContextMenu.SuspendLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ContextMenuChangeMode.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PicRefreshUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicUserInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContract, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicUserComments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbosub, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtSubUserDataTableBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNINID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtmax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbValidity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtqty, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel2.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl2.SuspendLayout()
        CType(Me.DtSymbolsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsCustodianBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsCustodian, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMenuBuyWithAllValue.SuspendLayout()
        CType(Me.DtCustodiansBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.UltraGrid2.ContextMenuStrip = Me.ContextMnuBuyPower
        Me.UltraGrid2.DataSource = Me.DtAvailableForTradeBindingSource
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Appearance1, "Appearance1")
        Me.UltraGrid2.DisplayLayout.Appearance = Appearance1
        Me.UltraGrid2.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance2.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance2.FontData.Name = resources.GetString("resource.Name")
        resources.ApplyResources(Appearance2, "Appearance2")
        UltraGridColumn1.Header.Appearance = Appearance2
        resources.ApplyResources(UltraGridColumn1.Header, "UltraGridColumn1.Header")
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 1
        UltraGridColumn1.MinWidth = 20
        UltraGridColumn1.Width = 179
        UltraGridColumn1.ForceApplyResources = "Header"
        UltraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 2
        UltraGridColumn2.Hidden = True
        UltraGridColumn2.Width = 45
        UltraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance3.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        Appearance3.FontData.Name = resources.GetString("resource.Name1")
        resources.ApplyResources(Appearance3, "Appearance3")
        UltraGridColumn3.Header.Appearance = Appearance3
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.VisiblePosition = 0
        UltraGridColumn3.Hidden = True
        UltraGridColumn3.MinWidth = 30
        UltraGridColumn3.Width = 87
        resources.ApplyResources(UltraGridColumn3.Header, "UltraGridColumn3.Header")
        UltraGridColumn3.ForceApplyResources = "Header"
        UltraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Hidden = True
        UltraGridColumn4.Width = 51
        resources.ApplyResources(UltraGridColumn4.Header, "UltraGridColumn4.Header")
        UltraGridColumn4.ForceApplyResources = "Header"
        UltraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance4.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        Appearance4.FontData.Name = resources.GetString("resource.Name2")
        resources.ApplyResources(Appearance4, "Appearance4")
        UltraGridColumn5.Header.Appearance = Appearance4
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.MinWidth = 90
        UltraGridColumn5.Width = 201
        resources.ApplyResources(UltraGridColumn5.Header, "UltraGridColumn5.Header")
        UltraGridColumn5.ForceApplyResources = "Header"
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5})
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Appearance5, "Appearance5")
        UltraGridBand1.Override.RowAlternateAppearance = Appearance5
        Me.UltraGrid2.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.UltraGrid2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance6.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance6.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance6, "Appearance6")
        Me.UltraGrid2.DisplayLayout.GroupByBox.Appearance = Appearance6
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance7, "Appearance7")
        Me.UltraGrid2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance7
        Me.UltraGrid2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance8.BackColor2 = System.Drawing.SystemColors.Control
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance8, "Appearance8")
        Me.UltraGrid2.DisplayLayout.GroupByBox.PromptAppearance = Appearance8
        Me.UltraGrid2.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Appearance9.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Appearance9, "Appearance9")
        Me.UltraGrid2.DisplayLayout.Override.ActiveCellAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.SystemColors.Highlight
        Appearance10.ForeColor = System.Drawing.SystemColors.HighlightText
        resources.ApplyResources(Appearance10, "Appearance10")
        Me.UltraGrid2.DisplayLayout.Override.ActiveRowAppearance = Appearance10
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance11, "Appearance11")
        Me.UltraGrid2.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Appearance12.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance12, "Appearance12")
        Appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid2.DisplayLayout.Override.CellAppearance = Appearance12
        Me.UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid2.DisplayLayout.Override.CellPadding = 0
        Appearance234.BackColor = System.Drawing.SystemColors.Control
        Appearance234.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance234.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance234.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance234.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance234, "Appearance234")
        Me.UltraGrid2.DisplayLayout.Override.GroupByRowAppearance = Appearance234
        Me.UltraGrid2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance235.BackColor = System.Drawing.SystemColors.Window
        Appearance235.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance235, "Appearance235")
        Me.UltraGrid2.DisplayLayout.Override.RowAppearance = Appearance235
        Me.UltraGrid2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance236.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Appearance236, "Appearance236")
        Me.UltraGrid2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance236
        Me.UltraGrid2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.UltraGrid2, "UltraGrid2")
        Me.UltraGrid2.Name = "UltraGrid2"
        Me.UltraGrid2.TabStop = False
        Me.UltraGrid2.UseAppStyling = False
        Me.UltraGrid2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ContextMnuBuyPower
        '
        Me.ContextMnuBuyPower.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowHideColsBuyPowerToolStripMenuItem1})
        Me.ContextMnuBuyPower.Name = "ContextMnuHolding"
        resources.ApplyResources(Me.ContextMnuBuyPower, "ContextMnuBuyPower")
        '
        'ShowHideColsBuyPowerToolStripMenuItem1
        '
        Me.ShowHideColsBuyPowerToolStripMenuItem1.Name = "ShowHideColsBuyPowerToolStripMenuItem1"
        resources.ApplyResources(Me.ShowHideColsBuyPowerToolStripMenuItem1, "ShowHideColsBuyPowerToolStripMenuItem1")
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
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.BorderColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Appearance13, "Appearance13")
        Me.Holding.DisplayLayout.Appearance = Appearance13
        Me.Holding.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn460.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn460.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance14.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance14, "Appearance14")
        UltraGridColumn460.Header.Appearance = Appearance14
        UltraGridColumn460.Header.Editor = Nothing
        UltraGridColumn460.Header.VisiblePosition = 0
        UltraGridColumn460.Hidden = True
        UltraGridColumn460.Width = 20
        UltraGridColumn461.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance15.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance15, "Appearance15")
        UltraGridColumn461.Header.Appearance = Appearance15
        UltraGridColumn461.Header.Editor = Nothing
        UltraGridColumn461.Header.VisiblePosition = 1
        UltraGridColumn461.Width = 120
        UltraGridColumn462.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance16.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance16, "Appearance16")
        UltraGridColumn462.Header.Appearance = Appearance16
        UltraGridColumn462.Header.Editor = Nothing
        UltraGridColumn462.Header.VisiblePosition = 2
        UltraGridColumn462.Hidden = True
        UltraGridColumn462.Width = 24
        UltraGridColumn463.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance17.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance17, "Appearance17")
        UltraGridColumn463.Header.Appearance = Appearance17
        resources.ApplyResources(UltraGridColumn463.Header, "UltraGridColumn60.Header")
        UltraGridColumn463.Header.Editor = Nothing
        UltraGridColumn463.Header.VisiblePosition = 3
        UltraGridColumn463.Hidden = True
        UltraGridColumn463.Width = 32
        UltraGridColumn463.ForceApplyResources = "Header"
        UltraGridColumn464.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance18.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance18, "Appearance18")
        UltraGridColumn464.Header.Appearance = Appearance18
        UltraGridColumn464.Header.Editor = Nothing
        UltraGridColumn464.Header.VisiblePosition = 7
        UltraGridColumn464.Width = 142
        resources.ApplyResources(UltraGridColumn464, "UltraGridColumn61")
        UltraGridColumn464.ForceApplyResources = ""
        resources.ApplyResources(Appearance19, "Appearance19")
        UltraGridColumn465.CellAppearance = Appearance19
        UltraGridColumn465.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn465.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance20.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance20, "Appearance20")
        UltraGridColumn465.Header.Appearance = Appearance20
        resources.ApplyResources(UltraGridColumn465.Header, "UltraGridColumn62.Header")
        UltraGridColumn465.Header.Editor = Nothing
        UltraGridColumn465.Header.VisiblePosition = 8
        UltraGridColumn465.Hidden = True
        UltraGridColumn465.Width = 30
        UltraGridColumn465.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance21, "Appearance21")
        UltraGridColumn466.CellAppearance = Appearance21
        UltraGridColumn466.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn466.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance22.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance22, "Appearance22")
        UltraGridColumn466.Header.Appearance = Appearance22
        UltraGridColumn466.Header.Editor = Nothing
        UltraGridColumn466.Header.VisiblePosition = 9
        UltraGridColumn466.Hidden = True
        UltraGridColumn466.Width = 37
        resources.ApplyResources(Appearance23, "Appearance23")
        UltraGridColumn467.CellAppearance = Appearance23
        UltraGridColumn467.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn467.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance24.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance24, "Appearance24")
        UltraGridColumn467.Header.Appearance = Appearance24
        UltraGridColumn467.Header.Editor = Nothing
        UltraGridColumn467.Header.VisiblePosition = 10
        UltraGridColumn467.Hidden = True
        UltraGridColumn467.Width = 42
        resources.ApplyResources(Appearance25, "Appearance25")
        UltraGridColumn468.CellAppearance = Appearance25
        UltraGridColumn468.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn468.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance26.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance26, "Appearance26")
        UltraGridColumn468.Header.Appearance = Appearance26
        UltraGridColumn468.Header.Editor = Nothing
        UltraGridColumn468.Header.VisiblePosition = 11
        UltraGridColumn468.Hidden = True
        UltraGridColumn468.Width = 59
        resources.ApplyResources(UltraGridColumn468.Header, "UltraGridColumn65.Header")
        UltraGridColumn468.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance27, "Appearance27")
        UltraGridColumn469.CellAppearance = Appearance27
        UltraGridColumn469.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance28.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance28, "Appearance28")
        UltraGridColumn469.Header.Appearance = Appearance28
        UltraGridColumn469.Header.Editor = Nothing
        UltraGridColumn469.Header.VisiblePosition = 12
        UltraGridColumn469.Hidden = True
        UltraGridColumn469.Width = 57
        resources.ApplyResources(UltraGridColumn469.Header, "UltraGridColumn86.Header")
        UltraGridColumn469.ForceApplyResources = "Header"
        UltraGridColumn470.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn470.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance29.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance29, "Appearance29")
        UltraGridColumn470.Header.Appearance = Appearance29
        UltraGridColumn470.Header.Editor = Nothing
        UltraGridColumn470.Header.VisiblePosition = 4
        UltraGridColumn470.Hidden = True
        UltraGridColumn470.Width = 40
        resources.ApplyResources(UltraGridColumn470.Header, "UltraGridColumn87.Header")
        UltraGridColumn470.ForceApplyResources = "Header"
        UltraGridColumn471.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance30.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance30, "Appearance30")
        UltraGridColumn471.Header.Appearance = Appearance30
        resources.ApplyResources(UltraGridColumn471.Header, "UltraGridColumn88.Header")
        UltraGridColumn471.Header.Editor = Nothing
        UltraGridColumn471.Header.VisiblePosition = 15
        UltraGridColumn471.Hidden = True
        UltraGridColumn471.Width = 67
        UltraGridColumn471.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance31, "Appearance31")
        UltraGridColumn472.CellAppearance = Appearance31
        UltraGridColumn472.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn472.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance32.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance32, "Appearance32")
        UltraGridColumn472.Header.Appearance = Appearance32
        UltraGridColumn472.Header.Editor = Nothing
        UltraGridColumn472.Header.VisiblePosition = 13
        UltraGridColumn472.Hidden = True
        UltraGridColumn472.Width = 65
        resources.ApplyResources(UltraGridColumn472.Header, "UltraGridColumn89.Header")
        UltraGridColumn472.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance33, "Appearance33")
        UltraGridColumn473.CellAppearance = Appearance33
        UltraGridColumn473.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn473.Header.Editor = Nothing
        UltraGridColumn473.Header.VisiblePosition = 14
        UltraGridColumn473.Width = 118
        resources.ApplyResources(UltraGridColumn473.Header, "UltraGridColumn90.Header")
        UltraGridColumn473.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance34, "Appearance34")
        UltraGridColumn474.CellAppearance = Appearance34
        UltraGridColumn474.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn474.Header.Editor = Nothing
        UltraGridColumn474.Header.VisiblePosition = 6
        UltraGridColumn474.Hidden = True
        UltraGridColumn474.Width = 73
        resources.ApplyResources(UltraGridColumn474.Header, "UltraGridColumn91.Header")
        UltraGridColumn474.ForceApplyResources = "Header"
        UltraGridColumn475.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn475.Header.Editor = Nothing
        UltraGridColumn475.Header.VisiblePosition = 5
        UltraGridColumn475.Hidden = True
        UltraGridColumn475.Width = 44
        resources.ApplyResources(UltraGridColumn475.Header, "UltraGridColumn92.Header")
        UltraGridColumn475.ForceApplyResources = "Header"
        UltraGridColumn476.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn476.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn476.Header.Editor = Nothing
        UltraGridColumn476.Header.VisiblePosition = 16
        UltraGridColumn476.Hidden = True
        UltraGridColumn476.Width = 69
        resources.ApplyResources(Appearance35, "Appearance35")
        UltraGridColumn477.CellAppearance = Appearance35
        UltraGridColumn477.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn477.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn477.Header.Editor = Nothing
        UltraGridColumn477.Header.VisiblePosition = 17
        UltraGridColumn477.Hidden = True
        UltraGridColumn477.Width = 38
        resources.ApplyResources(Appearance36, "Appearance36")
        UltraGridColumn478.CellAppearance = Appearance36
        UltraGridColumn478.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn478.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn478.Header.Editor = Nothing
        UltraGridColumn478.Header.VisiblePosition = 18
        UltraGridColumn478.Hidden = True
        UltraGridColumn478.Width = 38
        resources.ApplyResources(UltraGridColumn478.Header, "UltraGridColumn95.Header")
        UltraGridColumn478.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance37, "Appearance37")
        UltraGridColumn479.CellAppearance = Appearance37
        UltraGridColumn479.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn479.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn479.Header.Editor = Nothing
        UltraGridColumn479.Header.VisiblePosition = 19
        UltraGridColumn479.Hidden = True
        UltraGridColumn479.Width = 38
        UltraGridColumn480.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn480.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn480.Header.Editor = Nothing
        UltraGridColumn480.Header.VisiblePosition = 20
        UltraGridColumn480.Hidden = True
        UltraGridColumn480.Width = 38
        resources.ApplyResources(UltraGridColumn480.Header, "UltraGridColumn97.Header")
        UltraGridColumn480.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance38, "Appearance38")
        UltraGridColumn481.CellAppearance = Appearance38
        UltraGridColumn481.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn481.Header.Editor = Nothing
        UltraGridColumn481.Header.VisiblePosition = 21
        UltraGridColumn481.Hidden = True
        UltraGridColumn481.Width = 36
        resources.ApplyResources(Appearance39, "Appearance39")
        UltraGridColumn482.CellAppearance = Appearance39
        UltraGridColumn482.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn482.Header.Editor = Nothing
        UltraGridColumn482.Header.VisiblePosition = 22
        UltraGridColumn482.Hidden = True
        UltraGridColumn482.Width = 32
        resources.ApplyResources(UltraGridColumn482.Header, "UltraGridColumn99.Header")
        UltraGridColumn482.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance40, "Appearance40")
        UltraGridColumn483.CellAppearance = Appearance40
        UltraGridColumn483.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn483.Header.Editor = Nothing
        UltraGridColumn483.Header.VisiblePosition = 23
        UltraGridColumn483.Hidden = True
        UltraGridColumn483.Width = 32
        resources.ApplyResources(UltraGridColumn483.Header, "UltraGridColumn100.Header")
        UltraGridColumn483.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance41, "Appearance41")
        UltraGridColumn484.CellAppearance = Appearance41
        UltraGridColumn484.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn484.Header.Editor = Nothing
        UltraGridColumn484.Header.VisiblePosition = 24
        UltraGridColumn484.Hidden = True
        UltraGridColumn484.Width = 32
        resources.ApplyResources(UltraGridColumn484.Header, "UltraGridColumn101.Header")
        UltraGridColumn484.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance42, "Appearance42")
        UltraGridColumn485.CellAppearance = Appearance42
        UltraGridColumn485.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn485.Header.Editor = Nothing
        UltraGridColumn485.Header.VisiblePosition = 25
        UltraGridColumn485.Hidden = True
        UltraGridColumn485.Width = 32
        resources.ApplyResources(UltraGridColumn485.Header, "UltraGridColumn102.Header")
        UltraGridColumn485.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance43, "Appearance43")
        UltraGridColumn486.CellAppearance = Appearance43
        UltraGridColumn486.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn486.Header.Editor = Nothing
        UltraGridColumn486.Header.VisiblePosition = 26
        UltraGridColumn486.Hidden = True
        UltraGridColumn486.Width = 32
        UltraGridColumn487.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn487.Header.Editor = Nothing
        UltraGridColumn487.Header.VisiblePosition = 27
        UltraGridColumn487.Hidden = True
        UltraGridColumn487.Width = 32
        resources.ApplyResources(UltraGridColumn487.Header, "UltraGridColumn104.Header")
        UltraGridColumn487.ForceApplyResources = "Header"
        UltraGridColumn488.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn488.Header.Editor = Nothing
        UltraGridColumn488.Header.VisiblePosition = 28
        UltraGridColumn488.Hidden = True
        UltraGridColumn488.Width = 32
        resources.ApplyResources(UltraGridColumn488.Header, "UltraGridColumn105.Header")
        UltraGridColumn488.ForceApplyResources = "Header"
        UltraGridColumn489.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn489.Header.Editor = Nothing
        UltraGridColumn489.Header.VisiblePosition = 29
        UltraGridColumn489.Hidden = True
        UltraGridColumn489.Width = 32
        UltraGridColumn490.Header.Editor = Nothing
        UltraGridColumn490.Header.VisiblePosition = 30
        UltraGridColumn490.Hidden = True
        UltraGridColumn490.Width = 68
        UltraGridColumn491.Header.Editor = Nothing
        UltraGridColumn491.Header.VisiblePosition = 31
        UltraGridColumn491.Hidden = True
        UltraGridColumn491.Width = 62
        UltraGridColumn492.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn492.Header.Editor = Nothing
        UltraGridColumn492.Header.VisiblePosition = 32
        UltraGridColumn492.Hidden = True
        UltraGridColumn492.Width = 75
        UltraGridColumn493.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn493.Header.Editor = Nothing
        UltraGridColumn493.Header.VisiblePosition = 33
        UltraGridColumn493.Hidden = True
        UltraGridColumn493.Width = 74
        resources.ApplyResources(Appearance44, "Appearance44")
        UltraGridColumn494.CellAppearance = Appearance44
        UltraGridColumn494.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance45, "Appearance45")
        UltraGridColumn494.Header.Appearance = Appearance45
        resources.ApplyResources(UltraGridColumn494.Header, "UltraGridColumn126.Header")
        UltraGridColumn494.Header.Editor = Nothing
        UltraGridColumn494.Header.VisiblePosition = 34
        UltraGridColumn494.Hidden = True
        UltraGridColumn494.Width = 73
        UltraGridColumn494.ForceApplyResources = "Header"
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn460, UltraGridColumn461, UltraGridColumn462, UltraGridColumn463, UltraGridColumn464, UltraGridColumn465, UltraGridColumn466, UltraGridColumn467, UltraGridColumn468, UltraGridColumn469, UltraGridColumn470, UltraGridColumn471, UltraGridColumn472, UltraGridColumn473, UltraGridColumn474, UltraGridColumn475, UltraGridColumn476, UltraGridColumn477, UltraGridColumn478, UltraGridColumn479, UltraGridColumn480, UltraGridColumn481, UltraGridColumn482, UltraGridColumn483, UltraGridColumn484, UltraGridColumn485, UltraGridColumn486, UltraGridColumn487, UltraGridColumn488, UltraGridColumn489, UltraGridColumn490, UltraGridColumn491, UltraGridColumn492, UltraGridColumn493, UltraGridColumn494})
        Appearance46.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Appearance46, "Appearance46")
        UltraGridBand2.Override.RowAlternateAppearance = Appearance46
        Me.Holding.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.Holding.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.Holding.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance47.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance47.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance47.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance47, "Appearance47")
        Me.Holding.DisplayLayout.GroupByBox.Appearance = Appearance47
        Appearance48.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance48, "Appearance48")
        Me.Holding.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance48
        Me.Holding.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance49.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance49.BackColor2 = System.Drawing.SystemColors.Control
        Appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance49.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance49, "Appearance49")
        Me.Holding.DisplayLayout.GroupByBox.PromptAppearance = Appearance49
        Me.Holding.DisplayLayout.MaxColScrollRegions = 1
        Me.Holding.DisplayLayout.MaxRowScrollRegions = 1
        Me.Holding.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.Holding.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance50.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance50, "Appearance50")
        Me.Holding.DisplayLayout.Override.CardAreaAppearance = Appearance50
        Appearance51.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance51, "Appearance51")
        Appearance51.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Holding.DisplayLayout.Override.CellAppearance = Appearance51
        Me.Holding.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.Holding.DisplayLayout.Override.CellPadding = 0
        Appearance52.BackColor = System.Drawing.SystemColors.Control
        Appearance52.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance52.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance52.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance52.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance52, "Appearance52")
        Me.Holding.DisplayLayout.Override.GroupByRowAppearance = Appearance52
        Me.Holding.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.Holding.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance53.BackColor = System.Drawing.SystemColors.Window
        Appearance53.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance53, "Appearance53")
        Me.Holding.DisplayLayout.Override.RowAppearance = Appearance53
        Me.Holding.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance54.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Appearance54, "Appearance54")
        Me.Holding.DisplayLayout.Override.TemplateAddRowAppearance = Appearance54
        Me.Holding.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Holding.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.Holding, "Holding")
        Me.Holding.Name = "Holding"
        Me.Holding.TabStop = False
        Me.Holding.UseAppStyling = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowHideColmunsToolStripMenuItem, Me.PositionResetLayoutToolStripItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
        '
        'ShowHideColmunsToolStripMenuItem
        '
        Me.ShowHideColmunsToolStripMenuItem.Name = "ShowHideColmunsToolStripMenuItem"
        resources.ApplyResources(Me.ShowHideColmunsToolStripMenuItem, "ShowHideColmunsToolStripMenuItem")
        '
        'PositionResetLayoutToolStripItem
        '
        Me.PositionResetLayoutToolStripItem.Name = "PositionResetLayoutToolStripItem"
        resources.ApplyResources(Me.PositionResetLayoutToolStripItem, "PositionResetLayoutToolStripItem")
        '
        'DtNewPortfBindingSource
        '
        Me.DtNewPortfBindingSource.DataMember = "DtNewPortf"
        Me.DtNewPortfBindingSource.DataSource = Me.DsObjectsBindingSource
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.UltraTabPageControl5, "UltraTabPageControl5")
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.SuperMDP1)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'SuperMDP1
        '
        resources.ApplyResources(Me.SuperMDP1, "SuperMDP1")
        Me.SuperMDP1.Name = "SuperMDP1"
        Me.SuperMDP1.TabStop = False
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.Mdp1)
        resources.ApplyResources(Me.UltraTabPageControl6, "UltraTabPageControl6")
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        '
        'Mdp1
        '
        resources.ApplyResources(Me.Mdp1, "Mdp1")
        Me.Mdp1.Name = "Mdp1"
        '
        'UltraTabPageControl10
        '
        Me.UltraTabPageControl10.Controls.Add(Me.PicJust4CursorLocation)
        Me.UltraTabPageControl10.Controls.Add(Me.UltraNins)
        resources.ApplyResources(Me.UltraTabPageControl10, "UltraTabPageControl10")
        Me.UltraTabPageControl10.Name = "UltraTabPageControl10"
        '
        'PicJust4CursorLocation
        '
        Me.PicJust4CursorLocation.Image = My.Resources.Resources.circle_green
        resources.ApplyResources(Me.PicJust4CursorLocation, "PicJust4CursorLocation")
        Me.PicJust4CursorLocation.Name = "PicJust4CursorLocation"
        Me.PicJust4CursorLocation.TabStop = False
        '
        'UltraNins
        '
        Me.UltraNins.DataSource = Me.DsNinsBindingSource1
        Appearance55.BackColor = System.Drawing.SystemColors.Window
        Appearance55.BorderColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Appearance55, "Appearance55")
        Me.UltraNins.DisplayLayout.Appearance = Appearance55
        Me.UltraNins.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn128.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn128.Header.Editor = Nothing
        UltraGridColumn128.Header.VisiblePosition = 0
        UltraGridColumn128.Hidden = True
        UltraGridColumn128.Width = 95
        UltraGridColumn129.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn129.Header, "UltraGridColumn128.Header")
        UltraGridColumn129.Header.Editor = Nothing
        UltraGridColumn129.Header.VisiblePosition = 2
        Appearance56.BackColor2 = System.Drawing.Color.Transparent
        Appearance56.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance56.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        Appearance56.ForeColor = System.Drawing.Color.Green
        resources.ApplyResources(Appearance56, "Appearance56")
        Appearance57.BackColor2 = System.Drawing.Color.Transparent
        Appearance57.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance57.FontData.BoldAsString = resources.GetString("resource.BoldAsString4")
        Appearance57.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Appearance57, "Appearance57")
        Appearance58.BackColor2 = System.Drawing.Color.Transparent
        Appearance58.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance58.FontData.BoldAsString = resources.GetString("resource.BoldAsString5")
        Appearance58.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Appearance58, "Appearance58")
        UltraGridColumn129.ValueBasedAppearance = ConditionValueAppearance1
        UltraGridColumn129.Width = 270
        UltraGridColumn129.ForceApplyResources = "Header"
        UltraGridColumn131.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn131.Header, "UltraGridColumn129.Header")
        UltraGridColumn131.Header.Editor = Nothing
        UltraGridColumn131.Header.VisiblePosition = 1
        Appearance59.BackColor = System.Drawing.Color.Red
        Appearance59.BackColor2 = System.Drawing.Color.Transparent
        Appearance59.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance60.BackColor = System.Drawing.Color.Red
        Appearance60.BackColor2 = System.Drawing.Color.Transparent
        Appearance60.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance61.BackColor = System.Drawing.Color.Red
        Appearance61.BackColor2 = System.Drawing.Color.Transparent
        Appearance61.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        UltraGridColumn131.ValueBasedAppearance = ConditionValueAppearance2
        UltraGridColumn131.Width = 110
        UltraGridColumn131.ForceApplyResources = "Header"
        UltraGridColumn130.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn130.Header.Editor = Nothing
        UltraGridColumn130.Header.VisiblePosition = 3
        UltraGridColumn130.Hidden = True
        UltraGridColumn130.Width = 126
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn128, UltraGridColumn129, UltraGridColumn131, UltraGridColumn130})
        Me.UltraNins.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
End Namespace
