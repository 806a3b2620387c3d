' Handles the order form's submit button: it places a new order when isModifying is False and
' changes an existing order otherwise. Option Compare Text makes every = string comparison here
' case-insensitive, including those inside the LINQ Where clauses. A new order goes through input
' validation, a confirmation dialog, price warnings against watchlist values, an optional check
' for matching resting orders and a server-supplied confirmation. It then maps combo texts to
' codes from Master.ObjDsAll tables and hands off to DoRestinThread. A modification confirms,
' builds a ModifyOrderAPI.php URL, sends it and reads the reply for a success word.
Option Compare Text

#Region "Imports"

Imports Infragistics.Win.UltraWinEditors
Imports System.ServiceModel
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports RemotingEvents
Imports System.Media
Imports Infragistics.Win.UltraWinGrid
Imports System.Xml.Serialization
Imports CookComputing.XmlRpc
Imports ZalriVio

#End Region

Namespace CYBENIX
Partial Public Class frmConsol3


#Region "private click cmdSubmit"
    ''' <summary>
    ''' Async is declared but nothing is awaited, so the whole handler runs on the UI thread.
    ''' Application.DoEvents calls keep the form painting while it runs. A closed form, or an active
    ''' search in the submit branch, makes the click do nothing.
    ''' </summary>
    Private Async Sub cmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click
        If isclosed Then Exit Sub
        If isModifying = False Then
            If search = True Then Exit Sub
            Try

                If Master.UserType = "client" Then


                End If
                ' Validation fails before any control is disabled or any broadcast is sent, so
                ' resetting search is the only cleanup needed here.
                If Not ValidateInputs() Then
                    search = False
                    Exit Sub

                End If


                ' Cells(1) of the selected custodian row supplies the value. If the list has rows
                ' but nothing is selected, the exception is swallowed and custodian keeps the
                ' empty string set just before.
                If CboCustodian.Enabled Then
                    Try
                        custodian = ""
                        If CboCustodian.Rows.Count > 0 Then
                            custodian = CboCustodian.SelectedRow.Cells(1).Value
                        Else
                            custodian = ""
                        End If
                    Catch ex As Exception

                    End Try

                Else
                    custodian = ""

                End If

                ' Holds a query-string fragment carrying the basket flag as 1 or 0. Client users
                ' get an empty fragment, so the flag is left out for them entirely.
                If (CkBasketOrder.Checked) Then
                    BasketOrder = "&apiBasketOrder=1"
                Else
                    BasketOrder = "&apiBasketOrder=0"
                End If

                If (Master.UserType = "client") Then
                    BasketOrder = ""
                End If

                ' Disabling the submit and side buttons blocks a second click while DoEvents is
                ' pumping messages. Every cancel path below re-enables them and clears Submitting.
                cmdSubmit.Enabled = False
                SwitchToBuy.Enabled = False
                SwitchToSell.Enabled = False

                Application.DoEvents()
                Master.frm.Activate()
                Submitting = True

                ' Pairs with the Master.BroadCastFrontRequiest calls made on every cancel path and
                ' at the end of the handler.
                Master.BroadCastBackRequest()
                Dim marketValue As Integer

                ' A precision of 0 from TickerIdVsPrecision is replaced with 2.
                marketValue = Master.TickerIdVsPrecision(SelectedTID)
                If marketValue = 0 Then
                    marketValue = 2
                End If
                ' A disabled price box means a market order, so the confirmation shows "MKT"
                ' instead of a number.
                If txtPrice.Enabled Then
                    txtPrice.Text = txtPrice.Text
                    pr = txtPrice.Text
                Else
                    pr = "MKT"
                End If
                ' Lang 0 uses English side labels and any other value uses Arabic ones. Answering
                ' No in any branch undoes the UI lock and exits.
                If Master.Lang = 0 Then
                    If CDbl(BuySell) = 1 Then
                        If ConfirmOrder("Buy", txtqty.Text, cbSymbols.UltraTextEditor1.Text, pr, txtUName.Text,
                                        lblname1.Text) = Windows.Forms.DialogResult.No Then
                            cmdSubmit.Enabled = True
                            SwitchToBuy.Enabled = True
                            SwitchToSell.Enabled = True
                            cbSymbols.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            Master.frm.Activate()
                            Me.Activate()
                            Exit Sub
                        End If
                    Else

                        If ConfirmOrder("Sell", txtqty.Text, cbSymbols.UltraTextEditor1.Text, pr, txtUName.Text,
                                        lblname1.Text) = Windows.Forms.DialogResult.No Then
                            cmdSubmit.Enabled = True
                            SwitchToBuy.Enabled = True
                            cbSymbols.Enabled = True
                            SwitchToSell.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            Master.frm.Activate()
                            Me.Activate()
                            Exit Sub
                        End If

                    End If
                Else
                    If Me.BuySell = 1 Then
                        If ConfirmOrder("شراء", txtqty.Text, cbSymbols.UltraTextEditor1.Text, pr, txtUName.Text,
                                        lblname1.Text) = Windows.Forms.DialogResult.No Then
                            cmdSubmit.Enabled = True
                            cbSymbols.Enabled = True
                            SwitchToBuy.Enabled = True
                            SwitchToSell.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            Master.frm.Activate()
                            Me.Activate()
                            Exit Sub
                        End If
                    Else

                        If ConfirmOrder("بيع", txtqty.Text, cbSymbols.UltraTextEditor1.Text, pr, txtUName.Text,
                                        lblname1.Text) = Windows.Forms.DialogResult.No Then
                            cbSymbols.Enabled = True
                            cmdSubmit.Enabled = True
                            SwitchToBuy.Enabled = True
                            SwitchToSell.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            Master.frm.Activate()
                            Me.Activate()
                            Exit Sub
                        End If

                    End If

                End If

                ' Val reads only the leading numeric part once commas are removed. For example,
                ' "1,250.5" becomes 1250.5, and a non-numeric cell becomes 0. Column 8 is the
                ' buy-side threshold and column 6 is the sell-side threshold, both taken from the
                ' first watchlist row.
                Dim ihaveBid As Double = Val(DsWatchlist.DtWatchlistDs.Rows(0).Item(8).ToString.Replace(",", ""))
                Dim ihaveOffer As Double = Val(StripCommas(DsWatchlist.DtWatchlistDs.Rows(0).Item(6)))

                ' Applies only to limit buys (BuySell "1", market unchecked). Entering 1260
                ' against a column-8 value of 1250.5 raises the warning, while 1250 does not.
                ' Answering No aborts the submit with the usual UI restore.
                If Val(txtPrice.Text.Replace(",", "")) > ihaveBid And chkMarketValue.Checked = False And BuySell = "1" Then
                    If Master.Lang = 0 Then
                        Select Case MsgBox("Warning : Price entered is higher than the offer price in the market. Are you sure you want to place order?",
                                           vbYesNo, "Confirm Order")
                            Case vbNo
                                cmdSubmit.Enabled = True
                                cbSymbols.Enabled = True
                                SwitchToBuy.Enabled = True
                                SwitchToSell.Enabled = True
                                Application.DoEvents()
                                Submitting = False
                                Master.BroadCastFrontRequiest()
                                Master.frm.Activate()
                                Me.Activate()
                                Exit Sub

                        End Select
                    Else
                        If MsgBox("تحذير: السعر المدخل أعلى من السعر المعروض في السوق. هل أنت متأكد من رغبتك بوضع الطلب ؟",
                                  vbYesNo, "تأكيد الطلب ") = vbNo Then
                            cmdSubmit.Enabled = True
                            SwitchToBuy.Enabled = True
                            cbSymbols.Enabled = True
                            SwitchToSell.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            Master.BroadCastFrontRequiest()
                            Master.frm.Activate()
                            Me.Activate()
                            Exit Sub
                        End If


                    End If
                End If
                ' This is the sell counterpart: a limit sell priced below the column-6 value
                ' raises the warning.
                If Val(txtPrice.Text.Replace(",", "")) < ihaveOffer And chkMarketValue.Checked = False And BuySell = "-1" Then
                    If Master.Lang = 0 Then
                        Select Case MsgBox("Warning : Price entered is lower than bid price in the market. Are you sure you want to place order?",
                                           vbYesNo, "Confirm Order")
                            Case vbNo
                                cmdSubmit.Enabled = True
                                cbSymbols.Enabled = True
                                SwitchToBuy.Enabled = True
                                SwitchToSell.Enabled = True
                                Application.DoEvents()
                                Submitting = False
                                Master.BroadCastFrontRequiest()
                                Master.frm.Activate()
                                Me.Activate()
                                Exit Sub

                        End Select
                    Else
                        If MsgBox("تحذير: السعر المدخل أقل من سعر الطلب في السوق. هل أنت متأكد من رغبتك بوضع الطلب ؟",
                                  vbYesNo, "تأكيد الطلب") = vbNo Then
                            cmdSubmit.Enabled = True
                            SwitchToBuy.Enabled = True
                            SwitchToSell.Enabled = True
                            cbSymbols.Enabled = True
                            Application.DoEvents()
                            Master.BroadCastFrontRequiest()
                            Submitting = False
                            Master.frm.Activate()
                            Me.Activate()
                            Exit Sub
                        End If
                    End If
                End If

                ' Any exception in this block is swallowed and the submit continues without the
                ' warning. For example, no selected row in cbSymbols makes reading MarketSymbol
                ' throw.
                Try

                    If Master.NotifyMeWhenPlacingAnOrderOnTheOppositeDirection Then

                        Dim objExistOrder1 As Orders
                        Dim side As String = ""
                        Dim Custodianoppos As String = ""
                        Dim sub_userAccount As String = "0"
                        Dim symbol As String = cbSymbols.Selected_Row.Cells("MarketSymbol").Value.ToString
                        ' If reading the custodian or sub-account throws, the values already set
                        ' are kept: Custodianoppos stays "" and sub_userAccount stays "0". The
                        ' lookup then runs with them. If BuySell is neither "1" nor "-1", side
                        ' stays empty and no lookup runs.
                        Try
                            If BuySell = "1" Then
                                side = "Sell"
                            ElseIf BuySell = "-1" Then
                                side = "Buy"
                            End If
                            If Me.CboCustodian.Value Is Nothing Then
                                Custodianoppos = "0"
                            Else

                                Custodianoppos = Me.CboCustodian.SelectedRow.Cells(1).Value.ToString
                            End If
                            If Me.cbosub.Value Is Nothing Then
                                sub_userAccount = "0"
                            Else

                                sub_userAccount = Me.cbosub.Value.ToString
                            End If
                        Catch ex As Exception

                        End Try

                        If side = "Buy" Then
                            ' Right() compares only the trailing symbol.Length
                            ' characters of each stored symbol, so a stored symbol that carries a
                            ' prefix still matches. A match also needs the same custodian and
                            ' sub-account text. FirstOrDefault is used because only the existence
                            ' of one opposite order matters.
                            objExistOrder1 = (From item In Master.objMasterAPIConnection.OrderList
                             Where (Strings.Right(CStr(item.Symbol), symbol.Length) = symbol And
                                    item.side.ToLower = "sell" And
                                    CStr(item.custodian) = Custodianoppos And
                                    CStr(item.SubAccountID) = sub_userAccount)).FirstOrDefault
                        ElseIf side = "Sell" Then
                            ' Mirrors the query above with the stored side reversed. Only whether
                            ' a match exists matters.
                            objExistOrder1 = (From item In Master.objMasterAPIConnection.OrderList
                             Where (Strings.Right(CStr(item.Symbol), symbol.Length) = symbol And
                                    item.side.ToLower = "buy" And
                                    CStr(item.custodian) = Custodianoppos And
                                    CStr(item.SubAccountID) = sub_userAccount)).FirstOrDefault
                        End If
                        If Not objExistOrder1 Is Nothing Then

                            ' This cancel path, like the confirmation one below, re-enables
                            ' cmdSubmit, cbSymbols and the side buttons.
                            If MessageBox.Show(Me, "CROSS ORDER: There is an order on the opposite direction for this Symbol that may get filled instantly, Are you sure you want to continue?", "CROSS ORDER", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                                Me.cmdSubmit.Enabled = True
                                Me.cbSymbols.Enabled = True
                                Me.SwitchToBuy.Enabled = True
                                Me.SwitchToSell.Enabled = True
                                Application.DoEvents()
                                Master.BroadCastFrontRequiest()
                                Me.Submitting = False
                                Me.Activate()
                                Me.cbSymbols.Focus()
                                Exit Sub
                            End If


                        End If
                    End If
                Catch ex As Exception

                End Try

                ' The server text has "1|" removed before it is shown. Answering No undoes the UI
                ' lock and returns focus to the symbol box.
                If NeedsConfirmation Then
                    If ConfirmationText.Value IsNot Nothing Then
                        If MessageBox.Show(Me, ConfirmationText.Value.Replace("1|", ""), "CybenixTrader", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                            Me.cmdSubmit.Enabled = True
                            Me.cbSymbols.Enabled = True
                            Me.SwitchToBuy.Enabled = True
                            Me.SwitchToSell.Enabled = True
                            Application.DoEvents()
                            Master.BroadCastFrontRequiest()
                            Me.Submitting = False
                            Me.Activate()
                            Me.cbSymbols.Focus()
                            Exit Sub
                        End If
                    End If
                End If
                ' Finds the first DtExp row whose column 2 contains the validity combo text,
                ' compared case-insensitively, and takes its column 1 code. Expiry is not declared
                ' in this branch, so it keeps any earlier value when no row matches.
                For Each rowfil As DataRow In Master.ObjDsAll.DtExp.Rows
                    If InStr(rowfil.Item(2), cbValidity.Text, CompareMethod.Text) > 0 Then
                        Expiry = rowfil.Item(1)
                        Exit For
                    End If
                Next

                ' An empty expiry code is sent as "0".
                If Expiry = "" Then
                    Expiry = "0"
                End If

                ' Works the same way as the expiry lookup. Column 2 text of DtMarketInstruction is
                ' matched and its column 1 code is taken, and an empty result becomes "-1".
                For Each rowfilInst As DataRow In Master.ObjDsAll.DtMarketInstruction
                    If InStr(rowfilInst.Item(2), cboInst.Text, CompareMethod.Text) > 0 Then
                        Instruction = rowfilInst.Item(1)
                        Exit For
                    End If
                Next

                If Instruction = "" Then
                    Instruction = "-1"
                End If

                ' The ticker id comes from column 16 of the first watchlist row, and an empty
                ' value becomes "0".
                TickerId = DsWatchlist.DtWatchlistDs.Rows(0).Item(16)
                If TickerId = "" Then
                    TickerId = "0"
                End If
                ' Matches the order-source combo text against column 1 and takes the column 0
                ' code. Client users are then forced to source 0.
                For Each rowfil1 As DataRow In Master.ObjDsAll.Dtordersource
                    If InStr(rowfil1.Item(1), cboOrders.Text, CompareMethod.Text) > 0 Then
                        OrderSource = rowfil1.Item(0)
                        Exit For
                    End If
                Next

                If Master.UserType = "client" Then
                    OrderSource = 0


                End If
                ' ExpireDay is the absolute number of days between the picked date and today. A
                ' date three days ahead gives "3", as does one three days back. If cboDays holds
                ' no date, the conversion throws and ExpireDay keeps its previous value.
                Dim ExpireDate1 As Date
                Try
                    ExpireDate1 = cboDays.Value
                    ExpireDay = Math.Abs(DateDiff(DateInterval.Day, ExpireDate1.Date, Now.Date)).ToString

                Catch ex As Exception

                End Try

                ' The expiry time is taken from the label's Tag only while the label is shown.
                ' Otherwise ExpTime keeps whatever value it already had.
                If Me.lblTime.Visible = True Then
                    ExpTime = Me.lblTime.Tag
                End If
                Submitting = True
                lblmsg.ForeColor = Color.Red
                lblmsg.BackColor = Color.FromArgb(255, 192, 192)
                ' Switches to the third tab so lblmsg, the status message, is in view. Its
                ' background then marks the side: steel blue for buy, white otherwise.
                Me.UltraTabControl1.SelectedTab = Me.UltraTabControl1.Tabs(2)
                If Master.Lang = 0 Then
                    lblmsg.Text = "Processing Order ..."
                Else
                    lblmsg.Text = "جاري معالجة الطلب ..."
                End If

                lblmsg.ForeColor = Color.Black
                If BuySell = "1" Then
                    lblmsg.BackColor = Color.LightSteelBlue
                Else
                    lblmsg.BackColor = Color.White
                End If

                Application.DoEvents()
                ' Strips commas before Val so "1,500" becomes 1500 rather than 1. The Decimal is
                ' then written back as text, so the box shows the quantity being sent.
                txtqty.Text = CDec(Val(StripCommas(txtqty.Text)))
                CustomerNumber = txtUName.Text

                ' Builds the sub-account fragment: "Main" (any case) adds 0, and any other choice
                ' adds cbosub.Value. If Value is Nothing, & adds nothing, leaving the parameter
                ' without a value.
                subUserAccout = "&apiSubUserId="

                If (cbosub.Text = "Main") Then
                    subUserAccout = subUserAccout + "0"
                Else
                    subUserAccout = subUserAccout & Me.cbosub.Value
                End If

                ' A token is fetched only when none is held. If getToken still leaves it Nothing,
                ' it is set to "" so later concatenation works.
                If token = "" Or IsNothing(token) Then
                    getToken()
                End If

                newMargin = "&apiStopLoss="
                Dim dd As Date
                dd = Now
                If IsNothing(token) Then
                    token = ""
                End If

                ' The loop below ends only when allDone becomes True, and pumps messages meanwhile
                ' so the UI stays live. If allDone never turns True, the handler never returns. dd
                ' and dd2 bracket this wait, and dd3 is the elapsed time.
                DoRestinThread()


                While allDone = False
                    Application.DoEvents()

                End While


                Dim dd2 As Date
                dd2 = Now
                Dim dd3 As New TimeSpan

                dd3 = dd2 - dd

                ' After a successful send, the symbol text is selected and focused so the next
                ' order can be typed over it.
                If ok Then
                    cbSymbols.UltraTextEditor1.SelectAll()
                    cbSymbols.Focus()

                End If


            Catch ex As Exception
                ' Restores the submit UI after any unexpected error. Control then falls through to
                ' the BroadCastFrontRequiest at the end of the handler.
                cmdSubmit.Enabled = True
                cbSymbols.Enabled = True
                SwitchToBuy.Enabled = True
                SwitchToSell.Enabled = True
                Submitting = False
            End Try

        Else ' ------------------------------------ for modify only

            ' In modify mode, the dialog uses DefaultDesktopOnly and no owner form. Cancel sends
            ' the matching BroadCastFrontRequiest and exits before anything changes.
            Master.frm.Activate()
            Master.BroadCastBackRequest()
            If Master.Lang = 0 Then
                If MessageBox.Show("Are you sure that you want to modify Order Id =  " & ordID, "Modify Order",
                                   MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                                   MessageBoxOptions.DefaultDesktopOnly, False) = Windows.Forms.DialogResult.Cancel Then
                    Master.BroadCastFrontRequiest()
                    Exit Sub
                End If

            Else

                If MessageBox.Show("هل أنت متأكد من رغبتك بتعديل الطلب رقم =  " & ordID, "تعديل طلب",
                                   MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                                   MessageBoxOptions.DefaultDesktopOnly, False) = Windows.Forms.DialogResult.Cancel Then
                    Master.BroadCastFrontRequiest()
                    Exit Sub

                End If

            End If

            ' Repeats the submit branch's matching-order check, with the same swallowing of
            ' errors. Cancelling here re-enables only cmdSubmit and cbSymbols.
            Try

                If Master.NotifyMeWhenPlacingAnOrderOnTheOppositeDirection Then

                    Dim objExistOrder As Orders
                    Dim side As String = ""
                    Dim Custodianoppos As String = ""
                    Dim sub_userAccount As String = "0"
                    Dim symbol As String = cbSymbols.Selected_Row.Cells("MarketSymbol").Value.ToString
                    Try
                        If BuySell = "1" Then
                            side = "Sell"
                        ElseIf BuySell = "-1" Then
                            side = "Buy"
                        End If
                        If Me.CboCustodian.Value Is Nothing Then
                            Custodianoppos = "0"
                        Else

                            Custodianoppos = Me.CboCustodian.SelectedRow.Cells(1).Value.ToString
                        End If
                        If Me.cbosub.Value Is Nothing Then
                            sub_userAccount = "0"
                        Else

                            sub_userAccount = Me.cbosub.Value.ToString
                        End If
                    Catch ex As Exception

                    End Try

                    If side = "Buy" Then
                        objExistOrder = (From item In Master.objMasterAPIConnection.OrderList
                         Where (Strings.Right(CStr(item.Symbol), symbol.Length) = symbol And
                                item.side.ToLower = "sell" And
                                CStr(item.custodian) = Custodianoppos And
                                CStr(item.SubAccountID) = sub_userAccount)).FirstOrDefault
                    ElseIf side = "Sell" Then
                        objExistOrder = (From item In Master.objMasterAPIConnection.OrderList
                         Where (Strings.Right(CStr(item.Symbol), symbol.Length) = symbol And
                                item.side.ToLower = "buy" And
                                CStr(item.custodian) = Custodianoppos And
                                CStr(item.SubAccountID) = sub_userAccount)).FirstOrDefault
                    End If
                    If Not objExistOrder Is Nothing Then

                        If MessageBox.Show(Me, "CROSS ORDER: There is an order on the opposite direction for this Symbol that may get filled instantly, Are you sure you want to continue?", "CROSS ORDER", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                            Me.cmdSubmit.Enabled = True
                            Me.cbSymbols.Enabled = True
                            Application.DoEvents()
                            Master.BroadCastFrontRequiest()
                            Me.Submitting = False
                            Me.Activate()
                            Me.cbSymbols.Focus()
                            Exit Sub
                        End If


                    End If
                End If
            Catch ex As Exception

            End Try
            Master.frm.Activate()
            Me.Activate()
            ' These are locals, so the lookups below do not touch the same-named values used by
            ' the submit branch.
            Dim Expiry As String
            Dim Instruction As String
            Dim OrderSource As String
            For Each rowfil As DataRow In Master.ObjDsAll.DtExp.Rows
                If InStr(rowfil.Item(2), cbValidity.Text, CompareMethod.Text) > 0 Then
                    Expiry = rowfil.Item(1)
                    Exit For
                End If
            Next

            If Expiry = "" Then
                Expiry = "0"
            End If

            For Each rowfilInst As DataRow In Master.ObjDsAll.DtMarketInstruction
                If InStr(rowfilInst.Item(2), cboInst.Text, CompareMethod.Text) > 0 Then
                    Instruction = rowfilInst.Item(1)
                    Exit For
                End If
            Next

            If Instruction = "" Then
                Instruction = "-1"
            End If


            If Master.UserType = "client" Then
                OrderSource = 0
            End If
            ' In modify mode, the day count is measured from the order's own date, myorderDate,
            ' not from today. An expiry seven days after the order date gives "7" whatever the
            ' current date. A failed conversion leaves ExpireDay1 unset, and the URL then carries
            ' an empty value.
            Dim ExpireDate1 As Date
            Dim myordfate As Date
            Dim ExpireDay1 As String
            Try
                ExpireDate1 = cboDays.Value
                myordfate = myorderDate
                ExpireDay1 = Math.Abs(DateDiff(DateInterval.Day, ExpireDate1.Date, myordfate.Date)).ToString
            Catch ex As Exception

            End Try

            ' When the mapped expiry code is "100", the GTD day count is sent as "0". The expiry
            ' time then comes from lblTime.Tag, defaulting to "00:00:00".
            If Expiry = "100" Then 'not modify on  gft
                ExpireDay1 = "0"
                Me.ExpTime = Me.lblTime.Tag
                If Me.ExpTime = "" Then
                    Me.ExpTime = "00:00:00"
                End If
            End If
            ' The quantity is sent as typed, commas included, so it is URL-escaped. Checking the
            ' market box sends price "MKT" with marketValue 1, and otherwise the typed price with
            ' 0.
            Dim qty As String = txtqty.Text
            Dim Price As String
            Dim marketvalue As String

            If chkMarketValue.Checked Then
                Price = "MKT"
                marketvalue = "1"
            Else
                Price = txtPrice.Text
                marketvalue = "0"
            End If

            lblmsg.ForeColor = Color.Red
            lblmsg.BackColor = Color.FromArgb(255, 192, 192)
            Me.UltraTabControl1.SelectedTab = Me.UltraTabControl1.Tabs(2)
            If Master.Lang = 0 Then
                lblmsg.Text = "Processing Order ..."
            Else
                lblmsg.Text = "جاري معالجة الطلب ..."
            End If

            lblmsg.ForeColor = Color.Black
            If BuySell = "1" Then
                lblmsg.BackColor = Color.LightSteelBlue
            Else
                lblmsg.BackColor = Color.White
            End If

            Application.DoEvents()

            ' apiTextTag58 is escaped, and Nothing is sent as an empty value.
            Dim mycustomFields As String = ""
            mycustomFields = mycustomFields & "&apiTextTag58=" & System.Uri.EscapeDataString(If(apiTextTag58, ""))

            Dim ordURL As String
            ' When isNotModifyEnabled is set, the URL also carries instruction, expiry, GTD days,
            ' min and max quantities, stop price and expiry time. Otherwise only quantity, price,
            ' the market flag and the custom fields go. The instruction, expiry and time codes are
            ' appended without escaping.
            If Master.isNotModifyEnabled Then
                ordURL = Master.ServerPath & "/API/ModifyOrderAPI.php?orderId=" & ordID & "&newQuantity=" & System.Uri.EscapeDataString(qty) &
                         "&newPrice=" & System.Uri.EscapeDataString(Price) & "&marketValue=" & marketvalue & "&newInstruction=" & Instruction &
                         "&newExpiry=" & Expiry & "&newGtd=" & ExpireDay1 & "&newMinQty=" & System.Uri.EscapeDataString(txtmin.Text) & "&newMaxFloor=" &
                         System.Uri.EscapeDataString(txtmax.Text) & "&newStopPrice=" & System.Uri.EscapeDataString(txtStopPrice.Text) & "&apiExpiryTime=" & Me.ExpTime & mycustomFields
            Else
                ordURL = Master.ServerPath & "/API/ModifyOrderAPI.php?orderId=" & ordID & "&newQuantity=" & System.Uri.EscapeDataString(qty) &
                             "&newPrice=" & System.Uri.EscapeDataString(Price) & "&marketValue=" & marketvalue & mycustomFields
            End If
            Dim rslt As String
            rslt = Master.GetSKPage(ordURL, False, "", 0, "", "", "", 10000, False, False)


            ' Success is decided by looking for a word in the reply in the user's language, with a
            ' case-insensitive InStr. For example, "Order modified successfully" matches
            ' "Success". Any reply without the word, an error page included, counts as failure.
            Dim succ As Integer
            If Master.Lang = 0 Then
                succ = InStr(rslt, "Success", CompareMethod.Text)
            Else
                succ = InStr(rslt, "بنجاح", CompareMethod.Text)
            End If


            ' On failure, the raw reply becomes the status text and the submit and side buttons
            ' are re-enabled so the user can retry.
            If succ <= 0 Then
                My.Computer.Audio.Play(My.Resources.Soft_Attention, AudioPlayMode.Background)
                RepliedFailModifyToChart = False
                lblmsg.ForeColor = Color.Red
                lblmsg.BackColor = Color.FromArgb(255, 192, 192)
                cmdSubmit.Enabled = True
                Me.SwitchToBuy.Enabled = True
                Me.SwitchToSell.Enabled = True
                Application.DoEvents()
                Master.BroadCastBackRequest()

                lblmsg.Text = rslt
                Master.BroadCastFrontRequiest()
                Master.frm.Activate()
                Me.Activate()
            Else

                My.Computer.Audio.Play(My.Resources.OrderSuccessful, AudioPlayMode.Background)
                CalledFromChartToModify = False
                lblmsg.ForeColor = Color.Green
                lblmsg.BackColor = Color.LightGreen
                ' After a successful change, cmdSubmit stays disabled while the form is still in
                ' modify mode.
                If isModifying Then
                    cmdSubmit.Enabled = False
                End If
                Master.BroadCastBackRequest()


                ' Quantity and price are captured before the inputs are cleared, so the status
                ' line can show what was sent. The tag 58 text is also cleared so the next request
                ' does not resend it.
                Dim txtqtymod As String = txtqty.Text
                Dim newPricemod As String = IIf(chkMarketValue.Checked, "MKT", txtPrice.Text)

                lblmsg.Text = rslt & " New price  = " & newPricemod & ", New QTY = " & txtqtymod

                txtqty.Text = ""
                txtPrice.Text = ""
                txtNotesToSend.Text = ""
                apiTextTag58 = ""

                Master.BroadCastFrontRequiest()
                Master.frm.Activate()
                Me.Activate()
            End If
        End If
        ' Runs after both branches unless an earlier Exit Sub returned. It brings the master form
        ' and this form back to the front.
        Master.BroadCastFrontRequiest()
        Master.frm.Activate()
        Me.Activate()
    End Sub
#End Region

End Class
End Namespace
