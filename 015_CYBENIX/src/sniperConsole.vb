' Runs a quick order-entry panel. The user picks an account, a symbol from a type-ahead grid
' combo, a quantity, and either a typed price or market mode, then submits. Leaving or toggling
' the symbol runs thrdFilling through BackgroundWorker1, which subscribes live quotes and caches a
' per-ticker note that can require an extra confirmation; FillCustodian reloads the custodian list
' for the symbol's market. cmdSubmit_Click copies the inputs into fields and starts DoRestinThread
' on a new thread, which sends the request and then re-invokes itself on the UI thread to parse
' the reply. Quotes arrive through WatchlistData and fill the price only while market mode is on.
Option Compare Text
Imports ZalriVio
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Public Class sniperConsole
    ''' <summary>
    ''' Two-step flag for Enter/Tab in cbSymbols_KeyUp: the first press only sets it, the second
    ''' moves on to quantity, and any other key resets it.
    ''' </summary>
    Dim test As Boolean = False
    ''' <summary>
    ''' Order side as text: "1" for buy, "-1" for sell, set by setBuyMode/setSellMode and sent as
    ''' apiOrderType.
    ''' </summary>
    Dim BuySell As String
    Public Submitting As Boolean
    Dim Expiry As String
    Dim Instruction As String
    Dim Response As String
    Dim OrderSource As String
    Dim ExpireDay As String
    Dim CustomerNumber As String
    Dim ok As Boolean
    Dim custodian As String
    Dim i As Integer
    ''' <summary>
    ''' Price text shown in the confirmation prompt: the typed price, or "MKT" when the price box is
    ''' disabled.
    ''' </summary>
    Dim pr As String
    Public TickerId As String
    Public userid
    Dim subUserAccout As String
    Dim newMargin As String
    Public SelectedTID As String
    Public SymbolAtMKT As String
    ''' <summary>
    ''' Set by thrdFilling when the cached ticker note carries the "1|" marker; cmdSubmit_Click then
    ''' shows the note and asks for a Yes before sending.
    ''' </summary>
    Dim NeedsConfirmation As Boolean = False
    ''' <summary>
    ''' Cache for one ticker note: Key is the ticker id it was fetched for, Value is the raw reply,
    ''' so reselecting the same ticker skips the request.
    ''' </summary>
    Dim ConfirmationText As New KeyValuePair(Of String, String)
    Public oldsymbol As String
    Dim symb As String
    Dim isclosed As Boolean = False
    ''' <summary>
    ''' When True, the next FillCustodian call clears it and returns at once, so one reload is
    ''' skipped.
    ''' </summary>
    Dim custodianFilled As Boolean = False
    Public CalledCust As String = ""
    Public CustSelectedFirstTime As Boolean = False
    Public CalledFromPos As Boolean = False
    ''' <summary>
    ''' Number format for quantities that contain a decimal point; replaced per ticker in
    ''' cbSymbols_RowSelected, "#,0" until then.
    ''' </summary>
    Dim QtyDecimalsFormatString As String = "#,0"
    Public LookupTickerID As String
    ''' <summary>
    ''' Stays False until the first RowSelected, so the first row selection fills only
    ''' LookupTickerID and later ones also set SelectedTID.
    ''' </summary>
    Dim gf As Boolean = False
    ''' <summary>
    ''' Last account handled by txtUName_Leave; the custodian reset and the user-change thread run
    ''' only when the text differs from it.
    ''' </summary>
    Dim selectedUser As String
    ''' <summary>
    ''' The Submit* fields are copies taken on the UI thread in cmdSubmit_Click, so DoRestinThread
    ''' reads them on its worker thread without touching controls.
    ''' </summary>
    Dim SubmitQuantity As String
    Dim SubmitPrice As String
    Dim SubmitAtMarket As Boolean

    Private Sub txtqty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqty.Enter
        ' Removes thousands formatting for editing: Val takes the leading number after
        ' StripCommas, and CDec(...).ToString writes it back as plain digits; txtqty_Leave formats
        ' it again.
        If txtqty.Text.Length > 0 Then txtqty.Text = CDec(Val(StripCommas(txtqty.Text))).ToString()
    End Sub
    ''' <summary>
    ''' Must be paired with stopUpdateSymbol, which resumes row synchronization and layout in the
    ''' reverse order.
    ''' </summary>
    Public Sub startUpdateSymbol()
        cbSymbols.SuspendLayout()
        cbSymbols.SuspendRowSynchronization()

    End Sub
    Public Sub stopUpdateSymbol()
        cbSymbols.ResumeRowSynchronization()
        cbSymbols.ResumeLayout()
    End Sub
    Private Sub cboUsers_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUsers.Leave
        Dim found As Boolean = False

        ' Under Option Compare Text the match ignores case; if the typed account matches no item,
        ' the first entry is selected instead.
        For a = 0 To cboUsers.Items.Count - 1
            If Trim(cboUsers.Text) = cboUsers.Items(a).ToString Then found = True : Exit For
        Next
        If found = False Then cboUsers.SelectedIndex = 0
        ' Sends focus to the first field still missing: the symbol when empty, otherwise the
        ' quantity when it reads as zero (commas removed before Val).
        If cbSymbols.Text = "" Then
            cbSymbols.Focus()

        Else
            If Val(txtqty.Text.Replace(",", "")) = 0 Then


                txtqty.Focus()

                Exit Sub

            End If
        End If

    End Sub
    Private Sub cboUsers_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUsers.ValueChanged

        Dim uid As String
        ' Single quotes are doubled so an apostrophe in the name does not break the
        ' DataTable.Select filter string.
        Dim foundrows() As DataRow = ObjDsAll.DtUserGroup.Select("Username = '" & cboUsers.Text.Replace("'", "''") & "'")

        If foundrows.Length > 0 Then

            txtUName.Text = Trim(foundrows(0)(0).ToString.Replace(vbLf, ""))
            uid = txtUName.Text
            ' Passes the found account to txtUName_Leave, which starts the user-change work only
            ' if the value actually changed.
            txtUName.Invoke(New Definitions.txtleave(AddressOf txtUName_Leave), New Object() {txtUName, e})
        End If

    End Sub

    Private Sub sniperConsole_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            Try


                ' Removing before adding keeps one subscription even if Load runs again; VB
                ' matches the new delegate to the earlier one by method and target.
                RemoveHandler objfrmConnectionManager.WatchlistData, New FrmConnectionManager.WatchlistDataEventHandler(AddressOf WatchlistData)

                AddHandler objfrmConnectionManager.WatchlistData, New FrmConnectionManager.WatchlistDataEventHandler(AddressOf WatchlistData)

                ' Client users are pinned to their own id, with the text box locked and the user
                ' combo showing their entry; other user types hide the combo and type the account.
                If UserType = "client" Then
                    txtUName.Text = tmpUserID
                    txtUName.Enabled = False
                    cboUsers.DataSource = ObjDsAll.DtUserGroup
                    Try
                        For a As Integer = 0 To cboUsers.Items.Count - 1
                            If cboUsers.Items(a).DataValue = tmpUserID Then
                                cboUsers.Text = cboUsers.Items(a).DisplayText
                                Exit For
                            End If
                        Next
                    Catch
                    End Try

                Else
                    cboUsers.Visible = False
                End If

                cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend

            Catch ex As Exception
                Dim e1 = ex
            End Try
            ' The expiry combo starts at tomorrow's date; DoRestinThread sets the same value again
            ' after a successful order.
            cboDays.Text = Format(Today.AddDays(1), "dd-MM-yyyy")
            SyncLock cbSymbols
                cbSymbols.DataSource = DtSymbols
                ' Column 0 holds the ticker id (read back through Cells(0) when submitting) and is
                ' hidden so only the symbol columns show.
                cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True

            End SyncLock

            cbSymbols.Enabled = True

        Catch ex As Exception
            Dim e1 = ex
        End Try
    End Sub

    Private Sub txtqty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqty.Leave

        If txtqty.Text.Length = 0 Then
            Exit Sub
        End If
        If txtqty.Text.Contains(".") Then
            txtqty.Text = Format(CDec(Val(StripCommas(txtqty.Text))), QtyDecimalsFormatString)
        Else
            txtqty.Text = Format(Val(StripCommas(txtqty.Text)), "#,0")
        End If

    End Sub

    Private Sub cbSymbols_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try

            ' Enter or Tab is let through once; on the second press the first row is picked if
            ' none is selected and focus goes to quantity.
            If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
                If test = False Then test = True : e.SuppressKeyPress = False : Exit Sub
                If IsNothing(cbSymbols.SelectedRow) Then
                    cbSymbols.Rows(0).Selected = True
                End If

                txtqty.Focus()

            Else
                test = False
                ' Arrow keys only move through the open dropdown, so they must not refilter the
                ' list.
                If e.KeyData = Keys.Up Or e.KeyData = Keys.Down Then Exit Sub
                ' Text is upper-cased before filtering; LoadItems matches with String.StartsWith,
                ' which Option Compare Text does not affect, so the match is case-sensitive.
                cbSymbols.Text = cbSymbols.Text.ToUpper()

                LoadItems(Nothing)

                Application.DoEvents()
                If cbSymbols.Rows.Count > 0 Then
                    cbSymbols.PerformAction(UltraComboAction.DropDown)
                Else
                    ' With no matching rows the list is not dropped down and autocomplete is
                    ' turned off.
                    cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
                End If
                Application.DoEvents()


                ' After the first character the caret goes to the end with nothing selected, so
                ' the next keystroke adds to the text instead of replacing an autocompleted
                ' suggestion.
                If cbSymbols.Text.Length = 1 Then

                    cbSymbols.SelectionStart = cbSymbols.Text.Length
                    cbSymbols.SelectionLength = 0
                End If

                Application.DoEvents()

            End If
        Catch ex As Exception
            Dim e1 = ex
        End Try


    End Sub

    Public Delegate Sub LoadDelegate(ByVal dd)
    ''' <summary>
    ''' Rebinds cbSymbols to at most 100 DtSymbols rows whose column 1 starts with the typed text.
    ''' Off the UI thread it marshals itself with Me.Invoke; on the UI thread the argument is
    ''' ignored and the combo text is read directly.
    ''' </summary>
    Public Sub LoadItems(ByVal gr)
        If Me.InvokeRequired Then
            Dim d As System.Collections.Generic.IEnumerable(Of DataRow) = From q As DataRow In DtSymbols.Rows
                              Where q(1).ToString = cbSymbols.Text
            Dim del As New LoadDelegate(AddressOf LoadItems)
            Me.Invoke(del, d.ToList)
            Exit Sub
        End If

        Dim bun As String
        Dim pre As String = cbSymbols.Text
        Try
            ' Every word is joined back with a single space between them.
            Dim temArr As String() = pre.Split()

            ' String.Split() with no arguments splits on any whitespace, so "AB<tab>C" becomes "AB
            ' C"; each run of several spaces yields empty pieces and keeps its length.
            For ivz = 0 To temArr.Length - 1


                bun &= If(ivz > 0, " ", "") & temArr(ivz)
            Next


            ' bun starts as Nothing, but &= treats it as empty; an empty box gives "", and
            ' StartsWith("") matches every row.
            pre = bun


        Catch ex As Exception

        End Try
        Dim filteredValue = From dr In DtSymbols
                            Where dr.Field(Of String)(1).StartsWith(bun)
                            Select Id = dr.Field(Of String)("Tid"), Symbol = dr.Field(Of String)("symbol"), Market = dr.Field(Of String)("Market")

        ' Take(100) caps the rows bound to the dropdown; a one-letter prefix shows only the first
        ' 100 matches in table order.
        Dim xxx As Object = filteredValue.Take(100)
        Dim Extendermain As New Extenders
        Dim toDB As New Tools.ToDb
        cbSymbols.DataSource = toDB.ConvertToDataTable(xxx)

        ' Rebinding resets the layout, so the Tid column has to be hidden again after each refill.
        cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cbSymbols.DataBind()
        If cbSymbols.Text.Length = 1 Then

            cbSymbols.SelectionStart = cbSymbols.Text.Length
            cbSymbols.SelectionLength = 0
        End If
        Application.DoEvents()


    End Sub
    Private Sub cbSymbols_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymbols.GotFocus
    End Sub

    Private Sub txtqty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqty.KeyDown
        If e.Shift AndAlso e.KeyCode.Equals(Keys.Tab) Then
            cbSymbols.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtqty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.GotFocus, txtqty.GotFocus
        ' Shared by the price and quantity boxes: focusing either selects its content so typing
        ' replaces it.
        If sender.Text.Length > 0 Then sender.SelectAll()
    End Sub

    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress

        Dim keypressed As Integer = Asc(e.KeyChar)

        ' Backspace (code 8) is always allowed.
        If keypressed = 8 Then Exit Sub

        ' Keys.M is 77 ("M") and 109 is "m"; either toggles market mode. The L pair below (76,
        ' 108) does the same.
        If keypressed = Keys.M Or keypressed = 109 Then
            If chkMarketValue.Checked = True Then chkMarketValue.Checked = False Else chkMarketValue.Checked = True
        End If
        If keypressed = 108 Or keypressed = Keys.L Then
            If chkMarketValue.Checked = True Then chkMarketValue.Checked = False Else chkMarketValue.Checked = True
        End If


        ' Any character other than a digit or "." is swallowed, so M/L only toggle market mode and
        ' are never typed into the price.
        If (Chr(keypressed) <> "." And (UCase(Chr(keypressed)) > "9" Or UCase(Chr(keypressed)) < "0")) Then e.Handled = True
        ' A second decimal point is rejected.
        If (InStr(1, txtPrice.Text, ".", vbTextCompare) > 0 And Chr(keypressed) = ".") Then e.Handled = True

    End Sub

    Private Sub txtPrice_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtPrice.MouseDown
        If txtPrice.TextLength > 0 Then
            txtPrice.SelectAll()
        End If

    End Sub
    ''' <summary>
    ''' Also handles key presses on chkMarketValue. Unlike the price handler, turning market mode
    ''' off with M/L here moves focus to the price box so a limit price can be typed.
    ''' </summary>
    Private Sub txtqty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqty.KeyPress, chkMarketValue.KeyPress
        On Error Resume Next
        Dim keypressed As Integer = Asc(e.KeyChar)

        If keypressed = 8 Then Exit Sub
        If keypressed = Keys.M Or keypressed = 109 Then
            If chkMarketValue.Checked = True Then
                chkMarketValue.Checked = False
                txtPrice.Focus()
            Else
                chkMarketValue.Checked = True
            End If
        End If
        If keypressed = 108 Or keypressed = Keys.L Then
            If chkMarketValue.Checked = True Then
                chkMarketValue.Checked = False
                txtPrice.Focus()
            Else
                chkMarketValue.Checked = True
            End If
        End If


        If (Chr(keypressed) <> "." And (UCase(Chr(keypressed)) > "9" Or UCase(Chr(keypressed)) < "0")) Then e.Handled = True
        ' A second "." is swallowed; when the current value reads as zero (text "." or "0.") the
        ' box is reset to "0." with the caret at the end.
        If (InStr(1, txtqty.Text, ".", vbTextCompare) > 0 And Chr(keypressed) = ".") Then
            If Val(txtqty.Text) = 0 Then
                e.Handled = True
                txtqty.Text = "0."
                txtqty.Select(txtqty.Text.Length, 0)
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub chkMarketValue_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMarketValue.CheckedChanged
        ' Market mode disables the price box, and cmdSubmit_Click relies on that disabled state to
        ' show "MKT". The worker refreshes ticker data, and WatchlistData then keeps writing the
        ' live bid/offer here.
        If chkMarketValue.Checked Then
            txtPrice.Enabled = False

            txtPrice.Text = "0.00"

            If Not BackgroundWorker1.IsBusy Then BackgroundWorker1.RunWorkerAsync()
        Else
            txtPrice.Enabled = True
            txtPrice.Focus()


            txtPrice.SelectAll()

        End If

    End Sub

    Sub setSellMode()
        Dim Myarr As String()
        Try
            Me.BackColor = Color.FromArgb(255, 192, 192)
            cbSymbols.Appearance.BackColor = Color.White
            cbSymbols.Appearance.BorderColor = Color.Black
            ' Side code sent as apiOrderType; DoRestinThread builds the local record from it as
            ' "0" for sell.
            BuySell = "-1"


            Switch.Image = My.Resources.Sell_Switch2Ex
            ' The caption is split on "~" and only its prefix is replaced, e.g. "Buy~ABC" becomes
            ' "Sell~ABC"; a caption without "~" is left as it is.
            Myarr = Me.Text.Split("~")
            If Myarr.Length > 1 Then
                If Lang = 0 Then Me.Text = "Sell~" & Myarr(1) Else Me.Text = "بيع~" & Myarr(1)
            End If

            Try

                If BuySell = "1" Then
                Else
                End If

            Catch ex As Exception

            End Try

            ' Focus returns to the account box when it is empty, otherwise to the symbol.
            If Trim(txtUName.Text) = "" Then
                txtUName.Focus()
            Else
                cbSymbols.Focus()
            End If

        Catch ex As Exception
            Logger("Consol: TxtName Search Function   ", Now, ex.Message)
        End Try


    End Sub
    Sub setBuyMode()
        Try
            Me.BackColor = Color.FromArgb(194, 217, 247)

            BuySell = "1"

            Switch.Image = My.Resources.Buy_Switch2Ex

            Try

            Catch ex As Exception

            End Try

            If Trim(txtUName.Text) = "" Then
                txtUName.Focus()
            Else
                cbSymbols.Focus()
            End If

        Catch ex As Exception
            Logger("Consol:set Buy Mode  Function   ", Now, ex.Message)
        End Try
    End Sub
    Private Sub cmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click

        Try


            ' The button is disabled at once so a second click cannot submit twice; every exit
            ' path below re-enables it and calls BroadCastFrontRequiest to undo
            ' BroadCastBackRequest.
            cmdSubmit.Enabled = False
            Application.DoEvents()

            Submitting = True
            BroadCastBackRequest()
            ' A disabled price box means market mode, so the prompt shows "MKT" instead of a
            ' price.
            If txtPrice.Enabled Then
                pr = txtPrice.Text
            Else
                pr = "MKT"
            End If

            If chkConfirm.Checked Then
                If Lang = 0 Then
                    ' BuySell is text; VB converts "1" to a number for this comparison, so buy
                    ' matches and "-1" falls to the sell prompt.
                    If BuySell = 1 Then

                        If MsgBox("Are you sure you want to BUY " & txtqty.Text & " shares of " & cbSymbols.Text & " @ " & pr & " ?", MsgBoxStyle.YesNo, Title:="Confirm Order Placement") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            BroadCastFrontRequiest()

                            Exit Sub
                        End If

                    Else

                        If MsgBox("Are you sure you want to SELL " & txtqty.Text & " shares of " & cbSymbols.Text & " @ " & pr & " ?", MsgBoxStyle.YesNo, Title:="Confirm Order Placement") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            BroadCastFrontRequiest()

                            Exit Sub
                        End If

                    End If
                Else
                    If BuySell = 1 Then

                        If MsgBox(" ؟" & pr & " على سعر" & cbSymbols.Text & "هل أنت متأكد من رغبتك بشراء", MsgBoxStyle.YesNo, Title:="تأكيد الطلب") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            BroadCastFrontRequiest()

                            Exit Sub
                        End If

                    Else

                        If MsgBox("؟" & pr & "  على سعر " & cbSymbols.Text & " حصة من " & txtqty.Text & " هل أنت متأكد من رغبتك ببيع", MsgBoxStyle.YesNo, Title:=" تأكيد الطلب") = MsgBoxResult.No Then
                            cmdSubmit.Enabled = True
                            Application.DoEvents()
                            Submitting = False
                            BroadCastFrontRequiest()

                            Exit Sub
                        End If

                    End If
                End If
            End If

            ' Second confirmation from the ticker note cached by thrdFilling; the "1|" marker is
            ' removed before the note is shown.
            If NeedsConfirmation Then
                If ConfirmationText.Value IsNot Nothing Then

                    If MessageBox.Show(Me, ConfirmationText.Value.Replace("1|", ""), "TaltaLor", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                        cmdSubmit.Enabled = True
                        cbSymbols.Enabled = True
                        Application.DoEvents()
                        BroadCastFrontRequiest()
                        Submitting = False
                        Me.ParentForm.Activate()
                        cbSymbols.Focus()
                        Exit Sub
                    End If
                End If
            End If


            Expiry = "0"

            ' Takes column 1 of the first instruction row whose column 2 contains the combo text,
            ' ignoring case. InStr returns 1 for an empty search string, so an empty combo matches
            ' the first row.
            For Each drr As DataRow In ObjDsAll.DtMarketInstruction
                If InStr(drr(2), cboInst.Text, CompareMethod.Text) > 0 Then Instruction = drr(1) : Exit For
            Next

            ' Instruction is a field, so when nothing matches it keeps the value from an earlier
            ' submit; "-1" is used only while it is still empty.
            If Instruction = "" Then
                Instruction = "-1"
            End If



            ' Column 0 of the selected symbol row is the ticker id.
            TickerId = cbSymbols.SelectedRow.Cells(0).Value
            OrderSource = 0

            Submitting = True
            ' Sent as the count of expiry days: combo index 0 becomes "1", and no selection (-1)
            ' becomes "0".
            ExpireDay = CStr(cboDays.SelectedIndex + 1)

            lblmsg.ForeColor = Color.Red
            lblmsg.BackColor = Color.FromArgb(255, 192, 192)

            If Lang = 0 Then lblmsg.Text = "Processing Order ..." Else lblmsg.Text = "جاري معالجة الطلب ..."


            lblmsg.ForeColor = Color.Black
            If BuySell = "1" Then
                lblmsg.BackColor = Color.LightSteelBlue
            Else
                lblmsg.BackColor = Color.White
            End If

            Application.DoEvents()
            ' The quantity is written back as a plain number, e.g. "1,500" is sent as 1500.
            txtqty.Text = Val(StripCommas(txtqty.Text))
            SubmitQuantity = txtqty.Text
            SubmitPrice = txtPrice.Text
            SubmitAtMarket = chkMarketValue.Checked

            If CboCustodian.Enabled = True Then
                ' The custodian id comes from column 1 of the selected custodian row; it is empty
                ' when the combo is disabled or has no rows.
                If CboCustodian.Rows.Count > 0 Then custodian = CboCustodian.SelectedRow.Cells(1).Value Else custodian = ""
            Else
                custodian = ""
            End If

            CustomerNumber = Format(Trim(txtUName.Text), "")
            subUserAccout = "&apiSubUserId="


            subUserAccout &= "0"

            newMargin = "&apiStopLoss="




            ' The network call runs on its own thread so the UI stays responsive; DoRestinThread
            ' switches back to the UI thread to show the result.
            Dim t1 As New Threading.Thread(AddressOf DoRestinThread)
            t1.Start()
        Catch ex As Exception
            Logger("Consol: cmd Submit Click   ", Now, ex.ToString)
            cmdSubmit.Enabled = True
            Submitting = False
            BroadCastFrontRequiest()
        End Try
    End Sub
    ''' <summary>
    ''' Runs twice per order. First on the worker thread, where InvokeRequired is True: it sends the
    ''' request and re-invokes itself. Then on the UI thread, where it parses Response and updates
    ''' the controls. Response and the Submit* fields carry state between the two runs.
    ''' </summary>
    Sub DoRestinThread()
        Try

            Dim utype As String = ""
            Try
                utype = "&ConsoleType=Sniper&DesktopVersion=" & Application.ProductVersion.ToString
            Catch ex As Exception

            End Try

            If Me.InvokeRequired Then
                ' The market-order request leaves out apiPrice; otherwise the two URLs are the
                ' same.
                If Not SubmitAtMarket Then
                    Response = GetSKPage(ServerPath & "/API/PlaceOrderAPI.php?apiOrderType=" & BuySell & "&apiUserId=" & CustomerNumber & "&apiTickerId=" & TickerId & "&apiExpiryDays=" & ExpireDay & "&apiQuantity=" & SubmitQuantity & "&apiExpiryId=" & Expiry & "&apiInstructionId=" & Instruction & "&apiMinQuantity=" & "&apiMaxFloor=" & "&apiOrderSource=" & OrderSource & "&apiPrice=" & SubmitPrice & subUserAccout & newMargin & "&apiCustodianId=" & custodian & utype, False, "", 0, "", "", "", 10000, False, False)
                Else
                    Response = GetSKPage(ServerPath & "/API/PlaceOrderAPI.php?apiOrderType=" & BuySell & "&apiUserId=" & CustomerNumber & "&apiTickerId=" & TickerId & "&apiExpiryDays=" & ExpireDay & "&apiQuantity=" & SubmitQuantity & "&apiExpiryId=" & Expiry & "&apiInstructionId=" & Instruction & "&apiMinQuantity=" & "&apiMaxFloor=" & "&apiOrderSource=" & OrderSource & subUserAccout & newMargin & "&apiCustodianId=" & custodian & utype, False, "", 0, "", "", "", 10000, False, False)
                End If
                ' The reply is handled on the UI thread, which owns the panel's controls.
                Me.Invoke(New MethodInvoker(AddressOf DoRestinThread))
                Exit Sub
            End If
            ' Everything below runs on the UI thread.
            ok = False
            OrderPlaced = True
            lblmsg.ForeColor = Color.Green
            TimerLength = 5
            lblmsg.BackColor = Color.LightGreen
            Dim successIndex As Integer
            If Lang = 0 Then
                ' Success is detected by a text match on the whole reply, in the English or Arabic
                ' word depending on Lang.
                successIndex = InStr(Response, "Successfully", CompareMethod.Text)
            Else
                successIndex = InStr(Response, "بنجاح", CompareMethod.Text)
            End If
            Dim oResponse As String = Response
            ' Only the text before the first "." is parsed further.
            Dim u As String() = Split(Response, ".", , CompareMethod.Text)
            Response = u(0)
            If successIndex <= 0 Then
                ' Mid(...,3) drops the first two characters. For a reply like
                ' {"status":"error","message":"Bad qty"}, the pieces split on ":" are status",
                ' "error","message" and "Bad qty"}; the third, with quotes and braces removed,
                ' gives Bad qty. Replies with fewer pieces show the fallback text.
                Response = Mid(Response, 3)
                Try
                    Dim qw() As String = Response.Split(":")
                    qw(2) = qw(2).Replace("""", "")
                    qw(2) = qw(2).Replace("}", "")
                    Me.lblmsg.Text = qw(2)
                    playSounds.PlaySound2("Soft_Attention.wav")
                Catch ex As Exception
                    Logger("Console : Error ", Now, ex.ToString)
                    Me.lblmsg.Text = "Unkown Error "
                End Try
                i = InStr(1, Response, "|", vbTextCompare)
                If i = 0 Then i = Len(Response) + 1
                Submitting = False

                lblmsg.ForeColor = Color.Red
                lblmsg.BackColor = Color.FromArgb(255, 192, 192)
                cmdSubmit.Enabled = True



                Application.DoEvents()

            Else

                Response = Mid(Response, 3)


                i = InStr(1, Response, "|", vbTextCompare)
                If i = 0 Then i = Len(Response) + 1

                Submitting = False



                ' The order number is the second ":" piece up to its first comma. For
                ' {"orderId":"123","msg":"ok"} this gives "123","msg", and the first comma piece
                ' with quotes removed is 123.
                Dim splitted() As String = u(0).Split(":")


                Dim orderstring() As String = splitted(1).Split(",")
                orderstring(0) = orderstring(0).Replace("""", "")

                Dim vrerf() As String = Split(u(0), vbCrLf, , CompareMethod.Text)


                lblmsg.ForeColor = Color.Green
                lblmsg.BackColor = Color.LightGreen
                ok = True
                playSounds.PlaySound2("OrderSuccessful.wav")

                If Lang = 0 Then
                    lblmsg.Text = "Order was placed successfully with Order Number: " & orderstring(0)
                Else
                    lblmsg.Text = "تم وضع الطلب بنجاح" & " - " & "رقم الطلب:" & " " & orderstring(0)
                End If
                Dim oz As String = If(BuySell = "1", "Buy", "Sell")
                Dim pr As String = Me.pr
                Dim stp As String = "0"
                Dim diff As String = "0.0"
                Try
                Catch ex As Exception

                End Try
                ' The local record uses "1" for buy and "0" for sell, not the API's "1"/"-1".
                Dim B As String = If(BuySell = 1, "1", "0")
                If SubmitAtMarket Then

                    ' Builds a "|*|"-separated order record for OrderResults: timestamp shifted by
                    ' DiffTime minutes, account, order number, side, ticker, quantity, "Mkt" as
                    ' price, and market from column 2 of the symbol row. The limit branch differs
                    ' only in using SubmitPrice.
                    Dim d As String = "Order|*|" & Now.AddMinutes(DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & CustomerNumber & "|*|" & orderstring(0) & "|*|" & "0" & "|*|" & B & "|*|" & TickerId & "|*|" & SubmitQuantity & "|*|" & "Mkt" & "|*|" & cbSymbols.SelectedRow.Cells(2).Value.ToString & "|*|" & UserName & "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" & "|*|0|*|0|*||*|0|*|-1|*|" & diff & "|*|" & "0.0" & "|*|" & "0.0" & "|*|" & SubmitQuantity & "|*|"
                    ' OrderResults is wrapped in the start/stop update calls, as in both branches.
                    StartUpdateManagerOrderEvent()

                    objMasterAPIConnection.OrderResults(d, True, "-1", "No")
                    StopUpdateManageOrderEvent1()
                Else

                    Dim d As String = "Order|*|" & Now.AddMinutes(DiffTime).ToString("dd/MM/yy HH:mm:ss") & "|*|" & CustomerNumber & "|*|" & orderstring(0) & "|*|" & "0" & "|*|" & B & "|*|" & TickerId & "|*|" & SubmitQuantity & "|*|" & SubmitPrice & "|*|" & cbSymbols.SelectedRow.Cells(2).Value.ToString & "|*|" & UserName & "|*|0|*||*|0|*|0|*|0|*|0|*|E|*|C|*||*|A|*|" & "|*|0|*|0|*||*|0|*|-1|*|" & diff & "|*|" & "0.0" & "|*|" & "0.0" & "|*|" & SubmitQuantity & "|*|"

                    StartUpdateManagerOrderEvent()
                    objMasterAPIConnection.OrderResults(d, True, "-1", "No")
                    StopUpdateManageOrderEvent1()
                End If
            End If


            If ok Then

                ' With "clear" checked, a successful order resets quantity, price and market mode;
                ' expiry always goes back to tomorrow.
                If chkclear.Checked Then
                    txtqty.Text = "0"
                    txtPrice.Text = "0.00"
                    chkMarketValue.Checked = False
                End If


                cboDays.Text = Format(Today.AddDays(1), "dd-MM-yyyy")
                cbSymbols.Focus()
            End If
            cmdSubmit.Enabled = True
            cbSymbols.Focus()
            Application.DoEvents()
            Submitting = False
        Catch ex As Exception
            Logger("Consol: cmd Sumbit  Function   ", Now, ex.ToString)


            ' Also clears the inputs when parsing or updating fails, then puts focus on quantity
            ' for another try.
            If chkclear.Checked Then
                txtqty.Text = "0"
                txtPrice.Text = "0.00"
                chkMarketValue.Checked = False
            End If

            txtqty.Focus()
            txtqty.SelectAll()

            cmdSubmit.Enabled = True
        End Try
    End Sub
    Private Sub Switch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Switch.Click
    End Sub
    ''' <summary>
    ''' Keeps one live-quote subscription: the previous symbol is removed before SymbolAtMKT is
    ''' added, and it is then remembered as oldsymbol for the next switch.
    ''' </summary>
    Sub connect()
        Try


            If Not IsNothing(oldsymbol) Then
                If oldsymbol <> "" Then
                    objfrmConnectionManager.RemoveFlySymbol(oldsymbol)

                End If
            End If

            If Not IsNothing(SymbolAtMKT) Then
                If SymbolAtMKT <> "" Then
                    objfrmConnectionManager.AddFlySymbol(SymbolAtMKT)
                    oldsymbol = SymbolAtMKT
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cbSymbols_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbSymbols.KeyDown

        ' Shift+Tab from the symbol goes back to the account box, and txtqty_KeyDown does the same
        ' back to the symbol.
        If e.Shift AndAlso e.KeyCode.Equals(Keys.Tab) Then
            txtUName.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Quote handler hooked in Load. It ignores ticks once isclosed is set and ticks for other
    ''' tickers; Val makes "0123" match 123. In market mode, buys show the offer and sells show the
    ''' bid.
    ''' </summary>
    Private Sub WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, mVolume As String, mValue As String, vChange As Double, ByVal symbolTickerId As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, max As String, min As String, l52 As String, h52 As String, open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)

        If isclosed Then Exit Sub
        Try
            If Val(SelectedTID) = Val(symbolTickerId) Then
            Else
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        If BuySell = "1" Then
            If chkMarketValue.Checked Then
                txtPrice.Text = Offer

            End If

        Else
            If chkMarketValue.Checked Then
                txtPrice.Text = Bid

            End If

        End If

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        thrdFilling()
    End Sub
    ''' <summary>
    ''' Returns the table with captions set and unused columns hidden (0, 2, 5), plus whichever of
    ''' the name columns 3/4 does not match Lang; returns Nothing once the panel is closed.
    ''' </summary>
    Function FormatCustodian(ByVal DtCust As DsCustodian.DtCustodianDataTable) As DsCustodian.DtCustodianDataTable

        If isclosed Then Return Nothing

        DtCust.Columns(1).Caption = "ID"
        DtCust.Columns(4).Caption = "Name"
        DtCust.Columns(3).Caption = "Name"
        DtCust.Columns(0).ColumnMapping = System.Data.MappingType.Hidden
        DtCust.Columns(2).ColumnMapping = System.Data.MappingType.Hidden
        DtCust.Columns(5).ColumnMapping = System.Data.MappingType.Hidden

        If Lang = 0 Then
            DtCust.Columns(4).ColumnMapping = System.Data.MappingType.Hidden
        Else
            DtCust.Columns(3).ColumnMapping = System.Data.MappingType.Hidden
        End If

        Return DtCust

    End Function
    ''' <summary>
    ''' Rebinds CboCustodian to the custodians of the selected symbol's market. With none, the combo
    ''' is cleared and disabled; otherwise it is enabled and a default row is chosen.
    ''' </summary>
    Sub FillCustodian()

        If isclosed Then Exit Sub

        If custodianFilled Then custodianFilled = False : Exit Sub
        Try



            ' Nothing is loaded without a chosen symbol row; a row index below zero also disables
            ' the custodian combo.
            If cbSymbols.Text = "" Then Exit Sub
            If IsNothing(cbSymbols.SelectedRow) Then Exit Sub
            If cbSymbols.SelectedRow.Index < 0 Then
                CboCustodian.Enabled = False
                Exit Sub
            End If


            Dim foundcusto As Boolean = True
            Dim regI As New List(Of String)
            Dim tempCusto As New DsCustodian.DtCustodianDataTable
            Dim FoundCustodianWithMKT As Boolean
            Dim MarketID As String = GetMarketID(cbSymbols.SelectedRow.Cells(2).Value)
            Dim symbol As String = cbSymbols.Text.Trim
            Dim symbolTid As String = cbSymbols.SelectedRow.Cells(0).Value

            FoundCustodianWithMKT = False
            ' An empty custodian table disables the combo before the lock is taken.
            If objDtCustodian.Rows.Count = 0 Then CboCustodian.Text = "" : CboCustodian.Enabled = False : Exit Sub

            SyncLock CboCustodian

                CboCustodian.BeginUpdate()


                Try
                    For Each rou As DataRow In objDtCustodian.Rows
                        ' Copies only rows whose column 2 equals the symbol's market id; the
                        ' comparison follows Option Compare Text.
                        If rou(2) = MarketID Then tempCusto.ImportRow(rou)
                    Next
                Catch ex As Exception

                End Try
                If tempCusto.Rows.Count = 0 Then CboCustodian.Text = "" : foundcusto = True


                Try
                    ' Every copied row already matches MarketID, so this pass sets
                    ' FoundCustodianWithMKT exactly when tempCusto has rows.
                    For Each roue As DataRow In tempCusto.Rows
                        If roue(2) = MarketID Then
                            FoundCustodianWithMKT = True
                        Else
                            tempCusto.Rows.Remove(roue)
                        End If
                    Next

                    If FoundCustodianWithMKT Then foundcusto = False Else foundcusto = True

                    If foundcusto Then
                        CboCustodian.Text = ""
                        CboCustodian.Enabled = False
                    Else
                        CboCustodian.Enabled = True


                        CboCustodian.DataSource = FormatCustodian(tempCusto)
                        ' Shows the English or Arabic name column by Lang, matching the column
                        ' FormatCustodian leaves visible.
                        If Lang = "0" Then CboCustodian.DisplayMember = "englishName" Else CboCustodian.DisplayMember = "arabicName"
                        CboCustodian.DisplayLayout.Bands(0).Columns(0).Hidden = True
                        CboCustodian.DisplayLayout.Bands(0).Columns(2).Hidden = True
                        CboCustodian.DisplayLayout.Bands(0).Columns(5).Hidden = True
                        CboCustodian.DisplayLayout.Bands(0).Columns(1).Header.Caption = "ID"
                        CboCustodian.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الإسم"
                        CboCustodian.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Name"
                        If Lang = 0 Then
                            CboCustodian.DisplayLayout.Bands(0).Columns(4).Hidden = True
                        Else
                            CboCustodian.DisplayLayout.Bands(0).Columns(3).Hidden = True
                        End If
                        Dim xchoosder As Integer = 0

                        For ui As Integer = 0 To CboCustodian.Rows.Count - 1

                            ' The default custodian is the first row whose column 0 is "1", or row
                            ' 0 when none is.
                            If CboCustodian.Rows(ui).Cells(0).Value = "1" Then xchoosder = ui : Exit For

                        Next

                        ' A default is applied only while CustSelectedFirstTime is False; when
                        ' opened from a position with CalledCust, that text is selected instead.
                        If Not CustSelectedFirstTime Then
                            If CalledFromPos And CalledCust.Length > 0 Then
                                CboCustodian.Text = CalledCust

                            Else
                                CboCustodian.SelectedRow = CboCustodian.Rows(xchoosder)
                            End If
                        End If

                    End If

                Catch ex As Exception
                    MsgBox(" Error in FillCustodian in Console :: " & ex.Message & " | " & ex.StackTrace)
                End Try

                ' Pairs with BeginUpdate above; it runs even when the inner Try caught an error.
                CboCustodian.EndUpdate()

            End SyncLock

        Catch ex As Exception
            Logger("ConsolSniper , FillCustodian ", Now, ex.Message & " | " & ex.StackTrace)
        End Try

        Exit Sub
    End Sub

    Private Sub cbSymbols_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymbols.Leave
        ' Leaving the symbol refreshes ticker data on the worker (thrdFilling) and then reloads
        ' custodians for the new market.
        If Not BackgroundWorker1.IsBusy Then BackgroundWorker1.RunWorkerAsync()
        Try

            FillCustodian()


        Catch ex As Exception

        End Try
    End Sub

    Private Sub cbSymbols_RowSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
        Try
            LookupTickerID = e.Row.Cells(0).Value
            ' The first selection only records LookupTickerID; SelectedTID follows from the second
            ' selection on.
            If gf Then SelectedTID = LookupTickerID
            gf = True
        Catch ex As Exception

        End Try

        ' Per-ticker format used by txtqty_Leave when the quantity has decimals.
        QtyDecimalsFormatString = GetQtyDecimalFormatString(LookupTickerID)
        Try
            cboInst.Items.Clear()
            Dim marketSymbol As String = e.Row.Cells(2).Value
            ' Finds the market by the symbol row's column 2; with several matches the last one
            ' wins, and with none marketid stays 0.
            Dim MarketIDS = From item In MyMarkets Where item.MarketSymbol = marketSymbol Select item

            Dim marketid As Integer
            For Each mkt As Markets In MarketIDS
                marketid = mkt.MarketID
            Next

            For Each trd As DataRow In ObjDsAll.DtMarketInstruction.Rows

                ' Lists the distinct instruction names (column 2) for this market, skipping "Stop
                ' Up" and "Stop Down"; isfounded is True when the name is not already in the list.
                If Val(trd(0)) = Val(marketid) Then
                    Dim isfounded As Boolean = True
                    For a As Integer = 0 To cboInst.Items.Count - 1
                        If trd(2) = cboInst.Items(a).DataValue Then
                            isfounded = False
                            Exit For
                        End If
                    Next
                    If isfounded Then
                        If trd(2) = "Stop Up" Or trd(2) = "Stop Down" Then Continue For
                        cboInst.Items.Add(trd(2))
                    End If
                End If

            Next
            cboInst.SelectedIndex = 0

        Catch ex As Exception
        End Try

    End Sub
    Private Sub Switch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Switch.GotFocus


        ' The switch never keeps focus: tabbing onto it passes straight to Submit, and only a
        ' mouse click toggles the side.
        cmdSubmit.Focus()
    End Sub



    Private Sub Switch_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Switch.MouseClick
        If BuySell = "1" Then
            setSellMode()
        Else
            setBuyMode()
        End If
        ' The side affects the price source and the ticker-note request, so ticker data is
        ' refreshed after a toggle.
        If Not BackgroundWorker1.IsBusy Then BackgroundWorker1.RunWorkerAsync()
    End Sub


    Private Sub cbSymbols_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSymbols.InitializeLayout

    End Sub

    ''' <summary>
    ''' When the account changes, the custodian combo is cleared and reloaded (unless Tag is
    ''' "Called") and userchanged runs on a new thread; DoCleanConsol runs on every leave.
    ''' </summary>
    Private Sub txtUName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUName.Leave
        If isclosed Then Exit Sub

        Dim uid As String = txtUName.Text

        If uid <> selectedUser Then
            selectedUser = uid
            Dim DtAvail As New DsObjects.DtAvailableForTradeDataTable
            Dim DtUserComonStocks As New DsObjects.DtNewPortfDataTable
            If Not (Me.Tag = "Called") Then
                SyncLock CboCustodian
                    CboCustodian.DataSource = Nothing
                    CboCustodian.Text = ""
                    CboCustodian.Enabled = False
                    FillCustodian()
                End SyncLock
            End If

            Dim t1 As New Threading.Thread(AddressOf userchanged)
            t1.Start(txtUName.Text)
        End If

        DoCleanConsol(uid, Me.Handle)
    End Sub

    ''' <summary>
    ''' Reference-counts accounts in UserActive: the first panel for an account starts userIDChanged
    ''' on a new thread, later ones raise the count and call ForcRaiseConsolData. It then moves the
    ''' three last-check times forward by one minute and, for client users, runs doallchecks.
    ''' </summary>
    Public Sub userchanged(ByVal uid As String, Optional ByVal withoutfocuse As Boolean = True)
        Try

            If isclosed Then Exit Sub
            If Me.IsDisposed Then Exit Sub

            Try

                Dim puu As String = Trim(uid)

                If UserActive.ContainsKey(Trim(puu)) Then
                    UserActive(puu) += 1
                    objMasterAPIConnection.ForcRaiseConsolData()

                Else
                    UserActive.Add(Trim(puu), 1)
                    Dim t1 As New Threading.Thread(AddressOf userIDChanged)

                    t1.Start(puu)

                End If


                LastBalanceCheckTime = LastBalanceCheckTime.AddMinutes(1)
                LastusernameCheckTime = LastusernameCheckTime.AddMinutes(1)
                LastSubCheckTime = LastSubCheckTime.AddMinutes(1)


                If UserType = "client" Then
                    objMasterAPIConnection.doallchecks(uid, True)
                End If


                Exit Sub


            Catch ex As Exception

                Logger("Consol: TxtID Search Function   ", Now, ex.Message & "|" & ex.StackTrace)

            End Try
        Catch ex As Exception

        End Try


    End Sub

    Private Sub cboInst_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInst.Leave
        ' Tab order from the instruction: the custodian if it is enabled, otherwise straight to
        ' Submit; leaving the custodian also goes to Submit.
        If CboCustodian.Enabled Then CboCustodian.Focus() Else cmdSubmit.Focus()

    End Sub


    Private Sub CboCustodian_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCustodian.Leave

        cmdSubmit.Focus()
    End Sub



    Private Sub txtqty_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtqty.MouseDown
        If txtqty.Text.Length > 0 Then
            txtqty.SelectAll()
        End If
    End Sub

    Private Sub sniperConsole_ControlRemoved(sender As Object, e As ControlEventArgs) Handles Me.ControlRemoved
        ' Undoes the subscription made in sniperConsole_Load so the quote event stops calling this
        ' panel.
        RemoveHandler objfrmConnectionManager.WatchlistData, New FrmConnectionManager.WatchlistDataEventHandler(AddressOf WatchlistData)
    End Sub

    Private Sub sniperConsole_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

    End Sub

    ''' <summary>
    ''' Runs on the UI thread; a worker call re-invokes it through cbSymbols.Invoke and returns. It
    ''' resolves the ticker id, subscribes live quotes and watchlist data, then loads or reuses the
    ''' ticker note that decides NeedsConfirmation.
    ''' </summary>
    Public Async Sub thrdFilling()
        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New Definitions.GeneralDelegate(AddressOf thrdFilling))
            Exit Sub
        Else
            Dim tid As String
            tid = cbSymbols.Text
            ' SelectedTID wins; only when it is empty is the id taken from the selected row, with
            ' SymbolAtMKT set as "symbol@market" from columns 1 and 2.
            tid = SelectedTID
            Try
                If SelectedTID = "" Then
                    tid = cbSymbols.SelectedRow.Cells(0).Value
                    SymbolAtMKT = cbSymbols.SelectedRow.Cells(1).Value & "@" & cbSymbols.SelectedRow.Cells(2).Value
                End If
            Catch ex As Exception

            End Try

            Try
                ' CInt on an empty or non-numeric id throws, and the Catch skips this block.
                Dim matchingTickers = From item In MyTickers Where item.TickerID = CInt(tid) Select item
                For Each ticker As Tickers In matchingTickers
                    If BuySell = "1" Then
                        If chkMarketValue.Checked Then
                        End If
                    Else
                        If chkMarketValue.Checked Then
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try

            Try
                TickerRow21.Initilize(cbSymbols.Text, tid, False)
            Catch ex As Exception

            End Try

            ' Swaps the live-quote subscription and requests watchlist data as ",<tid>" (e.g.
            ' ",123") on a separate thread.
            connect()
            Dim watchSymbol As String = "," & CInt(tid)
            Dim t1 As New Threading.Thread(AddressOf objfrmConnectionManager.GetTickerWatchlist)
            t1.Start(watchSymbol)
        End If

        Try
            ' Only the UI-thread run reaches here, since the Invoke branch exits early.
            If Not IsNothing(cbSymbols.SelectedRow) Then
                Dim tmpTid As String
                NeedsConfirmation = False
                tmpTid = cbSymbols.SelectedRow.Cells("Tid").Value.ToString
                ' The note is fetched once per ticker id and reused while the same ticker stays
                ' selected, whatever the side.
                If ConfirmationText.Key = tmpTid Then
                    If ConfirmationText.Value.Contains("1|") Then
                        NeedsConfirmation = True
                    Else
                        NeedsConfirmation = False
                    End If
                Else
                    ConfirmationText = New KeyValuePair(Of String, String)
                    Dim noteResponse As String = Nothing

                    ' The request runs on a pool thread; Await resumes on the UI thread, so the
                    ' fields and controls below are updated there.
                    Await Task.Factory.StartNew(Sub() noteResponse = GetSKPage(ServerPath.ToString() & "/API/GetTickerNoteAPI.php?tickerId=" & tmpTid & "&type=" & BuySell, False, "", 0, "", "", "", 10000, False, False))

                    ' Both outcomes store the reply under the ticker id so the next call hits the
                    ' cache; a Nothing reply leaves the cache empty and the note is fetched again
                    ' next time.
                    If noteResponse IsNot Nothing Then
                        If noteResponse.Contains("1|") Then
                            NeedsConfirmation = True
                            ConfirmationText = New KeyValuePair(Of String, String)(tmpTid, noteResponse)
                        Else
                            NeedsConfirmation = False
                            ConfirmationText = New KeyValuePair(Of String, String)(tmpTid, noteResponse)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
