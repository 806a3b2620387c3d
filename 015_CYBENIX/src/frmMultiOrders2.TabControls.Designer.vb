Namespace CYBENIX
Partial Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkCancelled As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtISIN As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtBBG As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtParentID As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBBG As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblISIN As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblClientRef As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtClientRef As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ShowColumnChooserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSecurityType As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents CBSecurityType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnTabAll As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents BtnTabUnlocked As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents BtnTabCancelled As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents BtnTabPF As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents BtnTabExecuted As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents btnTabOpen As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents BtnTabCustom As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyISINToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyBBGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnTabLockedByMe As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopySymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyTotalQtyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyTargetPriceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnRefresh As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ChkSentToOtherSystem As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents MarketDepthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarketDepthCompressedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimeAndSalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewsBlogsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FullQuoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyOrderFillDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
