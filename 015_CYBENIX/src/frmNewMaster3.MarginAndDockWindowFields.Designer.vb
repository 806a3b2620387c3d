Namespace CYBENIX
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Friend WithEvents CustomersTransactionOnShareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodaysTradesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TradesReportsInvoicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderBookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SharesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SharesToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NetPositionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraDesktopAlert2 As Infragistics.Win.Misc.UltraDesktopAlert
    Friend WithEvents SystemAlertsAnnouncementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseClassicChartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeveloperWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesktopAlertsSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarginToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomersMarginAccountMappingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RprtMarketMarginReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarginDetailsReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarginRatioToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarginTradesStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RprtWeeklyMarginReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlyMarginStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DerivativesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DerivativesConfirmationMemoControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DerivativesExposureReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DerivativesScriptWisePositionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MTMReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlConsoleMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlConsoleAdvanced As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlWorkStation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CallRecordingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlShowWhatsNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlStopShowingInfoTips As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DockableWindow9 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow11 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow12 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow5 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents WindowDockingArea7 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents WindowDockingArea4 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents DockableWindow13 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow14 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow15 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow16 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow17 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow19 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow20 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow21 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents DockableWindow22 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents WindowDockingArea5 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents WindowDockingArea6 As Infragistics.Win.UltraWinDock.WindowDockingArea
End Class
End Namespace
