' Refreshes an order-entry form whenever a symbol is picked in the symbol combo. It reads the
' chosen row's ticker and market, fills the validity and instruction lists from the master data
' tables, and switches the quantity, value, contract and margin controls. It also derives the
' price step from the ticker precision and rebuilds a one-row watchlist table that drives market
' depth, then starts background work. SelectedTID must be set before the format-string and
' precision lookups, and watchlist row 0 must exist before the price limits, the language swap and
' CalculateValue read it. Option Compare Text makes the = string tests below, such as "DGCX" and
' "NONE", ignore case.
Option Compare Text

Imports System.Threading

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When called off the UI thread, the method re-enters itself through Invoke, so all control
    ''' work runs on the UI thread. Invoke blocks the caller until that run finishes.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Public Async Sub thrdFilling()
        ''=============================================================
        If Me.IsClosed Then Exit Sub

        If Me.cbSymbols.InvokeRequired Then
            Me.cbSymbols.Invoke(New Definitions.GeneralDelegate(AddressOf thrdFilling))
        Else
            Try
                ' With no selected row nothing changes. strTID falls back to the editor text, and
                ' if the TickerId cell can't be read, SelectedTID keeps the previous selection's
                ' value.
                If Me.cbSymbols.Selected_Row Is Nothing Then Exit Sub
                Dim strTID As String = Me.cbSymbols.UltraTextEditor1.Text
                Try
                    strTID = Me.cbSymbols.Selected_Row.Cells("TickerId").Value.ToString
                    SelectedTID = strTID
                Catch ex As Exception

                End Try
                ' This read has no inner Try, so a missing cell lands in the outer handler and is
                ' logged.
                Dim strSym As String = Me.cbSymbols.Selected_Row.Cells("MarketSymbol").Value.ToString
                Dim intMID As Integer
                Try
                    ' Matches on trimmed upper-case symbols. intMID ends as the last match's
                    ' MarketID, or stays 0 when nothing matches.
                    Dim itemQuery = (From item In Master.MyMarkets
                                     Where item.MarketSymbol.Trim.ToUpper = strSym.Trim.ToUpper
                                     Select item)
                    For Each item As ZalriVio.Markets In itemQuery

                        intMID = item.MarketID


                        Try
                            ' DGCX markets hide value entry and force quantity mode. Other markets
                            ' restore value entry only while the contract field, left by the
                            ' previous selection, is hidden.
                            If item.MarketSymbol = "DGCX" Then
                                RDsh.Visible = False
                                Me.txtValue.Visible = False
                                RdQty.Checked = True
                            Else
                                If Not Me.txtContract.Visible Then
                                    RDsh.Visible = True
                                    Me.txtValue.Visible = True
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                Catch ex As Exception

                End Try


                Try
                    ' On any lookup failure the quantity format falls back to "#,#".
                    QtyDecimalsFormatString = Master.GetQtyDecimalFormatString(SelectedTID)
                Catch ex As Exception
                    QtyDecimalsFormatString = "#,#"
                End Try
                Me.cbValidity.Clear()
                Try

                    Me.cbValidity.Items.Clear()
                    Dim marketID As String = intMID
                    ' Column 0 of the expiry table is compared numerically with Val against the
                    ' market id, and column 2 becomes the item text.
                    For col As Integer = 0 To Master.ObjDsAll.DtExp.Rows.Count - 1
                        If Val(Master.ObjDsAll.DtExp.Rows(col)(0)) = Val(intMID) Then
                            Me.cbValidity.Items.Add(Master.ObjDsAll.DtExp.Rows(col)(2))
                        End If
                    Next
                Catch ex As Exception

                End Try

                Try
                    Me.cboInst.Items.Clear()
                    ' Instruction rows for this market are deduplicated on column 1 (item value),
                    ' with column 2 as display text. Two rows with value 5 yield a single item.
                    For Each row As DataRow In Master.ObjDsAll.DtMarketInstruction.Rows
                        If Val(row(0)) = Val(intMID) Then

                            Dim blnAdd As Boolean = True
                            For col As Integer = 0 To Me.cboInst.Items.Count - 1
                                If row(1) = Me.cboInst.Items(col).DataValue Then
                                    blnAdd = False
                                    Exit For
                                End If
                            Next
                            If blnAdd = True Then
                                Me.cboInst.Items.Add(row(1), row(2))
                            End If

                        End If

                    Next
                    ' Throws when no instructions matched; the catch swallows it, and nothing else
                    ' in this block is skipped.
                    Me.cboInst.SelectedIndex = 0

                Catch ex As Exception

                End Try

                Try
                    ' Both limits and the odd-lot list are reset first, so settings from the
                    ' previous symbol don't carry over.
                    txtmax.Enabled = True
                    txtmin.Enabled = True
                    cboOddlots.Visible = False
                    Dim row() As DataRow = Master.ObjDsAll.DtMarktOrderOption.Select("Market_Id = " & intMID)
                    For col As Integer = 0 To row.Length - 1
                        ' Only option rows whose column 1 equals the selected row's third cell
                        ' apply. A zero in column 5 or 6 disables max or min, and a 1 in column 7
                        ' shows odd lots.
                        If Val(row(col)(1)) = Val(Me.cbSymbols.Selected_Row.Cells.Item(2).Value) Then
                            If Val(row(col)(5)) = 0 Then txtmax.Enabled = False

                            If Val(row(col)(6)) = 0 Then txtmin.Enabled = False

                            If Val(row(col)(7)) = 1 Then
                                cboOddlots.Visible = True
                                cboOddlots.SelectedIndex = 0
                            End If
                        End If
                    Next

                Catch ex As Exception
                End Try

                ' Default precision 2, so a ticker not found in MyTickers gives a step of 0.01.
                Dim QTDec As Integer = 2


                Try
                    ' No items hides the list and its label. A single item is hidden only when it
                    ' reads NONE, and two or more are always shown.
                    If Me.cboInst.Items.Count = 0 Then
                        Me.cboInst.Visible = False
                        Me.lblSP.Visible = False
                    ElseIf Me.cboInst.Items.Count = 1 Then
                        ' A single entry named NONE hides the list; any other single entry shows it.
                        If Me.cboInst.Items(0).ToString.ToUpper = "NONE" Then
                            Me.cboInst.Visible = False
                            Me.lblSP.Visible = False
                        Else
                            Me.cboInst.Visible = True
                            Me.lblSP.Visible = True
                        End If
                    Else
                        Me.cboInst.Visible = True
                        Me.lblSP.Visible = True
                    End If

                    ' Guarantees at least one entry, a "Day" item with value 1, so SelectedIndex 0
                    ' is valid.
                    If cbValidity.Items.Count = 0 Then cbValidity.Items.Add(1, "Day")
                    Me.cbValidity.SelectedIndex = 0

                    Try
                        ' Only for new orders: security type 16 preselects the "good till cancel"
                        ' entry when present, otherwise index 0 stays.
                        If Not Me.isModifying Then
                            Dim itm = (From r In Master.MyTickers
                                       Where r.TickerID = SelectedTID).FirstOrDefault

                            If Not IsNothing(itm) Then
                                Dim indx As Integer = 0

                                Dim tidGtc As Integer = itm.SecurityID

                                If tidGtc = 16 Then
                                    For col As Integer = 0 To cbValidity.Items.Count - 1
                                        If Trim(cbValidity.Items.Item(col).ToString.ToLower) = "good till cancel" Then
                                            indx = col
                                            Exit For
                                        End If
                                    Next
                                    cbValidity.SelectedIndex = indx
                                End If
                            End If
                        End If
                    Catch ex As Exception
                    End Try


                Catch ex As Exception

                End Try

                Try
                    Dim itemPre = (From item In Master.MyTickers
                                   Where item.TickerID = SelectedTID).FirstOrDefault

                    If Not itemPre Is Nothing Then
                        QTDec = itemPre.Prescion
                    End If
                    ' Precision maps to the price step, e.g. 3 gives 0.001. A value outside 0–6
                    ' leaves IncDec as it was.
                    Select Case QTDec
                        Case 0
                            IncDec = 1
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
                        Case 6
                            IncDec = 0.000001
                    End Select
                Catch ex As Exception

                End Try
                Dim ma As String
                Dim ga As String
                Try
                    ' Integer 0 converts to the string "0". These later blank price-limit cells
                    ' when the limits are unusable.
                    ma = 0
                    ga = 0
                Catch ex As Exception

                End Try

                ''====================super fast mdp=================
                If DsWatchlist.DtWatchlistDs.Rows.Count > 0 Then
                    ' If the watchlist already holds this ticker, the method returns here,
                    ' skipping depth reconnection, limit handling, DoComm and the background
                    ' tasks.
                    If DsWatchlist.DtWatchlistDs.Rows(0)("ticker_id") = strTID Then
                        Exit Sub
                    End If
                End If
                Try
                    ' Compares the ticker id numerically, since strTID is a string.
                    Dim itm = (From item In Master.MyTickers
                               Where item.TickerID = Val(strTID)
                               Select item)
                    For Each ticker As ZalriVio.Tickers In itm

                        Try
                            ShowMDP(ticker.SymbolAlias, ticker.TickerID)

                            ' Security types 6 and 8 with a positive underlying ticker id and an
                            ' underlying symbol get the underlying depth tab. Everything else
                            ' closes the second depth view and hides that tab.
                            If (ticker.SecurityID = 6 Or ticker.SecurityID = 8) And Not ticker.UnderlyingTickerId Is Nothing And Val(ticker.UnderlyingTickerId) > 0 And
                               Not ticker.UnderlyingSymbol Is Nothing Then
                                Me.UltraTabControl1.Tabs("UlvlMBP").Visible = True
                                ConnectUnderlyingMBP(ticker.UnderlyingTickerId, ticker.UnderlyingSymbol)
                            Else
                                Try
                                    Me.SuperMDP2.Closeme()
                                    Me.UltraTabControl1.Tabs("UlvlMBP").Visible = False
                                Catch ex As Exception

                                End Try
                            End If
                        Catch ex As Exception

                        End Try

                        Dim symbol As String = ticker.Symbol
                        Dim symbolAl As String = ticker.SymbolAlias

                        ' The editor text must equal the symbol or its alias. Otherwise focus
                        ' returns to the combo and the method exits before the watchlist is
                        ' rebuilt, so row 0 keeps the old ticker.
                        If Not Me.cbSymbols.UltraTextEditor1.Text = symbol And Not Me.cbSymbols.UltraTextEditor1.Text = symbolAl Then
                            Me.cbSymbols.Focus()
                            Exit Sub
                        End If
                        DsWatchlist.DtWatchlistDs.Rows.Clear()

                        ' Column positions matter later: 2 is description, 16 ticker id, 18 the
                        ' LimitUP argument, 19 the LimitDown argument, 20 the Arabic description.
                        DsWatchlist.DtWatchlistDs.AddDtWatchlistDsRow(ticker.Symbol, ticker.SymbolAlias,
                                                                       ticker.Description, "", "", "",
                                                                       "", "", "", "", "", "", "",
                                                                       "", "", "", ticker.TickerID,
                                                                       "0", ticker.LimitUP, ticker.LimitDown, ticker.ArabicDescription, "0", "0", "0")

                        Try
                            ' A contract size other than 1 switches to contract mode with margin
                            ' shown. For example, size 1000 formats as "1,000.0", and a margin of
                            ' "12500.7" shows as "12,501".
                            If Not ticker.ContractSize = 1 Then
                                RDsh.Visible = False
                                RdQty.Checked = True
                                Me.txtValue.Visible = False
                                lblContract.Visible = True
                                Me.txtContract.Visible = True
                                Me.txtContract.Text = Format(ticker.ContractSize, "#,0.0####")
                                lblinitMargin.Visible = True
                                lblContractSize.Visible = True
                                lblMarginValue.Visible = True
                                Me.txtMargin.Visible = True
                                Me.txtMargin.Text = Format(Val(ticker.initialMargin), "#,0")

                            Else
                                ' Size 1 restores value entry and hides every contract and margin
                                ' control.
                                RDsh.Visible = True
                                Me.txtValue.Visible = True
                                lblContract.Visible = False
                                Me.txtContract.Visible = False

                                lblinitMargin.Visible = False
                                Me.txtMargin.Visible = False
                                lblContractSize.Visible = False
                                lblMarginValue.Visible = False
                            End If
                        Catch ex As Exception

                        End Try

                    Next
                Catch ex As Exception

                End Try

                Try
                    ' maxprice takes column 19 and minprice column 18 of the row built above. If
                    ' the row is missing, both keep their earlier values.
                    maxprice = DsWatchlist.DtWatchlistDs.Rows(0)(19).ToString
                    minprice = DsWatchlist.DtWatchlistDs.Rows(0)(18).ToString
                Catch ex As Exception

                End Try
                ' For language 1, the description column is replaced by the Arabic description.
                ' Without a row 0 this throws into the outer handler.
                If Lang = 1 Then
                    DsWatchlist.DtWatchlistDs.Rows(0)(2) = DsWatchlist.DtWatchlistDs.Rows(0)(20)
                End If
                CalculateValue()

                Dim oThread As Thread
                ' DoComm runs on its own thread and is not joined; a second thread starts below
                ' when called from positions.
                oThread = New Thread(AddressOf DoComm)
                oThread.Start()
                ''====================super fast mdp=================
                If TidVsMKT.ContainsKey(strTID) Then UltraGrid1.Rows.Item(0).Cells(24).Value = TidVsMKT(strTID)

                ' If either limit is not positive, grid cells 18 and 19 get "0".
                If Val(maxprice) > 0 And Val(minprice) > 0 Then
                Else
                    Try
                        UltraGrid1.Rows.Item(0).Cells(18).Value = ga
                        UltraGrid1.Rows.Item(0).Cells(19).Value = ma
                    Catch ex As Exception

                    End Try
                End If
                If CalledFromPos Then
                    ' Opened from positions: price-dependent values are recomputed and DoComm runs
                    ' again.
                    txtPrice_ValueChanged(Nothing, Nothing)
                    Me.CalculateValue()
                    Dim ooThread As Thread
                    ooThread = New Thread(AddressOf DoComm)
                    ooThread.Start()
                End If
                Dim exch As String = "," & CInt(strTID)
                ' Both tasks run without being awaited, so their exceptions never reach this Try.
                Task.Run(Sub() Update_Exchange_Security_Data_Async(strTID))
                Task.Run(Sub() SetDataBasedOnState())
            Catch ex As Exception
                ' Any failure not swallowed by an inner Try is logged with the time and exception
                ' text.
                Master.Logger("TradeStation: thrd fill  Function   ", Now(), ex.ToString)
            End Try
        End If
        ''=============================================================

    End Sub

End Class

End Namespace
