Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents FinancalInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanyProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CmDepth As System.Windows.Forms.Button
    Public WithEvents CmdAdd As System.Windows.Forms.Button
    Public WithEvents CboTickers As System.Windows.Forms.ComboBox
    Public WithEvents CboMkts As System.Windows.Forms.ComboBox
    Public WithEvents CboShow As System.Windows.Forms.ComboBox
    Public WithEvents CmdOkHide As System.Windows.Forms.Button
    Public WithEvents CmdOkShow As System.Windows.Forms.Button
    Public WithEvents CboHide As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToMyWatchlist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowColumnChooserToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraGridColumnChooser1 As Infragistics.Win.UltraWinGrid.UltraGridColumnChooser
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowChangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowPercentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarketRealTimeTradesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowVolumeValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WatchListOprionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanyProfileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompanyFinancialsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GPRVAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResearchTechnicalInsightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResearchValueAnalyzerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndependantResearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditRiskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BusinessRiskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShariaaRatingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YellowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrangeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlContract As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
