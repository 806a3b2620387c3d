' Handles live market data for the order form's selected ticker and turns it into order prices,
' value and cost. WatchlistData drops updates for other tickers and starts a task that runs
' ProcessComingRows, which packs the strings into a RowData and posts it to the UI thread as
' ActionProcessRow. There the dataset, the limit labels, the order value and the premiums are
' refreshed in turn. CalculateValue reads what updateMaxMin left in row 0 of DsWatchlist and in
' the limit labels, and uses IsClose on the Holding grid to choose the margin sign. Option Compare
' Text makes every string "=" here ignore case.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinTabControl
Imports System.Data
Imports System.Math
Imports Infragistics.Win.UltraWinToolbars
Imports System.ComponentModel
Imports System.Linq
Imports System.Threading.Tasks
Imports System.Threading

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits Form

    ''' <summary>
    ''' Replaces the contents of LastTriggersList with TList under a lock on the list itself, so
    ''' code locking the same object never sees a half-filled list. Any exception is swallowed,
    ''' which can leave the list cleared.
    ''' </summary>
    Public Sub UpdateTriggersData(TList As BindingList(Of ZalriVio.Triggers))
        Try
            SyncLock LastTriggersList
                LastTriggersList.Clear()
                LastTriggersList.AddRange(TList)
            End SyncLock
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs DoComm on a new dedicated thread so the caller returns at once; nothing joins or tracks
    ''' the thread.
    ''' </summary>
    Sub calcCom()
        If IsClosed Then Return
        Dim t As New Threading.Thread(AddressOf DoComm)
        t.Start()

    End Sub
    Sub CalledFromClosingPostionTab(qtyFromPos As String, CustFromPos As String)
        If IsClosed Then Return
        Try
            ' The quantity is prefilled only when the box is zero. Example: qtyFromPos "-1,500"
            ' loses its comma, then Abs gives 1500, so txtqty becomes "1500". The Leave handler
            ' then runs as if the user had typed it, and DoEvents lets queued UI messages finish
            ' before the custodian is chosen.
            If Val(txtqty.Text) = 0 Then
                txtqty.Text = CDec(Math.Abs(Val(qtyFromPos.Replace(",", "")))).ToString
                If Val(txtqty.Text) > 0 Then
                    txtqty_Leave(Nothing, Nothing)
                    Application.DoEvents()
                End If
            End If
        Catch ex As Exception

        End Try


        Try
            Dim I As Integer
            ' An empty custodian keeps the current combo selection.
            If CustFromPos = "" Then GoTo Skipp3

            For I = 0 To CboCustodian.Rows.Count - 1

                ' Matches on column 1 of the custodian combo; the first match wins and
                ' custodianFilled records it.
                If CboCustodian.Rows(I).Cells(1).Value.ToString = CustFromPos.ToString Then
                    CboCustodian.SelectedRow = CboCustodian.Rows(I)
                    custodianFilled = True
                    Exit For
                End If
            Next

        Catch ex As Exception

        End Try

Skipp3:
    End Sub
    Sub callFromPos()
        If IsClosed Then Return
        Try
            ' Buying ("1") takes the offer from watchlist row 0, any other side takes the bid. The
            ' price handler, value and commission then run in that order, and DoingComme is
            ' cleared before the commission thread starts.
            If CalledFromPos Then
                If BuySell = "1" Then
                    txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item("offer").ToString

                Else
                    txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item("bid").ToString
                End If
                FillCustodian()

                txtPrice_ValueChanged(Nothing, Nothing)
                CalculateValue()
                DoingComme = False
                calcCom()

            End If

        Catch ex As Exception

        End Try
    End Sub
    Sub connect(SelectedTIDx As String)
        If IsClosed Then Return
        Try


            ' Only one fly symbol is kept per form: the previous key is removed before the new one
            ' is added. Example: symb " abc " with a ticker whose market is M gives "ABC@M".
            If oldsymbol <> "" Then

                Master.objfrmConnectionManager.RemoveFlySymbol(oldsymbol)
            End If
            Master.objfrmConnectionManager.AddFlySymbol(symb.ToUpper.Trim + "@" + Master.TidVsMKT(SelectedTIDx))
            oldsymbol = symb.ToUpper.Trim + "@" + Master.TidVsMKT(SelectedTIDx)

        Catch ex As Exception

        End Try

    End Sub
    Sub updateMaxMin(max As String, min As String)
        If IsClosed Then Return
        ' A limit is stored in column 18 (max) or 19 (min) of row 0 only when it is numeric and
        ' non-zero. Nothing, text or zero keeps the stored value.
        If DsWatchlist.DtWatchlistDs.Rows.Count > 0 Then
            Try
                If max = Nothing Then
                Else
                    If IsNumeric(max) Then
                        If Val(max) <> 0 Then
                            DsWatchlist.DtWatchlistDs.Rows(0).Item(18) = max
                        End If
                    End If
                End If

            Catch ex As Exception

            End Try
            Try
                If min = Nothing Then
                Else
                    If IsNumeric(min) Then
                        If Val(min) <> 0 Then
                            DsWatchlist.DtWatchlistDs.Rows(0).Item(19) = min
                        End If
                    End If
                End If

            Catch ex As Exception

            End Try
            Try

                If Not IsNothing(max) Then
                    If Val(max) > 0 Then
                    End If
                End If

            Catch ex As Exception

            End Try

        End If
        Dim mysprit As String = "#,#0.0#"
        Dim precssion As Integer = 3
        Try

            ' Decimal places come from the ticker's Prescion and default to 3 when SelectedTID is
            ' not in MyTickers.
            Dim Tick = Master.MyTickers.Where(Function(R) R.TickerID = SelectedTID).FirstOrDefault
            If Tick IsNot Nothing Then
                precssion = Tick.Prescion
            End If
        Catch ex As Exception

        End Try
        Try


            ' Example: max "1,234.5" with precision 3 shows "1,234.500". A Nothing or non-numeric
            ' limit throws here, and the label updates after it are skipped.
            lblLimitUP.Text = FormatNumber(CDec(max.ToString.Replace(",", "")), precssion, TriState.True, TriState.False, TriState.True)
            lblLimitDown.Text = FormatNumber(CDec(min.ToString.Replace(",", "")), precssion, TriState.True, TriState.False, TriState.True)

            lblLimitDown.TextAlign = ContentAlignment.TopRight
            lblLimitUP.TextAlign = ContentAlignment.TopLeft
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs on the background task from WatchlistData. BeginInvoke queues the work on UltraGrid1's
    ''' thread and returns without waiting.
    ''' </summary>
    Sub ProcessComingRows(Symbol As String, SymbolAlias As String, Desc As String, pClose As String, High As String, Low As String, Bid As String, BidVol As String, Offer As String, OfferVol As String, cPrice As String, Trades As String, Percent As String, mVolume As String, mValue As String, vChange As String, TickerID As String, AvgPrice As String, shares As String, avgcost As String, l52 As String, h52 As String, open As String, max As String, min As String)
        If IsClosed Then Return


        Dim t As New RowData
        t.avgCost = avgcost
        t.AvgPrice = AvgPrice
        t.Bid = Bid
        t.BidVol = BidVol
        t.cPrice = cPrice
        t.desc = Desc
        t.High = High
        t.Low = Low
        t.mValue = mValue
        t.mVolume = mVolume
        t.Offer = Offer
        t.OfferVol = OfferVol
        t.pClose = pClose
        t.Percent = Percent
        t.Shares = shares
        t.symbol = Symbol
        t.SymbolAlias = SymbolAlias
        t.TickerId = TickerID
        t.Trades = Trades
        t.vChange = vChange
        t.l52 = l52
        t.h52 = h52
        t.open = open
        t.limitup = max
        t.limitdown = min

        t.desc = Desc
        t.AvgPrice = AvgPrice

        Try

            UltraGrid1.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), t)
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Runs on the UI thread. updateMaxMin must come before CalculateValue, because market-mode
    ''' pricing reads the limit labels it writes.
    ''' </summary>
    Sub ActionProcessRow(Rw As RowData)
        If IsClosed Then Return
        UpdateList(Rw.cPrice, Rw.BidVol, Rw.Bid, Rw.Offer, Rw.OfferVol, Rw.desc, Rw.mVolume, Rw.mValue, Rw.h52, Rw.Low, Rw.open, Rw.AvgPrice, Rw.pClose)

        UpdateDs(Rw.symbol, Rw.cPrice, Rw.Offer, Rw.Bid)

        updateMaxMin(Rw.limitup, Rw.limitdown)
        If chkMarketValue.Checked Then
            ' On the UI thread Invoke runs CalculateValue synchronously, before the premium step.
            Invoke(New Definitions.GeneralDelegate(AddressOf CalculateValue))
        End If
        ' Premiums are computed only while the underlying MBP tab is shown. The bid and ask are
        ' stored in fields first because the task reads them, and UpdateUnderlyingPremiums
        ' marshals itself back to iGPremium's thread.
        If UltraTabControl1.Tabs("UlvlMBP").Visible Then
            SelectedBid = Val(Rw.Bid)
            SelectedAsk = Val(Rw.Offer)
            Task.Run(Sub() UpdateUnderlyingPremiums())
        End If
    End Sub
    Private Sub UpdateUnderlyingPremiums()
        ' When called from the task, this re-enters itself on iGPremium's thread and returns.
        If (iGPremium.InvokeRequired) Then
            iGPremium.Invoke(New Action(AddressOf UpdateUnderlyingPremiums))
            Exit Sub
        End If
        Try
            Try
                iGPremium.SuspendLayout()
                Try
                    ' The underlying prices come from the first cell of the top row of each
                    ' SuperMDP2 grid. An empty grid keeps the previous value.
                    If SuperMDP2.UltraGrid1.Rows.Count > 0 Then UnderlyingBid = Val(SuperMDP2.UltraGrid1.Rows(0).Cells(0).Value)
                    If SuperMDP2.UltraGrid2.Rows.Count > 0 Then UnderlyingAsk = Val(SuperMDP2.UltraGrid2.Rows(0).Cells(0).Value)
                Catch

                End Try
                Try
                    Dim SelectedBidPremimum As Double
                    Dim SelectedAskPremimum As Double
                    ' The premium is the percent above the underlying price. Example: bid 10.5
                    ' against underlying 10 gives (0.5 / 10) × 100 = 5. When either price is zero
                    ' or less the result is 0, which also avoids division by zero.
                    SelectedBidPremimum = If(UnderlyingBid > 0 And SelectedBid > 0, ((SelectedBid - UnderlyingBid) / UnderlyingBid) * 100, 0)
                    SelectedAskPremimum = If(UnderlyingAsk > 0 And SelectedAsk > 0, ((SelectedAsk - UnderlyingAsk) / UnderlyingAsk) * 100, 0)
                    ' Needs row 0 of UltraDataSourcePremuim to exist. Columns 0–3 hold label/value
                    ' pairs for bid and ask.
                    SyncLock UltraDataSourcePremuim
                        UltraDataSourcePremuim.Rows(0).Item(0) = "Bid Premium"
                        UltraDataSourcePremuim.Rows(0).Item(1) = Format(SelectedBidPremimum, UnderlyingPriceFormat)
                        UltraDataSourcePremuim.Rows(0).Item(2) = "Ask Premium"
                        UltraDataSourcePremuim.Rows(0).Item(3) = Format(SelectedAskPremimum, UnderlyingPriceFormat)
                    End SyncLock
                Catch

                End Try
            Catch

            End Try
        Finally
            ' The Finally block resumes layout even when a step above threw, then rebinds and
            ' repaints the grid.
            iGPremium.ResumeLayout()
            iGPremium.DataBind()
            iGPremium.Refresh()
        End Try

    End Sub
    Private Sub WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
        If IsClosed Then Return
        Try
            ' The two ids are compared as numbers, so formats such as "0042" and 42 match. If the
            ' comparison throws, the update still goes ahead.
            If Not (Val(SelectedTID) = Val(TickerID)) Then Exit Sub

        Catch ex As Exception

        End Try

        Try

            ' Forwards only the fields RowData holds. mkt, DCH, DCL and the indicative values go
            ' no further, and vChange and TickerID become strings.
            Task.Factory.StartNew(Sub() ProcessComingRows(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, Shares, AvgCost, l52, h52, open, max, min))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Raised by IsClose for rows with an empty CustodianID. It marshals to Holding's thread when
    ''' needed, then writes "0" into the cell.
    ''' </summary>
    Private Sub UpdateHoldingGridCellValueHandler(cell As UltraGridCell) Handles Me.UpdateHoldingGridCellValue
        If IsClosed Then Return
        If Holding.InvokeRequired Then
            Holding.BeginInvoke(New Action(Of UltraGridCell)(AddressOf UpdateHoldingGridCellValueHandler), cell)
            Return
        End If
        cell.SetValue("0", False)

    End Sub
    ''' <summary>
    ''' Returns True only when at least one Holding row matches sub-user, ticker and custodian, and
    ''' no matching row has zero quantity or a quantity on the order's own side. A Nothing or empty
    ''' custodian and a Nothing SubId default to "0".
    ''' </summary>
    Function IsClose(Tid As String, UserID As String, SubId As String, Custodian As String) As Boolean
        Dim flag As Boolean = False
        If IsNothing(Custodian) Then Custodian = "0"
        If Custodian = "" Then Custodian = "0"
        If IsNothing(SubId) Then SubId = "0"

        Dim iG2 As Infragistics.Win.UltraWinGrid.RowEnumerator = Holding.Rows.GetEnumerator
        While iG2.MoveNext

            Dim r As UltraGridRow = iG2.Current
            ' An empty cell (no value at all) reads as "".
            If Convert.ToString(r.Cells("TickerID").Value) = Tid Then
                ' On Holding's thread the handler writes "0" at once, so the same row can then
                ' match the default custodian "0" in the check below.
                If Convert.ToString(r.Cells("CustodianID").Value) = "" Then
                    RaiseEvent UpdateHoldingGridCellValue(r.Cells("CustodianID"))
                End If
            End If
            If Convert.ToString(r.Cells("subuserid").Value) = SubId And Convert.ToString(r.Cells("TickerID").Value) = Tid _
            And Convert.ToString(r.Cells("CustodianID").Value) = Custodian Then
                flag = True
                Dim qty As String = Convert.ToString(r.Cells("Qty").Value).Replace(",", "")
                ' Example: qty "-200" with a buy fits none of the branches, so that row counts as
                ' closing a short. Qty "200" with a buy returns False at once.
                If Val(qty) >= 0 And BuySell = "1" Then
                    Return False

                ElseIf Val(qty) <= 0 And BuySell = "-1" Then
                    Return False

                ElseIf Val(qty) = 0 Then

                    Return False
                End If
            End If
        End While
        If flag = False Then
            Return False
        Else
            Return True
        End If


    End Function
    Sub CalculateValue()

        If IsClosed Then Return

        Try

            If Me.isLoading Then Exit Sub
            If IsClosed Then Return

            ' CalculateValue is called from background threads too, so it re-runs itself on
            ' txtqty's thread.
            If Me.txtqty.InvokeRequired Then

                Me.txtqty.Invoke(New Definitions.GeneralDelegate(AddressOf CalculateValue))
                Exit Sub
            End If


            Try

                Dim pr As Double = 0
                ' In market mode the order value uses the market price rather than txtPrice.
                If chkMarketValue.Checked Then
                    If DsWatchlist.DtWatchlistDs.Rows.Count > 0 Then
                        ' With this setting a buy prices at the limit-up label and a sell at
                        ' limit-down. A label that doesn't parse gives Val 0, which still passes
                        ' ">= 0", so columns 8 and 6 are used only for a negative label.
                        If Master.Always_Use_Limit_Up_Down_With_MKT Then
                            If BuySell = "1" Then
                                If Val(lblLimitUP.Text.ToString.Replace(",", "")) >= 0 Then
                                    pr = Val(lblLimitUP.Text.ToString.Replace(",", ""))
                                Else
                                    If Not IsNothing(DsWatchlist.DtWatchlistDs.Rows(0).Item(8)) Then pr = Val(ModAll.StripCommas(DsWatchlist.DtWatchlistDs.Rows(0).Item(8).ToString))
                                End If
                            ElseIf BuySell = "-1" Then
                                If Val(lblLimitDown.Text.ToString.Replace(",", "")) >= 0 Then
                                    pr = Val(lblLimitDown.Text.ToString.Replace(",", ""))
                                Else
                                    If Not IsNothing(DsWatchlist.DtWatchlistDs.Rows(0).Item(6)) Then pr = Val(ModAll.StripCommas(DsWatchlist.DtWatchlistDs.Rows(0).Item(6).ToString))
                                End If
                            End If
                        Else
                            ' Without it, a buy takes column 8 and a sell column 6 of row 0, and a
                            ' value of zero or less falls back to the matching limit label.
                            If Not IsNothing(DsWatchlist.DtWatchlistDs.Rows(0).Item(8)) Then
                                If BuySell = "1" Then
                                    pr = Val(ModAll.StripCommas(DsWatchlist.DtWatchlistDs.Rows(0).Item(8).ToString))
                                    If pr <= 0 Then pr = Val(lblLimitUP.Text.ToString.Replace(",", ""))
                                End If
                            Else
                                If pr <= 0 Then pr = Val(lblLimitUP.Text.ToString.Replace(",", ""))
                            End If
                            If Not IsNothing(DsWatchlist.DtWatchlistDs.Rows(0).Item(6)) Then
                                If BuySell = "-1" Then
                                    pr = Val(ModAll.StripCommas(DsWatchlist.DtWatchlistDs.Rows(0).Item(6).ToString))
                                    If pr <= 0 Then pr = Val(lblLimitDown.Text.ToString.Replace(",", ""))
                                End If
                            Else
                                If pr <= 0 Then pr = Val(lblLimitDown.Text.ToString.Replace(",", ""))
                            End If

                        End If

                    End If
                Else

                    ' In limit mode a zero or empty typed price leaves value and cost untouched.
                    If Val(ModAll.StripCommas(txtPrice.Text)) = 0 Then Exit Sub
                    pr = Val(ModAll.StripCommas(txtPrice.Text))
                End If
                Dim initialMargin As String = ""
                Dim ContractSize As Double
                Dim SecurityID As Integer
                Try
                    ' An unknown ticker leaves the margin as "", the contract size 0 and
                    ' SecurityID 0.
                    Dim t = DataManager.GetTickerFromMainList(SelectedTID)
                    If Not IsNothing(t) Then
                        initialMargin = t.initialMargin
                        ContractSize = Val(t.ContractSize)
                        SecurityID = t.SecurityID
                    End If
                Catch ex As Exception

                End Try


                If RdQty.Checked Then
                    Dim Qty As Double = CDec(Val(ModAll.StripCommas(txtqty.Text)))
                    ' Example: price 12.5 × qty 400 gives "5,000".
                    txtValue.Text = Format((pr * Qty), "#,0.####")
                    Try
                        ' For SecurityID 3 the cost comes from OrderCostForBond. It is skipped
                        ' when CountCommCalled has fallen below the last recorded count, and the
                        ' count is recorded after each update.
                        If SecurityID = 3 Then
                            If CountCommCalled < OldCountCommCalled Then
                                GoTo SkipBondOrder
                            End If
                            lblcost.Text = Format(Val(ModAll.StripCommas(OrderCostForBond)), "#,##0.0###")

                            OldCountCommCalled = CountCommCalled

                        Else
                            ' With no initial margin, cost = side × qty × price × contract size +
                            ' commission. Example: a buy of 100 at 10 with size 1 and commission 5
                            ' gives 1,005; the same sell gives -995.
                            If Val(initialMargin.Replace(",", "")) = 0 Then
                                lblcost.Text = Format((Val(BuySell) * ((Qty * pr) * ContractSize)) + Val(lblCom.Text.Replace(",", "")), "#,##0.0###")

                            ElseIf Not IsClose(SelectedTID, txtUName.Text, cbosub.Value, CboCustodian.Value) Then
                                lblcost.Text = Format((Val(Master.NoCommas(initialMargin)) * Qty) + Val(lblCom.Text.Replace(",", "")), "#,##0.0###")

                            Else
                                lblcost.Text = Format((Val(Master.NoCommas(initialMargin)) * Qty * (-1)) + Val(lblCom.Text.Replace(",", "")), "#,##0.0###")

                            End If

                        End If
SkipBondOrder:
                    Catch ex As Exception

                    End Try
                Else


                    ' In value mode only SecurityID 3 updates the cost; every other type leaves it
                    ' as it is.
                    If SecurityID = 3 Then
                        If CountCommCalled < OldCountCommCalled Then
                            Exit Sub
                        End If
                        lblcost.Text = Format(Val(ModAll.StripCommas(OrderCostForBond)), "#,##0.0###")
                        OldCountCommCalled = CountCommCalled
                    Else
                        Exit Sub
                    End If


                End If
            Catch ex As Exception
                ' Only errors from the inner block are logged; errors before it are swallowed.
                Master.Logger("TradeStation: Calculate Values Function   ", Now(), ex.ToString)
            End Try

        Catch ex As Exception

        End Try

    End Sub
End Class
End Namespace
