Namespace CYBENIX
Partial Class frmWLOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWLOptions))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol.Alias")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Direction")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("P.Close")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("High")
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Low")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Bid")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Bid.Vol")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Offer")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Offer.Vol")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Trades")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Percent")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Vol.Share")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Value")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Change")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Avg.Price")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel()
        Me.WlDemoGrid = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblAreaBehindGrid2 = New Infragistics.Win.Misc.UltraLabel()
        Me.MnuCopyPaste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblRowNoChangeForeColor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBidVolBackColor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblAskVolBackColor = New Infragistics.Win.Misc.UltraLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkSwitchBlinking = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CboMenuTheam = New System.Windows.Forms.ComboBox()
        Me.coStyleLibraryFiles = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblAreaBehindGrid = New Infragistics.Win.Misc.UltraLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblRowBackground = New Infragistics.Win.Misc.UltraLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblRowAlternativeBackground = New Infragistics.Win.Misc.UltraLabel()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblBidBackColor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblAskBackColor = New Infragistics.Win.Misc.UltraLabel()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.lblBlinkingUpForeColor = New Infragistics.Win.Misc.UltraLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.lblHighLowBackColor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBlinkingDownForeColor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBlinkingDownBackColor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBlinkingUpBackColor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblRowForeColor = New Infragistics.Win.Misc.UltraLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.BtnSave = New Infragistics.Win.Misc.UltraButton()
        Me.BtnSetAsDefault = New Infragistics.Win.Misc.UltraButton()
        Me.BtnCybenixTemplate = New Infragistics.Win.Misc.UltraButton()
        Me.BtnDelete = New Infragistics.Win.Misc.UltraButton()
        Me.AppStylistRuntime1 = New Infragistics.Win.AppStyling.Runtime.AppStylistRuntime(Me.components)
        Me.UltraFormManager1 = New Infragistics.Win.UltraWinForm.UltraFormManager(Me.components)
        Me.frmWLOptions_Fill_Panel = New System.Windows.Forms.Panel()
        Me._frmWLOptions_UltraFormManager_Dock_Area_Left = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmWLOptions_UltraFormManager_Dock_Area_Right = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmWLOptions_UltraFormManager_Dock_Area_Top = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmWLOptions_UltraFormManager_Dock_Area_Bottom = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        DirectCast(Me.UltraPanel1.ClientArea, System.Windows.Forms.Control).SuspendLayout()
        DirectCast(Me.UltraPanel1, System.Windows.Forms.Control).SuspendLayout()
        CType(Me.WlDemoGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuCopyPaste.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmWLOptions_Fill_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraPanel1
        '
        resources.ApplyResources(Me.UltraPanel1, "UltraPanel1")
        '
        'UltraPanel1.ClientArea
        '
        resources.ApplyResources(Me.UltraPanel1.ClientArea, "UltraPanel1.ClientArea")
        Me.UltraPanel1.ClientArea.Controls.Add(Me.WlDemoGrid)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label20)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lblAreaBehindGrid2)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label11)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label9)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lblRowNoChangeForeColor)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lblBidVolBackColor)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lblAskVolBackColor)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label4)
        Me.UltraPanel1.Name = "UltraPanel1"
        '
        'WlDemoGrid
        '
        resources.ApplyResources(Me.WlDemoGrid, "WlDemoGrid")
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.White
        Appearance1.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Appearance1.BorderColor = System.Drawing.SystemColors.AppWorkspace
        Appearance1.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance1.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString")
        Appearance1.FontData.Name = resources.GetString("resource.Name")
        Appearance1.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString")
        Appearance1.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString")
        resources.ApplyResources(Appearance1, "Appearance1")
        Me.WlDemoGrid.DisplayLayout.Appearance = Appearance1
        UltraGridBand1.ColHeadersVisible = False
        UltraGridColumn2.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance2, "Appearance2")
        UltraGridColumn2.Header.Appearance = Appearance2
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn2.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn2.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(75, 0)
        UltraGridColumn2.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn2.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn2.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn2.Width = 51
        UltraGridColumn6.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn6.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance3, "Appearance3")
        UltraGridColumn6.Header.Appearance = Appearance3
        UltraGridColumn6.Header.VisiblePosition = 2
        UltraGridColumn6.Hidden = True
        UltraGridColumn6.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn6.Width = 83
        UltraGridColumn10.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn10.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn10.Header.VisiblePosition = 0
        UltraGridColumn10.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn10.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn10.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn10.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn10.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn10.Width = 14
        UltraGridColumn11.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn11.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn11.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance4, "Appearance4")
        UltraGridColumn11.Header.Appearance = Appearance4
        resources.ApplyResources(UltraGridColumn11.Header, "UltraGridColumn4.Header")
        UltraGridColumn11.Header.VisiblePosition = 3
        UltraGridColumn11.Hidden = True
        UltraGridColumn11.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn11.Width = 256
        UltraGridColumn11.ForceApplyResources = "Header"
        UltraGridColumn15.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn15.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn15.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn15.Header.VisiblePosition = 4
        UltraGridColumn15.Hidden = True
        UltraGridColumn15.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn15.Width = 48
        UltraGridColumn16.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn16.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn16.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn16.Header.VisiblePosition = 7
        UltraGridColumn16.Hidden = True
        UltraGridColumn16.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn16.Width = 56
        UltraGridColumn17.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn17.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn17.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn17.Header.VisiblePosition = 8
        UltraGridColumn17.Hidden = True
        UltraGridColumn17.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn17.Width = 53
        UltraGridColumn3.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        resources.ApplyResources(Appearance5, "Appearance5")
        UltraGridColumn3.FilterCellAppearance = Appearance5
        UltraGridColumn3.Header.VisiblePosition = 5
        UltraGridColumn3.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn3.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn3.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(80, 0)
        UltraGridColumn3.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn3.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn3.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn3.Width = 55
        UltraGridColumn1.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn1.Header.VisiblePosition = 9
        UltraGridColumn1.Hidden = True
        UltraGridColumn1.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn1.Width = 46
        UltraGridColumn8.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn8.Header.VisiblePosition = 6
        UltraGridColumn8.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn8.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn8.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(79, 0)
        UltraGridColumn8.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn8.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn8.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn8.Width = 50
        UltraGridColumn9.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn9.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn9.Header.VisiblePosition = 10
        UltraGridColumn9.Hidden = True
        UltraGridColumn9.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn9.Width = 62
        UltraGridColumn4.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn4.Header.VisiblePosition = 11
        UltraGridColumn4.Hidden = True
        UltraGridColumn4.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn4.Width = 42
        UltraGridColumn13.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn13.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn13.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn13.Header.VisiblePosition = 12
        UltraGridColumn13.Hidden = True
        UltraGridColumn13.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn13.Width = 50
        UltraGridColumn5.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn5, "UltraGridColumn14")
        UltraGridColumn5.Header.VisiblePosition = 13
        UltraGridColumn5.Hidden = True
        UltraGridColumn5.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn5.Width = 54
        UltraGridColumn5.ForceApplyResources = ""
        UltraGridColumn7.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn7.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn7.Header.VisiblePosition = 14
        UltraGridColumn7.Hidden = True
        UltraGridColumn7.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn7.Width = 70
        UltraGridColumn12.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn12.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn12.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn12.Header.VisiblePosition = 15
        UltraGridColumn12.Hidden = True
        UltraGridColumn12.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn12.Width = 43
        UltraGridColumn14.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn14.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn14.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn14.Header.VisiblePosition = 16
        UltraGridColumn14.Hidden = True
        UltraGridColumn14.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn14.Width = 62
        UltraGridColumn18.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn18.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        UltraGridColumn18.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn18.Header.VisiblePosition = 17
        UltraGridColumn18.Hidden = True
        UltraGridColumn18.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
        UltraGridColumn18.Width = 69
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn2, UltraGridColumn6, UltraGridColumn10, UltraGridColumn11, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn3, UltraGridColumn1, UltraGridColumn8, UltraGridColumn9, UltraGridColumn4, UltraGridColumn13, UltraGridColumn5, UltraGridColumn7, UltraGridColumn12, UltraGridColumn14, UltraGridColumn18})
        UltraGridBand1.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.WlDemoGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.WlDemoGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.WlDemoGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance6.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance6, "Appearance6")
        Me.WlDemoGrid.DisplayLayout.GroupByBox.Appearance = Appearance6
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance7, "Appearance7")
        Me.WlDemoGrid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance7
        Me.WlDemoGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance8.BackColor2 = System.Drawing.SystemColors.Control
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance8.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance8, "Appearance8")
        Me.WlDemoGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance8
        Me.WlDemoGrid.DisplayLayout.MaxColScrollRegions = 1
        Me.WlDemoGrid.DisplayLayout.MaxRowScrollRegions = 1
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Appearance9.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Appearance9, "Appearance9")
        Me.WlDemoGrid.DisplayLayout.Override.ActiveCellAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance10.BackGradientStyle = CType(23, Infragistics.Win.GradientStyle)
        Appearance10.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Appearance10, "Appearance10")
        Me.WlDemoGrid.DisplayLayout.Override.ActiveRowAppearance = Appearance10
        Me.WlDemoGrid.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free
        Me.WlDemoGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.WlDemoGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.WlDemoGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance11, "Appearance11")
        Me.WlDemoGrid.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Appearance12.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance12, "Appearance12")
        Appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.WlDemoGrid.DisplayLayout.Override.CellAppearance = Appearance12
        Me.WlDemoGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.WlDemoGrid.DisplayLayout.Override.CellPadding = 0
        Me.WlDemoGrid.DisplayLayout.Override.ColumnSizingArea = Infragistics.Win.UltraWinGrid.ColumnSizingArea.EntireColumn
        Appearance13.BackColor = System.Drawing.SystemColors.Control
        Appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance13.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance13.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance13, "Appearance13")
        Me.WlDemoGrid.DisplayLayout.Override.GroupByRowAppearance = Appearance13
        Appearance14.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        Appearance14.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString1")
        Appearance14.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString1")
        Appearance14.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString1")
        resources.ApplyResources(Appearance14, "Appearance14")
        Me.WlDemoGrid.DisplayLayout.Override.HeaderAppearance = Appearance14
        Me.WlDemoGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.WlDemoGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance15.BackColor = System.Drawing.SystemColors.AppWorkspace
        Appearance15.BackColor2 = System.Drawing.Color.White
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance15.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        Appearance15.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString2")
        Appearance15.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString2")
        Appearance15.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString2")
        resources.ApplyResources(Appearance15, "Appearance15")
        Me.WlDemoGrid.DisplayLayout.Override.HotTrackHeaderAppearance = Appearance15
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.White
        Appearance16.BackGradientStyle = CType(12, Infragistics.Win.GradientStyle)
        Appearance16.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        Appearance16.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString3")
        Appearance16.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString3")
        Appearance16.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString3")
        Appearance16.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Appearance16, "Appearance16")
        Me.WlDemoGrid.DisplayLayout.Override.HotTrackRowAppearance = Appearance16
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Appearance17.BackGradientStyle = CType(13, Infragistics.Win.GradientStyle)
        Appearance17.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance17, "Appearance17")
        Me.WlDemoGrid.DisplayLayout.Override.RowAppearance = Appearance17
        Me.WlDemoGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance18.BackGradientStyle = CType(25, Infragistics.Win.GradientStyle)
        Appearance18.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Appearance18, "Appearance18")
        Me.WlDemoGrid.DisplayLayout.Override.SelectedRowAppearance = Appearance18
        Me.WlDemoGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.WlDemoGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.ExtendedAutoDrag
        Me.WlDemoGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Appearance19.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Appearance19, "Appearance19")
        Me.WlDemoGrid.DisplayLayout.Override.TemplateAddRowAppearance = Appearance19
        Me.WlDemoGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.WlDemoGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.WlDemoGrid.Name = "WlDemoGrid"
        Me.WlDemoGrid.UseAppStyling = False
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'lblAreaBehindGrid2
        '
        resources.ApplyResources(Me.lblAreaBehindGrid2, "lblAreaBehindGrid2")
        Appearance37.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance37, "Appearance37")
        Me.lblAreaBehindGrid2.Appearance = Appearance37
        Me.lblAreaBehindGrid2.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblAreaBehindGrid2.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblAreaBehindGrid2.Name = "lblAreaBehindGrid2"
        '
        'MnuCopyPaste
        '
        resources.ApplyResources(Me.MnuCopyPaste, "MnuCopyPaste")
        Me.MnuCopyPaste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolItem1, Me.ToolItem2})
        Me.MnuCopyPaste.Name = "MnuCopyPaste"
        '
        'ToolItem1
        '
        resources.ApplyResources(Me.ToolItem1, "ToolItem1")
        Me.ToolItem1.Name = "ToolItem1"
        '
        'ToolItem2
        '
        resources.ApplyResources(Me.ToolItem2, "ToolItem2")
        Me.ToolItem2.Name = "ToolItem2"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'lblRowNoChangeForeColor
        '
        resources.ApplyResources(Me.lblRowNoChangeForeColor, "lblRowNoChangeForeColor")
        Appearance20.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance20, "Appearance20")
        Me.lblRowNoChangeForeColor.Appearance = Appearance20
        Me.lblRowNoChangeForeColor.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblRowNoChangeForeColor.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblRowNoChangeForeColor.Name = "lblRowNoChangeForeColor"
        '
        'lblBidVolBackColor
        '
        resources.ApplyResources(Me.lblBidVolBackColor, "lblBidVolBackColor")
        Appearance21.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance21, "Appearance21")
        Me.lblBidVolBackColor.Appearance = Appearance21
        Me.lblBidVolBackColor.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblBidVolBackColor.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblBidVolBackColor.Name = "lblBidVolBackColor"
        '
        'lblAskVolBackColor
        '
        resources.ApplyResources(Me.lblAskVolBackColor, "lblAskVolBackColor")
        Appearance22.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance22, "Appearance22")
        Me.lblAskVolBackColor.Appearance = Appearance22
        Me.lblAskVolBackColor.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblAskVolBackColor.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblAskVolBackColor.Name = "lblAskVolBackColor"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.ChkSwitchBlinking)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.CboMenuTheam)
        Me.GroupBox1.Controls.Add(Me.coStyleLibraryFiles)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.ComboBox6)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.lblAreaBehindGrid)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.lblRowBackground)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.lblRowAlternativeBackground)
        Me.GroupBox1.Controls.Add(Me.ComboBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.ComboBox3)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.lblBlinkingUpForeColor)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.lblHighLowBackColor)
        Me.GroupBox1.Controls.Add(Me.lblBlinkingDownForeColor)
        Me.GroupBox1.Controls.Add(Me.lblBlinkingDownBackColor)
        Me.GroupBox1.Controls.Add(Me.lblBlinkingUpBackColor)
        Me.GroupBox1.Controls.Add(Me.lblRowForeColor)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'ChkSwitchBlinking
        '
        resources.ApplyResources(Me.ChkSwitchBlinking, "ChkSwitchBlinking")
        Me.ChkSwitchBlinking.Name = "ChkSwitchBlinking"
        Me.ChkSwitchBlinking.UseVisualStyleBackColor = True
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'CboMenuTheam
        '
        resources.ApplyResources(Me.CboMenuTheam, "CboMenuTheam")
        Me.CboMenuTheam.FormattingEnabled = True
        Me.CboMenuTheam.Items.AddRange(New Object() {resources.GetString("CboMenuTheam.Items"), resources.GetString("CboMenuTheam.Items1"), resources.GetString("CboMenuTheam.Items2")})
        Me.CboMenuTheam.Name = "CboMenuTheam"
        '
        'coStyleLibraryFiles
        '
        resources.ApplyResources(Me.coStyleLibraryFiles, "coStyleLibraryFiles")
        Me.coStyleLibraryFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.coStyleLibraryFiles.Name = "coStyleLibraryFiles"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'ComboBox6
        '
        resources.ApplyResources(Me.ComboBox6, "ComboBox6")
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Name = "ComboBox6"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'lblAreaBehindGrid
        '
        resources.ApplyResources(Me.lblAreaBehindGrid, "lblAreaBehindGrid")
        Appearance23.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance23, "Appearance23")
        Me.lblAreaBehindGrid.Appearance = Appearance23
        Me.lblAreaBehindGrid.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblAreaBehindGrid.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblAreaBehindGrid.Name = "lblAreaBehindGrid"
        Me.lblAreaBehindGrid.UseAppStyling = False
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'lblRowBackground
        '
        resources.ApplyResources(Me.lblRowBackground, "lblRowBackground")
        Appearance24.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance24, "Appearance24")
        Me.lblRowBackground.Appearance = Appearance24
        Me.lblRowBackground.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblRowBackground.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblRowBackground.Name = "lblRowBackground"
        Me.lblRowBackground.UseAppStyling = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'lblRowAlternativeBackground
        '
        resources.ApplyResources(Me.lblRowAlternativeBackground, "lblRowAlternativeBackground")
        Appearance25.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance25, "Appearance25")
        Me.lblRowAlternativeBackground.Appearance = Appearance25
        Me.lblRowAlternativeBackground.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblRowAlternativeBackground.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblRowAlternativeBackground.Name = "lblRowAlternativeBackground"
        Me.lblRowAlternativeBackground.UseAppStyling = False
        '
        'ComboBox4
        '
        resources.ApplyResources(Me.ComboBox4, "ComboBox4")
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Name = "ComboBox4"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.UltraLabel1)
        Me.GroupBox2.Controls.Add(Me.UltraLabel2)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.lblBidBackColor)
        Me.GroupBox2.Controls.Add(Me.lblAskBackColor)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'UltraLabel1
        '
        resources.ApplyResources(Me.UltraLabel1, "UltraLabel1")
        Appearance26.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance26, "Appearance26")
        Me.UltraLabel1.Appearance = Appearance26
        Me.UltraLabel1.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraLabel1.ContextMenuStrip = Me.MnuCopyPaste
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.UseAppStyling = False
        '
        'UltraLabel2
        '
        resources.ApplyResources(Me.UltraLabel2, "UltraLabel2")
        Appearance27.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance27, "Appearance27")
        Me.UltraLabel2.Appearance = Appearance27
        Me.UltraLabel2.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraLabel2.ContextMenuStrip = Me.MnuCopyPaste
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.UseAppStyling = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblBidBackColor
        '
        resources.ApplyResources(Me.lblBidBackColor, "lblBidBackColor")
        Appearance28.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance28, "Appearance28")
        Me.lblBidBackColor.Appearance = Appearance28
        Me.lblBidBackColor.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblBidBackColor.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblBidBackColor.Name = "lblBidBackColor"
        Me.lblBidBackColor.UseAppStyling = False
        '
        'lblAskBackColor
        '
        resources.ApplyResources(Me.lblAskBackColor, "lblAskBackColor")
        Appearance29.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance29, "Appearance29")
        Me.lblAskBackColor.Appearance = Appearance29
        Me.lblAskBackColor.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblAskBackColor.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblAskBackColor.Name = "lblAskBackColor"
        Me.lblAskBackColor.UseAppStyling = False
        '
        'ComboBox3
        '
        resources.ApplyResources(Me.ComboBox3, "ComboBox3")
        Me.ComboBox3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Name = "ComboBox3"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'ComboBox2
        '
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Name = "ComboBox2"
        '
        'lblBlinkingUpForeColor
        '
        resources.ApplyResources(Me.lblBlinkingUpForeColor, "lblBlinkingUpForeColor")
        Appearance30.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance30, "Appearance30")
        Me.lblBlinkingUpForeColor.Appearance = Appearance30
        Me.lblBlinkingUpForeColor.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblBlinkingUpForeColor.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblBlinkingUpForeColor.Name = "lblBlinkingUpForeColor"
        Me.lblBlinkingUpForeColor.UseAppStyling = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'ComboBox1
        '
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Name = "ComboBox1"
        '
        'lblHighLowBackColor
        '
        resources.ApplyResources(Me.lblHighLowBackColor, "lblHighLowBackColor")
        Appearance31.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance31, "Appearance31")
        Me.lblHighLowBackColor.Appearance = Appearance31
        Me.lblHighLowBackColor.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblHighLowBackColor.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblHighLowBackColor.Name = "lblHighLowBackColor"
        Me.lblHighLowBackColor.UseAppStyling = False
        '
        'lblBlinkingDownForeColor
        '
        resources.ApplyResources(Me.lblBlinkingDownForeColor, "lblBlinkingDownForeColor")
        Appearance32.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance32, "Appearance32")
        Me.lblBlinkingDownForeColor.Appearance = Appearance32
        Me.lblBlinkingDownForeColor.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblBlinkingDownForeColor.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblBlinkingDownForeColor.Name = "lblBlinkingDownForeColor"
        Me.lblBlinkingDownForeColor.UseAppStyling = False
        '
        'lblBlinkingDownBackColor
        '
        resources.ApplyResources(Me.lblBlinkingDownBackColor, "lblBlinkingDownBackColor")
        Appearance33.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance33, "Appearance33")
        Me.lblBlinkingDownBackColor.Appearance = Appearance33
        Me.lblBlinkingDownBackColor.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblBlinkingDownBackColor.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblBlinkingDownBackColor.Name = "lblBlinkingDownBackColor"
        Me.lblBlinkingDownBackColor.UseAppStyling = False
        '
        'lblBlinkingUpBackColor
        '
        resources.ApplyResources(Me.lblBlinkingUpBackColor, "lblBlinkingUpBackColor")
        Appearance34.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance34, "Appearance34")
        Me.lblBlinkingUpBackColor.Appearance = Appearance34
        Me.lblBlinkingUpBackColor.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblBlinkingUpBackColor.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblBlinkingUpBackColor.Name = "lblBlinkingUpBackColor"
        Me.lblBlinkingUpBackColor.UseAppStyling = False
        '
        'lblRowForeColor
        '
        resources.ApplyResources(Me.lblRowForeColor, "lblRowForeColor")
        Appearance35.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance35, "Appearance35")
        Me.lblRowForeColor.Appearance = Appearance35
        Me.lblRowForeColor.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        Me.lblRowForeColor.ContextMenuStrip = Me.MnuCopyPaste
        Me.lblRowForeColor.Name = "lblRowForeColor"
        Me.lblRowForeColor.UseAppStyling = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        '
        'BtnSave
        '
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.Name = "BtnSave"
        '
        'BtnSetAsDefault
        '
        resources.ApplyResources(Me.BtnSetAsDefault, "BtnSetAsDefault")
        Me.BtnSetAsDefault.Name = "BtnSetAsDefault"
        '
        'BtnCybenixTemplate
        '
        resources.ApplyResources(Me.BtnCybenixTemplate, "BtnCybenixTemplate")
        Me.BtnCybenixTemplate.Name = "BtnCybenixTemplate"
        '
        'BtnDelete
        '
        resources.ApplyResources(Me.BtnDelete, "BtnDelete")
        Me.BtnDelete.Name = "BtnDelete"
        '
        'UltraFormManager1
        '
        Me.UltraFormManager1.Form = Me
        '
        'frmWLOptions_Fill_Panel
        '
        resources.ApplyResources(Me.frmWLOptions_Fill_Panel, "frmWLOptions_Fill_Panel")
        Me.frmWLOptions_Fill_Panel.Controls.Add(Me.BtnDelete)
        Me.frmWLOptions_Fill_Panel.Controls.Add(Me.BtnCybenixTemplate)
        Me.frmWLOptions_Fill_Panel.Controls.Add(Me.BtnSetAsDefault)
        Me.frmWLOptions_Fill_Panel.Controls.Add(Me.GroupBox1)
        Me.frmWLOptions_Fill_Panel.Controls.Add(Me.BtnSave)
        Me.frmWLOptions_Fill_Panel.Controls.Add(Me.UltraPanel1)
        Me.frmWLOptions_Fill_Panel.Controls.Add(Me.btnClose)
        Me.frmWLOptions_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmWLOptions_Fill_Panel.Name = "frmWLOptions_Fill_Panel"
        '
        '_frmWLOptions_UltraFormManager_Dock_Area_Left
        '
        resources.ApplyResources(Me._frmWLOptions_UltraFormManager_Dock_Area_Left, "_frmWLOptions_UltraFormManager_Dock_Area_Left")
        Me._frmWLOptions_UltraFormManager_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmWLOptions_UltraFormManager_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmWLOptions_UltraFormManager_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Left
        Me._frmWLOptions_UltraFormManager_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmWLOptions_UltraFormManager_Dock_Area_Left.FormManager = Me.UltraFormManager1
        Me._frmWLOptions_UltraFormManager_Dock_Area_Left.InitialResizeAreaExtent = 8
        Me._frmWLOptions_UltraFormManager_Dock_Area_Left.Name = "_frmWLOptions_UltraFormManager_Dock_Area_Left"
        '
        '_frmWLOptions_UltraFormManager_Dock_Area_Right
        '
        resources.ApplyResources(Me._frmWLOptions_UltraFormManager_Dock_Area_Right, "_frmWLOptions_UltraFormManager_Dock_Area_Right")
        Me._frmWLOptions_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmWLOptions_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmWLOptions_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right
        Me._frmWLOptions_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmWLOptions_UltraFormManager_Dock_Area_Right.FormManager = Me.UltraFormManager1
        Me._frmWLOptions_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._frmWLOptions_UltraFormManager_Dock_Area_Right.Name = "_frmWLOptions_UltraFormManager_Dock_Area_Right"
        '
        '_frmWLOptions_UltraFormManager_Dock_Area_Top
        '
        resources.ApplyResources(Me._frmWLOptions_UltraFormManager_Dock_Area_Top, "_frmWLOptions_UltraFormManager_Dock_Area_Top")
        Me._frmWLOptions_UltraFormManager_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmWLOptions_UltraFormManager_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmWLOptions_UltraFormManager_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Top
        Me._frmWLOptions_UltraFormManager_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmWLOptions_UltraFormManager_Dock_Area_Top.FormManager = Me.UltraFormManager1
        Me._frmWLOptions_UltraFormManager_Dock_Area_Top.Name = "_frmWLOptions_UltraFormManager_Dock_Area_Top"
        '
        '_frmWLOptions_UltraFormManager_Dock_Area_Bottom
        '
        resources.ApplyResources(Me._frmWLOptions_UltraFormManager_Dock_Area_Bottom, "_frmWLOptions_UltraFormManager_Dock_Area_Bottom")
        Me._frmWLOptions_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmWLOptions_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmWLOptions_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom
        Me._frmWLOptions_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmWLOptions_UltraFormManager_Dock_Area_Bottom.FormManager = Me.UltraFormManager1
        Me._frmWLOptions_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        Me._frmWLOptions_UltraFormManager_Dock_Area_Bottom.Name = "_frmWLOptions_UltraFormManager_Dock_Area_Bottom"
        '
        'frmWLOptions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.Controls.Add(Me.frmWLOptions_Fill_Panel)
        Me.Controls.Add(Me._frmWLOptions_UltraFormManager_Dock_Area_Left)
        Me.Controls.Add(Me._frmWLOptions_UltraFormManager_Dock_Area_Right)
        Me.Controls.Add(Me._frmWLOptions_UltraFormManager_Dock_Area_Top)
        Me.Controls.Add(Me._frmWLOptions_UltraFormManager_Dock_Area_Bottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmWLOptions"
        Me.ShowIcon = False
        DirectCast(Me.UltraPanel1.ClientArea, System.Windows.Forms.Control).ResumeLayout(False)
        DirectCast(Me.UltraPanel1.ClientArea, System.Windows.Forms.Control).PerformLayout()
        DirectCast(Me.UltraPanel1, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.WlDemoGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuCopyPaste.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmWLOptions_Fill_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
