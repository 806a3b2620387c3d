Namespace CYBENIX
Partial Class frmConsol5
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsol5))
        Dim Appearance206 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance207 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance208 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance209 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance210 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance231 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtWatchlistDs", -1)
        Dim UltraGridColumn51 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim UltraGridColumn52 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SymbolAlias")
        Dim Appearance211 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn53 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim Appearance212 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn108 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("pClose")
        Dim UltraGridColumn109 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("high")
        Dim Appearance213 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn110 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("low")
        Dim Appearance214 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn111 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("bid")
        Dim Appearance215 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance216 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn112 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("bidvol")
        Dim Appearance218 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance219 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn113 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("offer")
        Dim Appearance220 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn114 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("offervol")
        Dim Appearance221 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn116 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("cprice")
        Dim UltraGridColumn46 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("trades")
        Dim UltraGridColumn117 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("percent")
        Dim UltraGridColumn119 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("mvolume")
        Dim UltraGridColumn120 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("mvalue")
        Dim UltraGridColumn121 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vchange")
        Dim UltraGridColumn122 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ticker_id")
        Dim UltraGridColumn123 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("avgPrice")
        Dim UltraGridColumn126 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitUp")
        Dim UltraGridColumn127 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitDown")
        Dim UltraGridColumn128 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("arbcds")
        Dim UltraGridColumn130 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("High52")
        Dim UltraGridColumn131 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Low52")
        Dim UltraGridColumn125 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Open")
        Dim Appearance222 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn132 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKT", 0)
        Dim Appearance223 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance224 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance225 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance226 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance227 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance228 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance229 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance230 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance232 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance234 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraDataColumn32 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Chk")
        Dim UltraDataColumn33 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim UltraDataColumn34 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv#")
        Dim UltraDataColumn35 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderID")
        Dim UltraDataColumn36 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderExt")
        Dim UltraDataColumn37 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Type")
        Dim UltraDataColumn38 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Symbol")
        Dim UltraDataColumn39 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Quantity")
        Dim UltraDataColumn40 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Price")
        Dim UltraDataColumn41 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Mkt")
        Dim UltraDataColumn42 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign.Qty")
        Dim UltraDataColumn43 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Filled")
        Dim UltraDataColumn44 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Remaining")
        Dim UltraDataColumn45 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign")
        Dim UltraDataColumn46 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktOrdID")
        Dim UltraDataColumn47 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTicket")
        Dim UltraDataColumn48 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim UltraDataColumn49 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrdType")
        Dim UltraDataColumn50 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Cancellable")
        Dim UltraDataColumn51 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Resumittable")
        Dim UltraDataColumn52 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerID")
        Dim UltraDataColumn53 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerSerial")
        Dim UltraDataColumn54 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("EditHistory")
        Dim UltraDataColumn55 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Rejected")
        Dim UltraDataColumn56 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BuySell")
        Dim UltraDataColumn57 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FullName")
        Dim UltraDataColumn58 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SubUserID")
        Dim UltraDataColumn59 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Suspendable")
        Dim UltraDataColumn60 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Custodian")
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim lvlMBP As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim lvlMBO As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance146 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Me.UczCashCntrl1.Name = "UczCashCntrl1"
        Me.UczCashCntrl1.Tag = "Console"
        Me.UltraTabPageControl9.Controls.Add(Me.pnlPrice)
        resources.ApplyResources(Me.UltraTabPageControl9, "UltraTabPageControl9")
        Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
        '
        'pnlPrice
        '
        Me.pnlPrice.BorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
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
        Appearance206.BackColor = System.Drawing.Color.Transparent
        Me.txtLastPrice.Appearance = Appearance206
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
        Appearance207.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance207, "Appearance206")
        Me.UltraLabel6.Appearance = Appearance207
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
        Appearance208.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance208, "Appearance207")
        Me.UltraLabel5.Appearance = Appearance208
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
        Appearance209.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance209, "Appearance208")
        Me.UltraLabel2.Appearance = Appearance209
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
        Appearance210.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance210, "Appearance209")
        Me.lblpricesymbol.Appearance = Appearance210
        resources.ApplyResources(Me.lblpricesymbol, "lblpricesymbol")
        Me.lblpricesymbol.Name = "lblpricesymbol"
        Me.lblpricesymbol.UseAppStyling = False
        '
        'UltraGrid3
        '
        Me.UltraGrid3.DataSource = Me.DtWatchlistDsBindingSource
        Appearance231.BackColor = System.Drawing.SystemColors.Window
        Appearance231.BorderColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Appearance231, "Appearance210")
        Me.UltraGrid3.DisplayLayout.Appearance = Appearance231
        Me.UltraGrid3.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn51.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn51.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn51.Header.Editor = Nothing
        UltraGridColumn51.Header.VisiblePosition = 0
        UltraGridColumn51.Hidden = True
        UltraGridColumn51.Width = 34
        UltraGridColumn52.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn52.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance211, "Appearance211")
        UltraGridColumn52.Header.Appearance = Appearance211
        UltraGridColumn52.Header.Editor = Nothing
        UltraGridColumn52.Header.Fixed = True
        UltraGridColumn52.Header.VisiblePosition = 1
        UltraGridColumn52.Hidden = True
        UltraGridColumn52.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn52.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn52.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(112, 0)
        UltraGridColumn52.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn52.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn52.Width = 90
        UltraGridColumn53.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn53.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance212, "Appearance212")
        UltraGridColumn53.Header.Appearance = Appearance212
        UltraGridColumn53.Header.Editor = Nothing
        UltraGridColumn53.Header.Fixed = True
        UltraGridColumn53.Header.VisiblePosition = 2
        UltraGridColumn53.Hidden = True
        UltraGridColumn53.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn53.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn53.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(173, 0)
        UltraGridColumn53.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn53.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn53.Width = 88
        UltraGridColumn108.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn108.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn108.Header, "UltraGridColumn109.Header")
        UltraGridColumn108.Header.Editor = Nothing
        UltraGridColumn108.Header.VisiblePosition = 3
        UltraGridColumn108.RowLayoutColumnInfo.OriginX = 7
        UltraGridColumn108.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn108.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn108.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn108.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn108.Width = 40
        CType(UltraGridColumn108, Infragistics.Shared.SubObjectBase).ForceApplyResources = "Header"
        UltraGridColumn109.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn109.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance213, "Appearance213")
        UltraGridColumn109.Header.Appearance = Appearance213
        resources.ApplyResources(UltraGridColumn109.Header, "UltraGridColumn110.Header")
        UltraGridColumn109.Header.Editor = Nothing
        UltraGridColumn109.Header.VisiblePosition = 4
        UltraGridColumn109.RowLayoutColumnInfo.OriginX = 1
        UltraGridColumn109.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn109.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn109.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn109.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn109.Width = 40
        CType(UltraGridColumn109, Infragistics.Shared.SubObjectBase).ForceApplyResources = "Header"
        UltraGridColumn110.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn110.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance214, "Appearance214")
        UltraGridColumn110.Header.Appearance = Appearance214
        resources.ApplyResources(UltraGridColumn110.Header, "UltraGridColumn111.Header")
        UltraGridColumn110.Header.Editor = Nothing
        UltraGridColumn110.Header.VisiblePosition = 5
        UltraGridColumn110.RowLayoutColumnInfo.OriginX = 3
        UltraGridColumn110.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn110.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn110.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn110.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn110.Width = 40
        CType(UltraGridColumn110, Infragistics.Shared.SubObjectBase).ForceApplyResources = "Header"
        UltraGridColumn111.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance215.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        resources.ApplyResources(Appearance215, "Appearance215")
        UltraGridColumn111.CellAppearance = Appearance215
        UltraGridColumn111.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance216, "Appearance216")
        UltraGridColumn111.Header.Appearance = Appearance216
        UltraGridColumn111.Header.Editor = Nothing
        UltraGridColumn111.Header.Fixed = True
        UltraGridColumn111.Header.VisiblePosition = 6
        UltraGridColumn111.Hidden = True
        UltraGridColumn111.RowLayoutColumnInfo.OriginX = 10
        UltraGridColumn111.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn111.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(90, 0)
        UltraGridColumn111.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn111.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn111.Width = 88
        UltraGridColumn112.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance218.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        UltraGridColumn112.CellAppearance = Appearance218
        UltraGridColumn112.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance219, "Appearance218")
        UltraGridColumn112.Header.Appearance = Appearance219
        UltraGridColumn112.Header.Editor = Nothing
        UltraGridColumn112.Header.Fixed = True
        UltraGridColumn112.Header.VisiblePosition = 7
        UltraGridColumn112.Hidden = True
        UltraGridColumn112.RowLayoutColumnInfo.OriginX = 8
        UltraGridColumn112.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn112.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn112.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn112.Width = 88
        UltraGridColumn113.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance220.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        resources.ApplyResources(Appearance220, "Appearance219")
        UltraGridColumn113.CellAppearance = Appearance220
        UltraGridColumn113.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn113.Header.Editor = Nothing
        UltraGridColumn113.Header.Fixed = True
        UltraGridColumn113.Header.VisiblePosition = 8
        UltraGridColumn113.Hidden = True
        UltraGridColumn113.RowLayoutColumnInfo.OriginX = 12
        UltraGridColumn113.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn113.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(91, 0)
        UltraGridColumn113.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn113.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn113.Width = 88
        UltraGridColumn114.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance221.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        resources.ApplyResources(Appearance221, "Appearance220")
        UltraGridColumn114.CellAppearance = Appearance221
        UltraGridColumn114.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn114.Header.Editor = Nothing
        UltraGridColumn114.Header.Fixed = True
        UltraGridColumn114.Header.VisiblePosition = 9
        UltraGridColumn114.Hidden = True
        UltraGridColumn114.RowLayoutColumnInfo.OriginX = 14
        UltraGridColumn114.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn114.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(91, 0)
        UltraGridColumn114.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn114.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn114.Width = 88
        UltraGridColumn116.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn116.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn116.Header, "UltraGridColumn116.Header")
        UltraGridColumn116.Header.Editor = Nothing
        UltraGridColumn116.Header.Fixed = True
        UltraGridColumn116.Header.VisiblePosition = 10
        UltraGridColumn116.RowLayoutColumnInfo.OriginX = 5
        UltraGridColumn116.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn116.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn116.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn116.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn116.Width = 88
        CType(UltraGridColumn116, Infragistics.Shared.SubObjectBase).ForceApplyResources = "Header"
        UltraGridColumn46.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn46.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn46.Header.Editor = Nothing
        UltraGridColumn46.Header.VisiblePosition = 11
        UltraGridColumn46.Hidden = True
        UltraGridColumn46.Width = 40
        UltraGridColumn117.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn117.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn117.Header.Editor = Nothing
        UltraGridColumn117.Header.VisiblePosition = 12
        UltraGridColumn117.Hidden = True
        UltraGridColumn117.Width = 40
        UltraGridColumn119.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn119.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn119.Header.Editor = Nothing
        UltraGridColumn119.Header.VisiblePosition = 13
        UltraGridColumn119.Hidden = True
        UltraGridColumn119.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn119.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn119.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(114, 0)
        UltraGridColumn119.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn119.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn119.Width = 40
        resources.ApplyResources(UltraGridColumn119.Header, "UltraGridColumn119.Header")
        CType(UltraGridColumn119, Infragistics.Shared.SubObjectBase).ForceApplyResources = "Header"
        UltraGridColumn120.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn120.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn120.Header.Editor = Nothing
        UltraGridColumn120.Header.VisiblePosition = 14
        UltraGridColumn120.Hidden = True
        UltraGridColumn120.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn120.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn120.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(112, 0)
        UltraGridColumn120.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn120.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn120.Width = 40
        resources.ApplyResources(UltraGridColumn120.Header, "UltraGridColumn120.Header")
        CType(UltraGridColumn120, Infragistics.Shared.SubObjectBase).ForceApplyResources = "Header"
        UltraGridColumn121.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn121.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn121.Header.Editor = Nothing
        UltraGridColumn121.Header.VisiblePosition = 15
        UltraGridColumn121.Hidden = True
        UltraGridColumn121.Width = 40
        UltraGridColumn122.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn122.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn122.Header.Editor = Nothing
        UltraGridColumn122.Header.VisiblePosition = 16
        UltraGridColumn122.Hidden = True
        UltraGridColumn122.Width = 40
        UltraGridColumn123.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn123.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn123.Header, "UltraGridColumn123.Header")
        UltraGridColumn123.Header.Editor = Nothing
        UltraGridColumn123.Header.VisiblePosition = 17
        UltraGridColumn123.RowLayoutColumnInfo.OriginX = 9
        UltraGridColumn123.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn123.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn123.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn123.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn123.Width = 40
        CType(UltraGridColumn123, Infragistics.Shared.SubObjectBase).ForceApplyResources = "Header"
        UltraGridColumn126.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn126.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn126.Header.Editor = Nothing
        UltraGridColumn126.Header.Fixed = True
        UltraGridColumn126.Header.VisiblePosition = 18
        UltraGridColumn126.Hidden = True
        UltraGridColumn126.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn126.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn126.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(71, 0)
        UltraGridColumn126.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn126.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn126.Width = 88
        UltraGridColumn127.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn127.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn127.Header.Editor = Nothing
        UltraGridColumn127.Header.Fixed = True
        UltraGridColumn127.Header.VisiblePosition = 19
        UltraGridColumn127.Hidden = True
        UltraGridColumn127.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn127.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn127.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(80, 0)
        UltraGridColumn127.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn127.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn127.Width = 88
        UltraGridColumn128.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn128.Header.Editor = Nothing
        UltraGridColumn128.Header.VisiblePosition = 20
        UltraGridColumn128.Hidden = True
        UltraGridColumn130.Header.Editor = Nothing
        UltraGridColumn130.Header.VisiblePosition = 21
        UltraGridColumn130.Hidden = True
        UltraGridColumn131.Header.Editor = Nothing
        UltraGridColumn131.Header.VisiblePosition = 23
        UltraGridColumn131.Hidden = True
        resources.ApplyResources(Appearance222, "Appearance221")
        UltraGridColumn125.Header.Appearance = Appearance222
        UltraGridColumn125.Header.Editor = Nothing
        UltraGridColumn125.Header.VisiblePosition = 24
        UltraGridColumn125.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn125.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn125.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(96, 0)
        UltraGridColumn125.RowLayoutColumnInfo.SpanX = 1
        UltraGridColumn125.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn132.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn132.Header.Editor = Nothing
        UltraGridColumn132.Header.VisiblePosition = 22
        UltraGridColumn132.Hidden = True
        UltraGridColumn132.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn132.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn132.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(80, 0)
        UltraGridColumn132.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn132.RowLayoutColumnInfo.SpanY = 2
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn51, UltraGridColumn52, UltraGridColumn53, UltraGridColumn108, UltraGridColumn109, UltraGridColumn110, UltraGridColumn111, UltraGridColumn112, UltraGridColumn113, UltraGridColumn114, UltraGridColumn116, UltraGridColumn46, UltraGridColumn117, UltraGridColumn119, UltraGridColumn120, UltraGridColumn121, UltraGridColumn122, UltraGridColumn123, UltraGridColumn126, UltraGridColumn127, UltraGridColumn128, UltraGridColumn130, UltraGridColumn131, UltraGridColumn125, UltraGridColumn132})
        UltraGridBand2.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.UltraGrid3.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.UltraGrid3.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid3.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance223.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance223.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance223.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance223.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance223, "Appearance222")
        Me.UltraGrid3.DisplayLayout.GroupByBox.Appearance = Appearance223
        Appearance224.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance224, "Appearance223")
        Me.UltraGrid3.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance224
        Me.UltraGrid3.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance225.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance225.BackColor2 = System.Drawing.SystemColors.Control
        Appearance225.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance225.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid3.DisplayLayout.GroupByBox.PromptAppearance = Appearance225
        Me.UltraGrid3.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid3.DisplayLayout.MaxRowScrollRegions = 1
        Appearance226.BackColor = System.Drawing.SystemColors.Window
        Appearance226.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid3.DisplayLayout.Override.ActiveCellAppearance = Appearance226
        Appearance227.BackColor = System.Drawing.SystemColors.Highlight
        Appearance227.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid3.DisplayLayout.Override.ActiveRowAppearance = Appearance227
        Me.UltraGrid3.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid3.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance228.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance228, "Appearance227")
        Me.UltraGrid3.DisplayLayout.Override.CardAreaAppearance = Appearance228
        Appearance229.BorderColor = System.Drawing.Color.Silver
        Appearance229.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        resources.ApplyResources(Appearance229, "Appearance228")
        Me.UltraGrid3.DisplayLayout.Override.CellAppearance = Appearance229
        Me.UltraGrid3.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.UltraGrid3.DisplayLayout.Override.CellPadding = 0
        Appearance230.BackColor = System.Drawing.SystemColors.Control
        Appearance230.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance230.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance230.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance230.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid3.DisplayLayout.Override.GroupByRowAppearance = Appearance230
        Me.UltraGrid3.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid3.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance232.BackColor = System.Drawing.SystemColors.Window
        Appearance232.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance232, "Appearance230")
        Me.UltraGrid3.DisplayLayout.Override.RowAppearance = Appearance232
        Me.UltraGrid3.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance234.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid3.DisplayLayout.Override.TemplateAddRowAppearance = Appearance234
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
        'lblmsg
        '
        resources.ApplyResources(Me.lblmsg, "lblmsg")
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.UseAppStyling = False
        '
        'UltraPanel2
        '
        '
        'UltraPanel2.ClientArea
        '
        Me.UltraPanel2.ClientArea.Controls.Add(Me.Button7)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.Button6)
        resources.ApplyResources(Me.UltraPanel2, "UltraPanel2")
        Me.UltraPanel2.Name = "UltraPanel2"
        Me.UltraPanel2.UseAppStyling = False
        '
        'Button7
        '
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.Name = "Button7"
        Me.Button7.TabStop = False
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.Button6.TabStop = False
        Me.Button6.UseVisualStyleBackColor = True
        '
        'UltraDataColumn32
        '
        UltraDataColumn32.DataType = GetType(Boolean)
        UltraDataColumn32.DefaultValue = False
        '
        'UltraDataColumn33
        '
        UltraDataColumn33.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn33.DataType = GetType(Date)
        UltraDataColumn33.DefaultValue = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'UltraDataColumn34
        '
        UltraDataColumn34.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn34.DataType = GetType(Integer)
        UltraDataColumn34.DefaultValue = 0
        '
        'UltraDataColumn35
        '
        UltraDataColumn35.DefaultValue = "0"
        '
        'UltraDataColumn36
        '
        UltraDataColumn36.AllowDBNull = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn36.DataType = GetType(Integer)
        UltraDataColumn36.DefaultValue = 0
        '
        'UltraDataColumn37
        '
        UltraDataColumn37.DefaultValue = "BUY"
        '
        'UltraDataColumn39
        '
        UltraDataColumn39.DataType = GetType(Integer)
        '
        'UltraDataColumn42
        '
        UltraDataColumn42.DataType = GetType(Double)
        '
        'UltraDataColumn43
        '
        UltraDataColumn43.DataType = GetType(Double)
        '
        'UltraDataColumn44
        '
        UltraDataColumn44.DataType = GetType(Double)
        '
        'UltraDataSource1
        '
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {UltraDataColumn32, UltraDataColumn33, UltraDataColumn34, UltraDataColumn35, UltraDataColumn36, UltraDataColumn37, UltraDataColumn38, UltraDataColumn39, UltraDataColumn40, UltraDataColumn41, UltraDataColumn42, UltraDataColumn43, UltraDataColumn44, UltraDataColumn45, UltraDataColumn46, UltraDataColumn47, UltraDataColumn48, UltraDataColumn49, UltraDataColumn50, UltraDataColumn51, UltraDataColumn52, UltraDataColumn53, UltraDataColumn54, UltraDataColumn55, UltraDataColumn56, UltraDataColumn57, UltraDataColumn58, UltraDataColumn59, UltraDataColumn60})
        '
        'UltraTabControl1
        '
        Appearance119.BorderAlpha = Infragistics.Win.Alpha.Transparent
        Appearance119.BorderColor = System.Drawing.Color.Black
        resources.ApplyResources(Appearance119, "Appearance119")
        Me.UltraTabControl1.Appearance = Appearance119
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl5)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl6)
        resources.ApplyResources(Me.UltraTabControl1, "UltraTabControl1")
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.PropertyPage
        Me.UltraTabControl1.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowSizeToFit
        UltraTab7.Key = "Balances"
        UltraTab7.TabPage = Me.UltraTabPageControl1
        resources.ApplyResources(UltraTab7, "UltraTab11")
        UltraTab7.Visible = False
        CType(UltraTab7, Infragistics.Shared.SubObjectBase).ForceApplyResources = ""
        UltraTab8.Key = "Positions"
        UltraTab8.TabPage = Me.UltraTabPageControl2
        resources.ApplyResources(UltraTab8, "UltraTab12")
        UltraTab8.Visible = False
        CType(UltraTab8, Infragistics.Shared.SubObjectBase).ForceApplyResources = ""
        lvlMBP.Key = "lvlMBP"
        lvlMBP.TabPage = Me.UltraTabPageControl5
        resources.ApplyResources(lvlMBP, "UltraTab13")
        CType(lvlMBP, Infragistics.Shared.SubObjectBase).ForceApplyResources = ""
        lvlMBO.Key = "lvlMBO"
        lvlMBO.TabPage = Me.UltraTabPageControl6
        resources.ApplyResources(lvlMBO, "UltraTab14")
        CType(lvlMBO, Infragistics.Shared.SubObjectBase).ForceApplyResources = ""
        UltraTab9.Key = "msg"
        UltraTab9.TabPage = Me.UltraTabPageControl3
        resources.ApplyResources(UltraTab9, "UltraTab15")
        UltraTab9.Visible = False
        CType(UltraTab9, Infragistics.Shared.SubObjectBase).ForceApplyResources = ""
        UltraTab10.Key = "help"
        UltraTab10.TabPage = Me.UltraTabPageControl4
        resources.ApplyResources(UltraTab10, "UltraTab16")
        CType(UltraTab10, Infragistics.Shared.SubObjectBase).ForceApplyResources = ""
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab7, UltraTab8, lvlMBP, lvlMBO, UltraTab9, UltraTab10})
        Me.UltraTabControl1.TabStop = False
        Me.UltraTabControl1.UseAppStyling = False
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2010
        '
        'UltraTabSharedControlsPage1
        '
        resources.ApplyResources(Me.UltraTabSharedControlsPage1, "UltraTabSharedControlsPage1")
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        '
        'txtMargin
        '
        Appearance115.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance115.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance115, "Appearance115")
        Me.txtMargin.Appearance = Appearance115
        resources.ApplyResources(Me.txtMargin, "txtMargin")
        Me.txtMargin.Name = "txtMargin"
        Me.txtMargin.TabStop = False
        Me.txtMargin.UseAppStyling = False
        '
        'lblinitMargin
        '
        resources.ApplyResources(Me.lblinitMargin, "lblinitMargin")
        Me.lblinitMargin.Name = "lblinitMargin"
        Me.lblinitMargin.UseAppStyling = False
        '
        'txtContract
        '
        Appearance107.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance107.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance107, "Appearance107")
        Me.txtContract.Appearance = Appearance107
        resources.ApplyResources(Me.txtContract, "txtContract")
        Me.txtContract.Name = "txtContract"
        Me.txtContract.TabStop = False
        Me.txtContract.UseAppStyling = False
        '
        'txtmax
        '
        Appearance112.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance112, "Appearance112")
        Me.txtmax.Appearance = Appearance112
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
        resources.ApplyResources(Me.lblContract, "lblContract")
        Me.lblContract.Name = "lblContract"
        Me.lblContract.UseAppStyling = False
        '
        'txtqty
        '
        Appearance113.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance113.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance113, "Appearance113")
        Me.txtqty.Appearance = Appearance113
        resources.ApplyResources(Me.txtqty, "txtqty")
        Me.txtqty.Name = "txtqty"
        Me.txtqty.UseAppStyling = False
        '
        'txtPrice
        '
        Appearance116.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance116.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance116, "Appearance116")
        Me.txtPrice.Appearance = Appearance116
        resources.ApplyResources(Me.txtPrice, "txtPrice")
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.UseAppStyling = False
        '
        'cboUsers
        '
        Appearance114.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance114.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance114.ForeColorDisabled = System.Drawing.Color.Black
        Me.cboUsers.Appearance = Appearance114
        Me.cboUsers.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Me.cboUsers.DisplayMember = "Username"
        Me.cboUsers.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        resources.ApplyResources(Me.cboUsers, "cboUsers")
        Me.cboUsers.Name = "cboUsers"
        Me.cboUsers.UseAppStyling = False
        Me.cboUsers.ValueMember = "UserId"
        '
        'lblname1
        '
        resources.ApplyResources(Appearance100, "Appearance100")
        Me.lblname1.Appearance = Appearance100
        Me.lblname1.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.Dotted
        resources.ApplyResources(Me.lblname1, "lblname1")
        Me.lblname1.Name = "lblname1"
        Me.lblname1.Tag = "-1"
        Me.lblname1.UseAppStyling = False
        '
        'txtStopPrice
        '
        Appearance108.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance108, "Appearance108")
        Me.txtStopPrice.Appearance = Appearance108
        resources.ApplyResources(Me.txtStopPrice, "txtStopPrice")
        Me.txtStopPrice.Name = "txtStopPrice"
        Me.txtStopPrice.TabStop = False
        Me.txtStopPrice.UseAppStyling = False
        '
        'lblstop
        '
        resources.ApplyResources(Appearance109, "Appearance109")
        Me.lblstop.Appearance = Appearance109
        resources.ApplyResources(Me.lblstop, "lblstop")
        Me.lblstop.Name = "lblstop"
        Me.lblstop.UseAppStyling = False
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
        Me.Switch.ScaleImage = Infragistics.Win.ScaleImage.OnlyWhenNeeded
        Me.Switch.UseAppStyling = False
        '
        'txtmin
        '
        Appearance110.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtmin.Appearance = Appearance110
        resources.ApplyResources(Me.txtmin, "txtmin")
        Me.txtmin.Name = "txtmin"
        Me.txtmin.TabStop = False
        Me.txtmin.UseAppStyling = False
        '
        'CboCustodian
        '
        Me.CboCustodian.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance121.BackColor = System.Drawing.Color.White
        Appearance121.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance121.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance121.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.Appearance = Appearance121
        Me.CboCustodian.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance101.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance101.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance101.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance101.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonAppearance = Appearance101
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance146.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance146, "Appearance146")
        Me.CboCustodian.DisplayLayout.Appearance = Appearance146
        UltraGridBand3.AutoPreviewEnabled = True
        UltraGridBand3.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.CboCustodian.DisplayLayout.BandsSerializer.Add(UltraGridBand3)

    End Sub

End Class
End Namespace
