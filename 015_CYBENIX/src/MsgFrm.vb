' Message window with three ways out: close it, hide it so the same instance can be shown again,
' or end the whole application.
Option Compare Text

Namespace CYBENIX
Public Class MsgFrm

    Private Sub CmdHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdHide.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim s As Object = MsgBox("Are you sure you want to exit?", vbYesNo + vbQuestion, "Exit?")
        ' End stops the process at once after a Yes; a No leaves the form open.
        If s = vbYes Then
            End
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub
End Class
End Namespace
