' Refreshes the console's positions grid from a portfolio table passed in a mystruct, after first
' handing the same table to UczPositions1. Under a lock on the Holding grid it saves the scroll
' position and active row. It then either builds ConsolePositionsList from nothing on the first
' update, or merges the table into the existing list by matching rows and updating them in place.
' ExistingPositions drives the merge: every key is set to 0 before the pass, each row seen sets
' its key to 1, and list entries whose keys stay at 0 are removed afterwards. The grid is then
' rebound, selection and scroll are restored, header alignment and appearances are reapplied, and
' a saved layout may be loaded.
Imports System.IO
Imports System.Xml

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing once the form is closed. Errors from the positions control are ignored and
    ''' errors in the grid refresh are logged. On every path that reaches the lock, the scroll
    ''' position is put back and layout and row synchronization are resumed before the lock is
    ''' released.
    ''' </summary>
    Public Sub ShowPortfolio(ByVal s As mystruct)
        If IsClosed Then Exit Sub

        ' The positions control gets the table before the grid does. Any exception it throws is
        ' swallowed, so the grid refresh below still runs.
        Try
            UczPositions1.MyPosTuype = "Console"
            UczPositions1.GetPositions(s.id, s.dt)

        Catch ex As Exception

        End Try
        ' Callers of this method are serialized on the grid object, so two portfolio updates
        ' cannot interleave their edits to ConsolePositionsList and ExistingPositions.
        SyncLock Holding
            ' Scroll position and active row index are captured before any rebinding so the view
            ' can be restored afterwards. With no active row, sActivePos stays 0, so the first row
            ' is selected later if any rows exist.
            Dim firstVisibleRow As Integer = Holding.ActiveRowScrollRegion.ScrollPosition
            Dim sActivePos As Integer
            If Not Holding.ActiveRow Is Nothing Then
                sActivePos = Holding.ActiveRow.Index
            End If
            ' Layout and row synchronization stay suspended for the whole rebuild and are resumed
            ' only at the end of the method, after the outer handler.
            Holding.SuspendLayout()
            Holding.SuspendRowSynchronization()

            Try

                Dim id As String = s.id
                If Not IsNothing(s.dt) Then
                    Dim mynew = s.dt   ' DT - full user portfolio


                    ' Val reads the leading number of each string, so "0042" and "42" match, and
                    ' an empty id matches an empty user name box because both give 0. Tables for
                    ' any other user are skipped entirely.
                    If Val(id) = Val(txtUName.Text) Then

                        ' Mark step of a mark-and-sweep: every known key is reset to 0. The keys
                        ' are copied out first and the dictionary is rebuilt, so no value is
                        ' written while its Keys collection is being enumerated.
                        Dim ExistingPositionsChache As New List(Of String)


                        For Each PreviousPositions As String In ExistingPositions.Keys
                            ExistingPositionsChache.Add(PreviousPositions)
                        Next
                        ExistingPositions.Clear()
                        For Each PreviousPositions As String In ExistingPositionsChache
                            ExistingPositions.Add(PreviousPositions, 0)
                        Next
                        ' The first table builds the list from nothing; every later table is
                        ' merged into the list already bound to the grid.
                        If FirstTimePositionsUpdate Then 'bind the new list
                            FirstTimePositionsUpdate = False
                            ' Clearing ExistingPositions here drops the zeroed keys from the mark
                            ' step. After a first-time build the sweep therefore finds only keys
                            ' set to 1 and removes nothing.
                            ConsolePositionsList.Clear()
                            ExistingPositions.Clear()
                            ' Columns 0 to 11 are read by position (user id, symbol, market,
                            ' currency, quantity, last price, change, percent, market value,
                            ' average cost, custodian id, sub-user id) and the rest by name, so
                            ' the table's column order must stay as it is.
                            For row As Integer = 0 To mynew.Rows.Count - 1     ' each row in the dt 

                                Dim PD As New ConsolePositionsData
                                ' The custodian id from column 10 becomes CustodianID. It is part
                                ' of both the match in the merge path and the ExistingPositions
                                ' key.
                                Dim custumerId As String = mynew.Rows(row).Item(10).ToString
                                ' Three decimals is the default. The precision of the row's own
                                ' ticker is preferred, falling back to the selected ticker
                                ' (SelectedTID) only when it is not listed.
                                Dim MaxPRes As Integer = 3

                                ' This lookup sits outside the per-row Try. A TickerID that CInt
                                ' cannot convert therefore leaves the loop through the outer
                                ' handler, is logged, and skips the remaining rows and the
                                ' DataBind.
                                If TickerIdVsPrecision.ContainsKey(CInt(mynew.Rows(row).Item("TickerID"))) Then
                                    MaxPRes = TickerIdVsPrecision(CInt(mynew.Rows(row).Item("TickerID")))
                                Else
                                    Dim currTick As ZalriVio.Tickers = (From r In MyTickers Where (r.TickerID = CInt(SelectedTID))).FirstOrDefault
                                    If Not currTick Is Nothing Then
                                        MaxPRes = currTick.Prescion

                                    End If
                                End If
                                Try


                                    ' Commas are stripped before Val so grouped text parses fully:
                                    ' "1,250.4" becomes 1250.4, whereas Val("1,250.4") would stop
                                    ' at the comma and give 1.
                                    Dim UQty As Double = (Val(Val(mynew.Item(row).Item(4).ToString.Replace(",", ""))))

                                    ' The quantity pattern comes from the ticker. If that lookup
                                    ' throws, "#,#" is used, which groups thousands with no
                                    ' decimals, so 1250.4 formats as "1,250" and a zero quantity
                                    ' as an empty string.
                                    Dim myformat = "#,#"

                                    Try
                                        myformat = GetQtyDecimalFormatString(CInt(mynew.Rows(row).Item("tickerId")))
                                    Catch ex As Exception
                                        myformat = "#,#"
                                    End Try
                                    Dim pendingquantityOnly As String = ""
                                    ' Pending quantity goes through CDec before formatting; a
                                    ' failure leaves it as an empty string rather than "0".
                                    Try
                                        pendingquantityOnly = Format(CDec(Val(StripCommas(mynew.Item(row).Item("PendingQuantity").ToString))), myformat)
                                    Catch ex As Exception

                                    End Try


                                    Dim actualCostOnly As String = ""
                                    Try
                                        ' Actual cost is rounded to the ticker's precision, with a
                                        ' leading zero, a minus sign rather than parentheses for
                                        ' negatives, and digit grouping. With MaxPRes 3 and comma
                                        ' grouping, "1234.56789" gives "1,234.568".
                                        actualCostOnly = FormatNumber(Val(mynew.Rows(row).Item("actualCost").ToString.Replace(",", "")), MaxPRes, TriState.True, TriState.[False], TriState.True)
                                    Catch ex As Exception

                                    End Try

                                    ' Buy and sell pending quantities default to "0" and share one
                                    ' Try. If the buy value fails to format, the sell value is not
                                    ' attempted and both stay "0".
                                    Dim PendingQuantityBuy As String = "0"
                                    Dim PendingQuantitySell As String = "0"
                                    Dim AverageCostComm As String = "0"
                                    Try
                                        PendingQuantityBuy = Format(Val(mynew.Rows(row).Item("PendingQuantityBuy").ToString.Replace(",", "")), myformat)
                                        PendingQuantitySell = Format(Val(mynew.Rows(row).Item("PendingQuantitySell").ToString.Replace(",", "")), myformat)

                                    Catch ex As Exception

                                    End Try
                                    Try
                                        ' Unlike actual cost, the leading zero is dropped here, so
                                        ' 0.5 at precision 3 is shown as ".500".
                                        AverageCostComm = FormatNumber(Val(mynew.Rows(row).Item("AverageCostComm").ToString.Replace(",", "")), MaxPRes, TriState.[False], TriState.[False], TriState.True)
                                    Catch ex As Exception

                                    End Try

                                    PD.UserId = mynew.Rows(row).Item(0).ToString
                                    PD.Symbol = mynew.Rows(row).Item(1).ToString
                                    PD.Market = mynew.Rows(row).Item(2).ToString
                                    PD.Curr = mynew.Rows(row).Item(3).ToString
                                    ' Qty uses the same ticker pattern as the pending quantities,
                                    ' so all quantity columns for one ticker show the same number
                                    ' of decimals.
                                    PD.Qty = Format(UQty, myformat)
                                    PD.LastPrice = mynew.Rows(row).Item(5).ToString
                                    PD.Change = mynew.Rows(row).Item(6).ToString
                                    PD.Pers = mynew.Rows(row).Item(7).ToString
                                    PD.TotalMarketValue = mynew.Rows(row).Item(8).ToString
                                    PD.AvgCost = mynew.Rows(row).Item(9).ToString()
                                    PD.CustodianID = custumerId
                                    PD.subuserid = mynew.Rows(row).Item(11).ToString()
                                    PD.contractsize = mynew.Rows(row).Item("contractSize").ToString()
                                    PD.reserved = mynew.Rows(row).Item("reserved").ToString()
                                    PD.available = mynew.Rows(row).Item("available").ToString()
                                    PD.custodianName = mynew.Rows(row).Item("custodianName").ToString()
                                    PD.TickerID = mynew.Rows(row).Item("tickerId").ToString()
                                    ' TP, TPQty, SL, SLQTY, LastBid, LastAsk, LastVolume,
                                    ' MarginPaid, PL, PLPer, TotalCost and Desc start empty, and
                                    ' this method never fills them.
                                    PD.TP = ""
                                    PD.TPQty = ""
                                    PD.SL = ""
                                    PD.SLQTY = ""
                                    PD.BEP = mynew.Rows(row).Item("BEP").ToString()
                                    PD.LastBid = ""
                                    PD.LastAsk = ""
                                    PD.LastVolume = ""
                                    PD.MarginPaid = ""
                                    PD.PL = ""
                                    PD.PLPer = ""
                                    PD.TotalCost = ""
                                    PD.Desc = ""
                                    PD.PendingQuantity = pendingquantityOnly
                                    PD.ActualCost = actualCostOnly
                                    PD.PendingQuantityBuy = PendingQuantityBuy
                                    PD.PendingQuantitySell = PendingQuantitySell
                                    PD.AverageCostComm = AverageCostComm
                                    ' The entry is added only if every earlier line in the per-row
                                    ' Try succeeded. A row that throws, for example one missing
                                    ' the "BEP" column, is silently left out and its key is not
                                    ' marked.
                                    ConsolePositionsList.Add(PD)
                                    ' The key joins user id, ticker id, custodian id and sub-user
                                    ' id with "|", for example "501|12|3|0". Setting it to 1 marks
                                    ' the position as present in this table, so the sweep keeps
                                    ' it.
                                    If Not ExistingPositions.ContainsKey(PD.UserId + "|" + PD.TickerID + "|" + PD.CustodianID + "|" + PD.subuserid) Then
                                        ExistingPositions.Add(PD.UserId + "|" + PD.TickerID + "|" + PD.CustodianID + "|" + PD.subuserid, 1)
                                    Else

                                        ExistingPositions(PD.UserId + "|" + PD.TickerID + "|" + PD.CustodianID + "|" + PD.subuserid) = 1
                                    End If

                                Catch ex As Exception

                                End Try


                            Next
                            ' The grid is bound directly to ConsolePositionsList, so later
                            ' additions and removals on the list show up when DataBind is called
                            ' again.
                            Holding.DataSource = ConsolePositionsList
                            Holding.DataBind()


                        Else ' update current list

                            ' Merge path: each row is matched to an existing entry by user id,
                            ' symbol, market, custodian id and sub-user id. If several entries
                            ' match, the first one is used.
                            For row As Integer = 0 To mynew.Rows.Count - 1     ' each row in the dt 


                                Dim custumerId As String = mynew.Rows(row).Item(10).ToString
                                Dim PD As ConsolePositionsData = (From r In ConsolePositionsList Where (r.UserId = mynew.Rows(row).Item(0).ToString AndAlso r.Symbol = mynew.Rows(row).Item(1).ToString AndAlso r.Market = mynew.Rows(row).Item(2).ToString AndAlso r.CustodianID = custumerId AndAlso r.subuserid = mynew.Rows(row).Item(11).ToString())).FirstOrDefault
                                Dim MaxPRes As Integer = 3
                                If TickerIdVsPrecision.ContainsKey(CInt(mynew.Rows(row).Item("TickerID"))) Then
                                    MaxPRes = TickerIdVsPrecision(CInt(mynew.Rows(row).Item("TickerID")))
                                Else
                                    Dim currTick As ZalriVio.Tickers = (From r In MyTickers Where (r.TickerID = CInt(SelectedTID))).FirstOrDefault
                                    If Not currTick Is Nothing Then
                                        MaxPRes = currTick.Prescion

                                    End If
                                End If
                                ' An unmatched row becomes a new entry, built with the same steps
                                ' as in the first-time path, and is appended. It shows after the
                                ' DataBind that follows the sweep.
                                If PD Is Nothing Then
                                    Try
                                        PD = New ConsolePositionsData

                                        Dim UQty As Double = (Val(Val(mynew.Item(row).Item(4).ToString.Replace(",", ""))))

                                        Dim myformat = "#,#"
                                        Try
                                            myformat = GetQtyDecimalFormatString(CInt(mynew.Rows(row).Item("tickerId")))
                                        Catch ex As Exception
                                            myformat = "#,#"
                                        End Try

                                        Dim pendingquantityOnly As String = ""
                                        Try
                                            pendingquantityOnly = Format(CDec(Val(StripCommas(mynew.Item(row).Item("PendingQuantity").ToString))), myformat)
                                        Catch ex As Exception

                                        End Try


                                        Dim actualCostOnly As String = ""
                                        Try
                                            actualCostOnly = FormatNumber(Val(mynew.Rows(row).Item("actualCost").ToString.Replace(",", "")), MaxPRes, TriState.True, TriState.[False], TriState.True)
                                        Catch ex As Exception

                                        End Try

                                        Dim PendingQuantityBuy As String = "0"
                                        Dim PendingQuantitySell As String = "0"
                                        Dim AverageCostComm As String = "0"
                                        Try
                                            PendingQuantityBuy = Format(Val(mynew.Rows(row).Item("PendingQuantityBuy").ToString.Replace(",", "")), myformat)
                                            PendingQuantitySell = Format(Val(mynew.Rows(row).Item("PendingQuantitySell").ToString.Replace(",", "")), myformat)

                                        Catch ex As Exception

                                        End Try
                                        Try
                                            AverageCostComm = FormatNumber(Val(mynew.Rows(row).Item("AverageCostComm").ToString.Replace(",", "")), MaxPRes, TriState.[False], TriState.[False], TriState.True)
                                        Catch ex As Exception

                                        End Try
                                        PD.UserId = mynew.Rows(row).Item(0).ToString
                                        PD.Symbol = mynew.Rows(row).Item(1).ToString
                                        PD.Market = mynew.Rows(row).Item(2).ToString
                                        PD.Curr = mynew.Rows(row).Item(3).ToString
                                        PD.Qty = Format(UQty, myformat)
                                        PD.LastPrice = mynew.Rows(row).Item(5).ToString
                                        PD.Change = mynew.Rows(row).Item(6).ToString
                                        PD.Pers = mynew.Rows(row).Item(7).ToString
                                        PD.TotalMarketValue = mynew.Rows(row).Item(8).ToString
                                        PD.AvgCost = mynew.Rows(row).Item(9).ToString()
                                        PD.CustodianID = custumerId
                                        PD.subuserid = mynew.Rows(row).Item(11).ToString()
                                        PD.contractsize = mynew.Rows(row).Item("contractSize").ToString()
                                        PD.reserved = mynew.Rows(row).Item("reserved").ToString()
                                        PD.available = mynew.Rows(row).Item("available").ToString()
                                        PD.custodianName = mynew.Rows(row).Item("custodianName").ToString()
                                        PD.TickerID = mynew.Rows(row).Item("tickerId").ToString()
                                        PD.TP = ""
                                        PD.TPQty = ""
                                        PD.SL = ""
                                        PD.SLQTY = ""
                                        PD.BEP = mynew.Rows(row).Item("BEP").ToString()
                                        PD.LastBid = ""
                                        PD.LastAsk = ""
                                        PD.LastVolume = ""
                                        PD.MarginPaid = ""
                                        PD.PL = ""
                                        PD.PLPer = ""
                                        PD.TotalCost = ""
                                        PD.Desc = ""
                                        PD.PendingQuantity = pendingquantityOnly
                                        PD.ActualCost = actualCostOnly
                                        PD.PendingQuantityBuy = PendingQuantityBuy
                                        PD.PendingQuantitySell = PendingQuantitySell
                                        PD.AverageCostComm = AverageCostComm
                                        ConsolePositionsList.Add(PD)
                                        If Not ExistingPositions.ContainsKey(PD.UserId + "|" + PD.TickerID + "|" + PD.CustodianID + "|" + PD.subuserid) Then
                                            ExistingPositions.Add(PD.UserId + "|" + PD.TickerID + "|" + PD.CustodianID + "|" + PD.subuserid, 1)
                                        Else
                                            ExistingPositions(PD.UserId + "|" + PD.TickerID + "|" + PD.CustodianID + "|" + PD.subuserid) = 1
                                        End If

                                    Catch ex As Exception

                                    End Try
                                Else

                                    ' A matched entry is updated in place. Currency, ticker id and
                                    ' custodian name are not refreshed from the row; user id,
                                    ' symbol, market and sub-user id already equal the row's
                                    ' values through the match.
                                    Try
                                        Dim UQty As Double = (Val(Val(mynew.Item(row).Item(4).ToString.Replace(",", ""))))

                                        Dim myformat = "#,#"
                                        Try
                                            myformat = GetQtyDecimalFormatString(CInt(mynew.Rows(row).Item("tickerId")))
                                        Catch ex As Exception
                                            myformat = "#,#"
                                        End Try
                                        Dim pendingquantityOnly As String = ""
                                        Try
                                            pendingquantityOnly = Format(CDec(Val(StripCommas(mynew.Item(row).Item("PendingQuantity").ToString))), myformat)
                                        Catch ex As Exception

                                        End Try


                                        Dim actualCostOnly As String = ""
                                        Try
                                            actualCostOnly = FormatNumber(Val(mynew.Rows(row).Item("actualCost").ToString.Replace(",", "")), MaxPRes, TriState.True, TriState.[False], TriState.True)
                                        Catch ex As Exception

                                        End Try

                                        Dim PendingQuantityBuy As String = "0"
                                        Dim PendingQuantitySell As String = "0"
                                        Dim AverageCostComm As String = "0"
                                        Try
                                            PendingQuantityBuy = Format(Val(mynew.Rows(row).Item("PendingQuantityBuy").ToString.Replace(",", "")), myformat)
                                            PendingQuantitySell = Format(Val(mynew.Rows(row).Item("PendingQuantitySell").ToString.Replace(",", "")), myformat)

                                        Catch ex As Exception

                                        End Try
                                        Try
                                            AverageCostComm = FormatNumber(Val(mynew.Rows(row).Item("AverageCostComm").ToString.Replace(",", "")), MaxPRes, TriState.[False], TriState.[False], TriState.True)
                                        Catch ex As Exception

                                        End Try
                                        ' CustodianID is rewritten here even though the match
                                        ' already required it to equal custumerId.
                                        PD.CustodianID = custumerId
                                        PD.Qty = Format(UQty, myformat)
                                        PD.LastPrice = mynew.Rows(row).Item(5).ToString
                                        PD.Change = mynew.Rows(row).Item(6).ToString
                                        PD.Pers = mynew.Rows(row).Item(7).ToString
                                        PD.TotalMarketValue = mynew.Rows(row).Item(8).ToString
                                        PD.AvgCost = mynew.Rows(row).Item(9).ToString()
                                        PD.contractsize = mynew.Rows(row).Item("contractSize").ToString()
                                        PD.reserved = mynew.Rows(row).Item("reserved").ToString()
                                        PD.available = mynew.Rows(row).Item("available").ToString()
                                        PD.BEP = mynew.Rows(row).Item("BEP").ToString()
                                        PD.PendingQuantity = pendingquantityOnly
                                        PD.ActualCost = actualCostOnly
                                        PD.PendingQuantityBuy = PendingQuantityBuy
                                        PD.PendingQuantitySell = PendingQuantitySell
                                        PD.AverageCostComm = AverageCostComm

                                        ' Marked present so the sweep below leaves this entry in
                                        ' the list.
                                        If Not ExistingPositions.ContainsKey(PD.UserId + "|" + PD.TickerID + "|" + PD.CustodianID + "|" + PD.subuserid) Then
                                            ExistingPositions.Add(PD.UserId + "|" + PD.TickerID + "|" + PD.CustodianID + "|" + PD.subuserid, 1)
                                        Else

                                            ExistingPositions(PD.UserId + "|" + PD.TickerID + "|" + PD.CustodianID + "|" + PD.subuserid) = 1
                                        End If
                                    Catch ex As Exception

                                    End Try
                                End If

                            Next

                        End If

                        ' Sweep step: a key still at 0 belongs to a position absent from this
                        ' table. Keys at 0 stay in ExistingPositions and are zeroed again on the
                        ' next call. The list, not the dictionary, is edited during this loop.
                        For Each PreviousPositions As String In ExistingPositions.Keys

                            If ExistingPositions(PreviousPositions) = 0 Then
                                ' "501|12|3|0" splits into user id, ticker id, custodian id (held
                                ' in prevMarket) and sub-user id. The first list entry with all
                                ' four values is removed.
                                Dim arr As String() = PreviousPositions.Split("|")
                                Dim prevuserid As String = arr(0)
                                Dim prevSec As String = arr(1)
                                Dim prevMarket As String = arr(2)
                                Dim prevsubuser As String = arr(3)
                                Dim PD As ConsolePositionsData = (From r In ConsolePositionsList Where (r.UserId = prevuserid AndAlso r.TickerID = prevSec AndAlso r.CustodianID = prevMarket AndAlso r.subuserid = prevsubuser)).FirstOrDefault
                                If Not PD Is Nothing Then
                                    ConsolePositionsList.Remove(PD)
                                End If
                            End If
                        Next

                        ' Rebinding after the list edits shows the additions and removals. In the
                        ' first-time path it binds again the list that was just bound above.
                        Holding.DataBind()

                        Try
                            ' Selection is restored by index, not by key, so after removals
                            ' another position may sit at that index. Example: the active index
                            ' was 4, five rows shrink to three, 4 > 2, so no row is activated.
                            If Holding.Rows.Count > 0 And sActivePos <= Holding.Rows.Count - 1 Then
                                Holding.Rows(sActivePos).Selected = True
                                Holding.Rows(sActivePos).Activated = True
                            End If

                        Catch ex As Exception

                        End Try
                        ' Restores the first visible row captured before the rebuild.
                        Holding.ActiveRowScrollRegion.ScrollPosition = firstVisibleRow
                        Holding.Refresh()
                        ' Columns 1, 4 and 10 get centered headers after each rebind.
                        Me.Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                        Me.Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
                        Me.Holding.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                        Me.Holding.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
                        Me.Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                        Me.Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle

                        Try
                            ' The saved layout is applied only after a layout change was flagged,
                            ' and the flag is then cleared. Lang 1 loads consAR.xml. When
                            ' the file for the current language does not exist, the layout is
                            ' reset instead.
                            If (uchanged = True) Then

                                If File.Exists(MyDataPath & If(Lang <> 1, "consw.xml", "consAR.xml")) Then
                                    If Lang <> 1 Then
                                        Me.Holding.DisplayLayout.Load(MyDataPath & "consw.xml", Infragistics.Win.UltraWinGrid.PropertyCategories.All)
                                    Else
                                        Me.Holding.DisplayLayout.Load(MyDataPath & "consAR.xml", Infragistics.Win.UltraWinGrid.PropertyCategories.All)
                                    End If

                                Else
                                    PositionResetLayoutToolStripItem_Click(Nothing, Nothing) 'to reset the layout to its original state 
                                End If
                                uchanged = False

                            End If
                        Catch ex As Exception

                        End Try


                        ' Clears any active and selected cell and row appearances set on the
                        ' Override before FixColumnsInHolding adjusts the columns.
                        Me.Holding.DisplayLayout.Override.ActiveCellAppearance.Reset()
                        Me.Holding.DisplayLayout.Override.ActiveRowAppearance.Reset()
                        Me.Holding.DisplayLayout.Override.ActiveRowCellAppearance.Reset()
                        Me.Holding.DisplayLayout.Override.SelectedCellAppearance.Reset()
                        Me.Holding.DisplayLayout.Override.SelectedRowAppearance.Reset()
                        FixColumnsInHolding()

                        ' FillCustodian runs only when the form has a Tag,
                        ' MyConsoleInfoTag.IsCalled is True and userchangedForCustodians is set.
                        ' That flag is not cleared here.
                        If Not Me.Tag Is Nothing Then
                            If MyConsoleInfoTag.IsCalled = True Then
                                If userchangedForCustodians Then
                                    FillCustodian()
                                End If

                            End If

                        End If

                    End If
                End If
            Catch ex As Exception
                ' Any error not caught inside the rebuild, including one from CInt on TickerID, is
                ' logged with its message and stack trace. The method then carries on to restore
                ' the grid.
                Logger("TradeStation: Portfolio Handler " & "   Function   ", Now, ex.Message & " | " & ex.StackTrace)
            End Try
            Try
                ' Scroll position is set again outside the main Try, so it is restored even when
                ' s.dt was Nothing, the table belonged to another user, or the rebuild failed.
                Holding.ActiveRowScrollRegion.ScrollPosition = firstVisibleRow
            Catch ex As Exception

            End Try

            ' Resumes what was suspended before the rebuild. These calls run after both handlers
            ' on every path through the lock.
            Holding.ResumeLayout()
            Holding.ResumeRowSynchronization()
        End SyncLock
    End Sub

End Class
End Namespace
