Namespace CYBENIX
Partial Class GroupConsole
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtUName As Demo.PlaceholderTextBox
    Friend WithEvents chkclear As System.Windows.Forms.CheckBox
    Friend WithEvents chkMarketValue As System.Windows.Forms.CheckBox
    Friend WithEvents cbSymbolsold As Infragistics.Win.UltraWinGrid.UltraCombo
    Public WithEvents cmdSubmit As System.Windows.Forms.Button
    Friend WithEvents cboDays As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Switch As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents chkConfirm As System.Windows.Forms.CheckBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents cboInst As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents TickerRow21 As TickerRow4
    Friend WithEvents cboUsers As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents DsCustodian As CYBENIX.DsCustodian
    Friend WithEvents DsCustodianBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DtCustodiansBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CboCustodian As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbSymbols As SymbolTextBox
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents RdQty As System.Windows.Forms.RadioButton
    Friend WithEvents RdHolding As System.Windows.Forms.RadioButton
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents SuperMDP1 As MeldeTo.SuperMDP
    Friend WithEvents Mdp1 As MeldeTo.MDP
    Friend WithEvents cbValidity As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblValid As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GMembersGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents GroupMemberBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GTickersHoldingsGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents GroupTickerHoldingBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lblPrice As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSymbolInfo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblNote As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtPrice2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPercent2 As System.Windows.Forms.TextBox
    Friend WithEvents txtQty2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSLValue As System.Windows.Forms.TextBox

End Class
End Namespace
