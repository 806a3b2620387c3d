' Places an order over REST off the UI thread, then reports the reply on the form's thread,
' records the accepted order and resets the entry form. DoRestinThread clears allDone and runs
' doExecuteorderREST in a Task, which stores the server reply in Response. It then schedules
' OrderPlacedContinuation on the caller's synchronization context so that it can touch controls.
' On a positive order id the continuation builds a "|*|"-delimited order record for
' objMasterAPIConnection.OrderResults and clears the inputs; otherwise it shows the server message
' in red. Option Compare Text makes the "=" string tests here, such as "Main", "Good Till Date"
' and "Odd Lot", case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Newtonsoft.Json
Imports Telerik.WinControls

Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The continuation parameter is never read, so this runs the same way whether or not the
    ''' request task faulted. OrderPlaced and the green styling are set before the reply is
    ''' examined.
    ''' </summary>
    Private Sub OrderPlacedContinuation(continuation As Task)
        OrderPlaced = True
        lblmsg.ForeColor = Color.Green
        TimerLength = 5
        lblmsg.BackColor = Color.LightGreen
        UltraTabControl1.SelectedTab = UltraTabControl1.Tabs(2)
        Dim i As Integer
        ' This InStr position is only a fallback: it is overwritten by res.OrderId below unless
        ' reading that throws.
        If Lang = 0 Then
            i = InStr(Response, "Successfully", vbTextCompare)
        Else
            i = InStr(Response, "بنجاح", vbTextCompare)
        End If

        Dim ss As String = Response
        ' A token refresh is started in the background and not awaited, so the record built below
        ' does not depend on it.
        TokenTasksForCalling.StartNew(Sub()
                                          getToken()
                                      End Sub)


        Dim res = GetPlaceOrderResponse(Response)
        Try
            i = res.OrderId
        Catch ex As Exception

        End Try


        Dim OrderID As String
        ' A zero or negative id, or no id with no success word in the reply, counts as a
        ' rejection.
        If i <= 0 Then

            ' Mid is 1-based, so this drops the first two characters, e.g. "ABxyz" becomes "xyz".
            Response = Mid(Response, 3)
            ' If showing the message throws, the method exits here with allDone set and the controls
            ' unlocked, before the red styling below.
            Try
                lblmsg.Text = res.Message
                PlaySound2("Soft_Attention.wav")
            Catch ex As Exception
                Logger("Console : Error ", Now, ex.ToString)
                lblmsg.Text = "Unkown Error "
                Submitting = False
                cmdSubmit.Enabled = True
                SwitchToBuy.Enabled = True
                SwitchToSell.Enabled = True
                cbSymbols.Enabled = True
                allDone = True
                Exit Sub
            End Try
            ' The rejection path unlocks the inputs again, and DoEvents lets the red message paint
            ' at once.
            Submitting = False
            lblmsg.ForeColor = Color.Red
            lblmsg.BackColor = Color.FromArgb(255, 192, 192)
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs(2)

            cmdSubmit.Enabled = True
            SwitchToBuy.Enabled = True
            SwitchToSell.Enabled = True
            cbSymbols.Enabled = True
            System.Windows.Forms.Application.DoEvents()
        Else
            Submitting = False
            lblmsg.ForeColor = Color.Green
            lblmsg.BackColor = Color.LightGreen
            ok = True
            Dim ss1() As String
            OrderID = res.OrderId

            ' "0" selects the built-in success sound; any other value is treated as a sound file
            ' to play.
            If NewOrderSound = "0" Then
                PlaySound2("OrderSuccessful.wav")

            Else
                PlaySound2(NewOrderSound, 0L, 1L)

            End If


            If Lang = 0 Then
                ' For English, only the text before the first "&" is shown, with quotes and braces
                ' removed and "<br>" turned into line breaks, e.g. "Order placed"}&x" shows as
                ' "Order placed". Arabic shows a fixed text with the id.
                If InStr(res.Message, "&", CompareMethod.Binary) > 0 Then
                    ss1 = res.Message.Split("&")

                    lblmsg.Text = ss1(0).Replace("""", "").Replace("}", "").Replace("<br>", vbCrLf)
                Else
                    lblmsg.Text = res.Message.Replace("""", "").Replace("}", "").Replace("<br>", vbCrLf)

                End If
            Else
                lblmsg.Text = "تم وضع الطلب بنجاح - رقم الطلب: " + OrderID
            End If
            If popUpManageorderinConsole Then

                ' BeginInvoke queues popupOrder on the message loop, so it runs only after this
                ' method returns.
                BeginInvoke(New GeneralDelegate2(AddressOf popupOrder), OrderID)
            End If
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs(2)

            Dim buySellWord As String
            If BuySell = "1" Then buySellWord = "Buy" Else buySellWord = "Sell"
            Dim price As String
            price = pr
            Dim tickerNote As String
            ' The "Main" sub-account is sent as "0"; any other choice sends the combo's value.
            ' This note is used only when cbosub is visible.
            If cbosub.Text = "Main" Then tickerNote = "0" Else tickerNote = cbosub.Value

            ' This is the whole-day gap from today to the chosen date, e.g. a date two days ahead
            ' gives "2". A date that fails to parse leaves "0.0".
            Dim goodTillDateDays As String = "0.0"
            Try
                If Me.cbValidity.Text = "Good Till Date" Then
                    Dim GTimeTillDate As Date = Date.Parse(cboDays.Text)
                    goodTillDateDays = GTimeTillDate.Subtract(Date.Today).Days
                End If
            Catch ex As Exception
            End Try
            Dim sellB As String


            ' sellB is "1" when BuySell is 1, otherwise "0".
            If BuySell = 1 Then
                sellB = "1"
            Else
                sellB = "0"
            End If

            ' The four record variants differ only in the price field ("Mkt" or txtPrice) and in
            ' the sub-account field, which is "0" when cbosub is hidden. Both timestamps are the
            ' local time shifted by DiffTime minutes. The quantity appears twice: once as typed
            ' and once with commas stripped.
            Dim OrderString As String
            If cbosub.Visible Then
                If chkMarketValue.Checked Then
                    OrderString = "Order|*|" + Now.AddMinutes(DiffTime).ToString("dd/MM/yy HH:mm:ss") + "|*|" + mappedUserId + "|*|" + OrderID + "|*|0|*|" + sellB + "|*|" + TickerId + "|*|" + txtqty.Text.ToString + "|*|"
                    OrderString += "Mkt" + "|*|" + cbSymbols.Selected_Row.Cells(2).Value.ToString + "|*|"
                    OrderString += UserName + "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" + lblname1.Text + "|*|" + tickerNote.ToString + "|*|0|*|" + CboCustodian.Text.ToString + "|*|0|*|-1|*|" + goodTillDateDays + "|*|0.0|*|0.0|*|" + txtqty.Text.ToString.Replace(",", "") + "|*|" + txtStopPrice.Text.ToString.Replace(",", "") + "|*|0|*||*||*|" + "|*||*||*||*||*||*||*||*|" + custodian + "|*||*||*||*|" + Now.AddMinutes(DiffTime).ToString("dd/MM/yy HH:mm:ss") + "|*|"

                    objMasterAPIConnection.OrderResults(OrderString, True, "-1", "No")

                Else
                    OrderString = "Order|*|" + Now.AddMinutes(DiffTime).ToString("dd/MM/yy HH:mm:ss") + "|*|" + mappedUserId + "|*|" + OrderID + "|*|0|*|" + sellB + "|*|" + TickerId + "|*|" + txtqty.Text.ToString + "|*|"
                    OrderString += txtPrice.Text.ToString + "|*|" + cbSymbols.Selected_Row.Cells(2).Value.ToString + "|*|"
                    OrderString += UserName + "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" + lblname1.Text + "|*|" + tickerNote.ToString + "|*|0|*|" + CboCustodian.Text.ToString + "|*|0|*|-1|*|" + goodTillDateDays + "|*|0.0|*|0.0|*|" + txtqty.Text.ToString.Replace(",", "") + "|*|" + txtStopPrice.Text.Replace(",", "") + "|*|0|*||*||*|" + "|*||*||*||*||*||*||*||*|" + custodian + "|*||*||*||*|" + Now.AddMinutes(DiffTime).ToString("dd/MM/yy HH:mm:ss") + "|*|"

                    objMasterAPIConnection.OrderResults(OrderString, True, "-1", "No")
                End If

            Else
                If chkMarketValue.Checked Then
                    OrderString = "Order|*|" + Now.AddMinutes(DiffTime).ToString("dd/MM/yy HH:mm:ss") + "|*|" + mappedUserId + "|*|" + OrderID + "|*|0|*|" + sellB + "|*|" + TickerId + "|*|" + txtqty.Text.ToString + "|*|"
                    OrderString += "Mkt" + "|*|" + cbSymbols.Selected_Row.Cells(2).Value.ToString + "|*|"
                    OrderString += UserName + "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" + lblname1.Text + "|*|0|*|0|*|" + CboCustodian.Text.ToString + "|*|0|*|-1|*|" + goodTillDateDays + "|*|0.0|*|0.0|*|" + txtqty.Text.ToString.Replace(",", "") + "|*|" + txtStopPrice.Text.ToString.Replace(",", "") + "|*|0|*||*||*|" + "|*||*||*||*||*||*||*||*|" + custodian + "|*||*||*||*|" + Now.AddMinutes(DiffTime).ToString("dd/MM/yy HH:mm:ss") + "|*|"

                    objMasterAPIConnection.OrderResults(OrderString, True, "-1", "No")

                Else
                    OrderString = "Order|*|" + Now.AddMinutes(DiffTime).ToString("dd/MM/yy HH:mm:ss") + "|*|" + mappedUserId + "|*|" + OrderID + "|*|0|*|" + sellB + "|*|" + TickerId + "|*|" + txtqty.Text.ToString + "|*|"
                    OrderString += txtPrice.Text.ToString + "|*|" + cbSymbols.Selected_Row.Cells(2).Value.ToString + "|*|"
                    OrderString += UserName + "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" + lblname1.Text + "|*|0|*|0|*|" + CboCustodian.Text.ToString + "|*|0|*|-1|*|" + goodTillDateDays + "|*|0.0|*|0.0|*|" + txtqty.Text.ToString.Replace(",", "") + "|*|" + txtStopPrice.Text.Replace(",", "") + "|*|0|*||*||*|" + "|*||*||*||*||*||*||*||*|" + custodian + "|*||*||*||*|" + Now.AddMinutes(DiffTime).ToString("dd/MM/yy HH:mm:ss") + "|*|"

                    objMasterAPIConnection.OrderResults(OrderString, True, "-1", "No")
                End If

            End If

            ' ok was set True above, so the reset below always runs on this path.
            cmdSubmit.Enabled = True
            SwitchToBuy.Enabled = True
            SwitchToSell.Enabled = True

            If Me.ok Then

                Me.txtqty.Text = ""
                Me.txtPrice.Text = "0.00"
                Me.txtValue.Text = "0"
                Me.lblCom.Text = "0.00"
                Me.chkMarketValue.Checked = False
                Me.txtmax.Text = ""
                Me.txtmin.Text = ""
                Me.cbValidity.Text = "Day"
                Me.cboDays.Visible = False
                ' The reset puts back the "Day" validity and pre-fills the hidden date box with
                ' tomorrow in dd-MM-yyyy form.
                Me.cboDays.Text = Format(Today.AddDays(1), "dd-MM-yyyy")
                cbSymbols.Enabled = True
                cmdSubmit.Enabled = True
                SwitchToBuy.Enabled = True
                SwitchToSell.Enabled = True
                System.Windows.Forms.Application.DoEvents()
                ' Focus returns to the symbol box with its text selected, ready for the next
                ' order.
                cbSymbols.Focus()
                cbSymbols.UltraTextEditor1.SelectAll()


            End If
            Submitting = False
            ' allDone is set last, after all controls have been restored.
            Me.allDone = True
        End If
    End Sub

    ''' <summary>
    ''' Sends the order that cmdSubmit_Click prepared to PlaceOrderAPI.php and keeps the reply in Response
    ''' for OrderPlacedContinuation. A limit odd lot sends apilimitamount, a limit round lot apiPrice, a
    ''' market order no price.
    ''' </summary>
    Private Sub doExecuteorderREST()
        Dim price As String = ""
        Dim oddLot As String = ""
        ' Odd lot applies only while the lot combo is visible and shows "Odd Lot" after trimming.
        If Trim(cboOddlots.Text) = "Odd Lot" And cboOddlots.Visible = True Then oddLot = "&apiodd_lot=1"
        ' A market order sends no price parameter at all.
        If Not chkMarketValue.Checked Then
            If oddLot <> "" Then
                price = "&apilimitamount=" & txtPrice.Text.Replace(",", "")
            Else
                price = "&apiPrice=" & txtPrice.Text.Replace(",", "")
            End If
        End If
        ' Price and stop price have commas removed, but quantity, min and max are sent as typed.
        ' The stop price is added only while its box is visible. Response is replaced by whatever
        ' GetSKPage returns.
        Response = Master.GetSKPage(Master.ServerPath & "/API/PlaceOrderAPI.php?apiOrderType=" & BuySell & "&apiUserId=" & CustomerNumber & "&apiTickerId=" & TickerId & "&apiExpiryDays=" & ExpireDay & "&apiQuantity=" & txtqty.Text & "&apiExpiryId=" & Expiry & "&apiInstructionId=" & Instruction & "&apiMinQuantity=" & txtmin.Text & "&apiMaxFloor=" & txtmax.Text & "&apiOrderSource=" & OrderSource & price & oddLot & subUserAccout & newMargin & "&apiCustodianId=" & custodian & IIf(txtStopPrice.Visible, "&apiStopPx=" & txtStopPrice.Text.Replace(",", ""), "") & "&token=" & token & BasketOrder & "&apiBasketRelease=" & MyBasketOption & "&apiExpiryTime=" & ExpTime, False, "", 0, "", "", "", 10000, False, False)
    End Sub

    ''' <summary>
    ''' Places the order off the UI thread; OrderPlacedContinuation shows the reply on the form's thread
    ''' and sets allDone, which cmdSubmit_Click waits for.
    ''' </summary>
    Private Sub DoRestinThread()
        allDone = False
        ' The continuation is attached before Start, so it cannot miss the task's completion.
        Dim t As New Task(AddressOf doExecuteorderREST)
        ' FromCurrentSynchronizationContext captures the context of the calling thread, so this
        ' must be called from the UI thread for the continuation to update controls. With no
        ' continuation options, it runs even when the task faults.
        t.ContinueWith(AddressOf OrderPlacedContinuation, TaskScheduler.FromCurrentSynchronizationContext())
        t.Start()
    End Sub


    ''' <summary>The first console of a client loads the client (Master.userIDChanged) off the UI thread.</summary>
    Private Class du
        ''' <summary>
        ''' bic must be set before bie is handed to a thread, because bie reads it only when it
        ''' runs.
        ''' </summary>
        Public bic As String
        Public Sub bie()
            Master.userIDChanged(bic)
        End Sub
    End Class

End Class
End Namespace
