' Sends the order entered on the console to the server's order API on a background task, then
' handles the reply on the UI thread. The background step only builds one of four request URLs and
' stores the reply in Response. The continuation looks for a success word, shows the result, and
' on success takes the order number from the reply, passes an order record to
' Master.objMasterAPIConnection and resets the entry controls. Submitting, allDone, ok and
' Response are shared form-level values that tie the two steps together. Option Compare Text makes
' tests such as "Odd Lot" and "Main" case-insensitive.
Option Compare Text
Imports Infragistics
Imports System

Imports System.Data.SqlClient
Imports System.Windows.Media.Effects
Imports Fenvavo.Generic.MeldeTo.Structs
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraMessageBox
Imports Infragistics.Win.UltraWinTabControl
Imports System.Globalization.CultureInfo
Imports Infragistics.Excel

Namespace CYBENIX
Partial Public Class frmConsol

    ''' <summary>
    ''' Returns at once; the request and its handling finish later, and allDone is set only when the
    ''' continuation completes.
    ''' </summary>
    Private Sub ok_Click()

        ' The lambda's sole output is Response, which the continuation below reads.
        Task.Run(Sub()
                     ' Two flags pick the URL: a checked market box leaves out any price, and a
                     ' visible "Odd Lot" choice adds apiodd_lot=1.
                     If Not chkMarketValue.Checked Then
                         If Trim(cboOddlots.Text) = "Odd Lot" And cboOddlots.Visible = True Then
                             ' Odd-lot limit order: the price is sent as apilimitamount, with
                             ' commas removed, so "1,250.50" goes as "1250.50". apiStopPx is added
                             ' only while the stop-price box is visible.
                             Response = Master.GetSKPage(Master.ServerPath & "/API/PlaceOrderAPI.php?apiOrderType=" & BuySell & "&apiUserId=" & CustomerNumber & "&apiTickerId=" & TickerId & "&apiExpiryDays=" & ExpireDay & "&apiQuantity=" & txtqty.Text & "&apiExpiryId=" & Expiry & "&apiInstructionId=" & Instruction & "&apiMinQuantity=" & txtmin.Text & "&apiMaxFloor=" & txtmax.Text & "&apiOrderSource=" & OrderSource & "&apilimitamount=" & txtPrice.Text.Replace(",", "") & "&apiodd_lot=1" & subUserAccout & newMargin & "&apiCustodianId=" & custodian & IIf(txtStopPrice.Visible = True, "&apiStopPx=" & txtStopPrice.Text.Replace(",", ""), "") & "&token=" & token, False, "", 0, "", "", "", 10000, False, False)
                         Else
                             ' Regular limit order: the price goes as apiPrice, with no odd-lot
                             ' flag.
                             Response = Master.GetSKPage(Master.ServerPath & "/API/PlaceOrderAPI.php?apiOrderType=" & BuySell & "&apiUserId=" & CustomerNumber & "&apiTickerId=" & TickerId & "&apiExpiryDays=" & ExpireDay & "&apiQuantity=" & txtqty.Text & "&apiExpiryId=" & Expiry & "&apiInstructionId=" & Instruction & "&apiMinQuantity=" & txtmin.Text & "&apiMaxFloor=" & txtmax.Text & "&apiOrderSource=" & OrderSource & "&apiPrice=" & txtPrice.Text.Replace(",", "") & subUserAccout & newMargin & "&apiCustodianId=" & custodian & IIf(txtStopPrice.Visible = True, "&apiStopPx=" & txtStopPrice.Text.Replace(",", ""), "") & "&token=" & token, False, "", 0, "", "", "", 10000, False, False)
                         End If
                     Else
                         If Trim(cboOddlots.Text) = "Odd Lot" And cboOddlots.Visible = True Then
                             ' Market odd-lot order: it carries no price parameter at all.
                             Response = Master.GetSKPage(Master.ServerPath & "/API/PlaceOrderAPI.php?apiOrderType=" & BuySell & "&apiUserId=" & CustomerNumber & "&apiTickerId=" & TickerId & "&apiExpiryDays=" & ExpireDay & "&apiQuantity=" & txtqty.Text & "&apiExpiryId=" & Expiry & "&apiInstructionId=" & Instruction & "&apiMinQuantity=" & txtmin.Text & "&apiMaxFloor=" & txtmax.Text & "&apiOrderSource=" & OrderSource & "&apiodd_lot=1" & subUserAccout & newMargin & "&apiCustodianId=" & custodian & IIf(txtStopPrice.Visible = True, "&apiStopPx=" & txtStopPrice.Text.Replace(",", ""), "") & "&token=" & token, False, "", 0, "", "", "", 10000, False, False)
                         Else
                             ' Market regular order: it carries neither a price nor the odd-lot
                             ' flag.
                             Response = Master.GetSKPage(Master.ServerPath & "/API/PlaceOrderAPI.php?apiOrderType=" & BuySell & "&apiUserId=" & CustomerNumber & "&apiTickerId=" & TickerId & "&apiExpiryDays=" & ExpireDay & "&apiQuantity=" & txtqty.Text & "&apiExpiryId=" & Expiry & "&apiInstructionId=" & Instruction & "&apiMinQuantity=" & txtmin.Text & "&apiMaxFloor=" & txtmax.Text & "&apiOrderSource=" & OrderSource & subUserAccout & newMargin & "&apiCustodianId=" & custodian & IIf(txtStopPrice.Visible = True, "&apiStopPx=" & txtStopPrice.Text.Replace(",", ""), "") & "&token=" & token, False, "", 0, "", "", "", 10000, False, False)
                         End If
                     End If
                 End Sub).ContinueWith(Sub(continuation)

        ' FromCurrentSynchronizationContext runs this on the UI thread. ContinueWith without
        ' options runs it however the task ended. The green colours are provisional, and the
        ' failure branch overrides them with red.
        Master.OrderPlaced = True
        lblmsg.ForeColor = Color.Green
        Master.TimerLength = 5
        lblmsg.BackColor = Color.LightGreen

        UltraTabControl1.SelectedTab = UltraTabControl1.Tabs(2)

        Dim oc As Integer
        ' InStr returns 0 when the language's success word is absent, so oc <= 0 means failure.
        If Master.Lang = 0 Then
            oc = InStr(Response, "Successfully", CompareMethod.Text)
        Else
            oc = InStr(Response, "بنجاح", CompareMethod.Text)
        End If
        Dim SP As String

        Dim ss1() As String
        SP = Response
        ' Only the text before the first period is parsed further.
        ss1 = Split(Response, ".", , CompareMethod.Text)

        Response = ss1(0)
        If oc <= 0 Then

            ' Example: {"status":"fail","msg":"Invalid qty"} becomes status":"fail","msg":"Invalid
            ' qty"}. Split on ':' this gives three pieces, and the third, once quotes and '}' are
            ' stripped, is Invalid qty.
            Response = Mid(Response, 3)
            Dim w1() As String
            ' A reply with fewer than two colons makes w1(2) throw. The catch restores the
            ' controls itself, because Exit Sub also skips the shared reset at the end.
            Try
                w1 = Response.Split(CType(":", Char))
                w1(2) = w1(2).Replace("""", "")
                w1(2) = w1(2).Replace("}", "")

                lblmsg.Text = w1(2)
                playSounds.PlaySound2("Soft_Attention.wav")
            Catch ex As Exception
                Master.Logger("Console : Error ", Now, ex.ToString)
                lblmsg.Text = "Unkown Error "
                ' This leaves through Exit Sub, skipping the red colour below.
                Submitting = False
                cmdSubmit.Enabled = True
                SwitchToBuy.Enabled = True
                SwitchToSell.Enabled = True
                cbSymbols.Enabled = True
                allDone = True

                Exit Sub

            End Try



            ' i becomes the position of the first '|', or one past the end when there is none; for
            ' "abc" that is 4.
            i = InStr(1, Response, "|")
            If i = 0 Then
                i = Len(Response) + 1
            End If
            Submitting = False
            lblmsg.ForeColor = Color.Red : lblmsg.BackColor = Color.FromArgb(255, 192, 192)
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs(2)


            cmdSubmit.Enabled = True
            SwitchToBuy.Enabled = True
            SwitchToSell.Enabled = True
            cbSymbols.Enabled = True
            ' DoEvents lets the red label and re-enabled buttons repaint at once.
            Application.DoEvents()

        Else

            Response = Mid(Response, 3)


            i = InStr(1, Response, "|")
            If i = 0 Then
                i = Len(Response) + 1
            End If
            Submitting = False

            Dim w1() As String
            ' The order number is the text between the first ':' and the next ','. Example:
            ' {"order_id":"48213","status":"Successfully"} gives w1(1) = "48213","status", so
            ' w2(0) = 48213. A first sentence with no colon throws here, and nothing catches it.
            w1 = ss1(0).Split(CType(":", Char))
            Dim w2() As String
            w2 = w1(1).Split(CType(",", Char))
            w2(0) = w2(0).Replace("""", "")
            Dim s() As String
            s = Split(ss1(0), vbNewLine, , CompareMethod.Text)


            lblmsg.ForeColor = Color.Green : lblmsg.BackColor = Color.LightGreen


            ' ok gates the clearing of the entry controls further down.
            ok = True
            ' "0" selects the built-in sound; any other value is passed to PlaySound2 as the sound
            ' to play.
            If Master.NewOrderSound = "0" Then
                playSounds.PlaySound2("OrderSuccessful.wav")
            Else
                playSounds.PlaySound2(Master.NewOrderSound, 0L, 1L)
            End If
            If Master.Lang = 0 Then
                lblmsg.Text = "Order was placed successfully with Order Number: " & w2(0)
            Else
                lblmsg.Text = "تم وضع الطلب بنجاح - رقم الطلب: " & w2(0)
            End If


            If Master.popUpManageorderinConsole = True Then

                ' BeginInvoke queues popupOrder with the order number, so it runs after this
                ' continuation returns.
                Me.BeginInvoke(New Definitions.GeneralDelegate2(AddressOf popupOrder), New Object() {w2(0)})
            End If

            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs(2)

            Dim bs, host, port, maxdays As String
            Dim myDateTime As DateTime

            If BuySell = "1" Then
                bs = "Buy"
            Else
                bs = "Sell"
            End If
            host = pr

            ' The main account is sent as "0"; any other sub-account sends the combo's Value.
            If cbosub.Text = "Main" Then
                port = "0"
            Else
                port = cbosub.Value
            End If

            ' maxdays stays "0.0" unless Good Till Date is chosen. It then holds the whole days
            ' from today to the parsed date, so a date five days ahead gives "5". A date that
            ' fails to parse silently keeps "0.0".
            maxdays = "0.0"
            Try
                If cbValidity.Text = "Good Till Date" Then
                    myDateTime = DateTime.Parse(cboDays.Text)
                    maxdays = myDateTime.Subtract(DateTime.Today).Days
                End If
            Catch ex As Exception

            End Try

            Dim ved As String
            ' ved encodes the side as "1" for buy and "0" for sell.
            If BuySell = 1 Then
                ved = "1"
            Else
                ved = "0"
            End If
            ' The four records differ only in the price field ("Mkt" or the price text) and in the
            ' portfolio field (port when the sub-account box is visible, else "0"). Fields are
            ' joined by "|*|" with a trailing separator, and the time is shifted by
            ' Master.DiffTime minutes. Keep the Start/Stop calls paired around every OrderResults
            ' call.
            If cbosub.Visible = True Then
                If chkMarketValue.Checked Then
                    Master.StartUpdateManagerOrderEvent()
                    ' cbSymbols.SelectedRow must be set here; Cells(2) supplies one field of the
                    ' record.
                    Master.objMasterAPIConnection.OrderResults("Order" & "|*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & CustomerNumber & "|*|" & w2(0) & "|*|0|*|" & ved & "|*|" & TickerId & "|*|" & txtqty.Text.ToString & "|*|" & "Mkt" & "|*|" & cbSymbols.SelectedRow.Cells(2).Value.ToString & "|*|" & Master.UserName & "|*|" & "0" & "|*|" & "" & "|*|" & "0" & "|*|" & "0" & "|*|" & "0" & "|*|" & "0" & "|*|" & "E" & "|*|" & "C" & "|*|" & "" & "|*|" & "A" & "|*|" & lblname1.Text & "|*|" & port.ToString & "|*|" & "0" & "|*|" & CboCustodian.Text.ToString & "|*|" & "0" & "|*|" & "-1" & "|*|" & maxdays & "|*|" & "0.0" & "|*|" & "0.0" & "|*|" & txtqty.Text.ToString & "|*|", True, "-1", "No")
                    Master.StopUpdateManageOrderEvent1()
                Else
                    Master.StartUpdateManagerOrderEvent()
                    Master.objMasterAPIConnection.OrderResults("Order" & "|*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & CustomerNumber & "|*|" & w2(0) & "|*|0|*|" & ved & "|*|" & TickerId & "|*|" & txtqty.Text.ToString & "|*|" & txtPrice.Text.ToString & "|*|" & cbSymbols.SelectedRow.Cells(2).Value.ToString & "|*|" & Master.UserName & "|*|" & "0" & "|*|" & "" & "|*|" & "0" & "|*|" & "0" & "|*|" & "0" & "|*|" & "0" & "|*|" & "E" & "|*|" & "C" & "|*|" & "" & "|*|" & "A" & "|*|" & lblname1.Text & "|*|" & port.ToString & "|*|" & "0" & "|*|" & CboCustodian.Text.ToString & "|*|" & "0" & "|*|" & "-1" & "|*|" & maxdays & "|*|" & "0.0" & "|*|" & "0.0" & "|*|" & txtqty.Text.ToString & "|*|", True, "-1", "No")
                    Master.StopUpdateManageOrderEvent1()
                End If

            Else
                If chkMarketValue.Checked Then
                    Master.StartUpdateManagerOrderEvent()
                    Master.objMasterAPIConnection.OrderResults("Order" & "|*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & CustomerNumber & "|*|" & w2(0) & "|*|0|*|" & ved & "|*|" & TickerId & "|*|" & txtqty.Text.ToString & "|*|" & "Mkt" & "|*|" & cbSymbols.SelectedRow.Cells(2).Value.ToString & "|*|" & Master.UserName & "|*|" & "0" & "|*|" & "" & "|*|" & "0" & "|*|" & "0" & "|*|" & "0" & "|*|" & "0" & "|*|" & "E" & "|*|" & "C" & "|*|" & "" & "|*|" & "A" & "|*|" & lblname1.Text & "|*|" & "0" & "|*|" & "0" & "|*|" & CboCustodian.Text.ToString & "|*|" & "0" & "|*|" & "-1" & "|*|" & maxdays & "|*|" & "0.0" & "|*|" & "0.0" & "|*|" & txtqty.Text.ToString & "|*|", True, "-1", "No")
                    Master.StopUpdateManageOrderEvent1()

                Else

                    Master.StartUpdateManagerOrderEvent()
                    Master.objMasterAPIConnection.OrderResults("Order" & "|*|" & Now.AddMinutes(Master.DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & CustomerNumber & "|*|" & w2(0) & "|*|0|*|" & ved & "|*|" & TickerId & "|*|" & txtqty.Text.ToString & "|*|" & txtPrice.Text.ToString & "|*|" & cbSymbols.SelectedRow.Cells(2).Value.ToString & "|*|" & Master.UserName & "|*|" & "0" & "|*|" & "" & "|*|" & "0" & "|*|" & "0" & "|*|" & "0" & "|*|" & "0" & "|*|" & "E" & "|*|" & "C" & "|*|" & "" & "|*|" & "A" & "|*|" & lblname1.Text & "|*|" & "0" & "|*|" & "0" & "|*|" & CboCustodian.Text.ToString & "|*|" & "0" & "|*|" & "-1" & "|*|" & maxdays & "|*|" & "0.0" & "|*|" & "0.0" & "|*|" & txtqty.Text.ToString & "|*|", True, "-1", "No")
                    Master.StopUpdateManageOrderEvent1()

                End If

            End If

        End If



        ' Reached by both the success path and the parsed-failure path.
        cmdSubmit.Enabled = True
        SwitchToBuy.Enabled = True
        SwitchToSell.Enabled = True

        ' The form is cleared only after success, so a rejected order keeps its inputs for
        ' correction.
        If ok Then


            txtqty.Text = ""
            txtPrice.Text = "0.00"
            txtValue.Text = 0
            lblCom.Text = "0.00"
            chkMarketValue.Checked = False
            txtmax.Text = ""
            txtmin.Text = ""

            cbValidity.Text = "Day"
            cboDays.Visible = False

            cbSymbols.Enabled = True


            ' A later switch to Good Till Date starts from tomorrow, in dd-MM-yyyy form.
            cboDays.Text = Format(Today.AddDays(1), "dd-MM-yyyy")
            cmdSubmit.Enabled = True

            SwitchToBuy.Enabled = True

            SwitchToSell.Enabled = True

            Application.DoEvents()

            ' Focus returns to the symbol box with its text selected, ready for the next order.
            cbSymbols.Focus()
            cbSymbols.Textbox.SelectAll()
        End If

        ' Submitting is cleared and allDone is set last, after all UI updates.
        Submitting = False

        allDone = True

                                       End Sub, TaskScheduler.FromCurrentSynchronizationContext())

    End Sub
End Class
End Namespace
