' Handles keyboard, focus and click events for the order-entry price, quantity and symbol
' controls, moving values between them, the price-limit link labels, the holdings grid and the
' first watchlist row. Most handlers first check IsClosed and return, so events raised while the
' form is closing do nothing. Prices arrive in txtPrice from arrow keys, link labels or a grid
' double-click. On leaving the box the price is trimmed to the ticker's precision, and
' CalculateValue and calcCom run again, with DoingComme cleared before calcCom. Option Compare
' Text makes the string comparisons here case-insensitive, such as the "Trading" row check and the
' user lookup.
Option Compare Text

Imports ZalriVio
Imports ModulusFE
Imports CYBENIX.change
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text.RegularExpressions

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escape clears price and quantity and sends focus back to the symbol editor. Up and Down step
    ''' the price by IncDec, formatted to x decimals. When the box reads as zero, Up seeds it from
    ''' column 18 and Down from column 19 of the first watchlist row instead of stepping.
    ''' Non-numeric text also reads as zero, because Val yields 0.
    ''' </summary>
    Private Sub txtPrice_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPrice.KeyDown
        If IsClosed Then Return
        Dim x As Integer
        Try
            If e.KeyCode = Keys.Escape Then
                txtPrice.Text = ""
                txtqty.Text = ""
                cbSymbols.Focus()
                cbSymbols.UltraTextEditor1.SelectAll()
                Return
            End If
        Catch ex As Exception
        End Try
        ' Precision defaults to 3 decimals. A TickerIdVsPrecision entry takes priority, then the
        ' Prescion of the matching MyTickers entry; if neither exists, 3 stays.
        x = 3
        If TickerIdVsPrecision.ContainsKey(SelectedTID) Then x = TickerIdVsPrecision(SelectedTID) Else Dim Tk = (From r In MyTickers Where r.TickerID = SelectedTID).FirstOrDefault : If Tk IsNot Nothing Then x = Tk.Prescion
        Try
            ' The integer 1 assigned to e.Handled converts to True, so Shift+Tab only moves focus
            ' back to quantity.
            If e.Shift = True And e.KeyCode = Keys.Tab Then
                txtqty.Focus()
                e.Handled = 1
            End If
            ' If the watchlist table has no rows, Rows(0) throws and the Catch swallows it, so the
            ' key gets its default handling with the price unchanged.
            If e.KeyCode = Keys.Up Then

                If Val(txtPrice.Text.Replace(",", "")) = 0 Then
                    txtPrice.Text = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(18)
                    txtPrice.SelectAll()
                    e.Handled = 1
                Else

                    ' Example: with x = 2, IncDec = 0.05 and text "1,234.50", the commas are
                    ' stripped and 1234.55 is shown, formatted to two decimals.
                    txtPrice.Text = FormatNumber(Val(txtPrice.Text.Replace(",", "")) + IncDec, x)
                    ' Column 18 caps the upward step, but only while column 18 holds a positive
                    ' value.
                    If Val(txtPrice.Text.Replace(",", "")) >= Val(Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(18).ToString.Replace(",", "")) And Val(Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(18).ToString.Replace(",", "")) > 0 Then
                        txtPrice.Text = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(18)
                        ' On a clamp the text is column 18's raw value, not reformatted to x
                        ' decimals.
                        e.Handled = 1
                    End If
                End If
            ElseIf e.KeyCode = Keys.Down Then
                If Val(txtPrice.Text.Replace(",", "")) = 0 Then
                    txtPrice.Text = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(19)
                    txtPrice.SelectAll()
                    e.Handled = 1
                Else
                    ' Down mirrors Up. Column 19 acts as a floor only while it is positive, and
                    ' any step reaching or passing it snaps to column 19's text.
                    txtPrice.Text = FormatNumber(Val(txtPrice.Text.Replace(",", "")) - IncDec, x)
                    If Val(txtPrice.Text.Replace(",", "")) <= Val(Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(19).ToString.Replace(",", "")) And Val(Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(19).ToString.Replace(",", "")) > 0 Then
                        txtPrice.Text = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(19)
                        e.Handled = 1
                    End If

                End If
            End If
        Catch ex As Exception
        End Try


    End Sub
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)
        If IsClosed Then Return
        ' Re-reads the memory-mapped file whenever the form is still open.
        ReadMemoryMappedFile()
    End Sub

    Private Sub Button2_Click_1(sender As System.Object, e As System.EventArgs)
        If IsClosed Then Return
        ' Passes the looked-up ticker id, the symbol text as typed and mkt to Start_MDP, with 1 as
        ' the last argument.
        Start_MDP(LookupTickerID, cbSymbols.UltraTextEditor1.Text, mkt, 1)

    End Sub
    Private Sub txtPrice_AfterEnterEditMode(sender As Object, e As System.EventArgs) Handles txtPrice.AfterEnterEditMode
        If IsClosed Then Return
        ' Selecting on entry lets typing replace the existing price; an empty box needs no
        ' selection.
        If txtPrice.Text.Length > 0 Then
            txtPrice.SelectAll()
        End If
    End Sub
    Private Sub txtPrice_Leave(sender As Object, e As System.EventArgs)
        If IsClosed Then Return
        ' Uses the same reset-then-recalculate pair as the other price-leave handler.
        DoingComme = False
        calcCom()
    End Sub
    Private Sub RDsh_Leave(sender As Object, e As System.EventArgs) Handles RDsh.Leave
        If IsClosed Then Return
        ' Leaving either value-mode option recomputes the value so it matches the chosen mode.
        CalculateValue()
    End Sub
    Private Sub RdQty_Leave(sender As Object, e As System.EventArgs) Handles RdQty.Leave
        If IsClosed Then Return
        CalculateValue()
    End Sub
    ''' <summary>
    ''' In a new order, a negative cell 4 selects sell and any other value selects buy; the absolute
    ''' amount goes into txtValue and value and commission are recomputed. While modifying, the side
    ''' is kept (the handler stops when BuySell is 2). txtValue is then rebuilt from the balance
    ''' freed by cancelling plus the original order's remaining value and reserved commission.
    ''' </summary>
    Private Sub UltraGrid2_DoubleClickRow(sender As Object, e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid2.DoubleClickRow
        If IsClosed Then Return
        Try
            Me.RDsh.Checked = True
            ' The handler is called directly because setting Checked to a value it already holds
            ' raises no change event, and its logic must run either way.
            Me.RDsh_CheckedChanged(Nothing, Nothing)

            ' DoEvents processes queued window messages here, so other handlers can run before the
            ' side is chosen.
            Application.DoEvents()
            If isModifying Then
                If Val(BuySell) = 2.0 Then Return
            Else

                ' An empty cell 4 ends the handler before any side or value is set.
                If Not e.Row.Cells(4).Value Is Nothing Then
                    If CDbl(e.Row.Cells(4).Value.ToString.Replace(",", "")) < 0 Then

                        Call setSellMode()

                    Else
                        Call setBuyMode()


                    End If
                Else
                    Return
                End If
            End If


            If Not isModifying Then
                ' Example: cell 4 "-12,500.5" selects sell, and txtValue becomes 12500.5; the sign
                ' only chooses the side.
                txtValue.Text = CDec(Math.Abs(CDbl(e.Row.Cells(4).Value.ToString.Replace(",", "")))).ToString


                Try
                    If cbSymbols.UltraTextEditor1.Text.Length > 1 Then
                        txtPrice.Focus()

                    Else
                        cbSymbols.UltraTextEditor1.Focus()
                    End If
                Catch ex As Exception
                End Try

                UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("lvlMBP")

                CalculateValue()

                DoingComme = False
                calcCom()
            Else
                Try


                    Dim ModifierOrderBalanceAfterCancel As Decimal = 0
                    ' With several holdings rows, the freed balance is looked up in
                    ' BalanceForModify by the currency of the modified order's market, staying 0
                    ' when there is no entry. With exactly one row, that row's Amount cell is used
                    ' instead.
                    If UltraGrid2.Rows.Count > 1 Then
                        Dim pmkt = (From r In MyMarkets Where r.MarketSymbol = MKTofModifiedOrder).FirstOrDefault
                        Dim currencysymbol As String = ""

                        If pmkt IsNot Nothing Then
                            currencysymbol = pmkt.CurrencySymbol
                        End If
                        If BalanceForModify.ContainsKey(currencysymbol) Then
                            ModifierOrderBalanceAfterCancel = BalanceForModify(currencysymbol)

                        End If

                    ElseIf UltraGrid2.Rows.Count = 1 Then
                        ModifierOrderBalanceAfterCancel = UltraGrid2.Rows(0).Cells("Amount").Value.ToString.Replace(",", "")
                    End If

                    Dim mainprice As Decimal = 0
                    Dim processingorder As Decimal = 0
                    Dim newamount As Decimal = Val(txtqty.Text.Replace(",", ""))
                    ' At market, column 10 of the watchlist row is read, or lblLimitUP when column
                    ' 10 is not positive. For a limit order, a price of zero or less exits before
                    ' txtValue is touched. Non-numeric price text makes CDec throw, and the outer
                    ' Catch swallows it, with the same result.
                    If chkMarketValue.Checked Then
                        processingorder = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(10).ToString.Replace(",", "")
                        If Not processingorder > 0 Then
                            processingorder = lblLimitUP.Text.ToString.Replace(",", "")
                        End If
                    Else
                        processingorder = CDec(txtPrice.Text.Replace(",", ""))
                        If Val(processingorder) <= 0 Then
                            DoingComme = False
                            Return
                        End If

                    End If
                    Dim ModifyCommission As Double = 0.0
                    Try
                        ' A failed commission lookup leaves ModifyCommission at 0 rather than
                        ' aborting the rebuild.
                        ModifyCommission = GetOrderReservedCommission(Me.ModifiedOrderID)
                    Catch ex As Exception

                    End Try

                    ' Example: balance 1000, OrigonalRemaining 10 at OriginalOrderPrice 5 and
                    ' commission 2 give 1000 + 50 + 2 = 1052.
                    Me.txtValue.Text = (CDbl(ModifierOrderBalanceAfterCancel) + Val(OrigonalRemaining) * Val(OriginalOrderPrice) + Val(ModifyCommission)).ToString
                    Try
                        If cbSymbols.UltraTextEditor1.Text.Length > 1 Then
                            txtPrice.Focus()

                        Else
                            cbSymbols.UltraTextEditor1.Focus()
                        End If
                    Catch ex As Exception
                    End Try


                    UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("lvlMBP")
                    CalculateValue()
                    DoingComme = False
                    calcCom()
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub txtPrice_GotFocus(sender As Object, e As System.EventArgs)
        If IsClosed Then Return
        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtqty_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtqty.KeyUp
        ' isshiftas is reset on every key release, before the quantity's digits are regrouped.
        isshiftas = False
        Call ContinuousFormat(txtqty)

    End Sub
    ''' <summary>
    ''' Text containing a decimal point, or exactly "0", is left alone. Otherwise the commas are
    ''' stripped and "#,#" regroups thousands, so "12345" becomes "12,345". Val stops at the first
    ''' non-numeric character, which drops trailing letters. Input that Val reads as zero, such as
    ''' "00", becomes empty.
    ''' </summary>
    Private Sub ContinuousFormat(ByVal text As Infragistics.Win.UltraWinEditors.UltraTextEditor)
        Dim n As Integer
        Dim y As String

        For n = 1 To Len(text.Text)
            y = Mid(text.Text, n, 1)
            If y = "." Then
                Exit Sub
            End If
        Next n
        If text.Text = "0" Then Exit Sub

        ' This one use the default formatting
        text.Text = Format(Val(Replace(text.Text, ",", "")), "#,#")
        ' The caret goes to the end so typing continues after the regrouped digits;
        ' single-character text keeps its caret.
        If Len(text.Text) > 1 Then
            text.SelectionStart = Len(text.Text)
            ''"Put the cursor at the end of the text in the textbox

            text.SelectionLength = 0

        End If

    End Sub
    Private Sub txtqty_GotFocus1(sender As Object, e As System.EventArgs) Handles txtqty.GotFocus
        If IsClosed Then Return
        txtqty.SelectAll()

    End Sub

    Private Sub UltraGrid2_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid2.InitializeRow
        Try
            ' A cell value that cannot be compared with the string throws, and the row keeps its
            ' default look.
            If e.Row.Cells(2).Value = "Trading" Then
                e.Row.CellAppearance.FontData.Bold = DefaultableBoolean.True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()

    End Sub
    Private Sub cbSymbols_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Try
            ' Escape in the symbol box returns to the user-name box with its text selected.
            If e.KeyCode = Keys.Escape Then
                txtUName.SelectAll()
                txtUName.Focus()
                Return

            End If
        Catch ex As Exception
        End Try


    End Sub
    Private Sub cbSymbols_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only key characters that match pattern are typed; any other character is swallowed
        ' through e.Handled.
        If Regex.IsMatch(e.KeyChar, pattern) Then
            'Nothing to do. Write key.
        Else
            e.Handled = True
        End If
    End Sub


    Private Sub lblname1_BackColorChanged(sender As Object, e As System.EventArgs) Handles lblname1.BackColorChanged


    End Sub

    Private Sub UltraGrid2_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid2.InitializeLayout

    End Sub
    Private Sub ToolStripMenuItem1_Click_1(sender As System.Object, e As System.EventArgs)
        ' The symbol is upper-cased and trimmed, and the market is looked up in TidVsMKT by the
        ' selected ticker id.
        Start_MDP(SelectedTID, symb.ToUpper.Trim, TidVsMKT(SelectedTID), 1)

    End Sub

    Private Sub ShowHideColmunsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowHideColmunsToolStripMenuItem.Click
        ' BroadCastBackRequest and BroadCastFrontRequiest bracket the modal chooser. The Holding
        ' layout is saved under MyDataPath as consAR.xml for ar_JO and consw.xml for any other
        ' language, and auto-fit is reapplied after saving.
        Call BroadCastBackRequest()

        Dim colch As New dlgColumnCh()
        colch.colCh.SourceGrid = Holding
        colch.ShowDialog()
        If Lang <> Charting.Language.ar_JO Then
            Holding.DisplayLayout.Save((MyDataPath + "consw.xml"), PropertyCategories.All)
        Else
            Holding.DisplayLayout.Save((MyDataPath + "consAR.xml"), PropertyCategories.All)

        End If
        Holding.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
        Call BroadCastFrontRequiest()

    End Sub

    Private Sub UltraGrid2_BeforeColumnChooserDisplayed(sender As Object, e As Infragistics.Win.UltraWinGrid.BeforeColumnChooserDisplayedEventArgs) Handles UltraGrid2.BeforeColumnChooserDisplayed
        Try
            ' SetBack runs first, then the chooser is shown centred at 200x300, lists only
            ' referenced bands and is disposed when closed.
            SetBack()
            e.Dialog.StartPosition = FormStartPosition.CenterScreen
            e.Dialog.Size = New Size(200, 300)
            e.Dialog.DisposeOnClose = DefaultableBoolean.True
            e.Dialog.ColumnChooserControl.MultipleBandSupport = Infragistics.Win.UltraWinGrid.MultipleBandSupport.HideUnReferencedBands
            e.Dialog.ColumnChooserControl.Style = Infragistics.Win.UltraWinGrid.ColumnChooserStyle.Standard
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtPrice_Leave1(sender As Object, e As System.EventArgs) Handles txtPrice.Leave
        If IsClosed Then Return

        ' Value and commission are recomputed before the price text is normalised below.
        CalculateValue()
        DoingComme = False
        calcCom()
        Try
            Dim prec As Integer = 3

            If TickerIdVsPrecision.ContainsKey(SelectedTID) Then prec = TickerIdVsPrecision(SelectedTID) Else Dim Tk = (From r In MyTickers Where r.TickerID = SelectedTID).FirstOrDefault : If Tk IsNot Nothing Then prec = Tk.Prescion

            ' UnderlyingPriceFormat keeps the precision-based format even when the user keeps
            ' extra decimals.
            Dim udp As String = FormatSmartly2(prec)
            UnderlyingPriceFormat = udp
            ' la counts the digits after the first point: "1,234.5678" gives 4, and text without a
            ' point gives 0.
            Dim la As Integer = If(InStr(txtPrice.Text.Replace(",", ""), ".") > 0, Mid(txtPrice.Text.Replace(",", ""), InStr(txtPrice.Text.Replace(",", ""), ".")).Length - 1, 0)

            ' Only a positive price with extra decimals triggers the prompt. No returns focus with
            ' the text unchanged; Yes reformats the price to la places. Every other case is
            ' formatted at the ticker's precision.
            If la > prec And Val(txtPrice.Text.Replace(",", "")) > 0 Then
                Dim tp As New TopMostMsgBox
                If tp.Show("The price you entered has more decimals than whats defined for this instrument, Continue as it is?", "Decimals!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    txtPrice.Focus()
                    Exit Sub
                Else
                    udp = FormatSmartly2(la)
                    txtPrice.Text = Format(TruncateDecimal(Val(txtPrice.Text.Replace(",", "")), la), udp)

                End If
            Else
                txtPrice.Text = Format(TruncateDecimal(Val(txtPrice.Text.Replace(",", "")), prec), udp)
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' A broker gets the name written into txtUName. Any other user gets cboUsers switched to the
    ''' item whose DataValue, with line feeds and spaces removed, equals the trimmed str, or to
    ''' index 0 when none matches.
    ''' </summary>
    Sub ActiveUserChanged(ByVal str As String)
        If str = "" Then Exit Sub
        Console.WriteLine("In Active User")
        If UserType = "broker" Then
            txtUName.Text = str
        Else

            Dim found As Boolean = False

            ' When the current selection already matches, the handler exits before dontAllowrun is
            ' set and without resetting isme.
            If Trim(str) = cboUsers.Items(cboUsers.SelectedIndex).DataValue.ToString.Replace(Chr(10), "").Replace(" ", "") Then Exit Sub
            ' dontAllowrun stays True while SelectedIndex changes below and is cleared at the end.
            dontAllowrun = True
            Dim i As Integer

            For i = 0 To cboUsers.Items.Count - 1
                If Trim(str) = cboUsers.Items(i).DataValue.ToString.Replace(Chr(10), "").Replace(" ", "") Then
                    found = True
                    Exit For
                End If

            Next
            If found = False Then
                cboUsers.SelectedIndex = 0
            Else
                cboUsers.SelectedIndex = i
            End If

        End If

        isme = False
        dontAllowrun = False
    End Sub

    Private Sub cbSymbols_LostFocus(sender As Object, e As System.EventArgs) Handles cbSymbols.LostFocus
        ' Once symbol entry ends, Enter submits the order, Escape triggers Button1 and focus moves
        ' to quantity.
        Me.AcceptButton = cmdSubmit
        txtqty.Focus()
        Me.CancelButton = Button1

    End Sub


    Private Sub CkBasketOrder_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CkBasketOrder.CheckedChanged
    End Sub

    Private Sub CkBasketOrder_Click(sender As System.Object, e As System.EventArgs) Handles CkBasketOrder.Click
        ' Basket orders need WebVersion 307 or higher; below that a message is shown and the box
        ' is unchecked.
        If CkBasketOrder.Checked = True Then
            If Val(WebVersion) < 307 Then
                ShowWebVersionMsg()
                CkBasketOrder.Checked = False
                Exit Sub
            End If
            Dim d As New DlgBasketOptions
            ' The box is unchecked before the dialog and rechecked only on OK, so cancelling
            ' leaves basket mode off. BasketOption is copied to MyBasketOption only on OK.
            CkBasketOrder.Checked = False
            BroadCastBackRequest()
            If d.ShowDialog() = Windows.Forms.DialogResult.OK Then
                MyBasketOption = BasketOption
                CkBasketOrder.Checked = True
            End If
            BroadCastFrontRequiest()
        End If

    End Sub
    Sub ConnectUnderlyingMBP(ByVal UnderlyingTickerID As String, ByVal UnderlyingSymbol As String)
        ' Called off the UI thread, it re-invokes itself through SuperMDP2.Invoke and blocks until
        ' done. Initlize takes the symbol first and the id second, the reverse of this method's
        ' parameters. Any errors are swallowed.
        If SuperMDP2.InvokeRequired Then
            SuperMDP2.Invoke(New Action(Of String, String)(AddressOf ConnectUnderlyingMBP), UnderlyingTickerID, UnderlyingSymbol)
        Else
            Try
                SuperMDP2.BSmode()
                SuperMDP2.Initlize(UnderlyingSymbol, UnderlyingTickerID)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Sub ShowMDP(ByVal symbol As String, ByVal tickerid As String)
        ' Marshals to the UI thread the same way, but without a Try, so initialisation errors
        ' propagate. Focus goes to the user name when it is empty, else to quantity when it reads
        ' as zero, else to price.
        If SuperMDP1.InvokeRequired Then
            SuperMDP1.Invoke(New Definitions.GeneralDelegate4(AddressOf ShowMDP), symbol, tickerid)
        Else
            SuperMDP1.BSmode()
            SuperMDP1.Initlize(symbol, tickerid)
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("lvlMBP")
            Mdp1.Initlize(symbol, tickerid)
            If txtUName.Text.Length > 0 Then
                If Val(txtqty.Text.Replace(",", "")) = 0 Then
                    txtqty.Focus()
                Else
                    txtPrice.Focus()
                End If

            Else
                txtUName.Focus()
            End If
        End If
    End Sub

    Private Sub lblLimitUP_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLimitUP.LinkClicked
        ' Copies the limit label's text into the price box as shown, without reformatting.
        txtPrice.Text = lblLimitUP.Text
        txtPrice.Focus()
    End Sub

    Private Sub lblLimitDown_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLimitDown.LinkClicked
        txtPrice.Text = lblLimitDown.Text
        ' Also right-aligns the label's text each time it is clicked.
        lblLimitDown.TextAlign = ContentAlignment.TopRight
        txtPrice.Focus()
    End Sub



    ''' <summary>
    ''' Handles both limit labels through a late-bound sender. A label stays visible only while its
    ''' text is numeric and greater than zero.
    ''' </summary>
    Private Sub lblLimitDown_TextChanged(sender As System.Object, e As System.EventArgs) Handles lblLimitDown.TextChanged, lblLimitUP.TextChanged
        Try
            If IsNumeric(sender.text) Then

                If Val(sender.text) <= 0 Then
                    sender.Visible = False
                Else
                    sender.Visible = True
                End If
            Else
                sender.Visible = False
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub lblPrice_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblPrice.LinkClicked
        ' Guarded so that a click while the popup is open does nothing.
        If UltraPopupControlContainer1.IsDisplayed Then Exit Sub
        Dim point1 As Point = New Point(lblPrice.Location)

        point1 = lblPrice.FindForm.PointToScreen(point1)
        ' The popup opens 5 pixels below the label's bottom edge, with the price-type list set to
        ' index 4 and focus on txtVarince.
        point1.Y = point1.Y + (lblPrice.Height + 5)
        UltraPopupControlContainer1.Show(Me, point1)
        cbopricetype.SelectedIndex = 4
        txtVarince.Focus()

    End Sub
End Class
End Namespace
