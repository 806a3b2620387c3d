' Menu handlers on the main form for three kinds of setting. The DPI items write or delete a
' compatibility value for the running executable under the current user's Windows
' AppCompatFlags\Layers key, then call ShowMsgForDPIResult to check one item and ask for a
' restart. Most other items use one toggle pattern: flip the menu item's Checked state, copy it
' into a shared flag, and persist it with SaveSetting under CybenixTrader\Options. Report items
' build a URL from ServerPath and open it through openWebPage or OpenSimpleWebPageInFullQ. The
' execution-totals and browser items also keep sibling flags, checks and tab visibility consistent
' with each other.
Option Compare Text
Imports System.ComponentModel

Imports System.Data.SqlClient
Imports Telerik.WinControls.UI
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports CYBENIX.Master
Imports winHorzantalTogle
Imports RegistryUtils

Imports Infragistics.Win.UltraWinTabControl
Imports Microsoft.Win32
Imports Microsoft.Win32.SafeHandles

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Windows reads the Layers value for an executable only when that executable starts, so the
    ''' new DPI mode applies after a restart, as the message says. The empty Catch means a failed
    ''' registry write shows no message and leaves the menu checks unchanged.
    ''' </summary>
    Private Sub ApplicationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApplicationToolStripMenuItem.Click
        Try
            ' The key is the full exe path, built from the folder and the assembly name. For
            ' example, folder C:\Apps\Trader and assembly Trader give C:\Apps\Trader\Trader.exe.
            ' It matches the running file only when the exe is named after its assembly.
            Dim ExeFilePath As String = String.Format("{0}\{1}.exe", My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName)
            ' Registry.SetValue with a full key name creates the Layers key if it does not exist
            ' and overwrites any earlier mode for this exe. That keeps one value per executable.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", ExeFilePath, "HIGHDPIAWARE")
            Me.ShowMsgForDPIResult("The DPI scaling behavior is set to (Application), please restart the App to see the effect!", 1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SystemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SystemToolStripMenuItem.Click
        Try
            Dim ExeFilePath As String = String.Format("{0}\{1}.exe", My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName)
            ' DPIUNAWARE alone marks the System mode, and index 2 checks the System item.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", ExeFilePath, "DPIUNAWARE")
            Me.ShowMsgForDPIResult("The DPI scaling behavior is set to (System), please restart the App to see the effect!", 2)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SystemEnhancedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SystemEnhancedToolStripMenuItem.Click
        Try
            Dim ExeFilePath As String = String.Format("{0}\{1}.exe", My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName)
            ' A Layers value can hold several space-separated flags. System (Enhanced) stores
            ' GDIDPISCALING together with DPIUNAWARE in one string, and index 3 checks its item.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", ExeFilePath, "GDIDPISCALING DPIUNAWARE")
            Me.ShowMsgForDPIResult("The DPI scaling behavior is set to (System (Enhanced)), please restart the App to see the effect!", 3)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NoneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NoneToolStripMenuItem.Click
        Try
            ' Opening with True requests write access, which DeleteValue below needs. OpenSubKey
            ' returns Nothing when the Layers key does not exist yet.
            Dim RgKey As RegistryKey =
          Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", True)

            Dim ExeFilePath As String = String.Format("{0}\{1}.exe", My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName)
            ' The path can never be blank, because the format always adds a backslash and ".exe".
            ' In practice the guard turns on RgKey alone.
            If Not (RgKey Is Nothing) And Not String.IsNullOrWhiteSpace(ExeFilePath) Then
                ' Passing True makes DeleteValue throw when this exe has no value. That exception
                ' falls into the empty Catch, so the confirmation and the None check appear only
                ' when a value was really removed.
                RgKey.DeleteValue(ExeFilePath, True)
            End If
            Me.ShowMsgForDPIResult("The DPI scaling behavior overriding is disabled, please restart the App to see the effect!", 0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts as a radio group for the four DPI items. ToCheck 0 to 3 selects None, Application,
    ''' System or System (Enhanced) and clears the other three. Any other number leaves every check
    ''' as it was but still shows MsgStr.
    ''' </summary>
    Public Sub ShowMsgForDPIResult(ByVal MsgStr As String, ToCheck As Integer)

        Select Case ToCheck
            Case 0
                Me.NoneToolStripMenuItem.Checked = True
                Me.ApplicationToolStripMenuItem.Checked = False
                Me.SystemToolStripMenuItem.Checked = False
                Me.SystemEnhancedToolStripMenuItem.Checked = False

            Case 1
                Me.NoneToolStripMenuItem.Checked = False
                Me.ApplicationToolStripMenuItem.Checked = True
                Me.SystemToolStripMenuItem.Checked = False
                Me.SystemEnhancedToolStripMenuItem.Checked = False

            Case 2
                Me.NoneToolStripMenuItem.Checked = False
                Me.ApplicationToolStripMenuItem.Checked = False
                Me.SystemToolStripMenuItem.Checked = True
                Me.SystemEnhancedToolStripMenuItem.Checked = False

            Case 3
                Me.NoneToolStripMenuItem.Checked = False
                Me.ApplicationToolStripMenuItem.Checked = False
                Me.SystemToolStripMenuItem.Checked = False
                Me.SystemEnhancedToolStripMenuItem.Checked = True

        End Select

        ' The checks are set before this modal box opens, so the menu already shows the new mode
        ' while the message is on screen.
        MessageBox.Show(MsgStr)

    End Sub

    ''' <summary>
    ''' The Handles clause, not the misspelled method name, binds this handler to
    ''' ShowConsoleHistoricalOrdersTabToolStripMenuItem. Because the handler flips Checked itself,
    ''' the item must not also use CheckOnClick; with both, the two flips cancel each other.
    ''' </summary>
    Private Sub ShowHistorcalOrdersTabToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowConsoleHistoricalOrdersTabToolStripMenuItem.Click
        Me.ShowConsoleHistoricalOrdersTabToolStripMenuItem.Checked = Not Me.ShowConsoleHistoricalOrdersTabToolStripMenuItem.Checked
        ShowConsoleHistoricalOrdersTab = Me.ShowConsoleHistoricalOrdersTabToolStripMenuItem.Checked
        ' SaveSetting stores the flag as "True" or "False" under the CybenixTrader\Options section
        ' of the current user's VB program settings. The menu item is flipped first, and the
        ' global and the stored value both copy its new state.
        SaveSetting("CybenixTrader", "Options", "ShowConsoleHistoricalOrdersTab", ShowConsoleHistoricalOrdersTab.ToString)
    End Sub

    ''' <summary>
    ''' Uses the same flip, copy and save sequence. The stored key must match the spelling that is
    ''' read back elsewhere, or the option will not survive a restart.
    ''' </summary>
    Private Sub HideCashPieChartToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideCashPieChartToolStripMenuItem.Click
        Me.HideCashPieChartToolStripMenuItem.Checked = Not Me.HideCashPieChartToolStripMenuItem.Checked
        HideCashPieChart = Me.HideCashPieChartToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "HideCashPieChart", HideCashPieChart.ToString)
    End Sub

    ''' <summary>
    ''' Uses the toggle pattern for ShowForceCancel. Only the flag and the stored setting change
    ''' here; nothing on screen is refreshed directly.
    ''' </summary>
    Private Sub ShowForceCancelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowForceCancelToolStripMenuItem.Click
        Me.ShowForceCancelToolStripMenuItem.Checked = Not Me.ShowForceCancelToolStripMenuItem.Checked
        ShowForceCancel = Me.ShowForceCancelToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "ShowForceCancel", ShowForceCancel.ToString)
    End Sub

    ''' <summary>
    ''' Uses the toggle pattern for ShowSystemAdminMessages, stored as "True" or "False" by
    ''' Boolean.ToString.
    ''' </summary>
    Private Sub ShowSystemAdminMessagesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowSystemAdminMessagesToolStripMenuItem.Click
        Me.ShowSystemAdminMessagesToolStripMenuItem.Checked = Not Me.ShowSystemAdminMessagesToolStripMenuItem.Checked
        ShowSystemAdminMessages = Me.ShowSystemAdminMessagesToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "ShowSystemAdminMessages", ShowSystemAdminMessages.ToString)
    End Sub

    ''' <summary>
    ''' Uses the toggle pattern for AllowBypassPriceDecimalsCheck. The new value takes effect
    ''' wherever the flag is next read.
    ''' </summary>
    Private Sub AllowBypassPriceDecimalsCheckToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllowBypassPriceDecimalsCheckToolStripMenuItem.Click
        Me.AllowBypassPriceDecimalsCheckToolStripMenuItem.Checked = Not Me.AllowBypassPriceDecimalsCheckToolStripMenuItem.Checked
        AllowBypassPriceDecimalsCheck = Me.AllowBypassPriceDecimalsCheckToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "AllowBypassPriceDecimalsCheck", AllowBypassPriceDecimalsCheck.ToString)
    End Sub

    Private Sub OnlineWithdrawalRequestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlineWithdrawalRequestToolStripMenuItem.Click
        ' The report pages share four display query parameters set to 0. This one has no
        ' FromDesktop parameter and opens through openWebPage, which takes no size.
        Dim SubUrl As String = ServerPath.ToString() & "/brokers/online_withdrawal_request.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        ' sender is declared As Object, so .Text is a late-bound call. It returns the clicked menu
        ' item's caption, which becomes the window title.
        Dim TitleText As String = sender.Text
        Master.openWebPage(SubUrl, TitleText)
    End Sub

    Private Sub MarketMakingInfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketMakingInfoToolStripMenuItem.Click
        Dim SubUrl As String = ServerPath.ToString() & "/Component/dynamic_report.php?name=Market_Making_Report&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Dim TitleText As String = sender.text
        ' The width follows the screen and the height does not. For example, a 1920-pixel working
        ' area gives a width of 1890, while the height stays 880 on every screen.
        Dim width As Integer = My.Computer.Screen.WorkingArea.Width - 30
        Dim Height As Integer = 880
        ' The arguments go in the order Height, then width, which is the reverse of the local
        ' declarations.
        Master.OpenSimpleWebPageInFullQ(SubUrl, TitleText, Height, width)
    End Sub

    Private Sub MarketMakingPositionsInfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketMakingPositionsInfoToolStripMenuItem.Click
        ' Same layout as the market-making report, with FromDesktop=1 added to the query.
        Dim SubUrl As String = ServerPath.ToString() & "/Component/dynamic_report.php?name=market_making_position_info&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&FromDesktop=1"
        Dim TitleText As String = sender.text
        Dim width As Integer = My.Computer.Screen.WorkingArea.Width - 30
        Dim Height As Integer = 880
        Master.OpenSimpleWebPageInFullQ(SubUrl, TitleText, Height, width)
    End Sub

    Private Sub TickerMarketMakingSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TickerMarketMakingSettingsToolStripMenuItem.Click
        ' Same full-width, 880-high window, pointing at the ticker market-making settings page.
        Dim SubUrl As String = ServerPath.ToString() & "/brokers/ticker_market_making_settings.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&FromDesktop=1"
        Dim TitleText As String = sender.text
        Dim width As Integer = My.Computer.Screen.WorkingArea.Width - 30
        Dim Height As Integer = 880
        Master.OpenSimpleWebPageInFullQ(SubUrl, TitleText, Height, width)
    End Sub

    Private Sub RebateMarketMakerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RebateMarketMakerToolStripMenuItem.Click
        ' Same window sizing, pointing at the rebate page.
        Dim SubUrl As String = ServerPath.ToString() & "/brokers/rebate_market_maker.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&FromDesktop=1"
        Dim TitleText As String = sender.text
        Dim width As Integer = My.Computer.Screen.WorkingArea.Width - 30
        Dim Height As Integer = 880
        Master.OpenSimpleWebPageInFullQ(SubUrl, TitleText, Height, width)
    End Sub

    Private Sub ShortSellQuantityToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShortSellQuantityToolStripMenuItem.Click
        ' Same window sizing, pointing at the short-sell quantity page.
        Dim SubUrl As String = ServerPath.ToString() & "/brokers/short_sell_quantity.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&FromDesktop=1"
        Dim TitleText As String = sender.text
        Dim width As Integer = My.Computer.Screen.WorkingArea.Width - 30
        Dim Height As Integer = 880
        Master.OpenSimpleWebPageInFullQ(SubUrl, TitleText, Height, width)
    End Sub

    Private Sub MarketViolationReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketViolationReportToolStripMenuItem.Click
        ' Same window sizing, pointing at the market violation report.
        Dim SubUrl As String = ServerPath.ToString() & "/brokers/market_violation_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&FromDesktop=1"
        Dim TitleText As String = sender.text
        Dim width As Integer = My.Computer.Screen.WorkingArea.Width - 30
        Dim Height As Integer = 880
        Master.OpenSimpleWebPageInFullQ(SubUrl, TitleText, Height, width)
    End Sub

    ''' <summary>
    ''' Builds the same URL and calls the same method as OnlineWithdrawalRequestToolStripMenuItem,
    ''' so both menu items open an identical page.
    ''' </summary>
    Private Sub CustomerOnlineWithdrawalRequestToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CustomerOnlineWithdrawalRequestToolStripMenuItem1.Click
        Dim SubUrl As String = ServerPath.ToString() & "/brokers/online_withdrawal_request.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Dim TitleText As String = sender.text
        Master.openWebPage(SubUrl, TitleText)
    End Sub

    ''' <summary>
    ''' ResizeEnd is raised once when the user finishes dragging to resize or move the form, so the
    ''' split-container size is corrected after the drag rather than during it.
    ''' </summary>
    Private Sub frmNewMaster3_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        fixExecutionSplitContainerSize()
    End Sub

    ''' <summary>
    ''' SplitterMoving is raised again and again while the splitter is dragged, so
    ''' fixExecutionSplitContainerSize runs many times in a single drag.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoving(sender As Object, e As SplitterCancelEventArgs) Handles SplitContainer1.SplitterMoving
        fixExecutionSplitContainerSize()
    End Sub

    ''' <summary>
    ''' The two checks are independent and have no early exit. With no client mapped and an empty
    ''' positions grid, both messages appear one after the other.
    ''' </summary>
    Private Sub LiquidatePortfolioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LiquidatePortfolioToolStripMenuItem.Click
        Dim myMsgBox As New Master.TopMostMsgBox
        ' A mapped id of empty or "0" counts as no client selected. Or evaluates both comparisons.
        If mappedUserId = "" Or mappedUserId = "0" Then
            myMsgBox.Show("Please select a client first.", "Liquidate", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If UczPositions1.UltraGrid2.Rows.Count <= 0 Then
            myMsgBox.Show("The selected client has nothing to sell.", "Liquidate", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Three options are kept mutually exclusive: the clicked item's new state drives its flag, and
    ''' the other two flags and checks are set to its opposite. For example, checking this item
    ''' gives HideTotalShowDaily True and both other flags and checks False.
    ''' </summary>
    Private Sub HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem.Click
        Me.HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem.Checked = Not Me.HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem.Checked
        HideTotalShowDaily = Me.HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem.Checked
        HideDailyShowTotal = Not (HideTotalShowDaily)
        ShowDailyAndTotal = Not (HideTotalShowDaily)
        HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem.Checked = Not (HideTotalShowDaily)
        ShowBothTotalsToolStripMenuItem.Checked = Not (HideTotalShowDaily)
        ' All three keys are written on every click, so the stored combination always matches the
        ' flags held in memory.
        SaveSetting("CybenixTrader", "Options", "ShowDailyAndTotal", ShowDailyAndTotal.ToString)
        SaveSetting("CybenixTrader", "Options", "HideDailyShowTotal", HideDailyShowTotal.ToString)
        SaveSetting("CybenixTrader", "Options", "HideTotalShowDaily", HideTotalShowDaily.ToString)
        ' Daily-only hides tab 0 (the totals) and keeps tab 1 (the daily totals), as the saved option does
        ' at sign-in. The total-only handler below does the opposite; the last one shows both.
        UltraTabControl1.Tabs(0).Visible = False
        UltraTabControl1.Tabs(1).Visible = True
    End Sub

    ''' <summary>
    ''' Mirrors the daily-only handler. Checking it gives HideDailyShowTotal True, clears the other
    ''' two options, then hides tab 1 and shows tab 0.
    ''' </summary>
    Private Sub HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem.Click
        Me.HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem.Checked = Not Me.HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem.Checked
        HideDailyShowTotal = Me.HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem.Checked
        HideTotalShowDaily = Not (HideDailyShowTotal)
        ShowDailyAndTotal = Not (HideDailyShowTotal)
        HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem.Checked = Not (HideDailyShowTotal)
        ShowBothTotalsToolStripMenuItem.Checked = Not (HideDailyShowTotal)
        SaveSetting("CybenixTrader", "Options", "ShowDailyAndTotal", ShowDailyAndTotal.ToString)
        SaveSetting("CybenixTrader", "Options", "HideDailyShowTotal", HideDailyShowTotal.ToString)
        SaveSetting("CybenixTrader", "Options", "HideTotalShowDaily", HideTotalShowDaily.ToString)
        UltraTabControl1.Tabs(1).Visible = False
        UltraTabControl1.Tabs(0).Visible = True
    End Sub

    ''' <summary>
    ''' Checking Show Both clears both single-view flags and checks, saves all three keys and makes
    ''' both tabs visible.
    ''' </summary>
    Private Sub ShowBothTotalsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowBothTotalsToolStripMenuItem.Click
        Me.ShowBothTotalsToolStripMenuItem.Checked = Not Me.ShowBothTotalsToolStripMenuItem.Checked
        ShowDailyAndTotal = Me.ShowBothTotalsToolStripMenuItem.Checked
        HideTotalShowDaily = Not (ShowDailyAndTotal)
        HideDailyShowTotal = Not (ShowDailyAndTotal)
        HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem.Checked = Not (ShowDailyAndTotal)
        HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem.Checked = Not (ShowDailyAndTotal)
        SaveSetting("CybenixTrader", "Options", "ShowDailyAndTotal", ShowDailyAndTotal.ToString)
        SaveSetting("CybenixTrader", "Options", "HideDailyShowTotal", HideDailyShowTotal.ToString)
        SaveSetting("CybenixTrader", "Options", "HideTotalShowDaily", HideTotalShowDaily.ToString)
        UltraTabControl1.Tabs(1).Visible = True
        UltraTabControl1.Tabs(0).Visible = True
    End Sub

    ''' <summary>
    ''' Uses the toggle pattern for the opposite-direction order notice flag.
    ''' </summary>
    Private Sub NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem.Click
        Me.NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem.Checked = Not Me.NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem.Checked
        NotifyMeWhenPlacingAnOrderOnTheOppositeDirection = Me.NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "NotifyMeWhenPlacingAnOrderOnTheOppositeDirection", NotifyMeWhenPlacingAnOrderOnTheOppositeDirection.ToString)
    End Sub

    ''' <summary>
    ''' Uses the toggle pattern for AllowMultipleInstancesOfMarketWatchlist. Windows that are
    ''' already open are not touched here.
    ''' </summary>
    Private Sub AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem.Click
        Me.AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem.Checked = Not Me.AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem.Checked
        AllowMultipleInstancesOfMarketWatchlist = Me.AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "AllowMultipleInstancesOfMarketWatchlist", AllowMultipleInstancesOfMarketWatchlist.ToString)
    End Sub

    Private Sub MultiOrdersReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MultiOrdersReportToolStripMenuItem.Click
        Dim SubUrl As String = ServerPath.ToString() & "/brokers/multi_orders_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&FromDesktop=1"
        Dim TitleText As String = sender.text
        Dim width As Integer = My.Computer.Screen.WorkingArea.Width - 30
        Dim Height As Integer = 880
        Master.OpenSimpleWebPageInFullQ(SubUrl, TitleText, Height, width)
    End Sub

    ''' <summary>
    ''' Uses the toggle pattern for the alert on orders priced past the bid or offer.
    ''' </summary>
    Private Sub AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem.Click
        Me.AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem.Checked = Not Me.AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem.Checked
        AlertWhenPlacingOrderLowerHeigherThanBidOffer = Me.AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "AlertWhenPlacingOrderLowerHeigherThanBidOffer", AlertWhenPlacingOrderLowerHeigherThanBidOffer.ToString)
    End Sub

    Private Sub ShowGetAllRejectedOrdersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowGetAllRejectedOrdersToolStripMenuItem.Click
        Me.ShowGetAllRejectedOrdersToolStripMenuItem.Checked = Not Me.ShowGetAllRejectedOrdersToolStripMenuItem.Checked
        ShowGetAllRejectedOrders = Me.ShowGetAllRejectedOrdersToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "ShowGetAllRejectedOrders", ShowGetAllRejectedOrders.ToString)
        ' Unlike the plain toggles, this one applies the new flag right away by passing it to
        ' CallShowHideGetAllRejected after saving.
        CallShowHideGetAllRejected(ShowGetAllRejectedOrders)
    End Sub

    Private Sub OpenCybenixWebApp_Click(sender As Object, e As EventArgs) Handles OpenCybenixWebApp.Click
        Try
            ' Same page either way; only the window title changes, using WhiteCompanyName when
            ' IsZenratraHub is set.
            If IsZenratraHub Then
                openWebPage(ServerPath.ToString() & "\Brokers\home.php", WhiteCompanyName & " Web App")
            Else
                openWebPage(ServerPath.ToString() & "\Brokers\home.php", "CybenixTrader Web App")
            End If
        Catch ex As Exception
            ' Failures are written through Master.Logger with a fixed location label and the
            ' current time, not shown to the user.
            Master.Logger("MainForm.OpenCybenixWebApp()", DateAndTime.Now, ex.ToString())
        End Try

    End Sub

    Private Sub ShowMyOrdersAndCustomerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowMyOrdersAndCustomerToolStripMenuItem.Click
        Me.ShowMyOrdersAndCustomerToolStripMenuItem.Checked = Not Me.ShowMyOrdersAndCustomerToolStripMenuItem.Checked
        ShowOnlyMyOrdersAndCustomers = Me.ShowMyOrdersAndCustomerToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "ShowOnlyMyOrdersAndCustomers", ShowOnlyMyOrdersAndCustomers.ToString)
        ' The refresh is called only after the flag is assigned and saved, so the order list is
        ' re-filtered as soon as the option changes.
        objMasterAPIConnection.ForceRefreshingOrdersOnFilterForCustomer()
    End Sub

    ''' <summary>
    ''' Uses the toggle pattern for OptionGetMultiClientsOnSelectRow.
    ''' </summary>
    Private Sub OptionGetMultiClientsOnSelectingARowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OptionGetMultiClientsOnSelectingARowToolStripMenuItem.Click
        Me.OptionGetMultiClientsOnSelectingARowToolStripMenuItem.Checked = Not Me.OptionGetMultiClientsOnSelectingARowToolStripMenuItem.Checked
        OptionGetMultiClientsOnSelectRow = Me.OptionGetMultiClientsOnSelectingARowToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "OptionGetMultiClientsOnSelectRow", OptionGetMultiClientsOnSelectRow.ToString)
    End Sub

    Private Sub TransferSecuritiesRequestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferSecuritiesRequestToolStripMenuItem.Click
        Dim SubUrl As String = ServerPath.ToString() & "/brokers/online_transfer_shares.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&FromDesktop=1"
        Dim TitleText As String = sender.text
        ' This page uses a fixed 970 by 750 window instead of the screen-based width used by the
        ' report items.
        Dim width As Integer = 970
        Dim Height As Integer = 750
        Master.OpenSimpleWebPageInFullQ(SubUrl, TitleText, Height, width)
    End Sub

    ''' <summary>
    ''' The Handles clause names DotNetFramWorkVersionInstalledToolStripMenuItem, a different
    ''' spelling from the method name. The empty Catch means a failure in GetFrameworkVersion shows
    ''' nothing.
    ''' </summary>
    Private Sub DotNetFreamWorkVersionInstalledToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DotNetFramWorkVersionInstalledToolStripMenuItem.Click
        Try
            Dim Ver As Version = GetFrameworkVersion()
            ' A Major of 0 from GetFrameworkVersion (a Version takes no negative part) is read as no
            ' detectable framework. Any other value is shown as Major.Minor.Build.
            If Ver.Major = 0 Then
                MsgBox("A very old dot net version, or no dot net framework is installed !")
            Else
                ' Only Major, Minor and Build are shown. For example, version 4.8.1 displays as
                ' "4.8.1".
                MsgBox("Installed .Net Version Number " & Ver.Major & "." & Ver.Minor & "." & Ver.Build)
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The two browser options exclude each other only in one direction. Turning External on forces
    ''' Legacy off and saves both keys, while turning External off leaves Legacy unchanged.
    ''' </summary>
    Private Sub UseExternalBrowserForWebToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UseExternalBrowserForWebToolStripMenuItem.Click
        Me.UseExternalBrowserForWebToolStripMenuItem.Checked = Not Me.UseExternalBrowserForWebToolStripMenuItem.Checked
        UseExternalBrowser = Me.UseExternalBrowserForWebToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "UseExternalBrowser", UseExternalBrowser.ToString)
        If UseExternalBrowser = True Then
            Me.UseLegacyWebBrowserToolStripMenuItem.Checked = Not UseExternalBrowser
            UseLegacyBrowser = Me.UseLegacyWebBrowserToolStripMenuItem.Checked
            SaveSetting("CybenixTrader", "Options", "UseLegacyBrowser", UseLegacyBrowser.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the external-browser handler. For example, with External checked, checking Legacy
    ''' sets Legacy True and External False and saves both keys.
    ''' </summary>
    Private Sub UseLegacyWebBrowserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UseLegacyWebBrowserToolStripMenuItem.Click
        Me.UseLegacyWebBrowserToolStripMenuItem.Checked = Not Me.UseLegacyWebBrowserToolStripMenuItem.Checked
        UseLegacyBrowser = Me.UseLegacyWebBrowserToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "UseLegacyBrowser", UseLegacyBrowser.ToString)
        If UseLegacyBrowser = True Then
            Me.UseExternalBrowserForWebToolStripMenuItem.Checked = Not UseLegacyBrowser
            UseExternalBrowser = Me.UseExternalBrowserForWebToolStripMenuItem.Checked
            SaveSetting("CybenixTrader", "Options", "UseExternalBrowser", UseExternalBrowser.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Sets the option directly, without flipping it. Assigning Checked in code raises no Click
    ''' event, and unlike the click handler this method does not clear the legacy-browser option.
    ''' </summary>
    Public Sub SetUseExternalBrowser(Value As Boolean)
        Me.UseExternalBrowserForWebToolStripMenuItem.Checked = Value
        UseExternalBrowser = Value
        SaveSetting("CybenixTrader", "Options", "UseExternalBrowser", UseExternalBrowser.ToString)
    End Sub

    ''' <summary>
    ''' The WebView2 prompt is handled entirely by Master.AskToGetWebView2.
    ''' </summary>
    Private Sub InstallOptionsForWebViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InstallOptionsForWebViewToolStripMenuItem.Click
        Master.AskToGetWebView2()
    End Sub

    Private Sub RprtAccountsReceivablesT10AgedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RprtAccountsReceivablesT10AgedToolStripMenuItem.Click
        ' Like the withdrawal page, this one has no FromDesktop parameter and opens at
        ' openWebPage's default size.
        Dim SuBUrl As String = ServerPath.ToString() & "/brokers/receivables_aged2.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Dim TitleText As String = sender.Text
        openWebPage(SuBUrl, TitleText)
    End Sub

    Private Sub RprtAdvanceWeeklyMarginReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RprtAdvanceWeeklyMarginReportToolStripMenuItem.Click
        ' Uses the same URL pattern and openWebPage call, pointing at the weekly margin report.
        Dim SuBUrl As String = ServerPath.ToString() & "/brokers/weekly_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Dim TitleText As String = sender.Text
        openWebPage(SuBUrl, TitleText)
    End Sub

End Class
End Namespace
