' Restores the main form's menu options and layout from stored per-user settings, copying each
' value read both into a Master flag and into the matching menu item's check state. Values come
' from Visual Basic's GetSetting store under several application names, and the user type decides
' which broker-only items are read, hidden or forced off. Most reads sit in their own Try, so one
' unreadable value leaves the rest loading, while a failure outside those blocks ends the method
' through the outer Catch. The method finishes by making sure three working folders exist and then
' calls _Load_Part1, which therefore runs only after all earlier steps got through. Option Compare
' Text makes every string comparison here case-insensitive, including the UserType checks and the
' registry values.
Option Compare Text
Imports System.IO
Imports System.Drawing.Printing
Imports Infragistics.Win
Imports Infragistics.UltraChart
Imports Infragistics.UltraChart.Core
Imports Infragistics.UltraChart.Shared
Imports Infragistics.UltraChart.Resources
Imports Infragistics.UltraChart.Core.Primitives
Imports Infragistics.UltraChart.Data
Imports Infragistics.UltraChart.Data.Primitives
Imports Infragistics.UltraChart.Core.Layers
Imports Infragistics.UltraChart.Shared.Styles
Imports Infragistics.UltraChart.Core.Style
Imports Infragistics.UltraChart.Data.Series
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.Win32
Imports Tools.ComboCheckBox
Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits Form

    ''' <summary>
    ''' Sets control properties, so it must run on the UI thread. A setting missing from the store
    ''' falls back to the default passed as GetSetting's last argument, so a Windows account that
    ''' has never saved an option gets those defaults everywhere.
    ''' </summary>
    Private Sub LoadDesktopSettings()
        ' When called from another thread, the call is queued to the UI thread with BeginInvoke
        ' and returns at once, before any setting is loaded. The caller cannot count on the
        ' settings being applied when it returns.
        If InvokeRequired Then
            BeginInvoke(New Action(AddressOf LoadDesktopSettings))
            Exit Sub
        End If
        Try
            Try

                Dim X11 As String
                Dim Depth, Approve As String
                ' Because of Option Compare Text, "Broker" or "BROKER" also takes this branch.
                ' Every other user type, "client" included, takes the Else branch.
                If (Master.UserType = "broker") Then

                    ' The application name includes UserType, so broker and client keep separate
                    ' values for these two options. Options read under plain "CybenixTrader" are
                    ' shared by both user types on the same Windows account.
                    Dim tlConsoleTpye = GetSetting("CybenixTrader" & Master.UserType, "Console", "SelectLastCus", "0")
                    ' Only the exact string "1" turns the option on. A missing key gives the
                    ' default "0", and any other stored text also counts as off.
                    If (tlConsoleTpye = "1") Then
                        tlSelectCustomerinConsole.Checked = True
                        Master.SelectLastCustomerinConsole = True
                    Else
                        tlSelectCustomerinConsole.Checked = False
                        Master.SelectLastCustomerinConsole = False

                    End If
                Else
                    ' Clients never see this item, and the flag is forced off whatever value is
                    ' stored.
                    tlSelectCustomerinConsole.Visible = False
                    Master.SelectLastCustomerinConsole = False
                End If
                ' Brokers and clients both have the pop-up item (Options), which saves this key.
                Dim tlPopUpOrder = GetSetting("CybenixTrader" & Master.UserType, "Console", "PopUpOrder", "0")
                ' Uses the same "1"-only rule, but it is read for both user types.
                If (tlPopUpOrder = "1") Then
                    PopUpOrderAfterAcceptToolStripMenuItem.Checked = True
                    Master.popUpManageorderinConsole = True
                Else
                    PopUpOrderAfterAcceptToolStripMenuItem.Checked = False
                    Master.popUpManageorderinConsole = False

                End If
                ' If this throws, the outer Catch skips every setting below, and _Load_Part1 with
                ' them.
                LoadSoundSettings()
                Try
                    ' Kept under the NORVAREL name with UserType and IsOCLVersion appended, so
                    ' each combination keeps its own chart choice. CBool accepts "True"/"False" in
                    ' any case, or a number. Any other text throws, and the local Catch then
                    ' leaves the flag and the menu check as they were.
                    Dim st = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "IsUsingClassicChart", "False")
                    Master.IsUsingClassicChart = CBool(st)
                    UseClassicChartToolStripMenuItem.Checked = Master.IsUsingClassicChart
                Catch ex As Exception

                End Try

                ' AskBeforeCancelOrderToolStripMenuItem
                Try
                    ' Defaults to True, so users are asked before cancelling until they turn it
                    ' off.
                    Dim st = GetSetting("CybenixTrader", "Options", "AskBeforeCancel", "True")
                    Master.AskBeforeCancel = CBool(st)
                    AskBeforeCancelOrderToolStripMenuItem.Checked = Master.AskBeforeCancel
                Catch ex As Exception

                End Try
                Try
                    Dim st = GetSetting("CybenixTrader", "Options", "AskForCredentialsToCancelAllOrders", "False")
                    Master.AskForCredentialsToCancelAllOrders = CBool(st)
                    AskForCredentialsToCancelAllOrdersToolStripMenuItem.Checked = Master.AskForCredentialsToCancelAllOrders
                Catch ex As Exception

                End Try

                If (Master.UserType = "broker") Then
                    ' ConnectSelectedUserWithManageOrdersToolStripMenuItem
                    Try
                        Dim str = GetSetting("CybenixTrader", "Options", "ConnectSelectedUserWithManageOrders", "False")
                        Master.ConnectSelectedUserWithManageOrders = CBool(str)
                        ConnectSelectedUserWithManageOrdersToolStripMenuItem.Checked = Master.ConnectSelectedUserWithManageOrders
                    Catch ex As Exception

                    End Try
                    ' Unlike its neighbours, this read has no local Try. A stored value that CBool
                    ' cannot convert goes to the outer Catch, so every later setting and
                    ' _Load_Part1 are skipped.
                    Dim dest = GetSetting("CybenixTrader", "Options", "OpenSearchWhenUserIDWrong", "True")
                    Master.OpenSearchWhenUserIDWrong = CBool(dest)
                    OpenSearchWhenUserIDIsWrongToolStripMenuItem.Checked = Master.OpenSearchWhenUserIDWrong


                    ' Console state "0", "1" and "2" each check one of the three console-type
                    ' items, and the default "1" picks the advanced console. Any other stored
                    ' value changes none of them.
                    Dim tlState = GetSetting("CybenixTrader", "Console", "State", "1")
                    Select Case tlState
                        Case "0" : TLConsoleTypeOptions.Checked = True
                        Case "1" : tlConsoleAdvanced.Checked = True
                        Case "2" : tlWorkStation.Checked = True
                    End Select

                Else
                    ' Forces the flags of hidden broker-only options to False, so values saved in
                    ' the shared "CybenixTrader" keys have no effect for clients.
                    Master.ConnectSelectedUserWithManageOrders = False
                    ConnectSelectedUserWithManageOrdersToolStripMenuItem.Visible = False
                    OpenSearchWhenUserIDIsWrongToolStripMenuItem.Visible = False
                    Master.OpenSearchWhenUserIDWrong = False
                    ManageConditionalOrdersToolStripMenuItem.Visible = False
                    ToolStripSeparator16.Visible = False
                    ToolStripSeparator18.Visible = False
                    AskForCredentialsToCancelAllOrdersToolStripMenuItem.Visible = False
                    AskForCredentialsToCancelAllOrdersToolStripMenuItem.Checked = False
                    Master.AskForCredentialsToCancelAllOrders = False
                    Master.UseF1F2WithGroupConsole = False
                    UseF1F2WithGroupConsoleToolStripMenuItem.Visible = False
                    GroupTradeConsoleSellToolStripMenuItem.Visible = False

                    ' Uses the same state mapping as the broker branch, and clients read the same
                    ' shared key.
                    Dim tlState = GetSetting("CybenixTrader", "Console", "State", "1")

                    Select Case tlState
                        Case "0" : TLConsoleTypeOptions.Checked = True
                        Case "1" : tlConsoleAdvanced.Checked = True
                        Case "2" : tlWorkStation.Checked = True

                    End Select
                    AuditTraiToolStripMenuItem.Visible = False
                End If
                Try
                    Dim str = GetSetting("CybenixTrader", "Options", "ShowZeroBalanceInConsole", "False")
                    Master.ShowZeroBalanceInConsole = CBool(str)
                    ShowZeroBalanceInConsoleToolStripMenuItem.Checked = Master.ShowZeroBalanceInConsole
                Catch
                End Try

                ' The depth item is hidden for every user type, but its check state is still
                ' restored. The stored default "2" unchecks it, and any other value checks it.
                tlDepthOption.Visible = False
                Depth = GetSetting("CybenixTrader", "Depth", "State", "2")
                If Depth = "2" Then tlDepthOption.Checked = False Else tlDepthOption.Checked = True
                ' Auto-run approve is on for "1", which is also the default; anything else turns
                ' it off.
                Approve = GetSetting("CybenixTrader", "Approve", "State", "1")
                If Approve = "1" Then tlAutoRunApprove.Checked = True Else tlAutoRunApprove.Checked = False
                ' The stored flag is shown inverted. ShowTips "1" (the default) means tips are
                ' shown, so the stop-showing item is unchecked, while "0" checks it.
                Dim val = GetSetting("CybenixTrader", "Options", "ShowTips", "1")
                If val = "1" Then tlStopShowingInfoTips.Checked = False Else tlStopShowingInfoTips.Checked = True


                Try
                    ' A missing key opens web pages top-most, because the default is "True".
                    Master.OpenWebPageInTopMostState = CBool(GetSetting("CybenixTrader", "Options", "OpenWebPageInTopMostMode", "True"))
                    OpenWebPagesInTopMostStateToolStripMenuItem.Checked = Master.OpenWebPageInTopMostState
                Catch

                End Try
                Try
                    ' Search type codes: "2" starts with, "3" ends with, "4" exact, "1" contains.
                    ' Any other value, such as "" or "9", is normalised to "1" in Master only, and
                    ' this method does not write the corrected value back. Each branch leaves
                    ' exactly one of the four items checked.
                    Master.DefaultSearchType = GetSetting("CybenixTrader", "Options", "DefaultSearchType", "1")
                    If Master.DefaultSearchType = "2" Then
                        ContainsSearchStringToolStripMenuItem.Checked = False
                        StartsWithSearchStringToolStripMenuItem.Checked = True
                        EndsWithSearchStringToolStripMenuItem.Checked = False
                        ExactStringToolStripMenuItem.Checked = False
                    ElseIf Master.DefaultSearchType = "3" Then
                        ContainsSearchStringToolStripMenuItem.Checked = False
                        StartsWithSearchStringToolStripMenuItem.Checked = False
                        EndsWithSearchStringToolStripMenuItem.Checked = True
                        ExactStringToolStripMenuItem.Checked = False
                    ElseIf Master.DefaultSearchType = "4" Then
                        ExactStringToolStripMenuItem.Checked = True
                        ContainsSearchStringToolStripMenuItem.Checked = False
                        StartsWithSearchStringToolStripMenuItem.Checked = False
                        EndsWithSearchStringToolStripMenuItem.Checked = False
                    Else
                        Master.DefaultSearchType = "1"
                        ContainsSearchStringToolStripMenuItem.Checked = True
                        StartsWithSearchStringToolStripMenuItem.Checked = False
                        EndsWithSearchStringToolStripMenuItem.Checked = False
                        ExactStringToolStripMenuItem.Checked = False

                    End If
                Catch

                End Try
                Try
                    Master.DontAutoFillSymbolInConsole = CBool(GetSetting("CybenixTrader", "Options", "DontAutoFillSymbolInConsole", "False"))
                    DontAutoFillSymbolToolStripMenuItem.Checked = Master.DontAutoFillSymbolInConsole
                Catch ex As Exception

                End Try

                Try
                    Master.CloseModifyConsoleOnSubmit = CBool(GetSetting("CybenixTrader", "Options", "CloseModifyConsoleOnSubmit", "False"))
                    CloseModifyConsoleOnSubmitToolStripMenuItem.Checked = Master.CloseModifyConsoleOnSubmit
                Catch ex As Exception

                End Try
                Try
                    Master.Always_Use_Limit_Up_Down_With_MKT = CBool(GetSetting("CybenixTrader", "Options", "Always_Use_Limit_Up_Down_With_MKT", "False"))
                    AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem.Checked = Master.Always_Use_Limit_Up_Down_With_MKT


                    Master.HideBloombergFromSymbolSerach = CBool(GetSetting("CybenixTrader", "Options", "HideBloombergFromSymbolSerach", "False"))
                    HideBloombergFromSymbolSearchToolStripMenuItem.Checked = Master.HideBloombergFromSymbolSerach


                    Master.HideISINFromSymbolSerach = CBool(GetSetting("CybenixTrader", "Options", "HideISINFromSymbolSerach", "False"))
                    HideISINFromSymbolSearchToolStripMenuItem.Checked = Master.HideISINFromSymbolSerach
                Catch ex As Exception

                End Try
                Try
                    ' Read for both user types, so for clients the stored value here replaces the
                    ' False set in the Else branch above.
                    Master.UseF1F2WithGroupConsole = CBool(GetSetting("CybenixTrader", "Options", "UseF1F2WithGroupConsole", "False"))
                    UseF1F2WithGroupConsoleToolStripMenuItem.Checked = Master.UseF1F2WithGroupConsole
                    ' Moves F1 and F2 between two pairs of items so that each key belongs to one
                    ' item at a time. When on, the group trade console items take F1/F2 and New
                    ' Trade/New Sell lose their shortcuts. When off, New Trade/New Sell get F1/F2
                    ' back and the group console uses Ctrl+G.
                    If Master.UseF1F2WithGroupConsole Then
                        NewTradeToolStripMenuItem.ShortcutKeys = Keys.None
                        NewSellToolStripMenuItem.ShortcutKeys = Keys.None
                        GroupTradeConsoleToolStripMenuItem.ShortcutKeys = Keys.F1
                        GroupTradeConsoleSellToolStripMenuItem.ShortcutKeys = Keys.F2
                    Else
                        GroupTradeConsoleToolStripMenuItem.ShortcutKeys = CType((Keys.Control Or Keys.G), Keys)
                        GroupTradeConsoleSellToolStripMenuItem.ShortcutKeys = Keys.None
                        NewTradeToolStripMenuItem.ShortcutKeys = Keys.F1
                        NewSellToolStripMenuItem.ShortcutKeys = Keys.F2
                    End If

                Catch ex As Exception

                End Try
                Try
                    ' Runs after the user-type branch, so for clients the visibility of
                    ' ToolStripSeparator18 set here replaces the False assigned earlier.
                    Master.HideManageOrdersTab = CBool(GetSetting("CybenixTrader", "Options", "HideManageOrdersTab", "False"))
                    HideManageOrdersTabToolStripMenuItem.Checked = Master.HideManageOrdersTab
                    ManageToolStripMenuItem.Visible = Not (Master.HideManageOrdersTab)
                    ToolStripSeparator18.Visible = Not (Master.HideManageOrdersTab)
                Catch ex As Exception

                End Try

                Try
                    Master.DontLaunchBuyConsoleAfterHittingEnterOnWatchList = CBool(GetSetting("CybenixTrader", "Options", "DontLaunchBuyConsoleAfterHittingEnterOnWatchList", "False"))
                    DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem.Checked = Master.DontLaunchBuyConsoleAfterHittingEnterOnWatchList
                Catch ex As Exception

                End Try

                Try
                    Master.ShowConsoleHistoricalOrdersTab = CBool(GetSetting("CybenixTrader", "Options", "ShowConsoleHistoricalOrdersTab", "False"))
                    ShowConsoleHistoricalOrdersTabToolStripMenuItem.Checked = Master.ShowConsoleHistoricalOrdersTab
                Catch ex As Exception

                End Try
                Try
                    Master.HideCashPieChart = CBool(GetSetting("CybenixTrader", "Options", "HideCashPieChart", "False"))
                    HideCashPieChartToolStripMenuItem.Checked = Master.HideCashPieChart
                Catch ex As Exception

                End Try
                Try
                    ' Force cancel is broker-only. Clients get the flag forced off and the item
                    ' hidden, whatever is stored.
                    If (Master.UserType = "broker") Then
                        Master.ShowForceCancel = CBool(GetSetting("CybenixTrader", "Options", "ShowForceCancel", "False"))
                        ShowForceCancelToolStripMenuItem.Checked = Master.ShowForceCancel
                    Else
                        Master.ShowForceCancel = False
                        ShowForceCancelToolStripMenuItem.Checked = False
                        ShowForceCancelToolStripMenuItem.Visible = False
                    End If
                Catch ex As Exception

                End Try

                Try
                    Master.ShowSystemAdminMessages = CBool(GetSetting("CybenixTrader", "Options", "ShowSystemAdminMessages", "False"))
                    ShowSystemAdminMessagesToolStripMenuItem.Checked = Master.ShowSystemAdminMessages
                Catch ex As Exception

                End Try
                Try
                    ' Defaults to True, like several other options here; most Options flags
                    ' default to False.
                    Master.AllowBypassPriceDecimalsCheck = CBool(GetSetting("CybenixTrader", "Options", "AllowBypassPriceDecimalsCheck", "True"))
                    AllowBypassPriceDecimalsCheckToolStripMenuItem.Checked = Master.AllowBypassPriceDecimalsCheck
                Catch ex As Exception

                End Try
                Try
                    Master.NotifyMeWhenPlacingAnOrderOnTheOppositeDirection = CBool(GetSetting("CybenixTrader", "Options", "NotifyMeWhenPlacingAnOrderOnTheOppositeDirection", "False"))
                    NotifyMeWhenPlacingAnOrderOnTheOppositeDirectionToolStripMenuItem.Checked = Master.NotifyMeWhenPlacingAnOrderOnTheOppositeDirection
                Catch ex As Exception

                End Try

                Try
                    Master.AllowMultipleInstancesOfMarketWatchlist = CBool(GetSetting("CybenixTrader", "Options", "AllowMultipleInstancesOfMarketWatchlist", "False"))
                    AllowMultipleInstancesOfMarketWatchlistToolStripMenuItem.Checked = Master.AllowMultipleInstancesOfMarketWatchlist
                Catch ex As Exception

                End Try

                Try
                    ' Hidden by default and shown only when SystemSettings holds
                    ' ENABLE_SOCIAL_TRADING equal to "1". The ContainsKey test avoids a
                    ' missing-key exception. When the feature is off,
                    ' Master.ShowGetAllRejectedOrders is not read, it keeps its current value, and
                    ' CallShowHideGetAllRejected is not called.
                    ShowGetAllRejectedOrdersToolStripMenuItem.Visible = False
                    If (Master.SystemSettings.ContainsKey("ENABLE_SOCIAL_TRADING")) Then
                        If Master.SystemSettings("ENABLE_SOCIAL_TRADING") = "1" Then
                            ShowGetAllRejectedOrdersToolStripMenuItem.Visible = True
                            Master.ShowGetAllRejectedOrders = CBool(GetSetting("CybenixTrader", "Options", "ShowGetAllRejectedOrders", "False"))
                            ShowGetAllRejectedOrdersToolStripMenuItem.Checked = Master.ShowGetAllRejectedOrders
                            ' Applies the stored choice at once, beyond just setting the menu
                            ' check.
                            Master.CallShowHideGetAllRejected(Master.ShowGetAllRejectedOrders)
                        End If
                    End If

                Catch ex As Exception

                End Try

                Try
                    Master.ShowOnlyMyOrdersAndCustomers = CBool(GetSetting("CybenixTrader", "Options", "ShowOnlyMyOrdersAndCustomers", "False"))
                    ShowMyOrdersAndCustomerToolStripMenuItem.Checked = Master.ShowOnlyMyOrdersAndCustomers
                Catch ex As Exception

                End Try
                Try
                    Master.OptionGetMultiClientsOnSelectRow = CBool(GetSetting("CybenixTrader", "Options", "OptionGetMultiClientsOnSelectRow", "False"))
                    OptionGetMultiClientsOnSelectingARowToolStripMenuItem.Checked = Master.OptionGetMultiClientsOnSelectRow
                Catch ex As Exception

                End Try
                Try
                    ' When the server forces this filter, the item is hidden so it cannot be
                    ' toggled, but the flag still takes the stored value read above.
                    If (Master.FroceShowOnlyMyOrdersAndCustomers_FromServer = True) Then
                        ShowMyOrdersAndCustomerToolStripMenuItem.Visible = False
                    Else
                        ShowMyOrdersAndCustomerToolStripMenuItem.Visible = True
                    End If
                Catch ex As Exception

                End Try
                ' Runs after the server check, so for clients the item ends up hidden and the flag
                ' off, whatever the server flag or the store says.
                If (Master.UserType = "client") Then
                    Master.ShowOnlyMyOrdersAndCustomers = False
                    ShowMyOrdersAndCustomerToolStripMenuItem.Checked = Master.ShowOnlyMyOrdersAndCustomers
                    ShowMyOrdersAndCustomerToolStripMenuItem.Visible = False
                End If

                Try
                    Master.AlertWhenPlacingOrderLowerHeigherThanBidOffer = CBool(GetSetting("CybenixTrader", "Options", "AlertWhenPlacingOrderLowerHeigherThanBidOffer", "True"))
                    AlertWhenPlacingOrderLowerHeigherThanBidOfferToolStripMenuItem.Checked = Master.AlertWhenPlacingOrderLowerHeigherThanBidOffer
                Catch ex As Exception

                End Try
                Try
                    ' External and legacy browser are kept mutually exclusive, and external wins.
                    ' Example: stored UseExternalBrowser "True" and UseLegacyBrowser "True" gives
                    ' legacy False, and "False" is written back so the store agrees on the next
                    ' load.
                    Master.UseExternalBrowser = CBool(GetSetting("CybenixTrader", "Options", "UseExternalBrowser", "False"))
                    Master.UseLegacyBrowser = CBool(GetSetting("CybenixTrader", "Options", "UseLegacyBrowser", "False"))
                    UseExternalBrowserForWebToolStripMenuItem.Checked = Master.UseExternalBrowser
                    If Master.UseExternalBrowser = True Then
                        Master.UseLegacyBrowser = Not (Master.UseExternalBrowser)
                        SaveSetting("CybenixTrader", "Options", "UseLegacyBrowser", Master.UseLegacyBrowser.ToString())
                    End If

                    UseLegacyWebBrowserToolStripMenuItem.Checked = Master.UseLegacyBrowser

                Catch ex As Exception

                End Try

                Try
                    ' Three stored flags choose the visible execution-totals tabs, checked in
                    ' priority order: HideTotalShowDaily, then ShowDailyAndTotal, then
                    ' HideDailyShowTotal. Example: HideTotalShowDaily and ShowDailyAndTotal both
                    ' True hides tab 0 and shows tab 1. If all three are False, the tabs keep
                    ' their current visibility. The menu checks copy the raw values, so more than
                    ' one can appear checked.
                    If Master.UserType = "broker" Then
                        Master.HideTotalShowDaily = CBool(GetSetting("CybenixTrader", "Options", "HideTotalShowDaily", "False"))

                        Master.ShowDailyAndTotal = CBool(GetSetting("CybenixTrader", "Options", "ShowDailyAndTotal", "True"))
                        Master.HideDailyShowTotal = CBool(GetSetting("CybenixTrader", "Options", "HideDailyShowTotal", "False"))
                        ShowBothTotalsToolStripMenuItem.Checked = Master.ShowDailyAndTotal
                        HideDailyAndShowTotalExecutionsOnlyToolStripMenuItem.Checked = Master.HideDailyShowTotal
                        HideTotalExecutionsAndShowDailyOnlyToolStripMenuItem.Checked = Master.HideTotalShowDaily
                        If Master.HideTotalShowDaily Then
                            UltraTabControl1.Tabs(0).Visible = False
                            UltraTabControl1.Tabs(1).Visible = True

                        ElseIf Master.ShowDailyAndTotal Then
                            UltraTabControl1.Tabs(0).Visible = True
                            UltraTabControl1.Tabs(1).Visible = True
                        Else
                            If Master.HideDailyShowTotal Then
                                UltraTabControl1.Tabs(0).Visible = True
                                UltraTabControl1.Tabs(1).Visible = False
                            End If
                        End If
                    Else
                        ' Clients always get tab 0 only, and the totals menu is hidden.
                        ExecutionTotalsOptionToolStripMenuItem.Visible = False
                        UltraTabControl1.Tabs(0).Visible = True
                        UltraTabControl1.Tabs(1).Visible = False
                    End If

                Catch ex As Exception

                End Try

                Dim str2 As String


                If (Master.UserType = "broker") Then
                    ' One stored key drives two options. "1" turns on both manual fill in Manage
                    ' Orders and the manual fill options, and any other value turns both off.
                    Dim ptOrderHandling = GetSetting("CybenixTrader", "Options", "AllowManualFill", "0")
                    If ptOrderHandling = "1" Then
                        AllowManualFillInManageOrdersToolStripMenuItem.Checked = True
                        Master.AllowManualFillInManageOrders = True
                        ShowManualFillOptionsToolStripMenuItem.Checked = True
                        Master.ShowManualFillOptions = True
                    Else
                        AllowManualFillInManageOrdersToolStripMenuItem.Checked = False
                        Master.AllowManualFillInManageOrders = False

                        ShowManualFillOptionsToolStripMenuItem.Checked = False
                        Master.ShowManualFillOptions = False
                    End If

                    ' The ShowNIN and ShowMKTStatus reads have no local Try, so an unconvertible
                    ' stored value ends the method through the outer Catch.
                    Master.ShowNININconsole = CBool(GetSetting("CybenixTrader", "Console", "ShowNIN", "False"))
                    tlShowNIN.Checked = Master.ShowNININconsole


                    Master.ShowTradingSetting = CBool(GetSetting("CybenixTrader", "Watchliat", "ShowMKTStatus", "False"))
                    tlShowMKTStatus.Checked = Master.ShowTradingSetting


                Else
                    ' Clients read the same shared ShowMKTStatus key as brokers. The broker-only
                    ' manual fill and NIN options are forced off and hidden.
                    Master.ShowTradingSetting = CBool(GetSetting("CybenixTrader", "Watchliat", "ShowMKTStatus", "False"))
                    tlShowMKTStatus.Checked = Master.ShowTradingSetting

                    Master.ShowNININconsole = False
                    AllowManualFillInManageOrdersToolStripMenuItem.Checked = False
                    AllowManualFillInManageOrdersToolStripMenuItem.Visible = False
                    Master.AllowManualFillInManageOrders = False
                    ShowManualFillOptionsToolStripMenuItem.Checked = False
                    ShowManualFillOptionsToolStripMenuItem.Visible = False
                    Master.ShowManualFillOptions = False

                End If
                ' Depth with console is on for "1", the default; any other value turns it off.
                X11 = GetSetting("CybenixTrader", "Console", "Depth", "1")
                If X11 = "1" Then tlShowDepthWithConsole.Checked = True Else tlShowDepthWithConsole.Checked = False
                Try
                    ' Windows keeps compatibility-layer flags, DPI overrides included, under
                    ' AppCompatFlags\Layers in HKCU, with one value per full executable path. The
                    ' key is opened writable although it is only read here. A missing key leaves
                    ' val1 empty, so None gets checked.
                    Dim adobe As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", True)
                    ' Built as the application folder plus the assembly name and ".exe", so it
                    ' matches a Layers value name only when the executable file carries the
                    ' assembly name.
                    Dim path As String = String.Format("{0}\{1}.exe", My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName)
                    Dim val1 As String = ""
                    If Not adobe Is Nothing And Not String.IsNullOrWhiteSpace(path) Then
                        ' GetValue returns Nothing when this path has no value, and VB string
                        ' comparison treats Nothing as "", so that case falls through to None.
                        val1 = adobe.GetValue(path)
                    End If
                    If adobe IsNot Nothing Then adobe.Close()
                    ' Only these three exact strings are recognised, case aside, and each checks
                    ' one scaling item. Any other or combined flag string checks None.
                    If val1 = "GDIDPISCALING DPIUNAWARE" Then
                        NoneToolStripMenuItem.Checked = False
                        ApplicationToolStripMenuItem.Checked = False
                        SystemToolStripMenuItem.Checked = False
                        SystemEnhancedToolStripMenuItem.Checked = True
                    ElseIf val1 = "HIGHDPIAWARE" Then
                        NoneToolStripMenuItem.Checked = False
                        ApplicationToolStripMenuItem.Checked = True
                        SystemToolStripMenuItem.Checked = False
                        SystemEnhancedToolStripMenuItem.Checked = False
                    ElseIf val1 = "DPIUNAWARE" Then
                        NoneToolStripMenuItem.Checked = False
                        ApplicationToolStripMenuItem.Checked = False
                        SystemToolStripMenuItem.Checked = True
                        SystemEnhancedToolStripMenuItem.Checked = False
                    Else
                        NoneToolStripMenuItem.Checked = True
                        ApplicationToolStripMenuItem.Checked = False
                        SystemToolStripMenuItem.Checked = False
                        SystemEnhancedToolStripMenuItem.Checked = False
                    End If
                Catch ex As Exception

                End Try

                ' View "0", the default, switches to window view by calling the menu handler
                ' directly with Nothing for sender and arguments. Any other value enables the
                ' tabbed MDI manager instead.
                str2 = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "View", "0")
                If str2 = "0" Then
                    SwitchToWindowViewToolStripMenuItem_Click(Nothing, Nothing)
                Else
                    UltraTabbedMdiManager1.Enabled = True
                End If
                ' Master.SetFolder is joined without a separator, so it must end in one:
                ' "C:\Data\" gives "C:\Data\Settings". If Create fails, the outer Catch is reached
                ' and _Load_Part1 is skipped.
                Dim di As New IO.DirectoryInfo(Master.SetFolder & "Settings")
                If (di.Exists = False) Then
                    di.Create()
                End If
                Dim di2 As New IO.DirectoryInfo(Master.SetFolder & "Templates")

                If (di2.Exists = False) Then
                    di2.Create()
                End If
                Dim di22 As New IO.DirectoryInfo(Master.SetFolder & "TemplatesFixed")

                If (di22.Exists = False) Then
                    di22.Create()
                End If


                ' Runs last, and only when nothing above threw past a local Try. The outer Catch
                ' discards any such exception silently, so the form carries on without calling
                ' _Load_Part1.
                _Load_Part1()


            Catch
            End Try


        Finally

        End Try


    End Sub
End Class
End Namespace
