' Order-entry input handling for the trading form. Quote updates for the selected ticker are
' posted to the UI thread and written into row 0 of the watchlist table, which CalculateValue and
' the price shortcut keys then read. The Holding grid is scanned to show available shares and to
' decide whether an order closes a position, and that decision changes the margin-based cost. Most
' handlers return at once when isclosed is set, and the string BuySell ("1" or "-1") selects the
' price column and the cost sign. Option Compare Text makes the string comparisons below,
' including the "0" to "9" key checks, text-based rather than binary.
Option Compare Text
Imports System.Drawing.Drawing2D
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

    Private Sub WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String _
    , ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)

        If isclosed = True Then Return
        Try
            ' Val compares both IDs as numbers, so a SelectedTID of "0042" matches TickerID 42; a
            ' non-numeric SelectedTID reads as 0.
            If Val(SelectedTID) <> Val(TickerID) Then
                Return
            End If
        Catch ex As Exception

        End Try
        Try
            ' UpdateList is posted to the form's thread, so the quote handler returns without waiting
            ' for it.
            Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub() UpdateList(cPrice, BidVol, Bid, Offer, OfferVol, strDesc, mVolume, mValue, High, Low, open, AvgPrice, pClose)))

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Finds the Holding row that matches the sub-user, ticker and custodian. On the "-1" side it
    ''' copies that row's Qty, commas included, into lblAvialableShares; if no row matches, the
    ''' label keeps its old text.
    ''' </summary>
    Public Sub GetAvilableShares(ByVal Tid As String, ByVal UserID As String, ByVal SubId As String, ByVal Custodian As String)
        Dim isfound As Boolean = False


        ' A missing or empty custodian becomes "0", but only a missing SubId becomes "0"; an empty
        ' SubId stays empty and must match an empty subuserid cell.
        If IsNothing(Custodian) Then Custodian = "0"
        If Custodian = "" Then Custodian = "0"
        If IsNothing(SubId) Then SubId = "0"

        For Each row As UltraGridRow In Holding.Rows
            ' For this ticker, blank CustodianID cells are written back into the grid as "0"
            ' before the match test below, so positions with no custodian match a request for
            ' custodian "0".
            If row.Cells("TickerID").Value.ToString = Tid Then
                If row.Cells("CustodianID").Value.ToString = "" Then
                    row.Cells("CustodianID").SetValue("0", False)
                End If

            End If
            If row.Cells("subuserid").Value.ToString = SubId And row.Cells("TickerID").Value.ToString = Tid And row.Cells("CustodianID").Value.ToString = Custodian Then
                isfound = True

                Dim shars As String = row.Cells("Qty").Value.ToString.Replace(",", "")

                Try

                    If BuySell = "-1" Then
                        lblAvialableShares.Text = row.Cells("Qty").Value.ToString
                    End If

                Catch ex As Exception

                End Try

            End If
        Next
    End Sub


    ''' <summary>
    ''' Returns True only when a matching row exists and its quantity opposes the order side. For
    ''' example, Qty 300 with BuySell "-1" gives True, Qty 300 with "1" gives False, and Qty -500
    ''' with "1" gives True. The first matching row that fails a test returns False at once.
    ''' </summary>
    Public Function IsClose(ByVal Tid As String, ByVal UserID As String, ByVal SubId As String, ByVal Custodian As String) As Boolean
        Dim isfound As Boolean = False


        If IsNothing(Custodian) Then Custodian = "0"
        If Custodian = "" Then Custodian = "0"
        If IsNothing(SubId) Then SubId = "0"

        For Each row As UltraGridRow In Holding.Rows
            If row.Cells("TickerID").Value.ToString = Tid Then
                If row.Cells("CustodianID").Value.ToString = "" Then
                    row.Cells("CustodianID").SetValue("0", False)
                End If

            End If
            If row.Cells("subuserid").Value.ToString = SubId And row.Cells("TickerID").Value.ToString = Tid And row.Cells("CustodianID").Value.ToString = Custodian Then
                isfound = True

                ' Commas are stripped because Val stops at the first comma, so "1,500" would
                ' otherwise read as 1.
                Dim shars As String = row.Cells("Qty").Value.ToString.Replace(",", "")

                Try

                    If BuySell = "-1" Then
                        lblAvialableShares.Text = row.Cells("Qty").Value.ToString
                    End If

                Catch ex As Exception

                End Try
                If Val(shars) >= 0 And BuySell = "1" Then
                    Return False
                End If
                If Val(shars) <= 0 And BuySell = "-1" Then
                    Return False
                End If
                If Val(shars) = 0 Then
                    Return False
                End If
            End If
        Next
        If isfound = False Then
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' Works in two modes. With RdQty checked it derives the value and cost from price × quantity.
    ''' Otherwise it derives the quantity from the entered value. Calls made off the UI thread
    ''' re-enter through txtqty.Invoke, so every control access happens on the UI thread.
    ''' </summary>
    Public Sub CalculateValue()
        If isclosed = True Then Return

        Try


            If isLoading = True Then Return
            If isclosed = True Then Return
            If txtqty.InvokeRequired Then
                txtqty.Invoke(New Definitions.GeneralDelegate(AddressOf CalculateValue))


            Else
                ' Locks on the txtPrice control object, so any other code locking the same object
                ' waits for the calculation to finish.
                SyncLock txtPrice
                    Dim total, qty As Double
                    Dim margin As String
                    Try
                        total = 0
                        ' In market mode the price comes from row 0 of the watchlist: column 8 for
                        ' "1" and column 6 for "-1". Any other BuySell leaves the total at 0.
                        If chkMarketValue.Checked Then
                            If BuySell = "1" Then
                                total = Val(StripCommas(DsWatchlist.DtWatchlistDs.Rows(0)(8)))
                            End If
                            If BuySell = "-1" Then
                                total = Val(StripCommas(DsWatchlist.DtWatchlistDs.Rows(0)(6)))
                            End If

                        Else
                            ' A zero limit price leaves every field untouched, which also keeps
                            ' the value-mode division below from dividing by zero.
                            If Val(StripCommas(txtPrice.Text)) = 0 Then Return
                            total = Val(StripCommas(txtPrice.Text))
                        End If
                        Dim csz As String

                        Try
                            ' If no ticker is found, margin stays Nothing and the cost step below
                            ' ends in its own exception handler, so lblcost keeps its previous
                            ' text.
                            Dim ticker As ZalriVio.Tickers = DataManager.GetTickerFromMainList(SelectedTID)
                            If Not IsNothing(ticker) Then
                                margin = ticker.initialMargin
                                csz = ticker.ContractSize
                            End If
                        Catch ex As Exception

                        End Try

                        If RdQty.Checked Then
                            qty = Val(StripCommas(txtqty.Text))
                            ' Example: price 12.5 and quantity 1000 give txtValue "12,500".
                            txtValue.Text = Format((total * qty), "#,0.####")
                            Try
                                If Val(margin.Replace(",", "")) = 0 Then
                                    ' Without margin, the cost is BuySell × qty × price plus
                                    ' commission. For "-1", 1000 at 12.5 with a commission of 25,
                                    ' this gives -12500 + 25, shown as "-12,475.0".
                                    lblcost.Text = Format(Val(BuySell) * ((qty * total)) + Val(lblCom.Text.Replace(",", "")), "###,###,###,##0.0###")
                                Else
                                    ' With margin, the cost ignores the price and the order side.
                                    ' For example, margin 2,000, qty 3 and commission 10 give
                                    ' -5,990 when IsClose reports a closing order and 6,010
                                    ' otherwise.
                                    If IsClose(SelectedTID, txtUName.Text, cbosub.Value, CboCustodian.Value) = True Then
                                        lblcost.Text = Format((((Val(margin.Replace(",", "")) * qty * (-1)))) + Val(lblCom.Text.Replace(",", "")), "###,###,###,##0.0###")
                                    Else
                                        lblcost.Text = Format((((Val(margin.Replace(",", "")) * qty))) + Val(lblCom.Text.Replace(",", "")), "###,###,###,##0.0###")
                                    End If
                                End If
                            Catch ex As Exception

                            End Try

                        Else
                            ' With zero commission the quantity is value / price, for example
                            ' 10,000 / 12.5 = 800; lblcost is not updated on this path.
                            If Val(lblCom.Text) = 0 Then
                                qty = Val(StripCommas(txtValue.Text)) / total
                            Else
                                ' On "1" the commission is taken from the value before dividing.
                                ' For example, (10,000 - 25) / 12.5 = 798, and the cost becomes
                                ' 12.5 × 798 + 25 = 10,000.
                                If BuySell = "1" Then
                                    qty = Val((StripCommas(txtValue.Text) - Val(lblCom.Text.Replace(",", "")))) / total
                                    lblcost.Text = Format(Val(((total * qty) + Val(lblCom.Text.Replace(",", "")))), "###,###,###,##0.0###")

                                Else
                                    ' On the other side the commission is added first: (10,000 +
                                    ' 25) / 12.5 = 802, and the cost becomes -(12.5 × 802 - 25) =
                                    ' -10,000.
                                    qty = Val((StripCommas(txtValue.Text) + Val(lblCom.Text.Replace(",", "")))) / total


                                    lblcost.Text = Format(Val(-1 * ((total * qty) - Val(lblCom.Text.Replace(",", "")))), "###,###,###,##0.0###")
                                End If
                            End If
                            ' Negative quantities are clamped to 0. Fix then truncates, so 797.6
                            ' shows as "797", and a zero quantity formats as an empty string under
                            ' this "#" pattern.
                            If CLng(qty) < 0 Then qty = 0
                            txtqty.Text = Format(Fix(qty), "###,###,###,###")
                        End If

                    Catch ex As Exception
                        Master.Logger("TradeStation: Calculate Values Function   ", Now, ex.ToString)
                    End Try
                End SyncLock

            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub UpdateDs(ByVal TickerId As String, ByVal Price As String, ByVal offer As String, ByVal bid As String)
        If isclosed = True Then Return
        Try
            Dim diff As Double

            diff = Val(bid) - Val(offer)
            diff = diff * 0.1
        Catch ex As Exception
            Master.Logger("TradeStation: Update Data Set  Function   ", Now, ex.ToString)

        End Try
    End Sub


    ''' <summary>
    ''' vb is set on every UpdateList call. vc becomes True after the first call that gets past the
    ''' isModifying check and stays True after that, because it is a form-level field.
    ''' </summary>
    Dim vb, vc As Boolean
    Public Sub UpdateList(ByVal cprice As String, ByVal bidvol As String, ByVal bid As String, ByVal offer As String, ByVal offervol As String, ByVal desc As String, ByVal volume As String, ByVal vlue As String, ByVal high As String, ByVal low As String, ByVal open As String, ByVal avg As String, ByVal pclose As String)

        If isclosed = True Then Return
        Try
            vb = True
            ' The quote lives only in row 0 of DtWatchlistDs, and CalculateValue and the U/D price
            ' keys read it from there; an empty table drops the update.
            If DsWatchlist.DtWatchlistDs.Rows.Count = 0 Then Return


            With DsWatchlist.DtWatchlistDs
                .Rows(0).Item("cPrice") = cprice
                .Rows(0).Item("BidVol") = bidvol
                .Rows(0).Item("Offer") = offer
                .Rows(0).Item("bid") = bid
                .Rows(0).Item("Offervol") = offervol
                .Rows(0).Item("mvolume") = volume
                .Rows(0).Item("mvalue") = vlue
                .Rows(0).Item("pclose") = pclose
                .Rows(0).Item("high") = high
                .Rows(0).Item("low") = low
                .Rows(0).Item("avgprice") = avg
                .Rows(0).Item("open") = open
            End With

            If vc = False Then
                If isModifying = True Then Return


                Try
                    If BuySell = "1" Then

                    Else

                    End If
                Catch ex As Exception

                End Try
                vc = True
            End If

        Catch ex As Exception
            Master.Logger("TradeStation: Update List  Function   ", Now, ex.Message & "|" & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Runs thrdFilling on the BackgroundWorker's thread instead of the UI thread.
    ''' </summary>
    Private Sub bkFillWatchlist_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bkFillWatchlist.DoWork
        If isclosed = True Then Return
        thrdFilling()
    End Sub

    ''' <summary>
    ''' Does nothing when the user number is unchanged since the last fill or is not numeric. Timer1
    ''' is stopped first. get_User_Name runs on its own thread without being awaited, while the cash
    ''' and portfolio tables are cleared and Holding is rebound on the UI thread through a blocking
    ''' Invoke.
    ''' </summary>
    Private Sub BKUserFill_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BKUserFill.DoWork
        If isclosed = True Then Return
        Try
            Timer1.Enabled = False
            If lastUser = txtUName.Text Then Return
            If IsNumeric(txtUName.Text) = False Then Return
            Dim td As New Threading.Thread(AddressOf get_User_Name)
            td.Start()


            Me.Invoke(New System.Windows.Forms.MethodInvoker(Sub()
                                                                 CashDT.Clear()
                                                                 PortfolioDT.Clear()

                                                                 ' Rebinding inside a lock on Holding keeps other
                                                                 ' code that locks the grid from reading it halfway
                                                                 ' through the rebind.
                                                                 SyncLock Holding
                                                                     Holding.DataSource = PortfolioDT
                                                                     Holding.DataBind()

                                                                 End SyncLock
                                                             End Sub))
            ' Recording lastUser only after clearing means later triggers for the same number skip
            ' the refill.
            lastUser = Me.txtUName.Text
        Catch ex As Exception
            Master.Logger("TradeStation: User fill  Function   ", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Strips the formatting when the box is entered, so "1,500" becomes "1500" for editing.
    ''' </summary>
    Private Sub txtqty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqty.Enter
        If isclosed = True Then Return
        sender.text = Val(StripCommas(sender.text))
        txtqty.RightToLeft = Windows.Forms.RightToLeft.No
    End Sub
    ''' <summary>
    ''' Also wired to chkMarketValue. Backspace passes through. M/m and L/l each toggle market mode,
    ''' and turning market mode off moves focus to txtPrice.
    ''' </summary>
    Private Sub txtqty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqty.KeyPress, chkMarketValue.KeyPress
        If isclosed = True Then Return
        Dim KeyCode As Integer = Asc(e.KeyChar)
        If KeyCode = 8 Then Return
        If KeyCode = 77 Or KeyCode = 109 Then
            If chkMarketValue.Checked Then
                chkMarketValue.Checked = False
                txtPrice.Focus()
            Else
                chkMarketValue.Checked = True
            End If
        End If
        If KeyCode = 108 Or KeyCode = 76 Then
            If chkMarketValue.Checked Then
                chkMarketValue.Checked = False
                txtPrice.Focus()
            Else
                chkMarketValue.Checked = True
            End If
        End If
        If e.KeyChar = System.Windows.Forms.Keys.Down.ToString Then
            RDsh.Checked = True
            txtValue.Focus()
        End If

        ' Every non-digit is swallowed, including the shortcut letters, so their toggle runs but
        ' the letter never reaches the box.
        If UCase(Chr(KeyCode)) > "9" Or UCase(Chr(KeyCode)) < "0" Then
            If e.KeyChar = System.Windows.Forms.Keys.Decimal.ToString Then Return
            e.Handled = True
        End If
    End Sub
    Private Sub txtqty_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If isclosed = True Then Return
        CalculateValue()

    End Sub
    Private Sub cboOddlots_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboOddlots.KeyPress
        If isclosed = True Then Return
        e.Handled = True
    End Sub
    ''' <summary>
    ''' InStr matches substrings: cboDays shows only for "Good Till Date" validity and lblTime only
    ''' for "Good Till Time".
    ''' </summary>
    Private Sub cbValidity_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbValidity.ValueChanged
        If isclosed = True Then Return
        If InStr(cbValidity.Text, "Good Till Date") > 0 Then
            cboDays.Visible = True
        Else
            cboDays.Visible = False
        End If
        If InStr(cbValidity.Text, "Good Till Time") > 0 Then
            lblTime.Visible = True
        Else
            lblTime.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Selecting all lets typing replace the old price. The nested loops then switch to the first
    ''' installed layout whose name contains "English", and only if none is found do they try "US";
    ''' breaks stops the outer loop once a match is set.
    ''' </summary>
    Private Sub txtPrice_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.Enter
        If isclosed = True Then Return
        If txtPrice.Text.Length > 0 Then txtPrice.SelectAll()

        txtPrice.RightToLeft = Windows.Forms.RightToLeft.No

        txtPrice.ImeMode = ImeMode.On

        Dim langs() As String = {"English", "US"}
        Dim x As Integer
        Dim breaks As Boolean = False
        For x = 0 To langs.Length - 1
            Dim curlang As InputLanguage
            For Each curlang In InputLanguage.InstalledInputLanguages
                If (curlang.LayoutName.IndexOf(langs(x))) >= 0 Then
                    InputLanguage.CurrentInputLanguage = curlang
                    breaks = True
                    Exit For
                End If
            Next
            If breaks = True Then Exit For
        Next
    End Sub
    ''' <summary>
    ''' M/L toggle market mode here without moving focus. U/u loads row 0 column 19? No — U/u loads
    ''' column 18 and D/d loads column 19 of the watchlist row as the price, leave market mode and
    ''' select the text. All letters are still swallowed by the check that follows.
    ''' </summary>
    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        If isclosed = True Then Return
        Dim KeyCode As Integer = Asc(e.KeyChar)
        If KeyCode = 8 Then
            Return

        End If
        If KeyCode = 77 Or KeyCode = 109 Then
            If chkMarketValue.Checked Then
                chkMarketValue.Checked = False
            Else
                chkMarketValue.Checked = True
            End If
        End If
        If KeyCode = 108 Or KeyCode = 76 Then
            If chkMarketValue.Checked Then
                chkMarketValue.Checked = False
            Else
                chkMarketValue.Checked = True
            End If
        End If
        If KeyCode = 85 Or KeyCode = 117 Then
            chkMarketValue.Checked = False
            txtPrice.Enabled = True
            txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0)(18)
            txtPrice.SelectAll()
        End If
        If KeyCode = 68 Or KeyCode = 100 Then
            chkMarketValue.Checked = False
            txtPrice.Enabled = True
            txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0)(19)
            txtPrice.SelectAll()
        End If
        If Chr(KeyCode) <> "." And (UCase(Chr(KeyCode)) > "9" Or UCase(Chr(KeyCode)) < "0") Then
            e.Handled = True
        End If
        ' A second "." is rejected. If the text already has a point but reads as zero, such as
        ' ".", it is reset to "0." with the caret at the end.
        If InStr(1, txtPrice.Text, ".") > 0 And Chr(KeyCode) = "." Then
            If Val(txtPrice.Text) <> 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtPrice.Text = "0."
                txtPrice.Select(txtPrice.Text.Length, 0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Raised by txtmax and txtValue; selecting their text on focus lets typing replace it.
    ''' </summary>
    Private Sub txtqty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmax.GotFocus, txtValue.GotFocus
        If isclosed = True Then Return
        If sender.Text.Length > 0 Then sender.SelectAll()
    End Sub


    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        If isclosed = True Then Return
        ' Shift+Tab from txtValue goes straight back to the symbol editor instead of following the
        ' form's tab order.
        If e.Shift AndAlso e.KeyCode.Equals(Keys.Tab) Then
            cbSymbols.UltraTextEditor1.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        If isclosed = True Then Return
        Dim KeyCode As Integer = Asc(e.KeyChar)
        If KeyCode = 8 Then
            Return

        End If
        ' Key 46 is ".", and only one is allowed; digits and backspace pass, and everything else
        ' is swallowed.
        If KeyCode = 46 Then
            If InStr(txtValue.Text, ".") > 0 Then
                e.Handled = True

            Else

                Return

            End If
        End If
        If UCase(Chr(KeyCode)) > "9" Or UCase(Chr(KeyCode)) < "0" Then

            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' These combos swallow every typed key, so they change only by list selection. cboOddlots is
    ''' also handled by cboOddlots_KeyPress, which does the same.
    ''' </summary>
    Private Sub cboInst_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboInst.KeyPress, cbValidity.KeyPress, cboOddlots.KeyPress, cboOrders.KeyPress
        If isclosed = True Then Return
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Shows a modal confirmation dialog and returns its result. Returning Nothing, or leaving
    ''' through the Catch, yields DialogResult.None. A quantity of 0 formats as blank under
    ''' "###,###,###".
    ''' </summary>
    Private Function ConfirmOrder(ByVal buysellx As String, ByVal qtyx As String, ByVal symbolx As String, ByVal pricex As String, ByVal id As String, ByVal uname As String) As DialogResult
        If isclosed = True Then Return Nothing
        Try
            Using cn As New ConfirmOrder

                cn.buysell.Text = buysellx
                cn.shares.Text = Format(Val(qtyx.Replace(",", "")), "###,###,###")
                cn.symbol.Text = symbolx
                cn.Price.Text = pricex
                cn.TopMost = True

                ' Master.Lang 0 ends the prompt with "?"; any other language uses the Arabic
                ' question mark.
                If Master.Lang = 0 Then cn.lblname.Text = uname & " - " & id & " ? ".Replace(vbLf, "") Else cn.lblname.Text = uname & " - " & id & " ؟ ".Replace(vbLf, "")

                ' The Using block disposes the dialog once ShowDialog returns.
                Return cn.ShowDialog()
            End Using


        Catch ex As Exception
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' The response is expected as name=value, and only the text after the first "=" is kept, so
    ''' "a=b=c" yields "b". A response without "=" is stored whole, and Nothing stays Nothing.
    ''' </summary>
    Sub getToken()
        token = Master.GetSKPage(Master.ServerPath & "/api/newordertoken.php", False, "", 0, "", "", "", 7000, False, False)
        If Not IsNothing(token) Then
            Dim flds() As String = token.Split("=")
            If flds.Length > 1 Then
                token = flds(1)
            End If
        Else
        End If
    End Sub
    Sub popupOrder(ByVal id As String)
        ' Selects the tab keyed "orders" on UltraTabControl2.
        UltraTabControl2.SelectedTab = UltraTabControl2.Tabs("orders")

    End Sub


End Class

End Namespace
