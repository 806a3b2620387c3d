''' <summary>
''' Floating ticker bar (mode 10): the price bar of the market given on the command line.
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
    End Sub
End Class
