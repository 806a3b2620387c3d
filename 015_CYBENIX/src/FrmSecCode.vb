' A dialog whose Proceed and Cancel buttons both close it, first setting a public flag the caller
' reads afterwards to learn which was chosen.
Namespace CYBENIX
Public Class FrmSecCode
    ''' <summary>
    ''' True means cancelled and False means proceed.
    ''' </summary>
    Public Close_Type As Boolean

    Private Sub CmdProceed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdProceed.Click
        Me.Close_Type = False
        Me.Close()
    End Sub

    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        ' Escape also triggers this, closing the
        ' dialog.
        Me.Close_Type = True
        Me.Close()
    End Sub
End Class
End Namespace
