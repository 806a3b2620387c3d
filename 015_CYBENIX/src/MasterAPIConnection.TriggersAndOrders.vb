Option Compare Text
Imports ZalriVio
Imports System.ComponentModel
Namespace CYBENIX
Partial Public Class MasterAPIConnection
    ''' <summary>
    ''' Loads the user's conditional orders and alerts (TriggersListAPI.php, one "|*|" line per
    ''' trigger after the TimeStamp header): order triggers go to TriggersOfOrdrsList, the rest to
    ''' TriggersOfAlertsList. The order list is kept for the consoles (CatchTriggersData) and raised
    ''' as Master.TriggersOrdrsData, the alert list as Master.TriggersAlrtsData. A failed or empty
    ''' reply keeps the lists as they were.
    ''' </summary>
    Public Sub GetTriggers()
        Try
            Dim result As String = Master.GetSKPage(Master.ServerPath.ToString & "/api/TriggersListAPI.php?tstamp=0&outputType=csv", False, "", 0, "", "", "", 10000, False, False)
            If result Is Nothing OrElse result.Length < 10 OrElse IsNumeric(result) Then Exit Sub
            Dim Orders As New BindingList(Of Triggers)
            Dim Alerts As New BindingList(Of Triggers)
            For Each line In result.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                If line.StartsWith("TimeStamp") Then Continue For
                Dim f() As String = Split(line, "|*|")
                If f.Length < 17 Then Continue For
                Try
                    Dim x As New Triggers
                    x.SerialNumber = f(1).Trim
                    x.InvestorId = f(2)
                    x.TickerId = f(3)
                    If Master.TIDVSSymbol.ContainsKey(CInt(f(3))) = False Then DataManager.UpdateTicker(DataManager.GetTickerInfoFromServer(f(3)))
                    If Master.TIDVSSymbol.ContainsKey(CInt(f(3))) Then
                        x.Symbol = Master.TIDVSSymbol(CInt(f(3)))
                        x.Market = Master.TidVsMKT(CInt(f(3)))
                    End If
                    x.Condition = f(4)
                    x.OperatorOfTrigger = f(5)
                    x.LimitAmount = f(6)
                    x.TriggerType = f(7)
                    If f(8) = "1" Then
                        x.TradeType = "Buy"
                    ElseIf f(8) = "-1" Then
                        x.TradeType = "Sell"
                    Else
                        x.TradeType = ""   ' an alert has no side; the panes' Delete reads the cell as text
                    End If
                    x.Quantity = f(9)
                    x.ExpiryDate = f(11)
                    x.CreationDate = f(13)
                    x.OpAmount = f(14)
                    If f(15) = "1" Then
                        x.Done = "Done"
                    ElseIf f(15) = "0" Then
                        x.Done = "Active"
                    End If
                    x.CustodianId = f(16)
                    If f.Length > 17 Then x.OrderId = f(17)
                    If f.Length > 19 Then x.Notes = f(19)
                    Dim d As String = ""
                    Select Case x.OperatorOfTrigger
                        Case "GT"
                            d = "  Greater than  "
                        Case "LT"
                            d = "  Less than  "
                        Case "GTE"
                            d = "  Greater than or equal to  "
                        Case "LTE"
                            d = "  Less than or equal to  "
                    End Select
                    x.TriggerDetails = x.Condition & d & x.OpAmount
                    If x.TriggerType.Trim = "ORDR" Then
                        Orders.Add(x)
                    Else
                        Alerts.Add(x)
                    End If
                Catch ex As Exception
                    Master.Logger("MasterAPIConnection.GetTriggers", Now, ex.ToString & " | " & line)
                End Try
            Next
            TriggersOfOrdrsList = Orders
            TriggersOfAlertsList = Alerts
            CatchTriggersData(Orders)
            Master.CallTriggersOrdrsData(Orders)
            Master.CallTriggersAlrtsData(Alerts)
        Catch ex As Exception
            Master.Logger("MasterAPIConnection.GetTriggers", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>An order's full quantity as the order list gave it (Master.OrdrListSettings column 7); 0 when unknown.</summary>
    Public Function getorderFullQty(ByVal OrderID As Integer) As Double
        Dim s As String = Master.GetOrderListSettings(CStr(OrderID))
        If s Is Nothing OrElse s = "-1" Then Return 0
        Return Val(s.Split("|"c)(7))
    End Function

    ''' <summary>The quantity an order has filled so far (from the order list), or the given quantity when the order is not listed.</summary>
    Public Function getorderFilledQty(ByVal OrderID As Integer, ByVal Qty As Double) As Double
        Dim o As Orders = OrderList.Where(Function(r) r.OrderID = OrderID).FirstOrDefault
        If o Is Nothing Then Return Qty
        Return o.Filled
    End Function

    ''' <summary>Asks the next orders call for the full (TStamp=0) list of this customer's orders.</summary>
    Public Sub ForceRefreshOrdersOfCustomer(ByVal CustomerID As String)
        CustomerID = Trim(CustomerID)
        If CustomerID = "" Then Exit Sub
        SyncLock CustomerIdsToForceTimestampZero
            If Not CustomerIdsToForceTimestampZero.Contains(CustomerID) Then CustomerIdsToForceTimestampZero.Add(CustomerID)
        End SyncLock
    End Sub
    ''' <summary>
    ''' Takes one client's balance/portfolio reply (doBL): its "Balance" table (or the third table of a
    ''' three-table reply) becomes dtCash1 (and, its currencies on one line, the client's Balnce), its "position"
    ''' rows dtPort1, the client fullname; then
    ''' NameReady, Cashready and PortfolioReady are raised (ForcRaiseConsolData), as the consoles do
    ''' with the same reply. A reply that is not XML, or "-1", changes nothing.
    ''' </summary>
    Private Sub ApplyBalanceReply(ByVal ar As userData, Optional ByVal forec As Boolean = True)
        If ar.Portfoilio Is Nothing OrElse ar.Portfoilio = "-1" Then Exit Sub
        Dim ds As New DataSet
        Try
            ds.ReadXml(New IO.StringReader(ar.Portfoilio.Replace("</OTC / CFD>", "").Replace("<OTC / CFD>", "").Replace(",", "").Replace(vbLf, "")))
        Catch ex As Xml.XmlException
            Exit Sub
        End Try
        Dim col = Function(r As DataRow, c As String) If(r.Table.Columns.Contains(c), r(c).ToString, "")
        Dim dc As New DsObjects.DtCashNewDataTable
        Dim bal As DataTable = If(ds.Tables.Count = 3, ds.Tables(2), ds.Tables("Balance"))
        If bal IsNot Nothing Then
            For Each r As DataRow In bal.Rows
                dc.AddDtCashNewRow(ar.UserId, col(r, "currencySymbol"), col(r, "cashBalance"), col(r, "availableForTrading"), col(r, "availableForWithdrawal"), col(r, "reserved"), col(r, "currencyDesc"), col(r, "suspendedCurrency"), col(r, "currencyId"), If(col(r, "overdraft") = "", "0", col(r, "overdraft")), If(col(r, "MarginExposure") = "", "0", col(r, "MarginExposure")))
            Next
        End If
        Dim dp As New DsObjects.DtNewPortfDataTable
        If ds.Tables.Count <> 3 AndAlso ds.Tables.Contains("position") Then
            For Each r As DataRow In ds.Tables("position").Rows
                If r.ItemArray.Length < 11 Then Continue For
                dp.AddDtNewPortfRow(ar.UserId, r(0), r(1), r(2), r(3), r(4), r(5), r(6), r(7), r(8), r(10), col(r, "subUserId"), If(col(r, "contractSize") = "", "1", col(r, "contractSize")), col(r, "reserved"), col(r, "available"), col(r, "custodianName"), col(r, "tickerId"), "", "", "", "", col(r, "BEP"), col(r, "LastBid"), col(r, "LastAsk"), col(r, "LastVolume"), col(r, "MarginPaid"), col(r, "UnrealizedPL"), col(r, "UnrealizedPLPercent"), col(r, "totalCost"), col(r, "DescriptionEN"), col(r, "PendingQuantity"), col(r, "actualCost"), col(r, "PendingQuantityBuy"), col(r, "PendingQuantitySell"), col(r, "AverageCostComm"))
            Next
        End If
        ar.Balnce = String.Join("   ", dc.Select(Function(r) r.currencySymbol & " " & r.cashBalance))
        fullname = ar
        dtCash1 = dc
        dtPort1 = dp
        ForcRaiseConsolData()
    End Sub
    ''' <summary>
    ''' Keeps one settings row per order in Master.OrdrListSettings, its ten values in the order given
    ''' (Master.GetOrderListSettings reads them back by position: 2 expiry, 7 full quantity).
    ''' </summary>
    Public Sub UpdateOrderListSettings(ByVal OrderID As String, ByVal c1 As String, ByVal c2 As String, ByVal c3 As String, ByVal c4 As String, ByVal c5 As String, ByVal c6 As String, ByVal c7 As String, ByVal c8 As String, ByVal c9 As String)
        Dim t As DSOrdersSettings.OrdrListSettingsDataTable = Master.OrdrListSettings.OrdrListSettings
        SyncLock t
            Dim vals() As Object = {OrderID, c1, c2, c3, c4, c5, c6, c7, c8, c9}
            For Each r As DataRow In t.Rows
                If CStr(r(0)) = OrderID Then r.ItemArray = vals : Exit Sub
            Next
            t.Rows.Add(vals)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Hands one order line to the main window's order grids (Igroup1, Igroup2, IgroupComp), which
    ''' each keep their own grouped rows. The orders poll runs on a pool thread: each grid's rows are
    ''' changed on the grid's own thread, where they are painted.
    ''' </summary>
    Public Sub UpdateOrderStatusGrouped2(ByVal strDate As String, ByVal strCustomerID As String, ByVal strOrderID As String, ByVal strOrderExtension As String, ByVal strBuySell As String, ByVal strTickerID As String, ByVal strQty As String, ByVal strPrice As String, ByVal strMarketSymbol As String, ByVal strBrokerUser As String, ByVal strMarketOrderID As String, ByVal strMarketTicketID As String, ByVal strCompleted As String, ByVal strExpired As String, ByVal strRejected As String, ByVal strCancelled As String, ByVal strEditHistory As String, ByVal strCancellable As String, ByVal strResubmitable As String, ByVal strAutoManual As String, ByVal strFullName As String, ByVal subUserId As String, ByVal suspended As String, ByVal orginalQty As String, ByVal IDMASeesion As String, ByVal Custodian As String, ByVal currentTimeStamp As String, ByVal ExpiryID As String, ByVal alldata As String, ByVal OrderIsClose As String, ByVal DaysToExpire As String, ByVal StopPrice As String, ByVal isBasket As String, ByVal isModified As String, ByVal BatchNo As String, Optional ByVal IsRefreshing As String = "No")
        If Master.frm Is Nothing Then Exit Sub
        For Each g As Igroup In {Master.frm.Igroup1, Master.frm.Igroup2, Master.frm.IgroupComp}
            If g Is Nothing Then Continue For
            Dim update As Action = Sub() g.UpdateOrderStatusGrouped2(strDate, strCustomerID, strOrderID, strOrderExtension, strBuySell, strTickerID, strQty, strPrice, strMarketSymbol, strBrokerUser, strMarketOrderID, strMarketTicketID, strCompleted, strExpired, strRejected, strCancelled, strEditHistory, strCancellable, strResubmitable, strAutoManual, strFullName, subUserId, suspended, orginalQty, IDMASeesion, Custodian, currentTimeStamp, ExpiryID, alldata, OrderIsClose, DaysToExpire, StopPrice, isBasket, isModified, BatchNo)
            If g.InvokeRequired Then g.Invoke(update) Else update()
        Next
    End Sub

    ''' <summary>
    ''' Keeps OrderList (one ZalriVio.Orders per order id) up to date from one order line: a new id is
    ''' added at the top; a line with a nonzero extension that is completed adds its quantity to the
    ''' order's Filled. The status follows the line's flags as the order grids set it (Completed,
    ''' Expired, Cancelled, Rejected, else Active with a market order id or Pending; Suspended over
    ''' a live order). Filled and remaining are then raised through UpdateFillednRemining.
    ''' </summary>
    Public Sub UpdateOrderStatusNORVAREL(ByVal strDate As String, ByVal strCustomerID As String, ByVal strOrderID As String, ByVal strOrderExtension As String, ByVal strBuySell As String, ByVal strTickerID As String, ByVal strQty As String, ByVal strPrice As String, ByVal strMarketSymbol As String, ByVal strBrokerUser As String, ByVal strMarketOrderID As String, ByVal strMarketTicketID As String, ByVal strCompleted As String, ByVal strExpired As String, ByVal strRejected As String, ByVal strCancelled As String, ByVal strEditHistory As String, ByVal strCancellable As String, ByVal strResubmitable As String, ByVal strAutoManual As String, ByVal strFullName As String, ByVal subUserId As String, ByVal suspended As String, ByVal IDMASeesion As String, ByVal orginalQty As String, ByVal Custodian As String, ByVal alldata As String, ByVal ContractSize As String, ByVal BatchNo As String, ByVal currentTimeStamp As String, ByVal IsRefreshing As String)
        Dim id As Integer = CInt(Val(strOrderID))
        Dim ext As Integer = CInt(Val(strOrderExtension))
        Dim en As Boolean = Master.Lang = Charting.Language.en_US
        Dim o As Orders
        SyncLock OrderList
            o = OrderList.Where(Function(r) r.OrderID = id).FirstOrDefault
            Dim isNew As Boolean = o Is Nothing
            If isNew Then o = New Orders With {.OrderID = id}
            If isNew Or ext = 0 Then
                o.oDate = strDate
                o.InvNum = Trim(strCustomerID)
                o.Side = strBuySell
                o.Buysell = strBuySell
                ' The side's name as the order grids show it ("1" buys); MeldeTo's depth matches its own orders by it.
                o.Type = If(strBuySell = "1", If(en, "Buy", "شراء"), If(en, "Sell", "بيع"))
                o.mode1 = o.Type
                o.TraderType = o.Type
                o.TickerID = strTickerID
                o.Symbol = TickerSymbol(strTickerID)
                o.MKT = strMarketSymbol
                o.Quantity = If(Val(orginalQty) > 0, orginalQty, strQty)   ' the full quantity: an order line carries only its open rest
                o.Price = strPrice
                o.BrokerUserID = strBrokerUser
                o.Broker = strBrokerUser
                o.MKTOrdID = strMarketOrderID
                o.OrderType = strAutoManual
                o.SubUserID = Trim(subUserId)
                o.SubAccountID = CInt(Val(subUserId))
                o.IDMASession = IDMASeesion
                o.custodian = Custodian
                o.BatchNo = BatchNo
                o.ContractSize = Val(ContractSize)
                If Val(orginalQty) > 0 Then o.OrginQty = orginalQty
                o.Cancellable = strCancellable
                o.Resumittable = strResubmitable
                o.EditHistory = strEditHistory
                o.Status = If(strCompleted = "1", If(en, "Completed", "منجز"), If(strExpired = "1", If(en, "Expired", "انتهت مدته"), If(strCancelled = "1", If(en, "Cancelled", "ملغى"), If(strRejected = "1", If(en, "Rejected", "مرفوض"), If(strMarketOrderID.Length > 1, If(en, "Active", "فعّال"), If(en, "Pending", "قيد التنفيذ"))))))
                If suspended = "1" And strCancelled <> "1" Then o.Status = If(en, "Suspended", "موقوف")
                o.OrderState = If(strCompleted = "1", OrderStates.Filled, If(strCancelled = "1" Or strRejected = "1" Or strExpired = "1", OrderStates.Cancelled, OrderStates.Pending))
            End If
            o.OrderExt = Math.Max(o.OrderExt, ext)
            If ext <> 0 And strCompleted = "1" Then o.Filled += CLng(Val(strQty))
            o.Remaining = Math.Max(0, CLng(Val(If(o.OrginQty, o.Quantity))) - o.Filled)
            If isNew Then OrderList.Insert(0, o)
        End SyncLock
        RaiseEvent UpdateFillednRemining(CStr(id), CStr(o.Filled), CStr(o.Remaining))
    End Sub
End Class
End Namespace
