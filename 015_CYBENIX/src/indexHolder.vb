' Turns a click on the float ticker bar menu item into a parameterless FloatRequest event, leaving
' the floating itself to subscribers.
Imports System.Windows.Forms

Namespace CYBENIX
Public Class indexHolder

    Public Event FloatRequest()

    Private Sub FloatTickerBarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FloatTickerBarToolStripMenuItem.Click
        ' RaiseEvent does nothing when no handler is attached, so the click has no effect until
        ' something subscribes.
        RaiseEvent FloatRequest()
    End Sub

    Private Sub RefreshSymbolsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefreshSymbolsToolStripMenuItem.Click

    End Sub

    Private Sub indexHolder_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
