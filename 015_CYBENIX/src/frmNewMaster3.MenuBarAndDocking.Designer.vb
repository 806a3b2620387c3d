Namespace CYBENIX
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewMaster3))
        Me.ShowZeroBalanceInConsoleToolStripMenuItem.Name = "ShowZeroBalanceInConsoleToolStripMenuItem"
        resources.ApplyResources(Me.ShowZeroBalanceInConsoleToolStripMenuItem, "ShowZeroBalanceInConsoleToolStripMenuItem")
        Me.OpenSearchWhenUserIDIsWrongToolStripMenuItem.Checked = True
        Me.OpenSearchWhenUserIDIsWrongToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OpenSearchWhenUserIDIsWrongToolStripMenuItem.Name = "OpenSearchWhenUserIDIsWrongToolStripMenuItem"
        resources.ApplyResources(Me.OpenSearchWhenUserIDIsWrongToolStripMenuItem, "OpenSearchWhenUserIDIsWrongToolStripMenuItem")
        Me.OpenWebPagesInTopMostStateToolStripMenuItem.Checked = True
        Me.OpenWebPagesInTopMostStateToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OpenWebPagesInTopMostStateToolStripMenuItem.Name = "OpenWebPagesInTopMostStateToolStripMenuItem"
        resources.ApplyResources(Me.OpenWebPagesInTopMostStateToolStripMenuItem, "OpenWebPagesInTopMostStateToolStripMenuItem")
        Me.UserLookupCraiteriaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContainsSearchStringToolStripMenuItem, Me.StartsWithSearchStringToolStripMenuItem, Me.EndsWithSearchStringToolStripMenuItem, Me.ExactStringToolStripMenuItem})
        Me.UserLookupCraiteriaToolStripMenuItem.Name = "UserLookupCraiteriaToolStripMenuItem"
        resources.ApplyResources(Me.UserLookupCraiteriaToolStripMenuItem, "UserLookupCraiteriaToolStripMenuItem")
        Me.ContainsSearchStringToolStripMenuItem.Checked = True
        Me.ContainsSearchStringToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ContainsSearchStringToolStripMenuItem.Name = "ContainsSearchStringToolStripMenuItem"
        resources.ApplyResources(Me.ContainsSearchStringToolStripMenuItem, "ContainsSearchStringToolStripMenuItem")
        Me.StartsWithSearchStringToolStripMenuItem.Name = "StartsWithSearchStringToolStripMenuItem"
        resources.ApplyResources(Me.StartsWithSearchStringToolStripMenuItem, "StartsWithSearchStringToolStripMenuItem")
        Me.EndsWithSearchStringToolStripMenuItem.Name = "EndsWithSearchStringToolStripMenuItem"
        resources.ApplyResources(Me.EndsWithSearchStringToolStripMenuItem, "EndsWithSearchStringToolStripMenuItem")
        Me.ExactStringToolStripMenuItem.Name = "ExactStringToolStripMenuItem"
        resources.ApplyResources(Me.ExactStringToolStripMenuItem, "ExactStringToolStripMenuItem")
        Me.ExecutionTotalsOptionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem, Me.HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem, Me.ShowBothTotalsToolStripMenuItem})
        Me.ExecutionTotalsOptionToolStripMenuItem.Name = "ExecutionTotalsOptionToolStripMenuItem"
        resources.ApplyResources(Me.ExecutionTotalsOptionToolStripMenuItem, "ExecutionTotalsOptionToolStripMenuItem")
        Me.HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem.Name = "HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem"
        resources.ApplyResources(Me.HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem, "HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem")
        Me.HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem.Name = "HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem"
        resources.ApplyResources(Me.HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem, "HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem")
        Me.ShowBothTotalsToolStripMenuItem.Name = "ShowBothTotalsToolStripMenuItem"
        resources.ApplyResources(Me.ShowBothTotalsToolStripMenuItem, "ShowBothTotalsToolStripMenuItem")
        Me.CloseModifyConsoleOnSubmitToolStripMenuItem.Name = "CloseModifyConsoleOnSubmitToolStripMenuItem"
        resources.ApplyResources(Me.CloseModifyConsoleOnSubmitToolStripMenuItem, "CloseModifyConsoleOnSubmitToolStripMenuItem")
        Me.AskForCredentialsToCancelAllOrdersToolStripMenuItem.Name = "AskForCredentialsToCancelAllOrdersToolStripMenuItem"
        resources.ApplyResources(Me.AskForCredentialsToCancelAllOrdersToolStripMenuItem, "AskForCredentialsToCancelAllOrdersToolStripMenuItem")
        Me.UseF1F2WithGroupConsoleToolStripMenuItem.Name = "UseF1F2WithGroupConsoleToolStripMenuItem"
        resources.ApplyResources(Me.UseF1F2WithGroupConsoleToolStripMenuItem, "UseF1F2WithGroupConsoleToolStripMenuItem")
        Me.HideCashPieChartToolStripMenuItem.Name = "HideCashPieChartToolStripMenuItem"
        resources.ApplyResources(Me.HideCashPieChartToolStripMenuItem, "HideCashPieChartToolStripMenuItem")
        Me.ShowForceCancelToolStripMenuItem.Name = "ShowForceCancelToolStripMenuItem"
        resources.ApplyResources(Me.ShowForceCancelToolStripMenuItem, "ShowForceCancelToolStripMenuItem")
        Me.ShowSystemAdminMessagesToolStripMenuItem.Name = "ShowSystemAdminMessagesToolStripMenuItem"
        resources.ApplyResources(Me.ShowSystemAdminMessagesToolStripMenuItem, "ShowSystemAdminMessagesToolStripMenuItem")
        Me.AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem.Name = "AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem"
        resources.ApplyResources(Me.AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem, "AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem")
        Me.ShowGetAllRejectedOrdersToolStripMenuItem.Name = "ShowGetAllRejectedOrdersToolStripMenuItem"
        resources.ApplyResources(Me.ShowGetAllRejectedOrdersToolStripMenuItem, "ShowGetAllRejectedOrdersToolStripMenuItem")
        Me.ShowMyOrdersAndCustomerToolStripMenuItem.Name = "ShowMyOrdersAndCustomerToolStripMenuItem"
        resources.ApplyResources(Me.ShowMyOrdersAndCustomerToolStripMenuItem, "ShowMyOrdersAndCustomerToolStripMenuItem")
        Me.OptionGetMultiClientsOnSelectingARowToolStripMenuItem.Name = "OptionGetMultiClientsOnSelectingARowToolStripMenuItem"
        resources.ApplyResources(Me.OptionGetMultiClientsOnSelectingARowToolStripMenuItem, "OptionGetMultiClientsOnSelectingARowToolStripMenuItem")
        Me.UseExternalBrowserForWebToolStripMenuItem.Name = "UseExternalBrowserForWebToolStripMenuItem"
        resources.ApplyResources(Me.UseExternalBrowserForWebToolStripMenuItem, "UseExternalBrowserForWebToolStripMenuItem")
        Me.UseLegacyWebBrowserToolStripMenuItem.Name = "UseLegacyWebBrowserToolStripMenuItem"
        resources.ApplyResources(Me.UseLegacyWebBrowserToolStripMenuItem, "UseLegacyWebBrowserToolStripMenuItem")
        Me.InstallOptionsForWebViewToolStripMenuItem.Name = "InstallOptionsForWebViewToolStripMenuItem"
        resources.ApplyResources(Me.InstallOptionsForWebViewToolStripMenuItem, "InstallOptionsForWebViewToolStripMenuItem")
        Me.OnlineManualToolStripMenuItem.Name = "OnlineManualToolStripMenuItem"
        resources.ApplyResources(Me.OnlineManualToolStripMenuItem, "OnlineManualToolStripMenuItem")
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        resources.ApplyResources(Me.ToolStripSeparator35, "ToolStripSeparator35")
        Me.AboutPeltaRiaEBrokerageToolStripMenuItem.Name = "AboutPeltaRiaEBrokerageToolStripMenuItem"
        resources.ApplyResources(Me.AboutPeltaRiaEBrokerageToolStripMenuItem, "AboutPeltaRiaEBrokerageToolStripMenuItem")
        Me.DeveloperWindowToolStripMenuItem.Name = "DeveloperWindowToolStripMenuItem"
        resources.ApplyResources(Me.DeveloperWindowToolStripMenuItem, "DeveloperWindowToolStripMenuItem")
        Me.DotNetFramWorkVersionInstalledToolStripMenuItem.Name = "DotNetFramWorkVersionInstalledToolStripMenuItem"
        resources.ApplyResources(Me.DotNetFramWorkVersionInstalledToolStripMenuItem, "DotNetFramWorkVersionInstalledToolStripMenuItem")
        Me.MnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolStripMenuItem32, Me.TradeToolStripMenuItem, Me.ToolStripMenuItem4, Me.ToolsToolStripMenuItem, Me.rpclient, Me.miMyAcclount, Me.IvestorStripMenuItem4, Me.RepItemStrip, Me.SystemServicesToolStripMenuItem, Me.ToolStripMenuItem11, Me.HelpToolStripMenuItem1, Me.PrefToolStrip, Me.ToolStripMenuItem22, Me.HelpToolStripMenuItem})
        resources.ApplyResources(Me.MnuMain, "MnuMain")
        Me.MnuMain.Name = "MnuMain"
        Me.InboxControlStyler1.SetStyleSettings(Me.MnuMain, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(CType(1, Infragistics.Win.DefaultableBoolean)))
        Me.ToolStripMenuItem32.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.TemplatesMenu, Me.ToolStripSeparator41, Me.ResetWatchlistToolStripMenuItem, Me.ResetLayoutToolStripMenuItem, Me.tickerbar, Me.ToolStripMenuItem48, Me.MiniWatchlistToolStripMenuItem, Me.NavigatorToolStripMenuItem, Me.CnbcTv, Me.ToolStripMenuItem33, Me.CashToolStrip, Me.PosToolStrip, Me.OrderToolStrip, Me.ExcuationsToolStrip, Me.MyOrderstOOLsTRIP, Me.NetPositionsToolstrip, Me.MessagesToosStrip, Me.ConditionalOrdersToolStrip, Me.AlertsToolStrip, Me.MarketsNewsBarToolStripMenuItem})
        Me.ToolStripMenuItem32.ForeColor = System.Drawing.SystemColors.MenuText
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        resources.ApplyResources(Me.ToolStripMenuItem32, "ToolStripMenuItem32")
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        Me.TemplatesMenu.Name = "TemplatesMenu"
        resources.ApplyResources(Me.TemplatesMenu, "TemplatesMenu")
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        resources.ApplyResources(Me.ToolStripSeparator41, "ToolStripSeparator41")
        Me.tickerbar.Name = "tickerbar"
        resources.ApplyResources(Me.tickerbar, "tickerbar")
        Me.ToolStripMenuItem48.Name = "ToolStripMenuItem48"
        resources.ApplyResources(Me.ToolStripMenuItem48, "ToolStripMenuItem48")
        Me.MiniWatchlistToolStripMenuItem.Name = "MiniWatchlistToolStripMenuItem"
        resources.ApplyResources(Me.MiniWatchlistToolStripMenuItem, "MiniWatchlistToolStripMenuItem")
        Me.NavigatorToolStripMenuItem.Name = "NavigatorToolStripMenuItem"
        resources.ApplyResources(Me.NavigatorToolStripMenuItem, "NavigatorToolStripMenuItem")
        Me.CnbcTv.Name = "CnbcTv"
        resources.ApplyResources(Me.CnbcTv, "CnbcTv")
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        resources.ApplyResources(Me.ToolStripMenuItem33, "ToolStripMenuItem33")
        Me.CashToolStrip.Name = "CashToolStrip"
        resources.ApplyResources(Me.CashToolStrip, "CashToolStrip")
        Me.PosToolStrip.Name = "PosToolStrip"
        resources.ApplyResources(Me.PosToolStrip, "PosToolStrip")
        Me.OrderToolStrip.Name = "OrderToolStrip"
        resources.ApplyResources(Me.OrderToolStrip, "OrderToolStrip")
        Me.ExcuationsToolStrip.Name = "ExcuationsToolStrip"
        resources.ApplyResources(Me.ExcuationsToolStrip, "ExcuationsToolStrip")
        Me.MyOrderstOOLsTRIP.Name = "MyOrderstOOLsTRIP"
        resources.ApplyResources(Me.MyOrderstOOLsTRIP, "MyOrderstOOLsTRIP")
        Me.NetPositionsToolstrip.Name = "NetPositionsToolstrip"
        resources.ApplyResources(Me.NetPositionsToolstrip, "NetPositionsToolstrip")
        Me.MessagesToosStrip.Name = "MessagesToosStrip"
        resources.ApplyResources(Me.MessagesToosStrip, "MessagesToosStrip")
        Me.ConditionalOrdersToolStrip.Name = "ConditionalOrdersToolStrip"
        resources.ApplyResources(Me.ConditionalOrdersToolStrip, "ConditionalOrdersToolStrip")
        Me.AlertsToolStrip.Name = "AlertsToolStrip"
        resources.ApplyResources(Me.AlertsToolStrip, "AlertsToolStrip")
        Me.MarketsNewsBarToolStripMenuItem.Name = "MarketsNewsBarToolStripMenuItem"
        resources.ApplyResources(Me.MarketsNewsBarToolStripMenuItem, "MarketsNewsBarToolStripMenuItem")
        Me.rpclient.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BalancesPositionsToolStripMenuItem, Me.GainLossReportToolStripMenuItem, Me.StatementOfAccountToolStripMenuItem1, Me.TradingHistoryToolStripMenuItem1, Me.ClientStatementOfAccountConsolidatedDailyToolStripMenuItem1})
        Me.rpclient.Name = "rpclient"
        resources.ApplyResources(Me.rpclient, "rpclient")
        Me.BalancesPositionsToolStripMenuItem.Name = "BalancesPositionsToolStripMenuItem"
        resources.ApplyResources(Me.BalancesPositionsToolStripMenuItem, "BalancesPositionsToolStripMenuItem")
        Me.GainLossReportToolStripMenuItem.Name = "GainLossReportToolStripMenuItem"
        resources.ApplyResources(Me.GainLossReportToolStripMenuItem, "GainLossReportToolStripMenuItem")
        Me.StatementOfAccountToolStripMenuItem1.Name = "StatementOfAccountToolStripMenuItem1"
        resources.ApplyResources(Me.StatementOfAccountToolStripMenuItem1, "StatementOfAccountToolStripMenuItem1")
        Me.TradingHistoryToolStripMenuItem1.Name = "TradingHistoryToolStripMenuItem1"
        resources.ApplyResources(Me.TradingHistoryToolStripMenuItem1, "TradingHistoryToolStripMenuItem1")
        Me.ClientStatementOfAccountConsolidatedDailyToolStripMenuItem1.Name = "ClientStatementOfAccountConsolidatedDailyToolStripMenuItem1"
        resources.ApplyResources(Me.ClientStatementOfAccountConsolidatedDailyToolStripMenuItem1, "ClientStatementOfAccountConsolidatedDailyToolStripMenuItem1")
        Me.miMyAcclount.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrencyExchangeToolStripMenuItem2, Me.CashWithdrawalToolStripMenuItem})
        Me.miMyAcclount.Name = "miMyAcclount"
        resources.ApplyResources(Me.miMyAcclount, "miMyAcclount")
        Me.CurrencyExchangeToolStripMenuItem2.Name = "CurrencyExchangeToolStripMenuItem2"
        resources.ApplyResources(Me.CurrencyExchangeToolStripMenuItem2, "CurrencyExchangeToolStripMenuItem2")
        Me.CashWithdrawalToolStripMenuItem.Name = "CashWithdrawalToolStripMenuItem"
        resources.ApplyResources(Me.CashWithdrawalToolStripMenuItem, "CashWithdrawalToolStripMenuItem")
        Me.SystemServicesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SystemAlertsToolStripMenuItem, Me.CorporateActionsToolStripMenuItem, Me.OrdersImportToolsToolStripMenuItem, Me.EmailSMSSystemToolStripMenuItem})
        Me.SystemServicesToolStripMenuItem.ForeColor = System.Drawing.SystemColors.MenuText
        Me.SystemServicesToolStripMenuItem.Name = "SystemServicesToolStripMenuItem"
        resources.ApplyResources(Me.SystemServicesToolStripMenuItem, "SystemServicesToolStripMenuItem")
        Me.SystemAlertsToolStripMenuItem.Name = "SystemAlertsToolStripMenuItem"
        resources.ApplyResources(Me.SystemAlertsToolStripMenuItem, "SystemAlertsToolStripMenuItem")
        Me.CorporateActionsToolStripMenuItem.Name = "CorporateActionsToolStripMenuItem"
        resources.ApplyResources(Me.CorporateActionsToolStripMenuItem, "CorporateActionsToolStripMenuItem")
        Me.OrdersImportToolsToolStripMenuItem.Name = "OrdersImportToolsToolStripMenuItem"
        resources.ApplyResources(Me.OrdersImportToolsToolStripMenuItem, "OrdersImportToolsToolStripMenuItem")
        Me.EmailSMSSystemToolStripMenuItem.Name = "EmailSMSSystemToolStripMenuItem"
        resources.ApplyResources(Me.EmailSMSSystemToolStripMenuItem, "EmailSMSSystemToolStripMenuItem")
        Me.ToolStripMenuItem22.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TabbedMDIToolStripMenuItem, Me.TileVirtacllyToolStripMenuItem, Me.TileHorizantallyToolStripMenuItem, Me.SwitchToWindowViewToolStripMenuItem, Me.ToolStripMenuItem23, Me.MinimizeAllWindowsToolStripMenuItem, Me.ShowAllWindowsToolStripMenuItem, Me.ToolStripMenuItem24})
        Me.ToolStripMenuItem22.ForeColor = System.Drawing.SystemColors.MenuText
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        resources.ApplyResources(Me.ToolStripMenuItem22, "ToolStripMenuItem22")
        Me.TabbedMDIToolStripMenuItem.Name = "TabbedMDIToolStripMenuItem"
        resources.ApplyResources(Me.TabbedMDIToolStripMenuItem, "TabbedMDIToolStripMenuItem")
        Me.TileVirtacllyToolStripMenuItem.Name = "TileVirtacllyToolStripMenuItem"
        resources.ApplyResources(Me.TileVirtacllyToolStripMenuItem, "TileVirtacllyToolStripMenuItem")
        Me.TileHorizantallyToolStripMenuItem.Name = "TileHorizantallyToolStripMenuItem"
        resources.ApplyResources(Me.TileHorizantallyToolStripMenuItem, "TileHorizantallyToolStripMenuItem")
        Me.SwitchToWindowViewToolStripMenuItem.Name = "SwitchToWindowViewToolStripMenuItem"
        resources.ApplyResources(Me.SwitchToWindowViewToolStripMenuItem, "SwitchToWindowViewToolStripMenuItem")
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        resources.ApplyResources(Me.ToolStripMenuItem23, "ToolStripMenuItem23")
        Me.MinimizeAllWindowsToolStripMenuItem.Name = "MinimizeAllWindowsToolStripMenuItem"
        resources.ApplyResources(Me.MinimizeAllWindowsToolStripMenuItem, "MinimizeAllWindowsToolStripMenuItem")
        Me.ShowAllWindowsToolStripMenuItem.Name = "ShowAllWindowsToolStripMenuItem"
        resources.ApplyResources(Me.ShowAllWindowsToolStripMenuItem, "ShowAllWindowsToolStripMenuItem")
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        resources.ApplyResources(Me.ToolStripMenuItem24, "ToolStripMenuItem24")
        Me.Grid3BindingSource.DataMember = "Grid3"
        Me.Grid3BindingSource.DataSource = Me.DsDock
        Me.ChangePasswordToolStripMenuItem.Name = "ChangePasswordToolStripMenuItem"
        resources.ApplyResources(Me.ChangePasswordToolStripMenuItem, "ChangePasswordToolStripMenuItem")
        Me.ModifyToolStripMenuItem.Name = "ModifyToolStripMenuItem"
        resources.ApplyResources(Me.ModifyToolStripMenuItem, "ModifyToolStripMenuItem")
        Me.UltraToolTipManager1.ContainingControl = Me
        Me.UltraToolTipManager1.DisplayStyle = CType(2, Infragistics.Win.ToolTipDisplayStyle)
        Me.UltraToolTipManager1.ToolTipTextStyle = CType(2, Infragistics.Win.ToolTipTextStyle)
        resources.ApplyResources(Me.UltraToolTipManager1, "UltraToolTipManager1")
        Me.UltraTabbedMdiManager1.MdiParent = Me
        Me.UltraTabbedMdiManager1.SettingsKey = "frmNewMaster3.UltraTabbedMdiManager1"
        Me.UltraTabbedMdiManager1.TabGroupSettings.ButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.UltraTabbedMdiManager1.TabGroupSettings.CloseButtonLocation = CType(3, Infragistics.Win.UltraWinTabs.TabCloseButtonLocation)
        Me.UltraTabbedMdiManager1.TabGroupSettings.ScrollButtons = CType(3, Infragistics.Win.UltraWinTabbedMdi.DefaultableTabScrollButtons)
        Me.UltraTabbedMdiManager1.TabGroupSettings.TabButtonStyle = CType(2, Infragistics.Win.UIElementButtonStyle)
        Me.UltraTabbedMdiManager1.ViewStyle = CType(3, Infragistics.Win.UltraWinTabbedMdi.ViewStyle)
        Me.UltraFormManager1.Form = Me
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Left
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Left.FormManager = Me.UltraFormManager1
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Left.InitialResizeAreaExtent = 8
        resources.ApplyResources(Me._frmNewMaster3_UltraFormManager_Dock_Area_Left, "_frmNewMaster3_UltraFormManager_Dock_Area_Left")
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Left.Name = "_frmNewMaster3_UltraFormManager_Dock_Area_Left"
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Right.FormManager = Me.UltraFormManager1
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 8
        resources.ApplyResources(Me._frmNewMaster3_UltraFormManager_Dock_Area_Right, "_frmNewMaster3_UltraFormManager_Dock_Area_Right")
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Right.Name = "_frmNewMaster3_UltraFormManager_Dock_Area_Right"
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Top
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Top.FormManager = Me.UltraFormManager1
        resources.ApplyResources(Me._frmNewMaster3_UltraFormManager_Dock_Area_Top, "_frmNewMaster3_UltraFormManager_Dock_Area_Top")
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Top.Name = "_frmNewMaster3_UltraFormManager_Dock_Area_Top"
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Bottom.FormManager = Me.UltraFormManager1
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        resources.ApplyResources(Me._frmNewMaster3_UltraFormManager_Dock_Area_Bottom, "_frmNewMaster3_UltraFormManager_Dock_Area_Bottom")
        Me._frmNewMaster3_UltraFormManager_Dock_Area_Bottom.Name = "_frmNewMaster3_UltraFormManager_Dock_Area_Bottom"
        Me._ToolStripContainer1_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ToolStripContainer1_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._ToolStripContainer1_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ToolStripContainer1_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me._ToolStripContainer1_Toolbars_Dock_Area_Left, "_ToolStripContainer1_Toolbars_Dock_Area_Left")
        Me._ToolStripContainer1_Toolbars_Dock_Area_Left.Name = "_ToolStripContainer1_Toolbars_Dock_Area_Left"
        Me._ToolStripContainer1_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ToolStripContainer1_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._ToolStripContainer1_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ToolStripContainer1_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me._ToolStripContainer1_Toolbars_Dock_Area_Right, "_ToolStripContainer1_Toolbars_Dock_Area_Right")
        Me._ToolStripContainer1_Toolbars_Dock_Area_Right.Name = "_ToolStripContainer1_Toolbars_Dock_Area_Right"
        Me._ToolStripContainer1_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ToolStripContainer1_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._ToolStripContainer1_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ToolStripContainer1_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me._ToolStripContainer1_Toolbars_Dock_Area_Top, "_ToolStripContainer1_Toolbars_Dock_Area_Top")
        Me._ToolStripContainer1_Toolbars_Dock_Area_Top.Name = "_ToolStripContainer1_Toolbars_Dock_Area_Top"
        Me._ToolStripContainer1_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ToolStripContainer1_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._ToolStripContainer1_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ToolStripContainer1_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me._ToolStripContainer1_Toolbars_Dock_Area_Bottom, "_ToolStripContainer1_Toolbars_Dock_Area_Bottom")
        Me._ToolStripContainer1_Toolbars_Dock_Area_Bottom.Name = "_ToolStripContainer1_Toolbars_Dock_Area_Bottom"
        Me.UltraToolbarsManager2.DesignerFlags = 1
        Me.UltraToolbarsManager2.MenuAnimationStyle = CType(1, Infragistics.Win.UltraWinToolbars.MenuAnimationStyle)
        Me.UltraToolbarsManager2.Style = CType(2, Infragistics.Win.UltraWinToolbars.ToolbarStyle)
        Me.cbmkts.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbmkts, "cbmkts")
        Me.cbmkts.Name = "cbmkts"
        resources.ApplyResources(Me.WindowDockingArea7, "WindowDockingArea7")
        Me.WindowDockingArea7.Name = "WindowDockingArea7"
        Me.WindowDockingArea7.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.WindowDockingArea7, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(CType(0, Infragistics.Win.DefaultableBoolean)))
        Me.WindowDockingArea4.Controls.Add(Me.DockableWindow5)
        Me.WindowDockingArea4.Controls.Add(Me.DockableWindow22)
        Me.WindowDockingArea4.Controls.Add(Me.DockableWindow20)
        Me.WindowDockingArea4.Controls.Add(Me.DockableWindow11)
        Me.WindowDockingArea4.Controls.Add(Me.DockableWindow14)
        Me.WindowDockingArea4.Controls.Add(Me.DockableWindow9)
        Me.WindowDockingArea4.Controls.Add(Me.DockableWindow12)
        Me.WindowDockingArea4.Controls.Add(Me.DockableWindow17)
        Me.WindowDockingArea4.Controls.Add(Me.DockableWindow15)
        Me.WindowDockingArea4.Controls.Add(Me.DockableWindow13)
        Me.WindowDockingArea4.Controls.Add(Me.DockableWindow18)
        resources.ApplyResources(Me.WindowDockingArea4, "WindowDockingArea4")
        Me.WindowDockingArea4.Name = "WindowDockingArea4"
        Me.WindowDockingArea4.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.WindowDockingArea4, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(CType(0, Infragistics.Win.DefaultableBoolean)))
        resources.ApplyResources(Me.WindowDockingArea5, "WindowDockingArea5")
        Me.WindowDockingArea5.Name = "WindowDockingArea5"
        Me.WindowDockingArea5.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.WindowDockingArea5, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(CType(0, Infragistics.Win.DefaultableBoolean)))
        resources.ApplyResources(Me.WindowDockingArea6, "WindowDockingArea6")
        Me.WindowDockingArea6.Name = "WindowDockingArea6"
        Me.WindowDockingArea6.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.WindowDockingArea6, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(CType(0, Infragistics.Win.DefaultableBoolean)))
        resources.ApplyResources(Me.WindowDockingArea3, "WindowDockingArea3")
        Me.WindowDockingArea3.Name = "WindowDockingArea3"
        Me.WindowDockingArea3.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.WindowDockingArea3, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(CType(0, Infragistics.Win.DefaultableBoolean)))
        resources.ApplyResources(Me.WindowDockingArea1, "WindowDockingArea1")
        Me.WindowDockingArea1.Name = "WindowDockingArea1"
        Me.WindowDockingArea1.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.WindowDockingArea1, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(CType(0, Infragistics.Win.DefaultableBoolean)))
        Me.NewAlertToolStripMenuItem.Name = "NewAlertToolStripMenuItem"
        resources.ApplyResources(Me.NewAlertToolStripMenuItem, "NewAlertToolStripMenuItem")
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me._frmNewMasterAutoHideControl)
        Me.Controls.Add(Me.IndexHolder1)
        Me.Controls.Add(Me.cbmkts)
        Me.Controls.Add(Me.WindowDockingArea7)
        Me.Controls.Add(Me.WindowDockingArea4)
        Me.Controls.Add(Me._frmNewMasterUnpinnedTabAreaBottom)
        Me.Controls.Add(Me._frmNewMasterUnpinnedTabAreaTop)
        Me.Controls.Add(Me._frmNewMasterUnpinnedTabAreaRight)
        Me.Controls.Add(Me._frmNewMasterUnpinnedTabAreaLeft)
        Me.Controls.Add(Me.TLM1mm)
        Me.Controls.Add(Me.MnuMain)
        Me.Controls.Add(Me._frmNewMaster3_UltraFormManager_Dock_Area_Left)
        Me.Controls.Add(Me._frmNewMaster3_UltraFormManager_Dock_Area_Right)
        Me.Controls.Add(Me._frmNewMaster3_UltraFormManager_Dock_Area_Top)
        Me.Controls.Add(Me._frmNewMaster3_UltraFormManager_Dock_Area_Bottom)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IsMdiContainer = True
        Me.Name = "frmNewMaster3"
        Me.ShowIcon = False
        Me.InboxControlStyler1.SetStyleSettings(Me, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(CType(0, Infragistics.Win.DefaultableBoolean)))
        Me.Tag = "WL"
        Me.TransparencyKey = System.Drawing.Color.Transparent
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraCalcManagermaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtTotalsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsTotals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.iGridDailyTotals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtDailyTotalsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTree1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Positions.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        CType(Me.IGMesg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtMesges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtCashNewBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtPositionsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsPositions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TLM1mm.ResumeLayout(False)
        Me.TLM1mm.PerformLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataGrouped, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid4BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsDock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDesktopAlert1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._frmNewMasterAutoHideControl.ResumeLayout(False)
        Me.DockableWindow21.ResumeLayout(False)
        Me.DockableWindow19.ResumeLayout(False)
        Me.DockableWindow16.ResumeLayout(False)
        Me.DockableWindow18.ResumeLayout(False)
        Me.DockableWindow13.ResumeLayout(False)
        Me.DockableWindow15.ResumeLayout(False)
        Me.DockableWindow17.ResumeLayout(False)
        Me.DockableWindow12.ResumeLayout(False)
        Me.DockableWindow9.ResumeLayout(False)
        Me.DockableWindow14.ResumeLayout(False)
        Me.DockableWindow11.ResumeLayout(False)
        Me.DockableWindow20.ResumeLayout(False)
        Me.DockableWindow22.ResumeLayout(False)
        Me.DockableWindow5.ResumeLayout(False)
        Me.MnuMain.ResumeLayout(False)
        Me.MnuMain.PerformLayout()
        CType(Me.Grid3BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraToolbarsManager2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InboxControlStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WindowDockingArea4.ResumeLayout(False)
        CType(Me.UltraDesktopAlert2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
