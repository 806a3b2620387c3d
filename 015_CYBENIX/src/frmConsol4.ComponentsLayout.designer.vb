Namespace CYBENIX
Partial Class frmConsol4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsol4))
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance162 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance163 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance164 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance165 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance166 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtWatchlistDs", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SymbolAlias")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("pClose")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("high")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("low")
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("bid")
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("bidvol")
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("offer")
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("offervol")
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("cprice")
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("trades")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("percent")
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("mvolume")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("mvalue")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vchange")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ticker_id")
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("avgPrice")
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitUp")
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitDown")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("arbcds")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("High52")
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Low52")
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Open")
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKT", 0)
        Dim Appearance3988 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab18 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab21 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        '
        'CboCustodian
        '
        Appearance162.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance162.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance162, "Appearance162")
        ScrollBarLook1.Appearance = Appearance162
        Appearance163.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        resources.ApplyResources(Appearance163, "Appearance163")
        ScrollBarLook1.AppearanceHorizontal = Appearance163
        Appearance164.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance164.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance164, "Appearance164")
        ScrollBarLook1.AppearanceVertical = Appearance164
        Appearance165.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        resources.ApplyResources(Appearance165, "Appearance165")
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance165
        Appearance166.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance166.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance166, "Appearance166")
        ScrollBarLook1.TrackAppearanceVertical = Appearance166
        Me.CboCustodian.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.CboCustodian.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.CboCustodian.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        resources.ApplyResources(Me.CboCustodian, "CboCustodian")
        Me.CboCustodian.Name = "CboCustodian"
        Me.CboCustodian.TabStop = False
        Me.CboCustodian.UseAppStyling = False
        '
        'lblCustodian
        '
        Appearance8.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance8, "Appearance256")
        Me.lblCustodian.Appearance = Appearance8
        resources.ApplyResources(Me.lblCustodian, "lblCustodian")
        Me.lblCustodian.Name = "lblCustodian"
        Me.lblCustodian.UseAppStyling = False
        '
        'txtUName
        '
        Me.txtUName.AcceptsReturn = True
        Me.txtUName.AcceptsTab = True
        Me.txtUName.AlwaysInEditMode = True
        resources.ApplyResources(Me.txtUName, "txtUName")
        Me.txtUName.Name = "txtUName"
        Me.txtUName.UseAppStyling = False
        '
        'RDsh
        '
        resources.ApplyResources(Me.RDsh, "RDsh")
        Me.RDsh.Name = "RDsh"
        Me.RDsh.TabStop = True
        Me.RDsh.UseVisualStyleBackColor = True
        '
        'lblCom
        '
        resources.ApplyResources(Me.lblCom, "lblCom")
        Me.lblCom.Name = "lblCom"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblmin
        '
        resources.ApplyResources(Appearance10, "Appearance257")
        Appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisWord
        Me.lblmin.Appearance = Appearance10
        resources.ApplyResources(Me.lblmin, "lblmin")
        Me.lblmin.Name = "lblmin"
        Me.lblmin.UseAppStyling = False
        '
        'lblmax
        '
        resources.ApplyResources(Me.lblmax, "lblmax")
        Me.lblmax.Name = "lblmax"
        Me.lblmax.UseAppStyling = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Search2
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'cboOrders
        '
        Me.cboOrders.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Me.cboOrders, "cboOrders")
        Me.cboOrders.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cboOrders.DropDownListWidth = 150
        Me.cboOrders.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboOrders.Name = "cboOrders"
        Me.cboOrders.TabStop = False
        Me.cboOrders.UseAppStyling = False
        '
        'txtValue
        '
        Appearance14.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance14.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance14, "Appearance169")
        Me.txtValue.Appearance = Appearance14
        resources.ApplyResources(Me.txtValue, "txtValue")
        Me.txtValue.Name = "txtValue"
        Me.txtValue.TabStop = False
        Me.txtValue.UseAppStyling = False
        '
        'cmdSubmit
        '
        Appearance13.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Appearance13, "Appearance258")
        Me.cmdSubmit.Appearance = Appearance13
        resources.ApplyResources(Me.cmdSubmit, "cmdSubmit")
        Me.cmdSubmit.Name = "cmdSubmit"
        Me.cmdSubmit.TabStop = False
        Me.cmdSubmit.UseAppStyling = False
        '
        'lblSymbol
        '
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance2, "Appearance259")
        Me.lblSymbol.Appearance = Appearance2
        resources.ApplyResources(Me.lblSymbol, "lblSymbol")
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Tag = "الرمز"
        Me.lblSymbol.UseAppStyling = False
        '
        'lblSP
        '
        Appearance5.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance5, "Appearance260")
        Me.lblSP.Appearance = Appearance5
        resources.ApplyResources(Me.lblSP, "lblSP")
        Me.lblSP.Name = "lblSP"
        Me.lblSP.Tag = "تعليمات خاصه"
        Me.lblSP.UseAppStyling = False
        '
        'cboInst
        '
        Me.cboInst.DropDownListWidth = 120
        Me.cboInst.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        resources.ApplyResources(Me.cboInst, "cboInst")
        Me.cboInst.Name = "cboInst"
        Me.cboInst.TabStop = False
        Me.cboInst.UseAppStyling = False
        '
        'cboOddlots
        '
        Appearance70.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance70.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance70.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        resources.ApplyResources(Appearance70, "Appearance172")
        Me.cboOddlots.Appearance = Appearance70
        resources.ApplyResources(Me.cboOddlots, "cboOddlots")
        Me.cboOddlots.Name = "cboOddlots"
        Me.cboOddlots.TabStop = False
        Me.cboOddlots.UseAppStyling = False
        '
        'RdQty
        '
        resources.ApplyResources(Me.RdQty, "RdQty")
        Me.RdQty.Checked = True
        Me.RdQty.Name = "RdQty"
        Me.RdQty.TabStop = True
        Me.RdQty.UseVisualStyleBackColor = True
        '
        'lblValid
        '
        Appearance6.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance6, "Appearance261")
        Me.lblValid.Appearance = Appearance6
        resources.ApplyResources(Me.lblValid, "lblValid")
        Me.lblValid.Name = "lblValid"
        Me.lblValid.Tag = "الصلاحية"
        Me.lblValid.UseAppStyling = False
        '
        'lblSub
        '
        resources.ApplyResources(Me.lblSub, "lblSub")
        Me.lblSub.Name = "lblSub"
        Me.lblSub.Tag = "الرقم الفرعي"
        Me.lblSub.UseAppStyling = False
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'UltraLabel4
        '
        resources.ApplyResources(Me.UltraLabel4, "UltraLabel4")
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.UseAppStyling = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.UltraGrid1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'UltraGrid1
        '
        Me.UltraGrid1.DataSource = Me.DtWatchlistDsBindingSource
        Me.UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Hidden = True
        UltraGridColumn1.Width = 34
        resources.ApplyResources(UltraGridColumn1.Header, "UltraGridColumn160.Header")
        UltraGridColumn1.ForceApplyResources = "Header"
        UltraGridColumn2.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn2.Header, "UltraGridColumn161.Header")
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.Fixed = True
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn2.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn2.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(102, 0)
        UltraGridColumn2.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn2.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn2.Width = 90
        UltraGridColumn2.ForceApplyResources = "Header"
        UltraGridColumn3.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.Fixed = True
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn3.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn3.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(164, 0)
        UltraGridColumn3.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn3.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn3.Width = 88
        resources.ApplyResources(UltraGridColumn3.Header, "UltraGridColumn162.Header")
        UltraGridColumn3.ForceApplyResources = "Header"
        UltraGridColumn4.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Hidden = True
        UltraGridColumn4.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn4.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn4.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(72, 0)
        UltraGridColumn4.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn4.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn4.Width = 40
        resources.ApplyResources(UltraGridColumn4.Header, "UltraGridColumn163.Header")
        UltraGridColumn4.ForceApplyResources = "Header"
        UltraGridColumn5.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Hidden = True
        UltraGridColumn5.Width = 40
        resources.ApplyResources(UltraGridColumn5.Header, "UltraGridColumn164.Header")
        UltraGridColumn5.ForceApplyResources = "Header"
        UltraGridColumn6.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.Hidden = True
        UltraGridColumn6.Width = 40
        resources.ApplyResources(UltraGridColumn6.Header, "UltraGridColumn165.Header")
        UltraGridColumn6.ForceApplyResources = "Header"
        UltraGridColumn17.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance46.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        resources.ApplyResources(Appearance46, "Appearance174")
        UltraGridColumn17.CellAppearance = Appearance46
        UltraGridColumn17.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn17.Header, "UltraGridColumn166.Header")
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.Fixed = True
        UltraGridColumn17.Header.VisiblePosition = 10
        UltraGridColumn17.RowLayoutColumnInfo.OriginX = 12
        UltraGridColumn17.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn17.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(91, 0)
        UltraGridColumn17.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn17.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn17.Width = 88
        UltraGridColumn17.ForceApplyResources = "Header"
        UltraGridColumn7.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance47.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        resources.ApplyResources(Appearance47, "Appearance175")
        UltraGridColumn7.CellAppearance = Appearance47
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn7.Header, "UltraGridColumn167.Header")
        UltraGridColumn7.Header.Editor = Nothing
        UltraGridColumn7.Header.Fixed = True
        UltraGridColumn7.Header.VisiblePosition = 8
        UltraGridColumn7.RowLayoutColumnInfo.OriginX = 10
        UltraGridColumn7.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn7.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn7.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn7.Width = 88
        UltraGridColumn7.ForceApplyResources = "Header"
        UltraGridColumn8.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance48.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        resources.ApplyResources(Appearance48, "Appearance176")
        UltraGridColumn8.CellAppearance = Appearance48
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn8.Header, "UltraGridColumn168.Header")
        UltraGridColumn8.Header.Editor = Nothing
        UltraGridColumn8.Header.Fixed = True
        UltraGridColumn8.Header.VisiblePosition = 11
        UltraGridColumn8.RowLayoutColumnInfo.OriginX = 14
        UltraGridColumn8.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn8.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(94, 0)
        UltraGridColumn8.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn8.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn8.Width = 88
        UltraGridColumn8.ForceApplyResources = "Header"
        UltraGridColumn9.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance49.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        resources.ApplyResources(Appearance49, "Appearance177")
        UltraGridColumn9.CellAppearance = Appearance49
        UltraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn9.Header, "UltraGridColumn169.Header")
        UltraGridColumn9.Header.Editor = Nothing
        UltraGridColumn9.Header.Fixed = True
        UltraGridColumn9.Header.VisiblePosition = 12
        UltraGridColumn9.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn9.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn9.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(94, 0)
        UltraGridColumn9.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn9.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn9.Width = 88
        UltraGridColumn9.ForceApplyResources = "Header"
        UltraGridColumn18.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance50, "Appearance178")
        UltraGridColumn18.CellAppearance = Appearance50
        UltraGridColumn18.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn18.Header, "UltraGridColumn170.Header")
        UltraGridColumn18.Header.Editor = Nothing
        UltraGridColumn18.Header.Fixed = True
        UltraGridColumn18.Header.VisiblePosition = 6
        UltraGridColumn18.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn18.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn18.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(94, 0)
        UltraGridColumn18.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn18.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn18.Width = 88
        UltraGridColumn18.ForceApplyResources = "Header"
        UltraGridColumn19.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance35, "Appearance179")
        UltraGridColumn19.CellAppearance = Appearance35
        UltraGridColumn19.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn19.Header.Editor = Nothing
        UltraGridColumn19.Header.VisiblePosition = 7
        UltraGridColumn19.Hidden = True
        UltraGridColumn19.Width = 40
        resources.ApplyResources(UltraGridColumn19.Header, "UltraGridColumn171.Header")
        UltraGridColumn19.ForceApplyResources = "Header"
        UltraGridColumn10.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance36, "Appearance180")
        UltraGridColumn10.CellAppearance = Appearance36
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.VisiblePosition = 9
        UltraGridColumn10.Hidden = True
        UltraGridColumn10.Width = 40
        resources.ApplyResources(UltraGridColumn10.Header, "UltraGridColumn172.Header")
        UltraGridColumn10.ForceApplyResources = "Header"
        UltraGridColumn11.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance37, "Appearance181")
        UltraGridColumn11.CellAppearance = Appearance37
        UltraGridColumn11.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn11.Header, "UltraGridColumn173.Header")
        UltraGridColumn11.Header.Editor = Nothing
        UltraGridColumn11.Header.VisiblePosition = 14
        UltraGridColumn11.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn11.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn11.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(102, 0)
        UltraGridColumn11.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn11.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn11.Width = 40
        UltraGridColumn11.ForceApplyResources = "Header"
        UltraGridColumn12.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance38, "Appearance182")
        UltraGridColumn12.CellAppearance = Appearance38
        UltraGridColumn12.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance39, "Appearance183")
        UltraGridColumn12.Header.Appearance = Appearance39
        resources.ApplyResources(UltraGridColumn12.Header, "UltraGridColumn174.Header")
        UltraGridColumn12.Header.Editor = Nothing
        UltraGridColumn12.Header.VisiblePosition = 17
        UltraGridColumn12.RowLayoutColumnInfo.OriginX = 20
        UltraGridColumn12.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn12.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(103, 0)
        UltraGridColumn12.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn12.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn12.Width = 40
        UltraGridColumn12.ForceApplyResources = "Header"
        UltraGridColumn13.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn13.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn13.Header.Editor = Nothing
        UltraGridColumn13.Header.VisiblePosition = 13
        UltraGridColumn13.Hidden = True
        UltraGridColumn13.Width = 40
        resources.ApplyResources(UltraGridColumn13.Header, "UltraGridColumn175.Header")
        UltraGridColumn13.ForceApplyResources = "Header"
        UltraGridColumn14.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn14.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.VisiblePosition = 16
        UltraGridColumn14.Hidden = True
        UltraGridColumn14.Width = 40
        resources.ApplyResources(UltraGridColumn14.Header, "UltraGridColumn176.Header")
        UltraGridColumn14.ForceApplyResources = "Header"
        UltraGridColumn20.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance40, "Appearance184")
        UltraGridColumn20.CellAppearance = Appearance40
        UltraGridColumn20.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn20.Header, "UltraGridColumn177.Header")
        UltraGridColumn20.Header.Editor = Nothing
        UltraGridColumn20.Header.VisiblePosition = 15
        UltraGridColumn20.RowLayoutColumnInfo.OriginX = 8
        UltraGridColumn20.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn20.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(88, 0)
        UltraGridColumn20.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn20.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn20.Width = 40
        UltraGridColumn20.ForceApplyResources = "Header"
        UltraGridColumn21.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn21.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn21.Header.Editor = Nothing
        UltraGridColumn21.Header.Fixed = True
        UltraGridColumn21.Header.VisiblePosition = 18
        UltraGridColumn21.Hidden = True
        UltraGridColumn21.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn21.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn21.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(71, 0)
        UltraGridColumn21.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn21.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn21.Width = 88
        resources.ApplyResources(UltraGridColumn21.Header, "UltraGridColumn178.Header")
        UltraGridColumn21.ForceApplyResources = "Header"
        UltraGridColumn22.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn22.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn22.Header.Editor = Nothing
        UltraGridColumn22.Header.Fixed = True
        UltraGridColumn22.Header.VisiblePosition = 19
        UltraGridColumn22.Hidden = True
        UltraGridColumn22.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn22.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn22.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(80, 0)
        UltraGridColumn22.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn22.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn22.Width = 88
        resources.ApplyResources(UltraGridColumn22.Header, "UltraGridColumn179.Header")
        UltraGridColumn22.ForceApplyResources = "Header"
        UltraGridColumn15.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn15.Header.Editor = Nothing
        UltraGridColumn15.Header.VisiblePosition = 20
        UltraGridColumn15.Hidden = True
        resources.ApplyResources(UltraGridColumn15.Header, "UltraGridColumn180.Header")
        UltraGridColumn15.ForceApplyResources = "Header"
        UltraGridColumn16.Header.Editor = Nothing
        UltraGridColumn16.Header.VisiblePosition = 21
        UltraGridColumn16.Hidden = True
        resources.ApplyResources(UltraGridColumn16.Header, "UltraGridColumn181.Header")
        UltraGridColumn16.ForceApplyResources = "Header"
        UltraGridColumn23.Header.Editor = Nothing
        UltraGridColumn23.Header.VisiblePosition = 23
        UltraGridColumn23.Hidden = True
        resources.ApplyResources(UltraGridColumn23.Header, "UltraGridColumn182.Header")
        UltraGridColumn23.ForceApplyResources = "Header"
        UltraGridColumn24.Header.Editor = Nothing
        UltraGridColumn24.Header.VisiblePosition = 24
        UltraGridColumn24.Hidden = True
        resources.ApplyResources(UltraGridColumn24.Header, "UltraGridColumn183.Header")
        UltraGridColumn24.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance3988, "Appearance185")
        UltraGridColumn25.CellAppearance = Appearance3988
        UltraGridColumn25.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance20, "Appearance186")
        UltraGridColumn25.Header.Appearance = Appearance20
        resources.ApplyResources(UltraGridColumn25.Header, "UltraGridColumn184.Header")
        UltraGridColumn25.Header.Editor = Nothing
        UltraGridColumn25.Header.VisiblePosition = 22
        UltraGridColumn25.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn25.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn25.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(80, 0)
        UltraGridColumn25.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn25.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn25.ForceApplyResources = "Header"
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn17, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn18, UltraGridColumn19, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn20, UltraGridColumn21, UltraGridColumn22, UltraGridColumn15, UltraGridColumn16, UltraGridColumn23, UltraGridColumn24, UltraGridColumn25})
        UltraGridBand2.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.UltraGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None
        Me.UltraGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None
        Me.UltraGrid1.DisplayLayout.Override.FixedRowStyle = Infragistics.Win.UltraWinGrid.FixedRowStyle.Top
        Me.UltraGrid1.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always
        Me.UltraGrid1.DisplayLayout.Override.RowFilterAction = Infragistics.Win.UltraWinGrid.RowFilterAction.DisableFilteredOutRows
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid1.DisplayLayout.Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.None
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Deferred
        Me.UltraGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        resources.ApplyResources(Me.UltraGrid1, "UltraGrid1")
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.TabStop = False
        Me.UltraGrid1.UseAppStyling = False
        '
        'UltraTabControl2
        '
        Me.UltraTabControl2.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl7)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl8)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl9)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl11)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl13)
        resources.ApplyResources(Me.UltraTabControl2, "UltraTabControl2")
        Me.UltraTabControl2.Name = "UltraTabControl2"
        Me.UltraTabControl2.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.UltraTabControl2.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.BottomLeft
        UltraTab5.Key = "cash"
        UltraTab5.TabPage = Me.UltraTabPageControl7
        resources.ApplyResources(UltraTab5, "UltraTab7")
        UltraTab5.ForceApplyResources = ""
        UltraTab6.Key = "orders"
        UltraTab6.TabPage = Me.UltraTabPageControl8
        resources.ApplyResources(UltraTab6, "UltraTab8")
        UltraTab6.ForceApplyResources = ""
        UltraTab18.TabPage = Me.UltraTabPageControl9
        resources.ApplyResources(UltraTab18, "UltraTab9")
        UltraTab18.Visible = False
        UltraTab18.ForceApplyResources = ""
        UltraTab9.Key = "Historical"
        UltraTab9.TabPage = Me.UltraTabPageControl11
        resources.ApplyResources(UltraTab9, "UltraTab11")
        UltraTab9.ForceApplyResources = ""
        UltraTab21.TabPage = Me.UltraTabPageControl13
        resources.ApplyResources(UltraTab21, "UltraTab13")
        UltraTab21.Visible = False
        UltraTab21.ForceApplyResources = ""
        Me.UltraTabControl2.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab5, UltraTab6, UltraTab18, UltraTab9, UltraTab21})
        Me.UltraTabControl2.UseAppStyling = False
        Me.UltraTabControl2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraTabControl2.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage2
        '
        resources.ApplyResources(Me.UltraTabSharedControlsPage2, "UltraTabSharedControlsPage2")
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        '
        'DtSymbolsBindingSource
        '
        Me.DtSymbolsBindingSource.DataMember = "DtSymbols"
        Me.DtSymbolsBindingSource.DataSource = Me.DsObjectsBindingSource
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'SellToolStripMenuItem
        '
        Me.SellToolStripMenuItem.Name = "SellToolStripMenuItem"
        resources.ApplyResources(Me.SellToolStripMenuItem, "SellToolStripMenuItem")
        '
        'BuyToolStripMenuItem
        '
        Me.BuyToolStripMenuItem.Name = "BuyToolStripMenuItem"
        resources.ApplyResources(Me.BuyToolStripMenuItem, "BuyToolStripMenuItem")
        '
        'PreTradesToolStripMenuItem
        '
        Me.PreTradesToolStripMenuItem.Name = "PreTradesToolStripMenuItem"
        resources.ApplyResources(Me.PreTradesToolStripMenuItem, "PreTradesToolStripMenuItem")
        '
        'MarketDepthToolStripMenuItem
        '
        Me.MarketDepthToolStripMenuItem.Name = "MarketDepthToolStripMenuItem"
        resources.ApplyResources(Me.MarketDepthToolStripMenuItem, "MarketDepthToolStripMenuItem")
        '
        'DsCustodianBindingSource
        '
        Me.DsCustodianBindingSource.DataSource = Me.DsCustodian
        Me.DsCustodianBindingSource.Position = 0
        '
        'DsCustodian
        '
        Me.DsCustodian.DataSetName = "DsCustodian"
        Me.DsCustodian.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.TabStop = False
        '
        'CMenuBuyWithAllValue
        '
        Me.CMenuBuyWithAllValue.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemBuyWithAll})
        Me.CMenuBuyWithAllValue.Name = "CMenuBuyWithAllValue"
        resources.ApplyResources(Me.CMenuBuyWithAllValue, "CMenuBuyWithAllValue")
        '
        'MenuItemBuyWithAll
        '
        Me.MenuItemBuyWithAll.Name = "MenuItemBuyWithAll"
        resources.ApplyResources(Me.MenuItemBuyWithAll, "MenuItemBuyWithAll")
        '
        'DtCustodiansBindingSource
        '
        Me.DtCustodiansBindingSource.DataMember = "DtCustodians"
        Me.DtCustodiansBindingSource.DataSource = Me.DsObjectsBindingSource
        '
        'UltraMessageBoxManager1
        '
        Me.UltraMessageBoxManager1.ContainingControl = Me
        Me.UltraMessageBoxManager1.UseAppStyling = False
        '
        'UltraPopupControlContainer1
        '
        Me.UltraPopupControlContainer1.PopupControl = Me.pnlPrice
        '
        'UltraToolTipManager1
        '
        Me.UltraToolTipManager1.AutoPopDelay = 0
        Me.UltraToolTipManager1.ContainingControl = Me
        Me.UltraToolTipManager1.InitialDelay = 0
        resources.ApplyResources(Me.UltraToolTipManager1, "UltraToolTipManager1")
        Me.UltraToolTipManager1.UseAppStyling = False
        '
        'UltraPopupControlContainer3
        '
        Me.UltraPopupControlContainer3.PopupControl = Me.pnlTPSL
        '
        'BindingSource1
        '
        Me.BindingSource1.DataSource = GetType(ZalriVio.Orders)
        '
        'UltraPopupControlContainer4
        '
        Me.UltraPopupControlContainer4.PopupControl = Me.LinkedUsersList
        '
        'UltraPopupControlContainer5
        '
        Me.UltraPopupControlContainer5.PopupControl = Me.pnlAddNotes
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
        Me.UczCashCntrl1.Tag = "Console"
        '
        'TimeControl1
        '
        resources.ApplyResources(Me.TimeControl1, "TimeControl1")
        Me.TimeControl1.Name = "TimeControl1"
        '
        'cbSymbols
        '
        resources.ApplyResources(Me.cbSymbols, "cbSymbols")
        Me.cbSymbols.Name = "cbSymbols"
        '
        'UltraPopupControlContainer2
        '
        Me.UltraPopupControlContainer2.PopupControl = Me.TimeControl1
        '
        'frmConsol4
        '
        Me.AcceptButton = Me.cmdSubmit
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.CancelButton = Me.Button1
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.Name = "frmConsol4"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Tag = "9999"
        Me.TopMost = True
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMnuBuyPower.ResumeLayout(False)
        CType(Me.DtAvailableForTradeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.Holding, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.DtNewPortfBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.UltraTabPageControl10.ResumeLayout(False)
        CType(Me.PicJust4CursorLocation, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.pnlTPSL.ClientArea.ResumeLayout(False)
        Me.pnlTPSL.ClientArea.PerformLayout()
        Me.pnlTPSL.ResumeLayout(False)
        CType(Me.txtSLLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTPLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSLValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTPValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPrice.ClientArea.ResumeLayout(False)
        Me.pnlPrice.ClientArea.PerformLayout()
        Me.pnlPrice.ResumeLayout(False)
        CType(Me.txtVarince, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraPriceName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtWatchlistDsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsWatchlist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl11.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.MenuHistoricalOrders.ResumeLayout(False)
        Me.UltraTabPageControl13.ResumeLayout(False)
        Me.pnlAddNotes.ClientArea.ResumeLayout(False)
        Me.pnlAddNotes.ClientArea.PerformLayout()
        Me.pnlAddNotes.ResumeLayout(False)
        Me.LinkedUsersList.ClientArea.ResumeLayout(False)
        Me.LinkedUsersList.ClientArea.PerformLayout()
        Me.LinkedUsersList.ResumeLayout(False)
        CType(Me.CboLinkedUsers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InfoTabContextMenu.ResumeLayout(False)
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ContextMenuChangeMode.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PicRefreshUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicUserInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContract, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicUserComments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbosub, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtSubUserDataTableBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNINID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtmax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbValidity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtqty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStopPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtmin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboCustodian, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboOrders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboInst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboOddlots, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl2.ResumeLayout(False)
        CType(Me.DtSymbolsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsCustodianBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsCustodian, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMenuBuyWithAllValue.ResumeLayout(False)
        CType(Me.DtCustodiansBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
End Namespace
