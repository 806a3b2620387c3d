' Part of the trading console form that reports order status, opens the balance page and fills the
' quantity from available shares. getOrderStatus moves itself onto the UI thread, then shows the
' first order in objMasterAPIConnection.OrderList with the given ID that is under modification, or
' else one under cancellation. The custodian and group combos feed the account fields and the
' available-shares query, and the Fill button copies lblAvialableShares into txtqty. Option
' Compare Text makes the string comparisons here case-insensitive, including the order ID match
' and the user check.
Option Compare Text

Imports System.Threading
Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form


    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        BroadCastBackRequest()
        ' The page is requested for the currently selected user with the header, menu, breadcrumbs
        ' and spacing flags all set to 0.
        Dim r As String = ServerPath & "/component/balancebreakdown.php?userId=" & _
                      selectedUser & "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"

        Dim ia As String = "Balance Breakdown"
        openWebPage(r, ia)

    End Sub

    Public Sub getOrderStatus(orderID As String)
        If isclosed = True Then Exit Sub
        Try
            If orderID = "" Then Exit Sub

            ' When called from another thread, the method re-invokes itself on the label's thread
            ' with the same ID and does nothing else on this call.
            If lblOrderStatus.InvokeRequired Then
                lblOrderStatus.Invoke(New GeneralDelegate2(AddressOf getOrderStatus), orderID)
            Else
                Dim hasValue As Boolean = False
                lblOrderStatus.BackColor = lblmsg.BackColor

                ' Modification takes precedence: a match sets the text and returns before
                ' cancellations are checked, and no match clears the label.
                For Each item In From itemx In objMasterAPIConnection.OrderList Where itemx.IsUnderModifications = True And itemx.OrderID = orderID Select itemx
                    lblOrderStatus.BackColor = lblmsg.BackColor
                    lblOrderStatus.Text = "Order ID : " & item.OrderID & " , Status : " & item.Status
                    hasValue = True
                    Exit For
                Next
                If hasValue = False Then
                    lblOrderStatus.Text = ""
                Else
                    Exit Sub
                End If

                ' Reached only when hasValue is False, so an ID that matches no order in either
                ' state leaves the label empty.
                For Each item In From itemx In objMasterAPIConnection.OrderList Where itemx.IsUnderCancelations = True And itemx.OrderID = orderID Select itemx
                    lblOrderStatus.BackColor = lblmsg.BackColor
                    lblOrderStatus.Text = "Order ID : " & item.OrderID & " , Status : " & item.Status
                    hasValue = True
                    Exit For
                Next
                If hasValue = False Then
                    lblOrderStatus.Text = ""
                Else
                    Exit Sub
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmConsol5_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The timer is stopped before it is disposed, so no further callbacks are scheduled while
        ' the form closes.
        OneMinuteTimer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
        OneMinuteTimer.Dispose()
    End Sub
    Private Sub CboCustodian_ValueChanged(sender As Object, e As EventArgs) Handles CboCustodian.ValueChanged
        Try
            GetAvilableShares(SelectedTID, txtUName.Text, cbosub.Value, CboCustodian.Value)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboGroupG_ValueChanged(sender As Object, e As EventArgs) Handles cboGroupG.ValueChanged

    End Sub


    Private Sub cboGroupG_AfterCloseUp(sender As Object, e As EventArgs) Handles cboGroupG.AfterCloseUp
        If cboGroupG.Value Is Nothing Then Exit Sub
        ' A reload happens only for a different user, and because the comparison is
        ' case-insensitive, "abc" against "ABC" is skipped.
        If cboGroupG.Value.ToString <> selectedUser Then
            txtUName.Text = cboGroupG.Value.ToString
            Call txtUName_Leave(Nothing, Nothing)
        End If
    End Sub

    Private Sub brnFill_Click(sender As Object, e As EventArgs) Handles brnFill.Click
        If isclosed = True Then Exit Sub
        Try
            ' Filling is skipped while an order is being modified with BuySell equal to 2.
            If isModifying = True Then
                If BuySell = 2 Then
                    Exit Sub
                End If
            End If
            ' For example, "-1,250.5" becomes 1250.5 and is shown as "1,250.5". A non-numeric
            ' label throws, and the outer Catch leaves the quantity unchanged.
            txtqty.Text = Format(Math.Abs(CDbl(lblAvialableShares.Text.Replace(",", ""))), "#,0.####")

            Try
                If cbSymbols.UltraTextEditor1.Text.Length > 1 Then
                    txtPrice.Focus()
                Else
                    cbSymbols.UltraTextEditor1.Focus()
                End If

            Catch ex As Exception

            End Try
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("lvlMBP")

            RdQty.Checked = True

            ' The handler is called directly because setting Checked raises CheckedChanged only
            ' when the value actually changes.
            Call RdQty_CheckedChanged(Nothing, Nothing)
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lblOrderStatus_TextChanged(sender As Object, e As EventArgs) Handles lblOrderStatus.TextChanged

    End Sub
End Class
End Namespace
