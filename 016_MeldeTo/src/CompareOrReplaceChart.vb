' Dialog that lets the caller choose between two actions by the result it closes with: OK means
' replace and Yes means compare.
Imports System.Windows.Forms

Public Class CompareOrReplaceChart

    Private Sub Replace_Button_Click(sender As System.Object, e As System.EventArgs) Handles Replace_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Compare_Button_Click(sender As System.Object, e As System.EventArgs) Handles Compare_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub CompareOrReplaceChart_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Kept above other windows so the choice stays visible while open.
        Me.TopMost = True
    End Sub
End Class
