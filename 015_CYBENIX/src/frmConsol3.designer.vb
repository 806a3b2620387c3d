Namespace CYBENIX
Partial Class frmConsol3
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsol3))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtAvailableForTrade", -1)
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencySymbol")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserId")
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Type")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CurrencyDecimals")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Amount")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtNewPortf", -1)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("UserId")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Market")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Curr")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Qty")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastPrice")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Change")
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Pers")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TotalMarketValue")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AvgCost")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustodianID")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubUserId")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ContractSize")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Reserved")
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Available")
        Dim UltraGridColumn26 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustodianName")
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerID")
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TP")
        Dim UltraGridColumn30 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TPQty")
        Dim UltraGridColumn31 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SL")
        Dim UltraGridColumn32 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SLQTY")
        Dim UltraGridColumn33 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BEP")
        Dim UltraGridColumn34 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastBid")
        Dim UltraGridColumn35 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastAsk")
        Dim UltraGridColumn36 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastVolume")
        Dim UltraGridColumn37 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarginPaid")
        Dim UltraGridColumn38 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PL")
        Dim UltraGridColumn39 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PLPer")
        Dim UltraGridColumn40 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TotalCost")
        Dim UltraGridColumn42 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Desc")
        Dim UltraGridColumn46 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PendingQuantity")
        Dim UltraGridColumn47 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ActualCost")
        Dim UltraGridColumn48 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PendingQuantityBuy")
        Dim UltraGridColumn49 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PendingQuantitySell")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AverageCostComm")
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
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign.Qty")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Filled")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Remaining")
        Dim UltraDataColumn14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign")
        Dim UltraDataColumn15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktOrdID")
        Dim UltraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTicket")
        Dim UltraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim UltraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrdType")
        Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Cancellable")
        Dim UltraDataColumn20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Resumittable")
        Dim UltraDataColumn21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerID")
        Dim UltraDataColumn22 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerSerial")
        Dim UltraDataColumn23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("EditHistory")
        Dim UltraDataColumn24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Rejected")
        Dim UltraDataColumn25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BuySell")
        Dim UltraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FullName")
        Dim UltraDataColumn27 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SubUserID")
        Dim UltraDataColumn28 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Suspendable")
        Dim UltraDataColumn29 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Custodian")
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
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraGridBand4 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtWatchlistDs", -1)
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SymbolAlias")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("pClose")
        Dim UltraGridColumn29 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("high")
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn41 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("low")
        Dim UltraGridColumn43 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("bid")
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn44 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("bidvol")
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn45 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("offer")
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn50 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("offervol")
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn51 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("cprice")
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn52 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("trades")
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn53 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("percent")
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn54 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("mvolume")
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn55 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("mvalue")
        Dim UltraGridColumn56 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vchange")
        Dim UltraGridColumn57 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ticker_id")
        Dim UltraGridColumn58 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("avgPrice")
        Dim UltraGridColumn59 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitUp")
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn60 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitDown")
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn61 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("arbcds")
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn62 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("High52")
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn63 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Low52")
        Dim UltraGridColumn64 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Open")
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn65 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKT", 0)
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim DockAreaPane1 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedLeft, New System.Guid("8e35f6ef-b664-43c1-af67-9aef22999acf"))
        Dim DockableControlPane1 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("132f377f-f898-4479-a25e-48ffe68f7670"), New System.Guid("8e35f6ef-b664-43c1-af67-9aef22999acf"), -1, New System.Guid("00000000-0000-0000-0000-000000000000"), -1)
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.TimeControl1 = New CYBENIX.timeControl()
        Me.UltraGrid2 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DtAvailableForTradeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsObjectsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsObjects = New CYBENIX.DsObjects()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Holding = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowHideColmunsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DtNewPortfBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.lblmsg = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlAddNotes = New Infragistics.Win.Misc.UltraPanel()
        Me.BtnClearNotes = New System.Windows.Forms.Button()
        Me.BtnCancelSaveNotes = New System.Windows.Forms.Button()
        Me.txtNotesToSend = New System.Windows.Forms.TextBox()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.BtnSaveNotesToSend = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.SuperMDP1 = New MeldeTo.SuperMDP()
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LinkAddNotes = New System.Windows.Forms.LinkLabel()
        Me.lblTime = New System.Windows.Forms.LinkLabel()
        Me.cboDays = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.lblLimitDown = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLimitUP = New System.Windows.Forms.LinkLabel()
        Me.Switch = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.txtMargin = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.CkBasketOrder = New System.Windows.Forms.CheckBox()
        Me.lblinitMargin = New Infragistics.Win.Misc.UltraLabel()
        Me.txtContract = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtmin = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblcost = New System.Windows.Forms.Label()
        Me.lblco = New System.Windows.Forms.Label()
        Me.cbSymbols = New CYBENIX.SymbolTextBox()
        Me.lblSource = New Infragistics.Win.Misc.UltraLabel()
        Me.lblContract = New Infragistics.Win.Misc.UltraLabel()
        Me.txtqty = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPrice = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cboUsers = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblname1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtStopPrice = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblstop = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.chkMarketValue = New System.Windows.Forms.CheckBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.txtmax = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.CboCustodian = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtUName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.RDsh = New System.Windows.Forms.RadioButton()
        Me.lblCom = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SwitchToSell = New System.Windows.Forms.CheckBox()
        Me.SwitchToBuy = New System.Windows.Forms.CheckBox()
        Me.lblmin = New Infragistics.Win.Misc.UltraLabel()
        Me.lblmax = New Infragistics.Win.Misc.UltraLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblPrice = New Infragistics.Win.Misc.UltraLabel()
        Me.cboOrders = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.txtValue = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cmdSubmit = New Infragistics.Win.Misc.UltraButton()
        Me.lblSymbol = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSP = New Infragistics.Win.Misc.UltraLabel()
        Me.cboInst = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboOddlots = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.RdQty = New System.Windows.Forms.RadioButton()
        Me.lblValid = New Infragistics.Win.Misc.UltraLabel()
        Me.cbValidity = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblName = New Infragistics.Win.Misc.UltraLabel()
        Me.cbosub = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblSub = New Infragistics.Win.Misc.UltraLabel()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DtWatchlistDsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsWatchlist = New CYBENIX.DsWatchlist()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.DtSymbolsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.bkFillWatchlist = New System.ComponentModel.BackgroundWorker()
        Me.BKUserFill = New System.ComponentModel.BackgroundWorker()
        Me.SellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreTradesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketDepthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BUYToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DsCustodianBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsCustodian = New CYBENIX.DsCustodian()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me._frmConsol3UnpinnedTabAreaLeft = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me.UltraDockManager1 = New Infragistics.Win.UltraWinDock.UltraDockManager(Me.components)
        Me._frmConsol3UnpinnedTabAreaRight = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmConsol3UnpinnedTabAreaTop = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmConsol3UnpinnedTabAreaBottom = New Infragistics.Win.UltraWinDock.UnpinnedTabArea()
        Me._frmConsol3AutoHideControl = New Infragistics.Win.UltraWinDock.AutoHideControl()
        Me.WindowDockingArea1 = New Infragistics.Win.UltraWinDock.WindowDockingArea()
        Me.DockableWindow1 = New Infragistics.Win.UltraWinDock.DockableWindow()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.DtCustodiansBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UltraMessageBoxManager1 = New Infragistics.Win.UltraMessageBox.UltraMessageBoxManager(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.ErrorProvider2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.UltraPopupControlContainer2 = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.UltraPopupControlContainer5 = New Infragistics.Win.Misc.UltraPopupControlContainer(Me.components)
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtAvailableForTradeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.Holding, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.DtNewPortfBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.pnlAddNotes.ClientArea.SuspendLayout()
        Me.pnlAddNotes.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.cboDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContract, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtmin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtqty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStopPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtmax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboCustodian, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOrders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboInst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOddlots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbValidity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbosub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtWatchlistDsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsWatchlist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtSymbolsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DsCustodianBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsCustodian, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WindowDockingArea1.SuspendLayout()
        Me.DockableWindow1.SuspendLayout()
        CType(Me.DtCustodiansBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.TimeControl1)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGrid2)
        resources.ApplyResources(Me.UltraTabPageControl1, "UltraTabPageControl1")
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        '
        'TimeControl1
        '
        resources.ApplyResources(Me.TimeControl1, "TimeControl1")
        Me.TimeControl1.Name = "TimeControl1"
        '
        'UltraGrid2
        '
        Me.UltraGrid2.DataSource = Me.DtAvailableForTradeBindingSource
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Appearance1, "Appearance1")
        Me.UltraGrid2.DisplayLayout.Appearance = Appearance1
        Me.UltraGrid2.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn10.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance2, "Appearance2")
        UltraGridColumn10.Header.Appearance = Appearance2
        resources.ApplyResources(UltraGridColumn10.Header, "UltraGridColumn10.Header")
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.VisiblePosition = 1
        UltraGridColumn10.MinWidth = 20
        UltraGridColumn10.Width = 87
        UltraGridColumn10.ForceApplyResources = "Header"
        UltraGridColumn11.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn11.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn11.Header.Editor = Nothing
        UltraGridColumn11.Header.VisiblePosition = 2
        UltraGridColumn11.Hidden = True
        UltraGridColumn11.Width = 45
        UltraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.MinWidth = 30
        UltraGridColumn1.Width = 57
        UltraGridColumn3.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.VisiblePosition = 3
        UltraGridColumn3.Hidden = True
        UltraGridColumn3.Width = 51
        UltraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn8.Header.Editor = Nothing
        UltraGridColumn8.Header.VisiblePosition = 4
        UltraGridColumn8.MinWidth = 90
        UltraGridColumn8.Width = 102
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn10, UltraGridColumn11, UltraGridColumn1, UltraGridColumn3, UltraGridColumn8})
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        UltraGridBand1.Override.RowAlternateAppearance = Appearance3
        Me.UltraGrid2.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.UltraGrid2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance4, "Appearance4")
        Me.UltraGrid2.DisplayLayout.GroupByBox.Appearance = Appearance4
        Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance5, "Appearance5")
        Me.UltraGrid2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance5
        Me.UltraGrid2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance6.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance6.BackColor2 = System.Drawing.SystemColors.Control
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance6.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance6, "Appearance6")
        Me.UltraGrid2.DisplayLayout.GroupByBox.PromptAppearance = Appearance6
        Me.UltraGrid2.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Appearance7.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Appearance7, "Appearance7")
        Me.UltraGrid2.DisplayLayout.Override.ActiveCellAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.SystemColors.Highlight
        Appearance8.ForeColor = System.Drawing.SystemColors.HighlightText
        resources.ApplyResources(Appearance8, "Appearance8")
        Me.UltraGrid2.DisplayLayout.Override.ActiveRowAppearance = Appearance8
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance9, "Appearance9")
        Me.UltraGrid2.DisplayLayout.Override.CardAreaAppearance = Appearance9
        Appearance10.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance10, "Appearance10")
        Appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid2.DisplayLayout.Override.CellAppearance = Appearance10
        Me.UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid2.DisplayLayout.Override.CellPadding = 0
        Appearance11.BackColor = System.Drawing.SystemColors.Control
        Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance11.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance11, "Appearance11")
        Me.UltraGrid2.DisplayLayout.Override.GroupByRowAppearance = Appearance11
        resources.ApplyResources(Appearance12, "Appearance12")
        Me.UltraGrid2.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.UltraGrid2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance13, "Appearance13")
        Me.UltraGrid2.DisplayLayout.Override.RowAppearance = Appearance13
        Me.UltraGrid2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Appearance14, "Appearance14")
        Me.UltraGrid2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance14
        Me.UltraGrid2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.UltraGrid2, "UltraGrid2")
        Me.UltraGrid2.Name = "UltraGrid2"
        Me.UltraGrid2.TabStop = False
        Me.UltraGrid2.UseAppStyling = False
        '
        'DtAvailableForTradeBindingSource
        '
        Me.DtAvailableForTradeBindingSource.DataMember = "DtAvailableForTrade"
        Me.DtAvailableForTradeBindingSource.DataSource = Me.DsObjectsBindingSource
        '
        'DsObjectsBindingSource
        '
        Me.DsObjectsBindingSource.DataSource = Me.DsObjects
        Me.DsObjectsBindingSource.Filter = ""
        Me.DsObjectsBindingSource.Position = 0
        '
        'DsObjects
        '
        Me.DsObjects.DataSetName = "DsObjects"
        Me.DsObjects.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.Holding)
        resources.ApplyResources(Me.UltraTabPageControl2, "UltraTabPageControl2")
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        '
        'Holding
        '
        Me.Holding.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Holding.DataSource = Me.DtNewPortfBindingSource
        Appearance15.BackColor = System.Drawing.SystemColors.Window
        Appearance15.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Holding.DisplayLayout.Appearance = Appearance15
        Me.Holding.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn2.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn2.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance16.ImageHAlign = Infragistics.Win.HAlign.Center
        UltraGridColumn2.Header.Appearance = Appearance16
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 0
        UltraGridColumn2.Hidden = True
        UltraGridColumn2.Width = 20
        UltraGridColumn12.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn12.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance17.ImageHAlign = Infragistics.Win.HAlign.Center
        UltraGridColumn12.Header.Appearance = Appearance17
        UltraGridColumn12.Header.Editor = Nothing
        UltraGridColumn12.Header.VisiblePosition = 1
        UltraGridColumn12.Width = 53
        UltraGridColumn13.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn13.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance18.ImageHAlign = Infragistics.Win.HAlign.Center
        UltraGridColumn13.Header.Appearance = Appearance18
        UltraGridColumn13.Header.Editor = Nothing
        UltraGridColumn13.Header.VisiblePosition = 2
        UltraGridColumn13.Hidden = True
        UltraGridColumn13.Width = 24
        UltraGridColumn14.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn14.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance19.ImageHAlign = Infragistics.Win.HAlign.Center
        UltraGridColumn14.Header.Appearance = Appearance19
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.VisiblePosition = 3
        UltraGridColumn14.Hidden = True
        UltraGridColumn14.Width = 32
        UltraGridColumn15.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn15.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance20.ImageHAlign = Infragistics.Win.HAlign.Center
        UltraGridColumn15.Header.Appearance = Appearance20
        UltraGridColumn15.Header.Editor = Nothing
        UltraGridColumn15.Header.VisiblePosition = 7
        UltraGridColumn15.Hidden = True
        UltraGridColumn15.Width = 51
        UltraGridColumn16.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn16.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn16.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance21.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance21, "Appearance21")
        UltraGridColumn16.Header.Appearance = Appearance21
        resources.ApplyResources(UltraGridColumn16.Header, "UltraGridColumn20.Header")
        UltraGridColumn16.Header.Editor = Nothing
        UltraGridColumn16.Header.VisiblePosition = 8
        UltraGridColumn16.Hidden = True
        UltraGridColumn16.Width = 30
        UltraGridColumn16.ForceApplyResources = "Header"
        UltraGridColumn17.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn17.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn17.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance22.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance22, "Appearance22")
        UltraGridColumn17.Header.Appearance = Appearance22
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.VisiblePosition = 9
        UltraGridColumn17.Hidden = True
        UltraGridColumn17.Width = 37
        UltraGridColumn18.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn18.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn18.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance23.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance23, "Appearance23")
        UltraGridColumn18.Header.Appearance = Appearance23
        UltraGridColumn18.Header.Editor = Nothing
        UltraGridColumn18.Header.VisiblePosition = 10
        UltraGridColumn18.Hidden = True
        UltraGridColumn18.Width = 42
        UltraGridColumn19.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn19.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn19.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance24.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance24, "Appearance24")
        UltraGridColumn19.Header.Appearance = Appearance24
        UltraGridColumn19.Header.Editor = Nothing
        UltraGridColumn19.Header.VisiblePosition = 11
        UltraGridColumn19.Hidden = True
        UltraGridColumn19.Width = 59
        UltraGridColumn20.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn20.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance25.ImageHAlign = Infragistics.Win.HAlign.Center
        resources.ApplyResources(Appearance25, "Appearance25")
        UltraGridColumn20.Header.Appearance = Appearance25
        UltraGridColumn20.Header.Editor = Nothing
        UltraGridColumn20.Header.VisiblePosition = 12
        UltraGridColumn20.Hidden = True
        UltraGridColumn20.Width = 66
        UltraGridColumn21.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn21.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn21.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance26.ImageHAlign = Infragistics.Win.HAlign.Center
        UltraGridColumn21.Header.Appearance = Appearance26
        UltraGridColumn21.Header.Editor = Nothing
        UltraGridColumn21.Header.VisiblePosition = 4
        UltraGridColumn21.Hidden = True
        UltraGridColumn21.Width = 40
        resources.ApplyResources(UltraGridColumn21.Header, "UltraGridColumn25.Header")
        UltraGridColumn21.ForceApplyResources = "Header"
        UltraGridColumn22.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn22.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance27.ImageHAlign = Infragistics.Win.HAlign.Center
        UltraGridColumn22.Header.Appearance = Appearance27
        UltraGridColumn22.Header.Editor = Nothing
        UltraGridColumn22.Header.VisiblePosition = 15
        UltraGridColumn22.Width = 66
        resources.ApplyResources(UltraGridColumn22.Header, "UltraGridColumn26.Header")
        UltraGridColumn22.ForceApplyResources = "Header"
        UltraGridColumn23.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn23.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn23.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance28.ImageHAlign = Infragistics.Win.HAlign.Center
        UltraGridColumn23.Header.Appearance = Appearance28
        resources.ApplyResources(UltraGridColumn23.Header, "UltraGridColumn41.Header")
        UltraGridColumn23.Header.Editor = Nothing
        UltraGridColumn23.Header.VisiblePosition = 13
        UltraGridColumn23.Hidden = True
        UltraGridColumn23.Width = 65
        UltraGridColumn23.ForceApplyResources = "Header"
        UltraGridColumn24.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn24.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn24.Header.Editor = Nothing
        UltraGridColumn24.Header.VisiblePosition = 14
        UltraGridColumn24.Hidden = True
        UltraGridColumn24.Width = 48
        resources.ApplyResources(UltraGridColumn24.Header, "UltraGridColumn42.Header")
        UltraGridColumn24.ForceApplyResources = "Header"
        UltraGridColumn25.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn25.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn25.Header.Editor = Nothing
        UltraGridColumn25.Header.VisiblePosition = 6
        UltraGridColumn25.Width = 61
        resources.ApplyResources(UltraGridColumn25.Header, "UltraGridColumn43.Header")
        UltraGridColumn25.ForceApplyResources = "Header"
        UltraGridColumn26.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn26.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn26.Header, "UltraGridColumn44.Header")
        UltraGridColumn26.Header.Editor = Nothing
        UltraGridColumn26.Header.VisiblePosition = 5
        UltraGridColumn26.Hidden = True
        UltraGridColumn26.Width = 44
        UltraGridColumn26.ForceApplyResources = "Header"
        UltraGridColumn27.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn27.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn27.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn27.Header.Editor = Nothing
        UltraGridColumn27.Header.VisiblePosition = 16
        UltraGridColumn27.Hidden = True
        UltraGridColumn27.Width = 69
        UltraGridColumn28.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn28.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn28.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn28.Header.Editor = Nothing
        UltraGridColumn28.Header.VisiblePosition = 17
        UltraGridColumn28.Hidden = True
        UltraGridColumn28.Width = 38
        UltraGridColumn30.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn30.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn30.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn30.Header.Editor = Nothing
        UltraGridColumn30.Header.VisiblePosition = 18
        UltraGridColumn30.Hidden = True
        UltraGridColumn30.Width = 38
        UltraGridColumn31.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn31.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn31.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn31.Header.Editor = Nothing
        UltraGridColumn31.Header.VisiblePosition = 19
        UltraGridColumn31.Hidden = True
        UltraGridColumn31.Width = 38
        UltraGridColumn32.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn32.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn32.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn32.Header.Editor = Nothing
        UltraGridColumn32.Header.VisiblePosition = 20
        UltraGridColumn32.Hidden = True
        UltraGridColumn32.Width = 38
        UltraGridColumn33.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn33.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn33.Header.Editor = Nothing
        UltraGridColumn33.Header.VisiblePosition = 21
        UltraGridColumn33.Width = 66
        UltraGridColumn34.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn34.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn34.Header, "UltraGridColumn51.Header")
        UltraGridColumn34.Header.Editor = Nothing
        UltraGridColumn34.Header.VisiblePosition = 22
        UltraGridColumn34.Hidden = True
        UltraGridColumn34.Width = 14
        UltraGridColumn34.ForceApplyResources = "Header"
        UltraGridColumn35.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn35.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn35.Header, "UltraGridColumn52.Header")
        UltraGridColumn35.Header.Editor = Nothing
        UltraGridColumn35.Header.VisiblePosition = 23
        UltraGridColumn35.Hidden = True
        UltraGridColumn35.Width = 19
        UltraGridColumn35.ForceApplyResources = "Header"
        UltraGridColumn36.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn36.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn36.Header, "UltraGridColumn53.Header")
        UltraGridColumn36.Header.Editor = Nothing
        UltraGridColumn36.Header.VisiblePosition = 24
        UltraGridColumn36.Hidden = True
        UltraGridColumn36.Width = 34
        UltraGridColumn36.ForceApplyResources = "Header"
        UltraGridColumn37.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn37.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn37.Header, "UltraGridColumn54.Header")
        UltraGridColumn37.Header.Editor = Nothing
        UltraGridColumn37.Header.VisiblePosition = 25
        UltraGridColumn37.Hidden = True
        UltraGridColumn37.Width = 33
        UltraGridColumn37.ForceApplyResources = "Header"
        UltraGridColumn38.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn38.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn38.Header.Editor = Nothing
        UltraGridColumn38.Header.VisiblePosition = 26
        UltraGridColumn38.Hidden = True
        UltraGridColumn38.Width = 40
        UltraGridColumn39.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn39.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn39.Header, "UltraGridColumn56.Header")
        UltraGridColumn39.Header.Editor = Nothing
        UltraGridColumn39.Header.VisiblePosition = 27
        UltraGridColumn39.Hidden = True
        UltraGridColumn39.Width = 48
        UltraGridColumn39.ForceApplyResources = "Header"
        UltraGridColumn40.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn40.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn40.Header, "UltraGridColumn57.Header")
        UltraGridColumn40.Header.Editor = Nothing
        UltraGridColumn40.Header.VisiblePosition = 28
        UltraGridColumn40.Hidden = True
        UltraGridColumn40.Width = 58
        UltraGridColumn40.ForceApplyResources = "Header"
        UltraGridColumn42.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        UltraGridColumn42.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn42.Header.Editor = Nothing
        UltraGridColumn42.Header.VisiblePosition = 29
        UltraGridColumn42.Hidden = True
        UltraGridColumn42.Width = 69
        UltraGridColumn46.Header.Editor = Nothing
        UltraGridColumn46.Header.VisiblePosition = 30
        UltraGridColumn46.Hidden = True
        UltraGridColumn46.Width = 38
        UltraGridColumn47.Header.Editor = Nothing
        UltraGridColumn47.Header.VisiblePosition = 31
        UltraGridColumn47.Hidden = True
        UltraGridColumn47.Width = 34
        UltraGridColumn48.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn48.Header.Editor = Nothing
        UltraGridColumn48.Header.VisiblePosition = 32
        UltraGridColumn48.Hidden = True
        UltraGridColumn48.Width = 44
        UltraGridColumn49.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        UltraGridColumn49.Header.Editor = Nothing
        UltraGridColumn49.Header.VisiblePosition = 33
        UltraGridColumn49.Hidden = True
        UltraGridColumn49.Width = 44
        resources.ApplyResources(Appearance29, "Appearance29")
        UltraGridColumn5.CellAppearance = Appearance29
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance30, "Appearance30")
        UltraGridColumn5.Header.Appearance = Appearance30
        resources.ApplyResources(UltraGridColumn5.Header, "UltraGridColumn5.Header")
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.VisiblePosition = 34
        UltraGridColumn5.Hidden = True
        UltraGridColumn5.Width = 79
        UltraGridColumn5.ForceApplyResources = "Header"
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn2, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18, UltraGridColumn19, UltraGridColumn20, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn24, UltraGridColumn25, UltraGridColumn26, UltraGridColumn27, UltraGridColumn28, UltraGridColumn30, UltraGridColumn31, UltraGridColumn32, UltraGridColumn33, UltraGridColumn34, UltraGridColumn35, UltraGridColumn36, UltraGridColumn37, UltraGridColumn38, UltraGridColumn39, UltraGridColumn40, UltraGridColumn42, UltraGridColumn46, UltraGridColumn47, UltraGridColumn48, UltraGridColumn49, UltraGridColumn5})
        Appearance31.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        UltraGridBand2.Override.RowAlternateAppearance = Appearance31
        Me.Holding.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.Holding.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.Holding.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance32.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance32.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance32.BorderColor = System.Drawing.SystemColors.Window
        Me.Holding.DisplayLayout.GroupByBox.Appearance = Appearance32
        Appearance33.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Holding.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance33
        Me.Holding.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance34.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance34.BackColor2 = System.Drawing.SystemColors.Control
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance34.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Holding.DisplayLayout.GroupByBox.PromptAppearance = Appearance34
        Me.Holding.DisplayLayout.MaxColScrollRegions = 1
        Me.Holding.DisplayLayout.MaxRowScrollRegions = 1
        Appearance35.BackColor = System.Drawing.SystemColors.Window
        Appearance35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Holding.DisplayLayout.Override.ActiveCellAppearance = Appearance35
        Appearance36.BackColor = System.Drawing.SystemColors.Highlight
        Appearance36.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Holding.DisplayLayout.Override.ActiveRowAppearance = Appearance36
        Me.Holding.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.Holding.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance37, "Appearance37")
        Me.Holding.DisplayLayout.Override.CardAreaAppearance = Appearance37
        Appearance38.BorderColor = System.Drawing.Color.Silver
        Appearance38.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Holding.DisplayLayout.Override.CellAppearance = Appearance38
        Me.Holding.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.Holding.DisplayLayout.Override.CellPadding = 0
        Appearance39.BackColor = System.Drawing.SystemColors.Control
        Appearance39.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance39.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance39.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance39.BorderColor = System.Drawing.SystemColors.Window
        Me.Holding.DisplayLayout.Override.GroupByRowAppearance = Appearance39
        Me.Holding.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.Holding.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance40.BackColor = System.Drawing.SystemColors.Window
        Appearance40.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance40, "Appearance40")
        Me.Holding.DisplayLayout.Override.RowAppearance = Appearance40
        Me.Holding.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance41.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Appearance41, "Appearance41")
        Me.Holding.DisplayLayout.Override.TemplateAddRowAppearance = Appearance41
        Me.Holding.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Holding.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.Holding, "Holding")
        Me.Holding.Name = "Holding"
        Me.Holding.TabStop = False
        Me.Holding.UseAppStyling = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowHideColmunsToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
        '
        'ShowHideColmunsToolStripMenuItem
        '
        Me.ShowHideColmunsToolStripMenuItem.Name = "ShowHideColmunsToolStripMenuItem"
        resources.ApplyResources(Me.ShowHideColmunsToolStripMenuItem, "ShowHideColmunsToolStripMenuItem")
        '
        'DtNewPortfBindingSource
        '
        Me.DtNewPortfBindingSource.DataMember = "DtNewPortf"
        Me.DtNewPortfBindingSource.DataSource = Me.DsObjectsBindingSource
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.lblmsg)
        resources.ApplyResources(Me.UltraTabPageControl3, "UltraTabPageControl3")
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        '
        'lblmsg
        '
        resources.ApplyResources(Me.lblmsg, "lblmsg")
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.UseAppStyling = False
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.UltraTabPageControl4, "UltraTabPageControl4")
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.pnlAddNotes)
        resources.ApplyResources(Me.UltraTabPageControl5, "UltraTabPageControl5")
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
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
        Me.pnlAddNotes.ClientArea.Controls.Add(Me.UltraLabel2)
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
        'UltraLabel2
        '
        Appearance42.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance42, "Appearance42")
        Me.UltraLabel2.Appearance = Appearance42
        resources.ApplyResources(Me.UltraLabel2, "UltraLabel2")
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Tag = ""
        Me.UltraLabel2.UseAppStyling = False
        '
        'BtnSaveNotesToSend
        '
        Me.BtnSaveNotesToSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.BtnSaveNotesToSend, "BtnSaveNotesToSend")
        Me.BtnSaveNotesToSend.ForeColor = System.Drawing.Color.White
        Me.BtnSaveNotesToSend.Name = "BtnSaveNotesToSend"
        Me.BtnSaveNotesToSend.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.SuperMDP1)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'SuperMDP1
        '
        resources.ApplyResources(Me.SuperMDP1, "SuperMDP1")
        Me.SuperMDP1.Name = "SuperMDP1"
        Me.SuperMDP1.TabStop = False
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
        UltraDataColumn4.DefaultValue = "0"
        UltraDataColumn5.AllowDBNull = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn5.DataType = GetType(Integer)
        UltraDataColumn5.DefaultValue = 0
        UltraDataColumn6.DefaultValue = "BUY"
        UltraDataColumn8.DataType = GetType(Integer)
        UltraDataColumn11.DataType = GetType(Double)
        UltraDataColumn12.DataType = GetType(Double)
        UltraDataColumn13.DataType = GetType(Double)
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9, UltraDataColumn10, UltraDataColumn11, UltraDataColumn12, UltraDataColumn13, UltraDataColumn14, UltraDataColumn15, UltraDataColumn16, UltraDataColumn17, UltraDataColumn18, UltraDataColumn19, UltraDataColumn20, UltraDataColumn21, UltraDataColumn22, UltraDataColumn23, UltraDataColumn24, UltraDataColumn25, UltraDataColumn26, UltraDataColumn27, UltraDataColumn28, UltraDataColumn29})
        '
        'LineShape5
        '
        resources.ApplyResources(Me.LineShape5, "LineShape5")
        Me.LineShape5.Name = "LineShape5"
        '
        'LineShape4
        '
        resources.ApplyResources(Me.LineShape4, "LineShape4")
        Me.LineShape4.Name = "LineShape4"
        '
        'LineShape3
        '
        resources.ApplyResources(Me.LineShape3, "LineShape3")
        Me.LineShape3.Name = "LineShape3"
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        resources.ApplyResources(Me.LineShape2, "LineShape2")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.LinkAddNotes)
        Me.Panel3.Controls.Add(Me.lblTime)
        Me.Panel3.Controls.Add(Me.cboDays)
        Me.Panel3.Controls.Add(Me.lblLimitDown)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.lblLimitUP)
        Me.Panel3.Controls.Add(Me.Switch)
        Me.Panel3.Controls.Add(Me.txtMargin)
        Me.Panel3.Controls.Add(Me.CkBasketOrder)
        Me.Panel3.Controls.Add(Me.lblinitMargin)
        Me.Panel3.Controls.Add(Me.txtContract)
        Me.Panel3.Controls.Add(Me.txtmin)
        Me.Panel3.Controls.Add(Me.lblcost)
        Me.Panel3.Controls.Add(Me.lblco)
        Me.Panel3.Controls.Add(Me.cbSymbols)
        Me.Panel3.Controls.Add(Me.lblSource)
        Me.Panel3.Controls.Add(Me.lblContract)
        Me.Panel3.Controls.Add(Me.txtqty)
        Me.Panel3.Controls.Add(Me.txtPrice)
        Me.Panel3.Controls.Add(Me.cboUsers)
        Me.Panel3.Controls.Add(Me.lblname1)
        Me.Panel3.Controls.Add(Me.txtStopPrice)
        Me.Panel3.Controls.Add(Me.lblstop)
        Me.Panel3.Controls.Add(Me.UltraLabel3)
        Me.Panel3.Controls.Add(Me.chkMarketValue)
        Me.Panel3.Controls.Add(Me.ComboBox1)
        Me.Panel3.Controls.Add(Me.txtmax)
        Me.Panel3.Controls.Add(Me.CboCustodian)
        Me.Panel3.Controls.Add(Me.UltraLabel1)
        Me.Panel3.Controls.Add(Me.txtUName)
        Me.Panel3.Controls.Add(Me.RDsh)
        Me.Panel3.Controls.Add(Me.lblCom)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.SwitchToSell)
        Me.Panel3.Controls.Add(Me.SwitchToBuy)
        Me.Panel3.Controls.Add(Me.lblmin)
        Me.Panel3.Controls.Add(Me.lblmax)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Controls.Add(Me.lblPrice)
        Me.Panel3.Controls.Add(Me.cboOrders)
        Me.Panel3.Controls.Add(Me.txtValue)
        Me.Panel3.Controls.Add(Me.cmdSubmit)
        Me.Panel3.Controls.Add(Me.lblSymbol)
        Me.Panel3.Controls.Add(Me.lblSP)
        Me.Panel3.Controls.Add(Me.cboInst)
        Me.Panel3.Controls.Add(Me.cboOddlots)
        Me.Panel3.Controls.Add(Me.RdQty)
        Me.Panel3.Controls.Add(Me.lblValid)
        Me.Panel3.Controls.Add(Me.cbValidity)
        Me.Panel3.Controls.Add(Me.lblName)
        Me.Panel3.Controls.Add(Me.cbosub)
        Me.Panel3.Controls.Add(Me.lblSub)
        Me.Panel3.Controls.Add(Me.ShapeContainer1)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.UltraLabel4)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'LinkAddNotes
        '
        resources.ApplyResources(Me.LinkAddNotes, "LinkAddNotes")
        Me.LinkAddNotes.Name = "LinkAddNotes"
        Me.LinkAddNotes.TabStop = True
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
        'lblLimitDown
        '
        resources.ApplyResources(Me.lblLimitDown, "lblLimitDown")
        Me.lblLimitDown.Name = "lblLimitDown"
        Me.lblLimitDown.TabStop = True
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
        'Switch
        '
        resources.ApplyResources(Me.Switch, "Switch")
        Me.Switch.BackColor = System.Drawing.Color.Transparent
        Me.Switch.BorderShadowColor = System.Drawing.Color.Empty
        Me.Switch.BorderShadowDepth = CType(2, Byte)
        Me.Switch.Image = resources.GetObject("Switch.Image")
        Me.Switch.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.Switch.Name = "Switch"
        Me.Switch.ScaleImage = Infragistics.Win.ScaleImage.Always
        Me.Switch.UseAppStyling = False
        '
        'txtMargin
        '
        Appearance43.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance43.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance43, "Appearance43")
        Me.txtMargin.Appearance = Appearance43
        resources.ApplyResources(Me.txtMargin, "txtMargin")
        Me.txtMargin.Name = "txtMargin"
        Me.txtMargin.ReadOnly = True
        Me.txtMargin.TabStop = False
        Me.txtMargin.UseAppStyling = False
        '
        'CkBasketOrder
        '
        resources.ApplyResources(Me.CkBasketOrder, "CkBasketOrder")
        Me.CkBasketOrder.Name = "CkBasketOrder"
        Me.CkBasketOrder.Tag = "-1"
        Me.CkBasketOrder.UseVisualStyleBackColor = True
        '
        'lblinitMargin
        '
        resources.ApplyResources(Me.lblinitMargin, "lblinitMargin")
        Me.lblinitMargin.Name = "lblinitMargin"
        Me.lblinitMargin.UseAppStyling = False
        '
        'txtContract
        '
        Appearance44.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance44.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance44, "Appearance44")
        Me.txtContract.Appearance = Appearance44
        resources.ApplyResources(Me.txtContract, "txtContract")
        Me.txtContract.Name = "txtContract"
        Me.txtContract.TabStop = False
        Me.txtContract.UseAppStyling = False
        '
        'txtmin
        '
        Appearance45.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance45, "Appearance45")
        Me.txtmin.Appearance = Appearance45
        resources.ApplyResources(Me.txtmin, "txtmin")
        Me.txtmin.Name = "txtmin"
        Me.txtmin.TabStop = False
        Me.txtmin.UseAppStyling = False
        '
        'lblcost
        '
        Me.lblcost.AutoEllipsis = True
        resources.ApplyResources(Me.lblcost, "lblcost")
        Me.lblcost.Name = "lblcost"
        '
        'lblco
        '
        resources.ApplyResources(Me.lblco, "lblco")
        Me.lblco.Name = "lblco"
        '
        'cbSymbols
        '
        resources.ApplyResources(Me.cbSymbols, "cbSymbols")
        Me.cbSymbols.Name = "cbSymbols"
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
        Appearance46.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance46.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance46, "Appearance46")
        Me.txtqty.Appearance = Appearance46
        resources.ApplyResources(Me.txtqty, "txtqty")
        Me.txtqty.Name = "txtqty"
        Me.txtqty.UseAppStyling = False
        '
        'txtPrice
        '
        Appearance47.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance47.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance47, "Appearance47")
        Me.txtPrice.Appearance = Appearance47
        resources.ApplyResources(Me.txtPrice, "txtPrice")
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.UseAppStyling = False
        '
        'cboUsers
        '
        Appearance48.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance48.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance48.ForeColorDisabled = System.Drawing.Color.Black
        resources.ApplyResources(Appearance48, "Appearance48")
        Me.cboUsers.Appearance = Appearance48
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
        resources.ApplyResources(Me.lblname1, "lblname1")
        Me.lblname1.Name = "lblname1"
        Me.lblname1.Tag = "-1"
        Me.lblname1.UseAppStyling = False
        '
        'txtStopPrice
        '
        Appearance49.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance49, "Appearance49")
        Me.txtStopPrice.Appearance = Appearance49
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
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'txtmax
        '
        Appearance50.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        resources.ApplyResources(Appearance50, "Appearance50")
        Me.txtmax.Appearance = Appearance50
        resources.ApplyResources(Me.txtmax, "txtmax")
        Me.txtmax.Name = "txtmax"
        Me.txtmax.TabStop = False
        Me.txtmax.UseAppStyling = False
        '
        'CboCustodian
        '
        Me.CboCustodian.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance51.BackColor = System.Drawing.Color.White
        Appearance51.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance51.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        resources.ApplyResources(Appearance51, "Appearance51")
        Me.CboCustodian.DisplayLayout.AddNewBox.Appearance = Appearance51
        Me.CboCustodian.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance52.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance52.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance52.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance52, "Appearance52")
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonAppearance = Appearance52
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Appearance53.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance53, "Appearance53")
        Me.CboCustodian.DisplayLayout.Appearance = Appearance53
        UltraGridBand3.AutoPreviewEnabled = True
        UltraGridBand3.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.CboCustodian.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Appearance54.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance54.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance54.FontData.Name = resources.GetString("resource.Name")
        Appearance54.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance54.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance54, "Appearance54")
        Me.CboCustodian.DisplayLayout.CaptionAppearance = Appearance54
        Appearance55.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        Appearance55.FontData.Name = resources.GetString("resource.Name1")
        Appearance55.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        Appearance55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance55.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance55.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance55, "Appearance55")
        Me.CboCustodian.DisplayLayout.GroupByBox.Appearance = Appearance55
        Me.CboCustodian.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
        Appearance56.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance56, "Appearance56")
        Me.CboCustodian.DisplayLayout.Override.CardAreaAppearance = Appearance56
        Appearance57.BorderColor = System.Drawing.Color.Transparent
        Appearance57.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        Appearance57.FontData.Name = resources.GetString("resource.Name2")
        resources.ApplyResources(Appearance57, "Appearance57")
        Me.CboCustodian.DisplayLayout.Override.CellAppearance = Appearance57
        Appearance58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance58.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance58.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance58, "Appearance58")
        Me.CboCustodian.DisplayLayout.Override.CellButtonAppearance = Appearance58
        Appearance59.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        resources.ApplyResources(Appearance59, "Appearance59")
        Me.CboCustodian.DisplayLayout.Override.FilterCellAppearance = Appearance59
        Appearance60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance60.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.CboCustodian.DisplayLayout.Override.FilterClearButtonAppearance = Appearance60
        Appearance61.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance61.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        resources.ApplyResources(Appearance61, "Appearance61")
        Me.CboCustodian.DisplayLayout.Override.FilterRowPromptAppearance = Appearance61
        Appearance62.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance62.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        Appearance62.FontData.Name = resources.GetString("resource.Name3")
        Appearance62.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        Appearance62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance62.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        Appearance62.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.CboCustodian.DisplayLayout.Override.HeaderAppearance = Appearance62
        Me.CboCustodian.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance63.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Appearance63, "Appearance63")
        Me.CboCustodian.DisplayLayout.Override.RowAlternateAppearance = Appearance63
        Appearance64.BorderColor = System.Drawing.Color.Transparent
        Me.CboCustodian.DisplayLayout.Override.RowAppearance = Appearance64
        Me.CboCustodian.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance65.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance65, "Appearance65")
        Me.CboCustodian.DisplayLayout.Override.RowSelectorAppearance = Appearance65
        Appearance66.BorderColor = System.Drawing.Color.Transparent
        Appearance66.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Appearance66, "Appearance66")
        Me.CboCustodian.DisplayLayout.Override.SelectedCellAppearance = Appearance66
        Appearance67.BorderColor = System.Drawing.Color.Transparent
        Appearance67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance67.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance67.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.Override.SelectedRowAppearance = Appearance67
        Appearance68.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance68.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance68, "Appearance68")
        ScrollBarLook1.Appearance = Appearance68
        Appearance69.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook1.AppearanceHorizontal = Appearance69
        Appearance70.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance70.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.AppearanceVertical = Appearance70
        Appearance71.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance71
        Appearance72.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance72.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.TrackAppearanceVertical = Appearance72
        Me.CboCustodian.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.CboCustodian.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.CboCustodian.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        resources.ApplyResources(Me.CboCustodian, "CboCustodian")
        Me.CboCustodian.Name = "CboCustodian"
        Me.CboCustodian.TabStop = False
        Me.CboCustodian.UseAppStyling = False
        '
        'UltraLabel1
        '
        resources.ApplyResources(Me.UltraLabel1, "UltraLabel1")
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.UseAppStyling = False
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
        'SwitchToSell
        '
        resources.ApplyResources(Me.SwitchToSell, "SwitchToSell")
        Me.SwitchToSell.BackColor = System.Drawing.Color.LightCoral
        Me.SwitchToSell.Name = "SwitchToSell"
        Me.SwitchToSell.UseVisualStyleBackColor = False
        '
        'SwitchToBuy
        '
        resources.ApplyResources(Me.SwitchToBuy, "SwitchToBuy")
        Me.SwitchToBuy.BackColor = System.Drawing.Color.SkyBlue
        Me.SwitchToBuy.Name = "SwitchToBuy"
        Me.SwitchToBuy.UseVisualStyleBackColor = False
        '
        'lblmin
        '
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
        Me.PictureBox1.Image = Global.My.Resources.Resources.Search2
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'lblPrice
        '
        resources.ApplyResources(Me.lblPrice, "lblPrice")
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Tag = "سعر الوحدة"
        Me.lblPrice.UseAppStyling = False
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
        Appearance73.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance73.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtValue.Appearance = Appearance73
        resources.ApplyResources(Me.txtValue, "txtValue")
        Me.txtValue.Name = "txtValue"
        Me.txtValue.TabStop = False
        Me.txtValue.UseAppStyling = False
        '
        'cmdSubmit
        '
        Appearance74.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Appearance74, "Appearance74")
        Me.cmdSubmit.Appearance = Appearance74
        resources.ApplyResources(Me.cmdSubmit, "cmdSubmit")
        Me.cmdSubmit.Name = "cmdSubmit"
        Me.cmdSubmit.TabStop = False
        Me.cmdSubmit.UseAppStyling = False
        '
        'lblSymbol
        '
        resources.ApplyResources(Me.lblSymbol, "lblSymbol")
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Tag = "الرمز"
        Me.lblSymbol.UseAppStyling = False
        '
        'lblSP
        '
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
        Appearance75.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance75.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance75.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Me.cboOddlots.Appearance = Appearance75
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
        resources.ApplyResources(Me.lblValid, "lblValid")
        Me.lblValid.Name = "lblValid"
        Me.lblValid.Tag = "الصلاحية"
        Me.lblValid.UseAppStyling = False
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
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        Me.lblName.Tag = "#/الاسم "
        Me.lblName.UseAppStyling = False
        '
        'cbosub
        '
        Appearance76.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance76.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.cbosub.Appearance = Appearance76
        Me.cbosub.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Me.cbosub.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        resources.ApplyResources(Me.cbosub, "cbosub")
        Me.cbosub.Name = "cbosub"
        Me.cbosub.TabStop = False
        Me.cbosub.UseAppStyling = False
        '
        'lblSub
        '
        resources.ApplyResources(Me.lblSub, "lblSub")
        Me.lblSub.Name = "lblSub"
        Me.lblSub.Tag = "الرقم الفرعي"
        Me.lblSub.UseAppStyling = False
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.TabStop = False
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.UltraTabControl1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'UltraTabControl1
        '
        Appearance77.BorderAlpha = Infragistics.Win.Alpha.Transparent
        Appearance77.BorderColor = System.Drawing.Color.Black
        Me.UltraTabControl1.Appearance = Appearance77
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl5)
        resources.ApplyResources(Me.UltraTabControl1, "UltraTabControl1")
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.PropertyPage
        resources.ApplyResources(Appearance78, "Appearance78")
        UltraTab1.Appearance = Appearance78
        UltraTab1.TabPage = Me.UltraTabPageControl1
        resources.ApplyResources(UltraTab1, "UltraTab1")
        UltraTab1.ForceApplyResources = ""
        UltraTab2.TabPage = Me.UltraTabPageControl2
        resources.ApplyResources(UltraTab2, "UltraTab2")
        UltraTab2.ForceApplyResources = ""
        UltraTab3.TabPage = Me.UltraTabPageControl3
        resources.ApplyResources(UltraTab3, "UltraTab3")
        UltraTab3.ForceApplyResources = ""
        UltraTab4.Key = "help"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        resources.ApplyResources(UltraTab4, "UltraTab5")
        UltraTab4.ForceApplyResources = ""
        UltraTab5.TabPage = Me.UltraTabPageControl5
        resources.ApplyResources(UltraTab5, "UltraTab4")
        UltraTab5.Visible = False
        UltraTab5.ForceApplyResources = ""
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5})
        Me.UltraTabControl1.TabStop = False
        Me.UltraTabControl1.UseAppStyling = False
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        resources.ApplyResources(Me.UltraTabSharedControlsPage1, "UltraTabSharedControlsPage1")
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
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
        UltraGridColumn4.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.VisiblePosition = 0
        UltraGridColumn4.Hidden = True
        UltraGridColumn4.Width = 34
        UltraGridColumn6.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.Fixed = True
        UltraGridColumn6.Header.VisiblePosition = 1
        UltraGridColumn6.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn6.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn6.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(81, 0)
        UltraGridColumn6.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn6.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn6.Width = 90
        UltraGridColumn7.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn7.Header.Editor = Nothing
        UltraGridColumn7.Header.Fixed = True
        UltraGridColumn7.Header.VisiblePosition = 2
        UltraGridColumn7.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn7.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn7.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(156, 0)
        UltraGridColumn7.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn7.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn7.Width = 88
        UltraGridColumn9.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn9.Header, "UltraGridColumn67.Header")
        UltraGridColumn9.Header.Editor = Nothing
        UltraGridColumn9.Header.VisiblePosition = 3
        UltraGridColumn9.Hidden = True
        UltraGridColumn9.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn9.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn9.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(72, 0)
        UltraGridColumn9.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn9.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn9.Width = 40
        UltraGridColumn9.ForceApplyResources = "Header"
        UltraGridColumn29.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn29.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance79, "Appearance79")
        UltraGridColumn29.Header.Appearance = Appearance79
        resources.ApplyResources(UltraGridColumn29.Header, "UltraGridColumn68.Header")
        UltraGridColumn29.Header.Editor = Nothing
        UltraGridColumn29.Header.VisiblePosition = 4
        UltraGridColumn29.Hidden = True
        UltraGridColumn29.Width = 40
        UltraGridColumn29.ForceApplyResources = "Header"
        UltraGridColumn41.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn41.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn41.Header, "UltraGridColumn69.Header")
        UltraGridColumn41.Header.Editor = Nothing
        UltraGridColumn41.Header.VisiblePosition = 5
        UltraGridColumn41.Hidden = True
        UltraGridColumn41.Width = 40
        UltraGridColumn41.ForceApplyResources = "Header"
        UltraGridColumn43.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance80.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        resources.ApplyResources(Appearance80, "Appearance80")
        UltraGridColumn43.CellAppearance = Appearance80
        UltraGridColumn43.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn43.Header, "UltraGridColumn70.Header")
        UltraGridColumn43.Header.Editor = Nothing
        UltraGridColumn43.Header.Fixed = True
        UltraGridColumn43.Header.VisiblePosition = 6
        UltraGridColumn43.RowLayoutColumnInfo.OriginX = 10
        UltraGridColumn43.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn43.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(74, 0)
        UltraGridColumn43.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn43.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn43.Width = 88
        UltraGridColumn43.ForceApplyResources = "Header"
        UltraGridColumn44.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance81.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        resources.ApplyResources(Appearance81, "Appearance81")
        UltraGridColumn44.CellAppearance = Appearance81
        UltraGridColumn44.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn44.Header, "UltraGridColumn103.Header")
        UltraGridColumn44.Header.Editor = Nothing
        UltraGridColumn44.Header.Fixed = True
        UltraGridColumn44.Header.VisiblePosition = 7
        UltraGridColumn44.RowLayoutColumnInfo.OriginX = 8
        UltraGridColumn44.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn44.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn44.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn44.Width = 88
        UltraGridColumn44.ForceApplyResources = "Header"
        UltraGridColumn45.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance82.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        resources.ApplyResources(Appearance82, "Appearance82")
        UltraGridColumn45.CellAppearance = Appearance82
        UltraGridColumn45.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance83, "Appearance83")
        UltraGridColumn45.Header.Appearance = Appearance83
        resources.ApplyResources(UltraGridColumn45.Header, "UltraGridColumn104.Header")
        UltraGridColumn45.Header.Editor = Nothing
        UltraGridColumn45.Header.Fixed = True
        UltraGridColumn45.Header.VisiblePosition = 8
        UltraGridColumn45.RowLayoutColumnInfo.OriginX = 12
        UltraGridColumn45.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn45.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(64, 0)
        UltraGridColumn45.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn45.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn45.Width = 88
        UltraGridColumn45.ForceApplyResources = "Header"
        UltraGridColumn50.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance84.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        resources.ApplyResources(Appearance84, "Appearance84")
        UltraGridColumn50.CellAppearance = Appearance84
        UltraGridColumn50.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance85, "Appearance85")
        UltraGridColumn50.Header.Appearance = Appearance85
        resources.ApplyResources(UltraGridColumn50.Header, "UltraGridColumn105.Header")
        UltraGridColumn50.Header.Editor = Nothing
        UltraGridColumn50.Header.Fixed = True
        UltraGridColumn50.Header.VisiblePosition = 9
        UltraGridColumn50.RowLayoutColumnInfo.OriginX = 14
        UltraGridColumn50.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn50.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn50.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn50.Width = 88
        UltraGridColumn50.ForceApplyResources = "Header"
        UltraGridColumn51.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance86, "Appearance86")
        UltraGridColumn51.CellAppearance = Appearance86
        UltraGridColumn51.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn51.Header, "UltraGridColumn106.Header")
        UltraGridColumn51.Header.Editor = Nothing
        UltraGridColumn51.Header.Fixed = True
        UltraGridColumn51.Header.VisiblePosition = 10
        UltraGridColumn51.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn51.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn51.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(76, 0)
        UltraGridColumn51.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn51.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn51.Width = 88
        UltraGridColumn51.ForceApplyResources = "Header"
        UltraGridColumn52.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance87, "Appearance87")
        UltraGridColumn52.CellAppearance = Appearance87
        UltraGridColumn52.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance88, "Appearance88")
        UltraGridColumn52.Header.Appearance = Appearance88
        resources.ApplyResources(UltraGridColumn52.Header, "UltraGridColumn107.Header")
        UltraGridColumn52.Header.Editor = Nothing
        UltraGridColumn52.Header.VisiblePosition = 11
        UltraGridColumn52.Hidden = True
        UltraGridColumn52.Width = 40
        UltraGridColumn52.ForceApplyResources = "Header"
        UltraGridColumn53.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance89, "Appearance89")
        UltraGridColumn53.CellAppearance = Appearance89
        UltraGridColumn53.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance90, "Appearance90")
        UltraGridColumn53.Header.Appearance = Appearance90
        resources.ApplyResources(UltraGridColumn53.Header, "UltraGridColumn108.Header")
        UltraGridColumn53.Header.Editor = Nothing
        UltraGridColumn53.Header.VisiblePosition = 12
        UltraGridColumn53.Hidden = True
        UltraGridColumn53.Width = 40
        UltraGridColumn53.ForceApplyResources = "Header"
        UltraGridColumn54.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance91, "Appearance91")
        UltraGridColumn54.CellAppearance = Appearance91
        UltraGridColumn54.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn54.Header, "UltraGridColumn109.Header")
        UltraGridColumn54.Header.Editor = Nothing
        UltraGridColumn54.Header.VisiblePosition = 13
        UltraGridColumn54.Hidden = True
        UltraGridColumn54.Width = 40
        UltraGridColumn54.ForceApplyResources = "Header"
        UltraGridColumn55.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn55.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn55.Header, "UltraGridColumn110.Header")
        UltraGridColumn55.Header.Editor = Nothing
        UltraGridColumn55.Header.VisiblePosition = 14
        UltraGridColumn55.Hidden = True
        UltraGridColumn55.Width = 40
        UltraGridColumn55.ForceApplyResources = "Header"
        UltraGridColumn56.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn56.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn56.Header, "UltraGridColumn111.Header")
        UltraGridColumn56.Header.Editor = Nothing
        UltraGridColumn56.Header.VisiblePosition = 15
        UltraGridColumn56.Hidden = True
        UltraGridColumn56.Width = 40
        UltraGridColumn56.ForceApplyResources = "Header"
        UltraGridColumn57.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn57.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn57.Header.Editor = Nothing
        UltraGridColumn57.Header.VisiblePosition = 16
        UltraGridColumn57.Hidden = True
        UltraGridColumn57.Width = 40
        UltraGridColumn58.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn58.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn58.Header, "UltraGridColumn113.Header")
        UltraGridColumn58.Header.Editor = Nothing
        UltraGridColumn58.Header.VisiblePosition = 17
        UltraGridColumn58.Hidden = True
        UltraGridColumn58.Width = 40
        UltraGridColumn58.ForceApplyResources = "Header"
        UltraGridColumn59.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance92, "Appearance92")
        UltraGridColumn59.CellAppearance = Appearance92
        UltraGridColumn59.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn59.Header.Editor = Nothing
        UltraGridColumn59.Header.Fixed = True
        UltraGridColumn59.Header.VisiblePosition = 18
        UltraGridColumn59.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn59.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn59.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(71, 0)
        UltraGridColumn59.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn59.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn59.Width = 88
        UltraGridColumn60.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn60.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance93, "Appearance93")
        UltraGridColumn60.Header.Appearance = Appearance93
        UltraGridColumn60.Header.Editor = Nothing
        UltraGridColumn60.Header.Fixed = True
        UltraGridColumn60.Header.VisiblePosition = 19
        UltraGridColumn60.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn60.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn60.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(80, 0)
        UltraGridColumn60.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn60.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn60.Width = 88
        UltraGridColumn61.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        resources.ApplyResources(Appearance94, "Appearance94")
        UltraGridColumn61.Header.Appearance = Appearance94
        UltraGridColumn61.Header.Editor = Nothing
        UltraGridColumn61.Header.VisiblePosition = 20
        UltraGridColumn61.Hidden = True
        resources.ApplyResources(Appearance95, "Appearance95")
        UltraGridColumn62.Header.Appearance = Appearance95
        UltraGridColumn62.Header.Editor = Nothing
        UltraGridColumn62.Header.VisiblePosition = 21
        UltraGridColumn62.Hidden = True
        UltraGridColumn63.Header.Editor = Nothing
        UltraGridColumn63.Header.VisiblePosition = 23
        UltraGridColumn63.Hidden = True
        resources.ApplyResources(Appearance96, "Appearance96")
        UltraGridColumn64.Header.Appearance = Appearance96
        UltraGridColumn64.Header.Editor = Nothing
        UltraGridColumn64.Header.VisiblePosition = 24
        UltraGridColumn64.Hidden = True
        UltraGridColumn65.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(Appearance97, "Appearance97")
        UltraGridColumn65.Header.Appearance = Appearance97
        resources.ApplyResources(UltraGridColumn65.Header, "UltraGridColumn120.Header")
        UltraGridColumn65.Header.Editor = Nothing
        UltraGridColumn65.Header.VisiblePosition = 22
        UltraGridColumn65.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn65.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn65.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(57, 0)
        UltraGridColumn65.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn65.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn65.ForceApplyResources = "Header"
        UltraGridBand4.Columns.AddRange(New Object() {UltraGridColumn4, UltraGridColumn6, UltraGridColumn7, UltraGridColumn9, UltraGridColumn29, UltraGridColumn41, UltraGridColumn43, UltraGridColumn44, UltraGridColumn45, UltraGridColumn50, UltraGridColumn51, UltraGridColumn52, UltraGridColumn53, UltraGridColumn54, UltraGridColumn55, UltraGridColumn56, UltraGridColumn57, UltraGridColumn58, UltraGridColumn59, UltraGridColumn60, UltraGridColumn61, UltraGridColumn62, UltraGridColumn63, UltraGridColumn64, UltraGridColumn65})
        UltraGridBand4.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand4)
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
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        resources.ApplyResources(Me.UltraGrid1, "UltraGrid1")
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.TabStop = False
        Me.UltraGrid1.UseAppStyling = False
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
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        resources.ApplyResources(Me.LineShape1, "LineShape1")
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BUYToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem1, Me.CloseToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'BUYToolStripMenuItem1
        '
        Me.BUYToolStripMenuItem1.Name = "BUYToolStripMenuItem1"
        resources.ApplyResources(Me.BUYToolStripMenuItem1, "BUYToolStripMenuItem1")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        resources.ApplyResources(Me.CloseToolStripMenuItem, "CloseToolStripMenuItem")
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
        '_frmConsol3UnpinnedTabAreaLeft
        '
        resources.ApplyResources(Me._frmConsol3UnpinnedTabAreaLeft, "_frmConsol3UnpinnedTabAreaLeft")
        Me._frmConsol3UnpinnedTabAreaLeft.Name = "_frmConsol3UnpinnedTabAreaLeft"
        Me._frmConsol3UnpinnedTabAreaLeft.Owner = Me.UltraDockManager1
        '
        'UltraDockManager1
        '
        Me.UltraDockManager1.CompressUnpinnedTabs = False
        DockAreaPane1.FloatingLocation = New System.Drawing.Point(468, 417)
        DockableControlPane1.Closed = True
        DockableControlPane1.Control = Me.Panel4
        DockableControlPane1.OriginalControlBounds = New System.Drawing.Rectangle(443, 70, 200, 100)
        DockableControlPane1.Settings.AllowDockAsTab = Infragistics.Win.DefaultableBoolean.[False]
        DockableControlPane1.Settings.AllowDockBottom = Infragistics.Win.DefaultableBoolean.[False]
        DockableControlPane1.Settings.AllowDockLeft = Infragistics.Win.DefaultableBoolean.[False]
        DockableControlPane1.Settings.AllowDockRight = Infragistics.Win.DefaultableBoolean.[False]
        DockableControlPane1.Settings.AllowDockTop = Infragistics.Win.DefaultableBoolean.[False]
        DockableControlPane1.Settings.AllowPin = Infragistics.Win.DefaultableBoolean.[False]
        DockableControlPane1.Size = New System.Drawing.Size(100, 100)
        DockAreaPane1.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane1})
        DockAreaPane1.Size = New System.Drawing.Size(265, 181)
        Me.UltraDockManager1.DockAreas.AddRange(New Infragistics.Win.UltraWinDock.DockAreaPane() {DockAreaPane1})
        Me.UltraDockManager1.HostControl = Me
        '
        '_frmConsol3UnpinnedTabAreaRight
        '
        resources.ApplyResources(Me._frmConsol3UnpinnedTabAreaRight, "_frmConsol3UnpinnedTabAreaRight")
        Me._frmConsol3UnpinnedTabAreaRight.Name = "_frmConsol3UnpinnedTabAreaRight"
        Me._frmConsol3UnpinnedTabAreaRight.Owner = Me.UltraDockManager1
        '
        '_frmConsol3UnpinnedTabAreaTop
        '
        resources.ApplyResources(Me._frmConsol3UnpinnedTabAreaTop, "_frmConsol3UnpinnedTabAreaTop")
        Me._frmConsol3UnpinnedTabAreaTop.Name = "_frmConsol3UnpinnedTabAreaTop"
        Me._frmConsol3UnpinnedTabAreaTop.Owner = Me.UltraDockManager1
        '
        '_frmConsol3UnpinnedTabAreaBottom
        '
        resources.ApplyResources(Me._frmConsol3UnpinnedTabAreaBottom, "_frmConsol3UnpinnedTabAreaBottom")
        Me._frmConsol3UnpinnedTabAreaBottom.Name = "_frmConsol3UnpinnedTabAreaBottom"
        Me._frmConsol3UnpinnedTabAreaBottom.Owner = Me.UltraDockManager1
        '
        '_frmConsol3AutoHideControl
        '
        resources.ApplyResources(Me._frmConsol3AutoHideControl, "_frmConsol3AutoHideControl")
        Me._frmConsol3AutoHideControl.Name = "_frmConsol3AutoHideControl"
        Me._frmConsol3AutoHideControl.Owner = Me.UltraDockManager1
        '
        'WindowDockingArea1
        '
        Me.WindowDockingArea1.Controls.Add(Me.DockableWindow1)
        resources.ApplyResources(Me.WindowDockingArea1, "WindowDockingArea1")
        Me.WindowDockingArea1.Name = "WindowDockingArea1"
        Me.WindowDockingArea1.Owner = Me.UltraDockManager1
        '
        'DockableWindow1
        '
        Me.DockableWindow1.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.DockableWindow1, "DockableWindow1")
        Me.DockableWindow1.Name = "DockableWindow1"
        Me.DockableWindow1.Owner = Me.UltraDockManager1
        '
        'ShapeContainer2
        '
        resources.ApplyResources(Me.ShapeContainer2, "ShapeContainer2")
        Me.ShapeContainer2.Name = "ShapeContainer1"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer2.TabStop = False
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
        'BindingSource1
        '
        Me.BindingSource1.DataSource = GetType(ZalriVio.Orders)
        '
        'ErrorProvider2
        '
        Me.ErrorProvider2.ContainerControl = Me
        '
        'UltraPopupControlContainer2
        '
        Me.UltraPopupControlContainer2.PopupControl = Me.TimeControl1
        '
        'UltraPopupControlContainer5
        '
        Me.UltraPopupControlContainer5.PopupControl = Me.pnlAddNotes
        '
        'frmConsol3
        '
        Me.AcceptButton = Me.cmdSubmit
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.CancelButton = Me.Button1
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me._frmConsol3AutoHideControl)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me._frmConsol3UnpinnedTabAreaBottom)
        Me.Controls.Add(Me._frmConsol3UnpinnedTabAreaTop)
        Me.Controls.Add(Me._frmConsol3UnpinnedTabAreaRight)
        Me.Controls.Add(Me._frmConsol3UnpinnedTabAreaLeft)
        Me.MaximizeBox = False
        Me.Name = "frmConsol3"
        Me.ShowIcon = False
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
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.pnlAddNotes.ClientArea.ResumeLayout(False)
        Me.pnlAddNotes.ClientArea.PerformLayout()
        Me.pnlAddNotes.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.cboDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContract, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtmin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtqty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStopPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtmax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboCustodian, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboOrders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboInst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboOddlots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbValidity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbosub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtWatchlistDsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsWatchlist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtSymbolsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DsCustodianBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsCustodian, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WindowDockingArea1.ResumeLayout(False)
        Me.DockableWindow1.ResumeLayout(False)
        CType(Me.DtCustodiansBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
