' Event handlers for a trading console form. They clear the order-entry fields, filter and route
' keys for the take-profit and stop-loss limit boxes, save grid layouts per language, and open the
' user profile, historical-order and order-filter views for the customer in txtUName. The handlers
' share form-level state: IsClosed and isModifying stop most actions while the form is closing or
' an order is being edited, and isLoading stops layout saves. Lang picks which layout file is
' written, and UserType gates broker-only and non-client behaviour. Option Compare Text makes
' string comparisons here case-insensitive, so "Broker" matches "broker" and tab keys match
' whatever their case.
Option Compare Text

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the cell under the double-click, toggles its row's selection, makes that row active,
    ''' stores it in NinGrid_Selected_Row and copies its NinNumber to the clipboard. Any failure,
    ''' such as a click outside a cell where GetContext returns Nothing, is swallowed by the empty
    ''' Catch.
    ''' </summary>
    Private Sub UltraNins_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles UltraNins.MouseDoubleClick
        Try
            ' With no rows there is nothing to hit-test.
            If UltraNins.Rows.Count = 0 Then Return

            ' Reset first, so a click that finds no cell leaves no stale row behind.
            NinGrid_Selected_Row = Nothing
            Dim point As Point = New Point(e.X, e.Y)
            Dim element As UIElement = CType(CType(sender, UltraGrid).DisplayLayout.UIElement, UIElement).ElementFromPoint(point)
            Dim button As EditorButton = CType(element.GetContext(GetType(EditorButton)), EditorButton)

            Dim element_TEMP As UIElement = CType(CType(sender, UltraGrid).DisplayLayout.UIElement, UIElement).ElementFromPoint(point)
            Dim cell As UltraGridCell = CType(element.GetContext(GetType(UltraGridCell)), UltraGridCell)
            ' A double-click on an already selected row deselects it, but that row is still stored
            ' and activated below.
            cell.Row.Selected = Not (cell.Row.Selected)
            NinGrid_Selected_Row = cell.Row
            NinGrid_Selected_Row.Activated = True
            If IsNothing(NinGrid_Selected_Row) = False Then
                ' Clipboard.SetText throws on an empty string, so a blank NinNumber ends up in the
                ' Catch and leaves the clipboard unchanged.
                Clipboard.SetText(NinGrid_Selected_Row.Cells("NinNumber").Value.ToString)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hides any tooltip as soon as the pointer leaves a grid element.
    ''' </summary>
    Private Sub UltraNins_MouseLeaveElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs) Handles UltraNins.MouseLeaveElement
        UltraToolTipManager1.HideToolTip()
    End Sub


    Private Sub UltraGrid2_DoubleClick(sender As Object, e As EventArgs) Handles UltraGrid2.DoubleClick

    End Sub


    ''' <summary>
    ''' Does nothing while the form is closing or an order is being modified, and clears fields only
    ''' for broker users.
    ''' </summary>
    Private Sub MnuClearForm_Click(sender As Object, e As EventArgs) Handles MnuClearForm.Click
        If IsClosed Then Return
        If isModifying Then Return
        Try
            If (UserType = "broker") Then
                txtNINID.Text = ""
                cbSymbols.UltraTextEditor1.Text = ""
                ' Closes the symbol dropdown so it does not stay open over the emptied editor.
                cbSymbols.ClosePopup()
                txtqty.Text = ""
                txtValue.Text = ""
                txtValue.Visible = True
                ' Commission goes back to "0.0" rather than blank, unlike the cost label.
                lblCom.Text = "0.0"
                lblcost.Text = ""
                cbosub.Text = ""
                txtPrice.Text = ""
                chkMarketValue.Checked = False
                chkTPSL.Checked = False
                CboCustodian.Text = ""

                cbValidity.Text = ""
                ' Time label and days combo return to their idle state until a validity is chosen
                ' again.
                lblTime.Text = "Time : 00:00"
                cboDays.Visible = False
                txtmax.Text = ""
                txtmin.Text = ""
                cboInst.Text = ""

                txtStopPrice.Text = ""
                txtMargin.Text = ""
                txtMargin.Visible = False
                txtContract.Visible = False
                txtContract.Text = ""
                RDsh.Checked = False
                RDsh.Visible = True

                ' Quantity entry becomes the default mode; RDsh is unchecked but left visible.
                RdQty.Checked = True

                CkBasketOrder.Checked = False

                ' The "SL: " and "TP: " prefixes are kept so the labels show empty values, not
                ' blank text.
                lblSL.Text = "SL: "
                lblTP.Text = "TP: "
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves the Holding layout after a column scroll region is resized. The save is skipped during
    ''' load, so layout applied by code does not overwrite the user's file, and skipped when the
    ''' grid is empty. Lang 1 writes consAR.xml and any other value writes consw.xml, the same files
    ''' the reset handler writes.
    ''' </summary>
    Private Sub Holding_AfterColRegionSize(sender As Object, e As ColScrollRegionEventArgs) Handles Holding.AfterColRegionSize


        Try

            If isLoading = False Then
                If Holding.Rows.Count > 0 Then
                    If Lang <> 1 Then
                        Holding.DisplayLayout.Save(MyDataPath & "consw.xml")
                    Else
                        Holding.DisplayLayout.Save(MyDataPath & "consAR.xml")
                    End If
                End If
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Lets through only backspace, digits and a single decimal point; any other key is marked
    ''' handled and never reaches the box. For example, "5" passes, "a" is blocked, and "." is
    ''' blocked when the text is already "12.5".
    ''' </summary>
    Private Sub txtSLLimit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSLLimit.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Keys.Back has value 8, the character code of backspace, so backspace is always allowed.
        If (KeyAscii = System.Windows.Forms.Keys.Back) Then
            Exit Sub
        End If
        ' Control characters such as Ctrl+V also fall below "0" and are blocked.
        If Chr(KeyAscii) <> "." And (UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0") Then
            e.Handled = True
        End If


        If InStr(1, txtSLLimit.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter as the SL limit box, applied to the TP limit text.
    ''' </summary>
    Private Sub txtTPLimit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTPLimit.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If (KeyAscii = System.Windows.Forms.Keys.Back) Then
            Exit Sub
        End If
        If Chr(KeyAscii) <> "." And (UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0") Then
            e.Handled = True
        End If


        If InStr(1, txtTPLimit.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A click selects any existing text so the next keystroke replaces it; an empty box is left
    ''' alone.
    ''' </summary>
    Private Sub txtSLLimit_MouseDown(sender As Object, e As MouseEventArgs) Handles txtSLLimit.MouseDown
        If txtSLLimit.TextLength > 0 Then
            txtSLLimit.SelectAll()
        End If

    End Sub

    Private Sub txtTPLimit_MouseDown(sender As Object, e As MouseEventArgs) Handles txtTPLimit.MouseDown
        If txtTPLimit.TextLength > 0 Then
            txtTPLimit.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' Checked means a market price: the SL limit box is disabled and emptied. Unchecked re-enables
    ''' it and moves focus into it with its text selected; a Focus failure, such as on a hidden
    ''' control, is ignored.
    ''' </summary>
    Private Sub ChkSLMKT_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSLMKT.CheckedChanged
        If ChkSLMKT.Checked Then
            txtSLLimit.Enabled = False
            txtSLLimit.Text = ""
        Else
            Try
                txtSLLimit.Enabled = True
                txtSLLimit.Focus()
                txtSLLimit.SelectAll()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub ChkTPMKT_CheckedChanged(sender As Object, e As EventArgs) Handles ChkTPMKT.CheckedChanged
        If ChkTPMKT.Checked Then
            txtTPLimit.Enabled = False
            txtTPLimit.Text = ""
        Else
            Try
                txtTPLimit.Enabled = True
                txtTPLimit.Focus()
                txtTPLimit.SelectAll()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs the digit filter on keys typed while this checkbox has focus, testing the decimal-point
    ''' rule against txtSLLimit. If a second "." is typed and Val gives zero, for example "."
    ''' becomes 0, the box is rewritten to "0." with the caret at the end. A nonzero value such as
    ''' "1.5" just drops the key.
    ''' </summary>
    Private Sub ChkSLMKT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ChkSLMKT.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If (KeyAscii = System.Windows.Forms.Keys.Back) Then
            Exit Sub
        End If
        If Chr(KeyAscii) <> "." And (UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0") Then
            e.Handled = True
        End If


        If InStr(1, txtSLLimit.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            If Not Val(txtSLLimit.Text) = 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtSLLimit.Text = "0."
                txtSLLimit.Select(txtSLLimit.Text.Length, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the SL checkbox, applied to txtTPLimit.
    ''' </summary>
    Private Sub ChkTPMKT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ChkTPMKT.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If (KeyAscii = System.Windows.Forms.Keys.Back) Then
            Exit Sub
        End If
        If Chr(KeyAscii) <> "." And (UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0") Then
            e.Handled = True
        End If


        If InStr(1, txtTPLimit.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            If Not Val(txtTPLimit.Text) = 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtTPLimit.Text = "0."
                txtTPLimit.Select(txtTPLimit.Text.Length, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape cancels and Enter confirms the TP/SL entry by calling the button handlers directly,
    ''' so those handlers receive Nothing for sender and e.
    ''' </summary>
    Private Sub txtSLLimit_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSLLimit.KeyDown
        If IsClosed Then Return
        Try
            If e.KeyCode = Keys.Escape Then
                BtnTPSLCancel_Click(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.Enter Then
                btnTPSLOK_Click(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same key routing as the SL limit box.
    ''' </summary>
    Private Sub txtTPLimit_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTPLimit.KeyDown
        If IsClosed Then Return
        Try
            If e.KeyCode = Keys.Escape Then
                BtnTPSLCancel_Click(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.Enter Then
                btnTPSLOK_Click(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Pauses broadcasting, lets the user pick UltraGrid2 columns in a modal dialog, then saves the
    ''' layout per language and resumes broadcasting. The save runs whether or not the dialog
    ''' changed anything, and the back/front calls must stay paired around it.
    ''' </summary>
    Private Sub ShowHideColsHoldingToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ShowHideColsBuyPowerToolStripMenuItem1.Click
        BroadCastBackRequest()
        Dim dlgColCh As New dlgColumnCh
        dlgColCh.colCh.SourceGrid = UltraGrid2
        dlgColCh.ShowDialog()
        If (Lang <> 1) Then


            UltraGrid2.DisplayLayout.Save(MyDataPath & "Console4BuyPower.01.xml")
        Else

            UltraGrid2.DisplayLayout.Save(MyDataPath & "Console4BuyPowerAR.01.xml")
        End If

        BroadCastFrontRequiest()


    End Sub


    ''' <summary>
    ''' Only while modifying an order: sets RemoveTriggers and writes "-1" into both trigger values;
    ''' otherwise the click does nothing.
    ''' </summary>
    Private Sub BtnTPSLRemove_Click(sender As Object, e As EventArgs) Handles BtnTPSLRemove.Click
        If isModifying Then
            RemoveTriggers = True
            txtTPValue.Text = "-1"
            txtSLValue.Text = "-1"

        End If

    End Sub

    Private Sub cbSymbols_TextChanged(sender As Object, e As EventArgs) Handles cbSymbols.TextChanged

    End Sub


    ''' <summary>
    ''' Reformats the text after every key release, so formatting follows each keystroke.
    ''' </summary>
    Private Sub txtValue_KeyUp(sender As Object, e As KeyEventArgs) Handles txtValue.KeyUp
        ContinuousFormat(txtValue)
    End Sub

    Private Sub txtPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPrice.KeyUp
        ContinuousFormat(txtPrice)
    End Sub

    ''' <summary>
    ''' Builds a centered, topmost browser form with script errors suppressed. When the username is
    ''' "", " " or "0", the form is disposed before it is shown. For client users the window is
    ''' shown with its title but no page is loaded.
    ''' </summary>
    Private Sub PicUserInfo_Click(sender As Object, e As EventArgs) Handles PicUserInfo.Click

        Dim frmWebBrowser As New frmGenralWebBrowser
        frmWebBrowser.StartPosition = FormStartPosition.CenterScreen
        frmWebBrowser.TopMost = True


        frmWebBrowser.WebBrowser1.ScriptErrorsSuppressed = True


        If (txtUName.Text = "" Or txtUName.Text = " " Or txtUName.Text = "0") Then
            frmWebBrowser.Dispose()
            Exit Sub
        End If
        frmWebBrowser.Text = "User Profile Information"

        frmWebBrowser.Show()

        If (UserType = "client") Then
        Else

            ' The profile page receives customerId from txtUName and flags that hide the header,
            ' menu and footer.
            frmWebBrowser.WebBrowser1.Navigate(ServerPath.ToString & "/Brokers/user_profile_info.php?customerId=" & txtUName.Text & "&" & "displayHeader=0&" & "displayMenu=0&" & "displayFooter=0")
        End If
    End Sub

    ''' <summary>
    ''' Echoes the contract size into its label on every change.
    ''' </summary>
    Private Sub txtContract_TextChanged(sender As Object, e As EventArgs) Handles txtContract.TextChanged
        lblContractSize.Text = txtContract.Text

    End Sub

    Private Sub txtMargin_TextChanged(sender As Object, e As EventArgs) Handles txtMargin.TextChanged
        lblMarginValue.Text = txtMargin.Text
    End Sub

    Private Sub txtmax_KeyUp(sender As Object, e As KeyEventArgs) Handles txtmax.KeyUp
        ContinuousFormat(txtmax)
    End Sub

    Private Sub txtmin_KeyUp(sender As Object, e As KeyEventArgs) Handles txtmin.KeyUp
        ContinuousFormat(txtmin)
    End Sub

    ''' <summary>
    ''' Acts only on a real change: ChkLblSymbolFilter_OldState absorbs repeated events with the
    ''' same value. The old state is updated before the isModifying test, so a change during
    ''' modification is recorded but not acted on.
    ''' </summary>
    Private Sub ChkLblSymbolFilter_CheckedChanged(sender As Object, e As EventArgs) Handles ChkLblSymbolFilter.CheckedChanged
        If ChkLblSymbolFilter.Checked = ChkLblSymbolFilter_OldState Then Exit Sub
        ChkLblSymbolFilter_OldState = ChkLblSymbolFilter.Checked
        If Not isModifying Then
            If Not IsNothing(cbSymbols.Selected_Row) Then
                If Not cbSymbols.Selected_Row.Cells("SymbolAlias").Value.ToString = "" Then
                    If ChkLblSymbolFilter.Checked Then
                        ' A Nothing e marks a call made from code rather than a user click; it
                        ' passes False as the second argument instead of True.
                        If e Is Nothing Then
                            GoToOrdersTab_FilterSymbol(cbSymbols.Selected_Row.Cells("SymbolAlias").Value.ToString, False)
                        Else
                            GoToOrdersTab_FilterSymbol(cbSymbols.Selected_Row.Cells("SymbolAlias").Value.ToString, True)
                        End If

                    Else
                        ' Unchecking removes the symbol filter from the orders tab.
                        ClearOrdersTabFilter()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' For non-client users, the Historical tab loads the order-status page for the current
    ''' username, and the orders tab re-filters unless an order is being modified.
    ''' </summary>
    Private Async Sub UltraTabControl2_SelectedTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles UltraTabControl2.SelectedTabChanged
        If IsClosed Then Return
        If UserType = "client" Then Return
        If e.Tab.Key = "Historical" Then
            Try
                If IsClosed Then Return
                ' Guards against a second load starting while an earlier navigation is still
                ' awaited.
                If IsUpdatingHistoricalOrders Then Return
                ' An empty, blank or "0" username skips loading without setting the flag.
                If (txtUName.Text = "" Or txtUName.Text = " " Or txtUName.Text = "0") Then
                    IsUpdatingHistoricalOrders = False
                    Exit Sub
                End If
                IsUpdatingHistoricalOrders = True
                Dim docTAsk As Task = DoNavigationAsync(ServerPath & "/Component/order_status.php?customer_id=" & txtUName.Text)
                Await docTAsk
            Catch ex As Exception

            End Try
            ' Cleared after the Catch, so a failed navigation does not block later loads.
            IsUpdatingHistoricalOrders = False
        ElseIf e.Tab.Key = "orders" Then
            If isModifying = False Then

                IgroupConsol2.DoFiltier(txtUName.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the order filter form for the current user, starting seven days before today, and
    ''' submits it at once.
    ''' </summary>
    Private Sub ExpandToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExpandToolStripMenuItem.Click

        Try
            Dim frmOTHISTOEY As New frmMngOrderFilter
            frmOTHISTOEY.Called_user_id = txtUName.Text
            ' The "yyyy-M-dd" format gives a month without a leading zero and a two-digit day.
            frmOTHISTOEY.Called_Start_Date = Date.Today.AddDays(-7).ToString("yyyy-M-dd")

            frmOTHISTOEY.Show()

            frmOTHISTOEY.SubmitFormCalled()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Puts the main Holding columns back into the column chooser and sets their captions. An
    ''' unknown column key throws, and the steps after it are skipped.
    ''' </summary>
    Private Sub FixHoldingColumns()
        Try

            Holding.DisplayLayout.Bands(0).Columns("Symbol").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
            Holding.DisplayLayout.Bands(0).Columns("Qty").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False

            Holding.DisplayLayout.Bands(0).Columns("Reserved").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
            Holding.DisplayLayout.Bands(0).Columns("Available").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
            Holding.DisplayLayout.Bands(0).Columns("BEP").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
            Holding.DisplayLayout.Bands(0).Columns("AverageCostComm").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
            Holding.DisplayLayout.Bands(0).Columns("custodianName").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False
            Holding.DisplayLayout.Bands(0).Columns("subuserid").ExcludeFromColumnChooser = ExcludeFromColumnChooser.False

            Holding.DisplayLayout.Bands(0).Columns("Reserved").Header.Caption = "Reserved"
            Holding.DisplayLayout.Bands(0).Columns("Available").Header.Caption = "Available"
            Holding.DisplayLayout.Bands(0).Columns("BEP").Header.Caption = "BEP"
            Holding.DisplayLayout.Bands(0).Columns("AverageCostComm").Header.Caption = "Average Comm"
            Holding.DisplayLayout.Bands(0).Columns("custodianName").Header.Caption = "Custodian Name"
            Holding.DisplayLayout.Bands(0).Columns("subuserid").Header.Caption = "Sub User ID"
        Catch ex As Exception

        End Try

    End Sub

    Private Sub PositionResetLayoutToolStripItem_Click(sender As Object, e As EventArgs) Handles PositionResetLayoutToolStripItem.Click
        Try

            ' Hides every column and removes it from the chooser; FixHoldingColumns must run after
            ' this loop or the loop would undo it.
            For i As Integer = 0 To Holding.DisplayLayout.Bands(0).Columns.Count - 1
                Holding.DisplayLayout.Bands(0).Columns(i).Hidden = True
                Holding.DisplayLayout.Bands(0).Columns(i).ExcludeFromColumnChooser = ExcludeFromColumnChooser.True
            Next
            ' Only Symbol and Qty remain visible after a reset.
            Holding.DisplayLayout.Bands(0).Columns("Symbol").Hidden = False
            Holding.DisplayLayout.Bands(0).Columns("Qty").Hidden = False
            FixHoldingColumns()
            ' Saves to the same per-language file that the resize handler writes.
            If Lang <> 1 Then
                Holding.DisplayLayout.Save(MyDataPath & "consw.xml")
            Else
                Holding.DisplayLayout.Save(MyDataPath & "consAR.xml")
            End If
            Holding.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Remembers the symbol text when a custodian row is chosen; a cleared selection leaves the
    ''' stored symbol unchanged.
    ''' </summary>
    Private Sub CboCustodian_RowSelected(sender As Object, e As RowSelectedEventArgs) Handles CboCustodian.RowSelected
        If Not e.Row Is Nothing Then
            lastSymbolSelectedForCus = cbSymbols.UltraTextEditor1.Text
        End If
    End Sub

    Private Sub cmdSubmit_CausesValidationChanged(sender As Object, e As EventArgs) Handles cmdSubmit.CausesValidationChanged

    End Sub

    Private Sub UltraTabControl1_SelectedTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles UltraTabControl1.SelectedTabChanged

    End Sub
End Class
End Namespace
