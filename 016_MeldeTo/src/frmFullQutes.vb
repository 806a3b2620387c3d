Namespace Global.CYBENIX
    ''' <summary>
    ''' Quote window of one symbol in one of three modes: full quote (quote row and depth), depth, or time
    ''' and sales (quote row and the trades list). Opened by MeldeTo (createFQT, CallFullQoute2) and by 015.
    ''' </summary>
    Public Class frmFullQutes
        Inherits MeldeTo.QuoteWindow

        Public Enum WindowMode
            FullQout = 0
            Depth = 1
            TimeSales = 2
        End Enum

        Public ReadOnly Mode As WindowMode
        Friend WithEvents Trades As MeldeTo.TimeAndSalesList

        Public Sub New(ByVal mode As WindowMode)
            Me.Mode = mode
            SaveMode = mode
            Select Case mode
                Case WindowMode.Depth
                    TickerRow41.Visible = False
                Case WindowMode.TimeSales
                    SuperMDP1.Visible = False
                    Trades = New MeldeTo.TimeAndSalesList With {.Dock = DockStyle.Fill}
                    Controls.Add(Trades)
                    Trades.BringToFront()
            End Select
        End Sub

        Public Overrides Sub ShowSymbol()
            MyBase.ShowSymbol()
            If Trades IsNot Nothing Then Trades.Follow(SelectedTicker)
        End Sub
    End Class
End Namespace
