Namespace CYBENIX
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Friend WithEvents _frmNewMasterAutoHideControl As Infragistics.Win.UltraWinDock.AutoHideControl
    Friend WithEvents UltraDockManager1 As Infragistics.Win.UltraWinDock.UltraDockManager
    Friend WithEvents _frmNewMasterUnpinnedTabAreaTop As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmNewMasterUnpinnedTabAreaBottom As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmNewMasterUnpinnedTabAreaLeft As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmNewMasterUnpinnedTabAreaRight As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents UltraDesktopAlert1 As Infragistics.Win.Misc.UltraDesktopAlert
    Friend WithEvents MnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TradeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewTradeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewSellToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents toolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ManageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As ToolStripSeparator
    Friend WithEvents ManualOQToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents MyWaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As ToolStripSeparator
    Friend WithEvents MyPortfolioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As ToolStripSeparator
    Friend WithEvents FXToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WatchListToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CustomWatchlistToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents MarketDepthToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents PTradesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As ToolStripMenuItem
    Friend WithEvents TestSocketToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TradingSystemEventViewerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents WatchlistUpdatePeriodToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WatchlistFontSettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RepItemStrip As ToolStripMenuItem
    Friend WithEvents IvestorStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents AssetSummaryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InvestorLookupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InvestorProfileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AccountLookupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ManageGroupsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SharesReservationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TransfersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As ToolStripMenuItem
End Class
End Namespace
