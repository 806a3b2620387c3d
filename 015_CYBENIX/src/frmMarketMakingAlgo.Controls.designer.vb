Namespace CYBENIX
Partial Class frmMarketMakingAlgo
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlTickerBar As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents pnlControls As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents TickerRow21 As TickerRow4
    Friend WithEvents pnlUserInfo As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents FrmMarketMakingAlgoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents MMUserCashBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UltraPanel4 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraPanel3 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtMinSpread As TextBox
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents iGridAsk As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents MMAskSideBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents iGridBid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents MMBidSideBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UltraPanel5 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents BtnSubmit As System.Windows.Forms.Button
    Friend WithEvents BtnVerify As System.Windows.Forms.Button
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtBidOrderValue As System.Windows.Forms.TextBox
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtOrderSpread As System.Windows.Forms.TextBox
    Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtAskOrderValue As System.Windows.Forms.TextBox
    Friend WithEvents BtnCancelOrders As System.Windows.Forms.Button
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents SuperMDP1 As MeldeTo.SuperMDP
    Friend WithEvents Mdp1 As MeldeTo.MDP
    Friend WithEvents UltraPanel2 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents BtnSuggest1 As System.Windows.Forms.Button
    Friend WithEvents txtSuggestedPrice As System.Windows.Forms.TextBox
    Friend WithEvents BtnClacAskFromSpread As System.Windows.Forms.Button
    Friend WithEvents btnSuggestBid As System.Windows.Forms.Button
    Friend WithEvents txtSuggestBid As System.Windows.Forms.TextBox
    Friend WithEvents BtnBidUp As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnAskDown As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnBidDown As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnAskUp As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtSuggestSpread As System.Windows.Forms.TextBox
    Friend WithEvents PnlPositions As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents UcZ_ExecutionsTotals1 As UCZ_ExecutionsTotals
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PicStatus As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents CMnuMMTS As ContextMenuStrip
End Class
End Namespace
