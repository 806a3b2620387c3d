Namespace CYBENIX
Partial Class Igroup
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UltraDataBand1 As Infragistics.Win.UltraWinDataSource.UltraDataBand = New Infragistics.Win.UltraWinDataSource.UltraDataBand("Band 1")
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderExt")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Quantity")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Price")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Cancellable")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Resumittable")
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("EditHistory")
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Rejected")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Suspendable")
        Dim UltraDataColumn15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Filled")
        Dim UltraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim UltraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTicket")
        Dim UltraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("limit")
        Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Chk")
        Dim UltraDataColumn21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim UltraDataColumn23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv#")
        Dim UltraDataColumn24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderID")
        Dim UltraDataColumn25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Type")
        Dim UltraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Symbol")
        Dim UltraDataColumn27 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Mkt")
        Dim UltraDataColumn28 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign")
        Dim UltraDataColumn29 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktOrdID")
        Dim UltraDataColumn30 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTicket")
        Dim UltraDataColumn31 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrdType")
        Dim UltraDataColumn32 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerID")
        Dim UltraDataColumn33 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerSerial")
        Dim UltraDataColumn34 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BuySell")
        Dim UltraDataColumn35 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FullName")
        Dim UltraDataColumn36 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SubUserID")
        Dim UltraDataColumn37 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("wait")
        Dim UltraDataColumn38 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim UltraDataColumn39 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Avg")
        Dim UltraDataColumn40 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("qty")
        Dim UltraDataColumn41 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Custodian")
        Dim UltraDataColumn42 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Price")
        Dim UltraDataColumn43 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Remaining")
        Dim UltraDataColumn44 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FullQty")
        Dim UltraDataColumn45 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Filled")
        Dim UltraDataColumn46 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("PFill")
        Dim UltraDataColumn47 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Expiry")
        Dim UltraDataColumn48 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderSize")
        Dim UltraDataColumn49 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Description")
        Dim UltraDataColumn50 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ISIN")
        Dim UltraDataColumn51 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BloomBerg")
        Dim UltraDataColumn52 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CustodianName")
        Dim UltraDataColumn53 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("IsClose")
        Dim UltraDataColumn54 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ExpiryDate")
        Dim UltraDataColumn55 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("StopPX")
        Dim UltraDataColumn56 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("IsBasket")
        Dim UltraDataColumn57 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("IsModified")
        Dim UltraDataColumn58 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Batch")
        Dim UltraDataColumn59 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CustodianName2")
        Dim UltraDataColumn60 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTraderNum")
        Dim UltraDataColumn61 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("IDMA")
        Dim UltraDataColumn62 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Action")
        Dim UltraDataColumn67 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SubmitDate")
        Dim UltraDataColumn68 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BasketName")
        Dim UltraDataColumn70 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BrokerFullName")
        Dim UltraDataColumn71 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("DayFills")
        Dim UltraDataColumn75 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OfficeID")
        Dim UltraDataColumn76 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OfficeName")
        Dim UltraDataColumn77 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MaxFloor")
        Dim Appearance232 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Chk")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Date")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn30 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Inv#")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn31 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderID")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn32 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Type")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance1 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Buy", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], ChrW(1588) & ChrW(1585) & ChrW(1575) & ChrW(1569), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Sell", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], ChrW(1576) & ChrW(1610) & ChrW(1593), False, GetType(String))},
            New Infragistics.Win.Appearance() {Appearance12, Appearance13, Appearance14, Appearance15})
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn33 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Mkt")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn34 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Orign")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn35 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MktOrdID")
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn36 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MktTicket")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn37 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrdType")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn38 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerID")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn39 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerSerial")
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn40 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BuySell")
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn41 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullName")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn42 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubUserID")
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn43 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("wait")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn44 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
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
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance2 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, ChrW(1601) & ChrW(1593) & ChrW(1617) & ChrW(1575) & ChrW(1604), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Active", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, ChrW(1605) & ChrW(1585) & ChrW(1601) & ChrW(1608) & ChrW(1590), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Rejected", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Completed", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], ChrW(1605) & ChrW(1606) & ChrW(1580) & ChrW(1586), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, ChrW(1602) & ChrW(1610) & ChrW(1583) & ChrW(32) & ChrW(1575) & ChrW(1604) & ChrW(1578) & ChrW(1606) & ChrW(1601) & ChrW(1610) & ChrW(1584), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Pending", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, ChrW(1605) & ChrW(1604) & ChrW(1594) & ChrW(1609), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Cancelled", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, ChrW(1575) & ChrW(1606) & ChrW(1578) & ChrW(1607) & ChrW(1578) & ChrW(32) & ChrW(1605) & ChrW(1583) & ChrW(1578) & ChrW(1607), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Expired", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Partially Filled", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], ChrW(1605) & ChrW(1606) & ChrW(1580) & ChrW(1586) & ChrW(32) & ChrW(1580) & ChrW(1586) & ChrW(1574) & ChrW(1610) & ChrW(1575), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Suspended", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], ChrW(1605) & ChrW(1608) & ChrW(1602) & ChrW(1608) & ChrW(1601), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Sent", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, ChrW(1578) & ChrW(1605) & ChrW(32) & ChrW(1573) & ChrW(1585) & ChrW(1587) & ChrW(1575) & ChrW(1604) & ChrW(1607), True, GetType(String))},
            New Infragistics.Win.Appearance() {Appearance42, Appearance43, Appearance44, Appearance45, Appearance46, Appearance47, Appearance48, Appearance49, Appearance50, Appearance51, Appearance52, Appearance53, Appearance54, Appearance55, Appearance56, Appearance57, Appearance58, Appearance59})
        Dim UltraGridColumn47 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Avg")
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn48 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("qty")
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn49 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Custodian")
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn50 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn51 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Remaining")
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn52 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullQty")
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn53 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Filled")
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn54 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PFill")
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance3 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "PF", True, GetType(String))}, New Infragistics.Win.Appearance() {Appearance76})
        Dim UltraGridColumn55 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Expiry")
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn56 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderSize")
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn57 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn58 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ISIN")
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn59 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BloomBerg")
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn60 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustodianName")
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn66 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IsClose")
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn67 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ExpiryDate")
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn68 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("StopPX")
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn69 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IsBasket")
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn70 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IsModified")
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn71 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Batch")
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance4 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Contains, "CybenixTrader Liquidity", True, GetType(String))}, New Infragistics.Win.Appearance() {Appearance101})
        Dim UltraGridColumn72 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustodianName2")
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn73 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MktTraderNum")
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn74 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("IDMA")
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn75 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Action")
        Dim UltraGridColumn76 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubmitDate")
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn77 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BasketName")
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn78 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BrokerFullName")
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn79 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("DayFills")
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn80 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OfficeID")
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn81 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OfficeName")
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn82 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MaxFloor", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance120 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn98 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Band 1")
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance122 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand4 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 1", 0)
        Dim UltraGridColumn99 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderExt")
        Dim Appearance124 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance125 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn100 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Quantity")
        Dim Appearance126 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance127 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn101 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim Appearance128 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance129 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn102 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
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
        Dim Appearance148 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance149 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance5 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, ChrW(1601) & ChrW(1593) & ChrW(1617) & ChrW(1575) & ChrW(1604), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Active", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, ChrW(1605) & ChrW(1585) & ChrW(1601) & ChrW(1608) & ChrW(1590), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Rejected", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Completed", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], ChrW(1605) & ChrW(1606) & ChrW(1580) & ChrW(1586), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, ChrW(1602) & ChrW(1610) & ChrW(1583) & ChrW(32) & ChrW(1575) & ChrW(1604) & ChrW(1578) & ChrW(1606) & ChrW(1601) & ChrW(1610) & ChrW(1584), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Pending", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, ChrW(1605) & ChrW(1604) & ChrW(1594) & ChrW(1609), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Cancelled", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, ChrW(1575) & ChrW(1606) & ChrW(1578) & ChrW(1607) & ChrW(1578) & ChrW(32) & ChrW(1605) & ChrW(1583) & ChrW(1578) & ChrW(1607), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Expired", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Partially Filled", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], ChrW(1605) & ChrW(1606) & ChrW(1580) & ChrW(1586) & ChrW(32) & ChrW(1580) & ChrW(1586) & ChrW(1574) & ChrW(1610) & ChrW(1575), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Suspended", False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], ChrW(1605) & ChrW(1608) & ChrW(1602) & ChrW(1608) & ChrW(1601), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, ChrW(1578) & ChrW(1605) & ChrW(32) & ChrW(1573) & ChrW(1585) & ChrW(1587) & ChrW(1575) & ChrW(1604) & ChrW(1607), False, GetType(String)),
            New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.[Like], "Sent", False, GetType(String))},
            New Infragistics.Win.Appearance() {Appearance132, Appearance133, Appearance134, Appearance135, Appearance136, Appearance137, Appearance138, Appearance139, Appearance140, Appearance141, Appearance142, Appearance143, Appearance144, Appearance145, Appearance146, Appearance147, Appearance148, Appearance149})
        Dim UltraGridColumn103 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Cancellable")
        Dim Appearance150 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance151 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn104 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Resumittable")
        Dim Appearance152 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance153 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn105 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("EditHistory")
        Dim Appearance154 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance155 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn106 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Rejected")
        Dim Appearance156 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance157 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn107 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Suspendable")
        Dim Appearance158 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance159 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn108 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Filled")
        Dim Appearance160 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance161 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn109 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Date")
        Dim Appearance162 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance163 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn110 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MktTicket")
        Dim Appearance164 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance165 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn122 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("limit")
        Dim Appearance166 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance167 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance168 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance169 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance170 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance171 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Igroup))
        Me.UltraDataGrouped = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.iGridgrouped = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraCalcManagerGrouped = New Infragistics.Win.UltraWinCalcManager.UltraCalcManager(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemCurrentSymbol = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifyOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ForceCancelOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyOrderRequestDetails2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMktTicketID2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyInvestorNumber2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyOrderIDToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OrderHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mnususpend = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActivateOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfirmModificationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualFillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.OrderRejectionResonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddCallReferenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewAlertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewConditionalOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChartsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SymbolInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketDepthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mdp2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullQuoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SymbolTradesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContractSpecificationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowFuturesContractsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoSortOnUpdateMyOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.FilterThisBrokersOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoFitColumnsToWidthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlpop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.UserNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UltraMessageBoxManager1 = New Infragistics.Win.UltraMessageBox.UltraMessageBoxManager(Me.components)
        CType(Me.UltraDataGrouped, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iGridgrouped, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraCalcManagerGrouped, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraDataColumn2
        '
        UltraDataColumn2.DataType = GetType(Integer)
        '
        'UltraDataColumn15
        '
        UltraDataColumn15.DataType = GetType(Double)
        '
        'UltraDataBand1
        '
        UltraDataBand1.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn8, UltraDataColumn9, UltraDataColumn10, UltraDataColumn11, UltraDataColumn13, UltraDataColumn15, UltraDataColumn16, UltraDataColumn17, UltraDataColumn18})
        '
        'UltraDataGrouped
        '
        Me.UltraDataGrouped.Band.ChildBands.AddRange(New Object() {UltraDataBand1})
        '
        'UltraDataColumn19
        '
        UltraDataColumn19.DataType = GetType(Boolean)
        UltraDataColumn19.DefaultValue = False
        '
        'UltraDataColumn21
        '
        UltraDataColumn21.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn21.DefaultValue = "01/01/2000 12:00:00 ص"
        '
        'UltraDataColumn23
        '
        UltraDataColumn23.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn23.DataType = GetType(Integer)
        UltraDataColumn23.DefaultValue = 0
        '
        'UltraDataColumn24
        '
        UltraDataColumn24.DataType = GetType(Integer)
        UltraDataColumn24.DefaultValue = 0
        '
        'UltraDataColumn25
        '
        UltraDataColumn25.DefaultValue = "BUY"
        '
        'UltraDataColumn39
        '
        UltraDataColumn39.DataType = GetType(Double)
        '
        'UltraDataColumn40
        '
        UltraDataColumn40.DataType = GetType(Double)
        '
        'UltraDataColumn43
        '
        UltraDataColumn43.DataType = GetType(Decimal)
        '
        'UltraDataColumn44
        '
        UltraDataColumn44.DataType = GetType(Long)
        '
        'UltraDataColumn45
        '
        UltraDataColumn45.DataType = GetType(Long)
        '
        'UltraDataColumn54
        '
        UltraDataColumn54.DefaultValue = ""
        '
        'UltraDataColumn55
        '
        UltraDataColumn55.DefaultValue = ""
        '
        'UltraDataColumn56
        '
        UltraDataColumn56.DefaultValue = ""
        '
        'UltraDataColumn57
        '
        UltraDataColumn57.DefaultValue = ""
        '
        'UltraDataColumn71
        '
        UltraDataColumn71.DataType = GetType(Long)
        '
        'UltraDataColumn77
        '
        UltraDataColumn77.DefaultValue = ""
        '
        'Band
        '
        Me.UltraDataGrouped.Band.Columns.AddRange(New Object() {UltraDataColumn19, UltraDataColumn21, UltraDataColumn23, UltraDataColumn24, UltraDataColumn25, UltraDataColumn26, UltraDataColumn27, UltraDataColumn28, UltraDataColumn29, UltraDataColumn30, UltraDataColumn31, UltraDataColumn32, UltraDataColumn33, UltraDataColumn34, UltraDataColumn35, UltraDataColumn36, UltraDataColumn37, UltraDataColumn38, UltraDataColumn39, UltraDataColumn40, UltraDataColumn41, UltraDataColumn42, UltraDataColumn43, UltraDataColumn44, UltraDataColumn45, UltraDataColumn46, UltraDataColumn47, UltraDataColumn48, UltraDataColumn49, UltraDataColumn50, UltraDataColumn51, UltraDataColumn52, UltraDataColumn53, UltraDataColumn54, UltraDataColumn55, UltraDataColumn56, UltraDataColumn57, UltraDataColumn58, UltraDataColumn59, UltraDataColumn60, UltraDataColumn61, UltraDataColumn62, UltraDataColumn67, UltraDataColumn68, UltraDataColumn70, UltraDataColumn71, UltraDataColumn75, UltraDataColumn76, UltraDataColumn77})
        Me.UltraDataGrouped.UseBindingSource = False
        '
        'iGridgrouped
        '
        Me.iGridgrouped.CalcManager = Me.UltraCalcManagerGrouped
        Me.iGridgrouped.DataSource = Me.UltraDataGrouped
        Appearance232.BackColor = System.Drawing.Color.Black
        Appearance232.BackColor2 = System.Drawing.Color.Black
        Me.iGridgrouped.DisplayLayout.Appearance = Appearance232
        Me.iGridgrouped.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        '
        'UltraGridColumn27
        '
        UltraGridColumn27.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance2, "Appearance2")
        UltraGridColumn27.CellAppearance = Appearance2
        UltraGridColumn27.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance3.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        resources.ApplyResources(Appearance3, "Appearance3")
        UltraGridColumn27.Header.Appearance = Appearance3
        resources.ApplyResources(UltraGridColumn27.Header, "UltraGridColumn27.Header")
        UltraGridColumn27.Header.Editor = Nothing
        UltraGridColumn27.Header.VisiblePosition = 0
        UltraGridColumn27.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn27.Width = 20
        UltraGridColumn27.ForceApplyResources = "Header"
        '
        'UltraGridColumn28
        '
        UltraGridColumn28.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance4, "Appearance4")
        UltraGridColumn28.CellAppearance = Appearance4
        UltraGridColumn28.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn28.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance5.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        resources.ApplyResources(Appearance5, "Appearance5")
        UltraGridColumn28.Header.Appearance = Appearance5
        UltraGridColumn28.Header.Editor = Nothing
        UltraGridColumn28.Header.VisiblePosition = 1
        UltraGridColumn28.Width = 22
        '
        'UltraGridColumn30
        '
        UltraGridColumn30.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn30.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance6, "Appearance6")
        UltraGridColumn30.CellAppearance = Appearance6
        UltraGridColumn30.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn30.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance7.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        UltraGridColumn30.Header.Appearance = Appearance7
        UltraGridColumn30.Header.Editor = Nothing
        UltraGridColumn30.Header.VisiblePosition = 3
        UltraGridColumn30.Width = 57
        '
        'UltraGridColumn31
        '
        UltraGridColumn31.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn31.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance8, "Appearance8")
        UltraGridColumn31.CellAppearance = Appearance8
        UltraGridColumn31.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn31.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance9.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        UltraGridColumn31.Header.Appearance = Appearance9
        resources.ApplyResources(UltraGridColumn31.Header, "UltraGridColumn30.Header")
        UltraGridColumn31.Header.Editor = Nothing
        UltraGridColumn31.Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        UltraGridColumn31.Header.VisiblePosition = 4
        UltraGridColumn31.Width = 34
        UltraGridColumn31.ForceApplyResources = "Header"
        '
        'UltraGridColumn32
        '
        UltraGridColumn32.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance10, "Appearance10")
        UltraGridColumn32.CellAppearance = Appearance10
        UltraGridColumn32.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn32.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance11.FontData.BoldAsString = resources.GetString("resource.BoldAsString4")
        resources.ApplyResources(Appearance11, "Appearance11")
        UltraGridColumn32.Header.Appearance = Appearance11
        UltraGridColumn32.Header.Editor = Nothing
        UltraGridColumn32.Header.VisiblePosition = 5
        Appearance12.BackColor = System.Drawing.Color.Green
        Appearance12.BackColor2 = System.Drawing.Color.Transparent
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance12.FontData.BoldAsString = resources.GetString("resource.BoldAsString5")
        Appearance13.BackColor = System.Drawing.Color.Green
        Appearance13.BackColor2 = System.Drawing.Color.Transparent
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance13.FontData.BoldAsString = resources.GetString("resource.BoldAsString6")
        Appearance14.BackColor = System.Drawing.Color.Red
        Appearance14.BackColor2 = System.Drawing.Color.Transparent
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance14.FontData.BoldAsString = resources.GetString("resource.BoldAsString7")
        Appearance15.BackColor = System.Drawing.Color.Red
        Appearance15.BackColor2 = System.Drawing.Color.Transparent
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance15.FontData.BoldAsString = resources.GetString("resource.BoldAsString8")
        UltraGridColumn32.ValueBasedAppearance = ConditionValueAppearance1
        UltraGridColumn32.Width = 53
        '
        'UltraGridColumn6
        '
        UltraGridColumn6.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn6.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance16, "Appearance16")
        UltraGridColumn6.CellAppearance = Appearance16
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn6.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance17.FontData.BoldAsString = resources.GetString("resource.BoldAsString9")
        resources.ApplyResources(Appearance17, "Appearance17")
        UltraGridColumn6.Header.Appearance = Appearance17
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.VisiblePosition = 6
        UltraGridColumn6.Width = 59
        '
        'UltraGridColumn33
        '
        UltraGridColumn33.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn33.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance18, "Appearance18")
        UltraGridColumn33.CellAppearance = Appearance18
        UltraGridColumn33.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn33.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance19.FontData.BoldAsString = resources.GetString("resource.BoldAsString10")
        resources.ApplyResources(Appearance19, "Appearance19")
        UltraGridColumn33.Header.Appearance = Appearance19
        UltraGridColumn33.Header.Editor = Nothing
        UltraGridColumn33.Header.VisiblePosition = 7
        UltraGridColumn33.Hidden = True
        UltraGridColumn33.Width = 36
        '
        'UltraGridColumn34
        '
        UltraGridColumn34.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn34.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance20, "Appearance20")
        UltraGridColumn34.CellAppearance = Appearance20
        UltraGridColumn34.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn34.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        resources.ApplyResources(UltraGridColumn34, "UltraGridColumn36")
        Appearance21.FontData.BoldAsString = resources.GetString("resource.BoldAsString11")
        resources.ApplyResources(Appearance21, "Appearance21")
        UltraGridColumn34.Header.Appearance = Appearance21
        resources.ApplyResources(UltraGridColumn34.Header, "UltraGridColumn36.Header")
        UltraGridColumn34.Header.Editor = Nothing
        UltraGridColumn34.Header.VisiblePosition = 8
        UltraGridColumn34.Hidden = True
        UltraGridColumn34.Width = 68
        UltraGridColumn34.ForceApplyResources = "|Header"
        '
        'UltraGridColumn35
        '
        UltraGridColumn35.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn35.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance22, "Appearance22")
        UltraGridColumn35.CellAppearance = Appearance22
        UltraGridColumn35.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn35.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance23.FontData.BoldAsString = resources.GetString("resource.BoldAsString12")
        resources.ApplyResources(Appearance23, "Appearance23")
        UltraGridColumn35.Header.Appearance = Appearance23
        UltraGridColumn35.Header.Editor = Nothing
        UltraGridColumn35.Header.VisiblePosition = 24
        UltraGridColumn35.Width = 59
        '
        'UltraGridColumn36
        '
        UltraGridColumn36.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn36.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance24, "Appearance24")
        UltraGridColumn36.CellAppearance = Appearance24
        UltraGridColumn36.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn36.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance25.FontData.BoldAsString = resources.GetString("resource.BoldAsString13")
        resources.ApplyResources(Appearance25, "Appearance25")
        UltraGridColumn36.Header.Appearance = Appearance25
        UltraGridColumn36.Header.Editor = Nothing
        UltraGridColumn36.Header.VisiblePosition = 25
        UltraGridColumn36.Width = 59
        '
        'UltraGridColumn37
        '
        UltraGridColumn37.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn37.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance26, "Appearance26")
        UltraGridColumn37.CellAppearance = Appearance26
        UltraGridColumn37.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn37.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn37.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance27.FontData.BoldAsString = resources.GetString("resource.BoldAsString14")
        resources.ApplyResources(Appearance27, "Appearance27")
        UltraGridColumn37.Header.Appearance = Appearance27
        UltraGridColumn37.Header.Editor = Nothing
        UltraGridColumn37.Header.VisiblePosition = 9
        UltraGridColumn37.Hidden = True
        UltraGridColumn37.Width = 77
        '
        'UltraGridColumn38
        '
        UltraGridColumn38.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn38.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance28, "Appearance28")
        UltraGridColumn38.CellAppearance = Appearance28
        UltraGridColumn38.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn38.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn38.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance29.FontData.BoldAsString = resources.GetString("resource.BoldAsString15")
        UltraGridColumn38.Header.Appearance = Appearance29
        UltraGridColumn38.Header.Editor = Nothing
        UltraGridColumn38.Header.VisiblePosition = 10
        UltraGridColumn38.Hidden = True
        UltraGridColumn38.Width = 35
        '
        'UltraGridColumn39
        '
        UltraGridColumn39.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn39.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance30, "Appearance30")
        UltraGridColumn39.CellAppearance = Appearance30
        UltraGridColumn39.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn39.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn39.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance31.FontData.BoldAsString = resources.GetString("resource.BoldAsString16")
        resources.ApplyResources(Appearance31, "Appearance31")
        UltraGridColumn39.Header.Appearance = Appearance31
        UltraGridColumn39.Header.Editor = Nothing
        UltraGridColumn39.Header.VisiblePosition = 11
        UltraGridColumn39.Hidden = True
        UltraGridColumn39.Width = 36
        '
        'UltraGridColumn40
        '
        UltraGridColumn40.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn40.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance32, "Appearance32")
        UltraGridColumn40.CellAppearance = Appearance32
        UltraGridColumn40.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn40.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn40.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance33.FontData.BoldAsString = resources.GetString("resource.BoldAsString17")
        resources.ApplyResources(Appearance33, "Appearance33")
        UltraGridColumn40.Header.Appearance = Appearance33
        UltraGridColumn40.Header.Editor = Nothing
        UltraGridColumn40.Header.VisiblePosition = 12
        UltraGridColumn40.Hidden = True
        UltraGridColumn40.Width = 36
        '
        'UltraGridColumn41
        '
        UltraGridColumn41.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn41.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance34, "Appearance34")
        UltraGridColumn41.CellAppearance = Appearance34
        UltraGridColumn41.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn41.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance35.FontData.BoldAsString = resources.GetString("resource.BoldAsString18")
        resources.ApplyResources(Appearance35, "Appearance35")
        UltraGridColumn41.Header.Appearance = Appearance35
        UltraGridColumn41.Header.Editor = Nothing
        UltraGridColumn41.Header.VisiblePosition = 13
        UltraGridColumn41.Hidden = True
        UltraGridColumn41.Width = 36
        '
        'UltraGridColumn42
        '
        UltraGridColumn42.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn42.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance36, "Appearance36")
        UltraGridColumn42.CellAppearance = Appearance36
        UltraGridColumn42.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn42.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance37.FontData.BoldAsString = resources.GetString("resource.BoldAsString19")
        resources.ApplyResources(Appearance37, "Appearance37")
        UltraGridColumn42.Header.Appearance = Appearance37
        UltraGridColumn42.Header.Editor = Nothing
        UltraGridColumn42.Header.VisiblePosition = 14
        UltraGridColumn42.Hidden = True
        UltraGridColumn42.Width = 36
        '
        'UltraGridColumn43
        '
        UltraGridColumn43.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn43.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance38, "Appearance38")
        UltraGridColumn43.CellAppearance = Appearance38
        UltraGridColumn43.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn43.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn43.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance39.FontData.BoldAsString = resources.GetString("resource.BoldAsString20")
        resources.ApplyResources(Appearance39, "Appearance39")
        UltraGridColumn43.Header.Appearance = Appearance39
        UltraGridColumn43.Header.Editor = Nothing
        UltraGridColumn43.Header.VisiblePosition = 15
        UltraGridColumn43.Hidden = True
        UltraGridColumn43.Width = 36
        '
        'UltraGridColumn44
        '
        UltraGridColumn44.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn44.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance40, "Appearance40")
        UltraGridColumn44.CellAppearance = Appearance40
        UltraGridColumn44.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn44.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance41.FontData.BoldAsString = resources.GetString("resource.BoldAsString21")
        resources.ApplyResources(Appearance41, "Appearance41")
        UltraGridColumn44.Header.Appearance = Appearance41
        UltraGridColumn44.Header.Editor = Nothing
        UltraGridColumn44.Header.VisiblePosition = 26
        Appearance42.BackColor = System.Drawing.Color.Blue
        Appearance42.BackColor2 = System.Drawing.Color.Transparent
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance42.FontData.BoldAsString = resources.GetString("resource.BoldAsString22")
        Appearance43.BackColor = System.Drawing.Color.Blue
        Appearance43.BackColor2 = System.Drawing.Color.Transparent
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance43.FontData.BoldAsString = resources.GetString("resource.BoldAsString23")
        Appearance44.BackColor = System.Drawing.Color.Red
        Appearance44.BackColor2 = System.Drawing.Color.Transparent
        Appearance44.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance44.FontData.BoldAsString = resources.GetString("resource.BoldAsString24")
        Appearance45.BackColor = System.Drawing.Color.Red
        Appearance45.BackColor2 = System.Drawing.Color.Transparent
        Appearance45.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance45.FontData.BoldAsString = resources.GetString("resource.BoldAsString25")
        Appearance46.BackColor = System.Drawing.Color.Green
        Appearance46.BackColor2 = System.Drawing.Color.Transparent
        Appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance46.FontData.BoldAsString = resources.GetString("resource.BoldAsString26")
        Appearance47.BackColor = System.Drawing.Color.Green
        Appearance47.BackColor2 = System.Drawing.Color.Transparent
        Appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance47.FontData.BoldAsString = resources.GetString("resource.BoldAsString27")
        Appearance48.BackColor = System.Drawing.Color.Blue
        Appearance48.BackColor2 = System.Drawing.Color.Transparent
        Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance48.FontData.BoldAsString = resources.GetString("resource.BoldAsString28")
        Appearance49.BackColor = System.Drawing.Color.Blue
        Appearance49.BackColor2 = System.Drawing.Color.Transparent
        Appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance49.FontData.BoldAsString = resources.GetString("resource.BoldAsString29")
        Appearance50.BackColor = System.Drawing.Color.Red
        Appearance50.BackColor2 = System.Drawing.Color.Transparent
        Appearance50.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance50.FontData.BoldAsString = resources.GetString("resource.BoldAsString30")
        Appearance51.BackColor = System.Drawing.Color.Red
        Appearance51.BackColor2 = System.Drawing.Color.Transparent
        Appearance51.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance51.FontData.BoldAsString = resources.GetString("resource.BoldAsString31")
        Appearance52.BackColor = System.Drawing.Color.Orange
        Appearance52.BackColor2 = System.Drawing.Color.Transparent
        Appearance52.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance52.FontData.BoldAsString = resources.GetString("resource.BoldAsString32")
        Appearance53.BackColor = System.Drawing.Color.Orange
        Appearance53.BackColor2 = System.Drawing.Color.Transparent
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance53.FontData.BoldAsString = resources.GetString("resource.BoldAsString33")
        Appearance54.BackColor = System.Drawing.Color.Violet
        Appearance54.BackColor2 = System.Drawing.Color.Transparent
        Appearance54.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance54.FontData.BoldAsString = resources.GetString("resource.BoldAsString34")
        Appearance55.BackColor = System.Drawing.Color.Violet
        Appearance55.BackColor2 = System.Drawing.Color.Transparent
        Appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance55.FontData.BoldAsString = resources.GetString("resource.BoldAsString35")
        Appearance56.BackColor = System.Drawing.Color.Purple
        Appearance56.BackColor2 = System.Drawing.Color.Transparent
        Appearance56.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance56.FontData.BoldAsString = resources.GetString("resource.BoldAsString36")
        Appearance57.BackColor = System.Drawing.Color.Purple
        Appearance57.BackColor2 = System.Drawing.Color.Transparent
        Appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance57.FontData.BoldAsString = resources.GetString("resource.BoldAsString37")
        Appearance58.BackColor = System.Drawing.Color.Blue
        Appearance58.BackColor2 = System.Drawing.Color.Transparent
        Appearance58.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance58.FontData.BoldAsString = resources.GetString("resource.BoldAsString38")
        Appearance59.BackColor = System.Drawing.Color.Blue
        Appearance59.BackColor2 = System.Drawing.Color.Transparent
        Appearance59.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance59.FontData.BoldAsString = resources.GetString("resource.BoldAsString39")
        UltraGridColumn44.ValueBasedAppearance = ConditionValueAppearance2
        UltraGridColumn44.Width = 59
        '
        'UltraGridColumn47
        '
        UltraGridColumn47.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn47.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance60, "Appearance60")
        UltraGridColumn47.CellAppearance = Appearance60
        UltraGridColumn47.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn47.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance61.FontData.BoldAsString = resources.GetString("resource.BoldAsString40")
        resources.ApplyResources(Appearance61, "Appearance61")
        UltraGridColumn47.Header.Appearance = Appearance61
        UltraGridColumn47.Header.Editor = Nothing
        UltraGridColumn47.Header.VisiblePosition = 16
        UltraGridColumn47.Width = 56
        '
        'UltraGridColumn48
        '
        UltraGridColumn48.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn48.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance62, "Appearance62")
        UltraGridColumn48.CellAppearance = Appearance62
        UltraGridColumn48.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn48.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn48.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance63.FontData.BoldAsString = resources.GetString("resource.BoldAsString41")
        resources.ApplyResources(Appearance63, "Appearance63")
        UltraGridColumn48.Header.Appearance = Appearance63
        resources.ApplyResources(UltraGridColumn48.Header, "UltraGridColumn60.Header")
        UltraGridColumn48.Header.Editor = Nothing
        UltraGridColumn48.Header.VisiblePosition = 17
        UltraGridColumn48.Hidden = True
        UltraGridColumn48.Width = 29
        UltraGridColumn48.ForceApplyResources = "Header"
        '
        'UltraGridColumn49
        '
        UltraGridColumn49.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn49.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance64, "Appearance64")
        UltraGridColumn49.CellAppearance = Appearance64
        UltraGridColumn49.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn49.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance65.FontData.BoldAsString = resources.GetString("resource.BoldAsString42")
        resources.ApplyResources(Appearance65, "Appearance65")
        UltraGridColumn49.Header.Appearance = Appearance65
        UltraGridColumn49.Header.Editor = Nothing
        UltraGridColumn49.Header.VisiblePosition = 18
        UltraGridColumn49.Hidden = True
        UltraGridColumn49.Width = 36
        '
        'UltraGridColumn50
        '
        UltraGridColumn50.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn50.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance66, "Appearance66")
        UltraGridColumn50.CellAppearance = Appearance66
        UltraGridColumn50.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn50.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance67.FontData.BoldAsString = resources.GetString("resource.BoldAsString43")
        resources.ApplyResources(Appearance67, "Appearance67")
        UltraGridColumn50.Header.Appearance = Appearance67
        resources.ApplyResources(UltraGridColumn50.Header, "UltraGridColumn62.Header")
        UltraGridColumn50.Header.Editor = Nothing
        UltraGridColumn50.Header.VisiblePosition = 19
        UltraGridColumn50.Width = 41
        UltraGridColumn50.ForceApplyResources = "Header"
        '
        'UltraGridColumn51
        '
        UltraGridColumn51.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn51.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance68, "Appearance68")
        UltraGridColumn51.CellAppearance = Appearance68
        UltraGridColumn51.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        resources.ApplyResources(UltraGridColumn51, "UltraGridColumn63")
        Appearance69.FontData.BoldAsString = resources.GetString("resource.BoldAsString44")
        resources.ApplyResources(Appearance69, "Appearance69")
        UltraGridColumn51.Header.Appearance = Appearance69
        UltraGridColumn51.Header.Editor = Nothing
        UltraGridColumn51.Header.VisiblePosition = 20
        UltraGridColumn51.Width = 65
        UltraGridColumn51.ForceApplyResources = ""
        '
        'UltraGridColumn52
        '
        UltraGridColumn52.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn52.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance70, "Appearance70")
        UltraGridColumn52.CellAppearance = Appearance70
        UltraGridColumn52.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        resources.ApplyResources(UltraGridColumn52, "UltraGridColumn64")
        Appearance71.FontData.BoldAsString = resources.GetString("resource.BoldAsString45")
        resources.ApplyResources(Appearance71, "Appearance71")
        UltraGridColumn52.Header.Appearance = Appearance71
        resources.ApplyResources(UltraGridColumn52.Header, "UltraGridColumn64.Header")
        UltraGridColumn52.Header.Editor = Nothing
        UltraGridColumn52.Header.VisiblePosition = 21
        UltraGridColumn52.Width = 59
        UltraGridColumn52.ForceApplyResources = "|Header"
        '
        'UltraGridColumn53
        '
        UltraGridColumn53.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn53.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance72, "Appearance72")
        UltraGridColumn53.CellAppearance = Appearance72
        UltraGridColumn53.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        resources.ApplyResources(UltraGridColumn53, "UltraGridColumn65")
        Appearance73.FontData.BoldAsString = resources.GetString("resource.BoldAsString46")
        resources.ApplyResources(Appearance73, "Appearance73")
        UltraGridColumn53.Header.Appearance = Appearance73
        UltraGridColumn53.Header.Editor = Nothing
        UltraGridColumn53.Header.VisiblePosition = 22
        UltraGridColumn53.Width = 59
        UltraGridColumn53.ForceApplyResources = ""
        '
        'UltraGridColumn54
        '
        UltraGridColumn54.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn54.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance74, "Appearance74")
        UltraGridColumn54.CellAppearance = Appearance74
        UltraGridColumn54.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn54.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance75.FontData.BoldAsString = resources.GetString("resource.BoldAsString47")
        resources.ApplyResources(Appearance75, "Appearance75")
        UltraGridColumn54.Header.Appearance = Appearance75
        resources.ApplyResources(UltraGridColumn54.Header, "UltraGridColumn66.Header")
        UltraGridColumn54.Header.Editor = Nothing
        UltraGridColumn54.Header.VisiblePosition = 27
        Appearance76.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(137, Byte), Integer), CType(CType(45, Byte), Integer))
        Appearance76.ForeColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(242, Byte), Integer))
        resources.ApplyResources(Appearance76, "Appearance76")
        UltraGridColumn54.ValueBasedAppearance = ConditionValueAppearance3
        UltraGridColumn54.Width = 23
        UltraGridColumn54.ForceApplyResources = "Header"
        '
        'UltraGridColumn55
        '
        UltraGridColumn55.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn55.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance77, "Appearance77")
        UltraGridColumn55.CellAppearance = Appearance77
        UltraGridColumn55.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn55.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance78.FontData.BoldAsString = resources.GetString("resource.BoldAsString48")
        UltraGridColumn55.Header.Appearance = Appearance78
        UltraGridColumn55.Header.Editor = Nothing
        UltraGridColumn55.Header.VisiblePosition = 28
        UltraGridColumn55.Hidden = True
        UltraGridColumn55.Width = 36
        '
        'UltraGridColumn56
        '
        UltraGridColumn56.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn56.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance79, "Appearance79")
        UltraGridColumn56.CellAppearance = Appearance79
        UltraGridColumn56.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn56.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance80.FontData.BoldAsString = resources.GetString("resource.BoldAsString49")
        UltraGridColumn56.Header.Appearance = Appearance80
        UltraGridColumn56.Header.Editor = Nothing
        UltraGridColumn56.Header.VisiblePosition = 29
        UltraGridColumn56.Hidden = True
        UltraGridColumn56.Width = 36
        '
        'UltraGridColumn57
        '
        UltraGridColumn57.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn57.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance81, "Appearance81")
        UltraGridColumn57.CellAppearance = Appearance81
        UltraGridColumn57.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn57.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance82.FontData.BoldAsString = resources.GetString("resource.BoldAsString50")
        UltraGridColumn57.Header.Appearance = Appearance82
        UltraGridColumn57.Header.Editor = Nothing
        UltraGridColumn57.Header.VisiblePosition = 30
        UltraGridColumn57.Hidden = True
        UltraGridColumn57.Width = 36
        '
        'UltraGridColumn58
        '
        UltraGridColumn58.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn58.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance83, "Appearance83")
        UltraGridColumn58.CellAppearance = Appearance83
        UltraGridColumn58.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn58.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance84.FontData.BoldAsString = resources.GetString("resource.BoldAsString51")
        UltraGridColumn58.Header.Appearance = Appearance84
        UltraGridColumn58.Header.Editor = Nothing
        UltraGridColumn58.Header.VisiblePosition = 31
        UltraGridColumn58.Hidden = True
        UltraGridColumn58.Width = 36
        '
        'UltraGridColumn59
        '
        UltraGridColumn59.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn59.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance85, "Appearance85")
        UltraGridColumn59.CellAppearance = Appearance85
        UltraGridColumn59.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn59.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance86.FontData.BoldAsString = resources.GetString("resource.BoldAsString52")
        UltraGridColumn59.Header.Appearance = Appearance86
        UltraGridColumn59.Header.Editor = Nothing
        UltraGridColumn59.Header.VisiblePosition = 32
        UltraGridColumn59.Hidden = True
        UltraGridColumn59.Width = 36
        '
        'UltraGridColumn60
        '
        UltraGridColumn60.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn60.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance87, "Appearance87")
        UltraGridColumn60.CellAppearance = Appearance87
        UltraGridColumn60.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn60.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance88.FontData.BoldAsString = resources.GetString("resource.BoldAsString53")
        UltraGridColumn60.Header.Appearance = Appearance88
        UltraGridColumn60.Header.Editor = Nothing
        UltraGridColumn60.Header.VisiblePosition = 33
        UltraGridColumn60.Hidden = True
        UltraGridColumn60.Width = 72
        '
        'UltraGridColumn66
        '
        UltraGridColumn66.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance89, "Appearance89")
        UltraGridColumn66.CellAppearance = Appearance89
        UltraGridColumn66.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn66.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance90.FontData.BoldAsString = resources.GetString("resource.BoldAsString54")
        UltraGridColumn66.Header.Appearance = Appearance90
        resources.ApplyResources(UltraGridColumn66.Header, "UltraGridColumn7.Header")
        UltraGridColumn66.Header.Editor = Nothing
        UltraGridColumn66.Header.VisiblePosition = 34
        UltraGridColumn66.Hidden = True
        UltraGridColumn66.Width = 55
        UltraGridColumn66.ForceApplyResources = "Header"
        '
        'UltraGridColumn67
        '
        UltraGridColumn67.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance91, "Appearance91")
        UltraGridColumn67.CellAppearance = Appearance91
        UltraGridColumn67.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn67.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance92.FontData.BoldAsString = resources.GetString("resource.BoldAsString55")
        UltraGridColumn67.Header.Appearance = Appearance92
        UltraGridColumn67.Header.Editor = Nothing
        UltraGridColumn67.Header.VisiblePosition = 35
        UltraGridColumn67.Hidden = True
        UltraGridColumn67.Width = 55
        '
        'UltraGridColumn68
        '
        UltraGridColumn68.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance93, "Appearance93")
        UltraGridColumn68.CellAppearance = Appearance93
        UltraGridColumn68.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn68.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance94.FontData.BoldAsString = resources.GetString("resource.BoldAsString56")
        UltraGridColumn68.Header.Appearance = Appearance94
        UltraGridColumn68.Header.Editor = Nothing
        UltraGridColumn68.Header.VisiblePosition = 36
        UltraGridColumn68.Hidden = True
        UltraGridColumn68.Width = 55
        '
        'UltraGridColumn69
        '
        UltraGridColumn69.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance95, "Appearance95")
        UltraGridColumn69.CellAppearance = Appearance95
        UltraGridColumn69.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn69.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance96.FontData.BoldAsString = resources.GetString("resource.BoldAsString57")
        UltraGridColumn69.Header.Appearance = Appearance96
        UltraGridColumn69.Header.Editor = Nothing
        UltraGridColumn69.Header.VisiblePosition = 37
        UltraGridColumn69.Hidden = True
        UltraGridColumn69.Width = 55
        '
        'UltraGridColumn70
        '
        UltraGridColumn70.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance97, "Appearance97")
        UltraGridColumn70.CellAppearance = Appearance97
        UltraGridColumn70.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn70.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance98.FontData.BoldAsString = resources.GetString("resource.BoldAsString58")
        UltraGridColumn70.Header.Appearance = Appearance98
        UltraGridColumn70.Header.Editor = Nothing
        UltraGridColumn70.Header.VisiblePosition = 38
        UltraGridColumn70.Hidden = True
        UltraGridColumn70.Width = 55
        '
        'UltraGridColumn71
        '
        resources.ApplyResources(Appearance99, "Appearance99")
        UltraGridColumn71.CellAppearance = Appearance99
        UltraGridColumn71.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn71.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance100.FontData.BoldAsString = resources.GetString("resource.BoldAsString59")
        resources.ApplyResources(Appearance100, "Appearance100")
        UltraGridColumn71.Header.Appearance = Appearance100
        resources.ApplyResources(UltraGridColumn71.Header, "UltraGridColumn12.Header")
        UltraGridColumn71.Header.Editor = Nothing
        UltraGridColumn71.Header.VisiblePosition = 2
        UltraGridColumn71.Hidden = True
        Appearance101.BackColor = System.Drawing.Color.MidnightBlue
        Appearance101.BackColor2 = System.Drawing.Color.Transparent
        Appearance101.BackGradientStyle = Infragistics.Win.GradientStyle.VertLight
        Appearance101.FontData.BoldAsString = resources.GetString("resource.BoldAsString60")
        Appearance101.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance101, "Appearance101")
        UltraGridColumn71.ValueBasedAppearance = ConditionValueAppearance4
        UltraGridColumn71.Width = 68
        UltraGridColumn71.ForceApplyResources = "Header"
        '
        'UltraGridColumn72
        '
        resources.ApplyResources(Appearance102, "Appearance102")
        UltraGridColumn72.CellAppearance = Appearance102
        UltraGridColumn72.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn72.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance103.FontData.BoldAsString = resources.GetString("resource.BoldAsString61")
        resources.ApplyResources(Appearance103, "Appearance103")
        UltraGridColumn72.Header.Appearance = Appearance103
        resources.ApplyResources(UltraGridColumn72.Header, "UltraGridColumn13.Header")
        UltraGridColumn72.Header.Editor = Nothing
        UltraGridColumn72.Header.VisiblePosition = 39
        UltraGridColumn72.Hidden = True
        UltraGridColumn72.Width = 85
        UltraGridColumn72.ForceApplyResources = "Header"
        '
        'UltraGridColumn73
        '
        UltraGridColumn73.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance104.FontData.BoldAsString = resources.GetString("resource.BoldAsString62")
        resources.ApplyResources(Appearance104, "Appearance104")
        UltraGridColumn73.Header.Appearance = Appearance104
        resources.ApplyResources(UltraGridColumn73.Header, "UltraGridColumn14.Header")
        UltraGridColumn73.Header.Editor = Nothing
        UltraGridColumn73.Header.VisiblePosition = 40
        UltraGridColumn73.Hidden = True
        UltraGridColumn73.Width = 87
        UltraGridColumn73.ForceApplyResources = "Header"
        '
        'UltraGridColumn74
        '
        resources.ApplyResources(Appearance105, "Appearance105")
        UltraGridColumn74.CellAppearance = Appearance105
        UltraGridColumn74.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance106.FontData.BoldAsString = resources.GetString("resource.BoldAsString63")
        resources.ApplyResources(Appearance106, "Appearance106")
        UltraGridColumn74.Header.Appearance = Appearance106
        UltraGridColumn74.Header.Editor = Nothing
        UltraGridColumn74.Header.VisiblePosition = 41
        UltraGridColumn74.Hidden = True
        UltraGridColumn74.Width = 87
        '
        'UltraGridColumn75
        '
        UltraGridColumn75.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        resources.ApplyResources(UltraGridColumn75.Header, "UltraGridColumn16.Header")
        UltraGridColumn75.Header.Editor = Nothing
        UltraGridColumn75.Header.VisiblePosition = 43
        UltraGridColumn75.MaxWidth = 23
        UltraGridColumn75.MinWidth = 22
        UltraGridColumn75.Width = 23
        UltraGridColumn75.ForceApplyResources = "Header"
        '
        'UltraGridColumn76
        '
        resources.ApplyResources(Appearance107, "Appearance107")
        UltraGridColumn76.CellAppearance = Appearance107
        UltraGridColumn76.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance108.FontData.BoldAsString = resources.GetString("resource.BoldAsString64")
        resources.ApplyResources(Appearance108, "Appearance108")
        UltraGridColumn76.Header.Appearance = Appearance108
        resources.ApplyResources(UltraGridColumn76.Header, "UltraGridColumn17.Header")
        UltraGridColumn76.Header.Editor = Nothing
        UltraGridColumn76.Header.VisiblePosition = 42
        UltraGridColumn76.Width = 70
        UltraGridColumn76.ForceApplyResources = "Header"
        '
        'UltraGridColumn77
        '
        resources.ApplyResources(Appearance109, "Appearance109")
        UltraGridColumn77.CellAppearance = Appearance109
        UltraGridColumn77.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance110.FontData.BoldAsString = resources.GetString("resource.BoldAsString65")
        resources.ApplyResources(Appearance110, "Appearance110")
        UltraGridColumn77.Header.Appearance = Appearance110
        resources.ApplyResources(UltraGridColumn77.Header, "UltraGridColumn18.Header")
        UltraGridColumn77.Header.Editor = Nothing
        UltraGridColumn77.Header.VisiblePosition = 44
        UltraGridColumn77.Width = 70
        UltraGridColumn77.ForceApplyResources = "Header"
        '
        'UltraGridColumn78
        '
        resources.ApplyResources(Appearance111, "Appearance111")
        UltraGridColumn78.CellAppearance = Appearance111
        UltraGridColumn78.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance112.FontData.BoldAsString = resources.GetString("resource.BoldAsString66")
        resources.ApplyResources(Appearance112, "Appearance112")
        UltraGridColumn78.Header.Appearance = Appearance112
        resources.ApplyResources(UltraGridColumn78.Header, "UltraGridColumn19.Header")
        UltraGridColumn78.Header.Editor = Nothing
        UltraGridColumn78.Header.VisiblePosition = 45
        UltraGridColumn78.Width = 82
        UltraGridColumn78.ForceApplyResources = "Header"
        '
        'UltraGridColumn79
        '
        resources.ApplyResources(Appearance113, "Appearance113")
        UltraGridColumn79.CellAppearance = Appearance113
        UltraGridColumn79.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        resources.ApplyResources(UltraGridColumn79, "UltraGridColumn20")
        Appearance114.FontData.BoldAsString = resources.GetString("resource.BoldAsString67")
        UltraGridColumn79.Header.Appearance = Appearance114
        resources.ApplyResources(UltraGridColumn79.Header, "UltraGridColumn20.Header")
        UltraGridColumn79.Header.Editor = Nothing
        UltraGridColumn79.Header.VisiblePosition = 23
        UltraGridColumn79.Width = 70
        UltraGridColumn79.ForceApplyResources = "Header|"
        '
        'UltraGridColumn80
        '
        resources.ApplyResources(Appearance115, "Appearance115")
        UltraGridColumn80.CellAppearance = Appearance115
        UltraGridColumn80.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance116.FontData.BoldAsString = resources.GetString("resource.BoldAsString68")
        resources.ApplyResources(Appearance116, "Appearance116")
        UltraGridColumn80.Header.Appearance = Appearance116
        resources.ApplyResources(UltraGridColumn80.Header, "UltraGridColumn21.Header")
        UltraGridColumn80.Header.Editor = Nothing
        UltraGridColumn80.Header.VisiblePosition = 46
        UltraGridColumn80.Hidden = True
        UltraGridColumn80.Width = 81
        UltraGridColumn80.ForceApplyResources = "Header"
        '
        'UltraGridColumn81
        '
        resources.ApplyResources(Appearance117, "Appearance117")
        UltraGridColumn81.CellAppearance = Appearance117
        UltraGridColumn81.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance118.FontData.BoldAsString = resources.GetString("resource.BoldAsString69")
        resources.ApplyResources(Appearance118, "Appearance118")
        UltraGridColumn81.Header.Appearance = Appearance118
        resources.ApplyResources(UltraGridColumn81.Header, "UltraGridColumn22.Header")
        UltraGridColumn81.Header.Editor = Nothing
        UltraGridColumn81.Header.VisiblePosition = 47
        UltraGridColumn81.Hidden = True
        UltraGridColumn81.Width = 88
        UltraGridColumn81.ForceApplyResources = "Header"
        '
        'UltraGridColumn82
        '
        resources.ApplyResources(Appearance119, "Appearance119")
        UltraGridColumn82.CellAppearance = Appearance119
        UltraGridColumn82.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn82.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance120.FontData.BoldAsString = resources.GetString("resource.BoldAsString70")
        resources.ApplyResources(Appearance120, "Appearance120")
        UltraGridColumn82.Header.Appearance = Appearance120
        resources.ApplyResources(UltraGridColumn82.Header, "UltraGridColumn23.Header")
        UltraGridColumn82.Header.Editor = Nothing
        UltraGridColumn82.Header.VisiblePosition = 48
        UltraGridColumn82.Hidden = True
        UltraGridColumn82.Width = 56
        UltraGridColumn82.ForceApplyResources = "Header"
        '
        'UltraGridColumn98
        '
        UltraGridColumn98.Header.Editor = Nothing
        UltraGridColumn98.Header.VisiblePosition = 49
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn27, UltraGridColumn28, UltraGridColumn30, UltraGridColumn31, UltraGridColumn32, UltraGridColumn6, UltraGridColumn33, UltraGridColumn34, UltraGridColumn35, UltraGridColumn36, UltraGridColumn37, UltraGridColumn38, UltraGridColumn39, UltraGridColumn40, UltraGridColumn41, UltraGridColumn42, UltraGridColumn43, UltraGridColumn44, UltraGridColumn47, UltraGridColumn48, UltraGridColumn49, UltraGridColumn50, UltraGridColumn51, UltraGridColumn52, UltraGridColumn53, UltraGridColumn54, UltraGridColumn55, UltraGridColumn56, UltraGridColumn57, UltraGridColumn58, UltraGridColumn59, UltraGridColumn60, UltraGridColumn66, UltraGridColumn67, UltraGridColumn68, UltraGridColumn69, UltraGridColumn70, UltraGridColumn71, UltraGridColumn72, UltraGridColumn73, UltraGridColumn74, UltraGridColumn75, UltraGridColumn76, UltraGridColumn77, UltraGridColumn78, UltraGridColumn79, UltraGridColumn80, UltraGridColumn81, UltraGridColumn82, UltraGridColumn98})
        UltraGridBand3.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridBand3.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        UltraGridBand3.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Appearance121.BackColor = System.Drawing.Color.Black
        Appearance121.BackColor2 = System.Drawing.Color.Black
        Appearance121.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance121.ForeColor = System.Drawing.Color.White
        UltraGridBand3.Override.HeaderAppearance = Appearance121
        Appearance122.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(36, Byte), Integer), CType(CType(36, Byte), Integer))
        UltraGridBand3.Override.RowAlternateAppearance = Appearance122
        Appearance123.BackColor = System.Drawing.Color.Black
        Appearance123.FontData.Name = resources.GetString("resource.Name")
        Appearance123.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        Appearance123.ForeColor = System.Drawing.Color.White
        UltraGridBand3.Override.RowAppearance = Appearance123
        UltraGridBand3.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        '
        'UltraGridColumn99
        '
        UltraGridColumn99.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance124, "Appearance124")
        UltraGridColumn99.CellAppearance = Appearance124
        UltraGridColumn99.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn99.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance125.FontData.BoldAsString = resources.GetString("resource.BoldAsString71")
        UltraGridColumn99.Header.Appearance = Appearance125
        resources.ApplyResources(UltraGridColumn99.Header, "UltraGridColumn68.Header")
        UltraGridColumn99.Header.Editor = Nothing
        UltraGridColumn99.Header.VisiblePosition = 1
        UltraGridColumn99.Width = 87
        UltraGridColumn99.ForceApplyResources = "Header"
        '
        'UltraGridColumn100
        '
        UltraGridColumn100.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance126, "Appearance126")
        UltraGridColumn100.CellAppearance = Appearance126
        UltraGridColumn100.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        resources.ApplyResources(UltraGridColumn100, "UltraGridColumn69")
        Appearance127.FontData.BoldAsString = resources.GetString("resource.BoldAsString72")
        UltraGridColumn100.Header.Appearance = Appearance127
        UltraGridColumn100.Header.Editor = Nothing
        UltraGridColumn100.Header.VisiblePosition = 2
        UltraGridColumn100.Width = 111
        UltraGridColumn100.ForceApplyResources = ""
        '
        'UltraGridColumn101
        '
        UltraGridColumn101.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance128, "Appearance128")
        UltraGridColumn101.CellAppearance = Appearance128
        UltraGridColumn101.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn101.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance129.FontData.BoldAsString = resources.GetString("resource.BoldAsString73")
        UltraGridColumn101.Header.Appearance = Appearance129
        UltraGridColumn101.Header.Editor = Nothing
        UltraGridColumn101.Header.VisiblePosition = 3
        UltraGridColumn101.Width = 134
        '
        'UltraGridColumn102
        '
        UltraGridColumn102.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance130, "Appearance130")
        UltraGridColumn102.CellAppearance = Appearance130
        UltraGridColumn102.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn102.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance131.FontData.BoldAsString = resources.GetString("resource.BoldAsString74")
        UltraGridColumn102.Header.Appearance = Appearance131
        UltraGridColumn102.Header.Editor = Nothing
        UltraGridColumn102.Header.VisiblePosition = 12
        Appearance132.BackColor = System.Drawing.Color.Blue
        Appearance132.BackColor2 = System.Drawing.Color.Transparent
        Appearance132.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance132.FontData.BoldAsString = resources.GetString("resource.BoldAsString75")
        Appearance133.BackColor = System.Drawing.Color.Blue
        Appearance133.BackColor2 = System.Drawing.Color.Transparent
        Appearance133.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance133.FontData.BoldAsString = resources.GetString("resource.BoldAsString76")
        Appearance134.BackColor = System.Drawing.Color.Red
        Appearance134.BackColor2 = System.Drawing.Color.Transparent
        Appearance134.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance134.FontData.BoldAsString = resources.GetString("resource.BoldAsString77")
        Appearance135.BackColor = System.Drawing.Color.Red
        Appearance135.BackColor2 = System.Drawing.Color.Transparent
        Appearance135.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance135.FontData.BoldAsString = resources.GetString("resource.BoldAsString78")
        Appearance136.BackColor = System.Drawing.Color.Green
        Appearance136.BackColor2 = System.Drawing.Color.Transparent
        Appearance136.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance136.FontData.BoldAsString = resources.GetString("resource.BoldAsString79")
        Appearance137.BackColor = System.Drawing.Color.Green
        Appearance137.BackColor2 = System.Drawing.Color.Transparent
        Appearance137.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance137.FontData.BoldAsString = resources.GetString("resource.BoldAsString80")
        Appearance138.BackColor = System.Drawing.Color.Blue
        Appearance138.BackColor2 = System.Drawing.Color.Transparent
        Appearance138.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance138.FontData.BoldAsString = resources.GetString("resource.BoldAsString81")
        Appearance139.BackColor = System.Drawing.Color.Blue
        Appearance139.BackColor2 = System.Drawing.Color.Transparent
        Appearance139.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance139.FontData.BoldAsString = resources.GetString("resource.BoldAsString82")
        Appearance140.BackColor = System.Drawing.Color.Red
        Appearance140.BackColor2 = System.Drawing.Color.Transparent
        Appearance140.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance140.FontData.BoldAsString = resources.GetString("resource.BoldAsString83")
        Appearance141.BackColor = System.Drawing.Color.Red
        Appearance141.BackColor2 = System.Drawing.Color.Transparent
        Appearance141.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance141.FontData.BoldAsString = resources.GetString("resource.BoldAsString84")
        Appearance142.BackColor = System.Drawing.Color.Orange
        Appearance142.BackColor2 = System.Drawing.Color.Transparent
        Appearance142.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance142.FontData.BoldAsString = resources.GetString("resource.BoldAsString85")
        Appearance143.BackColor = System.Drawing.Color.Orange
        Appearance143.BackColor2 = System.Drawing.Color.Transparent
        Appearance143.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance143.FontData.BoldAsString = resources.GetString("resource.BoldAsString86")
        Appearance144.BackColor = System.Drawing.Color.Violet
        Appearance144.BackColor2 = System.Drawing.Color.Transparent
        Appearance144.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance144.FontData.BoldAsString = resources.GetString("resource.BoldAsString87")
        Appearance145.BackColor = System.Drawing.Color.Violet
        Appearance145.BackColor2 = System.Drawing.Color.Transparent
        Appearance145.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance145.FontData.BoldAsString = resources.GetString("resource.BoldAsString88")
        Appearance146.BackColor = System.Drawing.Color.Purple
        Appearance146.BackColor2 = System.Drawing.Color.Transparent
        Appearance146.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance146.FontData.BoldAsString = resources.GetString("resource.BoldAsString89")
        Appearance147.BackColor = System.Drawing.Color.Purple
        Appearance147.BackColor2 = System.Drawing.Color.Transparent
        Appearance147.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance147.FontData.BoldAsString = resources.GetString("resource.BoldAsString90")
        Appearance148.BackColor = System.Drawing.Color.Blue
        Appearance148.BackColor2 = System.Drawing.Color.Transparent
        Appearance148.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance148.FontData.BoldAsString = resources.GetString("resource.BoldAsString91")
        Appearance149.BackColor = System.Drawing.Color.Blue
        Appearance149.BackColor2 = System.Drawing.Color.Transparent
        Appearance149.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance149.FontData.BoldAsString = resources.GetString("resource.BoldAsString92")
        UltraGridColumn102.ValueBasedAppearance = ConditionValueAppearance5
        UltraGridColumn102.Width = 149
        '
        'UltraGridColumn103
        '
        UltraGridColumn103.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance150, "Appearance150")
        UltraGridColumn103.CellAppearance = Appearance150
        UltraGridColumn103.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn103.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn103.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance151.FontData.BoldAsString = resources.GetString("resource.BoldAsString93")
        UltraGridColumn103.Header.Appearance = Appearance151
        UltraGridColumn103.Header.Editor = Nothing
        UltraGridColumn103.Header.VisiblePosition = 4
        UltraGridColumn103.Hidden = True
        UltraGridColumn103.Width = 119
        '
        'UltraGridColumn104
        '
        UltraGridColumn104.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance152, "Appearance152")
        UltraGridColumn104.CellAppearance = Appearance152
        UltraGridColumn104.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn104.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn104.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance153.FontData.BoldAsString = resources.GetString("resource.BoldAsString94")
        UltraGridColumn104.Header.Appearance = Appearance153
        UltraGridColumn104.Header.Editor = Nothing
        UltraGridColumn104.Header.VisiblePosition = 5
        UltraGridColumn104.Hidden = True
        UltraGridColumn104.Width = 113
        '
        'UltraGridColumn105
        '
        UltraGridColumn105.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance154, "Appearance154")
        UltraGridColumn105.CellAppearance = Appearance154
        UltraGridColumn105.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn105.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn105.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance155.FontData.BoldAsString = resources.GetString("resource.BoldAsString95")
        UltraGridColumn105.Header.Appearance = Appearance155
        UltraGridColumn105.Header.Editor = Nothing
        UltraGridColumn105.Header.VisiblePosition = 6
        UltraGridColumn105.Hidden = True
        UltraGridColumn105.Width = 115
        '
        'UltraGridColumn106
        '
        UltraGridColumn106.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance156, "Appearance156")
        UltraGridColumn106.CellAppearance = Appearance156
        UltraGridColumn106.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn106.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn106.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance157.FontData.BoldAsString = resources.GetString("resource.BoldAsString96")
        UltraGridColumn106.Header.Appearance = Appearance157
        UltraGridColumn106.Header.Editor = Nothing
        UltraGridColumn106.Header.VisiblePosition = 7
        UltraGridColumn106.Hidden = True
        UltraGridColumn106.Width = 117
        '
        'UltraGridColumn107
        '
        UltraGridColumn107.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance158, "Appearance158")
        UltraGridColumn107.CellAppearance = Appearance158
        UltraGridColumn107.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn107.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn107.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance159.FontData.BoldAsString = resources.GetString("resource.BoldAsString97")
        UltraGridColumn107.Header.Appearance = Appearance159
        UltraGridColumn107.Header.Editor = Nothing
        UltraGridColumn107.Header.VisiblePosition = 8
        UltraGridColumn107.Hidden = True
        UltraGridColumn107.Width = 117
        '
        'UltraGridColumn108
        '
        UltraGridColumn108.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance160, "Appearance160")
        UltraGridColumn108.CellAppearance = Appearance160
        UltraGridColumn108.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        resources.ApplyResources(UltraGridColumn108, "UltraGridColumn77")
        Appearance161.FontData.BoldAsString = resources.GetString("resource.BoldAsString98")
        UltraGridColumn108.Header.Appearance = Appearance161
        UltraGridColumn108.Header.Editor = Nothing
        UltraGridColumn108.Header.VisiblePosition = 9
        UltraGridColumn108.Width = 182
        UltraGridColumn108.ForceApplyResources = ""
        '
        'UltraGridColumn109
        '
        UltraGridColumn109.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance162, "Appearance162")
        UltraGridColumn109.CellAppearance = Appearance162
        UltraGridColumn109.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn109.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance163.FontData.BoldAsString = resources.GetString("resource.BoldAsString99")
        UltraGridColumn109.Header.Appearance = Appearance163
        UltraGridColumn109.Header.Editor = Nothing
        UltraGridColumn109.Header.VisiblePosition = 0
        UltraGridColumn109.Width = 140
        '
        'UltraGridColumn110
        '
        UltraGridColumn110.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance164, "Appearance164")
        UltraGridColumn110.CellAppearance = Appearance164
        UltraGridColumn110.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn110.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        Appearance165.FontData.BoldAsString = resources.GetString("resource.BoldAsString100")
        UltraGridColumn110.Header.Appearance = Appearance165
        UltraGridColumn110.Header.Editor = Nothing
        UltraGridColumn110.Header.VisiblePosition = 10
        UltraGridColumn110.Width = 218
        '
        'UltraGridColumn122
        '
        UltraGridColumn122.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance166, "Appearance166")
        UltraGridColumn122.CellAppearance = Appearance166
        UltraGridColumn122.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn122.CellDisplayStyle = Infragistics.Win.UltraWinGrid.CellDisplayStyle.FormattedText
        UltraGridColumn122.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance167.FontData.BoldAsString = resources.GetString("resource.BoldAsString101")
        UltraGridColumn122.Header.Appearance = Appearance167
        UltraGridColumn122.Header.Editor = Nothing
        UltraGridColumn122.Header.VisiblePosition = 11
        UltraGridColumn122.Hidden = True
        UltraGridColumn122.Width = 195
        UltraGridBand4.Columns.AddRange(New Object() {UltraGridColumn99, UltraGridColumn100, UltraGridColumn101, UltraGridColumn102, UltraGridColumn103, UltraGridColumn104, UltraGridColumn105, UltraGridColumn106, UltraGridColumn107, UltraGridColumn108, UltraGridColumn109, UltraGridColumn110, UltraGridColumn122})
        UltraGridBand4.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        UltraGridBand4.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Appearance168.BackColor = System.Drawing.Color.Black
        Appearance168.BackColor2 = System.Drawing.Color.Black
        Appearance168.ForeColor = System.Drawing.Color.White
        UltraGridBand4.Override.HeaderAppearance = Appearance168
        Appearance169.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(36, Byte), Integer), CType(CType(36, Byte), Integer))
        UltraGridBand4.Override.RowAlternateAppearance = Appearance169
        Appearance170.BackColor = System.Drawing.Color.Black
        Appearance170.FontData.Name = resources.GetString("resource.Name1")
        Appearance170.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        Appearance170.ForeColor = System.Drawing.Color.White
        UltraGridBand4.Override.RowAppearance = Appearance170
        Me.iGridgrouped.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.iGridgrouped.DisplayLayout.BandsSerializer.Add(UltraGridBand4)
        Me.iGridgrouped.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGridgrouped.DisplayLayout.FilterDropDownButtonImage = CType(resources.GetObject("iGridgrouped.DisplayLayout.FilterDropDownButtonImage"), System.Drawing.Image)
        Me.iGridgrouped.DisplayLayout.FilterDropDownButtonImageActive = CType(resources.GetObject("iGridgrouped.DisplayLayout.FilterDropDownButtonImageActive"), System.Drawing.Image)
        Me.iGridgrouped.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGridgrouped.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.iGridgrouped.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.Horizontal
        Me.iGridgrouped.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Appearance171.BackColor = System.Drawing.Color.Black
        Appearance171.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance171.ForeColor = System.Drawing.Color.White
        Me.iGridgrouped.DisplayLayout.Override.HotTrackRowCellAppearance = Appearance171
        Me.iGridgrouped.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGridgrouped.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.[False]
        Me.iGridgrouped.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.iGridgrouped.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.iGridgrouped.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.None
        Me.iGridgrouped.DisplayLayout.SelectionOverlayBorderColor = System.Drawing.SystemColors.Highlight
        resources.ApplyResources(Me.iGridgrouped, "iGridgrouped")
        Me.iGridgrouped.Name = "iGridgrouped"
        Me.iGridgrouped.UseAppStyling = False
        Me.iGridgrouped.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.iGridgrouped.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraCalcManagerGrouped
        '
        Me.UltraCalcManagerGrouped.ContainingControl = Me
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemCurrentSymbol, Me.ModifyOrderToolStripMenuItem, Me.CancelOrderToolStripMenuItem, Me.ToolStripMenuItem1, Me.ForceCancelOrderToolStripMenuItem, Me.ToolStripSeparator6, Me.CopyToolStripMenuItem, Me.ToolStripSeparator5, Me.ResToolStripMenuItem, Me.ToolStripMenuItem2, Me.OrderHToolStripMenuItem, Me.ToolStripMenuItem3, Me.Mnususpend, Me.ToolStripMenuItem6, Me.ActivateOrderToolStripMenuItem, Me.ConfirmModificationToolStripMenuItem, Me.ManualFillToolStripMenuItem, Me.ToolStripMenuItem4, Me.OrderRejectionResonToolStripMenuItem, Me.ToolStripMenuItem5, Me.AddCallReferenceToolStripMenuItem, Me.ToolStripSeparator2, Me.NewAlertToolStripMenuItem, Me.NewConditionalOrderToolStripMenuItem, Me.ToolStripSeparator1, Me.ChartsToolStripMenuItem, Me.SymbolInfoToolStripMenuItem, Me.MarketDepthToolStripMenuItem, Me.mdp2, Me.FullQuoteToolStripMenuItem, Me.SymbolTradesToolStripMenuItem, Me.ContractSpecificationsToolStripMenuItem, Me.ShowFuturesContractsToolStripMenuItem, Me.AutoSortOnUpdateMyOrdersToolStripMenuItem, Me.ToolStripMenuItem8, Me.FilterThisBrokersOrdersToolStripMenuItem, Me.ToolStripMenuItem7, Me.AutoFitColumnsToWidthToolStripMenuItem, Me.ToolStripMenuItem10, Me.ToolStripSeparator3, Me.tlpop, Me.ToolStripSeparator4, Me.UserNameToolStripMenuItem, Me.ToolStripSeparator7, Me.ToolStripMenuItem9, Me.RefreshViewToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'ToolStripMenuItemCurrentSymbol
        '
        Me.ToolStripMenuItemCurrentSymbol.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        resources.ApplyResources(Me.ToolStripMenuItemCurrentSymbol, "ToolStripMenuItemCurrentSymbol")
        Me.ToolStripMenuItemCurrentSymbol.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripMenuItemCurrentSymbol.Name = "ToolStripMenuItemCurrentSymbol"
        '
        'ModifyOrderToolStripMenuItem
        '
        Me.ModifyOrderToolStripMenuItem.Image = My.Resources.Resources.ReAllocate
        Me.ModifyOrderToolStripMenuItem.Name = "ModifyOrderToolStripMenuItem"
        resources.ApplyResources(Me.ModifyOrderToolStripMenuItem, "ModifyOrderToolStripMenuItem")
        '
        'CancelOrderToolStripMenuItem
        '
        Me.CancelOrderToolStripMenuItem.Image = My.Resources.Resources.cancel_orders
        Me.CancelOrderToolStripMenuItem.Name = "CancelOrderToolStripMenuItem"
        resources.ApplyResources(Me.CancelOrderToolStripMenuItem, "CancelOrderToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ForceCancelOrderToolStripMenuItem
        '
        Me.ForceCancelOrderToolStripMenuItem.Name = "ForceCancelOrderToolStripMenuItem"
        resources.ApplyResources(Me.ForceCancelOrderToolStripMenuItem, "ForceCancelOrderToolStripMenuItem")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyOrderRequestDetails2ToolStripMenuItem, Me.CopyMktTicketID2ToolStripMenuItem, Me.CopyInvestorNumber2ToolStripMenuItem, Me.CopyOrderIDToolStripMenuItem1})
        Me.CopyToolStripMenuItem.Image = My.Resources.Resources.CopyIcon
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        resources.ApplyResources(Me.CopyToolStripMenuItem, "CopyToolStripMenuItem")
        '
        'CopyOrderRequestDetails2ToolStripMenuItem
        '
        resources.ApplyResources(Me.CopyOrderRequestDetails2ToolStripMenuItem, "CopyOrderRequestDetails2ToolStripMenuItem")
        Me.CopyOrderRequestDetails2ToolStripMenuItem.Name = "CopyOrderRequestDetails2ToolStripMenuItem"
        '
        'CopyMktTicketID2ToolStripMenuItem
        '
        resources.ApplyResources(Me.CopyMktTicketID2ToolStripMenuItem, "CopyMktTicketID2ToolStripMenuItem")
        Me.CopyMktTicketID2ToolStripMenuItem.Name = "CopyMktTicketID2ToolStripMenuItem"
        '
        'CopyInvestorNumber2ToolStripMenuItem
        '
        resources.ApplyResources(Me.CopyInvestorNumber2ToolStripMenuItem, "CopyInvestorNumber2ToolStripMenuItem")
        Me.CopyInvestorNumber2ToolStripMenuItem.Name = "CopyInvestorNumber2ToolStripMenuItem"
        '
        'CopyOrderIDToolStripMenuItem1
        '
        resources.ApplyResources(Me.CopyOrderIDToolStripMenuItem1, "CopyOrderIDToolStripMenuItem1")
        Me.CopyOrderIDToolStripMenuItem1.Name = "CopyOrderIDToolStripMenuItem1"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'ResToolStripMenuItem
        '
        Me.ResToolStripMenuItem.Image = My.Resources.Resources.redo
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
        Me.OrderHToolStripMenuItem.Image = My.Resources.Resources.History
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
        Me.Mnususpend.Image = My.Resources.Resources.Pause02
        Me.Mnususpend.Name = "Mnususpend"
        resources.ApplyResources(Me.Mnususpend, "Mnususpend")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'ActivateOrderToolStripMenuItem
        '
        Me.ActivateOrderToolStripMenuItem.Name = "ActivateOrderToolStripMenuItem"
        resources.ApplyResources(Me.ActivateOrderToolStripMenuItem, "ActivateOrderToolStripMenuItem")
        '
        'ConfirmModificationToolStripMenuItem
        '
        Me.ConfirmModificationToolStripMenuItem.Name = "ConfirmModificationToolStripMenuItem"
        resources.ApplyResources(Me.ConfirmModificationToolStripMenuItem, "ConfirmModificationToolStripMenuItem")
        '
        'ManualFillToolStripMenuItem
        '
        Me.ManualFillToolStripMenuItem.Image = My.Resources.Resources.Manual
        Me.ManualFillToolStripMenuItem.Name = "ManualFillToolStripMenuItem"
        resources.ApplyResources(Me.ManualFillToolStripMenuItem, "ManualFillToolStripMenuItem")
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'OrderRejectionResonToolStripMenuItem
        '
        Me.OrderRejectionResonToolStripMenuItem.Image = My.Resources.Resources.info
        Me.OrderRejectionResonToolStripMenuItem.Name = "OrderRejectionResonToolStripMenuItem"
        resources.ApplyResources(Me.OrderRejectionResonToolStripMenuItem, "OrderRejectionResonToolStripMenuItem")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'AddCallReferenceToolStripMenuItem
        '
        Me.AddCallReferenceToolStripMenuItem.Image = My.Resources.Resources.CallRef01
        Me.AddCallReferenceToolStripMenuItem.Name = "AddCallReferenceToolStripMenuItem"
        resources.ApplyResources(Me.AddCallReferenceToolStripMenuItem, "AddCallReferenceToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'NewAlertToolStripMenuItem
        '
        Me.NewAlertToolStripMenuItem.Name = "NewAlertToolStripMenuItem"
        resources.ApplyResources(Me.NewAlertToolStripMenuItem, "NewAlertToolStripMenuItem")
        '
        'NewConditionalOrderToolStripMenuItem
        '
        Me.NewConditionalOrderToolStripMenuItem.Name = "NewConditionalOrderToolStripMenuItem"
        resources.ApplyResources(Me.NewConditionalOrderToolStripMenuItem, "NewConditionalOrderToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ChartsToolStripMenuItem
        '
        Me.ChartsToolStripMenuItem.Image = My.Resources.Resources.Chart
        Me.ChartsToolStripMenuItem.Name = "ChartsToolStripMenuItem"
        resources.ApplyResources(Me.ChartsToolStripMenuItem, "ChartsToolStripMenuItem")
        '
        'SymbolInfoToolStripMenuItem
        '
        Me.SymbolInfoToolStripMenuItem.Name = "SymbolInfoToolStripMenuItem"
        resources.ApplyResources(Me.SymbolInfoToolStripMenuItem, "SymbolInfoToolStripMenuItem")
        '
        'MarketDepthToolStripMenuItem
        '
        Me.MarketDepthToolStripMenuItem.Name = "MarketDepthToolStripMenuItem"
        resources.ApplyResources(Me.MarketDepthToolStripMenuItem, "MarketDepthToolStripMenuItem")
        '
        'mdp2
        '
        Me.mdp2.Name = "mdp2"
        resources.ApplyResources(Me.mdp2, "mdp2")
        '
        'FullQuoteToolStripMenuItem
        '
        Me.FullQuoteToolStripMenuItem.Name = "FullQuoteToolStripMenuItem"
        resources.ApplyResources(Me.FullQuoteToolStripMenuItem, "FullQuoteToolStripMenuItem")
        '
        'SymbolTradesToolStripMenuItem
        '
        Me.SymbolTradesToolStripMenuItem.Name = "SymbolTradesToolStripMenuItem"
        resources.ApplyResources(Me.SymbolTradesToolStripMenuItem, "SymbolTradesToolStripMenuItem")
        '
        'ContractSpecificationsToolStripMenuItem
        '
        Me.ContractSpecificationsToolStripMenuItem.Name = "ContractSpecificationsToolStripMenuItem"
        resources.ApplyResources(Me.ContractSpecificationsToolStripMenuItem, "ContractSpecificationsToolStripMenuItem")
        '
        'ShowFuturesContractsToolStripMenuItem
        '
        Me.ShowFuturesContractsToolStripMenuItem.Name = "ShowFuturesContractsToolStripMenuItem"
        resources.ApplyResources(Me.ShowFuturesContractsToolStripMenuItem, "ShowFuturesContractsToolStripMenuItem")
        '
        'AutoSortOnUpdateMyOrdersToolStripMenuItem
        '
        Me.AutoSortOnUpdateMyOrdersToolStripMenuItem.Name = "AutoSortOnUpdateMyOrdersToolStripMenuItem"
        resources.ApplyResources(Me.AutoSortOnUpdateMyOrdersToolStripMenuItem, "AutoSortOnUpdateMyOrdersToolStripMenuItem")
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        '
        'FilterThisBrokersOrdersToolStripMenuItem
        '
        Me.FilterThisBrokersOrdersToolStripMenuItem.Name = "FilterThisBrokersOrdersToolStripMenuItem"
        resources.ApplyResources(Me.FilterThisBrokersOrdersToolStripMenuItem, "FilterThisBrokersOrdersToolStripMenuItem")
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        '
        'AutoFitColumnsToWidthToolStripMenuItem
        '
        Me.AutoFitColumnsToWidthToolStripMenuItem.Checked = True
        Me.AutoFitColumnsToWidthToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoFitColumnsToWidthToolStripMenuItem.Name = "AutoFitColumnsToWidthToolStripMenuItem"
        resources.ApplyResources(Me.AutoFitColumnsToWidthToolStripMenuItem, "AutoFitColumnsToWidthToolStripMenuItem")
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'tlpop
        '
        Me.tlpop.Name = "tlpop"
        resources.ApplyResources(Me.tlpop, "tlpop")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'UserNameToolStripMenuItem
        '
        Me.UserNameToolStripMenuItem.Image = My.Resources.Resources.user_wake_info_32_hot
        Me.UserNameToolStripMenuItem.Name = "UserNameToolStripMenuItem"
        resources.ApplyResources(Me.UserNameToolStripMenuItem, "UserNameToolStripMenuItem")
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        '
        'RefreshViewToolStripMenuItem
        '
        Me.RefreshViewToolStripMenuItem.Name = "RefreshViewToolStripMenuItem"
        resources.ApplyResources(Me.RefreshViewToolStripMenuItem, "RefreshViewToolStripMenuItem")
        '
        'UltraMessageBoxManager1
        '
        Me.UltraMessageBoxManager1.ContainingControl = Me
        Me.UltraMessageBoxManager1.EnableSounds = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraMessageBoxManager1.Style = Infragistics.Win.UltraMessageBox.MessageBoxStyle.Standard
        '
        'Igroup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.iGridgrouped)
        Me.Name = "Igroup"
        CType(Me.UltraDataGrouped, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iGridgrouped, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraCalcManagerGrouped, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
