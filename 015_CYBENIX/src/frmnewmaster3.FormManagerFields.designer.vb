Namespace CYBENIX
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Friend WithEvents UltraTabbedMdiManager1 As Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager
    Friend WithEvents _frmNewMaster3_UltraFormManager_Dock_Area_Left As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents UltraFormManager1 As Infragistics.Win.UltraWinForm.UltraFormManager
    Friend WithEvents _frmNewMaster3_UltraFormManager_Dock_Area_Right As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmNewMaster3_UltraFormManager_Dock_Area_Top As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmNewMaster3_UltraFormManager_Dock_Area_Bottom As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents AppStylistRuntime1 As Infragistics.Win.AppStyling.Runtime.AppStylistRuntime
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemplatesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NoCustomer2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tickerbar As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents UltraDataGrouped As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents Igroup1 As Igroup
    Friend WithEvents Igroup2 As Igroup
    Friend WithEvents MarketsHeatMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ttfilter As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents DtTotalsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsTotals As DsTotals
    Friend WithEvents IDCLOGO As System.Windows.Forms.ToolStripLabel
    Friend WithEvents spIn As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents Cnbctv11 As cnbctv1
    Friend WithEvents MarketsSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _ToolStripContainer1_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ToolStripContainer1_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ToolStripContainer1_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ToolStripContainer1_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsManager2 As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents LoadSettingsBk As System.ComponentModel.BackgroundWorker
    Friend WithEvents OptionsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarginRatioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miMyAcclount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CurrencyExchangeToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashWithdrawalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbmkts As mktDropDownList
    Friend WithEvents InboxControlStyler1 As Infragistics.Win.AppStyling.Runtime.InboxControlStyler
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ResetWatchlistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarketsNewsBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NetPosGrid1 As NetPosGrid
    Friend WithEvents IgroupComp As Igroup
    Friend WithEvents rpclient As ToolStripMenuItem
    Friend WithEvents BalancesPositionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GainLossReportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatementOfAccountToolStripMenuItem1 As ToolStripMenuItem
End Class
End Namespace
