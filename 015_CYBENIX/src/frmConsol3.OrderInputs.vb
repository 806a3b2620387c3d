' Order-entry logic for the console form: it keeps the order's value, quantity and cost boxes
' consistent with each other, refreshes the single watchlist row from live quotes, restricts what
' can be typed into the entry boxes, and supports confirming and showing orders. The first row of
' DsWatchlist.DtWatchlistDs is shared state: UpdateList rewrites it on each tick, and
' CalculateValue and the price-box shortcuts read market prices from it. BuySell, with "1" for
' buying and "-1" for selling, picks the price column and the sign of the cost. Most handlers
' return at once when isclosed is set, and most failures are caught and either logged or ignored,
' so the form keeps running.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Infragistics.Documents.Excel
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinToolbars
Imports ModulusFE.StockChartX
Imports Newtonsoft.Json
Imports WindowsProgressRingSample

Imports ZalriVio.ZAGDB
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports MeldeTo
Imports Smh4FromC.Client
Imports System.Windows.Forms.DataVisualization.Charting
Imports ZalriVio

Imports System.Security.Permissions
Imports CYBENIX.Definitions

Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in one of two directions. When RdQty is checked it derives value and cost from the
    ''' quantity; otherwise it derives the quantity from the typed value. The price is taken from
    ''' the watchlist when the market option is on, and from txtPrice otherwise.
    ''' </summary>
    Public Sub CalculateValue()
        If isclosed Then Exit Sub
        Dim newx, myprice As Double
        Dim myMarginP As String
        Dim cSize As Double
        Dim foundSecurityId As Integer
        Try
            If isLoading Then Exit Sub
            If isclosed Then Exit Sub
            ' A call from a worker thread is marshalled onto the UI thread and re-enters this
            ' method there, so the controls are only touched on the thread that owns them.
            If txtqty.InvokeRequired Then
                txtqty.Invoke(New Definitions.GeneralDelegate(AddressOf CalculateValue))
            Else
                ' Serializes overlapping recalculations so that two calls cannot interleave their
                ' writes to the text boxes.
                SyncLock txtPrice
                    Try
                        If chkMarketValue.Checked Then
                            If DsWatchlist.DtWatchlistDs.Rows.Count = 0 Then Exit Sub
                            ' A BuySell value other than "1" or "-1" leaves myprice at 0.
                            If BuySell = "1" Then
                                myprice = Val(StripCommas(DsWatchlist.DtWatchlistDs.Rows(0).Item(8)))
                            End If
                            If BuySell = "-1" Then
                                myprice = Val(StripCommas(DsWatchlist.DtWatchlistDs.Rows(0).Item(6)))
                            End If
                        Else
                            ' A zero or non-numeric limit price stops the calculation, so the
                            ' value path never divides by zero here.
                            If Val(StripCommas(txtPrice.Text)) = 0 Then Exit Sub
                            myprice = Val(StripCommas(txtPrice.Text))

                        End If

                        Try
                            ' If the ticker is not found or the lookup throws, the margin stays
                            ' Nothing and the size and security ID stay 0. The margin step below
                            ' then throws into its Catch, which clears lblcost.
                            Dim ticker As ZalriVio.Tickers = DataManager.GetTickerFromMainList(SelectedTID)

                            If Not IsNothing(ticker) Then
                                myMarginP = ticker.initialMargin
                                cSize = Val(ticker.ContractSize)
                                foundSecurityId = ticker.SecurityID
                            End If
                        Catch ex As Exception

                        End Try

                        If RdQty.Checked Then
                            newx = Val(StripCommas(txtqty.Text))
                            ' Example: price 12.5 and quantity 100 give "1,250".
                            txtValue.Text = Format(myprice * newx, "#,0.####")
                            Try
                                ' Security ID 3 takes its cost from OrderCostForBond rather than
                                ' computing it. The label is refreshed only while CountCommCalled
                                ' has not fallen below the count recorded at the last refresh.
                                If foundSecurityId = 3 Then
                                    If CountCommCalled < OldCountCommCalled Then
                                    Else
                                        lblcost.Text = Format(Val(OrderCostForBond), "###,###,###,##0.0###")
                                        OldCountCommCalled = CountCommCalled
                                    End If
                                Else
                                    ' With no margin the cost is the signed notional plus
                                    ' commission. Example: quantity 100, price 12.5, size 1 and
                                    ' commission 10 give 1,260 for a buy and -1,240 for a sell.
                                    If Val(myMarginP.Replace(",", "")) = 0 Then
                                        lblcost.Text = Format(Val(BuySell) * (newx * myprice * cSize) + Val(lblCom.Text.Replace(",", "")), "###,###,###,##0.0###")
                                    Else
                                        ' With a margin the cost is margin × quantity +
                                        ' commission. When IsClose reports that the order closes a
                                        ' position for this user, sub-account and custodian, the
                                        ' margin part is negated. Example: margin 50, quantity 10
                                        ' and commission 5 give 505, or -495 when closing.
                                        If Not IsClose(SelectedTID, txtUName.Text, cbosub.Value, CboCustodian.Value) Then
                                            lblcost.Text = Format(Val(myMarginP.Replace(",", "")) * newx + Val(lblCom.Text.Replace(",", "")), "###,###,###,##0.0###")
                                        Else
                                            lblcost.Text = Format((Val(myMarginP.Replace(",", "")) * newx * -1) + Val(lblCom.Text.Replace(",", "")), "###,###,###,##0.0###")
                                        End If
                                    End If
                                End If
                            Catch ex As Exception
                                lblcost.Text = ""
                            End Try

                        Else
                            ' In value mode, security ID 3 never assigns newx, so the quantity box
                            ' is written as 0.
                            If foundSecurityId = 3 Then
                                If CountCommCalled < OldCountCommCalled Then
                                Else
                                    lblcost.Text = Format(Val(OrderCostForBond), "###,###,###,##0.0###")
                                    OldCountCommCalled = CountCommCalled
                                End If
                            Else
                                ' Without a commission the quantity is value ÷ price, with no
                                ' rounding, and lblcost is left unchanged.
                                If Val(lblCom.Text) = 0 Then
                                    newx = Val(StripCommas(txtValue.Text)) / myprice
                                Else
                                    Dim rd As Integer = GetQtyDecimal(SelectedTID)
                                    Dim rdx As Long = 0
                                    Try
                                        ' If DecimalsToRound throws, rdx stays 0.
                                        rdx = DecimalsToRound(rd)
                                    Catch ex As Exception

                                    End Try

                                    If BuySell = "1" Then
                                        ' The commission is taken out of the value first, and the
                                        ' quantity is then rounded down to the allowed decimals.
                                        ' Example: value 1,000, commission 10, price 7 and rdx 100
                                        ' give floor(990 ÷ 7 × 100) ÷ 100 = 141.42, for a cost of
                                        ' 999.94.
                                        newx = Math.Floor(Val((Val(StripCommas(txtValue.Text)) - (Val(lblCom.Text.Replace(",", ""))))) / myprice * rdx) / rdx
                                        lblcost.Text = Format(Val((myprice * newx + Val(lblCom.Text.Replace(",", "")))), "###,###,###,##0.0###")
                                    Else
                                        newx = Math.Floor(((Val(StripCommas(txtValue.Text)) - (Val(lblCom.Text.Replace(",", "")))) / myprice) * rdx) / rdx
                                        lblcost.Text = Format(Val(-1 * (myprice * newx) + Val(lblCom.Text.Replace(",", ""))), "#,##0.0###")
                                    End If
                                End If
                                ' Any negative quantity, such as -0.3, is reset to 0.
                                If newx < 0 Then newx = 0
                            End If


                            ' Decimal's ToString keeps ordinary digits rather than the exponent
                            ' form a Double can print.
                            txtqty.Text = CDec(newx).ToString
                        End If


                    Catch ex As Exception
                        Logger("Consol3: Calculate Values Function   ", Now, ex.ToString)
                    End Try

                End SyncLock
            End If


        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Val turns the bid and offer into numbers, so a non-numeric string counts as 0. The spread
    ''' values are kept only in locals.
    ''' </summary>
    Public Sub UpdateDs(ByVal TickerId As String, ByVal Price As String, ByVal offer As String, ByVal bid As String)
        If isclosed Then Exit Sub

        Try
            Dim spread, tspread As Double
            Dim bidx, offerX As Double
            bidx = Val(bid)
            offerX = Val(offer)
            spread = bidx - offerX
            tspread = spread * 0.1

        Catch ex As Exception
            Logger("Consol: Update Data Set  Function   ", Now, ex.Message)
        End Try
    End Sub
    Dim xg, xh As Boolean
    ''' <summary>
    ''' Receives a quote as display strings and writes it into the one watchlist row.
    ''' </summary>
    Public Sub UpdateList(ByVal cprice As String, ByVal bidvol As String, ByVal bid As String, ByVal offer As String, ByVal offervol As String, ByVal desc As String)
        If isclosed Then Exit Sub
        Try
            xg = True
            If Me.DsWatchlist.DtWatchlistDs.Rows.Count = 0 Then Exit Sub
            With Me.DsWatchlist.DtWatchlistDs
                ' The row still holds the previous tick here, so each test compares old with new,
                ' and all writes come after. A rising value colours the whole column light green,
                ' a falling one pink, and an equal one leaves the colour as it was. Values are
                ' compared as numbers.
                If Val(StripCommas(.Rows(0).Item("cPrice"))) < Val(StripCommas(cprice)) Then
                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.BackColor = Color.LightGreen
                ElseIf Val(StripCommas(.Rows(0).Item("cPrice"))) > Val(StripCommas(cprice)) Then
                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                End If
                If Val(StripCommas(.Rows(0).Item("BidVol"))) < Val(StripCommas(bidvol)) Then
                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(7).CellAppearance.BackColor = Color.LightGreen
                ElseIf Val(StripCommas(.Rows(0).Item("BidVol"))) > Val(StripCommas(bidvol)) Then
                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(7).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                End If
                If Val(StripCommas(.Rows(0).Item("Bid"))) < Val(StripCommas(bid)) Then
                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.BackColor = Color.LightGreen
                ElseIf Val(StripCommas(.Rows(0).Item("Bid"))) > Val(StripCommas(bid)) Then
                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                End If
                If Val(StripCommas(.Rows(0).Item("Offer"))) < Val(StripCommas(offer)) Then
                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.BackColor = Color.LightGreen
                ElseIf Val(StripCommas(.Rows(0).Item("Offer"))) > Val(StripCommas(offer)) Then
                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                End If
                If Val(StripCommas(.Rows(0).Item("OfferVol"))) < Val(StripCommas(offervol)) Then
                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(9).CellAppearance.BackColor = Color.LightGreen
                ElseIf Val(StripCommas(.Rows(0).Item("OfferVol"))) > Val(StripCommas(offervol)) Then
                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(9).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                End If

                .Rows(0).Item("cPrice") = cprice
                .Rows(0).Item("BidVol") = bidvol
                Dim tmpval As String
                tmpval = bid.Replace(",", "")
                ' A bid equal to 99999 after comma removal is shown as "MKT", and so is any
                ' negative offer. All other values are stored exactly as they were received.
                If Val(tmpval) = 99999 Then
                    .Rows(0).Item("bid") = "MKT"
                Else
                    .Rows(0).Item("bid") = bid
                End If
                tmpval = offer.Replace(",", "")
                If Val(tmpval) < 0 Then
                    .Rows(0).Item("Offer") = "MKT"
                Else
                    .Rows(0).Item("Offer") = offer
                End If
                .Rows(0).Item("Offervol") = offervol
            End With
            ' This block runs once, until xh is set. An exit while isModifying is set leaves xh
            ' False, so the block runs again on the next tick.
            If Not xh Then
                If isModifying Then Exit Sub
                Try
                    If BuySell = "1" Then

                    Else

                    End If
                Catch ex As Exception

                End Try
                xh = True
            End If
4:
        Catch ex As Exception
            Logger("Consol: Update List  Function   ", Now, ex.Message & "|" & ex.StackTrace)
        End Try
    End Sub

    Private Sub bkFillWatchlist_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bkFillWatchlist.DoWork
        If isclosed Then
            Exit Sub
        End If

        ' Called on the background worker's thread, so thrdFilling runs off the UI thread.
        thrdFilling()
    End Sub

    Private Sub BKUserFill_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BKUserFill.DoWork
        If isclosed Then
            Exit Sub
        End If

        Try
            ' The worker hands the whole body to the UI thread and waits there, because the body
            ' reads text boxes and rebinds the Holding grid.
            If Me.InvokeRequired Then
                Me.Invoke(New System.Windows.Forms.MethodInvoker(Sub() BKUserFill_DoWork(sender, e)))
                Exit Sub
            End If
            ' Timer1 stays disabled even when one of the early exits below is taken.
            Timer1.Enabled = False


            ' The refill is skipped when the user is unchanged since the last fill, and also when
            ' the user box is not numeric.
            If lastUser = txtUName.Text Then
                Exit Sub
            End If


            If Not IsNumeric(txtUName.Text) Then
                Exit Sub
            End If
            ' The user's name is fetched on a separate thread while the cash and portfolio tables
            ' are cleared.
            Dim tUser As New Thread(AddressOf get_User_Name)
            tUser.Start()

            CashDT.Clear()
            PortfolioDT.Clear()

            SyncLock Holding
                Me.Holding.DataSource = PortfolioDT
                Me.Holding.DataBind()
            End SyncLock

            ' Recording the user last means a failed refill is retried the next time the worker
            ' runs.
            lastUser = txtUName.Text
        Catch ex As Exception
            Logger("Consol: User fill  Function   ", Now, ex.Message)
        End Try

    End Sub

    Private Sub txtqty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqty.Enter
        If isclosed Then Exit Sub
        ' Shows the bare number for editing. Example: "1,250.5" becomes "1250.5".
        sender.text = Val(StripCommas(sender.text))
        txtqty.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub

    ''' <summary>
    ''' Shared by the quantity box and the market checkbox. M or L, in either case, toggles the
    ''' market option. Turning it off moves focus to the price box.
    ''' </summary>
    Private Sub txtqty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkMarketValue.KeyPress, txtqty.KeyPress
        If isclosed Then Exit Sub
        Dim keyascii As Integer = Asc(e.KeyChar)
        If keyascii = 8 Then Exit Sub
        If keyascii = 77 Or keyascii = 109 Then
            If chkMarketValue.Checked Then
                chkMarketValue.Checked = False
                txtPrice.Focus()
            Else
                chkMarketValue.Checked = True
            End If

        End If
        If keyascii = 108 Or keyascii = 76 Then
            If chkMarketValue.Checked Then
                chkMarketValue.Checked = False
                txtPrice.Focus()
            Else
                chkMarketValue.Checked = True
            End If
        End If

        If e.KeyChar = Keys.Down.ToString Then
            RDsh.Checked = True
            txtValue.Focus()
        End If
        ' Every key other than a digit, a dot or backspace is rejected, so the M and L shortcuts
        ' are never typed into the box.
        If Chr(keyascii) <> "." Then
            If UCase(Chr(keyascii)) > "9" Or UCase(Chr(keyascii)) < "0" Then
                e.Handled = True
            End If
        End If

        ' A second dot is rejected. If the text so far evaluates to zero, for example a lone ".",
        ' it is replaced with "0." and the caret is moved to the end.
        If InStr(1, txtqty.Text, ".") > 0 And Chr(keyascii) = "." Then
            If Val(txtqty.Text) <> 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtqty.Text = "0."
                txtqty.Select(txtqty.Text.Length(), 0)
            End If
        End If

    End Sub

    Private Sub txtqty_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If isclosed Then Exit Sub
        ' Every change to the quantity triggers a full recalculation.
        CalculateValue()
    End Sub

    Private Sub cboOddlots_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboOddlots.KeyPress
        If isclosed Then Exit Sub
        ' Blocks typing so that the value can only be chosen from the list.
        e.Handled = True
    End Sub
    Private Sub cbValidity_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbValidity.ValueChanged
        If isclosed Then Exit Sub
        ' The match is case-insensitive and looks for the phrase anywhere in the text, so the days
        ' list and the time label each appear only for their own validity type.
        If InStr(cbValidity.Text, "Good Till Date", Microsoft.VisualBasic.CompareMethod.Text) > 0 Then
            cboDays.Visible = True
        Else
            cboDays.Visible = False
        End If
        If InStr(cbValidity.Text, "Good Till Time", Microsoft.VisualBasic.CompareMethod.Text) > 0 Then
            Me.lblTime.Visible = True
        Else
            Me.lblTime.Visible = False
        End If
    End Sub
    Private Sub txtPrice_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.Enter
        If isclosed Then Exit Sub
        ' Selecting all lets a new price replace the old one in a single entry.
        If txtPrice.Text.Length > 0 Then txtPrice.SelectAll()
        Me.txtPrice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrice.ImeMode = System.Windows.Forms.ImeMode.On
        Dim LangLists() As String = {"English", "US"}
        Dim found As Boolean = False
        ' Each installed layout is searched for "English" first and then for "US". The first match
        ' becomes the current input language, and if nothing matches the language is left
        ' unchanged.
        For i = 0 To LangLists.Length - 1
            For Each CurLang As System.Windows.Forms.InputLanguage _
                In System.Windows.Forms.InputLanguage.InstalledInputLanguages
                If CurLang.LayoutName.IndexOf(LangLists(i)) >= 0 Then
                    System.Windows.Forms.InputLanguage.CurrentInputLanguage = CurLang
                    found = True
                    Exit For
                End If
            Next CurLang
            If found Then Exit For
        Next i
    End Sub
    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        If isclosed Then Exit Sub
        Dim keyascii As Integer = Asc(e.KeyChar)
        If keyascii = 8 Then Exit Sub
        ' M or L, in either case, toggles the market option but leaves focus in the price box.
        If keyascii = 77 Or keyascii = 109 Then
            If chkMarketValue.Checked Then
                chkMarketValue.Checked = False
            Else
                chkMarketValue.Checked = True
            End If
        End If
        If keyascii = 108 Or keyascii = 76 Then
            If chkMarketValue.Checked Then
                chkMarketValue.Checked = False
            Else
                chkMarketValue.Checked = True
            End If

        End If
        ' U or D, in either case, fills the price from column 18 or column 19 of the watchlist row
        ' and switches off the market option. The letter itself is then rejected by the digit
        ' filter below.
        If (keyascii = 85 Or keyascii = 117) And DsWatchlist.DtWatchlistDs.Rows.Count > 0 Then
            chkMarketValue.Checked = False
            txtPrice.Enabled = True
            txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(18)
            txtPrice.SelectAll()
        End If
        If (keyascii = 68 Or keyascii = 100) And DsWatchlist.DtWatchlistDs.Rows.Count > 0 Then
            chkMarketValue.Checked = False
            txtPrice.Enabled = True
            txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(19)
            txtPrice.SelectAll()
        End If

        If Chr(keyascii) <> "." Then
            If UCase(Chr(keyascii)) > "9" Or UCase(Chr(keyascii)) < "0" Then
                e.Handled = True
            End If
        End If

        If InStr(1, txtPrice.Text, ".") > 0 And Chr(keyascii) = "." Then
            If Val(txtPrice.Text) <> 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtPrice.Text = "0."
                txtPrice.Select(txtPrice.Text.Length(), 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles GotFocus for txtmax and txtValue despite its name. Selecting all lets typing replace
    ''' the whole value.
    ''' </summary>
    Private Sub txtqty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmax.GotFocus, txtValue.GotFocus
        If isclosed Then Exit Sub
        If sender.Text.Length > 0 Then
            sender.SelectAll()
        End If
    End Sub

    Private Sub txtValue_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        If isclosed Then Exit Sub
        ' Shift+Tab jumps back to the symbol editor instead of moving to the previous control.
        If e.Shift Then
            If e.KeyCode.Equals(Keys.Tab) Then
                cbSymbols.UltraTextEditor1.Focus()
                e.Handled = True
            End If
        End If

    End Sub
    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        If isclosed Then Exit Sub
        Dim keyascii As Integer = Asc(e.KeyChar)
        If keyascii = 8 Then Exit Sub
        ' The first dot is accepted and any later dot is rejected. Unlike the quantity and price
        ' boxes, there is no "0." rewrite here.
        If keyascii = 46 Then
            If InStr(txtValue.Text, ".", Microsoft.VisualBasic.CompareMethod.Text) > 0 Then
                e.Handled = True
            Else
                Exit Sub
            End If
        End If
        If UCase(Chr(keyascii)) > "9" Or UCase(Chr(keyascii)) < "0" Then
            e.Handled = True
        End If
    End Sub

    Private Sub cboInst_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboInst.KeyPress, cboOddlots.KeyPress, cbValidity.KeyPress, cboOrders.KeyPress
        If isclosed Then Exit Sub
        ' Shares cboOddlots with the handler above; either one alone blocks typing in every combo
        ' listed.
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Shows a modal confirmation with the order details and returns the user's choice. It returns
    ''' DialogResult.None when the form is closed or the dialog fails, so callers should act only on
    ''' an explicit result.
    ''' </summary>
    Private Function ConfirmOrder(ByVal buysellx As String, ByVal qtyx As String, ByVal symbolx As String, ByVal pricex As String,
                                  ByVal id As String, ByVal uname As String) As System.Windows.Forms.DialogResult
        If isclosed Then Exit Function
        Try
            Using obj As New ConfirmOrder

                obj.buysell.Text = buysellx
                ' Commas are stripped before display. Example: "1,500" is shown as "1500".
                obj.shares.Text = Val(qtyx.Replace(",", "")).ToString
                obj.symbol.Text = symbolx
                obj.Price.Text = pricex
                obj.TopMost = True
                ' Lang 0 ends the name line with "?", and any other language ends it with the
                ' Arabic question mark.
                If Lang = 0 Then
                    obj.lblname.Text = uname & " - " & id & " ? ".Replace(vbLf, "")
                Else
                    obj.lblname.Text = uname & " - " & id & " ؟ ".Replace(vbLf, "")
                End If
                Return obj.ShowDialog()
            End Using
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Stores the server's new-order token. Only the text between the first and second "=" is kept,
    ''' so "token=abc" becomes "abc". A reply with no "=" is stored whole, and a Nothing reply
    ''' leaves Token as Nothing.
    ''' </summary>
    Public Sub getToken()
        Token = GetSKPage(ServerPath & "/api/newordertoken.php", False, "", 0, "", "", "", 7000, False, False)
        If Not IsNothing(Token) Then
            Dim arrstr() As String
            arrstr = Token.Split("=")
            If arrstr.Length > 1 Then
                Token = arrstr(1)
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' Replaces any open popup with a new one for the given id and pins it just below this form.
    ''' </summary>
    Public Sub popupOrder(id As String)
        Try
            If popupopen And Not IsNothing(frmpop) Then frmpop.Close()
            frmpop = New frmManagePOPUP(id) With {
                .calledFromConsole = True
            }
            frmpop.HidePanel()
            frmpop.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            ' Places the popup at this form's left edge and bottom edge, 4 pixels narrower and 40
            ' pixels high, in this form's colours.
            frmpop.Location = New System.Drawing.Point(Me.Location.X, Me.Location.Y + Me.Size.Height)
            frmpop.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
            frmpop.TopMost = True
            frmpop.iGrid1.DisplayLayout.Appearance.BackColor = Me.BackColor
            frmpop.iGrid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Me.BackColor
            frmpop.Size = New System.Drawing.Size(Me.Width - 4, 40)
            frmpop.Panel1.BackColor = Me.BackColor
            frmpop.Show()
            ' Set only after Show succeeds; any error is swallowed and leaves the flag as it was.
            popupopen = True
        Catch ex As Exception
        End Try

    End Sub
End Class
End Namespace
