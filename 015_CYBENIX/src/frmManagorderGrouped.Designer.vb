Namespace CYBENIX
Partial Class frmManagorderGrouped
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManagorderGrouped))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Chk")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Date")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Inv#")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderID")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Type")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance1 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Buy", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "شراء", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Sell", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "بيع", False, GetType(String))}, New Infragistics.Win.Appearance() {Appearance7, Appearance8, Appearance9, Appearance10})
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Mkt")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Orign")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MktOrdID")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MktTicket")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrdType")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerID")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerSerial")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BuySell")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullName")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubUserID")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("wait")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Avg")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("qty")
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Custodian")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance2 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "100", True, GetType(String))}, New Infragistics.Win.Appearance() {Appearance29})
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Remaining")
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullQty")
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Filled")
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Band 1")
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 1", 0)
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderExt")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Quantity", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn29 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn30 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance3 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Active", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "فعّال", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Pending", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "قيد التنفيذ", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "ملغى", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Cancelled", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "مرفوض", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Rejected", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Completed", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "منجز", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "انتهت مدته", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Expired", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Partially Filled", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "منجز جزئيا", False, GetType(String))}, New Infragistics.Win.Appearance() {Appearance42, Appearance43, Appearance44, Appearance45, Appearance46, Appearance47, Appearance48, Appearance49, Appearance50, Appearance51, Appearance52, Appearance53, Appearance54, Appearance55})
        Dim UltraGridColumn31 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Cancellable")
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn32 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Resumittable")
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn33 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("EditHistory")
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn34 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Rejected")
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn35 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Suspendable")
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn36 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Filled")
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn37 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Date")
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn38 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MktTicket")
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn39 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("limit")
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim UltraDataBand1 As Infragistics.Win.UltraWinDataSource.UltraDataBand = New Infragistics.Win.UltraWinDataSource.UltraDataBand("Band 1")
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderExt")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Quantity")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Price")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Cancellable")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Resumittable")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("EditHistory")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Rejected")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Suspendable")
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Filled")
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTicket")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("limit")
        Dim UltraDataColumn14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Chk")
        Dim UltraDataColumn15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim UltraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv#")
        Dim UltraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderID")
        Dim UltraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Type")
        Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Symbol")
        Dim UltraDataColumn20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Mkt")
        Dim UltraDataColumn21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign")
        Dim UltraDataColumn22 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktOrdID")
        Dim UltraDataColumn23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTicket")
        Dim UltraDataColumn24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrdType")
        Dim UltraDataColumn25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerID")
        Dim UltraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerSerial")
        Dim UltraDataColumn27 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BuySell")
        Dim UltraDataColumn28 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FullName")
        Dim UltraDataColumn29 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SubUserID")
        Dim UltraDataColumn30 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("wait")
        Dim UltraDataColumn31 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim UltraDataColumn32 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Avg")
        Dim UltraDataColumn33 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("qty")
        Dim UltraDataColumn34 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Custodian")
        Dim UltraDataColumn35 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Price")
        Dim UltraDataColumn36 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Remaining")
        Dim UltraDataColumn37 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FullQty")
        Dim UltraDataColumn38 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Filled")
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim DateButton3 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton4 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance120 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance122 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance124 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.IgroupMaster = New CYBENIX.Igroup()
        Me.iGridgrouped_old = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraCalcManagerGrouped = New Infragistics.Win.UltraWinCalcManager.UltraCalcManager(Me.components)
        Me.UltraDataGrouped = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraExpandableGroupBox1 = New Infragistics.Win.Misc.UltraExpandableGroupBox()
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel()
        Me.BtnGetRejected = New Infragistics.Win.Misc.UltraButton()
        Me.BtnReleaseBasketOrders = New Infragistics.Win.Misc.UltraButton()
        Me.ChkActive = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkAllPending = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.ChkPF = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton()
        Me.combMarket = New System.Windows.Forms.ComboBox()
        Me.txtOrderID = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.chkSuspended = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkCompleted = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkExpired = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkIsModified = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkIsBasket = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.btnMngBasket = New Infragistics.Win.Misc.UltraButton()
        Me.PicExportPdf = New System.Windows.Forms.PictureBox()
        Me.PicExportExcel = New System.Windows.Forms.PictureBox()
        Me.lblCust = New Infragistics.Win.Misc.UltraLabel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdTopdf = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton()
        Me.cmdRefresh = New Infragistics.Win.Misc.UltraButton()
        Me.cmdCancelAll = New Infragistics.Win.Misc.UltraButton()
        Me.chkSell = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkBuy = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.checkScroll = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.combPlacedBy = New System.Windows.Forms.ComboBox()
        Me.cbSymbols = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtInvestorNumber = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblPlaced = New Infragistics.Win.Misc.UltraLabel()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.lblEnddate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.lblStartDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.UltraCalendarInfo1 = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.btnModifySelected = New Infragistics.Win.Misc.UltraButton()
        Me.chkCancelled = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkRejected = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.combSymbol = New System.Windows.Forms.ComboBox()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.cboGroupID = New System.Windows.Forms.ComboBox()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.OvalShape1 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.ShapeDot = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Check1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.LBLMKT = New System.Windows.Forms.Label()
        Me.DsObjectsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsObjects = New CYBENIX.DsObjects()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.UltraGridDocumentExporter1 = New Infragistics.Win.UltraWinGrid.DocumentExport.UltraGridDocumentExporter(Me.components)
        Me.UltraGridPrintDocument1 = New Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.DsTickerDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsTickerData = New CYBENIX.DsTickerData()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.iGridgrouped_old, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraCalcManagerGrouped, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataGrouped, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraExpandableGroupBox1.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        CType(Me.ChkActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAllPending, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkPF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSuspended, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCompleted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkExpired, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsModified, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsBasket, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicExportPdf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicExportExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBuy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkScroll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvestorNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblEnddate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStartDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCancelled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkRejected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Check1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsTickerDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsTickerData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.IgroupMaster)
        Me.Panel1.Controls.Add(Me.iGridgrouped_old)
        Me.Panel1.Controls.Add(Me.UltraExpandableGroupBox1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'IgroupMaster
        '
        resources.ApplyResources(Me.IgroupMaster, "IgroupMaster")
        Me.IgroupMaster.Name = "IgroupMaster"
        '
        'iGridgrouped_old
        '
        Me.iGridgrouped_old.CalcManager = Me.UltraCalcManagerGrouped
        Me.iGridgrouped_old.DataSource = Me.UltraDataGrouped
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.iGridgrouped_old.DisplayLayout.Appearance = Appearance1
        UltraGridColumn1.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        resources.ApplyResources(Appearance2, "Appearance2")
        UltraGridColumn1.CellAppearance = Appearance2
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn1.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn1.Header.CheckBoxVisibility = Infragistics.Win.UltraWinGrid.HeaderCheckBoxVisibility.Always
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn1.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn1.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(25, 0)
        UltraGridColumn1.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn1.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn1.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        UltraGridColumn1.Width = 25
        UltraGridColumn2.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn2.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance3, "Appearance3")
        UltraGridColumn2.CellAppearance = Appearance3
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn2.DefaultCellValue = "01/01/0001 12:00:00 م"
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn2.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn2.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(117, 0)
        UltraGridColumn2.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn2.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn2.Width = 120
        resources.ApplyResources(UltraGridColumn2, "UltraGridColumn41")
        UltraGridColumn2.ForceApplyResources = ""
        UltraGridColumn3.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance4, "Appearance4")
        UltraGridColumn3.CellAppearance = Appearance4
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn3.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn3.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn3.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(73, 0)
        UltraGridColumn3.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn3.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn3.Width = 80
        resources.ApplyResources(UltraGridColumn3.Header, "UltraGridColumn42.Header")
        UltraGridColumn3.ForceApplyResources = "Header"
        UltraGridColumn4.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn4.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance5, "Appearance5")
        UltraGridColumn4.CellAppearance = Appearance5
        UltraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn4.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.RowLayoutColumnInfo.OriginX = 8
        UltraGridColumn4.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn4.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(65, 0)
        UltraGridColumn4.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn4.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn4.Width = 60
        UltraGridColumn5.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance6, "Appearance6")
        UltraGridColumn5.CellAppearance = Appearance6
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn5.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.RowLayoutColumnInfo.OriginX = 10
        UltraGridColumn5.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn5.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(44, 0)
        UltraGridColumn5.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn5.RowLayoutColumnInfo.SpanY = 2
        Appearance7.BackColor = System.Drawing.Color.Green
        Appearance7.BackColor2 = System.Drawing.Color.Transparent
        Appearance7.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance7.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance8.BackColor = System.Drawing.Color.Green
        Appearance8.BackColor2 = System.Drawing.Color.Transparent
        Appearance8.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance8.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        Appearance9.BackColor = System.Drawing.Color.Red
        Appearance9.BackColor2 = System.Drawing.Color.Transparent
        Appearance9.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance9.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        Appearance10.BackColor = System.Drawing.Color.Red
        Appearance10.BackColor2 = System.Drawing.Color.Transparent
        Appearance10.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance10.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        UltraGridColumn5.ValueBasedAppearance = ConditionValueAppearance1
        UltraGridColumn5.Width = 40
        UltraGridColumn6.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn6.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance11, "Appearance11")
        UltraGridColumn6.CellAppearance = Appearance11
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn6.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.RowLayoutColumnInfo.OriginX = 12
        UltraGridColumn6.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn6.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(59, 0)
        UltraGridColumn6.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn6.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn6.Width = 70
        UltraGridColumn7.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn7.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance12, "Appearance12")
        UltraGridColumn7.CellAppearance = Appearance12
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn7.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn7.Header.Editor = Nothing
        UltraGridColumn7.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn7.RowLayoutColumnInfo.OriginX = 24
        UltraGridColumn7.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn7.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn7.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn7.Width = 58
        UltraGridColumn8.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance13, "Appearance13")
        UltraGridColumn8.CellAppearance = Appearance13
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn8.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn8.Header.Editor = Nothing
        UltraGridColumn8.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn8.Header.VisiblePosition = 7
        UltraGridColumn8.RowLayoutColumnInfo.OriginX = 26
        UltraGridColumn8.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn8.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn8.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn8.Width = 53
        UltraGridColumn9.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn9.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn9.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance14, "Appearance14")
        UltraGridColumn9.CellAppearance = Appearance14
        UltraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn9.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn9.Header.Editor = Nothing
        UltraGridColumn9.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn9.Header.VisiblePosition = 8
        UltraGridColumn9.RowLayoutColumnInfo.OriginX = 28
        UltraGridColumn9.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn9.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(76, 0)
        UltraGridColumn9.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn9.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn9.Width = 100
        UltraGridColumn10.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn10.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn10.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance15, "Appearance15")
        UltraGridColumn10.CellAppearance = Appearance15
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn10.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn10.Header.VisiblePosition = 9
        UltraGridColumn10.Hidden = True
        UltraGridColumn10.RowLayoutColumnInfo.OriginX = 26
        UltraGridColumn10.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn10.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(90, 0)
        UltraGridColumn10.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn10.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn10.Width = 100
        UltraGridColumn11.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn11.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance16, "Appearance16")
        UltraGridColumn11.CellAppearance = Appearance16
        UltraGridColumn11.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn11.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn11.Header.Editor = Nothing
        UltraGridColumn11.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn11.Header.VisiblePosition = 10
        UltraGridColumn11.Hidden = True
        UltraGridColumn11.Width = 55
        UltraGridColumn12.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn12.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance17, "Appearance17")
        UltraGridColumn12.CellAppearance = Appearance17
        UltraGridColumn12.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn12.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn12.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn12.Header.Editor = Nothing
        UltraGridColumn12.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn12.Header.VisiblePosition = 11
        UltraGridColumn12.Hidden = True
        UltraGridColumn13.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn13.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn13.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance18, "Appearance18")
        UltraGridColumn13.CellAppearance = Appearance18
        UltraGridColumn13.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn13.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn13.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn13.Header.Editor = Nothing
        UltraGridColumn13.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn13.Header.VisiblePosition = 12
        UltraGridColumn13.Hidden = True
        UltraGridColumn14.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn14.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn14.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance19, "Appearance19")
        UltraGridColumn14.CellAppearance = Appearance19
        UltraGridColumn14.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn14.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn14.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn14.Header.VisiblePosition = 13
        UltraGridColumn14.Hidden = True
        UltraGridColumn15.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn15.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn15.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance20, "Appearance20")
        UltraGridColumn15.CellAppearance = Appearance20
        UltraGridColumn15.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn15.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn15.Header.Editor = Nothing
        UltraGridColumn15.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn15.Header.VisiblePosition = 14
        UltraGridColumn15.Hidden = True
        UltraGridColumn16.AllowGroupBy = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn16.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn16.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance21, "Appearance21")
        UltraGridColumn16.CellAppearance = Appearance21
        UltraGridColumn16.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn16.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn16.Header.Editor = Nothing
        UltraGridColumn16.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn16.Header.VisiblePosition = 15
        UltraGridColumn16.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn16.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn16.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn16.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn16.Width = 65
        UltraGridColumn17.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn17.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.VisiblePosition = 16
        UltraGridColumn17.Hidden = True
        UltraGridColumn17.RowLayoutColumnInfo.OriginX = 24
        UltraGridColumn17.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn17.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn17.RowLayoutColumnInfo.SpanY = 2
        resources.ApplyResources(Appearance22, "Appearance22")
        UltraGridColumn18.CellAppearance = Appearance22
        UltraGridColumn18.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance23, "Appearance23")
        UltraGridColumn18.Header.Appearance = Appearance23
        UltraGridColumn18.Header.Editor = Nothing
        UltraGridColumn18.Header.VisiblePosition = 17
        UltraGridColumn18.RowLayoutColumnInfo.OriginX = 32
        UltraGridColumn18.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn18.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(76, 0)
        UltraGridColumn18.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn18.RowLayoutColumnInfo.SpanY = 2
        resources.ApplyResources(Appearance24, "Appearance24")
        UltraGridColumn19.CellAppearance = Appearance24
        UltraGridColumn19.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance25, "Appearance25")
        UltraGridColumn19.Header.Appearance = Appearance25
        UltraGridColumn19.Header.Editor = Nothing
        UltraGridColumn19.Header.VisiblePosition = 18
        UltraGridColumn19.RowLayoutColumnInfo.OriginX = 22
        UltraGridColumn19.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn19.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(63, 0)
        UltraGridColumn19.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn19.RowLayoutColumnInfo.SpanY = 2
        resources.ApplyResources(UltraGridColumn19.Header, "UltraGridColumn58.Header")
        resources.ApplyResources(UltraGridColumn19, "UltraGridColumn58")
        UltraGridColumn19.ForceApplyResources = "Header|"
        UltraGridColumn20.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn20.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn20.Header.Editor = Nothing
        UltraGridColumn20.Header.VisiblePosition = 19
        UltraGridColumn20.Hidden = True
        UltraGridColumn20.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn20.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn20.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(56, 0)
        UltraGridColumn20.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn20.RowLayoutColumnInfo.SpanY = 2
        resources.ApplyResources(Appearance26, "Appearance26")
        UltraGridColumn21.CellAppearance = Appearance26
        UltraGridColumn21.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance27, "Appearance27")
        UltraGridColumn21.Header.Appearance = Appearance27
        UltraGridColumn21.Header.Editor = Nothing
        UltraGridColumn21.Header.VisiblePosition = 20
        UltraGridColumn21.RowLayoutColumnInfo.OriginX = 30
        UltraGridColumn21.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn21.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(79, 0)
        UltraGridColumn21.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn21.RowLayoutColumnInfo.SpanY = 2
        resources.ApplyResources(UltraGridColumn21, "UltraGridColumn60")
        UltraGridColumn21.ForceApplyResources = ""
        UltraGridColumn22.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance28, "Appearance28")
        UltraGridColumn22.CellAppearance = Appearance28
        UltraGridColumn22.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn22.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn22.Header.Editor = Nothing
        UltraGridColumn22.Header.VisiblePosition = 21
        UltraGridColumn22.RowLayoutColumnInfo.OriginX = 20
        UltraGridColumn22.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn22.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(72, 0)
        UltraGridColumn22.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn22.RowLayoutColumnInfo.SpanY = 2
        Appearance29.BackColor = System.Drawing.Color.Transparent
        Appearance29.FontData.BoldAsString = resources.GetString("resource.BoldAsString4")
        Appearance29.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance29.ForeColor = System.Drawing.Color.Transparent
        UltraGridColumn22.ValueBasedAppearance = ConditionValueAppearance2
        resources.ApplyResources(UltraGridColumn22, "UltraGridColumn61")
        resources.ApplyResources(UltraGridColumn22.Header, "UltraGridColumn61.Header")
        UltraGridColumn22.ForceApplyResources = "|Header"
        resources.ApplyResources(Appearance30, "Appearance30")
        UltraGridColumn23.CellAppearance = Appearance30
        UltraGridColumn23.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn23.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        resources.ApplyResources(Appearance31, "Appearance31")
        UltraGridColumn23.Header.Appearance = Appearance31
        UltraGridColumn23.Header.Editor = Nothing
        UltraGridColumn23.Header.VisiblePosition = 22
        UltraGridColumn23.RowLayoutColumnInfo.OriginX = 14
        UltraGridColumn23.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn23.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(64, 0)
        UltraGridColumn23.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn23.RowLayoutColumnInfo.SpanY = 2
        resources.ApplyResources(UltraGridColumn23, "UltraGridColumn62")
        UltraGridColumn23.ForceApplyResources = ""
        resources.ApplyResources(Appearance32, "Appearance32")
        UltraGridColumn24.CellAppearance = Appearance32
        UltraGridColumn24.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn24.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn24.Header.Editor = Nothing
        UltraGridColumn24.Header.VisiblePosition = 24
        UltraGridColumn24.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn24.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn24.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn24.RowLayoutColumnInfo.SpanY = 2
        resources.ApplyResources(UltraGridColumn24, "UltraGridColumn63")
        UltraGridColumn24.ForceApplyResources = ""
        resources.ApplyResources(Appearance33, "Appearance33")
        UltraGridColumn25.CellAppearance = Appearance33
        UltraGridColumn25.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn25.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn25.Header.Editor = Nothing
        UltraGridColumn25.Header.VisiblePosition = 23
        UltraGridColumn25.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn25.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn25.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn25.RowLayoutColumnInfo.SpanY = 2
        resources.ApplyResources(UltraGridColumn25, "UltraGridColumn64")
        UltraGridColumn25.ForceApplyResources = ""
        UltraGridColumn26.Header.Editor = Nothing
        UltraGridColumn26.Header.VisiblePosition = 25
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18, UltraGridColumn19, UltraGridColumn20, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn24, UltraGridColumn25, UltraGridColumn26})
        UltraGridBand1.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        resources.ApplyResources(Appearance34, "Appearance34")
        UltraGridColumn27.CellAppearance = Appearance34
        UltraGridColumn27.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance35, "Appearance35")
        UltraGridColumn27.Header.Appearance = Appearance35
        UltraGridColumn27.Header.Editor = Nothing
        UltraGridColumn27.Header.VisiblePosition = 0
        UltraGridColumn27.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn27.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn27.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(93, 0)
        UltraGridColumn27.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn27.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn27.Width = 214
        resources.ApplyResources(Appearance36, "Appearance36")
        UltraGridColumn28.CellAppearance = Appearance36
        UltraGridColumn28.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance37, "Appearance37")
        UltraGridColumn28.Header.Appearance = Appearance37
        UltraGridColumn28.Header.Editor = Nothing
        UltraGridColumn28.Header.VisiblePosition = 1
        UltraGridColumn28.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn28.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn28.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(108, 0)
        UltraGridColumn28.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn28.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn28.Width = 123
        resources.ApplyResources(UltraGridColumn28, "UltraGridColumn67")
        UltraGridColumn28.ForceApplyResources = ""
        resources.ApplyResources(Appearance38, "Appearance38")
        UltraGridColumn29.CellAppearance = Appearance38
        UltraGridColumn29.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance39, "Appearance39")
        UltraGridColumn29.Header.Appearance = Appearance39
        UltraGridColumn29.Header.Editor = Nothing
        UltraGridColumn29.Header.VisiblePosition = 2
        UltraGridColumn29.RowLayoutColumnInfo.OriginX = 8
        UltraGridColumn29.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn29.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(155, 0)
        UltraGridColumn29.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn29.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn29.Width = 352
        resources.ApplyResources(Appearance40, "Appearance40")
        UltraGridColumn30.CellAppearance = Appearance40
        UltraGridColumn30.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance41, "Appearance41")
        UltraGridColumn30.Header.Appearance = Appearance41
        UltraGridColumn30.Header.Editor = Nothing
        UltraGridColumn30.Header.VisiblePosition = 3
        UltraGridColumn30.RowLayoutColumnInfo.OriginX = 12
        UltraGridColumn30.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn30.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(187, 0)
        UltraGridColumn30.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn30.RowLayoutColumnInfo.SpanY = 2
        Appearance42.BackColor = System.Drawing.Color.Blue
        Appearance42.BackColor2 = System.Drawing.Color.Transparent
        Appearance42.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance42.FontData.BoldAsString = resources.GetString("resource.BoldAsString5")
        Appearance43.BackColor = System.Drawing.Color.Blue
        Appearance43.BackColor2 = System.Drawing.Color.Transparent
        Appearance43.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance43.FontData.BoldAsString = resources.GetString("resource.BoldAsString6")
        Appearance44.BackColor = System.Drawing.Color.Blue
        Appearance44.BackColor2 = System.Drawing.Color.Transparent
        Appearance44.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance44.FontData.BoldAsString = resources.GetString("resource.BoldAsString7")
        Appearance45.BackColor = System.Drawing.Color.Blue
        Appearance45.BackColor2 = System.Drawing.Color.Transparent
        Appearance45.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance45.FontData.BoldAsString = resources.GetString("resource.BoldAsString8")
        Appearance46.BackColor = System.Drawing.Color.Red
        Appearance46.BackColor2 = System.Drawing.Color.Transparent
        Appearance46.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance46.FontData.BoldAsString = resources.GetString("resource.BoldAsString9")
        Appearance47.BackColor = System.Drawing.Color.Red
        Appearance47.BackColor2 = System.Drawing.Color.Transparent
        Appearance47.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance47.FontData.BoldAsString = resources.GetString("resource.BoldAsString10")
        Appearance48.BackColor = System.Drawing.Color.Red
        Appearance48.BackColor2 = System.Drawing.Color.Transparent
        Appearance48.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance48.FontData.BoldAsString = resources.GetString("resource.BoldAsString11")
        Appearance49.BackColor = System.Drawing.Color.Red
        Appearance49.BackColor2 = System.Drawing.Color.Transparent
        Appearance49.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance49.FontData.BoldAsString = resources.GetString("resource.BoldAsString12")
        Appearance50.BackColor = System.Drawing.Color.Green
        Appearance50.BackColor2 = System.Drawing.Color.Transparent
        Appearance50.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance50.FontData.BoldAsString = resources.GetString("resource.BoldAsString13")
        Appearance51.BackColor = System.Drawing.Color.Green
        Appearance51.BackColor2 = System.Drawing.Color.Transparent
        Appearance51.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance51.FontData.BoldAsString = resources.GetString("resource.BoldAsString14")
        Appearance52.BackColor = System.Drawing.Color.Red
        Appearance52.BackColor2 = System.Drawing.Color.Transparent
        Appearance52.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance52.FontData.BoldAsString = resources.GetString("resource.BoldAsString15")
        Appearance53.BackColor = System.Drawing.Color.Red
        Appearance53.BackColor2 = System.Drawing.Color.Transparent
        Appearance53.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance53.FontData.BoldAsString = resources.GetString("resource.BoldAsString16")
        Appearance54.BackColor = System.Drawing.Color.Violet
        Appearance54.BackColor2 = System.Drawing.Color.Transparent
        Appearance54.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance54.FontData.BoldAsString = resources.GetString("resource.BoldAsString17")
        Appearance55.BackColor = System.Drawing.Color.Violet
        Appearance55.BackColor2 = System.Drawing.Color.Transparent
        Appearance55.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance55.FontData.BoldAsString = resources.GetString("resource.BoldAsString18")
        UltraGridColumn30.ValueBasedAppearance = ConditionValueAppearance3
        UltraGridColumn30.Width = 379
        resources.ApplyResources(Appearance56, "Appearance56")
        UltraGridColumn31.CellAppearance = Appearance56
        UltraGridColumn31.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance57, "Appearance57")
        UltraGridColumn31.Header.Appearance = Appearance57
        UltraGridColumn31.Header.Editor = Nothing
        UltraGridColumn31.Header.VisiblePosition = 4
        UltraGridColumn31.Hidden = True
        UltraGridColumn31.Width = 108
        resources.ApplyResources(Appearance58, "Appearance58")
        UltraGridColumn32.CellAppearance = Appearance58
        UltraGridColumn32.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance59, "Appearance59")
        UltraGridColumn32.Header.Appearance = Appearance59
        UltraGridColumn32.Header.Editor = Nothing
        UltraGridColumn32.Header.VisiblePosition = 5
        UltraGridColumn32.Hidden = True
        UltraGridColumn32.Width = 117
        resources.ApplyResources(Appearance60, "Appearance60")
        UltraGridColumn33.CellAppearance = Appearance60
        UltraGridColumn33.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance61, "Appearance61")
        UltraGridColumn33.Header.Appearance = Appearance61
        UltraGridColumn33.Header.Editor = Nothing
        UltraGridColumn33.Header.VisiblePosition = 6
        UltraGridColumn33.Hidden = True
        UltraGridColumn33.Width = 126
        resources.ApplyResources(Appearance62, "Appearance62")
        UltraGridColumn34.CellAppearance = Appearance62
        UltraGridColumn34.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance63, "Appearance63")
        UltraGridColumn34.Header.Appearance = Appearance63
        UltraGridColumn34.Header.Editor = Nothing
        UltraGridColumn34.Header.VisiblePosition = 7
        UltraGridColumn34.Hidden = True
        UltraGridColumn34.Width = 137
        resources.ApplyResources(Appearance64, "Appearance64")
        UltraGridColumn35.CellAppearance = Appearance64
        UltraGridColumn35.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance65, "Appearance65")
        UltraGridColumn35.Header.Appearance = Appearance65
        UltraGridColumn35.Header.Editor = Nothing
        UltraGridColumn35.Header.VisiblePosition = 8
        UltraGridColumn35.Hidden = True
        UltraGridColumn35.Width = 158
        resources.ApplyResources(Appearance66, "Appearance66")
        UltraGridColumn36.CellAppearance = Appearance66
        UltraGridColumn36.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance67, "Appearance67")
        UltraGridColumn36.Header.Appearance = Appearance67
        UltraGridColumn36.Header.Editor = Nothing
        UltraGridColumn36.Header.VisiblePosition = 9
        UltraGridColumn36.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn36.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn36.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn36.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn37.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        resources.ApplyResources(Appearance68, "Appearance68")
        UltraGridColumn37.CellAppearance = Appearance68
        UltraGridColumn37.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance69, "Appearance69")
        UltraGridColumn37.Header.Appearance = Appearance69
        UltraGridColumn37.Header.Editor = Nothing
        UltraGridColumn37.Header.VisiblePosition = 10
        UltraGridColumn37.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn37.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn37.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(181, 0)
        UltraGridColumn37.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn37.RowLayoutColumnInfo.SpanY = 2
        resources.ApplyResources(UltraGridColumn37, "UltraGridColumn76")
        UltraGridColumn37.ForceApplyResources = ""
        resources.ApplyResources(Appearance70, "Appearance70")
        UltraGridColumn38.CellAppearance = Appearance70
        UltraGridColumn38.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance71, "Appearance71")
        UltraGridColumn38.Header.Appearance = Appearance71
        UltraGridColumn38.Header.Editor = Nothing
        UltraGridColumn38.Header.VisiblePosition = 11
        UltraGridColumn38.RowLayoutColumnInfo.OriginX = 10
        UltraGridColumn38.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn38.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn38.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn39.Header.Editor = Nothing
        UltraGridColumn39.Header.VisiblePosition = 12
        UltraGridColumn39.Hidden = True
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn27, UltraGridColumn28, UltraGridColumn29, UltraGridColumn30, UltraGridColumn31, UltraGridColumn32, UltraGridColumn33, UltraGridColumn34, UltraGridColumn35, UltraGridColumn36, UltraGridColumn37, UltraGridColumn38, UltraGridColumn39})
        UltraGridBand2.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.iGridgrouped_old.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.iGridgrouped_old.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.iGridgrouped_old.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.iGridgrouped_old.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance72.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance72.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance72.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance72.BorderColor = System.Drawing.SystemColors.Window
        Me.iGridgrouped_old.DisplayLayout.GroupByBox.Appearance = Appearance72
        Appearance73.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGridgrouped_old.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance73
        Me.iGridgrouped_old.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance74.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance74.BackColor2 = System.Drawing.SystemColors.Control
        Appearance74.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance74.ForeColor = System.Drawing.SystemColors.GrayText
        Me.iGridgrouped_old.DisplayLayout.GroupByBox.PromptAppearance = Appearance74
        Me.iGridgrouped_old.DisplayLayout.MaxColScrollRegions = 1
        Me.iGridgrouped_old.DisplayLayout.MaxRowScrollRegions = 1
        Appearance75.BackColor = System.Drawing.SystemColors.Window
        Appearance75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.iGridgrouped_old.DisplayLayout.Override.ActiveCellAppearance = Appearance75
        Me.iGridgrouped_old.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGridgrouped_old.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        Me.iGridgrouped_old.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.iGridgrouped_old.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance76.BackColor = System.Drawing.SystemColors.Window
        Me.iGridgrouped_old.DisplayLayout.Override.CardAreaAppearance = Appearance76
        Appearance77.BorderColor = System.Drawing.Color.Silver
        Appearance77.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.iGridgrouped_old.DisplayLayout.Override.CellAppearance = Appearance77
        Me.iGridgrouped_old.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.iGridgrouped_old.DisplayLayout.Override.CellPadding = 0
        Appearance78.BackColor = System.Drawing.SystemColors.Control
        Appearance78.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance78.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance78.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance78.BorderColor = System.Drawing.SystemColors.Window
        Me.iGridgrouped_old.DisplayLayout.Override.GroupByRowAppearance = Appearance78
        Me.iGridgrouped_old.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.iGridgrouped_old.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance79.BackColor = System.Drawing.SystemColors.AppWorkspace
        Appearance79.BackColor2 = System.Drawing.Color.LightGray
        Appearance79.BackGradientStyle = CType(11, Infragistics.Win.GradientStyle)
        Me.iGridgrouped_old.DisplayLayout.Override.HotTrackRowAppearance = Appearance79
        Appearance80.BackColor = System.Drawing.Color.Lavender
        Me.iGridgrouped_old.DisplayLayout.Override.RowAlternateAppearance = Appearance80
        Appearance81.BackColor = System.Drawing.SystemColors.Window
        Appearance81.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance81.BorderColor = System.Drawing.Color.Silver
        Me.iGridgrouped_old.DisplayLayout.Override.RowAppearance = Appearance81
        Me.iGridgrouped_old.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGridgrouped_old.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.iGridgrouped_old.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.iGridgrouped_old.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.iGridgrouped_old.DisplayLayout.Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.None
        Appearance82.BackColor = System.Drawing.SystemColors.ControlLight
        Me.iGridgrouped_old.DisplayLayout.Override.TemplateAddRowAppearance = Appearance82
        Me.iGridgrouped_old.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Inset
        resources.ApplyResources(Me.iGridgrouped_old, "iGridgrouped_old")
        Me.iGridgrouped_old.Name = "iGridgrouped_old"
        Me.iGridgrouped_old.UseAppStyling = False
        '
        'UltraCalcManagerGrouped
        '
        Me.UltraCalcManagerGrouped.ContainingControl = Me
        '
        'UltraDataGrouped
        '
        UltraDataColumn2.DataType = GetType(Integer)
        UltraDataColumn10.DataType = GetType(Double)
        UltraDataBand1.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9, UltraDataColumn10, UltraDataColumn11, UltraDataColumn12, UltraDataColumn13})
        Me.UltraDataGrouped.Band.ChildBands.AddRange(New Object() {UltraDataBand1})
        UltraDataColumn14.DataType = GetType(Boolean)
        UltraDataColumn14.DefaultValue = False
        UltraDataColumn15.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn15.DefaultValue = "01/01/2000 12:00:00 AM"
        UltraDataColumn16.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn16.DataType = GetType(Integer)
        UltraDataColumn16.DefaultValue = 0
        UltraDataColumn17.DataType = GetType(Integer)
        UltraDataColumn17.DefaultValue = 0
        UltraDataColumn18.DefaultValue = "BUY"
        UltraDataColumn32.DataType = GetType(Double)
        UltraDataColumn33.DataType = GetType(Double)
        UltraDataColumn36.DataType = GetType(Decimal)
        UltraDataColumn38.DataType = GetType(Long)
        Me.UltraDataGrouped.Band.Columns.AddRange(New Object() {UltraDataColumn14, UltraDataColumn15, UltraDataColumn16, UltraDataColumn17, UltraDataColumn18, UltraDataColumn19, UltraDataColumn20, UltraDataColumn21, UltraDataColumn22, UltraDataColumn23, UltraDataColumn24, UltraDataColumn25, UltraDataColumn26, UltraDataColumn27, UltraDataColumn28, UltraDataColumn29, UltraDataColumn30, UltraDataColumn31, UltraDataColumn32, UltraDataColumn33, UltraDataColumn34, UltraDataColumn35, UltraDataColumn36, UltraDataColumn37, UltraDataColumn38})
        '
        'UltraExpandableGroupBox1
        '
        Me.UltraExpandableGroupBox1.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        resources.ApplyResources(Me.UltraExpandableGroupBox1, "UltraExpandableGroupBox1")
        Me.UltraExpandableGroupBox1.ExpandedSize = New System.Drawing.Size(1406, 95)
        Me.UltraExpandableGroupBox1.Name = "UltraExpandableGroupBox1"
        Me.UltraExpandableGroupBox1.UseAppStyling = False
        Me.UltraExpandableGroupBox1.ViewStyle = CType(4, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'UltraExpandableGroupBoxPanel1
        '
        resources.ApplyResources(Me.UltraExpandableGroupBoxPanel1, "UltraExpandableGroupBoxPanel1")
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.BtnGetRejected)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.BtnReleaseBasketOrders)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.ChkActive)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkAllPending)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.ChkPF)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraButton2)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.combMarket)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtOrderID)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkSuspended)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkCompleted)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkExpired)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkIsModified)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkIsBasket)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.btnMngBasket)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.PicExportPdf)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.PicExportExcel)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblCust)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.ComboBox1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.PictureBox1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cmdTopdf)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraButton1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cmdRefresh)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cmdCancelAll)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkSell)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkBuy)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.checkScroll)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.combPlacedBy)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cbSymbols)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.txtInvestorNumber)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblPlaced)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.Combo1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblEnddate)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.lblStartDate)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.btnModifySelected)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkCancelled)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.chkRejected)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.combSymbol)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel7)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel6)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel5)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.cboGroupID)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel4)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel3)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel2)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.ShapeContainer1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.Check1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.LBLMKT)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        '
        'BtnGetRejected
        '
        resources.ApplyResources(Me.BtnGetRejected, "BtnGetRejected")
        Me.BtnGetRejected.Name = "BtnGetRejected"
        '
        'BtnReleaseBasketOrders
        '
        resources.ApplyResources(Me.BtnReleaseBasketOrders, "BtnReleaseBasketOrders")
        Me.BtnReleaseBasketOrders.Name = "BtnReleaseBasketOrders"
        '
        'ChkActive
        '
        Appearance83.FontData.BoldAsString = resources.GetString("resource.BoldAsString19")
        Appearance83.ForeColor = System.Drawing.Color.Blue
        Me.ChkActive.Appearance = Appearance83
        Me.ChkActive.BackColor = System.Drawing.Color.Transparent
        Me.ChkActive.BackColorInternal = System.Drawing.Color.Transparent
        Me.ChkActive.Checked = True
        Me.ChkActive.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.ChkActive, "ChkActive")
        Me.ChkActive.Name = "ChkActive"
        Me.ChkActive.UseAppStyling = False
        '
        'chkAllPending
        '
        Appearance84.FontData.BoldAsString = resources.GetString("resource.BoldAsString20")
        Appearance84.ForeColor = System.Drawing.Color.Blue
        Me.chkAllPending.Appearance = Appearance84
        Me.chkAllPending.BackColor = System.Drawing.Color.Transparent
        Me.chkAllPending.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkAllPending.Checked = True
        Me.chkAllPending.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkAllPending, "chkAllPending")
        Me.chkAllPending.Name = "chkAllPending"
        Me.chkAllPending.UseAppStyling = False
        '
        'ChkPF
        '
        Appearance85.ForegroundAlpha = Infragistics.Win.Alpha.Opaque
        Me.ChkPF.Appearance = Appearance85
        Me.ChkPF.BackColor = System.Drawing.Color.Transparent
        Me.ChkPF.BackColorInternal = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ChkPF, "ChkPF")
        Me.ChkPF.Name = "ChkPF"
        Me.ChkPF.UseAppStyling = False
        '
        'UltraButton2
        '
        resources.ApplyResources(Me.UltraButton2, "UltraButton2")
        Me.UltraButton2.Name = "UltraButton2"
        '
        'combMarket
        '
        Me.combMarket.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.combMarket.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.combMarket, "combMarket")
        Me.combMarket.FormattingEnabled = True
        Me.combMarket.Name = "combMarket"
        '
        'txtOrderID
        '
        resources.ApplyResources(Me.txtOrderID, "txtOrderID")
        Me.txtOrderID.Name = "txtOrderID"
        Me.txtOrderID.UseAppStyling = False
        '
        'chkSuspended
        '
        Appearance86.FontData.BoldAsString = resources.GetString("resource.BoldAsString21")
        Me.chkSuspended.Appearance = Appearance86
        Me.chkSuspended.BackColor = System.Drawing.Color.Transparent
        Me.chkSuspended.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSuspended.Checked = True
        Me.chkSuspended.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSuspended, "chkSuspended")
        Me.chkSuspended.Name = "chkSuspended"
        Me.chkSuspended.UseAppStyling = False
        '
        'chkCompleted
        '
        Appearance87.FontData.BoldAsString = resources.GetString("resource.BoldAsString22")
        Appearance87.ForeColor = System.Drawing.Color.Green
        Appearance87.ForegroundAlpha = Infragistics.Win.Alpha.Opaque
        Me.chkCompleted.Appearance = Appearance87
        Me.chkCompleted.BackColor = System.Drawing.Color.Transparent
        Me.chkCompleted.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkCompleted.Checked = True
        Me.chkCompleted.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkCompleted, "chkCompleted")
        Me.chkCompleted.Name = "chkCompleted"
        Me.chkCompleted.UseAppStyling = False
        '
        'chkExpired
        '
        Appearance88.FontData.BoldAsString = resources.GetString("resource.BoldAsString23")
        Appearance88.ForeColor = System.Drawing.Color.Red
        Me.chkExpired.Appearance = Appearance88
        Me.chkExpired.BackColor = System.Drawing.Color.Transparent
        Me.chkExpired.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkExpired.Checked = True
        Me.chkExpired.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkExpired, "chkExpired")
        Me.chkExpired.Name = "chkExpired"
        Me.chkExpired.UseAppStyling = False
        '
        'chkIsModified
        '
        Appearance89.FontData.BoldAsString = resources.GetString("resource.BoldAsString24")
        Appearance89.ForeColor = System.Drawing.Color.Blue
        Me.chkIsModified.Appearance = Appearance89
        Me.chkIsModified.BackColor = System.Drawing.Color.Transparent
        Me.chkIsModified.BackColorInternal = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkIsModified, "chkIsModified")
        Me.chkIsModified.Name = "chkIsModified"
        Me.chkIsModified.UseAppStyling = False
        '
        'chkIsBasket
        '
        Appearance90.FontData.BoldAsString = resources.GetString("resource.BoldAsString25")
        Appearance90.ForeColor = System.Drawing.Color.Blue
        Me.chkIsBasket.Appearance = Appearance90
        Me.chkIsBasket.BackColor = System.Drawing.Color.Transparent
        Me.chkIsBasket.BackColorInternal = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chkIsBasket, "chkIsBasket")
        Me.chkIsBasket.Name = "chkIsBasket"
        Me.chkIsBasket.UseAppStyling = False
        '
        'btnMngBasket
        '
        resources.ApplyResources(Me.btnMngBasket, "btnMngBasket")
        Me.btnMngBasket.Name = "btnMngBasket"
        '
        'PicExportPdf
        '
        Me.PicExportPdf.Image = My.Resources.Resources.PDF_Icon
        resources.ApplyResources(Me.PicExportPdf, "PicExportPdf")
        Me.PicExportPdf.Name = "PicExportPdf"
        Me.PicExportPdf.TabStop = False
        '
        'PicExportExcel
        '
        Me.PicExportExcel.Image = My.Resources.Resources.ExcelIcon
        resources.ApplyResources(Me.PicExportExcel, "PicExportExcel")
        Me.PicExportExcel.Name = "PicExportExcel"
        Me.PicExportExcel.TabStop = False
        '
        'lblCust
        '
        Appearance91.BackColor = System.Drawing.Color.Transparent
        Me.lblCust.Appearance = Appearance91
        resources.ApplyResources(Me.lblCust, "lblCust")
        Me.lblCust.Name = "lblCust"
        Me.lblCust.UseAppStyling = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Search2
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'cmdTopdf
        '
        resources.ApplyResources(Me.cmdTopdf, "cmdTopdf")
        Me.cmdTopdf.Name = "cmdTopdf"
        '
        'UltraButton1
        '
        resources.ApplyResources(Me.UltraButton1, "UltraButton1")
        Me.UltraButton1.Name = "UltraButton1"
        '
        'cmdRefresh
        '
        resources.ApplyResources(Me.cmdRefresh, "cmdRefresh")
        Me.cmdRefresh.Name = "cmdRefresh"
        '
        'cmdCancelAll
        '
        resources.ApplyResources(Me.cmdCancelAll, "cmdCancelAll")
        Me.cmdCancelAll.Name = "cmdCancelAll"
        '
        'chkSell
        '
        Appearance92.FontData.BoldAsString = resources.GetString("resource.BoldAsString26")
        Appearance92.ForeColor = System.Drawing.Color.Red
        Appearance92.ForegroundAlpha = Infragistics.Win.Alpha.Opaque
        Me.chkSell.Appearance = Appearance92
        Me.chkSell.BackColor = System.Drawing.Color.Transparent
        Me.chkSell.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSell.Checked = True
        Me.chkSell.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkSell, "chkSell")
        Me.chkSell.Name = "chkSell"
        Me.chkSell.UseAppStyling = False
        '
        'chkBuy
        '
        Appearance93.FontData.BoldAsString = resources.GetString("resource.BoldAsString27")
        Appearance93.ForeColor = System.Drawing.Color.Green
        Appearance93.ForegroundAlpha = Infragistics.Win.Alpha.Opaque
        Me.chkBuy.Appearance = Appearance93
        Me.chkBuy.BackColor = System.Drawing.Color.Transparent
        Me.chkBuy.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkBuy.Checked = True
        Me.chkBuy.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkBuy, "chkBuy")
        Me.chkBuy.Name = "chkBuy"
        Me.chkBuy.UseAppStyling = False
        '
        'checkScroll
        '
        Appearance94.ForeColor = System.Drawing.Color.Black
        Me.checkScroll.Appearance = Appearance94
        Me.checkScroll.BackColor = System.Drawing.Color.Transparent
        Me.checkScroll.BackColorInternal = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.checkScroll, "checkScroll")
        Me.checkScroll.Name = "checkScroll"
        Me.checkScroll.UseAppStyling = False
        '
        'combPlacedBy
        '
        Me.combPlacedBy.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.combPlacedBy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.combPlacedBy, "combPlacedBy")
        Me.combPlacedBy.FormattingEnabled = True
        Me.combPlacedBy.Name = "combPlacedBy"
        '
        'cbSymbols
        '
        Me.cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Me.cbSymbols.CalcManager = Me.UltraCalcManagerGrouped
        Appearance95.BackColor = System.Drawing.Color.White
        Appearance95.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance95.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.Appearance = Appearance95
        Me.cbSymbols.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance96.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance96.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance96.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance96.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonAppearance = Appearance96
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonStyle = CType(4, Infragistics.Win.UIElementButtonStyle)
        Appearance97.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Appearance = Appearance97
        Appearance98.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance98.FontData.BoldAsString = resources.GetString("resource.BoldAsString28")
        Appearance98.FontData.Name = resources.GetString("resource.Name")
        Appearance98.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        Appearance98.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance98, "Appearance98")
        Me.cbSymbols.DisplayLayout.CaptionAppearance = Appearance98
        Appearance99.FontData.BoldAsString = resources.GetString("resource.BoldAsString29")
        Appearance99.FontData.Name = resources.GetString("resource.Name1")
        Appearance99.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        Appearance99.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance99.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance99.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.GroupByBox.Appearance = Appearance99
        Me.cbSymbols.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.ButtonStyle = CType(4, Infragistics.Win.UIElementButtonStyle)
        Appearance100.BackColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.CardAreaAppearance = Appearance100
        Appearance101.BorderColor = System.Drawing.Color.Transparent
        Appearance101.FontData.BoldAsString = resources.GetString("resource.BoldAsString30")
        Appearance101.FontData.Name = resources.GetString("resource.Name2")
        Me.cbSymbols.DisplayLayout.Override.CellAppearance = Appearance101
        Appearance102.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance102.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance102.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.CellButtonAppearance = Appearance102
        Appearance103.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.cbSymbols.DisplayLayout.Override.FilterCellAppearance = Appearance103
        Appearance104.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance104.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.cbSymbols.DisplayLayout.Override.FilterClearButtonAppearance = Appearance104
        Appearance105.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance105.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols.DisplayLayout.Override.FilterRowPromptAppearance = Appearance105
        Appearance106.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance106.FontData.BoldAsString = resources.GetString("resource.BoldAsString31")
        Appearance106.FontData.Name = resources.GetString("resource.Name3")
        Appearance106.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints3"), Single)
        Appearance106.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance106.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        resources.ApplyResources(Appearance106, "Appearance106")
        Appearance106.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.cbSymbols.DisplayLayout.Override.HeaderAppearance = Appearance106
        Me.cbSymbols.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance107.BorderColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.RowAppearance = Appearance107
        Me.cbSymbols.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance108.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Override.RowSelectorAppearance = Appearance108
        Appearance109.BorderColor = System.Drawing.Color.Transparent
        Appearance109.ForeColor = System.Drawing.Color.Black
        Me.cbSymbols.DisplayLayout.Override.SelectedCellAppearance = Appearance109
        Appearance110.BorderColor = System.Drawing.Color.Transparent
        Appearance110.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance110.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance110.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.SelectedRowAppearance = Appearance110
        Appearance111.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance111.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.Appearance = Appearance111
        Appearance112.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook1.AppearanceHorizontal = Appearance112
        Appearance113.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance113.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.AppearanceVertical = Appearance113
        Appearance114.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance114
        Appearance115.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance115.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.TrackAppearanceVertical = Appearance115
        Me.cbSymbols.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.cbSymbols.DisplayMember = "Symbol"
        Me.cbSymbols.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Binary
        resources.ApplyResources(Me.cbSymbols, "cbSymbols")
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.UseAppStyling = False
        Me.cbSymbols.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'txtInvestorNumber
        '
        resources.ApplyResources(Me.txtInvestorNumber, "txtInvestorNumber")
        Me.txtInvestorNumber.Name = "txtInvestorNumber"
        Me.txtInvestorNumber.UseAppStyling = False
        '
        'lblPlaced
        '
        Appearance116.BackColor = System.Drawing.Color.Transparent
        Me.lblPlaced.Appearance = Appearance116
        resources.ApplyResources(Me.lblPlaced, "lblPlaced")
        Me.lblPlaced.Name = "lblPlaced"
        Me.lblPlaced.UseAppStyling = False
        '
        'Combo1
        '
        Me.Combo1.FormattingEnabled = True
        resources.ApplyResources(Me.Combo1, "Combo1")
        Me.Combo1.Name = "Combo1"
        '
        'lblEnddate
        '
        Me.lblEnddate.DateButtons.Add(DateButton3)
        resources.ApplyResources(Me.lblEnddate, "lblEnddate")
        Me.lblEnddate.Name = "lblEnddate"
        Me.lblEnddate.NonAutoSizeHeight = 21
        Me.lblEnddate.Value = New Date(2011, 6, 26, 0, 0, 0, 0)
        '
        'lblStartDate
        '
        Me.lblStartDate.CalendarInfo = Me.UltraCalendarInfo1
        Me.lblStartDate.DateButtons.Add(DateButton4)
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
        'btnModifySelected
        '
        resources.ApplyResources(Me.btnModifySelected, "btnModifySelected")
        Me.btnModifySelected.Name = "btnModifySelected"
        '
        'chkCancelled
        '
        Appearance117.FontData.BoldAsString = resources.GetString("resource.BoldAsString32")
        Appearance117.ForeColor = System.Drawing.Color.Red
        Me.chkCancelled.Appearance = Appearance117
        Me.chkCancelled.BackColor = System.Drawing.Color.Transparent
        Me.chkCancelled.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkCancelled.Checked = True
        Me.chkCancelled.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkCancelled, "chkCancelled")
        Me.chkCancelled.Name = "chkCancelled"
        Me.chkCancelled.UseAppStyling = False
        '
        'chkRejected
        '
        Appearance118.FontData.BoldAsString = resources.GetString("resource.BoldAsString33")
        Appearance118.ForeColor = System.Drawing.Color.Red
        Me.chkRejected.Appearance = Appearance118
        Me.chkRejected.BackColor = System.Drawing.Color.Transparent
        Me.chkRejected.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkRejected.Checked = True
        Me.chkRejected.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.chkRejected, "chkRejected")
        Me.chkRejected.Name = "chkRejected"
        Me.chkRejected.UseAppStyling = False
        '
        'combSymbol
        '
        Me.combSymbol.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.combSymbol.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        resources.ApplyResources(Me.combSymbol, "combSymbol")
        Me.combSymbol.FormattingEnabled = True
        Me.combSymbol.Name = "combSymbol"
        '
        'UltraLabel7
        '
        Appearance119.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Appearance = Appearance119
        resources.ApplyResources(Me.UltraLabel7, "UltraLabel7")
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.UseAppStyling = False
        '
        'UltraLabel6
        '
        Appearance120.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Appearance = Appearance120
        resources.ApplyResources(Me.UltraLabel6, "UltraLabel6")
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.UseAppStyling = False
        '
        'UltraLabel5
        '
        Appearance121.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Appearance = Appearance121
        resources.ApplyResources(Me.UltraLabel5, "UltraLabel5")
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.UseAppStyling = False
        '
        'cboGroupID
        '
        Me.cboGroupID.FormattingEnabled = True
        resources.ApplyResources(Me.cboGroupID, "cboGroupID")
        Me.cboGroupID.Name = "cboGroupID"
        '
        'UltraLabel4
        '
        Appearance122.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Appearance = Appearance122
        resources.ApplyResources(Me.UltraLabel4, "UltraLabel4")
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.UseAppStyling = False
        '
        'UltraLabel3
        '
        resources.ApplyResources(Me.UltraLabel3, "UltraLabel3")
        Me.UltraLabel3.Name = "UltraLabel3"
        '
        'UltraLabel2
        '
        Appearance123.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Appearance = Appearance123
        resources.ApplyResources(Me.UltraLabel2, "UltraLabel2")
        Me.UltraLabel2.Name = "UltraLabel2"
        '
        'UltraLabel1
        '
        Appearance124.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Appearance = Appearance124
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
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.Color.Transparent
        Me.Check1.BackColorInternal = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Check1, "Check1")
        Me.Check1.Name = "Check1"
        '
        'LBLMKT
        '
        resources.ApplyResources(Me.LBLMKT, "LBLMKT")
        Me.LBLMKT.BackColor = System.Drawing.SystemColors.Control
        Me.LBLMKT.Name = "LBLMKT"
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
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'SaveFileDialog1
        '
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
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
        'frmManagorderGrouped
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmManagorderGrouped"
        Me.ShowIcon = False
        Me.Tag = "Order"
        Me.Panel1.ResumeLayout(False)
        CType(Me.iGridgrouped_old, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraCalcManagerGrouped, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataGrouped, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.PerformLayout()
        CType(Me.ChkActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAllPending, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkPF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSuspended, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCompleted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkExpired, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsModified, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsBasket, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicExportPdf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicExportExcel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBuy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkScroll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvestorNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblEnddate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStartDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCancelled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkRejected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Check1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsTickerDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsTickerData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
