' Collects a reason for rejecting a multi-order modify request and sends it to the server API.
' Callers set MultiOrderID, NewPrice and NewQty before showing the form. Load fills the price and
' quantity boxes only for positive values. Submit needs a non-empty reason and shows the server's
' reply.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTree
Imports CookComputing.XmlRpc

Namespace CYBENIX
Public Class frmRejectReason
    Public NewPrice As String
    Public NewQty As String
    Public MultiOrderID As String

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmRejectReason_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Val reads only a leading number, so empty or non-numeric text gives 0 and leaves the box
        ' blank.
        If Val(NewPrice) > 0 Then
            txtNewPrice.Text = NewPrice
        Else
            txtNewPrice.Text = ""
        End If

        If Val(NewQty) > 0 Then
            txtNewQty.Text = NewQty
        Else
            txtNewQty.Text = ""
        End If
    End Sub

    Private Async Sub BtnSubmit_Click(sender As Object, e As EventArgs) Handles BtnSubmit.Click
        If Me.txtReason.Text = "" Or Me.txtReason.TextLength = 0 Then
            MsgBox("Please enter a rejection reason !")
            Exit Sub
        End If
        Try

            ' EscapeDataString keeps spaces or "&" in the reason inside its query parameter.
            Dim ssURL As String = Master.ServerPath.ToString + "/API/MultiOrderRejectModifyRequestAPI.php?concealedOrderId=" + Me.MultiOrderID + "&cancelRequestReason=" + Uri.EscapeDataString(Me.txtReason.Text)
            Dim ss As String = ""
            ' Task.Run keeps the blocking fetch off the UI thread, and Await resumes on it for
            ' MsgBox.
            Await Task.Run(Sub() ss = Master.GetSKPage(ssURL, False, "", 0, "", "", "", 10000, False, False))

            Dim serverResponseAry As String() = ss.Split("|")
            ' A reply without "|" makes index 1 out of range, and the Catch reports it.
            MsgBox(serverResponseAry(1))

        Catch ex As Exception
            MsgBox("The rejection request could not be completed: " & ex.Message)
        End Try

    End Sub
End Class
End Namespace
