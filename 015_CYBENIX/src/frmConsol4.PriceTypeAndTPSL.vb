' Implements the price-helper popup, the take-profit/stop-loss popup and assorted keyboard, menu
' and link handlers of the order form. In the price popup, the combo's index picks a reference
' price from the first watchlist row into selectedPrice, and DoCalcForPrice applies the percentage
' in txtVarince to give txtLastPrice; Enter or Button2 then copies that into txtPrice. The TP/SL
' popup is coordinated through the IsTPSLSet and isModifying flags: OK or Cancel sets IsTPSLSet
' before closing, and the Closed handler resets the fields whenever it is False. Other handlers
' copy a NIN number, switch buy/sell mode and recalculate, and release per-user state when the
' form closes.
Option Compare Text
Option Explicit On
Imports RemotingEvents.Client
Imports Cybenix.WinPrintHelper
Imports System.Windows.Forms.DataVisualization.Charting
Imports Telerik.WinControls
Imports log4net
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Cybenix.Common.Enums
Imports Cybenix.Common.Interfaces
Imports Cybenix.BL.Extentions
Imports Cybenix.Common
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports Cybenix.Core

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

#Region "Private Attributes"
#End Region

    ''' <summary>
    ''' The index maps 0 open, 1 high, 2 low, 3 pclose, 4 cprice, 5 avgprice; any other index, such
    ''' as -1 with nothing selected, yields 0, which makes DoCalcForPrice return without touching
    ''' txtLastPrice. Nothing happens while the price popup is hidden or the watchlist table is
    ''' empty.
    ''' </summary>
    Private Sub cbopricetype_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbopricetype.SelectedIndexChanged


        If UltraPopupControlContainer1.IsDisplayed = True Then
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

            ' DoCalcForPrice re-reads the price through DoPickPriceType2, so the value set just
            ' above is picked again from the same row before use.
            DoCalcForPrice()

        End If

    End Sub
    Sub DoPickPriceType()
        If UltraPopupControlContainer1.IsDisplayed = True Then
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
    ''' Same selection as DoPickPriceType, but it does not call DoCalcForPrice, which is what lets
    ''' DoCalcForPrice call it first without recursing.
    ''' </summary>
    Sub DoPickPriceType2()
        If UltraPopupControlContainer1.IsDisplayed = True Then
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
        End If
    End Sub

    ''' <summary>
    ''' Each call recomputes txtLastPrice from the current combo index and variance text, and it
    ''' runs on every variance keystroke through TextChanged. When the popup is hidden,
    ''' DoPickPriceType2 leaves selectedPrice as it was, and that earlier value is used.
    ''' </summary>
    Public Sub DoCalcForPrice()

        DoPickPriceType2()
        Dim v As Integer
        ' v is an Integer, so a fractional percentage is rounded on assignment: typing "3.7" gives
        ' 4. Abs makes a typed minus sign irrelevant; direction comes only from BuySell.
        v = Val(txtVarince.Text)
        v = Math.Abs(v)

        If Val(selectedPrice) = 0 Then Exit Sub
        ' Any BuySell other than "1" adds the percentage and "1" subtracts it: with selectedPrice
        ' 20 and v 5, 5/100*20 = 1, giving "21.00" or "19.00". The format keeps at least two and
        ' up to five decimals, with thousands separators.
        If BuySell <> "1" Then
            txtLastPrice.Text = Format((v / 100 * CDbl(selectedPrice)) + CDbl(selectedPrice), "###,###,##0.00###")
        Else
            txtLastPrice.Text = Format(CDbl(selectedPrice) - (v / 100 * CDbl(selectedPrice)), "###,###,##0.00###")
        End If
        ' Focus goes back to the variance box so typing can continue after a combo change.
        txtVarince.Focus()
    End Sub

    ''' <summary>
    ''' Key codes are ASCII: 27 Escape, 8 Backspace, 13 Enter. Escape closes the popup and refocuses
    ''' txtPrice, but the handler carries on to the checks below.
    ''' </summary>
    Private Sub txtVarince_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtVarince.KeyPress
        Dim rr As Integer
        rr = Asc(e.KeyChar)
        If rr = 27 Then
            UltraPopupControlContainer1.Close()
            txtPrice.Focus()
        End If
        If rr = 8 Then Exit Sub


        If rr = 13 Then
            ' Enter accepts the computed price exactly as Button2 does.
            Button2_Click(Nothing, Nothing)
        Else
            ' Only digits and the decimal point pass. Other characters are swallowed, apart from
            ' backspace, which returns above.
            If UCase(Chr(rr)) > "9" Or UCase(Chr(rr)) < "0" Then

                If e.KeyChar = "."c Then Exit Sub

                e.Handled = True
            End If
        End If

    End Sub

    Private Sub txtVarince_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtVarince.TextChanged
        DoCalcForPrice()
    End Sub

    ''' <summary>
    ''' Copies the formatted txtLastPrice, commas included, into txtPrice. When DoCalcForPrice
    ''' returned early because the price was 0, this is whatever txtLastPrice held before.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        txtPrice.Text = txtLastPrice.Text
        UltraPopupControlContainer1.Close()
        txtPrice.Focus()
    End Sub

    Private Sub Button3_Click_1(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        UltraPopupControlContainer1.Close()
        txtPrice.Focus()
    End Sub

    ''' <summary>
    ''' Places the time popup 5 pixels below lblTime in screen coordinates. The early exit keeps a
    ''' second click from reopening a popup already shown.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTime.LinkClicked
        If UltraPopupControlContainer2.IsDisplayed = True Then Exit Sub
        Dim p As New Point(lblTime.Location)
        p = lblTime.FindForm.PointToScreen(p)
        p.Y = p.Y + lblTime.Height + 5
        UltraPopupControlContainer2.Show(Me, p)
    End Sub

    Private Sub lnkPrintOrderDetails_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrintOrderDetails.LinkClicked
        Try

            Dim ff As New FrmOutofMDI
            ' BroadCastBackRequest runs before OrderNumToPrint is checked; the page opens only if
            ' that string is non-Nothing and has a non-zero length.
            BroadCastBackRequest()

            If Not IsNothing(OrderNumToPrint) Then
                If OrderNumToPrint.Length Then
                    ' Builds the request from ServerPath with an empty customerId and
                    ' OrderNumToPrint as the orderIds value. Any exception in this handler is
                    ' discarded without a message.
                    openWebPage(ServerPath.ToString & "/brokers/order_instruction_pdf.php?customerId=&orderIds=" & OrderNumToPrint & "&printExecution=off&associatedBroker=-1", "Order Details")
                End If

            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The label shows the time and its suffix, while Tag keeps only the time plus seconds: str
    ''' "10:30" with ext "AM" gives text "10:30 AM" and tag "10:30:00".
    ''' </summary>
    Private Sub TimeControl1_TimeReady(ByVal str As String, ByVal ext As String) Handles TimeControl1.TimeReady
        lblTime.Text = str + " " + ext
        lblTime.Tag = str + ":00"
        UltraPopupControlContainer2.Close()
    End Sub

    Private Sub cbopricetype_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cbopricetype.KeyPress

    End Sub

    Private Sub cbopricetype_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cbopricetype.KeyDown
        If e.KeyValue = 27 Then UltraPopupControlContainer1.Close()
    End Sub

    Private Sub UczPositions1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Igroup2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Mdp1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Mdp1.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub SuperMDP1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SuperMDP1.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub SuperMDP2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SuperMDP2.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub UltraTabControl1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles UltraTabControl1.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' The cached id is removed only when it still maps to this window's handle, so an entry now
    ''' owned by another window for the same user stays. The positions control and the IgroupConsol2
    ''' timer are then shut down.
    ''' </summary>
    Private Sub frmConsol4_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not String.IsNullOrWhiteSpace(oldUserId) Then
            If MyCachedIDs.ContainsKey(oldUserId) AndAlso MyCachedIDs(oldUserId) = Me.Handle Then MyCachedIDs.Remove(oldUserId)
        End If

        UczPositions1.Disposed_UCZPositions()
        IgroupConsol2.StopTimerObject()
    End Sub

    Private Sub cboDays_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDays.ValueChanged
        Dim p As String = cboDays.Value.ToString()
    End Sub
    ''' <summary>
    ''' Outside modification, TP/SL needs a positive price unless market is checked. Commas are
    ''' stripped first because Val stops at the first non-numeric character: "1,250.50" would read
    ''' as 1, and after Replace it reads as 1250.5.
    ''' </summary>
    Private Sub chkTPSL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTPSL.Click
        If Not isModifying Then
            If (Val(txtPrice.Text.ToString().Replace(",", "")) <= 0) And Not chkMarketValue.Checked Then
                MessageBox.Show(Me, "You must set the price first.", "CybenixTrader", MessageBoxButtons.OK)
                chkTPSL.Checked = False
                lblTPSLDetails.Visible = False
                lblTPSLDetails.Text = ""
                txtPrice.Focus()
            Else
                If chkTPSL.Checked Then
                    ShowTPSLContainer()
                Else
                    ' Unchecking discards the TP/SL state and all four entry boxes, so rechecking
                    ' starts empty.
                    IsTPSLSet = False
                    lblTPSLDetails.Visible = False
                    lblTPSLDetails.Text = ""
                    txtTPValue.Text = ""
                    txtSLValue.Text = ""
                    txtTPLimit.Text = ""
                    txtSLLimit.Text = ""
                End If
            End If
        Else
            ' While modifying, the popup always reopens and the box is forced back on, so TP/SL
            ' cannot be switched off from here.
            ShowTPSLContainer()
            chkTPSL.Checked = True
        End If

    End Sub
    Private Sub btnTPSLOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTPSLOK.Click
        If IsClosed Then Exit Sub
        Dim price As Double = Val(txtPrice.Text.ToString().Replace(",", ""))
        Dim tp As Double = Val(txtTPValue.Text.ToString().Replace(",", ""))
        Dim sl As Double = Val(txtSLValue.Text.ToString().Replace(",", ""))
        Dim isErrors As Boolean = False
        Dim msg As String = ""
        ' Only "both empty or zero" is rejected. TP "12.5" with SL "" passes, and neither value is
        ' compared with the order price.
        If sl = 0 And tp = 0 Then
            isErrors = True
            msg = msg & vbNewLine & " - You must fill either SL or TP to use this option. "
        End If
        If isErrors Then
            Dim sMsg As String = "Please enter a valid StopLoss or TakeProfit price." & vbNewLine & vbNewLine & msg
            MessageBox.Show(Me, sMsg, "Zagtrader", MessageBoxButtons.OK)
            IsTPSLSet = False
            ' ShowTPSLContainer returns at once if the popup is still displayed, so this reopens
            ' it only when the message box closed it.
            ShowTPSLContainer()
        Else
            ' IsTPSLSet must be True before the popup closes; the Closed handler reads it and
            ' would otherwise wipe what was just accepted.
            IsTPSLSet = True
            lblTPSLDetails.Text = "TP: " & txtTPValue.Text & vbNewLine & "SL: " & txtSLValue.Text
            chkTPSL.Checked = True
            lblTPSLDetails.Visible = True
            UltraPopupControlContainer3.Close()
        End If
    End Sub
    Private Sub BtnTPSLCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTPSLCancel.Click
        ' Clearing the flag before Close makes the Closed handler also uncheck chkTPSL when not
        ' modifying.
        IsTPSLSet = False
        UltraPopupControlContainer3.Close()
        lblTPSLDetails.Visible = False
        lblTPSLDetails.Text = ""
        txtTPValue.Text = ""
        txtSLValue.Text = ""
        txtTPLimit.Text = ""
        txtSLLimit.Text = ""
        txtPrice.Focus()
    End Sub

    ''' <summary>
    ''' Runs on every close of the TP/SL popup. Unless OK succeeded first or the order is being
    ''' modified, the box is unchecked and all entries are cleared.
    ''' </summary>
    Private Sub UltraPopupControlContainer3_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraPopupControlContainer3.Closed
        If Not isModifying Then
            If Not IsTPSLSet Then
                chkTPSL.Checked = False
                lblTPSLDetails.Visible = False
                lblTPSLDetails.Text = ""
                txtTPValue.Text = ""
                txtSLValue.Text = ""
                txtTPLimit.Text = ""
                txtSLLimit.Text = ""
            End If
        End If
    End Sub

    Private Sub txtSLValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSLValue.Enter
        If IsClosed Then Exit Sub

        ' Selecting existing text lets a new value overwrite it; the box is forced left-to-right
        ' for numeric entry.
        If txtSLValue.Text.Length > 0 Then txtSLValue.SelectAll()
        txtSLValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtSLValue.ImeMode = System.Windows.Forms.ImeMode.On


        ' Preferences are tried in order, so any layout whose name contains "English" wins over
        ' one containing "US", whatever the install order. The match is case-sensitive, and if
        ' neither is found the input language stays as it is.
        Dim layoutsPreferenceList As String() = {"English", "US"}
        Dim languageIsSet As Boolean = False
        For i As Integer = 0 To layoutsPreferenceList.Length - 1
            For Each log1 As InputLanguage In InputLanguage.InstalledInputLanguages
                If log1.LayoutName.IndexOf(layoutsPreferenceList(i)) >= 0 Then
                    InputLanguage.CurrentInputLanguage = log1
                    languageIsSet = True
                    Exit For
                End If
            Next log1
            ' Exit For leaves only the inner loop, so this exit stops the search once a layout is
            ' set.
            If languageIsSet Then Exit Sub
        Next i
    End Sub

    Private Sub txtTPValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTPValue.Enter
        If IsClosed Then Exit Sub

        If txtTPValue.Text.Length > 0 Then txtTPValue.SelectAll()
        txtTPValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtTPValue.ImeMode = System.Windows.Forms.ImeMode.On


        ' Same keyboard-layout preference as the SL box: "English" first, then "US".
        Dim layoutsPreferenceList As String() = {"English", "US"}
        Dim languageIsSet As Boolean = False
        For i As Integer = 0 To layoutsPreferenceList.Length - 1
            For Each log1 As InputLanguage In InputLanguage.InstalledInputLanguages
                If log1.LayoutName.IndexOf(layoutsPreferenceList(i)) >= 0 Then
                    InputLanguage.CurrentInputLanguage = log1
                    languageIsSet = True
                    Exit For
                End If
            Next log1
            If languageIsSet Then Exit Sub
        Next i
    End Sub

    ''' <summary>
    ''' Escape cancels and Enter confirms the whole TP/SL popup from inside the box; errors from
    ''' either path are ignored.
    ''' </summary>
    Private Sub txtSLValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSLValue.KeyDown
        If IsClosed Then Exit Sub
        Try
            If e.KeyCode = System.Windows.Forms.Keys.Escape Then
                BtnTPSLCancel_Click(Nothing, Nothing)
            ElseIf e.KeyCode = System.Windows.Forms.Keys.Enter Then
                btnTPSLOK_Click(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same Escape/Enter mapping as the SL box.
    ''' </summary>
    Private Sub txtTPValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTPValue.KeyDown
        If IsClosed Then Exit Sub
        Try
            If e.KeyCode = System.Windows.Forms.Keys.Escape Then
                BtnTPSLCancel_Click(Nothing, Nothing)
            ElseIf e.KeyCode = System.Windows.Forms.Keys.Enter Then
                btnTPSLOK_Click(Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtSLValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSLValue.KeyPress
        If IsClosed Then Exit Sub
        Dim ll As Integer

        ll = Asc(e.KeyChar)
        If ll = 8 Then Exit Sub
        ' Only digits, "." and Backspace reach the box. Setting Handled drops the keystroke
        ' without changing the text.
        If Chr(ll) <> "." And (UCase(Chr(ll)) > "9" Or UCase(Chr(ll)) < "0") Then e.Handled = True

        ' A second "." is blocked. If the current text reads as 0, for example "." or "0.0", the
        ' text is reset to "0." with the caret at the end: typing "." into "." gives "0.", while
        ' "0.5" simply ignores it.
        If InStr(1, txtSLValue.Text, ".", Microsoft.VisualBasic.CompareMethod.Text) > 0 And Chr(ll) = "." Then
            If Val(txtSLValue.Text) <> 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtSLValue.Text = "0."
                txtSLValue.Select(txtSLValue.Text.Length, 0)
            End If

        End If
    End Sub

    Private Sub txtSLValue_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSLValue.Leave
    End Sub


    Private Sub txtTPValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTPValue.KeyPress

        If IsClosed Then Exit Sub
        Dim ll As Integer

        ll = Asc(e.KeyChar)
        If ll = 8 Then Exit Sub
        ' Same character filter as the SL box.
        If Chr(ll) <> "." And (UCase(Chr(ll)) > "9" Or UCase(Chr(ll)) < "0") Then e.Handled = True

        ' Same second-decimal-point handling as the SL box: a zero-valued text becomes "0.",
        ' otherwise the key is dropped.
        If InStr(1, txtTPValue.Text, ".", Microsoft.VisualBasic.CompareMethod.Text) > 0 And Chr(ll) = "." Then
            If Val(txtTPValue.Text) <> 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtTPValue.Text = "0."
                txtTPValue.Select(txtTPValue.Text.Length, 0)
            End If

        End If

    End Sub
    Private Sub lblTPSLDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTPSLDetails.Click
        ShowTPSLContainer()
    End Sub
    ''' <summary>
    ''' Opens the TP/SL popup 5 pixels below chkTPSL and focuses TP. The guard makes repeated calls
    ''' from the label, the check box or a failed OK harmless.
    ''' </summary>
    Private Sub ShowTPSLContainer()
        If UltraPopupControlContainer3.IsDisplayed = True Then Exit Sub
        Dim p As New Point(chkTPSL.Location.X, chkTPSL.Location.Y)
        p = chkTPSL.FindForm().PointToScreen(p)
        p.Y = p.Y + chkTPSL.Height + 5
        UltraPopupControlContainer3.Show(Me, p)
        txtTPValue.Focus()
    End Sub
    Private Sub txtNINID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNINID.ValueChanged
    End Sub

    Private Sub txtNINID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNINID.KeyPress
        Try
            ' A Tab character is passed to txtNINID_KeyUp as a Tab KeyEventArgs, and any exception
            ' it raises is ignored.
            If e.KeyChar = vbTab Then
                Dim e2 As New System.Windows.Forms.KeyEventArgs(System.Windows.Forms.Keys.Tab)
                txtNINID_KeyUp(txtNINID, e2)
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub txtNINID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNINID.Enter
        If IsClosed Then Exit Sub
        If txtNINID.Text.Length > 0 Then txtNINID.SelectAll()
        ' Clearing AcceptButton stops Enter in this box from clicking the form's default button.
        Me.AcceptButton = Nothing
    End Sub

    ''' <summary>
    ''' Repeats the Enter logic, so focus gained by any route selects the text and clears
    ''' AcceptButton.
    ''' </summary>
    Private Sub txtNINID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNINID.GotFocus


        If IsClosed Then Exit Sub
        If txtNINID.Text.Length > 0 Then txtNINID.SelectAll()
        Me.AcceptButton = Nothing
    End Sub

    Private Sub mItemCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mItemCopy.Click
        If Not IsNothing(NinGrid_Selected_Row) Then
            ' Copies the NinNumber cell of the row last chosen in UltraNins; nothing happens if no
            ' row is held.
            Clipboard.SetText(NinGrid_Selected_Row.Cells("NinNumber").Value.ToString)
        End If
    End Sub

    Private Sub UltraNins_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UltraNins.MouseClick
        Try
            If (UltraNins.Rows.Count = 0) Then Exit Sub

            ' The held row is cleared first. If the click is not on a cell, target is Nothing, the
            ' lines below throw, and the empty Catch leaves no row selected.
            NinGrid_Selected_Row = Nothing
            Dim p As Point = New Point(e.X, e.Y)

            Dim currentUIElement As UIElement = sender.DisplayLayout.UIElement.ElementFromPoint(p)
            Dim button As Infragistics.Win.UltraWinEditors.EditorButton = DirectCast(currentUIElement.GetContext(GetType(Infragistics.Win.UltraWinEditors.EditorButton)), Infragistics.Win.UltraWinEditors.EditorButton)

            Dim t4 As UIElement = sender.DisplayLayout.UIElement.ElementFromPoint(p)
            Dim target As UltraGridCell = t4.GetContext(GetType(UltraGridCell))

            ' Each click toggles the row's selection, yet the row is always stored and activated
            ' for the copy menu.
            target.Row.Selected = Not (target.Row.Selected)
            NinGrid_Selected_Row = target.Row
            NinGrid_Selected_Row.Activated = True

            If Not IsNothing(NinGrid_Selected_Row) Then
                ' The tooltip appears at the cursor only on the "user" tab.
                If UltraTabControl1.ActiveTab.Key = "user" Then
                    UltraToolTipManager1.ShowToolTip(PicJust4CursorLocation, Windows.Forms.Cursor.Position)
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

#Region "Buy / Sell mode switching"

    Private Sub txtNINID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtNINID.MouseDown
        If IsClosed Then Exit Sub
        ' Selects the whole entry on mouse down as well, in addition to the focus handlers.
        If txtNINID.Text.Length > 0 Then txtNINID.SelectAll()
    End Sub

    Private Sub MnuSwitchToBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSwitchToBuy.Click
        If IsClosed Then Exit Sub
        If isModifying = True Then Exit Sub
        ' Mode changes are blocked while modifying, and setBuyMode runs only when BuySell is not
        ' already 1. Value and commission are recalculated either way, with DoingComme reset
        ' before calcCom.
        If Val(Me.BuySell) <> 1 Then setBuyMode()
        CalculateValue()
        Me.DoingComme = False
        calcCom()
    End Sub

    Private Sub MnuSwitchToSell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuSwitchToSell.Click
        If IsClosed Then Exit Sub
        If isModifying = True Then Exit Sub
        ' Mirror of the buy switch: setSellMode runs only when BuySell is 1, then the same
        ' recalculation follows.
        If Val(Me.BuySell) = 1 Then setSellMode()
        CalculateValue()
        Me.DoingComme = False
        calcCom()
    End Sub
#End Region

    Private Sub MnuForceRefreshCustomerOrders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuForceRefreshCustomerOrders.Click
        ForceRefreshCustomerOrders()
    End Sub

    ''' <summary>
    ''' Does nothing if the form is closed or there is no master API connection; otherwise it asks
    ''' the connection to refresh orders for the name in txtUName, even if that is empty.
    ''' </summary>
    Private Sub ForceRefreshCustomerOrders()
        If IsClosed Then Exit Sub
        If objMasterAPIConnection Is Nothing Then Exit Sub
        Dim userName As String = txtUName.Text
        objMasterAPIConnection.ForceRefreshOrdersOfCustomer(userName)
    End Sub

    Private Sub PicUserComments_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicUserComments.MouseEnter
        ' The comments tooltip shows at the cursor on hover and is hidden again by MouseLeave.
        UltraToolTipManager1.ShowToolTip(PicUserComments, Windows.Forms.Cursor.Position)

    End Sub

    Private Sub PicUserComments_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicUserComments.MouseLeave
        UltraToolTipManager1.HideToolTip()

    End Sub

End Class
End Namespace
