' Rejection-reason dialog. Button1 stores the chosen reason in Master.RejecttionReason and closes
' with OK: RadioButton1 or RadioButton2 supply their caption, and RadioButton3 supplies the free
' text in TextBox1. Button2 closes with No and stores nothing.
Namespace CYBENIX
Public Class frmRejectionReason

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        If RadioButton1.Checked Then

            Master.RejecttionReason = RadioButton1.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        If RadioButton2.Checked Then

            Master.RejecttionReason = RadioButton2.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

        If RadioButton3.Checked Then

            Master.RejecttionReason = TextBox1.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        ' If no option is checked, no reason is stored and DialogResult is never set to OK before
        ' closing.
        Me.Close()
    End Sub


    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        TextBox1.Enabled = False
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        TextBox1.Enabled = False
    End Sub

    ''' <summary>
    ''' TextBox1 is read only for RadioButton3, so this is the only handler that enables it.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
        TextBox1.Enabled = True
    End Sub
End Class
End Namespace
