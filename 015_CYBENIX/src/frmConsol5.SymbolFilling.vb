' Handles symbol selection on the order-entry form. A grid selection retitles the form and refills
' the validity, instruction and order-option controls from dataset tables keyed by market ID.
' thrdFilling runs on the UI thread to set the price step, rebuild the one-row watchlist table,
' show contract controls, start commission threads, subscribe the symbol and reload tickers. Quote
' updates arrive through ProcessComingRows from any thread and are posted as a RowData to
' ActionProcessRow. Most steps assume DtWatchlistDs has a row 0, check isclosed on entry and
' swallow exceptions silently.
Option Compare Text
Imports System.ComponentModel
Imports System.Math
Imports Infragistics.Win.UltraWinGrid
Imports Telerik.WinControls.UI
Imports ZalriVio
Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the cached trigger list under a lock on the list itself, so readers locking the
    ''' same object see either the old or the new contents; an exception from AddRange is swallowed
    ''' and can leave the list empty.
    ''' </summary>
    Public Sub UpdateTriggersData(ByVal TList As BindingList(Of Triggers))
        Try
            SyncLock LastTriggersList
                LastTriggersList.Clear()
                LastTriggersList.AddRange(TList)
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs on each grid row selection in the symbol combo. The market ID found by matching
    ''' MarketSymbol against MarketKey drives three lookups: expiry rows for validity, instruction
    ''' rows for cboInst and order-option rows for the max, min and odd-lot controls. With no
    ''' matching market, idd stays 0 and only rows whose first column has Val 0 match.
    ''' </summary>
    Private Sub cbSymbols_RowSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
        If isclosed Then Exit Sub
        Try
            If Not isModifying Then isModifying = False
            If isModifying Then Exit Sub
            If IsNothing(e.Row) Then Exit Sub
            'Use the TickerID column, because several tickers of different markets can share the same symbol
            LookupTickerID = e.Row.Cells("TickerID").Value
            ' SelectedTID is copied only when gf is already True; gf is set just after, so a
            ' selection made while gf is False updates only LookupTickerID.
            If gf Then
                SelectedTID = LookupTickerID
            End If
            gf = True
            Dim symb = CType(e.Row.Cells("MarketSymbol").Value, String)
            ' Index rows keep the current caption; others get the side word, a tilde, the alias,
            ' "@" and the market symbol, so BuySell 1 in English gives Buy~ followed by
            ' alias@symbol.
            If e.Row.Cells("IsIndex").Value = False Then
                ' BuySell 1 selects the buy wording and any other value the sell wording; a
                ' language other than en_US shows the Arabic word.
                If BuySell = 1 Then
                    If Lang = Charting.Language.en_US Then
                        Text = "Buy"
                    Else
                        Text = "شراء"
                    End If
                Else
                    If Lang = Charting.Language.en_US Then
                        Text = "Sell"
                    Else
                        Text = "بيع"
                    End If
                End If
                Text = Text & "~" & e.Row.Cells("SymbolAlias").Value & "@" & symb
            End If
            Dim idd As Integer
            Dim markt = From item In MyMarkets Where item.MarketKey = symb Select item
            ' If several markets share the key, idd ends with the last one's ID.
            For Each m As Markets In markt
                idd = m.MarketID
                Try
                    ' For DGCX the value option is hidden and quantity entry forced; other markets
                    ' restore those controls unless txtContract is showing, which thrdFilling sets
                    ' for contract-size tickers.
                    If m.MarketSymbol = "DGCX" Then
                        RDsh.Visible = False
                        txtValue.Visible = False
                        RdQty.Checked = True
                    Else
                        If Not txtContract.Visible Then
                            RDsh.Visible = True
                            txtValue.Visible = True
                        End If
                    End If
                Catch ex As Exception

                End Try
            Next
            ' Validity choices are expiry rows whose column 0 equals the market ID, with column 2
            ' added as the item.
            cbValidity.Clear()
            Try
                cbValidity.Items.Clear()
                Dim id As String = idd
                For i = 0 To ObjDsAll.DtExp.Rows.Count - 1
                    If Val(ObjDsAll.DtExp.Rows(i)(0)) = Val(idd) Then
                        cbValidity.Items.Add(ObjDsAll.DtExp.Rows(i)(2))
                    End If
                Next
            Catch ex As Exception

            End Try
            Try
                cboInst.Items.Clear()
                ' Instruction rows for the market are added once per column 1 value: the inner
                ' loop skips a value already present, so duplicate rows yield one item with text
                ' from column 2. SelectedIndex 0 throws on an empty list, and the catch absorbs
                ' it.
                For Each r As DataRow In ObjDsAll.DtMarketInstruction.Rows
                    If Val(r(0)) = Val(idd) Then
                        Dim ok = True
                        For i As Integer = 0 To cboInst.Items.Count - 1
                            If r(1) = cboInst.Items(i).DataValue Then
                                'found
                                ok = False
                                Exit For
                            End If
                        Next
                        If ok Then
                            cboInst.Items.Add(r(1), r(2))
                        End If
                    End If
                Next
                cboInst.SelectedIndex = 0
            Catch ex As Exception
                Dim t = ex
            End Try
            Try
                ' Controls are reset first so a previous symbol's settings do not carry over. An
                ' order-option row applies when column 1 equals the selected row's third cell; a 0
                ' in column 5 or 6 disables the max or min box, and a 1 in column 7 shows the
                ' odd-lot combo.
                txtmax.Enabled = True
                txtmin.Enabled = True
                cboOddlots.Visible = False
                Dim filter As DataRow()
                filter = ObjDsAll.DtMarktOrderOption.Select("Market_Id = " & idd)
                For i = 0 To filter.Length - 1
                    If Val(filter(i)(1)) = Val(e.Row.Cells(2).Value) Then
                        If Val(filter(i)(5)) = 0 Then
                            txtmax.Enabled = False
                        End If
                        If Val(filter(i)(6)) = 0 Then
                            txtmin.Enabled = False
                        End If

                        If Val(filter(i)(7)) = 1 Then
                            cboOddlots.Visible = True
                            cboOddlots.SelectedIndex = 0
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try
            Try
            Catch ex As Exception

            End Try
        Catch ex As Exception
        End Try
        ' Runs even if the blocks above failed. No instructions, or a single one whose text is
        ' NONE in any case, hides the combo and label; two or more show them; a single other item
        ' leaves visibility unchanged.
        Try
            If cboInst.Items.Count = 0 Then
                cboInst.Visible = False
                lblSP.Visible = False
            ElseIf cboInst.Items.Count = 1 Then
                If cboInst.Items(0).ToString.ToUpper() = "NONE" Then
                    cboInst.Visible = False
                    lblSP.Visible = False
                End If
            Else
                cboInst.Visible = True
                lblSP.Visible = True
            End If
            ' An empty validity list gets a Day item with value 1, so SelectedIndex 0 has
            ' something to select.
            If cbValidity.Items.Count = 0 Then
                cbValidity.Items.Add(1, "Day")
            End If
            cbValidity.SelectedIndex = 0
            If cbValidity.Items.Count = 0 Then
                cbValidity.TabStop = False
            Else
                cbValidity.TabStop = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs DoComm on a new thread so the commission calculation does not block the caller; nothing
    ''' waits for it to finish.
    ''' </summary>
    Sub calcCom()
        If isclosed Then Exit Sub
        Dim newThread14 As New System.Threading.Thread(AddressOf DoComm)
        newThread14.Start()
    End Sub
    Sub thrdFilling()
        If isclosed Then Exit Sub
        ' Called from worker threads; off the UI thread it re-invokes itself synchronously on
        ' cbSymbols' thread, so the work below always runs on the UI thread.
        If cbSymbols.InvokeRequired Then
            Dim d As New GeneralDelegate(AddressOf thrdFilling)
            cbSymbols.Invoke(d)
        Else
            Try
                ' The ticker ID comes from the selected row's TickerId cell when readable,
                ' otherwise from SelectedTID; the editor text is overwritten at once.
                Dim sm As String = cbSymbols.UltraTextEditor1.Text
                sm = SelectedTID
                Try
                    sm = CType(cbSymbols.Selected_Row.Cells("TickerId").Value, String)
                Catch ex As Exception

                End Try
                Try
                    priceDecimal = TickerIdVsPrecision(sm)
                    ' Sets the price step to one unit of the last decimal place, e.g. precision 3
                    ' gives 0.001; a precision outside 1 to 5 leaves IncDec unchanged.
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

                Dim maxp As String
                Dim minp As String
                Try
                    maxp = DsWatchlist.DtWatchlistDs.Rows(0)(19)
                    minp = DsWatchlist.DtWatchlistDs.Rows(0)(18)
                Catch ex As Exception

                End Try
                If Not IsNothing(maxp) Then
                    If Val(maxp) > 0 Then
                    End If
                End If
                ' If the watchlist row already holds this ticker, the method returns here, so
                ' repeated calls for the same ticker skip the reload, subscription and threads
                ' below.
                If DsWatchlist.DtWatchlistDs.Rows.Count > 0 Then
                    If DsWatchlist.DtWatchlistDs.Rows(0)("ticker_id") = sm Then
                        Exit Sub
                    End If
                End If

                Try
                    Dim tid As String = sm
                    ' Loads the embedded one-line watchlist for this ticker, keeping FullyLoaded
                    ' False while LoadWL runs and setting it True afterwards.
                    With LineWatchlist2
                        .isCustomeWatchlist = True
                        .Customized = False
                        .MarketName = "OneLine"
                        .WatchlistDocked = False
                        .TickerID = tid
                        .WlLang = Lang
                        .FullyLoaded = False
                        .LoadWL(False)
                        .FullyLoaded = True
                    End With
                Catch ex As Exception

                End Try

                Try
                    ' For each matching ticker, market depth is shown first; if the combo text
                    ' matches neither symbol nor alias, focus returns to the combo and the method
                    ' exits before the table is touched. Otherwise the table is reset to one row:
                    ' columns 0 to 2 symbol, alias and description, 16 the ticker ID, 18 and 19
                    ' the limits, 20 the Arabic description.
                    Dim mm = From item In MyTickers Where item.TickerID = sm Select item

                    For Each m As Tickers In mm
                        Try
                            ShowMDP(m.SymbolAlias, m.TickerID)
                        Catch ex As Exception

                        End Try
                        Dim Sb As String = m.Symbol
                        Dim sa As String = m.SymbolAlias
                        If cbSymbols.UltraTextEditor1.Text <> Sb And cbSymbols.UltraTextEditor1.Text <> sa Then
                            cbSymbols.Focus()
                            Exit Sub
                        End If
                        DsWatchlist.DtWatchlistDs.Rows.Clear()
                        DsWatchlist.DtWatchlistDs.AddDtWatchlistDsRow(m.Symbol, m.SymbolAlias, m.Description, "", "", "", "", "", "", "", "", "", "", "", "", "", m.TickerID, "0", m.LimitUP, m.LimitDown, m.ArabicDescription, "0", "0", "0")
                        Try
                            ' A contract size other than 1 forces quantity entry, hides the value
                            ' option and shows contract size and initial margin with thousands
                            ' separators; size 1 restores the share and value controls. Errors in
                            ' this block are shown in a message box.
                            If m.ContractSize <> 1 Then
                                RDsh.Visible = False
                                RdQty.Checked = True
                                txtValue.Visible = False
                                lblContract.Visible = True
                                txtContract.Text = Format(m.ContractSize, "#,0.0####")
                                txtContract.Visible = True
                                lblinitMargin.Visible = True
                                txtMargin.Visible = True
                                txtMargin.Text = Format(Val(m.initialMargin), "#,0")
                            Else
                                RDsh.Visible = True
                                txtValue.Visible = True
                                lblContract.Visible = False
                                txtContract.Visible = False
                                lblinitMargin.Visible = False
                                txtMargin.Visible = False
                            End If
                        Catch ex As Exception
                            Dim f As String = ex.ToString
                            MsgBox(f)
                        End Try
                    Next
                Catch ex As Exception

                End Try
                Try
                    maxprice = DsWatchlist.DtWatchlistDs.Rows(0)(18)
                    minprice = DsWatchlist.DtWatchlistDs.Rows(0)(19)
                Catch ex As Exception

                End Try
                ' For Arabic, column 2 takes the Arabic description from column 20 so the same
                ' column can be displayed for either language.
                If Lang = Charting.Language.ar_JO Then
                    DsWatchlist.DtWatchlistDs.Rows(0)(2) = DsWatchlist.DtWatchlistDs.Rows(0)(20)
                End If

                CalculateValue()


                ' Commission runs on its own thread after the value is recalculated; when opened
                ' from the position tab, the price handler, value and commission run again.
                Dim newThread As New System.Threading.Thread(AddressOf DoComm)
                newThread.Start()
                If Val(maxprice) > 0 And Val(minprice) > 0 Then
                Else
                    Try
                    Catch ex As Exception

                    End Try
                End If
                If CalledFromPos = True Then
                    Try
                        If BuySell = "1" Then
                        Else
                        End If
                    Catch ex As Exception

                    End Try
                    txtPrice_ValueChanged(Nothing, Nothing)
                    CalculateValue()
                    Dim newThread2 As New System.Threading.Thread(AddressOf DoComm)
                    newThread2.Start()
                End If
                ' The fly-symbol subscription runs as a background task, so the UI thread does not
                ' wait on the connection manager.
                Task.Factory.StartNew(Sub()
                                          connect()
                                      End Sub)

                ' The ticker ID is converted to Integer and prefixed with a comma, then passed to
                ' ReloadthTickers on its own thread; a non-numeric ID throws here and is logged by
                ' the outer catch.
                Dim hh As String = "," & CType(sm, Integer)
                Dim hm As New TickersThreads
                hm.objfrmConnectionManager = Master.objfrmConnectionManager
                Dim newThread3 As New System.Threading.Thread(AddressOf hm.ReloadthTickers)
                newThread3.Start(hh)
            Catch ex As Exception
                Logger("TradeStation: thrd fill  Function   ", Now(), ex.ToString)
            End Try
        End If


    End Sub
    ''' <summary>
    ''' Fills quantity from a position only when the box is empty or zero: commas are stripped and
    ''' the sign dropped, so "-1,500" becomes 1500. DoEvents lets the leave handler's work settle
    ''' before focus moves to the price.
    ''' </summary>
    Sub CalledFromClosingPostionTab(ByVal qtyFromPos As String, ByVal CustFromPos As String)

        If isclosed Then Exit Sub
        Try
            If Val(txtqty.Text) = 0 Then
                txtqty.Text = Math.Abs(Val(qtyFromPos.Replace(",", "")))
                If Val(txtqty.Text) > 0 Then
                    txtqty_Leave(Nothing, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                    txtPrice.Focus()
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If
        Catch ex As Exception
        End Try
        Try
            ' An empty custodian skips the search; otherwise the first row whose second cell text
            ' equals it is selected and custodianFilled is set.
            If CustFromPos = "" Then Exit Try
            For i As Integer = 0 To CboCustodian.Rows.Count - 1
                If CboCustodian.Rows(i).Cells(1).Value.ToString = CustFromPos.ToString Then
                    CboCustodian.SelectedRow = CboCustodian.Rows(i)
                    custodianFilled = True
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' For an order opened from a position, a buy is priced at the offer and a sell at the bid of
    ''' watchlist row 0. The custodian, price handler, value and commission are then refreshed in
    ''' that order.
    ''' </summary>
    Sub callFromPos()

        If isclosed Then Exit Sub
        Try
            If CalledFromPos = True Then
                If BuySell = "1" Then
                    txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0)("offer")
                Else
                    txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0)("bid")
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
    ''' Removes the previous fly symbol before adding the new one, built as the trimmed, upper-cased
    ''' symb, "@" and the market for SelectedTID. It is stored in oldsymbol so the next call can
    ''' remove it.
    ''' </summary>
    Sub connect()

        If isclosed Then Exit Sub
        Try
            If oldsymbol <> "" Then
                Master.objfrmConnectionManager.RemoveFlySymbol(oldsymbol)
            End If
            Master.objfrmConnectionManager.AddFlySymbol(symb.ToUpper.Trim & "@" & TidVsMKT(SelectedTID))
            oldsymbol = symb.ToUpper.Trim & "@" & TidVsMKT(SelectedTID)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Limits that are Nothing or empty, non-numeric or zero do not overwrite columns 18 and 19.
    ''' The labels below still show max and min exactly as passed, even when blank.
    ''' </summary>
    Sub updateMaxMin(ByVal max As String, ByVal min As String)

        If isclosed Then Exit Sub
        Try
            If max = Nothing Then Exit Try
            If IsNumeric(max) Then
                If Val(max) = 0 Then Exit Try
                DsWatchlist.DtWatchlistDs.Rows(0)(18) = max
            End If
        Catch ex As Exception

        End Try

        Try
            If min = Nothing Then Exit Try
            If IsNumeric(min) Then
                If Val(min) = 0 Then Exit Try
                DsWatchlist.DtWatchlistDs.Rows(0)(19) = min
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
        Try
            lblLimitUP.Text = max
            lblLimitDown.Text = min
            lblLimitDown.TextAlign = ContentAlignment.TopRight
            lblLimitUP.TextAlign = ContentAlignment.TopLeft
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Carries one quote update from the feed thread to the UI thread as a single value, so
    ''' BeginInvoke needs only one argument.
    ''' </summary>
    Structure RowData
        Dim symbol As String
        Dim SymbolAlias As String
        Dim desc As String
        Dim pClose As String
        Dim High As String
        Dim Low As String
        Dim Bid As String
        Dim BidVol As String
        Dim Offer As String
        Dim OfferVol As String
        Dim cPrice As String
        Dim Trades As String
        Dim Percent As String
        Dim mVolume As String
        Dim mValue As String
        Dim vChange As String
        Dim TickerId As String
        Dim AvgPrice As String
        Dim Shares As String
        Dim avgCost As String
        Dim l52 As String
        Dim h52 As String
        Dim open As String
        Dim limitup As String
        Dim limitdown As String
    End Structure
    ''' <summary>
    ''' Packs the feed fields into RowData and posts them with BeginInvoke, so the caller does not
    ''' wait on a busy or closing UI thread. pClose is filled from cPrice; the incoming pClose
    ''' argument is not used.
    ''' </summary>
    Sub ProcessComingRows(ByVal Symbol As String, ByVal SymbolAlias As String, ByVal Desc As String, _
                     ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, _
                     ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, _
                     ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, _
                     ByVal vChange As String, ByVal TickerID As String, ByVal AvgPrice As String, ByVal shares As String, _
                     ByVal avgcost As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, _
                     ByVal max As String, ByVal min As String)

        If isclosed Then Exit Sub
        'newly added columns to push in Reference data event
        Dim r As RowData
        r.avgCost = avgcost
        r.AvgPrice = AvgPrice
        r.Bid = Bid
        r.BidVol = BidVol
        r.cPrice = cPrice
        r.desc = Desc
        r.High = High
        r.Low = Low
        r.mValue = mValue
        r.mVolume = mVolume
        r.Offer = Offer
        r.OfferVol = OfferVol
        r.pClose = cPrice ' This is correct mapping as close price
        r.Percent = Percent
        r.Shares = shares ' This is correct mapping as shares
        r.symbol = Symbol
        r.SymbolAlias = SymbolAlias
        r.TickerId = TickerID
        r.Trades = Trades
        r.vChange = vChange
        r.l52 = l52
        r.h52 = h52
        r.open = open
        r.limitup = max
        r.limitdown = min
        r.desc = Desc
        r.AvgPrice = AvgPrice

        Try
            Me.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), r) ' To prevent thread being blocked when form is closing OR is being closed alrady
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread through BeginInvoke, checking isclosed again because the form may have
    ''' closed after the post. It updates the list, the dataset row and the limit labels, then
    ''' invokes CalculateValue synchronously.
    ''' </summary>
    Sub ActionProcessRow(ByVal Rw As RowData)

        If isclosed Then Exit Sub

        UpdateList(Rw.pClose, Rw.BidVol, Rw.Bid, Rw.Offer, Rw.OfferVol, Rw.desc, Rw.mVolume, Rw.mValue, Rw.h52, Rw.Low, Rw.open, Rw.AvgPrice, Rw.pClose)
        UpdateDs(Rw.symbol, Rw.cPrice, Rw.Offer, Rw.Bid)
        updateMaxMin(Rw.limitup, Rw.limitdown)
        Invoke(New GeneralDelegate(AddressOf CalculateValue))

    End Sub

End Class
End Namespace
