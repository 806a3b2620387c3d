' Refreshes the in-memory multi order list MultiOrdersListDS from a CSV report fetched over HTTP,
' and raises events around the changes. UpdateMultiOrders fetches the text and splits it into
' rows. It routes statistics rows into the two statistics lists, refreshes objects whose ID
' already exists, appends new parents, and finally drops parents whose IDs no longer appear;
' RemoveAllMultiOrderParents covers the case of an empty reply. Module-level state carries over
' between calls: the MultiOrdersIsUpdating guard, the cancel and modify request maps, the ID sets
' and symbol caches, and the flags for new orders and requests. Option Compare Text makes every =
' and <> on strings here case-insensitive, so "open", "OPEN" and "Open" all match, while
' List.Contains and dictionary keys stay exact.
Option Compare Text

Imports ZalriVio
Imports System.Data.SqlClient
Imports System.Deployment.Application
Imports System.Collections.Generic
Imports System.IO
Imports System.Data
Imports system.threading
Imports System.Xml
Imports NAudio.Wave

Namespace CYBENIX
Partial Module Master

    ''' <summary>
    ''' Runs one refresh of the multi order list. A call that arrives while another is still marked
    ''' as running returns at once, and the flags it sets describe only the response it handled.
    ''' </summary>
    Public Sub UpdateMultiOrders()
        ''THIS UPDATE MULTI ORDERS ON THE MULTI ORDER SCREEN ONLY
        Dim str As String
        Dim tmp As String
        Dim tmpID As String
        Dim ShouldMakeSound As Boolean
        Dim ShouldMakeNewOrderSound As Boolean
            ''IF WE ARE ALREADY UPDATING THEN DO NOTHING
            If MultiOrdersIsUpdating Then
                ' Each call turned away by the guard is counted. When the count passes 5 the guard
                ' is forced open and the count reset, but that call still exits, so the next call
                ' is the one that runs. The count is cleared only here, so turned-away calls add
                ' up across runs until it passes 5.
                CountOfFailers = CountOfFailers + 1
                If CountOfFailers > 5 Then
                    CountOfFailers = 0
                    MultiOrdersIsUpdating = False
                End If
                ' This exit lies outside the Try, so the Finally that clears MultiOrdersIsUpdating
                ' does not run and the guard of the running call stays in place.
                Exit Sub
            End If
        ' Every later Exit Sub lies inside this Try, so its Finally clears MultiOrdersIsUpdating
        ' on each path out, including the early returns for a missing, timed-out or empty reply.
        Try
            ''WE ARE UPDATING MULTI ORDERS GRID
            MultiOrdersIsUpdating = True
            ' The new-order, cancel and modify flags are reset per call, so after a run each is
            ' True only if this reply produced something new of that kind.
            MultiOrdersHasNewOrders = False
            MultiOrdersHasNewCancelRequest = False
            MultiOrdersHasNewModifyRequest = False
            Try
                ''WE ARE MAKING HERE A CALL TO A PHP PAGE CALLED MULTI_CLIENT_ORDER_ACTION.PHP 
                ''THIS FILE HAVE A PARTICULER ACTION CALLED MULTIORDERVIEW, THAT WILL DO ALL THE WORK FOR US
                str = ServerPath.ToString + "/brokers/multi_client_order_action.php?sortType=2&forMultiOrder=1&allPendingOrder=1&completedOrder=1&expiredOrder=1&cancelledOrder=1&rejectedOrder=1&isIdma=1&idmaSessionPattern=ZT_MULTI&hideCompleted=0&fromDesktop=1&action=multiOrderView&outputType=csv"
                ' In test mode the request carries an extra error=1 parameter; the rest of the
                ' method treats the reply the same way.
                If IsTesting Then
                    str = str + "&error=1"
                End If
                ' The reply is the whole CSV body as one string. Nothing and the literal text
                ' "Timeout" are treated as failures below; any other text is parsed.
                tmp = GetSKPage(str, False, "", 0, "", "", "", 17000, False, False)

                ''THIS DICTIONERY WILL HOLDE ALL THE PARENTS IDS FROM THE GRID
                Dim DicOfGridOrders As New Dictionary(Of String, String)
                Dim DicOfParentsOrders As New Dictionary(Of String, String)
                Dim DicOfParentChildID As New Dictionary(Of String, String)

                ''IF THE RETURN FROM THE PAGE IS NOTHING THEN WE HAVE A ERROR
                If IsNothing(tmp) Then
                    ''SHUT DOWN THE HOURGLASS
                    RaiseEvent StopWaitingIndicatorForMultiOrders()
                    ' Leaving here skips MultiOrdersUpdateAppearence and GetMultiOrdersCustomers
                    ' at the end, and MultiOrdersListDS is left exactly as it was.
                    Exit Sub
                ''THIS IS A TIMEOUT
                ElseIf tmp = "Timeout" Then
                    ' Misses are counted and alerted only while ShowSystemAdminMessages is on;
                    ' the waiting indicator is stopped on every timeout.
                    If ShowSystemAdminMessages Then
                        NumberOfMissesInMultiOrdersCall = NumberOfMissesInMultiOrdersCall + 1
                        ' The title carries the running miss count. For example, after three
                        ' timeouts with no good reply between them, it ends with "( 3 )".
                        ShowDesktopAlert("No updates for a long time ( " & NumberOfMissesInMultiOrdersCall & " )", "The Multi Orders Call is taking very long time, this can be due to a very long list or a DB issue", "Error")
                    End If
                    RaiseEvent StopWaitingIndicatorForMultiOrders()
                    Exit Sub
                Else
                    ' Any reply other than Nothing or "Timeout" resets the miss counter, even one
                    ' that later fails to parse.
                    NumberOfMissesInMultiOrdersCall = 0
                End If
                ' ShouldMakeSound becomes True only for a parent seen for the first time that is
                ' unlocked and belongs to another broker. It is acted on after the lock is
                ' released.
                ShouldMakeSound = False
                ShouldMakeNewOrderSound = False
                ' The parse, the merge and the removal pass all run under the lock on
                ' MultiOrdersListDS, so other code locking the same list never sees it half
                ' updated. An Exit Sub inside the block still releases the lock.
                SyncLock MultiOrdersListDS
                    ''WE WILL LOAD ALL THE MULTI ORDERS HERE
                    ''WE ARE COMPARING THE CURRENT AND OLD LIST OF THE MULTI ORDERS
                    ''FIRST WE WILL ADD THE NEW PARENTS AND UPDATE THE EXISTING ONES
                    ''AFTER THAT WE WILL REMOVE THOSE PARENT ORDERS THAT WERE REMOVED FROM THE LIST
                    Dim AllLinesInDs As String() = tmp.Split(ControlChars.Lf)
                    ' Exactly three pieces is read as an empty order list. The parents this
                    ' method added are removed from MultiOrdersListDS before the method exits.
                    If AllLinesInDs.Length = 3 Then
                        'no order means header row and one empty row
                        RemoveAllMultiOrderParents()
                        ' This path raises StopWaitingIndicatorForMultiOrders and
                        ' DoFilterMultiOrderChilds with an empty filter, not the appearance event
                        ' raised after a normal run.
                        RaiseEvent StopWaitingIndicatorForMultiOrders()
                        RaiseEvent DoFilterMultiOrderChilds("")
                        Exit Sub
                    End If

                    ''CHECK IF WE HAVE ORDS ON THE ORDER LIST
                    Try
                        ' Piece 2 is the first data row after the header, and a 0 in its column 7
                        ' is read as an empty list. A row too short to have column 7, or a
                        ' non-numeric value there, throws; the Catch swallows it and normal
                        ' parsing goes on.
                        Dim DsLine As String() = AllLinesInDs(2).Split(","c)
                        If DsLine(7) = 0 Then
                            ''THERE ARE 0 PARENT ORDR, MULTI CUSTOMER TICKET
                            RemoveAllMultiOrderParents()
                            RaiseEvent StopWaitingIndicatorForMultiOrders()
                            RaiseEvent DoFilterMultiOrderChilds("")
                            Exit Sub
                        End If
                    Catch ex As Exception

                    End Try

                    ' Both statistics lists are rebuilt from scratch on each run, so a reply with
                    ' no statistics rows leaves them empty.
                    MultiOrdersStatisticsHeaders.Clear()
                    MultiOrdersStatisticsValues.Clear()
                    ' The loop starts at 1 to skip the header piece at index 0. Order rows are
                    ' keyed by column 0, the order ID.
                    For intRec As Integer = 1 To AllLinesInDs.Count - 1
                        Dim TMPmultiOrd As New MultiOrders
                        Dim DsLine As String() = AllLinesInDs(intRec).Split(","c)
                        ''WE ARE CHEACKING HERE IF THE ROW HAVE COLUMN AND IF ITS EMPTY THEN EXIT
                        If IsNothing(DsLine(0)) Then
                            Continue For
                        ElseIf DsLine(0) = "" Then
                            Continue For
                        End If

                        ''WE ARE CATCHING HERE THE ROWS THAT WE ARE LOOKING FOR
                        Try
                            ' A row whose first field reads "statistics" (spaces removed, any
                            ' case) is not an order. With "UnLocked" in field 1 it supplies the
                            ' header names, otherwise the values, each field added in order.
                            ' Because And evaluates both sides, a one-field row throws here; the
                            ' Catch swallows it, and the row falls through to order parsing.
                            If DsLine(0).ToString.Replace(" ", "") = "statistics" And DsLine(1).ToString.Replace(" ", "") = "UnLocked" Then
                                For intCol As Integer = 0 To DsLine.Count - 1
                                    MultiOrdersStatisticsHeaders.Add(DsLine(intCol))
                                Next
                                Continue For
                            ElseIf DsLine(0).ToString.Replace(" ", "") = "statistics" And DsLine(1).ToString.Replace(" ", "") <> "UnLocked" Then
                                For intCol As Integer = 0 To DsLine.Count - 1
                                    MultiOrdersStatisticsValues.Add(DsLine(intCol))
                                Next
                                Continue For

                            End If
                        Catch ex As Exception
                        End Try


                        ''LOCATE BY IDS OF THE PARENTS AND ID OF THE MULTI ORDER OBJECT THAT WE HAV HERE
                        Dim linq As IEnumerable(Of MultiOrders) = MultiOrdersListDS.Where(Function(x) (x.ID = DsLine(0)))
                        ''WE CONVERT THE LIST TO A GENERIC LIST
                        Dim ObjList As List(Of MultiOrders) = linq.Select(Function(item) item).ToList()
                        ' Recording the ID marks it as present in this reply, and that keeps it
                        ' out of the removal pass further down.
                        If Not DicOfGridOrders.ContainsKey(DsLine(0)) Then
                            DicOfGridOrders.Add(DsLine(0), DsLine(0))
                        End If
                        ''WE ARE CHECKING HERE IF WE HAVE ANY CHILDS TO UPDATE
                        Dim CountOfChildrenToUpdate As Integer = 0
                        ' Every existing object with this ID is refreshed. Ticker, symbols,
                        ' market, broker, creation date, currency, ISIN, BBG and NinNo keep the
                        ' values from the row that first created the object.
                        For Each Child As MultiOrders In ObjList
                            CountOfChildrenToUpdate = CountOfChildrenToUpdate + 1
                            ' Val reads the leading number in invariant form and stops at the
                            ' first other character, and "#,###" groups thousands with no
                            ' decimals. So "1500" becomes "1,500", 1500.6 rounds to "1,501", and a
                            ' zero quantity comes out as an empty string.
                            Child.OverallQty = Format(Val(DsLine(1)), "#,###")
                            Child.Total = Format(Val(DsLine(1)), "#,###")
                            ' A "1" in column 3 means Buy; any other value, blank included, is
                            ' treated as Sell.
                            If DsLine(3).Replace(" ", "") = "1" Then
                                Child.Type = "Buy"
                            Else
                                Child.Type = "Sell"
                            End If
                            ' A zero or non-numeric price is shown blank; otherwise up to ten
                            ' decimals are kept. For example, 12.5 shows as "12.5" and 1234 as
                            ' "1,234.0".
                            If Val(DsLine(11)) = 0 Then
                                Child.Price = ""
                            Else
                                Child.Price = Format(Val(DsLine(11)), "#,#0.0#########")
                            End If
                            Child.ExpiryID = DsLine(12)
                            Child.Expiry = DsLine(13)
                            Child.GTD = DsLine(14)
                            Child.ByValue = DsLine(15)
                            Child.AlgoID = DsLine(16)
                            Child.InstructionID = DsLine(17)
                            Child.Notes = DsLine(18)
                            Child.LockedByBrokerID = DsLine(19)
                            Child.LockedBy = DsLine(20)
                            Try
                                ' MultiOrdersLockedBy gathers each distinct LockedBy value once,
                                ' matched exactly rather than by Option Compare Text.
                                If Not MultiOrdersLockedBy.Contains(DsLine(20)) Then
                                    MultiOrdersLockedBy.Add(DsLine(20))
                                End If
                            Catch ex As Exception
                            End Try
                            Child.AllowManualFill = DsLine(23)
                            Child.ClientRef = DsLine(21)
                            Child.CancelRequest = DsLine(24)
                            ''TESTING MULTI ORDER FOR MOD REQ
                            Try
                                ' In multi-order test mode, the module values ModReqQtyVal and
                                ' ModReqPriceVal stand in for columns 46 and 47 on rows long
                                ' enough to have them. Shorter rows get "0" for both, which counts
                                ' as no modify request below.
                                If IsTestingMultiOrder Then
                                    If UBound(DsLine) >= 46 Then
                                        Child.ModifyRequestQuantity = ModReqQtyVal.ToString
                                        Child.ModifyRequestPrice = ModReqPriceVal.ToString
                                    Else
                                        Child.ModifyRequestQuantity = "0"
                                        Child.ModifyRequestPrice = "0"
                                    End If
                                Else
                                    If UBound(DsLine) >= 46 Then
                                        Child.ModifyRequestQuantity = DsLine(46)
                                        Child.ModifyRequestPrice = DsLine(47)
                                    Else
                                        Child.ModifyRequestQuantity = "0"
                                        Child.ModifyRequestPrice = "0"
                                    End If
                                End If
                            Catch ex As Exception
                            End Try
                            ' Cancel wins over modify: a "1" in column 24 marks the row "CXL Req"
                            ' whatever the modify columns hold. The cancel flag is raised only
                            ' when the ID first enters MultiOrdersIDsOfCancelReq and FirstRun is
                            ' off, so one request alerts once until it clears.
                            If DsLine(24).ToString.Replace(" ", "") = "1" Then
                                ''IF THERE IS A CANCEL REQUEST FOR THE CHILD ORDER
                                Child.CXLReq = "CXL Req"
                                Try
                                    If Not MultiOrdersIDsOfCancelReq.Contains(DsLine(0)) Then
                                        MultiOrdersIDsOfCancelReq.Add(DsLine(0))
                                        If Not FirstRun Then MultiOrdersHasNewCancelRequest = True
                                    End If
                                Catch ex As Exception

                                End Try
                            ElseIf Val(Child.ModifyRequestQuantity) > 0 Then
                                ''ITS NOT A CANCEL REQUEST, MAYBE A MODIFY ONE
                                Child.CXLReq = "Mod Req"
                                ' The map stores "price|quantity", for example "10.5|200". A new
                                ' entry or a changed pair raises the modify flag (outside
                                ' FirstRun); an unchanged pair does not.
                                If Not MultiOrdersIDsOfModifyReq.ContainsKey(DsLine(0)) Then
                                    MultiOrdersIDsOfModifyReq.Add(DsLine(0), Child.ModifyRequestPrice + "|" + Child.ModifyRequestQuantity)
                                    If Not FirstRun Then MultiOrdersHasNewModifyRequest = True
                                Else
                                    If MultiOrdersIDsOfModifyReq(DsLine(0)) <> Child.ModifyRequestPrice + "|" + Child.ModifyRequestQuantity Then
                                        MultiOrdersIDsOfModifyReq(DsLine(0)) = Child.ModifyRequestPrice + "|" + Child.ModifyRequestQuantity
                                        If Not FirstRun Then MultiOrdersHasNewModifyRequest = True
                                    End If
                                End If

                            Else
                                ' With neither request present, the ID leaves both maps, so a
                                ' later request on the same order counts as new again.
                                Child.CXLReq = ""
                                If MultiOrdersIDsOfCancelReq.Contains(DsLine(0)) Then
                                    MultiOrdersIDsOfCancelReq.Remove(DsLine(0))
                                End If
                                If MultiOrdersIDsOfModifyReq.ContainsKey(DsLine(0)) Then
                                    MultiOrdersIDsOfModifyReq.Remove(DsLine(0))
                                End If
                            End If
                            Child.ForceSendToIntegrationBridge = DsLine(25)

                            ' Value columns keep two to seven decimals, so 1234.5 shows as
                            ' "1,234.50"; a zero value shows blank.
                            Child.CompletedQuantity = Format(Val(DsLine(28)), "#,###")
                            If Val(DsLine(29)) = 0 Then
                                Child.CompletedValue = ""
                            Else
                                Child.CompletedValue = Format(Val(DsLine(29)), "#,##0.00#####")
                            End If
                            If Val(DsLine(31)) = 0 Then
                                Child.RemainValue = ""
                            Else
                                Child.RemainValue = Format(Val(DsLine(31)), "#,##0.00#####")
                            End If
                            Child.PendingQuantity = Format(Val(DsLine(32)), "#,###")
                            If Val(DsLine(33)) = 0 Then
                                Child.Average = ""
                            Else
                                ' AvgPrecision sets the largest number of decimals, so 3 turns
                                ' 10.12345 into "10.123". A value outside 2 to 10 matches no case,
                                ' and Average keeps what it held before.
                                Select Case AvgPrecision
                                    Case 2
                                        Child.Average = Format(Val(DsLine(33)), "#,#0.0#")
                                    Case 3
                                        Child.Average = Format(Val(DsLine(33)), "#,#0.0##")
                                    Case 4
                                        Child.Average = Format(Val(DsLine(33)), "#,#0.0###")
                                    Case 5
                                        Child.Average = Format(Val(DsLine(33)), "#,#0.0####")
                                    Case 6
                                        Child.Average = Format(Val(DsLine(33)), "#,#0.0#####")
                                    Case 7
                                        Child.Average = Format(Val(DsLine(33)), "#,#0.0######")
                                    Case 8
                                        Child.Average = Format(Val(DsLine(33)), "#,#0.0#######")
                                    Case 9
                                        Child.Average = Format(Val(DsLine(33)), "#,#0.0########")
                                    Case 10
                                        Child.Average = Format(Val(DsLine(33)), "#,#0.0#########")
                                End Select
                            End If
                            ' By-value orders show OrderValue and leave Total and RemainQuantity
                            ' blank; quantity orders do the reverse, so only one of the two is
                            ' filled.
                            If Child.ByValue = "1" Then
                                Child.OrderValue = Format(Val(DsLine(34)), "#,##0.00#####")
                                Child.Total = ""
                                Child.RemainQuantity = ""
                            Else
                                Child.OrderValue = ""
                                Child.Total = Format(Val(DsLine(1)), "#,###")
                                Child.RemainQuantity = Format(Val(DsLine(30)), "#,###")
                            End If

                            ' A non-zero variance is kept as the raw text from the reply, with no
                            ' formatting.
                            If Val(DsLine(35)) = 0 Then
                                Child.Variance = ""
                            Else
                                Child.Variance = DsLine(35)
                            End If

                            Child.Status = DsLine(36)
                            ' From column 37 on, each read has its own Try, so a missing column
                            ' only leaves that one field unchanged.
                            Try
                                Child.SecurityTypeId = DsLine(37)
                            Catch ex As Exception

                            End Try
                            Try
                                Child.IsSentToOtherSystem = DsLine(38)
                            Catch ex As Exception

                            End Try

                            tmpID = Child.UserID
                            Try
                                Child.UserID = DsLine(39)
                            Catch ex As Exception

                            End Try

                            ' With the option off, customer IDs are gathered before
                            ' GetMultiOrdersCustomers is called at the end. An order whose column
                            ' 39 reads "multi" (trimmed, any case) goes into
                            ' MultiOrdersIDsWithMultiCustomers with value 0. Any other ID is added
                            ' once to ListOfMultiOrdersCustomers, unless it is already in the API
                            ' connection's filter list.
                            If Not OptionGetMultiClientsOnSelectRow Then
                                Try
                                    If DsLine(39).ToString.ToLower.Trim = "multi" Then
                                        If Not MultiOrdersIDsWithMultiCustomers.ContainsKey(DsLine(0)) Then MultiOrdersIDsWithMultiCustomers.Add(DsLine(0), 0)
                                    Else
                                        If Not objMasterAPIConnection.CurrentListOfCustomersToFilter.Contains(DsLine(39)) Then
                                            If Not ListOfMultiOrdersCustomers.Contains(DsLine(39)) Then ListOfMultiOrdersCustomers.Add(DsLine(39))
                                        End If
                                    End If
                                Catch ex As Exception

                                End Try
                            End If
                            Try
                                Child.PercentFromArrival = DsLine(40)
                            Catch ex As Exception

                            End Try
                            
                            Try
                                ' A "1" in column 41 turns an Open order into Expired. For any
                                ' other status ConcealedExpired is still set, but the status is
                                ' kept.
                                If DsLine(41) = "1" Then
                                    Child.ConcealedExpired = DsLine(41)
                                    If Child.Status = "Open" Then
                                        Child.Status = "Expired"
                                        Child.NewStatus = "Expired"
                                    End If
                                End If
                            Catch ex As Exception

                            End Try
                            Try
                                Child.StopPrice = DsLine(42)
                            Catch ex As Exception

                            End Try
                            Try
                                Child.CounterPartyID = DsLine(43)
                            Catch ex As Exception

                            End Try
                            Try
                                Child.RemainingToFill = Format(Val(DsLine(44)), "#,###")
                            Catch ex As Exception

                            End Try
                            Try
                                Child.NoOfChilds = DsLine(45)
                            Catch ex As Exception

                            End Try
                            Try
                                ' TickerIDvsSecurityCode caches one code per ticker. On a miss the
                                ' code is looked up in MyTickers and cached only when it is
                                ' neither empty nor a single space. A ticker with no such code is
                                ' looked up again on every run and leaves SecurityCode as it was.
                                If Not TickerIDvsSecurityCode.ContainsKey(Child.TickerID) Then
                                    Dim Myticker As ZalriVio.Tickers = (From ti In MyTickers Where ti.TickerID = Child.TickerID).FirstOrDefault
                                    If Not IsNothing(Myticker) Then
                                        If Not IsNothing(Myticker.SecurityCode) Then
                                            If Myticker.SecurityCode <> "" And Myticker.SecurityCode <> " " Then
                                                TickerIDvsSecurityCode.Add(Myticker.TickerID, Myticker.SecurityCode)
                                                Child.SecurityCode = Myticker.SecurityCode
                                            End If
                                        End If
                                    End If

                                Else
                                    Child.SecurityCode = TickerIDvsSecurityCode(Child.TickerID)
                                End If
                            Catch ex As Exception

                            End Try
                            ' NewStatus is recomputed from the raw column 36, not from Status.
                            ' "Open" with 3 in column 45 gives "Open (3)", "Open" with 0 or blank
                            ' gives "New", and other statuses pass through. For a
                            ' concealed-expired Open order this overwrites "Expired" for a moment,
                            ' and the check below puts it back.
                            Child.NewStatus = DsLine(36)
                            Try
                                If DsLine(36) = "Open" And Val(DsLine(45)) > 0 Then
                                    Child.NewStatus = DsLine(36) + " (" + DsLine(45) + ")"
                                ElseIf DsLine(36) = "Open" Then
                                    Child.NewStatus = "New"
                                End If
                            Catch ex As Exception

                            End Try
                            If Child.Status = "Expired" Then Child.NewStatus = "Expired"
                        Next
                        ' No existing object matched, so the row becomes a new parent object
                        ' appended to MultiOrdersListDS.
                        If CountOfChildrenToUpdate = 0 Then
                            'This is a New Parent
                            If Not MultiOrdersIDsNow.ContainsKey(DsLine(0)) Then MultiOrdersIDsNow.Add(DsLine(0), DsLine(0))
                            TMPmultiOrd.ID = DsLine(0)
                            TMPmultiOrd.OverallQty = Format(Val(DsLine(1)), "#,###")
                            TMPmultiOrd.CreationDate = DsLine(2)
                            If DsLine(3).Replace(" ", "") = "1" Then
                                TMPmultiOrd.Type = "Buy"
                            Else
                                TMPmultiOrd.Type = "Sell"
                            End If
                            TMPmultiOrd.TickerID = DsLine(4)
                            TMPmultiOrd.Symbol = DsLine(5)
                            TMPmultiOrd.Description = DsLine(6)
                            TMPmultiOrd.MarketID = DsLine(7)
                            TMPmultiOrd.MarketSymbol = DsLine(8)
                            TMPmultiOrd.BrokerID = DsLine(9)
                            TMPmultiOrd.BrokerName = DsLine(10)
                            If Val(DsLine(11)) = 0 Then
                                TMPmultiOrd.Price = ""
                            Else
                                TMPmultiOrd.Price = Format(Val(DsLine(11)), "#,#0.0#########")
                            End If
                            TMPmultiOrd.ExpiryID = DsLine(12)
                            TMPmultiOrd.Expiry = DsLine(13)
                            TMPmultiOrd.GTD = DsLine(14)
                            TMPmultiOrd.ByValue = DsLine(15)
                            TMPmultiOrd.AlgoID = DsLine(16)
                            TMPmultiOrd.InstructionID = DsLine(17)
                            TMPmultiOrd.Notes = IIf(IsNothing(DsLine(18)), "", DsLine(18))
                            TMPmultiOrd.LockedByBrokerID = DsLine(19)
                            TMPmultiOrd.LockedBy = DsLine(20)
                            Try
                                If Not MultiOrdersLockedBy.Contains(DsLine(20)) Then
                                    MultiOrdersLockedBy.Add(DsLine(20))
                                End If
                            Catch ex As Exception

                            End Try
                            TMPmultiOrd.ClientRef = DsLine(21)
                            ' Currency is set only when the object is created, with every space
                            ' removed.
                            TMPmultiOrd.Currency = DsLine(22).Replace(" ", "")
                            TMPmultiOrd.AllowManualFill = DsLine(23)
                            TMPmultiOrd.CancelRequest = DsLine(24)
                            ' The sound is decided once per ID, because this method only ever adds
                            ' to MultiOrdersAllParentIDs. It needs LockedBy to read "NONE" in any
                            ' case, a broker other than tmpUserID, and an ID absent from
                            ' AllParentOrdersID.
                            If Not MultiOrdersAllParentIDs.Contains(DsLine(0)) Then
                                MultiOrdersAllParentIDs.Add(DsLine(0))
                                If TMPmultiOrd.LockedBy.ToUpper = "NONE" And TMPmultiOrd.BrokerID <> tmpUserID.ToString And Not AllParentOrdersID.ContainsKey(TMPmultiOrd.ID) Then
                                    ShouldMakeSound = True
                                End If
                            End If
                            'TESTING MULTI ORDER FOR MOD REQ
                            Try
                                If IsTestingMultiOrder Then
                                    If UBound(DsLine) >= 46 Then
                                        TMPmultiOrd.ModifyRequestQuantity = CStr(ModReqQtyVal)
                                        TMPmultiOrd.ModifyRequestPrice = CStr(ModReqPriceVal)
                                    Else
                                        TMPmultiOrd.ModifyRequestQuantity = "0"
                                        TMPmultiOrd.ModifyRequestPrice = "0"
                                    End If
                                Else
                                    If UBound(DsLine) >= 46 Then
                                        TMPmultiOrd.ModifyRequestQuantity = DsLine(46)
                                        TMPmultiOrd.ModifyRequestPrice = DsLine(47)
                                    Else
                                        TMPmultiOrd.ModifyRequestQuantity = "0"
                                        TMPmultiOrd.ModifyRequestPrice = "0"
                                    End If
                                End If
                            Catch ex As Exception
                            End Try

                            If DsLine(24).ToString.Replace(" ", "") = "1" Then
                                TMPmultiOrd.CXLReq = "CXL Req"
                                Try
                                    If Not MultiOrdersIDsOfCancelReq.Contains(DsLine(0)) Then
                                        MultiOrdersIDsOfCancelReq.Add(DsLine(0))
                                        If Not FirstRun Then MultiOrdersHasNewCancelRequest = True
                                    End If
                                Catch ex As Exception
                                End Try
                            ElseIf Val(TMPmultiOrd.ModifyRequestQuantity) > 0 Then
                                ''ITS NOT A CANCEL REQUEST, MAYBE A MODIFY ONE
                                TMPmultiOrd.CXLReq = "Mod Req"
                                If Not MultiOrdersIDsOfModifyReq.ContainsKey(DsLine(0)) Then
                                    MultiOrdersIDsOfModifyReq.Add(DsLine(0), TMPmultiOrd.ModifyRequestPrice + "|" + TMPmultiOrd.ModifyRequestQuantity)
                                    If Not FirstRun Then MultiOrdersHasNewModifyRequest = True
                                Else
                                    If MultiOrdersIDsOfModifyReq(DsLine(0)) <> TMPmultiOrd.ModifyRequestPrice + "|" + TMPmultiOrd.ModifyRequestQuantity Then
                                        MultiOrdersIDsOfModifyReq(DsLine(0)) = TMPmultiOrd.ModifyRequestPrice + "|" + TMPmultiOrd.ModifyRequestQuantity
                                        If Not FirstRun Then MultiOrdersHasNewModifyRequest = True
                                    End If
                                End If
                                If Not DsLine(24).ToString.Replace(" ", ",") = "1" Then
                                    If MultiOrdersIDsOfCancelReq.Contains(DsLine(0)) Then
                                        MultiOrdersIDsOfCancelReq.Remove(DsLine(0))
                                    End If
                                End If
                            Else
                                TMPmultiOrd.CXLReq = ""
                                If MultiOrdersIDsOfCancelReq.Contains(DsLine(0)) Then
                                    MultiOrdersIDsOfCancelReq.Remove(DsLine(0))
                                End If
                                If MultiOrdersIDsOfModifyReq.ContainsKey(DsLine(0)) Then
                                    MultiOrdersIDsOfModifyReq.Remove(DsLine(0))
                                End If
                            End If
                            Try
                                ' These two caches key on column 4 as an integer. A non-integer
                                ' ticker makes CInt throw, and the Catch skips it. The first
                                ' symbol seen for a ticker is kept, and later rows never overwrite
                                ' it.
                                If Not MultiOrdersTickIDvsSymbol.ContainsKey(CInt(DsLine(4))) Then
                                    MultiOrdersTickIDvsSymbol.Add(CInt(DsLine(4)), DsLine(5))
                                End If
                            Catch ex As Exception

                            End Try
                            Try
                                If Not MultiOrdersTickIDvsMarketSymbol.ContainsKey(CInt(DsLine(4))) Then
                                    MultiOrdersTickIDvsMarketSymbol.Add(CInt(DsLine(4)), DsLine(8))
                                End If
                            Catch ex As Exception

                            End Try

                            TMPmultiOrd.ForceSendToIntegrationBridge = DsLine(25)
                            TMPmultiOrd.ISIN = DsLine(26)
                            TMPmultiOrd.BBG = DsLine(27)
                            TMPmultiOrd.CompletedQuantity = Format(Val(DsLine(28)), "#,###")
                            If Val(DsLine(29)) = 0 Then
                                TMPmultiOrd.CompletedValue = ""
                            Else
                                TMPmultiOrd.CompletedValue = Format(Val(DsLine(29)), "#,##0.00#####")
                            End If
                            If Val(DsLine(31)) = 0 Then
                                TMPmultiOrd.RemainValue = ""
                            Else
                                TMPmultiOrd.RemainValue = Format(Val(DsLine(31)), "#,##0.00#####")
                            End If
                            TMPmultiOrd.PendingQuantity = Format(Val(DsLine(32)), "#,###")
                            If Val(DsLine(33)) = 0 Then
                                TMPmultiOrd.Average = ""
                            Else
                                Select Case AvgPrecision
                                    Case 2
                                        TMPmultiOrd.Average = Format(Val(DsLine(33)), "#,#0.0#")
                                    Case 3
                                        TMPmultiOrd.Average = Format(Val(DsLine(33)), "#,#0.0##")
                                    Case 4
                                        TMPmultiOrd.Average = Format(Val(DsLine(33)), "#,#0.0###")
                                    Case 5
                                        TMPmultiOrd.Average = Format(Val(DsLine(33)), "#,#0.0####")
                                    Case 6
                                        TMPmultiOrd.Average = Format(Val(DsLine(33)), "#,#0.0#####")
                                    Case 7
                                        TMPmultiOrd.Average = Format(Val(DsLine(33)), "#,#0.0######")
                                    Case 8
                                        TMPmultiOrd.Average = Format(Val(DsLine(33)), "#,#0.0#######")
                                    Case 9
                                        TMPmultiOrd.Average = Format(Val(DsLine(33)), "#,#0.0########")
                                    Case 10
                                        TMPmultiOrd.Average = Format(Val(DsLine(33)), "#,#0.0#########")
                                End Select
                            End If
                            If TMPmultiOrd.ByValue = "1" Then
                                TMPmultiOrd.OrderValue = Format(Val(DsLine(34)), "#,##0.00#####")
                                TMPmultiOrd.Total = ""
                                TMPmultiOrd.RemainQuantity = ""
                            Else
                                TMPmultiOrd.OrderValue = ""
                                TMPmultiOrd.Total = Format(Val(DsLine(1)), "#,###")
                                TMPmultiOrd.RemainQuantity = Format(Val(DsLine(30)), "#,###")
                            End If
                            If Val(DsLine(35)) = 0 Then
                                TMPmultiOrd.Variance = ""
                            Else
                                TMPmultiOrd.Variance = DsLine(35)
                            End If

                            TMPmultiOrd.Status = DsLine(36)
                            Try
                                TMPmultiOrd.SecurityTypeId = DsLine(37)
                            Catch ex As Exception

                            End Try
                            Try
                                TMPmultiOrd.IsSentToOtherSystem = DsLine(38)
                            Catch ex As Exception

                            End Try
                            Try
                                TMPmultiOrd.UserID = DsLine(39)
                            Catch ex As Exception

                            End Try
                            If Not OptionGetMultiClientsOnSelectRow Then
                                Try
                                    If DsLine(39).ToString.ToLower.Trim = "multi" Then
                                        If Not MultiOrdersIDsWithMultiCustomers.ContainsKey(DsLine(0)) Then MultiOrdersIDsWithMultiCustomers.Add(DsLine(0), 0)
                                    Else
                                        If Not objMasterAPIConnection.CurrentListOfCustomersToFilter.Contains(DsLine(39)) Then
                                            If Not ListOfMultiOrdersCustomers.Contains(DsLine(39)) Then ListOfMultiOrdersCustomers.Add(DsLine(39))
                                        End If

                                    End If
                                Catch ex As Exception
                                End Try
                            End If

                            Try
                                TMPmultiOrd.PercentFromArrival = DsLine(40)
                            Catch ex As Exception
                            End Try
                            
                            Try
                                If DsLine(41) = "1" Then
                                    TMPmultiOrd.ConcealedExpired = DsLine(41)
                                    If TMPmultiOrd.Status = "Open" Then
                                        TMPmultiOrd.Status = "Expired"
                                        TMPmultiOrd.NewStatus = "Expired"
                                    End If
                                End If
                            Catch ex As Exception

                            End Try
                            Try
                                TMPmultiOrd.StopPrice = DsLine(42)
                            Catch ex As Exception

                            End Try
                            Try
                                TMPmultiOrd.CounterPartyID = DsLine(43)
                            Catch ex As Exception

                            End Try
                            Try
                                TMPmultiOrd.RemainingToFill = Format(Val(DsLine(44)), "#,###")
                            Catch ex As Exception

                            End Try
                            Try
                                TMPmultiOrd.NoOfChilds = DsLine(45)
                            Catch ex As Exception

                            End Try

                            Try
                                If Not TickerIDvsSecurityCode.ContainsKey(TMPmultiOrd.TickerID) Then
                                    Dim Myticker As ZalriVio.Tickers = (From ti In MyTickers Where ti.TickerID = TMPmultiOrd.TickerID).FirstOrDefault
                                    If Not IsNothing(Myticker) Then
                                        If Not IsNothing(Myticker.SecurityCode) Then
                                            If Myticker.SecurityCode <> "" And Myticker.SecurityCode <> " " Then
                                                TickerIDvsSecurityCode.Add(Myticker.TickerID, Myticker.SecurityCode)
                                                TMPmultiOrd.SecurityCode = Myticker.SecurityCode
                                            End If
                                        End If
                                    End If

                                Else
                                    TMPmultiOrd.SecurityCode = TickerIDvsSecurityCode(TMPmultiOrd.TickerID)
                                End If
                            Catch ex As Exception

                            End Try

                            TMPmultiOrd.NewStatus = DsLine(36)
                            Try
                                If DsLine(36) = "Open" And Val(DsLine(45)) > 0 Then
                                    TMPmultiOrd.NewStatus = DsLine(36) + " (" + DsLine(45) + ")"
                                ElseIf DsLine(36) = "Open" Then
                                    TMPmultiOrd.NewStatus = "New"
                                End If
                            Catch ex As Exception

                            End Try
                            If TMPmultiOrd.Status = "Expired" Then TMPmultiOrd.NewStatus = "Expired"
                            Try
                                ' NinNo is blanked first, so a row without column 48 still ends
                                ' with an empty string.
                                TMPmultiOrd.NinNo = ""
                                TMPmultiOrd.NinNo = DsLine(48)
                            Catch ex As Exception

                            End Try

                            ' New objects are appended before StartMultiOrderGridUpdate is raised;
                            ' only the removals below sit between the start and end events.
                            MultiOrdersListDS.Add(TMPmultiOrd)
                            ' This flag is set even on FirstRun, unlike the cancel and modify
                            ' flags.
                            MultiOrdersHasNewOrders = True
                        End If
                    Next

                    ' Missing IDs are collected first and removed in a second loop, so
                    ' MultiOrdersIDsNow is not changed while its Keys are being enumerated.
                    For Each OurId As String In MultiOrdersIDsNow.Keys
                        If Not DicOfGridOrders.ContainsKey(OurId) Then DicOfParentsOrders.Add(OurId, OurId)
                    Next

                    RaiseEvent StartMultiOrderGridUpdate()

                    'Remove list
                    For Each tmpPID As String In DicOfParentsOrders.Keys
                        Dim tmpParentlinq As IEnumerable(Of MultiOrders) = MultiOrdersListDS.Where(Function(x) (x.ID = tmpPID))
                        'Convert to List Generic
                        Dim tmpOrdersObjParents As List(Of MultiOrders) = tmpParentlinq.Select(Function(item) item).ToList()
                        ' Item(0) expects the ID to still have an object in MultiOrdersListDS. If
                        ' none is found, the exception leaves the loop for the inner Catch, and
                        ' EndMultiOrderGridUpdate is not raised for this run.
                        Dim TmpPObj As MultiOrders = tmpOrdersObjParents.Item(0)
                        Try
                            If MultiOrdersListDS.Contains(TmpPObj) Then
                                MultiOrdersListDS.Remove(TmpPObj)
                            End If
                        Catch ex As Exception

                        End Try
                        Try
                            If MultiOrdersIDsNow.ContainsKey(tmpPID) Then
                                ' Dropping the ID lets it count as a new parent if a later reply
                                ' brings it back, though its sound was already decided once.
                                MultiOrdersIDsNow.Remove(tmpPID)
                            End If
                        Catch ex As Exception

                        End Try

                    Next
                    RaiseEvent EndMultiOrderGridUpdate()
                End SyncLock
                ' The sound decision is acted on only after the lock on MultiOrdersListDS is
                ' released.
                MakeSoundIfNeeded(ShouldMakeSound)
                MultiOrdersIsUpdating = False
            Catch ex As Exception
                ' Any parse failure lands here and clears the guard. Execution then goes on to
                ' raise MultiOrdersUpdateAppearence below.
                MultiOrdersIsUpdating = False
            End Try
            ' Raised after both a finished and a failed parse, but not after the early exits for a
            ' missing, timed-out or empty reply.
            RaiseEvent MultiOrdersUpdateAppearence()
            If Not OptionGetMultiClientsOnSelectRow Then Call GetMultiOrdersCustomers()

        Catch ex As Exception
            ' Failures outside the inner Try are written to the log with the current time, for
            ' example an exception thrown by an appearance handler or by GetMultiOrdersCustomers.
            Logger("UpdateMultiOrders() ", Now, ex.ToString)
        Finally
            ' This runs on every path through the outer Try, so the guard never stays set after
            ' this call returns.
            MultiOrdersIsUpdating = False
        End Try

    End Sub
    ''' <summary>
    ''' An empty order list: every parent this module added is taken out of MultiOrdersListDS and
    ''' MultiOrdersIDsNow, between StartMultiOrderGridUpdate and EndMultiOrderGridUpdate.
    ''' </summary>
    Private Sub RemoveAllMultiOrderParents()
        ' Both callers already hold the lock on MultiOrdersListDS; this method takes no lock of
        ' its own.
        RaiseEvent StartMultiOrderGridUpdate()
        ' The keys are copied with ToList because the loop removes from MultiOrdersIDsNow, and
        ' enumerating the live Keys while doing so would throw.
        For Each tmpPID As String In MultiOrdersIDsNow.Keys.ToList()
            ' FirstOrDefault lets an ID with no matching object still be dropped from
            ' MultiOrdersIDsNow without an exception.
            Dim TmpPObj As MultiOrders = MultiOrdersListDS.Where(Function(x) (x.ID = tmpPID)).FirstOrDefault
            If Not IsNothing(TmpPObj) Then MultiOrdersListDS.Remove(TmpPObj)
            MultiOrdersIDsNow.Remove(tmpPID)
        Next
        RaiseEvent EndMultiOrderGridUpdate()
    End Sub

End Module
End Namespace
