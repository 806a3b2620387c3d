' Form whose only shown behaviour is closing itself when OK is clicked.
Namespace CYBENIX
Public Class frmDisplayNotes


    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub
End Class
End Namespace
