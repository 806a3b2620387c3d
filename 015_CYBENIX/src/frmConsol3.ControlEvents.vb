' Event handlers for an order-entry form that collects a user, symbol, quantity and price. They
' step the price within limits from the first watchlist row, fill the value from a double-clicked
' position row, and move focus between the user, symbol, quantity and price fields. Other handlers
' show a market depth pane, run time and notes popups, save the positions grid layout and match
' the active user in the user list. Most handlers exit at once when isclosed is True. Price and
' quantity text is read with Val after removing commas, because Val stops at the first comma, so
' "1,250" would read as 1.
Option Compare Text

Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escape clears price and quantity and returns to the symbol editor with its text selected.
    ''' Shift+Tab moves to quantity. Up and Down step the price by IncDec, formatted to
    ''' priceDecimal. A zero price is first filled from column 18 (Up) or column 19 (Down) of the
    ''' first watchlist row, and a stepped price is clamped to that same column. For example, 10.00
    ''' with IncDec 0.05 and column 18 at 10.02 steps to 10.05, which is at least 10.02, so it
    ''' becomes 10.02. e.Handled is set only when the value is replaced by the column value.
    ''' </summary>
    Private Sub txtPrice_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPrice.KeyDown
        If isclosed = True Then Exit Sub
        Try
            ' The Escape branch has its own Try and returns early, so the stepping block below
            ' never runs for Escape.
            If e.KeyCode = Keys.Escape Then
                txtPrice.Text = ""
                txtqty.Text = ""
                cbSymbols.Focus()

                cbSymbols.UltraTextEditor1.SelectAll()
                Exit Sub

            End If
        Catch ex As Exception

        End Try
        Try

            If (e.Shift = True And e.KeyCode = Keys.Tab) Then
                txtqty.Focus()
                e.Handled = True

            End If


            If e.KeyCode = Keys.Up Then
                ' With a zero or non-numeric price, the key loads the column value instead of
                ' stepping from zero.
                If Val(txtPrice.Text.Replace(",", "")) = 0 Then
                    txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(18)
                    txtPrice.SelectAll()
                    e.Handled = True
                    Exit Sub
                Else
                    txtPrice.Text = FormatNumber(Val(txtPrice.Text.Replace(",", "")) + IncDec, priceDecimal)
                    ' The clamp compares numbers after removing commas on both sides, then copies
                    ' the column value as it stands.
                    If Val(txtPrice.Text.Replace(",", "")) >= Val(DsWatchlist.DtWatchlistDs.Rows(0).Item(18).ToString().Replace(",", "")) Then
                        txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(18)
                        e.Handled = True
                    End If
                End If
            ElseIf e.KeyCode = Keys.Down Then
                If Val(txtPrice.Text.Replace(",", "")) = 0 Then
                    txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(19)
                    txtPrice.SelectAll()
                    e.Handled = True
                    Exit Sub
                Else
                    txtPrice.Text = FormatNumber(Val(txtPrice.Text.Replace(",", "")) - IncDec, priceDecimal)
                    If Val(txtPrice.Text.Replace(",", "")) <= Val(DsWatchlist.DtWatchlistDs.Rows(0).Item(19).ToString().Replace(",", "")) Then
                        txtPrice.Text = DsWatchlist.DtWatchlistDs.Rows(0).Item(19)
                        e.Handled = True
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Asks Master to read its memory-mapped file.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)
        If isclosed = True Then Exit Sub
        Master.ReadMemoryMappedFile()
    End Sub

    Private Sub Button2_Click_1(sender As System.Object, e As System.EventArgs)
        If isclosed = True Then Exit Sub
        ' Opens market depth for the looked-up ticker, the typed symbol and mkt.
        Master.Start_MDP(LookupTickerID, cbSymbols.UltraTextEditor1.Text, mkt, 1)
    End Sub

    Private Sub txtPrice_AfterEnterEditMode(sender As Object, e As System.EventArgs) Handles txtPrice.AfterEnterEditMode

        If isclosed = True Then Exit Sub
        If txtPrice.Text.Length > 0 Then

            ' Selects existing text on entering edit mode, so typing replaces the price rather
            ' than appending to it.
            Call txtPrice.SelectAll()
        End If
    End Sub

    Private Sub txtPrice_Leave(sender As System.Object, e As System.EventArgs)
        If isclosed = True Then Exit Sub
        ' DoingComme is cleared before calcCom, the same order used after a grid double-click.
        DoingComme = False
        calcCom()
    End Sub

    ''' <summary>
    ''' Recalculates the value whenever either radio option loses focus.
    ''' </summary>
    Private Sub RDsh_Leave(sender As System.Object, e As System.EventArgs) Handles RDsh.Leave
        If isclosed = True Then Exit Sub
        CalculateValue()
    End Sub
    Private Sub RdQty_Leave(sender As System.Object, e As System.EventArgs) Handles RdQty.Leave
        If isclosed = True Then Exit Sub
        CalculateValue()
    End Sub
    ''' <summary>
    ''' Double-clicking a position row loads it into the order. RDsh is checked and its
    ''' CheckedChanged handler is called directly, because setting Checked to a value it already has
    ''' raises no event. DoEvents lets pending UI updates finish before the mode is chosen.
    ''' </summary>
    Private Sub UltraGrid2_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid2.DoubleClickRow

        If isclosed = True Then Exit Sub

        Try

            RDsh.Checked = True

            RDsh_CheckedChanged(Nothing, Nothing)

            Application.DoEvents()
            If isModifying = False Then

                ' The cell text is converted for the numeric comparison, so "-200" selects sell
                ' mode and "0" or "150" selects buy mode.
                If (e.Row.Cells(4).Value).ToString.Replace(",", "") < 0 Then
                    SetSellMode()
                Else
                    SetBuyMode()
                End If
            Else
                ' While modifying, the side is not changed, and the row is ignored entirely when
                ' BuySell is 2.
                If BuySell = 2 Then Exit Sub
            End If

            ' Cell 4 is shown as an absolute value with grouping and up to six decimals, so
            ' "-1500.5" becomes "1,500.5".
            txtValue.Text = Format(Math.Abs(CDec((e.Row.Cells(4).Value).ToString.Replace(",", ""))), "#,0.######")

            Try
                ' Price gets focus only when more than one character of symbol is present;
                ' otherwise the symbol editor does.
                If cbSymbols.UltraTextEditor1.Text.Length > 1 Then
                    txtPrice.Focus()
                Else
                    cbSymbols.UltraTextEditor1.Focus()
                End If


            Catch ex As Exception
            End Try

            ' Value and calcCom run after the text and focus are set, so they see the filled-in
            ' figures.
            CalculateValue()
            DoingComme = False
            calcCom()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtPrice_GotFocus(sender As System.Object, e As System.EventArgs)
        If isclosed = True Then Exit Sub
        Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtqty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqty.KeyUp
        ' Any key release in the quantity box clears isshiftas.
        isshiftas = False
    End Sub

    Private Sub txtqty_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqty.GotFocus
        If isclosed = True Then Exit Sub
        ' Selecting on focus lets a new quantity overwrite the old one.
        txtqty.SelectAll()
    End Sub
    Private Sub UltraGrid2_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid2.InitializeRow
        Try
            ' Rows whose cell 2 is "Trading" are shown in bold; an error reading the cell is
            ' swallowed so row setup continues.
            If e.Row.Cells(2).Value = "Trading" Then
                e.Row.CellAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub txtqty_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqty.KeyPress

    End Sub

    Private Sub cbSymbols_InitializeLayout(sender As System.Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)

    End Sub

    Private Sub cbSymbols_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs)
        Try
            ' Escape in the symbol field moves back to the user name field with its text selected.
            If e.KeyCode = Keys.Escape Then


                txtUName.SelectAll()
                txtUName.Focus()
                Exit Sub
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cbSymbols_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' Only characters matching pattern reach the symbol editor; any other key is swallowed by
        ' setting Handled.
        If Regex.IsMatch(e.KeyChar, pattern) Then

        Else
            e.Handled = True
        End If
    End Sub

    Private Sub lblname1_BackColorChanged(sender As Object, e As System.EventArgs) Handles lblname1.BackColorChanged

    End Sub

    Private Sub UltraGrid2_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid2.InitializeLayout

    End Sub


    Private Sub ToolStripMenuItem1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Market depth for the selected ticker uses the trimmed, upper-cased symb and the market
        ' mapped to that ticker by Master.TidVsMKT.
        Master.Start_MDP(SelectedTID, symb.ToUpper.Trim, Master.TidVsMKT(SelectedTID), 1)
    End Sub

    Private Sub ShowHideColmunsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowHideColmunsToolStripMenuItem.Click

        Holding.ShowColumnChooser("Positions Columns")
    End Sub

    Private Sub UltraGrid2_BeforeColumnChooserDisplayed(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeColumnChooserDisplayedEventArgs) Handles UltraGrid2.BeforeColumnChooserDisplayed


        Try


            ' SetBack runs before the chooser dialog is sized: centred, 200 by 300, and disposed
            ' when closed.
            SetBack()
            e.Dialog.StartPosition = FormStartPosition.CenterScreen
            e.Dialog.Size = New System.Drawing.Size(200, 300)
            e.Dialog.DisposeOnClose = Infragistics.Win.DefaultableBoolean.True
            e.Dialog.ColumnChooserControl.MultipleBandSupport = CType(2, Infragistics.Win.UltraWinGrid.MultipleBandSupport)
            e.Dialog.ColumnChooserControl.Style = CType(1, Infragistics.Win.UltraWinGrid.ColumnChooserStyle)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtPrice_Leave1(sender As System.Object, e As System.EventArgs) Handles txtPrice.Leave
        If isclosed = True Then Exit Sub
        ' Leaving the price recalculates the value first, then calcCom.
        CalculateValue()
        calcCom()
    End Sub

    Private Sub Holding_PropertyChanged(ByVal sender As Object, ByVal e As Infragistics.Win.PropertyChangedEventArgs)
        Try

            ' The layout is saved only when the grid has rows. Lang 1 writes consAR5.xml, and any
            ' other language writes cons5.xml, both under Master.MyDataPath.
            If Holding.Rows.Count > 0 Then
                If Master.Lang <> 1 Then
                    Holding.DisplayLayout.Save(Master.MyDataPath & "cons5.xml", CType(-1, Infragistics.Win.UltraWinGrid.PropertyCategories))
                Else
                    Holding.DisplayLayout.Save(Master.MyDataPath & "consAR5.xml", CType(-1, Infragistics.Win.UltraWinGrid.PropertyCategories))
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Holding_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles Holding.InitializeLayout

    End Sub

    ''' <summary>
    ''' An empty string is ignored. For broker users, the name box simply takes the value. Otherwise
    ''' the matching entry in cboUsers is selected, comparing the trimmed value against each
    ''' DataValue with line feeds and spaces removed. If the current selection already matches, the
    ''' method returns before dontAllowrun or isme is touched.
    ''' </summary>
    Public Sub ActiveUserChanged(ByVal str As String)
        If str = "" Then
            Exit Sub
        End If


        Console.WriteLine("In Active User")


        If Master.UserType = "broker" Then
            txtUName.Text = str
        Else
            Dim found As Boolean = False
            If Trim(str) = cboUsers.Items(cboUsers.SelectedIndex).DataValue.ToString.Replace(vbLf, "").Replace(" ", "") Then Exit Sub
            ' dontAllowrun stays True while SelectedIndex changes and is reset at the end.
            dontAllowrun = True
            Dim i As Integer
            ' After Exit For, i holds the matching index. Without a match, the loop leaves i at
            ' Count, so the first entry is selected instead.
            For i = 0 To cboUsers.Items.Count - 1
                If Trim(str) = cboUsers.Items(i).DataValue.ToString.Replace(vbLf, "").Replace(" ", "") Then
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

    Private Sub cbSymbols_BeforeRowFilterDropDownPopulate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowFilterDropDownPopulateEventArgs)

    End Sub

    Private Sub cbSymbols_AfterDropDown(sender As Object, e As System.EventArgs)
        Console.WriteLine("End FIltering")
    End Sub

    Private Sub cbSymbols_BeforeDropDown(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Console.WriteLine("Start FIltering")
    End Sub

    Private Sub cbSymbols_ListChanged(ByVal sender As Object, ByVal e As Infragistics.Win.ValueListChangedEventArgs)

    End Sub

    Private Sub cbSymbols_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)

    End Sub

    Private Sub cbSymbols_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub cbSymbols_LostFocus(sender As Object, e As System.EventArgs) Handles cbSymbols.LostFocus
        ' Once the symbol is left, Enter triggers cmdSubmit and Escape triggers Button1, which
        ' closes the form. Focus goes to the user name when it is empty or reads as zero with Val,
        ' so "abc" also sends focus back; otherwise it goes to quantity.
        Me.AcceptButton = cmdSubmit
        If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
            txtUName.Focus()
        Else
            txtqty.Focus()
        End If
        Me.CancelButton = Button1
    End Sub

    Private Sub CkBasketOrder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkBasketOrder.CheckedChanged

        If CkBasketOrder.Checked = True Then
            ' A WebVersion below 307 shows a message and unchecks the box. Unchecking raises this
            ' handler again, which does nothing when the box is unchecked.
            If Val(Master.WebVersion) < 307 Then
                Master.ShowWebVersionMsg()
                CkBasketOrder.Checked = False
                Exit Sub
            End If

            Dim DLG As New DlgBasketOptions

            ' The dialog is shown between BroadCastBackRequest and BroadCastFrontRequiest, and
            ' only OK copies Master.BasketOption into MyBasketOption.
            Master.BroadCastBackRequest()
            If DLG.ShowDialog = DialogResult.OK Then
                MyBasketOption = Master.BasketOption
            End If
            Master.BroadCastFrontRequiest()
            DLG.Dispose()

        End If
    End Sub

    Public Sub ShowMDP(ByVal symbol As String, ByVal tickerid As String)
        ' When tlShowDepthWithConsole is checked, no pane is shown. Focus goes to the first empty
        ' field (user, then a zero quantity), else to price.
        If Master.frm.tlShowDepthWithConsole.Checked = True Then


            If Trim(txtUName.Text) = "" Then
                txtUName.Focus()
            ElseIf Val(txtqty.Text.Replace(",", "")) = 0 Then
                txtqty.Focus()
            Else
                txtPrice.Focus()
            End If
            Application.DoEvents()

            Exit Sub
        End If


        ' Calls from another thread are re-sent through Invoke with the same arguments, so the
        ' pane code below runs on the control's thread.
        If SuperMDP1.InvokeRequired Then

            SuperMDP1.Invoke(New Definitions.GeneralDelegate4(AddressOf ShowMDP), New Object() {symbol, tickerid})
            Exit Sub
        End If
        ' The floating pane is placed against the form's right edge, 5 pixels inside, at the same
        ' top.
        UltraDockManager1.DockAreas(0).FloatingLocation = New System.Drawing.Point(Me.Location.X + Me.Width - 5, Me.Location.Y)
        UltraDockManager1.ControlPanes(0).Closed = False
        UltraDockManager1.ControlPanes(0).Text = "Market Depth - " & symbol
        ' BSmode is applied before Initlize loads the symbol and ticker.
        SuperMDP1.BSmode()
        SuperMDP1.Initlize(symbol, tickerid)
        Application.DoEvents()

        If Trim(txtUName.Text) = "" Then
            txtUName.Focus()
        Else
            txtqty.Focus()
        End If

        Application.DoEvents()
    End Sub

    Private Sub UltraDockManager1_PaneActivate(sender As Object, e As Infragistics.Win.UltraWinDock.ControlPaneEventArgs) Handles UltraDockManager1.PaneActivate
        ' Firstactivate limits this focus routing to the first pane activation.
        If Firstactivate = True Then Exit Sub
        Firstactivate = True
        If Trim(txtUName.Text) = "" Then
            txtUName.Focus()
        ElseIf Val(txtqty.Text.Replace(",", "")) = 0 Then
            txtqty.Focus()
        Else
            txtPrice.Focus()
        End If
    End Sub


    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblTime.LinkClicked

        ' The time popup opens just below the link label, converting its location to screen
        ' coordinates through its form; a popup already showing is left as it is.
        If UltraPopupControlContainer2.IsDisplayed Then Exit Sub


        Dim a As System.Drawing.Point
        a = New System.Drawing.Point(lblTime.Location)
        Dim f As Form = lblTime.FindForm()
        Dim b As System.Drawing.Point = f.PointToScreen(a)
        b.Y = b.Y + (lblTime.Height + 5)
        Me.UltraPopupControlContainer2.Show(Me, b)

    End Sub

    Private Sub TimeControl1_TimeReady(ByVal str As String, ByVal ext As String) Handles TimeControl1.TimeReady
        lblTime.Text = str & " " & ext
        ' Tag keeps the time with seconds appended, so "10:30" is stored as "10:30:00", while the
        ' label also shows ext.
        lblTime.Tag = str & ":00"

        UltraPopupControlContainer2.Close()
    End Sub

    Private Sub LinkAddNotes_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkAddNotes.LinkClicked
        If UltraPopupControlContainer5.IsDisplayed Then Exit Sub
        ' The notes box starts from the saved apiTextTag58. Cancel closes without copying it back;
        ' only Save stores the edited text.
        txtNotesToSend.Text = apiTextTag58
        Dim a As System.Drawing.Point
        a = New System.Drawing.Point(LinkAddNotes.Location)
        Dim f As Form = LinkAddNotes.FindForm()
        Dim b As System.Drawing.Point = f.PointToScreen(a)
        b.Y = b.Y + (LinkAddNotes.Height + 5)
        Me.UltraPopupControlContainer5.Show(Me, b)
        txtNotesToSend.Focus()
    End Sub

    Private Sub BtnSaveNotesToSend_Click(sender As Object, e As EventArgs) Handles BtnSaveNotesToSend.Click
        apiTextTag58 = txtNotesToSend.Text
        UltraPopupControlContainer5.Close()
    End Sub

    Private Sub BtnCancelSaveNotes_Click(sender As Object, e As EventArgs) Handles BtnCancelSaveNotes.Click
        UltraPopupControlContainer5.Close()

    End Sub

    Private Sub BtnClearNotes_Click(sender As Object, e As EventArgs) Handles BtnClearNotes.Click
        ' Clearing empties only the box; the saved notes change only on Save.
        txtNotesToSend.Text = ""
    End Sub

    Private Sub UltraPopupControlContainer5_Closed(sender As Object, e As EventArgs) Handles UltraPopupControlContainer5.Closed
        ' Runs on every close, whether saved or cancelled. The link shows "Add Notes ..." while
        ' saved notes exist and "Add Notes" when they are empty.
        If apiTextTag58.Length > 0 Then
            LinkAddNotes.Text = "Add Notes ..."
        Else
            LinkAddNotes.Text = "Add Notes"
        End If
        LinkAddNotes.Refresh()
    End Sub
End Class
End Namespace
