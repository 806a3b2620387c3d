Namespace CYBENIX
    Partial Class WatchList2
        Inherits System.Windows.Forms.UserControl

        Friend WithEvents FinancalInfoToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents CompanyProfileToolStripMenuItem As ToolStripMenuItem
        Public WithEvents CmDepth As Button
        Public WithEvents CmdAdd As Button
        Public WithEvents CboTickers As ComboBox
        Public WithEvents CboMkts As ComboBox
        Public WithEvents CboShow As ComboBox
        Public WithEvents CmdOkHide As Button
        Public WithEvents CmdOkShow As Button
        Public WithEvents CboHide As ComboBox
        Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
        Friend WithEvents AddToMyWatchlist As ToolStripMenuItem
        Friend WithEvents ShowColumnChooserToolStripMenuItem3 As ToolStripMenuItem
        Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
        Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
        Friend WithEvents UltraGridColumnChooser1 As Infragistics.Win.UltraWinGrid.UltraGridColumnChooser
        Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
        Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
        Friend WithEvents ShowChangeToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ShowPercentToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
        Friend WithEvents MarketRealTimeTradesToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ShowVolumeValueToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents TemplatesToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ResearchToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents CompanyProfileToolStripMenuItem1 As ToolStripMenuItem
        Friend WithEvents CompanyFinancialsToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents GPRVAnalysisToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ResearchTechnicalInsightToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ResearchValueAnalyzerToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents IndependantResearchToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents CreditRiskToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents BusinessRiskToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ShariaaRatingToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
        Friend WithEvents RedToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents YellowToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents GreenToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents OrangeToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
        Friend WithEvents tlContract As ToolStripMenuItem
        Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    End Class
End Namespace
