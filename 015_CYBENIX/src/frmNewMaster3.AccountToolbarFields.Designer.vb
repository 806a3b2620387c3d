Namespace CYBENIX
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Friend WithEvents ChangePasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModifyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraCalcManagermaster As Infragistics.Win.UltraWinCalcManager.UltraCalcManager
    Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ArgaamMarketPulseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArgaamMarketResearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageWatchlistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TLM1mm As ToolStrip
    Friend WithEvents ToolStripSeparator29 As ToolStripSeparator
    Friend WithEvents TLUserIDLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlAccountName As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlFilter As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlAccValue As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiniWatchlistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavigatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CashToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents btnChangLang As System.Windows.Forms.ToolStripButton
    Friend WithEvents DockableWindow2 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents ToolsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SyncronizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangePasswordToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GeneralSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PersonalProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TradingSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubAccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem47 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem46 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem44 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem43 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem41 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem39 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem36 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageSubscriptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TLAccs As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem48 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenChartToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewChartToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChartToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MyWebWatchlistToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem49 As ToolStripSeparator
    Friend WithEvents MangeToolStripMenuItem As ToolStripMenuItem
End Class
End Namespace
