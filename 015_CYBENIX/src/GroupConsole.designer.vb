Namespace CYBENIX
Partial Class GroupConsole
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("GroupMember", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserID")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("GroupID")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullName")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CashHolding")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("GroupTickerHolding", -1)
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserID")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("GroupID")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullName")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Quantity")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MSG")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GroupConsole))
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MSG")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand4 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraScrollBarLook2 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand5 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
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
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraScrollBarLook3 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.SuperMDP1 = New MeldeTo.SuperMDP()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Mdp1 = New MeldeTo.MDP()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GMembersGrid = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GTickersHoldingsGrid = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.chkclear = New System.Windows.Forms.CheckBox()
        Me.chkMarketValue = New System.Windows.Forms.CheckBox()
        Me.cmdSubmit = New System.Windows.Forms.Button()
        Me.cbSymbolsold = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboDays = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Switch = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.chkConfirm = New System.Windows.Forms.CheckBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.cboInst = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboUsers = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.DsCustodian = New CYBENIX.DsCustodian()
        Me.DsCustodianBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DtCustodiansBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CboCustodian = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.RdQty = New System.Windows.Forms.RadioButton()
        Me.RdHolding = New System.Windows.Forms.RadioButton()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.cbValidity = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblValid = New Infragistics.Win.Misc.UltraLabel()
        Me.lblPrice = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSymbolInfo = New Infragistics.Win.Misc.UltraLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblNote = New Infragistics.Win.Misc.UltraLabel()
        Me.txtUName = New Demo.PlaceholderTextBox()
        Me.txtPrice2 = New System.Windows.Forms.TextBox()
        Me.txtPercent2 = New System.Windows.Forms.TextBox()
        Me.txtQty2 = New System.Windows.Forms.TextBox()
        Me.txtSLValue = New System.Windows.Forms.TextBox()
        Me.txtTPValue = New System.Windows.Forms.TextBox()
        Me.lblSL = New Infragistics.Win.Misc.UltraLabel()
        Me.lblTP = New Infragistics.Win.Misc.UltraLabel()
        Me.ChkSLMKT = New System.Windows.Forms.CheckBox()
        Me.txtSLLimit = New System.Windows.Forms.TextBox()
        Me.txtTPLimit = New System.Windows.Forms.TextBox()
        Me.ChkTPMKT = New System.Windows.Forms.CheckBox()
        Me.lblSLLimit = New Infragistics.Win.Misc.UltraLabel()
        Me.lblTPLimit = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupMemberBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupTickerHoldingBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbSymbols = New CYBENIX.SymbolTextBox()
        Me.TickerRow21 = New TickerRow4()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.GMembersGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.GTickersHoldingsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSymbolsold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboInst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsCustodian, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsCustodianBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtCustodiansBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboCustodian, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.cbValidity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupMemberBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupTickerHoldingBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.SuperMDP1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(387, 183)
        '
        'SuperMDP1
        '
        Me.SuperMDP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperMDP1.Location = New System.Drawing.Point(0, 0)
        Me.SuperMDP1.Margin = New System.Windows.Forms.Padding(0)
        Me.SuperMDP1.Name = "SuperMDP1"
        Me.SuperMDP1.Size = New System.Drawing.Size(387, 183)
        Me.SuperMDP1.TabIndex = 1
        Me.SuperMDP1.TabStop = False
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.Mdp1)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(387, 183)
        '
        'Mdp1
        '
        Me.Mdp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Mdp1.Location = New System.Drawing.Point(0, 0)
        Me.Mdp1.Name = "Mdp1"
        Me.Mdp1.Size = New System.Drawing.Size(387, 183)
        Me.Mdp1.TabIndex = 1
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.GMembersGrid)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(387, 183)
        '
        'GMembersGrid
        '
        Me.GMembersGrid.DataSource = Me.GroupMemberBindingSource
        Me.GMembersGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn1.Header.Caption = "User ID"
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 97
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn2.Header.Caption = "Group ID"
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn3.Header.Caption = "Full Name"
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn4.Header.Caption = "Cash Holding"
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4})
        Me.GMembersGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.GMembersGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance1.TextHAlignAsString = "Center"
        Appearance1.TextVAlignAsString = "Middle"
        Me.GMembersGrid.DisplayLayout.Override.CellAppearance = Appearance1
        Appearance2.TextHAlignAsString = "Center"
        Appearance2.TextVAlignAsString = "Middle"
        Me.GMembersGrid.DisplayLayout.Override.HeaderAppearance = Appearance2
        Me.GMembersGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.GMembersGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.GMembersGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GMembersGrid.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GMembersGrid.Location = New System.Drawing.Point(0, 0)
        Me.GMembersGrid.Name = "GMembersGrid"
        Me.GMembersGrid.Size = New System.Drawing.Size(387, 183)
        Me.GMembersGrid.TabIndex = 0
        Me.GMembersGrid.Text = "UltraGrid2"
        Me.GMembersGrid.UseAppStyling = False
        Me.GMembersGrid.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.GTickersHoldingsGrid)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(387, 183)
        '
        'GTickersHoldingsGrid
        '
        Me.GTickersHoldingsGrid.DataSource = Me.GroupTickerHoldingBindingSource
        Me.GTickersHoldingsGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance3.TextHAlignAsString = "Center"
        Appearance3.TextVAlignAsString = "Middle"
        UltraGridColumn5.CellAppearance = Appearance3
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance4.TextHAlignAsString = "Center"
        Appearance4.TextVAlignAsString = "Middle"
        UltraGridColumn5.Header.Appearance = Appearance4
        UltraGridColumn5.Header.Caption = "User ID"
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.VisiblePosition = 0
        UltraGridColumn5.Width = 98
        Appearance5.TextHAlignAsString = "Center"
        Appearance5.TextVAlignAsString = "Middle"
        UltraGridColumn6.CellAppearance = Appearance5
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance6.TextHAlignAsString = "Center"
        Appearance6.TextVAlignAsString = "Middle"
        UltraGridColumn6.Header.Appearance = Appearance6
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.VisiblePosition = 1
        UltraGridColumn6.Hidden = True
        Appearance7.TextHAlignAsString = "Center"
        Appearance7.TextVAlignAsString = "Middle"
        UltraGridColumn7.CellAppearance = Appearance7
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance8.TextHAlignAsString = "Center"
        Appearance8.TextVAlignAsString = "Middle"
        UltraGridColumn7.Header.Appearance = Appearance8
        UltraGridColumn7.Header.Caption = "Full Name"
        UltraGridColumn7.Header.Editor = Nothing
        UltraGridColumn7.Header.VisiblePosition = 2
        UltraGridColumn7.Width = 164
        Appearance9.TextHAlignAsString = "Right"
        Appearance9.TextVAlignAsString = "Middle"
        UltraGridColumn8.CellAppearance = Appearance9
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance10.TextHAlignAsString = "Center"
        Appearance10.TextVAlignAsString = "Middle"
        UltraGridColumn8.Header.Appearance = Appearance10
        UltraGridColumn8.Header.Editor = Nothing
        UltraGridColumn8.Header.VisiblePosition = 3
        UltraGridColumn8.Width = 123
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8})
        Me.GTickersHoldingsGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.GTickersHoldingsGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.GTickersHoldingsGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.GTickersHoldingsGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.GTickersHoldingsGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.GTickersHoldingsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GTickersHoldingsGrid.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GTickersHoldingsGrid.Location = New System.Drawing.Point(0, 0)
        Me.GTickersHoldingsGrid.Name = "GTickersHoldingsGrid"
        Me.GTickersHoldingsGrid.Size = New System.Drawing.Size(387, 183)
        Me.GTickersHoldingsGrid.TabIndex = 0
        Me.GTickersHoldingsGrid.Text = "UltraGrid2"
        Me.GTickersHoldingsGrid.UseAppStyling = False
        Me.GTickersHoldingsGrid.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UltraGrid1)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(387, 183)
        '
        'UltraGrid1
        '
        Me.UltraGrid1.DataSource = Me.UltraDataSource1
        Appearance11.BackColor = System.Drawing.Color.White
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.UltraGrid1.DisplayLayout.AddNewBox.Appearance = Appearance11
        Me.UltraGrid1.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance12.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance12.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance12.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.UltraGrid1.DisplayLayout.AddNewBox.ButtonAppearance = Appearance12
        Me.UltraGrid1.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.UltraGrid1.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance13
        Me.UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridBand3.ColHeadersVisible = False
        UltraGridColumn17.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.VisiblePosition = 0
        UltraGridColumn17.Width = 385
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn17})
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance14.FontData.Name = ""
        Appearance14.FontData.SizeInPoints = 8.25!
        Appearance14.TextHAlignAsString = "Right"
        Me.UltraGrid1.DisplayLayout.CaptionAppearance = Appearance14
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.DefaultSelectedBackColor = System.Drawing.Color.Transparent
        Me.UltraGrid1.DisplayLayout.FixedHeaderOffImage = CType(resources.GetObject("UltraGrid1.DisplayLayout.FixedHeaderOffImage"), System.Drawing.Image)
        Me.UltraGrid1.DisplayLayout.FixedHeaderOnImage = CType(resources.GetObject("UltraGrid1.DisplayLayout.FixedHeaderOnImage"), System.Drawing.Image)
        Me.UltraGrid1.DisplayLayout.FixedRowOffImage = CType(resources.GetObject("UltraGrid1.DisplayLayout.FixedRowOffImage"), System.Drawing.Image)
        Me.UltraGrid1.DisplayLayout.FixedRowOnImage = CType(resources.GetObject("UltraGrid1.DisplayLayout.FixedRowOnImage"), System.Drawing.Image)
        Appearance15.FontData.BoldAsString = "True"
        Appearance15.FontData.Name = "Trebuchet MS"
        Appearance15.FontData.SizeInPoints = 10.0!
        Appearance15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance15.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance15.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance15
        Appearance16.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance16
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance17.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance17.BackColor2 = System.Drawing.SystemColors.Control
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance17.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance17
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.UltraGrid1.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Appearance18.BackColor = System.Drawing.Color.Transparent
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance18
        Appearance19.BorderColor = System.Drawing.Color.Transparent
        Appearance19.FontData.Name = "Verdana Pro"
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance19
        Appearance20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance20.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance20.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.UltraGrid1.DisplayLayout.Override.CellButtonAppearance = Appearance20
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance21.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.UltraGrid1.DisplayLayout.Override.FilterClearButtonAppearance = Appearance21
        Appearance22.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance22.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.UltraGrid1.DisplayLayout.Override.FilterRowPromptAppearance = Appearance22
        Appearance23.BackColor = System.Drawing.SystemColors.Control
        Appearance23.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance23.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance23.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance23
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance24.FontData.BoldAsString = "True"
        Appearance24.FontData.Name = "Trebuchet MS"
        Appearance24.FontData.SizeInPoints = 10.0!
        Appearance24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance24.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance24.TextHAlignAsString = "Left"
        Appearance24.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance24
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance25.BorderColor = System.Drawing.Color.Transparent
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance25
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance26.BorderColor = System.Drawing.Color.Transparent
        Appearance26.ForeColor = System.Drawing.Color.Black
        Me.UltraGrid1.DisplayLayout.Override.SelectedCellAppearance = Appearance26
        Appearance27.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance27.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.UltraGrid1.DisplayLayout.Override.SelectedRowAppearance = Appearance27
        Appearance28.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance28
        Me.UltraGrid1.DisplayLayout.Override.TipStyleCell = Infragistics.Win.UltraWinGrid.TipStyle.Show
        Appearance29.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance29.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        UltraScrollBarLook1.Appearance = Appearance29
        Appearance30.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        UltraScrollBarLook1.AppearanceHorizontal = Appearance30
        Appearance31.ImageBackground = CType(resources.GetObject("Appearance31.ImageBackground"), System.Drawing.Image)
        Appearance31.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance31.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        UltraScrollBarLook1.AppearanceVertical = Appearance31
        Appearance32.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        UltraScrollBarLook1.TrackAppearanceHorizontal = Appearance32
        Appearance33.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance33.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        UltraScrollBarLook1.TrackAppearanceVertical = Appearance33
        Me.UltraGrid1.DisplayLayout.ScrollBarLook = UltraScrollBarLook1
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.UseFixedHeaders = True
        Me.UltraGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGrid1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(387, 183)
        Me.UltraGrid1.TabIndex = 0
        Me.UltraGrid1.Text = "UltraGrid1"
        Me.UltraGrid1.UseAppStyling = False
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {UltraDataColumn1})
        '
        'chkclear
        '
        Me.chkclear.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkclear.Location = New System.Drawing.Point(429, 38)
        Me.chkclear.Name = "chkclear"
        Me.chkclear.Size = New System.Drawing.Size(36, 15)
        Me.chkclear.TabIndex = 9
        Me.chkclear.TabStop = False
        Me.chkclear.Text = "Clear Q/P on success"
        Me.chkclear.UseVisualStyleBackColor = True
        Me.chkclear.Visible = False
        '
        'chkMarketValue
        '
        Me.chkMarketValue.AutoSize = True
        Me.chkMarketValue.Location = New System.Drawing.Point(503, 70)
        Me.chkMarketValue.Name = "chkMarketValue"
        Me.chkMarketValue.Size = New System.Drawing.Size(49, 17)
        Me.chkMarketValue.TabIndex = 7
        Me.chkMarketValue.Text = "MKT"
        Me.chkMarketValue.UseVisualStyleBackColor = True
        '
        'cmdSubmit
        '
        Me.cmdSubmit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSubmit.Location = New System.Drawing.Point(415, 174)
        Me.cmdSubmit.Name = "cmdSubmit"
        Me.cmdSubmit.Size = New System.Drawing.Size(123, 30)
        Me.cmdSubmit.TabIndex = 17
        Me.cmdSubmit.Text = "Submit"
        Me.cmdSubmit.UseVisualStyleBackColor = True
        '
        'cbSymbolsold
        '
        Me.cbSymbolsold.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        Me.cbSymbolsold.AutoSize = False
        Me.cbSymbolsold.AutoSuggestFilterMode = Infragistics.Win.AutoSuggestFilterMode.Contains
        Appearance34.BackColor = System.Drawing.Color.White
        Appearance34.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbolsold.DisplayLayout.AddNewBox.Appearance = Appearance34
        Me.cbSymbolsold.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance35.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance35.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance35.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbolsold.DisplayLayout.AddNewBox.ButtonAppearance = Appearance35
        Me.cbSymbolsold.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbolsold.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Appearance36.BackColor = System.Drawing.Color.White
        Me.cbSymbolsold.DisplayLayout.Appearance = Appearance36
        UltraGridBand4.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.cbSymbolsold.DisplayLayout.BandsSerializer.Add(UltraGridBand4)
        Appearance37.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance37.FontData.BoldAsString = "True"
        Appearance37.FontData.Name = "Trebuchet MS"
        Appearance37.FontData.SizeInPoints = 9.0!
        Appearance37.ForeColor = System.Drawing.Color.White
        Me.cbSymbolsold.DisplayLayout.CaptionAppearance = Appearance37
        Appearance38.FontData.BoldAsString = "True"
        Appearance38.FontData.Name = "Trebuchet MS"
        Appearance38.FontData.SizeInPoints = 10.0!
        Appearance38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance38.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance38.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbolsold.DisplayLayout.GroupByBox.Appearance = Appearance38
        Me.cbSymbolsold.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbolsold.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbolsold.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbolsold.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbolsold.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Appearance39.BackColor = System.Drawing.Color.Transparent
        Me.cbSymbolsold.DisplayLayout.Override.CardAreaAppearance = Appearance39
        Appearance40.BorderColor = System.Drawing.Color.Transparent
        Appearance40.FontData.BoldAsString = "True"
        Appearance40.FontData.Name = "Verdana"
        Me.cbSymbolsold.DisplayLayout.Override.CellAppearance = Appearance40
        Appearance41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance41.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance41.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbolsold.DisplayLayout.Override.CellButtonAppearance = Appearance41
        Appearance42.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.cbSymbolsold.DisplayLayout.Override.FilterCellAppearance = Appearance42
        Appearance43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance43.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.cbSymbolsold.DisplayLayout.Override.FilterClearButtonAppearance = Appearance43
        Appearance44.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance44.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.cbSymbolsold.DisplayLayout.Override.FilterRowPromptAppearance = Appearance44
        Appearance45.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance45.FontData.BoldAsString = "True"
        Appearance45.FontData.Name = "Trebuchet MS"
        Appearance45.FontData.SizeInPoints = 10.0!
        Appearance45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance45.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance45.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbolsold.DisplayLayout.Override.HeaderAppearance = Appearance45
        Me.cbSymbolsold.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance46.BackColor = System.Drawing.Color.Lavender
        Me.cbSymbolsold.DisplayLayout.Override.RowAlternateAppearance = Appearance46
        Appearance47.BorderColor = System.Drawing.Color.Transparent
        Me.cbSymbolsold.DisplayLayout.Override.RowAppearance = Appearance47
        Appearance48.BackColor = System.Drawing.Color.White
        Me.cbSymbolsold.DisplayLayout.Override.RowSelectorAppearance = Appearance48
        Appearance49.BorderColor = System.Drawing.Color.Transparent
        Appearance49.ForeColor = System.Drawing.Color.Black
        Me.cbSymbolsold.DisplayLayout.Override.SelectedCellAppearance = Appearance49
        Appearance50.BorderColor = System.Drawing.Color.Transparent
        Appearance50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance50.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance50.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbolsold.DisplayLayout.Override.SelectedRowAppearance = Appearance50
        Appearance51.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance51.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        UltraScrollBarLook2.Appearance = Appearance51
        Appearance52.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        UltraScrollBarLook2.AppearanceHorizontal = Appearance52
        Appearance53.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance53.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        UltraScrollBarLook2.AppearanceVertical = Appearance53
        Appearance54.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        UltraScrollBarLook2.TrackAppearanceHorizontal = Appearance54
        Appearance55.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance55.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        UltraScrollBarLook2.TrackAppearanceVertical = Appearance55
        Me.cbSymbolsold.DisplayLayout.ScrollBarLook = UltraScrollBarLook2
        Me.cbSymbolsold.DisplayMember = "Symbol"
        Me.cbSymbolsold.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Binary
        Me.cbSymbolsold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbSymbolsold.Location = New System.Drawing.Point(327, 9)
        Me.cbSymbolsold.Name = "cbSymbolsold"
        Me.cbSymbolsold.Size = New System.Drawing.Size(55, 20)
        Me.cbSymbolsold.TabIndex = 1
        Me.cbSymbolsold.UseAppStyling = False
        Me.cbSymbolsold.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.cbSymbolsold.Visible = False
        '
        'cboDays
        '
        Appearance56.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance56.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.cboDays.Appearance = Appearance56
        Me.cboDays.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        Me.cboDays.DropDownListWidth = 150
        Me.cboDays.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboDays.Location = New System.Drawing.Point(412, 147)
        Me.cboDays.Name = "cboDays"
        Me.cboDays.Size = New System.Drawing.Size(123, 21)
        Me.cboDays.TabIndex = 16
        Me.cboDays.UseAppStyling = False
        Me.cboDays.Visible = False
        '
        'Switch
        '
        Me.Switch.AutoSize = True
        Me.Switch.BorderShadowColor = System.Drawing.Color.Empty
        Me.Switch.Image = CType(resources.GetObject("Switch.Image"), Object)
        Me.Switch.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.Switch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Switch.Location = New System.Drawing.Point(471, 14)
        Me.Switch.Name = "Switch"
        Me.Switch.Size = New System.Drawing.Size(71, 30)
        Me.Switch.TabIndex = 107
        '
        'chkConfirm
        '
        Me.chkConfirm.Checked = True
        Me.chkConfirm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConfirm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConfirm.Location = New System.Drawing.Point(412, 38)
        Me.chkConfirm.Name = "chkConfirm"
        Me.chkConfirm.Size = New System.Drawing.Size(25, 17)
        Me.chkConfirm.TabIndex = 8
        Me.chkConfirm.TabStop = False
        Me.chkConfirm.Text = "Check to confirm"
        Me.chkConfirm.UseVisualStyleBackColor = True
        Me.chkConfirm.Visible = False
        '
        'cboInst
        '
        Me.cboInst.DropDownListWidth = 120
        Me.cboInst.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboInst.Location = New System.Drawing.Point(76, 147)
        Me.cboInst.Name = "cboInst"
        Me.cboInst.Size = New System.Drawing.Size(124, 21)
        Me.cboInst.TabIndex = 14
        Me.cboInst.UseAppStyling = False
        '
        'cboUsers
        '
        Appearance57.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance57.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.cboUsers.Appearance = Appearance57
        Me.cboUsers.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        Me.cboUsers.DisplayMember = "name"
        Me.cboUsers.DropDownListWidth = 100
        Me.cboUsers.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cboUsers.Location = New System.Drawing.Point(76, 12)
        Me.cboUsers.Name = "cboUsers"
        Me.cboUsers.Size = New System.Drawing.Size(124, 21)
        Me.cboUsers.TabIndex = 0
        Me.cboUsers.UseAppStyling = False
        Me.cboUsers.ValueMember = "id"
        '
        'DsCustodian
        '
        Me.DsCustodian.DataSetName = "DsCustodian"
        Me.DsCustodian.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsCustodianBindingSource
        '
        Me.DsCustodianBindingSource.DataSource = Me.DsCustodian
        Me.DsCustodianBindingSource.Position = 0
        '
        'DtCustodiansBindingSource
        '
        Me.DtCustodiansBindingSource.DataMember = "DtCustodians"
        '
        'CboCustodian
        '
        Me.CboCustodian.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance58.BackColor = System.Drawing.Color.White
        Appearance58.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance58.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.Appearance = Appearance58
        Me.CboCustodian.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance59.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance59.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance59.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance59.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonAppearance = Appearance59
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Appearance60.BackColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.Appearance = Appearance60
        UltraGridBand5.AutoPreviewEnabled = True
        UltraGridBand5.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.CboCustodian.DisplayLayout.BandsSerializer.Add(UltraGridBand5)
        Appearance61.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance61.FontData.BoldAsString = "True"
        Appearance61.FontData.Name = "Trebuchet MS"
        Appearance61.FontData.SizeInPoints = 9.0!
        Appearance61.ForeColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.CaptionAppearance = Appearance61
        Appearance62.FontData.BoldAsString = "True"
        Appearance62.FontData.Name = "Trebuchet MS"
        Appearance62.FontData.SizeInPoints = 10.0!
        Appearance62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance62.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance62.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.GroupByBox.Appearance = Appearance62
        Me.CboCustodian.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Appearance63.BackColor = System.Drawing.Color.Transparent
        Me.CboCustodian.DisplayLayout.Override.CardAreaAppearance = Appearance63
        Appearance64.BorderColor = System.Drawing.Color.Transparent
        Appearance64.FontData.BoldAsString = "True"
        Appearance64.FontData.Name = "Verdana"
        Me.CboCustodian.DisplayLayout.Override.CellAppearance = Appearance64
        Appearance65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance65.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance65.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.Override.CellButtonAppearance = Appearance65
        Appearance66.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CboCustodian.DisplayLayout.Override.FilterCellAppearance = Appearance66
        Appearance67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance67.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.CboCustodian.DisplayLayout.Override.FilterClearButtonAppearance = Appearance67
        Appearance68.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance68.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.CboCustodian.DisplayLayout.Override.FilterRowPromptAppearance = Appearance68
        Appearance69.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance69.FontData.BoldAsString = "True"
        Appearance69.FontData.Name = "Trebuchet MS"
        Appearance69.FontData.SizeInPoints = 10.0!
        Appearance69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance69.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance69.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.CboCustodian.DisplayLayout.Override.HeaderAppearance = Appearance69
        Me.CboCustodian.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance70.BackColor = System.Drawing.Color.Lavender
        Me.CboCustodian.DisplayLayout.Override.RowAlternateAppearance = Appearance70
        Appearance71.BorderColor = System.Drawing.Color.Transparent
        Me.CboCustodian.DisplayLayout.Override.RowAppearance = Appearance71
        Me.CboCustodian.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance72.BackColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.Override.RowSelectorAppearance = Appearance72
        Appearance73.BorderColor = System.Drawing.Color.Transparent
        Appearance73.ForeColor = System.Drawing.Color.Black
        Me.CboCustodian.DisplayLayout.Override.SelectedCellAppearance = Appearance73
        Appearance74.BorderColor = System.Drawing.Color.Transparent
        Appearance74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance74.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance74.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.Override.SelectedRowAppearance = Appearance74
        Appearance75.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance75.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        UltraScrollBarLook3.Appearance = Appearance75
        Appearance76.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        UltraScrollBarLook3.AppearanceHorizontal = Appearance76
        Appearance77.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance77.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        UltraScrollBarLook3.AppearanceVertical = Appearance77
        Appearance78.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        UltraScrollBarLook3.TrackAppearanceHorizontal = Appearance78
        Appearance79.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance79.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        UltraScrollBarLook3.TrackAppearanceVertical = Appearance79
        Me.CboCustodian.DisplayLayout.ScrollBarLook = UltraScrollBarLook3
        Me.CboCustodian.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.CboCustodian.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.CboCustodian.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CboCustodian.Location = New System.Drawing.Point(421, 9)
        Me.CboCustodian.Name = "CboCustodian"
        Me.CboCustodian.Size = New System.Drawing.Size(41, 23)
        Me.CboCustodian.TabIndex = 5
        Me.CboCustodian.TabStop = False
        Me.CboCustodian.UseAppStyling = False
        Me.CboCustodian.Visible = False
        '
        'UltraLabel1
        '
        Me.UltraLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UltraLabel1.Location = New System.Drawing.Point(362, 11)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(63, 18)
        Me.UltraLabel1.TabIndex = 112
        Me.UltraLabel1.Text = "Custodian"
        Me.UltraLabel1.UseAppStyling = False
        Me.UltraLabel1.Visible = False
        '
        'UltraLabel2
        '
        Me.UltraLabel2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UltraLabel2.Location = New System.Drawing.Point(7, 14)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(63, 18)
        Me.UltraLabel2.TabIndex = 113
        Me.UltraLabel2.Text = "Group "
        Me.UltraLabel2.UseAppStyling = False
        '
        'UltraLabel3
        '
        Me.UltraLabel3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UltraLabel3.Location = New System.Drawing.Point(7, 44)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(63, 18)
        Me.UltraLabel3.TabIndex = 114
        Me.UltraLabel3.Text = "Symbol"
        Me.UltraLabel3.UseAppStyling = False
        '
        'UltraLabel4
        '
        Me.UltraLabel4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UltraLabel4.Location = New System.Drawing.Point(7, 149)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(63, 18)
        Me.UltraLabel4.TabIndex = 116
        Me.UltraLabel4.Text = "Dest / Instr"
        Me.UltraLabel4.UseAppStyling = False
        '
        'RdQty
        '
        Me.RdQty.AutoSize = True
        Me.RdQty.Checked = True
        Me.RdQty.Location = New System.Drawing.Point(7, 70)
        Me.RdQty.Name = "RdQty"
        Me.RdQty.Size = New System.Drawing.Size(64, 17)
        Me.RdQty.TabIndex = 2
        Me.RdQty.TabStop = True
        Me.RdQty.Text = "Quantity"
        Me.RdQty.UseVisualStyleBackColor = True
        '
        'RdHolding
        '
        Me.RdHolding.AutoSize = True
        Me.RdHolding.Location = New System.Drawing.Point(208, 70)
        Me.RdHolding.Name = "RdHolding"
        Me.RdHolding.Size = New System.Drawing.Size(72, 17)
        Me.RdHolding.TabIndex = 3
        Me.RdHolding.Text = "Holding %"
        Me.RdHolding.UseVisualStyleBackColor = True
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl5)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.UltraTabControl1.Location = New System.Drawing.Point(554, 0)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(391, 209)
        Me.UltraTabControl1.TabIndex = 120
        UltraTab1.Key = "MDP"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "L2 Price"
        UltraTab2.Key = "MDO"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "L2 Order"
        UltraTab3.Key = "Members"
        UltraTab3.TabPage = Me.UltraTabPageControl4
        UltraTab3.Text = "Members"
        UltraTab4.Key = "Holdings"
        UltraTab4.TabPage = Me.UltraTabPageControl5
        UltraTab4.Text = "Holdings"
        UltraTab5.Key = "Msg"
        UltraTab5.TabPage = Me.UltraTabPageControl3
        UltraTab5.Text = "Msgs"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5})
        Me.UltraTabControl1.UseAppStyling = False
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(387, 183)
        '
        'cbValidity
        '
        Me.cbValidity.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        Me.cbValidity.AutoSize = False
        Me.cbValidity.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbValidity.DropDownListWidth = 150
        Me.cbValidity.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.cbValidity.Location = New System.Drawing.Point(286, 147)
        Me.cbValidity.Name = "cbValidity"
        Me.cbValidity.Size = New System.Drawing.Size(115, 22)
        Me.cbValidity.TabIndex = 15
        Me.cbValidity.TabStop = False
        Me.cbValidity.UseAppStyling = False
        '
        'lblValid
        '
        Me.lblValid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblValid.Location = New System.Drawing.Point(225, 149)
        Me.lblValid.Name = "lblValid"
        Me.lblValid.Size = New System.Drawing.Size(53, 19)
        Me.lblValid.TabIndex = 122
        Me.lblValid.Tag = "الصلاحية"
        Me.lblValid.Text = "Validity "
        Me.lblValid.UseAppStyling = False
        '
        'lblPrice
        '
        Me.lblPrice.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPrice.Location = New System.Drawing.Point(378, 70)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(31, 17)
        Me.lblPrice.TabIndex = 125
        Me.lblPrice.Text = "Price"
        Me.lblPrice.UseAppStyling = False
        '
        'lblSymbolInfo
        '
        Me.lblSymbolInfo.AutoSize = True
        Me.lblSymbolInfo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSymbolInfo.Location = New System.Drawing.Point(225, 46)
        Me.lblSymbolInfo.Name = "lblSymbolInfo"
        Me.lblSymbolInfo.Size = New System.Drawing.Size(64, 14)
        Me.lblSymbolInfo.TabIndex = 126
        Me.lblSymbolInfo.Text = "Symbol Info"
        Me.lblSymbolInfo.UseAppStyling = False
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(340, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 16)
        Me.Button1.TabIndex = 127
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lblNote
        '
        Appearance80.FontData.BoldAsString = "True"
        Appearance80.TextHAlignAsString = "Center"
        Appearance80.TextVAlignAsString = "Middle"
        Me.lblNote.Appearance = Appearance80
        Me.lblNote.Location = New System.Drawing.Point(7, 178)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(399, 29)
        Me.lblNote.TabIndex = 128
        Me.lblNote.Text = "Please note that due to the high risk these orders will be placed as basket orde" &
    "rs."
        Me.lblNote.UseAppStyling = False
        Me.lblNote.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'txtUName
        '
        Me.txtUName.AcceptsReturn = True
        Me.txtUName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.txtUName.ForeColor = System.Drawing.Color.Black
        Me.txtUName.Location = New System.Drawing.Point(312, 7)
        Me.txtUName.Name = "txtUName"
        Me.txtUName.PlaceholderText = "Acc#"
        Me.txtUName.Size = New System.Drawing.Size(22, 20)
        Me.txtUName.TabIndex = 0
        Me.txtUName.Visible = False
        '
        'txtPrice2
        '
        Me.txtPrice2.Location = New System.Drawing.Point(412, 68)
        Me.txtPrice2.Name = "txtPrice2"
        Me.txtPrice2.Size = New System.Drawing.Size(85, 20)
        Me.txtPrice2.TabIndex = 6
        '
        'txtPercent2
        '
        Me.txtPercent2.Location = New System.Drawing.Point(287, 68)
        Me.txtPercent2.Name = "txtPercent2"
        Me.txtPercent2.Size = New System.Drawing.Size(85, 20)
        Me.txtPercent2.TabIndex = 5
        '
        'txtQty2
        '
        Me.txtQty2.Location = New System.Drawing.Point(76, 68)
        Me.txtQty2.Name = "txtQty2"
        Me.txtQty2.Size = New System.Drawing.Size(124, 20)
        Me.txtQty2.TabIndex = 4
        '
        'txtSLValue
        '
        Me.txtSLValue.Location = New System.Drawing.Point(76, 94)
        Me.txtSLValue.Name = "txtSLValue"
        Me.txtSLValue.Size = New System.Drawing.Size(85, 20)
        Me.txtSLValue.TabIndex = 8
        '
        'txtTPValue
        '
        Me.txtTPValue.Location = New System.Drawing.Point(288, 94)
        Me.txtTPValue.Name = "txtTPValue"
        Me.txtTPValue.Size = New System.Drawing.Size(85, 20)
        Me.txtTPValue.TabIndex = 11
        '
        'lblSL
        '
        Me.lblSL.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSL.Location = New System.Drawing.Point(42, 97)
        Me.lblSL.Name = "lblSL"
        Me.lblSL.Size = New System.Drawing.Size(21, 17)
        Me.lblSL.TabIndex = 131
        Me.lblSL.Text = "SL"
        Me.lblSL.UseAppStyling = False
        '
        'lblTP
        '
        Me.lblTP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTP.Location = New System.Drawing.Point(257, 96)
        Me.lblTP.Name = "lblTP"
        Me.lblTP.Size = New System.Drawing.Size(22, 18)
        Me.lblTP.TabIndex = 132
        Me.lblTP.Text = "TP"
        Me.lblTP.UseAppStyling = False
        '
        'ChkSLMKT
        '
        Me.ChkSLMKT.AutoSize = True
        Me.ChkSLMKT.Checked = True
        Me.ChkSLMKT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSLMKT.Location = New System.Drawing.Point(167, 97)
        Me.ChkSLMKT.Name = "ChkSLMKT"
        Me.ChkSLMKT.Size = New System.Drawing.Size(49, 17)
        Me.ChkSLMKT.TabIndex = 9
        Me.ChkSLMKT.Text = "MKT"
        Me.ChkSLMKT.UseVisualStyleBackColor = True
        '
        'txtSLLimit
        '
        Me.txtSLLimit.Enabled = False
        Me.txtSLLimit.Location = New System.Drawing.Point(76, 120)
        Me.txtSLLimit.Name = "txtSLLimit"
        Me.txtSLLimit.Size = New System.Drawing.Size(85, 20)
        Me.txtSLLimit.TabIndex = 10
        '
        'txtTPLimit
        '
        Me.txtTPLimit.Enabled = False
        Me.txtTPLimit.Location = New System.Drawing.Point(288, 120)
        Me.txtTPLimit.Name = "txtTPLimit"
        Me.txtTPLimit.Size = New System.Drawing.Size(85, 20)
        Me.txtTPLimit.TabIndex = 13
        '
        'ChkTPMKT
        '
        Me.ChkTPMKT.AutoSize = True
        Me.ChkTPMKT.Checked = True
        Me.ChkTPMKT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkTPMKT.Location = New System.Drawing.Point(378, 97)
        Me.ChkTPMKT.Name = "ChkTPMKT"
        Me.ChkTPMKT.Size = New System.Drawing.Size(49, 17)
        Me.ChkTPMKT.TabIndex = 12
        Me.ChkTPMKT.Text = "MKT"
        Me.ChkTPMKT.UseVisualStyleBackColor = True
        '
        'lblSLLimit
        '
        Me.lblSLLimit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSLLimit.Location = New System.Drawing.Point(13, 122)
        Me.lblSLLimit.Name = "lblSLLimit"
        Me.lblSLLimit.Size = New System.Drawing.Size(58, 17)
        Me.lblSLLimit.TabIndex = 137
        Me.lblSLLimit.Text = "SL Limit"
        Me.lblSLLimit.UseAppStyling = False
        '
        'lblTPLimit
        '
        Me.lblTPLimit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTPLimit.Location = New System.Drawing.Point(230, 122)
        Me.lblTPLimit.Name = "lblTPLimit"
        Me.lblTPLimit.Size = New System.Drawing.Size(52, 17)
        Me.lblTPLimit.TabIndex = 138
        Me.lblTPLimit.Text = "TP Limit"
        Me.lblTPLimit.UseAppStyling = False
        '
        'GroupMemberBindingSource
        '
        Me.GroupMemberBindingSource.DataSource = GetType(CYBENIX.GroupMember)
        '
        'GroupTickerHoldingBindingSource
        '
        Me.GroupTickerHoldingBindingSource.DataSource = GetType(CYBENIX.GroupTickerHolding)
        '
        'cbSymbols
        '
        Me.cbSymbols.Location = New System.Drawing.Point(76, 42)
        Me.cbSymbols.MinimumSize = New System.Drawing.Size(0, 22)
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.Size = New System.Drawing.Size(124, 22)
        Me.cbSymbols.TabIndex = 1
        '
        'TickerRow21
        '
        Me.TickerRow21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TickerRow21.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TickerRow21.Location = New System.Drawing.Point(0, 209)
        Me.TickerRow21.Name = "TickerRow21"
        Me.TickerRow21.Size = New System.Drawing.Size(945, 44)
        Me.TickerRow21.TabIndex = 109
        Me.TickerRow21.TabStop = False
        Me.TickerRow21.Tag = "هلا"
        '
        'GroupConsole
        '
        Me.AcceptButton = Me.cmdSubmit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(945, 253)
        Me.Controls.Add(Me.lblTPLimit)
        Me.Controls.Add(Me.lblSLLimit)
        Me.Controls.Add(Me.txtTPLimit)
        Me.Controls.Add(Me.ChkTPMKT)
        Me.Controls.Add(Me.txtSLLimit)
        Me.Controls.Add(Me.ChkSLMKT)
        Me.Controls.Add(Me.lblTP)
        Me.Controls.Add(Me.lblSL)
        Me.Controls.Add(Me.txtTPValue)
        Me.Controls.Add(Me.txtSLValue)
        Me.Controls.Add(Me.cmdSubmit)
        Me.Controls.Add(Me.txtQty2)
        Me.Controls.Add(Me.txtPercent2)
        Me.Controls.Add(Me.txtPrice2)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblSymbolInfo)
        Me.Controls.Add(Me.lblPrice)
        Me.Controls.Add(Me.cbValidity)
        Me.Controls.Add(Me.lblValid)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Controls.Add(Me.RdHolding)
        Me.Controls.Add(Me.RdQty)
        Me.Controls.Add(Me.UltraLabel4)
        Me.Controls.Add(Me.cbSymbols)
        Me.Controls.Add(Me.UltraLabel3)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.CboCustodian)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.cboUsers)
        Me.Controls.Add(Me.TickerRow21)
        Me.Controls.Add(Me.cboInst)
        Me.Controls.Add(Me.chkConfirm)
        Me.Controls.Add(Me.Switch)
        Me.Controls.Add(Me.cboDays)
        Me.Controls.Add(Me.cbSymbolsold)
        Me.Controls.Add(Me.chkMarketValue)
        Me.Controls.Add(Me.chkclear)
        Me.Controls.Add(Me.txtUName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.MaximizeBox = False
        Me.Name = "GroupConsole"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Group Trade Console"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.GMembersGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.GTickersHoldingsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSymbolsold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboInst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsCustodian, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsCustodianBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtCustodiansBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboCustodian, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        CType(Me.cbValidity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupMemberBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupTickerHoldingBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
