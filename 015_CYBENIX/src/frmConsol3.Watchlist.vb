' Keeps a one-row watchlist table and its grid in step with the instrument picked in the symbol
' combo, and with quotes that arrive later. thrdFilling moves itself onto the UI thread, works out
' the ticker id and price step, and rebuilds the row from MyTickers. It then starts commission
' calculation, the live-symbol subscription and the watchlist request. Feed data flows
' WatchlistData → background task ProcessComingRows → BeginInvoke ActionProcessRow, which
' refreshes the list, the dataset, the limit labels and the order value. Row 0, columns 18 and 19,
' hold the upper and lower limit shared by these steps, and Option Compare Text makes every string
' "=" here case-insensitive.
Option Compare Text

Imports System.Threading
Imports Infragistics
Imports Infragistics.Shared
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Threading.Tasks
Imports System.Drawing.Color
Imports ZalriVio


Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the chosen instrument into the form; each control it touches must be used on the UI
    ''' thread, and it returns at once after the form has closed.
    ''' </summary>
    Public Sub thrdFilling()
        If isclosed = True Then Exit Sub

        ' When called from a worker thread, re-runs itself synchronously on the combo's thread and
        ' leaves the worker copy.
        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New Definitions.GeneralDelegate(AddressOf thrdFilling))
            Exit Sub
        End If

        Try
            ' The ticker id falls back in three steps: the editor text, then SelectedTID, then the
            ' selected combo row's TickerId cell if that read succeeds.
            Dim curTickerID = cbSymbols.UltraTextEditor1.Text
            curTickerID = SelectedTID

            Try
                curTickerID = cbSymbols.Selected_Row.Cells("TickerId").Value
            Catch ex As Exception

            End Try

            Try
                ' Maps price precision to the price step, e.g. precision 3 gives 0.001; precisions
                ' outside 1–5 leave IncDec as it was, and a failed lookup keeps both earlier
                ' values.
                priceDecimal = TickerIdVsPrecision.Item(curTickerID)
                Select Case priceDecimal
                    Case 1
                        IncDec = 0.1
                    Case 2
                        IncDec = 0.01
                    Case 3
                        IncDec = 0.001
                    Case 4
                        IncDec = 0.0001
                    Case 5
                        IncDec = 0.00001
                End Select

            Catch ex As Exception

            End Try
            Dim MaxPriceText = ""
            Dim LowPriceText = ""

            Try

                ' Captures the limits of the row that is about to be replaced; an empty table
                ' throws here and leaves both texts empty.
                MaxPriceText = DsWatchlist.DtWatchlistDs.Rows.Item(0).Item(18)
                LowPriceText = DsWatchlist.DtWatchlistDs.Rows.Item(0).Item(19)

            Catch ex As Exception

            End Try

            If Not IsNothing(MaxPriceText) Then
                If Val(MaxPriceText) > 0 Then
                End If
            End If


            ' Nothing more is done when the existing row already belongs to this ticker, so
            ' repeated calls don't rebuild it or resubscribe.
            If DsWatchlist.DtWatchlistDs.Rows.Count > 0 Then

                If DsWatchlist.DtWatchlistDs.Rows(0).Item("ticker_id") = curTickerID Then
                    Exit Sub
                End If
            End If

            Try
                ' Matches on symbol or alias, case-insensitively; each match clears and refills
                ' the table, so with several matches the last one is kept.
                For Each Rw2 In From item In MyTickers _
                                    Where item.Symbol = cbSymbols.UltraTextEditor1.Text() _
                                    Or item.SymbolAlias = cbSymbols.UltraTextEditor1.Text _
                                    Select item
                    Try
                        ShowMDP(Rw2.SymbolAlias, Rw2.TickerID)
                    Catch ex As Exception

                    End Try
                    If cbSymbols.UltraTextEditor1.Text <> Rw2.Symbol And cbSymbols.UltraTextEditor1.Text <> Rw2.SymbolAlias Then
                        cbSymbols.Focus()
                        Exit Sub
                    End If

                    ' Clearing before adding keeps exactly one row, which every later Rows(0) and
                    ' Item(0) access depends on.
                    DsWatchlist.DtWatchlistDs.Rows.Clear()
                    ' Column positions used elsewhere: 16 ticker id, 18 limit up, 19 limit down,
                    ' 20 Arabic description.
                    DsWatchlist.DtWatchlistDs.AddDtWatchlistDsRow(Rw2.Symbol, Rw2.SymbolAlias, Rw2.Description, "", "", "", "", "", "", "", "", "", "", "", "", "", Rw2.TickerID, "0", Rw2.LimitUP, Rw2.LimitDown, Rw2.ArabicDescription, "0", "0", "0")

                    Try
                        ' A contract size other than 1 forces quantity entry, hides the value box
                        ' and shows contract size and margin; e.g. size 1000 is shown as "1,000.0"
                        ' and 2.5 as "2.5".
                        If Not Rw2.ContractSize = 1 Then
                            RDsh.Visible = False
                            RdQty.Checked = True
                            txtValue.Visible = False
                            lblContract.Visible = True
                            txtContract.Text = Format(Rw2.ContractSize, "#,0.0####")
                            txtContract.Visible = True
                            lblinitMargin.Visible = True
                            txtMargin.Visible = True
                            txtMargin.Text = Format(Val(Rw2.initialMargin), "#,0")
                        Else
                            RDsh.Visible = True
                            txtValue.Visible = True
                            lblContract.Visible = False
                            txtContract.Visible = False
                            lblinitMargin.Visible = False
                            txtMargin.Visible = False
                        End If

                    Catch ex As Exception

                    End Try
                Next

            Catch ex As Exception
            End Try

            Try
                ' Stores the new row's limits as text so they can be tested below.
                maxprice = DsWatchlist.DtWatchlistDs.Rows.Item(0).Item(18).ToString()
                minprice = DsWatchlist.DtWatchlistDs.Rows.Item(0).Item(19).ToString()
            Catch ex As Exception

            End Try

            ' With Lang 1 the description column is replaced by the Arabic description.
            If Lang = 1 Then
                DsWatchlist.DtWatchlistDs.Rows.Item(0).Item(2) = DsWatchlist.DtWatchlistDs.Rows.Item(0).Item(20)
            End If

            CalculateValue()

            ' Commission is calculated on its own thread so this UI call isn't held up.
            Dim DoCom = New System.Threading.Thread(AddressOf DoComm)

            DoCom.Start()
            ' Grid cell 24 receives the market code for the ticker.
            UltraGrid1.Rows(0).Cells(24).Value = TidVSMkt(curTickerID)

            ' If either new limit is missing or not positive, the grid gets the limits captured
            ' before the rebuild instead; e.g. new limit up 0 with earlier 105.5 shows 105.5.
            If Val(maxprice) > 0 And Val(minprice) > 0 Then

            Else

                Try

                    UltraGrid1.Rows(0).Cells(18).Value = MaxPriceText
                    UltraGrid1.Rows(0).Cells(19).Value = LowPriceText

                Catch ex As Exception

                End Try


            End If


            ' When opened from the positions tab, price-dependent values and commission are worked
            ' out again.
            If CalledFromPos = True Then
                txtPrice_ValueChanged(Nothing, Nothing)
                CalculateValue()
                Dim DoCom2 = New System.Threading.Thread(AddressOf DoComm)
                DoCom2.Start()
            End If

            ' The symbol subscription runs on the thread pool; connect reads symb and SelectedTID
            ' itself.
            Task.Factory.StartNew(Sub() connect())

            ' The watchlist request takes a comma-led list, e.g. ",1234"; a non-numeric id makes
            ' CInt throw into the outer handler.
            Dim ss As String = "," & CInt(curTickerID)
            Dim objConnManager = objfrmConnectionManager
            Dim objThread As New Thread(Sub(symbolList) objConnManager.GetTickerWatchlist(symbolList))
            objThread.Start(ss)
        Catch ex As Exception
            ' Every unexpected error in the fill is logged with its stack trace.
            Logger("Consol: thrd fill  Function   ", Now, ex.StackTrace)
        End Try

    End Sub


    ''' <summary>
    ''' Prefills the order from a closing position; quantity is written only when the box is empty
    ''' or zero.
    ''' </summary>
    Public Sub CalledFromClosingPostionTab(ByVal qtyFromPos As String, ByVal CustFromPos As String)
        If isclosed = True Then Exit Sub

        Try
            If Val(txtqty.Text) = 0 Then
                ' Strips grouping commas and drops the sign, e.g. "-1,500" becomes 1500.
                txtqty.Text = CDec(Math.Abs(Val(qtyFromPos.Replace(",", ""))))

                If Val(txtqty.Text) > 0 Then
                    ' Runs the quantity leave logic and moves focus to price, letting pending UI
                    ' messages process between steps.
                    txtqty_Leave(Nothing, Nothing)
                    Application.DoEvents()
                    txtPrice.Focus()
                    Application.DoEvents()
                End If

            End If
        Catch ex As Exception

        End Try

        Try
            If CustFromPos <> "" Then

                ' Selects the first custodian whose column 1 matches the text and records that the
                ' custodian was filled.
                For i = 0 To CboCustodian.Rows.Count - 1

                    If CboCustodian.Rows(i).Cells(1).Value.ToString() = CustFromPos.ToString() Then
                        CboCustodian.SelectedRow = CboCustodian.Rows(i)
                        custodianFilled = True
                        Exit For
                    End If
                Next

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' For an order opened from positions, takes the offer for a buy (BuySell "1") and the bid
    ''' otherwise, then refreshes custodian, value and commission.
    ''' </summary>
    Public Sub callFromPos()
        If isclosed = True Then Exit Sub

        Try
            If CalledFromPos = True Then

                If BuySell = "1" Then
                    txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows.Item(0)("offer")
                Else
                    txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows.Item(0)("bid")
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
    ''' Swaps the live subscription: removes the previous key, then adds SYMBOL@market with the
    ''' symbol upper-cased and trimmed.
    ''' </summary>
    Public Sub connect()

        If isclosed = True Then Exit Sub

        Try
            If oldsymbol <> "" Then
                objfrmConnectionManager.RemoveFlySymbol(oldsymbol)
            End If

            objfrmConnectionManager.AddFlySymbol(symb.ToUpper.Trim & "@" & TidVSMkt(SelectedTID))
            ' Remembered so the next call can remove this subscription first.
            oldsymbol = symb.ToUpper.Trim & "@" & TidVSMkt(SelectedTID)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies incoming limit prices to the stored row and to the two limit links.
    ''' </summary>
    Public Sub updateMaxMin(ByVal max As String, ByVal min As String)
        If isclosed = True Then Exit Sub

        If DsWatchlist.DtWatchlistDs.Rows.Count > 0 Then

            Try
                ' Only non-empty, numeric, non-zero values overwrite a stored limit, so a feed
                ' value of 0 keeps the earlier one.
                If max = Nothing Then
                Else
                    If IsNumeric(max) Then
                        If Not Val(max) = 0 Then
                            DsWatchlist.DtWatchlistDs.Rows.Item(0).Item(18) = max
                        End If
                    End If
                End If
            Catch ex As Exception

            End Try

            Try
                If min = Nothing Then
                Else
                    If IsNumeric(min) Then
                        If Not Val(min) = 0 Then
                            DsWatchlist.DtWatchlistDs.Rows.Item(0).Item(19) = min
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

        Dim prs = "#,#0.0#"
        ' Three decimals are used when the selected ticker isn't found in the master list.
        Dim iPrescion = 3

        Try

            Dim item = From r In Master.MyTickers
                       Where r.TickerID = CInt(CStr(SelectedTID))

            Dim ix As ZalriVio.Tickers = item.FirstOrDefault
            If Not ix Is Nothing Then
                iPrescion = ix.Prescion
            End If

        Catch ex As Exception

        End Try

        Try

            ' Formats the raw arguments, not the stored row; e.g. "1,234.5" with precision 2 shows
            ' "1,234.50", while Nothing or non-numeric input throws and leaves the label text
            ' unchanged.
            lblLimitUP.Text = FormatNumber(CDec(max.ToString.Replace(",", "")), iPrescion, TriState.True, TriState.False, TriState.True)
            lblLimitDown.Text = FormatNumber(CDec(min.ToString.Replace(",", "")), iPrescion, TriState.True, TriState.False, TriState.True)
            lblLimitDown.TextAlign = ContentAlignment.TopRight
            lblLimitUP.TextAlign = ContentAlignment.TopLeft
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clicking a limit copies its displayed text into the price box.
    ''' </summary>
    Private Sub lblLimitUP_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLimitUP.LinkClicked
        txtPrice.Text = lblLimitUP.Text
        txtPrice.Focus()
    End Sub

    Private Sub lblLimitDown_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLimitDown.LinkClicked
        txtPrice.Text = lblLimitDown.Text
        lblLimitDown.TextAlign = ContentAlignment.TopRight
        txtPrice.Focus()
    End Sub

    ''' <summary>
    ''' Shared by both limit labels through the late-bound sender: hides a label whose text is not
    ''' numeric or is zero or negative.
    ''' </summary>
    Private Sub lblLimitDown_TextChanged(sender As Object, e As EventArgs) Handles lblLimitDown.TextChanged, lblLimitUP.TextChanged
        Try
            If IsNumeric(sender.text) Then
                If Val(sender.text) <= 0 Then
                    sender.Visible = False
                Else
                    sender.Visible = True
                End If
            Else
                sender.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Packs a quote into a RowData and posts it to the grid's thread without waiting, so the
    ''' calling task returns at once.
    ''' </summary>
    Public Sub ProcessComingRows(ByVal Symbol As String _
                                         , ByVal SymbolAlias As String _
                                         , ByVal Desc As String _
                                         , ByVal pClose As String _
                                         , ByVal High As String _
                                         , ByVal Low As String _
                                         , ByVal Bid As String _
                                         , ByVal BidVol As String _
                                         , ByVal Offer As String _
                                         , ByVal OfferVol As String _
                                         , ByVal cPrice As String _
                                         , ByVal Trades As String _
                                         , ByVal Percent As String _
                                         , ByVal mVolume As String _
                                         , ByVal mValue As String _
                                         , ByVal vChange As String _
                                         , ByVal TickerID As String _
                                         , ByVal AvgPrice As String _
                                         , ByVal shares As String _
                                         , ByVal avgcost As String _
                                         , ByVal l52 As String _
                                         , ByVal h52 As String _
                                         , ByVal open As String _
                                         , ByVal max As String _
                                         , ByVal min As String)

        If isclosed = True Then Exit Sub
        Dim Rw As New frmNewMaster3.RowData
        Rw.avgCost = avgcost
        Rw.AvgPrice = AvgPrice
        Rw.Bid = Bid
        Rw.BidVol = BidVol
        Rw.cPrice = cPrice
        Rw.desc = Desc
        Rw.High = High
        Rw.Low = Low
        Rw.mValue = mValue
        Rw.mVolume = mVolume
        Rw.Offer = Offer
        Rw.OfferVol = OfferVol
        Rw.pClose = cPrice
        Rw.Percent = Percent
        Rw.Shares = shares
        Rw.symbol = Symbol
        Rw.SymbolAlias = SymbolAlias
        Rw.TickerId = TickerID
        Rw.Trades = Trades
        Rw.vChange = vChange
        Rw.l52 = l52
        Rw.h52 = h52
        Rw.open = open
        Rw.limitup = max
        Rw.limitdown = min

        Rw.desc = Desc

        Try
            ' BeginInvoke queues ActionProcessRow on the UI thread; posting errors are swallowed.
            UltraGrid1.BeginInvoke(New Action(Of frmNewMaster3.RowData)(AddressOf ActionProcessRow), Rw)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs on the UI thread: refreshes the list, then the dataset, then the limits, and finally
    ''' the order value, in that order.
    ''' </summary>
    Public Sub ActionProcessRow(ByVal Rw As frmNewMaster3.RowData)
        If isclosed = True Then Exit Sub

        UpdateList(Rw.pClose _
                                    , Rw.BidVol _
                                    , Rw.Bid _
                                    , Rw.Offer _
                                    , Rw.OfferVol _
                                    , Rw.desc)

        UpdateDs(Rw.symbol, Rw.cPrice, Rw.Offer, Rw.Bid)
        updateMaxMin(Rw.limitup, Rw.limitdown)
        ' Already on the UI thread, so this Invoke runs CalculateValue synchronously before
        ' returning.
        Me.Invoke(New Definitions.GeneralDelegate(AddressOf CalculateValue))
    End Sub
    ''' <summary>
    ''' Feed callback; quotes for any ticker other than the selected one are dropped before any work
    ''' is queued.
    ''' </summary>
    Private Sub WatchlistData(ByVal strSymbol As String _
                               , ByVal strSymbolAlias As String _
                               , ByVal strDesc As String _
                               , ByVal pClose As String _
                               , ByVal High As String _
                               , ByVal Low As String _
                               , ByVal Bid As String _
                               , ByVal BidVol As String _
                               , ByVal Offer As String _
                               , ByVal OfferVol As String _
                               , ByVal cPrice As String _
                               , ByVal Trades As String _
                               , ByVal Percent As String _
                               , ByVal mVolume As String _
                               , ByVal mValue As String _
                               , ByVal vChange As Double _
                               , ByVal TickerID As Integer _
                               , ByVal AvgPrice As String _
                               , ByVal mkt As String _
                              , ByVal Shares As String _
                              , ByVal AvgCost As String _
                              , ByVal max As String _
                              , ByVal min As String _
                              , ByVal l52 As String _
                              , ByVal h52 As String _
                              , ByVal open As String _
                              , ByVal DCH As String _
                              , ByVal DCL As String _
                              , ByVal IndicativeOpenPrice As String _
                              , ByVal IndicativeOpenVolume As String _
                              , ByVal IndicativeClosePrice As String _
                              , ByVal IndicativeCloseVolume As String)

        If isclosed = True Then Exit Sub

        Try
            ' Val compares the ids numerically, so "0123" and 123 count as the same ticker.
            If Not Val(SelectedTID) = Val(TickerID) Then Exit Sub
        Catch ex As Exception

        End Try
        Try
            ' Passes the fields on to a thread-pool task; vChange is converted to text by the
            ' call.
            Task.Factory.StartNew(Sub()
                                      ProcessComingRows(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, Shares, AvgCost, l52, h52, open, max, min)
                                  End Sub)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when a holding for this ticker, sub-user and custodian has a quantity
    ''' whose sign opposes the order side, e.g. BuySell "1" with Qty "-200" gives True and with Qty
    ''' "300" gives False.
    ''' </summary>
    Public Function IsClose(ByVal Tid As String, ByVal UserID As String, SubId As String, Custodian As String)
        Dim istidOpend As Boolean = False
        ' Empty or missing custodian and sub-user become "0" so they compare equal to the grid
        ' cells normalised below.
        If IsNothing(Custodian) Then Custodian = "0"
        If Custodian = "" Then Custodian = "0"
        If IsNothing(SubId) Then SubId = "0"

        For Each Row As UltraGridRow In Holding.Rows
            ' Blank custodian cells in this ticker's holding rows are written as "0" before the
            ' match test.
            If Row.Cells("TickerID").Value.ToString() = Tid Then
                If Row.Cells("CustodianID").Value.ToString() = "" Then
                    Row.Cells("CustodianID").SetValue("0", False)
                End If
            End If
            If Row.Cells("subuserid").Value.ToString() = SubId And Row.Cells("TickerID").Value.ToString() = Tid And Row.Cells("CustodianID").Value.ToString() = Custodian Then

                istidOpend = True
                Dim ps As String = Row.Cells("Qty").Value.ToString.Replace(",", "")
                If Val(ps) >= 0 And BuySell = "1" Then
                    Return False
                ElseIf Val(ps) <= 0 And BuySell = "-1" Then
                    Return False
                ElseIf Val(ps) = 0 Then
                    Return False
                End If
            End If

        Next

        ' A matching holding whose sign is opposite and non-zero is the only way to reach True.
        If istidOpend = False Then

            Return False

        Else
            Return True
        End If

    End Function


End Class
End Namespace
