' Handles the events of the parent-order grid and its menus, buttons and filter boxes. A mouse
' click or an Up/Down key sets Selected_Row, and the context-menu items, key shortcuts and
' confirmation panels then act on that row. Most actions either open a server page under
' ServerPath or call a server API and then ResetTimer. Only Open/New rows show the Chk box,
' checked rows are highlighted, and the multi-child action collects them. StartUpdate and
' StopUpdate suspend and resume grid layout around cell changes, and Option Compare Text makes
' every string "=" and "<>" here case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

#Region "Definitions"
#End Region

#Region "Context Menus Events"
    ''' <summary>
    ''' Opens the market-data window for the selected row's ticker, using TidVsMKT indexed by that
    ''' ticker ID to supply the market argument.
    ''' </summary>
    Private Sub TimeAndSalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeAndSalesToolStripMenuItem.Click
        ' Selected_Row stays Nothing until a row is clicked or reached with Up/Down, so this menu
        ' does nothing before then.
        If IsNothing(Selected_Row) Then Exit Sub
        Dim tid As Integer = CInt(Selected_Row.Cells("TickerID").Value.ToString)
        Dim sym As String = Selected_Row.Cells("Symbol").Value.ToString
        Start_MDP(tid, sym, TidVsMKT(tid).ToString, 2)
    End Sub
    Private Sub NewsBlogsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewsBlogsToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        Dim tid As Integer = CInt(Selected_Row.Cells("TickerID").Value.ToString)
        Dim sym As String = Selected_Row.Cells("Symbol").Value.ToString
        ' The ticker ID is passed on as text, after the CInt round-trip.
        OpenNews(tid.ToString, sym)
    End Sub
    ''' <summary>
    ''' Delete and A act only when the order is locked by the current user (LockedByBrokerID equals
    ''' tmpUserID) or is unlocked (LockedBy "NONE"). With no selected row, the cell access throws
    ''' and the empty Catch swallows it, so the key does nothing.
    ''' </summary>
    Private Sub iGridMultiOrders2_KeyDown(sender As Object, e As KeyEventArgs) Handles iGridMultiOrders2.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Delete
                    If Selected_Row.Cells("LockedByBrokerID").Value.ToString = tmpUserID.ToString Or Selected_Row.Cells("LockedBy").Value.ToString.ToUpper = "NONE" Then
                        CancelOrderToolStripMenuItem_Click(Nothing, Nothing)
                    End If
                    ' Delete is marked handled even when the lock check fails, so the grid never
                    ' processes the key itself. A is not marked handled and still reaches the
                    ' grid.
                    e.Handled = True
                Case Keys.A
                    If Selected_Row.Cells("LockedByBrokerID").Value.ToString = tmpUserID.ToString Or Selected_Row.Cells("LockedBy").Value.ToString.ToUpper = "NONE" Then
                        NewAlgorithmToolStripMenuItem_Click(Nothing, Nothing)
                    End If
                Case Else : e.Handled = False
            End Select
        Catch ex As Exception

        End Try
    End Sub
#End Region

    Private Sub frmMultiOrders2_ControlRemoved(sender As Object, e As ControlEventArgs)
    End Sub

#Region "Menu options"
    ''' <summary>
    ''' Puts a one-line fill summary on the clipboard, such as "&lt;time&gt; BOUGHT (ABC isin bbg)
    ''' 100 at Avg 12.5 (USD) for ORDER ID=7 CLIENTREF=x". Any Type other than BUY, in any case, is
    ''' reported as SOLD.
    ''' </summary>
    Private Sub CopyOrderFillDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyOrderFillDetailsToolStripMenuItem.Click
        If Not IsNothing(Selected_Row) Then
            Dim str As String = String.Empty
            Dim date8 As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
            With Selected_Row
                If .Cells("Type").Value.ToString.ToUpper = "BUY" Then
                    ' Val turns the Average cell into a number, so text such as "12.50" prints as
                    ' "12.5" and non-numeric text prints as 0.
                    str = date8 & " BOUGHT (" & .Cells("Symbol").Value.ToString & " " & .Cells("ISIN").Value.ToString & " " &
                                    .Cells("BBG").Value.ToString & ") " & .Cells("CompletedQuantity").Value.ToString & " at Avg " & Val(.Cells("Average").Value).ToString & " (" & .Cells("Currency").Value.ToString & ") for ORDER ID=" & .Cells("ID").Value.ToString &
                                    " CLIENTREF=" & .Cells("ClientRef").Value.ToString
                Else
                    str = date8 & " SOLD (" & .Cells("Symbol").Value.ToString & " " & .Cells("ISIN").Value.ToString & " " &
                                .Cells("BBG").Value.ToString & ") " & .Cells("CompletedQuantity").Value.ToString & " at Avg " & Val(.Cells("Average").Value).ToString & " (" & .Cells("Currency").Value.ToString & ") for ORDER ID=" & .Cells("ID").Value.ToString &
                                    " CLIENTREF=" & .Cells("ClientRef").Value.ToString
                End If
            End With
            ' The text always contains at least the timestamp, so it is never empty when it
            ' reaches the clipboard.
            Clipboard.SetText(str)
        End If
    End Sub
    Private Sub ExportToExcelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ExportToExcel()
    End Sub
    ''' <summary>
    ''' Saves the Status column's text color, sets it to white for the export and restores it
    ''' afterwards. Cancelling exits before the color changes, so skipping the restore on that path
    ''' leaves the grid unchanged.
    ''' </summary>
    Private Sub ExportToExcel()
        Dim originalClr
        originalClr = iGridMultiOrders2.DisplayLayout.Bands(0).Columns("Status").CellAppearance.ForeColor
        Try
            ' The suggested name is "ParentOrders-" followed by the year, month, day, hour and
            ' minute, so two exports in the same minute propose the same name.
            SaveFileDialog1.FileName = "ParentOrders-" & Now.ToString("yyyy-MM-dd-HH-mm")
            Dim dialogResult As DialogResult = SaveFileDialog1.ShowDialog(Me)
            If dialogResult = DialogResult.Cancel Then Exit Sub
            Dim excelLocation As String = SaveFileDialog1.FileName
            iGridMultiOrders2.DisplayLayout.Bands(0).Columns("Status").CellAppearance.ForeColor = Color.White
            ' The exporter belongs to the frm instance, not this form, and writes the grid as
            ' currently laid out, including the temporary Status color. Process.Start then opens
            ' the file with its associated application.
            frm.UltraGridExcelExporter1.Export(iGridMultiOrders2, excelLocation)
            Process.Start(excelLocation)
        Catch ex As System.Exception
            MessageBox.Show(Me, ex.Message, "Export to Excel", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs after any export failure too, because the Try catches the exception.
        iGridMultiOrders2.DisplayLayout.Bands(0).Columns("Status").CellAppearance.ForeColor = originalClr
    End Sub

#End Region

    Private Sub iGridMultiOrders2_DoubleClickCell(sender As Object, e As DoubleClickCellEventArgs) Handles iGridMultiOrders2.DoubleClickCell
        ' Only a double-click on the Average cell reacts. A zero or non-numeric average means no
        ' fills, so nothing opens.
        If e.Cell.Column.Key = "Average" Then
            If Val(e.Cell.Value) = 0 Then Exit Sub
            ShowAvgFillQtyInfo()
        End If
    End Sub
    Private Sub ViewAverageCostBreakdownToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewAverageCostBreakdownToolStripMenuItem.Click
        ShowAvgFillQtyInfo()
    End Sub
    ''' <summary>
    ''' Checks the average again on Selected_Row, because the menu path arrives without that check.
    ''' Any error, such as no selected row, is swallowed. The two numbers are passed unchanged to
    ''' OpenSimpleWebPageInFullQ.
    ''' </summary>
    Private Sub ShowAvgFillQtyInfo()
        Try
            If Val(Selected_Row.Cells("Average").Value) = 0 Then Exit Sub
            Dim ROrderId As String = CStr(Selected_Row.Cells("Id").Value)
            OpenSimpleWebPageInFullQ(ServerPath & "/Brokers/multi_order_getAvgFillQtyInfo.php?concealedOrderId=" & ROrderId, "View Average Cost Breakdown", 300, 890)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ChkSortChilds_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSortChilds.CheckedChanged
        ' Only stores the flag. Code that sorts child orders reads AutoSortChildOrders later.
        AutoSortChildOrders = ChkSortChilds.Checked
    End Sub

    Private Sub ExpireParentOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExpireParentOrderToolStripMenuItem.Click
        ' Only a Yes answer contacts the server. No also skips ResetTimer.
        If MessageBox.Show("Are you sure you want to make this parent order expired?", "Expire Parent?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try

                Dim pPArams As New Dictionary(Of String, String)
                pPArams.Add("concealedOrderId", Selected_Row.Cells("id").Value.ToString)
                Dim response As String = GetSKPage(ServerPath & "/api/MultiOrderForceExpiryAPI.php?ConcealedOrderID=" & Selected_Row.Cells("id").Value.ToString, False, "", 0, "", "", "", 10000, False, False)
                ' The server reply is expected as "code|message". A reply without "|" throws and is
                ' reported by the Catch, which also calls ResetTimer.
                Dim arr As String() = response.Split("|")
                MessageBox.Show(arr(1).Replace("\", ""), "Expire Parent", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                ResetTimer()
            Catch ex As System.Exception
                MessageBox.Show(ex.Message, "Expire Parent", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ResetTimer()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Uses the same "code|message" reply as the expiry action, but a failure here is swallowed
    ''' silently and ResetTimer is then not called. When reached from BtnCancelReject, the user has
    ''' already confirmed once on the panel and is asked again here.
    ''' </summary>
    Private Sub RejectCancelRequestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RejectCancelRequestToolStripMenuItem.Click
        If MessageBox.Show("Are you sure you want to reject this cancel request?", "Reject Cancel Request?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try
                Dim response As String = GetSKPage(ServerPath.ToString & "/api/MultiOrderGUIRejectCancelRequestAPI.php?concealedOrderId=" & Selected_Row.Cells("id").Value.ToString, False, "", 0, "", "", "", 10000, False, False)
                Dim arr As String() = response.Split("|")
                MessageBox.Show(arr(1).Replace("\", ""), "Reject Cancel Request", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ResetTimer()
            Catch ex As System.Exception
            End Try
        End If
    End Sub
    Private Sub txtChildID_TextChanged(sender As Object, e As EventArgs) Handles txtChildID.TextChanged
        ' An empty box or a single space turns the child filter off. Any other text clears the
        ' parent-ID filter and resets every other filter to show all, so the child search spans
        ' all parent orders.
        If txtChildID.Text = "" Or txtChildID.Text = " " Then
            FChildID = False
            Selected_Row = Nothing
            DoFiltierChildOrder("")
        Else
            txtParentID.Text = ""
            FParentID = False
            FChildID = True
            ' Both paths clear the selection, because the previously selected row may be filtered
            ' out afterwards.
            Selected_Row = Nothing
            ResetToShowAllParentOrders()
            DoFiltierChildOrder("")
        End If
        ' Parent filtering runs after the flags above are set, so it sees the new child-filter
        ' state.
        DoParentFilter()
    End Sub
    Private Sub txtChildID_Enter(sender As Object, e As EventArgs) Handles txtChildID.Enter
        txtChildID.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI
        ' Selecting all on entry means typing replaces the previous ID instead of appending to it.
        txtChildID.SelectAll()
        SelectCustomTab()
    End Sub
    ''' <summary>
    ''' Each filter flag is set together with its checkbox or text box, so the flags and the
    ''' controls stay in step. Status, side and lock filters all become inclusive, and the text
    ''' filters are emptied and switched off.
    ''' </summary>
    Private Sub ResetToShowAllParentOrders()

        FCXLReq = True
        chkCXLReq.Checked = True

        FPFill = True
        ChkpFilled.Checked = True

        FBuy = True
        chkBuy.Checked = True

        FSell = True
        chkSell.Checked = True

        FExecuted = True
        chkExecuted.Checked = True

        FCancelled = True
        chkCancelled.Checked = True

        FOpen = True
        chkOpen.Checked = True

        FLockedByMe = True
        chkLockedByMe.Checked = True

        FlockedByOthers = True
        chkLockedByOthers.Checked = True

        FUnLocked = True
        chkUnLocked.Checked = True

        FExpired = True
        ChkExpired.Checked = True

        FISIN = False
        txtISIN.Text = ""

        FBBG = False
        txtBBG.Text = ""

        FParentID = False
        txtParentID.Text = ""

        FClientRef = False
        txtClientRef.Text = ""

    End Sub

    Private Sub iGridMultiOrders2_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles iGridMultiOrders2.ClickCell
        ' MouseDown records the button before the click arrives, so right-clicks never toggle a
        ' lock.
        If lastclick = "right" Then Exit Sub
        If e.Cell.Column.Key = "Locked" Then
            ' A Locked cell with no Tag has no lock action. Tag "U" locks the order, and any other
            ' tag unlocks it.
            If e.Cell.Tag Is Nothing Then Exit Sub
            ' The lock call runs between StartUpdate and StopUpdate, so grid layout stays
            ' suspended while the cell changes.
            StartUpdate()
            If e.Cell.Tag = "U" Then LockidOrder(e.Cell.Row.Cells("ID").Value.ToString) Else UnlockIt(e.Cell.Row.Cells("ID").Value.ToString)
            StopUpdate()
        End If
    End Sub
    Private Sub iGridMultiOrders2_AfterRowUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles iGridMultiOrders2.AfterRowUpdate
        ' Same rule as InitializeRow, applied again after an edit because the status may have
        ' changed. Only Open or New orders, in any case, keep a visible Chk box.
        Dim status As String = e.Row.Cells("Status").Value.ToString
        If status = "Open" Or status = "New" Then
            StartUpdate()
            e.Row.Cells("Chk").Hidden = False
            StopUpdate()
        Else
            StartUpdate()
            ' Other statuses get style 27, a hidden box and a False value. BtnExecMultiChild skips
            ' hidden boxes, so these rows can never be sent for multi-child execution.
            e.Row.Cells("Chk").Style = CType(27, ColumnStyle)
            e.Row.Cells("Chk").Hidden = True
            e.Row.Cells("Chk").Value = False
            StopUpdate()
        End If
    End Sub
    Private Sub iGridMultiOrders2_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles iGridMultiOrders2.InitializeRow
        ' Runs as each row is created or refreshed, so the Chk rule holds from the first display
        ' onward.
        Dim status As String = e.Row.Cells("Status").Value.ToString
        If status = "Open" Or status = "New" Then
            StartUpdate()
            e.Row.Cells("Chk").Hidden = False
            StopUpdate()
        Else
            StartUpdate()
            e.Row.Cells("Chk").Style = CType(27, ColumnStyle)
            e.Row.Cells("Chk").Hidden = True
            e.Row.Cells("Chk").Value = False
            StopUpdate()
        End If
    End Sub


    ''' <summary>
    ''' Updates the row's lock look locally first and ignores any error there, so the unlock request
    ''' is still posted. The look is changed on Selected_Row, while the ID comes from the caller.
    ''' </summary>
    Private Sub UnlockIt(ByVal id As String)
        Dim pPArams As New Dictionary(Of String, String)
        pPArams.Add("id", id)
        pPArams.Add("action", "removeLock")
        Dim response As String
        Try
            ShowAsLocked(Selected_Row, False)
        Catch ex As System.Exception
        End Try
        ' The server receives the id and the "removeLock" action as POST fields. ResetTimer runs
        ' afterwards whatever the response is.
        response = PostSKPage(ServerPath.ToString() & "/API/MultiClientOrderUnlockAPI.php", pPArams)
        ResetTimer()
    End Sub
#Region "Update Mods"
    Public Sub StartUpdate()
        ' Invoke reruns this method on the grid's UI thread when it is called from another thread,
        ' so callers on any thread may use it.
        If iGridMultiOrders2.InvokeRequired Then
            iGridMultiOrders2.Invoke(New GeneralDelegate(AddressOf StartUpdate))
        Else
            ' Each StartUpdate must be paired with a StopUpdate. StopUpdate resumes in the reverse
            ' order: row synchronization first, then layout.
            iGridMultiOrders2.SuspendLayout()
            iGridMultiOrders2.SuspendRowSynchronization()
        End If
    End Sub
    Public Sub StopUpdate()
        If iGridMultiOrders2.InvokeRequired Then
            iGridMultiOrders2.Invoke(New GeneralDelegate(AddressOf StopUpdate))
        Else
            iGridMultiOrders2.ResumeRowSynchronization()
            iGridMultiOrders2.ResumeLayout()
        End If
    End Sub
#End Region

    Private Sub iGridMultiOrders2_MouseEnterElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs) Handles iGridMultiOrders2.MouseEnterElement
        Try
            ' Non-cell elements such as headers and scrollbars leave the cursor unchanged.
            If Not TypeOf e.Element Is Infragistics.Win.UltraWinGrid.CellUIElement Then Exit Sub
            Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = DirectCast(e.Element.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell)), Infragistics.Win.UltraWinGrid.UltraGridCell)
            If Not IsNothing(cell) Then
                If cell.Column.Key = "Locked" Then
                    ' The hand cursor appears only over Locked cells that show an image, which
                    ' marks them as clickable. Leaving any Locked cell restores the default
                    ' cursor.
                    If cell.Appearance.Image IsNot Nothing Then Me.iGridMultiOrders2.Cursor = Cursors.Hand
                End If
            End If
        Catch ex As System.Exception
        End Try
    End Sub
    Private Sub iGridMultiOrders2_MouseLeaveElement(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementEventArgs) Handles iGridMultiOrders2.MouseLeaveElement
        Try
            If Not TypeOf e.Element Is Infragistics.Win.UltraWinGrid.CellUIElement Then Exit Sub
            Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = DirectCast(e.Element.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell)), Infragistics.Win.UltraWinGrid.UltraGridCell)
            If Not IsNothing(cell) Then
                If cell.Column.Key = "Locked" Then
                    Me.iGridMultiOrders2.Cursor = Cursors.Default
                End If
            End If
        Catch ex As System.Exception
        End Try
    End Sub
    Private Sub iGridMultiOrders2_LocationChanged(sender As Object, e As EventArgs) Handles iGridMultiOrders2.LocationChanged

    End Sub
    ''' <summary>
    ''' A click selects the parent order (its children show below and the menu fits it); the right button opens the menu.
    ''' </summary>
    Private Sub iGridMultiOrders2_MouseClick(sender As Object, e As MouseEventArgs) Handles iGridMultiOrders2.MouseClick
        If IsNothing(iGridMultiOrders2.ActiveRow) Then Exit Sub
        ' Within this file, Selected_Row is set here, set on Up/Down release and cleared by the
        ' child-ID filter. Every menu, key and panel action reads it.
        Selected_Row = iGridMultiOrders2.ActiveRow
        AfterSelectingRow()
        If e.Button = Windows.Forms.MouseButtons.Right Then ContextM.Show(iGridMultiOrders2, e.Location)
    End Sub

    Private Sub iGridMultiOrders2_KeyUp(sender As Object, e As KeyEventArgs) Handles iGridMultiOrders2.KeyUp
        ' Only Up and Down update the selection. Other navigation keys move ActiveRow without
        ' changing Selected_Row.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Selected_Row = iGridMultiOrders2.ActiveRow
            AfterSelectingRow()
        End If
    End Sub

    ''' <summary>
    ''' A double-click on an order with a cancel request asks whether to end it or reject the request; one with a
    ''' modify request shows the request.
    ''' </summary>
    Private Sub iGridMultiOrders2_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles iGridMultiOrders2.MouseDoubleClick
        If IsNothing(Selected_Row) Then Exit Sub
        ' A "Mod Req" order opens the modify request. Because its value is not "CXL Req", the next
        ' line then exits.
        If Selected_Row.Cells("CXLReq").Value.ToString = "Mod Req" Then ModifyRequestToolStripMenuItem_Click(Nothing, Nothing)
        If Selected_Row.Cells("CXLReq").Value.ToString <> "CXL Req" Then Exit Sub
        ' The cancel panel shows the order ID and offers approve (cancel the order), reject
        ' (refuse the request) or close.
        lblCencelReject.Text = "Cancel Parent Order # " & Selected_Row.Cells("ID").Value.ToString & " ?"
        PnlCancelReject.Visible = True
        PnlCancelReject.BringToFront()
    End Sub

    Private Sub BtnCancelApprove_Click(sender As Object, e As EventArgs) Handles BtnCancelApprove.Click
        PnlCancelReject.Visible = False
        ' Calls the cancel handler with Nothing arguments, so that handler works from
        ' Selected_Row, not from the panel.
        CancelOrderToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub BtnCancelReject_Click(sender As Object, e As EventArgs) Handles BtnCancelReject.Click
        PnlCancelReject.Visible = False
        RejectCancelRequestToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub BtnCancelClose_Click(sender As Object, e As EventArgs) Handles BtnCancelClose.Click
        PnlCancelReject.Visible = False
    End Sub

    ''' <summary>
    ''' Cancel/End Parent Order: asks whether to end the selected parent or reject it with a reason.
    ''' </summary>
    Private Sub EndOfDayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EndOfDayToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        ' The reason box is cleared each time, so an earlier reason is never carried over to
        ' another order.
        lblRejectOrder.Text = "  Reject or Cancel Parent Order # " & Selected_Row.Cells("ID").Value.ToString & " ?"
        txtRejectOrderReason.Text = ""
        PnlRejectOrCancelParent.Visible = True
        PnlRejectOrCancelParent.BringToFront()
    End Sub

    Private Sub BtnCancelParentOrder2_Click(sender As Object, e As EventArgs) Handles BtnCancelParentOrder2.Click
        PnlRejectOrCancelParent.Visible = False
        CancelOrderToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub BtnRejectOrderWithReason_Click(sender As Object, e As EventArgs) Handles BtnRejectOrderWithReason.Click
        PnlRejectOrCancelParent.Visible = False
        ' The panel hides even when no row is selected. The reason is sent as typed and may be
        ' empty.
        If IsNothing(Selected_Row) Then Exit Sub
        SendRejection(Selected_Row.Cells("ID").Value.ToString, txtRejectOrderReason.Text)
    End Sub

    Private Sub BtnClose2_Click(sender As Object, e As EventArgs) Handles BtnClose2.Click
        PnlRejectOrCancelParent.Visible = False
    End Sub

    Private Sub chkAutoSortFirst_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoSortFirst.CheckedChanged
        ' Only stores the flag for the code that sorts the list.
        AutoSortLatestFirst = chkAutoSortFirst.Checked
    End Sub

    Private Sub iGridMultiOrders2_MouseDown(sender As Object, e As MouseEventArgs) Handles iGridMultiOrders2.MouseDown
        ' Any button other than left, including the middle button, counts as "right" for
        ' ClickCell.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            lastclick = "left"
        Else : lastclick = "right"
        End If
    End Sub
    Private Sub ParentOrderHistoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParentOrderHistoryToolStripMenuItem.Click
        Try
            If (Selected_Row Is Nothing) Then Exit Sub
            Dim id As String = Selected_Row.Cells("ID").Value.ToString
            ' The ID goes into the query string as-is. Any error while opening the page is
            ' swallowed.
            Dim url As String = ServerPath.ToString & "/brokers/parent_history.php?win=1&concealedOrderId=" & id
            OpenSimpleWebPageInFullQ(url, "Parent History ~ Order# " & id, -1, -1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' These three resize handlers have no Handles clause, so they run only when attached with
    ''' AddHandler.
    ''' </summary>
    Private Sub frmMultiOrders2_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Right-aligns the New button with a 3-pixel margin and puts the Exec button 4 pixels to
        ' its left. For example, with Panel3 800 wide, New 100 and Exec 120, New.Left = 697 and
        ' Exec.Left = 800 - 227 = 573.
        btnNewMultiOrder.Left = Panel3.Width - (btnNewMultiOrder.Width + 3)
        BtnExecMultiChild.Left = Panel3.Width - (btnNewMultiOrder.Width + 3 + BtnExecMultiChild.Width + 4)
    End Sub

    Private Sub frmMultiOrders2_ResizeBegin(sender As Object, e As EventArgs)
        ' ShowWaiting is called only while isShowing is set, at both the start and the end of a
        ' resize.
        If isShowing Then
            ShowWaiting()
        End If
    End Sub

    Private Sub frmMultiOrders2_ResizeEnd(sender As Object, e As EventArgs)
        If (isShowing) Then
            ShowWaiting()
        End If
        btnNewMultiOrder.Left = Panel3.Width - (btnNewMultiOrder.Width + 3)
        BtnExecMultiChild.Left = Panel3.Width - (btnNewMultiOrder.Width + 3 + BtnExecMultiChild.Width + 4)
    End Sub


    ''' <summary>
    ''' Collects top-level rows whose Chk box is visible, checked and not filtered out. All of them
    ''' must share the Type and Symbol of the first such row.
    ''' </summary>
    Private Sub BtnExecMultiChild_Click(sender As Object, e As EventArgs) Handles BtnExecMultiChild.Click
        Dim ConcealedOrderIds As String = ""
        Dim iRow As Integer
        Dim CheckedRows = 0
        Dim isDiffrentRowSide As Boolean = False
        Dim LastSide As String = ""
        Dim LastSymbol As String = ""
        Dim FirstElement As Boolean = True

        Try
            For iRow = 0 To iGridMultiOrders2.Rows.Count - 1
                If iGridMultiOrders2.Rows(iRow).Cells("Chk").Hidden = False And CBool(iGridMultiOrders2.Rows(iRow).Cells("Chk").Value) = True And (iGridMultiOrders2.Rows(iRow).IsFilteredOut = False) Then
                    If FirstElement = True Then
                        FirstElement = False
                        LastSide = iGridMultiOrders2.Rows(iRow).Cells("Type").Value.ToString
                        LastSymbol = iGridMultiOrders2.Rows(iRow).Cells("Symbol").Value.ToString
                    End If
                    If LastSide <> iGridMultiOrders2.Rows(iRow).Cells("Type").Value.ToString Or LastSymbol <> iGridMultiOrders2.Rows(iRow).Cells("Symbol").Value.ToString Then
                        isDiffrentRowSide = True
                    End If
                    ' Each ID is prepended with a trailing comma, so checked rows 3 then 7 build
                    ' "7,3," and the list reaches the server in reverse grid order.
                    ConcealedOrderIds = iGridMultiOrders2.Rows(iRow).Cells("ID").Value.ToString & "," & ConcealedOrderIds
                    CheckedRows = CheckedRows + 1
                End If
            Next
        Catch ex As System.Exception
            MessageBox.Show(Me, ex.Message, "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' Rows that fail the checks are not counted, so ticking only hidden or filtered rows gives
        ' this message.
        If CheckedRows = 0 Then
            MessageBox.Show(Me, "Please select at least one parent order!", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim sMsg = ""

        ' One mismatch on either side or symbol blocks the whole batch, and nothing is opened.
        If isDiffrentRowSide = True Then
            sMsg = sMsg & "Please pay attention to the following:" & vbCrLf & vbCrLf
            sMsg = sMsg & " - The orders must be on the same direction." & vbCrLf
            sMsg = sMsg & " - The orders must be for the same symbol." & vbCrLf
            MessageBox.Show(Me, sMsg, "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try
            ' Remove drops the final comma ("7,3," becomes "7,3"). CheckedRows > 0 guarantees the
            ' string is not empty here.
            Dim TempPagePath As String = ServerPath.ToString & "/brokers/multi_parent_order_console.php?concealedOrderId=" & ConcealedOrderIds.Remove((ConcealedOrderIds.Length - 1), 1)
            Dim UId As String = "Execute Multi Child"
            Dim upage As String = "/brokers/multi_parent_order_console.php?concealedOrderId=" & ConcealedOrderIds.Remove((ConcealedOrderIds.Length - 1), 1)
            ' Only the relative page path is passed here. The numbers go unchanged to
            ' Open_WEB_ContentPage.
            Open_WEB_ContentPage(upage, UId, -1, -1, 1265, 500, 0)

        Catch ex As System.Exception
        End Try

    End Sub

    Private Sub iGridMultiOrders2_AfterCellUpdate(sender As Object, e As CellEventArgs) Handles iGridMultiOrders2.AfterCellUpdate
        Try
            ' The column key is compared in lower case, so "Chk" and "chk" both match.
            If (e.Cell.Column.Key.ToLower = "chk") Then
                If CBool(e.Cell.Value) = True Then
                    ' A checked row is painted black with yellow text. Unchecking restores the
                    ' colors from WLtemplateDefault, not any earlier row color.
                    e.Cell.Row.Appearance.BackColor = Color.Black
                    e.Cell.Row.Appearance.ForeColor = Color.Yellow
                Else
                    e.Cell.Row.Appearance.BackColor = WLtemplateDefault.PRowBackground
                    e.Cell.Row.Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub NewParentOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewParentOrderToolStripMenuItem.Click

        ' Reuses the button handler, so the menu and the button behave the same way.
        btnNewMultiOrder_Click(Nothing, Nothing)

    End Sub

    Private Sub ExecuteMultiChildToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExecuteMultiChildToolStripMenuItem.Click
        ' Runs the same collection and checks as the Exec button, over the rows checked in the
        ' grid.
        BtnExecMultiChild_Click(Nothing, Nothing)
    End Sub

End Class
End Namespace
