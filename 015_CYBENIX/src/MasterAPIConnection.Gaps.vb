Option Compare Text
Imports ZalriVio
Imports System.ComponentModel
Namespace CYBENIX
Partial Public Class MasterAPIConnection
    ''' <summary>
    ''' Loads the user's conditional orders and alerts (TriggersListAPI.php, one "|*|" line per
    ''' trigger after the TimeStamp header): order triggers go to TriggersOfOrdrsList, the rest to
    ''' TriggersOfAlertsList. The order list is kept for the consoles (CatchTriggersData) and raised
    ''' as Master.TriggersOrdrsData. A failed or empty reply keeps the lists as they were.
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
End Class
End Namespace
