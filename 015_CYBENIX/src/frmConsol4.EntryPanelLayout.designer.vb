Namespace CYBENIX
Partial Class frmConsol4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsol4))
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance120 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance122 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance124 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance125 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Chk As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Chk")
        Dim Date1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim Inv As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv#")
        Dim OrderID As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderID")
        Dim OrderExt As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderExt")
        Dim Type3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Type")
        Dim Symbol As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Symbol")
        Dim Quantity As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Quantity")
        Dim Price As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Price")
        Dim Mkt As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Mkt")
        Dim OriginQuantity As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign.Qty")
        Dim Filled As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Filled")
        Dim Remaining As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Remaining")
        Dim Orign As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign")
        Dim MktOrdID As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktOrdID")
        Dim MktTicket As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTicket")
        Dim Status As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim OrdType As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrdType")
        Dim Cancellable As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Cancellable")
        Dim Resumittable As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Resumittable")
        Dim TickerID As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerID")
        Dim TickerSerial As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerSerial")
        Dim EditHistory As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("EditHistory")
        Dim Rejected As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Rejected")
        Dim BuySell As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BuySell")
        Dim FullName As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FullName")
        Dim SubUserID As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SubUserID")
        Dim Suspendable As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Suspendable")
        Dim Custodian As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Custodian")
        Dim Appearance126 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab12 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance127 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraToolTipInfo4 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Check To Filter Orders", Infragistics.Win.ToolTipImage.[Default], "Filter", Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance249 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance130 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance131 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance132 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance133 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance134 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance135 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance136 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance137 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance138 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance139 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance140 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance141 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance142 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance143 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance144 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance145 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance146 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance147 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Band_0 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim Appearance148 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance149 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance150 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance151 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance152 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance153 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance154 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance155 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance156 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance157 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance158 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance159 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance160 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance161 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        '
        'Appearance116
        '
        Appearance116.BackColor = System.Drawing.SystemColors.Window
        Appearance116.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Appearance116, "Appearance116")
        Me.UltraGrid3.DisplayLayout.Override.ActiveCellAppearance = Appearance116
        Appearance117.BackColor = System.Drawing.SystemColors.Highlight
        Appearance117.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid3.DisplayLayout.Override.ActiveRowAppearance = Appearance117
        Me.UltraGrid3.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid3.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance118.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid3.DisplayLayout.Override.CardAreaAppearance = Appearance118
        Appearance119.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance119, "Appearance119")
        Appearance119.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid3.DisplayLayout.Override.CellAppearance = Appearance119
        Me.UltraGrid3.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid3.DisplayLayout.Override.CellPadding = 0
        Appearance120.BackColor = System.Drawing.SystemColors.Control
        Appearance120.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance120.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance120.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance120.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid3.DisplayLayout.Override.GroupByRowAppearance = Appearance120
        Me.UltraGrid3.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid3.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance121.BackColor = System.Drawing.SystemColors.Window
        Appearance121.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid3.DisplayLayout.Override.RowAppearance = Appearance121
        Me.UltraGrid3.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance122.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Appearance122, "Appearance122")
        Me.UltraGrid3.DisplayLayout.Override.TemplateAddRowAppearance = Appearance122
        Me.UltraGrid3.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid3.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.UltraGrid3, "UltraGrid3")
        Me.UltraGrid3.Name = "UltraGrid3"
        Me.UltraGrid3.UseAppStyling = False
        '
        'DtWatchlistDsBindingSource
        '
        Me.DtWatchlistDsBindingSource.DataMember = "DtWatchlistDs"
        Me.DtWatchlistDsBindingSource.DataSource = Me.DsWatchlist
        '
        'DsWatchlist
        '
        Me.DsWatchlist.DataSetName = "DsWatchlist"
        Me.DsWatchlist.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UltraTabPageControl11
        '
        Me.UltraTabPageControl11.Controls.Add(Me.Panel6)
        resources.ApplyResources(Me.UltraTabPageControl11, "UltraTabPageControl11")
        Me.UltraTabPageControl11.Name = "UltraTabPageControl11"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.WebBrowser1)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.ContextMenuStrip = Me.MenuHistoricalOrders
        resources.ApplyResources(Me.WebBrowser1, "WebBrowser1")
        Me.WebBrowser1.Name = "WebBrowser1"
        '
        'MenuHistoricalOrders
        '
        Me.MenuHistoricalOrders.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpandToolStripMenuItem})
        Me.MenuHistoricalOrders.Name = "MenuHistoricalOrders"
        resources.ApplyResources(Me.MenuHistoricalOrders, "MenuHistoricalOrders")
        '
        'ExpandToolStripMenuItem
        '
        Me.ExpandToolStripMenuItem.Name = "ExpandToolStripMenuItem"
        resources.ApplyResources(Me.ExpandToolStripMenuItem, "ExpandToolStripMenuItem")
        '
        'UltraTabPageControl13
        '
        Me.UltraTabPageControl13.Controls.Add(Me.pnlAddNotes)
        Me.UltraTabPageControl13.Controls.Add(Me.LinkedUsersList)
        resources.ApplyResources(Me.UltraTabPageControl13, "UltraTabPageControl13")
        Me.UltraTabPageControl13.Name = "UltraTabPageControl13"
        '
        'pnlAddNotes
        '
        Me.pnlAddNotes.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4Thick
        '
        'pnlAddNotes.ClientArea
        '
        Me.pnlAddNotes.ClientArea.Controls.Add(Me.BtnClearNotes)
        Me.pnlAddNotes.ClientArea.Controls.Add(Me.BtnCancelSaveNotes)
        Me.pnlAddNotes.ClientArea.Controls.Add(Me.txtNotesToSend)
        Me.pnlAddNotes.ClientArea.Controls.Add(Me.UltraLabel1)
        Me.pnlAddNotes.ClientArea.Controls.Add(Me.BtnSaveNotesToSend)
        resources.ApplyResources(Me.pnlAddNotes, "pnlAddNotes")
        Me.pnlAddNotes.Name = "pnlAddNotes"
        Me.pnlAddNotes.UseAppStyling = False
        '
        'BtnClearNotes
        '
        Me.BtnClearNotes.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnClearNotes, "BtnClearNotes")
        Me.BtnClearNotes.ForeColor = System.Drawing.Color.White
        Me.BtnClearNotes.Name = "BtnClearNotes"
        Me.BtnClearNotes.UseMnemonic = False
        Me.BtnClearNotes.UseVisualStyleBackColor = False
        '
        'BtnCancelSaveNotes
        '
        Me.BtnCancelSaveNotes.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnCancelSaveNotes, "BtnCancelSaveNotes")
        Me.BtnCancelSaveNotes.ForeColor = System.Drawing.Color.White
        Me.BtnCancelSaveNotes.Name = "BtnCancelSaveNotes"
        Me.BtnCancelSaveNotes.UseMnemonic = False
        Me.BtnCancelSaveNotes.UseVisualStyleBackColor = False
        '
        'txtNotesToSend
        '
        resources.ApplyResources(Me.txtNotesToSend, "txtNotesToSend")
        Me.txtNotesToSend.Name = "txtNotesToSend"
        '
        'UltraLabel1
        '
        Appearance123.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance123, "Appearance246")
        Me.UltraLabel1.Appearance = Appearance123
        resources.ApplyResources(Me.UltraLabel1, "UltraLabel1")
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Tag = ""
        Me.UltraLabel1.UseAppStyling = False
        '
        'BtnSaveNotesToSend
        '
        Me.BtnSaveNotesToSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.BtnSaveNotesToSend, "BtnSaveNotesToSend")
        Me.BtnSaveNotesToSend.ForeColor = System.Drawing.Color.White
        Me.BtnSaveNotesToSend.Name = "BtnSaveNotesToSend"
        Me.BtnSaveNotesToSend.UseVisualStyleBackColor = False
        '
        'LinkedUsersList
        '
        Me.LinkedUsersList.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4Thick
        '
        'LinkedUsersList.ClientArea
        '
        Me.LinkedUsersList.ClientArea.Controls.Add(Me.lblLinkedUsers)
        Me.LinkedUsersList.ClientArea.Controls.Add(Me.CboLinkedUsers)
        Me.LinkedUsersList.ClientArea.Controls.Add(Me.BtnLinkedCancel)
        Me.LinkedUsersList.ClientArea.Controls.Add(Me.BtnSelectLinked)
        resources.ApplyResources(Me.LinkedUsersList, "LinkedUsersList")
        Me.LinkedUsersList.Name = "LinkedUsersList"
        Me.LinkedUsersList.UseAppStyling = False
        '
        'lblLinkedUsers
        '
        Appearance124.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance124, "Appearance247")
        Me.lblLinkedUsers.Appearance = Appearance124
        resources.ApplyResources(Me.lblLinkedUsers, "lblLinkedUsers")
        Me.lblLinkedUsers.Name = "lblLinkedUsers"
        Me.lblLinkedUsers.Tag = ""
        Me.lblLinkedUsers.UseAppStyling = False
        '
        'CboLinkedUsers
        '
        Appearance125.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance125.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance125.ForeColorDisabled = System.Drawing.Color.Black
        resources.ApplyResources(Appearance125, "Appearance125")
        Me.CboLinkedUsers.Appearance = Appearance125
        Me.CboLinkedUsers.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Me.CboLinkedUsers.DisplayMember = "Username"
        Me.CboLinkedUsers.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.CboLinkedUsers.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.CboLinkedUsers.LimitToList = True
        resources.ApplyResources(Me.CboLinkedUsers, "CboLinkedUsers")
        Me.CboLinkedUsers.Name = "CboLinkedUsers"
        Me.CboLinkedUsers.UseAppStyling = False
        Me.CboLinkedUsers.ValueMember = "UserId"
        '
        'BtnLinkedCancel
        '
        Me.BtnLinkedCancel.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.BtnLinkedCancel, "BtnLinkedCancel")
        Me.BtnLinkedCancel.ForeColor = System.Drawing.Color.White
        Me.BtnLinkedCancel.Name = "BtnLinkedCancel"
        Me.BtnLinkedCancel.UseMnemonic = False
        Me.BtnLinkedCancel.UseVisualStyleBackColor = False
        '
        'BtnSelectLinked
        '
        Me.BtnSelectLinked.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.BtnSelectLinked, "BtnSelectLinked")
        Me.BtnSelectLinked.ForeColor = System.Drawing.Color.White
        Me.BtnSelectLinked.Name = "BtnSelectLinked"
        Me.BtnSelectLinked.UseVisualStyleBackColor = False
        '
        'InfoTabContextMenu
        '
        Me.InfoTabContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mItemCopy})
        Me.InfoTabContextMenu.Name = "InfoTabContextMenu"
        resources.ApplyResources(Me.InfoTabContextMenu, "InfoTabContextMenu")
        '
        'mItemCopy
        '
        Me.mItemCopy.Image = My.Resources.Resources.CopyIcon
        Me.mItemCopy.Name = "mItemCopy"
        resources.ApplyResources(Me.mItemCopy, "mItemCopy")
        '
        'Chk
        '
        Chk.DataType = GetType(Boolean)
        Chk.DefaultValue = False
        '
        'Date1
        '
        Date1.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        Date1.DataType = GetType(Date)
        Date1.DefaultValue = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'Inv
        '
        Inv.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        Inv.DataType = GetType(Integer)
        Inv.DefaultValue = 0
        '
        'OrderID
        '
        OrderID.DefaultValue = "0"
        '
        'OrderExt
        '
        OrderExt.AllowDBNull = Infragistics.Win.DefaultableBoolean.[True]
        OrderExt.DataType = GetType(Integer)
        OrderExt.DefaultValue = 0
        '
        'Type3
        '
        Type3.DefaultValue = "BUY"
        '
        'Quantity
        '
        Quantity.DataType = GetType(Integer)
        '
        'OriginQuantity
        '
        OriginQuantity.DataType = GetType(Double)
        '
        'Filled
        '
        Filled.DataType = GetType(Double)
        '
        'Remaining
        '
        Remaining.DataType = GetType(Double)
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {Chk, Date1, Inv, OrderID, OrderExt, Type3, Symbol, Quantity, Price, Mkt, OriginQuantity, Filled, Remaining, Orign, MktOrdID, MktTicket, Status, OrdType, Cancellable, Resumittable, TickerID, TickerSerial, EditHistory, Rejected, BuySell, FullName, SubUserID, Suspendable, Custodian})
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraTabControl2, 0, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.ContextMenuStrip = Me.ContextMenuChangeMode
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'ContextMenuChangeMode
        '
        Me.ContextMenuChangeMode.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuSwitchToBuy, Me.MnuSwitchToSell, Me.MnuClearForm, Me.MnuForceRefreshCustomerOrders})
        Me.ContextMenuChangeMode.Name = "ContextMenuChangeMode"
        resources.ApplyResources(Me.ContextMenuChangeMode, "ContextMenuChangeMode")
        '
        'MnuSwitchToBuy
        '
        Me.MnuSwitchToBuy.Name = "MnuSwitchToBuy"
        resources.ApplyResources(Me.MnuSwitchToBuy, "MnuSwitchToBuy")
        '
        'MnuSwitchToSell
        '
        Me.MnuSwitchToSell.Name = "MnuSwitchToSell"
        resources.ApplyResources(Me.MnuSwitchToSell, "MnuSwitchToSell")
        '
        'MnuClearForm
        '
        Me.MnuClearForm.Name = "MnuClearForm"
        resources.ApplyResources(Me.MnuClearForm, "MnuClearForm")
        '
        'MnuForceRefreshCustomerOrders
        '
        Me.MnuForceRefreshCustomerOrders.Name = "MnuForceRefreshCustomerOrders"
        resources.ApplyResources(Me.MnuForceRefreshCustomerOrders, "MnuForceRefreshCustomerOrders")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.UltraTabControl1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'UltraTabControl1
        '
        Appearance126.BorderAlpha = Infragistics.Win.Alpha.Opaque
        Appearance126.BorderColor = System.Drawing.Color.Black
        resources.ApplyResources(Appearance126, "Appearance126")
        Me.UltraTabControl1.Appearance = Appearance126
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl5)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl6)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl10)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl12)
        resources.ApplyResources(Me.UltraTabControl1, "UltraTabControl1")
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Office2010
        Me.UltraTabControl1.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowFixedWithOverflow
        UltraTab1.Key = "Balances"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        resources.ApplyResources(UltraTab1, "UltraTab1")
        UltraTab1.ForceApplyResources = ""
        UltraTab2.Key = "Positions"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        resources.ApplyResources(UltraTab2, "UltraTab2")
        UltraTab2.ForceApplyResources = ""
        UltraTab4.Key = "lvlMBP"
        UltraTab4.TabPage = Me.UltraTabPageControl5
        resources.ApplyResources(UltraTab4, "UltraTab4")
        UltraTab4.ForceApplyResources = ""
        UltraTab6.Key = "lvlMBO"
        UltraTab6.TabPage = Me.UltraTabPageControl6
        resources.ApplyResources(UltraTab6, "UltraTab6")
        UltraTab6.ForceApplyResources = ""
        UltraTab10.Key = "user"
        UltraTab10.TabPage = Me.UltraTabPageControl10
        resources.ApplyResources(UltraTab10, "UltraTab10")
        UltraTab10.ForceApplyResources = ""
        UltraTab3.Key = "msg"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        resources.ApplyResources(UltraTab3, "UltraTab3")
        UltraTab3.ForceApplyResources = ""
        UltraTab5.Key = "help"
        UltraTab5.TabPage = Me.UltraTabPageControl4
        resources.ApplyResources(UltraTab5, "UltraTab5")
        UltraTab5.ForceApplyResources = ""
        UltraTab12.Key = "UlvlMBP"
        UltraTab12.TabPage = Me.UltraTabPageControl12
        resources.ApplyResources(UltraTab12, "UltraTab12")
        UltraTab12.Visible = False
        UltraTab12.ForceApplyResources = ""
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab4, UltraTab6, UltraTab10, UltraTab3, UltraTab5, UltraTab12})
        Me.UltraTabControl1.TabStop = False
        Me.UltraTabControl1.UseAppStyling = False
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        resources.ApplyResources(Me.UltraTabSharedControlsPage1, "UltraTabSharedControlsPage1")
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PicRefreshUser)
        Me.Panel3.Controls.Add(Me.LinkAddNotes)
        Me.Panel3.Controls.Add(Me.lblUserID)
        Me.Panel3.Controls.Add(Me.lnkUserID)
        Me.Panel3.Controls.Add(Me.PicUserInfo)
        Me.Panel3.Controls.Add(Me.ChkLblSymbolFilter)
        Me.Panel3.Controls.Add(Me.LinkQuickAction)
        Me.Panel3.Controls.Add(Me.txtMargin)
        Me.Panel3.Controls.Add(Me.txtContract)
        Me.Panel3.Controls.Add(Me.lblContractSize)
        Me.Panel3.Controls.Add(Me.lblMarginValue)
        Me.Panel3.Controls.Add(Me.PicUserComments)
        Me.Panel3.Controls.Add(Me.txtPrice)
        Me.Panel3.Controls.Add(Me.cbosub)
        Me.Panel3.Controls.Add(Me.txtNINID)
        Me.Panel3.Controls.Add(Me.lblshownin)
        Me.Panel3.Controls.Add(Me.lblTPSLDetails)
        Me.Panel3.Controls.Add(Me.chkTPSL)
        Me.Panel3.Controls.Add(Me.lblinitMargin)
        Me.Panel3.Controls.Add(Me.txtmax)
        Me.Panel3.Controls.Add(Me.cbValidity)
        Me.Panel3.Controls.Add(Me.lblcost)
        Me.Panel3.Controls.Add(Me.lblLimitDown)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.lblTime)
        Me.Panel3.Controls.Add(Me.cboDays)
        Me.Panel3.Controls.Add(Me.lblPrice)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.lblLimitUP)
        Me.Panel3.Controls.Add(Me.CkBasketOrder)
        Me.Panel3.Controls.Add(Me.cbSymbols)
        Me.Panel3.Controls.Add(Me.lblSource)
        Me.Panel3.Controls.Add(Me.lblContract)
        Me.Panel3.Controls.Add(Me.txtqty)
        Me.Panel3.Controls.Add(Me.cboUsers)
        Me.Panel3.Controls.Add(Me.lblname1)
        Me.Panel3.Controls.Add(Me.txtStopPrice)
        Me.Panel3.Controls.Add(Me.lblstop)
        Me.Panel3.Controls.Add(Me.UltraLabel3)
        Me.Panel3.Controls.Add(Me.chkMarketValue)
        Me.Panel3.Controls.Add(Me.Switch)
        Me.Panel3.Controls.Add(Me.txtmin)
        Me.Panel3.Controls.Add(Me.CboCustodian)
        Me.Panel3.Controls.Add(Me.lblCustodian)
        Me.Panel3.Controls.Add(Me.txtUName)
        Me.Panel3.Controls.Add(Me.RDsh)
        Me.Panel3.Controls.Add(Me.lblCom)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.lblmin)
        Me.Panel3.Controls.Add(Me.lblmax)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Controls.Add(Me.cboOrders)
        Me.Panel3.Controls.Add(Me.txtValue)
        Me.Panel3.Controls.Add(Me.cmdSubmit)
        Me.Panel3.Controls.Add(Me.lblSymbol)
        Me.Panel3.Controls.Add(Me.lblSP)
        Me.Panel3.Controls.Add(Me.cboInst)
        Me.Panel3.Controls.Add(Me.cboOddlots)
        Me.Panel3.Controls.Add(Me.RdQty)
        Me.Panel3.Controls.Add(Me.lblValid)
        Me.Panel3.Controls.Add(Me.lblSub)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.UltraLabel4)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'PicRefreshUser
        '
        Me.PicRefreshUser.BackColor = System.Drawing.Color.Transparent
        Me.PicRefreshUser.Image = My.Resources.Resources.Refresh
        resources.ApplyResources(Me.PicRefreshUser, "PicRefreshUser")
        Me.PicRefreshUser.Name = "PicRefreshUser"
        Me.PicRefreshUser.TabStop = False
        '
        'LinkAddNotes
        '
        resources.ApplyResources(Me.LinkAddNotes, "LinkAddNotes")
        Me.LinkAddNotes.Name = "LinkAddNotes"
        Me.LinkAddNotes.TabStop = True
        '
        'lblUserID
        '
        Appearance127.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance127, "Appearance248")
        Me.lblUserID.Appearance = Appearance127
        resources.ApplyResources(Me.lblUserID, "lblUserID")
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Tag = ""
        Me.lblUserID.UseAppStyling = False
        '
        'lnkUserID
        '
        Me.lnkUserID.AutoEllipsis = True
        resources.ApplyResources(Me.lnkUserID, "lnkUserID")
        Me.lnkUserID.LinkColor = System.Drawing.Color.Red
        Me.lnkUserID.Name = "lnkUserID"
        Me.lnkUserID.TabStop = True
        '
        'PicUserInfo
        '
        Me.PicUserInfo.BackColor = System.Drawing.Color.Transparent
        Me.PicUserInfo.Image = My.Resources.Resources.user_wake_info_32_hot
        resources.ApplyResources(Me.PicUserInfo, "PicUserInfo")
        Me.PicUserInfo.Name = "PicUserInfo"
        Me.PicUserInfo.TabStop = False
        '
        'ChkLblSymbolFilter
        '
        resources.ApplyResources(Me.ChkLblSymbolFilter, "ChkLblSymbolFilter")
        Me.ChkLblSymbolFilter.Name = "ChkLblSymbolFilter"
        Me.ChkLblSymbolFilter.TabStop = False
        Me.ChkLblSymbolFilter.Tag = "-1"
        Appearance249.BackColor = System.Drawing.Color.LightSeaGreen
        Appearance249.BackColor2 = System.Drawing.Color.Navy
        Appearance249.BackGradientStyle = Infragistics.Win.GradientStyle.Circular
        Appearance249.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance249, "Appearance249")
        UltraToolTipInfo4.Appearance = Appearance249
        resources.ApplyResources(UltraToolTipInfo4, "UltraToolTipInfo4")
        Me.UltraToolTipManager1.SetUltraToolTip(Me.ChkLblSymbolFilter, UltraToolTipInfo4)
        Me.ChkLblSymbolFilter.UseVisualStyleBackColor = True
        '
        'LinkQuickAction
        '
        resources.ApplyResources(Me.LinkQuickAction, "LinkQuickAction")
        Me.LinkQuickAction.Name = "LinkQuickAction"
        Me.LinkQuickAction.TabStop = True
        '
        'txtMargin
        '
        Appearance130.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance130.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance130, "Appearance130")
        Me.txtMargin.Appearance = Appearance130
        resources.ApplyResources(Me.txtMargin, "txtMargin")
        Me.txtMargin.Name = "txtMargin"
        Me.txtMargin.TabStop = False
        Me.txtMargin.UseAppStyling = False
        '
        'txtContract
        '
        Appearance131.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance131.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance131, "Appearance131")
        Me.txtContract.Appearance = Appearance131
        resources.ApplyResources(Me.txtContract, "txtContract")
        Me.txtContract.Name = "txtContract"
        Me.txtContract.TabStop = False
        Me.txtContract.UseAppStyling = False
        '
        'lblContractSize
        '
        Appearance132.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance132, "Appearance250")
        Me.lblContractSize.Appearance = Appearance132
        resources.ApplyResources(Me.lblContractSize, "lblContractSize")
        Me.lblContractSize.Name = "lblContractSize"
        Me.lblContractSize.UseAppStyling = False
        '
        'lblMarginValue
        '
        Appearance133.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance133, "Appearance251")
        Me.lblMarginValue.Appearance = Appearance133
        resources.ApplyResources(Me.lblMarginValue, "lblMarginValue")
        Me.lblMarginValue.Name = "lblMarginValue"
        Me.lblMarginValue.UseAppStyling = False
        '
        'PicUserComments
        '
        Me.PicUserComments.BackColor = System.Drawing.Color.Transparent
        Me.PicUserComments.Image = My.Resources.Resources.Alert_yellow
        resources.ApplyResources(Me.PicUserComments, "PicUserComments")
        Me.PicUserComments.Name = "PicUserComments"
        Me.PicUserComments.TabStop = False
        '
        'txtPrice
        '
        Appearance134.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance134.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance134, "Appearance134")
        Me.txtPrice.Appearance = Appearance134
        resources.ApplyResources(Me.txtPrice, "txtPrice")
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.UseAppStyling = False
        '
        'cbosub
        '
        Appearance135.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance135.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance135, "Appearance135")
        Me.cbosub.Appearance = Appearance135
        Me.cbosub.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Me.cbosub.DataSource = Me.DtSubUserDataTableBindingSource
        Me.cbosub.DisplayMember = "SubEnName"
        Me.cbosub.DropDownListWidth = 350
        Me.cbosub.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        resources.ApplyResources(Me.cbosub, "cbosub")
        Me.cbosub.Name = "cbosub"
        Me.cbosub.TabStop = False
        Me.cbosub.UseAppStyling = False
        Me.cbosub.ValueMember = "SubID"
        '
        'DtSubUserDataTableBindingSource
        '
        Me.DtSubUserDataTableBindingSource.DataSource = GetType(DsUsersSub.DtSubUserDataTable)
        '
        'txtNINID
        '
        Me.txtNINID.AcceptsReturn = True
        Me.txtNINID.AcceptsTab = True
        Me.txtNINID.AlwaysInEditMode = True
        resources.ApplyResources(Me.txtNINID, "txtNINID")
        Me.txtNINID.Name = "txtNINID"
        Me.txtNINID.UseAppStyling = False
        '
        'lblshownin
        '
        Appearance136.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance136, "Appearance252")
        Me.lblshownin.Appearance = Appearance136
        resources.ApplyResources(Me.lblshownin, "lblshownin")
        Me.lblshownin.Name = "lblshownin"
        Me.lblshownin.Tag = ""
        Me.lblshownin.UseAppStyling = False
        '
        'lblTPSLDetails
        '
        Me.lblTPSLDetails.AutoEllipsis = True
        resources.ApplyResources(Me.lblTPSLDetails, "lblTPSLDetails")
        Me.lblTPSLDetails.Name = "lblTPSLDetails"
        Me.lblTPSLDetails.TabStop = True
        '
        'chkTPSL
        '
        resources.ApplyResources(Me.chkTPSL, "chkTPSL")
        Me.chkTPSL.Name = "chkTPSL"
        Me.chkTPSL.Tag = "-1"
        Me.chkTPSL.UseVisualStyleBackColor = True
        '
        'lblinitMargin
        '
        Appearance137.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance137, "Appearance253")
        Me.lblinitMargin.Appearance = Appearance137
        resources.ApplyResources(Me.lblinitMargin, "lblinitMargin")
        Me.lblinitMargin.Name = "lblinitMargin"
        Me.lblinitMargin.UseAppStyling = False
        '
        'txtmax
        '
        Appearance138.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance138, "Appearance138")
        Me.txtmax.Appearance = Appearance138
        resources.ApplyResources(Me.txtmax, "txtmax")
        Me.txtmax.Name = "txtmax"
        Me.txtmax.TabStop = False
        Me.txtmax.UseAppStyling = False
        '
        'cbValidity
        '
        Me.cbValidity.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Me.cbValidity, "cbValidity")
        Me.cbValidity.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbValidity.DropDownListWidth = 150
        Me.cbValidity.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cbValidity.Name = "cbValidity"
        Me.cbValidity.TabStop = False
        Me.cbValidity.UseAppStyling = False
        '
        'lblcost
        '
        resources.ApplyResources(Me.lblcost, "lblcost")
        Me.lblcost.Name = "lblcost"
        '
        'lblLimitDown
        '
        resources.ApplyResources(Me.lblLimitDown, "lblLimitDown")
        Me.lblLimitDown.Name = "lblLimitDown"
        Me.lblLimitDown.TabStop = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblTime
        '
        resources.ApplyResources(Me.lblTime, "lblTime")
        Me.lblTime.Name = "lblTime"
        Me.lblTime.TabStop = True
        '
        'cboDays
        '
        Me.cboDays.DateTime = New Date(2017, 1, 31, 0, 0, 0, 0)
        resources.ApplyResources(Me.cboDays, "cboDays")
        Me.cboDays.MaskInput = "dd/mm/yyyy"
        Me.cboDays.Name = "cboDays"
        Me.cboDays.UseAppStyling = False
        Me.cboDays.Value = New Date(2017, 1, 31, 0, 0, 0, 0)
        '
        'lblPrice
        '
        resources.ApplyResources(Me.lblPrice, "lblPrice")
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.TabStop = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblLimitUP
        '
        resources.ApplyResources(Me.lblLimitUP, "lblLimitUP")
        Me.lblLimitUP.Name = "lblLimitUP"
        Me.lblLimitUP.TabStop = True
        '
        'CkBasketOrder
        '
        resources.ApplyResources(Me.CkBasketOrder, "CkBasketOrder")
        Me.CkBasketOrder.Name = "CkBasketOrder"
        Me.CkBasketOrder.Tag = "-1"
        Me.CkBasketOrder.UseVisualStyleBackColor = True
        '
        'lblSource
        '
        resources.ApplyResources(Me.lblSource, "lblSource")
        Me.lblSource.Name = "lblSource"
        Me.lblSource.UseAppStyling = False
        '
        'lblContract
        '
        Appearance139.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance139, "Appearance254")
        Me.lblContract.Appearance = Appearance139
        resources.ApplyResources(Me.lblContract, "lblContract")
        Me.lblContract.Name = "lblContract"
        Me.lblContract.UseAppStyling = False
        '
        'txtqty
        '
        Appearance140.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance140.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance140, "Appearance140")
        Me.txtqty.Appearance = Appearance140
        resources.ApplyResources(Me.txtqty, "txtqty")
        Me.txtqty.Name = "txtqty"
        Me.txtqty.UseAppStyling = False
        '
        'cboUsers
        '
        Appearance141.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance141.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance141.ForeColorDisabled = System.Drawing.Color.Black
        resources.ApplyResources(Appearance141, "Appearance141")
        Me.cboUsers.Appearance = Appearance141
        Me.cboUsers.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Me.cboUsers.DisplayMember = "Username"
        Me.cboUsers.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboUsers.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboUsers.LimitToList = True
        resources.ApplyResources(Me.cboUsers, "cboUsers")
        Me.cboUsers.Name = "cboUsers"
        Me.cboUsers.UseAppStyling = False
        Me.cboUsers.ValueMember = "UserId"
        '
        'lblname1
        '
        resources.ApplyResources(Appearance142, "Appearance255")
        Me.lblname1.Appearance = Appearance142
        resources.ApplyResources(Me.lblname1, "lblname1")
        Me.lblname1.Name = "lblname1"
        Me.lblname1.Tag = "-1"
        Me.lblname1.UseAppStyling = False
        '
        'txtStopPrice
        '
        Appearance143.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtStopPrice.Appearance = Appearance143
        resources.ApplyResources(Me.txtStopPrice, "txtStopPrice")
        Me.txtStopPrice.Name = "txtStopPrice"
        Me.txtStopPrice.TabStop = False
        Me.txtStopPrice.UseAppStyling = False
        '
        'lblstop
        '
        resources.ApplyResources(Me.lblstop, "lblstop")
        Me.lblstop.Name = "lblstop"
        Me.lblstop.UseAppStyling = False
        '
        'UltraLabel3
        '
        resources.ApplyResources(Me.UltraLabel3, "UltraLabel3")
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.UseAppStyling = False
        '
        'chkMarketValue
        '
        resources.ApplyResources(Me.chkMarketValue, "chkMarketValue")
        Me.chkMarketValue.Name = "chkMarketValue"
        Me.chkMarketValue.Tag = "-1"
        Me.chkMarketValue.UseVisualStyleBackColor = True
        '
        'Switch
        '
        resources.ApplyResources(Me.Switch, "Switch")
        Me.Switch.BackColor = System.Drawing.Color.Transparent
        Me.Switch.BorderShadowColor = System.Drawing.Color.Empty
        Me.Switch.BorderShadowDepth = CType(2, Byte)
        Me.Switch.Image = resources.GetObject("Switch.Image")
        Me.Switch.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.Switch.Name = "Switch"
        Me.Switch.ScaleImage = Infragistics.Win.ScaleImage.Never
        Me.Switch.UseAppStyling = False
        '
        'txtmin
        '
        Appearance144.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtmin.Appearance = Appearance144
        resources.ApplyResources(Me.txtmin, "txtmin")
        Me.txtmin.Name = "txtmin"
        Me.txtmin.TabStop = False
        Me.txtmin.UseAppStyling = False
        '
        'CboCustodian
        '
        Me.CboCustodian.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance145.BackColor = System.Drawing.Color.White
        Appearance145.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance145.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance145.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.Appearance = Appearance145
        Me.CboCustodian.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance146.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance146.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance146.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance146.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonAppearance = Appearance146
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance147.BackColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.Appearance = Appearance147
        Band_0.AutoPreviewEnabled = True
        Band_0.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.CboCustodian.DisplayLayout.BandsSerializer.Add(Band_0)
        Appearance148.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance148.FontData.BoldAsString = resources.GetString("resource.BoldAsString6")
        Appearance148.FontData.Name = resources.GetString("resource.Name3")
        Appearance148.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance148.ForeColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.CaptionAppearance = Appearance148
        Appearance149.FontData.BoldAsString = resources.GetString("resource.BoldAsString7")
        Appearance149.FontData.Name = resources.GetString("resource.Name4")
        Appearance149.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        Appearance149.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance149.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance149.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.GroupByBox.Appearance = Appearance149
        Me.CboCustodian.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance150.BackColor = System.Drawing.Color.Transparent
        Me.CboCustodian.DisplayLayout.Override.CardAreaAppearance = Appearance150
        Appearance151.BorderColor = System.Drawing.Color.Transparent
        Appearance151.FontData.BoldAsString = resources.GetString("resource.BoldAsString8")
        Appearance151.FontData.Name = resources.GetString("resource.Name5")
        Me.CboCustodian.DisplayLayout.Override.CellAppearance = Appearance151
        Appearance152.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance152.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance152.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance152, "Appearance152")
        Me.CboCustodian.DisplayLayout.Override.CellButtonAppearance = Appearance152
        Appearance153.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CboCustodian.DisplayLayout.Override.FilterCellAppearance = Appearance153
        Appearance154.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance154.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.CboCustodian.DisplayLayout.Override.FilterClearButtonAppearance = Appearance154
        Appearance155.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance155.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        resources.ApplyResources(Appearance155, "Appearance155")
        Me.CboCustodian.DisplayLayout.Override.FilterRowPromptAppearance = Appearance155
        Appearance156.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance156.FontData.BoldAsString = resources.GetString("resource.BoldAsString9")
        Appearance156.FontData.Name = resources.GetString("resource.Name6")
        Appearance156.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        Appearance156.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance156.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        resources.ApplyResources(Appearance156, "Appearance156")
        Appearance156.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.CboCustodian.DisplayLayout.Override.HeaderAppearance = Appearance156
        Me.CboCustodian.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance157.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Appearance157, "Appearance157")
        Me.CboCustodian.DisplayLayout.Override.RowAlternateAppearance = Appearance157
        Appearance158.BorderColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance158, "Appearance158")
        Me.CboCustodian.DisplayLayout.Override.RowAppearance = Appearance158
        Me.CboCustodian.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance159.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance159, "Appearance159")
        Me.CboCustodian.DisplayLayout.Override.RowSelectorAppearance = Appearance159
        Appearance160.BorderColor = System.Drawing.Color.Transparent
        Appearance160.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Appearance160, "Appearance160")
        Me.CboCustodian.DisplayLayout.Override.SelectedCellAppearance = Appearance160
        Appearance161.BorderColor = System.Drawing.Color.Transparent
        Appearance161.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance161.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance161.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance161, "Appearance161")
        Me.CboCustodian.DisplayLayout.Override.SelectedRowAppearance = Appearance161
    End Sub


End Class
End Namespace
