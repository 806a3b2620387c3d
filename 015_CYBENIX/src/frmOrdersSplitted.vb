' Form whose Button1 attaches UltraGrid1 to an OrdersData instance, and whose Button2 rewrites the
' MktTicket cell of every row in that instance's NewUltraDataGrouped data. The rewrite runs with
' layout, row synchronization and binding notifications paused, and a Finally block resumes them
' in order.
Namespace CYBENIX
Public Class frmOrdersSplitted
    Private objOrdersData As New OrdersData
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        objOrdersData.AttachNewDataGrid(UltraGrid1)
    End Sub

    Private Sub frmOrdersSplitted_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try

            UltraGrid1.SuspendLayout()
            UltraGrid1.SuspendRowSynchronization()
            objOrdersData.NewUltraDataGrouped.SuspendBindingNotifications()
            For i As Integer = 0 To objOrdersData.NewUltraDataGrouped.Rows.Count - 1
                ' Row i gets its index followed by "Test", so row 0 becomes "0Test" and row 12
                ' becomes "12Test".
                objOrdersData.NewUltraDataGrouped.Rows(i)("MktTicket") = i.ToString() & "Test"

            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            If objOrdersData.NewUltraDataGrouped IsNot Nothing Then objOrdersData.NewUltraDataGrouped.ResumeBindingNotifications()

            UltraGrid1.Rows.Refresh(Infragistics.Win.UltraWinGrid.RefreshRow.ReloadData, True, False)
            UltraGrid1.ResumeRowSynchronization()


            UltraGrid1.ResumeLayout()
        End Try
    End Sub
End Class
End Namespace
