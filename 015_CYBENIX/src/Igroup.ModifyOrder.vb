' Handles the context-menu and keyboard actions of the grouped orders grid, where each expandable
' parent row is an order and its child rows hold that order's price and fill lines. Modify Order
' opens one of two order-entry forms, chosen by a menu option, and prefills it from the selected
' order's parent and child rows. Rejection Reason fetches text from the server and shows it in a
' small form. Arrow keys and SetRowsFromSelection both fill the shared Selected_Row_child and
' Selected_Row_parent fields that Modify Order reads. Option Compare Text makes every string
' comparison here case-insensitive, so "pending" matches "Pending".
Option Compare Text

Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports CookComputing.XmlRpc
Imports System.Security.Cryptography
Imports Telerik.WinControls.UI
Imports System.Linq
Imports log4net
Imports Telerik.WinControls.Data
Imports Newtonsoft.Json.Linq
Namespace CYBENIX
Partial Public Class Igroup
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Works on exactly one selected row, either an order row or one of its child rows. It runs
    ''' only for the listed open statuses, then logs and swallows failures in each stage so that a
    ''' partly prefilled form can still appear.
    ''' </summary>
    Private Sub ModifyOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModifyOrderToolStripMenuItem.Click


        ' The M key calls this handler directly, so this check keeps the shortcut from working
        ' while the menu item is disabled.
        If ModifyOrderToolStripMenuItem.Enabled = False Then
            Exit Sub
        End If

        If iGridgrouped.Selected.Rows.Count <> 1 Then

            Exit Sub

        End If
        Master.BroadCastBackRequest()

        Dim BranchValue As String
        Dim OrderId As String
        ' Selected_Row_child and Selected_Row_parent, as a click or arrow key cached them, are kept
        ' when the selected row is one of them; otherwise they are taken from the selected row, with
        ' the same child-selection rule as the Up/Down branch of iGridgrouped_KeyUp.
        If iGridgrouped.Selected.Rows(0) IsNot Selected_Row_parent AndAlso iGridgrouped.Selected.Rows(0) IsNot Selected_Row_child AndAlso Not SetRowsFromSelection(iGridgrouped.Selected.Rows(0)) Then
            ' SetRowsFromSelection returns False when the selected row has no parent or the order
            ' has no child rows, so nothing is opened.
            Exit Sub
        End If
        BranchValue = Trim(Selected_Row_child.ParentRow.Cells(6).Value.ToString)

        ' Both a parent row and any of its child rows resolve to the same order id.
        If iGridgrouped.Selected.Rows(0).IsExpandable Then
            OrderId = iGridgrouped.Selected.Rows(0).Cells("OrderId").Value.ToString
        Else
            OrderId = iGridgrouped.Selected.Rows(0).ParentRow.Cells("OrderId").Value.ToString
        End If

        ' PremiumOpen stays "0.0" and secondaryKey stays Nothing when the order has no stored
        ' settings or they cannot be read.
        Dim OriginalPrice As Double = 0.0
        Dim PremiumOpen As String = "0.0"
        Dim secondaryKey As String
        Dim tmpstatus As String
        tmpstatus = Trim(iGridgrouped.Selected.Rows(0).Cells("status").Value.ToString())
        ' The checked console-type option selects frmConsol3; otherwise frmConsol4 is used.
        If Master.frm.TLConsoleTypeOptions.Checked = True Then
            Dim cc As New frmConsol3
            ' Any status other than these five, in English or Arabic, leaves the new form unshown
            ' and does nothing.
            If tmpstatus = "Pending" Or tmpstatus = "Active" Or tmpstatus = "قيد التنفيذ" Or tmpstatus = "فعّال" Or tmpstatus = "Partially Filled" Or tmpstatus = "منجز جزئيا" Or tmpstatus = "Suspended" Or tmpstatus = "موقوف" Or tmpstatus = "Sent" Or tmpstatus = "تم إرساله" Then
                Try
                    ' Val reads the leading number after the thousands separators are removed,
                    ' e.g. "1,234.50" becomes 1234.5; non-numeric text gives 0.
                    OriginalPrice = Val(Selected_Row_child.Cells(1).Value.ToString.Replace(",", ""))
                    Dim ordersetting As String = Master.GetOrderListSettings(OrderId)
                    ' "-1" means no settings. Otherwise the pipe-separated string supplies field 4
                    ' as PremiumOpen and field 2 as secondaryKey. A string with fewer than five
                    ' fields throws on ArrSET(4), and the empty Catch keeps both defaults.
                    If ordersetting <> "-1" Then
                        Dim ArrSET As String() = ordersetting.Split(New Char() {"|"c})
                        PremiumOpen = ArrSET(4)
                        secondaryKey = ArrSET(2)
                    End If
                Catch ex As Exception

                End Try


                Try
                    cc.isModifying = True
                    ' The form is shown before it is filled. The leave handler is run by hand to
                    ' apply the user-name logic, and DoEvents lets pending messages run before the
                    ' subaccount is set.
                    cc.Show()

                    cc.txtUName.Text = Selected_Row_child.ParentRow.Cells(2).Value.ToString
                    cc.txtUName_Leave(Nothing, Nothing)
                    Application.DoEvents()
                    cc.cbosub.Value = Trim(Selected_Row_parent.Cells(15).Value.ToString)
                Catch ex As Exception
                    Master.Logger("Igroupd : ModifyOrderToolsStripMenuItem 1 ", Now, ex.Message & "|" & ex.StackTrace)
                End Try
                Try
                    ' Parent cell 1 is the fallback date text. A non-blank SubmitDate replaces it,
                    ' and a missing SubmitDate column is ignored.
                    Dim DTStr As String = Selected_Row_child.ParentRow.Cells(1).Value.ToString
                    Try
                        If Selected_Row_child.ParentRow.Cells("SubmitDate").Value.ToString().Trim() <> "" Then
                            DTStr = Selected_Row_child.ParentRow.Cells("SubmitDate").Value.ToString()
                        End If
                    Catch ex As Exception
                    End Try

                    ' The date must match "dd/MM/yy HH:mm:ss" or "dd/MM/yy", e.g. "05/03/24
                    ' 14:30:00" gives 5 March 2024 14:30. A mismatch throws, is logged, and
                    ' ModifyOrder is skipped. This path passes 0 where the other path passes the
                    ' branch number.
                    cc.ModifyOrder(OrderId, Selected_Row_child.ParentRow.Cells(4).Value.ToString, Selected_Row_child.ParentRow.Cells(5).Value.ToString, OriginalPrice.ToString, Val(Selected_Row_child.Cells(2).Value.ToString.Replace(",", "")).ToString, True, Selected_Row_child.ParentRow.Cells(2).Value, 0, BranchValue, PremiumOpen, Date.ParseExact(DTStr, {"dd/MM/yy HH:mm:ss", "dd/MM/yy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None), Selected_Row_child.ParentRow.Cells(20).Value, secondaryKey)
                Catch ex As Exception
                    Master.Logger("Igroupd : ModifyOrderToolsStripMenuItem ", Now, ex.Message & "|" & ex.StackTrace)
                End Try

            End If
        Else

            Dim cc As New frmConsol4
            If tmpstatus = "Pending" Or tmpstatus = "Active" Or tmpstatus = "قيد التنفيذ" Or tmpstatus = "فعّال" Or tmpstatus = "Partially Filled" Or tmpstatus = "منجز جزئيا" Or tmpstatus = "Suspended" Or tmpstatus = "موقوف" Or tmpstatus = "Sent" Or tmpstatus = "تم إرساله" Then
                ' If the side cannot be read, it stays empty and neither buy nor sell mode is set.
                Dim Oside As String = ""

                Try
                    OriginalPrice = Val(Selected_Row_child.Cells(1).Value.ToString.Replace(",", ""))
                    Dim ordersetting As String = Master.GetOrderListSettings(OrderId)
                    If ordersetting <> "-1" Then
                        Dim ArrSET As String() = ordersetting.Split(New Char() {"|"c})
                        PremiumOpen = ArrSET(4)
                        secondaryKey = ArrSET(2)
                    End If
                    Oside = Selected_Row_child.ParentRow.Cells(4).Value.ToString
                Catch ex As Exception

                End Try

                Try
                    ' The order id and modify mode are set before Show so the form starts in the
                    ' right state.
                    cc.ModifiedOrderID = OrderId
                    cc.isModifying = True
                    If Oside = "Buy" Then
                        cc.setBuyMode()
                    ElseIf Oside = "Sell" Then
                        cc.setSellMode()
                    End If
                    cc.Show()
                Catch ex As Exception

                End Try
                Dim BrNumber As String = ""
                Try
                    cc.txtUName.Text = Selected_Row_child.ParentRow.Cells(2).Value.ToString

                    cc.txtUName_Leave(Nothing, Nothing)

                    ' A null value in cell 15 becomes "0" for both the subaccount box and the
                    ' ModifyOrder call.
                    BrNumber = Trim(If(Selected_Row_parent.Cells(15).Value Is Nothing, "0", Selected_Row_parent.Cells(15).Value.ToString).ToString())

                    cc.cbosub.Value = BrNumber
                    cc.OriginalOrderQty = Trim(If(Selected_Row_parent.Cells("FullQty").Value Is Nothing, "0", Selected_Row_parent.Cells("FullQty").Value.ToString.Replace(",", "")))
                    cc.OrigonalRemaining = Trim(Selected_Row_parent.Cells("Remaining").Value.ToString.Replace(",", "")).ToString
                    cc.OriginalOrderPrice = Val(Selected_Row_child.Cells(2).Value.ToString.Replace(",", "")).ToString
                    Dim FV As Decimal
                    FV = 0
                    Dim CPRICE As Double = 0.0
                    Dim QtyFilled As Double = 0.0
                    ' Only child rows whose OrderExt is not "0" count as fills. Each adds price ×
                    ' filled, e.g. 10.5×100 plus 11×50 gives 1600.
                    For zxc As Integer = 0 To Selected_Row_parent.ChildBands(0).Rows.Count - 1
                        If Selected_Row_parent.ChildBands(0).Rows(zxc).Cells("OrderExt").Value.ToString <> "0" Then
                            CPRICE = Val(Selected_Row_parent.ChildBands(0).Rows(zxc).Cells("Price").Value.ToString.Replace(",", ""))
                            QtyFilled = Val(Selected_Row_parent.ChildBands(0).Rows(zxc).Cells("Filled").Value.ToString.Replace(",", ""))
                            FV += CDec(CPRICE * QtyFilled)
                        End If
                    Next
                    cc.TotalFilledValue = FV

                    Application.DoEvents()

                Catch ex As Exception
                    Master.Logger("Igroupd : ModifyOrderToolsStripMenuItem 3 ", Now, ex.Message & "|" & ex.StackTrace)
                End Try
                Try
                    Dim DTStr As String = Selected_Row_child.ParentRow.Cells(1).Value.ToString
                    Try
                        If Selected_Row_child.ParentRow.Cells("SubmitDate").Value.ToString().Trim() <> "" Then
                            DTStr = Selected_Row_child.ParentRow.Cells("SubmitDate").Value.ToString()
                        End If
                    Catch ex As Exception
                    End Try
                    ' The handle of the containing form goes to the order form. A control that
                    ' sits on no form throws here, which is logged and skips ModifyOrder.
                    cc.CallerFormRef = Me.ParentForm.Handle
                    Try
                        cc.SelectedParentRow_FOR_MODIFICATION = Selected_Row_child.ParentRow
                    Catch ex As Exception
                    End Try
                    cc.ModifyOrder(OrderId, Selected_Row_child.ParentRow.Cells(4).Value.ToString, Selected_Row_child.ParentRow.Cells(5).Value.ToString, OriginalPrice.ToString, Val(Selected_Row_child.Cells(2).Value.ToString.Replace(",", "")).ToString, True, Selected_Row_child.ParentRow.Cells(2).Value, BrNumber, BranchValue, PremiumOpen, Date.ParseExact(DTStr, {"dd/MM/yy HH:mm:ss", "dd/MM/yy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None), Selected_Row_child.ParentRow.Cells(20).Value, secondaryKey)
                    ' Switching to the orders tab happens only after ModifyOrder has returned
                    ' without throwing.
                    cc.GoToOrdersTab_ModifyMode(OrderId)
                Catch ex As Exception
                    Master.Logger("Igroupd : ModifyOrderToolsStripMenuItem 4", Now, ex.Message & "|" & ex.StackTrace)
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Moves a child row up to its order row. It then caches the first child whose cell 0 is "0",
    ''' or the first child if none is. Convert.ToString turns a null cell into "", so a null never
    ''' matches. On False, the cached fields are left unchanged.
    ''' </summary>
    Private Function SetRowsFromSelection(ByVal row As UltraGridRow) As Boolean
        If Not row.IsExpandable Then row = row.ParentRow
        If row Is Nothing OrElse row.ChildBands(0).Rows.Count = 0 Then Return False
        Dim rowcoll As RowsCollection = row.ChildBands(0).Rows
        Selected_Row_child = rowcoll(0)
        For i As Integer = 0 To rowcoll.Count - 1
            If Convert.ToString(rowcoll(i).Cells(0).Value) = "0" Then
                Selected_Row_child = rowcoll(i)
                Exit For
            End If
        Next
        Selected_Row_parent = Selected_Row_child.ParentRow
        Return True
    End Function
    ''' <summary>
    ''' Converts the id with CInt and looks it up in IdVsDate. A non-numeric id or a failed lookup
    ''' falls through and returns the default Date value.
    ''' </summary>
    Public Function GetOrderDate(ByVal orderId As String) As Date
        Try
            Dim dtOrderDate As Date = IdVsDate(CInt(orderId))
            Return dtOrderDate
        Catch ex As Exception

        End Try
    End Function
    Private Sub OrderRejectionResonToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrderRejectionResonToolStripMenuItem.Click
        Dim orderId As String

        ' With several rows selected, only the first is used.
        If iGridgrouped.Selected.Rows.Count = 0 Then
            Exit Sub
        End If
        If iGridgrouped.Selected.Rows(0).IsExpandable Then
            orderId = iGridgrouped.Selected.Rows(0).Cells("OrderId").Value.ToString
        Else
            orderId = iGridgrouped.Selected.Rows(0).ParentRow.Cells("OrderId").Value.ToString
        End If
        Master.BroadCastBackRequest()

        ' The server response is shown in the label unchanged, with no check of its content.
        Dim strRej As String = Master.GetSKPage(Master.ServerPath.ToString() & "/API/OrderRejectionReasonAPI.php?orderId=" & orderId, False, "", 0, "", "", "", 10000, False, False)
        Dim fm As New frmrej
        fm.Label1.Text = strRej
        fm.Show()
    End Sub
    Private Sub UserNameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UserNameToolStripMenuItem.Click
        If Master.UserType = "broker" Then

        Else

        End If

    End Sub
    ''' <summary>
    ''' Shortcuts call the menu handlers with Nothing arguments, so each handler's own selection
    ''' checks still apply. Any exception is swallowed by the outer Try.
    ''' </summary>
    Private Sub iGridgrouped_KeyUp(sender As Object, e As KeyEventArgs) Handles iGridgrouped.KeyUp
        Try
            Select Case e.KeyCode
                Case Keys.Delete
                    CancelOrderToolStripMenuItem_Click(Nothing, Nothing)
                Case Keys.R
                    ResToolStripMenuItem_Click(Nothing, Nothing)
                Case Keys.M

                    ModifyOrderToolStripMenuItem_Click(Nothing, Nothing)

                Case Keys.S

                Case Keys.H
                    OrderHToolStripMenuItem_Click(Nothing, Nothing)
                Case Keys.J
                    OrderRejectionResonToolStripMenuItem_Click(Nothing, Nothing)
                Case Keys.Enter
                    Me.iGridgrouped.PerformAction(UltraGridAction.ExpandRow)
                Case Keys.Escape

                ' On KeyUp the grid has already moved ActiveRow, so the row being cached is the
                ' one just reached.
                Case Keys.Up, Keys.Down
                    Selected_Row = Me.iGridgrouped.ActiveRow
                    ' Order rows pick the child whose cell 0 is "0", falling back to the first
                    ' child, the same rule as SetRowsFromSelection.
                    If Selected_Row.IsExpandable Then
                        If Selected_Row.ChildBands(0).Rows.Count = 0 Then
                            MsgBox("The row does not have child rows, please try refreshing the orders.")
                            Exit Sub
                        Else
                            Dim i As Integer
                            Dim chkForMasterLoop = False

                            Dim rowcoll As Infragistics.Win.UltraWinGrid.RowsCollection = Selected_Row.ChildBands(0).Rows
                            For i = 0 To Selected_Row.ChildBands(0).Rows.Count - 1
                                If rowcoll(i).Cells(0).Value.ToString = "0" Then
                                    Selected_Row_child = rowcoll(i)
                                    Selected_Row_parent = Selected_Row_child.ParentRow
                                    chkForMasterLoop = True
                                    Exit For
                                End If
                            Next
                            If chkForMasterLoop = False Then
                                Selected_Row_child = rowcoll(0)
                                Selected_Row_parent = Selected_Row_child.ParentRow
                            End If
                        End If
                    Else
                        If Selected_Row.ParentRow Is Nothing Then
                            MsgBox("The order structure is not correct, please try refreshing the orders.")
                            Exit Sub
                        Else
                            ' A child row is replaced by its order row, and the child is then
                            ' chosen by the same rule instead of using the row that was reached.
                            Selected_Row = Me.iGridgrouped.ActiveRow.ParentRow

                            Dim i As Integer
                            Dim chkForMasterLoop = False

                            Dim rowcoll As Infragistics.Win.UltraWinGrid.RowsCollection = Selected_Row.ChildBands(0).Rows
                            For i = 0 To Selected_Row.ChildBands(0).Rows.Count - 1
                                If rowcoll(i).Cells(0).Value.ToString = "0" Then
                                    Selected_Row_child = rowcoll(i)
                                    Selected_Row_parent = Selected_Row_child.ParentRow
                                    chkForMasterLoop = True
                                    Exit For
                                End If
                            Next
                            If chkForMasterLoop = False Then
                                Selected_Row_child = rowcoll(0)
                                Selected_Row_parent = Selected_Row_child.ParentRow
                            End If
                        End If

                    End If
            End Select
        Catch ex As Exception

        End Try
    End Sub
    Public Sub iGrid1_KeyDown(sender As Object, e As KeyEventArgs) Handles iGridgrouped.KeyDown


    End Sub
End Class
End Namespace
