Namespace CYBENIX
Partial Class frmConsol5
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsol5))
        Dim DtNewPortf_Band0 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtNewPortf", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserId")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Market")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn32 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Curr")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn78 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Qty")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn79 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastPrice")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn34 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Change")
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn35 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Pers")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn82 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TotalMarketValue")
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn83 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AvgCost")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn86 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustodianID")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn87 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubUserId")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn88 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContractSize")
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn89 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Reserved")
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn90 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Available")
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn91 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustodianName")
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn93 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerID")
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn92 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TP")
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn94 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TPQty")
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn95 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SL")
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn96 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SLQTY")
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn97 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BEP")
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn98 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastBid")
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn99 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastAsk")
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn100 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastVolume")
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn101 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarginPaid")
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn102 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PL")
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn103 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PLPer")
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn104 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TotalCost")
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn105 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Desc")
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn106 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PendingQuantity")
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn107 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ActualCost")
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn108 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PendingQuantityBuy")
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn109 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PendingQuantitySell")
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AverageCostComm")
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint1 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance232 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint2 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint23 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance233 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint3 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim Appearance234 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GridBagConstraint4 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim GridBagConstraint5 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem20 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem22 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem23 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        resources.ApplyResources(Appearance17, "Appearance17")
        UltraGridColumn1.CellAppearance = Appearance17
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn1.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        Appearance18.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance18, "Appearance18")
        UltraGridColumn1.Header.Appearance = Appearance18
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Hidden = True
        UltraGridColumn1.Width = 20
        resources.ApplyResources(Appearance19, "Appearance19")
        UltraGridColumn2.CellAppearance = Appearance19
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance20.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance20, "Appearance20")
        UltraGridColumn2.Header.Appearance = Appearance20
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 127
        resources.ApplyResources(Appearance21, "Appearance21")
        UltraGridColumn10.CellAppearance = Appearance21
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance22.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance22, "Appearance22")
        UltraGridColumn10.Header.Appearance = Appearance22
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.VisiblePosition = 2
        UltraGridColumn10.Hidden = True
        UltraGridColumn10.Width = 24
        resources.ApplyResources(Appearance23, "Appearance23")
        UltraGridColumn32.CellAppearance = Appearance23
        UltraGridColumn32.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance24.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance24, "Appearance24")
        UltraGridColumn32.Header.Appearance = Appearance24
        UltraGridColumn32.Header.Editor = Nothing
        UltraGridColumn32.Header.VisiblePosition = 3
        UltraGridColumn32.Hidden = True
        UltraGridColumn32.Width = 32
        resources.ApplyResources(Appearance25, "Appearance25")
        UltraGridColumn78.CellAppearance = Appearance25
        UltraGridColumn78.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn78, "UltraGridColumn78")
        Appearance26.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance26, "Appearance26")
        UltraGridColumn78.Header.Appearance = Appearance26
        UltraGridColumn78.Header.Editor = Nothing
        UltraGridColumn78.Header.VisiblePosition = 7
        UltraGridColumn78.Width = 132
        UltraGridColumn78.ForceApplyResources = ""
        resources.ApplyResources(Appearance27, "Appearance27")
        UltraGridColumn79.CellAppearance = Appearance27
        UltraGridColumn79.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn79.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        Appearance28.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance28, "Appearance28")
        UltraGridColumn79.Header.Appearance = Appearance28
        resources.ApplyResources(UltraGridColumn79.Header, "UltraGridColumn79.Header")
        UltraGridColumn79.Header.Editor = Nothing
        UltraGridColumn79.Header.VisiblePosition = 8
        UltraGridColumn79.Hidden = True
        UltraGridColumn79.Width = 30
        UltraGridColumn79.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance29, "Appearance29")
        UltraGridColumn34.CellAppearance = Appearance29
        UltraGridColumn34.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn34.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        Appearance30.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance30, "Appearance30")
        UltraGridColumn34.Header.Appearance = Appearance30
        UltraGridColumn34.Header.Editor = Nothing
        UltraGridColumn34.Header.VisiblePosition = 9
        UltraGridColumn34.Hidden = True
        UltraGridColumn34.Width = 37
        resources.ApplyResources(Appearance31, "Appearance31")
        UltraGridColumn35.CellAppearance = Appearance31
        UltraGridColumn35.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn35.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        Appearance32.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance32, "Appearance32")
        UltraGridColumn35.Header.Appearance = Appearance32
        UltraGridColumn35.Header.Editor = Nothing
        UltraGridColumn35.Header.VisiblePosition = 10
        UltraGridColumn35.Hidden = True
        UltraGridColumn35.Width = 42
        resources.ApplyResources(Appearance33, "Appearance33")
        UltraGridColumn82.CellAppearance = Appearance33
        UltraGridColumn82.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn82.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        Appearance34.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance34, "Appearance34")
        UltraGridColumn82.Header.Appearance = Appearance34
        resources.ApplyResources(UltraGridColumn82.Header, "UltraGridColumn82.Header")
        UltraGridColumn82.Header.Editor = Nothing
        UltraGridColumn82.Header.VisiblePosition = 11
        UltraGridColumn82.Hidden = True
        UltraGridColumn82.Width = 59
        UltraGridColumn82.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance35, "Appearance35")
        UltraGridColumn83.CellAppearance = Appearance35
        UltraGridColumn83.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance36.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance36, "Appearance36")
        UltraGridColumn83.Header.Appearance = Appearance36
        resources.ApplyResources(UltraGridColumn83.Header, "UltraGridColumn83.Header")
        UltraGridColumn83.Header.Editor = Nothing
        UltraGridColumn83.Header.VisiblePosition = 12
        UltraGridColumn83.Hidden = True
        UltraGridColumn83.Width = 66
        UltraGridColumn83.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance37, "Appearance37")
        UltraGridColumn86.CellAppearance = Appearance37
        UltraGridColumn86.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn86.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        Appearance38.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance38, "Appearance38")
        UltraGridColumn86.Header.Appearance = Appearance38
        resources.ApplyResources(UltraGridColumn86.Header, "UltraGridColumn86.Header")
        UltraGridColumn86.Header.Editor = Nothing
        UltraGridColumn86.Header.VisiblePosition = 4
        UltraGridColumn86.Hidden = True
        UltraGridColumn86.Width = 40
        UltraGridColumn86.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance39, "Appearance39")
        UltraGridColumn87.CellAppearance = Appearance39
        UltraGridColumn87.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance40.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance40, "Appearance40")
        UltraGridColumn87.Header.Appearance = Appearance40
        resources.ApplyResources(UltraGridColumn87.Header, "UltraGridColumn87.Header")
        UltraGridColumn87.Header.Editor = Nothing
        UltraGridColumn87.Header.VisiblePosition = 15
        UltraGridColumn87.Hidden = True
        UltraGridColumn87.Width = 82
        UltraGridColumn87.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance41, "Appearance41")
        UltraGridColumn88.CellAppearance = Appearance41
        UltraGridColumn88.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn88.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        Appearance42.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance42, "Appearance42")
        UltraGridColumn88.Header.Appearance = Appearance42
        resources.ApplyResources(UltraGridColumn88.Header, "UltraGridColumn88.Header")
        UltraGridColumn88.Header.Editor = Nothing
        UltraGridColumn88.Header.VisiblePosition = 13
        UltraGridColumn88.Hidden = True
        UltraGridColumn88.Width = 65
        UltraGridColumn88.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance43, "Appearance43")
        UltraGridColumn89.CellAppearance = Appearance43
        UltraGridColumn89.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance44, "Appearance44")
        UltraGridColumn89.Header.Appearance = Appearance44
        UltraGridColumn89.Header.Editor = Nothing
        UltraGridColumn89.Header.VisiblePosition = 14
        UltraGridColumn89.Width = 117
        resources.ApplyResources(UltraGridColumn89.Header, "UltraGridColumn89.Header")
        UltraGridColumn89.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance45, "Appearance45")
        UltraGridColumn90.CellAppearance = Appearance45
        UltraGridColumn90.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance46, "Appearance46")
        UltraGridColumn90.Header.Appearance = Appearance46
        UltraGridColumn90.Header.Editor = Nothing
        UltraGridColumn90.Header.VisiblePosition = 6
        UltraGridColumn90.Hidden = True
        UltraGridColumn90.Width = 73
        resources.ApplyResources(UltraGridColumn90.Header, "UltraGridColumn90.Header")
        UltraGridColumn90.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance47, "Appearance47")
        UltraGridColumn91.CellAppearance = Appearance47
        UltraGridColumn91.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance48, "Appearance48")
        UltraGridColumn91.Header.Appearance = Appearance48
        resources.ApplyResources(UltraGridColumn91.Header, "UltraGridColumn91.Header")
        UltraGridColumn91.Header.Editor = Nothing
        UltraGridColumn91.Header.VisiblePosition = 5
        UltraGridColumn91.Hidden = True
        UltraGridColumn91.Width = 44
        UltraGridColumn91.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance49, "Appearance49")
        UltraGridColumn93.CellAppearance = Appearance49
        UltraGridColumn93.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn93.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        resources.ApplyResources(Appearance50, "Appearance50")
        UltraGridColumn93.Header.Appearance = Appearance50
        UltraGridColumn93.Header.Editor = Nothing
        UltraGridColumn93.Header.VisiblePosition = 16
        UltraGridColumn93.Hidden = True
        UltraGridColumn93.Width = 69
        resources.ApplyResources(Appearance51, "Appearance51")
        UltraGridColumn92.CellAppearance = Appearance51
        UltraGridColumn92.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn92.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        resources.ApplyResources(Appearance52, "Appearance52")
        UltraGridColumn92.Header.Appearance = Appearance52
        UltraGridColumn92.Header.Editor = Nothing
        UltraGridColumn92.Header.VisiblePosition = 17
        UltraGridColumn92.Hidden = True
        UltraGridColumn92.Width = 38
        resources.ApplyResources(Appearance53, "Appearance53")
        UltraGridColumn94.CellAppearance = Appearance53
        UltraGridColumn94.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn94.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        resources.ApplyResources(Appearance54, "Appearance54")
        UltraGridColumn94.Header.Appearance = Appearance54
        resources.ApplyResources(UltraGridColumn94.Header, "UltraGridColumn94.Header")
        UltraGridColumn94.Header.Editor = Nothing
        UltraGridColumn94.Header.VisiblePosition = 18
        UltraGridColumn94.Hidden = True
        UltraGridColumn94.Width = 38
        UltraGridColumn94.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance55, "Appearance55")
        UltraGridColumn95.CellAppearance = Appearance55
        UltraGridColumn95.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn95.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        resources.ApplyResources(Appearance56, "Appearance56")
        UltraGridColumn95.Header.Appearance = Appearance56
        UltraGridColumn95.Header.Editor = Nothing
        UltraGridColumn95.Header.VisiblePosition = 19
        UltraGridColumn95.Hidden = True
        UltraGridColumn95.Width = 38
        resources.ApplyResources(Appearance57, "Appearance57")
        UltraGridColumn96.CellAppearance = Appearance57
        UltraGridColumn96.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn96.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
        resources.ApplyResources(Appearance58, "Appearance58")
        UltraGridColumn96.Header.Appearance = Appearance58
        resources.ApplyResources(UltraGridColumn96.Header, "UltraGridColumn96.Header")
        UltraGridColumn96.Header.Editor = Nothing
        UltraGridColumn96.Header.VisiblePosition = 20
        UltraGridColumn96.Hidden = True
        UltraGridColumn96.Width = 38
        UltraGridColumn96.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance59, "Appearance59")
        UltraGridColumn97.CellAppearance = Appearance59
        UltraGridColumn97.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance60, "Appearance60")
        UltraGridColumn97.Header.Appearance = Appearance60
        UltraGridColumn97.Header.Editor = Nothing
        UltraGridColumn97.Header.VisiblePosition = 21
        UltraGridColumn97.Hidden = True
        UltraGridColumn97.Width = 36
        resources.ApplyResources(Appearance61, "Appearance61")
        UltraGridColumn98.CellAppearance = Appearance61
        UltraGridColumn98.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance62, "Appearance62")
        UltraGridColumn98.Header.Appearance = Appearance62
        resources.ApplyResources(UltraGridColumn98.Header, "UltraGridColumn98.Header")
        UltraGridColumn98.Header.Editor = Nothing
        UltraGridColumn98.Header.VisiblePosition = 22
        UltraGridColumn98.Hidden = True
        UltraGridColumn98.Width = 32
        UltraGridColumn98.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance63, "Appearance63")
        UltraGridColumn99.CellAppearance = Appearance63
        UltraGridColumn99.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance64, "Appearance64")
        UltraGridColumn99.Header.Appearance = Appearance64
        resources.ApplyResources(UltraGridColumn99.Header, "UltraGridColumn99.Header")
        UltraGridColumn99.Header.Editor = Nothing
        UltraGridColumn99.Header.VisiblePosition = 23
        UltraGridColumn99.Hidden = True
        UltraGridColumn99.Width = 32
        UltraGridColumn99.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance65, "Appearance65")
        UltraGridColumn100.CellAppearance = Appearance65
        UltraGridColumn100.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance66, "Appearance66")
        UltraGridColumn100.Header.Appearance = Appearance66
        resources.ApplyResources(UltraGridColumn100.Header, "UltraGridColumn100.Header")
        UltraGridColumn100.Header.Editor = Nothing
        UltraGridColumn100.Header.VisiblePosition = 24
        UltraGridColumn100.Hidden = True
        UltraGridColumn100.Width = 32
        UltraGridColumn100.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance67, "Appearance67")
        UltraGridColumn101.CellAppearance = Appearance67
        UltraGridColumn101.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance68, "Appearance68")
        UltraGridColumn101.Header.Appearance = Appearance68
        resources.ApplyResources(UltraGridColumn101.Header, "UltraGridColumn101.Header")
        UltraGridColumn101.Header.Editor = Nothing
        UltraGridColumn101.Header.VisiblePosition = 25
        UltraGridColumn101.Hidden = True
        UltraGridColumn101.Width = 32
        UltraGridColumn101.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance69, "Appearance69")
        UltraGridColumn102.CellAppearance = Appearance69
        UltraGridColumn102.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance70, "Appearance70")
        UltraGridColumn102.Header.Appearance = Appearance70
        UltraGridColumn102.Header.Editor = Nothing
        UltraGridColumn102.Header.VisiblePosition = 26
        UltraGridColumn102.Hidden = True
        UltraGridColumn102.Width = 32
        resources.ApplyResources(Appearance71, "Appearance71")
        UltraGridColumn103.CellAppearance = Appearance71
        UltraGridColumn103.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance72, "Appearance72")
        UltraGridColumn103.Header.Appearance = Appearance72
        resources.ApplyResources(UltraGridColumn103.Header, "UltraGridColumn103.Header")
        UltraGridColumn103.Header.Editor = Nothing
        UltraGridColumn103.Header.VisiblePosition = 27
        UltraGridColumn103.Hidden = True
        UltraGridColumn103.Width = 32
        UltraGridColumn103.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance73, "Appearance73")
        UltraGridColumn104.CellAppearance = Appearance73
        UltraGridColumn104.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance74, "Appearance74")
        UltraGridColumn104.Header.Appearance = Appearance74
        resources.ApplyResources(UltraGridColumn104.Header, "UltraGridColumn104.Header")
        UltraGridColumn104.Header.Editor = Nothing
        UltraGridColumn104.Header.VisiblePosition = 28
        UltraGridColumn104.Hidden = True
        UltraGridColumn104.Width = 32
        UltraGridColumn104.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance75, "Appearance75")
        UltraGridColumn105.CellAppearance = Appearance75
        UltraGridColumn105.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance76, "Appearance76")
        UltraGridColumn105.Header.Appearance = Appearance76
        UltraGridColumn105.Header.Editor = Nothing
        UltraGridColumn105.Header.VisiblePosition = 29
        UltraGridColumn105.Hidden = True
        UltraGridColumn105.Width = 32
        resources.ApplyResources(Appearance77, "Appearance77")
        UltraGridColumn106.CellAppearance = Appearance77
        UltraGridColumn106.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance78, "Appearance78")
        UltraGridColumn106.Header.Appearance = Appearance78
        UltraGridColumn106.Header.Editor = Nothing
        UltraGridColumn106.Header.VisiblePosition = 30
        UltraGridColumn106.Hidden = True
        UltraGridColumn106.Width = 42
        resources.ApplyResources(Appearance79, "Appearance79")
        UltraGridColumn107.CellAppearance = Appearance79
        UltraGridColumn107.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance80, "Appearance80")
        UltraGridColumn107.Header.Appearance = Appearance80
        UltraGridColumn107.Header.Editor = Nothing
        UltraGridColumn107.Header.VisiblePosition = 31
        UltraGridColumn107.Hidden = True
        UltraGridColumn107.Width = 39
        resources.ApplyResources(Appearance81, "Appearance81")
        UltraGridColumn108.CellAppearance = Appearance81
        UltraGridColumn108.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance82, "Appearance82")
        UltraGridColumn108.Header.Appearance = Appearance82
        UltraGridColumn108.Header.Editor = Nothing
        UltraGridColumn108.Header.VisiblePosition = 32
        UltraGridColumn108.Hidden = True
        UltraGridColumn108.Width = 49
        resources.ApplyResources(Appearance83, "Appearance83")
        UltraGridColumn109.CellAppearance = Appearance83
        UltraGridColumn109.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance84, "Appearance84")
        UltraGridColumn109.Header.Appearance = Appearance84
        UltraGridColumn109.Header.Editor = Nothing
        UltraGridColumn109.Header.VisiblePosition = 33
        UltraGridColumn109.Hidden = True
        UltraGridColumn109.Width = 49
        resources.ApplyResources(Appearance85, "Appearance85")
        UltraGridColumn3.CellAppearance = Appearance85
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance86, "Appearance86")
        UltraGridColumn3.Header.Appearance = Appearance86
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.VisiblePosition = 34
        UltraGridColumn3.Hidden = True
        UltraGridColumn3.Width = 47
        DtNewPortf_Band0.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn10, UltraGridColumn32, UltraGridColumn78, UltraGridColumn79, UltraGridColumn34, UltraGridColumn35, UltraGridColumn82, UltraGridColumn83, UltraGridColumn86, UltraGridColumn87, UltraGridColumn88, UltraGridColumn89, UltraGridColumn90, UltraGridColumn91, UltraGridColumn93, UltraGridColumn92, UltraGridColumn94, UltraGridColumn95, UltraGridColumn96, UltraGridColumn97, UltraGridColumn98, UltraGridColumn99, UltraGridColumn100, UltraGridColumn101, UltraGridColumn102, UltraGridColumn103, UltraGridColumn104, UltraGridColumn105, UltraGridColumn106, UltraGridColumn107, UltraGridColumn108, UltraGridColumn109, UltraGridColumn3})
        Appearance87.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Appearance87, "Appearance87")
        DtNewPortf_Band0.Override.RowAlternateAppearance = Appearance87
        Holding.DisplayLayout.BandsSerializer.Add(DtNewPortf_Band0)
        Holding.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Holding.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance88.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance88.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance88.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance88.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance88, "Appearance88")
        Holding.DisplayLayout.GroupByBox.Appearance = Appearance88
        Appearance89.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance89, "Appearance89")
        Holding.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance89
        Holding.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance90.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance90.BackColor2 = System.Drawing.SystemColors.Control
        Appearance90.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance90.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance90, "Appearance90")
        Holding.DisplayLayout.GroupByBox.PromptAppearance = Appearance90
        Holding.DisplayLayout.MaxColScrollRegions = 1
        Holding.DisplayLayout.MaxRowScrollRegions = 1
        Appearance91.BackColor = System.Drawing.SystemColors.Window
        Appearance91.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Appearance91, "Appearance91")
        Holding.DisplayLayout.Override.ActiveCellAppearance = Appearance91
        Appearance92.BackColor = System.Drawing.SystemColors.Highlight
        Appearance92.ForeColor = System.Drawing.SystemColors.HighlightText
        resources.ApplyResources(Appearance92, "Appearance92")
        Holding.DisplayLayout.Override.ActiveRowAppearance = Appearance92
        Holding.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Holding.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance93.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance93, "Appearance93")
        Holding.DisplayLayout.Override.CardAreaAppearance = Appearance93
        Appearance94.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance94, "Appearance94")
        Appearance94.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Holding.DisplayLayout.Override.CellAppearance = Appearance94
        Holding.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Holding.DisplayLayout.Override.CellPadding = 0
        Appearance95.BackColor = System.Drawing.SystemColors.Control
        Appearance95.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance95.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance95.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance95, "Appearance95")
        Holding.DisplayLayout.Override.GroupByRowAppearance = Appearance95
        Holding.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Holding.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance96.BackColor = System.Drawing.SystemColors.Window
        Appearance96.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance96, "Appearance96")
        Holding.DisplayLayout.Override.RowAppearance = Appearance96
        Holding.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance97.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Appearance97, "Appearance97")
        Holding.DisplayLayout.Override.TemplateAddRowAppearance = Appearance97
        Holding.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Holding.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Holding, "Holding")
        Holding.Name = "Holding"
        Holding.TabStop = False
        Holding.UseAppStyling = False
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowHideColmunsToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
        Me.ShowHideColmunsToolStripMenuItem.Name = "ShowHideColmunsToolStripMenuItem"
        resources.ApplyResources(Me.ShowHideColmunsToolStripMenuItem, "ShowHideColmunsToolStripMenuItem")
        Me.DtNewPortfBindingSource.DataMember = "DtNewPortf"
        Me.DtNewPortfBindingSource.DataSource = Me.DsObjectsBindingSource
        Me.UltraTabPageControl5.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.UltraTabPageControl5, "UltraTabPageControl5")
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.Panel4.Controls.Add(Me.SuperMDP1)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        resources.ApplyResources(Me.SuperMDP1, "SuperMDP1")
        Me.SuperMDP1.Name = "SuperMDP1"
        Me.SuperMDP1.TabStop = False
        Me.UltraTabPageControl6.Controls.Add(Me.Mdp1)
        resources.ApplyResources(Me.UltraTabPageControl6, "UltraTabPageControl6")
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        resources.ApplyResources(Me.Mdp1, "Mdp1")
        Me.Mdp1.Name = "Mdp1"
        Me.UltraTabPageControl3.Controls.Add(Me.lnkPrintOrderDetails)
        resources.ApplyResources(Me.UltraTabPageControl3, "UltraTabPageControl3")
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.lnkPrintOrderDetails.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnkPrintOrderDetails, "lnkPrintOrderDetails")
        Me.lnkPrintOrderDetails.Name = "lnkPrintOrderDetails"
        Me.lnkPrintOrderDetails.TabStop = True
        Me.lnkPrintOrderDetails.VisitedLinkColor = System.Drawing.Color.Blue
        Me.UltraTabPageControl4.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.UltraTabPageControl4, "UltraTabPageControl4")
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.UltraTabPageControl8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UltraTabPageControl8.Controls.Add(Me.IgroupConsole5)
        Me.UltraTabPageControl8.Controls.Add(Me.UltraGridBagLayoutPanel7)
        Me.ErrorProvider1.SetIconAlignment(Me.UltraTabPageControl8, CType(resources.GetObject("UltraTabPageControl8.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        resources.ApplyResources(Me.UltraTabPageControl8, "UltraTabPageControl8")
        Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
        resources.ApplyResources(Me.IgroupConsole5, "IgroupConsole5")
        Me.ErrorProvider1.SetIconAlignment(Me.IgroupConsole5, CType(resources.GetObject("IgroupConsole5.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.IgroupConsole5.Name = "IgroupConsole5"
        Me.IgroupConsole5.Tag = "Console"
        Me.UltraGridBagLayoutPanel7.Controls.Add(Me.SymbolTextBox2)
        Me.UltraGridBagLayoutPanel7.Controls.Add(Me.UltraLabel9)
        Me.UltraGridBagLayoutPanel7.Controls.Add(Me.CboOrderType)
        Me.UltraGridBagLayoutPanel7.Controls.Add(Me.UltraLabel16)
        Me.UltraGridBagLayoutPanel7.Controls.Add(Me.UltraLabel12)
        Me.UltraGridBagLayoutPanel7.Controls.Add(Me.CboOrderStatus)
        resources.ApplyResources(Me.UltraGridBagLayoutPanel7, "UltraGridBagLayoutPanel7")
        Me.UltraGridBagLayoutPanel7.ExpandToFitWidth = True
        Me.UltraGridBagLayoutPanel7.Name = "UltraGridBagLayoutPanel7"
        GridBagConstraint1.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint1.OriginX = 1
        GridBagConstraint1.OriginY = 0
        Me.UltraGridBagLayoutPanel7.SetGridBagConstraint(Me.SymbolTextBox2, GridBagConstraint1)
        resources.ApplyResources(Me.SymbolTextBox2, "SymbolTextBox2")
        Me.SymbolTextBox2.Name = "SymbolTextBox2"
        Me.UltraGridBagLayoutPanel7.SetPreferredSize(Me.SymbolTextBox2, New System.Drawing.Size(120, 22))
        resources.ApplyResources(Appearance232, "Appearance232")
        Me.UltraLabel9.Appearance = Appearance232
        GridBagConstraint2.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint2.OriginX = 0
        GridBagConstraint2.OriginY = 0
        Me.UltraGridBagLayoutPanel7.SetGridBagConstraint(Me.UltraLabel9, GridBagConstraint2)
        resources.ApplyResources(Me.UltraLabel9, "UltraLabel9")
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraGridBagLayoutPanel7.SetPreferredSize(Me.UltraLabel9, New System.Drawing.Size(50, 15))
        Me.UltraLabel9.Tag = "الرمز"
        Me.UltraLabel9.UseAppStyling = False
        Me.CboOrderType.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Me.CboOrderType, "CboOrderType")
        Me.CboOrderType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.CboOrderType.DropDownListWidth = 150
        GridBagConstraint23.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint23.OriginX = 5
        GridBagConstraint23.OriginY = 0
        Me.UltraGridBagLayoutPanel7.SetGridBagConstraint(Me.CboOrderType, GridBagConstraint23)
        ValueListItem2.DataValue = "ValueListItem0"
        resources.ApplyResources(ValueListItem2, "ValueListItem6")
        ValueListItem2.ForceApplyResources = ""
        ValueListItem3.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem3.DataValue = True
        resources.ApplyResources(ValueListItem3, "ValueListItem7")
        ValueListItem3.ForceApplyResources = ""
        ValueListItem18.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem18.DataValue = True
        resources.ApplyResources(ValueListItem18, "ValueListItem8")
        ValueListItem18.ForceApplyResources = ""
        Me.CboOrderType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem2, ValueListItem3, ValueListItem18})
        Me.CboOrderType.Name = "CboOrderType"
        Me.UltraGridBagLayoutPanel7.SetPreferredSize(Me.CboOrderType, New System.Drawing.Size(122, 22))
        Me.CboOrderType.TabStop = False
        Me.CboOrderType.UseAppStyling = False
        resources.ApplyResources(Appearance233, "Appearance233")
        Me.UltraLabel16.Appearance = Appearance233
        GridBagConstraint3.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint3.OriginX = 4
        GridBagConstraint3.OriginY = 0
        Me.UltraGridBagLayoutPanel7.SetGridBagConstraint(Me.UltraLabel16, GridBagConstraint3)
        resources.ApplyResources(Me.UltraLabel16, "UltraLabel16")
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraGridBagLayoutPanel7.SetPreferredSize(Me.UltraLabel16, New System.Drawing.Size(70, 15))
        Me.UltraLabel16.Tag = "الرمز"
        Me.UltraLabel16.UseAppStyling = False
        resources.ApplyResources(Appearance234, "Appearance234")
        Me.UltraLabel12.Appearance = Appearance234
        GridBagConstraint4.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint4.OriginX = 2
        GridBagConstraint4.OriginY = 0
        Me.UltraGridBagLayoutPanel7.SetGridBagConstraint(Me.UltraLabel12, GridBagConstraint4)
        resources.ApplyResources(Me.UltraLabel12, "UltraLabel12")
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraGridBagLayoutPanel7.SetPreferredSize(Me.UltraLabel12, New System.Drawing.Size(50, 15))
        Me.UltraLabel12.Tag = "الحاله"
        Me.UltraLabel12.UseAppStyling = False
        Me.CboOrderStatus.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Me.CboOrderStatus, "CboOrderStatus")
        Me.CboOrderStatus.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.CboOrderStatus.DropDownListWidth = 150
        GridBagConstraint5.Fill = Infragistics.Win.Layout.FillType.Both
        GridBagConstraint5.OriginX = 3
        GridBagConstraint5.OriginY = 0
        Me.UltraGridBagLayoutPanel7.SetGridBagConstraint(Me.CboOrderStatus, GridBagConstraint5)
        ValueListItem4.DataValue = "ValueListItem5"
        resources.ApplyResources(ValueListItem4, "ValueListItem9")
        ValueListItem4.ForceApplyResources = ""
        ValueListItem20.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem20.DataValue = True
        resources.ApplyResources(ValueListItem20, "ValueListItem1")
        ValueListItem20.ForceApplyResources = ""
        ValueListItem21.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem21.DataValue = True
        resources.ApplyResources(ValueListItem21, "ValueListItem2")
        ValueListItem21.ForceApplyResources = ""
        ValueListItem22.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem22.DataValue = True
        resources.ApplyResources(ValueListItem22, "ValueListItem3")
        ValueListItem22.ForceApplyResources = ""
        ValueListItem23.DataValue = True
        resources.ApplyResources(ValueListItem23, "ValueListItem4")
        ValueListItem23.ForceApplyResources = ""
        ValueListItem10.CheckState = System.Windows.Forms.CheckState.Checked
        ValueListItem10.DataValue = True
        resources.ApplyResources(ValueListItem10, "ValueListItem5")
        ValueListItem10.ForceApplyResources = ""
        Me.CboOrderStatus.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem4, ValueListItem20, ValueListItem21, ValueListItem22, ValueListItem23, ValueListItem10})
        Me.CboOrderStatus.LimitToList = True
        Me.CboOrderStatus.Name = "CboOrderStatus"
        Me.UltraGridBagLayoutPanel7.SetPreferredSize(Me.CboOrderStatus, New System.Drawing.Size(122, 22))
        Me.CboOrderStatus.TabStop = False
        Me.CboOrderStatus.UseAppStyling = False
        Me.UltraTabPageControl7.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.UltraTabPageControl7, "UltraTabPageControl7")
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.Panel5.Controls.Add(Me.UczPositions1)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        resources.ApplyResources(Me.UczPositions1, "UczPositions1")
        Me.ErrorProvider1.SetIconAlignment(Me.UczPositions1, CType(resources.GetObject("UczPositions1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
        Me.UczPositions1.Name = "UczPositions1"
        Me.UltraTabPageControl10.Controls.Add(Me.UczCashCntrl1)
        resources.ApplyResources(Me.UltraTabPageControl10, "UltraTabPageControl10")
        Me.UltraTabPageControl10.Name = "UltraTabPageControl10"
        resources.ApplyResources(Me.UczCashCntrl1, "UczCashCntrl1")
        Me.ErrorProvider1.SetIconAlignment(Me.UczCashCntrl1, CType(resources.GetObject("UczCashCntrl1.IconAlignment"), System.Windows.Forms.ErrorIconAlignment))
    End Sub

#End Region

End Class
End Namespace
