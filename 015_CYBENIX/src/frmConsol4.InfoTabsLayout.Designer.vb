Namespace CYBENIX
Partial Class frmConsol4
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsol4))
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
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BidPremium")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BPreValue")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AskPremium")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("APreValue")
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BidPremium")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BPreValue")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("AskPremium")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("APreValue")
        Dim Appearance237 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance238 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance239 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance240 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance241 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance242 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance243 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance244 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance245 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand4 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtWatchlistDs", -1)
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SymbolAlias")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("pClose")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("high")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("low")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("bid")
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("bidvol")
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("offer")
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("offervol")
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("cprice")
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("trades")
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("percent")
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("mvolume")
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("mvalue")
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vchange")
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ticker_id")
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("avgPrice")
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitUp")
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitDown")
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("arbcds")
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("High52")
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Low52")
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Open")
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn29 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKT", 0)
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        CType(Me.pnlTPSL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTPSL.ClientArea.SuspendLayout()
        Me.pnlTPSL.SuspendLayout()
        CType(Me.pnlPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPrice.ClientArea.SuspendLayout()
        Me.pnlPrice.SuspendLayout()
        CType(Me.UltraGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtWatchlistDsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsWatchlist.DtWatchlistDs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraNins
        '
        Me.UltraNins.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraNins.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance62.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance62.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance62.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance62.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance62, "Appearance62")
        Me.UltraNins.DisplayLayout.GroupByBox.Appearance = Appearance62
        Appearance63.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance63, "Appearance63")
        Me.UltraNins.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance63
        Me.UltraNins.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance64.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance64.BackColor2 = System.Drawing.SystemColors.Control
        Appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance64.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance64, "Appearance64")
        Me.UltraNins.DisplayLayout.GroupByBox.PromptAppearance = Appearance64
        Me.UltraNins.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraNins.DisplayLayout.MaxRowScrollRegions = 1
        Appearance65.BackColor = System.Drawing.SystemColors.Window
        Appearance65.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Appearance65, "Appearance65")
        Me.UltraNins.DisplayLayout.Override.ActiveCellAppearance = Appearance65
        Appearance66.BackColor = System.Drawing.SystemColors.Highlight
        Appearance66.ForeColor = System.Drawing.SystemColors.HighlightText
        resources.ApplyResources(Appearance66, "Appearance66")
        Me.UltraNins.DisplayLayout.Override.ActiveRowAppearance = Appearance66
        Me.UltraNins.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraNins.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance67.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance67, "Appearance67")
        Me.UltraNins.DisplayLayout.Override.CardAreaAppearance = Appearance67
        Appearance68.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance68, "Appearance68")
        Appearance68.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraNins.DisplayLayout.Override.CellAppearance = Appearance68
        Me.UltraNins.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraNins.DisplayLayout.Override.CellPadding = 0
        Appearance69.BackColor = System.Drawing.SystemColors.Control
        Appearance69.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance69.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance69.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance69.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance69, "Appearance69")
        Me.UltraNins.DisplayLayout.Override.GroupByRowAppearance = Appearance69
        Me.UltraNins.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraNins.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance70.BackColor = System.Drawing.SystemColors.Window
        Appearance70.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance70, "Appearance70")
        Me.UltraNins.DisplayLayout.Override.RowAppearance = Appearance70
        Me.UltraNins.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance71.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Appearance71, "Appearance71")
        Me.UltraNins.DisplayLayout.Override.TemplateAddRowAppearance = Appearance71
        Me.UltraNins.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraNins.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.UltraNins, "UltraNins")
        Me.UltraNins.Name = "UltraNins"
        Me.UltraNins.UseAppStyling = False
        '
        'DsNinsBindingSource1
        '
        Me.DsNinsBindingSource1.DataMember = "DsNins"
        Me.DsNinsBindingSource1.DataSource = Me.DsNINsBindingSource
        '
        'DsNINsBindingSource
        '
        Me.DsNINsBindingSource.DataSource = Me.DsNINs
        Me.DsNINsBindingSource.Position = 0
        '
        'DsNINs
        '
        Me.DsNINs.DataSetName = "DsNINs"
        Me.DsNINs.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.lnkPrintOrderDetails)
        Me.UltraTabPageControl3.Controls.Add(Me.lblmsg)
        resources.ApplyResources(Me.UltraTabPageControl3, "UltraTabPageControl3")
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        '
        'lnkPrintOrderDetails
        '
        Me.lnkPrintOrderDetails.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnkPrintOrderDetails, "lnkPrintOrderDetails")
        Me.lnkPrintOrderDetails.Name = "lnkPrintOrderDetails"
        Me.lnkPrintOrderDetails.TabStop = True
        Me.lnkPrintOrderDetails.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lblmsg
        '
        resources.ApplyResources(Me.lblmsg, "lblmsg")
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.UseAppStyling = False
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.UltraTabPageControl4, "UltraTabPageControl4")
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'UltraTabPageControl12
        '
        Me.UltraTabPageControl12.Controls.Add(Me.SuperMDP2)
        Me.UltraTabPageControl12.Controls.Add(Me.Panel7)
        Me.UltraTabPageControl12.Controls.Add(Me.Panel8)
        resources.ApplyResources(Me.UltraTabPageControl12, "UltraTabPageControl12")
        Me.UltraTabPageControl12.Name = "UltraTabPageControl12"
        '
        'SuperMDP2
        '
        resources.ApplyResources(Me.SuperMDP2, "SuperMDP2")
        Me.SuperMDP2.Name = "SuperMDP2"
        Me.SuperMDP2.TabStop = False
        '
        'Panel7
        '
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.iGPremium)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'iGPremium
        '
        Me.iGPremium.DataSource = Me.UltraDataSourcePremuim
        Appearance72.BackColor = System.Drawing.SystemColors.Window
        Appearance72.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.iGPremium.DisplayLayout.Appearance = Appearance72
        UltraGridBand3.ColHeadersVisible = False
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4})
        Me.iGPremium.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.iGPremium.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.iGPremium.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance73.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance73.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance73.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance73.BorderColor = System.Drawing.SystemColors.Window
        Me.iGPremium.DisplayLayout.GroupByBox.Appearance = Appearance73
        Appearance74.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGPremium.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance74
        Me.iGPremium.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance75.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance75.BackColor2 = System.Drawing.SystemColors.Control
        Appearance75.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance75.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGPremium.DisplayLayout.GroupByBox.PromptAppearance = Appearance75
        Me.iGPremium.DisplayLayout.MaxColScrollRegions = 1
        Me.iGPremium.DisplayLayout.MaxRowScrollRegions = 1
        Appearance76.BackColor = System.Drawing.SystemColors.Window
        Appearance76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.iGPremium.DisplayLayout.Override.ActiveCellAppearance = Appearance76
        Appearance77.BackColor = System.Drawing.SystemColors.Highlight
        Appearance77.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.iGPremium.DisplayLayout.Override.ActiveRowAppearance = Appearance77
        Me.iGPremium.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.iGPremium.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance78.BackColor = System.Drawing.SystemColors.Window
        Me.iGPremium.DisplayLayout.Override.CardAreaAppearance = Appearance78
        Appearance79.BorderColor = System.Drawing.Color.Silver
        Appearance79.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.iGPremium.DisplayLayout.Override.CellAppearance = Appearance79
        Me.iGPremium.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.iGPremium.DisplayLayout.Override.CellPadding = 0
        Appearance80.BackColor = System.Drawing.SystemColors.Control
        Appearance80.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance80.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance80.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance80.BorderColor = System.Drawing.SystemColors.Window
        Me.iGPremium.DisplayLayout.Override.GroupByRowAppearance = Appearance80
        resources.ApplyResources(Appearance81, "Appearance81")
        Me.iGPremium.DisplayLayout.Override.HeaderAppearance = Appearance81
        Me.iGPremium.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.iGPremium.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance82.BackColor = System.Drawing.SystemColors.Window
        Appearance82.BorderColor = System.Drawing.Color.Silver
        Me.iGPremium.DisplayLayout.Override.RowAppearance = Appearance82
        Me.iGPremium.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance83.BackColor = System.Drawing.SystemColors.ControlLight
        Me.iGPremium.DisplayLayout.Override.TemplateAddRowAppearance = Appearance83
        Me.iGPremium.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.iGPremium.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.iGPremium, "iGPremium")
        Me.iGPremium.Name = "iGPremium"
        Me.iGPremium.UseAppStyling = False
        Me.iGPremium.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraDataSourcePremuim
        '
        UltraDataColumn1.DataType = GetType(String)
        UltraDataColumn2.DataType = GetType(String)
        UltraDataColumn3.DataType = GetType(String)
        UltraDataColumn4.DataType = GetType(String)
        Me.UltraDataSourcePremuim.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4})
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.UltraTabPageControl7, "UltraTabPageControl7")
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.UczPositions1)
        Me.Panel5.Controls.Add(Me.UczCashCntrl1)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'UltraTabPageControl8
        '
        Me.UltraTabPageControl8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.UltraTabPageControl8, "UltraTabPageControl8")
        Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
        '
        'UltraTabPageControl9
        '
        Me.UltraTabPageControl9.Controls.Add(Me.pnlTPSL)
        Me.UltraTabPageControl9.Controls.Add(Me.TimeControl1)
        Me.UltraTabPageControl9.Controls.Add(Me.pnlPrice)
        resources.ApplyResources(Me.UltraTabPageControl9, "UltraTabPageControl9")
        Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
        '
        'pnlTPSL
        '
        Me.pnlTPSL.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        '
        'pnlTPSL.ClientArea
        '
        Me.pnlTPSL.ClientArea.Controls.Add(Me.BtnTPSLRemove)
        Me.pnlTPSL.ClientArea.Controls.Add(Me.lblTPLimit)
        Me.pnlTPSL.ClientArea.Controls.Add(Me.lblSLLimit)
        Me.pnlTPSL.ClientArea.Controls.Add(Me.ChkSLMKT)
        Me.pnlTPSL.ClientArea.Controls.Add(Me.ChkTPMKT)
        Me.pnlTPSL.ClientArea.Controls.Add(Me.txtSLLimit)
        Me.pnlTPSL.ClientArea.Controls.Add(Me.txtTPLimit)
        Me.pnlTPSL.ClientArea.Controls.Add(Me.BtnTPSLCancel)
        Me.pnlTPSL.ClientArea.Controls.Add(Me.btnTPSLOK)
        Me.pnlTPSL.ClientArea.Controls.Add(Me.txtSLValue)
        Me.pnlTPSL.ClientArea.Controls.Add(Me.lblSL)
        Me.pnlTPSL.ClientArea.Controls.Add(Me.txtTPValue)
        Me.pnlTPSL.ClientArea.Controls.Add(Me.lblTP)
        resources.ApplyResources(Me.pnlTPSL, "pnlTPSL")
        Me.pnlTPSL.Name = "pnlTPSL"
        Me.pnlTPSL.UseAppStyling = False
        '
        'BtnTPSLRemove
        '
        Me.BtnTPSLRemove.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnTPSLRemove, "BtnTPSLRemove")
        Me.BtnTPSLRemove.ForeColor = System.Drawing.Color.White
        Me.BtnTPSLRemove.Name = "BtnTPSLRemove"
        Me.BtnTPSLRemove.UseMnemonic = False
        Me.BtnTPSLRemove.UseVisualStyleBackColor = False
        '
        'lblTPLimit
        '
        Appearance237.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance237, "Appearance237")
        Me.lblTPLimit.Appearance = Appearance237
        resources.ApplyResources(Me.lblTPLimit, "lblTPLimit")
        Me.lblTPLimit.Name = "lblTPLimit"
        Me.lblTPLimit.UseAppStyling = False
        '
        'lblSLLimit
        '
        Appearance238.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance238, "Appearance238")
        Me.lblSLLimit.Appearance = Appearance238
        resources.ApplyResources(Me.lblSLLimit, "lblSLLimit")
        Me.lblSLLimit.Name = "lblSLLimit"
        Me.lblSLLimit.UseAppStyling = False
        '
        'ChkSLMKT
        '
        resources.ApplyResources(Me.ChkSLMKT, "ChkSLMKT")
        Me.ChkSLMKT.Checked = True
        Me.ChkSLMKT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSLMKT.Name = "ChkSLMKT"
        Me.ChkSLMKT.Tag = "-1"
        Me.ChkSLMKT.UseVisualStyleBackColor = True
        '
        'ChkTPMKT
        '
        resources.ApplyResources(Me.ChkTPMKT, "ChkTPMKT")
        Me.ChkTPMKT.Checked = True
        Me.ChkTPMKT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkTPMKT.Name = "ChkTPMKT"
        Me.ChkTPMKT.Tag = "-1"
        Me.ChkTPMKT.UseVisualStyleBackColor = True
        '
        'txtSLLimit
        '
        resources.ApplyResources(Me.txtSLLimit, "txtSLLimit")
        Me.txtSLLimit.Name = "txtSLLimit"
        Me.txtSLLimit.UseAppStyling = False
        '
        'txtTPLimit
        '
        resources.ApplyResources(Me.txtTPLimit, "txtTPLimit")
        Me.txtTPLimit.Name = "txtTPLimit"
        Me.txtTPLimit.UseAppStyling = False
        '
        'BtnTPSLCancel
        '
        Me.BtnTPSLCancel.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnTPSLCancel, "BtnTPSLCancel")
        Me.BtnTPSLCancel.ForeColor = System.Drawing.Color.White
        Me.BtnTPSLCancel.Name = "BtnTPSLCancel"
        Me.BtnTPSLCancel.UseMnemonic = False
        Me.BtnTPSLCancel.UseVisualStyleBackColor = False
        '
        'btnTPSLOK
        '
        Me.btnTPSLOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.btnTPSLOK, "btnTPSLOK")
        Me.btnTPSLOK.ForeColor = System.Drawing.Color.White
        Me.btnTPSLOK.Name = "btnTPSLOK"
        Me.btnTPSLOK.UseVisualStyleBackColor = False
        '
        'txtSLValue
        '
        resources.ApplyResources(Me.txtSLValue, "txtSLValue")
        Me.txtSLValue.Name = "txtSLValue"
        Me.txtSLValue.UseAppStyling = False
        '
        'lblSL
        '
        Appearance239.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance239, "Appearance239")
        Me.lblSL.Appearance = Appearance239
        resources.ApplyResources(Me.lblSL, "lblSL")
        Me.lblSL.Name = "lblSL"
        Me.lblSL.UseAppStyling = False
        '
        'txtTPValue
        '
        resources.ApplyResources(Me.txtTPValue, "txtTPValue")
        Me.txtTPValue.Name = "txtTPValue"
        Me.txtTPValue.UseAppStyling = False
        '
        'lblTP
        '
        Appearance240.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance240, "Appearance240")
        Me.lblTP.Appearance = Appearance240
        resources.ApplyResources(Me.lblTP, "lblTP")
        Me.lblTP.Name = "lblTP"
        Me.lblTP.UseAppStyling = False
        '
        'pnlPrice
        '
        Me.pnlPrice.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        '
        'pnlPrice.ClientArea
        '
        Me.pnlPrice.ClientArea.Controls.Add(Me.txtLastPrice)
        Me.pnlPrice.ClientArea.Controls.Add(Me.Button3)
        Me.pnlPrice.ClientArea.Controls.Add(Me.Button2)
        Me.pnlPrice.ClientArea.Controls.Add(Me.UltraLabel6)
        Me.pnlPrice.ClientArea.Controls.Add(Me.txtVarince)
        Me.pnlPrice.ClientArea.Controls.Add(Me.UltraLabel5)
        Me.pnlPrice.ClientArea.Controls.Add(Me.cbopricetype)
        Me.pnlPrice.ClientArea.Controls.Add(Me.UltraLabel2)
        Me.pnlPrice.ClientArea.Controls.Add(Me.UltraPriceName)
        Me.pnlPrice.ClientArea.Controls.Add(Me.lblpricesymbol)
        Me.pnlPrice.ClientArea.Controls.Add(Me.UltraGrid3)
        resources.ApplyResources(Me.pnlPrice, "pnlPrice")
        Me.pnlPrice.Name = "pnlPrice"
        Me.pnlPrice.UseAppStyling = False
        '
        'txtLastPrice
        '
        Appearance241.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance241, "Appearance241")
        Me.txtLastPrice.Appearance = Appearance241
        resources.ApplyResources(Me.txtLastPrice, "txtLastPrice")
        Me.txtLastPrice.Name = "txtLastPrice"
        Me.txtLastPrice.UseAppStyling = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Name = "Button3"
        Me.Button3.UseMnemonic = False
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'UltraLabel6
        '
        Appearance242.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance242, "Appearance242")
        Me.UltraLabel6.Appearance = Appearance242
        resources.ApplyResources(Me.UltraLabel6, "UltraLabel6")
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.UseAppStyling = False
        '
        'txtVarince
        '
        resources.ApplyResources(Me.txtVarince, "txtVarince")
        Me.txtVarince.Name = "txtVarince"
        Me.txtVarince.UseAppStyling = False
        '
        'UltraLabel5
        '
        Appearance243.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance243, "Appearance243")
        Me.UltraLabel5.Appearance = Appearance243
        resources.ApplyResources(Me.UltraLabel5, "UltraLabel5")
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.UseAppStyling = False
        '
        'cbopricetype
        '
        Me.cbopricetype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbopricetype.FormattingEnabled = True
        Me.cbopricetype.Items.AddRange(New Object() {resources.GetString("cbopricetype.Items"), resources.GetString("cbopricetype.Items1"), resources.GetString("cbopricetype.Items2"), resources.GetString("cbopricetype.Items3"), resources.GetString("cbopricetype.Items4"), resources.GetString("cbopricetype.Items5")})
        resources.ApplyResources(Me.cbopricetype, "cbopricetype")
        Me.cbopricetype.Name = "cbopricetype"
        Me.cbopricetype.Tag = ""
        '
        'UltraLabel2
        '
        Appearance244.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance244, "Appearance244")
        Me.UltraLabel2.Appearance = Appearance244
        resources.ApplyResources(Me.UltraLabel2, "UltraLabel2")
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.UseAppStyling = False
        '
        'UltraPriceName
        '
        resources.ApplyResources(Me.UltraPriceName, "UltraPriceName")
        Me.UltraPriceName.Name = "UltraPriceName"
        '
        'lblpricesymbol
        '
        Appearance245.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance245, "Appearance245")
        Me.lblpricesymbol.Appearance = Appearance245
        resources.ApplyResources(Me.lblpricesymbol, "lblpricesymbol")
        Me.lblpricesymbol.Name = "lblpricesymbol"
        Me.lblpricesymbol.UseAppStyling = False
        '
        'UltraGrid3
        '
        Me.UltraGrid3.DataSource = Me.DtWatchlistDsBindingSource
        Appearance96.BackColor = System.Drawing.SystemColors.Window
        Appearance96.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid3.DisplayLayout.Appearance = Appearance96
        Me.UltraGrid3.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn5.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.VisiblePosition = 0
        UltraGridColumn5.Hidden = True
        UltraGridColumn5.Width = 34
        UltraGridColumn6.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn6.Header, "UltraGridColumn136.Header")
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.Fixed = True
        UltraGridColumn6.Header.VisiblePosition = 1
        UltraGridColumn6.Hidden = True
        UltraGridColumn6.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn6.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn6.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(112, 0)
        UltraGridColumn6.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn6.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn6.Width = 90
        UltraGridColumn6.ForceApplyResources = "Header"
        UltraGridColumn7.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn7.Header.Editor = Nothing
        UltraGridColumn7.Header.Fixed = True
        UltraGridColumn7.Header.VisiblePosition = 2
        UltraGridColumn7.Hidden = True
        UltraGridColumn7.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn7.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn7.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(173, 0)
        UltraGridColumn7.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn7.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn7.Width = 88
        UltraGridColumn8.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn8.Header, "UltraGridColumn138.Header")
        UltraGridColumn8.Header.Editor = Nothing
        UltraGridColumn8.Header.VisiblePosition = 3
        UltraGridColumn8.RowLayoutColumnInfo.OriginX = 7
        UltraGridColumn8.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn8.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn8.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn8.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn8.Width = 40
        UltraGridColumn8.ForceApplyResources = "Header"
        UltraGridColumn9.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn9.Header, "UltraGridColumn139.Header")
        UltraGridColumn9.Header.Editor = Nothing
        UltraGridColumn9.Header.VisiblePosition = 4
        UltraGridColumn9.RowLayoutColumnInfo.OriginX = 1
        UltraGridColumn9.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn9.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn9.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn9.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn9.Width = 40
        UltraGridColumn9.ForceApplyResources = "Header"
        UltraGridColumn10.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn10.Header, "UltraGridColumn140.Header")
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.VisiblePosition = 5
        UltraGridColumn10.RowLayoutColumnInfo.OriginX = 3
        UltraGridColumn10.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn10.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn10.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn10.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn10.Width = 40
        UltraGridColumn10.ForceApplyResources = "Header"
        UltraGridColumn11.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance97.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        resources.ApplyResources(Appearance97, "Appearance97")
        UltraGridColumn11.CellAppearance = Appearance97
        UltraGridColumn11.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn11.Header, "UltraGridColumn141.Header")
        UltraGridColumn11.Header.Editor = Nothing
        UltraGridColumn11.Header.Fixed = True
        UltraGridColumn11.Header.VisiblePosition = 6
        UltraGridColumn11.Hidden = True
        UltraGridColumn11.RowLayoutColumnInfo.OriginX = 10
        UltraGridColumn11.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn11.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(90, 0)
        UltraGridColumn11.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn11.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn11.Width = 88
        UltraGridColumn11.ForceApplyResources = "Header"
        UltraGridColumn12.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance98.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        resources.ApplyResources(Appearance98, "Appearance98")
        UltraGridColumn12.CellAppearance = Appearance98
        UltraGridColumn12.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn12.Header.Editor = Nothing
        UltraGridColumn12.Header.Fixed = True
        UltraGridColumn12.Header.VisiblePosition = 7
        UltraGridColumn12.Hidden = True
        UltraGridColumn12.RowLayoutColumnInfo.OriginX = 8
        UltraGridColumn12.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn12.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn12.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn12.Width = 88
        UltraGridColumn13.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance99.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        resources.ApplyResources(Appearance99, "Appearance99")
        UltraGridColumn13.CellAppearance = Appearance99
        UltraGridColumn13.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn13.Header, "UltraGridColumn143.Header")
        UltraGridColumn13.Header.Editor = Nothing
        UltraGridColumn13.Header.Fixed = True
        UltraGridColumn13.Header.VisiblePosition = 8
        UltraGridColumn13.Hidden = True
        UltraGridColumn13.RowLayoutColumnInfo.OriginX = 12
        UltraGridColumn13.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn13.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(91, 0)
        UltraGridColumn13.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn13.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn13.Width = 88
        UltraGridColumn13.ForceApplyResources = "Header"
        UltraGridColumn14.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance100.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        resources.ApplyResources(Appearance100, "Appearance100")
        UltraGridColumn14.CellAppearance = Appearance100
        UltraGridColumn14.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.Fixed = True
        UltraGridColumn14.Header.VisiblePosition = 9
        UltraGridColumn14.Hidden = True
        UltraGridColumn14.RowLayoutColumnInfo.OriginX = 14
        UltraGridColumn14.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn14.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(91, 0)
        UltraGridColumn14.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn14.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn14.Width = 88
        UltraGridColumn15.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance101, "Appearance101")
        UltraGridColumn15.CellAppearance = Appearance101
        UltraGridColumn15.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance102, "Appearance102")
        UltraGridColumn15.Header.Appearance = Appearance102
        resources.ApplyResources(UltraGridColumn15.Header, "UltraGridColumn145.Header")
        UltraGridColumn15.Header.Editor = Nothing
        UltraGridColumn15.Header.Fixed = True
        UltraGridColumn15.Header.VisiblePosition = 10
        UltraGridColumn15.RowLayoutColumnInfo.OriginX = 5
        UltraGridColumn15.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn15.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn15.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn15.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn15.Width = 88
        UltraGridColumn15.ForceApplyResources = "Header"
        UltraGridColumn16.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance103, "Appearance103")
        UltraGridColumn16.CellAppearance = Appearance103
        UltraGridColumn16.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn16.Header, "UltraGridColumn146.Header")
        UltraGridColumn16.Header.Editor = Nothing
        UltraGridColumn16.Header.VisiblePosition = 11
        UltraGridColumn16.Hidden = True
        UltraGridColumn16.Width = 40
        UltraGridColumn16.ForceApplyResources = "Header"
        UltraGridColumn17.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn17.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance104, "Appearance104")
        UltraGridColumn17.Header.Appearance = Appearance104
        resources.ApplyResources(UltraGridColumn17.Header, "UltraGridColumn147.Header")
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.VisiblePosition = 12
        UltraGridColumn17.Hidden = True
        UltraGridColumn17.Width = 40
        UltraGridColumn17.ForceApplyResources = "Header"
        UltraGridColumn18.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance105, "Appearance105")
        UltraGridColumn18.CellAppearance = Appearance105
        UltraGridColumn18.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn18.Header.Editor = Nothing
        UltraGridColumn18.Header.VisiblePosition = 13
        UltraGridColumn18.Hidden = True
        UltraGridColumn18.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn18.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn18.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(114, 0)
        UltraGridColumn18.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn18.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn18.Width = 40
        resources.ApplyResources(UltraGridColumn18.Header, "UltraGridColumn148.Header")
        UltraGridColumn18.ForceApplyResources = "Header"
        UltraGridColumn19.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance106, "Appearance106")
        UltraGridColumn19.CellAppearance = Appearance106
        UltraGridColumn19.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn19.Header.Editor = Nothing
        UltraGridColumn19.Header.VisiblePosition = 14
        UltraGridColumn19.Hidden = True
        UltraGridColumn19.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn19.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn19.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(112, 0)
        UltraGridColumn19.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn19.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn19.Width = 40
        resources.ApplyResources(UltraGridColumn19.Header, "UltraGridColumn149.Header")
        UltraGridColumn19.ForceApplyResources = "Header"
        UltraGridColumn20.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn20.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn20.Header.Editor = Nothing
        UltraGridColumn20.Header.VisiblePosition = 15
        UltraGridColumn20.Hidden = True
        UltraGridColumn20.Width = 40
        UltraGridColumn21.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn21.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance107, "Appearance107")
        UltraGridColumn21.Header.Appearance = Appearance107
        UltraGridColumn21.Header.Editor = Nothing
        UltraGridColumn21.Header.VisiblePosition = 16
        UltraGridColumn21.Hidden = True
        UltraGridColumn21.Width = 40
        UltraGridColumn22.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance108, "Appearance108")
        UltraGridColumn22.CellAppearance = Appearance108
        UltraGridColumn22.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn22.Header, "UltraGridColumn152.Header")
        UltraGridColumn22.Header.Editor = Nothing
        UltraGridColumn22.Header.VisiblePosition = 17
        UltraGridColumn22.RowLayoutColumnInfo.OriginX = 9
        UltraGridColumn22.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn22.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn22.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn22.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn22.Width = 40
        UltraGridColumn22.ForceApplyResources = "Header"
        UltraGridColumn23.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn23.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance109, "Appearance109")
        UltraGridColumn23.Header.Appearance = Appearance109
        UltraGridColumn23.Header.Editor = Nothing
        UltraGridColumn23.Header.Fixed = True
        UltraGridColumn23.Header.VisiblePosition = 18
        UltraGridColumn23.Hidden = True
        UltraGridColumn23.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn23.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn23.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(71, 0)
        UltraGridColumn23.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn23.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn23.Width = 88
        UltraGridColumn24.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance110, "Appearance110")
        UltraGridColumn24.CellAppearance = Appearance110
        UltraGridColumn24.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn24.Header.Editor = Nothing
        UltraGridColumn24.Header.Fixed = True
        UltraGridColumn24.Header.VisiblePosition = 19
        UltraGridColumn24.Hidden = True
        UltraGridColumn24.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn24.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn24.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(80, 0)
        UltraGridColumn24.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn24.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn24.Width = 88
        UltraGridColumn25.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn25.Header.Editor = Nothing
        UltraGridColumn25.Header.VisiblePosition = 20
        UltraGridColumn25.Hidden = True
        UltraGridColumn26.Header.Editor = Nothing
        UltraGridColumn26.Header.VisiblePosition = 21
        UltraGridColumn26.Hidden = True
        UltraGridColumn27.Header.Editor = Nothing
        UltraGridColumn27.Header.VisiblePosition = 23
        UltraGridColumn27.Hidden = True
        resources.ApplyResources(Appearance111, "Appearance111")
        UltraGridColumn28.CellAppearance = Appearance111
        resources.ApplyResources(Appearance112, "Appearance112")
        UltraGridColumn28.Header.Appearance = Appearance112
        UltraGridColumn28.Header.Editor = Nothing
        UltraGridColumn28.Header.VisiblePosition = 24
        UltraGridColumn28.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn28.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn28.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn28.RowLayoutColumnInfo.SpanX = 1
        UltraGridColumn28.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn29.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn29.Header.Editor = Nothing
        UltraGridColumn29.Header.VisiblePosition = 22
        UltraGridColumn29.Hidden = True
        UltraGridColumn29.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn29.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn29.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(80, 0)
        UltraGridColumn29.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn29.RowLayoutColumnInfo.SpanY = 2
        UltraGridBand4.Columns.AddRange(New Object() {UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18, UltraGridColumn19, UltraGridColumn20, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn24, UltraGridColumn25, UltraGridColumn26, UltraGridColumn27, UltraGridColumn28, UltraGridColumn29})
        UltraGridBand4.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.UltraGrid3.DisplayLayout.BandsSerializer.Add(UltraGridBand4)
        Me.UltraGrid3.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid3.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance113.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance113.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance113.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance113.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance113, "Appearance113")
        Me.UltraGrid3.DisplayLayout.GroupByBox.Appearance = Appearance113
        Appearance114.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid3.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance114
        Me.UltraGrid3.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance115.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance115.BackColor2 = System.Drawing.SystemColors.Control
        Appearance115.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance115.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance115, "Appearance115")
        Me.UltraGrid3.DisplayLayout.GroupByBox.PromptAppearance = Appearance115
        Me.UltraGrid3.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid3.DisplayLayout.MaxRowScrollRegions = 1
        CType(Me.UltraNins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsNinsBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsNINsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsNINs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.UltraTabPageControl12.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        CType(Me.iGPremium, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSourcePremuim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl7.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.UltraTabPageControl9.ResumeLayout(False)
        CType(Me.pnlTPSL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTPSL.ClientArea.ResumeLayout(False)
        Me.pnlTPSL.ResumeLayout(False)
        CType(Me.pnlPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPrice.ClientArea.ResumeLayout(False)
        Me.pnlPrice.ResumeLayout(False)
        CType(Me.UltraGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtWatchlistDsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsWatchlist.DtWatchlistDs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
