' Records a manual fill against an order row that the caller picks from a grid. Load reads the row
' in Selected_row to prefill the order ID, remaining quantity and price, and it decides whether
' the ticker is a bond, which turns on the accrued-interest box. Key, Enter and LostFocus handlers
' keep the quantity, price and interest boxes numeric and switch their text between plain and
' comma-grouped forms. Submit checks the inputs, asks the user to confirm, and posts them to
' multi_client_order_action.php on a worker thread, or hands off to FillRegularOrder when
' IsMultiOrder is False. Both paths fill the shared form-level string fields before posting, and
' Option Compare Text makes the = and <> string tests here ignore case.
Option Compare Text
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolTip
Imports ZalriVio
Namespace CYBENIX
Public Class frmManualFill
    ''' <summary>
    ''' Refilled from the controls and the selected row on each submit, then sent as posted values,
    ''' so they hold plain strings with spaces and commas removed.
    ''' </summary>
    Dim quantity As String
    Dim price As String
    Dim marketTicketId As String
    Dim marketOrderId As String
    Dim theDate As String
    Dim hour As String
    Dim minute As String
    Dim settlementDate As String
    Dim remaining As String
    Dim concealedOrderId As String
    Dim orderId As String
    Dim brokerUserId As String
    ''' <summary>
    ''' The box overwrites this on every submit, so the "0" only lasts until the first submit.
    ''' </summary>
    Dim accruedInterest As String = "0"
    ''' <summary>
    ''' Only the multi-order post reads this field; FillRegularOrder sends the same action as a
    ''' literal.
    ''' </summary>
    Dim action As String = "ammendOrder"
    ''' <summary>
    ''' Set in Load from the ticker's SecurityID; when True, submit requires an accrued-interest
    ''' value.
    ''' </summary>
    Dim IsBond As Boolean = False


    ''' <summary>
    ''' Set by the caller before showing the form; False sends Submit to FillRegularOrder.
    ''' </summary>
    Public IsMultiOrder As Boolean = True

    ''' <summary>
    ''' Set by the caller; Load, TextChanged and both submit paths read the Symbol, MKT, TickerID,
    ''' OrderID, Remaining, price, MktOrdID and Type cells from it.
    ''' </summary>
    Public Selected_row As UltraGridRow

    Dim [Type] As String = ""
    Dim Symbol As String = ""
    ''' <summary>
    ''' Price text for the title, set at load; it is empty when the row's price is "mkt".
    ''' </summary>
    Dim limit As String = ""
    ''' <summary>
    ''' Only txtPrice_TextChanged uses this field; Load and the submit methods each declare a local
    ''' msg of the same name.
    ''' </summary>
    Dim msg As String = ""

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub frmManualFill_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            With Me

                Dim keysym As String
                Dim lngTickerID As Integer = 0

                ' With "0#", a value such as 5 shows as 05, so the hour and minute lists read as
                ' clock digits.
                cboHour.Items.ValueList.FormatString = "0#"
                cboMin.Items.ValueList.FormatString = "0#"

                ' Items are added from 0 upward, so each item's index equals its value, and
                ' SelectedIndex can be set straight from the current time below.
                For lp = 0 To 23
                    cboHour.Items.Add(lp)
                Next
                For lp = 0 To 59
                    cboMin.Items.Add(lp)
                Next

                Dim h As String = Now.ToString("HH")
                Dim m As String = Now.ToString("mm")


                ' For example, at 08:45 "08" becomes 8 and selects hour item 8, and "45" selects
                ' minute item 45.
                cboHour.SelectedIndex = CInt(h)
                cboMin.SelectedIndex = CInt(m)


                If Not IsNothing(Selected_row) Then
                    Dim coy As String = (Selected_row.Cells("Symbol").Value).ToString
                    Dim coz As String = (Selected_row.Cells("MKT").Value).ToString

                    ' A null TickerID cell is resolved from the row's symbol and market; otherwise
                    ' Val reads the cell.
                    If IsDBNull(Selected_row.Cells("TickerID").Value) Then
                        lngTickerID = Master.GetTickerIDFromMyTickers(coy, coz)
                    Else
                        lngTickerID = CInt(Val(Selected_row.Cells("TickerID").Value))
                    End If

                    ' The ticker's quantity decimal count sets how many decimals the prefilled
                    ' remaining quantity shows.
                    Dim qty_decimal As Integer = Master.GetQtyDecimal(lngTickerID)

                    txtOrderID.Text = (Selected_row.Cells("OrderID").Value).ToString
                    ' Commas are removed first because Val stops at the first comma: "1,500" would
                    ' read as 1.
                    txtQty.Text = FormatNumber(Val((Selected_row.Cells("Remaining").Value).ToString.Replace(",", "")), qty_decimal)

                    Try
                        ' Any failure in this lookup is swallowed, and if no ticker matches,
                        ' IsBond stays False and the interest box keeps its designer state.
                        Dim custo = Master.MyTickers.Where(Function(r) r.SymbolAlias = coy And r.MarketSymbol = coz).FirstOrDefault
                        If Not custo Is Nothing Then
                            ' Here a SecurityID of 3 marks the ticker as a bond, which enables
                            ' accrued interest and makes it required on submit.
                            If custo.SecurityID = 3 Then
                                txtAccruedInterest.Enabled = True
                                IsBond = True
                            Else
                                txtAccruedInterest.Enabled = False
                                IsBond = False
                            End If
                        End If
                    Catch ex As Exception

                    End Try

                    keysym = (Selected_row.Cells("price").Value).ToString
                    ' A market-priced row leaves the price box empty, so the Shown handler moves
                    ' focus to it unless an earlier box is blank.
                    If keysym.ToLower = "mkt" Then
                        txtPrice.Text = ""
                        limit = ""

                    Else
                        ' The box keeps at least one decimal but the title does not: 100 shows as
                        ' 100.0 in the box and as 100 in limit.
                        txtPrice.Text = Format(Val(keysym), "#,#0.0#########")
                        limit = Format(Val(keysym), "#,#0.##########")


                    End If

                    txtMktOrdID.Text = (Selected_row.Cells("MktOrdID").Value).ToString
                    [Type] = (Selected_row.Cells("Type").Value).ToString
                    Symbol = (Selected_row.Cells("Symbol").Value).ToString
                    ' For a row with Type B, Symbol S and price 12.5, the title reads "B S @
                    ' 12.5".
                    Dim msg As String = [Type] & " " & Symbol & " " & "@ " & limit
                    ' Setting txtPrice.Text above already fired TextChanged, which wrote the box
                    ' form of the price into the title; this line then replaces it with the limit
                    ' form.
                    Lbltitle.Text = msg
                    .Text = "Manual Fill for Order# " & (Selected_row.Cells("OrderID").Value).ToString


                End If

            End With

        Catch ex As Exception
            ' Load errors are only logged, so the form still opens with whatever had been filled
            ' so far.
            Master.Logger(Me.Name, Now, ex.ToString)
        End Try
    End Sub

    Private Sub txtQty_LostFocus(sender As Object, e As EventArgs) Handles txtQty.LostFocus
        Dim lngTickerID As Integer = 0

        Try
        Catch ex As Exception

        End Try

        ' txtQty_Enter removes commas, so Val here normally sees the whole number; 1500.25 comes
        ' back as 1,500.25.
        txtQty.Text = Format(Val(txtQty.Text), "#,#.#########")
    End Sub

    Private Sub txtPrice_LostFocus(sender As Object, e As EventArgs) Handles txtPrice.LostFocus
        ' Unlike the quantity box, the "0" before the point keeps a leading zero, so 0.5 stays
        ' 0.5.
        txtPrice.Text = Format(Val(txtPrice.Text), "#,#0.##########")
    End Sub
    Private Sub txtPrice_TextChanged(sender As Object, e As EventArgs) Handles txtPrice.TextChanged
        msg = [Type] & " " & Symbol & " " & "@ " & txtPrice.Text
        Lbltitle.Text = msg
        ' The title follows the price as it is typed, so each keystroke rebuilds it from Type,
        ' Symbol and the raw box text.
        Text = "Manual Fill for Order# " & (Selected_row.Cells("OrderID").Value).ToString
    End Sub

    Private Sub txtQty_Enter(sender As Object, e As EventArgs) Handles txtQty.Enter
        ' Commas are removed on entry so the user edits a plain number and the LostFocus Val reads
        ' all of it.
        txtQty.Text = txtQty.Text.Replace(",", "")
    End Sub

    Private Sub txtPrice_Enter(sender As Object, e As EventArgs) Handles txtPrice.Enter
        txtPrice.Text = txtPrice.Text.Replace(",", "")
    End Sub

    ''' <summary>
    ''' Focus goes to the first box that still needs input: the market order ID, then the quantity,
    ''' then the price.
    ''' </summary>
    Private Sub frmManualFill_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If txtMktOrdID.Text = "" Then
            txtMktOrdID.Focus()
        Else
            If txtQty.Text = "" Then
                txtQty.Focus()
            Else
                txtPrice.Focus()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lets through backspace, the digits and one period, and swallows other keys by setting
    ''' Handled.
    ''' </summary>
    Private Sub txtPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrice.KeyPress
        Dim intKey As Integer = Asc(e.KeyChar)
        If intKey = 8 Then 'backspace
            Exit Sub
        End If
        If Chr(intKey) <> "." And (UCase(Chr(intKey)) > "9" Or UCase(Chr(intKey)) < "0") Then
            e.Handled = True
        End If

        ' A second period is always blocked; if the text so far is worth zero, such as "0.0", it
        ' is also reset to "0." with the caret at the end.
        If InStr(1, txtPrice.Text, ".", CompareMethod.Text) > 0 And Chr(intKey) = "." Then
            'only one decimal is allowed
            If Val(txtPrice.Text) = 0 Then
                e.Handled = True
                txtPrice.Text = "0."
                txtPrice.Select(txtPrice.Text.Length, 0)
            Else
                e.Handled = True
            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Same filtering as the price box, applied to the quantity.
    ''' </summary>
    Private Sub txtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQty.KeyPress
        Dim intKey As Integer = Asc(e.KeyChar)
        If intKey = 8 Then 'backspace
            Exit Sub
        End If
        If Chr(intKey) <> "." And (UCase(Chr(intKey)) > "9" Or UCase(Chr(intKey)) < "0") Then
            e.Handled = True
        End If

        If InStr(1, txtQty.Text, ".", CompareMethod.Text) > 0 And Chr(intKey) = "." Then
            'only one decimal is allowed
            If Val(txtQty.Text) = 0 Then
                e.Handled = True
                txtQty.Text = "0."
                txtQty.Select(txtQty.Text.Length, 0)
            Else
                e.Handled = True
            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Same filtering as the price box, applied to the accrued interest.
    ''' </summary>
    Private Sub txtAccruedInterest_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAccruedInterest.KeyPress
        Dim intKey As Integer = Asc(e.KeyChar)
        If intKey = 8 Then 'backspace
            Exit Sub
        End If
        If Chr(intKey) <> "." And (UCase(Chr(intKey)) > "9" Or UCase(Chr(intKey)) < "0") Then
            e.Handled = True
        End If

        If InStr(1, txtAccruedInterest.Text, ".", CompareMethod.Text) > 0 And Chr(intKey) = "." Then
            'only one decimal is allowed
            If Val(txtAccruedInterest.Text) = 0 Then
                e.Handled = True
                txtAccruedInterest.Text = "0."
                txtAccruedInterest.Select(txtAccruedInterest.Text.Length, 0)
            Else
                e.Handled = True
            End If
        Else

        End If
    End Sub

    Private Sub DatSettlment_MouseEnterElement(sender As Object, e As Infragistics.Win.UIElementEventArgs) Handles DatSettlment.MouseEnterElement
        Dim str = "Settlement Date: If filled, the voucher date will be set to this date. " & vbCrLf & "Do not set it to the future unless you wish the voucher to appear in the future"
        ' The tooltip is rebuilt and shown at the cursor each time the mouse enters the date
        ' control.
        InitializeToolTipInfo(str)
    End Sub
    Private Sub DatSettlment_MouseLeaveElement(sender As Object, e As Infragistics.Win.UIElementEventArgs) Handles DatSettlment.MouseLeaveElement
        ' Hiding on leave pairs with the show on enter, so the tip only shows while the mouse is
        ' over the control.
        UltraToolTipManager1.HideToolTip()
    End Sub
    Private Sub InitializeToolTipInfo(Str As String)

        Dim ultraToolTipInfo As UltraToolTipInfo = New UltraToolTipInfo("", ToolTipImage.Info, Str, DefaultableBoolean.True)
        ultraToolTipInfo.Appearance.BackColor = Color.LightSeaGreen
        ultraToolTipInfo.Appearance.BackColor2 = Color.Navy
        ultraToolTipInfo.Appearance.BackGradientStyle = GradientStyle.BackwardDiagonal
        ultraToolTipInfo.Appearance.ForeColor = Color.White
        ultraToolTipInfo.Tag = "Info"

        ' Binding the tooltip to DatSettlment before ShowToolTip lets the manager show it for that
        ' control.
        Me.UltraToolTipManager1.SetUltraToolTip(Me.DatSettlment, ultraToolTipInfo)

        ' Show the tooltip near the mouse position
        Me.UltraToolTipManager1.ShowToolTip(Me.DatSettlment, System.Windows.Forms.Cursor.Position)
    End Sub
    Private Async Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click

        Try
            ' FillRegularOrder is an Async Sub and cannot be awaited, so this handler returns once
            ' it reaches its first Await; it does its own validation and error handling.
            If IsMultiOrder = False Then
                FillRegularOrder()
                Exit Sub
            End If


            Dim msg As String = ""
            ' Each exit path below turns the button back on, so no second submit can start while a
            ' post is awaited.
            btnSubmit.Enabled = False


            ' The post values are read before validation, so an empty or missing date or row cell
            ' throws here and goes to the outer Catch.
            quantity = txtQty.Text.Replace(" ", "").Replace(",", "")
            price = txtPrice.Text.Replace(" ", "").Replace(",", "")
            marketTicketId = txtMktTktID.Text.Replace(" ", "")
            marketOrderId = txtMktOrdID.Text.Replace(" ", "")
            Dim d As Date = CDate(DateSelector.Value.ToString)
            theDate = d.ToString("yyyy-MM-dd")
            hour = cboHour.Value.ToString
            minute = cboMin.Value.ToString
            d = CDate(DatSettlment.Value.ToString)
            settlementDate = d.ToString("yyyy-MM-dd")
            ' Remaining comes from the grid row, not from the quantity box.
            remaining = Selected_row.Cells("Remaining").Value.ToString.Replace(",", "")
            orderId = Selected_row.Cells("OrderId").Value.ToString
            accruedInterest = txtAccruedInterest.Text.Replace(" ", "").Replace(",", "")

            Dim obj_Orders As Orders = (From r In Master.objMasterAPIConnection.OrderList Where r.OrderID = orderId).FirstOrDefault

            ' Single quotes in the user name are doubled so that the DataTable filter expression
            ' stays valid; the first matching row supplies the broker ID.
            Dim thebroker() = Master.ObjDsAll.DtBrokerUsers.Select("BrokerUserName='" & Replace(Master.UserName, "'", "''") & "'")
            If thebroker.Count = 0 Then
                MessageBox.Show(Me, "Can not find brokerID", "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                btnSubmit.Enabled = True
                Exit Sub
            End If

            ' Read before the input checks, so a missing broker stops the submit even when the
            ' other fields are valid.
            brokerUserId = thebroker(0)("BrokerUserID").ToString

            ' Checks run in this order and stop at the first failure, which gets focus: market
            ' order ID, quantity, price, then ticket ID.
            If txtMktOrdID.Text = "" Then
                MessageBox.Show(Me, "Market Order ID must be filled.", "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtMktOrdID.Focus()
                btnSubmit.Enabled = True
                Exit Sub

            ElseIf txtQty.Text = "" Or Val(txtQty.Text) <= 0 Then
                ' Val of non-numeric text is 0, so text that does not start with a number fails
                ' here too.
                MessageBox.Show(Me, "Fill Quantity must be filled with none zero.", "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtQty.Focus()
                btnSubmit.Enabled = True
                Exit Sub

            ElseIf txtPrice.Text = "" Or Val(txtPrice.Text) <= 0 Then
                MessageBox.Show(Me, "Fill Price must be filled with none zero.", "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPrice.Focus()
                btnSubmit.Enabled = True
                Exit Sub

            ElseIf txtMktTktID.Text = "" Then
                MessageBox.Show(Me, "Market Ticket ID must be filled.", "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtMktTktID.Focus()
                btnSubmit.Enabled = True
                Exit Sub

            End If

            ' Only bond tickers require accrued interest; for others the box text, possibly empty,
            ' is still posted.
            If IsBond Then
                If txtAccruedInterest.Text = "" Then
                    MessageBox.Show(Me, "Please provide a valid Accrued Interest value.", "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtAccruedInterest.Focus()
                    btnSubmit.Enabled = True
                    Exit Sub
                End If
            End If

            ' The confirmation uses the displayed text, commas included, while the post uses the
            ' stripped field values.
            msg = [Type] & " " & txtQty.Text & " of " & Symbol & " @ " & txtPrice.Text
            Dim dr As DialogResult = MessageBox.Show(Me, "Are you sure you want to " & msg, "Submit", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dr = Windows.Forms.DialogResult.No Then
                btnSubmit.Enabled = True
                Exit Sub
            End If
            Try

                Dim myvalues() As String

                ' This post carries remaining, concealedOrderId and the action field, and it
                ' spells the date key "Date"; the regular-order post differs on these points.
                Dim post As New Dictionary(Of String, String) From {
                        {"quantity", quantity},
                        {"price", price},
                        {"marketTicketId", marketTicketId},
                        {"marketOrderId", marketOrderId},
                        {"Date", theDate},
                        {"hour", hour},
                        {"minute", minute},
                        {"settlementDate", settlementDate},
                        {"remaining", remaining},
                        {"concealedOrderId", concealedOrderId},
                        {"orderId", orderId},
                        {"accruedInterest", accruedInterest},
                        {"brokerUserId", brokerUserId},
                        {"action", action}
                        }
                ' The post runs on a thread-pool thread, and myvalues is read only after the Await
                ' resumes on the form's thread.
                Await Task.Run(Sub()
                                   Dim returnValue As String = Master.PostSKPage(Master.ServerPath.ToString & "/brokers/multi_client_order_action.php", post)
                                   myvalues = returnValue.Split(":")
                               End Sub)

                ' The reply is split on every colon and the third piece is shown with quotes and
                ' braces removed. For {"a":"b","c":"Done"} that piece is "Done"}, shown as Done. A
                ' reply with fewer than two colons throws here, and the inner Catch reports it
                ' and re-enables the button.
                MessageBox.Show(Me, myvalues(2).Replace("""", "").Replace("}", ""), "CybenixTrader")
                ' Binary comparison makes this test case-sensitive, so only a lowercase
                ' "successfully" clears the market order ID, and the next submit then needs a new
                ' ID.
                If InStr(myvalues(2), "successfully", CompareMethod.Binary) > 0 Then
                    txtMktOrdID.Text = ""
                    txtQty.Focus()
                End If

            Catch ex As Exception
                Master.Logger(Me.Name, Now, ex.ToString)
                MessageBox.Show(Me, "The fill could not be confirmed: " & ex.Message, "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                btnSubmit.Enabled = True
            End Try
            ' Re-enabled after both the success and the failure paths of the post.
            btnSubmit.Enabled = True
        Catch ex As Exception
            ' Catches errors from reading the controls, the row cells and the broker lookup.
            Master.Logger(Me.Name, Now, ex.ToString)
            MessageBox.Show(Me, ex.Message, "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            btnSubmit.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the multi-order path, with one extra step: the order must be in OrderList, and
    ''' its Custodian is posted as custodianId.
    ''' </summary>
    Private Async Sub FillRegularOrder()

        Try

            Dim msg As String = ""
            btnSubmit.Enabled = False

            Dim custodian As String = ""
            quantity = txtQty.Text.Replace(" ", "").Replace(",", "")
            price = txtPrice.Text.Replace(" ", "").Replace(",", "")
            marketTicketId = txtMktTktID.Text.Replace(" ", "")
            marketOrderId = txtMktOrdID.Text.Replace(" ", "")
            Dim d As Date = CDate(DateSelector.Value.ToString)
            theDate = d.ToString("yyyy-MM-dd")
            hour = cboHour.Value.ToString
            minute = cboMin.Value.ToString
            d = CDate(DatSettlment.Value.ToString)
            settlementDate = d.ToString("yyyy-MM-dd")
            remaining = Selected_row.Cells("Remaining").Value.ToString.Replace(",", "")
            accruedInterest = txtAccruedInterest.Text.Replace(" ", "").Replace(",", "")
            orderId = Selected_row.Cells("OrderId").Value.ToString

            ' The order is matched by the row's OrderId; when no order matches, the submit stops
            ' with a warning before the broker lookup.
            Dim Order As Orders = (From r In Master.objMasterAPIConnection.OrderList Where r.OrderID = orderId).FirstOrDefault

            If IsNothing(Order) Then
                MessageBox.Show(Me, "Order not found.", "Order# " & orderId, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                btnSubmit.Enabled = True
                Exit Sub
            Else
                ' The custodian is the only value that comes from the order object rather than
                ' from the form or the row.
                custodian = Order.Custodian
            End If
            ' Same quote-doubled filter on the broker table as the multi-order path.
            Dim thebroker() = Master.ObjDsAll.DtBrokerUsers.Select("BrokerUserName='" & Replace(Master.UserName, "'", "''") & "'")
            If thebroker.Count = 0 Then
                MessageBox.Show(Me, "Can not find brokerID", "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                btnSubmit.Enabled = True
                Exit Sub
            End If

            brokerUserId = thebroker(0)("BrokerUserID").ToString

            ' Same checks in the same order as the multi-order path.
            If txtMktOrdID.Text = "" Then
                MessageBox.Show(Me, "Market Order ID must be filled.", "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtMktOrdID.Focus()
                btnSubmit.Enabled = True
                Exit Sub

            ElseIf txtQty.Text = "" Or Val(txtQty.Text) <= 0 Then
                MessageBox.Show(Me, "Fill Quantity must be filled with none zero.", "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtQty.Focus()
                btnSubmit.Enabled = True
                Exit Sub

            ElseIf txtPrice.Text = "" Or Val(txtPrice.Text) <= 0 Then
                MessageBox.Show(Me, "Fill Price must be filled with none zero.", "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPrice.Focus()
                btnSubmit.Enabled = True
                Exit Sub

            ElseIf txtMktTktID.Text = "" Then
                MessageBox.Show(Me, "Market Ticket ID must be filled.", "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtMktTktID.Focus()
                btnSubmit.Enabled = True
                Exit Sub

            End If

            If IsBond Then
                If txtAccruedInterest.Text = "" Then
                    MessageBox.Show(Me, "Please provide a valid Accrued Interest value.", "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtAccruedInterest.Focus()
                    btnSubmit.Enabled = True
                    Exit Sub
                End If
            End If

            msg = [Type] & " " & txtQty.Text & " of " & Symbol & " @ " & txtPrice.Text
            Dim dr As DialogResult = MessageBox.Show(Me, "Are you sure you want to " & msg, "Submit", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dr = Windows.Forms.DialogResult.No Then
                btnSubmit.Enabled = True
                Exit Sub
            End If

            Try

                Dim myvalues() As String

                ' Unlike the multi-order post, this one sends "date" in lowercase and custodianId,
                ' with no remaining or concealedOrderId.
                Dim post As New Dictionary(Of String, String) From {
                        {"quantity", quantity},
                        {"price", price},
                        {"marketTicketId", marketTicketId},
                        {"marketOrderId", marketOrderId},
                        {"date", theDate},
                        {"hour", hour},
                        {"minute", minute},
                        {"settlementDate", settlementDate},
                        {"custodianId", custodian},
                        {"accruedInterest", accruedInterest},
                        {"orderId", orderId},
                        {"brokerUserId", brokerUserId},
                        {"action", "ammendOrder"}
                        }

                ' The post runs off the UI thread, as in the multi-order path.
                Await Task.Run(Sub()
                                   Dim returnValue As String = Master.PostSKPage(Master.ServerPath.ToString & "/brokers/multi_client_order_action.php", post)
                                   myvalues = returnValue.Split(":")
                               End Sub)

                ' The reply's third colon-separated piece is shown, as in the multi-order path; a
                ' short reply throws and is reported by the Catch below.
                MessageBox.Show(Me, myvalues(2).Replace("""", "").Replace("}", ""), "CybenixTrader")
                ' Case-sensitive match; on success the market order ID is cleared and focus
                ' returns to the quantity box.
                If InStr(myvalues(2), "successfully", CompareMethod.Binary) > 0 Then
                    txtMktOrdID.Text = ""
                    txtQty.Focus()
                End If

            Catch ex As Exception
                Master.Logger(Me.Name, Now, ex.ToString)
                MessageBox.Show(Me, "The fill could not be confirmed: " & ex.Message, "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                btnSubmit.Enabled = True
            End Try
            ' Runs after the inner Try on both outcomes, so the button is always usable again once
            ' the post finishes.
            btnSubmit.Enabled = True

        Catch ex As Exception
            Master.Logger(Me.Name, Now, ex.ToString)
            MessageBox.Show(Me, ex.Message, "Submit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            btnSubmit.Enabled = True
        End Try
    End Sub
End Class
End Namespace
