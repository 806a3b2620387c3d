Namespace CYBENIX
Partial Class frmConsol5
    Inherits System.Windows.Forms.Form
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsol5))
        Dim Appearance265 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance252 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance276 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance277 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance278 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance279 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance280 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance281 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance282 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance283 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance284 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance285 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance286 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance287 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance288 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance289 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance290 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance291 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance292 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance293 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance294 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance295 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance296 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance297 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance298 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance299 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance300 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance301 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance302 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance303 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance304 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance305 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand11 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtAvailableForTrade", -1)
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencySymbol")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserId")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Type")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencyDecimals")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Amount")
        Dim Appearance306 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance307 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance308 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance309 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance310 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance311 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance312 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance313 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance314 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance315 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance316 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand12 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DsGroups", -1)
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("GroupUserID")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("groupUserFullName")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("nameSuffix")
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("duplicateOfUserId")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AllowMargin")
        Dim Appearance317 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance318 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance319 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance320 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance321 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance322 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance323 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance324 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance325 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance326 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance327 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand13 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DsNins", -1)
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserID")
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NinNumber")
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Desc")
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarketID")
        Dim Appearance328 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance329 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance330 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance331 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance332 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance333 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance334 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance335 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance336 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance337 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Appearance265.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance265.FontData.BoldAsString = resources.GetString("resource.BoldAsString7")
        Appearance265.FontData.Name = resources.GetString("resource.Name3")
        Appearance265.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance265.ForeColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.CaptionAppearance = Appearance265
        Appearance252.FontData.BoldAsString = resources.GetString("resource.BoldAsString8")
        Appearance252.FontData.Name = resources.GetString("resource.Name4")
        Appearance252.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        Appearance252.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance252.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance252.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.GroupByBox.Appearance = Appearance252
        Me.CboCustodian.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Appearance276.BackColor = System.Drawing.Color.Transparent
        Me.CboCustodian.DisplayLayout.Override.CardAreaAppearance = Appearance276
        Appearance277.BorderColor = System.Drawing.Color.Transparent
        Appearance277.FontData.BoldAsString = resources.GetString("resource.BoldAsString9")
        Appearance277.FontData.Name = resources.GetString("resource.Name5")
        Me.CboCustodian.DisplayLayout.Override.CellAppearance = Appearance277
        Appearance278.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance278.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance278.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.Override.CellButtonAppearance = Appearance278
        Appearance279.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        resources.ApplyResources(Appearance279, "Appearance152")
        Me.CboCustodian.DisplayLayout.Override.FilterCellAppearance = Appearance279
        Appearance280.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance280.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        resources.ApplyResources(Appearance280, "Appearance153")
        Me.CboCustodian.DisplayLayout.Override.FilterClearButtonAppearance = Appearance280
        Appearance281.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance281.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        resources.ApplyResources(Appearance281, "Appearance154")
        Me.CboCustodian.DisplayLayout.Override.FilterRowPromptAppearance = Appearance281
        Appearance282.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance282.FontData.BoldAsString = resources.GetString("resource.BoldAsString10")
        Appearance282.FontData.Name = resources.GetString("resource.Name6")
        Appearance282.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        Appearance282.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance282.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        Appearance282.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.CboCustodian.DisplayLayout.Override.HeaderAppearance = Appearance282
        Me.CboCustodian.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance283.BackColor = System.Drawing.Color.Lavender
        Me.CboCustodian.DisplayLayout.Override.RowAlternateAppearance = Appearance283
        Appearance284.BorderColor = System.Drawing.Color.Transparent
        Me.CboCustodian.DisplayLayout.Override.RowAppearance = Appearance284
        Me.CboCustodian.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance285.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance285, "Appearance158")
        Me.CboCustodian.DisplayLayout.Override.RowSelectorAppearance = Appearance285
        Appearance286.BorderColor = System.Drawing.Color.Transparent
        Appearance286.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Appearance286, "Appearance159")
        Me.CboCustodian.DisplayLayout.Override.SelectedCellAppearance = Appearance286
        Appearance287.BorderColor = System.Drawing.Color.Transparent
        Appearance287.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance287.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance287.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.Override.SelectedRowAppearance = Appearance287
        Appearance288.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance288.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance288, "Appearance161")
        ScrollBarLook1.Appearance = Appearance288
        Appearance289.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook1.AppearanceHorizontal = Appearance289
        Appearance290.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance290.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance290, "Appearance163")
        ScrollBarLook1.AppearanceVertical = Appearance290
        Appearance291.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        resources.ApplyResources(Appearance291, "Appearance164")
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance291
        Appearance292.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance292.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.TrackAppearanceVertical = Appearance292
        Me.CboCustodian.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.CboCustodian.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2010
        resources.ApplyResources(Me.CboCustodian, "CboCustodian")
        Me.CboCustodian.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.CboCustodian.Name = "CboCustodian"
        Me.CboCustodian.TabStop = False
        Me.CboCustodian.UseAppStyling = False
        resources.ApplyResources(Appearance293, "Appearance203")
        Me.UltraLabel1.Appearance = Appearance293
        resources.ApplyResources(Me.UltraLabel1, "UltraLabel1")
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.UseAppStyling = False
        Me.txtUName.AcceptsReturn = True
        Me.txtUName.AcceptsTab = True
        Me.txtUName.AlwaysInEditMode = True
        resources.ApplyResources(Me.txtUName, "txtUName")
        Me.txtUName.Name = "txtUName"
        Me.txtUName.UseAppStyling = False
        resources.ApplyResources(Me.RDsh, "RDsh")
        Me.RDsh.Name = "RDsh"
        Me.RDsh.TabStop = True
        Me.RDsh.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.lblCom, "lblCom")
        Me.lblCom.Name = "lblCom"
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        resources.ApplyResources(Me.lblmin, "lblmin")
        Me.lblmin.Name = "lblmin"
        Me.lblmin.UseAppStyling = False
        resources.ApplyResources(Appearance294, "Appearance117")
        Me.lblmax.Appearance = Appearance294
        resources.ApplyResources(Me.lblmax, "lblmax")
        Me.lblmax.Name = "lblmax"
        Me.lblmax.UseAppStyling = False
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Image = My.Resources.Resources.Search2
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.cboOrders.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        resources.ApplyResources(Me.cboOrders, "cboOrders")
        Me.cboOrders.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cboOrders.DropDownListWidth = 150
        Me.cboOrders.Name = "cboOrders"
        Me.cboOrders.TabStop = False
        Me.cboOrders.UseAppStyling = False
        Appearance295.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance295.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance295, "Appearance106")
        Me.txtValue.Appearance = Appearance295
        resources.ApplyResources(Me.txtValue, "txtValue")
        Me.txtValue.Name = "txtValue"
        Me.txtValue.TabStop = False
        Me.txtValue.UseAppStyling = False
        Appearance296.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Appearance296, "Appearance118")
        Me.cmdSubmit.Appearance = Appearance296
        resources.ApplyResources(Me.cmdSubmit, "cmdSubmit")
        Me.cmdSubmit.Name = "cmdSubmit"
        Me.cmdSubmit.TabStop = False
        Me.cmdSubmit.UseAppStyling = False
        resources.ApplyResources(Appearance297, "Appearance111")
        Me.lblSymbol.Appearance = Appearance297
        resources.ApplyResources(Me.lblSymbol, "lblSymbol")
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Tag = "الرمز"
        Me.lblSymbol.UseAppStyling = False
        resources.ApplyResources(Appearance298, "Appearance110")
        Me.lblSP.Appearance = Appearance298
        resources.ApplyResources(Me.lblSP, "lblSP")
        Me.lblSP.Name = "lblSP"
        Me.lblSP.Tag = "تعليمات خاصه"
        Me.lblSP.UseAppStyling = False
        Me.cboInst.DropDownListWidth = 120
        resources.ApplyResources(Me.cboInst, "cboInst")
        Me.cboInst.Name = "cboInst"
        Me.cboInst.TabStop = False
        Me.cboInst.UseAppStyling = False
        Appearance299.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance299.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance299.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        resources.ApplyResources(Appearance299, "Appearance101")
        Me.cboOddlots.Appearance = Appearance299
        resources.ApplyResources(Me.cboOddlots, "cboOddlots")
        Me.cboOddlots.Name = "cboOddlots"
        Me.cboOddlots.TabStop = False
        Me.cboOddlots.UseAppStyling = False
        resources.ApplyResources(Me.RdQty, "RdQty")
        Me.RdQty.Checked = True
        Me.RdQty.Name = "RdQty"
        Me.RdQty.TabStop = True
        Me.RdQty.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.lblValid, "lblValid")
        Me.lblValid.Name = "lblValid"
        Me.lblValid.Tag = "الصلاحية"
        Me.lblValid.UseAppStyling = False
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        Me.lblName.Tag = "#/الاسم "
        Me.lblName.UseAppStyling = False
        Appearance300.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance300.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.cbosub.Appearance = Appearance300
        Me.cbosub.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        resources.ApplyResources(Me.cbosub, "cbosub")
        Me.cbosub.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cbosub.Name = "cbosub"
        Me.cbosub.TabStop = False
        Me.cbosub.UseAppStyling = False
        resources.ApplyResources(Appearance301, "Appearance177")
        Me.lblSub.Appearance = Appearance301
        resources.ApplyResources(Me.lblSub, "lblSub")
        Me.lblSub.Name = "lblSub"
        Me.lblSub.Tag = "الرقم الفرعي"
        Me.lblSub.UseAppStyling = False
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.LineWatchlist2)
        Me.Panel2.Name = "Panel2"
        resources.ApplyResources(Me.LineWatchlist2, "LineWatchlist2")
        Me.LineWatchlist2.Name = "LineWatchlist2"
        resources.ApplyResources(Me.UltraTabControl2, "UltraTabControl2")
        Me.UltraTabControl2.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl7)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl8)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl9)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl10)
        Me.UltraTabControl2.Name = "UltraTabControl2"
        Me.UltraTabControl2.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.UltraTabControl2.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.VisualStudio2005
        Me.UltraTabControl2.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowSizeToFit
        Me.UltraTabControl2.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.TopLeft
        UltraTab4.Key = "orders"
        UltraTab4.TabPage = Me.UltraTabPageControl8
        resources.ApplyResources(UltraTab4, "UltraTab8")
        UltraTab4.ForceApplyResources = ""
        UltraTab5.Key = "cash"
        UltraTab5.TabPage = Me.UltraTabPageControl7
        resources.ApplyResources(UltraTab5, "UltraTab7")
        UltraTab5.ForceApplyResources = ""
        UltraTab6.TabPage = Me.UltraTabPageControl10
        resources.ApplyResources(UltraTab6, "UltraTab10")
        UltraTab6.ForceApplyResources = ""
        UltraTab7.TabPage = Me.UltraTabPageControl9
        resources.ApplyResources(UltraTab7, "UltraTab9")
        UltraTab7.Visible = False
        UltraTab7.ForceApplyResources = ""
        Me.UltraTabControl2.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab4, UltraTab5, UltraTab6, UltraTab7})
        Me.UltraTabControl2.TextOrientation = Infragistics.Win.UltraWinTabs.TextOrientation.Horizontal
        Me.UltraTabControl2.UseAppStyling = False
        Me.UltraTabControl2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraTabControl2.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2010
        resources.ApplyResources(Me.UltraTabSharedControlsPage2, "UltraTabSharedControlsPage2")
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.DtSymbolsBindingSource.DataMember = "DtSymbols"
        Me.DtSymbolsBindingSource.DataSource = Me.DsObjectsBindingSource
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        Me.SellToolStripMenuItem.Name = "SellToolStripMenuItem"
        resources.ApplyResources(Me.SellToolStripMenuItem, "SellToolStripMenuItem")
        Me.BuyToolStripMenuItem.Name = "BuyToolStripMenuItem"
        resources.ApplyResources(Me.BuyToolStripMenuItem, "BuyToolStripMenuItem")
        Me.PreTradesToolStripMenuItem.Name = "PreTradesToolStripMenuItem"
        resources.ApplyResources(Me.PreTradesToolStripMenuItem, "PreTradesToolStripMenuItem")
        Me.MarketDepthToolStripMenuItem.Name = "MarketDepthToolStripMenuItem"
        resources.ApplyResources(Me.MarketDepthToolStripMenuItem, "MarketDepthToolStripMenuItem")
        Me.DsCustodianBindingSource.DataSource = Me.DsCustodian
        Me.DsCustodianBindingSource.Position = 0
        Me.DsCustodian.DataSetName = "DsCustodian"
        Me.DsCustodian.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.ErrorProvider1.ContainerControl = Me
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.TabStop = False
        resources.ApplyResources(Appearance302, "Appearance191")
        Me.UltraLabel7.Appearance = Appearance302
        resources.ApplyResources(Me.UltraLabel7, "UltraLabel7")
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Tag = "#/الاسم "
        Me.UltraLabel7.UseAppStyling = False
        resources.ApplyResources(Appearance303, "Appearance121")
        Me.UltraLabel8.Appearance = Appearance303
        resources.ApplyResources(Me.UltraLabel8, "UltraLabel8")
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Tag = "#/الاسم "
        Me.UltraLabel8.UseAppStyling = False
        resources.ApplyResources(Me.lblAviShares, "lblAviShares")
        Me.lblAviShares.Name = "lblAviShares"
        Me.lblAviShares.UseAppStyling = False
        resources.ApplyResources(Me.UltraGroupBox1, "UltraGroupBox1")
        Me.UltraGroupBox1.BorderStyle = CType(8, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.UltraGroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.UltraGroupBox1.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.UseAppStyling = False
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblAvialableShares, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel8, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboAvForTrading, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAviShares, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboGroupG, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CboCustodian, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboNIN, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSub, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboPhone, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cbosub, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel13, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel7, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboCnum, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel1, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel14, 6, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        resources.ApplyResources(Appearance304, "Appearance120")
        Me.lblAvialableShares.Appearance = Appearance304
        resources.ApplyResources(Me.lblAvialableShares, "lblAvialableShares")
        Me.lblAvialableShares.Name = "lblAvialableShares"
        Me.lblAvialableShares.UseAppStyling = False
        Me.cboAvForTrading.DataSource = Me.DtAvailableForTradeBindingSource
        Appearance305.BackColor = System.Drawing.SystemColors.Window
        Appearance305.BorderColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Appearance305, "Appearance122")
        Me.cboAvForTrading.DisplayLayout.Appearance = Appearance305
        Me.cboAvForTrading.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        resources.ApplyResources(UltraGridColumn9.Header, "UltraGridColumn5.Header")
        UltraGridColumn9.Header.Editor = Nothing
        UltraGridColumn9.Header.VisiblePosition = 4
        UltraGridColumn9.Width = 54
        UltraGridColumn9.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn10.Header, "UltraGridColumn6.Header")
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.VisiblePosition = 0
        UltraGridColumn10.Hidden = True
        UltraGridColumn10.Width = 45
        UltraGridColumn10.ForceApplyResources = "Header"
        UltraGridColumn11.Header.Editor = Nothing
        UltraGridColumn11.Header.VisiblePosition = 1
        UltraGridColumn11.Hidden = True
        UltraGridColumn11.Width = 41
        resources.ApplyResources(UltraGridColumn11.Header, "UltraGridColumn7.Header")
        UltraGridColumn11.ForceApplyResources = "Header"
        UltraGridColumn12.Header.Editor = Nothing
        UltraGridColumn12.Header.VisiblePosition = 2
        UltraGridColumn12.Hidden = True
        UltraGridColumn12.Width = 52
        UltraGridColumn13.Header.Editor = Nothing
        UltraGridColumn13.Header.VisiblePosition = 3
        UltraGridColumn13.Width = 194
        resources.ApplyResources(UltraGridColumn13.Header, "UltraGridColumn9.Header")
        UltraGridColumn13.ForceApplyResources = "Header"
        UltraGridBand11.Columns.AddRange(New Object() {UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13})
        Me.cboAvForTrading.DisplayLayout.BandsSerializer.Add(UltraGridBand11)
        Me.cboAvForTrading.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cboAvForTrading.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance306.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance306.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance306.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance306.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance306, "Appearance123")
        Me.cboAvForTrading.DisplayLayout.GroupByBox.Appearance = Appearance306
        Appearance307.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance307, "Appearance124")
        Me.cboAvForTrading.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance307
        Me.cboAvForTrading.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance308.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance308.BackColor2 = System.Drawing.SystemColors.Control
        Appearance308.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance308.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance308, "Appearance125")
        Me.cboAvForTrading.DisplayLayout.GroupByBox.PromptAppearance = Appearance308
        Me.cboAvForTrading.DisplayLayout.MaxColScrollRegions = 1
        Me.cboAvForTrading.DisplayLayout.MaxRowScrollRegions = 1
        Appearance309.BackColor = System.Drawing.SystemColors.Window
        Appearance309.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboAvForTrading.DisplayLayout.Override.ActiveCellAppearance = Appearance309
        Appearance310.BackColor = System.Drawing.SystemColors.Highlight
        Appearance310.ForeColor = System.Drawing.SystemColors.HighlightText
        resources.ApplyResources(Appearance310, "Appearance127")
        Me.cboAvForTrading.DisplayLayout.Override.ActiveRowAppearance = Appearance310
        Me.cboAvForTrading.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cboAvForTrading.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance311.BackColor = System.Drawing.SystemColors.Window
        Me.cboAvForTrading.DisplayLayout.Override.CardAreaAppearance = Appearance311
        Appearance312.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance312, "Appearance129")
        Appearance312.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cboAvForTrading.DisplayLayout.Override.CellAppearance = Appearance312
        Me.cboAvForTrading.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.cboAvForTrading.DisplayLayout.Override.CellPadding = 0
        Appearance313.BackColor = System.Drawing.SystemColors.Control
        Appearance313.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance313.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance313.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance313.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance313, "Appearance130")
        Me.cboAvForTrading.DisplayLayout.Override.GroupByRowAppearance = Appearance313
        Me.cboAvForTrading.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cboAvForTrading.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.Standard
        Appearance314.BackColor = System.Drawing.SystemColors.Window
        Appearance314.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance314, "Appearance131")
        Me.cboAvForTrading.DisplayLayout.Override.RowAppearance = Appearance314
        Me.cboAvForTrading.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance315.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cboAvForTrading.DisplayLayout.Override.TemplateAddRowAppearance = Appearance315
        Me.cboAvForTrading.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cboAvForTrading.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cboAvForTrading.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cboAvForTrading.DisplayMember = "Amount"
        resources.ApplyResources(Me.cboAvForTrading, "cboAvForTrading")
        Me.cboAvForTrading.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.cboAvForTrading.DropDownWidth = 250
        Me.cboAvForTrading.Name = "cboAvForTrading"
        Me.cboAvForTrading.TabStop = False
        Me.cboAvForTrading.UseAppStyling = False
        Me.cboAvForTrading.ValueMember = "CurrencySymbol"
        Me.cboGroupG.DataSource = Me.DsGroupsBindingSource
        Appearance316.BackColor = System.Drawing.SystemColors.Window
        Appearance316.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cboGroupG.DisplayLayout.Appearance = Appearance316
        Me.cboGroupG.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.VisiblePosition = 0
        UltraGridColumn14.Hidden = True
        UltraGridColumn14.Width = 53
        resources.ApplyResources(UltraGridColumn14.Header, "UltraGridColumn1.Header")
        UltraGridColumn14.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn15.Header, "UltraGridColumn2.Header")
        UltraGridColumn15.Header.Editor = Nothing
        UltraGridColumn15.Header.VisiblePosition = 2
        UltraGridColumn15.Width = 128
        UltraGridColumn15.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn16.Header, "UltraGridColumn3.Header")
        UltraGridColumn16.Header.Editor = Nothing
        UltraGridColumn16.Header.VisiblePosition = 1
        UltraGridColumn16.Width = 51
        UltraGridColumn16.ForceApplyResources = "Header"
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.VisiblePosition = 3
        UltraGridColumn17.Hidden = True
        UltraGridColumn17.Width = 62
        UltraGridColumn18.Header.Editor = Nothing
        UltraGridColumn18.Header.VisiblePosition = 4
        UltraGridColumn18.Width = 69
        UltraGridBand12.Columns.AddRange(New Object() {UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18})
        Me.cboGroupG.DisplayLayout.BandsSerializer.Add(UltraGridBand12)
        Me.cboGroupG.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cboGroupG.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance317.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance317.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance317.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance317.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance317, "Appearance134")
        Me.cboGroupG.DisplayLayout.GroupByBox.Appearance = Appearance317
        Appearance318.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cboGroupG.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance318
        Me.cboGroupG.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance319.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance319.BackColor2 = System.Drawing.SystemColors.Control
        Appearance319.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance319.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance319, "Appearance136")
        Me.cboGroupG.DisplayLayout.GroupByBox.PromptAppearance = Appearance319
        Me.cboGroupG.DisplayLayout.MaxColScrollRegions = 1
        Me.cboGroupG.DisplayLayout.MaxRowScrollRegions = 1
        Appearance320.BackColor = System.Drawing.SystemColors.Window
        Appearance320.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Appearance320, "Appearance137")
        Me.cboGroupG.DisplayLayout.Override.ActiveCellAppearance = Appearance320
        Appearance321.BackColor = System.Drawing.SystemColors.Highlight
        Appearance321.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cboGroupG.DisplayLayout.Override.ActiveRowAppearance = Appearance321
        Me.cboGroupG.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cboGroupG.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance322.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance322, "Appearance139")
        Me.cboGroupG.DisplayLayout.Override.CardAreaAppearance = Appearance322
        Appearance323.BorderColor = System.Drawing.Color.Silver
        Appearance323.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cboGroupG.DisplayLayout.Override.CellAppearance = Appearance323
        Me.cboGroupG.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.cboGroupG.DisplayLayout.Override.CellPadding = 0
        Appearance324.BackColor = System.Drawing.SystemColors.Control
        Appearance324.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance324.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance324.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance324.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance324, "Appearance141")
        Me.cboGroupG.DisplayLayout.Override.GroupByRowAppearance = Appearance324
        Me.cboGroupG.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cboGroupG.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.Standard
        Appearance325.BackColor = System.Drawing.SystemColors.Window
        Appearance325.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance325, "Appearance142")
        Me.cboGroupG.DisplayLayout.Override.RowAppearance = Appearance325
        Me.cboGroupG.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance326.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cboGroupG.DisplayLayout.Override.TemplateAddRowAppearance = Appearance326
        Me.cboGroupG.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cboGroupG.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cboGroupG.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cboGroupG.DisplayMember = "nameSuffix"
        resources.ApplyResources(Me.cboGroupG, "cboGroupG")
        Me.cboGroupG.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.cboGroupG.DropDownWidth = 250
        Me.cboGroupG.Name = "cboGroupG"
        Me.cboGroupG.TabStop = False
        Me.cboGroupG.UseAppStyling = False
        Me.cboGroupG.ValueMember = "GroupUserID"
        Me.DsGroupsBindingSource.DataMember = "DsGroups"
        Me.DsGroupsBindingSource.DataSource = Me.DsNINs
        Me.DsNINs.DataSetName = "DsNINs"
        Me.DsNINs.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.cboNIN.DataSource = Me.DsNinsBindingSource
        Appearance327.BackColor = System.Drawing.SystemColors.Window
        Appearance327.BorderColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Appearance327, "Appearance166")
        Me.cboNIN.DisplayLayout.Appearance = Appearance327
        Me.cboNIN.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn19.Header.Editor = Nothing
        UltraGridColumn19.Header.VisiblePosition = 0
        UltraGridColumn19.Hidden = True
        UltraGridColumn19.Width = 335
        resources.ApplyResources(UltraGridColumn19.Header, "UltraGridColumn10.Header")
        UltraGridColumn19.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn20.Header, "UltraGridColumn11.Header")
        UltraGridColumn20.Header.Editor = Nothing
        UltraGridColumn20.Header.VisiblePosition = 1
        UltraGridColumn20.Width = 87
        UltraGridColumn20.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn21.Header, "UltraGridColumn12.Header")
        UltraGridColumn21.Header.Editor = Nothing
        UltraGridColumn21.Header.VisiblePosition = 2
        UltraGridColumn21.Width = 161
        UltraGridColumn21.ForceApplyResources = "Header"
        UltraGridColumn22.Header.Editor = Nothing
        UltraGridColumn22.Header.VisiblePosition = 3
        UltraGridColumn22.Hidden = True
        UltraGridColumn22.Width = 332
        resources.ApplyResources(UltraGridColumn22.Header, "UltraGridColumn13.Header")
        UltraGridColumn22.ForceApplyResources = "Header"
        UltraGridBand13.Columns.AddRange(New Object() {UltraGridColumn19, UltraGridColumn20, UltraGridColumn21, UltraGridColumn22})
        Me.cboNIN.DisplayLayout.BandsSerializer.Add(UltraGridBand13)
        Me.cboNIN.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cboNIN.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance328.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance328.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance328.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance328.BorderColor = System.Drawing.SystemColors.Window
        Me.cboNIN.DisplayLayout.GroupByBox.Appearance = Appearance328
        Appearance329.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cboNIN.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance329
        Me.cboNIN.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance330.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance330.BackColor2 = System.Drawing.SystemColors.Control
        Appearance330.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance330.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance330, "Appearance169")
        Me.cboNIN.DisplayLayout.GroupByBox.PromptAppearance = Appearance330
        Me.cboNIN.DisplayLayout.MaxColScrollRegions = 1
        Me.cboNIN.DisplayLayout.MaxRowScrollRegions = 1
        Appearance331.BackColor = System.Drawing.SystemColors.Window
        Appearance331.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Appearance331, "Appearance170")
        Me.cboNIN.DisplayLayout.Override.ActiveCellAppearance = Appearance331
        Appearance332.BackColor = System.Drawing.SystemColors.Highlight
        Appearance332.ForeColor = System.Drawing.SystemColors.HighlightText
        resources.ApplyResources(Appearance332, "Appearance171")
        Me.cboNIN.DisplayLayout.Override.ActiveRowAppearance = Appearance332
        Me.cboNIN.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cboNIN.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance333.BackColor = System.Drawing.SystemColors.Window
        Me.cboNIN.DisplayLayout.Override.CardAreaAppearance = Appearance333
        Appearance334.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance334, "Appearance173")
        Appearance334.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cboNIN.DisplayLayout.Override.CellAppearance = Appearance334
        Me.cboNIN.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.cboNIN.DisplayLayout.Override.CellPadding = 0
        Appearance335.BackColor = System.Drawing.SystemColors.Control
        Appearance335.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance335.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance335.BackGradientStyle = Infragistics.Win.GradientStyle.Elliptical
        Appearance335.BorderColor = System.Drawing.SystemColors.Window
        Me.cboNIN.DisplayLayout.Override.GroupByRowAppearance = Appearance335
        Me.cboNIN.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cboNIN.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.Standard
        Appearance336.BackColor = System.Drawing.SystemColors.Window
        Appearance336.BorderColor = System.Drawing.Color.Silver
        Me.cboNIN.DisplayLayout.Override.RowAppearance = Appearance336
        Me.cboNIN.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance337.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cboNIN.DisplayLayout.Override.TemplateAddRowAppearance = Appearance337
        Me.cboNIN.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cboNIN.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cboNIN.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cboNIN.DisplayMember = "NinNumber"
        resources.ApplyResources(Me.cboNIN, "cboNIN")
        Me.cboNIN.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.cboNIN.DropDownWidth = 250

    End Sub

End Class
End Namespace
