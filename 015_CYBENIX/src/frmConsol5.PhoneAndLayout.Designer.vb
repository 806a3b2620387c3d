Namespace CYBENIX
Partial Class frmConsol5
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsol5))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DsPhone", -1)
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserID")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PhoneNumber")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PhoneDesc")
        Dim Appearance179 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance180 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance181 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance182 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance183 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance184 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance185 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance186 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance187 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance188 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance190 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance191 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DsCnumber", -1)
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserID")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CNumber")
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Desc")
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarketID")
        Dim Appearance192 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance193 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance194 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance195 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance196 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance197 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance198 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance199 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance200 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance201 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance202 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint6 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint7 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint8 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim GridBagConstraint9 As Infragistics.Win.Layout.GridBagConstraint = New Infragistics.Win.Layout.GridBagConstraint()
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.cboNIN.Name = "cboNIN"
        Me.cboNIN.TabStop = False
        Me.cboNIN.UseAppStyling = False
        Me.cboNIN.ValueMember = "Desc"
        Me.DsNinsBindingSource.DataMember = "DsNins"
        Me.DsNinsBindingSource.DataSource = Me.DsNINs
        Me.cboPhone.DataSource = Me.DsPhoneBindingSource
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cboPhone.DisplayLayout.Appearance = Appearance1
        Me.cboPhone.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.VisiblePosition = 0
        UltraGridColumn14.Hidden = True
        UltraGridColumn14.Width = 335
        resources.ApplyResources(UltraGridColumn14.Header, "UltraGridColumn14.Header")
        UltraGridColumn14.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn15.Header, "UltraGridColumn15.Header")
        UltraGridColumn15.Header.Editor = Nothing
        UltraGridColumn15.Header.VisiblePosition = 1
        UltraGridColumn15.Width = 116
        UltraGridColumn15.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn16.Header, "UltraGridColumn16.Header")
        UltraGridColumn16.Header.Editor = Nothing
        UltraGridColumn16.Header.VisiblePosition = 2
        UltraGridColumn16.Width = 132
        UltraGridColumn16.ForceApplyResources = "Header"
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn14, UltraGridColumn15, UltraGridColumn16})
        Me.cboPhone.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.cboPhone.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cboPhone.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance179.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance179.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance179.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance179.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance179, "Appearance179")
        Me.cboPhone.DisplayLayout.GroupByBox.Appearance = Appearance179
        Appearance180.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance180, "Appearance180")
        Me.cboPhone.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance180
        Me.cboPhone.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance181.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance181.BackColor2 = System.Drawing.SystemColors.Control
        Appearance181.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance181.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cboPhone.DisplayLayout.GroupByBox.PromptAppearance = Appearance181
        Me.cboPhone.DisplayLayout.MaxColScrollRegions = 1
        Me.cboPhone.DisplayLayout.MaxRowScrollRegions = 1
        Appearance182.BackColor = System.Drawing.SystemColors.Window
        Appearance182.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Appearance182, "Appearance182")
        Me.cboPhone.DisplayLayout.Override.ActiveCellAppearance = Appearance182
        Appearance183.BackColor = System.Drawing.SystemColors.Highlight
        Appearance183.ForeColor = System.Drawing.SystemColors.HighlightText
        resources.ApplyResources(Appearance183, "Appearance183")
        Me.cboPhone.DisplayLayout.Override.ActiveRowAppearance = Appearance183
        Me.cboPhone.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cboPhone.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance184.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance184, "Appearance184")
        Me.cboPhone.DisplayLayout.Override.CardAreaAppearance = Appearance184
        Appearance185.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance185, "Appearance185")
        Appearance185.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cboPhone.DisplayLayout.Override.CellAppearance = Appearance185
        Me.cboPhone.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cboPhone.DisplayLayout.Override.CellPadding = 0
        Appearance186.BackColor = System.Drawing.SystemColors.Control
        Appearance186.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance186.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance186.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance186.BorderColor = System.Drawing.SystemColors.Window
        Me.cboPhone.DisplayLayout.Override.GroupByRowAppearance = Appearance186
        Me.cboPhone.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.cboPhone.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance187.BackColor = System.Drawing.SystemColors.Window
        Appearance187.BorderColor = System.Drawing.Color.Silver
        Me.cboPhone.DisplayLayout.Override.RowAppearance = Appearance187
        Me.cboPhone.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance188.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cboPhone.DisplayLayout.Override.TemplateAddRowAppearance = Appearance188
        Me.cboPhone.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cboPhone.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cboPhone.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cboPhone.DisplayMember = "PhoneNumber"
        resources.ApplyResources(Me.cboPhone, "cboPhone")
        Me.cboPhone.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.cboPhone.DropDownWidth = 250
        Me.cboPhone.Name = "cboPhone"
        Me.cboPhone.TabStop = False
        Me.cboPhone.UseAppStyling = False
        Me.cboPhone.ValueMember = "PhoneDesc"
        Me.DsPhoneBindingSource.DataMember = "DsPhone"
        Me.DsPhoneBindingSource.DataSource = Me.DsNINs
        '
        'UltraLabel13
        '
        resources.ApplyResources(Me.UltraLabel13, "UltraLabel13")
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Tag = "#/الاسم "
        Me.UltraLabel13.UseAppStyling = False
        '
        'UltraLabel4
        '
        resources.ApplyResources(Appearance190, "Appearance190")
        Me.UltraLabel4.Appearance = Appearance190
        resources.ApplyResources(Me.UltraLabel4, "UltraLabel4")
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Tag = "#/الاسم "
        Me.UltraLabel4.UseAppStyling = False
        '
        'cboCnum
        '
        Me.cboCnum.DataSource = Me.DsCnumberBindingSource
        Appearance191.BackColor = System.Drawing.SystemColors.Window
        Appearance191.BorderColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Appearance191, "Appearance192")
        Me.cboCnum.DisplayLayout.Appearance = Appearance191
        Me.cboCnum.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.VisiblePosition = 0
        UltraGridColumn17.Hidden = True
        UltraGridColumn17.Width = 335
        resources.ApplyResources(UltraGridColumn17.Header, "UltraGridColumn17.Header")
        UltraGridColumn17.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn18.Header, "UltraGridColumn18.Header")
        UltraGridColumn18.Header.Editor = Nothing
        UltraGridColumn18.Header.VisiblePosition = 1
        UltraGridColumn18.Width = 75
        UltraGridColumn18.ForceApplyResources = "Header"
        UltraGridColumn19.Header.Editor = Nothing
        UltraGridColumn19.Header.VisiblePosition = 2
        UltraGridColumn19.Width = 173
        resources.ApplyResources(UltraGridColumn19.Header, "UltraGridColumn19.Header")
        UltraGridColumn19.ForceApplyResources = "Header"
        UltraGridColumn20.Header.Editor = Nothing
        UltraGridColumn20.Header.VisiblePosition = 3
        UltraGridColumn20.Hidden = True
        UltraGridColumn20.Width = 332
        resources.ApplyResources(UltraGridColumn20.Header, "UltraGridColumn20.Header")
        UltraGridColumn20.ForceApplyResources = "Header"
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn17, UltraGridColumn18, UltraGridColumn19, UltraGridColumn20})
        Me.cboCnum.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.cboCnum.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cboCnum.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance192.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance192.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance192.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance192.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance192, "Appearance193")
        Me.cboCnum.DisplayLayout.GroupByBox.Appearance = Appearance192
        Appearance193.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cboCnum.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance193
        Me.cboCnum.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance194.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance194.BackColor2 = System.Drawing.SystemColors.Control
        Appearance194.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance194.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance194, "Appearance195")
        Me.cboCnum.DisplayLayout.GroupByBox.PromptAppearance = Appearance194
        Me.cboCnum.DisplayLayout.MaxColScrollRegions = 1
        Me.cboCnum.DisplayLayout.MaxRowScrollRegions = 1
        Appearance195.BackColor = System.Drawing.SystemColors.Window
        Appearance195.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Appearance195, "Appearance196")
        Me.cboCnum.DisplayLayout.Override.ActiveCellAppearance = Appearance195
        Appearance196.BackColor = System.Drawing.SystemColors.Highlight
        Appearance196.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cboCnum.DisplayLayout.Override.ActiveRowAppearance = Appearance196
        Me.cboCnum.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cboCnum.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance197.BackColor = System.Drawing.SystemColors.Window
        Me.cboCnum.DisplayLayout.Override.CardAreaAppearance = Appearance197
        Appearance198.BorderColor = System.Drawing.Color.Silver
        Appearance198.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cboCnum.DisplayLayout.Override.CellAppearance = Appearance198
        Me.cboCnum.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cboCnum.DisplayLayout.Override.CellPadding = 0
        Appearance199.BackColor = System.Drawing.SystemColors.Control
        Appearance199.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance199.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance199.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance199.BorderColor = System.Drawing.SystemColors.Window
        Me.cboCnum.DisplayLayout.Override.GroupByRowAppearance = Appearance199
        Me.cboCnum.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.cboCnum.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance200.BackColor = System.Drawing.SystemColors.Window
        Appearance200.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance200, "Appearance201")
        Me.cboCnum.DisplayLayout.Override.RowAppearance = Appearance200
        Me.cboCnum.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance201.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Appearance201, "Appearance202")
        Me.cboCnum.DisplayLayout.Override.TemplateAddRowAppearance = Appearance201
        Me.cboCnum.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cboCnum.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cboCnum.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cboCnum.DisplayMember = "CNumber"
        resources.ApplyResources(Me.cboCnum, "cboCnum")
        Me.cboCnum.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.cboCnum.DropDownWidth = 250
        Me.cboCnum.Name = "cboCnum"
        Me.cboCnum.TabStop = False
        Me.cboCnum.UseAppStyling = False
        Me.cboCnum.ValueMember = "Desc"
        Me.DsCnumberBindingSource.DataMember = "DsCnumber"
        Me.DsCnumberBindingSource.DataSource = Me.DsNINs
        '
        'UltraLabel14
        '
        resources.ApplyResources(Appearance202, "Appearance204")
        Me.UltraLabel14.Appearance = Appearance202
        resources.ApplyResources(Me.UltraLabel14, "UltraLabel14")
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.UseAppStyling = False
        '
        'UltraGroupBox2
        '
        resources.ApplyResources(Me.UltraGroupBox2, "UltraGroupBox2")
        Me.UltraGroupBox2.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Office2007
        Me.UltraGroupBox2.Controls.Add(Me.TableLayoutPanel4)
        Me.UltraGroupBox2.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.LeftOutsideBorderTop
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.UseAppStyling = False
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.UltraGroupBox3, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.lblSource, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.cboOrders, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.lblLimitDown, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel6, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtStopPrice, 3, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.cbValidity, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lblstop, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.brnFill, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cboInst, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.cboDays, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lblSP, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.lblSymbol, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTime, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtmax, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cbSymbols, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CkBasketOrder, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.RdQty, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtqty, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblValid, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPrice, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtmin, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblinitMargin, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblmin, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtMargin, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtPrice, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblmax, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.chkMarketValue, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdSubmit, 4, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox2, 4, 6)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'UltraGroupBox3
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.UltraGroupBox3, 4)
        Me.UltraGroupBox3.Controls.Add(Me.Label4)
        Me.UltraGroupBox3.Controls.Add(Me.lblcost)
        Me.UltraGroupBox3.Controls.Add(Me.Label1)
        Me.UltraGroupBox3.Controls.Add(Me.lblCom)
        resources.ApplyResources(Me.UltraGroupBox3, "UltraGroupBox3")
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.UseAppStyling = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.txtValue)
        Me.Panel6.Controls.Add(Me.txtContract)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.RDsh)
        Me.Panel3.Controls.Add(Me.lblContract)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'brnFill
        '
        resources.ApplyResources(Me.brnFill, "brnFill")
        Me.brnFill.Name = "brnFill"
        Me.brnFill.UseVisualStyleBackColor = True
        '
        'cbSymbols
        '
        resources.ApplyResources(Me.cbSymbols, "cbSymbols")
        Me.cbSymbols.Name = "cbSymbols"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblLimitUP)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.My.Resources.Resources.Zenratra_Hub_Logo1
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblOrderStatus, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.UltraTabControl1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblmsg, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lblOrderStatus
        '
        resources.ApplyResources(Me.lblOrderStatus, "lblOrderStatus")
        Me.lblOrderStatus.Name = "lblOrderStatus"
        Me.lblOrderStatus.Tag = "#/الاسم "
        Me.lblOrderStatus.UseAppStyling = False
        '
        'lblTotalSell
        '
        Appearance102.BackColor = System.Drawing.Color.White
        Appearance102.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        Appearance102.ForeColor = System.Drawing.Color.Fuchsia
        resources.ApplyResources(Appearance102, "Appearance102")
        Me.lblTotalSell.Appearance = Appearance102
        Me.lblTotalSell.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        GridBagConstraint6.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint6.Insets.Right = 5
        GridBagConstraint6.OriginX = 3
        GridBagConstraint6.OriginY = 0
        Me.UltraGridBagLayoutPanel6.SetGridBagConstraint(Me.lblTotalSell, GridBagConstraint6)
        resources.ApplyResources(Me.lblTotalSell, "lblTotalSell")
        Me.lblTotalSell.Name = "lblTotalSell"
        Me.UltraGridBagLayoutPanel6.SetPreferredSize(Me.lblTotalSell, New System.Drawing.Size(196, 24))
        Me.lblTotalSell.Tag = "الرمز"
        Me.lblTotalSell.UseAppStyling = False
        '
        'lblTotalSellLabel
        '
        Appearance104.FontData.BoldAsString = resources.GetString("resource.BoldAsString5")
        resources.ApplyResources(Appearance104, "Appearance104")
        Me.lblTotalSellLabel.Appearance = Appearance104
        GridBagConstraint7.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint7.OriginX = 2
        GridBagConstraint7.OriginY = 0
        Me.UltraGridBagLayoutPanel6.SetGridBagConstraint(Me.lblTotalSellLabel, GridBagConstraint7)
        resources.ApplyResources(Me.lblTotalSellLabel, "lblTotalSellLabel")
        Me.lblTotalSellLabel.Name = "lblTotalSellLabel"
        Me.UltraGridBagLayoutPanel6.SetPreferredSize(Me.lblTotalSellLabel, New System.Drawing.Size(57, 17))
        Me.lblTotalSellLabel.Tag = "الرمز"
        Me.lblTotalSellLabel.UseAppStyling = False
        '
        'lblTotalBuy
        '
        Appearance105.BackColor = System.Drawing.Color.White
        Appearance105.FontData.BoldAsString = resources.GetString("resource.BoldAsString6")
        Appearance105.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Appearance105, "Appearance105")
        Me.lblTotalBuy.Appearance = Appearance105
        Me.lblTotalBuy.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Solid
        GridBagConstraint8.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint8.Insets.Right = 5
        GridBagConstraint8.OriginX = 1
        GridBagConstraint8.OriginY = 0
        Me.UltraGridBagLayoutPanel6.SetGridBagConstraint(Me.lblTotalBuy, GridBagConstraint8)
        resources.ApplyResources(Me.lblTotalBuy, "lblTotalBuy")
        Me.lblTotalBuy.Name = "lblTotalBuy"
        Me.UltraGridBagLayoutPanel6.SetPreferredSize(Me.lblTotalBuy, New System.Drawing.Size(196, 24))
        Me.lblTotalBuy.Tag = "الرمز"
        Me.lblTotalBuy.UseAppStyling = False
        '
        'UltraLabel3
        '
        Appearance103.FontData.BoldAsString = resources.GetString("resource.BoldAsString4")
        resources.ApplyResources(Appearance103, "Appearance103")
        Me.UltraLabel3.Appearance = Appearance103
        GridBagConstraint9.Fill = Infragistics.Win.Layout.FillType.Horizontal
        GridBagConstraint9.OriginX = 0
        GridBagConstraint9.OriginY = 0
        Me.UltraGridBagLayoutPanel6.SetGridBagConstraint(Me.UltraLabel3, GridBagConstraint9)
        resources.ApplyResources(Me.UltraLabel3, "UltraLabel3")
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraGridBagLayoutPanel6.SetPreferredSize(Me.UltraLabel3, New System.Drawing.Size(57, 17))
        Me.UltraLabel3.Tag = "الرمز"
        Me.UltraLabel3.UseAppStyling = False
        '
        'UltraLabel11
        '
        resources.ApplyResources(Appearance99, "Appearance99")
        Me.UltraLabel11.Appearance = Appearance99
        resources.ApplyResources(Me.UltraLabel11, "UltraLabel11")
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Tag = "#/الاسم "
        Me.UltraLabel11.UseAppStyling = False
        '
        'UltraGridBagLayoutPanel6
        '
        Me.UltraGridBagLayoutPanel6.Controls.Add(Me.lblTotalSell)
        Me.UltraGridBagLayoutPanel6.Controls.Add(Me.UltraLabel3)
        Me.UltraGridBagLayoutPanel6.Controls.Add(Me.lblTotalSellLabel)
        Me.UltraGridBagLayoutPanel6.Controls.Add(Me.lblTotalBuy)
        resources.ApplyResources(Me.UltraGridBagLayoutPanel6, "UltraGridBagLayoutPanel6")
        Me.UltraGridBagLayoutPanel6.ExpandToFitWidth = True
        Me.UltraGridBagLayoutPanel6.Name = "UltraGridBagLayoutPanel6"
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.TableLayoutPanel5)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.UltraPanel2, 5, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel8, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Switch, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.UltraLabel11, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblname1, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.PictureBox1, 2, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.cboUsers)
        Me.Panel8.Controls.Add(Me.txtUName)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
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
        'BindingSource1
        '
        Me.BindingSource1.DataSource = GetType(ZalriVio.Orders)
        '
        'UltraToolTipManager1
        '
        Me.UltraToolTipManager1.ContainingControl = Me
        '
        'frmConsol5
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.CancelButton = Me.Button1
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.cboOddlots)
        Me.Controls.Add(Me.UltraGridBagLayoutPanel6)
        Me.Controls.Add(Me.UltraGroupBox2)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.UltraTabControl2)
        Me.Controls.Add(Me.Panel2)
        Me.MaximizeBox = False
        Me.Name = "frmConsol5"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Tag = "9999"
        Me.TopMost = True
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.UltraTabPageControl8.ResumeLayout(False)
        CType(Me.UltraGridBagLayoutPanel7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGridBagLayoutPanel7.ResumeLayout(False)
        CType(Me.CboOrderType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboOrderStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl7.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.UltraTabPageControl10.ResumeLayout(False)
        Me.UltraTabPageControl9.ResumeLayout(False)
        Me.pnlPrice.ClientArea.ResumeLayout(False)
        Me.pnlPrice.ClientArea.PerformLayout()
        Me.pnlPrice.ResumeLayout(False)
        CType(Me.txtVarince, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraPriceName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtWatchlistDsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsWatchlist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel2.ClientArea.ResumeLayout(False)
        Me.UltraPanel2.ResumeLayout(False)
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        CType(Me.txtMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContract, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtmax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbValidity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtqty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrice, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.cbosub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.UltraTabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl2.ResumeLayout(False)
        CType(Me.DtSymbolsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsCustodianBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsCustodian, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.cboAvForTrading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboGroupG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsGroupsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsNINs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboNIN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsNinsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsPhoneBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboCnum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsCnumberBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.UltraGridBagLayoutPanel6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGridBagLayoutPanel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.DtCustodiansBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGridBagLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
