Namespace CYBENIX
Partial Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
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
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.iGridMultiOrders2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.iGridMultiOrders2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance41.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance41.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance41.BorderColor = System.Drawing.SystemColors.Window
        Me.iGridMultiOrders2.DisplayLayout.GroupByBox.Appearance = Appearance41
        Appearance42.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGridMultiOrders2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance42
        Me.iGridMultiOrders2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance43.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance43.BackColor2 = System.Drawing.SystemColors.Control
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance43.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGridMultiOrders2.DisplayLayout.GroupByBox.PromptAppearance = Appearance43
        Me.iGridMultiOrders2.DisplayLayout.MaxColScrollRegions = 1
        Me.iGridMultiOrders2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance44.BackColor = System.Drawing.SystemColors.Window
        Appearance44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.iGridMultiOrders2.DisplayLayout.Override.ActiveCellAppearance = Appearance44
        Appearance45.BackColor = System.Drawing.SystemColors.Highlight
        Appearance45.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.iGridMultiOrders2.DisplayLayout.Override.ActiveRowAppearance = Appearance45
        Me.iGridMultiOrders2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.iGridMultiOrders2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance46.BackColor = System.Drawing.SystemColors.Window
        Me.iGridMultiOrders2.DisplayLayout.Override.CardAreaAppearance = Appearance46
        Appearance47.BorderColor = System.Drawing.Color.Silver
        Appearance47.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.iGridMultiOrders2.DisplayLayout.Override.CellAppearance = Appearance47
        Me.iGridMultiOrders2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.iGridMultiOrders2.DisplayLayout.Override.CellPadding = 0
        Appearance48.BackColor = System.Drawing.SystemColors.Control
        Appearance48.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance48.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance48.BorderColor = System.Drawing.SystemColors.Window
        Me.iGridMultiOrders2.DisplayLayout.Override.GroupByRowAppearance = Appearance48
        Appearance49.TextHAlignAsString = "Left"
        Me.iGridMultiOrders2.DisplayLayout.Override.HeaderAppearance = Appearance49
        Me.iGridMultiOrders2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.iGridMultiOrders2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance50.BackColor = System.Drawing.Color.Lavender
        Me.iGridMultiOrders2.DisplayLayout.Override.RowAlternateAppearance = Appearance50
        Appearance51.BackColor = System.Drawing.SystemColors.Window
        Appearance51.BorderColor = System.Drawing.Color.Silver
        Me.iGridMultiOrders2.DisplayLayout.Override.RowAppearance = Appearance51
        Me.iGridMultiOrders2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGridMultiOrders2.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.iGridMultiOrders2.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.iGridMultiOrders2.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Appearance52.BackColor = System.Drawing.SystemColors.ControlLight
        Me.iGridMultiOrders2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance52
        Me.iGridMultiOrders2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.iGridMultiOrders2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.iGridMultiOrders2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.iGridMultiOrders2.Location = New System.Drawing.Point(0, 125)
        Me.iGridMultiOrders2.Name = "iGridMultiOrders2"
        Me.iGridMultiOrders2.Size = New System.Drawing.Size(1463, 310)
        Me.iGridMultiOrders2.TabIndex = 0
        Me.iGridMultiOrders2.Text = "UltraGrid1"
        Me.iGridMultiOrders2.UseAppStyling = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1469, 628)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PnlRejectOrCancelParent)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PnlCancelReject)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlModReq)
        Me.SplitContainer1.Panel1.Controls.Add(Me.iGridMultiOrders2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraExpandableGroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MenuStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.IgroupMultiOrderPage)
        Me.SplitContainer1.Size = New System.Drawing.Size(1463, 622)
        Me.SplitContainer1.SplitterDistance = 435
        Me.SplitContainer1.TabIndex = 3
        '
        'PnlRejectOrCancelParent
        '
        Appearance93.BackColor = System.Drawing.Color.Lavender
        Me.PnlRejectOrCancelParent.Appearance = Appearance93
        Me.PnlRejectOrCancelParent.BorderStyle = Infragistics.Win.UIElementBorderStyle.OutsetSoft
        Me.PnlRejectOrCancelParent.ClientArea.Controls.Add(Me.lblRejectOReason)
        Me.PnlRejectOrCancelParent.ClientArea.Controls.Add(Me.txtRejectOrderReason)
        Me.PnlRejectOrCancelParent.ClientArea.Controls.Add(Me.lblRejectOrder)
        Me.PnlRejectOrCancelParent.ClientArea.Controls.Add(Me.BtnRejectOrderWithReason)
        Me.PnlRejectOrCancelParent.ClientArea.Controls.Add(Me.BtnClose2)
        Me.PnlRejectOrCancelParent.ClientArea.Controls.Add(Me.BtnCancelParentOrder2)
        Me.PnlRejectOrCancelParent.Location = New System.Drawing.Point(895, 208)
        Me.PnlRejectOrCancelParent.Name = "PnlRejectOrCancelParent"
        Me.PnlRejectOrCancelParent.Size = New System.Drawing.Size(373, 169)
        Me.PnlRejectOrCancelParent.TabIndex = 124
        Me.PnlRejectOrCancelParent.UseAppStyling = False
        Me.PnlRejectOrCancelParent.Visible = False
        '
        'lblRejectOReason
        '
        Appearance27.BackColor = System.Drawing.Color.Transparent
        Appearance27.TextHAlignAsString = "Right"
        Appearance27.TextVAlignAsString = "Middle"
        Me.lblRejectOReason.Appearance = Appearance27
        Me.lblRejectOReason.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRejectOReason.Location = New System.Drawing.Point(0, 42)
        Me.lblRejectOReason.Name = "lblRejectOReason"
        Me.lblRejectOReason.Size = New System.Drawing.Size(86, 21)
        Me.lblRejectOReason.TabIndex = 18
        Me.lblRejectOReason.Text = "Reject Reason:"
        Me.lblRejectOReason.UseAppStyling = False
        '
        'txtRejectOrderReason
        '
        Appearance91.BackColor = System.Drawing.Color.White
        Appearance91.ForeColor = System.Drawing.Color.Black
        Me.txtRejectOrderReason.Appearance = Appearance91
        Me.txtRejectOrderReason.BackColor = System.Drawing.Color.White
        Me.txtRejectOrderReason.Location = New System.Drawing.Point(93, 42)
        Me.txtRejectOrderReason.Multiline = True
        Me.txtRejectOrderReason.Name = "txtRejectOrderReason"
        Me.txtRejectOrderReason.Size = New System.Drawing.Size(265, 70)
        Me.txtRejectOrderReason.TabIndex = 17
        Me.txtRejectOrderReason.UseAppStyling = False
        '
        'lblRejectOrder
        '
        Appearance92.BackColor = System.Drawing.Color.Transparent
        Appearance92.TextHAlignAsString = "Left"
        Appearance92.TextVAlignAsString = "Middle"
        Me.lblRejectOrder.Appearance = Appearance92
        Me.lblRejectOrder.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRejectOrder.Location = New System.Drawing.Point(0, 9)
        Me.lblRejectOrder.Name = "lblRejectOrder"
        Me.lblRejectOrder.Size = New System.Drawing.Size(299, 21)
        Me.lblRejectOrder.TabIndex = 16
        Me.lblRejectOrder.Text = "  Reject or Cancel Parent Order # XXXX ?"
        Me.lblRejectOrder.UseAppStyling = False
        '
        'BtnRejectOrderWithReason
        '
        Me.BtnRejectOrderWithReason.BackColor = System.Drawing.Color.Firebrick
        Me.BtnRejectOrderWithReason.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnRejectOrderWithReason.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnRejectOrderWithReason.ForeColor = System.Drawing.Color.White
        Me.BtnRejectOrderWithReason.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnRejectOrderWithReason.Location = New System.Drawing.Point(4, 134)
        Me.BtnRejectOrderWithReason.Name = "BtnRejectOrderWithReason"
        Me.BtnRejectOrderWithReason.Size = New System.Drawing.Size(119, 21)
        Me.BtnRejectOrderWithReason.TabIndex = 12
        Me.BtnRejectOrderWithReason.Text = "Reject Order"
        Me.BtnRejectOrderWithReason.UseMnemonic = False
        Me.BtnRejectOrderWithReason.UseVisualStyleBackColor = False
        '
        'BtnClose2
        '
        Me.BtnClose2.BackColor = System.Drawing.Color.DarkGray
        Me.BtnClose2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnClose2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnClose2.ForeColor = System.Drawing.Color.White
        Me.BtnClose2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnClose2.Location = New System.Drawing.Point(254, 134)
        Me.BtnClose2.Name = "BtnClose2"
        Me.BtnClose2.Size = New System.Drawing.Size(104, 21)
        Me.BtnClose2.TabIndex = 8
        Me.BtnClose2.Text = "Close"
        Me.BtnClose2.UseMnemonic = False
        Me.BtnClose2.UseVisualStyleBackColor = False
        '
        'BtnCancelParentOrder2
        '
        Me.BtnCancelParentOrder2.BackColor = System.Drawing.Color.Firebrick
        Me.BtnCancelParentOrder2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCancelParentOrder2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancelParentOrder2.ForeColor = System.Drawing.Color.White
        Me.BtnCancelParentOrder2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancelParentOrder2.Location = New System.Drawing.Point(129, 134)
        Me.BtnCancelParentOrder2.Name = "BtnCancelParentOrder2"
        Me.BtnCancelParentOrder2.Size = New System.Drawing.Size(119, 21)
        Me.BtnCancelParentOrder2.TabIndex = 7
        Me.BtnCancelParentOrder2.Text = "End/Cancel Parent"
        Me.BtnCancelParentOrder2.UseVisualStyleBackColor = False
        '
        'PnlCancelReject
        '
        Appearance94.BackColor = System.Drawing.Color.Lavender
        Me.PnlCancelReject.Appearance = Appearance94
        Me.PnlCancelReject.BorderStyle = Infragistics.Win.UIElementBorderStyle.OutsetSoft
        Me.PnlCancelReject.ClientArea.Controls.Add(Me.lblCencelReject)
        Me.PnlCancelReject.ClientArea.Controls.Add(Me.BtnCancelReject)
        Me.PnlCancelReject.ClientArea.Controls.Add(Me.BtnCancelClose)
        Me.PnlCancelReject.ClientArea.Controls.Add(Me.BtnCancelApprove)
        Me.PnlCancelReject.Location = New System.Drawing.Point(24, 195)
        Me.PnlCancelReject.Name = "PnlCancelReject"
        Me.PnlCancelReject.Size = New System.Drawing.Size(359, 81)
        Me.PnlCancelReject.TabIndex = 123
        Me.PnlCancelReject.UseAppStyling = False
        Me.PnlCancelReject.Visible = False
        '
        'lblCencelReject
        '
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Appearance9.TextHAlignAsString = "Left"
        Appearance9.TextVAlignAsString = "Middle"
        Me.lblCencelReject.Appearance = Appearance9
        Me.lblCencelReject.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCencelReject.Location = New System.Drawing.Point(12, 9)
        Me.lblCencelReject.Name = "lblCencelReject"
        Me.lblCencelReject.Size = New System.Drawing.Size(299, 21)
        Me.lblCencelReject.TabIndex = 16
        Me.lblCencelReject.Text = "Cancel Parent Order # XXXX ?"
        Me.lblCencelReject.UseAppStyling = False
        '
        'BtnCancelReject
        '
        Me.BtnCancelReject.BackColor = System.Drawing.Color.Firebrick
        Me.BtnCancelReject.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCancelReject.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancelReject.ForeColor = System.Drawing.Color.White
        Me.BtnCancelReject.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancelReject.Location = New System.Drawing.Point(133, 44)
        Me.BtnCancelReject.Name = "BtnCancelReject"
        Me.BtnCancelReject.Size = New System.Drawing.Size(104, 21)
        Me.BtnCancelReject.TabIndex = 12
        Me.BtnCancelReject.Text = "Reject Cancel"
        Me.BtnCancelReject.UseMnemonic = False
        Me.BtnCancelReject.UseVisualStyleBackColor = False
        '
        'BtnCancelClose
        '
        Me.BtnCancelClose.BackColor = System.Drawing.Color.DarkGray
        Me.BtnCancelClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCancelClose.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancelClose.ForeColor = System.Drawing.Color.White
        Me.BtnCancelClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancelClose.Location = New System.Drawing.Point(242, 44)
        Me.BtnCancelClose.Name = "BtnCancelClose"
        Me.BtnCancelClose.Size = New System.Drawing.Size(104, 21)
        Me.BtnCancelClose.TabIndex = 8
        Me.BtnCancelClose.Text = "Close"
        Me.BtnCancelClose.UseMnemonic = False
        Me.BtnCancelClose.UseVisualStyleBackColor = False
        '
        'BtnCancelApprove
        '
        Me.BtnCancelApprove.BackColor = System.Drawing.Color.ForestGreen
        Me.BtnCancelApprove.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCancelApprove.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancelApprove.ForeColor = System.Drawing.Color.White
        Me.BtnCancelApprove.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancelApprove.Location = New System.Drawing.Point(8, 44)
        Me.BtnCancelApprove.Name = "BtnCancelApprove"
        Me.BtnCancelApprove.Size = New System.Drawing.Size(119, 21)
        Me.BtnCancelApprove.TabIndex = 7
        Me.BtnCancelApprove.Text = "End/Cancel Parent"
        Me.BtnCancelApprove.UseVisualStyleBackColor = False
        '
        'pnlModReq
        '
        Appearance70.BackColor = System.Drawing.Color.Lavender
        Me.pnlModReq.Appearance = Appearance70
        Me.pnlModReq.BorderStyle = Infragistics.Win.UIElementBorderStyle.OutsetSoft
        Me.pnlModReq.ClientArea.Controls.Add(Me.lblOther)
        Me.pnlModReq.ClientArea.Controls.Add(Me.BtnRejectOther)
        Me.pnlModReq.ClientArea.Controls.Add(Me.txtOtherRejectionReason)
        Me.pnlModReq.ClientArea.Controls.Add(Me.BtnRejectQty)
        Me.pnlModReq.ClientArea.Controls.Add(Me.BtnRejectPrice)
        Me.pnlModReq.ClientArea.Controls.Add(Me.lblNewPrice)
        Me.pnlModReq.ClientArea.Controls.Add(Me.lblNewQty)
        Me.pnlModReq.ClientArea.Controls.Add(Me.txtNewQty)
        Me.pnlModReq.ClientArea.Controls.Add(Me.txtNewPrice)
        Me.pnlModReq.ClientArea.Controls.Add(Me.BtnCancel)
        Me.pnlModReq.ClientArea.Controls.Add(Me.btnOK)
        Me.pnlModReq.Location = New System.Drawing.Point(389, 195)
        Me.pnlModReq.Name = "pnlModReq"
        Me.pnlModReq.Size = New System.Drawing.Size(357, 182)
        Me.pnlModReq.TabIndex = 121
        Me.pnlModReq.UseAppStyling = False
        Me.pnlModReq.Visible = False
        '
        'lblOther
        '
        Appearance71.BackColor = System.Drawing.Color.Transparent
        Appearance71.TextHAlignAsString = "Right"
        Appearance71.TextVAlignAsString = "Middle"
        Me.lblOther.Appearance = Appearance71
        Me.lblOther.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblOther.Location = New System.Drawing.Point(0, 70)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(86, 21)
        Me.lblOther.TabIndex = 15
        Me.lblOther.Text = "Reject Reason:"
        Me.lblOther.UseAppStyling = False
        '
        'BtnRejectOther
        '
        Me.BtnRejectOther.BackColor = System.Drawing.Color.Red
        Me.BtnRejectOther.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnRejectOther.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnRejectOther.ForeColor = System.Drawing.Color.White
        Me.BtnRejectOther.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnRejectOther.Location = New System.Drawing.Point(254, 69)
        Me.BtnRejectOther.Name = "BtnRejectOther"
        Me.BtnRejectOther.Size = New System.Drawing.Size(88, 21)
        Me.BtnRejectOther.TabIndex = 14
        Me.BtnRejectOther.Text = "Reject"
        Me.BtnRejectOther.UseMnemonic = False
        Me.BtnRejectOther.UseVisualStyleBackColor = False
        Me.BtnRejectOther.Visible = False
        '
        'txtOtherRejectionReason
        '
        Appearance72.BackColor = System.Drawing.Color.White
        Appearance72.ForeColor = System.Drawing.Color.Black
        Me.txtOtherRejectionReason.Appearance = Appearance72
        Me.txtOtherRejectionReason.BackColor = System.Drawing.Color.White
        Me.txtOtherRejectionReason.Location = New System.Drawing.Point(95, 67)
        Me.txtOtherRejectionReason.Multiline = True
        Me.txtOtherRejectionReason.Name = "txtOtherRejectionReason"
        Me.txtOtherRejectionReason.Size = New System.Drawing.Size(153, 70)
        Me.txtOtherRejectionReason.TabIndex = 13
        Me.txtOtherRejectionReason.UseAppStyling = False
        '
        'BtnRejectQty
        '
        Me.BtnRejectQty.BackColor = System.Drawing.Color.Firebrick
        Me.BtnRejectQty.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnRejectQty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnRejectQty.ForeColor = System.Drawing.Color.White
        Me.BtnRejectQty.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnRejectQty.Location = New System.Drawing.Point(254, 40)
        Me.BtnRejectQty.Name = "BtnRejectQty"
        Me.BtnRejectQty.Size = New System.Drawing.Size(88, 21)
        Me.BtnRejectQty.TabIndex = 12
        Me.BtnRejectQty.Text = "Reject Qty"
        Me.BtnRejectQty.UseMnemonic = False
        Me.BtnRejectQty.UseVisualStyleBackColor = False
        '
        'BtnRejectPrice
        '
        Me.BtnRejectPrice.BackColor = System.Drawing.Color.Firebrick
        Me.BtnRejectPrice.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnRejectPrice.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnRejectPrice.ForeColor = System.Drawing.Color.White
        Me.BtnRejectPrice.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnRejectPrice.Location = New System.Drawing.Point(254, 10)
        Me.BtnRejectPrice.Name = "BtnRejectPrice"
        Me.BtnRejectPrice.Size = New System.Drawing.Size(88, 21)
        Me.BtnRejectPrice.TabIndex = 11
        Me.BtnRejectPrice.Text = "Reject Price"
        Me.BtnRejectPrice.UseMnemonic = False
        Me.BtnRejectPrice.UseVisualStyleBackColor = False
        '
        'lblNewPrice
        '
        Appearance73.BackColor = System.Drawing.Color.Transparent
        Appearance73.TextHAlignAsString = "Right"
        Appearance73.TextVAlignAsString = "Middle"
        Me.lblNewPrice.Appearance = Appearance73
        Me.lblNewPrice.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNewPrice.Location = New System.Drawing.Point(17, 10)
        Me.lblNewPrice.Name = "lblNewPrice"
        Me.lblNewPrice.Size = New System.Drawing.Size(69, 21)
        Me.lblNewPrice.TabIndex = 10
        Me.lblNewPrice.Text = "New Price:"
        Me.lblNewPrice.UseAppStyling = False
        '
        'lblNewQty
        '
        Appearance74.BackColor = System.Drawing.Color.Transparent
        Appearance74.TextHAlignAsString = "Right"
        Appearance74.TextVAlignAsString = "Middle"
        Me.lblNewQty.Appearance = Appearance74
        Me.lblNewQty.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNewQty.Location = New System.Drawing.Point(17, 40)
        Me.lblNewQty.Name = "lblNewQty"
        Me.lblNewQty.Size = New System.Drawing.Size(69, 21)
        Me.lblNewQty.TabIndex = 9
        Me.lblNewQty.Text = "New Qty:"
        Me.lblNewQty.UseAppStyling = False
        '
        'txtNewQty
        '
        Appearance75.BackColor = System.Drawing.Color.White
        Appearance75.ForeColor = System.Drawing.Color.Black
        Me.txtNewQty.Appearance = Appearance75
        Me.txtNewQty.BackColor = System.Drawing.Color.White
        Me.txtNewQty.Location = New System.Drawing.Point(95, 40)
        Me.txtNewQty.Name = "txtNewQty"
        Me.txtNewQty.ReadOnly = True
        Me.txtNewQty.Size = New System.Drawing.Size(153, 21)
        Me.txtNewQty.TabIndex = 6
        Me.txtNewQty.UseAppStyling = False
        '
        'txtNewPrice
        '
        Appearance76.BackColor = System.Drawing.Color.White
        Appearance76.ForeColor = System.Drawing.Color.Black
        Me.txtNewPrice.Appearance = Appearance76
        Me.txtNewPrice.BackColor = System.Drawing.Color.White
        Me.txtNewPrice.Location = New System.Drawing.Point(95, 10)
        Me.txtNewPrice.Name = "txtNewPrice"
        Me.txtNewPrice.ReadOnly = True
        Me.txtNewPrice.Size = New System.Drawing.Size(153, 21)
        Me.txtNewPrice.TabIndex = 3
        Me.txtNewPrice.UseAppStyling = False
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.Color.DarkGray
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnCancel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ForeColor = System.Drawing.Color.White
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(254, 149)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(88, 21)
        Me.BtnCancel.TabIndex = 8
        Me.BtnCancel.Text = "Close"
        Me.BtnCancel.UseMnemonic = False
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.ForestGreen
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK.Location = New System.Drawing.Point(160, 149)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 21)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "Approve"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.BtnExecMultiChild)
        Me.Panel3.Controls.Add(Me.BtnTabLockedByMe)
        Me.Panel3.Controls.Add(Me.BtnTabCustom)
        Me.Panel3.Controls.Add(Me.BtnTabCancelled)
        Me.Panel3.Controls.Add(Me.BtnTabPF)
        Me.Panel3.Controls.Add(Me.BtnTabExecuted)
        Me.Panel3.Controls.Add(Me.btnTabOpen)
        Me.Panel3.Controls.Add(Me.BtnTabUnlocked)
        Me.Panel3.Controls.Add(Me.BtnTabAll)
        Me.Panel3.Controls.Add(Me.btnNewMultiOrder)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 98)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1463, 27)
        Me.Panel3.TabIndex = 2
        '
        'BtnExecMultiChild
        '
        Me.BtnExecMultiChild.Anchor = System.Windows.Forms.AnchorStyles.Right
        Appearance12.BackColor = System.Drawing.Color.Green
        Appearance12.BackColor2 = System.Drawing.Color.Transparent
        Appearance12.BackGradientStyle = CType(36, Infragistics.Win.GradientStyle)
        Me.BtnExecMultiChild.Appearance = Appearance12
        Me.BtnExecMultiChild.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.BtnExecMultiChild.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExecMultiChild.Location = New System.Drawing.Point(1200, -1)
        Me.BtnExecMultiChild.Name = "BtnExecMultiChild"
        Me.BtnExecMultiChild.Size = New System.Drawing.Size(129, 26)
        Me.BtnExecMultiChild.TabIndex = 16
        Me.BtnExecMultiChild.Text = "Exec Multi Child"
        Me.BtnExecMultiChild.UseAppStyling = False
        Me.BtnExecMultiChild.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnTabLockedByMe
        '
        Appearance28.TextHAlignAsString = "Center"
        Appearance28.TextVAlignAsString = "Middle"
        Me.BtnTabLockedByMe.Appearance = Appearance28
        Me.BtnTabLockedByMe.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.BtnTabLockedByMe.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnTabLockedByMe.Location = New System.Drawing.Point(247, 0)
        Me.BtnTabLockedByMe.Name = "BtnTabLockedByMe"
        Me.BtnTabLockedByMe.Size = New System.Drawing.Size(120, 26)
        Me.BtnTabLockedByMe.Style = Infragistics.Win.EditCheckStyle.RadioButton
        Me.BtnTabLockedByMe.TabIndex = 15
        Me.BtnTabLockedByMe.Tag = "Locked By Me"
        Me.BtnTabLockedByMe.Text = "Locked By Me"
        Me.BtnTabLockedByMe.UseAppStyling = False
        Me.BtnTabLockedByMe.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnTabCustom
        '
        Appearance29.TextHAlignAsString = "Center"
        Appearance29.TextVAlignAsString = "Middle"
        Me.BtnTabCustom.Appearance = Appearance29
        Me.BtnTabCustom.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.BtnTabCustom.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnTabCustom.Location = New System.Drawing.Point(881, 0)
        Me.BtnTabCustom.Name = "BtnTabCustom"
        Me.BtnTabCustom.Size = New System.Drawing.Size(112, 26)
        Me.BtnTabCustom.Style = Infragistics.Win.EditCheckStyle.RadioButton
        Me.BtnTabCustom.TabIndex = 13
        Me.BtnTabCustom.Tag = "Custom"
        Me.BtnTabCustom.Text = "Custom"
        Me.BtnTabCustom.UseAppStyling = False
        Me.BtnTabCustom.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnTabCancelled
        '
        Appearance30.TextHAlignAsString = "Center"
        Appearance30.TextVAlignAsString = "Middle"
        Me.BtnTabCancelled.Appearance = Appearance30
        Me.BtnTabCancelled.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.BtnTabCancelled.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnTabCancelled.Location = New System.Drawing.Point(720, 0)
        Me.BtnTabCancelled.Name = "BtnTabCancelled"
        Me.BtnTabCancelled.Size = New System.Drawing.Size(160, 26)
        Me.BtnTabCancelled.Style = Infragistics.Win.EditCheckStyle.RadioButton
        Me.BtnTabCancelled.TabIndex = 12
        Me.BtnTabCancelled.Tag = "Cancelled/Expired"
        Me.BtnTabCancelled.Text = "Cancelled/Expired"
        Me.BtnTabCancelled.UseAppStyling = False
        Me.BtnTabCancelled.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnTabPF
        '
        Appearance31.TextHAlignAsString = "Center"
        Appearance31.TextVAlignAsString = "Middle"
        Me.BtnTabPF.Appearance = Appearance31
        Me.BtnTabPF.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.BtnTabPF.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnTabPF.Location = New System.Drawing.Point(607, 0)
        Me.BtnTabPF.Name = "BtnTabPF"
        Me.BtnTabPF.Size = New System.Drawing.Size(112, 26)
        Me.BtnTabPF.Style = Infragistics.Win.EditCheckStyle.RadioButton
        Me.BtnTabPF.TabIndex = 11
        Me.BtnTabPF.Tag = "Partial Filled"
        Me.BtnTabPF.Text = "Partial Filled"
        Me.BtnTabPF.UseAppStyling = False
        Me.BtnTabPF.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnTabExecuted
        '
        Appearance32.TextHAlignAsString = "Center"
        Appearance32.TextVAlignAsString = "Middle"
        Me.BtnTabExecuted.Appearance = Appearance32
        Me.BtnTabExecuted.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.BtnTabExecuted.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnTabExecuted.Location = New System.Drawing.Point(494, 0)
        Me.BtnTabExecuted.Name = "BtnTabExecuted"
        Me.BtnTabExecuted.Size = New System.Drawing.Size(112, 26)
        Me.BtnTabExecuted.Style = Infragistics.Win.EditCheckStyle.RadioButton
        Me.BtnTabExecuted.TabIndex = 10
        Me.BtnTabExecuted.Tag = "Executed"
        Me.BtnTabExecuted.Text = "Executed"
        Me.BtnTabExecuted.UseAppStyling = False
        Me.BtnTabExecuted.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnTabOpen
        '
        Appearance33.TextHAlignAsString = "Center"
        Appearance33.TextVAlignAsString = "Middle"
        Me.btnTabOpen.Appearance = Appearance33
        Me.btnTabOpen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.btnTabOpen.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnTabOpen.Location = New System.Drawing.Point(368, 0)
        Me.btnTabOpen.Name = "btnTabOpen"
        Me.btnTabOpen.Size = New System.Drawing.Size(125, 26)
        Me.btnTabOpen.Style = Infragistics.Win.EditCheckStyle.RadioButton
        Me.btnTabOpen.TabIndex = 9
        Me.btnTabOpen.Tag = "New/Open"
        Me.btnTabOpen.Text = "New/Open"
        Me.btnTabOpen.UseAppStyling = False
        Me.btnTabOpen.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnTabUnlocked
        '
        Appearance34.TextHAlignAsString = "Center"
        Appearance34.TextVAlignAsString = "Middle"
        Me.BtnTabUnlocked.Appearance = Appearance34
        Me.BtnTabUnlocked.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.BtnTabUnlocked.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnTabUnlocked.Location = New System.Drawing.Point(114, 0)
        Me.BtnTabUnlocked.Name = "BtnTabUnlocked"
        Me.BtnTabUnlocked.Size = New System.Drawing.Size(132, 26)
        Me.BtnTabUnlocked.Style = Infragistics.Win.EditCheckStyle.RadioButton
        Me.BtnTabUnlocked.TabIndex = 8
        Me.BtnTabUnlocked.Tag = "Unlocked"
        Me.BtnTabUnlocked.Text = "Unlocked"
        Me.BtnTabUnlocked.UseAppStyling = False
        Me.BtnTabUnlocked.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BtnTabAll
        '
        Appearance35.TextHAlignAsString = "Center"
        Appearance35.TextVAlignAsString = "Middle"
        Me.BtnTabAll.Appearance = Appearance35
        Me.BtnTabAll.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.BtnTabAll.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BtnTabAll.Location = New System.Drawing.Point(1, 0)
        Me.BtnTabAll.Name = "BtnTabAll"
        Me.BtnTabAll.Size = New System.Drawing.Size(112, 26)
        Me.BtnTabAll.Style = Infragistics.Win.EditCheckStyle.RadioButton
        Me.BtnTabAll.TabIndex = 7
        Me.BtnTabAll.Tag = "All"
        Me.BtnTabAll.Text = "All"
        Me.BtnTabAll.UseAppStyling = False
        Me.BtnTabAll.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'btnNewMultiOrder
        '
        Me.btnNewMultiOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance36.BackColor = System.Drawing.Color.Green
        Appearance36.BackColor2 = System.Drawing.Color.Transparent
        Appearance36.BackGradientStyle = CType(36, Infragistics.Win.GradientStyle)
        Me.btnNewMultiOrder.Appearance = Appearance36
        Me.btnNewMultiOrder.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVista
        Me.btnNewMultiOrder.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnNewMultiOrder.Location = New System.Drawing.Point(1331, -1)
        Me.btnNewMultiOrder.Name = "btnNewMultiOrder"
        Me.btnNewMultiOrder.Size = New System.Drawing.Size(129, 26)
        Me.btnNewMultiOrder.TabIndex = 0
        Me.btnNewMultiOrder.Text = "New Parent Order"
        Me.btnNewMultiOrder.UseAppStyling = False
        Me.btnNewMultiOrder.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraExpandableGroupBox1
        '
        Me.UltraExpandableGroupBox1.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.UltraExpandableGroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraExpandableGroupBox1.ExpandedSize = New System.Drawing.Size(1463, 74)
        Me.UltraExpandableGroupBox1.Location = New System.Drawing.Point(0, 24)
        Me.UltraExpandableGroupBox1.Name = "UltraExpandableGroupBox1"
        Me.UltraExpandableGroupBox1.Size = New System.Drawing.Size(1463, 74)
        Me.UltraExpandableGroupBox1.TabIndex = 1
        Me.UltraExpandableGroupBox1.Text = "Filter Options"
        Me.UltraExpandableGroupBox1.UseAppStyling = False
        Me.UltraExpandableGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblLockedby)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.CboLockedBy)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.Panel1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblSecurityType)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtChildID)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblChildID)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.CBSecurityType)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblClientRef)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtClientRef)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtBBG)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtParentID)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtISIN)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblID)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblBBG)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblISIN)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.BtnRefresh)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cbSymbols)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblSymbol)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(2, 20)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(1459, 52)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'lblLockedby
        '
        Appearance37.BackColor = System.Drawing.Color.Transparent
        Me.lblLockedby.Appearance = Appearance37
        Me.lblLockedby.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLockedby.Location = New System.Drawing.Point(611, 5)
        Me.lblLockedby.Name = "lblLockedby"
        Me.lblLockedby.Size = New System.Drawing.Size(70, 20)
        Me.lblLockedby.TabIndex = 68
        Me.lblLockedby.Text = "Locked By:"
        Me.lblLockedby.UseAppStyling = False
        '
        'CboLockedBy
        '
        Me.CboLockedBy.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance38.BackColor = System.Drawing.Color.White
        Appearance38.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboLockedBy.DisplayLayout.AddNewBox.Appearance = Appearance38
        Me.CboLockedBy.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.[Single]
        Appearance95.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance95.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance95.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance95.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboLockedBy.DisplayLayout.AddNewBox.ButtonAppearance = Appearance95
        Me.CboLockedBy.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboLockedBy.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.RectangularSoftEdge
        Appearance96.BackColor = System.Drawing.Color.White
        Me.CboLockedBy.DisplayLayout.Appearance = Appearance96
        Appearance97.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance97.FontData.BoldAsString = "True"
        Appearance97.FontData.Name = "Trebuchet MS"
        Appearance97.FontData.SizeInPoints = 9.0!
        Appearance97.ForeColor = System.Drawing.Color.White
        Appearance97.TextHAlignAsString = "Right"
        Me.CboLockedBy.DisplayLayout.CaptionAppearance = Appearance97
        '
        'frmMultiOrders2
        '
        Me.ClientSize = New System.Drawing.Size(1469, 628)
        Me.Name = "frmMultiOrders2"
        Me.Text = "Multi-Child Execution"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PnlRejectOrCancelParent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlRejectOrCancelParent.ResumeLayout(False)
        Me.PnlRejectOrCancelParent.PerformLayout()
        CType(Me.PnlCancelReject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlCancelReject.ResumeLayout(False)
        CType(Me.pnlModReq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlModReq.ResumeLayout(False)
        Me.pnlModReq.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.PerformLayout()
        CType(Me.CboLockedBy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
