Namespace CYBENIX
Public Class frmhost2


    ''' <summary>
    ''' Runs whenever the active MDI child form changes; the handler takes no action.
    ''' </summary>
    Private Sub frmhost2_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate


    End Sub
End Class
End Namespace
