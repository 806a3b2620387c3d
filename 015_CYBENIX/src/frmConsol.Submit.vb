' Handles the order panel's submit button, which either sends a new order or changes an existing
' one, depending on isModifying. A new order is validated, confirmed, checked against the market
' bid and offer, mapped from combo text to codes through Master's lookup tables and given a server
' token; DoRestinThread is then awaited and the shared allDone flag is polled. A change builds one
' ModifyOrderAPI URL, calls it through Master.GetSKPage and judges the reply by a success word in
' the current language. Option Compare Text makes plain string comparisons case-insensitive.
Option Compare Text

Imports log4net
Imports Infragistics.Win.UltraWinGrid
Imports System.Linq
Imports System.Data
Imports System.Windows.Forms
Imports CookComputing.XmlRpc

Namespace CYBENIX
Partial Public Class frmConsol
    Inherits System.Windows.Forms.Form
#Region " Orders Send Part "

#Region "  Order Send Code"


    ''' <summary>
    ''' Two paths share this button: a new order when isModifying is False, otherwise a change to
    ''' the order ordID. The new-order path ends at its final BroadCastFrontRequiest unless it exits early.
    ''' </summary>
    Private Async Sub cmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click
        ' A closed form ignores the click entirely, so no control state or broadcast is touched.
        If isclosed = True Then Exit Sub

        ' New-order path: every exit after BroadCastBackRequest must restore the four disabled
        ' controls, clear Submitting and call BroadCastFrontRequiest, because Exit Sub inside the
        ' Try skips the call after End Try.
        If isModifying = False Then
            ' Pending window messages are pumped first, so the search flag reflects any work
            ' already queued before it is tested.
            Application.DoEvents()
            If search = True Then Exit Sub

            Try
                ' A validation failure leaves before any control is disabled or any broadcast is
                ' sent, so nothing needs restoring here.
                If ValidateInputs() = False Then
                    search = False
                    Exit Sub
                End If
                ' The custodian value comes from the second cell of the selected row; an empty or
                ' disabled list sends an empty custodian. Any exception here, such as a missing
                ' selection, lands in the Catch below.
                If CboCustodian.Enabled = True Then
                    If CboCustodian.Rows.Count > 0 Then
                        custodian = CboCustodian.SelectedRow.Cells(1).Value
                    Else
                        custodian = ""
                    End If
                Else
                    custodian = ""
                End If

                ' Disabling the submit, side switches and symbol box keeps the user from changing
                ' or resending the order while it is in flight.
                cmdSubmit.Enabled = False
                SwitchToBuy.Enabled = False
                SwitchToSell.Enabled = False
                cbSymbols.Enabled = False
                Application.DoEvents()
                Submitting = True
                Master.BroadCastBackRequest()
                ' An Integer compared with Nothing tests for zero, so a precision of 0 is replaced
                ' by 2.
                Dim PriceDecimal As Integer = Master.TickerIdVsPrecision(SelectedTID)
                If PriceDecimal = Nothing Then
                    PriceDecimal = 2
                End If
                ' A disabled price box means a market order, so pr carries the literal "MKT" into
                ' the confirmation.
                If txtPrice.Enabled = True Then
                    txtPrice.Text = txtPrice.Text
                    pr = txtPrice.Text
                Else
                    pr = "MKT"
                End If

                ' Lang 0 selects English labels and any other value selects Arabic. Every "No"
                ' reply undoes the lock-out in the same way before leaving.
                If Master.Lang = 0 Then
                    If BuySell = 1 Then
                        Dim ReturnValue As DialogResult = ConfirmOrder("Buy", txtqty.Text, cbSymbols.Text, pr, txtUName.Text, lblname1.Text)
                        If ReturnValue = Windows.Forms.DialogResult.No Then
                            cmdSubmit.Enabled = True
                            SwitchToBuy.Enabled = True
                            SwitchToSell.Enabled = True
                            cbSymbols.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            Exit Sub
                        End If
                    Else
                        Dim ReturnValue2 As DialogResult = ConfirmOrder("Sell", txtqty.Text, cbSymbols.Text, pr, txtUName.Text, lblname1.Text)
                        If ReturnValue2 = Windows.Forms.DialogResult.No Then
                            cmdSubmit.Enabled = True
                            SwitchToBuy.Enabled = True
                            cbSymbols.Enabled = True
                            SwitchToSell.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            Exit Sub
                        End If
                    End If
                Else
                    If BuySell = 1 Then
                        Dim ReturnValue As DialogResult = ConfirmOrder("شراء", txtqty.Text, cbSymbols.Text, pr, txtUName.Text, lblname1.Text)
                        If ReturnValue = Windows.Forms.DialogResult.No Then
                            cmdSubmit.Enabled = True
                            cbSymbols.Enabled = True
                            SwitchToBuy.Enabled = True
                            SwitchToSell.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            Exit Sub
                        End If
                    Else
                        Dim ReturnValue2 As DialogResult = ConfirmOrder("بيع", txtqty.Text, cbSymbols.Text, pr, txtUName.Text, lblname1.Text)
                        If ReturnValue2 = Windows.Forms.DialogResult.No Then
                            cbSymbols.Enabled = True
                            cmdSubmit.Enabled = True
                            SwitchToBuy.Enabled = True
                            SwitchToSell.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            Exit Sub
                        End If
                    End If

                End If

                ' Column 8 of the first watchlist row is compared against buy prices and column 6
                ' against sell prices. Commas are stripped because Val stops at the first
                ' non-numeric character, so "1,250.5" becomes 1250.5 rather than 1.
                Dim bp As Double = Val(DsWatchlist.DtWatchlistDs.Rows(0).Item(8).ToString.Replace(",", ""))
                Dim ap As Double = Val(StripCommas(DsWatchlist.DtWatchlistDs.Rows(0).Item(6)))
                ' Example: a buy at 10.50 against a value of 10.20 in column 8 raises the warning.
                ' Market orders skip both checks because chkMarketValue is checked.
                If Val(txtPrice.Text.Replace(",", "")) > bp And chkMarketValue.Checked = False And BuySell = "1" Then
                    If Master.Lang = 0 Then
                        If MsgBox("Warning : Price entered is higher than the offer price in the market. Are you sure you want to place order?", MsgBoxStyle.YesNo, "Confirm Order") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            cbSymbols.Enabled = True
                            SwitchToBuy.Enabled = True
                            SwitchToSell.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            Exit Sub
                        End If
                    Else
                        If MsgBox("تحذير: السعر المدخل أعلى من السعر المعروض في السوق. هل أنت متأكد من رغبتك بوضع الطلب ؟", MsgBoxStyle.YesNo, "تأكيد الطلب ") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            SwitchToBuy.Enabled = True
                            cbSymbols.Enabled = True
                            SwitchToSell.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            Exit Sub
                        End If
                    End If
                End If


                If Val(txtPrice.Text.Replace(",", "")) < ap And chkMarketValue.Checked = False And BuySell = "-1" Then
                    If Master.Lang = 0 Then
                        If MsgBox("Warning : Price entered is lower than bid price in the market. Are you sure you want to place order?", MsgBoxStyle.YesNo, "Confirm Order") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            cbSymbols.Enabled = True
                            SwitchToBuy.Enabled = True
                            SwitchToSell.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            Exit Sub
                        End If
                    Else
                        If MsgBox("تحذير: السعر المدخل أقل من سعر الطلب في السوق. هل أنت متأكد من رغبتك بوضع الطلب ؟", MsgBoxStyle.YesNo, "تأكيد الطلب") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            SwitchToBuy.Enabled = True
                            SwitchToSell.Enabled = True
                            cbSymbols.Enabled = True
                            Application.DoEvents()
                            Master.BroadCastFrontRequiest()
                            Submitting = False
                            Exit Sub
                        End If
                    End If
                End If

                ' The first expiry row whose third column contains the validity text wins, and its
                ' second column is kept. InStr returns 1 for an empty search text, so an empty
                ' combo matches the first row.
                For Each r As System.Data.DataRow In Master.ObjDsAll.DtExp.Rows()
                    If InStr(r.Item(2), Me.cbValidity.Text) > 0 Then
                        Expiry = (r.Item(1))
                        Exit For

                    End If
                Next

                ' Expiry is a field that is not cleared before the loop; only an empty value is
                ' turned into "0".
                If Expiry = "" Then Expiry = "0"


                ' Instruction codes are found the same way: the first row of DtMarketInstruction
                ' whose third column contains the combo text; an empty result becomes "-1".
                For Each r As System.Data.DataRow In Master.ObjDsAll.DtMarketInstruction
                    If InStr(r.Item(2), Me.cboInst.Text) > 0 Then
                        Instruction = (r.Item(1))
                        Exit For

                    End If
                Next

                If Instruction = "" Then Instruction = "-1"

                ' The ticker comes from column 16 of the same first watchlist row that supplied
                ' bid and offer.
                TickerId = DsWatchlist.DtWatchlistDs.Rows(0).Item(16)

                If TickerId = "" Then TickerId = "0"

                ' Order sources are matched on their second column and take the code from their
                ' first column.
                For Each r As System.Data.DataRow In Master.ObjDsAll.Dtordersource
                    If InStr(r(1), Me.cboOrders.Text) > 0 Then
                        OrderSource = (r.Item(0))
                        Exit For
                    End If
                Next

                ' Client users always send source 0, whatever was matched above.
                If Master.UserType = "client" Then
                    OrderSource = 0
                End If

                ' The day index is shifted by one: the first entry gives 1, and no selection
                ' (index -1) gives 0.
                ExpireDay = Me.cboDays.SelectedIndex + 1

                Submitting = True

                ' The red "processing" colours are replaced by black text almost at once; the
                ' final background shows the side, steel blue for a buy and white for a sell.
                Me.lblmsg.ForeColor = Color.Red
                lblmsg.BackColor = Color.FromArgb(255, 192, 192)
                Me.UltraTabControl1.SelectedTab = UltraTabControl1.Tabs(2)
                If Master.Lang = 0 Then
                    Me.lblmsg.Text = "Processing Order ..."
                Else
                    Me.lblmsg.Text = "جاري معالجة الطلب ..."
                End If

                lblmsg.ForeColor = Color.Black
                If BuySell = "1" Then
                    lblmsg.BackColor = Color.LightSteelBlue
                Else
                    lblmsg.BackColor = Color.White

                End If

                Application.DoEvents()
                ' Quantity is normalised in the box itself, so "1,000" becomes "1000" before it is
                ' read.
                txtqty.Text = Val(StripCommas(txtqty.Text))
                CustomerNumber = txtUName.Text
                ' subUserAccout and newMargin are query-string fragments: "Main" yields
                ' "&apiSubUserId=0", and any other choice appends the combo's Value.
                subUserAccout = "&apiSubUserId="
                If cbosub.Text = "Main" Then
                    subUserAccout = subUserAccout & "0"
                Else
                    subUserAccout = subUserAccout & cbosub.Value
                End If

                newMargin = "&apiStopLoss="
                ' The token reply is split on "=", and the second piece is kept, so "token=abc"
                ' gives "abc". A reply without "=" is kept whole, and Nothing is left unchanged.
                token = Master.GetSKPage(Master.ServerPath & "/api/newordertoken.php", False, "", 0, "", "", "", 10000, False, False)
                If Not IsNothing(token) Then
                    Dim tokens() As String = token.Split(New Char() {"="c})
                    If tokens.Length > 1 Then
                        token = tokens(1)
                    End If
                End If

                ' After DoRestinThread completes, the loop keeps pumping messages until allDone is
                ' True; allDone is not set anywhere in this method.
                Await DoRestinThread()
                While allDone = False
                    Application.DoEvents()
                End While

                ' On success the symbol text is selected and focused, ready for the next order.
                If ok = True Then
                    cbSymbols.Textbox.SelectAll()
                    cbSymbols.Focus()
                End If
            Catch ex As Exception
                ' Any exception restores the same controls as a "No" answer; the status label
                ' keeps whatever text it last showed.
                cmdSubmit.Enabled = True
                SwitchToBuy.Enabled = True
                SwitchToSell.Enabled = True
                cbSymbols.Enabled = True
                Submitting = False

            End Try
            ' This runs after the new-order path, including when it ends in the Catch.
            Master.BroadCastFrontRequiest()
        Else
            ' Modify path: Cancel leaves before any control or label changes. DefaultDesktopOnly
            ' shows the prompt on the default desktop.
            If Master.Lang = 0 Then
                If MessageBox.Show("Are you sure that you want to modify Order Id =  " & ordID, "Modify Order", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False) = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Else
                If MessageBox.Show("هل أنت متأكد من رغبتك بتعديل الطلب رقم =  " & ordID, "تعديل طلب", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False) = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End If
            ' expiry1 starts as Nothing; VB treats Nothing = "" as True, so an unmatched validity
            ' still becomes "0" below.
            Dim expiry1 As String
            For Each r As System.Data.DataRow In Master.ObjDsAll.DtExp.Rows()
                If InStr(r.Item(2), Me.cbValidity.Text) > 0 Then
                    expiry1 = (r.Item(1))
                    Exit For
                End If
            Next


            If expiry1 = "" Then expiry1 = "0"

            Dim Instruction1 As String
            For Each r As System.Data.DataRow In Master.ObjDsAll.DtMarketInstruction
                If InStr(r.Item(2), Me.cboInst.Text) > 0 Then
                    Instruction1 = (r.Item(1))
                    Exit For
                End If
            Next

            If Instruction1 = "" Then Instruction1 = "-1"

            ' newExpiry1 holds the day index plus one as text, for example "3" for the third
            ' entry.
            Dim newExpiry1 As String = cboDays.SelectedIndex + 1

            Dim qty1 As String = txtqty.Text
            Dim p1 As String
            Dim mv1 As String
            ' A checked market box sends price "MKT" with marketValue 1; otherwise the typed price
            ' is sent with marketValue 0.
            If chkMarketValue.Checked = True Then

                p1 = "MKT"
                mv1 = "1"
            Else
                p1 = txtPrice.Text
                mv1 = "0"
            End If

            Me.lblmsg.ForeColor = Color.Red
            lblmsg.BackColor = Color.FromArgb(255, 192, 192)
            Me.UltraTabControl1.SelectedTab = UltraTabControl1.Tabs(2)
            If Master.Lang = 0 Then
                Me.lblmsg.Text = "Processing Order ..."
            Else
                Me.lblmsg.Text = "جاري معالجة الطلب ..."
            End If

            lblmsg.ForeColor = Color.Black
            If BuySell = "1" Then
                lblmsg.BackColor = Color.LightSteelBlue
            Else
                lblmsg.BackColor = Color.White
            End If

            Application.DoEvents()
            Dim newp1 As String
            ' When isNotModifyEnabled is True, the URL also carries instruction, expiry, day,
            ' minimum, maximum floor and stop price; otherwise only quantity, price and the market
            ' flag are sent. Field values are concatenated as typed.
            If Master.isNotModifyEnabled Then

                newp1 = Master.ServerPath & "/API/ModifyOrderAPI.php?orderId=" & ordID & "&newQuantity=" & qty1 & "&newPrice=" & p1 & "&marketValue=" & mv1 & "&newInstruction=" & Instruction1 & "&newExpiry=" & expiry1 & "&newGtd=" & newExpiry1 & "&newMinQty=" & txtmin.Text & "&newMaxFloor=" & txtmax.Text & "&newStopPrice=" & txtStopPrice.Text

            Else
                newp1 = Master.ServerPath & "/API/ModifyOrderAPI.php?orderId=" & ordID & "&newQuantity=" & qty1 & "&newPrice=" & p1 & "&marketValue=" & mv1

            End If

            Dim newret1 As String = Master.GetSKPage(newp1, False, "", 0, "", "", "", 10000, False, False)
            Dim newindex1 As Integer
            ' Success is detected by finding the word for success in the reply, in the language of
            ' the current UI. InStr on a Nothing reply returns 0, which counts as failure.
            If Master.Lang = 0 Then
                newindex1 = InStr(newret1, "Success", CompareMethod.Text)
            Else
                newindex1 = InStr(newret1, "بنجاح", CompareMethod.Text)

            End If

            ' On failure an attention sound plays, the submit and side buttons come back, and the
            ' raw server reply is shown as the message.
            If newindex1 <= 0 Then
                My.Computer.Audio.Play(My.Resources.Soft_Attention, AudioPlayMode.Background)
                RepliedFailModifyToChart = False
                Me.lblmsg.ForeColor = Color.Red
                lblmsg.BackColor = Color.FromArgb(255, 192, 192)
                cmdSubmit.Enabled = True
                SwitchToBuy.Enabled = True
                SwitchToSell.Enabled = True
                Application.DoEvents()
                Master.BroadCastBackRequest()
                lblmsg.Text = newret1
                Master.BroadCastFrontRequiest()
            Else
                ' On success the submit button stays disabled while isModifying is still True, so
                ' the same change cannot be resent.
                My.Computer.Audio.Play(My.Resources.OrderSuccessful, AudioPlayMode.Background)
                CalledFromChartToModify = False
                Me.lblmsg.ForeColor = Color.Green
                lblmsg.BackColor = Color.LightGreen
                If isModifying = True Then
                    cmdSubmit.Enabled = False
                End If
                Master.BroadCastBackRequest()
                Dim newqty As String = txtqty.Text
                ' The new price and quantity are read for the message before the boxes are
                ' cleared; clearing first would show empty values.
                Dim newprice1 As String = IIf(chkMarketValue.Checked = True, "MKT", txtPrice.Text)
                lblmsg.Text = newret1 & " New price  = " & newprice1 & ", New QTY = " & newqty
                txtqty.Text = ""
                txtPrice.Text = ""
                Master.BroadCastFrontRequiest()

            End If
        End If


    End Sub

#End Region
#End Region
End Class
End Namespace
