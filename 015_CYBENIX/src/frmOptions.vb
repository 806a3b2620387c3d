' Mirrors two shared settings in checkboxes. Load copies the current values into the boxes, and
' each CheckedChanged handler writes its box back at once, so there is no separate apply step.
Namespace CYBENIX
Public Class frmOptions
    Private Sub ChkUseDblBuffer_CheckedChanged(sender As Object, e As EventArgs) Handles ChkUseDblBuffer.CheckedChanged
        UseDoubleBuffering = ChkUseDblBuffer.Checked

    End Sub

    Private Sub frmOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ChkUseDblBuffer.Checked = UseDoubleBuffering
        ChkHugeRows.Checked = Master.LoadHugeNumberOFRowsInManageOrders
    End Sub

    Private Sub ChkHugeRows_CheckedChanged(sender As Object, e As EventArgs) Handles ChkHugeRows.CheckedChanged
        Master.LoadHugeNumberOFRowsInManageOrders = ChkHugeRows.Checked
    End Sub
End Class
End Namespace
