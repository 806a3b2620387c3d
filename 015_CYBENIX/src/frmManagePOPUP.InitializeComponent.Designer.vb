Namespace CYBENIX
Partial Class frmManagePOPUP
    Inherits OwnTitleBar.Form1

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManagePOPUP))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Band_0 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Orders", -1)
        Dim Column_25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Chk")
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("oDate")
        Dim UltraGridColumn30 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("InvNum")
        Dim UltraGridColumn31 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderID")
        Dim UltraGridColumn32 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderExt")
        Dim UltraGridColumn48 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Type")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Buy", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Sell", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "شراء", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "بيع", True, GetType(String))}, New Infragistics.Win.Appearance() {Appearance9, Appearance10, Appearance11, Appearance12})
        Dim Column_40 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim UltraGridColumn33 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Quantity")
        Dim Column_12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim UltraGridColumn50 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKT")
        Dim Column_38 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrginQty")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Filled")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn40 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Remaining")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn41 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Origin")
        Dim Column_37 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKTOrdID")
        Dim Column_34 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKTTicket")
        Dim UltraGridColumn46 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Completed", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Active", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Pending", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Cancelled", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Rejected", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Expired", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "منجز", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "انتهت مدته", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "ملغى", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "مرفوض", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "قيد التنفيذ", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "فعّال", True, GetType(String))}, New Infragistics.Win.Appearance() {Appearance13, Appearance14, Appearance20, Appearance21, Appearance19, Appearance22, Appearance23, Appearance24, Appearance17, Appearance18, Appearance15, Appearance16})
        Dim Column_39 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderType")
        Dim UltraGridColumn47 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Cancellable")
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Resumittable")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerID")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerSerial")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("EditHistory")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Rejected")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Buysell")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullName")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubUserID")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Suspended")
        Dim Column_36 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Custodian")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IDMASession")
        Dim UltraGridColumn39 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("fullQty", 0)
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn57 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Wait", 1)
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Band_1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtSymbols", -1)
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerID")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SymbolAlias")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description_AR")
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarketID")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitUp")
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitDown")
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BidPrice")
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BidVolume")
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AskPrice")
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AskVolume")
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastUpdatedTime")
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Sec_Type_id")
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarketName")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ScrollBarLook2 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Chk")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv#")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderID")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderExt")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Type")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Symbol")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Quantity")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Price")
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Mkt")
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktOrdID")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTicket")
        Dim UltraDataColumn14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim UltraDataColumn15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrdType")
        Dim UltraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Cancellable")
        Dim UltraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Resumittable")
        Dim UltraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerID")
        Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerSerial")
        Dim UltraDataColumn20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("EditHistory")
        Dim UltraDataColumn21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Rejected")
        Dim UltraDataColumn22 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BuySell")
        Dim UltraDataColumn23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FullName")
        Dim UltraDataColumn24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SubUserID")
        Dim UltraDataColumn25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Suspendable")
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.iGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.BindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraExpandableGroupBox1 = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.LBLMKT = New System.Windows.Forms.Label
        Me.cbSymbols = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.DsObjectsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsObjects = New CYBENIX.DsObjects
        Me.lblEnddate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.lblStartDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraCalendarInfo1 = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.cmdCancelAll = New Infragistics.Win.Misc.UltraButton
        Me.cmdSelectAll = New Infragistics.Win.Misc.UltraButton
        Me.cmdRefresh = New Infragistics.Win.Misc.UltraButton
        Me.chkSuspended = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkCompleted = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkExpired = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkCancelled = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkRejected = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkAllPending = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.combPlacedBy = New System.Windows.Forms.ComboBox
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.combSymbol = New System.Windows.Forms.ComboBox
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.combMarket = New System.Windows.Forms.ComboBox
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.cboGroupID = New System.Windows.Forms.ComboBox
        Me.txtOrderID = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.OvalShape1 = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Me.ShapeDot = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Check1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.txtInvestorNumber = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CancelOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ResToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.OrderHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.Mnususpend = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.ModifyOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.OrderRejectionResonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.UserNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DsTickerDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsTickerData = New CYBENIX.DsTickerData
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.RestDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.iGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox1.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblEnddate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStartDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSuspended, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCompleted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkExpired, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCancelled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkRejected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAllPending, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Check1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvestorNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DsTickerDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsTickerData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSwitch
        '
        resources.ApplyResources(Me.lblSwitch, "lblSwitch")
        '
        'RestDepth
        '
        resources.ApplyResources(Me.RestDepth, "RestDepth")
        '
        'pictureBox2
        '
        resources.ApplyResources(Me.pictureBox2, "pictureBox2")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.iGrid1)
        Me.Panel1.Controls.Add(Me.UltraExpandableGroupBox1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'iGrid1
        '
        Me.iGrid1.DataSource = Me.BindingSource2
        Appearance2.BackColor = System.Drawing.SystemColors.Window
        Appearance2.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.iGrid1.DisplayLayout.Appearance = Appearance2
        Me.iGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.iGrid1.DisplayLayout.NewColumnLoadStyle = Infragistics.Win.UltraWinGrid.NewColumnLoadStyle.Hide
        Column_25.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        Column_25.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Column_25.Header.CheckBoxVisibility = Infragistics.Win.UltraWinGrid.HeaderCheckBoxVisibility.Never
        Column_25.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        Column_25.Header.VisiblePosition = 0
        Column_25.RowLayoutColumnInfo.OriginX = 0
        Column_25.RowLayoutColumnInfo.OriginY = 0
        Column_25.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(25, 0)
        Column_25.RowLayoutColumnInfo.SpanX = 2
        Column_25.RowLayoutColumnInfo.SpanY = 2
        Column_25.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Descending
        Column_25.Width = 25
        UltraGridColumn28.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn28.Header, "UltraGridColumn28.Header")
        UltraGridColumn28.Header.VisiblePosition = 1
        UltraGridColumn28.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn28.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn28.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(106, 0)
        UltraGridColumn28.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn28.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn28.ForceApplyResources = "Header"
        UltraGridColumn30.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn30.Header, "UltraGridColumn30.Header")
        UltraGridColumn30.Header.VisiblePosition = 2
        UltraGridColumn30.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn30.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn30.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(68, 0)
        UltraGridColumn30.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn30.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn30.ForceApplyResources = "Header"
        UltraGridColumn31.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn31.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn31.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn31.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn31.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn31.Header.VisiblePosition = 3
        UltraGridColumn31.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn31.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn31.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(66, 0)
        UltraGridColumn31.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn31.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn31.Width = 60
        UltraGridColumn32.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn32.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn32.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn32.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn32.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn32.Header.VisiblePosition = 4
        UltraGridColumn32.RowLayoutColumnInfo.OriginX = 8
        UltraGridColumn32.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn32.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(58, 0)
        UltraGridColumn32.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn32.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn32.Width = 44
        UltraGridColumn48.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn48.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn48.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn48.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn48.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn48.Header.VisiblePosition = 5
        UltraGridColumn48.RowLayoutColumnInfo.OriginX = 10
        UltraGridColumn48.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn48.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(71, 0)
        UltraGridColumn48.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn48.RowLayoutColumnInfo.SpanY = 2
        Appearance9.BackColor = System.Drawing.Color.Green
        Appearance9.BackColor2 = System.Drawing.Color.Transparent
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance9.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance10.BackColor = System.Drawing.Color.Red
        Appearance10.BackColor2 = System.Drawing.Color.Transparent
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance10.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        Appearance11.BackColor = System.Drawing.Color.Green
        Appearance11.BackColor2 = System.Drawing.Color.Transparent
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance11.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        Appearance12.BackColor = System.Drawing.Color.Red
        Appearance12.BackColor2 = System.Drawing.Color.Transparent
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance12.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        UltraGridColumn48.ValueBasedAppearance = Appearance7
        UltraGridColumn48.Width = 40
        Column_40.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        Column_40.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Column_40.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Column_40.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Column_40.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        Column_40.Header.VisiblePosition = 6
        Column_40.RowLayoutColumnInfo.OriginX = 12
        Column_40.RowLayoutColumnInfo.OriginY = 0
        Column_40.RowLayoutColumnInfo.SpanX = 2
        Column_40.RowLayoutColumnInfo.SpanY = 2
        Column_40.Width = 70
        UltraGridColumn33.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn33.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn33.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn33.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn33.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn33.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn33.Header.VisiblePosition = 7
        UltraGridColumn33.Hidden = True
        UltraGridColumn33.RowLayoutColumnInfo.OriginX = 14
        UltraGridColumn33.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn33.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn33.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn33.Width = 60
        Column_12.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        Column_12.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        Column_12.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Column_12.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Column_12.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Column_12.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        Column_12.Header.VisiblePosition = 8
        Column_12.RowLayoutColumnInfo.OriginX = 18
        Column_12.RowLayoutColumnInfo.OriginY = 0
        Column_12.RowLayoutColumnInfo.SpanX = 2
        Column_12.RowLayoutColumnInfo.SpanY = 2
        Column_12.Width = 67
        UltraGridColumn50.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn50.Header.VisiblePosition = 9
        UltraGridColumn50.RowLayoutColumnInfo.OriginX = 20
        UltraGridColumn50.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn50.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn50.RowLayoutColumnInfo.SpanY = 2
        Column_38.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Column_38.Header.VisiblePosition = 10
        Column_38.Hidden = True
        UltraGridColumn16.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance4, "Appearance6")
        UltraGridColumn16.CellAppearance = Appearance4
        UltraGridColumn16.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn16, "UltraGridColumn39")
        UltraGridColumn16.Header.VisiblePosition = 27
        UltraGridColumn16.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn16.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn16.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(66, 0)
        UltraGridColumn16.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn16.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn16.ForceApplyResources = ""
        UltraGridColumn40.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance3, "Appearance7")
        UltraGridColumn40.CellAppearance = Appearance3
        UltraGridColumn40.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn40, "UltraGridColumn40")
        UltraGridColumn40.Header.VisiblePosition = 29
        UltraGridColumn40.RowLayoutColumnInfo.OriginX = 14
        UltraGridColumn40.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn40.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(70, 0)
        UltraGridColumn40.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn40.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn40.ForceApplyResources = ""
        UltraGridColumn41.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn41.Header.VisiblePosition = 11
        UltraGridColumn41.RowLayoutColumnInfo.OriginX = 22
        UltraGridColumn41.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn41.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(66, 0)
        UltraGridColumn41.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn41.RowLayoutColumnInfo.SpanY = 2
        Column_37.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Column_37.Header.VisiblePosition = 13
        Column_37.RowLayoutColumnInfo.OriginX = 26
        Column_37.RowLayoutColumnInfo.OriginY = 0
        Column_37.RowLayoutColumnInfo.SpanX = 2
        Column_37.RowLayoutColumnInfo.SpanY = 2
        Column_34.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Column_34.Header.VisiblePosition = 14
        Column_34.RowLayoutColumnInfo.OriginX = 28
        Column_34.RowLayoutColumnInfo.OriginY = 0
        Column_34.RowLayoutColumnInfo.SpanX = 2
        Column_34.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn46.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn46.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn46.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn46.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn46.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn46.Header.VisiblePosition = 12
        UltraGridColumn46.RowLayoutColumnInfo.OriginX = 30
        UltraGridColumn46.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn46.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn46.RowLayoutColumnInfo.SpanY = 2
        Appearance13.BackColor = System.Drawing.Color.Green
        Appearance13.BackColor2 = System.Drawing.Color.Transparent
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance13.FontData.BoldAsString = resources.GetString("resource.BoldAsString4")
        Appearance14.BackColor = System.Drawing.Color.Blue
        Appearance14.BackColor2 = System.Drawing.Color.Transparent
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance14.FontData.BoldAsString = resources.GetString("resource.BoldAsString5")
        Appearance20.BackColor = System.Drawing.Color.Blue
        Appearance20.BackColor2 = System.Drawing.Color.Transparent
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance20.FontData.BoldAsString = resources.GetString("resource.BoldAsString6")
        Appearance21.BackColor = System.Drawing.Color.Red
        Appearance21.BackColor2 = System.Drawing.Color.Transparent
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance21.FontData.BoldAsString = resources.GetString("resource.BoldAsString7")
        Appearance19.BackColor = System.Drawing.Color.Red
        Appearance19.BackColor2 = System.Drawing.Color.Transparent
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance19.FontData.BoldAsString = resources.GetString("resource.BoldAsString8")
        Appearance22.BackColor = System.Drawing.Color.Red
        Appearance22.BackColor2 = System.Drawing.Color.Transparent
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance22.FontData.BoldAsString = resources.GetString("resource.BoldAsString9")
        Appearance23.BackColor = System.Drawing.Color.Green
        Appearance23.BackColor2 = System.Drawing.Color.Transparent
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance23.FontData.BoldAsString = resources.GetString("resource.BoldAsString10")
        Appearance24.BackColor = System.Drawing.Color.Red
        Appearance24.BackColor2 = System.Drawing.Color.Transparent
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance24.FontData.BoldAsString = resources.GetString("resource.BoldAsString11")
        Appearance17.BackColor = System.Drawing.Color.Red
        Appearance17.BackColor2 = System.Drawing.Color.Transparent
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance17.FontData.BoldAsString = resources.GetString("resource.BoldAsString12")
        Appearance18.BackColor = System.Drawing.Color.Red
        Appearance18.BackColor2 = System.Drawing.Color.Transparent
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance18.FontData.BoldAsString = resources.GetString("resource.BoldAsString13")
        Appearance15.BackColor = System.Drawing.Color.Blue
        Appearance15.BackColor2 = System.Drawing.Color.Transparent
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance15.FontData.BoldAsString = resources.GetString("resource.BoldAsString14")
        Appearance16.BackColor = System.Drawing.Color.Blue
        Appearance16.BackColor2 = System.Drawing.Color.Transparent
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        Appearance16.FontData.BoldAsString = resources.GetString("resource.BoldAsString15")
        UltraGridColumn46.ValueBasedAppearance = Appearance8
        UltraGridColumn46.Width = 90
        Column_39.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Column_39.Header.VisiblePosition = 17
        Column_39.Hidden = True
        UltraGridColumn47.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn47.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn47.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn47.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn47.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn47.DefaultCellValue = "0"
        UltraGridColumn47.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn47.Header.VisiblePosition = 15
        UltraGridColumn47.Hidden = True
        UltraGridColumn1.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn1.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn1.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn1.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn1.Header.VisiblePosition = 16
        UltraGridColumn1.Hidden = True
        UltraGridColumn2.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn2.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn2.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn2.Header.VisiblePosition = 18
        UltraGridColumn2.Hidden = True
        UltraGridColumn3.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn3.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn3.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn3.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn3.Header.VisiblePosition = 19
        UltraGridColumn3.Hidden = True
        UltraGridColumn4.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn4.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn4.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn4.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn4.Header.VisiblePosition = 20
        UltraGridColumn4.Hidden = True
        UltraGridColumn5.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn5.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn5.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn5.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn5.Header.VisiblePosition = 21
        UltraGridColumn5.Hidden = True
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn6.Header.VisiblePosition = 24
        UltraGridColumn6.Hidden = True
        UltraGridColumn7.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn7.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn7.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn7.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn7.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn7.Header.VisiblePosition = 22
        UltraGridColumn7.Hidden = True
        UltraGridColumn8.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn8.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn8.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn8.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn8.Header.VisiblePosition = 23
        UltraGridColumn8.Hidden = True
        UltraGridColumn8.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn8.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn8.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn8.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn8.Width = 65
        UltraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn9.Header.VisiblePosition = 28
        UltraGridColumn9.Hidden = True
        resources.ApplyResources(Appearance6, "Appearance20")
        Column_36.CellAppearance = Appearance6
        Column_36.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance5, "Appearance21")
        Column_36.Header.Appearance = Appearance5
        Column_36.Header.VisiblePosition = 25
        Column_36.RowLayoutColumnInfo.OriginX = 24
        Column_36.RowLayoutColumnInfo.OriginY = 0
        Column_36.RowLayoutColumnInfo.SpanX = 2
        Column_36.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn10.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn10.Header.VisiblePosition = 30
        UltraGridColumn39.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance1, "Appearance22")
        UltraGridColumn39.CellAppearance = Appearance1
        UltraGridColumn39.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn39.DataType = GetType(Double)
        resources.ApplyResources(UltraGridColumn39, "UltraGridColumn57")
        resources.ApplyResources(UltraGridColumn39.Header, "UltraGridColumn57.Header")
        UltraGridColumn39.Header.VisiblePosition = 26
        UltraGridColumn39.Hidden = True
        UltraGridColumn39.RowLayoutColumnInfo.OriginX = 20
        UltraGridColumn39.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn39.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn39.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn39.ForceApplyResources = "|Header"
        UltraGridColumn57.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn57.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn57.DataType = GetType(Short)
        UltraGridColumn57.Header.VisiblePosition = 31
        UltraGridColumn57.Hidden = True
        Band_0.Columns.AddRange(New Object() {Column_25, UltraGridColumn28, UltraGridColumn30, UltraGridColumn31, UltraGridColumn32, UltraGridColumn48, Column_40, UltraGridColumn33, Column_12, UltraGridColumn50, Column_38, UltraGridColumn16, UltraGridColumn40, UltraGridColumn41, Column_37, Column_34, UltraGridColumn46, Column_39, UltraGridColumn47, UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, Column_36, UltraGridColumn10, UltraGridColumn39, UltraGridColumn57})
        Band_0.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.iGrid1.DisplayLayout.BandsSerializer.Add(Band_0)
        Me.iGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.iGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance25.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance25.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance25.BorderColor = System.Drawing.SystemColors.Window
        Me.iGrid1.DisplayLayout.GroupByBox.Appearance = Appearance25
        Appearance26.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance26
        Me.iGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance27.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance27.BackColor2 = System.Drawing.SystemColors.Control
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance27.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance27
        Me.iGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.iGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance28.BackColor = System.Drawing.SystemColors.Window
        Appearance28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.iGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance28
        Me.iGrid1.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGrid1.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        Me.iGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.iGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance29.BackColor = System.Drawing.SystemColors.Window
        Me.iGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance29
        Appearance30.BorderColor = System.Drawing.Color.Silver
        Appearance30.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.iGrid1.DisplayLayout.Override.CellAppearance = Appearance30
        Me.iGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.iGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance31.BackColor = System.Drawing.SystemColors.Control
        Appearance31.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance31.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance31.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance31.BorderColor = System.Drawing.SystemColors.Window
        Me.iGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance31
        Me.iGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.iGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance32.BackColor = System.Drawing.SystemColors.AppWorkspace
        Appearance32.BackColor2 = System.Drawing.Color.LightGray
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.iGrid1.DisplayLayout.Override.HotTrackRowAppearance = Appearance32
        Appearance33.BackColor = System.Drawing.Color.Lavender
        Me.iGrid1.DisplayLayout.Override.RowAlternateAppearance = Appearance33
        Appearance34.BackColor = System.Drawing.SystemColors.Window
        Appearance34.BorderColor = System.Drawing.Color.Silver
        Me.iGrid1.DisplayLayout.Override.RowAppearance = Appearance34
        Me.iGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGrid1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.iGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.iGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.iGrid1.DisplayLayout.Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.RowsOnly
        Appearance35.BackColor = System.Drawing.SystemColors.ControlLight
        Me.iGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance35
        Me.iGrid1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Inset
        Me.iGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.iGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.iGrid1, "iGrid1")
        Me.iGrid1.Name = "iGrid1"
        Me.iGrid1.UseAppStyling = False
        '
        'BindingSource2
        '
        Me.BindingSource2.DataSource = GetType(ZalriVio.Orders)
        '
        'UltraExpandableGroupBox1
        '
        Me.UltraExpandableGroupBox1.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        resources.ApplyResources(Me.UltraExpandableGroupBox1, "UltraExpandableGroupBox1")
        Me.UltraExpandableGroupBox1.Expanded = False
        Me.UltraExpandableGroupBox1.ExpandedSize = New System.Drawing.Size(1102, 87)
        Me.UltraExpandableGroupBox1.Name = "UltraExpandableGroupBox1"
        Me.UltraExpandableGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.LBLMKT)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cbSymbols)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblEnddate)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblStartDate)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cmdCancelAll)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cmdSelectAll)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cmdRefresh)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkSuspended)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkCompleted)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkExpired)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkCancelled)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkRejected)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkAllPending)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.combPlacedBy)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel8)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.combSymbol)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel7)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel6)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.combMarket)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel5)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cboGroupID)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtOrderID)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel4)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel3)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel2)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.ShapeContainer1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.Combo1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.Check1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtInvestorNumber)
        resources.ApplyResources(Me.UltraExpandableGroupBoxPanel1, "UltraExpandableGroupBoxPanel1")
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        '
        'LBLMKT
        '
        resources.ApplyResources(Me.LBLMKT, "LBLMKT")
        Me.LBLMKT.BackColor = System.Drawing.Color.Transparent
        Me.LBLMKT.Name = "LBLMKT"
        '
        'cbSymbols
        '
        Me.cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Me.cbSymbols.DataMember = "DtSymbols"
        Me.cbSymbols.DataSource = Me.DsObjectsBindingSource
        Appearance36.BackColor = System.Drawing.Color.White
        Appearance36.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.Appearance = Appearance36
        Me.cbSymbols.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance37.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance37.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance37.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonAppearance = Appearance37
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Appearance38.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Appearance = Appearance38
        Band_1.AutoPreviewEnabled = True
        UltraGridColumn11.Header.VisiblePosition = 0
        UltraGridColumn11.Hidden = True
        UltraGridColumn12.Header.VisiblePosition = 1
        UltraGridColumn12.Hidden = True
        UltraGridColumn13.Header.VisiblePosition = 2
        UltraGridColumn14.Header.VisiblePosition = 3
        UltraGridColumn14.Hidden = True
        UltraGridColumn15.Header.VisiblePosition = 4
        UltraGridColumn15.Hidden = True
        UltraGridColumn17.Header.VisiblePosition = 5
        UltraGridColumn17.Hidden = True
        UltraGridColumn18.Header.VisiblePosition = 6
        UltraGridColumn18.Hidden = True
        UltraGridColumn19.Header.VisiblePosition = 7
        UltraGridColumn19.Hidden = True
        UltraGridColumn20.Header.VisiblePosition = 8
        UltraGridColumn20.Hidden = True
        UltraGridColumn21.Header.VisiblePosition = 9
        UltraGridColumn21.Hidden = True
        UltraGridColumn22.Header.VisiblePosition = 10
        UltraGridColumn22.Hidden = True
        UltraGridColumn23.Header.VisiblePosition = 11
        UltraGridColumn23.Hidden = True
        UltraGridColumn24.Header.VisiblePosition = 12
        UltraGridColumn24.Hidden = True
        UltraGridColumn25.Header.VisiblePosition = 13
        UltraGridColumn25.Hidden = True
        UltraGridColumn26.Header.VisiblePosition = 14
        UltraGridColumn26.Hidden = True
        UltraGridColumn27.Header.VisiblePosition = 15
        Band_1.Columns.AddRange(New Object() {UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn17, UltraGridColumn18, UltraGridColumn19, UltraGridColumn20, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn24, UltraGridColumn25, UltraGridColumn26, UltraGridColumn27})
        Band_1.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.cbSymbols.DisplayLayout.BandsSerializer.Add(Band_1)
        Appearance39.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance39.FontData.Name = resources.GetString("resource.Name")
        Appearance39.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance39.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance39, "Appearance37")
        Me.cbSymbols.DisplayLayout.CaptionAppearance = Appearance39
        Appearance40.FontData.BoldAsString = resources.GetString("resource.BoldAsString16")
        Appearance40.FontData.Name = resources.GetString("resource.Name1")
        Appearance40.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        Appearance40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance40.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance40.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.GroupByBox.Appearance = Appearance40
        Me.cbSymbols.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Appearance41.BackColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.CardAreaAppearance = Appearance41
        Appearance42.BorderColor = System.Drawing.Color.Transparent
        Appearance42.FontData.Name = resources.GetString("resource.Name2")
        Me.cbSymbols.DisplayLayout.Override.CellAppearance = Appearance42
        Appearance43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance43.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance43.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.CellButtonAppearance = Appearance43
        Appearance44.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.cbSymbols.DisplayLayout.Override.FilterCellAppearance = Appearance44
        Appearance45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance45.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.cbSymbols.DisplayLayout.Override.FilterClearButtonAppearance = Appearance45
        Appearance46.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance46.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols.DisplayLayout.Override.FilterRowPromptAppearance = Appearance46
        Appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance47.FontData.BoldAsString = resources.GetString("resource.BoldAsString17")
        Appearance47.FontData.Name = resources.GetString("resource.Name3")
        Appearance47.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        Appearance47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance47.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        resources.ApplyResources(Appearance47, "Appearance45")
        Appearance47.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.cbSymbols.DisplayLayout.Override.HeaderAppearance = Appearance47
        Me.cbSymbols.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance48.BorderColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.RowAppearance = Appearance48
        Me.cbSymbols.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance49.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Override.RowSelectorAppearance = Appearance49
        Appearance50.BorderColor = System.Drawing.Color.Transparent
        Appearance50.ForeColor = System.Drawing.Color.Black
        Me.cbSymbols.DisplayLayout.Override.SelectedCellAppearance = Appearance50
        Appearance51.BorderColor = System.Drawing.Color.Transparent
        Appearance51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance51.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance51.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.SelectedRowAppearance = Appearance51
        Appearance52.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance52.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook2.Appearance = Appearance52
        Appearance53.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook2.AppearanceHorizontal = Appearance53
        Appearance54.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance54.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook2.AppearanceVertical = Appearance54
        Appearance55.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook2.TrackAppearanceHorizontal = Appearance55
        Appearance56.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance56.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook2.TrackAppearanceVertical = Appearance56
        Me.cbSymbols.DisplayLayout.ScrollBarLook = ScrollBarLook2
        Me.cbSymbols.DisplayMember = "SymbolAlias"
        Me.cbSymbols.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Linear
        resources.ApplyResources(Me.cbSymbols, "cbSymbols")
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'DsObjectsBindingSource
        '
        Me.DsObjectsBindingSource.DataSource = Me.DsObjects
        Me.DsObjectsBindingSource.Position = 0
        '
        'DsObjects
        '
        Me.DsObjects.DataSetName = "DsObjects"
        Me.DsObjects.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'lblEnddate
        '
        Me.lblEnddate.DateButtons.Add(DateButton1)
        resources.ApplyResources(Me.lblEnddate, "lblEnddate")
        Me.lblEnddate.Name = "lblEnddate"
        Me.lblEnddate.NonAutoSizeHeight = 21
        Me.lblEnddate.Value = New Date(2011, 6, 26, 0, 0, 0, 0)
        '
        'lblStartDate
        '
        Me.lblStartDate.CalendarInfo = Me.UltraCalendarInfo1
        Me.lblStartDate.DateButtons.Add(DateButton2)
        resources.ApplyResources(Me.lblStartDate, "lblStartDate")
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.NonAutoSizeHeight = 21
        Me.lblStartDate.Value = New Date(2011, 6, 26, 0, 0, 0, 0)
        '
        'UltraCalendarInfo1
        '
        Me.UltraCalendarInfo1.DataBindingsForAppointments.BindingContextControl = Me
        Me.UltraCalendarInfo1.DataBindingsForOwners.BindingContextControl = Me
        Me.UltraCalendarInfo1.FirstDayOfWeek = Infragistics.Win.UltraWinSchedule.FirstDayOfWeek.Sunday
        Me.UltraCalendarInfo1.SaveSettingsCategories = CType(2019, Infragistics.Win.UltraWinSchedule.CalendarInfoCategories)
        '
        'cmdCancelAll
        '
        resources.ApplyResources(Me.cmdCancelAll, "cmdCancelAll")
        Me.cmdCancelAll.Name = "cmdCancelAll"
        '
        'cmdSelectAll
        '
        resources.ApplyResources(Me.cmdSelectAll, "cmdSelectAll")
        Me.cmdSelectAll.Name = "cmdSelectAll"
        '
        'cmdRefresh
        '
        resources.ApplyResources(Me.cmdRefresh, "cmdRefresh")
        Me.cmdRefresh.Name = "cmdRefresh"
        '
        'chkSuspended
        '
        Me.chkSuspended.BackColor = System.Drawing.Color.Transparent
        Me.chkSuspended.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSuspended.Checked = True
        Me.chkSuspended.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSuspended, "chkSuspended")
        Me.chkSuspended.Name = "chkSuspended"
        '
        'chkCompleted
        '
        Me.chkCompleted.BackColor = System.Drawing.Color.Transparent
        Me.chkCompleted.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkCompleted.Checked = True
        Me.chkCompleted.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkCompleted, "chkCompleted")
        Me.chkCompleted.Name = "chkCompleted"
        '
        'chkExpired
        '
        Me.chkExpired.BackColor = System.Drawing.Color.Transparent
        Me.chkExpired.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkExpired.Checked = True
        Me.chkExpired.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkExpired, "chkExpired")
        Me.chkExpired.Name = "chkExpired"
        '
        'chkCancelled
        '
        Me.chkCancelled.BackColor = System.Drawing.Color.Transparent
        Me.chkCancelled.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkCancelled.Checked = True
        Me.chkCancelled.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkCancelled, "chkCancelled")
        Me.chkCancelled.Name = "chkCancelled"
        '
        'chkRejected
        '
        Me.chkRejected.BackColor = System.Drawing.Color.Transparent
        Me.chkRejected.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkRejected.Checked = True
        Me.chkRejected.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkRejected, "chkRejected")
        Me.chkRejected.Name = "chkRejected"
        '
        'chkAllPending
        '
        Me.chkAllPending.BackColor = System.Drawing.Color.Transparent
        Me.chkAllPending.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkAllPending.Checked = True
        Me.chkAllPending.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkAllPending, "chkAllPending")
        Me.chkAllPending.Name = "chkAllPending"
        '
        'combPlacedBy
        '
        Me.combPlacedBy.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.combPlacedBy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.combPlacedBy.FormattingEnabled = True
        resources.ApplyResources(Me.combPlacedBy, "combPlacedBy")
        Me.combPlacedBy.Name = "combPlacedBy"
        '
        'UltraLabel8
        '
        Appearance57.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Appearance = Appearance57
        resources.ApplyResources(Me.UltraLabel8, "UltraLabel8")
        Me.UltraLabel8.Name = "UltraLabel8"
        '
        'combSymbol
        '
        Me.combSymbol.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.combSymbol.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.combSymbol.FormattingEnabled = True
        resources.ApplyResources(Me.combSymbol, "combSymbol")
        Me.combSymbol.Name = "combSymbol"
        '
        'UltraLabel7
        '
        Appearance58.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Appearance = Appearance58
        resources.ApplyResources(Me.UltraLabel7, "UltraLabel7")
        Me.UltraLabel7.Name = "UltraLabel7"
        '
        'UltraLabel6
        '
        Appearance59.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Appearance = Appearance59
        resources.ApplyResources(Me.UltraLabel6, "UltraLabel6")
        Me.UltraLabel6.Name = "UltraLabel6"
        '
        'combMarket
        '
        Me.combMarket.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.combMarket.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.combMarket.FormattingEnabled = True
        resources.ApplyResources(Me.combMarket, "combMarket")
        Me.combMarket.Name = "combMarket"
        '
        'UltraLabel5
        '
        Appearance60.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Appearance = Appearance60
        resources.ApplyResources(Me.UltraLabel5, "UltraLabel5")
        Me.UltraLabel5.Name = "UltraLabel5"
        '
        'cboGroupID
        '
        Me.cboGroupID.FormattingEnabled = True
        resources.ApplyResources(Me.cboGroupID, "cboGroupID")
        Me.cboGroupID.Name = "cboGroupID"
        '
        'txtOrderID
        '
        resources.ApplyResources(Me.txtOrderID, "txtOrderID")
        Me.txtOrderID.Name = "txtOrderID"
        '
        'UltraLabel4
        '
        Appearance61.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Appearance = Appearance61
        resources.ApplyResources(Me.UltraLabel4, "UltraLabel4")
        Me.UltraLabel4.Name = "UltraLabel4"
        '
        'UltraLabel3
        '
        resources.ApplyResources(Me.UltraLabel3, "UltraLabel3")
        Me.UltraLabel3.Name = "UltraLabel3"
        '
        'UltraLabel2
        '
        Appearance62.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Appearance = Appearance62
        resources.ApplyResources(Me.UltraLabel2, "UltraLabel2")
        Me.UltraLabel2.Name = "UltraLabel2"
        '
        'UltraLabel1
        '
        Appearance63.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Appearance = Appearance63
        resources.ApplyResources(Me.UltraLabel1, "UltraLabel1")
        Me.UltraLabel1.Name = "UltraLabel1"
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.OvalShape1, Me.ShapeDot})
        Me.ShapeContainer1.TabStop = False
        '
        'OvalShape1
        '
        resources.ApplyResources(Me.OvalShape1, "OvalShape1")
        Me.OvalShape1.Name = "OvalShape1"
        '
        'ShapeDot
        '
        Me.ShapeDot.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.ShapeDot, "ShapeDot")
        Me.ShapeDot.Name = "ShapeDot"
        '
        'Combo1
        '
        Me.Combo1.FormattingEnabled = True
        resources.ApplyResources(Me.Combo1, "Combo1")
        Me.Combo1.Name = "Combo1"
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.Color.Transparent
        Me.Check1.BackColorInternal = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Check1, "Check1")
        Me.Check1.Name = "Check1"
        '
        'txtInvestorNumber
        '
        resources.ApplyResources(Me.txtInvestorNumber, "txtInvestorNumber")
        Me.txtInvestorNumber.Name = "txtInvestorNumber"
        '
        'UltraDataSource1
        '
        UltraDataColumn1.DataType = GetType(Boolean)
        UltraDataColumn1.DefaultValue = False
        UltraDataColumn2.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn2.DataType = GetType(Date)
        UltraDataColumn2.DefaultValue = New Date(2000, 1, 1, 0, 0, 0, 0)
        UltraDataColumn3.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn3.DataType = GetType(Integer)
        UltraDataColumn3.DefaultValue = 0
        UltraDataColumn4.DataType = GetType(Integer)
        UltraDataColumn4.DefaultValue = 0
        UltraDataColumn5.AllowDBNull = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn5.DataType = GetType(Integer)
        UltraDataColumn5.DefaultValue = 0
        UltraDataColumn6.DefaultValue = "BUY"
        UltraDataColumn8.DataType = GetType(Integer)
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9, UltraDataColumn10, UltraDataColumn11, UltraDataColumn12, UltraDataColumn13, UltraDataColumn14, UltraDataColumn15, UltraDataColumn16, UltraDataColumn17, UltraDataColumn18, UltraDataColumn19, UltraDataColumn20, UltraDataColumn21, UltraDataColumn22, UltraDataColumn23, UltraDataColumn24, UltraDataColumn25})
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelOrderToolStripMenuItem, Me.ToolStripMenuItem1, Me.ResToolStripMenuItem, Me.ToolStripMenuItem2, Me.OrderHToolStripMenuItem, Me.ToolStripMenuItem3, Me.Mnususpend, Me.ToolStripMenuItem6, Me.ModifyOrderToolStripMenuItem, Me.ToolStripMenuItem4, Me.OrderRejectionResonToolStripMenuItem, Me.ToolStripMenuItem5, Me.UserNameToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'CancelOrderToolStripMenuItem
        '
        Me.CancelOrderToolStripMenuItem.Name = "CancelOrderToolStripMenuItem"
        resources.ApplyResources(Me.CancelOrderToolStripMenuItem, "CancelOrderToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ResToolStripMenuItem
        '
        Me.ResToolStripMenuItem.Name = "ResToolStripMenuItem"
        resources.ApplyResources(Me.ResToolStripMenuItem, "ResToolStripMenuItem")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'OrderHToolStripMenuItem
        '
        Me.OrderHToolStripMenuItem.Name = "OrderHToolStripMenuItem"
        resources.ApplyResources(Me.OrderHToolStripMenuItem, "OrderHToolStripMenuItem")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'Mnususpend
        '
        Me.Mnususpend.Name = "Mnususpend"
        resources.ApplyResources(Me.Mnususpend, "Mnususpend")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'ModifyOrderToolStripMenuItem
        '
        Me.ModifyOrderToolStripMenuItem.Name = "ModifyOrderToolStripMenuItem"
        resources.ApplyResources(Me.ModifyOrderToolStripMenuItem, "ModifyOrderToolStripMenuItem")
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'OrderRejectionResonToolStripMenuItem
        '
        Me.OrderRejectionResonToolStripMenuItem.Name = "OrderRejectionResonToolStripMenuItem"
        resources.ApplyResources(Me.OrderRejectionResonToolStripMenuItem, "OrderRejectionResonToolStripMenuItem")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'UserNameToolStripMenuItem
        '
        Me.UserNameToolStripMenuItem.Name = "UserNameToolStripMenuItem"
        resources.ApplyResources(Me.UserNameToolStripMenuItem, "UserNameToolStripMenuItem")
        '
        'DsTickerDataBindingSource
        '
        Me.DsTickerDataBindingSource.DataSource = Me.DsTickerData
        Me.DsTickerDataBindingSource.Position = 0
        '
        'DsTickerData
        '
        Me.DsTickerData.DataSetName = "DsTickerData"
        Me.DsTickerData.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'BindingSource1
        '
        Me.BindingSource1.DataMember = "DtTickers"
        Me.BindingSource1.DataSource = Me.DsTickerData
        '
        'frmManagePOPUP
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmManagePOPUP"
        Me.ShowIcon = False
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        CType(Me.RestDepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.iGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.PerformLayout()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblEnddate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStartDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSuspended, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCompleted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkExpired, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCancelled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkRejected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAllPending, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Check1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvestorNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DsTickerDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsTickerData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
