' Checks the edits pending in the bid and ask grids of a market-making order before they are sent.
' It first sums volumes and price-weighted averages for orders to send and orders to cancel into
' form-level fields, then posts those figures to the server's risk check and stores the verdict in
' RiskCheckFailed and RiskCheckMessage. It then works out the spread between the top bid and top
' ask, colours the grid cells and the value boxes, and gathers every warning into one dialog. With
' Option Compare Text, string comparisons such as the risk-check status test ignore case.
Option Compare Text

Namespace CYBENIX
Partial Public Class frmMarketMakingAlgo
    Inherits System.Windows.Forms.Form

    Private Async Sub VerifyOrder()
        Try
            If isClosed Then Exit Sub
            ' The grids are sorted before they are scanned, because the top price below is taken
            ' from the first row, in grid order, whose running value reaches the minimum.
            Call SortGrid(False, False)

            Call ResetGrid()

            ' AllcolsOK is set True whenever a warning is appended to AllcolsErr, and that is what
            ' triggers the closing dialog.
            Dim AllcolsOK As Boolean = False
            Dim AllcolsErr As String = ""
            Dim MaxOrderSpread As Double = MaxOrdersSpread
            Dim MarketMinimumOrderValueToWorkWith As Double
            ' For a minor currency the grid values are compared against the minimum scaled by
            ' MinorToNormalRatio; for example, a minimum of 100 with a ratio of 100 gives a
            ' threshold of 10000.
            If IsMinorCurrency Then
                MarketMinimumOrderValueToWorkWith = MarketMinimumOrderValue * MinorToNormalRatio
            Else
                MarketMinimumOrderValueToWorkWith = MarketMinimumOrderValue
            End If
            Dim OrdersCountOnBid As Integer = 0
            Dim OrdersCountOnAsk As Integer = 0
            Dim BidSideTotalValue As Double = 0
            Dim AskSideTotalValue As Double = 0

            ' These form-level totals are zeroed on every run because both loops only add to them.
            BidTotalVolume = 0
            AskTotalVolume = 0
            AskTotalVolumeInMKT = 0
            AskTotalVolumeToCancel = 0
            BidTotalVolumeInMKT = 0
            BidTotalVolumeToCancel = 0
            BIDVWAPtoSend = 0
            BIDVWAPtoCancel = 0
            ASKVWAPtoSend = 0
            ASKVWAPtoCancel = 0

            Dim CalculatedSpread As Double = 0

            ' Running value of the counted rows on this side; TopBidPrice becomes the price of the
            ' first row at which this total reaches the minimum.
            Dim BidSideTotalValueOfNewPriceNewVolume As Double = 0
            Dim TopBidPrice As Double = 0
            Dim TopBidRowIndex As Integer = -1
            Dim TopBidRowIndexNoMktVal As Integer = -1

            Dim AskSideTotalValueOfNewPriceNewVolume As Double = 0
            Dim TopAskPrice As Double = 0
            Dim TopAskRowIndex As Integer = -1
            Dim TopAskRowIndexNoMktVal As Integer = -1

            Dim IsTopBidNewPrice As Boolean = False
            Dim IsTopAskNewPrice As Boolean = False

            ' Both NoMktVal prices are overwritten by every counted row, so they end up holding
            ' the last counted row; they are the fallback when the minimum is never reached.
            Dim TopBidPriceNoMktVal As Double
            Dim TopAskPriceNoMktVal As Double

            Me.txtOrderSpread.Text = "0"

            ' Each bid row feeds two independent tests: the cancellation totals and the
            ' value/volume totals.
            For Bidcounter = 0 To iGridBid.Rows.Count - 1
                ' A ticked Cancel on a row with an existing OrderID adds that row's current price
                ' and volume to the cancellation totals.
                If iGridBid.Rows(Bidcounter).Cells("Cancel").Value = True And Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("OrderID").Value.ToString)) > 0 Then
                    BidTotalVolumeToCancel = BidTotalVolumeToCancel + Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Volume").Value.ToString))
                    BIDVWAPtoCancel = BIDVWAPtoCancel + Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Price").Value.ToString)) * Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Volume").Value.ToString))
                End If

                ' A cancelled row that has a positive NewPrice and NewVolume counts as its
                ' replacement, so the new values, not the current ones, go into the side totals.
                If iGridBid.Rows(Bidcounter).Cells("Cancel").Value = True And Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("NewVolume").Value.ToString)) > 0 Then
                    BidSideTotalValueOfNewPriceNewVolume += Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("NewPrice").Value.ToString)) * Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("NewVolume").Value.ToString))
                    TopBidPriceNoMktVal = Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("NewPrice").Value.ToString))
                    TopBidRowIndexNoMktVal = Bidcounter
                    BidTotalVolume = BidTotalVolume + Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("NewVolume").Value.ToString))
                    ' In this branch only rows with an existing OrderID add to the to-send volume
                    ' and the price sum, while the not-cancelled branch below adds only rows whose
                    ' OrderID is 0.
                    If Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("OrderID").Value.ToString)) > 0 Then
                        BidTotalVolumeInMKT = BidTotalVolumeInMKT + Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("NewVolume").Value.ToString))
                        BIDVWAPtoSend = BIDVWAPtoSend + Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("NewPrice").Value.ToString)) * Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("NewVolume").Value.ToString))
                    End If
                    OrdersCountOnBid = OrdersCountOnBid + 1
                    ' The TopBidPrice = 0 test fixes the top at the first crossing; for example,
                    ' with a threshold of 1000 and row values of 400 then 700, the second row
                    ' becomes the top at a running total of 1100.
                    If BidSideTotalValueOfNewPriceNewVolume >= MarketMinimumOrderValueToWorkWith And TopBidPrice = 0 Then
                        TopBidPrice = Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("NewPrice").Value.ToString))
                        TopBidRowIndex = Bidcounter
                        IsTopBidNewPrice = True
                    End If

                ElseIf iGridBid.Rows(Bidcounter).Cells("Cancel").Value = False And Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Price").Value.ToString)) > 0 And Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Volume").Value.ToString)) > 0 Then
                    BidSideTotalValueOfNewPriceNewVolume += Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Price").Value.ToString)) * Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Volume").Value.ToString))

                    TopBidPriceNoMktVal = Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Price").Value.ToString))
                    BidTotalVolume = BidTotalVolume + Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Volume").Value.ToString))
                    If Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("OrderID").Value.ToString)) = 0 Then
                        BidTotalVolumeInMKT = BidTotalVolumeInMKT + Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Volume").Value.ToString))
                        BIDVWAPtoSend = BIDVWAPtoSend + Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Price").Value.ToString)) * Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Volume").Value.ToString))
                    End If

                    TopBidRowIndexNoMktVal = Bidcounter
                    OrdersCountOnBid = OrdersCountOnBid + 1
                    If BidSideTotalValueOfNewPriceNewVolume >= MarketMinimumOrderValueToWorkWith And TopBidPrice = 0 Then
                        TopBidPrice = Val(NoCommas(iGridBid.Rows(Bidcounter).Cells("Price").Value.ToString))
                        TopBidRowIndex = Bidcounter
                    End If
                End If

            Next

            ' The ask loop follows the same rules as the bid loop, writing to the ask fields.
            For AskCounter = 0 To iGridAsk.Rows.Count - 1

                ' Existing ask orders ticked for cancellation feed the ask cancellation volume and
                ' price sum.
                If iGridAsk.Rows(AskCounter).Cells("Cancel").Value = True And Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("OrderID").Value.ToString)) > 0 Then
                    AskTotalVolumeToCancel = AskTotalVolumeToCancel + Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Volume").Value.ToString))
                    ASKVWAPtoCancel = ASKVWAPtoCancel + Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Price").Value.ToString)) * Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Volume").Value.ToString))
                End If

                ' Cancelled ask rows with a positive NewPrice and NewVolume count at their new
                ' values.
                If iGridAsk.Rows(AskCounter).Cells("Cancel").Value = True And Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("NewVolume").Value.ToString)) > 0 Then
                    AskSideTotalValueOfNewPriceNewVolume += Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("NewPrice").Value.ToString)) * Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("NewVolume").Value.ToString))

                    TopAskPriceNoMktVal = Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("NewPrice").Value.ToString))
                    TopAskRowIndexNoMktVal = AskCounter

                    AskTotalVolume = AskTotalVolume + Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("NewVolume").Value.ToString))
                    OrdersCountOnAsk = OrdersCountOnAsk + 1
                    If Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("OrderID").Value.ToString)) > 0 Then
                        AskTotalVolumeInMKT = AskTotalVolumeInMKT + Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("NewVolume").Value.ToString))
                        ASKVWAPtoSend = ASKVWAPtoSend + Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("NewPrice").Value.ToString)) * Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("NewVolume").Value.ToString))
                    End If


                    ' Only the first ask row whose running value reaches the threshold becomes
                    ' TopAskPrice.
                    If AskSideTotalValueOfNewPriceNewVolume >= MarketMinimumOrderValueToWorkWith And TopAskPrice = 0 Then
                        TopAskPrice = Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("NewPrice").Value.ToString))
                        TopAskRowIndex = AskCounter
                        IsTopAskNewPrice = True
                    End If

                ElseIf iGridAsk.Rows(AskCounter).Cells("Cancel").Value = False And Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Price").Value.ToString)) > 0 And Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Volume").Value.ToString)) > 0 Then
                    AskSideTotalValueOfNewPriceNewVolume += Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Price").Value.ToString)) * Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Volume").Value.ToString))

                    TopAskPriceNoMktVal = Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Price").Value.ToString))
                    AskTotalVolume = AskTotalVolume + Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Volume").Value.ToString))
                    If Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("OrderID").Value.ToString)) = 0 Then
                        AskTotalVolumeInMKT = AskTotalVolumeInMKT + Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Volume").Value.ToString))
                        ASKVWAPtoSend = ASKVWAPtoSend + Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Price").Value.ToString)) * Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Volume").Value.ToString))
                    End If

                    TopAskRowIndexNoMktVal = AskCounter
                    OrdersCountOnAsk = OrdersCountOnAsk + 1
                    If AskSideTotalValueOfNewPriceNewVolume >= MarketMinimumOrderValueToWorkWith And TopAskPrice = 0 Then
                        TopAskPrice = Val(NoCommas(iGridAsk.Rows(AskCounter).Cells("Price").Value.ToString))
                        TopAskRowIndex = AskCounter
                    End If

                End If

            Next


            ' Each price sum is divided by its volume to turn it into a volume-weighted average;
            ' for example, 100 at 10 plus 300 at 12 gives 4600 / 400 = 11.5. A side with zero
            ' volume keeps an average of 0 instead of dividing by zero.
            If BidTotalVolumeInMKT > 0 Then
                BIDVWAPtoSend = BIDVWAPtoSend / BidTotalVolumeInMKT
            End If

            If BidTotalVolumeToCancel > 0 Then
                BIDVWAPtoCancel = BIDVWAPtoCancel / BidTotalVolumeToCancel
            End If

            If AskTotalVolumeInMKT > 0 Then
                ASKVWAPtoSend = ASKVWAPtoSend / AskTotalVolumeInMKT
            End If

            If AskTotalVolumeToCancel > 0 Then
                ASKVWAPtoCancel = ASKVWAPtoCancel / AskTotalVolumeToCancel
            End If

            Try
                Dim RiskCheck As String
                ' InvariantCulture makes every number use a period as the decimal separator
                ' whatever the machine locale is, so the query string parses the same way
                ' everywhere.
                Dim PathUrl As String = "/API/VerifyMarketMakingOrder.php?tickerId=" & myTickerID & "&BidToSendQty=" & CDbl(BidTotalVolumeInMKT).ToString(System.Globalization.CultureInfo.InvariantCulture) & "&BidToSendWAP=" & CDbl(BIDVWAPtoSend).ToString(System.Globalization.CultureInfo.InvariantCulture) & "&AskToSendQty=" & CDbl(AskTotalVolumeInMKT).ToString(System.Globalization.CultureInfo.InvariantCulture) & "&AskToSendWAP=" & CDbl(ASKVWAPtoSend).ToString(System.Globalization.CultureInfo.InvariantCulture) & "&PendingBIDCancelQty=" & CDbl(BidTotalVolumeToCancel).ToString(System.Globalization.CultureInfo.InvariantCulture) & "&PendingBIDCancelWAP=" & CDbl(BIDVWAPtoCancel).ToString(System.Globalization.CultureInfo.InvariantCulture) & "&PendingASKCancelQty=" & CDbl(AskTotalVolumeToCancel).ToString(System.Globalization.CultureInfo.InvariantCulture) & "&PendingASKCancelWAP=" & CDbl(ASKVWAPtoCancel).ToString(System.Globalization.CultureInfo.InvariantCulture)

                RiskCheck = GetSKPage(ServerPath.ToString & PathUrl, False, "", 0, "", "", "", 10000, False, False)

                If RiskCheck IsNot Nothing Then

                    Dim RiskCheckStr() As String

                    ' The reply is split on "|". A first field of "1" clears the failure and "0"
                    ' sets it, taking the message from the second field. Any other reply, or
                    ' Nothing, leaves the previous RiskCheckFailed and RiskCheckMessage unchanged.
                    RiskCheckStr = RiskCheck.Split("|"c)
                    If RiskCheckStr(0) = "1" Then
                        RiskCheckMessage = ""
                        RiskCheckFailed = False
                    ElseIf RiskCheckStr(0) = "0" Then
                        RiskCheckFailed = True
                        ' A "0" reply with no second field raises an index error after
                        ' RiskCheckFailed has already been set; the catch below shows that error.
                        RiskCheckMessage = RiskCheckStr(1)

                    End If

                End If
            Catch ex As Exception
                ' A failed risk check is reported, but the rest of the verification still runs.
                MsgBox(ex.ToString)
            End Try

            ' When no bid row reaches the minimum, the last counted row is used instead, and its
            ' Cancel flag decides whether NewPrice or Price is highlighted. With no counted rows
            ' the index stays -1 and the price stays 0.
            If TopBidPrice = 0 Then
                TopBidPrice = TopBidPriceNoMktVal
                TopBidRowIndex = TopBidRowIndexNoMktVal
                IsTopBidNewPrice = TopBidRowIndex >= 0 AndAlso CBool(iGridBid.Rows(TopBidRowIndex).Cells("Cancel").Value)
            End If
            If TopAskPrice = 0 Then
                TopAskPrice = TopAskPriceNoMktVal
                TopAskRowIndex = TopAskRowIndexNoMktVal
                IsTopAskNewPrice = TopAskRowIndex >= 0 AndAlso CBool(iGridAsk.Rows(TopAskRowIndex).Cells("Cancel").Value)
            End If

            ' The spread is expressed as a percentage of the midpoint: ask 10.2 and bid 10.0 give
            ' 0.2 / 10.1 * 100 ≈ 1.980. An ask of 0 gives -200, and both prices at 0 give 0/0,
            ' which is NaN.
            CalculatedSpread = (TopAskPrice - TopBidPrice) / ((TopAskPrice + TopBidPrice) / 2) * 100


            ' Index -1 is mapped to 0 for the cell colouring below, which reaches a row only
            ' through an IsTop flag (set only for a real row) or after checking that the grid has
            ' rows.
            If TopBidRowIndex = -1 Then TopBidRowIndex = 0
            If TopAskRowIndex = -1 Then TopAskRowIndex = 0
            txtOrderSpread.Text = FormatSmartly2(CalculatedSpread.ToString, 3)

            ' Green needs a positive spread within the maximum and at least one bid order; an
            ' empty ask side makes the spread -200, so it never passes.
            If CalculatedSpread <= MaxOrderSpread And CalculatedSpread > 0 And OrdersCountOnBid > 0 Then
                txtOrderSpread.BackColor = Color.LightGreen
                If IsTopAskNewPrice Then
                    iGridAsk.Rows(TopAskRowIndex).Cells("NewPrice").Appearance.BackColor = Color.LightGreen
                ElseIf iGridAsk.Rows.Count > 0 Then
                    iGridAsk.Rows(TopAskRowIndex).Cells("Price").Appearance.BackColor = Color.LightGreen
                End If

                If IsTopBidNewPrice Then
                    iGridBid.Rows(TopBidRowIndex).Cells("NewPrice").Appearance.BackColor = Color.LightGreen
                ElseIf iGridBid.Rows.Count > 0 Then
                    iGridBid.Rows(TopBidRowIndex).Cells("Price").Appearance.BackColor = Color.LightGreen
                End If


            ElseIf Not Double.IsNaN(CalculatedSpread) And (OrdersCountOnBid = 0 Or OrdersCountOnAsk = 0) Then
                ' When one side has no orders, the spread box is blanked without a spread warning.
                ' When both sides are empty, the spread is NaN, so the case falls through to the
                ' salmon branch and reports the spread as out of limits.
                txtOrderSpread.Text = ""
                txtOrderSpread.BackColor = Color.White
            Else
                txtOrderSpread.BackColor = Color.LightSalmon

                If IsTopAskNewPrice Then
                    iGridAsk.Rows(TopAskRowIndex).Cells("NewPrice").Appearance.BackColor = Color.LightSalmon
                ElseIf iGridAsk.Rows.Count > 0 Then
                    iGridAsk.Rows(TopAskRowIndex).Cells("Price").Appearance.BackColor = Color.LightSalmon
                End If

                If IsTopBidNewPrice Then
                    iGridBid.Rows(TopBidRowIndex).Cells("NewPrice").Appearance.BackColor = Color.LightSalmon
                ElseIf iGridBid.Rows.Count > 0 Then
                    iGridBid.Rows(TopBidRowIndex).Cells("Price").Appearance.BackColor = Color.LightSalmon
                End If

                ' Every out-of-limit spread adds a warning line showing the computed spread and
                ' the allowed maximum.
                AllcolsOK = True
                AllcolsErr = AllcolsErr & Environment.NewLine & " -  The calculated spread (" & CalculatedSpread & ") is out of limits, the maximum allowed spread of " & MaxOrderSpread & ". "

            End If

            ' Displayed side values are divided by MinorToNormalRatio and then compared against
            ' the unscaled MarketMinimumOrderValue.
            txtBidOrderValue.Text = FormatSmartly2((BidSideTotalValueOfNewPriceNewVolume / MinorToNormalRatio).ToString, BalancePriceDecimal)
            txtAskOrderValue.Text = FormatSmartly2((AskSideTotalValueOfNewPriceNewVolume / MinorToNormalRatio).ToString, BalancePriceDecimal)
            ' The comparison reads back the formatted text, so rounding to BalancePriceDecimal can
            ' move a value across the minimum. Positive values below the minimum turn salmon with
            ' a warning, zero turns white, and anything else turns green.
            If Val(NoCommas(txtBidOrderValue.Text)) < MarketMinimumOrderValue And Val(NoCommas(txtBidOrderValue.Text)) > 0 Then
                txtBidOrderValue.BackColor = Color.Salmon
                AllcolsOK = True
                AllcolsErr = AllcolsErr & Environment.NewLine & " -  The calculated Bid side value (" & txtBidOrderValue.Text & ") is less than the minimum order value of " & FormatSmartly2(MarketMinimumOrderValue.ToString, BalancePriceDecimal) & ". "

            ElseIf Val(NoCommas(txtBidOrderValue.Text)) < MarketMinimumOrderValue And Val(NoCommas(txtBidOrderValue.Text)) = 0 Then
                txtBidOrderValue.BackColor = Color.White
            Else
                txtBidOrderValue.BackColor = Color.LightGreen
            End If

            ' The ask value box follows the same three-way colouring and warning as the bid box.
            If Val(NoCommas(txtAskOrderValue.Text)) < MarketMinimumOrderValue And Val(NoCommas(txtAskOrderValue.Text)) > 0 Then
                txtAskOrderValue.BackColor = Color.Salmon
                AllcolsOK = True
                AllcolsErr = AllcolsErr & Environment.NewLine & " -  The calculated Ask side value (" & txtAskOrderValue.Text & ") is less than the minimum order value of " & FormatSmartly2(MarketMinimumOrderValue.ToString, BalancePriceDecimal) & ". "

            ElseIf Val(NoCommas(txtAskOrderValue.Text)) < MarketMinimumOrderValue And Val(NoCommas(txtAskOrderValue.Text)) = 0 Then
                txtAskOrderValue.BackColor = Color.White
            Else
                txtAskOrderValue.BackColor = Color.LightGreen
            End If

            Call ColorOrderValues()

            ' An empty side always adds its own warning, on top of any spread or value warnings.
            If OrdersCountOnBid = 0 Then
                AllcolsErr = AllcolsErr & Environment.NewLine & " -  Bid side has no orders!. "
                AllcolsOK = True

            End If

            If OrdersCountOnAsk = 0 Then
                AllcolsErr = AllcolsErr & Environment.NewLine & " -  Ask side has no orders!. "
                AllcolsOK = True

            End If

            ' The dialog lists every collected warning at once; this method returns no result from
            ' the warnings, and only the risk-check fields persist after it.
            If AllcolsOK Then
                MessageBox.Show(Me, "Please take note of the following before sending your request." & Environment.NewLine & Environment.NewLine & AllcolsErr, "Violation Check!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            ' Any other exception during verification is shown in full in a message box, and the
            ' method ends at that point.
            MsgBox(ex.ToString)
        End Try

    End Sub
End Class
End Namespace
