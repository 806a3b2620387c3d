' Handles the grouped order grid's context-menu commands, mouse and column-chooser events, a timed
' re-sort and the expiry of cell highlights. Menu handlers read the symbol from cell 5 and the
' market from cell 6 of the selected row, resolve a ticker id with GetTickerID, and then raise an
' event or open a form, mostly after Master.BroadCastBackRequest. Sorting runs from a threading
' timer (RunTimer2, then TimerTask2, then sortOrders1), which moves onto the UI thread and is
' guarded by the isSorting and IsrefreshingManageOrders flags. SetValue queues
' "time,row,column,band" strings that RestAfterColoring parses, resetting each cell's appearance
' and dropping entries older than 0.75 seconds. Option Compare Text makes string comparisons here,
' such as column keys and control names, case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTree
Imports System.ComponentModel
Imports System.Reflection
Imports Infragistics.Win

Namespace CYBENIX
Partial Public Class Igroup
    Inherits System.Windows.Forms.UserControl

    '#Region "Varibales and Objects"


    Private Sub MarketDepthToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketDepthToolStripMenuItem.Click
        ' Any exception, for example when no parent row is selected, is swallowed, so a failed
        ' click does nothing visible.
        Try
            Master.BroadCastBackRequest()
            ' Both depth items write the Depth State setting before raising the event. This one
            ' writes "2", and mdp2 writes "1". This one also sets the CybenixQ Mode.
            SaveSetting("CybenixTrader", "Depth", "State", "2")
            SaveSetting("CybenixTrader", "CybenixQ", "Mode", "2")
            ' Pending window messages are pumped before the event is raised.
            Application.DoEvents()
            ' Cell 5 gives the symbol and cell 6 the market, and "1" is passed to GetTickerID. The
            ' conditional-order and alert handlers pass "0" and read from Selected_Row instead.
            RaiseEvent MarketDepthEvent(Selected_Row_parent.Cells(5).Value, GetTickerID(Selected_Row_parent.Cells(5).Value, "1", Selected_Row_parent.Cells(6).Value))
        Catch ex As Exception

        End Try

    End Sub

    Private Sub FullQuoteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FullQuoteToolStripMenuItem.Click
        ' Uses the same parent-row symbol and ticker lookup as the depth handlers, but with no Try
        ' block around it.
        Master.BroadCastBackRequest()
        RaiseEvent FullQouteRequest(Selected_Row_parent.Cells(5).Value, GetTickerID(Selected_Row_parent.Cells(5).Value, "1", Selected_Row_parent.Cells(6).Value))
    End Sub

    Private Sub SymbolTradesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SymbolTradesToolStripMenuItem.Click
        Master.BroadCastBackRequest()
        RaiseEvent PreTradesEvent(Selected_Row_parent.Cells(5).Value, GetTickerID(Selected_Row_parent.Cells(5).Value, "1", Selected_Row_parent.Cells(6).Value))
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The menu header is set when the menu opens, so it names the parent row current at that
        ' moment.
        ToolStripMenuItemCurrentSymbol.Text = Selected_Row_parent.Cells(5).Value
    End Sub

    Public Sub addHandlers()
        ' Removing the handler before adding it keeps a single subscription however often
        ' addHandlers is called. RemoveHandler on a handler that was never added has no effect.
        RemoveHandler Master.objMasterAPIConnection.RefreshFiltersOnManageOrderGrids, AddressOf RefreshFilters
        AddHandler Master.objMasterAPIConnection.RefreshFiltersOnManageOrderGrids, AddressOf RefreshFilters
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        ' Runs the same hiding step as the built-in chooser path. The dialog bound to iGridgrouped
        ' is then shown modally, so BroadCastFrontRequiest runs only after it closes.
        HideColsFromColumnsChoser()
        Master.BroadCastBackRequest()
        Dim DLG As New dlgColumnCh
        DLG.colCh.SourceGrid = iGridgrouped
        DLG.ShowDialog()
        Master.BroadCastFrontRequiest()
    End Sub
    Private Sub iGridgrouped_BeforeColumnChooserDisplayed(sender As Object, e As BeforeColumnChooserDisplayedEventArgs) Handles iGridgrouped.BeforeColumnChooserDisplayed
        ' Sets up the grid's own column chooser: centred, 200 by 300, disposed on close, and
        ' listing only hidden columns from every band.
        Try
            HideColsFromColumnsChoser()
            CType(e.Dialog, Form).StartPosition = FormStartPosition.CenterScreen
            CType(e.Dialog, Form).Size = New Size(200, 300)
            e.Dialog.DisposeOnClose = DefaultableBoolean.True
            e.Dialog.ColumnChooserControl.MultipleBandSupport = MultipleBandSupport.DisplayColumnsFromAllBands
            e.Dialog.ColumnChooserControl.Style = ColumnChooserStyle.HiddenColumnsOnly
        Catch ex As Exception

        End Try
    End Sub

    Private Sub iGridgrouped_InitializeRow(sender As Object, e As InitializeRowEventArgs)
        Dim uaa As Boolean
    End Sub
    Public Sub RefreshFilters()
        ' Runs when RefreshFiltersOnManageOrderGrids fires (see addHandlers) and re-applies column
        ' filters between StartUpdate and Stopupdate.
        Try
            StartUpdate()
            iGridgrouped.DisplayLayout.RefreshFilters()
            Stopupdate()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub iGridgrouped_MouseEnterElement(sender As Object, e As UIElementEventArgs) Handles iGridgrouped.MouseEnterElement
        Try
            ' BeginInvoke needs a window handle, so the handler exits when the control has none or
            ' the grid is gone.
            If Not Me.IsHandleCreated Or iGridgrouped.IsDisposed Then Exit Sub
            If iGridgrouped.InvokeRequired Then
                ' A call from another thread is re-posted asynchronously with the same sender and
                ' arguments.
                iGridgrouped.BeginInvoke(New MouseElement(AddressOf iGridgrouped_MouseEnterElement), sender, e)
            Else
                Dim v_row As UltraGridRow
                ' GetContext returns Nothing when the element is outside a row, such as a header,
                ' so the row part is skipped.
                v_row = e.Element.GetContext(GetType(UltraGridRow))
                If Not IsNothing(v_row) Then
                    ' Only expandable (parent) rows get a tooltip, taken from their Fullname cell.
                    If v_row.IsExpandable = True Then

                        v_row.ToolTipText = v_row.Cells("Fullname").Value

                    End If
                End If
                Dim v_cell As UltraGridCell
                v_cell = e.Element.GetContext(GetType(UltraGridCell))
                If Not IsNothing(v_cell) Then

                    ' The hand cursor is set on the user control rather than on the grid. The
                    ' leave handler restores it for the same column.
                    If v_cell.Column.Key.ToString = "Action" Then Me.Cursor = Windows.Forms.Cursors.Hand

                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub iGridgrouped_MouseLeaveElement(sender As Object, e As UIElementEventArgs) Handles iGridgrouped.MouseLeaveElement

        Try
            Dim v_cell As UltraGridCell
            v_cell = e.Element.GetContext(GetType(UltraGridCell))
            If Not IsNothing(v_cell) Then

                ' The cursor goes back to default only when leaving an Action cell, which pairs
                ' with the enter handler.
                If v_cell.Column.Key.ToString = "Action" Then Me.Cursor = Windows.Forms.Cursors.Default

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AutoFitColumnsToWidthToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoFitColumnsToWidthToolStripMenuItem.Click
        Try
            ' The check mark and the fit style are switched together, so checked always means
            ' ResizeAllColumns and unchecked means None.
            If AutoFitColumnsToWidthToolStripMenuItem.Checked = True Then
                AutoFitColumnsToWidthToolStripMenuItem.Checked = False
                iGridgrouped.DisplayLayout.AutoFitStyle = AutoFitStyle.None
            Else
                AutoFitColumnsToWidthToolStripMenuItem.Checked = True
                iGridgrouped.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        frm.ExportExcutionToExcel()
    End Sub

    Public Sub RunTimer2()
        Dim StateObj As New Master.StateObjClass()
        StateObj.TimerCanceled = False
        StateObj.SomeValue = 1

        ' Create the delegate.
        Dim TimerCallback As System.Threading.TimerCallback =
        New System.Threading.TimerCallback(AddressOf TimerTask2)

        ' The first tick comes after 5000 ms and then every 5000 ms, on a thread-pool thread that
        ' calls TimerTask2 with StateObj. The timer is kept in TimerItem so that StopTimerObject
        ' can halt it.
        TimerItem = New System.Threading.Timer(TimerCallback, StateObj, 5000, 5000)
        ' Save a reference to the timer so that it can be canceled in case something goes wrong or in time out.
        StateObj.TimerReference = TimerItem

    End Sub
    Public Sub TimerTask2(ByVal StateObj As Object)
        ' A tick is skipped while manage orders are refreshing or a sort is already running.
        ' sortOrders1 moves itself onto the UI thread.
        If IsrefreshingManageOrders Then Exit Sub
        If isSorting Then Exit Sub
        sortOrders1()
        Try
            ' Only the control named "IgroupConsol2" stops its timer, and only once its window
            ' handle no longer exists.
            If Not Me.IsHandleCreated And Me.Name = "IgroupConsol2" Then
                StopTimerObject()


            End If
        Catch ex As Exception

        End Try

    End Sub
    Public Sub StopTimerObject()
        Try
            If TimerItem IsNot Nothing Then
                ' Change(-1, -1) is Timeout.Infinite for both due time and period, which stops
                ' further callbacks. Clearing the reference makes any later call a no-op.
                TimerItem.Change(-1, -1)
                TimerItem = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does the same as TimerTask2 but takes no state argument, and it stops the timer inline
    ''' instead of calling StopTimerObject.
    ''' </summary>
    Public Sub TimerTaskSortOrders()
        If IsrefreshingManageOrders Then Exit Sub
        If isSorting Then Exit Sub
        sortOrders1()
        Try
            If Not Me.IsHandleCreated And Me.Name = "IgroupConsol2" Then

                If TimerItem IsNot Nothing Then
                    TimerItem.Change(-1, -1)
                    TimerItem = Nothing
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' SetState is non-public, so calling it through reflection needs member-access permission.
    ''' </summary>
    <Security.Permissions.ReflectionPermission(Security.Permissions.SecurityAction.Demand, MemberAccess:=True)>
    Friend Sub ResetExceptionState(control As Control)

        ' Create the arguments for the control's non-public
        ' SetState method, clearing the state that marks an
        ' exception raised while painting.
        Dim args() As Object = {&H400000, False}

        ' Call the control's SetState method.
        GetType(Control).InvokeMember("SetState",
            BindingFlags.Instance Or BindingFlags.NonPublic Or
            BindingFlags.InvokeMethod, Nothing, control, args)

    End Sub

    Public Sub sortOrders1()
        Try
            If Not Me.IsHandleCreated Or iGridgrouped.IsDisposed Then Exit Sub
            If iGridgrouped.InvokeRequired Then
                ' Invoke is synchronous, so the timer thread waits until the sort has finished on
                ' the UI thread.
                iGridgrouped.Invoke(New Definitions.GeneralDelegate(AddressOf sortOrders1))
            Else
                Console.WriteLine(Me.Name & " In Sorting")
                Try
                    isSorting = True
                    ' And binds tighter than Or, so this reads (SortOrders And ForcSort) Or (Name
                    ' = "Igroup1" And AutoSortMyOrdersTab). For example, SortOrders True, ForcSort
                    ' False, name Igroup1 and AutoSortMyOrdersTab True still sorts.
                    If Master.SortOrders And ForcSort Or Me.Name = "Igroup1" And Master.AutoSortMyOrdersTab Then
                        ' Igroup1 skips sorting while the broker filter is on, and clears
                        ' isSorting first so later ticks are not blocked.
                        If Me.Name = "Igroup1" And IsDoFilterForBroker = True Then
                            isSorting = False
                            Exit Sub
                        End If
                        ' Locking the grid serialises this sort with any other code that locks the
                        ' same grid object.
                        SyncLock iGridgrouped

                            ' Row synchronisation and layout are suspended so the re-sort does not
                            ' redraw row by row, and both are resumed in reverse order afterwards.
                            iGridgrouped.SuspendRowSynchronization()
                            iGridgrouped.SuspendLayout()
                            Dim band0 As UltraGridBand
                            band0 = iGridgrouped.DisplayLayout.Bands(0)
                            band0.SortedColumns.RefreshSort(True)
                            ' Clearing the flag means the next tick sorts again only if SortOrders
                            ' is set once more, or if the Igroup1 auto-sort clause holds.
                            Master.SortOrders = False
                            Try
                                ResetExceptionState(iGridgrouped)
                                ' After the paint-error state is cleared, Invalidate makes the
                                ' re-sorted grid repaint.
                                iGridgrouped.Invalidate()


                            Catch ex As Exception

                            End Try

                            iGridgrouped.ResumeLayout()
                            iGridgrouped.ResumeRowSynchronization()

                        End SyncLock
                        isSorting = False
                    End If
                    isSorting = False
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
        Console.WriteLine(Me.Name & " Out Of  Sorting")
    End Sub

    Public Sub TimerTask(ByVal StateObj As Object)
        ' Timer callback that works through the colouring queue.
        RestAfterColoring(False)

    End Sub

    Public Sub RestAfterColoring(ByVal Force As Boolean)

        ' Each entry in Q is "timer,row,column,band" as written by SetValue. An empty queue
        ' returns at once.
        If Q.Count = 0 Then Exit Sub
        ' Any failing statement, such as a row index that no longer exists, is skipped and the
        ' loop carries on.
        On Error Resume Next
        Dim str As String
        Dim strindex As Integer
        Dim ctime As Double
        Dim R_index As Integer
        Dim c_index As Integer
        Dim n As Integer

        Recheck_Ctr = Recheck_Ctr + 1
        ' The loop runs Q.Count times but always peeks at the head. For "100.5,3,7,0": ctime is
        ' 100.5, R_index is 3 and c_index is 7. At Timer 101.3 the gap is 0.8, which exceeds 0.75,
        ' so the entry is removed and cell 7 of row 3 is reset.
        For n = 1 To Q.Count
            str = Q.Peek
            strindex = InStr(1, str, ",", CompareMethod.Text)
            ctime = Val(Microsoft.VisualBasic.Left(str, strindex - 1))
            str = Mid(str, strindex + 1)

            strindex = InStr(1, str, ",", CompareMethod.Text)
            R_index = Microsoft.VisualBasic.Left(str, strindex - 1)
            c_index = Split(Mid(str, strindex + 1), ",")(0)
            ' DateAndTime.Timer counts seconds since midnight, so entries expire after three
            ' quarters of a second.
            If DateAndTime.Timer - ctime > 0.75 Then
                Q.Dequeue()
            End If
            iGridgrouped.Rows(R_index).Cells(c_index).Appearance.Reset()
        Next

    End Sub

    Public Sub SetValue(r_id As Integer, c_id As Integer, b_id As Integer)

        Dim strparam1 As String
        Try
            ' Commas in the time are turned into dots because Val reads only "." as a decimal
            ' point, and the comma is also the field separator.
            strparam1 = DateAndTime.Timer.ToString.Replace(",", ".") & "," & r_id & "," & c_id & "," & b_id
            Q.Enqueue(strparam1)
        Catch ex As Exception

        End Try


    End Sub


    Private Sub iGridgrouped_BeforeRowInsert(sender As Object, e As BeforeRowInsertEventArgs) Handles iGridgrouped.BeforeRowInsert

    End Sub



    Private Sub iGridgrouped_CellChange(sender As Object, e As CellEventArgs) Handles iGridgrouped.CellChange

    End Sub

    Private Sub UltraDataGrouped_CellDataUpdated(sender As Object, e As CellDataUpdatedEventArgs) Handles UltraDataGrouped.CellDataUpdated

    End Sub
    Private Sub NewConditionalOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewConditionalOrderToolStripMenuItem.Click
        Try

            ' Acts only on expandable rows, opening AddTrigger in order mode with limit, buy and
            ' the first condition and operator preselected.
            If Selected_Row.IsExpandable = True Then
                Master.BroadCastBackRequest()
                Dim r As New AddTrigger
                r.Called = True
                ' Nothing becomes an empty string first. An id of "" or 0 leaves the user-name box
                ' blank.
                If mappedUserId Is Nothing Then mappedUserId = ""
                r.txtUName.Text = mappedUserId
                If mappedUserId = "" OrElse mappedUserId = 0 Then r.txtUName.Text = ""

                ' Leave handler is called directly to run its logic on the prefilled user name.
                r.txtUName_Leave(Nothing, Nothing)
                r.txtEmail.Text = MappedEmail

                r.RBOrder.Checked = True
                r.Symbol = Selected_Row.Cells(5).Value
                r.Mkt = Selected_Row.Cells(6).Value
                Dim tickerId As Integer
                tickerId = GetTickerID(Selected_Row.Cells(5).Value, "0", Selected_Row.Cells(6).Value)
                r.tickerId = tickerId
                ' The symbol box and the "symbol@market" label both use TickerSymbol for the
                ' resolved ticker id.
                r.cbSymbols.Text = TickerSymbol(tickerId)
                r.lblSymbolDisc.Text = TickerSymbol(tickerId) & "@" & r.Mkt
                r.RBLimit.Checked = True
                r.CBOCondition.SelectedIndex = 0
                r.CBOperator.SelectedIndex = 0
                r.RBBuy.Checked = True
                ' Shown modelessly. Focus goes to the user name if it is blank or "0", and to the
                ' amount otherwise.
                r.Show()
                If r.txtUName.Text = "" Or r.txtUName.Text = "0" Then
                    r.txtUName.Focus()
                Else
                    r.txtOpAmount.Focus()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub NewAlertToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewAlertToolStripMenuItem.Click
        Try

            If Selected_Row.IsExpandable = True Then


                Master.BroadCastBackRequest()

                Dim r As New AddTrigger
                r.Called = True
                If mappedUserId Is Nothing Then mappedUserId = ""
                r.txtUName.Text = mappedUserId
                If mappedUserId = "" OrElse mappedUserId = 0 Then r.txtUName.Text = ""

                r.txtUName_Leave(Nothing, Nothing)
                r.txtEmail.Text = MappedEmail
                r.RBAlert.Checked = True
                ' The alert form is prepared like the conditional order, but the alert radio's
                ' change handler is called directly, and the limit and buy defaults are not set.
                r.RBAlert_CheckedChanged(Nothing, Nothing)
                r.Symbol = Selected_Row.Cells(5).Value
                r.Mkt = Selected_Row.Cells(6).Value
                Dim tickerId As Integer
                tickerId = GetTickerID(Selected_Row.Cells(5).Value, "0", Selected_Row.Cells(6).Value)
                r.tickerId = tickerId
                r.cbSymbols.Text = TickerSymbol(tickerId)
                r.lblSymbolDisc.Text = TickerSymbol(tickerId) & "@" & r.Mkt
                r.CBOCondition.SelectedIndex = 0


                r.CBOperator.SelectedIndex = 0
                r.Show()

                If r.txtUName.Text = "" Or r.txtUName.Text = "0" Then
                    r.txtUName.Focus()
                Else
                    r.txtOpAmount.Focus()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub iGridgrouped_BeforeSortChange(sender As Object, e As BeforeSortChangeEventArgs) Handles iGridgrouped.BeforeSortChange
        ' InSort and DoneSort bracket each sort change made in the grid.
        RaiseEvent InSort()
    End Sub

    Private Sub iGridgrouped_AfterSortChange(sender As Object, e As BandEventArgs) Handles iGridgrouped.AfterSortChange
        RaiseEvent DoneSort()
    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles mdp2.Click

        Try
            Master.BroadCastBackRequest()
            ' Unlike the other depth item, this leaves the CybenixQ Mode setting as it is.
            SaveSetting("CybenixTrader", "Depth", "State", "1")
            Application.DoEvents()
            RaiseEvent MarketDepthEvent(Selected_Row_parent.Cells(5).Value, GetTickerID(Selected_Row_parent.Cells(5).Value, "1", Selected_Row_parent.Cells(6).Value))
        Catch ex As Exception

        End Try

    End Sub



    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' Call the OnPaint method of the base class. 
        Try
            ' If the base paint throws, a repaint is requested and the full exception text is
            ' shown in a message box.
            MyBase.OnPaint(e)
        Catch ex As Exception
            Me.Invalidate()
            MsgBox(ex.ToString)

        End Try

    End Sub

    Private Sub iGridgrouped_Paint(sender As Object, e As PaintEventArgs) Handles iGridgrouped.Paint
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click

    End Sub

    Private Sub AddCallReferenceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddCallReferenceToolStripMenuItem.Click
        Master.BroadCastBackRequest()

        Dim objFrmAddCallRef As New frmAddCallRef
        ' The order number comes from the "OrderId" cell. The dialog is modal, so
        ' BroadCastFrontRequiest runs after it closes.
        objFrmAddCallRef.SelectedOrderNo = Selected_Row.Cells("OrderId").Value.ToString
        objFrmAddCallRef.ShowDialog()
        Master.BroadCastFrontRequiest()
    End Sub

    Private Sub ManualFillToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManualFillToolStripMenuItem.Click

        ' Continues only when StatusForMultiOrders matches one of six status strings, in English
        ' or Arabic. Option Compare Text ignores case for the English ones.
        If StatusForMultiOrders = "Pending" Or StatusForMultiOrders = "Active" Or StatusForMultiOrders = "قيد التنفيذ" Or StatusForMultiOrders = "فعّال" Or StatusForMultiOrders = "Sent" Or StatusForMultiOrders = "تم إرساله" Then
            Dim frm As New frmManualFill
            ' Only the control named "IgroupMultiOrderPage" opens the form in multi-order mode.
            If Me.Name = "IgroupMultiOrderPage" Then
                frm.IsMultiOrder = True
            Else
                frm.IsMultiOrder = False
            End If
            ' The form gets the selected row if it is expandable, and otherwise that row's parent.
            If Selected_Row.IsExpandable = True Then
                frm.Selected_row = Selected_Row
            Else
                frm.Selected_row = Selected_Row.ParentRow
            End If


            ' Shown modelessly, with no broadcast request before or after.
            frm.Show()
        End If

    End Sub

End Class
End Namespace
