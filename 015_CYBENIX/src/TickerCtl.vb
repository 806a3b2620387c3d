' Declares two handler methods with empty bodies and no Handles clause, so neither runs any code.
Namespace CYBENIX
Public Class TickerCtl


    Private Sub LayoutInner_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub LblSymbol_Click(sender As Object, e As EventArgs)

    End Sub
End Class
End Namespace
