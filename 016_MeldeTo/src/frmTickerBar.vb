''' <summary>
''' Floating ticker bar (mode 10): the price bar of the market given on the command line; its drop-down
''' lists the markets of 015's data service, and ticking them loads their price bar.
''' </summary>
Public Class frmTickerBar
    Inherits OwnTitleBar.Form1

    Public mymode As Integer
    Friend WithEvents TickerBarCybenix1 As New CYBENIX.TickerBarCybenix

    Public Sub New()
        Text = "Ticker Bar"
        ClientSize = New Size(1323, 34)
        FormBorderStyle = FormBorderStyle.SizableToolWindow
        TickerBarCybenix1.Dock = DockStyle.Fill
        Controls.Add(TickerBarCybenix1)
        TickerBarCybenix1.BringToFront()
        For Each Mkt As ZalriVio.Markets In MyMarkets
            TickerBarCybenix1.addmarket(Mkt.MarketID, IO.Path.Combine(Application.StartupPath, "img", Trim(Mkt.MarketSymbol).Replace(" ", "") & ".png"), Mkt.MarketSymbol)
        Next
        TickerBarCybenix1.addhandler2()
    End Sub
End Class
