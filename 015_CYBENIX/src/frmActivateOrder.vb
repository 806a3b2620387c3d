' Lets the user confirm and then activate one order on the server through a GET request to
' ActivateOrderID.php, for the order in OrderID. One button sends the market order ID typed in the
' text box, and the other builds one from OrderID. Both paths read a reply of the form
' status|message and show the message, as an error unless the status is "1".
Option Compare Text

Namespace CYBENIX
Public Class frmActivateOrder
    ''' <summary>
    ''' The caller sets this before either button is used; if it is left empty, the request goes out
    ''' with an empty orderId.
    ''' </summary>
    Public OrderID As String = ""
  
    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        If MessageBox.Show(Me, "Are you sure you want to activate order with ID " & OrderID, "Activate", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            Dim response As String
            Dim activateURI As String = ServerPath.ToString & "/API/ActivateOrderID.php?orderId=" & OrderID & "&marketOrderId=" & Me.txtMktOrdrID.Text

            response = GetSKPage(activateURI, False, "", 0, "", "", "", 10000, False, False)
            ' A reply with no "|" makes resArr(1) throw, so the Catch shows the exception message
            ' instead.
            Dim resArr() As String = response.Split("|"c)
            If resArr(0) = "1" Then
                MessageBox.Show(Me, resArr(1), "CybenixTrader", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Else
                MessageBox.Show(Me, resArr(1), "CybenixTrader", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "CybenixTrader", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuto.Click
        Dim MrktOrdrID As String
        ' For example, OrderID "42" gives "Manaul42".
        MrktOrdrID = "Manaul" & OrderID
        If MessageBox.Show(Me, "Are you sure you want to activate order with ID " & OrderID, "Activate", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            Dim response As String
            Dim activateURI As String = ServerPath.ToString & "/API/ActivateOrderID.php?orderId=" & OrderID & "&marketOrderId=" & MrktOrdrID

            response = GetSKPage(activateURI, False, "", 0, "", "", "", 10000, False, False)
            Dim resArr() As String = response.Split("|"c)
            If resArr(0) = "1" Then
                MessageBox.Show(Me, resArr(1), "CybenixTrader", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Else
                MessageBox.Show(Me, resArr(1), "CybenixTrader", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            End If
            ' Only this path closes the dialog after a reply; the typed-ID path stays open so the
            ' user can try again.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "CybenixTrader", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace
