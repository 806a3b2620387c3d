' Handles the menu and toolbar events of the main trading window. Report items join ServerPath
' with a fixed PHP path whose query string turns off the page's header, menu, breadcrumbs and
' spacing, then pass that URL and the clicked item's caption to openWebPage. Window items open MDI
' children or modal dialogs, or flip a docked pane's Closed flag. Setting items toggle options and
' store them with SaveSetting; the sound picker writes five keys and then reloads them into
' Master. Closing the window ends the session and detaches this form's handlers from the shared
' API connection, and the account box sends a new client number to the connection and to Master
' only when it differs from the last one sent.
Option Compare Text
Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits Form

#Region "Report items: each opens its server page, titled with the item's text"
    ' Client reports (rpclient) and My Account (miMyAcclount) pages sit under /clients, as the
    ' clients' historical orders page does.
    Private Sub BalancesPositionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BalancesPositionsToolStripMenuItem.Click
        ' ServerPath is joined directly to a path that starts with "/", so a ServerPath ending in
        ' a slash would give a double slash. sender is read late-bound for its Text, so the page
        ' title is the clicked item's caption in whichever language the menu shows.
        Dim URLpath As String = ServerPath.ToString() & "/clients/balances_positions.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub GainLossReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GainLossReportToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/clients/gain_loss_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub StatementOfAccountToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles StatementOfAccountToolStripMenuItem1.Click
        Dim URLpath As String = ServerPath.ToString() & "/clients/statement_of_account.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub TradingHistoryToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TradingHistoryToolStripMenuItem1.Click
        Dim URLpath As String = ServerPath.ToString() & "/clients/trading_history.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub ClientStatementOfAccountConsolidatedDailyToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ClientStatementOfAccountConsolidatedDailyToolStripMenuItem1.Click
        Dim URLpath As String = ServerPath.ToString() & "/clients/statement_of_account_consolidated_daily.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub CurrencyExchangeToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles CurrencyExchangeToolStripMenuItem2.Click
        Dim URLpath As String = ServerPath.ToString() & "/clients/currency_exchange.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub CashWithdrawalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CashWithdrawalToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/clients/cash_withdrawal.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    ' Investors, Reports and System Services pages sit under /brokers, as the wired report items
    ' beside them do.
    Private Sub ManageGroupsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManageGroupsToolStripMenuItem.Click
        ' These paths are fixed to /brokers whatever UserType holds, unlike the screeners below,
        ' which choose their folder from UserType.
        Dim URLpath As String = ServerPath.ToString() & "/brokers/manage_groups.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub InvestorProfileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InvestorProfileToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/investor_profile.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub InvestorLookupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InvestorLookupToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/investor_lookup.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    ''' <summary>
    ''' Two menu items share this handler, so both open the same page; the title comes from
    ''' whichever item was clicked.
    ''' </summary>
    Private Sub AssetSummaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AssetSummaryToolStripMenuItem.Click, AssetSummaryToolStripMenuItem1_Brokers.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/asset_summary.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub SharesReservationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SharesReservationToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/shares_reservation.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub StatementOfAccountToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfAccountToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/statement_of_account.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub StatementOfAccountConsolidatedDailyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatementOfAccountConsolidatedDailyToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/statement_of_account_consolidated_daily.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub InvoicesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InvoicesToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/invoices.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub FundingHistoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FundingHistoryToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/funding_history.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub PassportVisaStatusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PassportVisaStatusToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/passport_visa_status.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub CreditsOverdraftsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreditsOverdraftsToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/credits_overdrafts.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub GLReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GLReportToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/gl_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub TrialBalanceToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TrialBalanceToolStripMenuItem1.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/trial_balance.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub BalanceSheetToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BalanceSheetToolStripMenuItem1.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/balance_sheet.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub IncomeStatementToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles IncomeStatementToolStripMenuItem1.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/income_statement.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub AccountsBalancesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountsBalancesToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/accounts_balances.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub BalanceFlowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BalanceFlowToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/balance_flow.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub ReceivablesAgedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReceivablesAgedToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/receivables_aged.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub PaybaleAgedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaybaleAgedToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/payable_aged.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub CreditAgedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreditAgedToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/credit_aged.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub TopOfficesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TopOfficesToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/top_offices.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub TopBrokersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TopBrokersToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/top_brokers.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub TopClientsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TopClientsToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/top_clients.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub TopGroupsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TopGroupsToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/top_groups.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    ''' <summary>
    ''' Both daily statistical items open one page, each titled with its own caption.
    ''' </summary>
    Private Sub DailyStatisticalReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DailyStatisticalReportToolStripMenuItem.Click, DailyStatisticalReportToolStripMenuItem1.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/daily_statistical_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    ''' <summary>
    ''' Both trade detailed view items share this handler and page.
    ''' </summary>
    Private Sub TradeDetailedViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TradeDetailedViewToolStripMenuItem.Click, TradeDetailedViewToolStripMenuItem1.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/trade_detailed_view.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub TransfareHistoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransfareHistoryToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/transfer_history.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub UserRegistrationsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UserRegistrationsToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/user_registrations.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub HistoricalOrdersBrokers_Click(sender As Object, e As EventArgs) Handles HistoricalOrdersBrokers.Click
        ' The historical orders item opens the manage_order page.
        Dim URLpath As String = ServerPath.ToString() & "/brokers/manage_order.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub CorporateActionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CorporateActionsToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/corporate_actions.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub OrdersImportToolsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrdersImportToolsToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/orders_import_tools.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    Private Sub EmailSMSSystemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmailSMSSystemToolStripMenuItem.Click
        Dim URLpath As String = ServerPath.ToString() & "/brokers/email_sms_system.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        openWebPage(URLpath, sender.Text)
    End Sub

    ' The screeners open their research page as Value Analyzer beside them does.
    Private Sub TechnicalScreenerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TechnicalScreenerToolStripMenuItem.Click
        ' The title is read late-bound from the clicked item before the folder is chosen.
        Dim otitle As String = sender.text
        ' With Option Compare Text this test ignores case, so "Client" or "CLIENT" also selects
        ' /clients; any other value, including an empty string, selects /brokers.
        If UserType = "client" Then
            ' Only a relative path is passed here, without ServerPath, unlike the report items
            ' above.
            Open_WEB_ContentPage("/clients/research_holder.php?researchPage=technical_screener&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0", otitle, -1, -1, -1, -1, 0)
        Else
            Open_WEB_ContentPage("/brokers/research_holder.php?researchPage=technical_screener&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0", otitle, -1, -1, -1, -1, 0)
        End If
    End Sub

    Private Sub FundamentalScreenerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FundamentalScreenerToolStripMenuItem.Click
        Dim otitle As String = sender.text
        ' Same client/broker split as the technical screener, with only researchPage changed.
        If UserType = "client" Then
            Open_WEB_ContentPage("/clients/research_holder.php?researchPage=fundamental_screener&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0", otitle, -1, -1, -1, -1, 0)
        Else
            Open_WEB_ContentPage("/brokers/research_holder.php?researchPage=fundamental_screener&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0", otitle, -1, -1, -1, -1, 0)
        End If
    End Sub

    Private Sub MarketsHeatMapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketsHeatMapToolStripMenuItem.Click
        openHeatMap()
    End Sub
#End Region

#Region "Window items"
    ''' <summary>Trade > Manage Orders: the grouped Manage Orders window, which NewTrade reads as the active child.</summary>
    Private Sub ManageOrdersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManageOrdersToolStripMenuItem.Click
        ' Each click builds a new window, so repeated clicks open several copies. MdiParent is set
        ' before Show so the window opens inside the main window rather than as a separate
        ' top-level one.
        Dim frmManagorder As New frmManagorderGrouped
        frmManagorder.MdiParent = Me
        frmManagorder.Show()
    End Sub

    ''' <summary>Trade > Manage: the older Manage Orders window.</summary>
    Private Sub ManageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManageToolStripMenuItem.Click
        ' Also a new instance per click, opened inside the main window.
        Dim frmManagorder As New frmManageOrdr2009
        frmManagorder.MdiParent = Me
        frmManagorder.Show()
    End Sub

    Private Sub MarketsSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketsSettingsToolStripMenuItem.Click
        Dim mktForm As New frmMktSettings
        ' ShowDialog is modal: the main window is blocked until the markets settings dialog
        ' closes.
        mktForm.ShowDialog()
    End Sub

    ''' <summary>The index ticker floats in its own frmTickerBar window; closing that window shows it here again.</summary>
    Private Sub IndexHolder1_FloatRequest() Handles IndexHolder1.FloatRequest
        ' A new frmTickerBar is built on every float request, whether it comes from IndexHolder1
        ' or from the toolbar button.
        Dim tickerBar As New frmTickerBar
        ' The docked ticker is hidden before the floating one is shown, so the ticker never
        ' appears in both places.
        IndexHolder1.Visible = False
        tickerBar.Show()
        ' checkWindows runs after the visibility change, as it does after every pane change
        ' elsewhere on this form.
        checkWindows()
    End Sub

    Private Sub tickerbar_Click(sender As Object, e As EventArgs) Handles tickerbar.Click
        ' The toolbar button goes through the same float path as the ticker's own request.
        IndexHolder1_FloatRequest()
    End Sub

    ''' <summary>View > news panes: each flips its docked pane, as the other pane items do.</summary>
    Private Sub CnbcTv_Click(sender As Object, e As EventArgs) Handles CnbcTv.Click
        UltraDockManager1.ControlPanes("cnbc").Closed = Not UltraDockManager1.ControlPanes("cnbc").Closed
        ' The check mark is read back from the pane after the flip, so it follows the pane's real
        ' state instead of being toggled on its own.
        CnbcTv.Checked = Not UltraDockManager1.ControlPanes("cnbc").Closed
    End Sub

    Private Sub MarketsNewsBarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketsNewsBarToolStripMenuItem.Click
        UltraDockManager1.ControlPanes("news").Closed = Not UltraDockManager1.ControlPanes("news").Closed
        ' As with the previous pane, Checked is derived from the pane's Closed flag after it
        ' changes.
        MarketsNewsBarToolStripMenuItem.Checked = Not UltraDockManager1.ControlPanes("news").Closed
    End Sub

    ''' <summary>
    ''' Watchlists > My Wa lists the saved custom watchlists (WLCustome\all.WL), each opening through
    ''' CustomXWatchlist, as loading the settings lists them; a list saved since then is added.
    ''' </summary>
    Private Sub MyWaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MyWaToolStripMenuItem.Click
        ' A missing or unreadable all.WL file ends in the Catch, and the drop-down stays as it
        ' was.
        Try
            ' Split receives vbNewLine as its separator argument, and only its first character,
            ' the carriage return, is used. For example "A" CR LF "B" splits into "A" and LF "B",
            ' which is why the next line strips the line feed.
            For Each WLName As String In System.IO.File.ReadAllText(Master.SetFolder & "WLCustome\all.WL").Split(vbNewLine)
                WLName = WLName.Replace(vbLf, "")
                ' Len > 0 skips blank pieces, such as the one after a trailing line break. The
                ' ContainsKey check on Master.MyCuWL stops a name already listed from being added
                ' twice on repeated clicks.
                If Len(WLName) > 0 AndAlso Not Master.MyCuWL.ContainsKey(WLName) Then
                    Dim obj As New ToolStripMenuItem(WLName)
                    ' Only the key is checked in MyCuWL; the stored value of 1 is not read here.
                    Master.MyCuWL.Add(WLName, 1)
                    ' Tag carries the list name, because every one of these items shares the
                    ' single CustomXWatchlist handler.
                    obj.Tag = WLName
                    AddHandler obj.Click, AddressOf CustomXWatchlist
                    MyWaToolStripMenuItem.DropDownItems.Add(obj)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>View > the item above Templates: the watchlist options (frmWLOptions) for the active watchlist, as its own options item opens them.</summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        ' Nothing happens when there is no active child or when it is not a watchlist.
        If TypeOf ActiveMdiChild Is FrmNewWatchlist Then
            ' The active watchlist's layout is written to file before the options window opens.
            ' That window is shown non-modally, so the main window stays usable.
            CType(ActiveMdiChild, FrmNewWatchlist).WatchList1.SaveWLLayoutOnFile()
            Dim frm As New frmWLOptions
            frm.Show()
        End If
    End Sub
#End Region

#Region "Setting items"
    Private Sub ResetLayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetLayoutToolStripMenuItem.Click
        RestDefualteLayout()
    End Sub

    ''' <summary>Clears the symbol filter and resets the active watchlist's layout, as the standard items' reset button does.</summary>
    Private Sub ResetWatchlistToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetWatchlistToolStripMenuItem.Click
        ' As with the options item, this only acts on an active watchlist.
        If TypeOf ActiveMdiChild Is FrmNewWatchlist Then
            ' Emptying the box raises ttfilter_TextChanged, which already clears the filter, but
            ' only if the box held text. The direct call below therefore clears filters once or
            ' twice; either way they end up cleared.
            ttfilter.Text = ""
            ClearSymbolsFilter()
            ' The layout reset runs after the filter is cleared.
            CType(ActiveMdiChild, FrmNewWatchlist).WatchList1.RestWatchlistLayout()
        End If
    End Sub

    ''' <summary>Options > Layout: whether the layout is saved on exit (SaveLayoutOption).</summary>
    Private Sub LayoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LayoutToolStripMenuItem.Click
        Dim layoutForm As New SaveLayoutOption
        ' Modal; the main window waits until the layout option dialog closes.
        layoutForm.ShowDialog()
    End Sub

    ' The two console options are kept under the keys LoadDesktopSettings reads.
    Private Sub tlSelectCustomerinConsole_Click(sender As Object, e As EventArgs) Handles tlSelectCustomerinConsole.Click
        ' The item flips its own check mark first; the Master flag and the stored value both copy
        ' the new state.
        tlSelectCustomerinConsole.Checked = Not tlSelectCustomerinConsole.Checked
        Master.SelectLastCustomerinConsole = tlSelectCustomerinConsole.Checked
        ' The app name includes UserType, so each user type keeps its own value. For example,
        ' UserType "broker" stores under "CybenixTraderbroker", section Console, key
        ' SelectLastCus, as "1" or "0".
        SaveSetting("CybenixTrader" & Master.UserType, "Console", "SelectLastCus", If(tlSelectCustomerinConsole.Checked, "1", "0"))
    End Sub

    Private Sub PopUpOrderAfterAcceptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PopUpOrderAfterAcceptToolStripMenuItem.Click
        PopUpOrderAfterAcceptToolStripMenuItem.Checked = Not PopUpOrderAfterAcceptToolStripMenuItem.Checked
        Master.popUpManageorderinConsole = PopUpOrderAfterAcceptToolStripMenuItem.Checked
        ' Stored beside SelectLastCus, under the same per-user-type app name, as "1" or "0".
        SaveSetting("CybenixTrader" & Master.UserType, "Console", "PopUpOrder", If(PopUpOrderAfterAcceptToolStripMenuItem.Checked, "1", "0"))
    End Sub

    ''' <summary>
    ''' Options > Sound Options: a .wav file for each order event that the consoles and the orders
    ''' panes play; Cancel keeps the standard sound ("0"). LoadDesktopSettings reads them back.
    ''' </summary>
    Private Sub SoundOptionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoundOptionsToolStripMenuItem.Click
        ' One file dialog opens for each key, in this fixed order, so the user always answers five
        ' dialogs. Each title joins the menu caption and the key name, and the filter offers only
        ' .wav files.
        For Each key As String In {"NewOrderSound", "CompletedOrderSound", "CanceledOrderSound", "RejectedOrderSound", "ActivatedOrderSound"}
            Dim dlg As New OpenFileDialog With {.Title = SoundOptionsToolStripMenuItem.Text & ": " & key, .Filter = "Sounds (*.wav)|*.wav"}
            ' Sounds are stored under "CybenixTrader" without UserType, so unlike the console
            ' options they are shared by every user type.
            SaveSetting("CybenixTrader", "Sounds", key, If(dlg.ShowDialog() = DialogResult.OK, dlg.FileName, "0"))
        Next
        ' Reloading right away puts the new choices into Master without a restart.
        LoadSoundSettings()
    End Sub

    Private Sub LoadSoundSettings()
        ' A missing key reads back as "0", the same value a cancelled pick stores, so the two
        ' cases behave alike.
        Master.NewOrderSound = GetSetting("CybenixTrader", "Sounds", "NewOrderSound", "0")
        Master.CompletedOrderSound = GetSetting("CybenixTrader", "Sounds", "CompletedOrderSound", "0")
        Master.CanceledOrderSound = GetSetting("CybenixTrader", "Sounds", "CanceledOrderSound", "0")
        Master.RejectedOrderSound = GetSetting("CybenixTrader", "Sounds", "RejectedOrderSound", "0")
        Master.ActivatedOrderSound = GetSetting("CybenixTrader", "Sounds", "ActivatedOrderSound", "0")
    End Sub
#End Region

#Region "Form and toolbar events"
    ''' <summary>
    ''' Closing the main window ends the session as File > Exit does; the layout is saved first,
    ''' unless a logout or restart already did it (restrating). The window's handlers of the shared
    ''' connection (loadSettings) go with it, as the consoles' go on closing: a balances reply still on
    ''' its way would reach the positions pane of a closed window.
    ''' </summary>
    Private Sub frmNewMaster3_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' isClosed is set before GoingOut and before any handler is detached.
        Master.isClosed = True
        If Not restrating Then GoingOut()
        ' If objMasterAPIConnection is Nothing or any removal throws, the rest of this Try,
        ' including ApplicationGoingOut, is skipped and the error is ignored.
        Try
            RemoveHandler Master.objMasterAPIConnection.PortfolioReady, AddressOf UczPositions1.GetPositions
            RemoveHandler Master.objMasterAPIConnection.NameReady, AddressOf catchname
            RemoveHandler Master.objMasterAPIConnection.NewOrders, AddressOf DoExecutions
            ' This call comes only after all three handlers of this form are detached.
            Master.objMasterAPIConnection.ApplicationGoingOut()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' DoWork runs on the background worker's thread, so LoadDesktopSettings runs off the UI
    ''' thread. The constructor turns off CheckForIllegalCrossThreadCalls, so control access from
    ''' there is not stopped by that check.
    ''' </summary>
    Private Sub LoadSettingsBk_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadSettingsBk.DoWork
        LoadDesktopSettings()
    End Sub

    ''' <summary>
    ''' Holds the last number sent to the connection. It starts empty, so leaving an empty box the
    ''' first time sends nothing.
    ''' </summary>
    Private TakenAccountNo As String = ""

    ''' <summary>Leaving the client number box takes the number: the client's name and data are asked for, and the Manage Orders windows that follow the selected user get it.</summary>
    Private Sub TLAccountNo_Validated(sender As Object, e As EventArgs) Handles TLAccountNo.Validated, TLAccountNo.LostFocus
        ' Both Validated and LostFocus can fire for one focus change, and this compare makes the
        ' second a no-op. Under Option Compare Text it also ignores case, so "ab12" after "AB12"
        ' counts as the same number and is not sent again.
        If TLAccountNo.Text = TakenAccountNo Then Exit Sub
        TakenAccountNo = TLAccountNo.Text
        ' The user information request goes out first, then Master is told the active user
        ' changed.
        Master.objMasterAPIConnection.GetUserInfo(TLAccountNo.Text)
        Master.ActiveUserChange(TLAccountNo.Text)
    End Sub

    Private Sub TLAccountNo_Click(sender As Object, e As EventArgs) Handles TLAccountNo.Click
        ' Clicking the box selects its whole text.
        TLAccountNo.SelectAll()
    End Sub

    ''' <summary>The search button picks a client (frmSearch), as the console's search picture does.</summary>
    Private Sub TLSearchUsers_Click(sender As Object, e As EventArgs) Handles TLSearchUsers.Click
        Dim frm As New frmSearch()
        frm.StartPosition = FormStartPosition.CenterScreen
        ' Only an OK result takes the choice; lastselectedUserID is read after the dialog closes.
        If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            TLAccountNo.Text = lastselectedUserID
            ' Calling the handler directly sends the number at once, without waiting for focus to
            ' leave the box. If the chosen number equals TakenAccountNo, nothing is sent.
            TLAccountNo_Validated(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>The toolbar's filter box (typing in a watchlist also fills it, Myfiter): the active watchlist shows only the symbols that start with its text.</summary>
    Private Sub ttfilter_TextChanged(sender As Object, e As EventArgs) Handles ttfilter.TextChanged
        ' The filter is cleared on every change and at most one StartsWith condition is added
        ' back, so conditions never pile up. An empty box, or an active child that is not a
        ' watchlist, leaves the list unfiltered.
        ClearSymbolsFilter()
        If ttfilter.Text <> "" AndAlso TypeOf ActiveMdiChild Is FrmNewWatchlist Then
            ' The first band of the watchlist grid must have a column keyed "Symbol" for this
            ' condition to be added.
            CType(ActiveMdiChild, FrmNewWatchlist).WatchList1.WlGrid.DisplayLayout.Bands(0).ColumnFilters("Symbol").FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.StartsWith, ttfilter.Text)
        End If
    End Sub

    ''' <summary>The toolbar's Popup button pops the active window out of the main window, as a watchlist's own pop-out does.</summary>
    Private Sub TlPopup_Click(sender As Object, e As EventArgs) Handles TlPopup.Click
        ' Clearing MdiParent turns the active child into a top-level window. With no active child,
        ' nothing happens.
        If ActiveMdiChild IsNot Nothing Then ActiveMdiChild.MdiParent = Nothing
    End Sub

    ''' <summary>The user icon beside the chosen client's name (brokers): that client's page, as Investors > Investor Profile opens it.</summary>
    Private Sub Tlhead_Click(sender As Object, e As EventArgs) Handles Tlhead.Click
        ' The userId comes from the box's current text, not from TakenAccountNo, so a number typed
        ' but not yet validated is used as it stands.
        Dim URLpath As String = ServerPath.ToString() & "/brokers/investor_profile.php?userId=" & TLAccountNo.Text & "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        ' The title joins the Investor Profile item's caption and the client name label with one
        ' space between them.
        openWebPage(URLpath, InvestorProfileToolStripMenuItem.Text & " " & TLlblNAme.Text)
    End Sub
#End Region
End Class
End Namespace
