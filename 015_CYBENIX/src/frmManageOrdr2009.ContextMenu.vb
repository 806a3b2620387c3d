' Builds and handles the right-click menu of the order grid. A right click makes the row under the
' cursor the only selected and active row and stores it in Selected_Row. It then enables and
' labels each menu item from the row's status and flag cells, the form's Lang and the rights in
' Master, and shows the menu. Each item's handler reads the same row again through
' Selected.Rows(0) or Selected_Row, so the menu must be built before any handler runs. The
' handlers send cancel, suspend or resume requests to the server, prefill frmConsol to resubmit or
' modify the order, or show the order's history or rejection reason in other forms. Option Compare
' Text makes every string comparison here case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class frmManageOrdr2009
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A right click builds and shows the menu, and any other button toggles the clicked row. If no
    ''' cell lies under the point, oCell is Nothing and the next access throws. The empty Catch
    ''' absorbs that, so no menu appears.
    ''' </summary>
    Private Sub iGrid1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles iGrid1.MouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then

                ' The earlier selection and active row are cleared first, so that the
                ' Selected.Rows(0) reads below and in the menu handlers all refer to the row
                ' clicked now.
                Me.iGrid1.Selected.Rows.Clear()
                If Me.iGrid1.ActiveRow IsNot Nothing Then Me.iGrid1.ActiveRow.Activated = False

                Dim iPoint As New Point(e.X, e.Y)

                Dim oElement As Infragistics.Win.UIElement
                Dim oCell As UltraGridCell

                ' e.X and e.Y are relative to the grid, which is the space ElementFromPoint
                ' searches.
                oElement = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(iPoint)
                oCell = oElement.GetContext(GetType(UltraGridCell))

                ' The selection was cleared just above, so the toggle always leaves this row
                ' selected.
                oCell.Row.Selected = Not oCell.Row.Selected

                ' Selected_Row is a form field. The modify handler reads cells 1 and 28 from it
                ' after the menu closes.
                Selected_Row = CType(oElement.GetContext(GetType(UltraGridRow)), UltraGridRow)

                Selected_Row.Activated = True


                ' The order id and cell 4 are joined for display only. For example, "1050" and "X"
                ' give "1050-X". The handlers send the orderId cell by itself.
                Dim OrderID As String = Selected_Row.Cells("orderId").Value & "-" & Selected_Row.Cells(4).Value
                Dim UserName As String = Selected_Row.Cells(25).Value

                If Lang = Charting.Language.en_US Then
                    Me.CancelOrderToolStripMenuItem.Text = "Cancel Order " + OrderID
                Else
                    Me.CancelOrderToolStripMenuItem.Text = "إلغاء الطلب " + OrderID
                End If
                ' Every item is disabled and the suspend text is reset before the status is
                ' checked. Without this, enables or a "Resume" label left over from the previously
                ' clicked row would carry over.
                Me.CancelOrderToolStripMenuItem.Enabled = False
                Me.ResToolStripMenuItem.Enabled = False
                If Lang = Charting.Language.en_US Then
                    Me.Mnususpend.Text = "Suspend"
                Else
                    Me.Mnususpend.Text = "إيقاف"
                End If
                Me.OrderHToolStripMenuItem.Enabled = False
                Me.Mnususpend.Enabled = False
                IsSuspendedEnable = False
                Me.OrderRejectionResonToolStripMenuItem.Enabled = False
                Me.ModifyOrderToolStripMenuItem.Enabled = False

                ' Cell 16 holds the status text in the grid's language, so it is compared below
                ' with English or Arabic strings depending on Lang.
                Dim status As String = Trim(Me.iGrid1.Selected.Rows(0).Cells(16).Value)
                Dim AllowCancel As Boolean
                ' Cell 18 equal to "C" marks the row as cancellable. This flag is later combined
                ' with Master.AllowCancel.
                If Me.iGrid1.Selected.Rows(0).Cells(18).Value = "C" Then
                    AllowCancel = True
                Else
                    AllowCancel = False
                End If
                Dim MModifyMode As String, EnableModify As Boolean
                If Lang = Charting.Language.en_US Then
                    MModifyMode = "Modify Order " + OrderID + " (M)"
                Else
                    MModifyMode = "تعديل الطلب " + OrderID + " (M)"
                End If
                ' Cell 22 equal to "E" makes the modify item available for pending, active and
                ' suspended orders.
                If Me.iGrid1.Selected.Rows(0).Cells(22).Value = "E" Then
                    EnableModify = True
                Else
                    EnableModify = False
                End If
                ''Order Resubmit: R
                Dim ReOrder As Boolean
                If Me.iGrid1.Selected.Rows(0).Cells(19).Value = "R" Then
                    ReOrder = True
                Else
                    ReOrder = False
                End If
                Dim EnableReject As Boolean
                ' Only a numeric 1 in cell 23 lets a rejected order show its rejection reason.
                If Val(Me.iGrid1.Selected.Rows(0).Cells(23).Value) = 1 Then
                    EnableReject = True
                Else
                    EnableReject = False
                End If

                If Lang = Charting.Language.en_US Then
                    ' Val gives 0 for empty or non-numeric text, so only a numeric 1 in cell 27 on
                    ' a live order turns suspend on.
                    If Val(Me.iGrid1.Selected.Rows(0).Cells(27).Value) = 1 And (status = "Pending" Or status = "Active" Or status = "Suspended") Then
                        IsSuspendedEnable = True
                    End If
                    ' Pending, Active and Suspended orders allow cancel, modify, history and
                    ' suspend, each gated by its flag. Cancelled and Expired orders allow resubmit
                    ' and history. Completed orders allow only history. Rejected orders also allow
                    ' the rejection reason. Any other status leaves every action item disabled.
                    Select Case status
                        Case "Pending"
                            CancelOrderToolStripMenuItem.Enabled = CYBENIX.Master.AllowCancel And AllowCancel
                            ModifyOrderToolStripMenuItem.Text = MModifyMode
                            ModifyOrderToolStripMenuItem.Enabled = EnableModify
                            OrderHToolStripMenuItem.Enabled = True
                            Mnususpend.Enabled = IsSuspendedEnable
                        Case "Active", "Suspended"
                            CancelOrderToolStripMenuItem.Enabled = CYBENIX.Master.AllowCancel And AllowCancel
                            ModifyOrderToolStripMenuItem.Text = MModifyMode
                            ModifyOrderToolStripMenuItem.Enabled = EnableModify
                            OrderHToolStripMenuItem.Enabled = True
                            CancelOrderToolStripMenuItem.Enabled = CYBENIX.Master.AllowCancel And AllowCancel
                            Mnususpend.Enabled = IsSuspendedEnable
                            If status = "Suspended" Then
                                CancelOrderToolStripMenuItem.Enabled = CYBENIX.Master.AllowCancel And AllowCancel
                                ' Mnususpend_Click tests this exact text to choose resume over
                                ' suspend, so any change here must be matched there.
                                Mnususpend.Text = "Resume"
                                Mnususpend.Enabled = IsSuspendedEnable
                            End If
                        ' Resubmit needs both the global right and an "R" in cell 19. With Option
                        ' Compare Text, "r" matches too.
                        Case "Cancelled"
                            ResToolStripMenuItem.Enabled = CYBENIX.Master.AllowOrderResubmit And ReOrder
                            OrderHToolStripMenuItem.Enabled = True
                        Case "Completed"
                            OrderHToolStripMenuItem.Enabled = True
                        Case "Expired"
                            ResToolStripMenuItem.Enabled = CYBENIX.Master.AllowOrderResubmit And ReOrder
                            OrderHToolStripMenuItem.Enabled = True
                        Case "Rejected"
                            ResToolStripMenuItem.Enabled = CYBENIX.Master.AllowOrderResubmit And ReOrder
                            OrderHToolStripMenuItem.Enabled = True
                            OrderRejectionResonToolStripMenuItem.Enabled = EnableReject
                    End Select

                Else ''عربي
                    If Val(Me.iGrid1.Selected.Rows(0).Cells(27).Value) = 1 And (status = "قيد التنفيذ" Or status = "فعّال" Or status = "موقوف") Then
                        IsSuspendedEnable = True
                    End If
                    Select Case status
                        Case "قيد التنفيذ"
                            CancelOrderToolStripMenuItem.Enabled = CYBENIX.Master.AllowCancel And AllowCancel
                            ModifyOrderToolStripMenuItem.Text = MModifyMode
                            ModifyOrderToolStripMenuItem.Enabled = EnableModify
                            OrderHToolStripMenuItem.Enabled = True
                            Mnususpend.Enabled = IsSuspendedEnable
                        Case "فعّال", "موقوف"
                            CancelOrderToolStripMenuItem.Enabled = CYBENIX.Master.AllowCancel And AllowCancel
                            ModifyOrderToolStripMenuItem.Text = MModifyMode
                            ModifyOrderToolStripMenuItem.Enabled = EnableModify
                            OrderHToolStripMenuItem.Enabled = True
                            CancelOrderToolStripMenuItem.Enabled = CYBENIX.Master.AllowCancel And AllowCancel
                            Mnususpend.Enabled = IsSuspendedEnable
                            If status = "موقوف" Then
                                CancelOrderToolStripMenuItem.Enabled = CYBENIX.Master.AllowCancel And AllowCancel
                                ' This Arabic label is the second text that Mnususpend_Click
                                ' treats as a resume.
                                Mnususpend.Text = "متابعة التنفيذ"
                                Mnususpend.Enabled = IsSuspendedEnable
                            End If
                        Case "ملغى"
                            ResToolStripMenuItem.Enabled = CYBENIX.Master.AllowOrderResubmit And ReOrder
                            OrderHToolStripMenuItem.Enabled = True
                        Case "منجز"
                            OrderHToolStripMenuItem.Enabled = True
                        Case "انتهت مدته"
                            ResToolStripMenuItem.Enabled = CYBENIX.Master.AllowOrderResubmit And ReOrder
                            OrderHToolStripMenuItem.Enabled = True
                        Case "مرفوض"
                            ResToolStripMenuItem.Enabled = CYBENIX.Master.AllowOrderResubmit And ReOrder
                            OrderHToolStripMenuItem.Enabled = True
                            OrderRejectionResonToolStripMenuItem.Enabled = EnableReject
                    End Select
                End If
                ' The user-name item always shows cell 25, whatever the status.
                Me.UserNameToolStripMenuItem.Text = Selected_Row.Cells(25).Value

                Dim SecurityName As String = Selected_Row.Cells(2).Value

                ' Cursor.Position is in screen coordinates, which is what Show expects, unlike the
                ' grid-relative e.X and e.Y.
                Me.ContextMenuStrip1.Show(Cursor.Position.X, Cursor.Position.Y)
            Else
                ' A left or middle click clears the selection and then toggles the clicked row.
                ' Since the selection was just cleared, the row ends up selected.
                Me.iGrid1.Selected.Rows.Clear()
                Dim iPoint As New Point(e.X, e.Y)

                Dim oElement As Infragistics.Win.UIElement
                Dim oCell As Infragistics.Win.UltraWinGrid.UltraGridCell

                oElement = DirectCast(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(iPoint)
                ' The selection is already cleared at this point, so a click on a scroll arrow
                ' leaves no row selected.
                If oElement.GetType().ToString() = "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Then
                    Return
                End If
                oCell = oElement.GetContext(GetType(UltraGridCell))

                oCell.Row.Selected = Not oCell.Row.Selected
                ' Only a click in the column keyed "Chk" also flips that cell's value.
                If oCell.Column.Key.ToString() = "Chk" Then
                    oCell.Value = Not oCell.Value
                End If

            End If

        Catch exp As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The status and Master.AllowCancel are checked again here, so nothing is sent unless the
    ''' menu's conditions still hold. The user must confirm first. The server's reply, or the
    ''' exception text, is then shown.
    ''' </summary>
    Private Sub CancelOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelOrderToolStripMenuItem.Click
        Dim re As String
        Dim OrderID As String, status As String = Trim(Me.iGrid1.Selected.Rows(0).Cells(16).Value)
        If Lang = Charting.Language.en_US Then
            If status = "Pending" Or status = "Active" Or status = "Suspended" Then
                If Not CYBENIX.Master.AllowCancel Then Exit Sub
                OrderID = Me.iGrid1.Selected.Rows(0).Cells("orderId").Value
                Dim result = MsgBox("Are you sure you want to cancel order # " + OrderID, vbYesNo, "Cancel Order?")
                ' A No answer stops here. A Yes goes on to send the request.
                If result = vbNo Then Exit Sub
                Try
                    ' The order id is appended to the query string as it is, and mode=cancel
                    ' selects the action.
                    Dim url = CYBENIX.Master.ServerPath & "/api/ChangeOrderStatusAPI.php?orderId=" & OrderID & "&mode=cancel"
                    re = CYBENIX.Master.GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)
                Catch ex As Exception
                    ' On failure the exception message is shown in the same box the server reply
                    ' would use.
                    re = ex.Message
                End Try
                MsgBox(re, MsgBoxStyle.Information, "CybenixTrader")
            End If
        Else ''عربي
            If status = "قيد التنفيذ" Or status = "فعّال" Or status = "موقوف" Then
                If Not CYBENIX.Master.AllowCancel Then Exit Sub
                OrderID = Me.iGrid1.Selected.Rows(0).Cells("orderId").Value
                Dim result = MsgBox("هل أنت متأكد من رغبتك بإلغاء الطلب رقم # " + OrderID, vbYesNo, "إلغاء الطلب؟")
                If result = vbNo Then Exit Sub
                Try
                    Dim url = CYBENIX.Master.ServerPath & "/api/ChangeOrderStatusAPI.php?orderId=" & OrderID & "&mode=cancel"
                    re = CYBENIX.Master.GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)
                Catch ex As Exception
                    re = ex.Message
                End Try
                MsgBox(re, MsgBoxStyle.Information, "CybenixTrader")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens a new frmConsol prefilled with the side, user, security, quantity and price of the
    ''' selected order, so it can be placed again.
    ''' </summary>
    Private Sub ResToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResToolStripMenuItem.Click
        If Not ResToolStripMenuItem.Enabled Then Exit Sub
        If Not CYBENIX.Master.AllowOrderResubmit Then Exit Sub
        Dim fo As New frmConsol()


        Dim Mood As String

        If Lang = Charting.Language.en_US Then
            ' Any side text other than "Buy" is treated as a sell. Under Option Compare Text,
            ' "buy" also counts as a buy.
            Mood = IIf(Me.iGrid1.Selected.Rows(0).Cells(5).Value = "Buy", "1", "-1")
        Else
            Mood = IIf(Me.iGrid1.Selected.Rows(0).Cells(5).Value = "شراء", "1", "-1")
        End If


        Dim UserName As String = Me.iGrid1.Selected.Rows(0).Cells(2).Value
        Dim SecurityName As String = Me.iGrid1.Selected.Rows(0).Cells(6).Value
        Dim qty As String = Me.iGrid1.Selected.Rows(0).Cells(7).Value
        Dim MickPrice As String = Me.iGrid1.Selected.Rows(0).Cells(8).Value
        Dim SymID As String = Me.iGrid1.Selected.Rows(0).Cells(9).Value
        If Mood = "1" Then
            fo.setBuyMode()
        Else
            fo.setSellMode()
        End If
        fo.txtUName.Text = UserName
        ' Setting Text in code does not raise Leave, so the handler is called directly.
        fo.txtUName_Leave(Nothing, Nothing)
        fo.cbSymbols.Text = SecurityName
        fo.txtqty.Text = qty
        ' "MKT" in any case ticks the market-value box and leaves the price box untouched. Any
        ' other text is copied into the price box.
        If MickPrice.ToUpper = "MKT" Then
            fo.chkMarketValue.Checked = True
        Else
            fo.txtPrice.Text = MickPrice
        End If
        fo.Show()
        ' DoEvents lets the newly shown form handle pending messages before its symbol rows are
        ' searched.
        System.Windows.Forms.Application.DoEvents()
        ' A row must match both name (cell 1) and market (cell 2). The first such row wins. With no
        ' match, the combo keeps only the text set above.
        For Face As Integer = 0 To fo.cbSymbols.Rows.Count - 1
            If fo.cbSymbols.Rows(Face).Cells(1).Value = SecurityName Then
                If fo.cbSymbols.Rows(Face).Cells(2).Value = SymID Then
                    fo.cbSymbols.SelectedRow = fo.cbSymbols.Rows(Face)
                    Exit For
                End If
            End If
        Next
        ' The symbol's Leave handler and both calculations run only after the symbol row has been
        ' chosen, in this order.
        fo.cbSymbols_Leave(Nothing, Nothing)
        fo.CalculateValue()
        fo.calcCom()
    End Sub
    ''' <summary>
    ''' Works only when exactly one row is selected. It opens a fixed-size browser window centered
    ''' on screen and loads the history page for that order id.
    ''' </summary>
    Private Sub OrderHToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrderHToolStripMenuItem.Click
        If Not OrderHToolStripMenuItem.Enabled Then Exit Sub

        If Me.iGrid1.Selected.Rows.Count <> 1 Then Exit Sub
        Dim Newfrm As FrmOutofMDI = New FrmOutofMDI()
        Newfrm.Size = New Size(1040, 420)


        Newfrm.StartPosition = FormStartPosition.CenterScreen
        If Lang = Charting.Language.en_US Then
            Newfrm.Text = " Order History "
        Else
            Newfrm.Text = " تاريخ الطلب "
        End If
        Newfrm.Show()

        ' Broker users get the broker page with win=1. All other users get the client page, with
        ' its header, menu, breadcrumb and space flags set to 0.
        If CYBENIX.Master.UserType = "broker" Then
            Newfrm.webBrowser1.Navigate(CYBENIX.Master.ServerPath & "/brokers/order_history.php?win=1&orderId=" & Format(Me.iGrid1.Selected.Rows(0).Cells("orderId").Value))
        Else
            Newfrm.webBrowser1.Navigate(CYBENIX.Master.ServerPath & "/Clients/order_history.php?orderId=" & Format(Me.iGrid1.Selected.Rows(0).Cells("orderId").Value) & "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0")
        End If
    End Sub

    ''' <summary>
    ''' The action is taken from the item's current text, which the mouse handler set. Either resume
    ''' label sends mode=resume, and any other text sends mode=suspend. No confirmation is asked,
    ''' and the raw reply is shown.
    ''' </summary>
    Private Sub Mnususpend_Click(sender As Object, e As EventArgs) Handles Mnususpend.Click
        If Me.Mnususpend.Text = "Resume" Or Me.Mnususpend.Text = "متابعة التنفيذ" Then 'resume
            Dim OrderID As String = Me.iGrid1.Selected.Rows(0).Cells("orderId").Value
            Dim Url = CYBENIX.Master.ServerPath & "/api/ChangeOrderStatusAPI.php?orderId=" & OrderID & "&mode=resume"
            MsgBox(CYBENIX.Master.GetSKPage(Url, False, "", 0, "", "", "", 10000, False, False), MsgBoxStyle.Information, "CybenixTrader")
        Else
            Dim OrderID As String = Me.iGrid1.Selected.Rows(0).Cells("orderId").Value
            Dim Url = CYBENIX.Master.ServerPath & "/api/ChangeOrderStatusAPI.php?orderId=" & OrderID & "&mode=suspend"
            MsgBox(CYBENIX.Master.GetSKPage(Url, False, "", 0, "", "", "", 10000, False, False), MsgBoxStyle.Information, "CybenixTrader")
        End If

    End Sub

    ''' <summary>
    ''' Shows column 23 if any row's cell 23 is not "0", and hides it when every row is "0" or the
    ''' grid is empty. For example, rows "0", "0", "3" stop the loop at the third row and make the
    ''' column visible. A Nothing value makes ToString throw, and the error is logged.
    ''' </summary>
    Sub CheckSubUserIDtoShow()
        Try
            Dim Hide As Boolean = False
            For Face As Integer = 0 To Me.iGrid1.Rows.Count - 1
                If Not Me.iGrid1.Rows(Face).Cells(23).Value.ToString = "0" Then
                    Hide = True
                    Exit For
                End If
            Next
            If Hide Then
                Me.iGrid1.DisplayLayout.Bands(0).Columns(23).Hidden = False
            Else
                Me.iGrid1.DisplayLayout.Bands(0).Columns(23).Hidden = True
            End If
        Catch ex As Exception
            Logger("Grouped Manage Order: Check subUserId to show ", Now, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only on one selected row whose status is Pending or Active, in English or Arabic.
    ''' Suspended rows fail this check, so nothing happens for them here.
    ''' </summary>
    Private Sub ModifyOrderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyOrderToolStripMenuItem.Click

        If Not ModifyOrderToolStripMenuItem.Enabled Then Exit Sub
        If Me.iGrid1.Selected.Rows.Count <> 1 Then Exit Sub

        Dim Tfees As String = Trim(Me.iGrid1.Selected.Rows(0).Cells(9).Value)
        Dim OrderID As String = Trim(Me.iGrid1.Selected.Rows(0).Cells("orderId").Value)
        Dim Chprice As Integer = 0
        Dim SSF As String = "0.0"
        Dim SubUid As String = Trim(Me.iGrid1.Selected.Rows(0).Cells(26).Value)
        Dim OrderState As String
        OrderState = Trim(Me.iGrid1.Selected.Rows(0).Cells(16).Value)

        If OrderState = "Pending" Or OrderState = "Active" Or OrderState = "قيد التنفيذ" Or OrderState = "فعّال" Then
            Try
                ' Cell 7 is converted to Integer, so a fractional value is rounded. A failed
                ' conversion skips the settings lookup below, leaving the price at 0 and SSF at
                ' "0.0".
                Chprice = Me.iGrid1.Selected.Rows(0).Cells(7).Value

                ' Any reply other than "-1" is split on "|", and its fifth field becomes SSF. For
                ' example, "a|b|c|d|2.5" gives "2.5". A reply with fewer fields throws, and SSF
                ' stays "0.0".
                Dim SSFRes As String = CYBENIX.Master.GetOrderListSettings(OrderID)
                If SSFRes <> "-1" Then
                    Dim SSFArr() As String
                    SSFArr = SSFRes.Split("|")
                    SSF = SSFArr(4)
                End If

            Catch ex As Exception

            End Try

            Dim frm As New frmConsol

            ' The form is shown, its user is set and the user field's Leave handler runs, then
            ' pending messages are processed. isModifying and the sub-user are set only after
            ' that.
            frm.Show()

            Try
                frm.txtUName.Text = Me.iGrid1.Selected.Rows(0).Cells(2).Value
                frm.txtUName_Leave(Nothing, Nothing)
                System.Windows.Forms.Application.DoEvents()
                frm.isModifying = True
                frm.cbosub.Value = SubUid
            Catch ex As Exception

            End Try

            Try
                ' The order date is parsed from Selected_Row cell 1 as "dd/MM/yy" with an optional
                ' "HH:mm:ss" time. Text in any other layout throws, and ModifyOrder is not called.
                ' Selected_Row is the row from the last right click, which matches
                ' Selected.Rows(0) unless the selection has changed since.
                frm.ModifyOrder(Me.iGrid1.Selected.Rows(0).Cells("orderId").Value, Me.iGrid1.Selected.Rows(0).Cells(5).Value, Me.iGrid1.Selected.Rows(0).Cells(6).Value, CStr(Chprice), Me.iGrid1.Selected.Rows(0).Cells(8).Value, True, Me.iGrid1.Selected.Rows(0).Cells(2).Value, Me.iGrid1.Selected.Rows(0).Cells(26).Value, Tfees, SSF, Date.ParseExact(Selected_Row.Cells(1).Value, {"dd/MM/yy HH:mm:ss", "dd/MM/yy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None), Selected_Row.Cells(28).Value)
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Fetches the rejection reason for the order id and shows the raw reply as the label text of a
    ''' new frmrej.
    ''' </summary>
    Private Sub OrderRejectionResonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderRejectionResonToolStripMenuItem.Click

        Dim OrderID As String = Me.iGrid1.Selected.Rows(0).Cells("orderId").Value
        Dim re As String = CYBENIX.Master.GetSKPage(CYBENIX.Master.ServerPath & "/API/OrderRejectionReasonAPI.php?orderId=" & OrderID, False, "", 0, "", "", "", 10000, False, False)
        Dim frx As New frmrej
        frx.Label1.Text = re
        frx.Show()
    End Sub

    ''' <summary>
    ''' For broker users this does nothing. All other users get a message in the current language
    ''' saying the page is not allowed.
    ''' </summary>
    Private Sub UserNameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UserNameToolStripMenuItem.Click

        If CYBENIX.Master.UserType = "broker" Then

        Else
            If Lang = Charting.Language.en_US Then
                MsgBox("You are not allowed to view this page !")
            Else
                MsgBox("لا تملك صلاحيات استعراض هذه الصفحة !")
            End If
        End If
    End Sub
End Class
End Namespace
