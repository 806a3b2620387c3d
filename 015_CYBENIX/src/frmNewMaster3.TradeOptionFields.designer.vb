Namespace CYBENIX
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Friend WithEvents UseVisualEnhancementsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DtMesges As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents MassPlacingOrdersToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SetAveragePrecisionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllowManualFillInManageOrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowManualFillOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlconsoleOptions1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlShowNIN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlShowMKTStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupTradeConsoleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewAlertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewConditionalOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewAlertToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AskBeforeCancelOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectSelectedUserWithManageOrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowZeroBalanceInConsoleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MassPlacingConditionalOrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ManageConditionalOrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenSearchWhenUserIDIsWrongToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenWebPagesInTopMostStateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsolidatedStatementOfAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DontAutoFillSymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserLookupCraiteriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContainsSearchStringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartsWithSearchStringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndsWithSearchStringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideManageOrdersTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseModifyConsoleOnSubmitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewChartToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AskForCredentialsToCancelAllOrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientStatementOfAccountConsolidatedDailyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseF1F2WithGroupConsoleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupTradeConsoleSellToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TradeDailySummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
