' Refreshes a positions grid from a portfolio snapshot sent from another thread. doPort3 moves
' onto the grid's UI thread and drops any snapshot whose id is not the user this control shows. It
' then refreshes the summary labels from the shared TotalsAndEquity values. While the acp flag is
' False it builds every row into dsp.DtPositions and binds the grid to it, then sets acp. Every
' later call instead updates matching grid rows in place, appends unmatched rows to the bound
' table and deletes grid rows the snapshot no longer holds. Afterwards it rebuilds and broadcasts
' the MYPortfolioData map, restores the selection and resumes layout in the Finally block. Option
' Compare Text makes every string comparison made with = or <> case-insensitive, including the
' owner checks and the symbol and market matching.
Option Compare Text
Option Explicit On
Imports System.Data.SqlClient
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors


Namespace CYBENIX
Partial Public Class UCZPositions
    Inherits UserControl

    ''' <summary>
    ''' obj must be a frmNewMaster3.portfolio, whose id names the owning user and whose dt holds one
    ''' row per position. The CType below sits outside any Try, so any other type raises to the
    ''' caller instead of being swallowed like most failures in this method.
    ''' </summary>
    Public Sub doPort3(ByVal obj As Object)
        ' Grid members may only be touched on the thread that created the grid. A call from any
        ' other thread re-enters doPort3 through Invoke with the same object. Invoke waits until
        ' that UI-thread run finishes, so the caller does not return before the grid is updated.
        If UltraGrid2.InvokeRequired Then
            Dim deleg As New Definitions.GeneralDelegate3(AddressOf doPort3)
            UltraGrid2.Invoke(deleg, New Object() {obj})
        Else

            ' strmapid is the user id that TotalsAndEquity must carry before the summary labels
            ' are refreshed further down. Both owner checks set it before they compare.
            Dim strmapid As String = ""
            Dim c As frmNewMaster3.portfolio = CType(obj, frmNewMaster3.portfolio)
            Dim currentusr As String = ""

            ' Inside the console form, the owning user comes from a ConsoleInfoTag kept in the
            ' parent form's Tag, not from mappedUserId. The name test is case-insensitive because
            ' of Option Compare Text.
            If Me.ParentForm.Name = "frmConsol4" Then   '9 march consol
                Try
                    ' If the Tag holds some other type, the cast throws and the inner Catch
                    ' swallows it. currentusr then stays empty, so the check after this block
                    ' exits for any non-empty c.id.
                    If Me.ParentForm.Tag Is Nothing = False Then
                        Try
                            Dim oInfoTag As ConsoleInfoTag = Me.ParentForm.Tag
                            ' A snapshot for a different console user is dropped here before any
                            ' shared totals are copied. This means the labels never show another
                            ' user's totals.
                            If oInfoTag.CurrentUser <> c.id Then
                                Exit Sub
                            End If
                            currentusr = oInfoTag.CurrentUser
                            strmapid = currentusr
                            ' The console's totals are copied field by field into the shared
                            ' TotalsAndEquity, so the UserID test before the labels compares the
                            ' console user with itself and the labels are refreshed.
                            TotalsAndEquity.UserID = oInfoTag.TotalsAndEquity_Console.UserID
                            TotalsAndEquity.CurrencySymbol = oInfoTag.TotalsAndEquity_Console.CurrencySymbol
                            TotalsAndEquity.EquityValue = oInfoTag.TotalsAndEquity_Console.EquityValue
                            TotalsAndEquity.MarginRatio = oInfoTag.TotalsAndEquity_Console.MarginRatio
                            TotalsAndEquity.TotalCost = oInfoTag.TotalsAndEquity_Console.TotalCost
                            TotalsAndEquity.TotalGainLoss = oInfoTag.TotalsAndEquity_Console.TotalGainLoss
                            TotalsAndEquity.TotalMarketValue = oInfoTag.TotalsAndEquity_Console.TotalMarketValue

                        Catch ex As Exception
                        End Try
                    End If
                Catch ex As Exception
                    ' Only this outer Catch logs. Failures inside the inner Try are swallowed
                    ' silently and leave currentusr empty.
                    Logger("Console TAG - Positions.DoPort3() userid: " & c.id, Now, ex.ToString())

                End Try
                Try
                    ' This repeats the ownership test for the cases the inner block could not
                    ' decide: no Tag, or a Tag that failed to cast. In both cases currentusr is
                    ' still empty and the snapshot is dropped.
                    If currentusr <> c.id Then
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
            Else
                Try
                    ' Outside the console form, the control's mappedUserId is the owner. strmapid
                    ' is set from it before the test, so the label check below uses the same id
                    ' whether or not the snapshot is kept.
                    strmapid = mappedUserId
                    If mappedUserId <> c.id Then
                        ' A rejected snapshot is logged with its row count, the account number
                        ' text and both ids before the early exit.
                        Logger("Positions DoPort3() ", Now, "MappedID :" & mappedUserId & " Count= " & c.dt.Rows.Count &
                        " TLAccountNo= " & frm.TLAccountNo.Text & " Str.ID= " & c.id)

                        Exit Sub
                    End If

                Catch ex As Exception

                End Try
            End If

            ' Holds the index of the row selected before the refresh. The Finally block reselects
            ' it.
            Dim selectedRowIndex As Integer
            Try

                ' Labels are refreshed only when the shared totals belong to the same user as this
                ' snapshot. The pattern has no leading zero: 1234567.5 shows as 1,234,567.50, but
                ' 0.5 shows as .50.
                If TotalsAndEquity.UserID = strmapid Then
                    lblSummary1.Text = TotalsAndEquity.CurrencySymbol & " " & Format(TotalsAndEquity.EquityValue, "###,###,###.00")
                    lblSummary2.Text = Format(TotalsAndEquity.TotalMarketValue, "###,###,###.00")
                    lblSummary3.Text = Format(TotalsAndEquity.TotalGainLoss, "###,###,###.00")
                    lblSummary4.Text = TotalsAndEquity.MarginRatio
                    lblSummary5.Text = Format(TotalsAndEquity.TotalCost, "###,###,###.00")
                    ' Need to set the forecolor of labels 3 and 4
                    If Val(TotalsAndEquity.TotalGainLoss) = 0 Then
                        lblSummary3.Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                    ElseIf Val(TotalsAndEquity.TotalGainLoss) > 0 Then
                        lblSummary3.Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor
                    Else
                        lblSummary3.Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor
                    End If
                    ' The margin ratio may carry a percent sign and spaces, so these are removed
                    ' before Val. For example, " 62.5% " becomes 62.5 and gets the up colour.
                    ' Exactly "50%" is not above 50, so it gets the down colour.
                    If Val(TotalsAndEquity.MarginRatio.ToString.Trim.Replace("%", "")) > 50 Then
                        lblSummary4.Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor
                    Else
                        lblSummary4.Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor
                    End If
                End If

            Catch ex As Exception

            End Try

            ' Index 0 is the default, so the first row is selected after the refresh whenever
            ' nothing was selected before.
            selectedRowIndex = 0
            Try
                SelectedUserID = c.id

                ' Only the first selected row is remembered. Indexes refer to grid position, so if
                ' rows are added or deleted the same index can land on a different position.
                If UltraGrid2.Selected.Rows.Count > 0 Then
                    selectedRowIndex = UltraGrid2.Selected.Rows(0).Index
                End If

                Dim rowScrollPositionred As Integer = UltraGrid2.ActiveRowScrollRegion.ScrollPosition


                ' Layout and row synchronisation stay suspended while many cells change, so the
                ' grid is not repainted row by row. The matching resumes are in Finally so an
                ' exception cannot leave the grid suspended.
                UltraGrid2.SuspendLayout()
                UltraGrid2.SuspendRowSynchronization()
                ' acp False means the grid has not been filled yet. This branch builds every row
                ' and binds the table. It then sets acp True, so all later snapshots go through
                ' the in-place update branch instead.
                If acp = False Then

                    Dim i As Integer
                    Dim dp As Integer

                    ' Source columns are read partly by ordinal and partly by name. Here 1 is the
                    ' symbol, 2 the market, 4 the shares, 5 the average cost, 9 the last price, 11
                    ' a custodian name and 21 the day change.
                    For i = 0 To c.dt.Rows.Count - 1

                        dp = 2
                        ' The price precision dp comes from TickerIdVsPrecision for the ticker
                        ' found by symbol and market. A ticker missing from the dictionary gets 8
                        ' places, and the starting value 2 is always replaced.
                        Dim mktDecimalId As Integer = GetTickerIDFromMyTickers(c.dt.Rows(i).Item(1).ToString(), c.dt.Rows(i).Item(2).ToString())

                        If TickerIdVsPrecision.ContainsKey(mktDecimalId) Then
                            dp = TickerIdVsPrecision(mktDecimalId)

                        Else
                            dp = 8
                        End If

                        ' The total cost is shares times average cost. FormatNumber is given dp
                        ' places, a leading zero, no parentheses for negatives and digit grouping.
                        ' For example, shares "1,000" and cost "12.5" with dp 2 give 12500, shown
                        ' as 12,500.00.
                        Dim r1_TotalCost As String = FormatNumber(Val(c.dt.Rows(i).Item(4).ToString().Replace(",", "")) * Val(c.dt.Rows(i).Item(5).ToString().Replace(",", "")), dp, TriState.True, TriState.False, TriState.True)

                        Dim r1_custodianId As String = ""
                        ' A missing CustodianID column or a null value leaves the id empty. The
                        ' value "0" is also turned into an empty id just below, so "no custodian"
                        ' always shows as an empty cell.
                        Try
                            r1_custodianId = c.dt.Rows(i).Item("CustodianID")
                        Catch ex As Exception
                        End Try
                        If r1_custodianId = "0" Then
                            r1_custodianId = ""
                        End If

                        Dim tickerid As String = c.dt.Rows(i).Item(2)
                        Dim tickeridMrktId As String = GetMarketID(tickerid)

                        ' "#,#0" shows whole quantities with grouping, for example 1500.7 as
                        ' 1,501. It stays the quantity format whenever the per-ticker format
                        ' lookup throws.
                        Dim qtyFormat As String = "#,#0"
                        Try
                            qtyFormat = GetQtyDecimalFormatString(c.dt.Rows(i).Item("TickerID"))
                        Catch ex As Exception
                            qtyFormat = "#,#0"
                        End Try

                        Dim r1_TakeProfit As String
                        ' Take-profit text is built only for a positive TP, in the form "price
                        ' (quantity)". For example, TP 1.2345 with dp 4 and TPqty 1000 under
                        ' "#,#0" gives "1.2345 (1,000)". Otherwise the text stays empty.
                        If Val(c.dt.Rows(i).Item("TP")) > 0 Then
                            r1_TakeProfit = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("TP").ToString())), dp, TriState.True, TriState.False, TriState.True) & " (" & Format(Val(c.dt.Rows(i).Item("TPqty")), qtyFormat) & ")"
                        End If

                        Dim r1_StopLoss As String
                        If Val(c.dt.Rows(i).Item("sl")) > 0 Then
                            r1_StopLoss = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("sl").ToString())), dp, TriState.True, TriState.False, TriState.True) & " (" & Format(Val(c.dt.Rows(i).Item("slqty")), qtyFormat) & ")"
                        End If
                        Dim r1_ChangeDayPer As String = c.dt.Rows(i).Item(21).ToString()
                        ' The last price, and below it the average cost with commission, use the
                        ' format FormatSmartly returns for dp + 3. The other prices use dp places
                        ' directly.
                        Dim sFormatted As String = FormatSmartly(dp + 3)
                        ' Commas must be removed before Val because Val stops at the first comma:
                        ' "1,234.5" would read as 1. Spaces are also removed, so "1 234.5" reads
                        ' as 1234.5.
                        Dim r1_Last As String = Format(Val(c.dt.Rows(i).Item(9).ToString().Replace(",", "").Replace(" ", "")), sFormatted)
                        Dim r1_PendingQty As String = "0"
                        Dim r1_LastBid As String
                        Dim r1_LastAsk As String
                        Dim r1_LastVolume As String
                        Dim r1_MarginPaid As String
                        Dim r1_profit As String
                        Dim r1_PLPer As String
                        Dim r1_totalCostText As String
                        Dim r1_desc As String

                        ' These fields share one Try. If one named column is missing, every
                        ' assignment after it in the block is skipped. For example, a missing
                        ' MarginPaid column also leaves the profit, PLPer, total-cost text and
                        ' description unset for this row.
                        Try
                            r1_LastBid = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("LastBid").ToString())), dp, TriState.True, TriState.False, TriState.True)
                            r1_LastAsk = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("LastAsk").ToString())), dp, TriState.True, TriState.False, TriState.True)
                            r1_LastVolume = c.dt.Rows(i).Item("LastVolume")
                            r1_MarginPaid = c.dt.Rows(i).Item("MarginPaid")
                            r1_profit = c.dt.Rows(i).Item("PL").ToString()
                            ' PLPer is converted to Decimal and shown with two places. For
                            ' example, "-3.456" becomes -3.46.
                            r1_PLPer = Format(CDec(Val(StripCommas(c.dt.Rows(i).Item("PLPer").ToString()))), "#,#0.00")
                            r1_totalCostText = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("TotalCost").ToString())), dp, TriState.True, TriState.False, TriState.True)
                            r1_desc = c.dt.Rows(i).Item("Desc").ToString()
                        Catch ex As Exception

                        End Try

                        Dim r1_Pers As String

                        Try
                            ' Unlike the summary labels, this pattern keeps a leading zero: 0.5
                            ' shows as 0.50.
                            r1_Pers = Format(Val(StripCommas(c.dt.Rows(i).Item("Pers").ToString())), "###,##0.00")
                        Catch ex As Exception
                        End Try

                        Dim sDecimalQty As Integer = 0

                        ' sDecimalQty is the number of quantity decimals for the ticker. It
                        ' formats shares, reserved, available and the TP and SL quantities, while
                        ' dp formats prices.
                        sDecimalQty = GetQtyDecimal(GetTickerIDFromMyTickers(c.dt.Rows(i).Item(1).ToString(), c.dt.Rows(i).Item(2).ToString()))

                        Dim r1_symbol As String = c.dt.Rows(i).Item(1).ToString
                        Dim r1_mkt As String = c.dt.Rows(i).Item(2).ToString
                        Dim r1_shares As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item(4).ToString())), sDecimalQty, TriState.True, TriState.False, TriState.True)
                        ' Val reads empty or non-numeric cost text as 0, so one such row does not
                        ' stop the loop.
                        Dim r1_averagecost As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item(5).ToString())), dp, TriState.True, TriState.False, TriState.True)
                        ' Market value is last price times shares, kept as an unrounded Double.
                        ' For example, last "10.5" with shares "200" gives 2100.
                        Dim r1_mktvalue As Double = Val(StripCommas(c.dt.Rows(i).Item(9).ToString())) * Val(StripCommas(c.dt.Rows(i).Item(4).ToString))
                        Dim r1_last2 As String = Format(Val(r1_Last.Replace(",", "").Replace(" ", "")), sFormatted)
                        ' The Double total cost is parsed back from the formatted text, so it
                        ' carries the dp rounding applied above.
                        Dim r1_TotalCost1 As Double = CDbl(r1_TotalCost)
                        Dim r1_PendingQtyValue As Double = 0
                        ' Column 11 fills the first custodian-name field, and the named
                        ' custodianName column fills a separate field further on.
                        Dim r1_custodianName As String = c.dt.Rows(i).Item(11)
                        Dim r1_customerid As String = r1_custodianId
                        Dim r1_contractsize As Double = c.dt.Rows(i).Item("contractsize")
                        Dim r1_reserved As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("reserved").ToString())), sDecimalQty, TriState.True, TriState.False, TriState.True)
                        Dim r1_available As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("available").ToString())), sDecimalQty, TriState.True, TriState.False, TriState.True)
                        Dim r1_custodianName1 As String = c.dt.Rows(i).Item("custodianName").ToString

                        Dim r1_TP As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("TP").ToString())), dp, TriState.True, TriState.False, TriState.True)
                        Dim r1_TPQty As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("TPQty").ToString())), sDecimalQty, TriState.True, TriState.False, TriState.True)
                        Dim r1_SL As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("SL").ToString())), dp, TriState.True, TriState.False, TriState.True)
                        Dim r1_SLQty As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("SLQty").ToString())), sDecimalQty, TriState.True, TriState.False, TriState.True)
                        ' These copies feed the positional AddDtPositionsRow call. Argument order
                        ' must follow the typed table's column order, or values land in the wrong
                        ' grid columns.
                        Dim r1_TakeProfit2 As String = r1_TakeProfit
                        Dim r1_StopLoss2 As String = r1_StopLoss
                        Dim r1_ChgDayPer As String = r1_ChangeDayPer
                        Dim r1_BidPrice As String = r1_LastBid
                        Dim r1_AskPrice As String = r1_LastAsk
                        Dim r1_LastVolume2 As String = r1_LastVolume
                        Dim r1_MarginPaid2 As String = r1_MarginPaid
                        Dim r1_pers2 As String = r1_Pers
                        Dim r1_symbolX As String = ""
                        Dim r1_desc2 As String = r1_desc
                        Dim r1_PLPer2 As String = r1_PLPer

                        Dim r1_ActualCost As String = ""
                        Try
                            r1_ActualCost = FormatNumber(Val(c.dt.Rows(i).Item("ActualCost").ToString.Replace(",", "")), dp, TriState.True, TriState.False, TriState.True)
                        Catch ex As Exception

                        End Try

                        ' Pending
                        Dim pendingOnBuy As String = "0"
                        Dim pendingOnsell As String = "0"
                        Dim pendingOnBuyOnSell As String = "0 / 0"


                        Try
                            pendingOnBuy = Format(Val(c.dt.Rows(i).Item("PendingQuantityBuy").ToString.Replace(",", "")), qtyFormat)
                            pendingOnsell = Format(Val(c.dt.Rows(i).Item("PendingQuantitySell").ToString.Replace(",", "")), qtyFormat)
                            pendingOnBuyOnSell = pendingOnBuy & " / " & pendingOnsell
                        Catch ex As Exception
                        End Try
                        Dim r1_averageCostComm As String = "0"
                        Try
                            r1_averageCostComm = Format(Val(c.dt.Rows(i).Item("AverageCostComm").ToString.Replace(",", "")), sFormatted)
                        Catch ex As Exception
                        End Try

                        Try
                            r1_PendingQty = Format(CDec(Val(StripCommas(c.dt.Rows(i).Item("PendingQuantity").ToString()))), qtyFormat)

                        Catch ex As Exception

                        End Try

                        Dim dr As DsPositions.DtPositionsRow
                        ' The new row is appended to dsp.DtPositions, the table the grid binds to
                        ' once the loop ends.
                        dr = dsp.DtPositions.AddDtPositionsRow(r1_symbol, r1_mkt, r1_shares, r1_averagecost, r1_mktvalue, r1_last2, r1_TotalCost1, r1_PendingQtyValue, r1_custodianName, r1_customerid, r1_contractsize, r1_reserved, r1_available, r1_custodianName1, r1_TP, r1_TPQty, r1_SL, r1_SLQty, r1_TakeProfit2, r1_StopLoss2, r1_ChgDayPer, r1_BidPrice, r1_AskPrice, r1_LastVolume2, r1_MarginPaid2, r1_pers2, r1_symbolX, r1_desc2, r1_PLPer2, r1_PendingQty, r1_ActualCost, pendingOnBuyOnSell, r1_averageCostComm)
                        Try
                            ' These columns are set by name after the row exists. The grid's
                            ' total_cost receives the source TotalMarketValue, Value receives the
                            ' source TotalCost, and profit receives PL formatted to dp places.
                            dr("Value") = r1_totalCostText
                            dr("total_cost") = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("TotalMarketValue").ToString())), dp, TriState.True, TriState.False, TriState.True)
                            dr("profit") = FormatNumber(Val(StripCommas(r1_profit)), dp, TriState.True, TriState.False, TriState.True)


                        Catch ex As Exception
                        End Try

                        ' A variable declared with Dim inside a loop keeps its value into the next
                        ' pass. Clearing both texts stops a row whose TP or SL is not positive
                        ' from showing the previous row's text.
                        r1_TakeProfit = ""
                        r1_StopLoss = ""

                    Next

                    If IsNothing(dsp.DtPositions) Then
                        Exit Sub
                    End If

                    ' The grid is bound only after every row is in the table, so the bind happens
                    ' once and not once per row.
                    UltraGrid2.DataSource = dsp.DtPositions

                    ' aco records the row count. The update branch compares it with the current
                    ' count to notice rows added during a call.
                    aco = UltraGrid2.Rows.Count

                    UltraGrid2.DataBind()


                    ' Active and selected appearances are reset and then turned off. The selection
                    ' is shown only by the overlay border in the system highlight colour, which
                    ' leaves the colours set by ColorGridPortfolio visible.
                    UltraGrid2.DisplayLayout.Override.ResetActiveRowAppearance()
                    UltraGrid2.DisplayLayout.Override.ResetActiveCellAppearance()
                    UltraGrid2.DisplayLayout.Override.ResetSelectedRowAppearance()
                    UltraGrid2.DisplayLayout.Override.ResetSelectedCellAppearance()

                    UltraGrid2.DisplayLayout.Override.ResetSelectedAppearancesEnabled()
                    UltraGrid2.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False

                    UltraGrid2.DisplayLayout.SelectionOverlayBorderColor = System.Drawing.SystemColors.Highlight
                    UltraGrid2.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
                    UltraGrid2.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False

                    ' From here on, every snapshot takes the update branch, which keeps the
                    ' existing grid rows and their selection.
                    acp = True

                    Dim foundTakeProfit As Boolean = False
                    Dim foundStopLoss As Boolean = False

                    For i = 0 To UltraGrid2.Rows.Count - 1

                        If UltraGrid2.Rows(i).Cells(10).Value.ToString <> "" Then
                            foundTakeProfit = True
                        End If

                        If UltraGrid2.Rows(i).Cells(9).Value.ToString <> "0" Then
                            foundStopLoss = True
                        End If
                    Next
                Else
                    Dim i As Integer
                    Try

                        ' foundUserPos makes the row-count block near the end of the loop run its
                        ' time check at most once per call.
                        Dim foundUserPos As Boolean = False
                        Dim bFound As Boolean
                        Dim dp As String


                        For i = 0 To c.dt.Rows.Count - 1
                            bFound = False



                            ' This branch reads the customer id from column 10, with "0" mapped to
                            ' empty, and the contract size from column 11. The first-load branch
                            ' reads the named CustodianID column instead.
                            Dim r1_mkt As String = c.dt.Rows(i).Item(2).ToString
                            Dim r1_marketid As String = GetMarketID(r1_mkt).ToString
                            Dim r1_customerid As String = c.dt.Rows(i).Item(10).ToString
                            If r1_customerid = "0" Then
                                r1_customerid = ""
                            End If
                            Dim r1_contractsize As String = c.dt.Rows(i).Item(11).ToString
                            Dim r1_tickerid As String = GetTickerID(Trim(c.dt.Rows(i).Item(1).ToString), r1_marketid, "").ToString

                            If TickerIdVsPrecision.ContainsKey(r1_tickerid) Then
                                dp = TickerIdVsPrecision(r1_tickerid).ToString()
                            Else
                                dp = 8

                            End If

                            Dim j As Integer

                            ' A source row matches a grid row when the symbol (cell 1), market
                            ' (cell 2), contract size (cell 9) and customer id (cell 10) all
                            ' agree. Contract sizes are compared after CInt(Val), so "100" matches
                            ' 100 and 1.4 matches 1. After Exit For, j keeps the matched index.
                            For j = 0 To UltraGrid2.Rows.Count - 1
                                If c.dt.Rows(i).Item(1).ToString() = UltraGrid2.Rows(j).Cells(1).Value.ToString() Then
                                    If c.dt.Rows(i).Item(2).ToString() = UltraGrid2.Rows(j).Cells(2).Value.ToString() Then
                                        If CInt(Val(r1_contractsize)) = CInt(Val(UltraGrid2.Rows(j).Cells(9).Value)) Then
                                            If r1_customerid = UltraGrid2.Rows(j).Cells(10).Value.ToString() Then
                                                bFound = True
                                                Exit For
                                            End If
                                        End If
                                    End If

                                End If

                            Next

                            ' j is meaningful only here, because the search loop exited early at
                            ' the match. Without a match, j would have run past the last row.
                            If bFound = True Then

                                Dim sDecimalQty As Integer = 0
                                ' i_takeProfit holds the price decimal count for this row. The
                                ' starting 5 is always replaced, either by the dictionary value or
                                ' by 8.
                                Dim i_takeProfit As Integer = 5
                                sDecimalQty = GetQtyDecimal(GetTickerIDFromMyTickers(c.dt.Rows(i).Item(1).ToString(), c.dt.Rows(i).Item(2).ToString()))

                                If (TickerIdVsPrecision.ContainsKey(GetTickerIDFromMyTickers(c.dt.Rows(i).Item(1).ToString(), c.dt.Rows(i).Item(2).ToString()))) Then
                                    i_takeProfit = TickerIdVsPrecision(GetTickerIDFromMyTickers(c.dt.Rows(i).Item(1).ToString(), c.dt.Rows(i).Item(2).ToString()))
                                Else
                                    i_takeProfit = 8
                                End If

                                Dim sFormatted As String = FormatSmartly(i_takeProfit)
                                Dim sFormatted2 As String = FormatSmartly2(sDecimalQty)
                                ' Cells are written partly by ordinal (13, 3, 9, 21, 6) and partly
                                ' by name. The ordinals depend on the bound table's column order.
                                UltraGrid2.Rows(j).Cells(13).Value = FormatNumber(Val(c.dt.Rows(i).Item("available").ToString().Replace(",", "")), sDecimalQty, TriState.True, TriState.False, TriState.True)
                                UltraGrid2.Rows(j).Cells("reserved").Value = FormatNumber(Val(c.dt.Rows(i).Item("reserved").ToString().Replace(",", "")), sDecimalQty, TriState.True, TriState.False, TriState.True)

                                UltraGrid2.Rows(j).Cells(3).Value = FormatNumber(Val(c.dt.Rows(i).Item(4).ToString().Replace(",", "")), sDecimalQty, TriState.True, TriState.False, TriState.True)

                                UltraGrid2.Rows(j).Cells(9).Value = r1_contractsize

                                Dim r1_ChangeDayPer As String = c.dt.Rows(i).Item(21).ToString()
                                UltraGrid2.Rows(j).Cells(21).Value = r1_ChangeDayPer


                                Dim ssFormatted As String = FormatSmartly(i_takeProfit + 3)
                                ' The last price uses the same three extra places as on first
                                ' load.
                                UltraGrid2.Rows(j).Cells(6).Value = Format(Val(c.dt.Rows(i).Item(9).ToString().Replace(",", "").Replace(" ", "")), ssFormatted)
                                Dim r1_TakeProfit As String = ""
                                Dim r1_StopLoss As String = ""
                                ' Unlike the first-load branch, TP and SL quantities here use
                                ' FormatNumber with sDecimalQty rather than the ticker's quantity
                                ' format string.
                                If Val(c.dt.Rows(i).Item("TP")) > 0 Then
                                    r1_TakeProfit = FormatNumber(Val(c.dt.Rows(i).Item("TP").ToString().Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True) & " (" & FormatNumber(Val(c.dt.Rows(i).Item("TPqty")), sDecimalQty, TriState.True, TriState.False, TriState.True) & ")"
                                End If

                                If Val(c.dt.Rows(i).Item("sl")) > 0 Then
                                    r1_StopLoss = FormatNumber(Val(c.dt.Rows(i).Item("sl").ToString().Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True) & " (" & FormatNumber(Val(c.dt.Rows(i).Item("slqty")), sDecimalQty, TriState.True, TriState.False, TriState.True) & ")"
                                End If
                                UltraGrid2.Rows(j).Cells("TakeProfit").Value = r1_TakeProfit
                                UltraGrid2.Rows(j).Cells("StopLoss").Value = r1_StopLoss

                                UltraGrid2.Rows(j).Cells("TP").Value = FormatNumber(Val(c.dt.Rows(i).Item("TP").ToString().Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                UltraGrid2.Rows(j).Cells("TPQty").Value = FormatNumber(Val(c.dt.Rows(i).Item("TPQty").ToString().Replace(",", "")), sDecimalQty, TriState.True, TriState.False, TriState.True)
                                UltraGrid2.Rows(j).Cells("SL").Value = FormatNumber(Val(c.dt.Rows(i).Item("SL").ToString().Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                UltraGrid2.Rows(j).Cells("SLQty").Value = FormatNumber(Val(c.dt.Rows(i).Item("SLQTY").ToString().Replace(",", "")), sDecimalQty, TriState.True, TriState.False, TriState.True)
                                ' These cells share one Try. CDbl of an empty or non-numeric
                                ' TotalCost throws, and that skips the actualCost write for this
                                ' row. PLPer is copied unformatted, and total_cost gets
                                ' TotalMarketValue formatted with i_takeProfit places.
                                Try
                                    UltraGrid2.Rows(j).Cells("price").Value = FormatNumber(Val(c.dt.Rows(i).Item(5).ToString().Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                    UltraGrid2.Rows(j).Cells("LastBid").Value = FormatNumber(Val(c.dt.Rows(i).Item("LastBid").ToString().Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                    UltraGrid2.Rows(j).Cells("LastAsk").Value = FormatNumber(Val(c.dt.Rows(i).Item("LastAsk").ToString().Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                    UltraGrid2.Rows(j).Cells("LastVolume").Value = c.dt.Rows(i).Item("LastVolume")
                                    UltraGrid2.Rows(j).Cells("MarginPaid").Value = c.dt.Rows(i).Item("MarginPaid")
                                    UltraGrid2.Rows(j).Cells("Profit").Value = FormatNumber(Val(c.dt.Rows(i).Item("PL").ToString().Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                    UltraGrid2.Rows(j).Cells("PLPer").Value = c.dt.Rows(i).Item("PLPer")

                                    Dim r1_TotalCost As String = c.dt.Rows(i).Item("TotalMarketValue").ToString.Replace(",", "")
                                    UltraGrid2.Rows(j).Cells("total_cost").Value = Format(Val(r1_TotalCost), sFormatted)
                                    UltraGrid2.Rows(j).Cells("Desc").Value = c.dt.Rows(i).Item("Desc")
                                    UltraGrid2.Rows(j).Cells("Per").Value = Format(Val(c.dt.Rows(i).Item("Pers").ToString().Replace(",", "")), "###,##0.00")
                                    UltraGrid2.Rows(j).Cells("Value").Value = FormatNumber(CDbl(c.dt.Rows(i).Item("TotalCost").ToString().Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                    UltraGrid2.Rows(j).Cells("actualCost").Value = FormatNumber(Val(c.dt.Rows(i).Item("actualCost").ToString().Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                Catch ex As Exception

                                End Try

                                Dim qtyformat As String = "#,#0"
                                Dim r1_PendingQty As String = "0"
                                Dim r1_PendingQtybuy As String = "0"
                                Dim r1_PendingQtysell As String = "0"
                                Try
                                    ' If the quantity format lookup throws, all three pending
                                    ' cells keep their previous values, because their writes sit
                                    ' in the same Try.
                                    qtyformat = GetQtyDecimalFormatString(c.dt.Rows(i).Item("TickerID"))

                                    r1_PendingQty = Format(CDec(Val(c.dt.Rows(i).Item("PendingQuantity").ToString().Replace(",", ""))), qtyformat)
                                    Try
                                        r1_PendingQtybuy = Format(CDec(Val(c.dt.Rows(i).Item("PendingQuantityBuy").ToString().Replace(",", ""))), qtyformat)
                                        r1_PendingQtysell = Format(CDec(Val(c.dt.Rows(i).Item("PendingQuantitySell").ToString().Replace(",", ""))), qtyformat)

                                    Catch ex As Exception
                                    End Try

                                    ' The pending cells hold anchor markup whose href is the
                                    ' "symbol@market" key. For example, symbol AAA on market MK
                                    ' with 500 pending gives <a href="AAA@MK">500</a>.
                                    Dim sKey As String = UltraGrid2.Rows(j).Cells("Symbol").Value.ToString + "@" + (UltraGrid2.Rows(j).Cells("MKT").Value.ToString)
                                    UltraGrid2.Rows(j).Cells("PendingQuantity").Value = "<a href=" & """" & sKey & """" & ">" & r1_PendingQty & "</a>"
                                    Try
                                        UltraGrid2.Rows(j).Cells("OnBuyOnSell").Value = "<a href=" & """" & sKey & """" & ">" & r1_PendingQtybuy & " / " & r1_PendingQtysell & "</a>"
                                    Catch ex As Exception
                                    End Try

                                Catch ex As Exception

                                End Try

                                r1_TakeProfit = ""
                                r1_StopLoss = ""
                                Dim r1_custodianId As String = ""

                                Try
                                    r1_custodianId = c.dt.Rows(i).Item("CustodianID").ToString()

                                Catch ex As Exception
                                End Try

                                If r1_custodianId = "0" Then
                                    r1_custodianId = ""
                                End If
                                ' Cell 10 is one of the match keys, so writing the current
                                ' custodian id here keeps the next snapshot's match in line with
                                ' the source.
                                UltraGrid2.Rows(j).Cells(10).Value = r1_custodianId

                            Else   'here bfound=false

                                ' There is no matching grid row, so a new row is appended to the
                                ' bound table and shows up in the grid. The build mirrors the
                                ' first-load branch, with i_takeProfit as the price precision.
                                Dim sDecimalQty As Integer = 0
                                Dim i_takeProfit As Integer = 5
                                sDecimalQty = GetQtyDecimal(GetTickerIDFromMyTickers(c.dt.Rows(i).Item(1).ToString(), c.dt.Rows(i).Item(2).ToString()))
                                If (TickerIdVsPrecision.ContainsKey(GetTickerIDFromMyTickers(c.dt.Rows(i).Item(1).ToString(), c.dt.Rows(i).Item(2).ToString()))) Then
                                    i_takeProfit = TickerIdVsPrecision(GetTickerIDFromMyTickers(c.dt.Rows(i).Item(1).ToString(), c.dt.Rows(i).Item(2).ToString()))
                                Else
                                    i_takeProfit = 8
                                End If
                                Dim TakeProfit As String
                                Dim StopLoss As String

                                Dim r1_custodianId As String = ""

                                Try
                                    r1_custodianId = c.dt.Rows(i).Item("CustodianID").ToString()

                                Catch ex As Exception
                                End Try
                                If r1_custodianId = "0" Then
                                    r1_custodianId = ""
                                End If
                                If Val(c.dt.Rows(i).Item("TP").ToString().Replace(",", "")) > 0 Then
                                    TakeProfit = FormatNumber(Val(c.dt.Rows(i).Item("TP").ToString().Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True) & " (" & FormatNumber(Val(c.dt.Rows(i).Item("TPqty")), sDecimalQty, TriState.True, TriState.False, TriState.True) & ")"
                                End If

                                If Val(c.dt.Rows(i).Item("sl").ToString().Replace(",", "")) > 0 Then
                                    StopLoss = FormatNumber(Val(c.dt.Rows(i).Item("sl").ToString().Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True) & " (" & FormatNumber(Val(c.dt.Rows(i).Item("slqty")), sDecimalQty, TriState.True, TriState.False, TriState.True) & ")"

                                End If

                                Dim sFormatted As String = FormatSmartly(i_takeProfit + 3)
                                Dim r1_ChangeDayPer As String = c.dt.Rows(i).Item(21).ToString()
                                Dim r1_last2 As String = Format(Val(c.dt.Rows(i).Item(9).ToString().Replace(",", "").Replace(" ", "")), sFormatted)
                                Dim r1_LastBid As String
                                Dim r1_LastAsk As String
                                Dim r1_LastVolume As String
                                Dim r1_MarginPaid As String
                                Dim r1_profit As String
                                Dim r1_mktvalue As String

                                Dim r1_PLPer As String
                                Dim r1_Pers As String
                                Dim r1_descX As String


                                Try
                                    r1_LastBid = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("LastBid").ToString())), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                    r1_LastAsk = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("LastAsk").ToString())), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                    r1_LastVolume = c.dt.Rows(i).Item("LastVolume").ToString()
                                    r1_MarginPaid = c.dt.Rows(i).Item("MarginPaid").ToString()

                                    r1_profit = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("PL").ToString())), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                    ' Converting PLPer with CType throws on empty or non-numeric
                                    ' text, unlike Val. When that happens, the market-value text
                                    ' and the description in the same Try stay unset.
                                    r1_PLPer = Format(CType(StripCommas(c.dt.Rows(i).Item("PLPer").ToString()), Decimal), "#,#0.00")
                                    r1_mktvalue = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("totalMarketValue").ToString())), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                    r1_descX = c.dt.Rows(i).Item("Desc").ToString()
                                Catch ex As Exception

                                End Try


                                Try
                                    r1_Pers = Format(Val(StripCommas(c.dt.Rows(i).Item("Pers").ToString())), "###,##0.00")
                                Catch ex As Exception
                                End Try
                                Dim r1_symbolX As String = c.dt.Rows(i).Item(1).ToString
                                Dim r1_mktX As String = c.dt.Rows(i).Item(2).ToString
                                Dim r1_sharesX As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item(4).ToString())), sDecimalQty, TriState.True, TriState.False, TriState.True)
                                Dim r1_averagecostX As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item(5).ToString())), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                Dim r1_mktvalue1 As Double = Val(StripCommas(c.dt.Rows(i).Item(9).ToString())) * Val(StripCommas(c.dt.Rows(i).Item(4).ToString()))

                                Dim r1_last As String = r1_last2
                                ' Val reads empty or non-numeric cost text as 0, so the remaining
                                ' rows and the removal pass still run for this update.
                                Dim r1_TotalCost As Double = Val(StripCommas(c.dt.Rows(i).Item(8).ToString()))
                                Dim r1_pendingQty As Double = 0
                                Dim r1_custodianName As String = c.dt.Rows(i).Item(11)
                                Dim r1_customeridX As String = r1_custodianId
                                ' Val turns an empty contract size into 0, so the row is still
                                ' added.
                                Dim r1_contractsizeX As Double = Val(StripCommas(c.dt.Rows(i).Item("contractsize").ToString()))
                                Dim r1_reserved As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("reserved").ToString())), sDecimalQty, TriState.True, TriState.False, TriState.True)
                                Dim r1_available As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("available").ToString())), sDecimalQty, TriState.True, TriState.False, TriState.True)
                                Dim r1_custodianName1 As String = c.dt.Rows(i).Item("custodianName").ToString


                                Dim r1_TP As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("TP").ToString())), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                Dim r1_TPQty As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("TPQty").ToString())), sDecimalQty, TriState.True, TriState.False, TriState.True)
                                Dim r1_SL As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("SL").ToString())), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                Dim r1_SLQty As String = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("SLQty").ToString())), sDecimalQty, TriState.True, TriState.False, TriState.True)
                                Dim r1_TakeProfit2 As String = TakeProfit
                                Dim r1_StopLoss2 As String = StopLoss
                                Dim r1_ChgDayPer As String = r1_ChangeDayPer
                                Dim r1_BidPrice As String = r1_LastBid
                                Dim r1_AskPrice As String = r1_LastAsk
                                Dim r1_LastVolume2 As String = r1_LastVolume
                                Dim r1_MarginPaid2 As String = r1_MarginPaid
                                Dim r1_pers2 As String = r1_Pers
                                Dim r1_symbolEmpty As String = ""
                                Dim r1_desc2 As String = r1_descX
                                Dim r1_PLPer2 As String = r1_PLPer

                                Dim r1_ActualCost As String = ""
                                Try
                                    r1_ActualCost = FormatNumber(Val(c.dt.Rows(i).Item("ActualCost").ToString.Replace(",", "")), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                Catch ex As Exception

                                End Try

                                Dim r1_PendingQty2 As String = "0"
                                Dim r1_qtyformat As String = "#,#0"

                                Try
                                    r1_qtyformat = GetQtyDecimalFormatString(c.dt.Rows(i).Item("TickerID"))
                                    r1_PendingQty2 = Format(CDec(Val(StripCommas(c.dt.Rows(i).Item("PendingQuantity").ToString()))), r1_qtyformat)
                                Catch ex As Exception
                                End Try

                                Dim r1_pendingOnBuy As String = "0"
                                Dim r1_pendingOnsell As String = "0"
                                Dim r1_pendingOnBuyOnSell As String = "0 / 0"
                                Try
                                    r1_pendingOnBuy = Format(Val(c.dt.Rows(i).Item("PendingQuantityBuy").ToString().Replace(",", "")), r1_qtyformat)
                                    r1_pendingOnsell = Format(Val(c.dt.Rows(i).Item("PendingQuantitySell").ToString().Replace(",", "")), r1_qtyformat)
                                    r1_pendingOnBuyOnSell = r1_pendingOnBuy & " / " & r1_pendingOnsell
                                Catch ex As Exception
                                End Try
                                Dim r1_averageCostComm As String = "0"
                                Try
                                    r1_averageCostComm = Format(Val(c.dt.Rows(i).Item("AverageCostComm").ToString.Replace(",", "")), sFormatted)
                                Catch ex As Exception

                                End Try

                                Dim dr As DsPositions.DtPositionsRow
                                ' The arguments follow the same positional order as in the
                                ' first-load branch. This is the only place the update branch adds
                                ' rows.
                                dr = dsp.DtPositions.AddDtPositionsRow(r1_symbolX, r1_mktX, r1_sharesX, r1_averagecostX, r1_mktvalue1,
                                r1_last, r1_TotalCost, r1_pendingQty, r1_custodianName, r1_customeridX, r1_contractsizeX,
                                r1_reserved, r1_available, r1_custodianName1, r1_TP, r1_TPQty, r1_SL, r1_SLQty, r1_TakeProfit2,
                                r1_StopLoss2, r1_ChgDayPer, r1_BidPrice, r1_AskPrice, r1_LastVolume2, r1_MarginPaid2,
                                r1_pers2, r1_symbolEmpty, r1_desc2, r1_PLPer2, r1_PendingQty2, r1_ActualCost, r1_pendingOnBuyOnSell, r1_averageCostComm)

                                Try
                                    dr("Value") = FormatNumber(Val(StripCommas(c.dt.Rows(i).Item("TotalCost").ToString())), i_takeProfit, TriState.True, TriState.False, TriState.True)
                                    ' As on first load, total_cost carries the market value text
                                    ' and Value carries the source TotalCost.
                                    dr("total_cost") = r1_mktvalue
                                    dr("profit") = r1_profit
                                Catch ex As Exception
                                End Try
                                TakeProfit = ""
                                StopLoss = ""

                                ' portFolioCalled is set back to False every time a new row is
                                ' appended.
                                portFolioCalled = False


                            End If

                            ' The count check sees a row appended in this pass. lastTime moves
                            ' forward at most once per call, and only when more than five seconds
                            ' have passed since the last move. aco is then reset to the new count.
                            If aco <> UltraGrid2.Rows.Count Then
                                If foundUserPos = False Then
                                    If DateDiff(DateInterval.Second, lastTime, Now) > 5 Then
                                        If UserType = "client" Then
                                        End If
                                        lastTime = Now
                                    End If

                                    foundUserPos = True
                                End If
                                aco = UltraGrid2.Rows.Count
                            End If

                        Next

                        ' Pass one collects the grid rows that match no source row on symbol,
                        ' market, contract size and column 10. Here r1_TakeProfit holds column 10,
                        ' with "0" mapped to empty. Deletion waits until the scan is complete, so
                        ' an exception during the scan deletes nothing.
                        Dim lst As New List(Of Integer)

                        Try
                            Dim removed As Boolean
                            Dim m As Integer
                            For m = 0 To UltraGrid2.Rows.Count - 1
                                removed = False
                                For i = 0 To c.dt.Rows.Count - 1

                                    Dim r1_TakeProfit = c.dt.Rows(i).Item(10).ToString()
                                    If r1_TakeProfit = "0" Then
                                        r1_TakeProfit = ""
                                    End If
                                    Dim r1_contractsize As String = c.dt.Rows(i).Item(11).ToString()
                                    If c.dt.Rows(i).Item(1).ToString() = UltraGrid2.Rows(m).Cells(1).Value.ToString() Then
                                        If c.dt.Rows(i).Item(2).ToString() = UltraGrid2.Rows(m).Cells(2).Value.ToString() Then
                                            If CInt(Val(r1_contractsize)) = CInt(Val(UltraGrid2.Rows(m).Cells(9).Value)) Then
                                                If r1_TakeProfit = UltraGrid2.Rows(m).Cells(10).Value.ToString() Then
                                                    removed = True
                                                    Exit For

                                                End If
                                            End If
                                        End If

                                    End If
                                Next
                                If removed = False Then
                                    lst.Add(m)
                                End If
                            Next


                            ' Rows are deleted from the highest collected index down. With lst =
                            ' {1, 3}, row 3 goes first. Deleting row 1 first would move the old
                            ' row 3 to index 2 and delete the wrong row. False suppresses the
                            ' delete prompt.
                            For m = lst.Count - 1 To 0 Step -1
                                UltraGrid2.Rows(lst(m)).Delete(False)
                            Next

                        Catch ex As Exception

                        End Try

                        ' The appearance settings are applied again, because rows were added and
                        ' deleted since the first load.
                        UltraGrid2.DisplayLayout.Override.ResetActiveRowAppearance()
                        UltraGrid2.DisplayLayout.Override.ResetActiveCellAppearance()
                        UltraGrid2.DisplayLayout.Override.ResetSelectedRowAppearance()
                        UltraGrid2.DisplayLayout.Override.ResetSelectedCellAppearance()

                        UltraGrid2.DisplayLayout.Override.ResetSelectedAppearancesEnabled()

                        UltraGrid2.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False

                        UltraGrid2.DisplayLayout.SelectionOverlayBorderColor = System.Drawing.SystemColors.Highlight
                        UltraGrid2.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
                        UltraGrid2.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False


                    Catch ex As Exception

                    End Try

                    Try
                        Dim foundTakeProfit As Boolean = False
                        Dim foundStopLoss As Boolean = False
                        Dim bFound As Boolean = False

                        Dim symbol As String
                        Dim mkt As String

                        ' Pass two drops any grid row whose symbol and market pair is absent from
                        ' the snapshot, a looser key than pass one. Walking backwards means a
                        ' deletion never shifts a row that has not been visited yet.
                        For i = UltraGrid2.Rows.Count - 1 To 0 Step -1
                            bFound = False
                            symbol = UltraGrid2.Rows(i).Cells(1).Value.ToString()
                            mkt = UltraGrid2.Rows(i).Cells(2).Value.ToString()

                            Dim tProfit As String = UltraGrid2.Rows(i).Cells(10).Value.ToString()
                            Dim sCnt As String = UltraGrid2.Rows(i).Cells(9).Value.ToString()

                            If tProfit <> "" Then
                                foundTakeProfit = True
                            End If

                            If sCnt <> "0" Then
                                foundStopLoss = True
                            End If
                            Dim k As Integer = 0
                            For k = 0 To c.dt.Rows.Count - 1
                                If symbol = c.dt.Rows(k).Item(1).ToString() Then
                                    If mkt = c.dt.Rows(k).Item(2).ToString() Then
                                        bFound = True
                                        Exit For
                                    End If
                                End If

                            Next
                            If bFound = False Then
                                UltraGrid2.Rows(i).Delete(False)

                            End If
                        Next

                    Catch ex As Exception

                    End Try
                End If

                ' Scrolling and colouring run only after every add, update and delete, so they see
                ' the final set of rows.
                FixScrolling()

                ColorGridPortfolio()


                Try
                    ' The map is rebuilt from scratch on every call. Each key is "symbol@market"
                    ' and each value is the last-price cell, "|", and shares without commas. For
                    ' example, last 10.50 with shares 1,000 gives "10.50|1000". When two rows
                    ' share symbol and market, only the first row's value is kept.
                    MYPortfolioData.Clear()
                    For i As Integer = 0 To UltraGrid2.Rows.Count - 1
                        If Not MYPortfolioData.ContainsKey(UltraGrid2.Rows(i).Cells(1).Value.ToString() + "@" + UltraGrid2.Rows(i).Cells(2).Value.ToString()) Then

                            MYPortfolioData.Add(UltraGrid2.Rows(i).Cells(1).Value.ToString() + "@" + UltraGrid2.Rows(i).Cells(2).Value.ToString(), UltraGrid2.Rows(i).Cells(6).Value.ToString() + "|" + UltraGrid2.Rows(i).Cells("shares").Value.ToString().Replace(",", ""))
                        End If
                    Next

                    ' The whole rebuilt map goes to BroadCastHS. A failure while building it skips
                    ' the broadcast for this call.
                    BroadCastHS(MYPortfolioData)

                Catch ex As Exception

                End Try

                ' The snapshot is stored only when nothing above escaped to the outer Catch.
                Port4NewConsole = c
            Catch ex As Exception

            Finally

                ' The earlier index is reselected only if it still exists. If 5 was selected and
                ' deletions left 4 rows, nothing is reselected.
                If UltraGrid2.Rows.Count > 0 And selectedRowIndex <= UltraGrid2.Rows.Count - 1 Then
                    UltraGrid2.Rows(selectedRowIndex).Selected = True
                    UltraGrid2.Rows(selectedRowIndex).Activated = True
                End If



                ' These resumes pair with the suspends before the row work. Because they are in
                ' Finally, they run whether the refresh finished or failed.
                UltraGrid2.ResumeLayout()
                UltraGrid2.ResumeRowSynchronization()
            End Try
        End If

    End Sub

End Class
End Namespace
