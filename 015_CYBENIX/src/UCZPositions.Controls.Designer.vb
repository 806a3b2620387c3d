Namespace CYBENIX
Partial Class UCZPositions
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents UltraGrid2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Public WithEvents MenStrp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SymName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuyOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SellOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StopLossToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TakeProfitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MktOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousTradesOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlcontract As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HighLowOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMyWatchlistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinancalInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanyProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ResearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanyProfileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanyFinancialsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResearchTechnicalInsightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResearchValueAnalyzerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GPRVAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndependantResearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSummary1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ResetGenral As ToolStripMenuItem
    Friend WithEvents lblSummary2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSummary3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSummary4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lbl3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lbl4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lbl2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lbl1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSummary5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lbl5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents DtPositionsBindingSource As BindingSource
    Friend WithEvents DsPositions As CYBENIX.DsPositions
    Friend WithEvents UltraGridBagLayoutPanel1 As Infragistics.Win.Misc.UltraGridBagLayoutPanel
    Friend WithEvents InboxControlStyler1 As Infragistics.Win.AppStyling.Runtime.InboxControlStyler
    Friend WithEvents ResetForConsole As ToolStripMenuItem
End Class
End Namespace
