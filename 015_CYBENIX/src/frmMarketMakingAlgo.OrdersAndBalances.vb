' Keeps the market-making form's bid and ask grids in step with the live orders held by
' objMasterAPIConnection, and refreshes the user's cash balances and positions from a server JSON
' endpoint. UpdateMyOrders moves itself onto the UI thread and filters the order list to this
' symbol, market and user. It places orders it has not seen into empty grid rows through
' ReplaceBidRow/ReplaceAskRow, refreshes the rows of orders it already knows, and then blanks or
' drops rows whose orders are gone. ExistingOrderIDs persists across passes as the set of order
' IDs already placed, while CurrentInMKT is rebuilt on every pass. doCheckBalances feeds
' AddOrUpdateBlance and AddOrUpdatePosition, prunes positions the server no longer lists and
' copies the form's own ticker figures into myBalances(0).
Option Compare Text
Imports ZalriVio
Namespace CYBENIX
Partial Public Class frmMarketMakingAlgo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Can be called from any thread, but grid rows are only changed on the UI thread. The three
    ''' guards run first so that a closed form or a missing connection or order list never queues a
    ''' UI call.
    ''' </summary>
    Private Sub UpdateMyOrders()
        If isClosed Then Exit Sub
        If objMasterAPIConnection Is Nothing Then Exit Sub
        If objMasterAPIConnection.OrderList Is Nothing Then Exit Sub
        If Me.InvokeRequired Then
            ' BeginInvoke posts the call to the UI thread without waiting, so the calling thread
            ' returns at once and the real pass runs later.
            Me.BeginInvoke(New Action(AddressOf UpdateMyOrders))
            Exit Sub
        End If
        Try
            ' Returns at once if a pass is already marked as in progress. The Finally block clears
            ' the flag on every exit from this Try.
            If UpdatingOrders = True Then Exit Sub
            UpdatingOrders = True
            ' CurrentInMKT collects every OrderID that reaches the type check in this pass. The
            ' clean-up below uses it to find grid rows whose orders are no longer live.
            CurrentInMKT.Clear()
            ' These flags are raised by ReplaceBidRow/ReplaceAskRow and by the blanking loops
            ' below, and they decide whether SortGrid runs at the end.
            BidGridNeedsSorting = False
            AskGridNeedsSorting = False
            Dim CHK As List(Of Orders)
            ' Option Compare Text makes these = comparisons case-insensitive, so "active" and
            ' "ACTIVE" also match. Besides Active, Pending and Sent, three further status strings
            ' are accepted. VB's And/Or evaluate every operand.
            CHK = objMasterAPIConnection.OrderList.Where(Function(r) r.Symbol = mySymbol And r.MKT = myMarket And r.InvNum = mySelectedUser And (r.Status = "Active" Or r.Status = "Pending" Or r.Status = "Sent" Or r.Status = "فعّال" Or r.Status = "قيد التنفيذ" Or r.Status = "تم إرساله")).ToList
            ' An empty result still runs the clean-up phase. Every grid row holding a positive
            ' OrderID is then blanked or removed.
            If CHK Is Nothing = False Then

                ' Rows collected here duplicate a live order, and they are cleared together with
                ' the stale rows at the end.
                Dim tmpBidsToAdd As New List(Of CYBENIX.MM_BidSide)
                Dim tmpAsksToAdd As New List(Of CYBENIX.MM_AskSide)
                ' Only the first "Child-of-" order in the list sets ParentAlgoID and the title.
                ' Later ones are ignored for this purpose.
                Dim ParentLine As Boolean
                ParentLine = False
                For Each ThisOrder In CHK
                    ' Orders from this batch are skipped before they reach CurrentInMKT, so any
                    ' grid row that still holds their OrderID is treated as stale.
                    If ThisOrder.BatchNo.StartsWith("CybenixTrader Liquidity Provision") = True Then Continue For
                    If ThisOrder.BatchNo.StartsWith("Child-of-") = True And ParentLine = False Then
                        ' For example, the BatchNo "Child-of-123" gives ParentAlgoID "123".
                        ParentAlgoID = ThisOrder.BatchNo.ToString.Replace("Child-of-", "")
                        SetMyTitle(ParentAlgoID)
                        ParentLine = True
                    End If
                    ' Orders with OrderExt above zero are also left out of CurrentInMKT and the
                    ' grids.
                    If ThisOrder.OrderExt > 0 Then Continue For
                    Dim ThisBidRow As CYBENIX.MM_BidSide
                    ' A row whose Price, Volume and OrderID all equal this order's is flagged
                    ' Cloned and queued in tmpBidsToAdd, which the clean-up blanks or removes.
                    ' This check and the ask check below run for every order, whatever its type.
                    ThisBidRow = BidSide.FirstOrDefault(Function(r) r.Price = ThisOrder.Price And r.Volume = ThisOrder.Quantity And r.OrderID = ThisOrder.OrderID.ToString)
                    If ThisBidRow Is Nothing = False Then
                        ThisBidRow.Cloned = True
                        tmpBidsToAdd.Add(ThisBidRow)
                    End If
                    Dim ThisAskRow As CYBENIX.MM_AskSide
                    ThisAskRow = AskSide.FirstOrDefault(Function(r) r.Price = ThisOrder.Price And r.Volume = ThisOrder.Quantity And r.OrderID = ThisOrder.OrderID.ToString)
                    If ThisAskRow Is Nothing = False Then
                        ThisAskRow.Cloned = True
                        tmpAsksToAdd.Add(ThisAskRow)
                    End If
                    ' Orders whose type is neither buy nor sell are still counted here but update
                    ' no row.
                    CurrentInMKT.Add(ThisOrder.OrderID)
                    If ThisOrder.Type.ToLower = "buy" Or ThisOrder.Type = "شراء" Then
                        ' First sighting of this OrderID. It is remembered in ExistingOrderIDs so
                        ' that later passes take the Else branch and update the row in place.
                        If ExistingOrderIDs.Contains(ThisOrder.OrderID.ToString) = False Then
                            ExistingOrderIDs.Add(ThisOrder.OrderID.ToString)
                            Dim fillQtytmp As String = ""
                            Dim ThisVol2tmp As Double = 0
                            Try
                                ' The fill quantity is keyed as OrderID & "|0", so order 123 reads
                                ' key "123|0". Any exception from the lookup leaves fillQtytmp as
                                ' an empty string.
                                ThisVol2tmp = objMasterAPIConnection.FullQtyDictioanry(ThisOrder.OrderID & "|0")
                                fillQtytmp = Format(ThisVol2tmp, QtyDecimalsFormatString)
                            Catch ex As Exception
                            End Try

                            ' The price goes through NoCommas and Val and is then formatted to
                            ' ThisTickPriceDecimal decimals before the row is built.
                            Dim tmpBidSide As New CYBENIX.MM_BidSide(ThisOrder.Quantity, FormatSmartly2(Val(NoCommas(ThisOrder.Price)).ToString, ThisTickPriceDecimal), True, 1000, fillQtytmp)
                            tmpBidSide.Status = ThisOrder.Status
                            tmpBidSide.OrderID = ThisOrder.OrderID
                            ' Either fills the bottom-most zero-price row or appends this new row,
                            ' and it raises BidGridNeedsSorting in both cases.
                            ReplaceBidRow(tmpBidSide)
                            ' Once the order has its own row, any other row with the same numeric
                            ' price and volume still showing "---" duplicates it. For example, a
                            ' row at "10.50" and "100" matches an order at 10.5 for 100. Such a
                            ' row is queued for clearing.
                            For r As Integer = 0 To BidSide.Count - 1
                                If Val(NoCommas(BidSide(r).Price)) = Val(NoCommas(ThisOrder.Price)) And Val(NoCommas(BidSide(r).Volume)) = Val(NoCommas(ThisOrder.Quantity)) And BidSide(r).Status = "---" Then
                                    BidSide(r).Cloned = True
                                    tmpBidsToAdd.Add(BidSide(r))
                                End If
                            Next
                        Else
                            Dim ThisBidRow2 As CYBENIX.MM_BidSide
                            ' For a known order, the row is located by OrderID alone, so a change
                            ' of price or quantity on the exchange side is written into the same
                            ' row.
                            ThisBidRow2 = BidSide.FirstOrDefault(Function(r) r.OrderID = ThisOrder.OrderID.ToString)
                            If ThisBidRow2 Is Nothing = False Then
                                ThisBidRow2.Status = ThisOrder.Status
                                ThisBidRow2.Volume = ThisOrder.Quantity
                                ThisBidRow2.Price = FormatSmartly2(Val(NoCommas(ThisOrder.Price)).ToString, ThisTickPriceDecimal)
                                ThisBidRow2.SortKey = ThisBidRow2.Price
                                Try
                                    ' VB evaluates And before Or. In effect the row shows "---"
                                    ' when it is marked Cancel with a positive OrderID, or when
                                    ' NewPrice, NewVolume, Price and Volume are all zero.
                                    ' Otherwise it shows the order's live status.
                                    If ThisBidRow2.Cancel = True And Val(ThisBidRow2.OrderID) > 0 And Val(NoCommas(ThisBidRow2.NewPrice)) > 0 And Val(NoCommas(ThisBidRow2.NewVolume)) > 0 Or ThisBidRow2.Cancel = True And Val(ThisBidRow2.OrderID) > 0 Or Val(NoCommas(ThisBidRow2.NewPrice)) = 0 And Val(NoCommas(ThisBidRow2.NewVolume)) = 0 And Val(NoCommas(ThisBidRow2.Price)) = 0 And Val(NoCommas(ThisBidRow2.Volume)) = 0 Then
                                        ThisBidRow2.Status = "---"
                                    Else
                                        ThisBidRow2.Status = ThisOrder.Status
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    ElseIf ThisOrder.Type.ToLower = "sell" Or ThisOrder.Type = "بيع" Then
                        ' The sell branch mirrors the buy branch against AskSide, with the same
                        ' "|0" fill lookup and the same duplicate sweep.
                        If ExistingOrderIDs.Contains(ThisOrder.OrderID.ToString) = False Then
                            ExistingOrderIDs.Add(ThisOrder.OrderID.ToString)
                            Dim fillQtytmp As String = ""
                            Dim ThisVol2tmp As Double = 0
                            Try
                                ThisVol2tmp = objMasterAPIConnection.FullQtyDictioanry(ThisOrder.OrderID & "|0")
                                fillQtytmp = Format(ThisVol2tmp, QtyDecimalsFormatString)
                            Catch ex As Exception
                            End Try
                            Dim tmpAskSide As New CYBENIX.MM_AskSide(ThisOrder.Quantity, FormatSmartly2(Val(NoCommas(ThisOrder.Price)).ToString, ThisTickPriceDecimal), True, 1000, fillQtytmp)
                            tmpAskSide.Status = ThisOrder.Status
                            tmpAskSide.OrderID = ThisOrder.OrderID
                            ReplaceAskRow(tmpAskSide)
                            ' Any ask row at the same numeric price and volume with status "---"
                            ' is a duplicate of this order and is queued for clearing.
                            For r As Integer = 0 To AskSide.Count - 1
                                If Val(NoCommas(AskSide(r).Price)) = Val(NoCommas(ThisOrder.Price)) And Val(NoCommas(AskSide(r).Volume)) = Val(NoCommas(ThisOrder.Quantity)) And AskSide(r).Status = "---" Then
                                    AskSide(r).Cloned = True
                                    tmpAsksToAdd.Add(AskSide(r))
                                End If
                            Next
                        Else
                            Dim ThisAskRow2 As CYBENIX.MM_AskSide
                            ' For a known sell order, the ask row is matched by OrderID only.
                            ThisAskRow2 = AskSide.FirstOrDefault(Function(r) r.OrderID = ThisOrder.OrderID.ToString)
                            If ThisAskRow2 Is Nothing = False Then
                                ThisAskRow2.Status = ThisOrder.Status
                                ThisAskRow2.Volume = ThisOrder.Quantity
                                ThisAskRow2.Price = FormatSmartly2(Val(NoCommas(ThisOrder.Price)).ToString, ThisTickPriceDecimal)
                                ' Unlike the bid side, the ask SortKey is the price after
                                ' NoCommas.
                                ThisAskRow2.SortKey = NoCommas(ThisAskRow2.Price)
                                Try
                                    ' This uses the same effective rule as the bid side. A
                                    ' cancelled row with a positive OrderID, or a row with all
                                    ' four values zero, shows "---".
                                    If ThisAskRow2.Cancel = True And Val(ThisAskRow2.OrderID) > 0 And Val(NoCommas(ThisAskRow2.NewPrice)) > 0 And Val(NoCommas(ThisAskRow2.NewVolume)) > 0 Or ThisAskRow2.Cancel = True And Val(ThisAskRow2.OrderID) > 0 Or Val(NoCommas(ThisAskRow2.NewPrice)) = 0 And Val(NoCommas(ThisAskRow2.NewVolume)) = 0 And Val(NoCommas(ThisAskRow2.Price)) = 0 And Val(NoCommas(ThisAskRow2.Volume)) = 0 Then
                                        ThisAskRow2.Status = "---"
                                    Else
                                        ThisAskRow2.Status = ThisOrder.Status
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    End If
                Next

                ' A row is stale if it holds a positive OrderID that did not appear in this pass.
                ' Its ID is dropped from ExistingOrderIDs so that the order would be placed afresh
                ' if it returned.
                Dim BidsTORemove As New List(Of CYBENIX.MM_BidSide)
                For r As Integer = 0 To BidSide.Count - 1
                    If Val(BidSide(r).OrderID) > 0 And CurrentInMKT.Contains(BidSide(r).OrderID) = False Then
                        BidsTORemove.Add(BidSide(r))
                        ExistingOrderIDs.Remove(BidSide(r).OrderID)
                    End If
                Next

                ' The Contains check stops a row that is both stale and a duplicate from being
                ' processed twice.
                For Each bid In tmpBidsToAdd
                    If BidsTORemove.Contains(bid) = False Then
                        BidsTORemove.Add(bid)
                    End If
                Next
                For Each bid In BidsTORemove
                    ' Count is checked before each removal, so the grid never drops below
                    ' NoOfPairs rows. For example, with NoOfPairs "5", 7 rows and 3 to clear, the
                    ' first two are removed (7→6→5) and the third is blanked in place.
                    If BidSide.Count > Val(NoOfPairs) Then
                        BidSide.Remove(bid)
                    Else
                        bid.OrderID = ""
                        bid.Status = ""
                        bid.Cloned = False
                        bid.Cancel = False
                        ' A blanked row has Price "0", which makes it the slot that ReplaceBidRow
                        ' fills next.
                        bid.Price = "0"
                        bid.Volume = "0"
                        bid.NewPrice = "0"
                        bid.NewVolume = "0"
                        bid.SortKey = "0"
                        BidGridNeedsSorting = True
                        bid.FullVolume = ""
                    End If
                Next

                Dim AsksTORemove As New List(Of CYBENIX.MM_AskSide)
                For r As Integer = 0 To AskSide.Count - 1
                    If Val(AskSide(r).OrderID) > 0 And CurrentInMKT.Contains(AskSide(r).OrderID) = False Then
                        AsksTORemove.Add(AskSide(r))
                        ExistingOrderIDs.Remove(AskSide(r).OrderID)
                    End If
                Next

                For Each bid In tmpAsksToAdd
                    If AsksTORemove.Contains(bid) = False Then
                        AsksTORemove.Add(bid)
                    End If
                Next

                ' The same removal-or-blanking rule keeps at least NoOfPairs rows on the ask side.
                For Each bid In AsksTORemove
                    If AskSide.Count > Val(NoOfPairs) Then
                        AskSide.Remove(bid)
                    Else
                        bid.OrderID = ""
                        bid.Status = ""
                        bid.Cloned = False
                        bid.Cancel = False
                        ' Price "0" marks this ask row as free for ReplaceAskRow.
                        bid.Price = "0"
                        bid.Volume = "0"
                        bid.NewPrice = "0"
                        bid.NewVolume = "0"
                        bid.SortKey = "0"
                        AskGridNeedsSorting = True
                        bid.FullVolume = ""
                    End If
                Next


                ' Sorting only happens when a row was filled, appended or blanked during this
                ' pass.
                If BidGridNeedsSorting = True Or AskGridNeedsSorting = True Then
                    SortGrid(BidGridNeedsSorting, AskGridNeedsSorting)
                End If

                ' Totals and colouring are recomputed after all row changes, so they reflect the
                ' final grid contents.
                CalculateBidValue()
                CalculateAskValue()
                ColorOrderValues()
                iGridBid.Refresh()
                iGridAsk.Refresh()
            End If
            ' Execution totals are recalculated on every completed pass, even when no grid row
            ' changed.
            UcZ_ExecutionsTotals1.DoCalcs(mySelectedUser, mySymbol, myMarket)
        Catch ex As Exception
            ' Any failure is logged with its full exception text. The grids may then be left
            ' partly updated until the next pass.
            Logger("UpdateMyOrders() ", Now, ex.ToString)
        Finally
            UpdatingOrders = False
        End Try
    End Sub

    ''' <summary>
    ''' Scans from the last row upward and fills the first row whose Val(Price) is 0, so the
    ''' bottom-most free slot is reused. It resets Cloned, Cancel, NewPrice and NewVolume there.
    ''' Only if no free slot exists is the passed Row object itself appended.
    ''' </summary>
    Private Sub ReplaceBidRow(Row As CYBENIX.MM_BidSide)
        If isClosed Then Exit Sub
        Try
            Dim replaced As Boolean = False
            For i As Integer = BidSide.Count - 1 To 0 Step -1
                ' Val returns 0 for "0", for an empty string and for text with no leading number.
                ' All of these count as a free slot.
                If Val(BidSide.Item(i).Price) = 0 Then
                    BidSide.Item(i).Price = Row.Price
                    BidSide.Item(i).Volume = Row.Volume
                    BidSide.Item(i).OrderID = Row.OrderID
                    BidSide.Item(i).Status = Row.Status
                    BidSide.Item(i).SortKey = Row.SortKey
                    BidSide.Item(i).Cloned = False
                    BidSide.Item(i).Cancel = False
                    BidSide.Item(i).NewPrice = "0"
                    BidSide.Item(i).NewVolume = "0"
                    replaced = True
                    BidGridNeedsSorting = True
                    BidSide.Item(i).FullVolume = Row.FullVolume
                    Exit For
                End If
            Next
            If replaced = False Then
                BidSide.Add(Row)
                BidGridNeedsSorting = True
            End If
        Catch ex As Exception
            Logger("replace bid row() ", Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Works the same way as ReplaceBidRow on AskSide. It fills the bottom-most zero-price row or
    ''' appends Row, and it raises AskGridNeedsSorting.
    ''' </summary>
    Private Sub ReplaceAskRow(Row As CYBENIX.MM_AskSide)
        If isClosed Then Exit Sub

        Try
            Dim replaced As Boolean = False
            For i As Integer = AskSide.Count - 1 To 0 Step -1
                If Val(AskSide.Item(i).Price) = 0 Then
                    AskSide.Item(i).Price = Row.Price
                    AskSide.Item(i).Volume = Row.Volume
                    AskSide.Item(i).OrderID = Row.OrderID
                    AskSide.Item(i).Status = Row.Status
                    AskSide.Item(i).SortKey = Row.SortKey
                    AskSide.Item(i).Cloned = False
                    AskSide.Item(i).Cancel = False
                    AskSide.Item(i).NewPrice = "0"
                    AskSide.Item(i).NewVolume = "0"
                    replaced = True
                    AskGridNeedsSorting = True
                    AskSide.Item(i).FullVolume = Row.FullVolume
                    Exit For
                End If
            Next
            If replaced = False Then
                AskSide.Add(Row)
                AskGridNeedsSorting = True
            End If

        Catch ex As Exception
            Logger("replace ask row() ", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the user's balances and positions as JSON, stores them through AddOrUpdateBlance and
    ''' AddOrUpdatePosition, and prunes positions the reply no longer lists. excutingBalancecs is
    ''' true for the duration of the call. Any exception, including a reply without a Positions
    ''' list, is swallowed, and the Finally still refreshes UltraGrid1.
    ''' </summary>
    Private Sub doCheckBalances(ByVal UserID As String)
        If isClosed Then Exit Sub
        Try
            excutingBalancecs = True
            Dim _html As String
            _html = GetSKPage(ServerPath & "/API/UserBalancesPortfolioAPI3.php?outputType=json&userId=" & UserID, False, "", 0, "", "", "", 10000, False, False)
            If _html Is Nothing = False Then
                Dim objResult As JsonAPIsClasses.RootBalancesPortfolioAPI3 = Newtonsoft.Json.JsonConvert.DeserializeObject(Of JsonAPIsClasses.RootBalancesPortfolioAPI3)(_html)

                If objResult.Balances.Count > 0 Then
                    For i As Integer = 0 To objResult.Balances.Count - 1
                        ' A balance is taken when its currencySymbol equals SelectedCurrencySymbol
                        ' (case-insensitive under Option Compare Text), or when the reply holds
                        ' exactly one balance.
                        If objResult.Balances.Count = 1 OrElse objResult.Balances(i).currencySymbol = SelectedCurrencySymbol Then
                            Dim tmpuc As New MM_UserCash
                            Dim theprecision As Integer = 2
                            tmpuc.UserID = UserID
                            tmpuc.Precision = objResult.Balances(i).precision
                            ' The server precision sets the decimals of every grid row through
                            ' SetCurrencyDecimals and the formatting of the available and cash
                            ' figures.
                            theprecision = CInt(tmpuc.Precision)
                            SetCurrencyDecimals(theprecision)
                            tmpuc.CurrencyID = objResult.Balances(i).currencyId

                            tmpuc.CurrencySymbol = objResult.Balances(i).currencySymbol
                            tmpuc.AvailableForTrading = FormatSmartly2(objResult.Balances(i).availableForTrading, theprecision)
                            tmpuc.GLBalance = FormatSmartly2(objResult.Balances(i).cashBalance, theprecision)
                            ' An isMinorCurrency value of "0" maps to False, and any other value
                            ' maps to True.
                            tmpuc.IsMinorCurrency = CBool(IIf(objResult.Balances(i).isMinorCurrency = "0", False, True))
                            tmpuc.MinorToNormalRatio = Val(NoCommas(objResult.Balances(i).minorToNormalRatio))
                            ' These form-level copies keep the figures of the last matching
                            ' balance in the reply.
                            IsMinorCurrencyBalance = tmpuc.IsMinorCurrency
                            MinorToNormalRatioBalance = tmpuc.MinorToNormalRatio
                            myAvailableForTrading = Val(NoCommas(tmpuc.AvailableForTrading))
                            AddOrUpdateBlance(tmpuc)
                        End If
                    Next

                End If

                ' foundtickers holds the distinct tickerIds in this reply, and the pruning step
                ' below uses it.
                Dim foundtickers As New List(Of String)
                If objResult.Positions.Count > 0 Then
                    For i As Integer = 0 To objResult.Positions.Count - 1
                        Dim PO As New MM_Positions
                        If foundtickers.Contains(objResult.Positions(i).tickerId) = False Then foundtickers.Add(objResult.Positions(i).tickerId)
                        PO.TickerID = objResult.Positions(i).tickerId
                        PO.Symbol = objResult.Positions(i).symbol
                        PO.MarketID = objResult.Positions(i).marketId
                        PO.Quantity = objResult.Positions(i).quantity
                        PO.Available = objResult.Positions(i).available
                        PO.Reserved = objResult.Positions(i).reserved
                        PO.SubUserID = objResult.Positions(i).subUserId
                        PO.CustodianID = objResult.Positions(i).CustodianID
                        PO.QuantityDecimal = objResult.Positions(i).QuantityDecimal
                        PO.AvgCost = objResult.Positions(i).averageCost
                        AddOrUpdatePosition(PO)
                    Next
                End If

                ' A reply with no positions clears every held position.
                If foundtickers.Count = 0 Then
                    myPositions.Clear()
                Else
                    ' Each held position that this reply no longer lists is removed.
                    For Each tkr In myPositions.Select(Function(p) p.TickerID).ToList()
                        ' The loop walks a ToList snapshot of ticker IDs, so myPositions.Remove
                        ' can run without breaking the enumeration. The inner scan keeps the last
                        ' position carrying this ticker.
                        Try
                            Dim FoundTkr As Boolean = False
                            Dim TkrIndex As MM_Positions
                            For i As Integer = 0 To myPositions.Count - 1
                                If myPositions(i).TickerID = tkr Then
                                    FoundTkr = foundtickers.Contains(tkr)
                                    TkrIndex = myPositions(i)
                                End If
                            Next

                            If FoundTkr = False And TkrIndex Is Nothing = False Then
                                myPositions.Remove(TkrIndex)
                            End If
                        Catch ex As Exception

                        End Try

                    Next
                End If

                ' For the form's own ticker, the available quantity and average cost are copied
                ' into the first balance row. If myBalances is empty, the exception is swallowed
                ' by the outer Catch.
                For Each pos In myPositions
                    If pos.TickerID = myTickerID Then
                        myBalances(0).AvailableQty = Format(Val(NoCommas(pos.Available)), QtyDecimalsFormatString)
                        myBalances(0).AvgCost = FormatSmartly2(NoCommas(pos.AvgCost), BalancePriceDecimal)
                    End If
                Next
            End If
        Catch ex As Exception

        Finally
            UltraGrid1.Refresh()
            excutingBalancecs = False
        End Try


    End Sub



    ''' <summary>
    ''' Pushes the currency precision and the form's MinorToNormalRatio into every bid and ask row.
    ''' Each side has its own Try, so a failure on the bid side still lets the ask side update.
    ''' </summary>
    Private Sub SetCurrencyDecimals(precision As Integer)
        Try
            For Each bid In BidSide
                bid.CurrencyDecimals = precision
                bid.CorrectMinorToNormalRatio(MinorToNormalRatio)
            Next
        Catch ex As Exception

        End Try
        Try
            For Each ask In AskSide
                ask.CurrencyDecimals = precision
                ask.CorrectMinorToNormalRatio(MinorToNormalRatio)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Matches balances by CurrencyID. An existing entry gets only AvailableForTrading and
    ''' GLBalance updated, and an unknown currency is appended. While exactly one balance is held,
    ''' every call rewrites its limit fields: long and short maxima with 3 decimals and the minimum
    ''' order value with 0.
    ''' </summary>
    Private Sub AddOrUpdateBlance(BL As MM_UserCash)
        If isClosed Then Exit Sub
        Try
            Dim FoundBalance As Boolean = False
            For Each bal In myBalances
                If BL.CurrencyID = bal.CurrencyID Then
                    FoundBalance = True
                    bal.AvailableForTrading = BL.AvailableForTrading
                    bal.GLBalance = BL.GLBalance
                    Exit For
                End If
            Next
            If FoundBalance = False Then
                myBalances.Add(BL)
            End If
            If myBalances.Count = 1 Then
                myBalances(0).MaxQtyLong = FormatSmartly2(NoCommas(MaxLONGHoldings.ToString), 3)
                myBalances(0).MaxQtyShort = FormatSmartly2(NoCommas(MaxSHORTHoldings.ToString), 3)
                myBalances(0).MaxSpread = MaxOrdersSpread.ToString
                myBalances(0).MarketMinOrderValue = FormatSmartly2(NoCommas(MarketMinimumOrderValue.ToString), 0)
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Matches positions by TickerID and refreshes only Quantity, Available and Reserved. An
    ''' already-held position therefore keeps the AvgCost, Symbol and other fields it had when first
    ''' added.
    ''' </summary>
    Private Sub AddOrUpdatePosition(PO As MM_Positions)
        If isClosed Then Exit Sub
        Try
            Dim FoundPosi As Boolean = False
            For Each pos In myPositions
                If PO.TickerID = pos.TickerID Then
                    FoundPosi = True
                    pos.Quantity = PO.Quantity
                    pos.Available = PO.Available
                    pos.Reserved = PO.Reserved
                    Exit For
                End If
            Next
            If FoundPosi = False Then
                myPositions.Add(PO)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends each field as a new DatumAlgoFields instance with its properties copied one by one,
    ''' so the list holds no reference to the caller's objects. Existing entries in
    ''' myAlgo10DataFields are not cleared, so repeated calls add further entries.
    ''' </summary>
    Friend Sub SetAlgo10DataFields(algo10DataFields As List(Of JsonAPIsClasses.DatumAlgoFields))
        If isClosed Then Exit Sub
        Try


            For Each algoField In algo10DataFields

                Dim newAlgoField As New JsonAPIsClasses.DatumAlgoFields
                newAlgoField.FieldID = algoField.FieldID
                newAlgoField.FieldID = algoField.FieldID
                newAlgoField.AlgoID = algoField.AlgoID
                newAlgoField.TagID = algoField.TagID
                newAlgoField.TagName = algoField.TagName
                newAlgoField.isRequired = algoField.isRequired
                newAlgoField.DefaultValue = algoField.DefaultValue
                newAlgoField.isLocked = algoField.isLocked
                newAlgoField.isDateFormat = algoField.isDateFormat
                newAlgoField.isDropDownList = algoField.isDropDownList
                newAlgoField.DropDownBarSeparatedValues = algoField.DropDownBarSeparatedValues
                newAlgoField.GroupName = algoField.GroupName
                newAlgoField.Description = algoField.Description
                newAlgoField.MarketID = algoField.MarketID
                newAlgoField.SecurityTypeID = algoField.SecurityTypeID
                newAlgoField.SortOrder = algoField.SortOrder
                newAlgoField.ValidateAs = algoField.ValidateAs
                newAlgoField.IsInteger = algoField.IsInteger
                newAlgoField.IsFloat = algoField.IsFloat
                newAlgoField.NumericMaxValue = algoField.NumericMaxValue
                newAlgoField.NumericMinValue = algoField.NumericMinValue
                myAlgo10DataFields.Add(newAlgoField)
            Next


        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
