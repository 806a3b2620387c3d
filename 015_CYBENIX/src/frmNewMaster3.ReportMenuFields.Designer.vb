Namespace CYBENIX
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Friend WithEvents TLAccountNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TLlblNAme As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CutomersReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents accReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsRpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrokerageRPT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents otherRpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Usersrpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemServicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemAlertsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CorporateActionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrdersImportToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvoicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FundingHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PassportVisaStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SharesDistributionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GLReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrialBalanceToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalanceSheetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncomeStatementToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountsBalancesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BalanceFlowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceivablesAgedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaybaleAgedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditAgedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TopOfficesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TopBrokersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TopClientsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TopGroupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DailyStatisticalReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TradeDetailedViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransfareHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TradeDetailedViewToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DailyStatisticalReportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserRegistrationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TechnicalScreenerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FundamentalScreenerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DtCashNewBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsObjectsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CnbcTv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tlhead As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlPopup As System.Windows.Forms.ToolStripButton

End Class
End Namespace
