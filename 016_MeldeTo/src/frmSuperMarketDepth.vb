''' <summary>
''' The full market depth window of one symbol (registry CybenixTrader\Depth\State other than 1):
''' quote row and depth by price or by order. Basic mode shows the depth alone.
''' </summary>
Public Class frmSuperMarketDepth
    Inherits QuoteWindow

    ''' <summary>Screen mode saved as "scmode": 1 advanced (quote row shown), 0 basic.</summary>
    Public extrenalmode As Integer = 1

    Public Sub switchTobasic()
        extrenalmode = 0
        TickerRow41.Visible = False
        Panel5.Visible = False
    End Sub

    Public Sub SwitchToadvnced()
        extrenalmode = 1
        TickerRow41.Visible = True
        Panel5.Visible = True
    End Sub

    Private Sub frmSuperMarketDepth_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If extrenalmode = 0 Then switchTobasic()
    End Sub
End Class
