Namespace CYBENIX
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewMaster3))
        Me.InboxControlStyler1.SetStyleSettings(DockableWindow11, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        DockableWindow20.Controls.Add(TriggersCntrl1)
        resources.ApplyResources(DockableWindow20, "DockableWindow20")
        Me.DockableWindow20.Name = "DockableWindow20"
        Me.DockableWindow20.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(DockableWindow20, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        DockableWindow22.Controls.Add(TriggALRTCntrl)
        resources.ApplyResources(DockableWindow22, "DockableWindow22")
        Me.DockableWindow22.Name = "DockableWindow22"
        Me.DockableWindow22.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(DockableWindow22, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        DockableWindow5.Controls.Add(UcZmyOrders1)
        resources.ApplyResources(DockableWindow5, "DockableWindow5")
        Me.DockableWindow5.Name = "DockableWindow5"
        Me.DockableWindow5.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(DockableWindow5, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewChartToolStripMenuItem1, Me.NewChartToolStripMenuItem, Me.ChangePwdToolStripMenuItem, Me.ToolStripSeparator8, Me.LogoutToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.ForeColor = System.Drawing.SystemColors.MenuText
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        '
        'NewChartToolStripMenuItem1
        '
        Me.NewChartToolStripMenuItem1.Name = "NewChartToolStripMenuItem1"
        resources.ApplyResources(Me.NewChartToolStripMenuItem1, "NewChartToolStripMenuItem1")
        '
        'NewChartToolStripMenuItem
        '
        Me.NewChartToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChartToolStripMenuItem})
        Me.NewChartToolStripMenuItem.Name = "NewChartToolStripMenuItem"
        resources.ApplyResources(Me.NewChartToolStripMenuItem, "NewChartToolStripMenuItem")
        '
        'ChartToolStripMenuItem
        '
        Me.ChartToolStripMenuItem.Name = "ChartToolStripMenuItem"
        resources.ApplyResources(Me.ChartToolStripMenuItem, "ChartToolStripMenuItem")
        '
        'ChangePwdToolStripMenuItem
        '
        resources.ApplyResources(Me.ChangePwdToolStripMenuItem, "ChangePwdToolStripMenuItem")
        Me.ChangePwdToolStripMenuItem.Name = "ChangePwdToolStripMenuItem"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'LogoutToolStripMenuItem
        '
        Me.LogoutToolStripMenuItem.Name = "LogoutToolStripMenuItem"
        resources.ApplyResources(Me.LogoutToolStripMenuItem, "LogoutToolStripMenuItem")
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'TradeToolStripMenuItem
        '
        Me.TradeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewTradeToolStripMenuItem, Me.NewSellToolStripMenuItem, Me.toolStripSeparator3, Me.GroupTradeConsoleToolStripMenuItem, Me.GroupTradeConsoleSellToolStripMenuItem, Me.ToolStripSeparator15, Me.ToolStripMenuItem13, Me.ToolStripSeparator1, Me.MassPlacingOrdersToolStripMenuItem15, Me.MassPlacingConditionalOrdersToolStripMenuItem, Me.ToolStripSeparator10, Me.NewConditionalOrderToolStripMenuItem, Me.NewAlertToolStripMenuItem1, Me.ToolStripSeparator20, Me.ManageConditionalOrdersToolStripMenuItem, Me.ToolStripSeparator16, Me.ManageToolStripMenuItem, Me.ToolStripSeparator18, Me.ToolStripMenuItem2, Me.TLMenApproveOrders, Me.ToolStripSeparator17, Me.ToolStripMenuItem14, Me.ToolStripMenuItem6, Me.tlmultiOrderPage, Me.HistoricalOrdersClientsToolStripMenuItem1, Me.HistoricalOrdersBrokers, Me.OrderInstr, Me.CopyToolStripMenuItem, Me.ManualOQToolStripMenuItem, Me.toolStripSeparator4, Me.ManageOrdersToolStripMenuItem})
        Me.TradeToolStripMenuItem.ForeColor = System.Drawing.SystemColors.MenuText
        Me.TradeToolStripMenuItem.Name = "TradeToolStripMenuItem"
        resources.ApplyResources(Me.TradeToolStripMenuItem, "TradeToolStripMenuItem")
        '
        'NewTradeToolStripMenuItem
        '
        resources.ApplyResources(Me.NewTradeToolStripMenuItem, "NewTradeToolStripMenuItem")
        Me.NewTradeToolStripMenuItem.Name = "NewTradeToolStripMenuItem"
        '
        'NewSellToolStripMenuItem
        '
        resources.ApplyResources(Me.NewSellToolStripMenuItem, "NewSellToolStripMenuItem")
        Me.NewSellToolStripMenuItem.Name = "NewSellToolStripMenuItem"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        resources.ApplyResources(Me.toolStripSeparator3, "toolStripSeparator3")
        '
        'GroupTradeConsoleToolStripMenuItem
        '
        Me.GroupTradeConsoleToolStripMenuItem.Name = "GroupTradeConsoleToolStripMenuItem"
        resources.ApplyResources(Me.GroupTradeConsoleToolStripMenuItem, "GroupTradeConsoleToolStripMenuItem")
        '
        'GroupTradeConsoleSellToolStripMenuItem
        '
        Me.GroupTradeConsoleSellToolStripMenuItem.Name = "GroupTradeConsoleSellToolStripMenuItem"
        resources.ApplyResources(Me.GroupTradeConsoleSellToolStripMenuItem, "GroupTradeConsoleSellToolStripMenuItem")
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        resources.ApplyResources(Me.ToolStripMenuItem13, "ToolStripMenuItem13")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'MassPlacingOrdersToolStripMenuItem15
        '
        Me.MassPlacingOrdersToolStripMenuItem15.Name = "MassPlacingOrdersToolStripMenuItem15"
        resources.ApplyResources(Me.MassPlacingOrdersToolStripMenuItem15, "MassPlacingOrdersToolStripMenuItem15")
        '
        'MassPlacingConditionalOrdersToolStripMenuItem
        '
        Me.MassPlacingConditionalOrdersToolStripMenuItem.Name = "MassPlacingConditionalOrdersToolStripMenuItem"
        resources.ApplyResources(Me.MassPlacingConditionalOrdersToolStripMenuItem, "MassPlacingConditionalOrdersToolStripMenuItem")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'NewConditionalOrderToolStripMenuItem
        '
        Me.NewConditionalOrderToolStripMenuItem.Name = "NewConditionalOrderToolStripMenuItem"
        resources.ApplyResources(Me.NewConditionalOrderToolStripMenuItem, "NewConditionalOrderToolStripMenuItem")
        '
        'NewAlertToolStripMenuItem1
        '
        Me.NewAlertToolStripMenuItem1.Name = "NewAlertToolStripMenuItem1"
        resources.ApplyResources(Me.NewAlertToolStripMenuItem1, "NewAlertToolStripMenuItem1")
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        resources.ApplyResources(Me.ToolStripSeparator20, "ToolStripSeparator20")
        '
        'ManageConditionalOrdersToolStripMenuItem
        '
        Me.ManageConditionalOrdersToolStripMenuItem.Name = "ManageConditionalOrdersToolStripMenuItem"
        resources.ApplyResources(Me.ManageConditionalOrdersToolStripMenuItem, "ManageConditionalOrdersToolStripMenuItem")
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        resources.ApplyResources(Me.ToolStripSeparator16, "ToolStripSeparator16")
        '
        'ManageToolStripMenuItem
        '
        resources.ApplyResources(Me.ManageToolStripMenuItem, "ManageToolStripMenuItem")
        Me.ManageToolStripMenuItem.Name = "ManageToolStripMenuItem"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        resources.ApplyResources(Me.ToolStripSeparator18, "ToolStripSeparator18")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'TLMenApproveOrders
        '
        Me.TLMenApproveOrders.Name = "TLMenApproveOrders"
        resources.ApplyResources(Me.TLMenApproveOrders, "TLMenApproveOrders")
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        resources.ApplyResources(Me.ToolStripSeparator17, "ToolStripSeparator17")
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        resources.ApplyResources(Me.ToolStripMenuItem14, "ToolStripMenuItem14")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'tlmultiOrderPage
        '
        Me.tlmultiOrderPage.Name = "tlmultiOrderPage"
        resources.ApplyResources(Me.tlmultiOrderPage, "tlmultiOrderPage")
        '
        'HistoricalOrdersClientsToolStripMenuItem1
        '
        Me.HistoricalOrdersClientsToolStripMenuItem1.Name = "HistoricalOrdersClientsToolStripMenuItem1"
        resources.ApplyResources(Me.HistoricalOrdersClientsToolStripMenuItem1, "HistoricalOrdersClientsToolStripMenuItem1")
        '
        'HistoricalOrdersBrokers
        '
        Me.HistoricalOrdersBrokers.Name = "HistoricalOrdersBrokers"
        resources.ApplyResources(Me.HistoricalOrdersBrokers, "HistoricalOrdersBrokers")
        '
        'OrderInstr
        '
        Me.OrderInstr.Name = "OrderInstr"
        resources.ApplyResources(Me.OrderInstr, "OrderInstr")
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        resources.ApplyResources(Me.CopyToolStripMenuItem, "CopyToolStripMenuItem")
        '
        'ManualOQToolStripMenuItem
        '
        resources.ApplyResources(Me.ManualOQToolStripMenuItem, "ManualOQToolStripMenuItem")
        Me.ManualOQToolStripMenuItem.Name = "ManualOQToolStripMenuItem"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        resources.ApplyResources(Me.toolStripSeparator4, "toolStripSeparator4")
        '
        'ManageOrdersToolStripMenuItem
        '
        Me.ManageOrdersToolStripMenuItem.Name = "ManageOrdersToolStripMenuItem"
        resources.ApplyResources(Me.ManageOrdersToolStripMenuItem, "ManageOrdersToolStripMenuItem")
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MyWaToolStripMenuItem, Me.ToolStripMenuItem9, Me.MyPortfolioToolStripMenuItem, Me.ToolStripMenuItem10, Me.FXToolStripMenuItem, Me.ManageWatchlistToolStripMenuItem, Me.ToolStripMenuItem31})
        Me.ToolStripMenuItem4.ForeColor = System.Drawing.SystemColors.MenuText
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'MyWaToolStripMenuItem
        '
        Me.MyWaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MangeToolStripMenuItem, Me.MyWebWatchlistToolStripMenuItem, Me.ToolStripMenuItem49})
        Me.MyWaToolStripMenuItem.Name = "MyWaToolStripMenuItem"
        resources.ApplyResources(Me.MyWaToolStripMenuItem, "MyWaToolStripMenuItem")
        '
        'MangeToolStripMenuItem
        '
        Me.MangeToolStripMenuItem.Name = "MangeToolStripMenuItem"
        resources.ApplyResources(Me.MangeToolStripMenuItem, "MangeToolStripMenuItem")
        '
        'MyWebWatchlistToolStripMenuItem
        '
        Me.MyWebWatchlistToolStripMenuItem.Name = "MyWebWatchlistToolStripMenuItem"
        resources.ApplyResources(Me.MyWebWatchlistToolStripMenuItem, "MyWebWatchlistToolStripMenuItem")
        '
        'ToolStripMenuItem49
        '
        Me.ToolStripMenuItem49.Name = "ToolStripMenuItem49"
        resources.ApplyResources(Me.ToolStripMenuItem49, "ToolStripMenuItem49")
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        '
        'MyPortfolioToolStripMenuItem
        '
        Me.MyPortfolioToolStripMenuItem.Name = "MyPortfolioToolStripMenuItem"
        resources.ApplyResources(Me.MyPortfolioToolStripMenuItem, "MyPortfolioToolStripMenuItem")
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
        '
        'FXToolStripMenuItem
        '
        Me.FXToolStripMenuItem.Name = "FXToolStripMenuItem"
        resources.ApplyResources(Me.FXToolStripMenuItem, "FXToolStripMenuItem")
        '
        'ManageWatchlistToolStripMenuItem
        '
        resources.ApplyResources(Me.ManageWatchlistToolStripMenuItem, "ManageWatchlistToolStripMenuItem")
        Me.ManageWatchlistToolStripMenuItem.Name = "ManageWatchlistToolStripMenuItem"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        resources.ApplyResources(Me.ToolStripMenuItem31, "ToolStripMenuItem31")
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WatchListToolStripMenuItem, Me.ToolStripMenuItem1, Me.MarketDepthToolStripMenuItem, Me.ToolStripMenuItem3, Me.PTradesToolStripMenuItem, Me.ToolStripMenuItem21, Me.TestSocketToolStripMenuItem, Me.SystemAlertsAnnouncementToolStripMenuItem, Me.ToolStripSeparator2, Me.TradingSystemEventViewerToolStripMenuItem, Me.ToolStripSeparator5, Me.WatchlistUpdatePeriodToolStripMenuItem, Me.WatchlistFontSettingsToolStripMenuItem, Me.ToolStripMenuItem26, Me.OptionsToolStripMenuItem, Me.ToolStripMenuItem28, Me.VideoStreamToolStripMenuItem, Me.MarketsHeatMapToolStripMenuItem, Me.ToolStripSeparator6, Me.FlipperSettingsToolStripMenuItem, Me.FlipperRunToolStripMenuItem, Me.SepLiquidateSeparator21, Me.LiquidatePortfolioToolStripMenuItem})
        Me.ToolsToolStripMenuItem.ForeColor = System.Drawing.SystemColors.MenuText
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        resources.ApplyResources(Me.ToolsToolStripMenuItem, "ToolsToolStripMenuItem")
        '
        'WatchListToolStripMenuItem
        '
        Me.WatchListToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomWatchlistToolStripMenuItem})
        resources.ApplyResources(Me.WatchListToolStripMenuItem, "WatchListToolStripMenuItem")
        Me.WatchListToolStripMenuItem.Name = "WatchListToolStripMenuItem"
        '
        'CustomWatchlistToolStripMenuItem
        '
        Me.CustomWatchlistToolStripMenuItem.Name = "CustomWatchlistToolStripMenuItem"
        resources.ApplyResources(Me.CustomWatchlistToolStripMenuItem, "CustomWatchlistToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'MarketDepthToolStripMenuItem
        '
        resources.ApplyResources(Me.MarketDepthToolStripMenuItem, "MarketDepthToolStripMenuItem")
        Me.MarketDepthToolStripMenuItem.Name = "MarketDepthToolStripMenuItem"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'PTradesToolStripMenuItem
        '
        resources.ApplyResources(Me.PTradesToolStripMenuItem, "PTradesToolStripMenuItem")
        Me.PTradesToolStripMenuItem.Name = "PTradesToolStripMenuItem"
        '
        'ToolStripMenuItem21
        '
        resources.ApplyResources(Me.ToolStripMenuItem21, "ToolStripMenuItem21")
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        '
        'TestSocketToolStripMenuItem
        '
        Me.TestSocketToolStripMenuItem.Name = "TestSocketToolStripMenuItem"
        resources.ApplyResources(Me.TestSocketToolStripMenuItem, "TestSocketToolStripMenuItem")
        '
        'SystemAlertsAnnouncementToolStripMenuItem
        '
        Me.SystemAlertsAnnouncementToolStripMenuItem.Name = "SystemAlertsAnnouncementToolStripMenuItem"
        resources.ApplyResources(Me.SystemAlertsAnnouncementToolStripMenuItem, "SystemAlertsAnnouncementToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'TradingSystemEventViewerToolStripMenuItem
        '
        Me.TradingSystemEventViewerToolStripMenuItem.Name = "TradingSystemEventViewerToolStripMenuItem"
        resources.ApplyResources(Me.TradingSystemEventViewerToolStripMenuItem, "TradingSystemEventViewerToolStripMenuItem")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'WatchlistUpdatePeriodToolStripMenuItem
        '
        Me.WatchlistUpdatePeriodToolStripMenuItem.Name = "WatchlistUpdatePeriodToolStripMenuItem"
        resources.ApplyResources(Me.WatchlistUpdatePeriodToolStripMenuItem, "WatchlistUpdatePeriodToolStripMenuItem")
        '
        'WatchlistFontSettingsToolStripMenuItem
        '
        Me.WatchlistFontSettingsToolStripMenuItem.Name = "WatchlistFontSettingsToolStripMenuItem"
        resources.ApplyResources(Me.WatchlistFontSettingsToolStripMenuItem, "WatchlistFontSettingsToolStripMenuItem")
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        resources.ApplyResources(Me.ToolStripMenuItem26, "ToolStripMenuItem26")
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        resources.ApplyResources(Me.OptionsToolStripMenuItem, "OptionsToolStripMenuItem")
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        resources.ApplyResources(Me.ToolStripMenuItem28, "ToolStripMenuItem28")
        '
        'VideoStreamToolStripMenuItem
        '
        Me.VideoStreamToolStripMenuItem.Name = "VideoStreamToolStripMenuItem"
        resources.ApplyResources(Me.VideoStreamToolStripMenuItem, "VideoStreamToolStripMenuItem")
        '
        'MarketsHeatMapToolStripMenuItem
        '
        Me.MarketsHeatMapToolStripMenuItem.Name = "MarketsHeatMapToolStripMenuItem"
        resources.ApplyResources(Me.MarketsHeatMapToolStripMenuItem, "MarketsHeatMapToolStripMenuItem")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'FlipperSettingsToolStripMenuItem
        '
        Me.FlipperSettingsToolStripMenuItem.Name = "FlipperSettingsToolStripMenuItem"
        resources.ApplyResources(Me.FlipperSettingsToolStripMenuItem, "FlipperSettingsToolStripMenuItem")
        '
        'FlipperRunToolStripMenuItem
        '
        Me.FlipperRunToolStripMenuItem.Name = "FlipperRunToolStripMenuItem"
        resources.ApplyResources(Me.FlipperRunToolStripMenuItem, "FlipperRunToolStripMenuItem")
        '
        'SepLiquidateSeparator21
        '
        Me.SepLiquidateSeparator21.Name = "SepLiquidateSeparator21"
        resources.ApplyResources(Me.SepLiquidateSeparator21, "SepLiquidateSeparator21")
        '
        'LiquidatePortfolioToolStripMenuItem
        '
        Me.LiquidatePortfolioToolStripMenuItem.Image = My.Resources.Resources.Liquidate
        Me.LiquidatePortfolioToolStripMenuItem.Name = "LiquidatePortfolioToolStripMenuItem"
        resources.ApplyResources(Me.LiquidatePortfolioToolStripMenuItem, "LiquidatePortfolioToolStripMenuItem")
        '
        'ResetWatchlistToolStripMenuItem
        '
        Me.ResetWatchlistToolStripMenuItem.Name = "ResetWatchlistToolStripMenuItem"
        resources.ApplyResources(Me.ResetWatchlistToolStripMenuItem, "ResetWatchlistToolStripMenuItem")
        '
        'ResetLayoutToolStripMenuItem
        '
        Me.ResetLayoutToolStripMenuItem.Name = "ResetLayoutToolStripMenuItem"
        resources.ApplyResources(Me.ResetLayoutToolStripMenuItem, "ResetLayoutToolStripMenuItem")
        '
        'RepItemStrip
        '
        Me.RepItemStrip.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AssetSummaryToolStripMenuItem1_Brokers, Me.StatementOfAccountToolStripMenuItem, Me.StatementOfAccountConsolidatedDailyToolStripMenuItem, Me.CustomerGainLossToolStripMenuItem, Me.HistoricalOrdersReportToolStripMenuItem, Me.MultiOrdersReportToolStripMenuItem, Me.MarketMakingReportToolStripMenuItem, Me.CutomersReports, Me.accReports, Me.StatisticsRpt, Me.BrokerageRPT, Me.otherRpt, Me.Usersrpt, Me.MarginToolStripMenuItem, Me.DerivativesToolStripMenuItem, Me.TradesReportsInvoicesToolStripMenuItem, Me.SharesToolStripMenuItem1, Me.AuditTraiToolStripMenuItem})
        Me.RepItemStrip.ForeColor = System.Drawing.SystemColors.MenuText
        Me.RepItemStrip.Name = "RepItemStrip"
        resources.ApplyResources(Me.RepItemStrip, "RepItemStrip")
        '
        'AssetSummaryToolStripMenuItem1_Brokers
        '
        Me.AssetSummaryToolStripMenuItem1_Brokers.Name = "AssetSummaryToolStripMenuItem1_Brokers"
        resources.ApplyResources(Me.AssetSummaryToolStripMenuItem1_Brokers, "AssetSummaryToolStripMenuItem1_Brokers")
        '
        'StatementOfAccountToolStripMenuItem
        '
        Me.StatementOfAccountToolStripMenuItem.Name = "StatementOfAccountToolStripMenuItem"
        resources.ApplyResources(Me.StatementOfAccountToolStripMenuItem, "StatementOfAccountToolStripMenuItem")
        '
        'StatementOfAccountConsolidatedDailyToolStripMenuItem
        '
        Me.StatementOfAccountConsolidatedDailyToolStripMenuItem.Name = "StatementOfAccountConsolidatedDailyToolStripMenuItem"
        resources.ApplyResources(Me.StatementOfAccountConsolidatedDailyToolStripMenuItem, "StatementOfAccountConsolidatedDailyToolStripMenuItem")
        '
        'CustomerGainLossToolStripMenuItem
        '
        Me.CustomerGainLossToolStripMenuItem.Name = "CustomerGainLossToolStripMenuItem"
        resources.ApplyResources(Me.CustomerGainLossToolStripMenuItem, "CustomerGainLossToolStripMenuItem")
        '
        'HistoricalOrdersReportToolStripMenuItem
        '
        Me.HistoricalOrdersReportToolStripMenuItem.Name = "HistoricalOrdersReportToolStripMenuItem"
        resources.ApplyResources(Me.HistoricalOrdersReportToolStripMenuItem, "HistoricalOrdersReportToolStripMenuItem")
        '
        'MultiOrdersReportToolStripMenuItem
        '
        Me.MultiOrdersReportToolStripMenuItem.Name = "MultiOrdersReportToolStripMenuItem"
        resources.ApplyResources(Me.MultiOrdersReportToolStripMenuItem, "MultiOrdersReportToolStripMenuItem")
        '
        'MarketMakingReportToolStripMenuItem
        '
        Me.MarketMakingReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShortSellQuantityToolStripMenuItem, Me.RebateMarketMakerToolStripMenuItem, Me.MarketViolationReportToolStripMenuItem, Me.TickerMarketMakingSettingsToolStripMenuItem, Me.MarketMakingInfoToolStripMenuItem, Me.MarketMakingPositionsInfoToolStripMenuItem})
        Me.MarketMakingReportToolStripMenuItem.Name = "MarketMakingReportToolStripMenuItem"
        resources.ApplyResources(Me.MarketMakingReportToolStripMenuItem, "MarketMakingReportToolStripMenuItem")
        '
        'ShortSellQuantityToolStripMenuItem
        '
        Me.ShortSellQuantityToolStripMenuItem.Name = "ShortSellQuantityToolStripMenuItem"
        resources.ApplyResources(Me.ShortSellQuantityToolStripMenuItem, "ShortSellQuantityToolStripMenuItem")
        '
        'RebateMarketMakerToolStripMenuItem
        '
        Me.RebateMarketMakerToolStripMenuItem.Name = "RebateMarketMakerToolStripMenuItem"
        resources.ApplyResources(Me.RebateMarketMakerToolStripMenuItem, "RebateMarketMakerToolStripMenuItem")
        '
        'MarketViolationReportToolStripMenuItem
        '
        Me.MarketViolationReportToolStripMenuItem.Name = "MarketViolationReportToolStripMenuItem"
        resources.ApplyResources(Me.MarketViolationReportToolStripMenuItem, "MarketViolationReportToolStripMenuItem")
        '
        'TickerMarketMakingSettingsToolStripMenuItem
        '
        Me.TickerMarketMakingSettingsToolStripMenuItem.Name = "TickerMarketMakingSettingsToolStripMenuItem"
        resources.ApplyResources(Me.TickerMarketMakingSettingsToolStripMenuItem, "TickerMarketMakingSettingsToolStripMenuItem")
        '
        'MarketMakingInfoToolStripMenuItem
        '
        Me.MarketMakingInfoToolStripMenuItem.Name = "MarketMakingInfoToolStripMenuItem"
        resources.ApplyResources(Me.MarketMakingInfoToolStripMenuItem, "MarketMakingInfoToolStripMenuItem")
        '
        'MarketMakingPositionsInfoToolStripMenuItem
        '
        Me.MarketMakingPositionsInfoToolStripMenuItem.Name = "MarketMakingPositionsInfoToolStripMenuItem"
        resources.ApplyResources(Me.MarketMakingPositionsInfoToolStripMenuItem, "MarketMakingPositionsInfoToolStripMenuItem")
        '
        'CutomersReports
        '
        Me.CutomersReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InvoicesToolStripMenuItem, Me.FundingHistoryToolStripMenuItem, Me.PassportVisaStatusToolStripMenuItem, Me.SharesDistributionToolStripMenuItem, Me.CreditsOverdraftsToolStripMenuItem, Me.CustomerTradingPerformanceToolStripMenuItem, Me.CustomersTransactionOnShareToolStripMenuItem, Me.ConsolidatedStatementOfAccountToolStripMenuItem, Me.OnlineWithdrawalRequestToolStripMenuItem})
        Me.CutomersReports.Name = "CutomersReports"
        resources.ApplyResources(Me.CutomersReports, "CutomersReports")
        '
        'InvoicesToolStripMenuItem
        '
        Me.InvoicesToolStripMenuItem.Name = "InvoicesToolStripMenuItem"
        resources.ApplyResources(Me.InvoicesToolStripMenuItem, "InvoicesToolStripMenuItem")
        '
        'FundingHistoryToolStripMenuItem
        '
        Me.FundingHistoryToolStripMenuItem.Name = "FundingHistoryToolStripMenuItem"
        resources.ApplyResources(Me.FundingHistoryToolStripMenuItem, "FundingHistoryToolStripMenuItem")
        '
        'PassportVisaStatusToolStripMenuItem
        '
        Me.PassportVisaStatusToolStripMenuItem.Name = "PassportVisaStatusToolStripMenuItem"
        resources.ApplyResources(Me.PassportVisaStatusToolStripMenuItem, "PassportVisaStatusToolStripMenuItem")
        '
        'SharesDistributionToolStripMenuItem
        '
        Me.SharesDistributionToolStripMenuItem.Name = "SharesDistributionToolStripMenuItem"
        resources.ApplyResources(Me.SharesDistributionToolStripMenuItem, "SharesDistributionToolStripMenuItem")
        '
        'CreditsOverdraftsToolStripMenuItem
        '
        Me.CreditsOverdraftsToolStripMenuItem.Name = "CreditsOverdraftsToolStripMenuItem"
        resources.ApplyResources(Me.CreditsOverdraftsToolStripMenuItem, "CreditsOverdraftsToolStripMenuItem")
        '
        'CustomerTradingPerformanceToolStripMenuItem
        '
        Me.CustomerTradingPerformanceToolStripMenuItem.Name = "CustomerTradingPerformanceToolStripMenuItem"
        resources.ApplyResources(Me.CustomerTradingPerformanceToolStripMenuItem, "CustomerTradingPerformanceToolStripMenuItem")
        '
        'CustomersTransactionOnShareToolStripMenuItem
        '
        Me.CustomersTransactionOnShareToolStripMenuItem.Name = "CustomersTransactionOnShareToolStripMenuItem"
        resources.ApplyResources(Me.CustomersTransactionOnShareToolStripMenuItem, "CustomersTransactionOnShareToolStripMenuItem")
        '
        'ConsolidatedStatementOfAccountToolStripMenuItem
        '
        Me.ConsolidatedStatementOfAccountToolStripMenuItem.Name = "ConsolidatedStatementOfAccountToolStripMenuItem"
        resources.ApplyResources(Me.ConsolidatedStatementOfAccountToolStripMenuItem, "ConsolidatedStatementOfAccountToolStripMenuItem")
        '
        'OnlineWithdrawalRequestToolStripMenuItem
        '
        Me.OnlineWithdrawalRequestToolStripMenuItem.Name = "OnlineWithdrawalRequestToolStripMenuItem"
        resources.ApplyResources(Me.OnlineWithdrawalRequestToolStripMenuItem, "OnlineWithdrawalRequestToolStripMenuItem")
        '
        'accReports
        '
        Me.accReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GLReportToolStripMenuItem, Me.TrialBalanceToolStripMenuItem1, Me.BalanceSheetToolStripMenuItem1, Me.IncomeStatementToolStripMenuItem1, Me.AccountsBalancesToolStripMenuItem, Me.BalanceFlowToolStripMenuItem, Me.ReceivablesAgedToolStripMenuItem, Me.PaybaleAgedToolStripMenuItem, Me.CreditAgedToolStripMenuItem})
        Me.accReports.Name = "accReports"
        resources.ApplyResources(Me.accReports, "accReports")
        '
        'GLReportToolStripMenuItem
        '
        Me.GLReportToolStripMenuItem.Name = "GLReportToolStripMenuItem"
        resources.ApplyResources(Me.GLReportToolStripMenuItem, "GLReportToolStripMenuItem")
        '
        'TrialBalanceToolStripMenuItem1
        '
        Me.TrialBalanceToolStripMenuItem1.Name = "TrialBalanceToolStripMenuItem1"
        resources.ApplyResources(Me.TrialBalanceToolStripMenuItem1, "TrialBalanceToolStripMenuItem1")
        '
        'BalanceSheetToolStripMenuItem1
        '
        Me.BalanceSheetToolStripMenuItem1.Name = "BalanceSheetToolStripMenuItem1"
        resources.ApplyResources(Me.BalanceSheetToolStripMenuItem1, "BalanceSheetToolStripMenuItem1")
        '
        'IncomeStatementToolStripMenuItem1
        '
        Me.IncomeStatementToolStripMenuItem1.Name = "IncomeStatementToolStripMenuItem1"
        resources.ApplyResources(Me.IncomeStatementToolStripMenuItem1, "IncomeStatementToolStripMenuItem1")
        '
        'AccountsBalancesToolStripMenuItem
        '
        Me.AccountsBalancesToolStripMenuItem.Name = "AccountsBalancesToolStripMenuItem"
        resources.ApplyResources(Me.AccountsBalancesToolStripMenuItem, "AccountsBalancesToolStripMenuItem")
        '
        'BalanceFlowToolStripMenuItem
        '
        Me.BalanceFlowToolStripMenuItem.Name = "BalanceFlowToolStripMenuItem"
        resources.ApplyResources(Me.BalanceFlowToolStripMenuItem, "BalanceFlowToolStripMenuItem")
        '
        'ReceivablesAgedToolStripMenuItem
        '
        Me.ReceivablesAgedToolStripMenuItem.Name = "ReceivablesAgedToolStripMenuItem"
        resources.ApplyResources(Me.ReceivablesAgedToolStripMenuItem, "ReceivablesAgedToolStripMenuItem")
        '
        'PaybaleAgedToolStripMenuItem
        '
        Me.PaybaleAgedToolStripMenuItem.Name = "PaybaleAgedToolStripMenuItem"
        resources.ApplyResources(Me.PaybaleAgedToolStripMenuItem, "PaybaleAgedToolStripMenuItem")
        '
        'CreditAgedToolStripMenuItem
        '
        Me.CreditAgedToolStripMenuItem.Name = "CreditAgedToolStripMenuItem"
        resources.ApplyResources(Me.CreditAgedToolStripMenuItem, "CreditAgedToolStripMenuItem")
        '
        'StatisticsRpt
        '
        Me.StatisticsRpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TopOfficesToolStripMenuItem, Me.TopBrokersToolStripMenuItem, Me.TopClientsToolStripMenuItem, Me.TopGroupsToolStripMenuItem, Me.DailyStatisticalReportToolStripMenuItem, Me.TradeDetailedViewToolStripMenuItem, Me.TodaysTradesToolStripMenuItem, Me.TradeDailySummaryToolStripMenuItem, Me.NetPositionToolStripMenuItem})
        Me.StatisticsRpt.Name = "StatisticsRpt"
        resources.ApplyResources(Me.StatisticsRpt, "StatisticsRpt")
        '
        'TopOfficesToolStripMenuItem
        '
        Me.TopOfficesToolStripMenuItem.Name = "TopOfficesToolStripMenuItem"
        resources.ApplyResources(Me.TopOfficesToolStripMenuItem, "TopOfficesToolStripMenuItem")
        '
        'TopBrokersToolStripMenuItem
        '
        Me.TopBrokersToolStripMenuItem.Name = "TopBrokersToolStripMenuItem"
        resources.ApplyResources(Me.TopBrokersToolStripMenuItem, "TopBrokersToolStripMenuItem")
        '
        'TopClientsToolStripMenuItem
        '
        Me.TopClientsToolStripMenuItem.Name = "TopClientsToolStripMenuItem"
        resources.ApplyResources(Me.TopClientsToolStripMenuItem, "TopClientsToolStripMenuItem")
        '
        'TopGroupsToolStripMenuItem
        '
        Me.TopGroupsToolStripMenuItem.Name = "TopGroupsToolStripMenuItem"
        resources.ApplyResources(Me.TopGroupsToolStripMenuItem, "TopGroupsToolStripMenuItem")
        '
        'DailyStatisticalReportToolStripMenuItem
        '
        Me.DailyStatisticalReportToolStripMenuItem.Name = "DailyStatisticalReportToolStripMenuItem"
        resources.ApplyResources(Me.DailyStatisticalReportToolStripMenuItem, "DailyStatisticalReportToolStripMenuItem")
        '
        'TradeDetailedViewToolStripMenuItem
        '
        Me.TradeDetailedViewToolStripMenuItem.Name = "TradeDetailedViewToolStripMenuItem"
        resources.ApplyResources(Me.TradeDetailedViewToolStripMenuItem, "TradeDetailedViewToolStripMenuItem")
        '
        'TodaysTradesToolStripMenuItem
        '
        Me.TodaysTradesToolStripMenuItem.Name = "TodaysTradesToolStripMenuItem"
        resources.ApplyResources(Me.TodaysTradesToolStripMenuItem, "TodaysTradesToolStripMenuItem")
        '
        'TradeDailySummaryToolStripMenuItem
        '
        Me.TradeDailySummaryToolStripMenuItem.Name = "TradeDailySummaryToolStripMenuItem"
        resources.ApplyResources(Me.TradeDailySummaryToolStripMenuItem, "TradeDailySummaryToolStripMenuItem")
        '
        'NetPositionToolStripMenuItem
        '
        Me.NetPositionToolStripMenuItem.Name = "NetPositionToolStripMenuItem"
        resources.ApplyResources(Me.NetPositionToolStripMenuItem, "NetPositionToolStripMenuItem")
        '
        'BrokerageRPT
        '
        Me.BrokerageRPT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TransfareHistoryToolStripMenuItem, Me.TradeDetailedViewToolStripMenuItem1, Me.DailyStatisticalReportToolStripMenuItem1, Me.MarginRatioToolStripMenuItem})
        Me.BrokerageRPT.Name = "BrokerageRPT"
        resources.ApplyResources(Me.BrokerageRPT, "BrokerageRPT")
        '
        'TransfareHistoryToolStripMenuItem
        '
        Me.TransfareHistoryToolStripMenuItem.Name = "TransfareHistoryToolStripMenuItem"
        resources.ApplyResources(Me.TransfareHistoryToolStripMenuItem, "TransfareHistoryToolStripMenuItem")
        '
        'TradeDetailedViewToolStripMenuItem1
        '
        Me.TradeDetailedViewToolStripMenuItem1.Name = "TradeDetailedViewToolStripMenuItem1"
        resources.ApplyResources(Me.TradeDetailedViewToolStripMenuItem1, "TradeDetailedViewToolStripMenuItem1")
        '
        'DailyStatisticalReportToolStripMenuItem1
        '
        Me.DailyStatisticalReportToolStripMenuItem1.Name = "DailyStatisticalReportToolStripMenuItem1"
        resources.ApplyResources(Me.DailyStatisticalReportToolStripMenuItem1, "DailyStatisticalReportToolStripMenuItem1")
        '
        'MarginRatioToolStripMenuItem
        '
        Me.MarginRatioToolStripMenuItem.Name = "MarginRatioToolStripMenuItem"
        resources.ApplyResources(Me.MarginRatioToolStripMenuItem, "MarginRatioToolStripMenuItem")
        '
        'otherRpt
        '
        Me.otherRpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserRegistrationsToolStripMenuItem})
        Me.otherRpt.Name = "otherRpt"
        resources.ApplyResources(Me.otherRpt, "otherRpt")
        '
        'UserRegistrationsToolStripMenuItem
        '
        Me.UserRegistrationsToolStripMenuItem.Name = "UserRegistrationsToolStripMenuItem"
        resources.ApplyResources(Me.UserRegistrationsToolStripMenuItem, "UserRegistrationsToolStripMenuItem")
        '
        'Usersrpt
        '
        Me.Usersrpt.Name = "Usersrpt"
        resources.ApplyResources(Me.Usersrpt, "Usersrpt")
        '
        'MarginToolStripMenuItem
        '
        Me.MarginToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomersMarginAccountMappingToolStripMenuItem, Me.RprtMarketMarginReportToolStripMenuItem, Me.MarginDetailsReportToolStripMenuItem, Me.MarginRatioToolStripMenuItem1, Me.MarginTradesStatisticsToolStripMenuItem, Me.RprtWeeklyMarginReportToolStripMenuItem, Me.RprtAdvanceWeeklyMarginReportToolStripMenuItem, Me.MonthlyMarginStatisticsToolStripMenuItem, Me.RprtAccountsReceivablesT10AgedToolStripMenuItem})
        Me.MarginToolStripMenuItem.Name = "MarginToolStripMenuItem"
        resources.ApplyResources(Me.MarginToolStripMenuItem, "MarginToolStripMenuItem")
        '
        'CustomersMarginAccountMappingToolStripMenuItem
        '
        Me.CustomersMarginAccountMappingToolStripMenuItem.Name = "CustomersMarginAccountMappingToolStripMenuItem"
        resources.ApplyResources(Me.CustomersMarginAccountMappingToolStripMenuItem, "CustomersMarginAccountMappingToolStripMenuItem")
        '
        'RprtMarketMarginReportToolStripMenuItem
        '
        Me.RprtMarketMarginReportToolStripMenuItem.Name = "RprtMarketMarginReportToolStripMenuItem"
        resources.ApplyResources(Me.RprtMarketMarginReportToolStripMenuItem, "RprtMarketMarginReportToolStripMenuItem")
        '
        'MarginDetailsReportToolStripMenuItem
        '
        Me.MarginDetailsReportToolStripMenuItem.Name = "MarginDetailsReportToolStripMenuItem"
        resources.ApplyResources(Me.MarginDetailsReportToolStripMenuItem, "MarginDetailsReportToolStripMenuItem")
        '
        'MarginRatioToolStripMenuItem1
        '
        Me.MarginRatioToolStripMenuItem1.Name = "MarginRatioToolStripMenuItem1"
        resources.ApplyResources(Me.MarginRatioToolStripMenuItem1, "MarginRatioToolStripMenuItem1")
        '
        'MarginTradesStatisticsToolStripMenuItem
        '
        Me.MarginTradesStatisticsToolStripMenuItem.Name = "MarginTradesStatisticsToolStripMenuItem"
        resources.ApplyResources(Me.MarginTradesStatisticsToolStripMenuItem, "MarginTradesStatisticsToolStripMenuItem")
        '
        'RprtWeeklyMarginReportToolStripMenuItem
        '
        Me.RprtWeeklyMarginReportToolStripMenuItem.Name = "RprtWeeklyMarginReportToolStripMenuItem"
        resources.ApplyResources(Me.RprtWeeklyMarginReportToolStripMenuItem, "RprtWeeklyMarginReportToolStripMenuItem")
        '
        'RprtAdvanceWeeklyMarginReportToolStripMenuItem
        '
        Me.RprtAdvanceWeeklyMarginReportToolStripMenuItem.Name = "RprtAdvanceWeeklyMarginReportToolStripMenuItem"
        resources.ApplyResources(Me.RprtAdvanceWeeklyMarginReportToolStripMenuItem, "RprtAdvanceWeeklyMarginReportToolStripMenuItem")
        '
        'MonthlyMarginStatisticsToolStripMenuItem
        '
        Me.MonthlyMarginStatisticsToolStripMenuItem.Name = "MonthlyMarginStatisticsToolStripMenuItem"
        resources.ApplyResources(Me.MonthlyMarginStatisticsToolStripMenuItem, "MonthlyMarginStatisticsToolStripMenuItem")
        '
        'RprtAccountsReceivablesT10AgedToolStripMenuItem
        '
        Me.RprtAccountsReceivablesT10AgedToolStripMenuItem.Name = "RprtAccountsReceivablesT10AgedToolStripMenuItem"
        resources.ApplyResources(Me.RprtAccountsReceivablesT10AgedToolStripMenuItem, "RprtAccountsReceivablesT10AgedToolStripMenuItem")
        '
        'DerivativesToolStripMenuItem
        '
        Me.DerivativesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DerivativesConfirmationMemoControlToolStripMenuItem, Me.DerivativesExposureReportToolStripMenuItem, Me.DerivativesScriptWisePositionsToolStripMenuItem, Me.MTMReportToolStripMenuItem})
        Me.DerivativesToolStripMenuItem.Name = "DerivativesToolStripMenuItem"
        resources.ApplyResources(Me.DerivativesToolStripMenuItem, "DerivativesToolStripMenuItem")
        '
        'DerivativesConfirmationMemoControlToolStripMenuItem
        '
        Me.DerivativesConfirmationMemoControlToolStripMenuItem.Name = "DerivativesConfirmationMemoControlToolStripMenuItem"
        resources.ApplyResources(Me.DerivativesConfirmationMemoControlToolStripMenuItem, "DerivativesConfirmationMemoControlToolStripMenuItem")
        '
        'DerivativesExposureReportToolStripMenuItem
        '
        Me.DerivativesExposureReportToolStripMenuItem.Name = "DerivativesExposureReportToolStripMenuItem"
        resources.ApplyResources(Me.DerivativesExposureReportToolStripMenuItem, "DerivativesExposureReportToolStripMenuItem")
        '
        'DerivativesScriptWisePositionsToolStripMenuItem
        '
        Me.DerivativesScriptWisePositionsToolStripMenuItem.Name = "DerivativesScriptWisePositionsToolStripMenuItem"
        resources.ApplyResources(Me.DerivativesScriptWisePositionsToolStripMenuItem, "DerivativesScriptWisePositionsToolStripMenuItem")
        '
        'MTMReportToolStripMenuItem
        '
        Me.MTMReportToolStripMenuItem.Name = "MTMReportToolStripMenuItem"
        resources.ApplyResources(Me.MTMReportToolStripMenuItem, "MTMReportToolStripMenuItem")
        '
        'TradesReportsInvoicesToolStripMenuItem
        '
        Me.TradesReportsInvoicesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrderBookToolStripMenuItem, Me.CallRecordingToolStripMenuItem})
        Me.TradesReportsInvoicesToolStripMenuItem.Name = "TradesReportsInvoicesToolStripMenuItem"
        resources.ApplyResources(Me.TradesReportsInvoicesToolStripMenuItem, "TradesReportsInvoicesToolStripMenuItem")
        '
        'OrderBookToolStripMenuItem
        '
        Me.OrderBookToolStripMenuItem.Name = "OrderBookToolStripMenuItem"
        resources.ApplyResources(Me.OrderBookToolStripMenuItem, "OrderBookToolStripMenuItem")
        '
        'CallRecordingToolStripMenuItem
        '
        Me.CallRecordingToolStripMenuItem.Name = "CallRecordingToolStripMenuItem"
        resources.ApplyResources(Me.CallRecordingToolStripMenuItem, "CallRecordingToolStripMenuItem")
        '
        'SharesToolStripMenuItem1
        '
        Me.SharesToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SharesToolStripMenuItem2})
        Me.SharesToolStripMenuItem1.Name = "SharesToolStripMenuItem1"
        resources.ApplyResources(Me.SharesToolStripMenuItem1, "SharesToolStripMenuItem1")
        '
        'SharesToolStripMenuItem2
        '
        Me.SharesToolStripMenuItem2.Name = "SharesToolStripMenuItem2"
        resources.ApplyResources(Me.SharesToolStripMenuItem2, "SharesToolStripMenuItem2")
        '
        'AuditTraiToolStripMenuItem
        '
        Me.AuditTraiToolStripMenuItem.Name = "AuditTraiToolStripMenuItem"
        resources.ApplyResources(Me.AuditTraiToolStripMenuItem, "AuditTraiToolStripMenuItem")
        '
        'IvestorStripMenuItem4
        '
        Me.IvestorStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManageGroupsToolStripMenuItem, Me.InvestorProfileToolStripMenuItem, Me.InvestorLookupToolStripMenuItem, Me.AssetSummaryToolStripMenuItem, Me.AccountLookupToolStripMenuItem, Me.SharesReservationToolStripMenuItem, Me.TransfersToolStripMenuItem, Me.CustomerOnlineWithdrawalRequestToolStripMenuItem1, Me.TransferSecuritiesRequestToolStripMenuItem})
        Me.IvestorStripMenuItem4.ForeColor = System.Drawing.SystemColors.MenuText
        Me.IvestorStripMenuItem4.Name = "IvestorStripMenuItem4"
        resources.ApplyResources(Me.IvestorStripMenuItem4, "IvestorStripMenuItem4")
        '
        'ManageGroupsToolStripMenuItem
        '
        Me.ManageGroupsToolStripMenuItem.Name = "ManageGroupsToolStripMenuItem"
        resources.ApplyResources(Me.ManageGroupsToolStripMenuItem, "ManageGroupsToolStripMenuItem")
        '
        'InvestorProfileToolStripMenuItem
        '
        Me.InvestorProfileToolStripMenuItem.Name = "InvestorProfileToolStripMenuItem"
        resources.ApplyResources(Me.InvestorProfileToolStripMenuItem, "InvestorProfileToolStripMenuItem")
        '
        'InvestorLookupToolStripMenuItem
        '
        resources.ApplyResources(Me.InvestorLookupToolStripMenuItem, "InvestorLookupToolStripMenuItem")
        Me.InvestorLookupToolStripMenuItem.Name = "InvestorLookupToolStripMenuItem"
        '
        'AssetSummaryToolStripMenuItem
        '
        resources.ApplyResources(Me.AssetSummaryToolStripMenuItem, "AssetSummaryToolStripMenuItem")
        Me.AssetSummaryToolStripMenuItem.Name = "AssetSummaryToolStripMenuItem"
        '
        'AccountLookupToolStripMenuItem
        '
        Me.AccountLookupToolStripMenuItem.Name = "AccountLookupToolStripMenuItem"
        resources.ApplyResources(Me.AccountLookupToolStripMenuItem, "AccountLookupToolStripMenuItem")
        '
        'SharesReservationToolStripMenuItem
        '
        Me.SharesReservationToolStripMenuItem.Name = "SharesReservationToolStripMenuItem"
        resources.ApplyResources(Me.SharesReservationToolStripMenuItem, "SharesReservationToolStripMenuItem")
        '
        'TransfersToolStripMenuItem
        '
        Me.TransfersToolStripMenuItem.Name = "TransfersToolStripMenuItem"
        resources.ApplyResources(Me.TransfersToolStripMenuItem, "TransfersToolStripMenuItem")
        '
        'CustomerOnlineWithdrawalRequestToolStripMenuItem1
        '
        Me.CustomerOnlineWithdrawalRequestToolStripMenuItem1.Name = "CustomerOnlineWithdrawalRequestToolStripMenuItem1"
        resources.ApplyResources(Me.CustomerOnlineWithdrawalRequestToolStripMenuItem1, "CustomerOnlineWithdrawalRequestToolStripMenuItem1")
        '
        'TransferSecuritiesRequestToolStripMenuItem
        '
        Me.TransferSecuritiesRequestToolStripMenuItem.Name = "TransferSecuritiesRequestToolStripMenuItem"
        resources.ApplyResources(Me.TransferSecuritiesRequestToolStripMenuItem, "TransferSecuritiesRequestToolStripMenuItem")
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrencyExchangeToolStripMenuItem, Me.StatToolStripMenuItem, Me.TradingHistoryToolStripMenuItem, Me.FundingHistoryToolStripMenuItem1})
        Me.ToolStripMenuItem11.ForeColor = System.Drawing.SystemColors.MenuText
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        resources.ApplyResources(Me.ToolStripMenuItem11, "ToolStripMenuItem11")
        '
        'CurrencyExchangeToolStripMenuItem
        '
        Me.CurrencyExchangeToolStripMenuItem.Name = "CurrencyExchangeToolStripMenuItem"
        resources.ApplyResources(Me.CurrencyExchangeToolStripMenuItem, "CurrencyExchangeToolStripMenuItem")
        '
        'StatToolStripMenuItem
        '
        Me.StatToolStripMenuItem.Name = "StatToolStripMenuItem"
        resources.ApplyResources(Me.StatToolStripMenuItem, "StatToolStripMenuItem")
        '
        'TradingHistoryToolStripMenuItem
        '
        Me.TradingHistoryToolStripMenuItem.Name = "TradingHistoryToolStripMenuItem"
        resources.ApplyResources(Me.TradingHistoryToolStripMenuItem, "TradingHistoryToolStripMenuItem")
        '
        'FundingHistoryToolStripMenuItem1
        '
        Me.FundingHistoryToolStripMenuItem1.Name = "FundingHistoryToolStripMenuItem1"
        resources.ApplyResources(Me.FundingHistoryToolStripMenuItem1, "FundingHistoryToolStripMenuItem1")
        '
        'PrefToolStrip
        '
        Me.PrefToolStrip.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangePasswordToolStripMenuItem1, Me.ToolStripSeparator36, Me.GeneralSettingsToolStripMenuItem, Me.PersonalProfileToolStripMenuItem, Me.TradingSettingsToolStripMenuItem, Me.JournalToolStripMenuItem, Me.SubAccountsToolStripMenuItem, Me.ManageSubscriptionsToolStripMenuItem})
        Me.PrefToolStrip.ForeColor = System.Drawing.SystemColors.MenuText
        Me.PrefToolStrip.Name = "PrefToolStrip"
        resources.ApplyResources(Me.PrefToolStrip, "PrefToolStrip")
        '
        'ChangePasswordToolStripMenuItem1
        '
        Me.ChangePasswordToolStripMenuItem1.Name = "ChangePasswordToolStripMenuItem1"
        resources.ApplyResources(Me.ChangePasswordToolStripMenuItem1, "ChangePasswordToolStripMenuItem1")
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        resources.ApplyResources(Me.ToolStripSeparator36, "ToolStripSeparator36")
        '
        'GeneralSettingsToolStripMenuItem
        '
        Me.GeneralSettingsToolStripMenuItem.Name = "GeneralSettingsToolStripMenuItem"
        resources.ApplyResources(Me.GeneralSettingsToolStripMenuItem, "GeneralSettingsToolStripMenuItem")
        '
        'PersonalProfileToolStripMenuItem
        '
        Me.PersonalProfileToolStripMenuItem.Name = "PersonalProfileToolStripMenuItem"
        resources.ApplyResources(Me.PersonalProfileToolStripMenuItem, "PersonalProfileToolStripMenuItem")
        '
        'TradingSettingsToolStripMenuItem
        '
        Me.TradingSettingsToolStripMenuItem.Name = "TradingSettingsToolStripMenuItem"
        resources.ApplyResources(Me.TradingSettingsToolStripMenuItem, "TradingSettingsToolStripMenuItem")
        '
        'JournalToolStripMenuItem
        '
        Me.JournalToolStripMenuItem.Name = "JournalToolStripMenuItem"
        resources.ApplyResources(Me.JournalToolStripMenuItem, "JournalToolStripMenuItem")
        '
        'SubAccountsToolStripMenuItem
        '
        Me.SubAccountsToolStripMenuItem.Name = "SubAccountsToolStripMenuItem"
        resources.ApplyResources(Me.SubAccountsToolStripMenuItem, "SubAccountsToolStripMenuItem")
        '
        'ManageSubscriptionsToolStripMenuItem
        '
        Me.ManageSubscriptionsToolStripMenuItem.Name = "ManageSubscriptionsToolStripMenuItem"
        resources.ApplyResources(Me.ManageSubscriptionsToolStripMenuItem, "ManageSubscriptionsToolStripMenuItem")
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenChartToolStripMenuItem, Me.MenuItemOBR, Me.ToolStripMenuItem27, Me.TechnicalInsightToolStripMenuItem, Me.ValueAnalyzerToolStripMenuItem, Me.TechnicalScreenerToolStripMenuItem, Me.FundamentalScreenerToolStripMenuItem, Me.ToolStripSeparator37, Me.StrategyBuilderToolStripMenuItem, Me.ToolStripMenuItem30, Me.ArgaamMarketPulseToolStripMenuItem, Me.ArgaamMarketResearchToolStripMenuItem, Me.ToolStripSeparator9, Me.TechnicalAnalysisAndEventsToolStripMenuItem, Me.IntroductionToValueInvestingToolStripMenuItem, Me.UnderstandingFairValueToolStripMenuItem})
        Me.HelpToolStripMenuItem1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        resources.ApplyResources(Me.HelpToolStripMenuItem1, "HelpToolStripMenuItem1")
        '
        'OpenChartToolStripMenuItem
        '
        Me.OpenChartToolStripMenuItem.Name = "OpenChartToolStripMenuItem"
        resources.ApplyResources(Me.OpenChartToolStripMenuItem, "OpenChartToolStripMenuItem")
        '
        'MenuItemOBR
        '
        Me.MenuItemOBR.Name = "MenuItemOBR"
        resources.ApplyResources(Me.MenuItemOBR, "MenuItemOBR")
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        resources.ApplyResources(Me.ToolStripMenuItem27, "ToolStripMenuItem27")
        '
        'TechnicalInsightToolStripMenuItem
        '
        Me.TechnicalInsightToolStripMenuItem.Name = "TechnicalInsightToolStripMenuItem"
        resources.ApplyResources(Me.TechnicalInsightToolStripMenuItem, "TechnicalInsightToolStripMenuItem")
        '
        'ValueAnalyzerToolStripMenuItem
        '
        Me.ValueAnalyzerToolStripMenuItem.Name = "ValueAnalyzerToolStripMenuItem"
        resources.ApplyResources(Me.ValueAnalyzerToolStripMenuItem, "ValueAnalyzerToolStripMenuItem")
        '
        'TechnicalScreenerToolStripMenuItem
        '
        Me.TechnicalScreenerToolStripMenuItem.Name = "TechnicalScreenerToolStripMenuItem"
        resources.ApplyResources(Me.TechnicalScreenerToolStripMenuItem, "TechnicalScreenerToolStripMenuItem")
        '
        'FundamentalScreenerToolStripMenuItem
        '
        Me.FundamentalScreenerToolStripMenuItem.Name = "FundamentalScreenerToolStripMenuItem"
        resources.ApplyResources(Me.FundamentalScreenerToolStripMenuItem, "FundamentalScreenerToolStripMenuItem")
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        resources.ApplyResources(Me.ToolStripSeparator37, "ToolStripSeparator37")
        '
        'StrategyBuilderToolStripMenuItem
        '
        Me.StrategyBuilderToolStripMenuItem.Name = "StrategyBuilderToolStripMenuItem"
        resources.ApplyResources(Me.StrategyBuilderToolStripMenuItem, "StrategyBuilderToolStripMenuItem")
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        resources.ApplyResources(Me.ToolStripMenuItem30, "ToolStripMenuItem30")
        '
        'ArgaamMarketPulseToolStripMenuItem
        '
        Me.ArgaamMarketPulseToolStripMenuItem.Name = "ArgaamMarketPulseToolStripMenuItem"
        resources.ApplyResources(Me.ArgaamMarketPulseToolStripMenuItem, "ArgaamMarketPulseToolStripMenuItem")
        '
        'ArgaamMarketResearchToolStripMenuItem
        '
        Me.ArgaamMarketResearchToolStripMenuItem.Name = "ArgaamMarketResearchToolStripMenuItem"
        resources.ApplyResources(Me.ArgaamMarketResearchToolStripMenuItem, "ArgaamMarketResearchToolStripMenuItem")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'TechnicalAnalysisAndEventsToolStripMenuItem
        '
        Me.TechnicalAnalysisAndEventsToolStripMenuItem.Name = "TechnicalAnalysisAndEventsToolStripMenuItem"
        resources.ApplyResources(Me.TechnicalAnalysisAndEventsToolStripMenuItem, "TechnicalAnalysisAndEventsToolStripMenuItem")
        '
        'IntroductionToValueInvestingToolStripMenuItem
        '
        Me.IntroductionToValueInvestingToolStripMenuItem.Name = "IntroductionToValueInvestingToolStripMenuItem"
        resources.ApplyResources(Me.IntroductionToValueInvestingToolStripMenuItem, "IntroductionToValueInvestingToolStripMenuItem")
        '
        'UnderstandingFairValueToolStripMenuItem
        '
        Me.UnderstandingFairValueToolStripMenuItem.Name = "UnderstandingFairValueToolStripMenuItem"
        resources.ApplyResources(Me.UnderstandingFairValueToolStripMenuItem, "UnderstandingFairValueToolStripMenuItem")
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsToolStripMenuItem1, Me.OptionsToolStripMenuItem1, Me.InstallOptionsForWebViewToolStripMenuItem, Me.OnlineManualToolStripMenuItem, Me.ToolStripSeparator35, Me.AboutPeltaRiaEBrokerageToolStripMenuItem, Me.DeveloperWindowToolStripMenuItem, Me.DotNetFramWorkVersionInstalledToolStripMenuItem})
        Me.HelpToolStripMenuItem.ForeColor = System.Drawing.SystemColors.MenuText
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'ToolsToolStripMenuItem1
        '
        Me.ToolsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SyncronizeToolStripMenuItem, Me.MarketsSettingsToolStripMenuItem})
        Me.ToolsToolStripMenuItem1.Name = "ToolsToolStripMenuItem1"
        resources.ApplyResources(Me.ToolsToolStripMenuItem1, "ToolsToolStripMenuItem1")
        '
        'SyncronizeToolStripMenuItem
        '
        Me.SyncronizeToolStripMenuItem.Name = "SyncronizeToolStripMenuItem"
        resources.ApplyResources(Me.SyncronizeToolStripMenuItem, "SyncronizeToolStripMenuItem")
        '
        'MarketsSettingsToolStripMenuItem
        '
        Me.MarketsSettingsToolStripMenuItem.Name = "MarketsSettingsToolStripMenuItem"
        resources.ApplyResources(Me.MarketsSettingsToolStripMenuItem, "MarketsSettingsToolStripMenuItem")
        '
        'OptionsToolStripMenuItem1
        '
        Me.OptionsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OverrideHighDPIScalingToolStripMenuItem, Me.LayoutToolStripMenuItem, Me.tlSelectCustomerinConsole, Me.PopUpOrderAfterAcceptToolStripMenuItem, Me.SoundOptionsToolStripMenuItem, Me.HideManageOrdersTabToolStripMenuItem, Me.tlDepthOption, Me.tlAutoRunApprove, Me.tlConsoleMode, Me.tlconsoleOptions1, Me.ToolStripMenuItem16, Me.tlShowDepthWithConsole, Me.UseClassicChartToolStripMenuItem, Me.DesktopAlertsSettingsToolStripMenuItem, Me.tlShowWhatsNew, Me.tlStopShowingInfoTips, Me.UseVisualEnhancementsToolStripMenuItem, Me.SetAveragePrecisionToolStripMenuItem, Me.AllowManualFillInManageOrdersToolStripMenuItem, Me.ShowManualFillOptionsToolStripMenuItem, Me.AskBeforeCancelOrderToolStripMenuItem, Me.ConnectSelectedUserWithManageOrdersToolStripMenuItem, Me.ShowZeroBalanceInConsoleToolStripMenuItem, Me.OpenSearchWhenUserIDIsWrongToolStripMenuItem, Me.OpenWebPagesInTopMostStateToolStripMenuItem, Me.UserLookupCraiteriaToolStripMenuItem, Me.ExecutionTotalsOptionToolStripMenuItem, Me.CloseModifyConsoleOnSubmitToolStripMenuItem, Me.AskForCredentialsToCancelAllOrdersToolStripMenuItem, Me.UseF1F2WithGroupConsoleToolStripMenuItem, Me.HideCashPieChartToolStripMenuItem, Me.ShowForceCancelToolStripMenuItem, Me.ShowSystemAdminMessagesToolStripMenuItem, Me.AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem, Me.ShowGetAllRejectedOrdersToolStripMenuItem, Me.ShowMyOrdersAndCustomerToolStripMenuItem, Me.OptionGetMultiClientsOnSelectingARowToolStripMenuItem, Me.UseExternalBrowserForWebToolStripMenuItem, Me.UseLegacyWebBrowserToolStripMenuItem})
        Me.OptionsToolStripMenuItem1.Name = "OptionsToolStripMenuItem1"
        resources.ApplyResources(Me.OptionsToolStripMenuItem1, "OptionsToolStripMenuItem1")
        '
        'OverrideHighDPIScalingToolStripMenuItem
        '
        Me.OverrideHighDPIScalingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApplicationToolStripMenuItem, Me.SystemToolStripMenuItem, Me.SystemEnhancedToolStripMenuItem, Me.NoneToolStripMenuItem})
        Me.OverrideHighDPIScalingToolStripMenuItem.Name = "OverrideHighDPIScalingToolStripMenuItem"
        resources.ApplyResources(Me.OverrideHighDPIScalingToolStripMenuItem, "OverrideHighDPIScalingToolStripMenuItem")
        '
        'ApplicationToolStripMenuItem
        '
        Me.ApplicationToolStripMenuItem.Name = "ApplicationToolStripMenuItem"
        resources.ApplyResources(Me.ApplicationToolStripMenuItem, "ApplicationToolStripMenuItem")
        '
        'SystemToolStripMenuItem
        '
        Me.SystemToolStripMenuItem.Name = "SystemToolStripMenuItem"
        resources.ApplyResources(Me.SystemToolStripMenuItem, "SystemToolStripMenuItem")
        '
        'SystemEnhancedToolStripMenuItem
        '
        Me.SystemEnhancedToolStripMenuItem.Name = "SystemEnhancedToolStripMenuItem"
        resources.ApplyResources(Me.SystemEnhancedToolStripMenuItem, "SystemEnhancedToolStripMenuItem")
        '
        'NoneToolStripMenuItem
        '
        Me.NoneToolStripMenuItem.Name = "NoneToolStripMenuItem"
        resources.ApplyResources(Me.NoneToolStripMenuItem, "NoneToolStripMenuItem")
        '
        'LayoutToolStripMenuItem
        '
        Me.LayoutToolStripMenuItem.Name = "LayoutToolStripMenuItem"
        resources.ApplyResources(Me.LayoutToolStripMenuItem, "LayoutToolStripMenuItem")
        '
        'tlSelectCustomerinConsole
        '
        Me.tlSelectCustomerinConsole.Name = "tlSelectCustomerinConsole"
        resources.ApplyResources(Me.tlSelectCustomerinConsole, "tlSelectCustomerinConsole")
        '
        'PopUpOrderAfterAcceptToolStripMenuItem
        '
        Me.PopUpOrderAfterAcceptToolStripMenuItem.Name = "PopUpOrderAfterAcceptToolStripMenuItem"
        resources.ApplyResources(Me.PopUpOrderAfterAcceptToolStripMenuItem, "PopUpOrderAfterAcceptToolStripMenuItem")
        '
        'SoundOptionsToolStripMenuItem
        '
        Me.SoundOptionsToolStripMenuItem.Name = "SoundOptionsToolStripMenuItem"
        resources.ApplyResources(Me.SoundOptionsToolStripMenuItem, "SoundOptionsToolStripMenuItem")
        '
        'HideManageOrdersTabToolStripMenuItem
        '
        Me.HideManageOrdersTabToolStripMenuItem.Name = "HideManageOrdersTabToolStripMenuItem"
        resources.ApplyResources(Me.HideManageOrdersTabToolStripMenuItem, "HideManageOrdersTabToolStripMenuItem")
        '
        'tlDepthOption
        '
        Me.tlDepthOption.Name = "tlDepthOption"
        resources.ApplyResources(Me.tlDepthOption, "tlDepthOption")
        '
        'tlAutoRunApprove
        '
        Me.tlAutoRunApprove.Name = "tlAutoRunApprove"
        resources.ApplyResources(Me.tlAutoRunApprove, "tlAutoRunApprove")
        '
        'tlConsoleMode
        '
        Me.tlConsoleMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TLConsoleTypeOptions, Me.tlConsoleAdvanced, Me.tlWorkStation})
        Me.tlConsoleMode.Name = "tlConsoleMode"
        resources.ApplyResources(Me.tlConsoleMode, "tlConsoleMode")
        '
        'TLConsoleTypeOptions
        '
        Me.TLConsoleTypeOptions.Name = "TLConsoleTypeOptions"
        resources.ApplyResources(Me.TLConsoleTypeOptions, "TLConsoleTypeOptions")
        '
        'tlConsoleAdvanced
        '
        Me.tlConsoleAdvanced.Name = "tlConsoleAdvanced"
        resources.ApplyResources(Me.tlConsoleAdvanced, "tlConsoleAdvanced")
        '
        'tlWorkStation
        '
        Me.tlWorkStation.Name = "tlWorkStation"
        resources.ApplyResources(Me.tlWorkStation, "tlWorkStation")
        '
        'tlconsoleOptions1
        '
        Me.tlconsoleOptions1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlShowNIN, Me.DontAutoFillSymbolToolStripMenuItem, Me.AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem, Me.HideISINFromSymbolSearchToolStripMenuItem, Me.HideBloombergFromSymbolSearchToolStripMenuItem, Me.DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem, Me.ShowConsoleHistoricalOrdersTabToolStripMenuItem, Me.AllowBypassPriceDecimalsCheckToolStripMenuItem, Me.NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem, Me.AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem})
        Me.tlconsoleOptions1.Name = "tlconsoleOptions1"
        resources.ApplyResources(Me.tlconsoleOptions1, "tlconsoleOptions1")
        '
        'tlShowNIN
        '
        Me.tlShowNIN.Name = "tlShowNIN"
        resources.ApplyResources(Me.tlShowNIN, "tlShowNIN")
        '
        'DontAutoFillSymbolToolStripMenuItem
        '
        Me.DontAutoFillSymbolToolStripMenuItem.Name = "DontAutoFillSymbolToolStripMenuItem"
        resources.ApplyResources(Me.DontAutoFillSymbolToolStripMenuItem, "DontAutoFillSymbolToolStripMenuItem")
        '
        'AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem
        '
        Me.AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem.Name = "AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem"
        resources.ApplyResources(Me.AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem, "AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem")
        '
        'HideISINFromSymbolSearchToolStripMenuItem
        '
        Me.HideISINFromSymbolSearchToolStripMenuItem.Name = "HideISINFromSymbolSearchToolStripMenuItem"
        resources.ApplyResources(Me.HideISINFromSymbolSearchToolStripMenuItem, "HideISINFromSymbolSearchToolStripMenuItem")
        '
        'HideBloombergFromSymbolSearchToolStripMenuItem
        '
        Me.HideBloombergFromSymbolSearchToolStripMenuItem.Name = "HideBloombergFromSymbolSearchToolStripMenuItem"
        resources.ApplyResources(Me.HideBloombergFromSymbolSearchToolStripMenuItem, "HideBloombergFromSymbolSearchToolStripMenuItem")
        '
        'DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem
        '
        Me.DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem.Name = "DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem"
        resources.ApplyResources(Me.DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem, "DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem")
        '
        'ShowConsoleHistoricalOrdersTabToolStripMenuItem
        '
        Me.ShowConsoleHistoricalOrdersTabToolStripMenuItem.Name = "ShowConsoleHistoricalOrdersTabToolStripMenuItem"
        resources.ApplyResources(Me.ShowConsoleHistoricalOrdersTabToolStripMenuItem, "ShowConsoleHistoricalOrdersTabToolStripMenuItem")
        '
        'AllowBypassPriceDecimalsCheckToolStripMenuItem
        '
        Me.AllowBypassPriceDecimalsCheckToolStripMenuItem.Checked = True
        Me.AllowBypassPriceDecimalsCheckToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AllowBypassPriceDecimalsCheckToolStripMenuItem.Name = "AllowBypassPriceDecimalsCheckToolStripMenuItem"
        resources.ApplyResources(Me.AllowBypassPriceDecimalsCheckToolStripMenuItem, "AllowBypassPriceDecimalsCheckToolStripMenuItem")
        '
        'NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem
        '
        Me.NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem.Name = "NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem"
        resources.ApplyResources(Me.NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem, "NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem")
        '
        'AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem
        '
        Me.AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem.Name = "AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem"
        resources.ApplyResources(Me.AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem, "AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem")
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlShowMKTStatus})
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        resources.ApplyResources(Me.ToolStripMenuItem16, "ToolStripMenuItem16")
        '
        'tlShowMKTStatus
        '
        Me.tlShowMKTStatus.Name = "tlShowMKTStatus"
        resources.ApplyResources(Me.tlShowMKTStatus, "tlShowMKTStatus")
        '
        'tlShowDepthWithConsole
        '
        Me.tlShowDepthWithConsole.Name = "tlShowDepthWithConsole"
        resources.ApplyResources(Me.tlShowDepthWithConsole, "tlShowDepthWithConsole")
        '
        'UseClassicChartToolStripMenuItem
        '
        Me.UseClassicChartToolStripMenuItem.Checked = True
        Me.UseClassicChartToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UseClassicChartToolStripMenuItem.Name = "UseClassicChartToolStripMenuItem"
        resources.ApplyResources(Me.UseClassicChartToolStripMenuItem, "UseClassicChartToolStripMenuItem")
        '
        'DesktopAlertsSettingsToolStripMenuItem
        '
        Me.DesktopAlertsSettingsToolStripMenuItem.Name = "DesktopAlertsSettingsToolStripMenuItem"
        resources.ApplyResources(Me.DesktopAlertsSettingsToolStripMenuItem, "DesktopAlertsSettingsToolStripMenuItem")
        '
        'tlShowWhatsNew
        '
        Me.tlShowWhatsNew.Name = "tlShowWhatsNew"
        resources.ApplyResources(Me.tlShowWhatsNew, "tlShowWhatsNew")
        '
        'tlStopShowingInfoTips
        '
        Me.tlStopShowingInfoTips.Name = "tlStopShowingInfoTips"
        resources.ApplyResources(Me.tlStopShowingInfoTips, "tlStopShowingInfoTips")
        '
        'UseVisualEnhancementsToolStripMenuItem
        '
        Me.UseVisualEnhancementsToolStripMenuItem.Name = "UseVisualEnhancementsToolStripMenuItem"
        resources.ApplyResources(Me.UseVisualEnhancementsToolStripMenuItem, "UseVisualEnhancementsToolStripMenuItem")
        '
        'SetAveragePrecisionToolStripMenuItem
        '
        Me.SetAveragePrecisionToolStripMenuItem.Name = "SetAveragePrecisionToolStripMenuItem"
        resources.ApplyResources(Me.SetAveragePrecisionToolStripMenuItem, "SetAveragePrecisionToolStripMenuItem")
        '
        'AllowManualFillInManageOrdersToolStripMenuItem
        '
        Me.AllowManualFillInManageOrdersToolStripMenuItem.Name = "AllowManualFillInManageOrdersToolStripMenuItem"
        resources.ApplyResources(Me.AllowManualFillInManageOrdersToolStripMenuItem, "AllowManualFillInManageOrdersToolStripMenuItem")
        '
        'ShowManualFillOptionsToolStripMenuItem
        '
        Me.ShowManualFillOptionsToolStripMenuItem.Name = "ShowManualFillOptionsToolStripMenuItem"
        resources.ApplyResources(Me.ShowManualFillOptionsToolStripMenuItem, "ShowManualFillOptionsToolStripMenuItem")
        '
        'AskBeforeCancelOrderToolStripMenuItem
        '
        Me.AskBeforeCancelOrderToolStripMenuItem.Checked = True
        Me.AskBeforeCancelOrderToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AskBeforeCancelOrderToolStripMenuItem.Name = "AskBeforeCancelOrderToolStripMenuItem"
        resources.ApplyResources(Me.AskBeforeCancelOrderToolStripMenuItem, "AskBeforeCancelOrderToolStripMenuItem")
        '
        'ConnectSelectedUserWithManageOrdersToolStripMenuItem
        '
        Me.ConnectSelectedUserWithManageOrdersToolStripMenuItem.Name = "ConnectSelectedUserWithManageOrdersToolStripMenuItem"
        resources.ApplyResources(Me.ConnectSelectedUserWithManageOrdersToolStripMenuItem, "ConnectSelectedUserWithManageOrdersToolStripMenuItem")
    End Sub
End Class
End Namespace
