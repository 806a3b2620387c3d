' Shows a one-row quote for the ticker chosen in an order-entry form and keeps the quantity and
' value fields in step with the price. thrdFilling rebuilds row 0 of DtWatchlistDs from
' Master.MyTickers, starts DoComm, subscribes the symbol through connect and asks the connection
' manager for the watchlist. Incoming quotes pass through WatchlistData, which keeps only
' SelectedTID, then ProcessComingRows, then ActionProcessRow on the grid's thread, where
' UpdateList, updateMaxMin and CalculateValue run in that order. Each entry point returns at once
' once isclosed is set, and most steps swallow their own exceptions so one failure does not stop
' the rest. Option Compare Text makes string comparisons, such as the digit test in the key
' handler, case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Namespace CYBENIX
Partial Public Class frmConsol
    Inherits System.Windows.Forms.Form

    Public Sub thrdFilling()
        If isclosed = True Then Exit Sub
        If cbSymbols.InvokeRequired Then
            ' Re-enters on the combo's UI thread when reached from the background worker, so all
            ' grid, dataset and control work below runs on that thread.
            cbSymbols.Invoke(New Definitions.GeneralDelegate(AddressOf thrdFilling))
        Else
            Try
                Dim TickerId As String
                TickerId = cbSymbols.Text
                ' The combo text is overwritten at once: SelectedTID is the fallback, and the
                ' selected row's first cell wins whenever it can be read.
                TickerId = SelectedTID

                Try
                    TickerId = Me.cbSymbols.SelectedRow.Cells(0).Value
                Catch ex As Exception

                End Try

                Try
                    ' Turns decimal places into one price step, e.g. precision 3 gives IncDec
                    ' 0.001. A precision outside 1 to 5 leaves IncDec unchanged, and a lookup that
                    ' throws leaves both values unchanged.
                    priceDecimal = Master.TickerIdVsPrecision.Item(TickerId)
                    Select Case priceDecimal
                        Case 1 : IncDec = 0.1
                        Case 2 : IncDec = 0.01
                        Case 3 : IncDec = 0.001
                        Case 4 : IncDec = 0.0001
                        Case 5 : IncDec = 0.00001
                    End Select
                Catch ex As Exception
                End Try

                Dim max As String
                Dim min As String
                Try
                    ' Runs before row 0 is replaced below, so these are the previous ticker's
                    ' limit columns (18 is LimitUP, 19 is LimitDown). They are written back to the
                    ' grid only when the new row lacks positive limits.
                    max = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(18)
                    min = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(19)

                Catch ex As Exception
                End Try

                If Not IsNothing(max) Then
                    If Val(max) > 0 Then


                    End If
                End If

                Try
                    ' Matches on the numeric value of the ticker text, so "0012" selects ticker
                    ' 12.
                    Dim q = From item In Master.MyTickers
                            Where item.TickerID = Val(TickerId)
                            Select item

                    For Each x In q
                        ' Clearing inside the loop keeps the table at one row even if several
                        ' tickers match, with the last match winning. Every other method reads row
                        ' 0.
                        DsWatchlist.DtWatchlistDs.Rows.Clear()
                        DsWatchlist.DtWatchlistDs.AddDtWatchlistDsRow(x.Symbol, x.SymbolAlias, x.Description, "", "", "", "", "", "", "", "", "", "", "", "", "", CStr(x.TickerID), "0", x.LimitUP, x.LimitDown, x.ArabicDescription, "0", "0", "0")
                        Try
                            ' A contract size other than 1 hides value entry (RDsh, txtValue) and
                            ' shows the size. A size of 1 restores value entry and hides the
                            ' contract fields.
                            If x.ContractSize <> 1 Then
                                Me.RDsh.Visible = False
                                Me.txtValue.Visible = False

                                Me.lblContract.Visible = True
                                Me.txtContract.Text = x.ContractSize
                                Me.txtContract.Visible = True

                            Else
                                Me.RDsh.Visible = True
                                Me.txtValue.Visible = True

                                Me.lblContract.Visible = False
                                Me.txtContract.Visible = False

                            End If
                        Catch ex As Exception

                        End Try
                    Next

                Catch ex As Exception

                End Try

                Try
                    ' Column 19 feeds maxprice and column 18 feeds minprice. Both must be positive
                    ' to keep the new row's limits in the grid.
                    maxprice = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(19).ToString
                    minprice = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(18).ToString
                Catch ex As Exception

                End Try
                If Master.Lang = 1 Then
                    ' With language 1, the description column takes the ArabicDescription value
                    ' stored in column 20.
                    Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(2) = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(20)
                Else

                End If


                CalculateValue()
                ' DoComm runs on its own thread and is not awaited, so this method continues
                ' straight away.
                Dim ThreadHistory = New Threading.Thread(AddressOf DoComm)
                ThreadHistory.Start()

                ' This line has no inner Try, so an exception here lands in the outer Catch. That
                ' skips everything after it, including connect and the watchlist request.
                Me.UltraGrid1.Rows(0).Cells(24).Value = Master.TidVsMKT.Item(TickerId)

                ' Both values are evaluated. If either is zero or not numeric, cells 18 and 19 get
                ' the limits captured from the previous row.
                If Val(maxprice) > 0 And Val(minprice) > 0 Then

                Else
                    Try
                        Me.UltraGrid1.Rows(0).Cells(18).Value = max
                        Me.UltraGrid1.Rows(0).Cells(19).Value = min
                    Catch ex As Exception
                    End Try


                End If
                ' When opened from positions, the price handler and value calculation run again
                ' and DoComm is started a second time.
                If CalledFromPos = True Then
                    Try
                        If BuySell = "1" Then

                        Else

                        End If
                    Catch ex As Exception
                    End Try
                    txtPrice_ValueChanged(Nothing, Nothing)
                    CalculateValue()

                    Dim ThreadHistory1 = New Threading.Thread(AddressOf DoComm)

                    ThreadHistory1.Start()
                End If

                connect()

                ' Builds the request as a comma followed by the integer ID, e.g. "12" becomes
                ' ",12". Non-numeric text makes CInt throw into the outer Catch.
                Dim strin = "," & CStr(CInt(TickerId))
                ' The manager is copied into a local for the lambda to capture. The thread's Start
                ' argument arrives as strSymbols.
                Dim tmpConnectionManager = Master.objfrmConnectionManager
                Dim ThreadHistory2 As New Threading.Thread(Sub(strSymbols) tmpConnectionManager.GetTickerWatchlist(strSymbols))
                ThreadHistory2.Start(strin)
            Catch ex As Exception
                ' Only the stack trace is logged, not the exception message.
                Master.Logger("Consol: thrd fill  Function   ", Now, ex.StackTrace)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets the quantity and runs its Leave handler as if the user had tabbed out. The custodian is
    ''' overwritten only when one is given, and FillCustodian runs either way.
    ''' </summary>
    Public Sub CalledFromClosingPostionTab(ByVal QTY As String, ByVal Custodian As String)
        If isclosed = True Then Exit Sub
        Me.txtqty.Text = QTY
        Me.txtqty_Leave(Nothing, Nothing)
        If Custodian <> "" Then
            Me.CboCustodian.Text = Custodian
        End If
        FillCustodian()

    End Sub

    ''' <summary>
    ''' A buy (BuySell "1") is priced at the row's offer and anything else at its bid. Custodian,
    ''' price-dependent fields, value and commission are then refreshed in that order.
    ''' </summary>
    Public Sub callFromPos()
        If isclosed = True Then Exit Sub
        Try
            If CalledFromPos = True Then
                If BuySell = "1" Then
                    Me.txtPrice.Text = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item("offer")
                Else
                    Me.txtPrice.Text = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item("bid")
                End If

                FillCustodian()
                txtPrice_ValueChanged(Nothing, Nothing)
                CalculateValue()
                calcCom()

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps a single live subscription: the previous "SYMBOL@MARKET" key is removed before the new
    ''' one is added and remembered. For example, symb " abc " with market M gives "ABC@M". If
    ''' AddFlySymbol throws, oldsymbol still holds the key that was just removed.
    ''' </summary>
    Public Sub connect()
        If isclosed = True Then Exit Sub
        Try
            If oldsymbol <> "" Then
                Master.objfrmConnectionManager.RemoveFlySymbol(oldsymbol)
            End If
            Master.objfrmConnectionManager.AddFlySymbol(symb.ToUpper.Trim & "@" & Master.TidVsMKT.Item(SelectedTID))
            oldsymbol = symb.ToUpper.Trim & "@" & Master.TidVsMKT.Item(SelectedTID)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' A limit is stored only when it is non-empty, numeric and non-zero; "", "abc" or "0" keep the
    ''' stored value. In VB, an empty string equals Nothing here. Each limit has its own Try, so a
    ''' failure on one does not block the other.
    ''' </summary>
    Public Sub updateMaxMin(ByVal max As String, ByVal min As String)
        If isclosed = True Then Exit Sub
        Try
            If max = Nothing Then
            Else
                If IsNumeric(max) Then
                    If Val(max) = 0 Then
                    Else
                        Me.DsWatchlist.DtWatchlistDs.Rows.Item(0).Item(18) = max
                    End If

                End If

            End If
        Catch ex As Exception
        End Try

        Try
            If min = Nothing Then
            Else
                If IsNumeric(min) Then
                    If Val(min) = 0 Then
                    Else
                        Me.DsWatchlist.DtWatchlistDs.Rows.Item(0).Item(19) = min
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

    End Sub

    ''' <summary>
    ''' Packs the quote strings into a RowData and posts it to the grid's thread with BeginInvoke,
    ''' returning without waiting for it to run.
    ''' </summary>
    Public Sub ProcessComingRows(ByVal Symbol As String, ByVal SymbolAlias As String, ByVal Desc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String, ByVal TickerID As String, ByVal AvgPrice As String, ByVal shares As String, ByVal avgcost As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal max As String, ByVal min As String)
        If isclosed = True Then Exit Sub
        Dim Obj As New RowData
        Obj.avgCost = avgcost
        Obj.AvgPrice = AvgPrice
        Obj.Bid = Bid
        Obj.BidVol = BidVol
        Obj.cPrice = cPrice
        Obj.desc = Desc
        Obj.High = High
        Obj.Low = Low
        Obj.mValue = mValue
        Obj.mVolume = mVolume
        Obj.Offer = Offer
        Obj.OfferVol = OfferVol
        ' pClose is filled from cPrice, and ActionProcessRow passes this field to UpdateList as
        ' the current price.
        Obj.pClose = cPrice
        Obj.Percent = Percent
        Obj.Shares = shares
        Obj.symbol = Symbol
        Obj.SymbolAlias = SymbolAlias
        Obj.TickerId = TickerID
        Obj.Trades = Trades
        Obj.vChange = vChange
        Obj.l52 = l52
        Obj.h52 = h52
        Obj.open = open
        Obj.limitup = max
        Obj.limitdown = min
        Obj.desc = Desc
        Try
            UltraGrid1.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), Obj)
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Runs on the grid's thread. UpdateList compares and stores the new quote before
    ''' CalculateValue, so a market-priced value uses the fresh bid or offer.
    ''' </summary>
    Public Sub ActionProcessRow(ByVal Rw As RowData)
        If isclosed = True Then Exit Sub
        UpdateList(Rw.pClose, Rw.BidVol, Rw.Bid, Rw.Offer, Rw.OfferVol, Rw.desc)
        UpdateDs(Rw.symbol, Rw.cPrice, Rw.Offer, Rw.Bid)
        updateMaxMin(Rw.limitup, Rw.limitdown)
        Me.Invoke(New Definitions.GeneralDelegate(AddressOf CalculateValue))
    End Sub
    ''' <summary>
    ''' Drops quotes for any ticker other than SelectedTID by comparing numeric values. Matching
    ''' quotes are handed to a task that forwards the fields ProcessComingRows accepts.
    ''' </summary>
    Private Sub WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
        If isclosed = True Then Exit Sub

        Try
            If Val(SelectedTID) <> Val(TickerID) Then Exit Sub
        Catch ex As Exception

        End Try
        Try
            Task.Factory.StartNew(Sub()
                                      ProcessComingRows(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, Shares, AvgCost, l52, h52, open, max, min)
                                  End Sub)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns early while loading or when closed, and marshals to txtqty's thread when needed. The
    ''' SyncLock on txtPrice stops two recalculations from interleaving.
    ''' </summary>
    Public Sub CalculateValue()
        If isclosed = True Then Exit Sub
        Dim Price As Double
        Try
            If isLoading Then Exit Sub
            If isclosed = True Then Exit Sub
            If txtqty.InvokeRequired Then
                txtqty.Invoke(New Definitions.GeneralDelegate(AddressOf CalculateValue))
            Else

                SyncLock txtPrice
                    Try


                        ' With market value checked, a buy uses column 8 (offer) and a sell ("-1")
                        ' uses column 6 (bid). Any other BuySell leaves Price at 0.
                        If chkMarketValue.Checked Then
                            If BuySell = "1" Then
                                Price = Val(StripCommas(Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(8)))
                            End If
                            If BuySell = "-1" Then
                                Price = Val(StripCommas(Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(6)))
                            End If
                        Else
                            ' A manual price of zero or empty text exits without changing either
                            ' field.
                            If Val(StripCommas(txtPrice.Text)) = 0 Then
                                Exit Sub
                            End If
                            Price = Val(StripCommas(txtPrice.Text))
                        End If


                        'Market price is considered the offer price when buying
                        'And the Bid Price when selling

                        Dim qty As Double
                        If Me.RdQty.Checked Then
                            qty = Val(StripCommas(txtqty.Text))
                            ' Quantity mode: 100 at 12.5 gives "1,250.0"; the format keeps one to
                            ' four decimals.
                            Me.txtValue.Text = Format((Price * qty), "###,###,###,##0.0###")
                        Else
                            If Val(lblCom.Text) = 0 Then
                                ' Value mode: a buy takes commission off the value before dividing
                                ' and a sell adds it. For example, 10,000 with commission 25 at
                                ' 12.5 gives 9,975 / 12.5 = 798.
                                qty = Val(StripCommas(txtValue.Text)) / Price
                            Else
                                If BuySell = "1" Then
                                    qty = Val(CDbl(StripCommas(txtValue.Text)) - Val(lblCom.Text.Replace(",", ""))) / Price
                                Else
                                    qty = Val(CDbl(StripCommas(txtValue.Text)) + Val(lblCom.Text.Replace(",", ""))) / Price
                                End If
                            End If
                            ' A zero market price makes qty infinite or NaN, so CInt throws an
                            ' overflow that the Catch below logs, and txtqty is left unchanged.
                            If CInt(qty) < 0 Then qty = 0
                            ' Fix truncates toward zero. A quantity of 0 formats as an empty
                            ' string because the pattern has no mandatory digit.
                            txtqty.Text = Format(Fix(qty), "###,###,###,###")
                        End If
                    Catch ex As Exception
                        Master.Logger("Consol: Calculate Values Function   ", Now, ex.Message)
                    End Try
                End SyncLock

            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub UpdateDs(ByVal TickerId As String, ByVal Price As String, ByVal offer As String, ByVal bid As String)
        If isclosed = True Then Exit Sub
        Try
            Dim Changes, bidv As Double
            bidv = Val(bid)
            Dim offerv As Double
            offerv = Val(offer)
            Changes = bidv - offerv
            Changes = Changes * 0.1
        Catch ex As Exception
            Master.Logger("Consol: Update Data Set  Function   ", Now, ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' abo becomes True after the first full pass of UpdateList, so later calls return right after
    ''' storing the quote.
    ''' </summary>
    Dim abn, abo As Boolean
    Public Sub UpdateList(ByVal cprice As String, ByVal bidvol As String, ByVal bid As String, ByVal offer As String, ByVal offervol As String, ByVal desc As String)
        If isclosed = True Then Exit Sub

        Try


            abn = True
            ' Quotes that arrive before thrdFilling has added row 0 are dropped.
            If Me.DsWatchlist.DtWatchlistDs.Rows.Count = 0 Then Exit Sub
            With Me.DsWatchlist.DtWatchlistDs


                ' These comparisons must run before the new values are written below. A value
                ' above the stored one colours green and a lower one colours pink. Equal values
                ' keep the current colour.
                If Val(StripCommas(.Rows(0).Item("cPrice"))) < Val(StripCommas(cprice)) Then
                    ' Colours the whole column's cell appearance, not a single cell. For example,
                    ' a stored price of 12.50 and a new one of 12.55 turns column 10 light green.
                    UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.BackColor = Drawing.Color.LightGreen
                ElseIf Val(StripCommas(.Rows(0).Item("cPrice"))) > Val(StripCommas(cprice)) Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.BackColor = Drawing.Color.FromArgb(255, 192, 192)
                End If

                If Val(StripCommas(.Rows(0).Item("BidVol"))) < Val(StripCommas(bidvol)) Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(7).CellAppearance.BackColor = Drawing.Color.LightGreen

                ElseIf Val(StripCommas(.Rows(0).Item("BidVol"))) > Val(StripCommas(bidvol)) Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(7).CellAppearance.BackColor = Drawing.Color.FromArgb(255, 192, 192)
                End If

                If Val(StripCommas(.Rows(0).Item("Bid"))) < Val(StripCommas(bid)) Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.BackColor = Drawing.Color.LightGreen
                ElseIf Val(StripCommas(.Rows(0).Item("Bid"))) > Val(StripCommas(bid)) Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.BackColor = Drawing.Color.FromArgb(255, 192, 192)
                End If

                If Val(StripCommas(.Rows(0).Item("Offer"))) < Val(StripCommas(offer)) Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.BackColor = Drawing.Color.LightGreen
                ElseIf Val(StripCommas(.Rows(0).Item("Offer"))) > Val(StripCommas(offer)) Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.BackColor = Drawing.Color.FromArgb(255, 192, 192)
                End If

                If Val(StripCommas(.Rows(0).Item("OfferVol"))) < Val(StripCommas(offervol)) Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(9).CellAppearance.BackColor = Drawing.Color.LightGreen
                ElseIf Val(StripCommas(.Rows(0).Item("OfferVol"))) > Val(StripCommas(offervol)) Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(9).CellAppearance.BackColor = Drawing.Color.FromArgb(255, 192, 192)
                End If


                ' New values are stored as the raw strings received, commas included. The next
                ' comparison strips the commas before calling Val.
                .Rows(0).Item("cPrice") = cprice
                .Rows(0).Item("BidVol") = bidvol
                .Rows(0).Item("Offer") = offer
                .Rows(0).Item("bid") = bid
                .Rows(0).Item("Offervol") = offervol

            End With
            If abo = True Then Exit Sub
            ' Returns while an order is being modified, so abo stays False and this tail runs
            ' again on the next quote.
            If isModifying Then Exit Sub
            Try
                If BuySell = "1" Then

                Else

                End If
            Catch ex As Exception

            End Try
            abo = True

4:          Exit Sub

        Catch ex As Exception
            Master.Logger("Consol: Update List  Function   ", Now, ex.Message & "|" & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' The worker thread only starts thrdFilling, which marshals itself onto the combo's UI thread.
    ''' </summary>
    Private Sub bkFillWatchlist_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bkFillWatchlist.DoWork
        If isclosed = True Then Exit Sub
        thrdFilling()
    End Sub


    Private Sub BKUserFill_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BKUserFill.DoWork
        If isclosed = True Then Exit Sub

        Try
            If Me.InvokeRequired Then
                ' Re-runs the whole handler synchronously on the form's thread so the controls and
                ' bound tables can be touched.
                Me.Invoke(New System.ComponentModel.DoWorkEventHandler(AddressOf BKUserFill_DoWork), sender, e)
                Exit Sub
            End If
            ' The timer is stopped before the early exits, so even a skipped lookup stops it.
            Timer1.Enabled = False
            ' Skips when the user number is unchanged or not numeric.
            If lastUser = txtUName.Text Then Exit Sub
            If Not IsNumeric(txtUName.Text) Then Exit Sub


            Dim ThreadHistory = New Threading.Thread(AddressOf get_User_Name)
            ThreadHistory.Start()

            ' The cash and portfolio tables are cleared, and the Holding grid is rebound under a
            ' lock on Holding, while get_User_Name runs on its own thread.
            CashDT.Clear()
            PortfolioDT.Clear()
            SyncLock Holding
                Holding.DataSource = PortfolioDT
                Holding.DataBind()
            End SyncLock

            ' lastUser is recorded only after the steps above succeed, so a failure lets the same
            ' user be retried.
            lastUser = txtUName.Text
        Catch ex As Exception
            Master.Logger("Consol: User fill  Function   ", Now, ex.Message)
        End Try
    End Sub

    Private Sub txtqty_Enter(sender As Object, e As EventArgs) Handles txtqty.Enter
        If isclosed = True Then Exit Sub
        ' On focus, thousands separators are removed for editing, e.g. "1,250" becomes "1250".
        sender.text = Val(StripCommas(sender.text))
        Me.txtqty.RightToLeft = Windows.Forms.RightToLeft.No
    End Sub

    ''' <summary>
    ''' Also handles key presses on chkMarketValue. Backspace (8) passes through untouched.
    ''' </summary>
    Private Sub txtqty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkMarketValue.KeyPress, txtqty.KeyPress
        If isclosed = True Then Exit Sub
        Dim KeCode As Integer
        KeCode = Asc(e.KeyChar)
        If KeCode = 8 Then Exit Sub
        ' M or m (77, 109) and L or l (76, 108) toggle market value. Unchecking it moves focus to
        ' the price box for a manual entry.
        If KeCode = 77 Or KeCode = 109 Then
            If Me.chkMarketValue.Checked = True Then
                Me.chkMarketValue.Checked = False
                Me.txtPrice.Focus()
            Else
                Me.chkMarketValue.Checked = True
            End If

        End If

        If KeCode = 108 Or KeCode = 76 Then
            If Me.chkMarketValue.Checked = True Then
                Me.chkMarketValue.Checked = False
                Me.txtPrice.Focus()
            Else
                Me.chkMarketValue.Checked = True
            End If


        End If

        If CStr(e.KeyChar) = Keys.Down.ToString Then
            Me.RDsh.Checked = True
            Me.txtValue.Focus()


        End If
        ' Characters outside 0 to 9 are marked handled unless they match the Keys.Decimal text.
        ' This means the M and L toggles take effect but never appear in the box.
        If UCase(Chr(KeCode)) > "9" Or UCase(Chr(KeCode)) < "0" Then
            If CStr(e.KeyChar) = Keys.Decimal.ToString Then
            Else
                e.Handled = True
            End If

        End If
    End Sub

End Class

End Namespace
