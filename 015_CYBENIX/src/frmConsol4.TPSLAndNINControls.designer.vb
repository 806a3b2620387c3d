Namespace CYBENIX
Partial Class frmConsol4
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtSLValue As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblSL As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtTPValue As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblTP As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraPopupControlContainer3 As Infragistics.Win.Misc.UltraPopupControlContainer
    Friend WithEvents lblTPSLDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents UltraTabPageControl10 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraNins As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents DsNinsBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents DsNINsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsNINs As CYBENIX.DsNINs
    Friend WithEvents DtSubUserDataTableBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtNINID As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblshownin As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents InfoTabContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mItemCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuChangeMode As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuSwitchToBuy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSwitchToSell As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicUserComments As System.Windows.Forms.PictureBox
    Friend WithEvents PicJust4CursorLocation As System.Windows.Forms.PictureBox
    Friend WithEvents CMenuBuyWithAllValue As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemBuyWithAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuClearForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSLLimit As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtTPLimit As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ChkSLMKT As System.Windows.Forms.CheckBox
    Friend WithEvents ChkTPMKT As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMnuBuyPower As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowHideColsBuyPowerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTPLimit As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSLLimit As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents BtnTPSLRemove As System.Windows.Forms.Button
    Friend WithEvents UltraTabPageControl11 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents PicUserInfo As PictureBox
    Friend WithEvents lblContractSize As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblMarginValue As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents LinkQuickAction As LinkLabel
    Friend WithEvents ChkLblSymbolFilter As CheckBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents MenuHistoricalOrders As ContextMenuStrip
    Friend WithEvents ExpandToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PositionResetLayoutToolStripItem As ToolStripMenuItem
    Friend WithEvents UltraTabPageControl12 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
End Class
End Namespace
