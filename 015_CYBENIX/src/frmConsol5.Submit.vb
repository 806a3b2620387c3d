' Handles the order form's submit button in two modes, chosen by isModifying: placing a new order
' or modifying an existing one. For a new order, the handler validates and confirms it, checks it
' against the watchlist's bid and offer, and turns combo texts into codes held in form fields. It
' then hands off to DoRestinThread and pumps messages until allDone. For a modification, it builds
' a ModifyOrderAPI query from local values, calls GetSKPage and judges the reply by looking for a
' success word in the current language. Every BroadCastBackRequest call is followed by a
' BroadCastFrontRequiest before the handler returns, and Option Compare Text makes plain string
' comparisons such as the user type and sub-account checks case-insensitive.
Option Compare Text
Imports Infragistics.UltraChart.Shared.Styles
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Microsoft.VisualBasic.DateAndTime
Imports System.ServiceModel
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports CYBENIX.CybenixChart
Imports CookComputing.XmlRpc
Imports System.ComponentModel.Design
Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

    Private Async Sub cmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click
        ' Once isclosed is set, a click does nothing in either mode.
        If isclosed Then Exit Sub
        If Not isModifying Then
            ' ExpTime is cleared first so a time from an earlier order is only sent again if
            ' lblTime is visible below.
            ExpTime = ""
            ' While search is set the click is ignored; a failed validation resets search to False
            ' before leaving.
            If search Then Exit Sub
            Try
                If Not ValidateInputs() Then search = False : Exit Sub
                Try

                    ' Custodian comes from column 1 of the selected row only when the combo is
                    ' enabled and has rows; any exception while reading it, such as having no
                    ' selected row, falls back to an empty custodian.
                    If CboCustodian.Enabled Then
                        If CboCustodian.Rows.Count > 0 Then
                            custodian = CboCustodian.SelectedRow.Cells(1).Value
                        Else
                            custodian = ""
                        End If
                    Else
                        custodian = ""
                    End If
                Catch ex As Exception
                    custodian = ""
                End Try

                ' BasketOrder is a ready-made query fragment, 1 or 0 by the checkbox; client users
                ' send no basket parameter at all.
                If CkBasketOrder.Checked Then
                    BasketOrder = "&apiBasketOrder=1"
                Else
                    BasketOrder = "&apiBasketOrder=0"
                End If
                If UserType = "client" Then
                    BasketOrder = ""
                End If
                ' The controls are disabled and repainted before any dialog appears, so the order
                ' cannot be submitted twice. Every cancel exit below re-enables them, clears
                ' Submitting and calls BroadCastFrontRequiest.
                cmdSubmit.Enabled = False
                cbSymbols.Enabled = False
                Application.DoEvents()
                Submitting = True
                BroadCastBackRequest()
                Dim precision As Integer = TickerIdVsPrecision(SelectedTID)
                If precision = 0 Then precision = 2
                ' A disabled price box means a market order, so the confirmation shows MKT as the
                ' price.
                If Me.txtPrice.Enabled Then
                    Me.txtPrice.Text = Me.txtPrice.Text
                    pr = Me.txtPrice.Text
                Else
                    pr = "MKT"
                End If

                ' Lang 0 shows English and any other value Arabic; the confirmation says Buy when
                ' BuySell is 1 and Sell for any other value.
                If Lang = 0 Then
                    If BuySell = 1 Then
                        If ConfirmOrder("Buy", Me.txtqty.Text, Me.cbSymbols.UltraTextEditor1.Text, pr, Me.txtUName.Text, Me.lblname1.Text) = Windows.Forms.DialogResult.No Then cmdSubmit.Enabled = True : cbSymbols.Enabled = True : Application.DoEvents() : Submitting = False : BroadCastFrontRequiest() : Exit Sub
                    Else
                        If ConfirmOrder("Sell", Me.txtqty.Text, Me.cbSymbols.UltraTextEditor1.Text, pr, Me.txtUName.Text, Me.lblname1.Text) = Windows.Forms.DialogResult.No Then cmdSubmit.Enabled = True : cbSymbols.Enabled = True : Application.DoEvents() : Submitting = False : BroadCastFrontRequiest() : Exit Sub
                    End If
                Else
                    If BuySell = 1 Then
                        If ConfirmOrder("شراء", Me.txtqty.Text, Me.cbSymbols.UltraTextEditor1.Text, pr, Me.txtUName.Text, Me.lblname1.Text) = Windows.Forms.DialogResult.No Then cmdSubmit.Enabled = True : cbSymbols.Enabled = True : Application.DoEvents() : Submitting = False : BroadCastFrontRequiest() : Exit Sub
                    Else
                        If ConfirmOrder("بيع", Me.txtqty.Text, Me.cbSymbols.UltraTextEditor1.Text, pr, Me.txtUName.Text, Me.lblname1.Text) = Windows.Forms.DialogResult.No Then cbSymbols.Enabled = True : cmdSubmit.Enabled = True : Application.DoEvents() : Submitting = False : BroadCastFrontRequiest() : Exit Sub
                    End If
                End If
                ' Offer and bid come from columns 8 and 6 of the first watchlist row with commas
                ' removed; Val reads text that does not start with a number as 0.
                Dim offer As Double = Val(DsWatchlist.DtWatchlistDs.Rows(0).Item(8).ToString.Replace(",", ""))
                Dim bid As Double = Val(StripCommas(DsWatchlist.DtWatchlistDs.Rows(0).Item(6)))
                ' A limit buy above the offer, or a limit sell below the bid, asks for a second
                ' confirmation, and market orders skip both checks. With an offer of 10.50, a buy
                ' at 10.60 warns, but a buy at 10.50 does not, because the test is strictly
                ' greater.
                If Val(Me.txtPrice.Text.Replace(",", "")) > offer And Not chkMarketValue.Checked And BuySell = "1" Then
                    If Lang = 0 Then
                        If MsgBox("Warning : Price entered is higher than the offer price in the market. Are you sure you want to place order?", MsgBoxStyle.YesNo, "Confirm Order") = MsgBoxResult.No Then cmdSubmit.Enabled = True : cbSymbols.Enabled = True : Application.DoEvents() : Submitting = False : BroadCastFrontRequiest() : Exit Sub
                    Else
                        If MsgBox("تحذير: السعر المدخل أعلى من السعر المعروض في السوق. هل أنت متأكد من رغبتك بوضع الطلب ؟", MsgBoxStyle.YesNo, "تأكيد الطلب ") = MsgBoxResult.No Then cmdSubmit.Enabled = True : cbSymbols.Enabled = True : Application.DoEvents() : Submitting = False : BroadCastFrontRequiest() : Exit Sub
                    End If

                End If
                If Val(Me.txtPrice.Text.Replace(",", "")) < bid And Not chkMarketValue.Checked And BuySell = "-1" Then
                    If Lang = 0 Then
                        If MsgBox("Warning : Price entered is lower than bid price in the market. Are you sure you want to place order?", MsgBoxStyle.YesNo, "Confirm Order") = MsgBoxResult.No Then cmdSubmit.Enabled = True : cbSymbols.Enabled = True : Application.DoEvents() : Submitting = False : BroadCastFrontRequiest() : Exit Sub
                    Else
                        If MsgBox("تحذير: السعر المدخل أقل من سعر الطلب في السوق. هل أنت متأكد من رغبتك بوضع الطلب ؟", MsgBoxStyle.YesNo, "تأكيد الطلب") = MsgBoxResult.No Then cmdSubmit.Enabled = True : cbSymbols.Enabled = True : Application.DoEvents() : BroadCastFrontRequiest() : Submitting = False : Exit Sub
                    End If
                End If
                ' The validity text is matched as a case-insensitive substring of column 2, and
                ' column 1 of the first matching row becomes the expiry code. Expiry is not
                ' cleared here, so when nothing matches it keeps its earlier value.
                For Each dr As DataRow In ObjDsAll.DtExp.Rows
                    If InStr(dr(2), Me.cbValidity.Text, CompareMethod.Text) > 0 Then
                        Expiry = dr(1)
                        Exit For
                    End If
                Next
                If Expiry = "" Then Expiry = "0"
                ' Instruction is resolved the same way from DtMarketInstruction and is set to -1
                ' if still empty.
                For Each drInst As DataRow In ObjDsAll.DtMarketInstruction
                    If InStr(drInst(2), Me.cboInst.Text, CompareMethod.Text) > 0 Then
                        Instruction = drInst(1)
                        Exit For
                    End If
                Next
                If Instruction = "" Then Instruction = "-1"
                ' TickerId is read from column 16 of the same first watchlist row that supplied
                ' bid and offer.
                TickerId = DsWatchlist.DtWatchlistDs.Rows(0).Item(16)
                If TickerId = "" Then TickerId = "0"
                'ordersources:
                For Each drSource As DataRow In ObjDsAll.Dtordersource
                    ' Order source takes column 1 as the text and column 0 as the code; clients
                    ' always get source 0 regardless of the combo.
                    If InStr(drSource(1), Me.cboOrders.Text, CompareMethod.Text) > 0 Then
                        OrderSource = drSource(0)
                        Exit For
                    End If
                Next

                If UserType = "client" Then
                    OrderSource = 0
                End If
                ' Counts calendar days between the chosen date and now, plus one. A date two days
                ' ahead gives DateDiff -2, absolute value 2, so ExpireDay is 3; today gives 1.
                ExpireDay = Math.Abs(DateDiff(DateInterval.Day, CDate(cboDays.Value), Now())) + 1
                If lblTime.Visible Then
                    ExpTime = lblTime.Tag
                End If
                Submitting = True
                ' The label turns briefly red, then is recoloured by side, light steel blue for
                ' buys and white otherwise. DoEvents makes the processing text appear before
                ' sending starts.
                Me.lblmsg.ForeColor = Color.Red
                Me.lblmsg.BackColor = Color.FromArgb(255, 192, 192)
                Me.lblOrderStatus.BackColor = Me.lblmsg.BackColor
                Me.lnkPrintOrderDetails.Visible = False
                If Lang = 0 Then
                    Me.lblmsg.Text = "Processing Order ..."
                Else
                    Me.lblmsg.Text = "جاري معالجة الطلب ..."
                End If

                Me.lblmsg.ForeColor = Color.Black
                If BuySell = "1" Then
                    Me.lblmsg.BackColor = Color.LightSteelBlue
                Else
                    Me.lblmsg.BackColor = Color.White
                End If
                Me.lblOrderStatus.BackColor = Me.lblmsg.BackColor
                Application.DoEvents()

                ' Quantity is normalised in the box itself, so 1,500 becomes 1500 and text without
                ' a leading number becomes 0.
                Me.txtqty.Text = Val(StripCommas(Me.txtqty.Text))
                CustomerNumber = txtUName.Text
                ' The sub-account fragment ends in 0 for the Main account and in the combo's value
                ' otherwise.
                subUserAccout = "&apiSubUserId="
                If cbosub.Text = "Main" Then
                    subUserAccout &= "0"
                Else
                    subUserAccout &= cbosub.Value
                End If

                ' A token is fetched only when missing; if it is still Nothing afterwards, it
                ' becomes an empty string so later code never sees Nothing.
                If token = "" Or IsNothing(token) Then
                    getToken()
                End If

                newMargin = "&apiStopLoss="

                Dim sOrderTime As Date = Now()
                If IsNothing(token) Then
                    token = ""
                End If
                ' The loop pumps window messages until allDone is set, so the form keeps
                ' repainting while the handler waits. After that, ok decides whether the symbol
                ' box is selected and focused for the next order.
                DoRestinThread()
                Do While Not allDone
                    Application.DoEvents()
                Loop
                Dim eOrderTime As Date = Now()
                Dim totalOrderTime As TimeSpan = eOrderTime - sOrderTime
                If ok Then Me.cbSymbols.UltraTextEditor1.SelectAll() : Me.cbSymbols.Focus()
            Catch ex As Exception
                ' Any exception in the new-order path re-enables the controls, clears Submitting
                ' and shows the exception text; BroadCastFrontRequiest still runs at the end of
                ' the handler.
                cmdSubmit.Enabled = True : cbSymbols.Enabled = True : Application.DoEvents() : Submitting = False
                Me.lblmsg.Text = ex.Message
            End Try
        Else
            ' Cancel here leaves before anything is changed or broadcast.
            If Lang = 0 Then
                If MessageBox.Show("Are you sure that you want to modify Order Id =  " & ordID, "Modify Order", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False) = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Else
                If MessageBox.Show("هل أنت متأكد من رغبتك بتعديل الطلب رقم =  " & ordID, "تعديل طلب", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False) = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End If


            ' These locals start as Nothing, and in Visual Basic Nothing compares equal to an
            ' empty string, so an unmatched validity gives 0 and an unmatched instruction gives
            ' -1.
            Dim newExpiry As String
            For Each dr As DataRow In ObjDsAll.DtExp.Rows
                If InStr(dr(2), Me.cbValidity.Text, CompareMethod.Text) > 0 Then
                    newExpiry = dr(1)
                    Exit For
                End If
            Next
            If newExpiry = "" Then newExpiry = "0"
            Dim newInstruction As String
            For Each drInst As DataRow In ObjDsAll.DtMarketInstruction
                If InStr(drInst(2), Me.cboInst.Text, CompareMethod.Text) > 0 Then
                    newInstruction = drInst(1)
                    Exit For
                End If
            Next
            If newInstruction = "" Then newInstruction = "-1"
            Dim GTDTime As String

            ' Uses the same day count as ExpireDay, so a date one day ahead gives 2; a visible but
            ' empty time label sends 00:00:00.
            GTDTime = Math.Abs(DateDiff(DateInterval.Day, CDate(cboDays.Value), Now())) + 1
            If lblTime.Visible Then
                ExpTime = lblTime.Tag
                If ExpTime = "" Then ExpTime = "00:00:00"
            End If


            Dim newQuantity As String
            newQuantity = Me.txtqty.Text
            Dim newPrice As String
            Dim newMarketValue As String
            ' Here the market checkbox, not the price box state, decides the price: either MKT
            ' with marketValue 1, or the typed price with 0.
            If Me.chkMarketValue.Checked Then
                newPrice = "MKT"
                newMarketValue = 1
            Else
                newPrice = Me.txtPrice.Text
                newMarketValue = 0
            End If


            Me.lblmsg.ForeColor = Color.Red
            Me.lblmsg.BackColor = Color.FromArgb(255, 192, 192)
            Me.lblOrderStatus.BackColor = Me.lblmsg.BackColor
            If Lang = 0 Then
                Me.lblmsg.Text = "Processing Order ..."
            Else
                Me.lblmsg.Text = "جاري معالجة الطلب ..."
            End If
            Me.lblmsg.ForeColor = Color.Black

            If BuySell = "1" Then
                Me.lblmsg.BackColor = Color.LightSteelBlue
            Else
                Me.lblmsg.BackColor = Color.White
            End If
            Me.lblOrderStatus.BackColor = Me.lblmsg.BackColor
            Application.DoEvents()

            Dim strOrder As String
            ' When isNotModifyEnabled is True the query carries min quantity, max floor, stop
            ' price, validity, instruction and expiry time as well; otherwise only quantity, price
            ' and market value are sent.
            If isNotModifyEnabled Then
                strOrder = ServerPath & "/API/ModifyOrderAPI.php?orderId=" & ordID & "&newQuantity=" & newQuantity & "&newPrice=" & newPrice & "&marketValue=" & newMarketValue & "&newInstruction=" & newInstruction & "&newExpiry=" & newExpiry & "&newGtd=" & GTDTime & "&newMinQty=" & Me.txtmin.Text & "&newMaxFloor=" & Me.txtmax.Text & "&newStopPrice=" & Me.txtStopPrice.Text & "&apiExpiryTime=" & ExpTime


            Else
                strOrder = ServerPath & "/API/ModifyOrderAPI.php?orderId=" & ordID & "&newQuantity=" & newQuantity & "&newPrice=" & newPrice & "&marketValue=" & newMarketValue
            End If
            ' The reply text is the only result. Success means finding Success, or the Arabic
            ' success word when Lang is not 0, anywhere in it, case-insensitively.
            Dim ModifyResult As String = GetSKPage(strOrder, False, "", 0, "", "", "", 10000, False, False)
            Dim s As Integer
            If Lang = 0 Then
                s = InStr(ModifyResult, "Success", CompareMethod.Text)
            Else
                s = InStr(ModifyResult, "بنجاح", CompareMethod.Text)
            End If

            ' On failure the attention sound plays, submit is re-enabled for another attempt and
            ' the server reply becomes the message.
            If s <= 0 Then
                My.Computer.Audio.Play(My.Resources.Soft_Attention, AudioPlayMode.Background)
                RepliedFailModifyToChart = False
                Me.lblmsg.ForeColor = Color.Red
                Me.lblmsg.BackColor = Color.FromArgb(255, 192, 192)
                Me.lblOrderStatus.BackColor = Me.lblmsg.BackColor
                Me.lnkPrintOrderDetails.Visible = False
                Me.cmdSubmit.Enabled = True
                Application.DoEvents()
                BroadCastBackRequest()
                Me.lblmsg.Text = ModifyResult
                BroadCastFrontRequiest()
            Else
                ' On success the chart flag is cleared and submit stays disabled while still
                ' modifying. The new price and quantity are read before the boxes are cleared so
                ' the message can show them.
                My.Computer.Audio.Play(My.Resources.OrderSuccessful, AudioPlayMode.Background)
                CalledFromChartToModify = False

                Me.lblmsg.ForeColor = Color.Green
                Me.lblmsg.BackColor = Color.LightGreen
                Me.lblOrderStatus.BackColor = Me.lblmsg.BackColor
                If isModifying Then
                    Me.cmdSubmit.Enabled = False
                End If
                BroadCastBackRequest()


                Dim newQt, newPr As String
                newQt = Me.txtqty.Text
                newPr = IIf(chkMarketValue.Checked, "MKT", Me.txtPrice.Text)
                Me.lblmsg.Text = ModifyResult & " New price " & " = " & newPr & ", " & "New QTY = " & newQt
                Me.txtqty.Text = ""
                Me.txtPrice.Text = ""
                BroadCastFrontRequiest()
            End If
        End If
        ' Runs after both paths, including after a caught exception, so the modify path calls
        ' BroadCastFrontRequiest twice.
        BroadCastFrontRequiest()

    End Sub

End Class
End Namespace
