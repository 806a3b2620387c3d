' Shows two index rows in a ticker-bar form, initialising them once the form is displayed, and
' sets the index holder on Master.frm visible when this form closes.
Namespace CYBENIX
Public Class frmTickerBar
    Inherits OwnTitleBar.Form1

    Public OpenMKTs2 As Hashtable

    Private Sub TickerBarCybenix1_Load(sender As Object, e As EventArgs)
        Dim uaa As Integer
    End Sub

    Private Sub frmTickerBar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Master.frm.IndexHolder1.Visible = True
    End Sub

    Private Sub frmTickerBar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Removes the holder's context menu on this form.
        Me.IndexHolder1.ContextMenuStrip = Nothing

    End Sub

    Private Sub frmTickerBar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Both rows are initialised in Shown, after Load, so they start once the form is on
        ' screen.
        Me.IndexHolder1.IndexRow1.init()
        Me.IndexHolder1.IndexRow2.init()
    End Sub

End Class
End Namespace
