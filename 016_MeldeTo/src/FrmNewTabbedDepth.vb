''' <summary>
''' Quote window opened by CallFullQoute for modes other than 2: one tab for the depth and one for the
''' full quote (the quote row); the mode chooses the tab shown first.
''' </summary>
Public Class FrmNewTabbedDepth
    Inherits QuoteWindow

    Friend WithEvents TabControl1 As New System.Windows.Forms.TabControl
    Public ReadOnly FQmode As Integer

    Public Sub New(ByVal FQmode As Integer)
        Me.FQmode = FQmode
        Dim tDepth As New TabPage("Depth")
        Dim tQuote As New TabPage("Full quote")
        TabControl1.TabPages.Add(tDepth)
        TabControl1.TabPages.Add(tQuote)
        TabControl1.Dock = DockStyle.Fill
        Controls.Remove(SuperMDP1)
        Controls.Remove(Mdp1)
        Controls.Remove(TickerRow41)
        tQuote.Controls.Add(TickerRow41)
        TickerRow41.Dock = DockStyle.Fill
        tDepth.Controls.Add(SuperMDP1)
        tDepth.Controls.Add(Mdp1)
        Controls.Add(TabControl1)
        TabControl1.BringToFront()
        ' 015 asks for the full quote as mode 3; a saved full quote comes back as mode 0.
        SaveMode = If(FQmode = 0 OrElse FQmode = 3, 0, 1)
        TabControl1.SelectedIndex = If(SaveMode = 0, 1, 0)
    End Sub
End Class
