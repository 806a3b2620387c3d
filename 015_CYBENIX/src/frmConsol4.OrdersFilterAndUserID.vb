' Filters the orders grid hosted in IgroupConsol2 by the user ID typed in txtUName, by symbol or
' by order ID, and handles the user ID box's focus and key events, the user-change routine and an
' expired-documents message. Each filter routine runs on the grid's UI thread and skips while
' isLoading is set. It also locks the grid, suspends layout and row synchronization, edits the
' filters of band 0 and then resumes. OrdersColumnsResized is shared: the first filter after
' userchanged resets it auto-fits the columns once. Option Compare Text makes string comparisons
' here, such as usnam = "DUP" or ed.UserID = txtUName.Text, case-insensitive.
Option Compare Text

Imports Newtonsoft.Json
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinToolbars
Imports System.Drawing.Printing

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

#Region "Orders Tab Related"

    ''' <summary>
    ''' Removes every filter from band 0 and then puts back only the user filter, so symbol and
    ''' order ID filters go away but the grid stays limited to the current user. Exits quietly when
    ''' the grid host is Nothing.
    ''' </summary>
    Private Sub ClearOrdersTabFilter()
        If Me.IgroupConsol2 Is Nothing Then Exit Sub

        If Me.IgroupConsol2.iGridgrouped.InvokeRequired Then
            ' Invoke re-enters this same method on the thread that owns the grid and blocks until
            ' it finishes, so the isLoading check and the filter work only ever run on that
            ' thread.
            Me.IgroupConsol2.iGridgrouped.Invoke(New Action(AddressOf ClearOrdersTabFilter))
        Else
            If isLoading Then Exit Sub


            ' Locking the grid object makes this method, the symbol filter and the modify filter
            ' wait for one another instead of changing the same filters at once.
            SyncLock Me.IgroupConsol2.iGridgrouped
                Me.IgroupConsol2.iGridgrouped.SuspendLayout()
                Me.IgroupConsol2.iGridgrouped.SuspendRowSynchronization()

                Try
                    ' The columns are auto-fitted only once after each user change, because
                    ' userchanged sets the flag back to False. The sizing is based on the rows
                    ' visible at that moment.
                    If Not OrdersColumnsResized Then
                        OrdersColumnsResized = True
                        Me.IgroupConsol2.iGridgrouped.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
                        Me.IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows, True)
                    End If

                    With Me.IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0)
                        .ColumnFilters.ClearAllFilters()

                        ' Errors in the user filter are swallowed here, so they never reach the
                        ' outer handler that logs and clears everything.
                        Try
                            ' The column at index 2 gets a Like condition with the typed text, and
                            ' its clear button is hidden so the filter cannot be dropped from the
                            ' grid itself. An empty box adds no user filter, so rows of all users
                            ' stay visible.
                            If txtUName.TextLength > 0 Then 'filter the new user
                                .Columns(2).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                                .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                                .Columns(2).FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False
                                .ColumnFilters(2).FilterConditions.Clear()
                                .ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtUName.Text)
                            End If
                        Catch ex As Exception

                        End Try

                    End With
                Catch ex As Exception
                    ' On any other failure the error is logged and all filters are cleared,
                    ' leaving the grid unfiltered rather than half filtered.
                    Master.Logger("Console 4 Manage  Order :Clear Filter Symbol 111 ", Now, ex.ToString)

                    With Me.IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0)
                        .ColumnFilters.ClearAllFilters()
                    End With

                End Try

                Me.IgroupConsol2.iGridgrouped.ResumeLayout()
                Me.IgroupConsol2.iGridgrouped.ResumeRowSynchronization()
            End SyncLock
        End If
    End Sub

    ''' <summary>
    ''' Optionally selects the Orders tab, then applies the symbol filter. If an order is being
    ''' modified, it then applies the order ID filter. DoFilterForModify starts by clearing all
    ''' filters, so in that case the symbol condition set just before is removed. The grid ends up
    ''' filtered by user and order ID only. Any exception is swallowed.
    ''' </summary>
    Public Sub GoToOrdersTab_FilterSymbol(ByVal Symbol As String, Optional GoToTab As Boolean = False)
        Try
            If GoToTab Then
                UltraTabControl2.Tabs("Orders").Selected = True
            End If

            DoFilterForSymbolOrders(Symbol)

            If isModifying Then
                DoFilterForModify(ModifiedOrderID)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other two routines, this one does not call ClearAllFilters, so filters on other
    ''' columns stay in place. Only the user and Symbol conditions are replaced. With user "1052"
    ''' and symbol "ABC", the rows kept are those where column 2 is Like "1052" and Symbol is Like
    ''' "ABC".
    ''' </summary>
    Private Sub DoFilterForSymbolOrders(ByVal Symbol As String)
        If Me.IgroupConsol2 Is Nothing Then Exit Sub

        If Me.IgroupConsol2.iGridgrouped.InvokeRequired Then
            ' The symbol is passed through Invoke so the UI-thread call sees the same argument.
            Me.IgroupConsol2.iGridgrouped.Invoke(New Action(Of String)(AddressOf DoFilterForSymbolOrders), Symbol)
        Else
            If isLoading Then Exit Sub


            SyncLock Me.IgroupConsol2.iGridgrouped
                Me.IgroupConsol2.iGridgrouped.SuspendLayout()
                Me.IgroupConsol2.iGridgrouped.SuspendRowSynchronization()

                Try
                    If Not OrdersColumnsResized Then
                        OrdersColumnsResized = True
                        Me.IgroupConsol2.iGridgrouped.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
                        Me.IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows, True)
                    End If

                    With Me.IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0)

                        Try
                            If txtUName.TextLength > 0 Then 'filter the new user
                                .Columns(2).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                                .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                                .Columns(2).FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False
                                .ColumnFilters(2).FilterConditions.Clear()
                                .ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtUName.Text)
                            End If
                        Catch ex As Exception

                        End Try

                        ' The Symbol column is found by key. If it is absent, the exception is
                        ' swallowed and only the user filter applies.
                        Try
                            .Columns("Symbol").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                            .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                            .ColumnFilters("Symbol").FilterConditions.Clear()
                            .ColumnFilters("Symbol").FilterConditions.Add(FilterComparisionOperator.Like, Symbol)
                        Catch ex As Exception

                        End Try
                    End With
                Catch ex As Exception
                    Master.Logger("Console 4 Manage  Order :Filter Symbol 111 ", Now, ex.ToString)

                    With Me.IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0)
                        .ColumnFilters.ClearAllFilters()
                    End With

                End Try

                Me.IgroupConsol2.iGridgrouped.ResumeLayout()
                Me.IgroupConsol2.iGridgrouped.ResumeRowSynchronization()
            End SyncLock
        End If
    End Sub

    ''' <summary>
    ''' Clears all filters, puts back the user filter, and filters the orderid column to the given
    ''' ID. It then records the Mkt cell of the first row that passes the filters in
    ''' MKTofModifiedOrder.
    ''' </summary>
    Public Sub DoFilterForModify(ByVal orderId As String)
        If Me.IgroupConsol2.iGridgrouped.InvokeRequired Then
            Me.IgroupConsol2.iGridgrouped.Invoke(New Action(Of String)(AddressOf DoFilterForModify), orderId)
        Else
            If isLoading Then Exit Sub


            SyncLock Me.IgroupConsol2.iGridgrouped
                Me.IgroupConsol2.iGridgrouped.SuspendLayout()
                Me.IgroupConsol2.iGridgrouped.SuspendRowSynchronization()

                Try

                    If Not OrdersColumnsResized Then
                        OrdersColumnsResized = True
                        Me.IgroupConsol2.iGridgrouped.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
                        Me.IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows, True)
                    End If

                    With Me.IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0)

                        .ColumnFilters.ClearAllFilters()

                        Try
                            If txtUName.TextLength > 0 Then 'filter the new user
                                .Columns(2).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                                .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                                .Columns(2).FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False
                                .ColumnFilters(2).FilterConditions.Clear()
                                .ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtUName.Text)
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            .Columns("orderid").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                            .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                            .ColumnFilters("orderid").FilterConditions.Clear()

                            ' Val reads the leading number, so "1052" adds a Like "1052"
                            ' condition. "", "0" or "abc" give 0, which leaves orderid with its
                            ' conditions cleared and therefore unfiltered.
                            If Val(orderId) > 0 Then
                                .ColumnFilters("orderid").FilterConditions.Add(FilterComparisionOperator.Like, orderId)
                            End If
                        Catch ex As Exception

                        End Try

                    End With
                Catch ex As Exception
                    Master.Logger("Console 4 Manage  Order :Filter Modify ", Now, ex.ToString)

                    With Me.IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0)
                        .ColumnFilters.ClearAllFilters()
                    End With

                End Try

                Try
                    ' GetFilteredInNonGroupByRows returns only data rows that pass the filters,
                    ' skipping group-by header rows. If none match, indexing item 0 throws, and
                    ' the empty Catch leaves MKTofModifiedOrder at its previous value. The read
                    ' happens after the filters are set, so it sees the filtered result.
                    MKTofModifiedOrder = Me.IgroupConsol2.iGridgrouped.Rows.GetFilteredInNonGroupByRows()(0).Cells("Mkt").Value.ToString()
                Catch

                End Try
                Me.IgroupConsol2.iGridgrouped.ResumeLayout()
                Me.IgroupConsol2.iGridgrouped.ResumeRowSynchronization()
            End SyncLock
        End If
    End Sub
#End Region

    ''' <summary>
    ''' BeginInvoke posts the call to the UI thread and returns at once. IsClosed is checked again
    ''' when the posted call runs. SetFront follows the same pattern.
    ''' </summary>
    Public Sub SetBack()
        If IsClosed Then Exit Sub
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf SetBack))
            Exit Sub
        End If

        Me.TopMost = False
    End Sub

    Public Sub SetFront()
        If IsClosed Then Exit Sub
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf SetFront))
            Exit Sub
        End If

        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Selects the whole text so the next keystroke replaces it. Clearing FirstRun lets userchanged
    ''' reset the order fields from then on.
    ''' </summary>
    Public Sub onMEnter(ByVal txt As UltraTextEditor)
        If IsClosed Then Exit Sub
        txt.SelectionStart = 0
        txt.SelectionLength = txt.TextLength
        FirstRun = False
    End Sub

    ''' <summary>
    ''' AcceptButton is cleared so Enter reaches txtUName_KeyDown instead of pressing the form's
    ''' default button. The select-all is posted with BeginInvoke, so it runs after the Enter event
    ''' has finished.
    ''' </summary>
    Private Sub txtUName_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtUName.Enter
        If IsClosed Then Exit Sub
        Me.AcceptButton = Nothing

        test = False

        Dim act As New runtxt(AddressOf onMEnter)
        txtUName.BeginInvoke(act, txtUName)
    End Sub

    Private Sub txtUName_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtUName.GotFocus
        Me.AcceptButton = Nothing
        SetLang()
    End Sub

    ''' <summary>
    ''' Escape closes the form. Every other key, including F12 and Enter, first clears txtNINID
    ''' before being handled.
    ''' </summary>
    Private Sub txtUName_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtUName.KeyDown
        If IsClosed Then Exit Sub
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
                Exit Sub
            End If
        Catch

        End Try

        Try
            txtNINID.Clear()
        Catch
        End Try

        ' F12 opens the search dialog with TopMost off so the dialog can appear above this form.
        ' On OK, the chosen ID goes into the box and the Leave handler is run directly to load
        ' that user. TopMost is then restored and the key is marked handled.
        If e.KeyData = Keys.F12 Then
            Me.TopMost = False
            Dim asd As New frmSearch
            asd.StartPosition = FormStartPosition.CenterScreen
            If asd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtNINID.Text = ""
                txtUName.Text = Master.lastselectedUserID
                txtUName_Leave(Nothing, Nothing)
            End If
            Me.TopMost = True
            e.Handled = True
            Exit Sub
        End If

        ' Enter with a value that Val reads as positive, such as "1052", sends Tab to move focus
        ' on. Anything else, such as "m123" or a name (Val gives 0), opens the search dialog
        ' pre-filled with the typed text.
        If e.KeyData = Keys.Enter Then
            If Val(txtUName.Text) > 0 Then
                SendKeys.Send("{TAB}")
                e.Handled = True
                Exit Sub
            Else

                Me.TopMost = False

                Dim asd As New frmSearch
                asd.StartPosition = FormStartPosition.CenterScreen
                asd.isCalled = True
                asd.SearchedText = txtUName.Text
                asd.TopMost = True
                asd.StartPosition = FormStartPosition.CenterScreen
                If asd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' Only a non-blank selection replaces the box's text and triggers loading. A
                    ' blank one leaves the typed text as it was.
                    If Not String.IsNullOrWhiteSpace(Master.lastselectedUserID) Then
                        txtNINID.Text = ""
                        txtUName.Text = Master.lastselectedUserID
                        txtUName_Leave(Nothing, Nothing)
                    End If
                End If
                Me.TopMost = True
                e.Handled = True

                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' The character ة is rewritten to "m" before it is inserted, so typing either gives the same
    ''' entry.
    ''' </summary>
    Private Sub txtUName_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtUName.KeyPress
        If IsClosed Then Exit Sub
        Dim allowedString As String = "0123456789mMة"

        If e.KeyChar = "ة" Then
            e.KeyChar = "m"c
        End If

        If e.KeyChar = ChrW(Keys.Back) Then
        ElseIf e.KeyChar = ChrW(Keys.Tab) Then
        End If

    End Sub

    Private Sub txtUName_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtUName.KeyUp
        If IsClosed Then Exit Sub
        Try

            If e.KeyCode = Keys.Enter Then
                e.Handled = False

                e.Handled = False
            End If
        Catch ex As Exception
            Master.Logger("TradeStation: TxtName Search Function   ", Now, ex.Message)
        End Try
    End Sub

#Region "Check if user is authorized."

    ''' <summary>
    ''' Loads the account typed in the box: it checks authorization and the name, then resets the
    ''' order entry fields. userchangedForCustodians and uchanged are set before the closed and
    ''' disposed checks, so they are set even when the method exits early.
    ''' </summary>
    Public Sub userchanged(ByVal uid As String, Optional withoutfocuse As Boolean = True)
        Try

            userchangedForCustodians = True


            Console.WriteLine("In User Change :" & uid)

            If IsClosed Then Exit Sub
            If Me.IsDisposed Then Exit Sub
            If UltraGrid2.IsDisposed Then Exit Sub

            uchanged = True

            If Me.InvokeRequired Then
                If Me.IsDisposed Then Exit Sub
                Console.WriteLine("In invokation for  user id :" & uid)
                ' Invoke re-runs this method synchronously on the UI thread with uid only, so
                ' withoutfocuse takes its default of True. The worker-thread call then leaves
                ' through Exit Sub and never reaches the browser reset at the end.
                Me.Invoke(New Definitions.GeneralDelegate2(AddressOf userchanged), uid)
                Exit Sub
            Else

                Try


                    ' Setting these flags makes the next cash and positions updates be treated as
                    ' first updates. The next orders filter will auto-fit the columns again.
                    FirstTimeCashUpdate = True
                    FirstTimePositionsUpdate = True

                    OrdersColumnsResized = False

                    ' When the call comes from the NIN path, the name lookup and authorization
                    ' checks are skipped and execution jumps straight to the reset at label a.
                    If calledFromNIN Then
                        GoTo a
                    End If

                    lblname1.Text = ""

                    Dim uid2 As String = Trim(uid)
                    Dim usnam As String = ""

                    usnam = getUserName(uid2)
                    ' Authorization is judged from the text getUserName returns. A refusal message
                    ' raises IsAuthorizedAccess(False) and stops. Any other result raises it with
                    ' True before the other checks run.
                    If usnam.Contains("You are not authorized to transact on behalf of account") Then
                        RaiseEvent IsAuthorizedAccess(False)
                        Exit Sub
                    Else
                        RaiseEvent IsAuthorizedAccess(True)
                    End If

                    ' With search-on-wrong-ID turned off and UserNotFounD set, the user gets an
                    ' error, the box is cleared and authorization is withdrawn.
                    If Master.OpenSearchWhenUserIDWrong = False Then
                        If UserNotFounD Then
                            MessageBox.Show(Me, "Invalid User ID", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            txtUName.Text = ""
                            RaiseEvent IsAuthorizedAccess(False)
                            txtUName.Focus()
                            Exit Sub
                        End If

                    End If


                    If usnam = "DUP" Then
                        Exit Sub
                    End If
                    ' An empty name triggers recovery only for broker users: either the search
                    ' dialog or CleanMe with a message. Other user types fall through to the reset
                    ' at label a.
                    If usnam = "" Then
                        If Master.UserType = "broker" Then
                            If Master.OpenSearchWhenUserIDWrong Then
                                Dim asd As New frmSearch
                                asd.StartPosition = FormStartPosition.CenterScreen
                                asd.isCalled = True
                                asd.SearchedText = txtUName.Text
                                asd.TopMost = True
                                If asd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                                    txtNINID.Text = ""
                                    txtUName.Text = Master.lastselectedUserID
                                    txtUName_Leave(Nothing, Nothing)
                                End If
                            Else
                                CleanMe(txtUName.Text, Me.Handle)
                                MessageBox.Show(Me, "Invalid User ID")
                                txtUName.Focus()
                            End If

                        End If

                    End If
a:
                    playSounds.PlaySound2("Sounds\Portfolio_Change.wav", 0, 1)

                    ' Fields are reset only after the box has been entered once (FirstRun False)
                    ' and when no order is being modified. This way an order being modified keeps
                    ' its values.
                    If Not FirstRun Then
                        If Not isModifying Then
                            txtValue.Text = "0"
                            Me.lblCom.Text = "0.00"
                            lblmsg.Text = ""
                            lblmsg.ForeColor = System.Drawing.Color.Black
                            lblmsg.BackColor = Drawing.Color.LightGray
                            Me.lblCom.Text = "0.00"
                            Me.lnkPrintOrderDetails.Visible = False
                            chkMarketValue.Checked = False
                            Me.txtmax.Text = ""
                            Me.txtmin.Text = ""

                            Try
                                ' If the symbol popup is open, focus goes back to its editor with
                                ' the caret at the end. Otherwise a symbol longer than two
                                ' characters, such as "ABC", rebuilds the custodian list under a
                                ' lock and moves focus to quantity. A shorter one, such as "AB",
                                ' sends focus back to the symbol editor.
                                If cbSymbols.UltraPopupControlContainer1.IsDisplayed Then
                                    cbSymbols.UltraTextEditor1.Focus()
                                    cbSymbols.UltraTextEditor1.SelectionStart = cbSymbols.UltraTextEditor1.Text.Length
                                Else

                                    If cbSymbols.UltraTextEditor1.Text.Length > 2 Then
                                        SyncLock Me.CboCustodian
                                            Me.CboCustodian.DataSource = Nothing
                                            Me.CboCustodian.Text = ""
                                            Me.CboCustodian.Enabled = False
                                            Me.FillCustodian()
                                        End SyncLock
                                        Me.txtqty.Focus()
                                        Me.txtqty.SelectAll()
                                    Else

                                        cbSymbols.UltraTextEditor1.Focus()

                                    End If

                                End If
                            Catch ex As Exception

                            End Try
                        End If
                    End If


                Catch ex As Exception
                    Master.Logger("TradeStation: TxtID Search Function   ", Now, ex.Message + "|" + ex.StackTrace)
                End Try
            End If
        Catch ex As Exception


            Master.Logger("TradeStation: TxtID Search Function 22  ", Now, ex.Message + "|" + ex.StackTrace)
        End Try
        ' Reached on the UI thread whenever no Exit Sub was taken above, including after a logged
        ' exception. It resets the browser text and selects the first tab.
        Try
            If WebBrowser1.Document Is Nothing Then Exit Sub
            WebBrowser1.Document.Write("No Customer Selected!")
            UltraTabControl2.SelectedTab = UltraTabControl2.Tabs.Item(0)
        Catch ex As Exception

        End Try


    End Sub

    Public Sub changeID(ByVal id As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Definitions.GeneralDelegate2(AddressOf changeID), id)
            Exit Sub
        End If

    End Sub


#Region "Website"
    Public Sub ReadedFromCach(ByVal url As String)


    End Sub
#End Region

    ''' <summary>
    ''' Builds a warning listing the expired documents of the user in txtUName, one " - title
    ''' Expired on: date" line per matching entry, with the date formatted by ToString. Two matches
    ''' give the header, a blank line and two entry lines. The result is "" when the key is missing,
    ''' the list is Nothing, nothing matches or an exception occurs.
    ''' </summary>
    Private Function AlertOfExpiredDocs() As String
        Try
            Dim res As Boolean = False
            Dim preMessage As String = "Some document(s) for this client has expired, see them below!" + Environment.NewLine + Environment.NewLine
            Dim ms As String = ""
            If Master.ExpiredDocs.ContainsKey(txtUName.Text) Then
                Dim l = Master.ExpiredDocs(txtUName.Text)
                If l IsNot Nothing Then
                    For Each ed In l
                        ' Entries are checked one by one against the box text, so an entry stored
                        ' under the key but with another UserID is left out.
                        If ed.UserID = txtUName.Text Then
                            res = True
                            ms = ms + " - " + ed.Title + " Expired on: " + ed.ExpireDate.ToString() + Environment.NewLine
                        End If
                    Next
                End If
            End If
            If res Then
                Return preMessage + ms
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region
End Class
End Namespace
