' Handles the order-entry form's input checks and row-driven filling, with string comparisons done
' case-insensitively under Option Compare Text. Key filters keep the price and value boxes to
' digits and one decimal point, and letter hotkeys in the price box toggle market pricing or copy
' prices from the watchlist. ValidateInputs gates an order through symbol, quantity, price,
' USD-threshold and watchlist checks, with messages in English or Arabic by Lang. Double-clicking
' a holding fills symbol, quantity, sub-account and custodian. Cash updates from any thread reach
' doPrort through cashIscoming, which rebuilds the cash grid under a lock.
Option Compare Text

Imports CYBENIX.ModAll
Imports ZalriVio
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.Office.Interop
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports System.Data.OleDb
Imports Infragistics.Documents.Excel

Namespace CYBENIX
Partial Public Class frmConsol
    Inherits System.Windows.Forms.Form


    Private Sub txtqty_ValueChanged(sender As Object, e As EventArgs)
        If isclosed Then Exit Sub
        CalculateValue()
    End Sub

    ''' <summary>
    ''' Discards every typed character so the odd-lot choice changes only by picking from the list;
    ''' cboInst_KeyPress also handles this control and does the same.
    ''' </summary>
    Private Sub cboOddlots_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboOddlots.KeyPress
        If isclosed Then Exit Sub
        e.Handled = True

    End Sub

    Private Sub cbValidity_ValueChanged(sender As Object, e As EventArgs) Handles cbValidity.ValueChanged
        If isclosed Then Exit Sub

        ' InStr follows Option Compare Text here, so the match ignores case; the day picker
        ' appears only for a good-till-date validity.
        If InStr(cbValidity.Text, "Good Till Date") > 0 Then
            cboDays.Visible = True
        Else
            cboDays.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Selects existing text so typing replaces it, then switches the keyboard to the first
    ''' installed layout whose name contains "English", or failing that "US", so digits are entered
    ''' in Latin form; if neither matches, the layout is left as it was.
    ''' </summary>
    Private Sub txtPrice_Enter(sender As Object, e As EventArgs) Handles txtPrice.Enter
        If isclosed Then Exit Sub
        If txtPrice.Text.Length > 0 Then txtPrice.SelectAll()
        txtPrice.RightToLeft = Windows.Forms.RightToLeft.No
        txtPrice.ImeMode = Windows.Forms.ImeMode.On

        Dim Names(1) As String
        Dim success As Boolean = False

        Names(0) = "English"
        Names(1) = "US"

        For i = 0 To Names.Length - 1
            For Each lang As InputLanguage In InputLanguage.InstalledInputLanguages
                ' IndexOf returns -1 when absent, so this accepts the name anywhere in the layout
                ' name.
                If Not lang.LayoutName.IndexOf(Names(i)) < 0 Then
                    InputLanguage.CurrentInputLanguage = lang
                    success = True
                    Exit For
                End If
            Next
            ' Stopping the outer loop here gives "English" priority over "US".
            If success Then Exit For
        Next i
    End Sub

    ''' <summary>
    ''' Letter hotkeys act before the filter at the end, and that filter then blocks the letter
    ''' itself, so the hotkey never appears in the box; backspace is let through untouched.
    ''' </summary>
    Private Sub txtPrice_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        If isclosed Then Exit Sub
        Dim t As Integer

        t = Asc(e.KeyChar)
        If t = 8 Then Exit Sub


        ' M or m toggles market pricing; L or l below does exactly the same.
        If t = 77 Or t = 109 Then
            If chkMarketValue.Checked Then
                chkMarketValue.Checked = False
            Else
                chkMarketValue.Checked = True
            End If

        End If

        If t = 108 Or t = 76 Then
            If chkMarketValue.Checked Then
                chkMarketValue.Checked = False
            Else
                chkMarketValue.Checked = True
            End If

        End If

        If (t = 85 Or t = 117) And DsWatchlist.DtWatchlistDs.Rows.Count > 0 Then
            chkMarketValue.Checked = False
            txtPrice.Enabled = True
            ' U and D read row 0 of the watchlist table, so they act only when it holds a row.
            txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(18)
            txtPrice.SelectAll()

        End If
        If (t = 68 Or t = 100) And DsWatchlist.DtWatchlistDs.Rows.Count > 0 Then
            chkMarketValue.Checked = False
            txtPrice.Enabled = True
            txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(19)
            txtPrice.SelectAll()

        End If

        ' Anything other than a point that sorts outside "0" to "9" is blocked, so only digits and
        ' points reach the box.
        If Not Chr(t) = "." And (UCase(Chr(t)) > "9" Or UCase(Chr(t)) < "0") Then
            e.Handled = True
        End If
        ' A second point is always rejected; if the text so far is worth zero, such as "." or
        ' "0.00", it is also reset to "0." with the caret at the end.
        If InStr(1, txtPrice.Text, ".") > 0 And Chr(t) = "." Then

            If Not Val(txtPrice.Text) = 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtPrice.Text = "0."
                txtPrice.Select(txtPrice.Text.Length, 0)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Despite its name this serves the max and value boxes; sender is late-bound, so Text and
    ''' SelectAll are resolved at run time.
    ''' </summary>
    Private Sub txtqty_GotFocus(sender As Object, e As EventArgs) Handles txtmax.GotFocus, txtValue.GotFocus
        If isclosed Then Exit Sub
        If sender.Text.Length > 0 Then
            sender.SelectAll()
        End If


    End Sub

    Private Sub txtValue_KeyDown(sender As Object, e As KeyEventArgs) Handles txtValue.KeyDown
        If isclosed Then Exit Sub
        ' Shift+Tab from the value box jumps straight back to the symbol combo rather than
        ' following tab order.
        If e.Shift = True Then
            If e.KeyCode.Equals(Keys.Tab) Then
                cbSymbols.Focus()
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Accepts backspace, digits and one point: with "120" a point is kept through the early exit,
    ''' with "120.5" a second point is blocked.
    ''' </summary>
    Private Sub txtValue_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        If isclosed Then Exit Sub
        Dim t As Integer

        t = Asc(e.KeyChar)
        If t = 8 Then Exit Sub
        If t = 46 Then 'point
            If InStr(txtValue.Text, ".") > 0 Then
                e.Handled = True
            Else
                Exit Sub
            End If

        End If
        If UCase(Chr(t)) > "9" Or UCase(Chr(t)) < "0" Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Blocks typing in these combos so values come only from their lists.
    ''' </summary>
    Private Sub cboInst_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboInst.KeyPress, cboOddlots.KeyPress, cbValidity.KeyPress, cboOrders.KeyPress
        If isclosed Then Exit Sub
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Shows the modal confirmation and returns its result; quantity is reformatted with grouping,
    ''' so "1500" shows as "1,500". If the form is closed or the dialog throws, the function ends
    ''' without a return and yields DialogResult.None.
    ''' </summary>
    Private Function ConfirmOrder(buysellx As String, qtyx As String, symbolx As String, pricex As String, id As String, uname As String) As DialogResult
        If isclosed Then Exit Function
        Try
            Using frm As New ConfirmOrder()
                frm.buysell.Text = buysellx
                frm.shares.Text = Format(Val(qtyx.Replace(",", "")), "###,###,###")
                frm.symbol.Text = symbolx
                frm.Price.Text = pricex
                frm.TopMost = True
                ' Lang 0 uses a Latin question mark, any other value the Arabic one.
                If (Lang = 0) Then
                    frm.lblname.Text = uname + " - " + id + " ? ".Replace(Chr(10), "")
                Else
                    frm.lblname.Text = uname + " - " + id + " ؟ ".Replace(Chr(10), "")

                End If
                Return frm.ShowDialog()
            End Using
        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' Replaces any open popup with a new one for the given id, docked just below this form at its
    ''' width less 4 and 40 pixels tall, coloured to match; popupopen is set only once Show
    ''' completes, and any failure, such as a non-numeric id in CInt, is swallowed.
    ''' </summary>
    Public Sub popupOrder(id As String)
        Try
            If popupopen And Not IsNothing(frmpop) Then
                frmpop.Close()

            End If

            frmpop = New frmManagePOPUP(CInt(id))
            frmpop.calledFromConsole = True

            frmpop.HidePanel()
            frmpop.StartPosition = FormStartPosition.Manual
            frmpop.Location = New Point(Me.Location.X, Me.Location.Y + Me.Size.Height)
            frmpop.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            frmpop.TopMost = True
            frmpop.iGrid1.DisplayLayout.Appearance.BackColor = Me.BackColor
            frmpop.iGrid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Me.BackColor

            frmpop.Size = New Size(Me.Width - 4, 40)
            frmpop.Panel1.BackColor = Me.BackColor
            frmpop.Show()
            popupopen = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order symbol, quantity, price, and the first failure shows a message, focuses
    ''' that field and returns False. Later checks set inputserror instead, which makes the result
    ''' False without an immediate return.
    ''' </summary>
    Public Function ValidateInputs() As Boolean
        If isclosed Then Exit Function
        Dim inputsvalid As Boolean
        Dim inputserror As Boolean
        Dim valueExceeds As Boolean
        Dim value As Double
        Dim usdprice As Double
        Master.BroadCastBackRequest()
        ' A blank or non-positive user number fails this call with no message; for clients the box
        ' is refilled with userid, so a second attempt can pass.
        If (Trim(txtUName.Text)) = "" Or (Val(txtUName.Text) <= 0) Then
            inputserror = True

            If (UserType = "client") Then
                txtUName.Text = userid
            End If
        End If

        If cbSymbols.Text = "" Then
            If (Lang = 0) Then
                MsgBox("Symbol field should not be empty", MsgBoxStyle.Exclamation, "Error")

            Else

                MsgBox("يجب تعبئة خانة الرمز", MsgBoxStyle.Exclamation, "خطأ")
            End If

            inputserror = True
            cbSymbols.Focus()
            cbSymbols.Select()
            Return False
        ElseIf Val(txtqty.Text) <= 0 Then
            If (Lang = 0) Then
                MsgBox("Quantity should be greater than Zero", MsgBoxStyle.Exclamation, "Error")

            Else

                MsgBox("يجب أن يكون عدد الأسهم أكبر من صفر", MsgBoxStyle.Exclamation, "خطأ")
            End If

            inputserror = True
            txtqty.Focus()
            txtqty.SelectAll()
            Return False

        ElseIf Val(txtPrice.Text.Replace(",", "")) <= 0 And Not chkMarketValue.Checked Then
            If (Lang = 0) Then
                MsgBox("Price should be greater than Zero", MsgBoxStyle.Exclamation, "Error")

            Else

                MsgBox("يجب أن يكون السعر أكبر من صفر", MsgBoxStyle.Exclamation, "خطأ")
            End If

            inputserror = True
            txtPrice.Focus()
            txtPrice.SelectAll()
            Return False


        Else

            If UserType = "client" Then

                ' The USD warning applies only to clients and only when the threshold is positive.
                If Not WarnOrderOverUSD <= 0 Then
                    valueExceeds = False
                    value = 0
                    ' Markets are matched on cell 2 of the selected symbol row; if several match,
                    ' the last one's exchange rate wins, and none leaves the warning skipped.
                    Dim k = (From item As Markets In MyMarkets Where item.MarketSymbol = cbSymbols.SelectedRow.Cells(2).Value Select item)
                    For Each it In k
                        value = it.DollarExchangeRate
                        valueExceeds = True
                    Next

                    If valueExceeds Then
                        ' Adding 0.0001 keeps a zero rate from dividing by zero; for example
                        ' 376,000 at a rate of 3.76 gives about 99,997, which would not exceed a
                        ' 100,000 threshold.
                        usdprice = CDbl(txtValue.Text.Replace(",", "")) / (0.0001 + value)
                        If usdprice > WarnOrderOverUSD Then
                            Dim frm As New frmWarning()
                            frm.Label1.Text = "Warning! You are attempting to place an order that is greater than or equal to USD " + Format(WarnOrderOverUSD, "###,###,###.00") + ". Are you sure you wish to continue?"

                            Select Case frm.ShowDialog
                                ' Cancelling marks the inputs invalid but does not return, so the
                                ' watchlist check below still runs.
                                Case Windows.Forms.DialogResult.Cancel
                                    inputserror = True
                                    txtPrice.Focus()
                                    txtPrice.SelectAll()

                            End Select

                        End If

                    End If
                End If
            End If


            ' Reads row 0 of the watchlist table, so a row must exist here; a zero in item 16
            ' rejects the order silently, with focus sent back to the symbol.
            If DsWatchlist.DtWatchlistDs.Rows(0).Item(16) = 0 Then
                inputserror = True

                cbSymbols.Focus()
                cbSymbols.Select()
                BroadCastFrontRequiest()

                Return False
            End If
        End If
        inputsvalid = Not inputserror
        ' BroadCastFrontRequiest is called here and on the item 16 rejection, but the three
        ' earlier message returns leave without it.
        BroadCastFrontRequiest()
        Return inputsvalid
    End Function

    ''' <summary>
    ''' A price change refreshes both the order value and the commission.
    ''' </summary>
    Private Sub txtPrice_ValueChanged(sender As Object, e As EventArgs) Handles txtPrice.ValueChanged
        If isclosed Then Exit Sub
        CalculateValue()
        calcCom()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs)
        setSellMode()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs)
        If isclosed Then Exit Sub
        setBuyMode()
    End Sub


    ''' <summary>
    ''' Column moves persist the whole layout, to consAR.xml when Lang is 1 and cons.xml otherwise;
    ''' nothing is saved while the grid is empty, and save errors are ignored.
    ''' </summary>
    Private Sub Holding_AfterColPosChanged(sender As Object, e As Infragistics.Win.UltraWinGrid.AfterColPosChangedEventArgs) Handles Holding.AfterColPosChanged
        Try
            If Holding.Rows.Count > 0 Then
                If Not Lang = 1 Then
                    Holding.DisplayLayout.Save(MyDataPath + "cons.xml", PropertyCategories.All)
                Else
                    Holding.DisplayLayout.Save(MyDataPath + "consAR.xml", PropertyCategories.All)

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Holding_AfterSortChange(sender As Object, e As BandEventArgs) Handles Holding.AfterSortChange
        If isclosed Then Exit Sub
        ' The first sorted column decides the indicator, so at least one sorted column is assumed.
        ' Headers 0 to 4 are reset and every header loses its arrow first.
        SortIndex = Holding.DisplayLayout.Bands(0).SortedColumns(0).Index

        Holding.DisplayLayout.Bands(0).Columns(0).Header.Appearance.Reset()
        Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.Reset()
        Holding.DisplayLayout.Bands(0).Columns(2).Header.Appearance.Reset()
        Holding.DisplayLayout.Bands(0).Columns(3).Header.Appearance.Reset()
        Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.Reset()
        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In Holding.DisplayLayout.Bands(0).Columns
            col.Header.Appearance.Image = Nothing
        Next


        ' An ascending sort shows the up image; any other indicator shows the down image,
        ' right-aligned in the header.
        If Holding.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending Then
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Right
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageUp
        Else


            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Right
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageDown
        End If
    End Sub

    Private Sub Holding_DoubleClickRow(sender As Object, e As DoubleClickRowEventArgs) Handles Holding.DoubleClickRow
        If isclosed Then Exit Sub
        ' Outside modify mode, a negative value in cell 4 selects buy mode and anything else sell
        ' mode.
        If isModifying = False Then
            If e.Row.Cells(4).Value < 0 Then
                setBuyMode()

            Else
                setSellMode()
            End If
        End If
        Dim mrksym As String
        mrksym = e.Row.Cells(2).Value
        ' While modifying, a row for a different symbol is ignored entirely, so the order being
        ' edited keeps its symbol.
        If e.Row.Cells(1).Value <> cbSymbols.Text And isModifying Then

            Exit Sub
        End If

        If e.Row.Cells(1).Value <> cbSymbols.Text Then
            cbSymbols.Text = e.Row.Cells(1).Value
            ' Runs the symbol combo's leave handling directly before the matching row is chosen.
            cbSymbols_Leave(Nothing, Nothing)
            For Each col As UltraGridRow In cbSymbols.Rows
                ' The row must match both market (cell 2) and symbol (cell 1), since one symbol
                ' text can appear under more than one market.
                If col.Cells(2).Value = mrksym And col.Cells(1).Value = cbSymbols.Text Then
                    cbSymbols.SelectedRow = col

                    Exit For
                End If
            Next
            Try
                cbSymbols.PerformAction(UltraComboAction.AcceptEditing)
            Catch ex As Exception

            End Try

        End If

        ' Quantity is the absolute available amount, so a holding of -300 fills 300.
        txtqty.Text = Math.Abs(CInt(e.Row.Cells("available").Value))
        Try

            cbosub.Value = e.Row.Cells(11).Value
        Catch ex As Exception

        End Try
        Try
            If e.Row.Cells(10).Value <> "" Then
                ' The custodian is matched on its cell 1 only when that combo is enabled;
                ' custodianFilled records that a match was applied.
                If CboCustodian.Enabled = True Then
                    For a As Integer = 0 To CboCustodian.Rows.Count - 1
                        If CboCustodian.Rows(a).Cells(1).Value = e.Row.Cells(10).Value Then
                            CboCustodian.SelectedRow = CboCustodian.Rows(a)
                            custodianFilled = True
                            Exit For
                        End If

                    Next
                End If
            End If
        Catch ex As Exception

        End Try


        txtPrice.Select()
    End Sub

    ''' <summary>
    ''' Focus on the radio button is passed to the quantity box, so tabbing never rests on it.
    ''' </summary>
    Private Sub RdQty_GotFocus(sender As Object, e As EventArgs) Handles RdQty.GotFocus
        If isclosed Then Exit Sub
        txtqty.Focus()
    End Sub

    Private Sub txtValue_Leave(sender As Object, e As EventArgs) Handles txtValue.Leave
        If isclosed Then Exit Sub
        ' Normalises the value to a grouped whole number: "12,345.67" is stripped to 12345.67,
        ' truncated by Fix to 12345 and shown as "12,345".
        txtValue.Text = Format(CInt(Fix(Val(StripCommas(txtValue.Text)))), "#,0")
        txtPrice.Focus()
        CalculateValue()
        ' DoingComme is cleared before calcCom runs so the commission is recomputed from the
        ' normalised value.
        DoingComme = False

        calcCom()
    End Sub

    Private Sub txtValue_MouseDown(sender As Object, e As MouseEventArgs) Handles txtValue.MouseDown
        If isclosed Then Exit Sub
        If txtValue.Text.Length > 0 Then
            txtValue.SelectAll()
            calcCom()
        End If
    End Sub

    Private Sub txtValue_TextChanged(sender As Object, e As EventArgs) Handles txtValue.TextChanged
        If isclosed Then Exit Sub
        CalculateValue()

    End Sub

    ''' <summary>
    ''' The market checkbox hands focus to the value box, so keyboard users toggle it with the price
    ''' hotkeys instead.
    ''' </summary>
    Private Sub chkMarketValue_GotFocus(sender As Object, e As EventArgs) Handles chkMarketValue.GotFocus
        If isclosed Then Exit Sub
        txtValue.Focus()
    End Sub

    ''' <summary>
    ''' May be called from any thread; off the UI thread the data is packed into a portdata and
    ''' passed by Invoke, which blocks the caller until doPrort finishes, and it is dropped if the
    ''' grid is being disposed.
    ''' </summary>
    Public Sub cashIscoming(ByVal id As String, ByVal name As String, ByVal dt As DsObjects.DtCashNewDataTable)
        If isclosed Then Exit Sub
        Try
            If isclosed Then Exit Sub
            If UltraGrid2.InvokeRequired Then

                Dim portdata As portdata
                portdata.id = id
                portdata.name = name
                portdata.ds = dt
                If (UltraGrid2.Disposing) Then Return
                UltraGrid2.Invoke(New Definitions.GeneralDelegate3(AddressOf doPrort), portdata)
            Else
                If isclosed Then Exit Sub
                Dim portdata As portdata
                portdata.id = id
                portdata.name = name
                portdata.ds = dt
                doPrort(portdata)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts only when the incoming id equals the account in txtUName by Val, so "00123" matches
    ''' "123". Each cash row becomes two grid rows, Balance from item 2 and Trading from item 3,
    ''' formatted like "1,234.5" to "1,234.50"; an empty or missing table leaves the grid as it was.
    ''' </summary>
    Public Sub doPrort(obj)
        If isclosed Then Exit Sub
        ' Locking the grid keeps two updates from rebuilding its data source at the same time.
        SyncLock UltraGrid2
            Dim x = obj
            Dim port As portdata = CType(x, portdata)
            Dim id As String = port.id
            Dim name As String = port.name

            Dim dsactiveRowScrollRegion As Object
            ' The scroll position is captured before rebinding and restored afterwards, so the
            ' refresh does not jump the view.
            dsactiveRowScrollRegion = UltraGrid2.ActiveRowScrollRegion.ScrollPosition
            UltraGrid2.SuspendLayout()
            UltraGrid2.SuspendRowSynchronization()

            If Val(id) = Val(txtUName.Text) Then
                ' The account box stays disabled while an order is being modified.
                txtUName.Enabled = Not isModifying
                If Not IsNothing(port.ds) Then
                    Try
                        Dim dsx As DsObjects.DtCashNewDataTable
                        dsx = port.ds
                        Dim ds2 As New DsObjects.DtAvailableForTradeDataTable
                        If dsx.Rows.Count > 0 Then
                            For a As Integer = 0 To dsx.Rows.Count - 1
                                ds2.AddDtAvailableForTradeRow(dsx.Rows(a).Item(1), id, "Balance", 0, Format(Val(dsx.Rows(a).Item(2).ToString.Replace(",", "")), "###,##0.00#"))
                                ds2.AddDtAvailableForTradeRow(dsx.Rows(a).Item(1), id, "Trading", 0, Format(Val(dsx.Rows(a).Item(3).ToString.Replace(",", "")), "###,##0.00#"))
                            Next
                            UltraGrid2.DataSource = ds2
                            UltraGrid2.DataBind()
                            UltraGrid2.ActiveRowScrollRegion.ScrollPosition = dsactiveRowScrollRegion

                        End If
                    Catch ex As Exception
                        Logger("Consol: Protfolio Income  Function   ", Now, ex.Message & " | " & ex.StackTrace)

                    End Try
                End If
            End If
            UltraGrid2.ResumeLayout()
            UltraGrid2.ResumeRowSynchronization()
        End SyncLock
    End Sub


End Class
End Namespace
