' Event handlers for an order-entry form. They keep the buy/sell mode, price, quantity,
' instruction and price-type fields in step, and move focus between the symbol, quantity and price
' editors. Many handlers first test isclosed and do nothing once it is set. Leaving the price or
' quantity controls recomputes value and commission through CalculateValue and calcCom. Price
' stepping and the price-type popup both read the first row of DsWatchlist.DtWatchlistDs, and
' modal dialogs are wrapped in BroadCastBackRequest and BroadCastFrontRequiest. Option Compare
' Text makes every string comparison here case-insensitive, including the "Trading" row test and
' the user and sub-account matching.
Option Compare Text

Imports System.Drawing.Color
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinDataSource
Imports System.Text.RegularExpressions

Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

#Region "vars"



#End Region

    ''' <summary>
    ''' SortIndex is a form-level field, so the sorted column's index stays available after this
    ''' handler returns.
    ''' </summary>
    Private Sub UltraGrid2_AfterSortChange(sender As Object, e As Infragistics.Win.UltraWinGrid.BandEventArgs) Handles UltraGrid2.AfterSortChange
        If isclosed Then Exit Sub

        ' Only the first sorted column gets an arrow. Header images on all columns are reset
        ' first so the old arrow is removed.
        SortIndex = UltraGrid2.DisplayLayout.Bands(0).SortedColumns(0).Index
        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In UltraGrid2.DisplayLayout.Bands(0).Columns
            col.Header.Appearance.Reset()
        Next

        ' The direction of the primary sorted column picks ImageUp or ImageDown, and the arrow is
        ' right-aligned on that column's header.
        If UltraGrid2.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator = SortIndicator.Ascending Then
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Right
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = ImageUp

        Else
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Right
            UltraGrid2.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = ImageDown

        End If
    End Sub

    ''' <summary>
    ''' Escape clears both price and quantity and sends the user back to the symbol editor with its
    ''' text selected, so the next keystrokes replace it.
    ''' </summary>
    Private Sub txtqty_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtqty.KeyDown
        If isclosed Then Exit Sub
        Try
            If e.KeyCode = Keys.Escape Then
                txtPrice.Text = ""
                txtqty.Text = ""
                cbSymbols.Focus()
                cbSymbols.UltraTextEditor1.SelectAll()
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        ' Shift+Tab jumps back to the symbol editor, and e.Handled stops the default focus move.
        If e.Shift = True And e.KeyCode = System.Windows.Forms.Keys.Tab Then
            cbSymbols.UltraTextEditor1.Focus()
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Records the symbol text as it stood when the custodian combo lost focus.
    ''' </summary>
    Private Sub CboCustodian_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCustodian.Leave
        If isclosed Then Exit Sub
        lastSymbolSelectedForCus = Me.cbSymbols.UltraTextEditor1.Text
    End Sub

    ''' <summary>
    ''' Backspace (ASCII 8) is always let through. Other characters are swallowed while cboDays is
    ''' hidden and accepted while it is visible.
    ''' </summary>
    Private Sub cboDays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If isclosed Then Exit Sub

        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 8 Then
            Exit Sub
        End If
        If cboDays.Visible Then

        Else
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Accepts the typed sub-account only if it equals, trimmed and case-insensitively, one of the
    ''' names in SubUserIDvsName. Otherwise the combo falls back to item 0, and an empty dictionary
    ''' always causes that fallback.
    ''' </summary>
    Private Sub cbosub_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbosub.Leave

        If isclosed Then Exit Sub
        Dim res As Boolean = False
        test = False

        For Each key As String In SubUserIDvsName.Keys
            If SubUserIDvsName(key.Trim) = cbosub.Text.Trim Then
                res = True
                Exit For
            End If
        Next
        If res = False Then
            cbosub.SelectedIndex = 0
        End If

    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
    End Sub

    ''' <summary>
    ''' BuySell "1" switches to sell and anything else switches to buy. The mode is set first so
    ''' that CalculateValue and calcCom see the new side.
    ''' </summary>
    Private Sub Switch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Switch.Click
        If isclosed Then Exit Sub

        If BuySell = "1" Then
            setSellMode()
            CalculateValue()
            calcCom()
        Else
            setBuyMode()
            CalculateValue()
            calcCom()

        End If
    End Sub

    ''' <summary>
    ''' Instructions 101 and 102 show and focus the stop-price field, and other values hide it.
    ''' Instructions 101 and 105 force chkMarketValue on, and nothing here clears it for the other
    ''' values.
    ''' </summary>
    Private Sub cboInst_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInst.ValueChanged
        If isclosed Then Exit Sub
        If cboInst.Value = 101 Then
            chkMarketValue.Checked = True
        End If

        If (cboInst.Value = 101) Or (cboInst.Value = 102) Then
            lblstop.Visible = True
            txtStopPrice.Visible = True
            txtStopPrice.Focus()
        Else
            lblstop.Visible = False
            txtStopPrice.Visible = False

        End If
        If cboInst.Value = 105 Then
            chkMarketValue.Checked = True
        End If


    End Sub

    ''' <summary>
    ''' Up and Down step the price by IncDec, and the result is rounded to priceDecimal places by
    ''' FormatNumber. Up clamps to column 18 of the first watchlist row and Down clamps to column
    ''' 19. A zero or empty price jumps straight to that column's value. Any exception, such as an
    ''' empty watchlist table, is swallowed.
    ''' </summary>
    Private Sub txtPrice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPrice.KeyDown
        If isclosed Then Exit Sub

        Try
            If e.KeyCode = Keys.Escape Then
                txtPrice.Text = ""
                txtqty.Text = ""
                Me.cbSymbols.Focus()
                Me.cbSymbols.UltraTextEditor1.SelectAll()
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        Try


            If e.Shift = True And e.KeyCode = System.Windows.Forms.Keys.Tab Then

                Me.txtqty.Focus()
                e.Handled = True


            End If
            If e.KeyCode = Keys.Up Then
                ' Commas are stripped because FormatNumber inserts group separators and Val stops
                ' at the first comma: "1,234.5" would read as 1 without the Replace.
                If Val(Me.txtPrice.Text.Replace(",", "")) <> 0 Then

                    ' Example: price "10.00", IncDec 0.05 and priceDecimal 2 give "10.05". If
                    ' column 18 holds 10.05 or less, the text is then replaced with that column's
                    ' value.
                    Me.txtPrice.Text = FormatNumber(Val(Me.txtPrice.Text.Replace(",", "")) + IncDec, priceDecimal)
                    If Val(Me.txtPrice.Text.Replace(",", "")) >= Val(Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(18).ToString().Replace(",", "")) Then
                        Me.txtPrice.Text = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(18)
                        e.Handled = True
                    End If
                Else

                    Me.txtPrice.Text = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(18)
                    Me.txtPrice.SelectAll()
                    e.Handled = True
                End If

            Else
                If e.KeyCode = Keys.Down Then
                    If Val(Me.txtPrice.Text.Replace(",", "")) <> 0 Then
                        Me.txtPrice.Text = FormatNumber(Val(Me.txtPrice.Text.Replace(",", "")) - IncDec, priceDecimal)
                        If Val(Me.txtPrice.Text.Replace(",", "")) <= Val(Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(19).ToString().Replace(",", "")) Then
                            Me.txtPrice.Text = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(19)
                            e.Handled = True
                        End If

                    Else
                        Me.txtPrice.Text = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(19)
                        Me.txtPrice.SelectAll()
                        e.Handled = True
                    End If
                End If


            End If

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Not wired by a Handles clause. It re-reads the memory-mapped file.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If isclosed Then Exit Sub
        ReadMemoryMappedFile()

    End Sub

    ''' <summary>
    ''' Not wired by a Handles clause. It opens market depth for LookupTickerID, the typed symbol
    ''' and mkt.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If isclosed Then Exit Sub


        Start_MDP(LookupTickerID, cbSymbols.UltraTextEditor1.Text, mkt, 1)

    End Sub

    ''' <summary>
    ''' Selects any existing price so that typing replaces it. The selection is skipped when the box
    ''' is empty.
    ''' </summary>
    Private Sub txtPrice_AfterEnterEditMode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrice.AfterEnterEditMode
        If isclosed Then Exit Sub
        If Me.txtPrice.Text.Length > 0 Then
            Me.txtPrice.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' Not wired by a Handles clause. The handler that txtPrice.Leave actually runs is
    ''' txtPrice_Leave1.
    ''' </summary>
    Private Sub txtPrice_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If isclosed Then Exit Sub
        DoingComme = False
        calcCom()

    End Sub

    ''' <summary>
    ''' Leaving either quantity-mode radio button recomputes the order value for the chosen mode.
    ''' </summary>
    Private Sub RDsh_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDsh.Leave
        If isclosed Then Exit Sub
        CalculateValue()
    End Sub

    Private Sub RdQty_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdQty.Leave
        If isclosed Then Exit Sub
        CalculateValue()
    End Sub

    ''' <summary>
    ''' Double-clicking a row forces share mode: the RDsh handler is called directly with Nothing
    ''' arguments, and DoEvents lets the resulting UI updates finish. The value in cell 4 then sets
    ''' the side and the amount.
    ''' </summary>
    Private Sub UltraGrid2_DoubleClickRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid2.DoubleClickRow
        If isclosed Then Exit Sub
        Try
            RDsh.Checked = True
            RDsh_CheckedChanged(Nothing, Nothing)
            Application.DoEvents()
            ' When not modifying, a negative value in cell 4 selects sell and anything else
            ' selects buy. While modifying, the side is kept, and a sell-side order (BuySell 2)
            ' stops before the value is filled.
            If Not isModifying Then
                If e.Row.Cells(4).Value.ToString().Replace(",", "") < 0 Then
                    setSellMode()
                Else
                    setBuyMode()

                End If
            Else
                If BuySell = 2 Then
                    Exit Sub
                End If

            End If
            ' The magnitude is shown with up to four decimals, so "-1,250.5" becomes 1250.5 and is
            ' displayed as "1,250.5".
            txtValue.Text = Format(Math.Abs(CDbl(e.Row.Cells(4).Value.ToString().Replace(",", ""))), "#,0.####")
            Try
                ' Focus goes to price once a symbol of two or more characters is present, and to
                ' the symbol editor otherwise.
                If cbSymbols.UltraTextEditor1.Text.Length > 1 Then
                    txtPrice.Focus()
                Else
                    cbSymbols.UltraTextEditor1.Focus()
                End If
            Catch

            End Try

            Me.UltraTabControl1.SelectedTab = Me.UltraTabControl1.Tabs("lvlMBP")
        Catch ex As Exception

        End Try


    End Sub
    Private Sub txtPrice_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If isclosed Then Exit Sub
        Try

        Catch
        End Try

    End Sub


    ''' <summary>
    ''' Any key release in the quantity box clears isshiftas, and this runs even after the form is
    ''' closed.
    ''' </summary>
    Private Sub txtqty_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqty.KeyUp
        isshiftas = False

    End Sub

    Private Sub txtqty_GotFocus1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqty.GotFocus
        If isclosed Then Exit Sub
        txtqty.SelectAll()

    End Sub

    ''' <summary>
    ''' A row whose third cell equals "Trading" is drawn bold. Any exception from that comparison is
    ''' ignored so row initialization continues.
    ''' </summary>
    Private Sub UltraGrid2_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid2.InitializeRow

        Try
            If e.Row.Cells(2).Value = "Trading" Then
                e.Row.CellAppearance.FontData.Bold = DefaultableBoolean.True
            End If

        Catch

        End Try
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Not wired by a Handles clause. Escape returns focus to the user-name box with its text
    ''' selected.
    ''' </summary>
    Private Sub cbSymbols_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            If e.KeyCode = Keys.Escape Then
                txtUName.SelectAll()
                txtUName.Focus()
                Exit Sub
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Any typed character that does not match the form-level pattern regex is rejected.
    ''' </summary>
    Private Sub cbSymbols_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Regex.IsMatch(e.KeyChar, pattern) Then
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub lblname1_BackColorChanged(sender As Object, e As EventArgs) Handles lblname1.BackColorChanged

    End Sub
    Private Sub UltraGrid2_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid2.InitializeLayout
    End Sub

    ''' <summary>
    ''' The market for the market-depth view is looked up from TidVsMKT by the selected ticker ID,
    ''' and the symbol is passed upper-cased and trimmed.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click_1(sender As Object, e As EventArgs)
        Start_MDP(SelectedTID, symb.ToUpper.Trim, TidVsMKT(SelectedTID), 1)

    End Sub
    ''' <summary>
    ''' The column chooser for the Holding grid is modal, so it is disposed explicitly after
    ''' ShowDialog returns. The back and front broadcasts bracket the time it is open.
    ''' </summary>
    Private Sub ShowHideColmunsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowHideColmunsToolStripMenuItem.Click
        BroadCastBackRequest()
        Dim form As New dlgColumnCh
        form.colCh.SourceGrid = Holding
        form.ShowDialog()
        form.Dispose()
        BroadCastFrontRequiest()
    End Sub
    ''' <summary>
    ''' SetBack runs before the chooser is sized to 200 by 300, centred, and set to dispose itself
    ''' on close.
    ''' </summary>
    Private Sub UltraGrid2_BeforeColumnChooserDisplayed(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeColumnChooserDisplayedEventArgs) Handles UltraGrid2.BeforeColumnChooserDisplayed
        Try
            SetBack()
            e.Dialog.StartPosition = FormStartPosition.CenterScreen
            e.Dialog.Size = New System.Drawing.Size(200, 300)
            e.Dialog.DisposeOnClose = DefaultableBoolean.True
            e.Dialog.ColumnChooserControl.MultipleBandSupport = CType(2, MultipleBandSupport)
            e.Dialog.ColumnChooserControl.Style = CType(1, ColumnChooserStyle)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtPrice_Leave1(sender As Object, e As EventArgs) Handles txtPrice.Leave
        If isclosed Then Exit Sub


        CalculateValue()
        calcCom()

    End Sub

    ''' <summary>
    ''' Not wired by a Handles clause. It saves the Holding layout only while the grid has rows, to
    ''' consAR.xml for ar_JO and to cons.xml otherwise. Save failures are ignored.
    ''' </summary>
    Private Sub Holding_PropertyChanged(sender As Object, e As Infragistics.Win.PropertyChangedEventArgs)
        Try
            If Holding.Rows.Count > 0 Then
                If Lang <> Charting.Language.ar_JO Then
                    Holding.DisplayLayout.Save(MyDataPath & "cons.xml")
                Else
                    Holding.DisplayLayout.Save(MyDataPath & "consAR.xml")
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Holding_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles Holding.InitializeLayout

    End Sub
    ''' <summary>
    ''' Brokers get the name written into txtUName. Other user types select the cboUsers item whose
    ''' DataValue, with line feeds and spaces removed, equals the trimmed string. Unmatched names
    ''' select item 0.
    ''' </summary>
    Public Sub ActiveUserChanged(str As String)
        If str = "" Then Exit Sub
        Console.WriteLine("In Active User")
        If UserType = "broker" Then
            txtUName.Text = str
        Else
            Dim Found As Boolean = False
            ' If the current item already matches, the method returns before isme is cleared.
            If Trim(str) = cboUsers.Items(cboUsers.SelectedIndex).DataValue.ToString.Replace(vbLf, "").Replace(" ", "") Then Exit Sub
            dontAllowrun = True ' need to chcek if popup shoud open ..bec we are typing
            Dim vb As Integer
            ' Exit For leaves vb on the matching index. With items "A", "B " and "C", the input
            ' "b" matches index 1 under text comparison.
            For vb = 0 To cboUsers.Items.Count - 1


                If Trim(str) = cboUsers.Items(vb).DataValue.ToString.Replace(vbLf, "").Replace(" ", "") Then
                    Found = True
                    Exit For
                End If

            Next
            If Found = False Then
                cboUsers.SelectedIndex = 0
            Else
                cboUsers.SelectedIndex = vb
            End If


        End If
        isme = False
        dontAllowrun = False
    End Sub
    Private Sub cbSymbols_BeforeRowFilterDropDownPopulate(sender As Object, e As BeforeRowFilterDropDownPopulateEventArgs)


    End Sub

    Private Sub cbSymbols_AfterDropDown(sender As Object, e As EventArgs)
        Console.WriteLine("End FIltering")


    End Sub
    Private Sub cbSymbols_BeforeDropDown(sender As Object, e As CancelEventArgs)
        Console.WriteLine("Start FIltering")

    End Sub
    Private Sub cbSymbols_ListChanged(sender As Object, e As ValueListChangedEventArgs)
    End Sub

    Private Sub cbSymbols_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)

    End Sub

    Private Sub cbSymbols_TextChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' While the symbol editor is out of focus, Enter triggers cmdSubmit and Escape triggers
    ''' Button1, which closes the form. Focus moves on to quantity.
    ''' </summary>
    Private Sub cbSymbols_LostFocus(sender As Object, e As EventArgs) Handles cbSymbols.LostFocus
        AcceptButton = cmdSubmit
        txtqty.Focus()
        CancelButton = Button1

    End Sub

    ''' <summary>
    ''' A WebVersion below 307 rejects basket orders. Unchecking re-enters this handler with Checked
    ''' False, so nothing more happens.
    ''' </summary>
    Private Sub CkBasketOrder_CheckedChanged(sender As Object, e As EventArgs) Handles CkBasketOrder.CheckedChanged
        If CkBasketOrder.Checked Then
            If Val(WebVersion) < 307 Then


                ShowWebVersionMsg()
                CkBasketOrder.Checked = False
                Exit Sub
            End If
            Dim f As New DlgBasketOptions
            BroadCastBackRequest()

            ' Only OK copies BasketOption into MyBasketOption. On cancel the previous option is
            ' kept and the box stays checked.
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                MyBasketOption = BasketOption

            End If
            f.Dispose()
            BroadCastFrontRequiest()

        End If

    End Sub
    ''' <summary>
    ''' When called from a non-UI thread, the method re-invokes itself on SuperMDP1's thread.
    ''' SuperMDP1 is initialized before the lvlMBP tab is shown, and Mdp1 after DoEvents. Focus then
    ''' goes to quantity if a user name exists, and to the user-name box otherwise.
    ''' </summary>
    Public Sub ShowMDP(symbol As String, tickerid As String)
        If SuperMDP1.InvokeRequired Then
            SuperMDP1.Invoke(New GeneralDelegate4(AddressOf ShowMDP), symbol, tickerid)
        Else
            SuperMDP1.BSmode()

            SuperMDP1.Initlize(symbol, tickerid)
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("lvlMBP")
            Application.DoEvents()
            Mdp1.Initlize(symbol, tickerid)

            If txtUName.Text.Length > 0 Then
                txtqty.Focus()
            Else
                txtUName.Focus()
            End If

        End If
    End Sub




    ''' <summary>
    ''' Clicking either limit label copies its displayed text into the price box unchanged.
    ''' </summary>
    Private Sub lblLimitUP_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLimitUP.LinkClicked
        txtPrice.Text = lblLimitUP.Text

    End Sub

    Private Sub lblLimitDown_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLimitDown.LinkClicked
        txtPrice.Text = lblLimitDown.Text
        lblLimitDown.TextAlign = ContentAlignment.TopRight
    End Sub

    Private Sub cboInst_Leave(sender As Object, e As EventArgs) Handles cboInst.Leave

    End Sub

    ''' <summary>
    ''' Shared by both limit labels. A label is shown only when its text is numeric and above zero,
    ''' so "0", "-1" or non-numeric text hides it.
    ''' </summary>
    Private Sub lblLimitDown_TextChanged(sender As Object, e As EventArgs) Handles lblLimitDown.TextChanged, lblLimitUP.TextChanged
        Try

            If IsNumeric(sender.text) Then
                If Val(sender.text) <= 0 Then sender.Visible = False Else sender.Visible = True

            Else
                sender.Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the price-type popup 5 pixels below lblPrice in screen coordinates. Setting index 4
    ''' raises cbopricetype_SelectedIndexChanged while the popup is open, which loads cprice, but
    ''' only if the index was not already 4.
    ''' </summary>
    Private Sub lblPrice_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblPrice.LinkClicked
        If UltraPopupControlContainer1.IsDisplayed Then Exit Sub
        Dim ptCurrentLocation As New Point(lblPrice.Location)
        ptCurrentLocation = lblPrice.FindForm.PointToScreen(ptCurrentLocation)
        ptCurrentLocation.Y += lblPrice.Height + 5

        UltraPopupControlContainer1.Show(Me, ptCurrentLocation)
        cbopricetype.SelectedIndex = 4
        txtVarince.Focus()

    End Sub

    ''' <summary>
    ''' Maps the selected index to a named column of the first watchlist row: 0 open, 1 high, 2 low,
    ''' 3 pclose, 4 cprice and 5 avgprice, with anything else giving 0. DoCalcForPrice then uses
    ''' selectedPrice. Nothing runs unless the popup is displayed and the table has a row.
    ''' </summary>
    Private Sub cbopricetype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbopricetype.SelectedIndexChanged
        If UltraPopupControlContainer1.IsDisplayed Then
            If DsWatchlist.DtWatchlistDs.Rows.Count = 0 Then Exit Sub
            With DsWatchlist.DtWatchlistDs
                Select Case cbopricetype.SelectedIndex
                    Case 0
                        selectedPrice = .Rows(0).Item("open")
                    Case 1
                        selectedPrice = .Rows(0).Item("high")
                    Case 2
                        selectedPrice = .Rows(0).Item("low")
                    Case 3
                        selectedPrice = .Rows(0).Item("pclose")
                    Case 4
                        selectedPrice = .Rows(0).Item("cprice")
                    Case 5
                        selectedPrice = .Rows(0).Item("avgprice")
                    Case Else
                        selectedPrice = 0

                End Select


            End With

            DoCalcForPrice()
        End If

    End Sub
    ''' <summary>
    ''' Same mapping as the SelectedIndexChanged handler, but callable directly. This lets the price
    ''' be reloaded when the index has not changed and no event fires.
    ''' </summary>
    Sub DoPickPriceType()
        If UltraPopupControlContainer1.IsDisplayed Then
            If DsWatchlist.DtWatchlistDs.Rows.Count = 0 Then Exit Sub
            With DsWatchlist.DtWatchlistDs
                Select Case cbopricetype.SelectedIndex
                    Case 0
                        selectedPrice = .Rows(0).Item("open")
                    Case 1
                        selectedPrice = .Rows(0).Item("high")
                    Case 2
                        selectedPrice = .Rows(0).Item("low")
                    Case 3
                        selectedPrice = .Rows(0).Item("pclose")
                    Case 4
                        selectedPrice = .Rows(0).Item("cprice")
                    Case 5
                        selectedPrice = .Rows(0).Item("avgprice")
                    Case Else
                        selectedPrice = 0

                End Select


            End With

            DoCalcForPrice()
        End If

    End Sub
End Class
End Namespace
