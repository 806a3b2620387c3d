' Drives the suggested bid and ask price boxes of the market-making form and the keyboard handling
' of its bid and ask order grids. A suggested bid is seeded from the first ticker row, and the
' arrow buttons move either price by one TickerTick. Each edit fires a TextChanged handler that
' calls VerifySuggested, but only once both boxes hold positive values. Key filters, focus
' handlers and grid navigation keep entry numeric and force an English or US keyboard layout.
' Every handler here except the cancel-orders button first returns early when isClosed is set.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class frmMarketMakingAlgo
    Inherits System.Windows.Forms.Form

#Region "Suggestions"

    Private Sub btnSuggestBid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuggestBid.Click
        If isClosed Then
            Exit Sub
        End If

        ' If neither price is positive, thisNum stays 0 and the box is still overwritten with the
        ' formatted zero after the message.
        Dim thisNum As Double = 0

        ' Only the first ticker row is read; with an empty grid nothing happens, not even the
        ' message.
        If TickerRow21.UltraGrid1.Rows.Count > 0 Then
            If TickerRow21.UltraGrid1.Rows(0).Cells("bid").Value > 0 Then
                ' One tick below the current bid, e.g. bid 10.50 with TickerTick 0.01 gives 10.49.
                thisNum = NoCommas((TickerRow21.UltraGrid1.Rows(0).Cells("bid").Value).ToString()) - TickerTick
            ElseIf NoCommas((TickerRow21.UltraGrid1.Rows(0).Cells("cPrice").Value).ToString()) > 0 Then
                ' With no bid the last price cPrice is used instead, again stepped down one tick.
                thisNum = NoCommas((TickerRow21.UltraGrid1.Rows(0).Cells("cPrice").Value).ToString()) - TickerTick
            Else
                MsgBox("There is no Bid or Last Price for this instrument!")
            End If

            ' Assigning the text raises txtSuggestBid_TextChanged, so the spread box refreshes
            ' right after seeding if an ask is already entered.
            txtSuggestBid.Text = FormatSmartly2(thisNum.ToString(), ThisTickPriceDecimal)
        End If

    End Sub

    Private Sub BtnBidUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBidUp.Click
        If isClosed Then
            Exit Sub
        End If

        ' Val reads the leading number after NoCommas, so an empty box counts as 0 and the first
        ' press yields one tick. The sum is turned into text directly, without the FormatSmartly2
        ' decimal formatting used when seeding.
        txtSuggestBid.Text = Val(NoCommas(txtSuggestBid.Text)) + TickerTick
    End Sub

    Private Sub BtnBidDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBidDown.Click
        If isClosed Then
            Exit Sub
        End If

        txtSuggestBid.Text = Val(NoCommas(txtSuggestBid.Text)) - TickerTick
    End Sub
    Private Sub BtnAskUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAskUp.Click
        If isClosed Then
            Exit Sub
        End If

        ' Same stepping as the bid buttons, applied to the ask box; the change then triggers the
        ' spread recalculation through TextChanged.
        txtSuggestedPrice.Text = Val(NoCommas(txtSuggestedPrice.Text)) + TickerTick
    End Sub

    Private Sub BtnAskDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAskDown.Click
        If isClosed Then
            Exit Sub
        End If

        txtSuggestedPrice.Text = Val(NoCommas(txtSuggestedPrice.Text)) - TickerTick
    End Sub

    ''' <summary>
    ''' Computes the spread as a percentage of the mid price. For example, ask 10.10 and bid 9.90
    ''' give spread 0.20 and average 10.00, so 2 is shown with three decimals. The callers here only
    ''' invoke it when both prices are positive, which keeps the divisor above zero.
    ''' </summary>
    Public Sub VerifySuggested()
        If isClosed Then
            Exit Sub
        End If

        Dim thisNum As Double = 0
        Dim dblSpread As Double = Val(NoCommas(txtSuggestedPrice.Text)) - Val(NoCommas(txtSuggestBid.Text))
        Dim dblAvg As Double = (Val(NoCommas(txtSuggestedPrice.Text)) + Val(NoCommas(txtSuggestBid.Text))) / 2
        thisNum = (dblSpread / dblAvg) * 100

        txtSuggestSpread.Text = FormatSmartly2(thisNum.ToString(), 3)

    End Sub

    Private Sub txtSuggestBid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSuggestBid.TextChanged
        If isClosed Then
            Exit Sub
        End If

        ' Both values must be above zero before recalculating, so partial input such as an empty
        ' or "0." ask leaves the old spread shown.
        If Val(NoCommas(txtSuggestedPrice.Text)) > 0 And Val(NoCommas(txtSuggestBid.Text)) > 0 Then
            VerifySuggested()
        End If
    End Sub

    Private Sub txtSuggestedPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSuggestedPrice.TextChanged
        If isClosed Then
            Exit Sub
        End If

        If Val(NoCommas(txtSuggestedPrice.Text)) > 0 And Val(NoCommas(txtSuggestBid.Text)) > 0 Then
            VerifySuggested()
        End If
    End Sub
    ''' <summary>
    ''' Lets only digits, one decimal point and backspace into the bid box; setting e.Handled
    ''' discards the key before it reaches the text.
    ''' </summary>
    Private Sub txtSuggestBid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSuggestBid.KeyPress
        If isClosed Then
            Exit Sub
        End If

        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Backspace (8) returns before any filtering, so deletion always works.
        If KeyAscii = 8 Then
            Exit Sub
        End If

        If Chr(KeyAscii) <> "." Then
            ' Under Option Compare Text these are text comparisons of single characters; anything
            ' sorting outside "0" to "9" is rejected. UCase has no effect on digits.
            If UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0" Then
                e.Handled = True
            End If
        End If

        ' A second "." is always rejected. If the existing text evaluates to 0, e.g. "." or "0.0",
        ' the box is reset to "0." and the caret moved to the end, so trailing zeros after the
        ' point are dropped.
        If InStr(1, txtSuggestBid.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            If Val(txtSuggestBid.Text) = 0 Then
                e.Handled = True
                txtSuggestBid.Text = "0."
                txtSuggestBid.Select(txtSuggestBid.Text.Length, 0)
            Else
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same digit and single-point filter as the bid box, applied to the ask box.
    ''' </summary>
    Private Sub txtSuggestedPrice_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSuggestedPrice.KeyPress
        If isClosed Then
            Exit Sub
        End If

        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 8 Then
            Exit Sub
        End If

        If Chr(KeyAscii) <> "." Then
            If UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0" Then
                e.Handled = True
            End If
        End If

        If InStr(1, txtSuggestedPrice.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            If Val(txtSuggestedPrice.Text) = 0 Then
                e.Handled = True
                txtSuggestedPrice.Text = "0."
                txtSuggestedPrice.Select(txtSuggestedPrice.Text.Length, 0)
            Else
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' A click strips commas and selects the whole value, so typing replaces it. It then switches
    ''' the input language, exactly as the Enter handlers do; all four copies must be changed
    ''' together.
    ''' </summary>
    Private Sub txtSuggestBid_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSuggestBid.MouseClick
        If isClosed Then
            Exit Sub
        End If

        If txtSuggestBid.Text.Length > 0 Then
            txtSuggestBid.Text = NoCommas(txtSuggestBid.Text)

            txtSuggestBid.SelectionStart = 0
            txtSuggestBid.SelectionLength = txtSuggestBid.Text.Length
        End If

        ' Forces left-to-right entry and turns the IME on before the layout search below.
        txtSuggestBid.RightToLeft = Windows.Forms.RightToLeft.No
        txtSuggestBid.ImeMode = Windows.Forms.ImeMode.On
        Dim LangArr As String() = New String() {"English", "US"}
        Dim langSel As Windows.Forms.InputLanguage
        Dim i As Integer
        Dim J As Integer
        Dim langStr As String
        Dim flgFound As Boolean = False

        'Loop for each language
        For J = 0 To LangArr.Length - 1
            langStr = LangArr(J)

            'Loop for each installed lang
            For i = 0 To System.Windows.Forms.InputLanguage.InstalledInputLanguages.Count - 1
                langSel = System.Windows.Forms.InputLanguage.InstalledInputLanguages(i)

                'If the user had a specified language installed
                If langSel.LayoutName.IndexOf(langStr) >= 0 Then
                    System.Windows.Forms.InputLanguage.CurrentInputLanguage = langSel
                    flgFound = True
                    Exit For 'Found a language stop searching
                End If
            Next

            'If the language has been found then stop searching.
            If flgFound = True Then
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs when the bid box gains focus, including by Tab, with the same comma stripping,
    ''' select-all and language switch as the click handler.
    ''' </summary>
    Private Sub txtSuggestBid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSuggestBid.Enter
        If isClosed Then
            Exit Sub
        End If

        If txtSuggestBid.Text.Length > 0 Then
            txtSuggestBid.Text = NoCommas(txtSuggestBid.Text)

            txtSuggestBid.SelectionStart = 0
            txtSuggestBid.SelectionLength = txtSuggestBid.Text.Length
        End If

        txtSuggestBid.RightToLeft = Windows.Forms.RightToLeft.No
        txtSuggestBid.ImeMode = Windows.Forms.ImeMode.On
        Dim LangArr As String() = New String() {"English", "US"}
        Dim langSel As Windows.Forms.InputLanguage
        Dim i As Integer
        Dim J As Integer
        Dim langStr As String
        Dim flgFound As Boolean = False

        'Loop for each language
        For J = 0 To LangArr.Length - 1
            langStr = LangArr(J)

            'Loop for each installed lang
            For i = 0 To System.Windows.Forms.InputLanguage.InstalledInputLanguages.Count - 1
                langSel = System.Windows.Forms.InputLanguage.InstalledInputLanguages(i)

                'If the user had a specified language installed
                If langSel.LayoutName.IndexOf(langStr) >= 0 Then
                    System.Windows.Forms.InputLanguage.CurrentInputLanguage = langSel
                    flgFound = True
                    Exit For 'Found a language stop searching
                End If
            Next

            'If the language has been found then stop searching.
            If flgFound = True Then
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Focus handler for the ask box, identical in effect to txtSuggestBid_Enter.
    ''' </summary>
    Private Sub txtSuggestedPrice_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSuggestedPrice.Enter
        If isClosed Then
            Exit Sub
        End If

        If txtSuggestedPrice.Text.Length > 0 Then
            txtSuggestedPrice.Text = NoCommas(txtSuggestedPrice.Text)

            txtSuggestedPrice.SelectionStart = 0
            txtSuggestedPrice.SelectionLength = txtSuggestedPrice.Text.Length
        End If

        txtSuggestedPrice.RightToLeft = Windows.Forms.RightToLeft.No
        txtSuggestedPrice.ImeMode = Windows.Forms.ImeMode.On
        Dim LangArr As String() = New String() {"English", "US"}
        Dim langSel As Windows.Forms.InputLanguage
        Dim i As Integer
        Dim J As Integer
        Dim langStr As String
        Dim flgFound As Boolean = False

        'Loop for each language
        For J = 0 To LangArr.Length - 1
            langStr = LangArr(J)

            'Loop for each installed lang
            For i = 0 To System.Windows.Forms.InputLanguage.InstalledInputLanguages.Count - 1
                langSel = System.Windows.Forms.InputLanguage.InstalledInputLanguages(i)

                'If the user had a specified language installed
                If langSel.LayoutName.IndexOf(langStr) >= 0 Then
                    System.Windows.Forms.InputLanguage.CurrentInputLanguage = langSel
                    flgFound = True
                    Exit For 'Found a language stop searching
                End If
            Next

            'If the language has been found then stop searching.
            If flgFound = True Then
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Click handler for the ask box, identical in effect to txtSuggestBid_MouseClick.
    ''' </summary>
    Private Sub txtSuggestedPrice_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSuggestedPrice.MouseClick
        If isClosed Then
            Exit Sub
        End If

        If txtSuggestedPrice.Text.Length > 0 Then
            txtSuggestedPrice.Text = NoCommas(txtSuggestedPrice.Text)

            txtSuggestedPrice.SelectionStart = 0
            txtSuggestedPrice.SelectionLength = txtSuggestedPrice.Text.Length
        End If

        txtSuggestedPrice.RightToLeft = Windows.Forms.RightToLeft.No
        txtSuggestedPrice.ImeMode = Windows.Forms.ImeMode.On
        Dim LangArr As String() = New String() {"English", "US"}
        Dim langSel As Windows.Forms.InputLanguage
        Dim i As Integer
        Dim J As Integer
        Dim langStr As String
        Dim flgFound As Boolean = False

        'Loop for each language
        For J = 0 To LangArr.Length - 1
            langStr = LangArr(J)

            'Loop for each installed lang
            For i = 0 To System.Windows.Forms.InputLanguage.InstalledInputLanguages.Count - 1
                langSel = System.Windows.Forms.InputLanguage.InstalledInputLanguages(i)

                'If the user had a specified language installed
                If langSel.LayoutName.IndexOf(langStr) >= 0 Then
                    System.Windows.Forms.InputLanguage.CurrentInputLanguage = langSel
                    flgFound = True
                    Exit For 'Found a language stop searching
                End If
            Next

            'If the language has been found then stop searching.
            If flgFound = True Then
                Exit For
            End If
        Next
    End Sub
    Private Sub BtnCancelOrders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelOrders.Click
        ' The dialog offers only Yes and No, so any answer other than No goes on to send the
        ' request.
        Dim answer As DialogResult = MessageBox.Show(Me, "Are you sure you want to cancel ALL orders ? ", "CybenixTrader", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

        If answer = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' ParentAlgoID is placed into the query string as the orderId, with mode set to cancel.
        Dim URL As String = Master.ServerPath.ToString() + "/api/ChangeOrderStatusAPI.php?orderId=" + ParentAlgoID + "&mode=cancel"

        Dim result As String = GetSKPage(URL, False, "", 0, "", "", "", 10000, False, False)

        ' The server's reply text is shown to the user as-is; a Nothing result is reported as a
        ' generic retry message.
        If result IsNot Nothing Then
            MsgBox(result)
        Else
            MsgBox("Something went wrong please try again!")
        End If
    End Sub
    ''' <summary>
    ''' Applies the digit and single-point filter to the active cell of the bid grid; a zero-valued
    ''' cell getting a second point is reset to "0." through SetValue.
    ''' </summary>
    Private Sub iGridBid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles iGridBid.KeyPress
        If isClosed Then
            Exit Sub
        End If

        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 8 Then
            Exit Sub
        End If

        If Chr(KeyAscii) <> "." Then
            If UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0" Then
                e.Handled = True
            End If
        End If

        If InStr(1, iGridBid.ActiveCell.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            If Val(iGridBid.ActiveCell.Text) = 0 Then
                e.Handled = True
                iGridBid.ActiveCell.SetValue("0.", False, True)
            Else
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same filter for the active cell of the ask grid.
    ''' </summary>
    Private Sub iGridAsk_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles iGridAsk.KeyPress
        If isClosed Then
            Exit Sub
        End If

        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 8 Then
            Exit Sub
        End If

        If Chr(KeyAscii) <> "." Then
            If UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0" Then
                e.Handled = True
            End If
        End If

        If InStr(1, iGridAsk.ActiveCell.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            If Val(iGridAsk.ActiveCell.Text) = 0 Then
                e.Handled = True
                iGridAsk.ActiveCell.SetValue("0.", False, True)
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Provides custom navigation in the bid grid, which is treated as five rows indexed 0 to 4,
    ''' wrapping from the last row to the first and back. Each handled branch sets e.Handled so the
    ''' grid's own key handling does not also move the cell.
    ''' </summary>
    Private Sub iGridBid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles iGridBid.KeyDown
        If isClosed Then
            Exit Sub
        End If

        Try

            If e.KeyCode = Keys.Tab Then
                ' Tab from Price goes to Volume in the same row.
                If iGridBid.ActiveCell.Column.Key = "Price" Then
                    iGridBid.ActiveCell = (iGridBid.Rows(iGridBid.ActiveCell.Row.Index).Cells("Volume"))

                    ' Entering edit mode straight away lets the user type into the newly activated
                    ' cell without clicking it.
                    iGridBid.PerformAction(UltraGridAction.EnterEditMode, False, False)
                ElseIf iGridBid.ActiveCell.Column.Key = "Volume" Then
                    ' Tab from Volume goes back to Price if that row's price is empty or 0.
                    ' Otherwise it goes to the next row's Price, and row 4 wraps to row 0.
                    If Val(NoCommas((iGridBid.Rows(iGridBid.ActiveCell.Row.Index).Cells("Price").Value).ToString())) = 0 Then
                        iGridBid.ActiveCell = (iGridBid.Rows(iGridBid.ActiveCell.Row.Index).Cells("Price"))
                        iGridBid.PerformAction(UltraGridAction.EnterEditMode, False, False)
                    ElseIf Val(NoCommas((iGridBid.Rows(iGridBid.ActiveCell.Row.Index).Cells("Price").Value).ToString())) > 0 And iGridBid.ActiveCell.Row.Index < 4 Then
                        iGridBid.ActiveCell = (iGridBid.Rows(iGridBid.ActiveCell.Row.Index + 1).Cells("Price"))
                        iGridBid.PerformAction(UltraGridAction.EnterEditMode, False, False)
                    ElseIf Val(NoCommas((iGridBid.Rows(iGridBid.ActiveCell.Row.Index).Cells("Price").Value).ToString())) > 0 And iGridBid.ActiveCell.Row.Index = 4 Then
                        iGridBid.ActiveCell = (iGridBid.Rows(0).Cells("Price"))
                        iGridBid.PerformAction(UltraGridAction.EnterEditMode, False, False)
                    End If
                ElseIf iGridBid.ActiveCell.Column.Key = "NewVolume" Then
                    iGridBid.ActiveCell = (iGridBid.Rows(iGridBid.ActiveCell.Row.Index).Cells("NewPrice"))
                    iGridBid.PerformAction(UltraGridAction.EnterEditMode, False, False)
                ElseIf iGridBid.ActiveCell.Column.Key = "NewPrice" Then
                    iGridBid.ActiveCell = (iGridBid.Rows(iGridBid.ActiveCell.Row.Index).Cells("NewVolume"))
                    iGridBid.PerformAction(UltraGridAction.EnterEditMode, False, False)
                End If
                e.Handled = True
            ElseIf e.KeyCode = Keys.Up Then
                ' Up from row 0 wraps to row 4, keeping the same column.
                If iGridBid.ActiveCell.Row.Index <= 0 Then
                    iGridBid.ActiveCell = (iGridBid.Rows(4).Cells(iGridBid.ActiveCell.Column.Key))
                    iGridBid.PerformAction(UltraGridAction.EnterEditMode, False, False)
                ElseIf iGridBid.ActiveCell.Row.Index > 0 Then
                    iGridBid.ActiveCell = (iGridBid.Rows(iGridBid.ActiveCell.Row.Index - 1).Cells(iGridBid.ActiveCell.Column.Key))
                    iGridBid.PerformAction(UltraGridAction.EnterEditMode, False, False)
                End If
                e.Handled = True
            ElseIf e.KeyCode = Keys.Down Then
                ' Down from row 4 wraps to row 0, keeping the same column.
                If iGridBid.ActiveCell.Row.Index >= 4 Then
                    iGridBid.ActiveCell = iGridBid.Rows(0).Cells(iGridBid.ActiveCell.Column.Key)
                    iGridBid.PerformAction(UltraGridAction.EnterEditMode, False, False)
                ElseIf iGridBid.ActiveCell.Row.Index < 4 Then
                    iGridBid.ActiveCell = (iGridBid.Rows(iGridBid.ActiveCell.Row.Index + 1).Cells(iGridBid.ActiveCell.Column.Key))
                    iGridBid.PerformAction(UltraGridAction.EnterEditMode, False, False)
                End If
                e.Handled = True
            ElseIf e.KeyCode = Keys.Right And My.Computer.Keyboard.CtrlKeyDown Then
                If iGridBid.ActiveCell.Column.Key = "Price" Then
                    iGridAsk.ActiveCell = (iGridAsk.Rows(iGridBid.ActiveCell.Row.Index).Cells(iGridBid.ActiveCell.Column.Key))
                    iGridAsk.PerformAction(UltraGridAction.EnterEditMode, False, False)
                ElseIf iGridBid.ActiveCell.Column.Key = "Volume" Then
                    iGridBid.ActiveCell = (iGridBid.Rows(iGridBid.ActiveCell.Row.Index).Cells("Price"))
                    iGridBid.PerformAction(UltraGridAction.EnterEditMode, False, False)
                End If
                e.Handled = True
            ElseIf e.KeyCode = Keys.Left And My.Computer.Keyboard.CtrlKeyDown Then
                If iGridBid.ActiveCell.Column.Key = "Price" Then
                    iGridBid.ActiveCell = (iGridBid.Rows(iGridBid.ActiveCell.Row.Index).Cells("Volume"))
                    iGridBid.PerformAction(UltraGridAction.EnterEditMode, False, False)
                End If
                e.Handled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region
End Class
End Namespace
