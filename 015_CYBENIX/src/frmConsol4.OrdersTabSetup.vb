' Option Compare Text makes plain `=` string tests in this file case-insensitive, so sb = "BAD"
' also matches "bad". The file covers three jobs on the console form: order submission on a
' background task, building the orders tab grid, and loading an account from the ID box.
' DoRestinThread runs ConfirmPlaceOrder off the UI thread, hands completion to OrderPosted on the
' UI context, and clears allDone while an order is in flight. SetupTheOrdersTab builds
' IgroupConsol2, which txtNINID_KeyUp later filters by the selected user before rebinding empty
' grids and replaying cached portfolio and cash data.
Option Compare Text

Imports System.Collections.Concurrent
Imports System.Threading
Imports CYBENIX.CybenixRestService
Imports ZalriVio
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Newtonsoft.Json
Imports Infragistics.Win.UltraWinChart
Imports System.Threading.Tasks
Imports Infragistics.Win.UltraWinToolbars

Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is awaited here, so the returned task completes as soon as the background task
    ''' starts; the order's outcome reaches the form only through OrderPosted.
    ''' </summary>
    Public Async Function DoRestinThread() As Task

        If IsClosed Then Return
        ' allDone stays False from here until some later code sets it; in this file only the
        ' failure path below sets it back to True.
        allDone = False
        Try


            ' The task is created unstarted so OrderPosted is attached as its continuation
            ' before ConfirmPlaceOrder begins running.
            Dim oThreadConsol4Rest2 As New Task(AddressOf ConfirmPlaceOrder)
            ' FromCurrentSynchronizationContext throws InvalidOperationException when the caller
            ' has no synchronization context, so this must be called from the UI thread or the
            ' catch block below runs instead.
            Dim oTask2 As Task = oThreadConsol4Rest2.ContinueWith(AddressOf OrderPosted, TaskScheduler.FromCurrentSynchronizationContext())

            oThreadConsol4Rest2.Start()

        Catch ex As Exception
            ' This catch only sees failures in creating, chaining or starting the task; an
            ' exception thrown inside ConfirmPlaceOrder is stored in the task and passed to
            ' OrderPosted instead.
            Logger("TradeStation: cmd Sumbit  Function   ", Now(), ex.ToString)

            ' Resets the order entry to a blank state, re-enables symbol choice and Submit, and
            ' puts the caret in the quantity box for the next attempt.
            txtqty.Text = ""
            txtPrice.Text = "0.00"
            txtValue.Text = "0"
            lblmsg.Text = ""
            lblCom.Text = "0.00"
            chkMarketValue.Checked = False
            txtmax.Text = ""
            txtmin.Text = ""
            cbSymbols.Enabled = True
            txtqty.Focus()
            txtqty.SelectAll()
            cmdSubmit.Enabled = True
            chkTPSL.Checked = False
            ' Called with Nothing for sender and e, so that handler must not depend on its
            ' arguments.
            Me.BtnTPSLCancel_Click(Nothing, Nothing)
            allDone = True

        End Try

    End Function


    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Async Sub FixLayout()
        ' GridLayout runs on a thread-pool thread; as an Async Sub, FixLayout cannot be awaited,
        ' so callers continue before the layout work ends.
        Await Task.Factory.StartNew(AddressOf GridLayout)
    End Sub


    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Async Sub SetupTheOrdersTab()

        Try
            ' Waits 500 ms on a pool thread without freezing the UI; when called from the UI
            ' thread, execution resumes there, so the control work below stays on that thread.
            Await Task.Run(Sub() System.Threading.Thread.Sleep(500))

            IgroupConsol2 = New Igroup
            IgroupConsol2.Name = "IgroupConsol2"
            IgroupConsol2.Tag = "Console"
            IgroupConsol2.Dock = DockStyle.Fill
            Me.UltraTabPageControl8.Controls.Add(IgroupConsol2)
            ' The grid shows the orders pane's rows (Igroup2), as the workstation console's grid does.
            IgroupConsol2.iGridgrouped.DataSource = Master.frm.Igroup2.UltraDataGrouped
            IgroupConsol2.TabStop = False
            ' The grid's quote, depth and pre-trade requests go straight to the main form's
            ' watch-list handlers, so all three behave as they do from the watch list.
            AddHandler IgroupConsol2.FullQouteRequest, AddressOf Master.frm.WatchList1_FullQouteRequest
            AddHandler IgroupConsol2.MarketDepthEvent, AddressOf Master.frm.WatchList1_MarketDepthEvent
            AddHandler IgroupConsol2.PreTradesEvent, AddressOf Master.frm.WatchList1_PreTradesEvent
            AddHandler Master.ReflictTemplateToTabs, AddressOf IgroupConsol2.ReflictTemplateView
            ' Order matters here: the saved layout is applied first, then the template view, then
            ' the refresh timer starts.
            Master.getIgroupedLayOut(IgroupConsol2)
            IgroupConsol2.ReflictTemplateView()
            IgroupConsol2.RunTimer2()
            ' Hides the first column, then fits all columns to the grid width and sizes them to
            ' the rows now visible.
            IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0).Columns(0).Hidden = True
            IgroupConsol2.iGridgrouped.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
            IgroupConsol2.iGridgrouped.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows, True)

            ' Kept in its own Try so a failure wiring the manage-order events does not skip the
            ' filter and modify-mode steps below.
            Try
                AddHandler Master.StartUpdateManageOrder, AddressOf IgroupConsol2.StartUpdate
                AddHandler Master.StopUpdateManageOrder, AddressOf IgroupConsol2.StopUpdate
                IgroupConsol2.ismangeorder = True
            Catch ex As Exception

            End Try

            ' The grid starts with this filter until txtNINID_KeyUp applies
            ' DoFiltier(Me.selectedUser) for a chosen account.
            IgroupConsol2.DoFiltier("")


            ' The jump to modify mode happens only when the flag is set and an order ID is
            ' present; any exception in this method is swallowed by the outer catch.
            If isModifying = True And ModifiedOrderID IsNot Nothing Then GoToOrdersTab_ModifyMode(ModifiedOrderID)
        Catch ex As Exception

        End Try
    End Sub

    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////

    Private Async Sub txtNINID_KeyUp(sender As Object, e As KeyEventArgs) _
            Handles txtNINID.KeyUp
        Try

            ' KeyData includes modifier keys, so Shift+Tab or Ctrl+Enter do not match and are
            ' ignored.
            If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
                If IsClosed Then Return
                If String.IsNullOrWhiteSpace(txtNINID.Text) Then Return

                Dim currentUser As String
                currentUser = ""
                Console.WriteLine("In User Leave")
                txtUName.Text = ""
                Dim sb As String = ""
                ' The result is checked three ways: a not-authorized message ends the handler,
                ' "BAD" triggers the search or error path, and anything else goes on to loading
                ' the account.
                sb = getUserName(txtNINID.Text)
                ' String.Contains is an ordinal, case-sensitive test, so Option Compare Text does
                ' not apply to it.
                If sb.Contains("You are not authorized to transact on behalf of account") Then
                    RaiseEvent IsAuthorizedAccess(False)
                    Return
                End If


                ' With search disabled, a set UserNotFounD flag stops the handler before the
                ' account data is cleared.
                If Not OpenSearchWhenUserIDWrong Then
                    If UserNotFounD Then
                        MessageBox.Show(Me, "Invalid User ID", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtUName.Text = ""
                        RaiseEvent IsAuthorizedAccess(False)
                        txtUName.Focus()
                        Return
                    End If
                End If

                If sb = "BAD" Then
                    If OpenSearchWhenUserIDWrong Then
                        Dim frms As New frmSearch
                        frms.StartPosition = FormStartPosition.CenterScreen
                        frms.isCalled = True

                        frms.SearchForNINID = True
                        frms.SearchedText = txtNINID.Text
                        frms.TopMost = True
                        ' On OK the chosen user is loaded through txtUName_Leave and the handler
                        ' exits; on Cancel, control falls through to the clearing steps below.
                        If frms.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                            txtUName.Text = Master.lastselectedUserID
                            txtNINID.Text = ""
                            txtUName_Leave(Nothing, Nothing)
                            Exit Sub
                        End If

                    Else

                        ' This branch also falls through, so the position, cash and grid clearing
                        ' below still runs after the error message.
                        CleanMe(txtNINID.Text, Me.Handle)
                        MessageBox.Show(Me, "Invalid User ID")

                        txtNINID.Focus()


                    End If

                End If


                UczPositions1.ClearAcc()
                UczCashCntrl1.ClearAcc()

                ' currentUser is never reassigned after its initialization, so this call and
                ' portHandler below both receive that initial value.
                CleanMe(currentUser, Me.Handle)
                If Not IgroupConsol2 Is Nothing Then
                    IgroupConsol2.DoFiltier(Me.selectedUser)
                End If

                ' New, empty typed tables replace the grids' sources so rows from the previous
                ' account disappear before new data arrives.
                Dim dtb As New DsObjects.DtAvailableForTradeDataTable
                Dim dtp As New DsObjects.DtNewPortfDataTable

                ' SyncLock only excludes other blocks that lock the same grid instance; it does
                ' not stop the grid's own UI updates.
                SyncLock UltraGrid2
                    UltraGrid2.DataSource = dtb
                    UltraGrid2.DataBind()

                End SyncLock

                SyncLock Holding
                    Holding.DataSource = dtp
                    Holding.DataBind()


                End SyncLock


                If Not CalledWithUserID Then
                Else
                    ' The flag is cleared first, so the cached portfolio and cash data are
                    ' replayed only once per call with a user ID; each replay has its own Try so
                    ' one failure does not block the other.
                    CalledWithUserID = False
                    If Not IsNothing(TempDTPort) Then
                        Try

                            portHandler(currentUser, TempDTPort)
                        Catch ex As Exception

                        End Try
                    End If

                    If Not IsNothing(TempCashData) Then
                        Try

                            cashIscoming(TempCashData.id, TempCashData.name, TempCashData.ds)
                        Catch ex As Exception

                        End Try
                    End If

                End If

                ' GridLayout is started without being awaited.
                Task.Factory.StartNew(AddressOf GridLayout)

                ' Setting cmdSubmit as AcceptButton makes Enter on the form press Submit once an
                ' account is loaded.
                Me.AcceptButton = cmdSubmit


            End If
        Catch ex As Exception

        End Try


    End Sub

End Class
End Namespace
