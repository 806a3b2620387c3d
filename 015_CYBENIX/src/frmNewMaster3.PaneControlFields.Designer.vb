Namespace CYBENIX
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Friend WithEvents TradingHistoryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistoricalOrdersBrokers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents UltraGridDocumentExporter1 As Infragistics.Win.UltraWinGrid.DocumentExport.UltraGridDocumentExporter
    Friend WithEvents UltraGridPrintDocument1 As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Friend WithEvents UltraGridExcelExporter1 As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
    Friend WithEvents TLMenApproveOrders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlSelectCustomerinConsole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexHolder1 As CYBENIX.indexHolder
    Friend WithEvents NewsBar1 As CYBENIX.NewsBar
    Friend WithEvents ManageOrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TriggersCntrl1 As CYBENIX.TriggersCntrl
    Friend WithEvents TriggALRTCntrl As CYBENIX.TriggersCntrl
    Friend WithEvents PopUpOrderAfterAcceptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoundOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TLSearchUsers As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlDepthOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlAutoRunApprove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderInstr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomerTradingPerformanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmultiOrderPage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlipperSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlipperRunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PosToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcuationsToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyOrderstOOLsTRIP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NetPositionsToolstrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessagesToosStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConditionalOrdersToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlertsToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UczPositions1 As CYBENIX.UCZPositions
    Friend WithEvents UczCashCntrl1 As CYBENIX.UCZCashCntrl
    Friend WithEvents ChangePwdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EmailSMSSystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditsOverdraftsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TechnicalAnalysisAndEventsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntroductionToValueInvestingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnderstandingFairValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TLConsoleTypeOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlShowDepthWithConsole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuditTraiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
