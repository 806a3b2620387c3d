Namespace CYBENIX
Partial Class frmManageOrdr2009
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Orders", -1)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageOrdr2009))
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Chk")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("oDate")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("InvNum")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderID")
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderExt")
        Dim UltraGridColumn817 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Type")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance1 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("Buy"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("Sell"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("شراء"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("بيع"), True, GetType(String))}, New Infragistics.Win.Appearance() {Appearance9, Appearance10, Appearance11, Appearance12})
        Dim UltraGridColumn818 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim UltraGridColumn820 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Quantity")
        Dim UltraGridColumn822 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim UltraGridColumn823 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKT")
        Dim UltraGridColumn824 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrginQty")
        Dim UltraGridColumn56 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Filled")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn57 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Remaining")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn826 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Origin")
        Dim UltraGridColumn828 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKTOrdID")
        Dim UltraGridColumn848 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKTTicket")
        Dim UltraGridColumn821 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance2 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("Completed"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("Active"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("Pending"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("Cancelled"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("Rejected"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("Expired"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("منجز"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("انتهت مدته"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("ملغى"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("مرفوض"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], CObj("قيد التنفيذ"), True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, CObj("فعّال"), True, GetType(String))}, New Infragistics.Win.Appearance() {Appearance13, Appearance14, Appearance15, Appearance16, Appearance17, Appearance18, Appearance19, Appearance20, Appearance27, Appearance28, Appearance29, Appearance30})
        Dim UltraGridColumn833 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderType")
        Dim UltraGridColumn834 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Cancellable")
        Dim UltraGridColumn835 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Resumittable")
        Dim UltraGridColumn836 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerID")
        Dim UltraGridColumn837 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerSerial")
        Dim UltraGridColumn838 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("EditHistory")
        Dim UltraGridColumn840 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Rejected")
        Dim UltraGridColumn841 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Buysell")
        Dim UltraGridColumn842 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullName")
        Dim UltraGridColumn850 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubUserID")
        Dim UltraGridColumn851 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Suspended")
        Dim UltraGridColumn852 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Custodian")
        Dim Appearance20_1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn55 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("fullQty", 0)
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn843 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Wait", 1)
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim UltraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Custodian")
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.iGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraExpandableGroupBox1 = New Infragistics.Win.Misc.UltraExpandableGroupBox()
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel()
        Me.txtInvestorNumber = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cbSymbols = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.cmdRefresh = New Infragistics.Win.Misc.UltraButton()
        Me.LBLMKT = New System.Windows.Forms.Label()
        Me.lblEnddate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.lblStartDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.UltraCalendarInfo1 = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.cmdCancelAll = New Infragistics.Win.Misc.UltraButton()
        Me.cmdSelectAll = New Infragistics.Win.Misc.UltraButton()
        Me.chkSuspended = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkCompleted = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkExpired = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkCancelled = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkRejected = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkAllPending = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.combPlacedBy = New System.Windows.Forms.ComboBox()
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel()
        Me.combSymbol = New System.Windows.Forms.ComboBox()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.combMarket = New System.Windows.Forms.ComboBox()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.cboGroupID = New System.Windows.Forms.ComboBox()
        Me.txtOrderID = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.OvalShape1 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.ShapeDot = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Check1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.DsObjectsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsObjects = New CYBENIX.DsObjects()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CancelOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OrderHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mnususpend = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModifyOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.OrderRejectionResonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlpop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.UserNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DsTickerDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsTickerData = New CYBENIX.DsTickerData()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.iGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox1.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        CType(Me.txtInvestorNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DsTickerDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsTickerData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Panel1
        Me.Panel1.Controls.Add(Me.iGrid1)
        Me.Panel1.Controls.Add(Me.UltraExpandableGroupBox1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        'iGrid1
        Me.iGrid1.DataSource = Me.BindingSource2
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.iGrid1.DisplayLayout.Appearance = Appearance1
        Me.iGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn1.Header.CheckBoxVisibility = Infragistics.Win.UltraWinGrid.HeaderCheckBoxVisibility.Always
        UltraGridColumn1.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn1.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn1.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(25, 0)
        UltraGridColumn1.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn1.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn1.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Descending
        UltraGridColumn1.Width = 25
        resources.ApplyResources(UltraGridColumn7.Header, "UltraGridColumn1.Header")
        UltraGridColumn7.Header.VisiblePosition = 1
        UltraGridColumn7.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn7.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn7.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(106, 0)
        UltraGridColumn7.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn7.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn7.ForceApplyResources = "Header"
        resources.ApplyResources(UltraGridColumn8.Header, "UltraGridColumn2.Header")
        UltraGridColumn8.Header.VisiblePosition = 2
        UltraGridColumn8.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn8.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn8.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(68, 0)
        UltraGridColumn8.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn8.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn8.ForceApplyResources = "Header"
        UltraGridColumn18.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn18.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn18.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn18.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn18.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn18.Header.VisiblePosition = 3
        UltraGridColumn18.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn18.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn18.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(66, 0)
        UltraGridColumn18.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn18.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn18.Width = 60
        UltraGridColumn25.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn25.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn25.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn25.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn25.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn25.Header.VisiblePosition = 4
        UltraGridColumn25.RowLayoutColumnInfo.OriginX = 8
        UltraGridColumn25.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn25.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(58, 0)
        UltraGridColumn25.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn25.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn25.Width = 44
        UltraGridColumn817.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn817.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn817.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn817.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn817.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn817.Header.VisiblePosition = 5
        UltraGridColumn817.RowLayoutColumnInfo.OriginX = 10
        UltraGridColumn817.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn817.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(71, 0)
        UltraGridColumn817.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn817.RowLayoutColumnInfo.SpanY = 2
        Appearance9.BackColor = System.Drawing.Color.Green
        Appearance9.BackColor2 = System.Drawing.Color.Transparent
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance9.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance10.BackColor = System.Drawing.Color.Red
        Appearance10.BackColor2 = System.Drawing.Color.Transparent
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance10.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        Appearance11.BackColor = System.Drawing.Color.Green
        Appearance11.BackColor2 = System.Drawing.Color.Transparent
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance11.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        Appearance12.BackColor = System.Drawing.Color.Red
        Appearance12.BackColor2 = System.Drawing.Color.Transparent
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance12.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        UltraGridColumn817.ValueBasedAppearance = ConditionValueAppearance1
        UltraGridColumn817.Width = 40
        UltraGridColumn818.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn818.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn818.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn818.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn818.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn818.Header.VisiblePosition = 6
        UltraGridColumn818.RowLayoutColumnInfo.OriginX = 12
        UltraGridColumn818.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn818.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn818.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn818.Width = 70
        UltraGridColumn820.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn820.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn820.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn820.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn820.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn820.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn820.Header.VisiblePosition = 7
        UltraGridColumn820.Hidden = True
        UltraGridColumn820.RowLayoutColumnInfo.OriginX = 14
        UltraGridColumn820.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn820.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn820.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn820.Width = 60
        UltraGridColumn822.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn822.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn822.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn822.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn822.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn822.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn822.Header.VisiblePosition = 8
        UltraGridColumn822.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn822.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn822.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn822.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn822.Width = 67
        UltraGridColumn823.Header.VisiblePosition = 9
        UltraGridColumn823.RowLayoutColumnInfo.OriginX = 20
        UltraGridColumn823.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn823.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn823.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn824.Header.VisiblePosition = 10
        UltraGridColumn824.Hidden = True
        UltraGridColumn56.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance6, "Appearance6")
        UltraGridColumn56.CellAppearance = Appearance6
        UltraGridColumn56.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn56, "UltraGridColumn56")
        UltraGridColumn56.Header.VisiblePosition = 27
        UltraGridColumn56.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn56.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn56.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(66, 0)
        UltraGridColumn56.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn56.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn56.ForceApplyResources = ""
        UltraGridColumn57.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance7, "Appearance7")
        UltraGridColumn57.CellAppearance = Appearance7
        UltraGridColumn57.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn57, "UltraGridColumn57")
        UltraGridColumn57.Header.VisiblePosition = 29
        UltraGridColumn57.RowLayoutColumnInfo.OriginX = 14
        UltraGridColumn57.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn57.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(70, 0)
        UltraGridColumn57.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn57.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn57.ForceApplyResources = ""
        UltraGridColumn826.Header.VisiblePosition = 11
        UltraGridColumn826.RowLayoutColumnInfo.OriginX = 22
        UltraGridColumn826.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn826.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(66, 0)
        UltraGridColumn826.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn826.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn828.Header.VisiblePosition = 13
        UltraGridColumn828.RowLayoutColumnInfo.OriginX = 26
        UltraGridColumn828.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn828.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn828.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn848.Header.VisiblePosition = 14
        UltraGridColumn848.RowLayoutColumnInfo.OriginX = 28
        UltraGridColumn848.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn848.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn848.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn821.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn821.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn821.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn821.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn821.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn821.Header.VisiblePosition = 12
        UltraGridColumn821.RowLayoutColumnInfo.OriginX = 30
        UltraGridColumn821.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn821.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn821.RowLayoutColumnInfo.SpanY = 2
        Appearance13.BackColor = System.Drawing.Color.Green
        Appearance13.BackColor2 = System.Drawing.Color.Transparent
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance13.FontData.BoldAsString = resources.GetString("resource.BoldAsString4")
        Appearance14.BackColor = System.Drawing.Color.Blue
        Appearance14.BackColor2 = System.Drawing.Color.Transparent
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance14.FontData.BoldAsString = resources.GetString("resource.BoldAsString5")
        Appearance15.BackColor = System.Drawing.Color.Blue
        Appearance15.BackColor2 = System.Drawing.Color.Transparent
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance15.FontData.BoldAsString = resources.GetString("resource.BoldAsString6")
        Appearance16.BackColor = System.Drawing.Color.Red
        Appearance16.BackColor2 = System.Drawing.Color.Transparent
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance16.FontData.BoldAsString = resources.GetString("resource.BoldAsString7")
        Appearance17.BackColor = System.Drawing.Color.Red
        Appearance17.BackColor2 = System.Drawing.Color.Transparent
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance17.FontData.BoldAsString = resources.GetString("resource.BoldAsString8")
        Appearance18.BackColor = System.Drawing.Color.Red
        Appearance18.BackColor2 = System.Drawing.Color.Transparent
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance18.FontData.BoldAsString = resources.GetString("resource.BoldAsString9")
        Appearance19.BackColor = System.Drawing.Color.Green
        Appearance19.BackColor2 = System.Drawing.Color.Transparent
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance19.FontData.BoldAsString = resources.GetString("resource.BoldAsString10")
        Appearance20.BackColor = System.Drawing.Color.Red
        Appearance20.BackColor2 = System.Drawing.Color.Transparent
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance20.FontData.BoldAsString = resources.GetString("resource.BoldAsString11")
        Appearance27.BackColor = System.Drawing.Color.Red
        Appearance27.BackColor2 = System.Drawing.Color.Transparent
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance27.FontData.BoldAsString = resources.GetString("resource.BoldAsString12")
        Appearance28.BackColor = System.Drawing.Color.Red
        Appearance28.BackColor2 = System.Drawing.Color.Transparent
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance28.FontData.BoldAsString = resources.GetString("resource.BoldAsString13")
        Appearance29.BackColor = System.Drawing.Color.Blue
        Appearance29.BackColor2 = System.Drawing.Color.Transparent
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance29.FontData.BoldAsString = resources.GetString("resource.BoldAsString14")
        Appearance30.BackColor = System.Drawing.Color.Blue
        Appearance30.BackColor2 = System.Drawing.Color.Transparent
        Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop20
        Appearance30.FontData.BoldAsString = resources.GetString("resource.BoldAsString15")
        UltraGridColumn821.ValueBasedAppearance = ConditionValueAppearance2
        UltraGridColumn821.Width = 90
        UltraGridColumn833.Header.VisiblePosition = 17
        UltraGridColumn833.Hidden = True
        UltraGridColumn834.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn834.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn834.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn834.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn834.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn834.DefaultCellValue = "0"
        UltraGridColumn834.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn834.Header.VisiblePosition = 15
        UltraGridColumn834.Hidden = True
        UltraGridColumn835.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn835.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn835.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn835.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn835.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn835.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn835.Header.VisiblePosition = 16
        UltraGridColumn835.Hidden = True
        UltraGridColumn836.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn836.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn836.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn836.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn836.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn836.Header.VisiblePosition = 18
        UltraGridColumn836.Hidden = True
        UltraGridColumn837.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn837.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn837.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn837.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn837.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn837.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn837.Header.VisiblePosition = 19
        UltraGridColumn837.Hidden = True
        UltraGridColumn838.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn838.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn838.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn838.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn838.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn838.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn838.Header.VisiblePosition = 20
        UltraGridColumn838.Hidden = True
        UltraGridColumn840.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn840.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn840.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn840.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn840.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn840.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn840.Header.VisiblePosition = 21
        UltraGridColumn840.Hidden = True
        UltraGridColumn841.Header.VisiblePosition = 24
        UltraGridColumn841.Hidden = True
        UltraGridColumn842.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn842.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn842.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn842.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn842.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn842.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn842.Header.VisiblePosition = 22
        UltraGridColumn842.Hidden = True
        UltraGridColumn850.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn850.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn850.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn850.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn850.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn850.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn850.Header.VisiblePosition = 23
        UltraGridColumn850.Hidden = True
        UltraGridColumn850.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn850.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn850.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn850.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn850.Width = 65
        UltraGridColumn851.Header.VisiblePosition = 28
        UltraGridColumn851.Hidden = True
        resources.ApplyResources(Appearance20_1, "Appearance20")
        UltraGridColumn852.CellAppearance = Appearance20_1
        UltraGridColumn852.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance21, "Appearance21")
        UltraGridColumn852.Header.Appearance = Appearance21
        UltraGridColumn852.Header.VisiblePosition = 25
        UltraGridColumn852.RowLayoutColumnInfo.OriginX = 24
        UltraGridColumn852.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn852.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn852.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn55.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance22, "Appearance22")
        UltraGridColumn55.CellAppearance = Appearance22
        UltraGridColumn55.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn55.DataType = GetType(Double)
        resources.ApplyResources(UltraGridColumn55, "UltraGridColumn55")
        resources.ApplyResources(UltraGridColumn55.Header, "UltraGridColumn55.Header")
        UltraGridColumn55.Header.VisiblePosition = 26
        UltraGridColumn55.Hidden = True
        UltraGridColumn55.RowLayoutColumnInfo.OriginX = 20
        UltraGridColumn55.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn55.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn55.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn55.ForceApplyResources = "|Header"
        UltraGridColumn843.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn843.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn843.DataType = GetType(Short)
        UltraGridColumn843.Header.VisiblePosition = 30
        UltraGridColumn843.Hidden = True
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn7, UltraGridColumn8, UltraGridColumn18, UltraGridColumn25, UltraGridColumn817, UltraGridColumn818, UltraGridColumn820, UltraGridColumn822, UltraGridColumn823, UltraGridColumn824, UltraGridColumn56, UltraGridColumn57, UltraGridColumn826, UltraGridColumn828, UltraGridColumn848, UltraGridColumn821, UltraGridColumn833, UltraGridColumn834, UltraGridColumn835, UltraGridColumn836, UltraGridColumn837, UltraGridColumn838, UltraGridColumn840, UltraGridColumn841, UltraGridColumn842, UltraGridColumn850, UltraGridColumn851, UltraGridColumn852, UltraGridColumn55, UltraGridColumn843})
        UltraGridBand1.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.iGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.iGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.iGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance44.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance44.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance44.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance44.BorderColor = System.Drawing.SystemColors.Window
        Me.iGrid1.DisplayLayout.GroupByBox.Appearance = Appearance44
        Appearance35.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance35
        Me.iGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance36.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance36.BackColor2 = System.Drawing.SystemColors.Control
        Appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance36.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance36
        Me.iGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.iGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Me.iGrid1.DisplayLayout.NewColumnLoadStyle = Infragistics.Win.UltraWinGrid.NewColumnLoadStyle.Hide
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.iGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance37
        Me.iGrid1.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGrid1.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        Me.iGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.iGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance38.BackColor = System.Drawing.SystemColors.Window
        Me.iGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance38
        Appearance39.BorderColor = System.Drawing.Color.Silver
        Appearance39.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.iGrid1.DisplayLayout.Override.CellAppearance = Appearance39
        Me.iGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.iGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance40.BackColor = System.Drawing.SystemColors.Control
        Appearance40.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance40.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance40.BorderColor = System.Drawing.SystemColors.Window
        Me.iGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance40
        Me.iGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.iGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance41.BackColor = System.Drawing.SystemColors.AppWorkspace
        Appearance41.BackColor2 = System.Drawing.Color.LightGray
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.SplitBackward
        Me.iGrid1.DisplayLayout.Override.HotTrackRowAppearance = Appearance41
        Appearance42.BackColor = System.Drawing.Color.Lavender
        Me.iGrid1.DisplayLayout.Override.RowAlternateAppearance = Appearance42
        Appearance43.BackColor = System.Drawing.SystemColors.Window
        Appearance43.BorderColor = System.Drawing.Color.Silver
        Me.iGrid1.DisplayLayout.Override.RowAppearance = Appearance43
        Me.iGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGrid1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.iGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.iGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.iGrid1.DisplayLayout.Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.None
        Appearance45.BackColor = System.Drawing.SystemColors.ControlLight
        Me.iGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance45
        Me.iGrid1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Inset
        Me.iGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.iGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.iGrid1, "iGrid1")
        Me.iGrid1.Name = "iGrid1"
        Me.iGrid1.UseAppStyling = False
        'UltraDataSource1
        UltraDataColumn1.DataType = GetType(Boolean)
        UltraDataColumn1.DefaultValue = CObj(False)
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
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9, UltraDataColumn10, UltraDataColumn11, UltraDataColumn12, UltraDataColumn13, UltraDataColumn14, UltraDataColumn15, UltraDataColumn16, UltraDataColumn17, UltraDataColumn18, UltraDataColumn19, UltraDataColumn20, UltraDataColumn21, UltraDataColumn22, UltraDataColumn23, UltraDataColumn24, UltraDataColumn25, UltraDataColumn26})
        'UltraExpandableGroupBox1
        Me.UltraExpandableGroupBox1.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        resources.ApplyResources(Me.UltraExpandableGroupBox1, "UltraExpandableGroupBox1")
        Me.UltraExpandableGroupBox1.ExpandedSize = New System.Drawing.Size(1108, 95)
        Me.UltraExpandableGroupBox1.Name = "UltraExpandableGroupBox1"
        Me.UltraExpandableGroupBox1.UseAppStyling = False
        Me.UltraExpandableGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        'UltraExpandableGroupBoxPanel1
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtInvestorNumber)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cbSymbols)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.Combo1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cmdRefresh)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.LBLMKT)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblEnddate)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblStartDate)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cmdCancelAll)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cmdSelectAll)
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
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.Check1)
        resources.ApplyResources(Me.UltraExpandableGroupBoxPanel1, "UltraExpandableGroupBoxPanel1")
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        'txtInvestorNumber
        resources.ApplyResources(Me.txtInvestorNumber, "txtInvestorNumber")
        Me.txtInvestorNumber.Name = "txtInvestorNumber"
        Me.txtInvestorNumber.UseAppStyling = False
        'cbSymbols
        Me.cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance46.BackColor = System.Drawing.Color.White
        Appearance46.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.Appearance = Appearance46
        Me.cbSymbols.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance47.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance47.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance47.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonAppearance = Appearance47
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003ToolbarButton
        Appearance48.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Appearance = Appearance48
        Appearance49.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance49.FontData.BoldAsString = resources.GetString("resource.BoldAsString16")
        Appearance49.FontData.Name = resources.GetString("resource.Name")
        Appearance49.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance49.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance49, "Appearance37")
        Me.cbSymbols.DisplayLayout.CaptionAppearance = Appearance49
        Appearance50.FontData.BoldAsString = resources.GetString("resource.BoldAsString17")
        Appearance50.FontData.Name = resources.GetString("resource.Name1")
        Appearance50.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        Appearance50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance50.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance50.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.GroupByBox.Appearance = Appearance50
        Me.cbSymbols.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003ToolbarButton
        Appearance51.BackColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.CardAreaAppearance = Appearance51
        Appearance52.BorderColor = System.Drawing.Color.Transparent
        Appearance52.FontData.BoldAsString = resources.GetString("resource.BoldAsString18")
        Appearance52.FontData.Name = resources.GetString("resource.Name2")
        Me.cbSymbols.DisplayLayout.Override.CellAppearance = Appearance52
        Appearance53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance53.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance53.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.CellButtonAppearance = Appearance53
        Appearance54.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.cbSymbols.DisplayLayout.Override.FilterCellAppearance = Appearance54
        Appearance55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance55.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.cbSymbols.DisplayLayout.Override.FilterClearButtonAppearance = Appearance55
        Appearance56.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance56.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols.DisplayLayout.Override.FilterRowPromptAppearance = Appearance56
        Appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance57.FontData.BoldAsString = resources.GetString("resource.BoldAsString19")
        Appearance57.FontData.Name = resources.GetString("resource.Name3")
        Appearance57.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        Appearance57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance57.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        resources.ApplyResources(Appearance57, "Appearance45")
        Appearance57.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
        Me.cbSymbols.DisplayLayout.Override.HeaderAppearance = Appearance57
        Me.cbSymbols.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance58.BorderColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.RowAppearance = Appearance58
        Me.cbSymbols.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.SiblingRowsOnly
        Appearance59.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Override.RowSelectorAppearance = Appearance59
        Appearance60.BorderColor = System.Drawing.Color.Transparent
        Appearance60.ForeColor = System.Drawing.Color.Black
        Me.cbSymbols.DisplayLayout.Override.SelectedCellAppearance = Appearance60
        Appearance61.BorderColor = System.Drawing.Color.Transparent
        Appearance61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance61.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance61.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.SelectedRowAppearance = Appearance61
        Appearance62.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance62.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.Appearance = Appearance62
        Appearance63.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook1.AppearanceHorizontal = Appearance63
        Appearance64.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance64.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.AppearanceVertical = Appearance64
        Appearance65.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance65
        Appearance66.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance66.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.TrackAppearanceVertical = Appearance66
        Me.cbSymbols.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.cbSymbols.DisplayMember = "Symbol"
        Me.cbSymbols.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Binary
        resources.ApplyResources(Me.cbSymbols, "cbSymbols")
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.UseAppStyling = False
        Me.cbSymbols.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        'Combo1
        Me.Combo1.FormattingEnabled = True
        resources.ApplyResources(Me.Combo1, "Combo1")
        Me.Combo1.Name = "Combo1"
        'cmdRefresh
        resources.ApplyResources(Me.cmdRefresh, "cmdRefresh")
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.UseAppStyling = False
        'LBLMKT
        resources.ApplyResources(Me.LBLMKT, "LBLMKT")
        Me.LBLMKT.Name = "LBLMKT"
        'lblEnddate
        Me.lblEnddate.DateButtons.Add(DateButton1)
        resources.ApplyResources(Me.lblEnddate, "lblEnddate")
        Me.lblEnddate.Name = "lblEnddate"
        Me.lblEnddate.NonAutoSizeHeight = 21
        Me.lblEnddate.Value = New Date(2011, 6, 26, 0, 0, 0, 0)
        'lblStartDate
        Me.lblStartDate.CalendarInfo = Me.UltraCalendarInfo1
        Me.lblStartDate.DateButtons.Add(DateButton2)
        resources.ApplyResources(Me.lblStartDate, "lblStartDate")
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.NonAutoSizeHeight = 21
        Me.lblStartDate.Value = New Date(2011, 6, 26, 0, 0, 0, 0)
        'UltraCalendarInfo1
        Me.UltraCalendarInfo1.DataBindingsForAppointments.BindingContextControl = Me
        Me.UltraCalendarInfo1.DataBindingsForOwners.BindingContextControl = Me
        Me.UltraCalendarInfo1.FirstDayOfWeek = Infragistics.Win.UltraWinSchedule.FirstDayOfWeek.Default
        Me.UltraCalendarInfo1.SaveSettingsCategories = CType((((Infragistics.Win.UltraWinSchedule.CalendarInfoCategories.Appointment Or Infragistics.Win.UltraWinSchedule.CalendarInfoCategories.Owner) _
            Or Infragistics.Win.UltraWinSchedule.CalendarInfoCategories.ResourceCalendar) _
            Or Infragistics.Win.UltraWinSchedule.CalendarInfoCategories.View), Infragistics.Win.UltraWinSchedule.CalendarInfoCategories)
        'cmdCancelAll
        resources.ApplyResources(Me.cmdCancelAll, "cmdCancelAll")
        Me.cmdCancelAll.Name = "cmdCancelAll"
        Me.cmdCancelAll.UseAppStyling = False
        'cmdSelectAll
        resources.ApplyResources(Me.cmdSelectAll, "cmdSelectAll")
        Me.cmdSelectAll.Name = "cmdSelectAll"
        'chkSuspended
        Me.chkSuspended.BackColor = System.Drawing.Color.Transparent
        Me.chkSuspended.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSuspended.Checked = True
        Me.chkSuspended.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSuspended, "chkSuspended")
        Me.chkSuspended.Name = "chkSuspended"
        Me.chkSuspended.UseAppStyling = False
        'chkCompleted
        Me.chkCompleted.BackColor = System.Drawing.Color.Transparent
        Me.chkCompleted.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkCompleted.Checked = True
        Me.chkCompleted.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkCompleted, "chkCompleted")
        Me.chkCompleted.Name = "chkCompleted"
        Me.chkCompleted.UseAppStyling = False
        'chkExpired
        Me.chkExpired.BackColor = System.Drawing.Color.Transparent
        Me.chkExpired.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkExpired.Checked = True
        Me.chkExpired.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkExpired, "chkExpired")
        Me.chkExpired.Name = "chkExpired"
        Me.chkExpired.UseAppStyling = False
        'chkCancelled
        Me.chkCancelled.BackColor = System.Drawing.Color.Transparent
        Me.chkCancelled.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkCancelled.Checked = True
        Me.chkCancelled.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkCancelled, "chkCancelled")
        Me.chkCancelled.Name = "chkCancelled"
        Me.chkCancelled.UseAppStyling = False
        'chkRejected
        Me.chkRejected.BackColor = System.Drawing.Color.Transparent
        Me.chkRejected.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkRejected.Checked = True
        Me.chkRejected.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkRejected, "chkRejected")
        Me.chkRejected.Name = "chkRejected"
        Me.chkRejected.UseAppStyling = False
        'chkAllPending
        Me.chkAllPending.BackColor = System.Drawing.Color.Transparent
        Me.chkAllPending.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkAllPending.Checked = True
        Me.chkAllPending.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkAllPending, "chkAllPending")
        Me.chkAllPending.Name = "chkAllPending"
        Me.chkAllPending.UseAppStyling = False
        'combPlacedBy
        Me.combPlacedBy.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.combPlacedBy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.combPlacedBy.FormattingEnabled = True
        resources.ApplyResources(Me.combPlacedBy, "combPlacedBy")
        Me.combPlacedBy.Name = "combPlacedBy"
        'UltraLabel8
        Appearance67.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Appearance = Appearance67
        resources.ApplyResources(Me.UltraLabel8, "UltraLabel8")
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.UseAppStyling = False
        'combSymbol
        Me.combSymbol.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.combSymbol.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.combSymbol.FormattingEnabled = True
        resources.ApplyResources(Me.combSymbol, "combSymbol")
        Me.combSymbol.Name = "combSymbol"
        'UltraLabel7
        Appearance68.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Appearance = Appearance68
        resources.ApplyResources(Me.UltraLabel7, "UltraLabel7")
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.UseAppStyling = False
        'UltraLabel6
        Appearance69.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Appearance = Appearance69
        resources.ApplyResources(Me.UltraLabel6, "UltraLabel6")
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.UseAppStyling = False
        'combMarket
        Me.combMarket.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.combMarket.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.combMarket.FormattingEnabled = True
        resources.ApplyResources(Me.combMarket, "combMarket")
        Me.combMarket.Name = "combMarket"
        'UltraLabel5
        Appearance70.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Appearance = Appearance70
        resources.ApplyResources(Me.UltraLabel5, "UltraLabel5")
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.UseAppStyling = False
        'cboGroupID
        Me.cboGroupID.FormattingEnabled = True
        resources.ApplyResources(Me.cboGroupID, "cboGroupID")
        Me.cboGroupID.Name = "cboGroupID"
        'txtOrderID
        resources.ApplyResources(Me.txtOrderID, "txtOrderID")
        Me.txtOrderID.Name = "txtOrderID"
        Me.txtOrderID.UseAppStyling = False
        'UltraLabel4
        Appearance71.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Appearance = Appearance71
        resources.ApplyResources(Me.UltraLabel4, "UltraLabel4")
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.UseAppStyling = False
        'UltraLabel3
        resources.ApplyResources(Me.UltraLabel3, "UltraLabel3")
        Me.UltraLabel3.Name = "UltraLabel3"
        'UltraLabel2
        Appearance72.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Appearance = Appearance72
        resources.ApplyResources(Me.UltraLabel2, "UltraLabel2")
        Me.UltraLabel2.Name = "UltraLabel2"
        'UltraLabel1
        Appearance73.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Appearance = Appearance73
        resources.ApplyResources(Me.UltraLabel1, "UltraLabel1")
        Me.UltraLabel1.Name = "UltraLabel1"
        'ShapeContainer1
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.OvalShape1, Me.ShapeDot})
        Me.ShapeContainer1.TabStop = False
        'OvalShape1
        resources.ApplyResources(Me.OvalShape1, "OvalShape1")
        Me.OvalShape1.Name = "OvalShape1"
        'ShapeDot
        Me.ShapeDot.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.ShapeDot, "ShapeDot")
        Me.ShapeDot.Name = "ShapeDot"
        'Check1
        Me.Check1.BackColor = System.Drawing.Color.Transparent
        Me.Check1.BackColorInternal = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Check1, "Check1")
        Me.Check1.Name = "Check1"
        'DsObjectsBindingSource
        Me.DsObjectsBindingSource.DataSource = Me.DsObjects
        Me.DsObjectsBindingSource.Position = 0
        'DsObjects
        Me.DsObjects.DataSetName = "DsObjects"
        Me.DsObjects.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        'Timer1
        Me.Timer1.Interval = 2000
        'ContextMenuStrip1
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CancelOrderToolStripMenuItem, Me.ToolStripMenuItem1, Me.ResToolStripMenuItem, Me.ToolStripMenuItem2, Me.OrderHToolStripMenuItem, Me.ToolStripMenuItem3, Me.Mnususpend, Me.ToolStripMenuItem6, Me.ModifyOrderToolStripMenuItem, Me.ToolStripMenuItem4, Me.OrderRejectionResonToolStripMenuItem, Me.ToolStripMenuItem5, Me.tlpop, Me.ToolStripSeparator1, Me.UserNameToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        'CancelOrderToolStripMenuItem
        Me.CancelOrderToolStripMenuItem.Name = "CancelOrderToolStripMenuItem"
        resources.ApplyResources(Me.CancelOrderToolStripMenuItem, "CancelOrderToolStripMenuItem")
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        'ResToolStripMenuItem
        Me.ResToolStripMenuItem.Name = "ResToolStripMenuItem"
        resources.ApplyResources(Me.ResToolStripMenuItem, "ResToolStripMenuItem")
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        'OrderHToolStripMenuItem
        Me.OrderHToolStripMenuItem.Name = "OrderHToolStripMenuItem"
        resources.ApplyResources(Me.OrderHToolStripMenuItem, "OrderHToolStripMenuItem")
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        'Mnususpend
        Me.Mnususpend.Name = "Mnususpend"
        resources.ApplyResources(Me.Mnususpend, "Mnususpend")
        'ToolStripMenuItem6
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        'ModifyOrderToolStripMenuItem
        Me.ModifyOrderToolStripMenuItem.Name = "ModifyOrderToolStripMenuItem"
        resources.ApplyResources(Me.ModifyOrderToolStripMenuItem, "ModifyOrderToolStripMenuItem")
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        'OrderRejectionResonToolStripMenuItem
        Me.OrderRejectionResonToolStripMenuItem.Name = "OrderRejectionResonToolStripMenuItem"
        resources.ApplyResources(Me.OrderRejectionResonToolStripMenuItem, "OrderRejectionResonToolStripMenuItem")
        'ToolStripMenuItem5
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        'tlpop
        Me.tlpop.Name = "tlpop"
        resources.ApplyResources(Me.tlpop, "tlpop")
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        'UserNameToolStripMenuItem
        Me.UserNameToolStripMenuItem.Name = "UserNameToolStripMenuItem"
        resources.ApplyResources(Me.UserNameToolStripMenuItem, "UserNameToolStripMenuItem")
        'DsTickerDataBindingSource
        Me.DsTickerDataBindingSource.DataSource = Me.DsTickerData
        Me.DsTickerDataBindingSource.Position = 0
        'DsTickerData
        Me.DsTickerData.DataSetName = "DsTickerData"
        Me.DsTickerData.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        'BindingSource1
        Me.BindingSource1.DataMember = "DtTickers"
        Me.BindingSource1.DataSource = Me.DsTickerData
        'BindingSource2
        Me.BindingSource2.DataSource = GetType(ZalriVio.Orders)
        'frmManageOrdr2009
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmManageOrdr2009"
        Me.Panel1.ResumeLayout(False)
        CType(Me.iGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.PerformLayout()
        CType(Me.txtInvestorNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DsTickerDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsTickerData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
