' Handles order entry and submission for a group trading console: quantity keystroke filtering,
' switching between market and limit price, buy/sell mode, and placing the order. cmdSubmit_Click
' checks the price, asks for confirmation in English or Arabic depending on Master.Lang, looks up
' the instruction and expiry ids from the master dataset, and then starts DoRestinThread on a new
' thread. That thread reads the controls through Me.Invoke to build the query string and calls
' GetSKPage off the UI thread. Back on the UI thread, it fills the message grid from the
' "|"-separated response lines. The Submitting flag, cmdSubmit.Enabled and the
' BroadCastBackRequest/BroadCastFrontRequiest pair bracket a submission, and the cancel, error and
' completion paths restore all three.
Option Compare Text

Namespace CYBENIX
Partial Public Class GroupConsole
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Serves KeyPress for both the market-value checkbox and the quantity box. Backspace (8)
    ''' returns at once and is never filtered. M/m (77/109) and L/l (76/108) toggle chkMarketValue,
    ''' and turning it off moves focus to the price box. These letters are still swallowed by the
    ''' digit filter below, so they toggle the checkbox but never reach the text. On Error Resume
    ''' Next makes any failing statement fall through to the next one.
    ''' </summary>
    Private Sub txtqty22_KeyPress(sender As Object, e As KeyPressEventArgs) Handles chkMarketValue.KeyPress, txtQty2.KeyPress
        On Error Resume Next
        Dim Key As Integer
        Key = Asc(e.KeyChar)

        If (Key = 8) Then Exit Sub
        If Key = 77 Or Key = 109 Then
            If chkMarketValue.Checked() Then
                chkMarketValue.Checked = False
                txtPrice2.Focus()
            Else
                chkMarketValue.Checked = True
            End If


        End If
        If Key = 108 Or Key = 76 Then
            If chkMarketValue.Checked() Then
                chkMarketValue.Checked = False
                txtPrice2.Focus()
            Else
                chkMarketValue.Checked = True
            End If
        End If
        If e.KeyChar = Windows.Forms.Keys.Down.ToString() Then
        End If
        ' Anything other than "." or a character between "0" and "9" is swallowed by setting
        ' e.Handled. Under Option Compare Text these are text comparisons, so "a" and "/" are both
        ' rejected.
        If Chr(Key) <> "." And (UCase(Chr(Key)) > "9" Or UCase(Chr(Key)) < "0") Then
            e.Handled = True
        End If
        ' A second "." is always blocked. When the current text evaluates to zero, such as "." or
        ' "0.", the box is rewritten as "0." with the caret at the end. Otherwise the key is just
        ' dropped, so "12.5" stays as it is. The test reads txtQty2 even when the key came from
        ' the checkbox.
        If InStr(1, txtQty2.Text, ".", CompareMethod.Text) > 0 And Chr(Key) = "." Then
            If Val(txtQty2.Text) = 0 Then
                e.Handled = True
                txtQty2.Text = "0."
                txtQty2.Select(txtQty2.Text.Length, 0)
            Else
                e.Handled = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' Market mode disables and empties the price box, and limit mode re-enables it and selects its
    ''' text so typing replaces it. cmdSubmit_Click reads txtPrice2.Enabled to choose between "MKT"
    ''' and the typed price, while DoRestinThread reads chkMarketValue.Checked, so the two must stay
    ''' in step.
    ''' </summary>
    Private Sub chkMarketValue_CheckedChanged(sender As Object, e As EventArgs) Handles chkMarketValue.CheckedChanged
        If chkMarketValue.Checked Then
            txtPrice2.Enabled = False
            txtPrice2.Text = ""
        Else
            Try
                txtPrice2.Enabled = True
                txtPrice2.Focus()
                txtPrice2.SelectAll()
            Catch ex As Exception

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Sell mode sets BuySell to "-1" with a pink background, and setBuyMode sets "1" with a blue
    ''' one. The confirmation step treats any value other than 1 as a sell, and the value is sent
    ''' unchanged as the buySell parameter.
    ''' </summary>
    Sub setSellMode()
        Try
            Me.BackColor = Color.FromArgb(255, 192, 192)
            BuySell = "-1"
            Switch.Image = My.Resources.Sell_Switch2Ex


        Catch ex As Exception
            Master.Logger("Consol: TxtName Search Function   ", Now(), ex.Message)
        End Try
    End Sub
    Sub SetOnTop()
        Me.TopMost = True
    End Sub

    Sub StopOnTop()

        Me.TopMost = False

    End Sub

    Sub setBuyMode()

        Try
            Me.BackColor = Color.FromArgb(194, 217, 247)
            BuySell = "1"
            Switch.Image = My.Resources.Buy_Switch2Ex
            Try

            Catch ex As Exception

            End Try


        Catch ex As Exception
            Master.Logger("Consol:set Buy Mode  Function   ", Now(), ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The button is disabled first so a second click cannot start another order. Old response rows
    ''' are cleared, then Submitting and BroadCastBackRequest are set. Each early return below
    ''' re-enables the button, clears Submitting and calls BroadCastFrontRequiest, in that order.
    ''' </summary>
    Private Sub cmdSubmit_Click(sender As Object, e As EventArgs) Handles cmdSubmit.Click

        Try
            cmdSubmit.Enabled = False

            UltraDataSource1.Rows.Clear()


            Application.DoEvents()
            Submitting = True
            Call BroadCastBackRequest()
            ' pr appears only in the confirmation text. It reads "MKT" whenever the price box is
            ' disabled, which happens in market mode.
            If txtPrice2.Enabled = True Then pr = txtPrice2.Text Else pr = "MKT"
            ' A zero price is rejected only in limit mode. Val gives 0 for non-numeric text as
            ' well as for the "0.00" left after a successful order, so those are refused too.
            If (txtPrice2.Enabled = True And Val(txtPrice2.Text) = 0) Then
                MsgBox("Price can not be zero, please provide a vaild price.", MsgBoxStyle.OkOnly, "Wrong Price")
                cmdSubmit.Enabled = True
                Submitting = False
                BroadCastFrontRequiest()
                Exit Sub
            End If
            ' Quantity orders confirm a share count, and holding orders confirm a percentage. If
            ' neither radio button is checked, no confirmation is shown and the order goes
            ' straight on.
            If RdQty.Checked = True Then
                ' Master.Lang 0 selects the English messages, and any other value selects the
                ' Arabic ones. Answering No in any of the four dialogs undoes the submission state
                ' and returns.
                If Master.Lang = 0 Then
                    If BuySell = 1 Then
                        If MsgBox("Are you sure you want to BUY " + txtQty2.Text + " shares of " + cbSymbols.UltraTextEditor1.Text & " @ " & pr & " ?", MsgBoxStyle.YesNo, "Confirm Order Placement") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            BroadCastFrontRequiest()
                            Exit Sub
                        End If
                    Else
                        If MsgBox("Are you sure you want to SELL " + txtQty2.Text + " shares of " + cbSymbols.UltraTextEditor1.Text & " @ " & pr & " ?", MsgBoxStyle.YesNo, "Confirm Order Placement") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            BroadCastFrontRequiest()
                            Exit Sub
                        End If
                    End If
                Else
                    If BuySell = 1 Then
                        If MsgBox(" ؟" & pr & " على سعر" & cbSymbols.UltraTextEditor1.Text & "هل أنت متأكد من رغبتك بشراء", MsgBoxStyle.YesNo, "تأكيد الطلب") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            BroadCastFrontRequiest()
                            Exit Sub
                        End If
                    Else
                        If MsgBox("؟" & pr & "  على سعر " & cbSymbols.UltraTextEditor1.Text & " حصة من " + txtQty2.Text + " هل أنت متأكد من رغبتك ببيع", MsgBoxStyle.YesNo, " تأكيد الطلب") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            BroadCastFrontRequiest()
                            Exit Sub
                        End If

                    End If

                End If

            ElseIf RdHolding.Checked = True Then
                If Master.Lang = 0 Then

                    If BuySell = 1 Then
                        If MsgBox("Are you sure you want to BUY with " + txtPercent2.Text + " % of the buying power " + cbSymbols.UltraTextEditor1.Text & " @ " & pr & " ?", MsgBoxStyle.YesNo, "Confirm Order Placement") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            BroadCastFrontRequiest()
                            Exit Sub
                        End If

                    Else
                        If MsgBox("Are you sure you want to SELL " + txtPercent2.Text + " % of the holdings of " + cbSymbols.UltraTextEditor1.Text & " @ " & pr & " ?", MsgBoxStyle.YesNo, "Confirm Order Placement") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            BroadCastFrontRequiest()
                            Exit Sub
                        End If
                    End If
                Else
                    If BuySell = 1 Then
                        If MsgBox("هل أنت متأكد من رغبتك بالشراء" & " بـ " + txtPercent2.Text + " % من القوة الشرائية من " & cbSymbols.UltraTextEditor1.Text & " على سعر " & pr & " ؟", MsgBoxStyle.YesNo, "تأكيد الطلب") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            BroadCastFrontRequiest()
                            Exit Sub
                        End If

                    Else
                        If MsgBox("هل أنت متأكد من رغبتك ببيع " + txtPercent2.Text + " % من المقتنيات من " & cbSymbols.UltraTextEditor1.Text & " على سعر " & pr & " ؟", MsgBoxStyle.YesNo, "تأكيد الطلب") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            BroadCastFrontRequiest()
                            Exit Sub
                        End If
                    End If
                End If

            End If
            ' "0" is the expiry sent when no DtExp row matches the validity text.
            Expiry = "0"
            Try
                ' The first row whose column 2 contains the combo text, compared without regard to
                ' case, supplies the id from column 1. Because this is a substring match, the
                ' first containing row wins. Errors are swallowed, and Instruction keeps whatever
                ' value it already had, because it is not reset here.
                For Each dr As DsObjects.DtMarketInstructionRow In Master.ObjDsAll.DtMarketInstruction
                    If InStr(dr(2), cboInst.Text, CompareMethod.Text) > 0 Then
                        Instruction = dr(1)
                        Exit For
                    End If
                Next
            Catch ex As Exception

            End Try


            Try
                For Each dr As DataRow In Master.ObjDsAll.DtExp.Rows
                    If InStr(dr(2), cbValidity.Text, CompareMethod.Text) > 0 Then
                        Expiry = dr(1)


                        Exit For
                    End If
                Next
            Catch ex As Exception

            End Try

            ' Only an empty Instruction falls back to "-1".
            If Instruction = "" Then Instruction = "-1"
            OrderSource = "0"
            Submitting = True

            ' The combo index is sent as a count starting at one: the first item gives 1, and no
            ' selection (-1) gives 0.
            ExpireDay = (cboDays.SelectedIndex + 1)
            ' Switches to the MSG tab, where the response rows will appear.
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("MSG")
            If Master.Lang = 0 Then
            Else
            End If
            If BuySell = "1" Then
            Else

            End If
            Application.DoEvents()

            ' Rewrites the quantity as a plain decimal, so StripCommas output of "1200.50" becomes
            ' "1200.5" and empty text becomes "0". DoRestinThread later reads this normalised
            ' value.
            txtQty2.Text = CDec(Val(StripCommas(txtQty2.Text))).ToString
            ' The custodian comes from column 1 of the selected row only when the combo is enabled
            ' and has rows. If SelectedRow is missing, the lookup throws and lands in the Catch,
            ' which restores the form.
            If CboCustodian.Enabled Then

                If CboCustodian.Rows.Count > 0 Then
                    custodian = CboCustodian.SelectedRow.Cells(1).Value.ToString
                Else
                    custodian = ""
                End If
            Else
                custodian = ""
            End If
            ' The value selected in cboUsers is later sent as the groupId parameter.
            CustomerNumber = Format(Trim(cboUsers.Value.ToString))

            subUserAccout = "&apiSubUserId="
            subUserAccout = subUserAccout + "0"
            newMargin = "&apiStopLoss="

            ' The request runs on its own thread so the form stays responsive. The button stays
            ' disabled until that thread's UI callback re-enables it.
            Dim tid As New Threading.Thread(AddressOf DoRestinThread)
            tid.Start()
        Catch ex As Exception
            cmdSubmit.Enabled = True
            Submitting = False
            BroadCastFrontRequiest()
        End Try

    End Sub

    ''' <summary>
    ''' Runs on a worker thread. Me.Invoke blocks until the delegate finishes on the UI thread, so
    ''' xtrafields is complete before GetSKPage is called.
    ''' </summary>
    Public Sub DoRestinThread()
        Try
            Dim xtrafields As String

            xtrafields = ""
            ' A market order sends marketValue=1 and no price parameter. A limit order sends the
            ' price text without thousands separators.
            Me.Invoke(New MethodInvoker(Sub()
            If chkMarketValue.Checked = False Then
                xtrafields = xtrafields + "&price=" + StripCommas(txtPrice2.Text) ' check price
            Else
                xtrafields = xtrafields + "&marketValue=1"
            End If

            ' This mirrors the choice made at confirmation: a quantity order sends the normalised
            ' share count, and a holding order sends the percentage text as typed.
            If RdQty.Checked = True Then
                xtrafields = xtrafields + "&quantity=" & CDec(Val(StripCommas(txtQty2.Text))) ' check qty 
            Else
                xtrafields = xtrafields + "&holdingPercent=" + txtPercent2.Text
            End If
            Dim triggerSLPrice As String = ""
            Dim triggerTPPrice As String = ""
            Dim SLPrice As String = ""
            Dim TPPrice As String = ""



            ' Trigger prices for stop-loss and take-profit are always appended, even when empty. A
            ' limit price goes out empty when its MKT box is checked.
            Try

                triggerSLPrice = txtSLValue.Text.Replace(",", "")
                triggerTPPrice = txtTPValue.Text.Replace(",", "")
                xtrafields += "&apiTriggerStopLossPx=" & triggerSLPrice
                xtrafields += "&apiTriggerTakeProfitPx=" & triggerTPPrice
                If ChkSLMKT.Checked = False Then
                    SLPrice = txtSLLimit.Text.Replace(",", "")
                End If
                If ChkTPMKT.Checked = False Then
                    TPPrice = txtTPLimit.Text.Replace(",", "")
                End If
                xtrafields += "&apiSLLimit=" & SLPrice
                xtrafields += "&apiTPLimit=" & TPPrice

            Catch ex As Exception

            End Try


            End Sub))
            ' The group, ticker, expiry days and id, instruction, order source "0" and buySell
            ' come first, followed by the price, quantity and stop fields built above.
            Response = GetSKPage(ServerPath.ToString & "/API/placeordergroupapi.php?groupId=" & CustomerNumber & "&tickerId=" & TickerId & "&expiryDays=" + ExpireDay + "&expiryId=" & Expiry & "&instructionId=" & Instruction & "&MaxFloor=&orderSource=" & OrderSource & "&buySell=" & BuySell + xtrafields, False, "", 0, "", "", "", 10000, False, False)
            ' The response is handled back on the UI thread. OrderPlaced and TimerLength are set
            ' before any row is shown.
            Me.Invoke(New MethodInvoker(Sub()
            OrderPlaced = True
            TimerLength = 5

            UltraDataSource1.Rows.Clear()
            Dim responsenl As String
            Dim sslit() As String
            Dim IsSuccess As Integer

            Dim spaceit As String()
            Dim hasSuccess As Boolean = False

            ' Line feeds are widened to CRLF before splitting, and any line feed left in a piece
            ' is stripped, so each response line becomes one piece.
            responsenl = Response.Replace(vbLf, vbCrLf)


            sslit = responsenl.Split(vbCrLf)
            For Each msg In sslit

                msg = msg.Replace(vbLf, "")


                If Lang = 0 Then

                    IsSuccess = InStr(msg, "Successfully", CompareMethod.Text)

                Else
                    IsSuccess = InStr(msg, "بنجاح", CompareMethod.Text)

                End If
                ' A row is added for every piece before it is inspected. The styling below relies
                ' on UltraGrid1 rows lining up with UltraDataSource1 rows by index i.
                Dim DR As Infragistics.Win.UltraWinDataSource.UltraDataRow
                DR = UltraDataSource1.Rows.Add

                Dim i As Integer
                i = DR.Index

                ' Each row's look and text come from the response line split on "|". A first field of "0"
                ' marks a failed row, shown red; any other value marks a success, shown green. For
                ' example, "0|text" gives a red row showing "text". Rows with no "|" are added but
                ' stay blank.
                spaceit = msg.Split("|")
                If spaceit.Length > 1 Then
                    If spaceit(0) = "0" Then
                        Me.UltraGrid1.Rows(i).Appearance.ForeColor = Color.Red
                        Me.UltraGrid1.Rows(i).Appearance.BackColor = Color.FromArgb(255, 192, 192)


                    Else

                        hasSuccess = True
                        Me.UltraGrid1.Rows(i).Appearance.ForeColor = Color.Green
                        Me.UltraGrid1.Rows(i).Appearance.BackColor = Color.LightGreen
                    End If
                    UltraDataSource1.Rows(i)(0) = spaceit(1)

                End If
            Next
            ' The sound depends on whether at least one line had a first field other than "0".
            ' Only then is ok set, and ok decides whether the entry fields are reset.
            If hasSuccess = False Then
                playSounds.PlaySound2("Soft_Attention.wav")
            Else
                playSounds.PlaySound2("OrderSuccessful.wav")
                ok = True
            End If
            Submitting = False
            cmdSubmit.Enabled = True

            Application.DoEvents()


            ' After a success, quantity, price, market flag and stop fields are cleared, and the
            ' days combo is set to tomorrow in dd-MM-yyyy form before foreground state is
            ' restored.
            If ok Then
                txtQty2.Text = "0"

                txtPrice2.Text = "0.00"
                chkMarketValue.Checked = False
                txtSLValue.Text = ""
                txtTPValue.Text = ""


                cboDays.Text = Format(Today.AddDays(1), "dd-MM-yyyy")
                Call BroadCastFrontRequiest()


                Try
                Catch ex As Exception

                End Try
            Else
                Call BroadCastFrontRequiest()
            End If
            cmdSubmit.Enabled = True

            Application.DoEvents()
            Submitting = False

            End Sub))

        Catch ex As Exception
            ' The failure path logs the full exception and then, on the UI thread, clears the
            ' entry fields only when chkclear is checked. It refocuses the quantity box and
            ' restores the button, flag and foreground state. Any exception from that Invoke is
            ' swallowed.
            Master.Logger("Consol: cmd Sumbit  Function   ", Now(), ex.ToString)
            Try
            Me.Invoke(New MethodInvoker(Sub()
            If chkclear.Checked Then
                txtQty2.Text = "0"

                txtPrice2.Text = "0.00"
                chkMarketValue.Checked = False
            End If
            txtQty2.Focus()
            txtQty2.SelectAll()
            cmdSubmit.Enabled = True
            Submitting = False
            BroadCastFrontRequiest()
            End Sub))
            Catch
            End Try
        End Try
    End Sub

    Private Sub Switch_Click(sender As Object, e As EventArgs) Handles Switch.Click
    End Sub

    ''' <summary>
    ''' When called off the UI thread, as from BackgroundWorker1_DoWork, it re-invokes itself
    ''' through cbSymbols and returns. The ticker id comes from SelectedTID, or from the selected
    ''' row's TickerID when that is empty. Each matching ticker's market depth is shown, the ticker
    ''' row is initialised, and connect() subscribes. Finally a new thread asks the connection
    ''' manager for watchlist data.
    ''' </summary>
    Public Sub thrdFilling()
        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New GeneralDelegate(AddressOf thrdFilling))
        Else

            Dim ts As String
            ts = ""
            ts = SelectedTID
            Try
                If SelectedTID = "" Then ts = cbSymbols.Selected_Row.Cells("TickerID").Value
            Catch ex As Exception

            End Try



            Try

                For Each item In (From t In Master.MyTickers Where (t.TickerID = ts) Select t)
                    Try

                        ShowMDP(item.SymbolAlias, item.TickerID)
                    Catch ex As Exception

                    End Try

                Next
            Catch ex As Exception

            End Try
            Try
                TickerRow21.Initilize((cbSymbols.UltraTextEditor1.Text), ts, False)
            Catch ex As Exception

            End Try
            Call connect()
            Dim fi As String
            ' Here ts must convert with CInt, and this branch has no Try, so an empty or
            ' non-numeric id throws to the caller. For example, "123" gives ",123".
            fi = "," & CInt(ts)
            Dim conn = Master.objfrmConnectionManager
            Dim y As New Threading.Thread(Sub(param) conn.GetTickerWatchlist(param))
            y.Start(fi)
        End If
    End Sub

    ''' <summary>
    ''' Marshals to SuperMDP1's thread when needed and returns there. Errors from SuperMDP1 are
    ''' swallowed, but Mdp1.Initlize sits outside the Try, so its exceptions reach the caller, which
    ''' in thrdFilling is wrapped.
    ''' </summary>
    Sub ShowMDP(ByVal symbol As String, ByVal tickerid As String)

        If SuperMDP1.InvokeRequired Then

            SuperMDP1.Invoke(New GeneralDelegate4(AddressOf ShowMDP), New Object() {symbol, tickerid})
            Exit Sub
        End If
        Try
            SuperMDP1.BSmode()
            SuperMDP1.Initlize(symbol, tickerid)
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("MDP")


            Application.DoEvents()
        Catch ex As Exception

        End Try
        Mdp1.Initlize(symbol, tickerid)

    End Sub

    ''' <summary>
    ''' Unsubscribes oldsymbol when one is set, then subscribes the trimmed upper-case symbol joined
    ''' by "@" to the market found for SelectedTID. It then records the bare symbol in oldsymbol for
    ''' the next call's RemoveFlySymbol. Any failure is swallowed.
    ''' </summary>
    Sub connect()
        Try
            If oldsymbol <> "" Then
                Master.objfrmConnectionManager.RemoveFlySymbol(oldsymbol)
            End If
            Master.objfrmConnectionManager.AddFlySymbol(Me.symb.ToUpper.Trim & "@" & Master.TidVsMKT(SelectedTID))
            oldsymbol = symb.ToUpper.Trim
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cbSymbols_KeyDown(sender As Object, e As KeyEventArgs) Handles cbSymbolsold.KeyDown

    End Sub

    Private Sub WatchlistData(ByVal strSymbol As String,
                             ByVal strSymbolAlias As String,
                             ByVal strDesc As String,
                             ByVal pClose As String,
                             ByVal High As String,
                             ByVal Low As String,
                             ByVal Bid As String,
                             ByVal BidVol As String,
                             ByVal Offer As String,
                             ByVal OfferVol As String,
                             ByVal cPrice As String,
                             ByVal Trades As String,
                             ByVal Percent As String,
                             ByVal mVolume As String,
                             ByVal mValue As String,
                             ByVal vChange As Double,
                             ByVal TickerNumber As Integer,
                             ByVal AvgPrice As String,
                             ByVal mkt As String,
                             ByVal Shares As String,
                             ByVal AvgCost As String,
                             ByVal max As String,
                             ByVal min As String,
                             ByVal l52 As String,
                             ByVal h52 As String,
                             ByVal open As String,
                             ByVal DCH As String,
                             ByVal DCL As String,
                            ByVal IndicativeOpenPrice As String,
                            ByVal IndicativeOpenVolume As String,
                             ByVal IndicativeClosePrice As String,
                            ByVal IndicativeCloseVolume As String)

        ' Updates are ignored once the form is closed and for any ticker other than SelectedTID.
        ' The comparison is numeric through Val, so "0123" matches 123.
        If (isclosed) Then Exit Sub
        Try
            Dim tiddd As Double
            tiddd = Val(SelectedTID)
            If Val(tiddd) <> Val(TickerNumber) Then Exit Sub

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Runs thrdFilling from the worker thread, and thrdFilling moves itself onto the UI thread
    ''' through cbSymbols.Invoke.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        thrdFilling()
    End Sub

    ''' <summary>
    ''' Modifies the given table in place and returns it, or returns Nothing once the form is
    ''' closed. Columns 0, 2 and 5 are always hidden. Lang 0 hides column 4 and leaves column 3 as
    ''' the visible name, and any other language does the reverse.
    ''' </summary>
    Public Function FormatCustodian(ByVal DtCust As DsCustodian.DtCustodianDataTable) As DsCustodian.DtCustodianDataTable
        If isclosed Then Exit Function
        DtCust.Columns(1).Caption = "ID"
        DtCust.Columns(4).Caption = "Name"
        DtCust.Columns(3).Caption = "Name"

        DtCust.Columns(0).ColumnMapping = MappingType.Hidden

        DtCust.Columns(2).ColumnMapping = MappingType.Hidden
        DtCust.Columns(5).ColumnMapping = MappingType.Hidden
        If Lang = 0 Then
            DtCust.Columns(4).ColumnMapping = MappingType.Hidden
        Else
            DtCust.Columns(3).ColumnMapping = MappingType.Hidden
        End If
        Return DtCust
    End Function

End Class
End Namespace
