' Handles mouse clicks on the grouped orders grid, where band 0 holds parent order rows and the
' rows under them are child rows. A right-click selects the row under the pointer and resolves a
' parent and a child row into the class fields Selected_Row, Selected_Row_parent and
' Selected_Row_child. It then enables, hides and relabels the items of ContextMenuStrip1 from the
' child's flag cells, the row's status text, the user type and Master settings, and shows the menu
' at the cursor. A left-click raises HeaderClicked for column headers, toggles row selection and
' the Chk cell, resolves the same parent and child fields, and cancels the order when a parent
' row's Action cell is hit. Both paths store the parent's order id in ContextMenuStrip1.Tag.
' Option Compare Text makes every = and Select Case string comparison here case-insensitive, so an
' upper-cased "SENT" still equals "Sent".
Option Compare Text
Imports log4net
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinToolbars
Imports WebKitBrowser
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinTabControl
Imports ZalriVio

Namespace CYBENIX

    Partial Public Class Igroup
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' Any exception not caught by an inner handler ends in the outer Catch and is logged
        ''' there, so nothing reaches the user. This includes a click that lands on no cell.
        ''' </summary>
        Public Sub iGrid1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles iGridgrouped.MouseClick

            Try

                ' The right button builds and shows the context menu. Every other button, the left
                ' one included, takes the Else branch further down.
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    Dim orderid As String
                    Dim IsParentOrderSelected As Boolean
                    ' Clearing first means that only the row under this click is selected once
                    ' this path sets the selection again below.
                    iGridgrouped.Selected.Rows.Clear()
                    Selected_Row = Nothing


                    IsParentOrderSelected = False
                    Dim p As Point = New Point(e.X, e.Y)
                    ' e.X and e.Y are grid client coordinates, which is what ElementFromPoint
                    ' takes; the element under the pointer is returned.
                    Dim elementContained As Infragistics.Win.UIElement = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(p)

                    ' GetContext walks to the cell that owns the element. A right-click on a
                    ' header, scroll bar or empty area gives Nothing, so the next line throws, the
                    ' outer Catch logs it and no menu opens.
                    Dim row__1 As UltraGridCell = elementContained.GetContext(GetType(UltraGridCell))

                    ' The toggle is overridden at once: the selection is cleared and the row is
                    ' added back, which leaves the clicked row as the only selected row and as the
                    ' active row. StatusForMultiOrders below relies on this when it reads
                    ' Selected.Rows(0).
                    row__1.Row.Selected = Not row__1.Row.Selected
                    ' The row context of the same element is the clicked row itself, whether it is
                    ' a parent in band 0 or a child row.
                    Selected_Row = elementContained.GetContext(GetType(UltraGridRow))
                    iGridgrouped.Selected.Rows.Clear()
                    iGridgrouped.Selected.Rows.Add(Selected_Row)
                    iGridgrouped.ActiveRow = Selected_Row
                    Selected_Row.Activated = True

                    Dim SelectedRowParent As Boolean = False
                    Dim AllowCancelCheckBox As Boolean = False

                    Dim ErrorAt As Exception
                    Try
                        ' Only the instance named Igroup1 (compared without case) shows the
                        ' auto-sort item. An error while setting it is kept in ErrorAt and does
                        ' not stop the menu.
                        If Me.Name = "Igroup1" Then
                            AutoSortOnUpdateMyOrdersToolStripMenuItem.Visible = True
                        Else
                            AutoSortOnUpdateMyOrdersToolStripMenuItem.Visible = False
                        End If
                    Catch ex As Exception
                        ErrorAt = ex

                    End Try


                    ' For a parent row, one of its children is picked to drive the status and flag
                    ' checks. For a child row, the row itself is the child and its ParentRow is
                    ' the parent.
                    If Selected_Row.Band.Index = 0 Then


                        ' A parent without children cannot supply the child cells read below, so
                        ' the menu is abandoned. Selected_Row still points at this parent.
                        If Selected_Row.ChildBands(0).Rows.Count = 0 Then
                            MsgBox("The row does not have child rows, please try refreshing the orders.")
                            Return
                        End If
                        SelectedRowParent = True

                        ' The client check gets the parent row. On False, Selected_Row is cleared
                        ' and the menu is not shown.
                        If CheckSelectedClientWithOrder(Selected_Row) = False Then
                            Selected_Row = Nothing
                            MessageBox.Show(Me, "Please Select The Order Again!", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Return
                        End If


                        Selected_Row_parent = Selected_Row
                        Dim rowColChild As RowsCollection
                        rowColChild = Selected_Row_parent.ChildBands(0).Rows

                        Dim rowindex As Integer
                        ' The first child whose cell 0 text is "0" becomes the child row. Example:
                        ' children with cell 0 values "1", "0", "0" give the second child.
                        For rowindex = 0 To Selected_Row_parent.ChildBands(0).Rows.Count - 1
                            If rowColChild(rowindex).Cells(0).Value.ToString = "0" Then
                                Selected_Row_child = rowColChild(rowindex)
                                AllowCancelCheckBox = True
                                Exit For
                            End If
                        Next
                        ' When no child matches, the first child is used. rowColChild(0) exists
                        ' because an empty child band already returned above.
                        If AllowCancelCheckBox = False Then
                            'in some case we can have multi Execution 
                            ' let us take considder it only for later releases
                            ' for now i take the first in the List 
                            Selected_Row_child = rowColChild(0)
                        End If

                        'Arabic              Eng
                        ' "فعّال"             Active
                        ' "قيد التنفيذ"       Pending
                        '         ar Sent is "تم إرساله"

                        If (Selected_Row_child.Cells("status").Value.ToString.ToUpper = "ACTIVE") Or (Selected_Row_child.Cells("status").Value.ToString.ToUpper = "PENDING") Or (Selected_Row_child.Cells("status").Value.ToString.ToUpper = "Sent") Or (Selected_Row_child.Cells("status").Value.ToString.ToUpper = "تم إرساله") Then
                            ' IsParentOrderSelected is True when the chosen child is open: Active,
                            ' Pending, Sent or the Arabic sent text. Because comparison ignores
                            ' case, ToUpper does not stop "Sent" from matching. Only the Partially
                            ' Filled case below reads this flag.
                            IsParentOrderSelected = True
                        Else
                            IsParentOrderSelected = False
                        End If


                        ' For a parent row, force cancel first follows Master.ShowForceCancel. The
                        ' status cases below may set it again or disable it.
                        If Master.ShowForceCancel Then
                            ToolStripSeparator6.Visible = True
                            ForceCancelOrderToolStripMenuItem.Visible = True
                            ForceCancelOrderToolStripMenuItem.Enabled = True
                        Else
                            ToolStripSeparator6.Visible = False
                            ForceCancelOrderToolStripMenuItem.Visible = False
                        End If
                    Else
                        ' A child row without a parent cannot supply the orderId and user cells
                        ' read after this branch, so the menu is abandoned.
                        If Selected_Row.ParentRow Is Nothing Then
                            MsgBox("The order structure is not correct, please try refreshing the orders.")
                            Return
                        End If
                        ' As in the band 0 branch, the client check is made against the parent
                        ' row.
                        If CheckSelectedClientWithOrder(Selected_Row.ParentRow) = False Then
                            Selected_Row = Nothing
                            MessageBox.Show(Me, "Please Select The Order Again!", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Return
                        End If
                        SelectedRowParent = False


                        ' Here no search over siblings is made: the clicked row itself is the
                        ' child.
                        Selected_Row_child = Selected_Row
                        Selected_Row_parent = Selected_Row.ParentRow
                        If (Selected_Row_child.Cells("status").ToString.ToUpper = "ACTIVE") Or (Selected_Row_child.Cells("status").ToString.ToUpper = "PENDING") Or (Selected_Row_child.Cells("status").Value.ToString.ToUpper = "Sent") Or (Selected_Row_child.Cells("status").Value.ToString.ToUpper = "تم إرساله") Then
                            IsParentOrderSelected = True
                        Else
                            IsParentOrderSelected = False
                        End If

                    End If

                    ' The orderId and cell 14 always come from the parent, whichever band was
                    ' clicked. The Tag carries the id along with the menu.
                    orderid = Selected_Row_parent.Cells("orderId").Value.ToString
                    ContextMenuStrip1.Tag = orderid

                    Dim Username As String

                    Dim ModOrderChk = False
                    Dim ModOrderELarge = False
                    Dim ModOrderBrokerBidAndAskNotEqual = False
                    Dim OrderRejectionReson = False
                    Dim Actstatus As String
                    Username = Selected_Row_parent.Cells(14).Value.ToString()
                    If Master.Lang = Charting.Language.en_US Then
                        CancelOrderToolStripMenuItem.Text = "Cancel Order " + orderid
                    Else
                        CancelOrderToolStripMenuItem.Text = "إلغاء الطلب " + orderid
                    End If
                    ' Cancel, order history, suspend, rejection reason and modify start disabled,
                    ' with the suspend item labelled Suspend, while ResToolStripMenuItem starts
                    ' enabled. The status cases below turn on only what fits each status, and a
                    ' status matching no case keeps these defaults.
                    CancelOrderToolStripMenuItem.Enabled = False

                    ResToolStripMenuItem.Enabled = True

                    If Master.Lang = Charting.Language.en_US Then
                        Mnususpend.Text = "Suspend"
                    Else
                        Mnususpend.Text = "إيقاف"
                    End If
                    OrderHToolStripMenuItem.Enabled = False
                    Mnususpend.Enabled = False
                    OrderRejectionResonToolStripMenuItem.Enabled = False
                    ModifyOrderToolStripMenuItem.Enabled = False
                    ' Actstatus comes from the clicked row, which may be the parent, whereas the
                    ' flag cells below always come from the chosen child row.
                    Actstatus = Trim(Selected_Row.Cells("Status").Value.ToString())

                    ' The child's flag cells gate items: cell 4 equal to "C" is needed for Cancel,
                    ' cell 6 equal to "E" for Modify, and cell 7 with numeric value 1 for the
                    ' rejection reason item. Val reads leading digits, so "1" and "1.0" both
                    ' count.
                    If Selected_Row_child.Cells(4).Value.ToString() = "C" Then
                        ModOrderChk = True
                    End If
                    Dim OrderToolStripMenuItemtxtname As String
                    If Master.Lang = Charting.Language.en_US Then
                        OrderToolStripMenuItemtxtname = "Modify Order " + orderid + " " + "(M)"
                    Else
                        OrderToolStripMenuItemtxtname = "تعديل الطلب " + orderid + " " + "(M)"
                    End If
                    If Selected_Row_child.Cells(6).Value.ToString() = "E" Then
                        ModOrderELarge = True
                    End If


                    If Selected_Row_child.Cells(5).Value.ToString() = "R" Then
                        ModOrderBrokerBidAndAskNotEqual = True
                    End If

                    If Val(Selected_Row_child.Cells(7).Value) = 1 Then
                        OrderRejectionReson = True
                    End If

                    ' Selected.Rows(0) is the clicked row, because the selection was reduced to
                    ' that row above. Its trimmed status is kept in the StatusForMultiOrders
                    ' field.
                    StatusForMultiOrders = Trim(iGridgrouped.Selected.Rows(0).Cells("status").Value.ToString)

                    Dim MKTText As String = ""

                    ' Only broker users can get the manual fill, activate and confirm modification
                    ' items; for anyone else all three are hidden and MKTText stays empty.
                    If Master.UserType = "broker" Then
                        Dim itemy As Orders = Nothing
                        ' The query is deferred, and the empty For Each runs it. This leaves itemy
                        ' on the last order whose OrderId equals orderid, or Nothing when none
                        ' matches, in which case MKTText stays empty.
                        Dim enumerable = From itemx As Orders In Master.objMasterAPIConnection.OrderList Where itemx.OrderId = orderid Select itemx

                        For Each itemy In enumerable
                        Next itemy
                        If Not itemy Is Nothing Then
                            MKTText = itemy.MKT
                        End If

                        If Master.AllowManualFillInManageOrders Then
                            If String.IsNullOrWhiteSpace(MKTText) = False Then
                                If MKTText.Length >= 1 Then
                                    ' MKTvsAllowManualFill is keyed by MKTText, and a market
                                    ' missing from it counts as "0". Example: a market mapped to
                                    ' "1" with status Active shows all three items; the same
                                    ' market with status Completed hides them and, with tracing
                                    ' on, logs the decision.
                                    Dim IsAllowManualFill = If(Master.MKTvsAllowManualFill.ContainsKey(MKTText), Master.MKTvsAllowManualFill(MKTText), "0")
                                    If IsAllowManualFill = "1" And (StatusForMultiOrders = "Pending" Or StatusForMultiOrders = "Active" Or StatusForMultiOrders = "قيد التنفيذ" Or StatusForMultiOrders = "فعّال" Or StatusForMultiOrders = "Sent" Or StatusForMultiOrders = "تم إرساله") Then

                                        ManualFillToolStripMenuItem.Visible = True
                                        ActivateOrderToolStripMenuItem.Visible = True
                                        ConfirmModificationToolStripMenuItem.Visible = True
                                    Else
                                        If Master.TestTracingSoundAndManualFill Then Master.log.Info("Igouped.MouseClick.Right.AllowManualFill(" + IsAllowManualFill + ").Not Active Order ==> MKT Symbol = " + MKTText + "======" + ControlChars.NewLine)

                                        ManualFillToolStripMenuItem.Visible = False
                                        ActivateOrderToolStripMenuItem.Visible = False
                                        ConfirmModificationToolStripMenuItem.Visible = False
                                    End If
                                End If
                            Else
                                ManualFillToolStripMenuItem.Visible = False
                                ActivateOrderToolStripMenuItem.Visible = False
                                ConfirmModificationToolStripMenuItem.Visible = False
                            End If
                        Else
                            If Master.TestTracingSoundAndManualFill Then Master.log.Info("Igouped.MouseClick.Right.AllowManualFill(T) ==> MKT Symbol is Empty! ")
                            ManualFillToolStripMenuItem.Visible = False
                            ActivateOrderToolStripMenuItem.Visible = False
                            ConfirmModificationToolStripMenuItem.Visible = False
                        End If


                        ' This runs after the manual fill decision and sets Confirm Modification
                        ' and Activate Order again, by status alone, while ManualFill keeps its
                        ' earlier setting. Example: manual fill allowed, status Pending, but
                        ' ShowManualFillOptions False leaves ManualFill shown and the other two
                        ' hidden.
                        If Master.ShowManualFillOptions Then
                            If StatusForMultiOrders = "Pending" Or StatusForMultiOrders = "Active" Or StatusForMultiOrders = "قيد التنفيذ" Or StatusForMultiOrders = "فعّال" Or StatusForMultiOrders = "Sent" Or StatusForMultiOrders = "تم إرساله" Then

                                ConfirmModificationToolStripMenuItem.Visible = True
                                ActivateOrderToolStripMenuItem.Visible = True
                            Else
                                ConfirmModificationToolStripMenuItem.Visible = False
                                ActivateOrderToolStripMenuItem.Visible = False
                            End If
                        Else
                            ConfirmModificationToolStripMenuItem.Visible = False
                            ActivateOrderToolStripMenuItem.Visible = False
                        End If
                    Else
                        'Hide / Show Right Click Menu depend on Rights and settings
                        ManualFillToolStripMenuItem.Visible = False
                        ConfirmModificationToolStripMenuItem.Visible = False
                        ActivateOrderToolStripMenuItem.Visible = False
                    End If

                    ' English status texts go through the first Select Case and Arabic ones
                    ' through the second. A status matching no case keeps the defaults set above.
                    If Master.Lang = Charting.Language.en_US Then
                        ' IsSuspendedEnable is a class field. It is recomputed only for Active and
                        ' Suspended, from MKTvsEnableOrderSuspension, where "1" enables suspension
                        ' and a market missing from the map disables it; for other statuses it
                        ' keeps the value from an earlier click.
                        Select Case Actstatus
                            Case "Active", "Suspended"
                                If Master.MKTvsEnableOrderSuspension.ContainsKey(MKTText) Then
                                    IsSuspendedEnable = IIf(Master.MKTvsEnableOrderSuspension(MKTText).ToString = "1", True, False)
                                Else
                                    IsSuspendedEnable = False
                                End If
                        End Select

                        Select Case Actstatus
                            Case "Pending", "Sent"
                                ' Cancel needs both Master.AllowCancel and the child's cell 4
                                ' flag, and Modify needs the cell 6 flag. Example: AllowCancel
                                ' True with cell 4 "C" enables Cancel, while cell 4 "X" disables
                                ' it.
                                CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And ModOrderChk
                                ModifyOrderToolStripMenuItem.Text = OrderToolStripMenuItemtxtname
                                ModifyOrderToolStripMenuItem.Enabled = ModOrderELarge
                                OrderHToolStripMenuItem.Enabled = True
                                If Master.ShowForceCancel Then
                                    ToolStripSeparator6.Visible = True
                                    ForceCancelOrderToolStripMenuItem.Visible = True
                                    ForceCancelOrderToolStripMenuItem.Enabled = True
                                Else
                                    ToolStripSeparator6.Visible = False
                                    ForceCancelOrderToolStripMenuItem.Visible = False
                                End If
                            Case "Active"

                                CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And ModOrderChk
                                ModifyOrderToolStripMenuItem.Text = OrderToolStripMenuItemtxtname
                                ModifyOrderToolStripMenuItem.Enabled = ModOrderELarge
                                OrderHToolStripMenuItem.Enabled = True
                                CancelOrderToolStripMenuItem.Enabled = True

                                If Master.ShowForceCancel Then
                                    ToolStripSeparator6.Visible = True
                                    ForceCancelOrderToolStripMenuItem.Visible = True
                                    ForceCancelOrderToolStripMenuItem.Enabled = True
                                Else
                                    ToolStripSeparator6.Visible = False
                                    ForceCancelOrderToolStripMenuItem.Visible = False
                                End If
                                ' For an Active order, Suspend is offered only when its market
                                ' allows suspension.
                                Mnususpend.Enabled = IsSuspendedEnable


                            Case "Suspended"

                                CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And ModOrderChk
                                ModifyOrderToolStripMenuItem.Text = OrderToolStripMenuItemtxtname
                                ModifyOrderToolStripMenuItem.Enabled = True
                                OrderHToolStripMenuItem.Enabled = True
                                CancelOrderToolStripMenuItem.Enabled = True
                                ForceCancelOrderToolStripMenuItem.Enabled = False
                                ' In this case the condition always holds, so the suspend item is
                                ' relabelled Resume for a suspended order and enabled by the same
                                ' market rule.
                                If Actstatus = "Suspended" Then
                                    Mnususpend.Text = "Resume"
                                End If


                                Mnususpend.Enabled = IsSuspendedEnable
                            ' Cancel and Modify end disabled in this case whatever
                            ' IsParentOrderSelected is, because the last assignments inside the
                            ' block set them False and both started False. Only order history is
                            ' turned on.
                            Case "Partially Filled"
                                If IsParentOrderSelected Then


                                    CancelOrderToolStripMenuItem.Enabled = True
                                    ModifyOrderToolStripMenuItem.Text = OrderToolStripMenuItemtxtname
                                    ModifyOrderToolStripMenuItem.Enabled = True
                                    ForceCancelOrderToolStripMenuItem.Enabled = False
                                    CancelOrderToolStripMenuItem.Enabled = False
                                    ModifyOrderToolStripMenuItem.Text = OrderToolStripMenuItemtxtname
                                    ModifyOrderToolStripMenuItem.Enabled = False
                                End If
                                ForceCancelOrderToolStripMenuItem.Enabled = False
                                OrderHToolStripMenuItem.Enabled = True
                                If Actstatus = "Suspended" Then
                                    CancelOrderToolStripMenuItem.Enabled = True
                                    Mnususpend.Text = "Resume"
                                    Mnususpend.Enabled = IsSuspendedEnable
                                End If
                            ' Closed statuses enable order history and disable force cancel.
                            ' ResToolStripMenuItem stays enabled from the defaults, including for
                            ' Completed.
                            Case "Cancelled"
                                ResToolStripMenuItem.Enabled = True
                                OrderHToolStripMenuItem.Enabled = True
                                ForceCancelOrderToolStripMenuItem.Enabled = False
                            Case "Completed"

                                OrderHToolStripMenuItem.Enabled = True
                                ForceCancelOrderToolStripMenuItem.Enabled = False
                            Case "Expired"
                                ResToolStripMenuItem.Enabled = True
                                OrderHToolStripMenuItem.Enabled = True
                                ForceCancelOrderToolStripMenuItem.Enabled = False
                            Case "Rejected"
                                ResToolStripMenuItem.Enabled = True
                                OrderHToolStripMenuItem.Enabled = True
                                ' The rejection reason item opens only when child cell 7 holds 1.
                                OrderRejectionResonToolStripMenuItem.Enabled = OrderRejectionReson
                                ForceCancelOrderToolStripMenuItem.Enabled = False
                        End Select

                        ' Only the English path hides the alert and conditional order items and
                        ' their separator; the Arabic path leaves their visibility as it was.
                        NewAlertToolStripMenuItem.Text = "New Alert"
                        NewConditionalOrderToolStripMenuItem.Text = "New Conditional Order"

                        NewAlertToolStripMenuItem.Visible = False
                        NewConditionalOrderToolStripMenuItem.Visible = False
                        ToolStripSeparator1.Visible = False
                    Else
                        ' Arabic native 
                        ' Complete / Suspended / Cancelled / Expired / Pending

                        'Old
                        'Order / Partially Filled / Completed / Cancelled / Suspended / Expired / Rejected 

                        'Neu  
                        'Suspended(✔) / Active(✔) / Partially Filled(✔️)/ Completed / Pending / Expired / Rejected / Sent(✔)
                        'Cancelled vs Rejected in Arabic
                        If Actstatus = "فعّال" Or Actstatus = "موقوف" Then
                            ' This is the same suspension lookup as in the English path, applied
                            ' to the Arabic Active and Suspended texts.
                            If Master.MKTvsEnableOrderSuspension.ContainsKey(MKTText) Then
                                IsSuspendedEnable = IIf(Master.MKTvsEnableOrderSuspension(MKTText).ToString = "1", True, False)
                            Else
                                IsSuspendedEnable = False
                            End If
                        End If

                        Select Case Actstatus
                            ' Pending = "قيد التنفيذ"
                            ' Active = "فعّال"
                            ' Completed = "منجز"
                            ' Suspended = "موقوف"
                            ' Cancelled = ملغى"
                            ' Sent = "تم إرساله" 
                            Case "قيد التنفيذ", "تم إرساله"
                                '  Arabic status 
                                ' Pending = "قيد التنفيذ"
                                ' Active = "فعّال"
                                'Sent = "Sent"
                                CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And ModOrderChk
                                ' Arabic Pending and Sent follow the same rules as the English
                                ' Pending and Sent case.
                                ModifyOrderToolStripMenuItem.Text = OrderToolStripMenuItemtxtname
                                ModifyOrderToolStripMenuItem.Enabled = ModOrderELarge
                                OrderHToolStripMenuItem.Enabled = True
                                If Master.ShowForceCancel Then
                                    ToolStripSeparator6.Visible = True
                                    ForceCancelOrderToolStripMenuItem.Visible = True
                                    ForceCancelOrderToolStripMenuItem.Enabled = True
                                Else
                                    ToolStripSeparator6.Visible = False
                                    ForceCancelOrderToolStripMenuItem.Visible = False
                                End If
                            ' Three Arabic texts share this case. For the third one,
                            ' IsSuspendedEnable is not recomputed above and keeps the value from
                            ' an earlier click. Cancel ends enabled here.
                            Case "فعّال", "موقوف", "منجز جزئيا"
                                CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And ModOrderChk
                                ModifyOrderToolStripMenuItem.Text = OrderToolStripMenuItemtxtname
                                ModifyOrderToolStripMenuItem.Enabled = ModOrderELarge
                                OrderHToolStripMenuItem.Enabled = True
                                CancelOrderToolStripMenuItem.Enabled = True
                                Mnususpend.Enabled = IsSuspendedEnable
                                ' A suspended order also gets Modify enabled regardless of the
                                ' cell 6 flag, and the suspend item takes the Arabic resume label.
                                If Actstatus = "موقوف" Then
                                    CancelOrderToolStripMenuItem.Enabled = True
                                    ModifyOrderToolStripMenuItem.Enabled = True
                                    Mnususpend.Text = "متابعة التنفيذ"
                                    Mnususpend.Enabled = IsSuspendedEnable
                                End If

                            ' These Arabic closed statuses mirror the English Cancelled,
                            ' Completed, Expired and Rejected cases.
                            Case "ملغى"
                                ResToolStripMenuItem.Enabled = True
                                OrderHToolStripMenuItem.Enabled = True
                                ForceCancelOrderToolStripMenuItem.Enabled = False
                            Case "منجز"
                                OrderHToolStripMenuItem.Enabled = True
                                ForceCancelOrderToolStripMenuItem.Enabled = False
                            Case "انتهت مدته"
                                ResToolStripMenuItem.Enabled = True
                                OrderHToolStripMenuItem.Enabled = True
                                ForceCancelOrderToolStripMenuItem.Enabled = False
                            Case "مرفوض"
                                ResToolStripMenuItem.Enabled = True
                                OrderHToolStripMenuItem.Enabled = True
                                OrderRejectionResonToolStripMenuItem.Enabled = OrderRejectionReson
                                ForceCancelOrderToolStripMenuItem.Enabled = False


                        End Select
                    End If

                    ' The user item shows parent cell 14, which was read earlier.
                    UserNameToolStripMenuItem.Text = Username
                    Dim cns As String = CStr(Selected_Row.Cells(2).Value)

                    If Master.Lang = Charting.Language.en_US Then
                        ToolStripMenuItem10.Text = "Export Executions to Excel"
                    Else
                        ToolStripMenuItem10.Text = "تصدير الطلبات المنفذه"
                    End If

                    ' The export item is visible only on the Igroup instance whose Name equals the
                    ' name of Master.frm.IgroupComp.
                    If Me.Name = Master.frm.IgroupComp.Name Then
                        ToolStripMenuItem10.Visible = True
                    Else
                        ToolStripMenuItem10.Visible = False
                    End If
                    ' Cursor.Position is in screen coordinates, which this Show overload takes, so
                    ' the menu opens at the pointer. e.X and e.Y would be grid coordinates.
                    ContextMenuStrip1.Show(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)

                Else

                    ' The walk starts at the element under the pointer and climbs its parents.
                    ' Each header element on that chain whose Header is a ColumnHeader raises
                    ' HeaderClicked, and other header kinds raise nothing.
                    Dim des As UIElement = CType(iGridgrouped, UltraGrid).DisplayLayout.UIElement
                    Dim dev As UIElement = If(des IsNot Nothing, des.ElementFromPoint(e.Location), Nothing)
                    Dim dev2 As UltraGridColumn = Nothing
                    While dev IsNot Nothing
                        Dim headerElement As HeaderUIElement = TryCast(dev, HeaderUIElement)
                        If headerElement IsNot Nothing AndAlso TypeOf headerElement.Header Is ColumnHeader Then
                            dev2 = TryCast(headerElement.GetContext(GetType(UltraGridColumn)), UltraGridColumn)
                            RaiseEvent HeaderClicked()
                        End If
                        dev = dev.Parent
                    End While

                    Dim p As Point = New Point(e.X, e.Y)
                    Dim elementContained As Infragistics.Win.UIElement = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(p)


                    ' Clicks on a scroll arrow skip this first toggle. On a cell, the row's
                    ' selection flips, and a cell in the Chk column flips its Boolean value. CBool
                    ' throws on a DBNull value, which the outer Catch logs.
                    If elementContained.GetType.ToString <> "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Then
                        Dim row As UltraGridCell = elementContained.GetContext(GetType(UltraGridCell))
                        If Not row Is Nothing Then
                            row.Row.Selected = Not row.Row.Selected

                            If row.Column.Key.ToString = "Chk" Then
                                row.Value = Not CBool(row.Value)
                            End If


                        End If
                    End If


                    ' The cell is looked up again, this time without the scroll arrow test. When
                    ' the click is on no cell, this path ends here with nothing more changed.
                    Dim row_1 As UltraGridCell = elementContained.GetContext(GetType(UltraGridCell))
                    If Not row_1 Is Nothing Then

                        row_1.Row.Selected = Not row_1.Row.Selected


                        ' The row is taken from the same element. Unlike the right-click path, the
                        ' existing selection is not cleared first.
                        Selected_Row = elementContained.GetContext(GetType(UltraGridRow))

                        Selected_Row.Activated = True

                        Dim SelectedRowParent As Boolean = False
                        Dim AllowCancelCheckBox As Boolean = False


                        If Selected_Row.Band.Index = 0 Then


                            ' Unlike the right-click path, a parent without children only shows
                            ' the message and carries on. In that case the search and the fallback
                            ' below both find nothing, so Selected_Row_child keeps its value from
                            ' an earlier click.
                            If Selected_Row.ChildBands(0).Rows.Count = 0 Then
                                MsgBox("The row does not have child rows, please try refreshing the orders.")
                            End If
                            SelectedRowParent = True
                            Selected_Row_parent = Selected_Row
                            Dim rowColChild As RowsCollection
                            rowColChild = Selected_Row_parent.ChildBands(0).Rows
                            Dim rowindex As Integer
                            For rowindex = 0 To Selected_Row_parent.ChildBands(0).Rows.Count - 1
                                ' As on right-click, the first child whose cell 0 text is "0"
                                ' wins; otherwise the first child is used.
                                If rowColChild(rowindex).Cells(0).Value.ToString = "0" Then
                                    Selected_Row_child = rowColChild(rowindex)
                                    AllowCancelCheckBox = True
                                    Exit For
                                End If
                            Next
                            If AllowCancelCheckBox = False And rowColChild.Count > 0 Then
                                'in some case we can have multi Execution 
                                ' let us take considder it only for later releases
                                ' for now i take the first in the List 
                                Selected_Row_child = rowColChild(0)
                            End If


                            ' Here the client check comes after the child search. On failure, the
                            ' parent and child fields already point at this order while
                            ' Selected_Row is cleared.
                            If CheckSelectedClientWithOrder(Selected_Row) = False Then
                                Selected_Row = Nothing
                                MessageBox.Show(Me, "Please Select The Order Again!", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Return
                            End If

                            Try
                                ' Only a click on a parent row's Action cell cancels.
                                ' AskBeforeCancel chooses between the confirming and the direct
                                ' cancel. An error here is shown, and the order id is still stored
                                ' below.
                                If row_1.Column.Key.ToString = "Action" Then

                                    If Master.AskBeforeCancel = True Then
                                        ' Selected_Row_parent and Selected_Row_child are already
                                        ' set for this order when either cancel routine runs.
                                        cancelorder()
                                    Else
                                        CancelOrderWithoutAsking()
                                    End If
                                End If
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try

                        Else
                            ' A child row without a parent shows the message but continues. The
                            ' parent field then becomes Nothing, so the orderId read below cannot
                            ' succeed, and any resulting exception ends in the outer Catch.
                            If Selected_Row.ParentRow Is Nothing Then
                                MsgBox("The order structure is not correct, please try refreshing the orders.")
                            End If


                            SelectedRowParent = False

                            Selected_Row_child = Selected_Row
                            Selected_Row_parent = Selected_Row.ParentRow

                            If CheckSelectedClientWithOrder(Selected_Row_parent) = False Then
                                Selected_Row = Nothing
                                MessageBox.Show(Me, "Please Select The Order Again!", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Return
                            End If

                        End If

                        ' As on right-click, the parent's order id goes into the menu's Tag, which
                        ' therefore holds the order of the most recent click that got this far.
                        Dim orderid As String = Selected_Row_parent.Cells("orderId").Value.ToString
                        ContextMenuStrip1.Tag = orderid

                    End If
                End If

            Catch ex As Exception
                ' Errors from both paths that no inner handler caught are logged with the
                ' control's name and the current time and are not shown to the user. A right-click
                ' that fails here therefore opens no menu.
                Master.Logger(Me.Name, Now, ex.ToString)
            End Try
        End Sub


    End Class

End Namespace
