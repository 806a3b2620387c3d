' Shows one investor's grouped orders in UcZmyOrders1. btnAttach should run first: it fills the
' key with investor 17 and wildcard symbol, session and broker, then hands it to the control.
' btnGetRows then filters the grouped orders by that investor, passes each match to the control
' and wires its handlers.
Namespace CYBENIX
Public Class frmNewMGOTest
    Dim Key As New clsOwners
    Private Sub btnGetRows_Click(sender As Object, e As EventArgs) Handles btnGetRows.Click
        Try

            ' Only InvNo is compared, so the wildcard fields in the key play no part in this
            ' filter.
            Dim z As List(Of GroupedOrders) = (From r In AllOrdersDataList.zGroupedOrders Where r.InvNo = Key.InvestorID).ToList
            If z Is Nothing OrElse z.Count = 0 Then
                MsgBox("No Data! ")
                Exit Sub
            End If


            For Each s In z
                UcZmyOrders1.FillInMyOrders(s)
            Next
            UcZmyOrders1.addHandlers()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub btnAttach_Click(sender As Object, e As EventArgs) Handles btnAttach.Click
        Try
            Key.InvestorID = "17"
            Key.Symbol = "*"
            Key.IDMASession = "*"
            Key.BrokerName = "*"
            UcZmyOrders1.DefineMyKey(Key)

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
End Namespace
