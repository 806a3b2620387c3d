' Declares the main window's controls, its shared state fields, its public events and a set of
' Win32 functions for driving native windows. The WithEvents fields hold menu items, a split
' container, an Infragistics tab control with a grid, a custom user control and docking areas.
' Handlers and timers in other parts of this partial class hook into these controls. The plain
' fields carry state between those members, and the DllImport functions at the end act on raw
' window handles and the process rather than on .NET objects.
Imports System.Runtime.InteropServices

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, handlers elsewhere in the class can attach with a
    ''' Handles clause. Replacing a field's value moves those handlers to the new object. Friend
    ''' lets other types in this assembly reach the controls directly.
    ''' </summary>
    Friend WithEvents AssetSummaryToolStripMenuItem1_Brokers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatementOfAccountConsolidatedDailyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideISINFromSymbolSearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideBloombergFromSymbolSearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomerGainLossToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistoricalOrdersReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistoricalOrdersClientsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OverrideHighDPIScalingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplicationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemEnhancedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowConsoleHistoricalOrdersTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarketMakingReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideCashPieChartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowForceCancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowSystemAdminMessagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllowBypassPriceDecimalsCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineWithdrawalRequestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarketMakingInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarketMakingPositionsInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExactStringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomerOnlineWithdrawalRequestToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SepLiquidateSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LiquidatePortfolioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The shared controls page holds controls that appear on every tab. Each UltraTabPageControl
    ''' holds the controls of one tab only, so a control placed there is hidden whenever its tab is
    ''' not selected.
    ''' </summary>
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents iGridDailyTotals As Infragistics.Win.UltraWinGrid.UltraGrid
    ''' <summary>
    ''' A BindingSource sits between a data source and bound controls. Swapping its DataSource
    ''' rebinds every control attached to it without touching the controls themselves.
    ''' </summary>
    Friend WithEvents DtDailyTotalsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ExecutionTotalsOptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowBothTotalsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MultiOrdersReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UcZmyOrders1 As UCZmyOrders
    ''' <summary>
    ''' A DockableWindow is the host of one dockable pane. WindowDockingArea controls are the
    ''' containers along the form's edges that hold those panes, so their order in the form's
    ''' Controls collection affects layout.
    ''' </summary>
    Friend WithEvents DockableWindow18 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents WindowDockingArea3 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TickerMarketMakingSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RebateMarketMakerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShortSellQuantityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarketViolationReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowGetAllRejectedOrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenCybenixWebApp As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ShowMyOrdersAndCustomerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferSecuritiesRequestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DotNetFramWorkVersionInstalledToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseExternalBrowserForWebToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TLNewUpgrade As System.Windows.Forms.ToolStripLabel
    Friend WithEvents InstallOptionsForWebViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseLegacyWebBrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionGetMultiClientsOnSelectingARowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RprtAccountsReceivablesT10AgedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RprtAdvanceWeeklyMarginReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowDockingArea1 As Infragistics.Win.UltraWinDock.WindowDockingArea

    Public anotherAD As System.AppDomain
    Public LastTrades As Long
    Public LastOverallQty As Long
    Public ChartMkt As String
    Private WinsockMessageQ As String
    Private LastSelectedRow As Integer
    Public pos As Double
    Private Selected_Row As Infragistics.Win.UltraWinGrid.UltraGridRow
    Private Selected_Row2 As Infragistics.Win.UltraWinGrid.UltraGridRow
    Private obj As Object
    ''' <summary>
    ''' These events are raised with RaiseEvent. Each is typed by its own delegate, so subscribers
    ''' must match that delegate's signature, and raising one with no subscribers does nothing.
    ''' </summary>
    Public Event PlsUpdate As PlsUpdateEventHandler
    Public Event PeriodChanged As PeriodChangedEventHandler
    Public Event WatchlistRealTime As WatchlistRealTimeEventHandler
    Public Event SendDragedItem As SendDragedItemEventHandler
    Public Event SendMACDIndicators As SendMACDIndicatorsEventHandler
    Public cliecked As Boolean
    Private dragBoxFromMouseDown As System.Drawing.Rectangle
    Private screenOffset As System.Drawing.Point
    Private updateWLv As Boolean
    ''' <summary>
    ''' 16 is the standard Win32 WM_CLOSE message. Sent through SendMessage below, it asks the
    ''' target window to close as if its close button had been clicked, and the window may still
    ''' refuse.
    ''' </summary>
    Private Const WM_CLOSE As UInteger = 16UI
    ''' <summary>
    ''' The name has no folder part. Unless it is combined with a directory, opening it resolves
    ''' against the process's current directory, which can change at run time.
    ''' </summary>
    Private Const SettingsFileName As String = "TabbedMdiSettings.dat"
    Private AppStyle As Integer
    Private opended As Boolean
    ''' <summary>
    ''' ToolStripControlHost wraps an ordinary control so it can sit on a ToolStrip. Each host here
    ''' must be added to a strip's Items before its control becomes visible.
    ''' </summary>
    Private MyToolStripUltraCombo As System.Windows.Forms.ToolStripControlHost
    Private MyToolHost As System.Windows.Forms.ToolStripControlHost
    Private MyToolmedia As System.Windows.Forms.ToolStripControlHost
    Private MyToolHost2 As System.Windows.Forms.ToolStripControlHost
    Private MyToolHost3 As System.Windows.Forms.ToolStripControlHost
    Public tlcbmkts As System.Windows.Forms.ToolStripControlHost
    Public ServerTime As System.DateTime
    Private olduser As String
    Private SelectedCurrency As Integer
    Private green As Boolean
    ''' <summary>
    ''' System.Threading.Timer runs its callback on a thread-pool thread, so a callback that touches
    ''' controls must marshal through Invoke or BeginInvoke. Holding the timer in a field keeps it
    ''' from being garbage collected, which would stop its callbacks.
    ''' </summary>
    Private CheckForUpgrade As System.Threading.Timer
    Private UpgradeFileURL As String
    Public OrdersData As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Private panelClosed As Boolean
    Private MyPostions As String
    Private consoldata As String
    Private MKTName As String
    Private MktId As String
    Private OpenTimex As System.DateTime
    Private CloseTimex As System.DateTime
    Private DaysTillOpenx As Integer
    ''' <summary>
    ''' Hashtable stores keys and values as Object. A lookup of a missing key returns Nothing
    ''' instead of throwing, so callers need to check for that before converting the result.
    ''' </summary>
    Private Daysx As System.Collections.Hashtable
    Private incremantal As Long
    Private countpingService As Double
    Private lastMouseDownPoint As System.Drawing.Point
    Private TimeStamp As String
    Private Quitting As Boolean
    Private oldTemplatename As String
    Private working As Boolean
    Private URL As String
    Public IsSuspendedEnable As Boolean
    Public symb As String
    Public loadingGrid As Boolean
    Public wasclosed As Boolean
    ''' <summary>
    ''' Like CheckForUpgrade, this timer fires on the thread pool. If a callback runs longer than
    ''' the period, the next callback can start while the previous one is still running.
    ''' </summary>
    Private RunEverySecondTimer As System.Threading.Timer
    Private olduserfilter As String
    Private m_styleLibraryWatcher As StyleLibraryWatcher

    ''' <summary>
    ''' Windows may refuse to bring another window forward, in which case this returns False. A
    ''' caller that must show a window should not assume it succeeded.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SetForegroundWindow")>
    Private Shared Function SetForegroundWindow(hWnd As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' IsIconic returns True when the window is minimized. Such a window usually needs a ShowWindow
    ''' restore call before SetForegroundWindow has any visible effect.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="IsIconic")>
    Private Shared Function IsIconic(hWnd As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="ShowWindow")>
    Private Shared Function ShowWindow(hWnd As IntPtr, nCmdShow As Integer) As Boolean
    End Function

    ''' <summary>
    ''' SendMessage is synchronous: it blocks until the target window's thread has processed the
    ''' message. A hung target window therefore hangs the caller too. CharSet.Auto selects the
    ''' Unicode entry point on current Windows.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto)>
    Private Shared Function SendMessage(hWnd As IntPtr, Msg As UInteger, wParam As IntPtr, lParam As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' With SetLastError enabled, Marshal.GetLastWin32Error reports the failure code when this
    ''' returns False. Passing -1 as both min and max asks Windows to trim the process working set,
    ''' and the trimmed pages are faulted back in on next use.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="SetProcessWorkingSetSize", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function SetProcessWorkingSetSize(procHandle As IntPtr, min As IntPtr, max As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' For a top-level window, x and y are screen coordinates. For a child window they are relative
    ''' to the parent's client area. With bRepaint False, the caller must invalidate the affected
    ''' area itself.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="MoveWindow")>
    Public Shared Function MoveWindow(hWnd As IntPtr, x As Integer, y As Integer, nWidth As Integer, nHeight As Integer, bRepaint As Boolean) As Boolean
    End Function
End Class
End Namespace
