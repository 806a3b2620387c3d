' Parses a batch of order-server text lines, each made of fields separated by "|*|", and passes
' their contents to the order views, the ticker cache and desktop alerts. AnalyzeResultsNORVAREL
' takes the lines in order. Timestamp lines update the shared TimeStamp and timesArray, message
' lines raise status messages and alerts, and order lines feed the grouped and NORVAREL status
' updates and the order list settings. Repeated order lines with a nonzero extension are filtered
' through the shared sets UpdateStatusOrderIdsAndExt and CancelledTrades. A filtered repeat that
' carries the cancelled flag goes to CancelcompletedTrade, which marks the matching child row in
' the grouped data source. Option Compare Text makes plain string comparisons case-insensitive,
' but most InStr calls pass CompareMethod.Binary and stay case-sensitive.
Option Compare Text

Imports System.Timers
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio

Namespace CYBENIX
Partial Public Class MasterAPIConnection
    Implements IDisposable


    ''' <summary>
    ''' Each line is handled on its own in one pass. A failure inside the per-line order update is
    ''' logged and the loop moves on. An exception that reaches the outer handler ends the batch,
    ''' resets TimeStamp to "0" and sets FirstCallOfManagerOrder. IsRefreshing is "No" for live
    ''' data; any other value skips ticker suspension handling, and the value is passed on to the
    ''' status updates.
    ''' </summary>
    Public Sub AnalyzeResultsNORVAREL(ByVal strResult As String, Optional IsRefreshing As String = "No",
                                 Optional Testing As Boolean = False)
        Dim str As String() = strResult.Split(vbCrLf)
        Dim i As Integer
        Dim RowStruct As OneOrderRow
        ' Lastts stays "-1" unless a TimeStamp line arrives while TimeStamp is 0. It is passed
        ' only to the NORVAREL update for lines that do not have exactly 32 fields.
        Dim Lastts As String = "-1"

        ' Replaces Nothing with an empty string before the non-broker order lookup compares
        ' BrokerUserID against it.
        If mappedUserId Is Nothing Then
            mappedUserId = ""
        End If

        Try
            For i = 0 To str.Length - 1
                ' Blank lines are skipped, including the empty piece after a trailing line break.
                If Trim(str(i)) <> "" Then

                    ' Removes any line feed left over from the split, so that the prefix checks
                    ' and field 0 are not thrown off by it.
                    str(i) = str(i).Replace(vbLf, "")
                    If str(i).StartsWith("Order|*|") Or str(i).StartsWith(vbLf & "Order|*|") Then
                        Call FillMyOrderStruct(str(i), RowStruct)
                    End If


                    ' Empty fields keep their positions, so every index below refers to this
                    ' array, with field 0 as the record type.
                    Dim ls As String() = Split(str(i), "|*|")

                    ' This is a case-sensitive match in field 0. A timestamp line carries the new
                    ' value in field 1 and refreshes LastOrderProcessTime, and timesArray records
                    ' each distinct value once.
                    If InStr(ls(0), "TimeStamp", CompareMethod.Binary) > 0 Then
                        ' Lastts takes the batch's timestamp only while TimeStamp is still 0.
                        ' Otherwise it stays "-1", and that value is what UpdateOrderStatusNORVAREL
                        ' receives.
                        If TimeStamp = 0 Then
                            Lastts = ls(1)
                        End If

                        LastOrderProcessTime = Now
                        TimeStamp = ls(1)
                        If timesArray.Contains(TimeStamp) = False Then
                            timesArray.Add(TimeStamp)
                        End If
                    ElseIf InStr(str(i), "Message", CompareMethod.Binary) > 0 Then
                        If Not (InStr(str(i), "DateTime", CompareMethod.Binary) > 0) Then


                            If ls.Length > 2 Then
                                ' For ticker suspension, field 2 is the ticker ID and field 3 the
                                ' status: 0 means active, 1 means suspended, and any other value
                                ' changes nothing. Field 1 is the time shown in the message. This
                                ' branch is skipped while IsRefreshing is not "No".
                                If InStr(str(i), "TICKER_SUSPEND_STATUS", CompareMethod.Binary) > 0 And IsRefreshing = "No" Then
                                    Try
                                        Dim TickerErrorID As String = ""
                                        Dim TickerErrorStatus As String = ""
                                        Dim TickerErrorSymbol As String = ""
                                        Dim ars() As String = Split(str(i), "|*|")
                                        TickerErrorID = ars(2)
                                        If Val(ars(3)) = 0 Then
                                            'Ticker is Active
                                            TickerErrorStatus = "Active"
                                            Call CallUpdateTickerSuspenedStatus(TickerErrorID, TickerErrorStatus)

                                            ' The status update is already made when the message
                                            ' is built. If TickerSymbol fails, only the message is
                                            ' lost.
                                            Try
                                                TickerErrorSymbol = TickerSymbol(TickerErrorID)
                                                DeclareMsg(ars(1), TickerErrorSymbol, TickerErrorSymbol & " Status changed to " & TickerErrorStatus & " at " & ars(1), Drawing.Color.White)
                                            Catch ex As Exception

                                            End Try
                                        ElseIf Val(ars(3)) = 1 Then
                                            'Ticker is suspeneded
                                            TickerErrorStatus = "Suspended"
                                            Call CallUpdateTickerSuspenedStatus(TickerErrorID, TickerErrorStatus)
                                            Try
                                                TickerErrorSymbol = TickerSymbol(TickerErrorID)
                                                DeclareMsg(ars(1), TickerErrorSymbol, TickerErrorSymbol & " Status changed to " & TickerErrorStatus & " at " & ars(1), Drawing.Color.White)
                                            Catch ex As Exception

                                            End Try

                                        End If
                                    Catch ex As Exception

                                    End Try
                                Else
                                    ' Other messages are shown only after firstcallDone is set,
                                    ' using field 1 as the time, field 3 as the title and field 4
                                    ' as the text. A message line with fewer than five fields
                                    ' throws here into the outer handler, which ends the batch.
                                    If firstcallDone Then
                                        DeclareMsg(ls(1), ls(3), ls(4), Drawing.Color.White)
                                    End If
                                End If

                                ' Rejections, suspensions and violation alerts also raise a
                                ' desktop alert, with field 3 as the order reference and field 4
                                ' as the alert text.
                                If InStr(str(i), "Order Cancelation Rejected", CompareMethod.Binary) > 0 Or InStr(str(i), "Order Modification Rejected", CompareMethod.Binary) > 0 Or
                                    InStr(str(i), "Order Cancellation Rejected", CompareMethod.Binary) > 0 Or InStr(str(i), "Reject notification received", CompareMethod.Binary) > 0 Or
                                    InStr(str(i), "TICKER_SUSPEND_STATUS", CompareMethod.Binary) > 0 Or InStr(str(i), "Violation Alert", CompareMethod.Binary) > 0 Then


                                    Dim mss As String() = Split(str(i), "|*|")

                                    If InStr(str(i), "Violation Alert", CompareMethod.Binary) > 0 Then
                                        Try
                                            ' For violation alerts, field 3 is an exchange order
                                            ' ID, and 0 or less gives a generic alert. The last
                                            ' matching order in OrderList supplies the symbol. If
                                            ' nothing matches, or field 3 is not numeric, the
                                            ' exception is swallowed and no alert is shown.
                                            If CInt(mss(3)) > 0 Then
                                                Dim its As Orders = Nothing
                                                Dim matches As Object = From item In OrderList
                                                    Where item.ExchOrdID = mss(3)
                                                    Select item
                                                For Each found As Orders In matches
                                                    its = found
                                                Next
                                                Dim mytitle As String = its.Symbol
                                                Dim mymsg As String = mss(3)


                                                ShowDesktopAlert("Algo Order ID " + mymsg + " - " + mytitle, mss(4), "Violation Alert")
                                            Else
                                                ShowDesktopAlert("Violation Alert !", mss(4), "Violation Alert")
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    Else

                                        ' Brokers are alerted for any order in OrderList with the
                                        ' given OrderId. Other users are alerted only for orders
                                        ' whose BrokerUserID equals mappedUserId. That second
                                        ' branch has no local handler, so an exception there ends
                                        ' the batch through the outer handler.
                                        If UserType = "broker" Then
                                            Dim good As Boolean = False
                                            Try
                                                Dim its As Orders = Nothing
                                                Dim matches As Object = From item In OrderList
                                                    Where item.OrderId = mss(3)
                                                    Select item
                                                For Each found As Orders In matches
                                                    good = True
                                                    its = found
                                                Next
                                                If good = True Then

                                                    Dim mytitle As String = its.Symbol
                                                    Dim mymsg As String = mss(3)

                                                    ShowDesktopAlert("OrderID " + mymsg + " - " + mytitle, mss(4), "Error")
                                                End If
                                            Catch ex As Exception

                                            End Try
                                        Else
                                            Dim its As Orders = Nothing
                                            Dim matches As Object = From item In OrderList
                                                Where (item.OrderId = mss(3) And item.BrokerUserID = MappedUserId)
                                                Select item
                                            For Each found As Orders In matches
                                                its = found
                                            Next

                                            If its IsNot Nothing Then
                                            Dim mytitle As String = its.Symbol
                                            Dim mymsg As String = mss(3)

                                            ShowDesktopAlert("OrderID " + mymsg + " - " + mytitle, mss(4), "Error")
                                            End If
                                        End If


                                    End If


                                End If
                            End If
                        End If


                    End If

                    Try
                        ' From here on, lines with more than 20 fields of any record type are
                        ' treated as order data.
                        If ls.Length > 20 Then
                            Try
                                ' Trace for order 500 with extension 2: the first line adds
                                ' "500|2" and is processed fully, and a repeat is skipped by
                                ' Continue For. A repeat with field 16 = 1 first calls
                                ' CancelcompletedTrade, which moves the key to CancelledTrades.
                                ' Later cancelled repeats are skipped, while a non-cancelled one
                                ' adds the key back and is processed again. Lines whose extension
                                ' is 0 or non-numeric are never filtered.
                                If Val(ls(4)) <> 0 Then
                                    If UpdateStatusOrderIdsAndExt.Contains(ls(3) + "|" + ls(4)) Then

                                        If Val(ls(16)) = 1 Then
                                            Call CancelcompletedTrade(ls(3), ls(4))
                                        End If
                                        Continue For

                                    ElseIf CancelledTrades.Contains(ls(3) + "|" + ls(4)) And Val(ls(16)) = 1 Then

                                        Continue For
                                    Else
                                        UpdateStatusOrderIdsAndExt.Add(ls(3) + "|" + ls(4))
                                    End If
                                End If
                            Catch ex As Exception

                            End Try
                            ' Looks up the ticker in MyTickers. A ticker that is not found there
                            ' is built from the order line's own fields.
                            Dim tickerObj As Object = From item In MyTickers
                                Where
                                    item.TickerID = ls(6)
                                Select item

                            Dim tickerFound As Boolean = False
                            For Each xx As Tickers In tickerObj
                                tickerFound = True
                                Exit For
                            Next

                            If Not tickerFound Then

                                ' Fields 40, 41, 33 to 36, 9, 38, 39 and 42 are read without their
                                ' own handler. A line shorter than 43 fields therefore leaves the
                                ' ticker unadded; the surrounding Try swallows the exception and
                                ' the line still reaches the order update below.
                                Dim tick As New Tickers
                                tick.TickerID = ls(6)
                                tick.Symbol = ls(40)
                                tick.SymbolAlias = ls(41)
                                tick.Description = ls(33)
                                tick.ArabicDescription = ls(34)
                                tick.RALMETECSymbol = ls(35)
                                tick.IDCMKT = ls(36)
                                tick.MarketSymbol = ls(9)

                                tick.MarketID = GetMarketID(tick.MarketSymbol)
                                tick.ISIN = ls(38)
                                tick.Bloomberg = ls(39)
                                tick.ContractSize = Val(ls(42))
                                ' Fields 49, 50 and 54 each sit in their own handler. A short
                                ' line, or a value that does not convert, leaves that member unset
                                ' and the rest still applies.
                                Try
                                    tick.initialMargin = ls(49)
                                Catch ex As Exception
                                End Try
                                Try
                                    tick.SecurityID = ls(50)
                                Catch ex As Exception
                                End Try
                                Try
                                    tick.HasFutures = ls(54)
                                Catch ex As Exception
                                End Try

                                Try
                                    ' With at least 58 fields, the line itself supplies the
                                    ' precision from field 56 and the built ticker is stored.
                                    ' Otherwise the built ticker is not used; the full ticker info
                                    ' is fetched from the server by ID and stored instead, after
                                    ' repeating the cache lookup with the ID as an integer.
                                    If ls.GetUpperBound(0) > 56 Then
                                        tick.Prescion = ls(56).ToString()

                                        Call DataManager.UpdateTicker(tick)
                                    Else
                                        Dim checktickerfrominmemory = (From ticki In MyTickers
                                            Where
                                                ticki.TickerID = CInt(ls(6))
                                                    ).FirstOrDefault

                                        If IsNothing(checktickerfrominmemory) Then

                                            Dim MyactualTicker = DataManager.GetTickerInfoFromServer(CInt(ls(6)).ToString())
                                            DataManager.UpdateTicker(MyactualTicker)

                                        End If
                                    End If

                                Catch ex As Exception
                                End Try

                            End If
                        End If
                    Catch ex As Exception

                    End Try


                    If InStr(ls(0), "Order", CompareMethod.Text) > 0 Then

                        Dim des As String = ""
                        ' Field 53 is passed to both status updates as the description. Lines
                        ' without it send an empty string.
                        Try
                            des = ls(53)
                        Catch ex As Exception

                        End Try
                        Try
                            ' A line of exactly 32 fields updates only the NORVAREL views. Fields 30
                            ' and 31 and the extension are passed as 0.
                            If ls.Length = 32 Then
                                ' On this path, Lastts and IsRefreshing are not passed through:
                                ' the call always receives "-1" and "No".
                                Call UpdateOrderStatusNORVAREL(ls(1), ls(2), ls(3), ls(4), ls(5), ls(6), ls(7), ls(8), ls(9), ls(10), ls(11), ls(12), ls(13), ls(14), ls(15), ls(16), ls(17), ls(18), ls(19), ls(20), ls(21), ls(22), ls(23), "", ls(30), ls(24), str(i), "", "", "-1", "No")
                                If UBound(ls) > 32 Then
                                    Dim ext As String
                                    If UBound(ls) >= 48 Then
                                        ext = ls(48)
                                    Else
                                        ext = ls(1)
                                    End If
                                    Call UpdateOrderListSettings(ls(3), ls(24), ls(25), ls(26), ls(27), ls(28), ls(29), ls(30), ls(31), ext)
                                Else
                                    Call UpdateOrderListSettings(ls(3), ls(24), ls(25), ls(26), ls(27), ls(28), ls(29), 0, 0, 0)
                                End If
                            Else
                                ' The extension for the settings call is field 48 when there are
                                ' at least 49 fields, otherwise field 1.
                                Dim ext As String
                                If UBound(ls) >= 48 Then
                                    ext = ls(48)
                                Else
                                    ext = ls(1)
                                End If

                                Try
                                    If Testing_New_Grouped_Orders And Testing = True Then
                                    End If


                                Catch ex As Exception

                                End Try

                                ' Records activity time for order lines on this path; timestamp
                                ' lines set it as well.
                                LastOrderProcessTime = Now


                                ' Needs at least 47 fields. The grouped view is updated before the
                                ' NORVAREL view, so if this call throws, the NORVAREL and settings updates
                                ' for the line are skipped and the line is logged.
                                Call UpdateOrderStatusGrouped2(ls(1), ls(2), ls(3), ls(4), ls(5), ls(6), ls(7), ls(8), ls(9), ls(10), ls(11), ls(12), ls(13), ls(14), ls(15), ls(16), ls(17), ls(18),
                                                               ls(19), ls(20), ls(21), ls(22), ls(23), ls(30), ls(32), ls(24), TimeStamp, ls(25), str(i), ls(44), ls(27), ls(31), ls(45),
                                                               ls(46), des, IsRefreshing)
                                ' Uses the same field positions as the grouped call, plus field 42
                                ' and the description. Lastts ties this update to the batch's
                                ' timestamp when TimeStamp was 0 at that point.
                                Call UpdateOrderStatusNORVAREL(ls(1), ls(2), ls(3), ls(4), ls(5), ls(6), ls(7), ls(8), ls(9), ls(10), ls(11), ls(12), ls(13), ls(14), ls(15), ls(16), ls(17),
                                                          ls(18), ls(19), ls(20), ls(21), ls(22), ls(23), ls(32), ls(30), ls(24), str(i), ls(42), des, Lastts, IsRefreshing)

                                If UBound(ls) < 32 Then
                                    Call UpdateOrderListSettings(ls(3), ls(24), ls(25), ls(26), ls(27), ls(28), ls(29), 0, 0, 0)
                                Else
                                    ' Uses the extension computed above, so lines without
                                    ' field 48 pass the field 1 fallback.
                                    Call UpdateOrderListSettings(ls(3), ls(24), ls(25), ls(26), ls(27), ls(28), ls(29), ls(30), ls(31), ext)
                                End If


                            End If
                        Catch ex As Exception
                            ' The raw line is logged and the loop continues with the next line.
                            Logger("Analyiz () ", Now, ex.ToString() & vbCrLf & vbCrLf & " -> |Data with Err|" & str(i))
                        End Try
                    End If
                End If
            Next


            If callingForMOTab Then
                callingForMOTab = False
            End If

            If changed And oktogo Then


            End If


            ' Set only when no exception reached the outer handler during the batch.
            visted = True
        Catch ex As Exception
            ' Resetting TimeStamp to "0" makes the next batch's TimeStamp line set Lastts again.
            TimeStamp = "0"
            FirstCallOfManagerOrder = True

            If callingForMOTab Then
                callingForMOTab = False
            End If

            Logger("Orders Master api 2  ", Now, ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Copies fields 1 to 59 of an order line into the struct by position. These positions match
    ''' the ones AnalyzeResultsNORVAREL reads, for example 6 for the ticker and 16 for Cancelled. A short
    ''' line, or a non-numeric BuySell, stops the copy silently and leaves the remaining members
    ''' unchanged.
    ''' </summary>
    Private Sub FillMyOrderStruct(ByVal OrderLine As String, ByRef orderRowStruct As OneOrderRow)
        ' OrderId|Symbol|OpenQuantity |CancelableQty| AvgPrice|ParentID  
        ' OrderID , Order Ext , Parent OrderId

        Try
            ' StringSplitOptions.None keeps empty fields, so positions line up with the "|*|"
            ' split array used in AnalyzeResultsNORVAREL.
            Dim Values() As String = OrderLine.Split(New String() {"|*|"}, StringSplitOptions.None)
            orderRowStruct.Chk = False
            orderRowStruct.Date = Values(1)
            orderRowStruct.InvNo = Values(2)
            orderRowStruct.OrderId = Values(3)
            orderRowStruct.OrderExt = Values(4)
            orderRowStruct.BuySell = CInt(Values(5))
            orderRowStruct.TickerID = Values(6)
            orderRowStruct.Quantity = Values(7)
            orderRowStruct.Price = Values(8)
            orderRowStruct.MKT = Values(9)

            orderRowStruct.BrokerUserName = Values(10)
            orderRowStruct.MktOrdID = Values(11)
            orderRowStruct.MktTicket = Values(12)
            orderRowStruct.Completed = Values(13)

            orderRowStruct.Expired = Values(14)
            orderRowStruct.Rejected = Values(15)
            orderRowStruct.Cancelled = Values(16)
            orderRowStruct.EditHistory = Values(17)

            orderRowStruct.Cancellable = Values(18)

            orderRowStruct.Resumittable = Values(19)
            orderRowStruct.AutoManual = Values(20)
            orderRowStruct.InvFullName = Values(21)
            orderRowStruct.SubUserID = Values(22)

            orderRowStruct.Suspended = Values(23)
            orderRowStruct.CustodianID = Values(24)
            orderRowStruct.ExpiryID = Values(25)
            orderRowStruct.InstructionID = Values(26)

            orderRowStruct.ExpiryDays = Values(27)
            orderRowStruct.MaxFloor = Values(28)
            orderRowStruct.MinQty = Values(29)
            orderRowStruct.FullQty = Values(30)

            orderRowStruct.StopPrice = Values(31)
            orderRowStruct.IDMA = Values(32)

            orderRowStruct.SymbolDesc = Values(33)
            orderRowStruct.SymbolDescAR = Values(34)

            orderRowStruct.RALMETECSymbol = Values(35)
            orderRowStruct.RALMETECMarketSymbol = Values(36)
            orderRowStruct.FeedSource = Values(37)

            orderRowStruct.ISIN = Values(38)
            orderRowStruct.BloomBerg = Values(39)

            orderRowStruct.Symbol = Values(40)
            orderRowStruct.SymbolAlias = Values(41)

            orderRowStruct.ContractSize = Values(42)
            orderRowStruct.CustodianCode = Values(43)
            orderRowStruct.IsClose = Values(44)

            orderRowStruct.IsBasket = Values(45)
            orderRowStruct.IsModified = Values(46)
            orderRowStruct.BasketName = Values(47)
            ' Field 48 is also the extension that AnalyzeResultsNORVAREL passes to
            ' UpdateOrderListSettings when the line has it.
            orderRowStruct.CreationDate = Values(48)

            orderRowStruct.InitialMargin = Values(49)
            orderRowStruct.SecurityTypeID = Values(50)
            orderRowStruct.SettleDate = Values(51)
            orderRowStruct.CurrencySymbol = Values(52)

            ' Field 53 is the same value AnalyzeResultsNORVAREL passes on as the description.
            orderRowStruct.IDMAClOrdID = Values(53)
            orderRowStruct.HasFutures = Values(54)

            orderRowStruct.MktTraderNum = Values(55)
            ' Field 56 is the value stored as the ticker precision when AnalyzeResultsNORVAREL
            ' builds a new ticker from a long line.
            orderRowStruct.MarketFeedPrecision = Values(56)
            orderRowStruct.BrokerFullName = Values(57)
            orderRowStruct.RelatedOrderID = Values(58)
            orderRowStruct.SubmitDate = Values(59)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Marks one extension of an order as cancelled in the grouped data source and moves its key
    ''' from UpdateStatusOrderIdsAndExt to CancelledTrades. Parent rows are matched on OrderID and
    ''' child rows of band 0 on OrderExt. AnalyzeResultsNORVAREL calls it for a repeated line with a
    ''' nonzero extension that carries the cancelled flag.
    ''' </summary>
    Private Sub CancelcompletedTrade(ByVal OrderID As String, ByVal OrderExtention As String)

        Dim OID1 As String = OrderID
        Try


            ' Paired with StopUpdateManageOrderEvent1 in Finally, so the closing call runs even
            ' when the update throws.
            Master.StartUpdateManagerOrderEvent()

            ' Binding notifications are held while cells change and resumed in Finally. The
            ' SyncLock excludes other code that locks the same data source during the change, and
            ' it is released if an exception leaves the block.
            UltraDataGrouped.SuspendBindingNotifications()
            SyncLock UltraDataGrouped
                Dim ParentObject = (From p As UltraDataRow In UltraDataGrouped.Rows Where (p("OrderID") = OID1)).ToArray

                If ParentObject.Length > 0 Then

                    For c = 0 To ParentObject.Length - 1
                        Dim ChildrensCollection As UltraDataRowsCollection = ParentObject(c).GetChildRows(0)
                        Dim ExtFounded1 As Boolean = False
                        Dim ExtFouunded0 As Boolean = False
                        Dim ExtFoundedRow As Integer = 0
                        Dim ExtFoundedRow0 As Integer = 0
                        Dim k As Integer = 0
                        ' The scan remembers the child with the requested extension and a child
                        ' with extension 0, and stops once both are found. A non-numeric OrderExt
                        ' throws and ends the method, so no further rows change.
                        For k = 0 To ChildrensCollection.Count - 1
                            Dim ExtGot = CInt(ChildrensCollection(k)("OrderExt"))
                            If ExtGot = CInt(OrderExtention) Then
                                ExtFounded1 = True
                                ExtFoundedRow = k
                            ElseIf ExtGot = 0 Then
                                ExtFouunded0 = True
                                ExtFoundedRow0 = k
                            End If
                            If ExtFounded1 And ExtFouunded0 Then

                                Exit For
                            End If
                        Next

                        ' Filled is reset to "0" on the cancelled child. Example: with children of
                        ' extensions 0, 1 and 2, cancelling 2 marks only that child. With only
                        ' children 1 and 2, cancelling 2 also marks the parent Cancelled, because
                        ' no extension 0 child exists.
                        If ExtFounded1 Then
                            ChildrensCollection(ExtFoundedRow)("Status") = "Cancelled"
                            ChildrensCollection(ExtFoundedRow)("Filled") = "0"
                            ' Moving the key means later cancelled repeats of this extension are
                            ' skipped by AnalyzeResultsNORVAREL instead of coming here again.
                            If UpdateStatusOrderIdsAndExt.Contains(OID1 + "|" + OrderExtention) Then
                                UpdateStatusOrderIdsAndExt.Remove(OID1 + "|" + OrderExtention)
                            End If
                            If CancelledTrades.Contains(OID1 + "|" + OrderExtention) = False Then
                                CancelledTrades.Add(OID1 + "|" + OrderExtention)
                            End If

                            If ExtFouunded0 = False Then
                                ChildrensCollection.ParentRow("Status") = "Cancelled"
                            End If
                        End If
                    Next
                End If
            End SyncLock
        Catch ex As Exception

        Finally
            UltraDataGrouped.ResumeBindingNotifications()

            Master.StopUpdateManageOrderEvent1()
        End Try



    End Sub

End Class
End Namespace
