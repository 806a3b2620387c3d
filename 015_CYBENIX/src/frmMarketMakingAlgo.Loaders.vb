Namespace CYBENIX
Partial Public Class frmMarketMakingAlgo
    ' ConnectASymbol runs these three loaders off the UI thread after a symbol is connected. The
    ' form's files hold no legend button, no bid/ask width toggle and no trade-id list for them to
    ' fill, so each has nothing to load.
    Private Sub LoadLegendBtn()
    End Sub

    Private Sub LoadggleBidAskWitdh()
    End Sub

    Private Sub LoadTradeIds()
    End Sub
End Class
End Namespace
