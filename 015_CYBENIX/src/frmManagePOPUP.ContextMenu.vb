' Drives the right-click menu of the orders grid iGrid1 and the actions behind its items. A
' right-click selects the row under the pointer, reads its status and flag columns, and enables
' and labels each item. Each item handler then reads that row back through
' iGrid1.Selected.Rows(0). It then either sends a cancel, suspend or resume request to the
' server's order-status API, opens frmConsol filled in to resubmit or modify the order, or opens a
' history or rejection-reason window. Master.Lang = 0 selects the English labels and status texts,
' and any other value selects the Arabic ones. Option Compare Text makes every string comparison
' here case-insensitive, including Select Case and the menu-text test in Mnususpend_Click.
Option Compare Text

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolbars

Namespace CYBENIX
Partial Public Class frmManagePOPUP
    Inherits OwnTitleBar.Form1

#Region "Declarations"
    ' The window's own filter values, which its filter boxes set (as frmManagorderGrouped's); its doFilter filters by its order alone.
    Public MOrderID As String = ""
    ''' <summary>
    ''' MInvId, MSymbol and MPlaceBy have no initializer, so they start as Nothing, while MOrderID
    ''' and MMkt start as empty strings.
    ''' </summary>
    Public NeedSpInv As Boolean = False
    Public MInvId As String
    Public NeedSpSymbol As Boolean = False
    Public MSymbol As String
    Public NeedSPMkt As Boolean = False
    Public MMkt As String = ""
    Public NeedPlacBy As Boolean = False
    Public MPlaceBy As String
    Public MRejected As Boolean = True
    Public MCancelled As Boolean = True
    Public MCompleted As Boolean = True
    Public MPending As Boolean = True
    Public MExpired As Boolean = True
    Public MSuspended As Boolean = True
#End Region

#Region "MenuBar Routine"

    ''' <summary>
    ''' Right-click builds and shows the context menu for the clicked row. Any other button only
    ''' selects a row and may flip a "Chk" cell. Both paths run inside a Try with an empty Catch. A
    ''' click that lands on no cell, such as a header or empty space, gives a Nothing cell, and the
    ''' resulting exception ends the handler quietly without showing a menu.
    ''' </summary>
    Private Sub iGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles iGrid1.MouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then


                ' Clearing the selection first means the toggle below always turns the clicked row
                ' on. That leaves exactly one selected row, which every menu handler reads as
                ' Selected.Rows(0).
                Me.iGrid1.Selected.Rows.Clear()
                If Me.iGrid1.ActiveRow IsNot Nothing Then Me.iGrid1.ActiveRow.Activated = False
                Dim pointer = New Point(e.X, e.Y)
                Dim element = CType(sender, Infragistics.Win.UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(pointer)
                Dim cell As UltraGridCell = element.GetContext(GetType(UltraGridCell))
                cell.Row.Selected = Not cell.Row.Selected

                ' Selected_Row is the same row as cell.Row, taken from the same hit-tested
                ' element.
                Me.Selected_Row = element.GetContext(GetType(UltraGridRow))
                Selected_Row.Activated = True
                ' Builds the label suffix from the order id and column 4. For example, order "123"
                ' with "ABC" in column 4 gives "123-ABC", and the Cancel and Modify captions show
                ' it.
                Dim AssetConcat As String = Selected_Row.Cells("orderId").Value & "-" & Selected_Row.Cells(4).Value
                Dim AssetCategory As String = Selected_Row.Cells(25).Value
                If Master.Lang = 0 Then
                    Me.CancelOrderToolStripMenuItem.Text = "Cancel Order " & AssetConcat
                Else
                    Me.CancelOrderToolStripMenuItem.Text = "إلغاء الطلب " & AssetConcat
                End If
                ' Every action item is disabled here before the status test turns some back on.
                ' Without this, items enabled for a previously clicked row would stay enabled. A
                ' status matching no Case leaves them all off.
                Me.CancelOrderToolStripMenuItem.Enabled = False
                Me.ResToolStripMenuItem.Enabled = False
                If Master.Lang = 0 Then
                    ' The caption is reset to Suspend on each right-click. Only a Suspended row
                    ' switches it to Resume, and Mnususpend_Click chooses the request mode from
                    ' this text.
                    Me.Mnususpend.Text = "Suspend"
                Else
                    Me.Mnususpend.Text = "إيقاف"
                End If

                Me.OrderHToolStripMenuItem.Enabled = False
                Me.Mnususpend.Enabled = False
                Me.OrderRejectionResonToolStripMenuItem.Enabled = False
                Me.ModifyOrderToolStripMenuItem.Enabled = False

                ' Column 16 holds the status label in the current language, trimmed. The same
                ' column is read again by the Cancel and Modify handlers.
                Dim OrderStatus As String = Trim(Me.iGrid1.Selected.Rows(0).Cells(16).Value)

                Dim CancelOrderIsEnalbed As Boolean = False
                ' Single-letter flag columns gate individual actions: column 18 "C" gates Cancel,
                ' 22 "E" gates Modify, and 19 "R" gates Resubmit. Under Option Compare Text,
                ' lower-case letters match too.
                If Me.iGrid1.Selected.Rows(0).Cells(18).Value = "C" Then
                    CancelOrderIsEnalbed = True
                End If


                Dim ModifyOrderStr As String
                If Master.Lang = 0 Then
                    ModifyOrderStr = "Modify Order " & AssetConcat & " (M)"
                Else
                    ModifyOrderStr = "تعديل الطلب " & AssetConcat & " (M)"
                End If

                Dim ModifyIsEnabled As Boolean = False
                If Me.iGrid1.Selected.Rows(0).Cells(22).Value = "E" Then
                    ModifyIsEnabled = True
                End If

                Dim IsResubmitEnabled As Boolean = False
                If Me.iGrid1.Selected.Rows(0).Cells(19).Value = "R" Then
                    IsResubmitEnabled = True
                End If

                Dim IsOrderHEnabled As Boolean = False
                ' Val returns 0 for text that doesn't start with a number, so an empty or
                ' non-numeric column 23 keeps the rejection-reason item off.
                If Val(Me.iGrid1.Selected.Rows(0).Cells(23).Value) = 1 Then
                    IsOrderHEnabled = True
                End If


                If Master.Lang = 0 Then


                    ' Only a row with column 27 equal to 1 and a live status (Pending, Active or
                    ' Suspended) can turn IsSuspendedEnable on. This handler only ever sets it to
                    ' True, so it does not switch it back off for a later row.
                    If Val(Me.iGrid1.Selected.Rows(0).Cells(27).Value) = 1 And (OrderStatus = "Pending" Or OrderStatus = "Active" Or OrderStatus = "Suspended") Then Me.IsSuspendedEnable = True
                    ' Pending, Active and Suspended rows can be cancelled, modified, suspended or
                    ' resumed. Cancelled, Expired and Rejected rows can be resubmitted, and
                    ' Rejected rows can also show their rejection reason. Completed rows offer
                    ' history only, which every matched status allows.
                    Select Case OrderStatus

                        Case "Pending"
                            Me.CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And CancelOrderIsEnalbed
                            Me.ModifyOrderToolStripMenuItem.Text = ModifyOrderStr
                            Me.ModifyOrderToolStripMenuItem.Enabled = ModifyIsEnabled
                            Me.OrderHToolStripMenuItem.Enabled = True
                            Me.Mnususpend.Enabled = Me.IsSuspendedEnable
                        Case "Active", "Suspended"
                            Me.CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And CancelOrderIsEnalbed
                            Me.ModifyOrderToolStripMenuItem.Text = ModifyOrderStr
                            Me.ModifyOrderToolStripMenuItem.Enabled = ModifyIsEnabled
                            Me.OrderHToolStripMenuItem.Enabled = True
                            Me.CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And CancelOrderIsEnalbed
                            Me.Mnususpend.Enabled = Me.IsSuspendedEnable
                            ' For a Suspended row, the same item sends a resume request instead,
                            ' because Mnususpend_Click tests this caption.
                            If OrderStatus = "Suspended" Then
                                Me.CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And CancelOrderIsEnalbed
                                Me.Mnususpend.Text = "Resume"
                                Me.Mnususpend.Enabled = Me.IsSuspendedEnable
                            End If

                        Case "Cancelled"
                            Me.ResToolStripMenuItem.Enabled = Master.AllowOrderResubmit And IsResubmitEnabled
                            Me.OrderHToolStripMenuItem.Enabled = True

                        Case "Completed"
                            Me.OrderHToolStripMenuItem.Enabled = True
                        Case "Expired"
                            Me.ResToolStripMenuItem.Enabled = Master.AllowOrderResubmit And IsResubmitEnabled
                            Me.OrderHToolStripMenuItem.Enabled = True

                        Case "Rejected"

                            Me.ResToolStripMenuItem.Enabled = Master.AllowOrderResubmit And IsResubmitEnabled
                            Me.OrderHToolStripMenuItem.Enabled = True
                            Me.OrderRejectionResonToolStripMenuItem.Enabled = IsOrderHEnabled


                    End Select
                Else


                    ' Mirrors the English branch step for step, with the Arabic status labels. A
                    ' status added to one branch needs its counterpart in the other, or the menu
                    ' stays disabled in that language.
                    If Val(Me.iGrid1.Selected.Rows(0).Cells(27).Value) = 1 And (OrderStatus = "قيد التنفيذ" Or OrderStatus = "فعّال" Or OrderStatus = "موقوف") Then Me.IsSuspendedEnable = True
                    Select Case OrderStatus

                        Case "قيد التنفيذ"
                            Me.CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And CancelOrderIsEnalbed
                            Me.ModifyOrderToolStripMenuItem.Text = ModifyOrderStr
                            Me.ModifyOrderToolStripMenuItem.Enabled = ModifyIsEnabled
                            Me.OrderHToolStripMenuItem.Enabled = True
                            Me.Mnususpend.Enabled = Me.IsSuspendedEnable
                        Case "فعّال", "موقوف"
                            Me.CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And CancelOrderIsEnalbed
                            Me.ModifyOrderToolStripMenuItem.Text = ModifyOrderStr
                            Me.ModifyOrderToolStripMenuItem.Enabled = ModifyIsEnabled
                            Me.OrderHToolStripMenuItem.Enabled = True
                            Me.CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And CancelOrderIsEnalbed
                            Me.Mnususpend.Enabled = Me.IsSuspendedEnable
                            If OrderStatus = "موقوف" Then
                                Me.CancelOrderToolStripMenuItem.Enabled = Master.AllowCancel And CancelOrderIsEnalbed
                                ' This Arabic caption is one of the two texts Mnususpend_Click
                                ' treats as resume.
                                Me.Mnususpend.Text = "متابعة التنفيذ"
                                Me.Mnususpend.Enabled = Me.IsSuspendedEnable
                            End If

                        Case "ملغى"
                            Me.ResToolStripMenuItem.Enabled = Master.AllowOrderResubmit And IsResubmitEnabled
                            Me.OrderHToolStripMenuItem.Enabled = True

                        Case "منجز"
                            Me.OrderHToolStripMenuItem.Enabled = True
                        Case "انتهت مدته"
                            Me.ResToolStripMenuItem.Enabled = Master.AllowOrderResubmit And IsResubmitEnabled
                            Me.OrderHToolStripMenuItem.Enabled = True

                        Case "مرفوض"

                            Me.ResToolStripMenuItem.Enabled = Master.AllowOrderResubmit And IsResubmitEnabled
                            Me.OrderHToolStripMenuItem.Enabled = True
                            Me.OrderRejectionResonToolStripMenuItem.Enabled = IsOrderHEnabled


                    End Select
                End If

                ' The user-name item shows column 25 of the clicked row.
                Me.UserNameToolStripMenuItem.Text = Selected_Row.Cells(25).Value
                Dim ClientName As String = Selected_Row.Cells(2).Value
                ' Cursor.Position is in screen coordinates, which is what ContextMenuStrip.Show(x,
                ' y) expects.
                Me.ContextMenuStrip1.Show(Cursor.Position.X, Cursor.Position.Y)

            Else

                ' A non-right click still replaces the selection with the clicked row.
                Me.iGrid1.Selected.Rows.Clear()
                Dim pointer = New Point(e.X, e.Y)
                Dim element = CType(sender, Infragistics.Win.UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(pointer)
                ' Clicks on a scrollbar arrow are recognised by the element's type name and
                ' skipped, so scrolling leaves the selection empty.
                If (element.GetType().ToString() <> "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement") Then
                    Dim cell As UltraGridCell = element.GetContext(GetType(UltraGridCell))
                    cell.Row.Selected = Not cell.Row.Selected

                    ' A click on the "Chk" column also inverts that cell's value, so each click
                    ' toggles the tick.
                    If (cell.Column.Key.ToString() = "Chk") Then
                        cell.Value = Not cell.Value
                    End If
                End If

            End If
        Catch ex As Exception
        End Try


    End Sub


    ''' <summary>
    ''' Cancels the selected order after a confirmation. The status is read again and must be a live
    ''' status in the current language, and AllowCancel is checked again before the request. Any
    ''' other status does nothing.
    ''' </summary>
    Private Sub CancelOrderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelOrderToolStripMenuItem.Click
        Dim OrderStatus As String = Trim(Me.iGrid1.Selected.Rows(0).Cells(16).Value)
        Dim result As String

        If Master.Lang = 0 Then


            Select Case OrderStatus
                Case "Pending", "Active", "Suspended"

                    If Not Master.AllowCancel Then Exit Sub

                    Dim OrderID As String = Me.iGrid1.Selected.Rows(0).Cells("orderId").Value

                    If MsgBox("Are you sure you want to cancel order # " & OrderID, MsgBoxStyle.YesNo, "Cancel Order?") = MsgBoxResult.No Then Exit Sub

                    Try
                        Dim U_DB As Object
                        ' The order id is appended to the query string as it stands. The
                        ' mode=cancel parameter selects the action on the shared
                        ' ChangeOrderStatusAPI endpoint, which Mnususpend_Click also uses with
                        ' resume and suspend.
                        U_DB = Master.ServerPath & "/api/ChangeOrderStatusAPI.php?orderId=" & OrderID & "&mode=cancel"

                        result = Master.GetSKPage(U_DB, False, "", 0, "", "", "", 10000, False, False)

                    Catch ex As Exception
                        result = ex.Message
                    End Try
                    ' If the request throws, the exception message is shown in place of the server
                    ' reply.
                    MsgBox(result, vbInformation, "CybenixTrader")

            End Select
        Else
            ' Arabic counterpart of the branch above, with the same request and confirmation flow.
            Select Case OrderStatus
                Case "قيد التنفيذ", "فعّال", "موقوف"

                    If Not Master.AllowCancel Then Exit Sub

                    Dim OrderID As String = Me.iGrid1.Selected.Rows(0).Cells("orderId").Value

                    If MsgBox("هل أنت متأكد من رغبتك بإلغاء الطلب رقم # " & OrderID, MsgBoxStyle.YesNo, "إلغاء الطلب؟") = MsgBoxResult.No Then Exit Sub

                    Try
                        Dim U_DB As Object
                        U_DB = Master.ServerPath & "/api/ChangeOrderStatusAPI.php?orderId=" & OrderID & "&mode=cancel"

                        result = Master.GetSKPage(U_DB, False, "", 0, "", "", "", 10000, False, False)

                    Catch ex As Exception
                        result = ex.Message
                    End Try
                    ' Same as the English branch: the exception message appears when the request throws.
                    MsgBox(result, vbInformation, "CybenixTrader")

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Opens a new order form filled in from the selected row so the order can be sent again. The
    ''' Enabled and AllowOrderResubmit checks repeat the gating done when the menu was built.
    ''' </summary>
    Private Sub ResToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResToolStripMenuItem.Click

        If Not Me.ResToolStripMenuItem.Enabled Then Exit Sub

        If Not Master.AllowOrderResubmit Then Exit Sub

        Dim InputForm As frmConsol = New frmConsol()
        Dim Bs As String

        If Master.Lang = 0 Then
            ' Column 5 chooses the side. "Buy" in any letter case gives "1", and any other value,
            ' such as "Sell", gives "-1" and sell mode.
            Bs = IIf(Me.iGrid1.Selected.Rows(0).Cells(5).Value = "Buy", "1", "-1")
        Else
            Bs = IIf(Me.iGrid1.Selected.Rows(0).Cells(5).Value = "شراء", "1", "-1")
        End If

        Dim ClientName As String = Me.iGrid1.Selected.Rows(0).Cells(2).Value
        Dim Symbol As String = Me.iGrid1.Selected.Rows(0).Cells(6).Value
        Dim Qty As String = Me.iGrid1.Selected.Rows(0).Cells(7).Value
        Dim Price As String = Me.iGrid1.Selected.Rows(0).Cells(8).Value
        Dim SubAsset As String = Me.iGrid1.Selected.Rows(0).Cells(9).Value

        If Bs = "1" Then
            InputForm.setBuyMode()
        Else
            InputForm.setSellMode()
        End If

        InputForm.txtUName.Text = ClientName
        ' Setting Text does not raise Leave, so the form's own leave handler is called directly to
        ' process the client name.
        InputForm.txtUName_Leave(Nothing, Nothing)
        InputForm.cbSymbols.Text = Symbol
        InputForm.txtqty.Text = Qty
        ' "MKT" in any case ticks the market-price box and leaves the price field untouched. Any
        ' other text goes into the price field.
        If Price.ToUpper = "MKT" Then InputForm.chkMarketValue.Checked = True Else InputForm.txtPrice.Text = Price
        InputForm.Show()

        ' The form is shown first, and DoEvents lets it handle pending messages before its symbol
        ' list is searched below.
        Application.DoEvents()
        ' A row must match both the symbol (column 1) and the sub-asset's market (column 2), and the
        ' first match wins. With no match SelectedRow is left unchanged and only the typed symbol text
        ' remains.
        For I As Integer = 0 To InputForm.cbSymbols.Rows.Count - 1
            If InputForm.cbSymbols.Rows(I).Cells(1).Value = Symbol Then
                If InputForm.cbSymbols.Rows(I).Cells(2).Value = SubAsset Then
                    InputForm.cbSymbols.SelectedRow = InputForm.cbSymbols.Rows(I)
                    Exit For
                End If
            End If
        Next
        ' After the symbol row is chosen, the leave handler, value calculation and commission
        ' calculation are run in this order to refresh the form's figures.
        InputForm.cbSymbols_Leave(Nothing, Nothing)
        InputForm.CalculateValue()
        InputForm.calcCom()

    End Sub

    ''' <summary>
    ''' Opens the order's history page in a separate window. Broker users get the broker page.
    ''' Everyone else gets the client page with its header, menu, breadcrumbs and spacing turned
    ''' off.
    ''' </summary>
    Private Sub OrderHToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OrderHToolStripMenuItem.Click
        If Not Me.OrderHToolStripMenuItem.Enabled Then Exit Sub

        ' Exactly one selected row is required, so an empty or multiple selection does nothing.
        If Not (Me.iGrid1.Selected.Rows.Count = 1) Then Exit Sub
        Dim F As New FrmOutofMDI
        F.Size = New Drawing.Size(1040, 420)
        F.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        If Master.Lang = 0 Then
            F.Text = " Order History "
        Else
            F.Text = " تاريخ الطلب "
        End If
        F.Show()
        If Master.UserType = "broker" Then
            ' Format with an empty format string turns the order id cell into text for the query
            ' string.
            F.webBrowser1.Navigate(Master.ServerPath & "/brokers/order_history.php?win=1&orderId=" & Format(iGrid1.Selected.Rows(0).Cells("orderId").Value, ""))
        Else
            F.webBrowser1.Navigate(Master.ServerPath & "/Clients/order_history.php?orderId=" & Format(iGrid1.Selected.Rows(0).Cells("orderId").Value, "") & "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0")
        End If
    End Sub

    ''' <summary>
    ''' Sends either resume or suspend for the selected order, chosen only from the item's caption
    ''' set by the right-click handler. There is no confirmation step, and the server reply is shown
    ''' as returned.
    ''' </summary>
    Private Sub Mnususpend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mnususpend.Click

        If Me.Mnususpend.Text = "Resume" Or Me.Mnususpend.Text = "متابعة التنفيذ" Then ' resume

            Dim G As String = Me.iGrid1.Selected.Rows(0).Cells("orderId").Value
            Dim MyURL As Object
            MyURL = Master.ServerPath & "/api/ChangeOrderStatusAPI.php?orderId=" & G & "&mode=resume"

            Dim Result As String = Master.GetSKPage(MyURL, False, "", 0, "", "", "", 10000, False, False)
            MsgBox(Result, vbInformation, "CybenixTrader")
        Else 'suspended

            Dim G As String = Me.iGrid1.Selected.Rows(0).Cells("orderId").Value
            Dim MyURL As Object
            MyURL = Master.ServerPath & "/api/ChangeOrderStatusAPI.php?orderId=" & G & "&mode=suspend"

            Dim Result As String = Master.GetSKPage(MyURL, False, "", 0, "", "", "", 10000, False, False)
            MsgBox(Result, vbInformation, "CybenixTrader")
        End If
    End Sub

    ''' <summary>
    ''' Opens frmConsol in modify mode for the selected order. It acts only for Pending or Active
    ''' rows in either language, so a Suspended row does nothing here even when the item is enabled.
    ''' </summary>
    Private Sub ModifyOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModifyOrderToolStripMenuItem.Click
        Dim SubAsset As String
        Dim OrderId As String
        ' The price variable takes column 7, the column the resubmit handler passes as quantity.
        ' CInt rounds halves to even, so 12.5 becomes 12 and 13.5 becomes 14.
        Dim price As Integer
        Dim ExistingStopPrice As String
        If Not Me.ModifyOrderToolStripMenuItem.Enabled Then Exit Sub
        If Not (Me.iGrid1.Selected.Rows.Count = 1) Then Exit Sub

        SubAsset = Trim(Me.iGrid1.Selected.Rows(0).Cells(9).Value)
        OrderId = Trim(Me.iGrid1.Selected.Rows(0).Cells("orderId").Value)
        price = 0
        ' The default stop price of "0.0" stays in place when the settings lookup returns "-1" or
        ' throws.
        ExistingStopPrice = "0.0"

        Dim ModifyOrderStatus = Trim(Me.iGrid1.Selected.Rows(0).Cells(26).Value)

        Dim OrderStatus As String
        OrderStatus = Trim(Me.iGrid1.Selected.Rows(0).Cells(16).Value) '  selected only first row

        If OrderStatus = "Pending" Or OrderStatus = "Active" Or OrderStatus = "قيد التنفيذ" Or OrderStatus = "فعّال" Then
            Try

                price = CInt(Me.iGrid1.Selected.Rows(0).Cells(7).Value)

                ' get stop price
                Dim Param As String = Master.GetOrderListSettings(OrderId)

                ' A result other than "-1" is read as pipe-separated fields, and the fifth field
                ' is the stop price. For example, "a|b|c|d|5.25" gives "5.25". A result with fewer
                ' than five fields throws inside the Try, which keeps "0.0" but keeps the price
                ' already read.
                If Param <> "-1" Then
                    Dim arr() As String
                    arr = Param.Split("|")
                    ExistingStopPrice = arr(4)

                End If

            Catch
            End Try


            ' The form is shown before it is filled, and DoEvents lets it process pending messages
            ' before its controls are set.
            Dim InputForm2 As frmConsol = New frmConsol
            InputForm2.Show()

            Application.DoEvents()

            ' modifing U exist
            InputForm2.isModifying = True
            ' Column 26 fills the form's sub selector and is also passed to ModifyOrder below.
            InputForm2.cbosub.Value = ModifyOrderStatus

            Try
                ' The name and its leave handler have their own Try, so a failure here still lets
                ' ModifyOrder run.
                InputForm2.txtUName.Text = Me.iGrid1.Selected.Rows(0).Cells(2).Value
                InputForm2.txtUName_Leave(Nothing, Nothing)
            Catch
            End Try

            Try
                ' Cell 1 holds the order's date as the orders list writes it (dd/MM/yy), read in that
                ' form whatever the culture. An unparseable date throws, and the Catch then leaves the
                ' form open without the order loaded.
                InputForm2.ModifyOrder(Me.iGrid1.Selected.Rows(0).Cells("orderId").Value,
                                    Me.iGrid1.Selected.Rows(0).Cells(5).Value,
                                    Me.iGrid1.Selected.Rows(0).Cells(6).Value, price,
                                    Me.iGrid1.Selected.Rows(0).Cells(8).Value,
                                    True,
                                    Me.iGrid1.Selected.Rows(0).Cells(2).Value,
                                    Me.iGrid1.Selected.Rows(0).Cells(26).Value,
                                    SubAsset,
                                    ExistingStopPrice, Date.ParseExact(Me.iGrid1.Selected.Rows(0).Cells(1).Value, {"dd/MM/yy HH:mm:ss", "dd/MM/yy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None), ""
                                )
            Catch
            End Try

        End If


    End Sub


    ''' <summary>
    ''' Fetches the rejection reason for the selected order and shows the raw server reply in a
    ''' frmrej label.
    ''' </summary>
    Private Sub OrderRejectionResonToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrderRejectionResonToolStripMenuItem.Click


        Dim orderId As String = Me.iGrid1.Selected.Rows(0).Cells("orderId").Value

        Dim result As String = Master.GetSKPage(Master.ServerPath & "/API/OrderRejectionReasonAPI.php?orderId=" & orderId, False, "", 0, "", "", "", 10000, False, False)

        Dim F As frmrej = New frmrej
        F.Label1.Text = result
        F.Show()
    End Sub


    ''' <summary>
    ''' For broker users the item does nothing. Any other user gets a refusal message in the current
    ''' language.
    ''' </summary>
    Private Sub UserNameToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UserNameToolStripMenuItem.Click
        If Master.UserType = "broker" Then
            Exit Sub
        Else
            If Master.Lang = 0 Then
                MsgBox("You are not allowed to view this page !")
            Else
                MsgBox("لا تملك صلاحيات استعراض هذه الصفحة !")
            End If
        End If

    End Sub

#End Region


End Class
End Namespace
