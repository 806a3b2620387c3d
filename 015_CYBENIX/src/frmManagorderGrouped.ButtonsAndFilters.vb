' Drives the grouped orders window's action buttons and its filter controls. Modify, cancel-all
' and PDF each walk IgroupMaster.iGridgrouped and take the rows whose first cell is checked and
' that are not filtered out. Modify and cancel-all then clear the header check box. Every filter
' control first stores its value in a form-level flag (M*, NeedSp*, FirstDate, EndDate) and then
' calls doFilter, which reads those flags, so the flag must be set before that call. The market
' box also narrows the cbSymbols list through ColFilter before filtering the orders. Option
' Compare Text makes every string = and <> in the file case-insensitive, so "buy" matches "Buy"
' and "all symbols" matches "All Symbols".
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Documents.Excel


Namespace CYBENIX
Partial Public Class frmManagorderGrouped
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Opens the ModifySelected window for the checked orders, but only when they all share one
  ''' symbol and one direction. The first checked row sets the reference values and each later row
  ''' is compared with it. For example, rows AAPL Buy then AAPL Sell fail on the second row, so a
  ''' message is shown and no window opens.
  ''' </summary>
  Private Sub btnModifySelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifySelected.Click
    ' Val reads only the leading numeric part of WebVersion, so a version that does not start with
    ' digits counts as 0 and is stopped here with the version message.
    If Val(WebVersion) < 307 Then
      ShowWebVersionMsg()
      Exit Sub
    End If


    Dim slctdordes As New List(Of OrderToModify)
    Dim modifylist As ModifySelected
    Dim SelectedSymbol As String = ""
    Dim SelectedMarket As String = ""
    Dim selSymbolTid As String = ""

    Dim SelectedDirection As String = ""
    Dim SameSymbol As Boolean = True
    Dim SameDirection As Boolean = True

    Dim ErrorMsg As String = ""

    Dim PricesList As New List(Of String)
    Dim UsersList As New List(Of String)


    Dim counter As Integer = 0
    Try
      ' "ALL" is added first, so both choice lists start with it and are followed by the distinct
      ' values in the order they first appear.
      PricesList.Add("ALL")
      UsersList.Add("ALL")
      For ib = 0 To IgroupMaster.iGridgrouped.Rows.Count - 1
        ' A row counts only when its check cell is visible, that cell is True and the row is not
        ' filtered out. A checked row hidden by the current filters is ignored. The And operator
        ' evaluates all three tests.
        If Not IgroupMaster.iGridgrouped.Rows(ib).Cells(0).Hidden = True And IgroupMaster.iGridgrouped.Rows(ib).Cells(0).Value = True And Not IgroupMaster.iGridgrouped.Rows(ib).IsFilteredOut = True Then

          ' Only rows after the first are compared. The first selected row (counter = 0) takes the
          ' Else branch and records the symbol, market, ticker id and direction used for the rest.
          If counter > 0 Then
            If SelectedSymbol <> IgroupMaster.iGridgrouped.Rows(ib).Cells("Symbol").Value Then
              SameSymbol = False

              ErrorMsg &= "All orders must be of the same symbol." & ControlChars.NewLine
            End If
            If SelectedDirection <> IgroupMaster.iGridgrouped.Rows(ib).Cells("Type").Value Then
              SameDirection = False

              ErrorMsg &= "All orders must have the same direction (either Buy Or Sell)." & ControlChars.NewLine

            End If

            ' One row can fail both tests, and then both messages appear in the same box. The
            ' whole selection is then abandoned; the resets below only touch local variables
            ' before Exit Sub.
            If Not SameSymbol Or Not SameDirection Then
              MessageBox.Show("Please pay attention to the following: " & ControlChars.NewLine & ControlChars.NewLine & ErrorMsg, "Wrong Selection", MessageBoxButtons.OK, MessageBoxIcon.None)

              slctdordes.Clear()

              SelectedSymbol = ""
              SelectedDirection = ""
              SameSymbol = True
              SameDirection = True
              ErrorMsg = ""
              Exit Sub
            End If

          Else

            SelectedSymbol = IgroupMaster.iGridgrouped.Rows(ib).Cells("Symbol").Value.ToString
            ' The ticker id is looked up once, from the first row's symbol and MKT cell, and is
            ' handed to the modify window as MyTid.
            selSymbolTid = GetTickerID(IgroupMaster.iGridgrouped.Rows(ib).Cells("Symbol").Value, "0", IgroupMaster.iGridgrouped.Rows(ib).Cells("MKT").Value)
            SelectedMarket = IgroupMaster.iGridgrouped.Rows(ib).Cells("MKT").Value.ToString

            SelectedDirection = IgroupMaster.iGridgrouped.Rows(ib).Cells("Type").Value.ToString

          End If
          ' Every selected row, the first included, becomes an OrderToModify, so the window lists
          ' all of them in grid order.
          Dim o As New OrderToModify
          o.OrderId = IgroupMaster.iGridgrouped.Rows(ib).Cells("orderId").Value
          o.UserId = IgroupMaster.iGridgrouped.Rows(ib).Cells("inv#").Value
          o.Quantity = IgroupMaster.iGridgrouped.Rows(ib).Cells("qty").Value

          o.Price = IgroupMaster.iGridgrouped.Rows(ib).Cells("price").Value

          ' Duplicates are kept out, so orders at 10.5, 10.5 and 11 give the price list ALL, 10.5,
          ' 11. Users are collected the same way.
          If Not PricesList.Contains(o.Price) Then PricesList.Add(o.Price)
          If Not UsersList.Contains(o.UserId) Then UsersList.Add(o.UserId)

          slctdordes.Add(o)
          counter += 1

        End If

      Next

    Catch ex As Exception
      ' Any exception while reading the rows ends the handler without opening the window, even if
      ' some orders were already collected.
      Exit Sub

    End Try
    ' With no qualifying rows there is nothing to modify, so no window is created.
    If slctdordes.Count = 0 Then Exit Sub
    modifylist = New ModifySelected

    modifylist.SelectedSymbol = SelectedSymbol
    modifylist.MySymbol = SelectedSymbol
    modifylist.MyTid = selSymbolTid

    modifylist.SelectedDirection = SelectedDirection
    modifylist.lblDirection.Text = SelectedDirection
    modifylist.lblSymbolnMKT.Text = SelectedSymbol & "@" & SelectedMarket
    ' Only "Buy" is shown in green; any other direction text is shown in red.
    If SelectedDirection = "Buy" Then
      modifylist.lblDirection.Appearance.ForeColor = Color.Green
    Else
      modifylist.lblDirection.Appearance.ForeColor = Color.Red
    End If

    modifylist.PricesList = PricesList
    modifylist.UsersList = UsersList

    For Each ords As OrderToModify In slctdordes
      ' Each order becomes a row of the new window's data source, and its status column starts as
      ' "Waiting...".
      modifylist.UltraDataSource1.Rows.Add(ords.OrderId, ords.UserId, ords.Quantity, ords.Price, "Waiting...")

    Next


    ' Show is non-modal, so the grid's check boxes are cleared right away while the modify window
    ' stays open. A failure while clearing is ignored.
    modifylist.Show()
    Try
      Me.IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns(0).SetHeaderCheckedState(Me.IgroupMaster.iGridgrouped.Rows, False)
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' InLogout stops a second call from starting another logout while this one is still running. The
  ''' message box is one place where that can happen, because it waits for the user. The flag is
  ''' cleared only after LogoutToolStripMenuItem_Click returns. restrating is set before that call.
  ''' </summary>
  Sub Force_Logout()
    If InLogout Then Exit Sub
    InLogout = True
    BroadCastBackRequest()
    MessageBox.Show("You failed to provide correct credentials!, you are logged out from this session.", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
    restrating = True
    frm.LogoutToolStripMenuItem_Click(Nothing, Nothing)
    InLogout = False
  End Sub

  ''' <summary>
  ''' Sends the checked orders to frmDeletePendingOrders as a comma-separated id string. Broker
  ''' users must first pass FrmCheckCredentials when the option is on and the selection covers every
  ''' Active or Pending order in the grid.
  ''' </summary>
  Private Sub cmdCancelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelAll.Click

    Dim LiOrders As String
    Try
      If AskForCredentialsToCancelAllOrders Then
        ' sl holds the checked, unfiltered Active/Pending rows; sl2 holds every Active/Pending
        ' row, whether checked or not. Equal counts mean the selection covers them all: with 4
        ' such rows, all checked and visible, 4 = 4 asks for credentials. Two empty lists (0 = 0)
        ' also ask.
        Dim sl As List(Of Infragistics.Win.UltraWinGrid.UltraGridRow) = (From r As UltraGridRow In Me.IgroupMaster.iGridgrouped.Rows.AsParallel() Where CBool(r.Cells(0).Value) = True And (CStr(r.Cells("Status").Value) = "Active" Or CStr(r.Cells("Status").Value) = "Pending") And r.IsFilteredOut = False).ToList
        Dim sl2 As List(Of Infragistics.Win.UltraWinGrid.UltraGridRow) = (From r As UltraGridRow In Me.IgroupMaster.iGridgrouped.Rows.AsParallel() Where CStr(r.Cells("Status").Value) = "Active" Or CStr(r.Cells("Status").Value) = "Pending").ToList
        Dim sl3 As String = ""

        If sl.Count = sl2.Count Then
          If UserType = "broker" Then
            Dim frmCred As New FrmCheckCredentials
            Dim res As DialogResult = frmCred.ShowDialog()

            If res = DialogResult.Cancel Then
              MessageBox.Show("Sorry! you are not allowed to continue unless you provide correct Credentials !")
              ' NumberOfTrialsToCancelAllOrders is not local, so cancelled attempts add up across
              ' clicks until an OK resets it. The fifth cancel forces a logout.
              NumberOfTrialsToCancelAllOrders += 1
              If NumberOfTrialsToCancelAllOrders >= 5 Then
                Force_Logout()
              End If
              Exit Sub
            ElseIf res = DialogResult.OK Then
              MessageBox.Show("Thank you, correct Credentials")
              NumberOfTrialsToCancelAllOrders = 0
            Else
              ' Any result other than OK or Cancel stops the handler without cancelling anything.
              MsgBox("Error")
              Exit Sub
            End If
          End If
        Else

        End If

      End If

    Catch ex As Exception
      ' Exceptions from the credential check are logged with the form name and time, and the
      ' cancel is not carried out.
      Logger(Name, Now(), ex.ToString)
      Exit Sub
    End Try



    For ic = 0 To Me.IgroupMaster.iGridgrouped.Rows.Count - 1
      Try
        If (Me.IgroupMaster.iGridgrouped.Rows(ic).Cells(0).Style = CType(27, ColumnStyle)) Then Continue For

        ' The check cell is compared as upper-cased text, so "True" and "TRUE" both match. AndAlso
        ' skips the filter test for unchecked rows.
        If Me.IgroupMaster.iGridgrouped.Rows(ic).Cells(0).Value.ToString.ToUpper = "TRUE" AndAlso Not Me.IgroupMaster.iGridgrouped.Rows(ic).IsFilteredOut = True Then

          ' Each id is put in front of the existing text, so the string ends with a comma and
          ' lists the rows in reverse grid order. For example, rows 101 then 102 give "102,101,".
          ' If no row qualifies, LiOrders stays Nothing.
          LiOrders = Me.IgroupMaster.iGridgrouped.Rows(ic).Cells("orderId").Value.ToString + "," + LiOrders

        End If
      Catch exc As Exception
        ' A row whose check or order id cell cannot be read is left out; the other rows are kept.
      End Try
    Next
    ' The window opens whatever the list holds, and frmDeletePendingOrders receives the string
    ' exactly as built, trailing comma included.
    Dim frm As New frmDeletePendingOrders
    frm.Orders = LiOrders
    frm.Show()
    Try
      Me.IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns(0).SetHeaderCheckedState(Me.IgroupMaster.iGridgrouped.Rows, False)
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Builds the same kind of reversed id list from the checked, visible, unfiltered rows and shows
  ''' the server's order history PDF page for those orders in a browser form.
  ''' </summary>
  Private Sub cmdtopdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTopdf.Click
    Dim myorders As String
    Try

      For ic = 0 To Me.IgroupMaster.iGridgrouped.Rows.Count - 1
        If Not Me.IgroupMaster.iGridgrouped.Rows(ic).Cells(0).Hidden = True And Me.IgroupMaster.iGridgrouped.Rows(ic).Cells(0).Value = True And Not Me.IgroupMaster.iGridgrouped.Rows(ic).IsFilteredOut = True Then
          ' & treats the Nothing start value as an empty string, so the first id yields "101,".
          myorders = Me.IgroupMaster.iGridgrouped.Rows(ic).Cells("orderId").Value & "," & myorders
        End If
      Next
    Catch exc As Exception

    End Try
    ' With nothing selected, no URL is built and no window opens.
    If String.IsNullOrEmpty(myorders) Then Exit Sub
    ' The trailing comma is removed, so "102,101," becomes "102,101" in the orderId query value.
    Dim url As String = ServerPath & "/brokers/order_history_pdf.php?orderId=" & myorders.Remove(myorders.Length - 1, 1)
    Dim frm As New FrmOutofMDI
    frm.StartPosition = FormStartPosition.CenterScreen
    frm.Show()
    frm.webBrowser1.Navigate(url)
  End Sub

  Private Sub lblStartDate_AfterCloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStartDate.AfterCloseUp
    ' The start date is stored only when the dropdown closes. doFilter is not called here, so the
    ' new date applies on the next filtering.
    FirstDate = lblStartDate.Value
  End Sub

  Private Sub lblStartDate_BeforeDropDown(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lblStartDate.BeforeDropDown


  End Sub

  Private Sub lblEnddate_AfterCloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEnddate.AfterCloseUp
    ' The end date is stored the same way as the start date, again without refiltering.
    EndDate = lblEnddate.Value
  End Sub

  Private Sub lblEnddate_BeforeDropDown(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lblEnddate.BeforeDropDown

  End Sub

  Private Sub txtOrderID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrderID.KeyDown
    ' KeyPressEventArgs carries only the character, so the Ctrl state is tracked here and in KeyUp
    ' for the Ctrl+V test in KeyPress.
    IsControlPressed = e.Control
  End Sub

  Private Sub txtOrderID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrderID.KeyPress
    ' Only digits, Backspace, Tab and the Ctrl+V character pass; setting Handled swallows any
    ' other key.
    Dim str As String = "0123456789"

    '' Handle the backspace
    If e.KeyChar = ChrW(Keys.Back) Then    'Backspace key
      '' Allow you to erase

      '' Handle the tab
    ElseIf e.KeyChar = ChrW(Keys.Tab) Then    'Tab key
      '' Allow you to tab


      '' Or handle the Ctrl-V paste by testing for key value=22
    ElseIf e.KeyChar = ChrW(22) And Me.IsControlPressed Then
      '' Allow you to ctrl+V paste

      '' Otherwise test for and block invalid characters
    ElseIf str.IndexOf(e.KeyChar) = -1 Then
      '' Invalid character is blocked!
      e.Handled = True

    End If
  End Sub

  Private Sub txtOrderID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrderID.KeyUp
    IsControlPressed = e.Control

  End Sub

  Private Sub txtOrderID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOrderID.ValueChanged
    ' The order id text is stored before doFilter so the filter sees the new value.
    MOrderID = txtOrderID.Text
    doFilter()
  End Sub

  Private Sub txtInvestorNumber_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInvestorNumber.KeyDown
    IsControlPressed = e.Control
  End Sub

  Private Sub txtInvestorNumber_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInvestorNumber.KeyUp
    IsControlPressed = e.Control

  End Sub

  Private Sub txtInvestorNumber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvestorNumber.KeyPress
    ' Same key rules as the order id box, with m and M allowed as well.
    Dim str As String = "0123456789mM"

    '' Handle the backspace
    If e.KeyChar = ChrW(Keys.Back) Then    'Backspace key
      '' Allow you to erase

      '' Handle the tab
    ElseIf e.KeyChar = ChrW(Keys.Tab) Then    'Tab key
      '' Allow you to tab


      '' Or handle the Ctrl-V paste by testing for key value=22
    ElseIf e.KeyChar = ChrW(22) And Me.IsControlPressed Then
      '' Allow you to ctrl+V paste

      '' Otherwise test for and block invalid characters
    ElseIf str.IndexOf(e.KeyChar) = -1 Then
      '' Invalid character is blocked!
      e.Handled = True

    End If
  End Sub

  Public Sub txtInvestorNumber_ValueChanged(sender As Object, e As EventArgs) Handles txtInvestorNumber.ValueChanged
    ' An empty box switches the investor filter off; any text switches it on before refiltering.
    If txtInvestorNumber.Text = "" Then
      NeedSpInv = False

    Else
      NeedSpInv = True

    End If
    doFilter()
  End Sub

  Private Sub combSymbol_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combSymbol.Leave
    ' Looks up the typed text in DtSymbols.SymbolAlias, with single quotes doubled so a name
    ' containing one does not break the Select expression. Text that matches no alias is replaced
    ' by "All Symbols".
    Dim filter As System.Data.DataRow() = ObjDsAll.DtSymbols.Select("SymbolAlias = '" & Trim(combSymbol.Text).Replace("'", "''") & "'")
    If filter.Length = 0 Then
      combSymbol.Text = "All Symbols"
    End If
  End Sub

  Private Sub combSymbol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combSymbol.SelectedIndexChanged
    ' "All Symbols" switches the symbol filter off and any other text switches it on.
    If combSymbol.Text = "All Symbols" Then
      NeedSpSymbol = False
    Else
      NeedSpSymbol = True

    End If
    doFilter()
  End Sub

  Private Sub combMarket_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles combMarket.KeyDown
    Try
      ' Enter applies the typed market at once, as leaving the box or choosing an item does.
      ' Exceptions in either step are ignored.
      If e.KeyCode.Equals(System.Windows.Forms.Keys.Enter) Then
        ' Your action when enter
        FilterCbSymbolsWithMarket()
        doFilter()

      End If
    Catch ex As Exception
    End Try
  End Sub
  ''' <summary>
  ''' Narrows the cbSymbols rows to the chosen market through ColFilter and sets NeedSPMkt for
  ''' doFilter. It returns when cbSymbols is disabled and re-runs itself on the control's thread
  ''' when called from another one.
  ''' </summary>
  Private Sub FilterCbSymbolsWithMarket()

    If Not cbSymbols.Enabled Then Exit Sub
    If cbSymbols.InvokeRequired Then
      cbSymbols.Invoke(New Action(AddressOf FilterCbSymbolsWithMarket))
      Return
    End If
    ' Layout and row synchronization are suspended so that clearing and adding conditions take
    ' effect together. The Finally block resumes both, even after an exception.
    cbSymbols.SuspendLayout()
    cbSymbols.SuspendRowSynchronization()
    Try
    ' The empty and "All Markets" cases clear the filter the same way, but empty text is first
    ' turned into "All Markets" so the box shows the state.
    If combMarket.Text.Length = 0 Then
      combMarket.Text = "All Markets"
      NeedSPMkt = False
      Me.cbSymbols.DisplayLayout.Bands(0).ColumnFilters("Market").FilterConditions.Clear()
      MktCol.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
      Me.cbSymbols.DisplayLayout.Bands(0).Override.RowFilterMode = RowFilterMode.AllRowsInBand
      ColFilter.ClearFilterConditions()

    ElseIf combMarket.Text = "All Markets" Then
      ' clear filter
      NeedSPMkt = False
      Me.cbSymbols.DisplayLayout.Bands(0).ColumnFilters("Market").FilterConditions.Clear()
      MktCol.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
      Me.cbSymbols.DisplayLayout.Bands(0).Override.RowFilterMode = RowFilterMode.AllRowsInBand
      ColFilter.ClearFilterConditions()

    Else
      ' The market text is upper-cased; the filter value comes from the selected item's
      ' MarketSymbol, or from the typed text when no item is selected.
      combMarket.Text = combMarket.Text.ToUpper
      NeedSPMkt = True
      ' APPLY NEW FILTER
      With cbSymbols.DisplayLayout.Bands(0)
        MktCol.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
        .Override.RowFilterMode = RowFilterMode.AllRowsInBand
        .ColumnFilters("Market").FilterConditions.Clear()
        ColFilter.ClearFilterConditions()
        ' A Like condition is added using the selected item's MarketSymbol, which is read
        ' late-bound, or the typed text when nothing is selected.
        ColFilter.FilterConditions.Add(FilterComparisionOperator.Like, If(combMarket.SelectedItem Is Nothing, combMarket.Text, combMarket.SelectedItem.MarketSymbol))
      End With

    End If

    Finally
      ' Resumed in the reverse order of suspending.
      cbSymbols.ResumeRowSynchronization()
      cbSymbols.ResumeLayout()
    End Try
  End Sub

  Private Sub combMarket_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combMarket.Leave
    Try

      FilterCbSymbolsWithMarket()
      doFilter()
    Catch ex As Exception
    End Try
  End Sub

  Private Sub combMarket_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combMarket.SelectedIndexChanged
    Try
      FilterCbSymbolsWithMarket()
      doFilter()
    Catch ex As Exception
    End Try
  End Sub

  Private Sub chkAllPending_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllPending.CheckedChanged
    ' Each check box copies its state into its M flag before doFilter reads the flags.
    MPending = chkAllPending.Checked
    doFilter()
  End Sub

  Private Sub chkRejected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRejected.CheckedChanged
    MRejected = chkRejected.Checked
    doFilter()
  End Sub

  Private Sub chkCancelled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCancelled.CheckedChanged
    MCancelled = chkCancelled.Checked
    doFilter()
  End Sub

  Private Sub chkExpired_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExpired.CheckedChanged
    MExpired = chkExpired.Checked
    doFilter()
  End Sub

  Private Sub chkCompleted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCompleted.CheckedChanged
    MCompleted = chkCompleted.Checked
    doFilter()
  End Sub

  Private Sub chkSuspended_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSuspended.CheckedChanged
    MSuspended = chkSuspended.Checked
    doFilter()
  End Sub

  Private Sub chkBuy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBuy.CheckedChanged
    MBuy = chkBuy.Checked
    doFilter()
  End Sub

  Private Sub chkSell_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSell.CheckedChanged
    MSell = chkSell.Checked
    doFilter()
  End Sub
  Private Sub ChkPF_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPF.CheckedChanged
    MPF = ChkPF.Checked
    doFilter()
  End Sub

  Private Sub ChkActive_CheckedChanged(sender As Object, e As EventArgs) Handles ChkActive.CheckedChanged
    MActive = ChkActive.Checked
    doFilter()
  End Sub

  Private Sub IgroupMaster_InSort() Handles IgroupMaster.InSort
    ' InSort and DoneSort bracket a grid sort with the waiting indicator, so ShowWaiting and
    ' HideWaiting always come in pairs here.
    ShowWaiting()
  End Sub

  Private Sub IgroupMaster_DoneSort() Handles IgroupMaster.DoneSort
    HideWaiting()
  End Sub

  Private Sub chkIsBasket_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsBasket.CheckedChanged
    MBasket = chkIsBasket.Checked
    doFilter()
  End Sub

  Private Sub chkIsModified_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsModified.CheckedChanged
    MModified = chkIsModified.Checked
    doFilter()
  End Sub

  Private Sub cbSymbols_RowSelected(sender As Object, e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
    ' As combSymbol: "All Symbols" (or nothing) switches the symbol filter off.
    NeedSpSymbol = Not (cbSymbols.Text = "All Symbols" Or cbSymbols.Text.Length = 0)
    ' The sender and e arguments are not used, which lets cbSymbols_Leave call this handler with
    ' Nothing.
    doFilter()
  End Sub

  Private Sub cbSymbols_Leave(sender As Object, e As EventArgs) Handles cbSymbols.Leave
    ' Empty text is restored to "All Symbols" before the shared handler runs, so the symbol filter
    ' is switched off rather than left on with no symbol.
    If cbSymbols.Text.Length = 0 Then cbSymbols.Text = "All Symbols"
    cbSymbols_RowSelected(Nothing, Nothing)
  End Sub

  Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
    ' As the older Manage Orders window, the orders are read again from timestamp 0; as the
    ' multi-order desk's refresh, they are read at once as "Refreshing", whose end hides the
    ' waiting ring and enables the button again (HideManageOrdersWaitting).
    cmdRefresh.Enabled = False
    ' The button is disabled and the waiting ring shown before the request, and both are undone
    ' when the refresh ends.
    ShowWaiting()
    Master.TimeStamp = "0"
    refreshed = True
    Master.callingForMOTab = True
    Master.OrdersURLHash.Clear() ' as the forced refresh does: a poll's fetch in flight would make this one skip, and the wait never end
    Master.objMasterAPIConnection.DoRefreshManageOrders()
  End Sub

  Private Sub txtInvestorNumber_Leave(sender As Object, e As EventArgs) Handles txtInvestorNumber.Leave
    ' The investor's orders are asked for, as Ctrl+F in the main window's client box does.
    If txtInvestorNumber.Text <> "" Then Master.objMasterAPIConnection.ForceRefreshOrdersOfCustomer(txtInvestorNumber.Text)
  End Sub

  Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
    ' Picks the investor with frmSearch, as the consoles' search picture does.
    Dim frm As New frmSearch()
    frm.StartPosition = FormStartPosition.CenterScreen
    ' lastselectedUserID is copied into the box only when the search ends with OK; any other
    ' result leaves the box unchanged.
    If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      txtInvestorNumber.Text = lastselectedUserID
    End If
  End Sub

  Private Sub PicExportExcel_Click(sender As Object, e As EventArgs) Handles PicExportExcel.Click
    ' Exported through the main window's Excel exporter, as the multi-orders window does.
    SaveFileDialog1.FileName = "ManageOrders-" & Now.ToString("yyyy-MM-dd-HH-mm") & ".xlsx"
    If SaveFileDialog1.ShowDialog(Me) = DialogResult.Cancel Then Exit Sub
    ' The whole grouped grid is written to the chosen file by the exporter on Master.frm.
    ' Cancelling the dialog writes nothing.
    Master.frm.UltraGridExcelExporter1.Export(IgroupMaster.iGridgrouped, SaveFileDialog1.FileName)
  End Sub
End Class
End Namespace
