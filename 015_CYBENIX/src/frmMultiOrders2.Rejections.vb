' Handles the multi-order form's row actions: hiding a parent order's children, and approving or
' rejecting a pending modify request through server API calls. Most handlers read the "id" cell of
' Selected_Row, build a query URL on Master.ServerPath and call Master.GetSKPage or GetSKPageAsync
' away from the UI thread before showing the server's text. The modify-request popup,
' UltraPopupControlContainer1, is filled from the row's requested price and quantity. Its btnOK
' approves when the reason box is empty and rejects with the typed reason otherwise. Every close
' of the popup calls ResetTimer.
Option Compare Text

Imports System.ServiceModel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports System.Drawing.Printing
Imports Excel = Microsoft.Office.Interop.Excel
Imports Infragistics.Win

Namespace CYBENIX
Partial Public Class frmMultiOrders2
    Inherits System.Windows.Forms.Form


#Region " Cancel Comments "

    ''' <summary>
    ''' Both hide menu items share this handler. Selected_Row is read only after the user confirms,
    ''' so a missing row raises inside the Try and is reported by the Catch.
    ''' </summary>
    Private Async Sub HideChildOrdersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideChildOrdersToolStripMenuItem.Click, HideMultiChildToolStripMenuItem.Click

        Try
            If MessageBox.Show("Are you sure you want to hide this Order's Children?", "Hide?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If
            Dim postData As New Dictionary(Of String, String)
            postData.Add("concealedOrderID", Selected_Row.Cells("id").Value.ToString())
            Dim hideOrderURL As String = Master.ServerPath.ToString + "/API/HideChildOrdersAPI.php?concealedOrderID=" + Selected_Row.Cells("id").Value.ToString()
            ' Success is found by looking for "R200" with a binary, case-sensitive compare, which
            ' overrides the file's Option Compare Text.
            Dim apiResult As String = Await Master.GetSKPageAsync(hideOrderURL, False, "", 0, "", "", "", 10000)
            'post message 
            If InStr(apiResult, "R200", CompareMethod.Binary) > 0 Then
                MessageBox.Show("Request to hide order " + Selected_Row.Cells("id").Value.ToString() + " children was Sent Successfully ", "Hide", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ResetTimer()
                ' Calling the UltraButton1 click handler with Nothing arguments reruns that
                ' button's action after the hide is accepted.
                UltraButton1_Click(Nothing, Nothing)
            Else
                ' The error text is taken from the fourth colon-separated piece, with quotes
                ' removed and cut at the first comma. For example, {"a":"b","c":"d","msg":"Bad
                ' id","x":1} gives the piece "Bad id","x", which becomes "Bad id". A reply with
                ' fewer than four pieces throws here and is shown by the Catch.
                Dim jsonError As String() = apiResult.Split(":")
                Dim jsonErrMSG As String() = jsonError(3).Replace("""", "").Split(",")
                MessageBox.Show("Your query returned the following error: " + vbCrLf + vbCrLf + jsonErrMSG(0), "Hide", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show("Your query returned the following error: " + vbCrLf + vbCrLf + ex.Message, "Hide", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try




    End Sub

#End Region

    Private Async Sub AcceptModificationToolStripMenuItem_Click(sender As Object, e As EventArgs)

        Try


        Catch ex As Exception

        End Try
    End Sub

    Private Async Sub RejectInvalidPriceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BtnRejectPrice.Click

        Try
            ' The row id is read in this handler, so a missing row fails inside this Try.
            ' SendRejection is an Async Sub that is not awaited, so the click returns before the
            ' server answers.
            SendRejection(Selected_Row.Cells("id").Value.ToString(), "Invalid Price")

        Catch ex As Exception

        End Try
    End Sub

    Private Async Sub RejectInvalidQuantityToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BtnRejectQty.Click
        Try
            SendRejection(Selected_Row.Cells("id").Value.ToString(), "Invalid Quantity")

        Catch ex As Exception

        End Try
    End Sub

    Private Async Sub RejectOtherReasonToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' An empty id cell stops the handler before the reason dialog is built.
        If Selected_Row.Cells("id").Value Is Nothing Then
            Exit Sub
        End If
        Try
            Dim id As String = Selected_Row.Cells("id").Value.ToString()
            Dim r As New frmRejectReason
            r.MultiOrderID = id
            r.NewPrice = Selected_Row.Cells("ModifyRequestPrice").Value.ToString()
            r.NewQty = Selected_Row.Cells("ModifyRequestQuantity").Value.ToString()
            ' The id is appended to the dialog's existing title.
            r.Text &= "For Parent Order # " & id

            r.ShowDialog()
        Catch ex As Exception

        End Try


    End Sub

#Region "Approve Rejection"

    ''' <summary>
    ''' Shows the order's modify request (new price and quantity) with its approve and reject buttons.
    ''' </summary>
    Private Sub ModifyRequestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModifyRequestToolStripMenuItem.Click
        ' The popup needs a selected row, because its fields come from that row's requested
        ' values.
        If IsNothing(Selected_Row) Then Exit Sub
        txtNewPrice.Text = Selected_Row.Cells("ModifyRequestPrice").Value.ToString
        txtNewQty.Text = Selected_Row.Cells("ModifyRequestQuantity").Value.ToString
        ' Clearing the reason puts btnOK back in approve mode and, through TextChanged, hides
        ' BtnRejectOther.
        txtOtherRejectionReason.Text = ""
        UltraPopupControlContainer1.Show()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        UltraPopupControlContainer1.Close()
    End Sub

    ''' <summary>
    ''' Every way of closing the popup resets the timer, including closes after approve or reject.
    ''' </summary>
    Private Sub UltraPopupControlContainer1_Closed(sender As Object, e As EventArgs) Handles UltraPopupControlContainer1.Closed
        ResetTimer()
    End Sub


    ''' <summary>
    ''' The reason row's Reject button shows only while a reason is typed.
    ''' </summary>
    Private Sub txtOtherRejectionReason_TextChanged(sender As Object, e As EventArgs) Handles txtOtherRejectionReason.TextChanged
        ' Any text, even a single space, counts as a reason and shows the button.
        BtnRejectOther.Visible = txtOtherRejectionReason.Text <> ""
    End Sub

    Public Delegate Sub RefreshChildsSortEventHandler()
    Private Async Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click


        ' The reason box picks the action: when it is empty, btnOK approves the modification; any
        ' text makes it a rejection with that text.
        If (txtOtherRejectionReason.Text = "" Or txtOtherRejectionReason.TextLength = 0) Then

            If MessageBox.Show(Me, "Are you sure you want to approve modificatoins?", "Approve!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then


                Try

                    Dim response As String
                    Dim mutliOrderID As String
                    Dim mutliOrderArr As String()
                    Dim URL As String

                    ' The button stays disabled while the request runs so it cannot be submitted
                    ' twice. Both exit paths enable it again.
                    btnOK.Enabled = False
                    If Selected_Row.Cells("id").Value Is Nothing Then
                        btnOK.Enabled = True
                        Return
                    End If
                    mutliOrderID = Selected_Row.Cells("id").Value.ToString()
                    URL = Master.ServerPath.ToString + "/API/MultiOrderAcceptModifyRequestAPI.php?concealedOrderId=" + mutliOrderID
                    response = ""
                    ' GetSKPage blocks, so it runs on the thread pool and writes its result into
                    ' response through the lambda. The Await resumes on the UI thread, where the
                    ' message box and popup can be used.
                    Dim ts As Task = Task.Run(Sub() response = Master.GetSKPage(URL, False, "", 0, "", "", "", 10000, False, False))
                    Await ts
                    ' The reply is read as pipe-separated text, and its second field is shown. For
                    ' example, "1|Modification approved" shows "Modification approved". A reply
                    ' with no pipe throws here and is reported by the Catch.
                    mutliOrderArr = response.Split("|")
                    MsgBox(mutliOrderArr(1))
                    UltraPopupControlContainer1.Close()

                Catch ex As Exception
                    MessageBox.Show("Your query returned the following error: " + vbCrLf + vbCrLf + ex.Message, "Approve!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                btnOK.Enabled = True


            End If
        Else

            If Selected_Row.Cells("id").Value Is Nothing Then
                Return
            End If
            Dim reason As String = txtOtherRejectionReason.Text

            If MessageBox.Show(Me, "Are you sure you want to reject modificatoins?", "Reject!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                SendRejection(Selected_Row.Cells("id").Value.ToString(), reason)
            End If
        End If

        ' This close runs after either branch, including when the user answers No. In the reject
        ' case it runs before the unawaited SendRejection gets its reply.
        UltraPopupControlContainer1.Close()


    End Sub

    ''' <summary>
    ''' The price button, the quantity button and btnOK's reject branch all use this method. The
    ''' guard checks the selected row's id cell, not the Id argument.
    ''' </summary>
    Private Async Sub SendRejection(Id As String, Reason As String)

        If Not (Selected_Row.Cells("id").Value Is Nothing) Then
            btnOK.Enabled = False
            Try
                Dim response As String
                Dim mutliOrderArr As String()
                Dim URL As String


                ' EscapeDataString encodes the reason so that spaces or an ampersand cannot break
                ' the query. For example, "Invalid Price" is sent as "Invalid%20Price".
                URL = Master.ServerPath.ToString + "/API/MultiOrderRejectModifyRequestAPI.php?concealedOrderId=" + Id + "&cancelRequestReason=" + Uri.EscapeDataString(Reason)
                response = ""
                Dim ts As Task = Task.Run(Sub() response = Master.GetSKPage(URL, False, "", 0, "", "", "", 10000, False, False))
                Await ts
                mutliOrderArr = response.Split("|")
                MsgBox(mutliOrderArr(1))
                UltraPopupControlContainer1.Close()

            Catch ex As Exception
                MessageBox.Show("Your query returned the following error: " + vbCrLf + vbCrLf + ex.Message, "Reject!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            btnOK.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This sends the same reject request as SendRejection, using the reason box text and the
    ''' selected row's id directly. A failure here shows no message.
    ''' </summary>
    Private Async Sub BtnRejectOther_Click(sender As Object, e As EventArgs) Handles BtnRejectOther.Click

        If Not (Selected_Row.Cells("id").Value Is Nothing) Then
            btnOK.Enabled = False
            Try
                Dim response As String
                Dim mutliOrderArr As String()
                Dim URL As String

                URL = Master.ServerPath.ToString + "/API/MultiOrderRejectModifyRequestAPI.php?concealedOrderId=" + Selected_Row.Cells("id").Value.ToString() + "&cancelRequestReason=" + Uri.EscapeDataString(txtOtherRejectionReason.Text)
                response = ""
                Dim ts As Task = Task.Run(Sub() response = Master.GetSKPage(URL, False, "", 0, "", "", "", 10000, False, False))
                Await ts
                mutliOrderArr = response.Split("|")
                MsgBox(mutliOrderArr(1))
                UltraPopupControlContainer1.Close()

            Catch ex As Exception

            End Try
            btnOK.Enabled = True


            ' The popup is closed again after the Try, whether or not the request succeeded.
            UltraPopupControlContainer1.Close()
        End If
    End Sub

#End Region
End Class
End Namespace
