' Handles the right-click and toolbar actions on the grouped orders grid: cancelling, suspending
' or resuming an order through the server's order-status API, reopening an order in the trade form
' for resubmission, and showing an order's history page. For each action, the order is read from
' the first selected row, or from its parent row when a child row is selected. Most handlers wrap
' their work in Master.BroadCastBackRequest and Master.BroadCastFrontRequiest. Option Compare Text
' makes every string equality test in this file case-insensitive, including the status and
' menu-text checks.
Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Namespace CYBENIX
Partial Public Class Igroup
    Inherits System.Windows.Forms.UserControl

#Region "Grid Orders Spec.actions"
    ''' <summary>
    ''' Toolbar Actions For Master Temp. Not Used
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CancelOrderWithoutAsking()

        ' Every step sits inside a Try with an empty Catch, so any failure, such as a missing
        ' column or an empty selection, ends the cancel silently with no message to the user.
        Try
            If Not CheckSelectedClientWithOrder(iGridgrouped.Selected.Rows(0)) Then Exit Sub

            Dim InvId As String
            Dim strStatus As String
            Dim res As String = ""
            Dim SelectedOrderIDs As String
            If iGridgrouped.Selected.Rows.Count = 0 Then Exit Sub
            strStatus = Trim(iGridgrouped.Selected.Rows(0).Cells("status").Value.ToString)
            ' The cancellable statuses are Pending, Active, Suspended, Partially Filled and Sent,
            ' plus one Arabic status value; any other status makes the call do nothing.
            If strStatus = "Pending" Or strStatus = "Active" Or strStatus = "Suspended" Or strStatus = "Partially Filled" Or strStatus = "Sent" Or strStatus = "تم إرساله" Then
                InvId = iGridgrouped.Selected.Rows(0).Cells("OrderID").Value.ToString
                ' When cancelling is not allowed, only a red failure note is logged through
                ' DeclareMsg; no request is sent.
                If Not Master.AllowCancel Then
                    Dim id As String = "Failed attempt to Cancel a non Pending order # " & InvId
                    Master.DeclareMsg(Now.ToString, InvId, id, Color.Red)
                    Exit Sub
                End If
                Dim id2 As String = "An attempt to Cancel order # " & InvId
                Master.DeclareMsg(Now.ToString, InvId, id2, Color.Red)
                ' An expandable row is the parent order and carries its own OrderId. A
                ' non-expandable row is a child, so the order to cancel is its parent's OrderId.
                If iGridgrouped.Selected.Rows(0).IsExpandable Then
                    If Selected_Row.ChildBands(0).Rows.Count = 0 Then
                        MsgBox("The row does not have child rows, please try refreshing the orders.")
                        Exit Sub
                    End If
                    SelectedOrderIDs = Trim(iGridgrouped.Selected.Rows(0).Cells("OrderId").Value.ToString)
                Else
                    If Selected_Row.ParentRow Is Nothing Then
                        MsgBox("The order structure is not correct, please try refreshing the orders.")
                        Exit Sub
                    End If
                    SelectedOrderIDs = Trim(iGridgrouped.Selected.Rows(0).ParentRow.Cells("OrderId").Value.ToString)
                End If
                Try
                    Dim url2 = Master.ServerPath.ToString & "/api/ChangeOrderStatusAPI.php?" & "orderId=" & SelectedOrderIDs & "&mode=cancel"
                    ' The server's reply in res is kept but never shown here, unlike in
                    ' cancelorder, and a failed request is swallowed so the grid update below
                    ' still runs.
                    res = Master.GetSKPage(url2, False, , , , , , 10000, False)
                Catch ex As Exception
                End Try
                ChangeCellIConToSent()
                ' The Action cell is hidden only if the grid already shows Cancelled; a status the
                ' server changes later is not reflected by this check.
                If iGridgrouped.Selected.Rows(0).Cells("status").Value.ToString = "Cancelled" Then iGridgrouped.Selected.Rows(0).Cells("Action").Hidden = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar Actions For Master Hide
    ''' </summary>
    ''' <remarks></remarks>
    Sub cancelorder()
        Dim InvId As String
        Dim strStatus As String
        Dim res As String
        Dim StrOrderDetails As String = ""
        Dim Symbol As String = ""
        Dim Type As String = ""
        Dim qty As String = ""
        Dim price As String = ""
        Dim INV As String = ""

        ' Builds the confirmation text from the parent order's cells. If any cell is missing, the
        ' exception is swallowed and StrOrderDetails stays empty, so the confirmation appears
        ' without the details line.
        Try

            If iGridgrouped.Selected.Rows(0).IsExpandable Then
                If Selected_Row.ChildBands(0).Rows.Count = 0 Then
                    MsgBox("The row does not have child rows, please try refreshing the orders.")
                    Exit Sub
                End If
                If Not CheckSelectedClientWithOrder(iGridgrouped.Selected.Rows(0)) Then Exit Sub
                Symbol = iGridgrouped.Selected.Rows(0).Cells("Symbol").Value.ToString
                Type = iGridgrouped.Selected.Rows(0).Cells("Type").Value.ToString
                qty = iGridgrouped.Selected.Rows(0).Cells("FullQty").Value.ToString
                price = iGridgrouped.Selected.Rows(0).Cells("Price").Value.ToString
                INV = iGridgrouped.Selected.Rows(0).Cells("Inv#").Value.ToString

            Else

                If Selected_Row.ParentRow Is Nothing Then
                    MsgBox("The order structure is not correct, please try refreshing the orders.")
                    Exit Sub
                End If
                If Not CheckSelectedClientWithOrder(iGridgrouped.Selected.Rows(0).ParentRow) Then Exit Sub
                Symbol = iGridgrouped.Selected.Rows(0).ParentRow.Cells("Symbol").Value.ToString
                Type = iGridgrouped.Selected.Rows(0).ParentRow.Cells("Type").Value.ToString
                qty = iGridgrouped.Selected.Rows(0).ParentRow.Cells("FullQty").Value.ToString
                price = iGridgrouped.Selected.Rows(0).ParentRow.Cells("Price").Value.ToString
                INV = iGridgrouped.Selected.Rows(0).ParentRow.Cells("Inv#").Value.ToString

            End If

            ' For example, Type "Buy", qty "100", Symbol "ABC", price "10.5" and INV "123" give
            ' "Details: Buy 100 of ABC @ 10.5 for client 123".
            StrOrderDetails = "Details: " & Type & " " & qty & " of " & Symbol & " @ " & price & " for client " & INV

        Catch ex As Exception

        End Try

        ' This read is outside the Try, so an empty selection raises here and the exception
        ' reaches the caller.
        strStatus = Trim(iGridgrouped.Selected.Rows(0).Cells("status").Value.ToString)


        ' The set of statuses accepted depends on the interface language, because the grid shows
        ' status text in that language.
        If Master.Lang = Charting.Language.en_US Then
            If strStatus = "Pending" Or strStatus = "Active" Or strStatus = "Suspended" Or strStatus = "Partially Filled" Or strStatus = "Sent" Or strStatus = "تم إرساله" Then

                If Not Master.AllowCancel Then
                    Exit Sub
                End If
                If iGridgrouped.Selected.Rows(0).IsExpandable Then
                    If Selected_Row.ChildBands(0).Rows.Count = 0 Then
                        MsgBox("The row does not have child rows, please try refreshing the orders.")
                        Exit Sub
                    End If
                    InvId = Trim(iGridgrouped.Selected.Rows(0).Cells("OrderId").Value.ToString)
                Else
                    If Selected_Row.ParentRow Is Nothing Then
                        MsgBox("The order structure is not correct, please try refreshing the orders.")
                        Exit Sub
                    End If
                    InvId = Trim(iGridgrouped.Selected.Rows(0).ParentRow.Cells("OrderId").Value.ToString)
                End If

                Dim MsgB As New Master.TopMostMsgBox()
                ' Choosing No ends the cancel before any request is sent.
                If MsgB.Show("Are you sure you want to cancel order # " & InvId & vbCrLf & vbCrLf & StrOrderDetails, "Cancel Order?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

                Try
                    Dim url2 = Master.ServerPath.ToString & "/api/ChangeOrderStatusAPI.php?" & "orderId=" & InvId & "&mode=cancel"
                    res = Master.GetSKPage(url2, False, , , , , , 10000, False)
                Catch ex As Exception

                End Try
                ChangeCellIConToSent()
                ' The raw server reply is shown to the user as-is. If the request threw, res was
                ' never assigned.
                MsgB.Show(res, "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Information)
                If iGridgrouped.Selected.Rows(0).Cells("status").Value.ToString = "Cancelled" Then iGridgrouped.Selected.Rows(0).Cells("Action").Hidden = True
            End If
        Else

            ' The Arabic branch accepts four statuses and has no parent/child check; it always
            ' takes OrderId from the selected row itself.
            If strStatus = "قيد التنفيذ" Or strStatus = "فعّال" Or strStatus = "موقوف" Or strStatus = "منجز جزئيا" Then

                If Not Master.AllowCancel Then
                    Exit Sub
                End If
                InvId = Trim(iGridgrouped.Selected.Rows(0).Cells("OrderId").Value)
                Dim MsgB As New Master.TopMostMsgBox()
                If MsgB.Show("هل أنت متأكد من رغبتك بإلغاء الطلب رقم # " & InvId & vbCrLf & vbCrLf & StrOrderDetails, "إلغاء الطلب؟", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
                Try
                    Dim url2 = Master.ServerPath.ToString & "/api/ChangeOrderStatusAPI.php?" & "orderId=" & InvId & "&mode=cancel"
                    res = Master.GetSKPage(url2, False, , , , , , 10000, False)
                Catch ex As Exception
                End Try

                ChangeCellIConToSent()
                MsgB.Show(res, "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Information)

                If iGridgrouped.Selected.Rows(0).Cells("status").Value.ToString = "Cancelled" Then iGridgrouped.Selected.Rows(0).Cells("Action").Hidden = True
            End If
        End If
    End Sub
    Private Sub CancelOrderToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CancelOrderToolStripMenuItem.Click
        ' The cancel is bracketed by the back and front broadcast requests. Early exits inside
        ' cancelorder return normally, so the front request still runs after them.
        Master.BroadCastBackRequest()
        cancelorder()
        Master.BroadCastFrontRequiest()
    End Sub
#End Region
#Region "Grid Orders Spec.actions Others"

    Private Sub ResToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ResToolStripMenuItem.Click

        ' Also guards against the handler running while the menu item is disabled.
        If Not ResToolStripMenuItem.Enabled Then
            Exit Sub
        End If
        Master.BroadCastBackRequest()


        Dim fr As New frmConsol3

        Dim strTransactionSource As String
        Dim strOriginalClientId As String
        Dim strSymbol As String
        Dim strQty As String
        Dim strPrice As String
        Dim strSubID As String
        Dim strSubUserID As String
        Dim bIicebrg As Boolean
        bIicebrg = False
        ' An expandable row sets bIicebrg, but nothing below reads it.
        If Selected_Row.IsExpandable Then
            bIicebrg = True
        End If
        If Master.Lang = Charting.Language.en_US Then
            ' Column 4 holds the side. Only the exact word for Buy in the current language maps to
            ' "1" (buy); any other value is treated as "-1" (sell).
            strTransactionSource = IIf(Selected_Row_parent.Cells(4).Value = "Buy", "1", "-1")
        Else
            strTransactionSource = IIf(Selected_Row_parent.Cells(4).Value = "شراء", "1", "-1")

        End If


        ' Columns 2, 5 and 6 are read by position, so reordering the grid's columns would feed the
        ' wrong values into the form.
        strOriginalClientId = Selected_Row_parent.Cells(2).Value
        strSymbol = Selected_Row_parent.Cells(5).Value
        strQty = Selected_Row_parent.Cells("qty").Value
        strPrice = Selected_Row_parent.Cells("Price").Value
        strSubID = Selected_Row_parent.Cells(6).Value
        strSubUserID = Selected_Row_parent.Cells("SubUserID").Value


        If strTransactionSource = "1" Then
            fr.setBuyMode()
        Else
            fr.setSellMode()
        End If
        fr.txtUName.Text = strOriginalClientId
        Master.mappedOrignalId = strOriginalClientId
        ' txtUName_Leave is called directly so the form runs its client-lookup logic as if the
        ' user had left the name box.
        fr.txtUName_Leave(Nothing, Nothing)

        fr.cbSymbols.Text = strSymbol
        ' The ticker id is resolved from the symbol and sub id, and is stored both as the selected
        ' id and as CalledSymid. The "Called" tag marks the form as opened from here rather than
        ' by the user.
        fr.SelectedTID = ModAll.GetTickerID(strSymbol, "1", strSubID)
        fr.Tag = "Called"
        fr.CalledSymid = fr.SelectedTID
        fr.myselectedS = strSymbol
        fr.SwitchToBuy.Checked = True
        fr.SwitchToBuy.Font = New System.Drawing.Font("Tahoma", CSng(8.25), System.Drawing.FontStyle.Bold)
        fr.SwitchToSell.Font = New System.Drawing.Font("Tahoma", CSng(8.25), System.Drawing.FontStyle.Regular)
        fr.SwitchToSell.Checked = False
        fr.Show()
        ' Pending window messages from showing the form are processed first, so that cbosub can
        ' hold items before its value is set.
        System.Windows.Forms.Application.DoEvents()
        Try
            If fr.cbosub.Items.Count > 0 Then fr.cbosub.Value = strSubUserID
        Catch x As Exception
        End Try

        Try
            Try
                ' Failure to load the resubmit settings from the child and parent rows is ignored,
                ' and the value and commission are still recalculated.
                fr.ResubmitSettings_Load(Selected_Row_child, Selected_Row_parent)
            Catch ex As Exception

            End Try

            fr.CalculateValue()
            fr.calcCom()

        Catch x As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Open the Order History with basic properties
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OrderHToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles OrderHToolStripMenuItem.Click

        If Not OrderHToolStripMenuItem.Enabled Then
            Exit Sub
        End If

        ' The history is opened only when exactly one row is selected.
        If Not iGridgrouped.Selected.Rows.Count = 1 Then Exit Sub

        Dim INV As String
        Try
            Dim oId As String
            Dim urlO As String
            Dim Title As String
            If Master.Lang = Charting.Language.en_US Then
                Title = " Order History "
            Else
                Title = " تاريخ الطلب "
            End If

            ' Band 0 rows are top-level orders. Rows in a deeper band take the order id and client
            ' from their parent row.
            If iGridgrouped.Selected.Rows(0).Band.Index = 0 Then
                oId = iGridgrouped.Selected.Rows(0).Cells("OrderId").Value.ToString
                Try
                    ' A missing Inv# on a top-level row is tolerated. INV then stays unset, which
                    ' only affects the client URL.
                    INV = iGridgrouped.Selected.Rows(0).Cells("Inv#").Value.ToString
                Catch x As Exception

                End Try
            Else
                oId = iGridgrouped.Selected.Rows(0).ParentRow.Cells("OrderId").Value.ToString
                INV = iGridgrouped.Selected.Rows(0).ParentRow.Cells("Inv#").Value.ToString
            End If
            ' Client users get the clients page, filtered by their own user id and with page
            ' chrome turned off. Other user types get the brokers page, keyed by order id alone.
            If Master.UserType = "client" Then
                urlO = "/Clients/order_history.php?orderId=" & oId & "&userId=" & INV & "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Else
                urlO = "/brokers/order_history.php?win=1" & "&orderId=" & oId
            End If


            Master.Open_WEB_ContentPage(urlO, Title, -1, -1, 1040, 450, 0)
        Catch ex As Exception
            ' Errors are logged through Master.Logger instead of being shown to the user.
            Master.Logger("OrderHistory()", Now, ex.ToString)
        End Try

    End Sub
    Private Sub Mnususpend_Click(sender As System.Object, e As System.EventArgs) Handles Mnususpend.Click

        Dim OID As String
        Try
            Master.BroadCastBackRequest()
            ' The menu caption decides the action, so the caption set elsewhere, in either
            ' language, must match one of these texts for Resume. Any other caption means Suspend.
            If Mnususpend.Text = "Resume" Or Mnususpend.Text = "متابعة التنفيذ" Then
                ' The order id comes from the context menu's Tag, which must be set when the menu
                ' opens.
                OID = ContextMenuStrip1.Tag
                If MsgBox("Are you sure you want to resume order # " & OID, MsgBoxStyle.YesNo, "Resume Order?") = MsgBoxResult.No Then Exit Sub
                Dim url2 = Master.ServerPath.ToString & "/api/ChangeOrderStatusAPI.php?" & "orderId=" & OID & "&mode=resume"
                ' The server's response text is shown directly as the result of the resume
                ' request.
                MsgBox(Master.GetSKPage(url2, False, , , , , , 10000, False), MsgBoxStyle.Information, "CybenixTrader")
            Else
                OID = ContextMenuStrip1.Tag
                If MsgBox("Are you sure you want to Suspend order # " & OID, MsgBoxStyle.YesNo, "Suspend Order?") = MsgBoxResult.No Then Exit Sub
                Dim url2 = Master.ServerPath.ToString & "/api/ChangeOrderStatusAPI.php?" & "orderId=" & OID & "&mode=suspend"
                MsgBox(Master.GetSKPage(url2, False, , , , , , 10000, False), MsgBoxStyle.Information, "CybenixTrader")
            End If
        Catch ex As Exception

        End Try
        ' Runs after the Try, so the front request is sent even when the status request throws.
        Master.BroadCastFrontRequiest()
    End Sub

#End Region

End Class
End Namespace
