' Handles live quote updates and order-entry input for the trading console form. UpdateList writes
' each incoming quote into the watchlist's single row and colours grid columns by the direction of
' change. The key handlers limit the quantity, price and value boxes to digits and one dot, with
' letter shortcuts that toggle market pricing or copy a quote price. ConfirmOrder shows the order
' confirmation dialog, and getToken fetches an order token. Every method but getToken returns at
' once once IsClosed is set, and the user-reload worker runs its whole body on the UI thread,
' where the Holding grid is rebound under a lock.
Option Compare Text

Imports System.Threading
Imports MeldeTo.Modules

Namespace CYBENIX
    Partial Public Class frmConsol4
        Inherits System.Windows.Forms.Form

        Public Sub UpdateDs(ByVal TickerId As String, ByVal Price As String,
                            ByVal offer As String, ByVal bid As String)
            If IsClosed Then Return
            Try
                Dim mspread As Double

                Dim bidx As Double = Val(bid)
                Dim offerx As Double = Val(offer)
                mspread = bidx - offerx
                mspread = mspread * 0.1

            Catch ex As Exception
                ' Errors are only logged, with the full exception text, so a bad quote string
                ' never reaches the caller.
                Master.Logger("TradeStation: Update Data Set  Function   ", Now, ex.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' Only row 0 of the watchlist table is read or written, so the table is treated as holding
        ''' one quote. Each call compares the new strings with row 0's stored values, recolours grid
        ''' columns, then overwrites the row.
        ''' </summary>
        Public Sub UpdateList(ByVal cprice As String, ByVal bidvol As String, ByVal bid As String, ByVal offer As String, ByVal offervol As String, ByVal desc As String, ByVal volume As String, ByVal vlue As String, ByVal high As String, ByVal low As String, ByVal open As String, ByVal avg As String, pclose As String)
            Static isUpdatingGrid As Boolean
            Static firstTime As Boolean

            If IsClosed Then Return
            Try
                isUpdatingGrid = True
                ' An empty table means no quote row exists yet, so the update is dropped without
                ' touching the grid.
                If DsWatchlist.DtWatchlistDs.Rows.Count = 0 Then
                    Return
                End If
                With DsWatchlist.DtWatchlistDs
                    ' All comparisons read row 0's old values, so they must stay ahead of the
                    ' assignments below. Both sides are read as numbers with commas removed. An
                    ' incoming value greater than the old one turns the column light green, a
                    ' smaller one light pink, and an equal one leaves the
                    ' last colour in place.
                    If Val(.Rows(0).Item("cPrice").ToString.Replace(",", "")) < Val(cprice.Replace(",", "")) Then
                        ' The colour is set on the column's CellAppearance, so it applies to the
                        ' whole column of band 0, not to a single cell.
                        UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.BackColor = Color.LightGreen
                    ElseIf Val(.Rows(0).Item("cPrice").ToString.Replace(",", "")) > Val(cprice.Replace(",", "")) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                    End If
                    If Val(.Rows(0).Item("BidVol").ToString.Replace(",", "")) < Val(bidvol.Replace(",", "")) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(7).CellAppearance.BackColor = Color.LightGreen
                    ElseIf Val(.Rows(0).Item("BidVol").ToString.Replace(",", "")) > Val(bidvol.Replace(",", "")) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(7).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                    End If
                    If Val(.Rows(0).Item("Bid").ToString.Replace(",", "")) < Val(bid.Replace(",", "")) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.BackColor = Color.LightGreen
                    ElseIf Val(.Rows(0).Item("Bid").ToString.Replace(",", "")) > Val(bid.Replace(",", "")) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                    End If
                    If Val(.Rows(0).Item("Offer").ToString.Replace(",", "")) < Val(offer.Replace(",", "")) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.BackColor = Color.LightGreen
                    ElseIf Val(.Rows(0).Item("Offer").ToString.Replace(",", "")) > Val(offer.Replace(",", "")) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                    End If

                    If Val(.Rows(0).Item("OfferVol").ToString.Replace(",", "")) < Val(offervol.Replace(",", "")) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(9).CellAppearance.BackColor = Color.LightGreen
                    ElseIf Val(.Rows(0).Item("OfferVol").ToString.Replace(",", "")) > Val(offervol.Replace(",", "")) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(9).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                    End If


                    ' The price is stored as received, commas included, and the comparisons above
                    ' strip the commas again on the next update.
                    .Rows(0).Item("cPrice") = cprice
                    ' Volumes are reformatted with thousands separators and up to eight decimals.
                    ' For example, "1234.5" gives "1,234.5" and "1,000" gives "1,000". Text that
                    ' Val cannot read gives "0".
                    .Rows(0).Item("BidVol") = Format$(Val(bidvol.Replace(",", "")), "#,#0.########")

                    Dim bidx As String = bid.Replace(",", "")
                    ' When "MKT" is stored instead of the number, the next update compares the
                    ' incoming bid against zero, the value Val gives for "MKT".
                    If Val(bidx) = 99999 Then
                        .Rows(0).Item("bid") = "MKT"
                    Else
                        .Rows(0).Item("bid") = bid
                    End If


                    Dim offerx As String = offer.Replace(",", "")

                    ' A negative offer, such as "-1", is shown as "MKT" instead of a number.
                    If Val(offerx) < 0 Then
                        .Rows(0).Item("Offer") = "MKT"
                    Else
                        .Rows(0).Item("Offer") = offer
                    End If

                    .Rows(0).Item("Offervol") = Format$(Val(offervol.Replace(",", "")), "#,#0.########")

                    .Rows(0).Item("mvolume") = Format$(Val(volume.Replace(",", "")), "#,#0.########")
                    ' These fields are copied as received, with no parsing or reformatting.
                    .Rows(0).Item("mvalue") = vlue
                    .Rows(0).Item("pclose") = pclose
                    .Rows(0).Item("high") = high
                    .Rows(0).Item("low") = low
                    .Rows(0).Item("avgprice") = avg
                    .Rows(0).Item("open") = open
                End With

                ' The static firstTime stays False while isModifying is True and becomes True on
                ' the first update that arrives while it is False.
                If Not firstTime Then
                    If isModifying Then Return
                    firstTime = True
                End If


            Catch ex As Exception
                ' Only the message and stack trace are logged here, and the grid keeps whatever
                ' colours and values were set before the failure.
                Master.Logger("TradeStation: Update List  Function   ", Now, ex.Message & "|" & ex.StackTrace)
            End Try
        End Sub

        Private Sub bkFillWatchlist_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles bkFillWatchlist.DoWork
            If IsClosed Then Return
            ' thrdFilling runs on the background worker's thread, not on the UI thread.
            thrdFilling()

        End Sub
        Private Sub BKUserFill_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles BKUserFill.DoWork
            If IsClosed Then Return
            Try


                ' Invoke runs the whole body on the UI thread and blocks the worker until it
                ' finishes. A Return inside the lambda leaves only the lambda. An exception inside
                ' it is rethrown to this Try and logged.
                Me.Invoke(New MethodInvoker(Sub()
                ' The timer is disabled before the checks, so it stays off even when the same user
                ' or a non-numeric user name causes an early return.
                Timer1.Enabled = False

                ' Reloading is skipped for the user already loaded, and user names that are not
                ' numeric are ignored.
                If lastUser = txtUName.Text Then Return
                If Not IsNumeric(txtUName.Text) Then Return

                ' get_User_Name runs on its own thread, concurrently with the clearing and
                ' rebinding below.
                Dim t As New Thread(New ThreadStart(AddressOf get_User_Name))
                t.Start()

                CashDT.Clear()
                PortfolioDT.Clear()

                ' The lock on Holding keeps this rebind from overlapping other code that also
                ' locks Holding.
                SyncLock Holding
                    Holding.DataSource = PortfolioDT
                    Holding.DataBind()
                    FixHoldingColumns()
                End SyncLock
                ' lastUser is recorded only after a successful rebind, so a failed reload is
                ' retried on the next run.
                lastUser = txtUName.Text
                End Sub))

            Catch ex As Exception
                Master.Logger("TradeStation: User fill  Function   ", Now, ex.ToString)
            End Try
        End Sub

        Private Sub txtqty_Enter(sender As Object, e As EventArgs) Handles txtqty.Enter
            If IsClosed Then Return
            ' Commas are stripped and the number is rewritten plainly for editing. For example,
            ' "1,250" becomes "1250" and an empty box becomes "0".
            txtqty.Text = New Decimal(Val(ModAll.StripCommas(txtqty.Text))).ToString
            txtqty.RightToLeft = RightToLeft.No

        End Sub

        ''' <summary>
        ''' Keys typed on the market checkbox are routed here too, so the dot checks below always
        ''' look at txtqty's text.
        ''' </summary>
        Private Sub txtqty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqty.KeyPress, chkMarketValue.KeyPress
            If IsClosed Then Return
            Dim KeyAscii As Integer = Asc(e.KeyChar)
            ' Backspace (8) passes through untouched.
            If KeyAscii = 8 Then Exit Sub
            ' M or m (77) and L or l (76) each toggle market pricing. Unchecking it moves focus to
            ' the price box. The letter itself is then swallowed by the digit filter below.
            If KeyAscii = 77 Or KeyAscii = Asc("m") Then
                If chkMarketValue.Checked Then
                    chkMarketValue.Checked = False
                    txtPrice.Focus()
                Else
                    chkMarketValue.Checked = True
                End If
            End If
            If KeyAscii = 76 Or KeyAscii = Asc("l") Then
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
            ' Any character other than "." and 0 to 9 is marked handled, so it never reaches the
            ' box.
            If Chr(KeyAscii) <> "." Then
                If UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0" Then
                    e.Handled = True
                End If

            End If
            ' A second dot is always dropped. If the existing text reads as zero, for example ".",
            ' the box is reset to "0." and the caret is moved to the end.
            If InStr(1, txtqty.Text, ".", vbTextCompare) > 0 And (Chr(KeyAscii) = ".") Then
                If Val(txtqty.Text) <> 0 Then
                    e.Handled = True
                Else
                    e.Handled = True
                    txtqty.Text = "0."
                    txtqty.Select(txtqty.Text.Length, 0)
                End If
            End If

        End Sub

        Private Sub txtqty_ValueChanged(sender As Object, e As EventArgs)
            If IsClosed Then Return
            ' The order value is recomputed through CalculateValue whenever the quantity changes.
            CalculateValue()

        End Sub

        Private Sub cboOddlots_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboOddlots.KeyPress
            If IsClosed Then Return
            ' Typed characters are discarded, so the odd-lot combo can be changed only by
            ' selection.
            e.Handled = True

        End Sub

        Private Sub cbValidity_ValueChanged(sender As Object, e As EventArgs) Handles cbValidity.ValueChanged
            If IsClosed Then Return
            ' Both checks ignore case, and each one independently shows or hides its own control,
            ' so the day picker and the time label follow the validity text separately.
            If InStr(cbValidity.Text, "Good Till Date", vbTextCompare) > 0 Then
                cboDays.Visible = True
            Else
                cboDays.Visible = False
            End If
            If InStr(cbValidity.Text, "Good Till Time", vbTextCompare) > 0 Then
                lblTime.Visible = True
            Else
                lblTime.Visible = False
            End If

        End Sub

        Private Sub txtPrice_Enter(sender As Object, e As EventArgs) Handles txtPrice.Enter
            If IsClosed Then Return
            ' Selecting the existing text lets the first digit typed replace the old price.
            If txtPrice.Text.Length > 0 Then
                txtPrice.SelectAll()
            End If
            txtPrice.RightToLeft = RightToLeft.No
            txtPrice.ImeMode = System.Windows.Forms.ImeMode.On

            ' Layouts are searched in this order. The first installed layout whose LayoutName
            ' contains "English" wins, and "US" is tried only if none does. The match is
            ' case-sensitive, and the input language is left unchanged when neither is found.
            Dim lan = {"English", "US"}
            Dim langFound As Boolean = False

            For i = 0 To lan.Length - 1
                For Each item As InputLanguage In InputLanguage.InstalledInputLanguages
                    If item.LayoutName.IndexOf(lan(i)) >= 0 Then
                        InputLanguage.CurrentInputLanguage = item
                        langFound = True
                        Exit For
                    End If
                Next
                If langFound Then Exit For
            Next

        End Sub
        Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
            If IsClosed Then Return
            Dim KeyAscii As Integer = Asc(e.KeyChar)
            If KeyAscii = 8 Then Exit Sub
            ' Unlike the quantity box, toggling market pricing here leaves focus in the price box.
            If KeyAscii = 77 Or KeyAscii = Asc("m") Then
                If chkMarketValue.Checked Then
                    chkMarketValue.Checked = False
                Else
                    chkMarketValue.Checked = True

                End If
            End If
            If KeyAscii = 76 Or KeyAscii = Asc("l") Then
                If chkMarketValue.Checked Then
                    chkMarketValue.Checked = False
                Else
                    chkMarketValue.Checked = True

                End If
            End If
            ' U and D copy columns 18 and 19 of the quote row into the price, once the watchlist
            ' holds a row.
            If DsWatchlist.DtWatchlistDs.Rows.Count > 0 AndAlso (KeyAscii = 85 Or KeyAscii = Asc("u")) Then
                ' Market pricing is switched off and the box re-enabled first, so the copied quote
                ' price can be edited. The letter U or D is still swallowed by the filter below,
                ' so only the copied price remains.
                chkMarketValue.Checked = False
                txtPrice.Enabled = True
                txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(18)
                txtPrice.SelectAll()
            End If
            If DsWatchlist.DtWatchlistDs.Rows.Count > 0 AndAlso (KeyAscii = 68 Or KeyAscii = Asc("d")) Then
                chkMarketValue.Checked = False
                txtPrice.Enabled = True
                txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(19)
                txtPrice.SelectAll()

            End If
            If Chr(KeyAscii) <> "." Then
                If UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0" Then
                    e.Handled = True
                End If
            End If
            ' A second dot is handled as in the quantity box: it is dropped, and text that reads
            ' as zero becomes "0.".
            If InStr(1, txtPrice.Text, ".", vbTextCompare) > 0 And (Chr(KeyAscii) = ".") Then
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
        ''' The selection is made through late binding on sender, so this handler works for both
        ''' txtValue and txtmax.
        ''' </summary>
        Private Sub txtqty_GotFocus(sender As Object, e As EventArgs) Handles txtValue.GotFocus, txtmax.GotFocus
            If IsClosed Then Return
            If sender.Text.Length > 0 Then
                sender.SelectAll()
            End If

        End Sub

        Private Sub txtValue_KeyDown(sender As Object, e As KeyEventArgs) Handles txtValue.KeyDown
            If IsClosed Then Return
            ' Shift+Tab from the value box jumps back to the symbol selector's text editor, and
            ' the key is then marked handled.
            If e.Shift AndAlso e.KeyCode.Equals(Keys.Tab) Then
                ' Shift+Tab logic here
                cbSymbols.UltraTextEditor1.Focus()
                e.Handled = True
            End If

        End Sub

        Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValue.KeyPress
            If IsClosed Then Return
            Dim KeyAscii As Integer = Asc(e.KeyChar)
            If KeyAscii = 8 Then Exit Sub
            ' The first dot (46) is accepted. A second dot is dropped, and unlike the quantity and
            ' price boxes there is no reset to "0.".
            If KeyAscii = 46 Then
                If InStr(txtValue.Text, ".", vbTextCompare) > 0 Then
                    e.Handled = True
                Else
                    Exit Sub
                End If
            End If
            If UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0" Then
                e.Handled = True
            End If

        End Sub

        Private Sub cboInst_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboInst.KeyPress, cboOrders.KeyPress, cboOddlots.KeyPress, cbValidity.KeyPress
            If IsClosed Then Return
            ' All typed characters are discarded, so these four combos change only by selection.
            ' cboOddlots is also handled by its own handler, which does the same.
            e.Handled = True
        End Sub



        Private Function ConfirmOrder(ByVal buysellx As String, ByVal qtyx As String, ByVal symbolx As String,
                                      ByVal pricex As String, ByVal id As String, ByVal uname As String, Optional ByVal mOrderID As String = "") As DialogResult
            ' Nothing for a DialogResult is DialogResult.None (0), the same value returned when an
            ' exception is swallowed below.
            If IsClosed Then Return Nothing
            Try
                Using OK As New ConfirmOrder

                    OK.buysell.Text = buysellx
                    ' The quantity is reformatted with QtyDecimalsFormatString after its commas
                    ' are stripped, while the price is shown exactly as passed in.
                    OK.shares.Text = Format$(Val(qtyx.Replace(",", "")), QtyDecimalsFormatString)
                    OK.symbol.Text = symbolx
                    OK.Price.Text = pricex
                    OK.TopMost = True
                    ' In modify mode the dialog gets the flag and a title that carries the order
                    ' number.
                    If isModifying Then
                        OK.IsMofifying = isModifying
                        OK.Text = "Modifying Order # " & mOrderID
                    End If
                    ' Lang 0 uses a Latin question mark, and any other value uses the Arabic
                    ' question mark.
                    If Lang = 0 Then
                        OK.lblname.Text = uname & " - " & id & " ? ".Replace(vbLf, "")
                    Else
                        OK.lblname.Text = uname & " - " & id & " ؟ ".Replace(vbLf, "")
                    End If
                    ' The dialog is modal, and Using disposes it after the result is read.
                    Return OK.ShowDialog ' wait for the button pressed 
                End Using
            Catch ex As Exception
            End Try
        End Function

        Public Sub getToken()
            ' The response is kept in the shared token field, so a Nothing result leaves token as
            ' Nothing.
            token = GetSKPage(ServerPath & "/api/newordertoken.php", False, "", 0, "", "", "", 7000, False, False)
            If Not IsNothing(token) Then
                Dim array() As String
                ' Only the text after the first "=" and before any second "=" is kept. For
                ' example, "token=abc" gives "abc" and "a=b=c" gives "b". A response with no "="
                ' is kept whole.
                array = token.Split("="c)
                If array.Length > 1 Then
                    token = array(1)
                End If
            End If
        End Sub

    End Class
End Namespace
