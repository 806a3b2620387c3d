' Code-behind for the grouped orders grid (iGridgrouped): context-menu handlers copy fields of
' Selected_Row to the clipboard or start activate, confirm-modify and force-cancel flows, and grid
' events style each top-level row by its status. Open orders get a checkbox in cell 0 and a cancel
' button in Action; CancelRequestSentList is filled by ChangeCellIConToSent and read by
' InitializeRow so rows keep the "sent" icon when rebuilt. Option Compare Text makes every string
' = below case-insensitive, so "pending" matches "Pending". Styling changes are bracketed by
' StartUpdate/StopUpdate, and Disposed detaches the control from Master and API connection events.
Option Compare Text

Imports System.Security.Cryptography
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports NAudio.Wave
Imports System.ServiceModel
Imports Infragistics.Win.UltraWinToolbars
Namespace CYBENIX
Partial Public Class Igroup
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds a one-line order summary, "Type (Symbol ISIN BloomBerg) FullQty at &lt;price&gt;
    ''' &lt;expiry&gt;", and puts it on the clipboard. For example, a Completed order with Price 0,
    ''' Avg 10.5 and no expiry date gives "Buy (S I B) 100 at 10.5 Expiry: &lt;description&gt;".
    ''' </summary>
    Private Sub CopyOrderRequestDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs)

        If Not IsNothing(Selected_Row) Then

            Dim TextToCopy As String = String.Empty

            Dim strExpdate = CStr(Selected_Row.Cells("ExpiryDate").Value)
            Dim strOrderId = CStr(Selected_Row.Cells("OrderID").Value)

            Dim strExpirydesc As String = ""

            'first get expiry id 
            Dim strExpiryidresult As String = GetOrderListSettings(strOrderId)
            Dim ExpiryidStr As String
            Dim structOrderSett() As String
            ' GetOrderListSettings returns "-1" or a pipe-delimited record whose third field
            ' (index 2) is the expiry id. On "-1" ExpiryidStr stays unset, so the filter below
            ' looks for an empty id and strExpirydesc normally stays "".
            If strExpiryidresult <> "-1" Then
                structOrderSett = strExpiryidresult.Split("|"c)
                ExpiryidStr = structOrderSett(2)
            End If

            ' DataTable.Select returns an array, empty when nothing matches. Only the first
            ' matching row's ExpiryDesc is used.
            Dim ExpirydescRow = ObjDsAll.DtExp.Select("ExpiryId='" & ExpiryidStr & "'")

            If ExpirydescRow IsNot Nothing Then
                If ExpirydescRow.Count > 0 Then
                    Dim ExpirydescDataRow As DsObjects.DtExpRow
                    ExpirydescDataRow = CType(ExpirydescRow(0), DsObjects.DtExpRow)
                    strExpirydesc = ExpirydescDataRow.ExpiryDesc
                End If
            End If


            ' Treats a missing expiry date as empty so the branch below picks the
            ' expiry-description wording.
            If strExpdate Is Nothing Then
                strExpdate = ""
            End If

            With Selected_Row

                ' An empty or single-space expiry date means the text ends with "Expiry:
                ' <description>"; otherwise it ends with "Expires at <date>". Within each,
                ' Val(Price) = 0 marks a market order: completed ones show the average fill price,
                ' others show "MKT Price". A non-zero price is shown as is. Val parses only a
                ' leading number, so non-numeric text also counts as 0.
                If strExpdate = "" Or strExpdate = " " Then
                    If Val(.Cells("Price").Value) = 0 Then
                        If (.Cells("Status").Value).ToString = "Completed" Then
                            TextToCopy = (.Cells("Type").Value).ToString + " (" + (.Cells("Symbol").Value).ToString + " " + (.Cells("ISIN").Value).ToString + " " +
                                          (.Cells("BloomBerg").Value).ToString + ") " + (.Cells("FullQty").Value).ToString + " at " + (.Cells("Avg").Value).ToString + " Expiry: " + strExpirydesc
                        Else
                            TextToCopy = (.Cells("Type").Value).ToString + " (" + (.Cells("Symbol").Value).ToString + " " + (.Cells("ISIN").Value).ToString + " " +
                                                                     (.Cells("BloomBerg").Value).ToString + ") " + (.Cells("FullQty").Value).ToString + " at MKT Price Expiry: " + strExpirydesc
                        End If
                    Else
                        TextToCopy = (.Cells("Type").Value).ToString + " (" + (.Cells("Symbol").Value).ToString + " " + (.Cells("ISIN").Value).ToString + " " +
                                              (.Cells("BloomBerg").Value).ToString + ") " + (.Cells("FullQty").Value).ToString + " at " + (.Cells("Price").Value).ToString + " Expiry: " + strExpirydesc
                    End If
                Else
                    If Val(.Cells("Price").Value) = 0 Then
                        If (.Cells("Status").Value).ToString = "Completed" Then
                            TextToCopy = (.Cells("Type").Value).ToString + " (" + (.Cells("Symbol").Value).ToString + " " + (.Cells("ISIN").Value).ToString + " " +
                                          (.Cells("BloomBerg").Value).ToString + ") " + (.Cells("FullQty").Value).ToString + " at " + (.Cells("Avg").Value).ToString + " Expires at " + strExpdate
                        Else
                            TextToCopy = (.Cells("Type").Value).ToString + " (" + (.Cells("Symbol").Value).ToString + " " + (.Cells("ISIN").Value).ToString + " " +
                                                                     (.Cells("BloomBerg").Value).ToString + ") " + (.Cells("FullQty").Value).ToString + " at MKT Price Expires at " + strExpdate
                        End If
                    Else
                        TextToCopy = (.Cells("Type").Value).ToString + " (" + (.Cells("Symbol").Value).ToString + " " + (.Cells("ISIN").Value).ToString + " " +
                                                                     (.Cells("BloomBerg").Value).ToString + ") " + (.Cells("FullQty").Value).ToString + " at " + (.Cells("Price").Value).ToString + " Expires at " + strExpdate
                    End If

                End If


            End With


            Clipboard.SetText(TextToCopy)
        End If

    End Sub


#Region " Add ActiveCancel Button "

    Private Sub iGridgrouped_AfterPerformAction(sender As Object, e As Infragistics.Win.UltraWinGrid.AfterUltraGridPerformActionEventArgs) Handles iGridgrouped.AfterPerformAction
    End Sub

    ''' <summary>
    ''' Opens the order management popup for the first selected row, centred on screen. The order id
    ''' is read from cell index 3 by position, not by key, so changing the band's column order
    ''' changes what is read.
    ''' </summary>
    Private Sub iGridgrouped_DoubleClickRow(sender As Object, e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles iGridgrouped.DoubleClickRow
        Try
            If iGridgrouped.Selected Is Nothing Then
                Exit Sub
            End If

            ' With no selected row, or a non-numeric id, this throws and the empty Catch ignores
            ' it.
            Dim orderID As Integer = CInt(iGridgrouped.Selected.Rows(0).Cells(3).Value)

            Dim Pop As New frmManagePOPUP(orderID)

            Pop.StartPosition = FormStartPosition.CenterScreen
            Pop.Show()

        Catch ex As Exception

        End Try


    End Sub

#End Region


    ''' <summary>
    ''' After a top-level row is edited, re-applies the status rule. Open statuses (Active, Pending,
    ''' Sent and their Arabic forms) keep cell 0 visible. Any other status switches cell 0 and
    ''' Action to image style. Child rows are not touched.
    ''' </summary>
    Private Sub iGridgrouped_AfterRowUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles iGridgrouped.AfterRowUpdate

        If e.Row.IsExpandable Then

            Dim strStatus = (e.Row.Cells("Status").Value).ToString

            If strStatus = "Active" Or strStatus = "Pending" Or strStatus = "فعّال" Or strStatus = "قيد التنفيذ" Or strStatus = "Sent" Or strStatus = "تم إرساله" Then
                StartUpdate()

                e.Row.Cells(0).Hidden = False

                StopUpdate()
            Else
                StartUpdate()

                e.Row.Cells(0).Style = ColumnStyle.Image
                e.Row.Cells("Action").Style = ColumnStyle.Image

                StopUpdate()
            End If

        End If


    End Sub

    ''' <summary>
    ''' Runs as each row is created or refreshed. For top-level rows in an open status it shows a
    ''' checkbox in cell 0 and attaches a cancel button editor to Action. Closed orders get an
    ''' image-style cell 0 and a hidden Action cell.
    ''' </summary>
    Private Sub iGridgrouped_InitializeRow1(sender As Object, e As InitializeRowEventArgs) Handles iGridgrouped.InitializeRow
        Try

            If e.Row Is Nothing Then Exit Sub

            If e.Row.IsExpandable Then


                ' DBNull passes this check and its ToString is "", which falls into the
                ' closed-order branch.
                If e.Row.Cells("Status").Value Is Nothing Then Exit Sub
                Dim strStatus = (e.Row.GetCellValue("Status")).ToString

                If strStatus = "Active" Or strStatus = "Pending" Or strStatus = "فعّال" Or strStatus = "قيد التنفيذ" Or strStatus = "Sent" Or strStatus = "تم إرساله" Then
                    StartUpdate()

                    e.Row.Cells(0).Hidden = False
                    e.Row.Cells(0).Style = ColumnStyle.CheckBox


                    e.Row.Cells("Action").Hidden = False


                    Try
                        If Not IsNothing(e.Row.Cells("OrderID").Value) Then
                            ' A new editor for each row lets each row's button show its own image.
                            Dim x As New EditorWithText
                            Dim bt1 As UltraWinEditors.EditorButton

                            ' An order id found in CancelRequestSentList gets the "CancelSent"
                            ' button, so the sent state survives grid rebuilds. The match is on
                            ' the id's string form.
                            If CancelRequestSentList.Contains((e.Row.Cells("OrderID").Value).ToString) Then
                                bt1 = New UltraWinEditors.EditorButton("CancelSent")
                                bt1.Appearance.Image = imgCancelSent
                            Else
                                bt1 = New UltraWinEditors.EditorButton("Cancel")
                                bt1.Appearance.Image = imgCancel
                            End If

                            ' Stretched image on a transparent background and border, so the
                            ' button looks like the icon alone.
                            bt1.Appearance.ImageBackgroundStyle = ImageBackgroundStyle.Stretched

                            bt1.Appearance.ImageHAlign = HAlign.Center
                            bt1.Appearance.ImageVAlign = VAlign.Middle
                            bt1.Appearance.BackColor = Color.Transparent
                            bt1.Appearance.BorderColor = Color.Transparent

                            x.ButtonsRight.Add(bt1)
                            e.Row.Cells("Action").Editor = x

                        End If

                    Catch UEx As Exception
                        ' Failures building the button are logged under their own key and do not
                        ' stop the StopUpdate call below.
                        Master.Logger("iGridgrouped.InitializeRow22", Now, UEx.ToString)

                    End Try
                Else
                    StartUpdate()
                    e.Row.Cells(0).Style = ColumnStyle.Image
                    e.Row.Cells("Action").Hidden = True

                End If
                ' Closes the StartUpdate opened by whichever branch ran above; each branch opens
                ' exactly one.
                StopUpdate()

            End If


        Catch ex As Exception

            Master.Logger("iGridgrouped.InitializeRow", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the Action button of the selected order with the "CancelSent" button and records
    ''' its id. If the selected row is a child row, its parent's cell and OrderID are used instead.
    ''' </summary>
    Private Sub ChangeCellIConToSent()

        Try

            Dim x As New EditorWithText
            Dim bt1 As New UltraWinEditors.EditorButton("CancelSent")
            bt1.Appearance.Image = imgCancelSent

            bt1.Appearance.ImageBackgroundStyle = ImageBackgroundStyle.Stretched

            bt1.Appearance.ImageHAlign = HAlign.Center
            bt1.Appearance.ImageVAlign = VAlign.Middle

            bt1.Appearance.BackColor = Color.Transparent
            bt1.Appearance.BorderColor = Color.Transparent

            x.ButtonsRight.Add(bt1)

            Dim CurrentOrderId As String = ""
            ' Only top-level rows are expandable, so this picks the row that owns the Action cell.
            If iGridgrouped.Selected.Rows(0).IsExpandable Then
                iGridgrouped.Selected.Rows(0).Cells("Action").Editor = x
                CurrentOrderId = CStr(iGridgrouped.Selected.Rows(0).Cells("OrderID").Value)
            Else
                iGridgrouped.Selected.Rows(0).ParentRow.Cells("Action").Editor = x
                CurrentOrderId = CStr(iGridgrouped.Selected.Rows(0).ParentRow.Cells("OrderID").Value)
            End If


            'Adding the Order ID to the sent list
            If Not CancelRequestSentList.Contains(CurrentOrderId) Then CancelRequestSentList.Add(CurrentOrderId)

        Catch ex As Exception
            ' Any failure, such as no selected row, is shown to the user in a message box.
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Action buttons are always drawn, their tooltips are hidden, and the column is moved to the
    ''' last visible position. Extended selection allows shift/ctrl multi-select, which
    ''' AfterSelectChange relies on. Errors here are ignored.
    ''' </summary>
    Private Sub iGridgrouped_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles iGridgrouped.InitializeLayout
        Try

            iGridgrouped.DisplayLayout.Bands(0).Columns("Action").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
            iGridgrouped.DisplayLayout.Bands(0).Columns("Action").TipStyleCell = TipStyle.Hide
            iGridgrouped.DisplayLayout.Bands(0).Columns("Action").Header.SetVisiblePosition((iGridgrouped.DisplayLayout.Bands(0).Columns.Count - 1), False)
            e.Layout.Override.SelectTypeRow = SelectType.Extended
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the activation form only for the first selected row when it is top-level, in an open
    ''' or partially filled status, and has no market order id yet.
    ''' </summary>
    Private Sub ActivateOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ActivateOrderToolStripMenuItem.Click

        If iGridgrouped.Selected.Rows.Count = 0 Then Exit Sub


        If iGridgrouped.Selected.Rows(0).IsExpandable Then
            Dim strStatus As String = Trim((iGridgrouped.Selected.Rows(0).Cells("status").Value).ToString)
            If strStatus = "Pending" Or strStatus = "Active" Or strStatus = "Partially Filled" Or strStatus = "Sent" Or strStatus = "تم إرساله" Then

                Dim strOrdeID As String = Trim((iGridgrouped.Selected.Rows(0).Cells("OrderId").Value).ToString)

                Dim mktordeID As String = Trim((iGridgrouped.Selected.Rows(0).Cells("MktOrdID").Value).ToString)
                ' The value is already trimmed, and removing inner spaces means an id made only of
                ' spaces still counts as absent.
                If mktordeID.Replace(" ", "").ToString.Length > 0 Then

                    MessageBox.Show("Order Already Has a MktOrdrID!")

                Else
                    Dim frm As New frmActivateOrder
                    frm.OrderID = strOrdeID
                    ' The order id is passed to the form and also appended to its title and label.
                    frm.Text = frm.Text + strOrdeID
                    frm.lblOrderID.Text = strOrdeID
                    frm.Show()
                End If


            End If
        End If


    End Sub

    
    ''' <summary>
    ''' Brokers only, with exactly one row selected. The order number comes from
    ''' ContextMenuStrip1.Tag, not from the selected row. Lang 0 gives an English header, any other
    ''' value Arabic. Errors are swallowed.
    ''' </summary>
    Private Sub ConfirmModificationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfirmModificationToolStripMenuItem.Click
        Try
            If UserType = "broker" Then

                If Not (iGridgrouped.Selected.Rows.Count = 1) Then
                    Return
                End If

                Dim Url As String
                Dim Header As String

                If Lang = 0 Then
                    Header = " Confirm Modification Order # " & ContextMenuStrip1.Tag.ToString
                Else
                    Header = " تأكيد التعديل للأمر رقم " & ContextMenuStrip1.Tag.ToString
                End If

                Url = "/brokers/ConfirmModification.php?orderId=" & ContextMenuStrip1.Tag.ToString

                Open_WEB_ContentPage(Url, Header, -1, -1, 753, 320, 0)

            End If
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Copies the investor number ("Inv#" cell) of the selected row.
    ''' </summary>
    Private Sub CopyInvistorNumberToolStripMenuItem_Click(sender As Object, e As EventArgs)

        If Not IsNothing(Selected_Row) Then
            Clipboard.SetText((Selected_Row.Cells("Inv#").Value).ToString)
        End If

    End Sub
    ''' <summary>
    ''' Detaches handlers so the event sources stop calling into this disposed control. The Master
    ''' subscriptions are removed here only while isClosed is False.
    ''' </summary>
    Private Sub Igroup_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed


        If isClosed = False Then
            RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
            RemoveHandler Master.FilterToClear, AddressOf DoFilterToClearData
        End If

        If Not IsNothing(objMasterAPIConnection) Then
            RemoveHandler objMasterAPIConnection.UpdateFillednRemining, AddressOf GetUpdatesOfFillednRemain
            RemoveHandler objMasterAPIConnection.NewOrderRowAdded, AddressOf ScrollUpForANewOrderAdded
            RemoveHandler objMasterAPIConnection.RefreshFiltersOnManageOrderGrids, AddressOf RefreshFilters
        End If
    End Sub


    ''' <summary>
    ''' While Shift is held, ticks the Chk cell of every selected row, so a shift-range selection
    ''' also checks those rows. Errors are ignored.
    ''' </summary>
    Private Sub iGridgrouped_AfterSelectChange(sender As Object, e As AfterSelectChangeEventArgs) Handles iGridgrouped.AfterSelectChange

        Try


            If My.Computer.Keyboard.ShiftKeyDown = True Then

                For t As Integer = 0 To iGridgrouped.Selected.Rows.Count - 1 Step 1
                    iGridgrouped.Selected.Rows(t).Cells("Chk").Value = True
                Next

            End If
        Catch ex As Exception

        End Try
    End Sub

    'Filter on Broker 

    Private Sub FilterThisBrokersOrdersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FilterThisBrokersOrdersToolStripMenuItem.Click
        Try

            ' Raises FilterOnBroker with the selected row's broker full name for the listener to
            ' filter on.
            If Not Selected_Row Is Nothing Then
                RaiseEvent FilterOnBroker((Selected_Row.Cells("BrokerFullName").Value).ToString)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toggles auto-sort, keeps AutoSortMyOrdersTab in step with the menu check, and saves it as
    ''' "True"/"False" through SaveSetting before starting or stopping the timer.
    ''' </summary>
    Private Sub AutoSortOnUpdateMyOrdersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoSortOnUpdateMyOrdersToolStripMenuItem.Click
        AutoSortOnUpdateMyOrdersToolStripMenuItem.Checked = Not AutoSortOnUpdateMyOrdersToolStripMenuItem.Checked
        AutoSortMyOrdersTab = AutoSortOnUpdateMyOrdersToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "AutoSortMyOrdersTab", AutoSortMyOrdersTab.ToString())
        Try
            If AutoSortMyOrdersTab Then
                RunTimer2()
            Else
                ' Change(-1, -1) disables both the due time and the period. Clearing TimerItem
                ' then marks that no timer is running.
                If Not (TimerItem Is Nothing) Then
                    TimerItem.Change(-1, -1)
                    TimerItem = Nothing
                End If
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies the selected row's OrderID to the clipboard.
    ''' </summary>
    Private Sub CopyOrderIDToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Not IsNothing(Selected_Row) Then
            Clipboard.SetText((Selected_Row.Cells("OrderID").Value).ToString)
        End If
    End Sub

    Private Sub CopyMktTicketIDToolStripMenuItem_Click(sender As Object, e As EventArgs)

        If Not IsNothing(Selected_Row) Then
            ' Skips the copy when the MktTicket cell holds Nothing.
            If Not IsNothing(Selected_Row.Cells("MktTicket").Value) Then
                Clipboard.SetText((Selected_Row.Cells("MktTicket").Value).ToString)
            End If
        End If


    End Sub

    ''' <summary>
    ''' After a top-most Yes/No confirmation, posts orderId to ForceCancelOrder.php under ServerPath
    ''' and shows the server's reply text as returned. Errors are swallowed.
    ''' </summary>
    Private Sub ForceCancelOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ForceCancelOrderToolStripMenuItem.Click
        Try

            If Not Selected_Row Is Nothing Then
                Dim objTopMostMsgBox As New TopMostMsgBox()
                Dim strOrderId As String
                strOrderId = (Selected_Row.Cells("OrderID").Value).ToString

                If objTopMostMsgBox.Show("Are you sure you want to FORCE cancel the order with #: " & strOrderId, "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    Dim Url As String = ServerPath.ToString() & "/API/ForceCancelOrder.php"
                    Dim UrlParam As New Dictionary(Of String, String)

                    UrlParam.Add("orderId", strOrderId)
                    Dim mresult As String = PostSKPage(Url, UrlParam)

                    objTopMostMsgBox.Show(mresult, "CybenixTrader", MessageBoxButtons.OK)

                End If

            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub RefreshViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefreshViewToolStripMenuItem.Click
        ' When called off the UI thread, re-queues itself on the UI thread with the same arguments
        ' and returns at once.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf RefreshViewToolStripMenuItem_Click), New Object() {sender, e})
        Else
            Try
                ' First block: resets the grid layouts with painting and row sync suspended, then
                ' resumes all three.
                iGridgrouped.SuspendLayout()
                iGridgrouped.SuspendRowSynchronization()
                iGridgrouped.BeginUpdate()
                iGridgrouped.ResetLayouts()
                iGridgrouped.ResumeLayout()
                iGridgrouped.ResumeRowSynchronization()
                iGridgrouped.EndUpdate()

                ' Removing and re-adding the grid, with repaints of the control and its parent and
                ' DoEvents in between, forces the grid to be redrawn.
                Me.Controls.Remove(iGridgrouped)
                Me.Invalidate(True)
                Me.Refresh()
                Me.Update()
                Application.DoEvents()

                Me.Parent.Invalidate(True)
                Me.Parent.Refresh()
                Me.Parent.Update()
                Application.DoEvents()

                Me.Controls.Add(iGridgrouped)
                Me.Invalidate(True)
                Me.Refresh()
                Me.Update()
                Application.DoEvents()

                Me.Parent.Invalidate(True)
                Me.Parent.Refresh()
                Me.Parent.Update()

                Me.ParentForm.Invalidate(True)
                Me.ParentForm.Refresh()
                Me.ParentForm.Update()

                ' Reapplies the stored grouped layout to this control before the grid is rebound.
                getIgroupedLayOut(Me)

                ' This second suspended block is left open here and closed by the Finally, so the
                ' grid resumes even if rebinding throws.
                iGridgrouped.SuspendLayout()
                iGridgrouped.SuspendRowSynchronization()
                iGridgrouped.BeginUpdate()
                iGridgrouped.ResetLayouts()
                Application.DoEvents()

                iGridgrouped.Invalidate(True)
                iGridgrouped.Refresh()
                iGridgrouped.Update()
                iGridgrouped.DataBind()
                Application.DoEvents()

            Catch ex As Exception
                ' Errors are shown in a message box; the Finally still resumes layout, row sync
                ' and updates.
                MsgBox(ex.ToString)
            Finally
                iGridgrouped.ResumeLayout()
                iGridgrouped.ResumeRowSynchronization()
                iGridgrouped.EndUpdate()
            End Try
        End If
    End Sub


End Class
End Namespace
