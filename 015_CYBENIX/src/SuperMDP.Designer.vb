Namespace CYBENIX
Partial Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SuperMDP))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("MD", -1)
        Dim Bid As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Bid")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim QTY As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("QTY")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Broker As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Broker")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Shares As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Shares")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MyQTY As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MyQTY")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Actions As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Actions")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim calc As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("calc")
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
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("MO", -1)
        Dim Ask As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Ask")
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim QTY2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("QTY")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Broker2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Broker")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Shares2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Shares")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MyQTY2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MyQTY")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Actions2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Actions")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim calc2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("calc")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraCalcManager1 = New Infragistics.Win.UltraWinCalcManager.UltraCalcManager(Me.components)
        Me.MDBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Winsock1 = New AxMSWinsockLib.AxWinsock()
        Me.UltraGrid2 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.MOBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraCalcManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.Winsock1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MOBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraLabel1
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Appearance1.BackColor2 = System.Drawing.Color.White
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance1.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance1.FontData.Name = resources.GetString("resource.Name")
        Appearance1.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance1.ForeColor = System.Drawing.Color.Black
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance1, "Appearance1")
        Me.UltraLabel1.Appearance = Appearance1
        Me.UltraLabel1.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.None
        resources.ApplyResources(Me.UltraLabel1, "UltraLabel1")
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.UseAppStyling = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.UltraGrid1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'UltraGrid1
        '
        Me.UltraGrid1.CalcManager = Me.UltraCalcManager1
        Me.UltraGrid1.CausesValidation = False
        Me.UltraGrid1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.UltraGrid1.DataSource = Me.MDBindingSource
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(254, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.White
        Appearance2.BackGradientStyle = CType(17, Infragistics.Win.GradientStyle)
        Appearance2.BackHatchStyle = CType(3, Infragistics.Win.BackHatchStyle)
        Appearance2.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance2
        Me.UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Bid.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Bid.CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.White
        Appearance3.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        resources.ApplyResources(Appearance3, "Appearance3")
        Bid.CellAppearance = Appearance3
        Bid.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Bid.Header.VisiblePosition = 3
        Bid.LockedWidth = True
        Bid.MaxWidth = 60
        Bid.RowLayoutColumnInfo.LabelSpan = 0
        Bid.RowLayoutColumnInfo.OriginX = 8
        Bid.RowLayoutColumnInfo.OriginY = 0
        Bid.RowLayoutColumnInfo.ParentGroup = Nothing
        Bid.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(78, 20)
        Bid.RowLayoutColumnInfo.SpanX = 2
        Bid.RowLayoutColumnInfo.SpanY = 2
        Bid.Width = 53
        resources.ApplyResources(Appearance4, "Appearance4")
        QTY.CellAppearance = Appearance4
        QTY.Header.VisiblePosition = 0
        QTY.Hidden = True
        QTY.RowLayoutColumnInfo.ParentGroup = Nothing
        QTY.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(0, 20)
        resources.ApplyResources(Appearance5, "Appearance5")
        Broker.CellAppearance = Appearance5
        Broker.Header.VisiblePosition = 1
        Broker.Hidden = True
        Broker.RowLayoutColumnInfo.ParentGroup = Nothing
        Broker.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(0, 20)
        resources.ApplyResources(Appearance6, "Appearance6")
        Shares.CellAppearance = Appearance6
        Shares.Header.VisiblePosition = 2
        Shares.RowLayoutColumnInfo.OriginX = 6
        Shares.RowLayoutColumnInfo.OriginY = 0
        Shares.RowLayoutColumnInfo.ParentGroup = Nothing
        Shares.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(170, 20)
        Shares.RowLayoutColumnInfo.SpanX = 2
        Shares.RowLayoutColumnInfo.SpanY = 2
        Shares.Width = 195
        resources.ApplyResources(Appearance7, "Appearance7")
        MyQTY.CellAppearance = Appearance7
        MyQTY.Header.VisiblePosition = 4
        MyQTY.Hidden = True
        MyQTY.RowLayoutColumnInfo.OriginX = 4
        MyQTY.RowLayoutColumnInfo.OriginY = 0
        MyQTY.RowLayoutColumnInfo.ParentGroup = Nothing
        MyQTY.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(0, 20)
        MyQTY.RowLayoutColumnInfo.SpanX = 2
        MyQTY.RowLayoutColumnInfo.SpanY = 2
        resources.ApplyResources(Appearance8, "Appearance8")
        Actions.CellAppearance = Appearance8
        Actions.Header.VisiblePosition = 5
        Actions.Hidden = True
        Actions.LockedWidth = True
        Actions.MaxWidth = 85
        Actions.MinWidth = 80
        Actions.RowLayoutColumnInfo.AllowCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None
        Actions.RowLayoutColumnInfo.AllowLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.None
        Actions.RowLayoutColumnInfo.OriginX = 2
        Actions.RowLayoutColumnInfo.OriginY = 0
        Actions.RowLayoutColumnInfo.ParentGroup = Nothing
        Actions.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(0, 20)
        Actions.RowLayoutColumnInfo.SpanX = 2
        Actions.RowLayoutColumnInfo.SpanY = 2
        Actions.Width = 85
        resources.ApplyResources(Appearance9, "Appearance9")
        calc.CellAppearance = Appearance9
        calc.Header.VisiblePosition = 6
        calc.Hidden = True
        calc.RowLayoutColumnInfo.ParentGroup = Nothing
        calc.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(0, 20)
        UltraGridBand1.Columns.AddRange(New Object() {Bid, QTY, Broker, Shares, MyQTY, Actions, calc})
        Appearance10.BackColor = System.Drawing.Color.LightPink
        Appearance10.BackColor2 = System.Drawing.Color.White
        Appearance10.BackGradientStyle = CType(38, Infragistics.Win.GradientStyle)
        UltraGridBand1.Header.Appearance = Appearance10
        UltraGridBand1.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        UltraGridBand1.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid
        UltraGridBand1.Override.BorderStyleSummaryFooter = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance11.AlphaLevel = CType(255, Short)
        Appearance11.BackColor = System.Drawing.Color.White
        UltraGridBand1.Override.RowAlternateAppearance = Appearance11
        Appearance12.AlphaLevel = CType(200, Short)
        Appearance12.BackColor = System.Drawing.Color.White
        Appearance12.BorderAlpha = Infragistics.Win.Alpha.Opaque
        Appearance12.BorderColor = System.Drawing.Color.Gray
        Appearance12.BorderColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance12.BorderColor3DBase = System.Drawing.Color.Gray
        UltraGridBand1.Override.RowAppearance = Appearance12
        UltraGridBand1.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFree
        UltraGridBand1.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        UltraGridBand1.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        UltraGridBand1.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        UltraGridBand1.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
        UltraGridBand1.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.InGroupByRows
        UltraGridBand1.Override.SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridBand1.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        resources.ApplyResources(UltraGridBand1, "UltraGridBand1")
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance13.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance13.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance13
        Appearance14.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance14
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance15.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance15.BackColor2 = System.Drawing.SystemColors.Control
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance15.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance15
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free
        Me.UltraGrid1.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance16.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance16
        Appearance17.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance17
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance18.BackColor = System.Drawing.SystemColors.Control
        Appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance18.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance18.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance18
        resources.ApplyResources(Appearance19, "Appearance19")
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance19
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Appearance20.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance20
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.UltraGrid1, "UltraGrid1")
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.UseAppStyling = False
        Me.UltraGrid1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraGrid1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraCalcManager1
        '
        Me.UltraCalcManager1.ContainingControl = Me
        '
        'MDBindingSource
        '
        Me.MDBindingSource.DataSource = GetType(MeldeTo.MD)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Winsock1)
        Me.Panel1.Controls.Add(Me.UltraGrid2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Winsock1
        '
        resources.ApplyResources(Me.Winsock1, "Winsock1")
        Me.Winsock1.Name = "Winsock1"
        Me.Winsock1.OcxState = CType(resources.GetObject("Winsock1.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'UltraGrid2
        '
        Me.UltraGrid2.CalcManager = Me.UltraCalcManager1
        Me.UltraGrid2.CausesValidation = False
        Me.UltraGrid2.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.UltraGrid2.DataSource = Me.MOBindingSource
        Appearance21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Appearance21.BackColor2 = System.Drawing.Color.White
        Appearance21.BackGradientStyle = CType(20, Infragistics.Win.GradientStyle)
        Appearance21.BackHatchStyle = CType(3, Infragistics.Win.BackHatchStyle)
        Me.UltraGrid2.DisplayLayout.Appearance = Appearance21
        Me.UltraGrid2.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        resources.ApplyResources(Appearance22, "Appearance22")
        Ask.CellAppearance = Appearance22
        Ask.Header.VisiblePosition = 0
        Ask.RowLayoutColumnInfo.ParentGroup = Nothing
        Ask.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(60, 20)
        resources.ApplyResources(Appearance23, "Appearance23")
        QTY2.CellAppearance = Appearance23
        QTY2.Header.VisiblePosition = 1
        QTY2.Hidden = True
        QTY2.RowLayoutColumnInfo.ParentGroup = Nothing
        QTY2.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(0, 20)
        resources.ApplyResources(Appearance24, "Appearance24")
        Broker2.CellAppearance = Appearance24
        Broker2.Header.VisiblePosition = 2
        Broker2.Hidden = True
        Broker2.RowLayoutColumnInfo.ParentGroup = Nothing
        Broker2.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(0, 20)
        resources.ApplyResources(Appearance25, "Appearance25")
        Shares2.CellAppearance = Appearance25
        Shares2.Header.VisiblePosition = 3
        Shares2.RowLayoutColumnInfo.ParentGroup = Nothing
        Shares2.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(189, 20)
        resources.ApplyResources(Appearance26, "Appearance26")
        MyQTY2.CellAppearance = Appearance26
        MyQTY2.Header.VisiblePosition = 4
        MyQTY2.Hidden = True
        MyQTY2.RowLayoutColumnInfo.ParentGroup = Nothing
        MyQTY2.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(0, 20)
        resources.ApplyResources(Appearance27, "Appearance27")
        Actions2.CellAppearance = Appearance27
        Actions2.Header.VisiblePosition = 5
        Actions2.Hidden = True
        Actions2.RowLayoutColumnInfo.ParentGroup = Nothing
        Actions2.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(0, 20)
        resources.ApplyResources(Appearance28, "Appearance28")
        calc2.CellAppearance = Appearance28
        calc2.Header.VisiblePosition = 6
        calc2.Hidden = True
        calc2.RowLayoutColumnInfo.ParentGroup = Nothing
        calc2.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(0, 20)
        UltraGridBand2.Columns.AddRange(New Object() {Ask, QTY2, Broker2, Shares2, MyQTY2, Actions2, calc2})
        Appearance29.BackColor = System.Drawing.Color.LightPink
        Appearance29.BackColor2 = System.Drawing.Color.White
        Appearance29.BackGradientStyle = CType(38, Infragistics.Win.GradientStyle)
        UltraGridBand2.Header.Appearance = Appearance29
        UltraGridBand2.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        UltraGridBand2.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid
        UltraGridBand2.Override.BorderStyleSummaryFooter = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance30.AlphaLevel = CType(255, Short)
        Appearance30.BackColor = System.Drawing.Color.White
        UltraGridBand2.Override.RowAlternateAppearance = Appearance30
        Appearance31.AlphaLevel = CType(200, Short)
        Appearance31.BackColor = System.Drawing.Color.White
        Appearance31.BorderAlpha = Infragistics.Win.Alpha.Opaque
        Appearance31.BorderColor = System.Drawing.Color.Gray
        Appearance31.BorderColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance31.BorderColor3DBase = System.Drawing.Color.Gray
        UltraGridBand2.Override.RowAppearance = Appearance31
        UltraGridBand2.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFree
        UltraGridBand2.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        UltraGridBand2.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        UltraGridBand2.Override.SelectTypeGroupByRow = Infragistics.Win.UltraWinGrid.SelectType.None
        UltraGridBand2.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Appearance32.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        UltraGridBand2.Override.SpecialRowSeparatorAppearance = Appearance32
        UltraGridBand2.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.InGroupByRows
        UltraGridBand2.Override.SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridBand2.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        resources.ApplyResources(UltraGridBand2, "UltraGridBand2")
        Me.UltraGrid2.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.UltraGrid2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.UltraGrid2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid2.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid2.DisplayLayout.MaxRowScrollRegions = 1
        Me.UltraGrid2.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free
        Me.UltraGrid2.DisplayLayout.Override.AllowColSwapping = Infragistics.Win.UltraWinGrid.AllowColSwapping.NotAllowed
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance33.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid2.DisplayLayout.Override.CellAppearance = Appearance33
        Me.UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Me.UltraGrid2.DisplayLayout.Override.CellPadding = 0
        Appearance34.BackColor = System.Drawing.SystemColors.Control
        Appearance34.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance34.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance34.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.Override.GroupByRowAppearance = Appearance34
        resources.ApplyResources(Appearance35, "Appearance35")
        Me.UltraGrid2.DisplayLayout.Override.HeaderAppearance = Appearance35
        Me.UltraGrid2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Me.UltraGrid2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid2.DisplayLayout.Override.RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.Fixed
        Appearance36.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance36
        Me.UltraGrid2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.UltraGrid2, "UltraGrid2")
        Me.UltraGrid2.Name = "UltraGrid2"
        Me.UltraGrid2.UseAppStyling = False
        Me.UltraGrid2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraGrid2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'MOBindingSource
        '
        Me.MOBindingSource.DataSource = GetType(MeldeTo.MO)
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 5000
        '
        'UltraToolTipManager1
        '
        Me.UltraToolTipManager1.ContainingControl = Me
        '
        'SuperMDP
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Name = "SuperMDP"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraCalcManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.Winsock1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MOBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
