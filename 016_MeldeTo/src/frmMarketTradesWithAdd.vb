''' <summary>
''' Market trades window (mode 5 of a pre-started MeldeTo) with "Add market": the market picked in
''' frmAddNewMktrealTimeTrades opens in a window of its own.
''' </summary>
Public Class frmMarketTradesWithAdd
    Inherits CYBENIX.frmMarketTrades

    Friend WithEvents AddMenu As New System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddMarketItem As System.Windows.Forms.ToolStripItem

    Public Sub New()
        AddMarketItem = AddMenu.Items.Add("Add market")
        ContextMenuStrip = AddMenu
    End Sub

    Private Sub AddMarketItem_Click(sender As Object, e As EventArgs) Handles AddMarketItem.Click
        Using dlg As New frmAddNewMktrealTimeTrades
            If dlg.ShowDialog(Me) <> DialogResult.OK OrElse dlg.MarketToAdd = "" Then Return
            Dim more As New frmMarketTradesWithAdd
            more.mymkt = dlg.MarketToAdd
            more.OutCalled = True
            more.Show()
        End Using
    End Sub
End Class
