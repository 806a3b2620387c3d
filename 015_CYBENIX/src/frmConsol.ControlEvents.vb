' Event handlers for the order console form. The price box steps its value with the arrow keys and
' keeps it between two limits taken from the first watchlist row. A double-click on a positions
' row picks buy or sell and fills the value box. Leaving a field or a radio button triggers a
' recalculation. Most handlers return at once when isclosed is set. ActiveUserChanged keeps the
' user combo in line with an outside selection. Typing a symbol that starts with "ESA" runs
' loadExtra on a worker thread, which marshals back to the UI thread to add a sample row and
' refilter the symbol combo.
Option Compare Text

Namespace CYBENIX
Partial Public Class frmConsol
    Inherits System.Windows.Forms.Form

    Private Sub txtPrice_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPrice.KeyDown
        If isclosed Then Exit Sub
        Try
            ' Escape clears price and quantity and returns to the symbol combo with its text
            ' selected, so the next symbol overwrites it. Return skips the arrow-key block below.
            If e.KeyCode = Keys.Escape Then
                txtPrice.Text = ""
                txtqty.Text = ""
                cbSymbols.Focus()
                cbSymbols.Textbox.SelectAll()
                Return
            End If
        Catch ex As Exception

        End Try
        Try
            ' `=` binds tighter than `And`, so this reads Shift And (KeyCode = Tab): Shift+Tab
            ' moves back to the quantity box.
            If e.Shift And e.KeyCode = Keys.Tab Then
                txtqty.Focus()
                e.Handled = True
            End If
            If e.KeyCode = Keys.Up Then
                ' Commas are stripped because Val stops at the first comma: Val("1,234.50") is 1,
                ' not 1234.5. An empty or zero price jumps straight to column 18 of the first
                ' watchlist row.
                If Val(txtPrice.Text.Replace(",", "")) = 0 Then
                    txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(18)
                    txtPrice.SelectAll()
                    e.Handled = True
                Else
                    ' Steps up by IncDec, rounded to priceDecimal places. For example, 10.00 with
                    ' IncDec 0.05 gives 10.05. If column 18 holds 10.03, the check below clamps
                    ' the price to 10.03, so column 18 acts as the upper limit.
                    txtPrice.Text = FormatNumber(Val(txtPrice.Text.Replace(",", "")) + IncDec, priceDecimal)
                    If Val(txtPrice.Text.Replace(",", "")) >= Val(DsWatchlist.DtWatchlistDs.Rows(0).Item(18).ToString.Replace(",", "")) Then
                        txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(18)
                        e.Handled = True
                    End If
                End If
            ElseIf e.KeyCode = Keys.Down Then
                ' Mirrors the Up branch: an empty price starts at column 19, and stepping down is
                ' clamped at column 19 as the lower limit.
                If Val(txtPrice.Text.Replace(",", "")) = 0 Then
                    txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(19)
                    txtPrice.SelectAll()
                    e.Handled = True
                Else
                    txtPrice.Text = FormatNumber(Val(txtPrice.Text.Replace(",", "")) - IncDec, priceDecimal)
                    If Val(txtPrice.Text.Replace(",", "")) <= Val(DsWatchlist.DtWatchlistDs.Rows(0).Item(19).ToString.Replace(",", "")) Then
                        txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(19)
                        e.Handled = True
                    End If
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        If isclosed Then Exit Sub

        ' Reads the memory-mapped file on demand; no result is used here.
        ReadMemoryMappedFile()

    End Sub


    Private Sub Button2_Click_1(sender As Object, e As EventArgs)
        If isclosed Then Exit Sub

        Start_MDP(Me.LookupTickerID, cbSymbols.Text, mkt, 1)

    End Sub

    Private Sub txtPrice_AfterEnterEditMode(sender As Object, e As EventArgs) Handles txtPrice.AfterEnterEditMode
        If isclosed Then Exit Sub

        ' Selects existing text on entering edit mode so typing replaces the whole price.
        If txtPrice.Text.Length > 0 Then txtPrice.SelectAll()

    End Sub

    Private Sub txtPrice_Leave(sender As Object, e As EventArgs)

        If isclosed Then Exit Sub

        ' The flag is cleared before calcCom runs, so calcCom sees it false.
        DoingComme = False
        calcCom()

    End Sub

    Private Sub RDsh_Leave(sender As Object, e As EventArgs) Handles RDsh.Leave
        If isclosed Then Exit Sub
        ' Leaving either the share or the quantity radio button recalculates the order value.
        CalculateValue()
    End Sub

    Private Sub RdQty_Leave(sender As Object, e As EventArgs) Handles RdQty.Leave
        If isclosed Then Exit Sub
        CalculateValue()
    End Sub


    Private Sub UltraGrid2_DoubleClickRow(sender As Object, e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid2.DoubleClickRow
        If isclosed Then Exit Sub
        Try
            ' Switches to the share radio button and runs its CheckedChanged handler directly.
            ' DoEvents then lets pending UI messages settle before the row is read.
            RDsh.Checked = True
            RDsh_CheckedChanged(Nothing, Nothing)
            Application.DoEvents()
            If isModifying = False Then


                ' When not modifying, the sign of cell 4 picks the side: negative gives sell mode,
                ' zero or positive gives buy mode. While modifying, the mode is left as is, and
                ' BuySell = 2 leaves the value untouched.
                If CDbl(e.Row.Cells.Item(4).Value.ToString.Replace(",", "")) < 0 Then
                    setSellMode()
                Else
                    setBuyMode()
                End If
            Else
                If BuySell = 2 Then
                    Exit Sub
                End If
            End If

            ' The value box gets the magnitude only: "-1,500" becomes 1500.
            Me.txtValue.Text = Math.Abs(CDbl(e.Row.Cells.Item(4).Value.ToString.Replace(",", "")))

            Try
                ' The focus goes to price only when the symbol combo holds more than one
                ' character; otherwise the user must pick a symbol first.
                If cbSymbols.Text.Length > 1 Then
                    txtPrice.Focus()
                Else
                    cbSymbols.Focus()
                End If
            Catch ex As Exception

            End Try
        Catch Ex As Exception

        End Try
    End Sub

    Private Sub txtPrice_GotFocus(sender As Object, e As EventArgs)
        If isclosed Then Exit Sub

        Try


        Catch Ex As Exception

        End Try

    End Sub

    Private Sub txtqty_KeyUp(sender As Object, e As KeyEventArgs) Handles txtqty.KeyUp
        ' Releasing any key in the quantity box resets isshiftas.
        isshiftas = False
    End Sub

    Private Sub txtqty_GotFocus1(sender As Object, e As EventArgs) Handles txtqty.GotFocus
        If isclosed Then Exit Sub
        txtqty.SelectAll()
    End Sub


    Private Sub UltraGrid2_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid2.InitializeRow

        Try
            ' Rows whose third cell equals "Trading" are drawn bold. Under Option Compare Text
            ' this match ignores case; a cell that cannot be compared is skipped by the empty
            ' Catch.
            If e.Row.Cells.Item(2).Value = "Trading" Then
                e.Row.CellAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub txtqty_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles txtqty.KeyPress
    End Sub


    Private Sub cbSymbols_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSymbols.InitializeLayout

    End Sub
    Private Sub cbSymbols_KeyDown(sender As Object, e As KeyEventArgs) Handles cbSymbols.KeyDown
        Try


            ' Escape in the symbol combo moves back to the user name field with its text selected.
            If e.KeyCode = Keys.Escape Then
                txtUName.SelectAll()
                txtUName.Focus()
                Exit Sub
            End If

        Catch ex As Exception

        End Try


    End Sub


    Private Sub cbSymbols_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbSymbols.KeyPress

        ' Each typed character is tested against pattern; any that fails is swallowed by setting
        ' Handled.
        If System.Text.RegularExpressions.Regex.IsMatch(e.KeyChar, pattern) Then


        Else
            e.Handled = True
        End If

    End Sub

    Private Sub lblname1_BackColorChanged(sender As Object, e As EventArgs) Handles lblname1.BackColorChanged

    End Sub

    Private Sub UltraGrid2_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid2.InitializeLayout


    End Sub

    Private Sub ToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' Opens market depth for the selected ticker ID, using the upper-cased trimmed symb and
        ' the market looked up for that ID in TidVsMKT.
        Start_MDP(SelectedTID, symb.ToUpper.Trim, TidVsMKT(SelectedTID), 1)
    End Sub

    Private Sub ShowHideColmunsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowHideColmunsToolStripMenuItem.Click
        Holding.ShowColumnChooser("Positions Columns")
    End Sub


    Private Sub UltraGrid2_BeforeColumnChooserDisplayed(sender As Object, e As Infragistics.Win.UltraWinGrid.BeforeColumnChooserDisplayedEventArgs) Handles UltraGrid2.BeforeColumnChooserDisplayed
        Try
            SetBack()

            ' Shows the column chooser centred at 200×300, disposed on close. It lists every
            ' unique leaf column across bands, each with a check box.
            e.Dialog.StartPosition = FormStartPosition.CenterScreen
            e.Dialog.Size = New Size(200, 300)
            e.Dialog.DisposeOnClose = Infragistics.Win.DefaultableBoolean.True

            e.Dialog.ColumnChooserControl.MultipleBandSupport = Infragistics.Win.UltraWinGrid.MultipleBandSupport.AllUniqueLeafColumns

            e.Dialog.ColumnChooserControl.Style = Infragistics.Win.UltraWinGrid.ColumnChooserStyle.AllColumnsWithCheckBoxes
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtPrice_Leave1(sender As Object, e As EventArgs) Handles txtPrice.Leave

    End Sub

    Private Sub Holding_PropertyChanged(sender As Object, e As Infragistics.Win.PropertyChangedEventArgs)
        Try
            ' The layout is saved only when the grid has rows. Lang = 1 writes consAR.xml and any
            ' other value writes cons.xml, both under MyDataPath.
            If Holding.Rows.Count > 0 Then
                If Not Lang = 1 Then
                    Holding.DisplayLayout.Save(MyDataPath & "cons.xml", Infragistics.Win.UltraWinGrid.PropertyCategories.All)
                Else
                    Holding.DisplayLayout.Save(MyDataPath & "consAR.xml", Infragistics.Win.UltraWinGrid.PropertyCategories.All)
                End If
            End If
        Catch Ex As Exception

        End Try
    End Sub

    Private Sub Holding_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles Holding.InitializeLayout


    End Sub

    Public Sub ActiveUserChanged(str As String)
        ' An empty name does nothing. For a broker, the name simply goes into txtUName.
        If str = "" Then Exit Sub
        Console.WriteLine("In Active User")
        If UserType = "broker" Then
            txtUName.Text = str
        Else
            Dim found As Boolean = False
            ' Line feeds and all spaces are removed from the DataValue, but only the ends of str
            ' are trimmed. So "AB 12" in the combo matches " AB12 " and not "AB 12". A match with
            ' the current selection returns early and leaves isme and dontAllowrun unchanged.
            If Trim(str) = cboUsers.Items(cboUsers.SelectedIndex).DataValue.ToString.Replace(vbLf, "").Replace(" ", "") Then
                Exit Sub
            End If

            ' dontAllowrun stays True while SelectedIndex changes, then drops back to False at the
            ' end.
            dontAllowrun = True
            Dim i As Integer
            For i = 0 To cboUsers.Items.Count - 1
                If Trim(str) = cboUsers.Items(i).DataValue.ToString.Replace(vbLf, "").Replace(" ", "") Then
                    found = True
                    Exit For
                End If
            Next
            ' After Exit For, i holds the matching index. Without a match, i ends past the last
            ' item, so the first item is selected instead.
            If Not found Then
                cboUsers.SelectedIndex = 0
            Else
                cboUsers.SelectedIndex = i

            End If
        End If

        isme = False
        dontAllowrun = False
    End Sub

    Private Sub cbSymbols_BeforeRowFilterDropDownPopulate(sender As Object, e As Infragistics.Win.UltraWinGrid.BeforeRowFilterDropDownPopulateEventArgs) Handles cbSymbols.BeforeRowFilterDropDownPopulate



    End Sub

    Private Sub cbSymbols_AfterDropDown(sender As Object, e As EventArgs) Handles cbSymbols.AfterDropDown
        Console.WriteLine("End FIltering")
    End Sub

    Private Sub cbSymbols_BeforeDropDown(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbSymbols.BeforeDropDown
        Console.WriteLine("Start FIltering")
    End Sub

    Private Sub cbSymbols_ListChanged(sender As Object, e As Infragistics.Win.ValueListChangedEventArgs) Handles cbSymbols.ListChanged
    End Sub

    Private Sub cbSymbols_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles cbSymbols.PreviewKeyDown
    End Sub

    Private Sub cbSymbols_TextChanged(sender As Object, e As EventArgs) Handles cbSymbols.TextChanged
        ' StartsWith is a method call, so Option Compare Text does not apply and "esa" does not
        ' trigger it. Each qualifying change starts a new thread.
        If cbSymbols.Text.StartsWith("ESA") Then
            Dim t As New System.Threading.Thread(AddressOf loadExtra)
            t.Start()
        End If
    End Sub

    Public Sub loadExtra()
        ' On the worker thread this re-invokes itself synchronously on the UI thread, and the
        ' worker then exits.
        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New GeneralDelegate(AddressOf loadExtra))
            Exit Sub

        End If

        Dim arr As Object() = {-100, "Esau Sample", "DFM"}
        ' The sample row with ID -100 is added only when no row with that ID exists, so repeated
        ' calls never duplicate it.
        Dim Row = (From q As DataRow In DtSymbols.Rows Where Val(q.Item(0)) = -100).ToList
        If Row.Count = 0 Then DtSymbols.Rows.Add(arr)

        ' The handler is detached while Text is rewritten below. Otherwise each assignment would
        ' start another loadExtra thread, because the text still starts with "ESA". It is
        ' reattached at the end.
        RemoveHandler cbSymbols.TextChanged, AddressOf Me.cbSymbols_TextChanged

        Dim txt = cbSymbols.Text
        Dim ch = txt

        ' Text may have been cleared or edited before this ran, so it can be empty. Setting it one
        ' character shorter and then back forces the combo to filter again, and the caret returns to the end.
        If txt.Length > 0 Then txt = txt.Substring(0, txt.Length - 1)

        cbSymbols.Text = txt
        cbSymbols.Text = ch
        cbSymbols.SelectionStart = ch.Length
        AddHandler cbSymbols.TextChanged, AddressOf Me.cbSymbols_TextChanged


    End Sub


End Class
End Namespace
