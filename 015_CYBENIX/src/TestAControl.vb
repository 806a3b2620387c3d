' On click, passes the three text boxes' text to DoCalcs and shows any exception's full text in a
' message box.
Namespace CYBENIX
Public Class TestAControl

    Private Sub UltraButton1_Click(sender As Object, e As EventArgs) Handles UltraButton1.Click
        Try
            UcZ_ExecutionsTotals1.DoCalcs(CStr(TextBox1.Text), CStr(TextBox2.Text), CStr(TextBox3.Text))
        Catch ex As Exception

            MsgBox(ex.ToString)

        End Try

    End Sub
End Class
End Namespace
