Namespace CYBENIX
Partial Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

    Friend WithEvents iGridMultiOrders2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents MultiOrdersBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ContextM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewChildOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModifyOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReAllocateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndOfDayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvisibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewAlgorithmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForceSendToIntegrationBridgeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderNumSymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents UnlockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraExpandableGroupBox1 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents btnNewMultiOrder As Infragistics.Win.Misc.UltraButton
    Friend WithEvents chkCXLReq As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkSell As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkBuy As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents cbSymbols As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents lblSymbol As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ChkpFilled As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkExecuted As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkOpen As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkLockedByOthers As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkLockedByMe As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents LockOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkUnLocked As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkAutoSortFirst As Infragistics.Win.UltraWinEditors.UltraCheckEditor
End Class
End Namespace
