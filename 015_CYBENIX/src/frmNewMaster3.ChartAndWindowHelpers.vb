Option Compare Text
Namespace CYBENIX
Partial Public Class frmNewMaster3
    ''' <summary>
    ''' Brings the View items' check marks in line with the dock panes (and the index ticker),
    ''' after a pane is opened, closed or deactivated.
    ''' </summary>
    Private Sub checkWindows()
        With UltraDockManager1
            MiniWatchlistToolStripMenuItem.Checked = Not .ControlPanes("watchlist").Closed
            NavigatorToolStripMenuItem.Checked = Not .ControlPanes("nav").Closed
            CashToolStrip.Checked = Not .ControlPanes("Balances").Closed
            PosToolStrip.Checked = Not .ControlPanes("Panel2").Closed
            OrderToolStrip.Checked = Not .ControlPanes("orders1").Closed
            ExcuationsToolStrip.Checked = Not .ControlPanes("Excuations").Closed
            MyOrderstOOLsTRIP.Checked = Not .ControlPanes("myorders").Closed
            NetPositionsToolstrip.Checked = Not .ControlPanes("NetPos").Closed
            MessagesToosStrip.Checked = Not .ControlPanes("MSG").Closed
            ConditionalOrdersToolStrip.Checked = Not .ControlPanes("Triggers").Closed
            AlertsToolStrip.Checked = Not .ControlPanes("alert").Closed
        End With
        ToolStripMenuItem48.Checked = IndexHolder1.Visible
    End Sub

    ''' <summary>
    ''' Opens the chart of one symbol in its own frmHostChart window, the way loadSettings opens a
    ''' saved chart (without the saved size, colour and layout).
    ''' </summary>
    Public Sub CallChart(ByVal TickerID As String, ByVal SymbolName As String)
        Try
            Dim Pip As Integer = Master.SymbolVsPersicesion.Item(SymbolName)
            Dim dowacNO As String
            If Master.UserType = "broker" Then
                dowacNO = TLAccountNo.Text
            Else
                dowacNO = Master.tmpUserID
            End If
            Dim IsRALMETEC As Boolean = Master.objfrmConnectionManager.IsSymbolRALMETEC(TickerID)
            Dim frm = New Charting.frmMainChartWpf(Master.Lang, Master.TidVsMKT(TickerID), SymbolName, TickerID, Master.DiffTime, Master.SetFolder, Master.ServerPath, NORVARELExtream.PHPSK, SortOrder.Ascending, Pip, Master.UserType, Master.IndGrid, ServerTime, dowacNO, Master.showorderinchart, Master.isLogedToCybenix, IsRALMETEC)
            Dim Chartholder As New frmHostChart
            Chartholder.SetData(Master.Lang, Master.ServerPath, NORVARELExtream.PHPSK, Master.UserType, Master.SetFolder, Master.DiffTime, Master.mappedUserId, Master.MyTickers.ToList, Master.MyMarkets)
            Chartholder.StartPosition = FormStartPosition.CenterScreen
            frm.MdiParent = Chartholder
            addDefHandlersTochart(frm)
            RemoveHandler frm.ReplaceMeOrJustAdd, AddressOf KillChildFormByHandler
            AddHandler frm.ReplaceMeOrJustAdd, AddressOf Chartholder.KillChildFormByHandler
            frm.IDEActive = True
            frm.showordersG = Master.showorderinchart
            Chartholder.Show()
            Application.DoEvents()
            frm.Show()
            If Master.Lang = 0 Then
                frm.Text = SymbolName & "@" & Master.TidVsMKT(TickerID) & " (chart)"
            Else
                frm.Text = SymbolName & "@" & Master.TidVsMKT(TickerID) & " - رسم بياني -"
            End If
            Chartholder.Text = frm.Text
            Chartholder.frmHostChart_MdiChildActivate(Nothing, Nothing)
        Catch ex As Exception
            Master.Logger("CallChart", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when an MDI child is activated (and is rerun by hand after a chart's period or a
    ''' watchlist's columns change): the Templates menu marks the active watchlist's template.
    ''' </summary>
    Public Sub frmNewMaster_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MdiChildActivate
        Try
            If TypeOf ActiveMdiChild Is FrmNewWatchlist Then
                Dim wl As FrmNewWatchlist = CType(ActiveMdiChild, FrmNewWatchlist)
                changeTemplateNameHandler(If(wl.WatchList1.AppliedTemplate = "0", Master.WLUserTemplate, wl.WatchList1.AppliedTemplate))
            End If
        Catch ex As Exception
            Master.Logger("frmNewMaster_MdiChildActivate", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>Redraws the tab of a watchlist window whose icon changed (the connection state).</summary>
    Public Sub RefreshTabFormIcon(ByVal f As Form)
        If UltraTabbedMdiManager1.TabFromForm(f) IsNot Nothing Then Me.Invalidate(True)
    End Sub

    ''' <summary>Opens a symbol's message board (frmCompanyProfile), as the watchlist's company-profile item does.</summary>
    Public Sub SymbolDiscussion(ByVal TickerID As String, ByVal Symbol As String)
        Dim f As New frmCompanyProfile
        f.Sym = Symbol
        f.Tid = TickerID
        f.Show()
        Try
            f.MKT = Master.TidVsMKT(CInt(TickerID))
            f.Text &= " " & f.Sym & "@" & f.MKT
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Moves and sizes an outside window (the browser process Master starts) by its handle.</summary>
    Public Sub ResizeAndMoveChromeWindow(ByVal hWnd As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal repaint As Boolean)
        MoveWindow(hWnd, x, y, width, height, repaint)
    End Sub

    ''' <summary>A chart asks to buy its symbol: the same console as the watchlist's Buy.</summary>
    Public Sub ChartWantToBuy(ByVal TickerID As String, ByVal SymbolName As String)
        WatchList1_BuyEvent(SymbolName, TickerID)
    End Sub

    ''' <summary>A chart asks to sell its symbol: the same console as the watchlist's Sell.</summary>
    Public Sub ChartWantToSell(ByVal TickerID As String, ByVal SymbolName As String)
        WatchList1_SellEvent(SymbolName, TickerID)
    End Sub

    ''' <summary>Takes every filter off the active watchlist's grid.</summary>
    Public Sub ClearSymbolsFilter()
        Try
            If TypeOf ActiveMdiChild Is FrmNewWatchlist Then
                CType(ActiveMdiChild, FrmNewWatchlist).WatchList1.WlGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>File > Change password (the broker's item, also reached from the password-expiry alert): the change-password page.</summary>
    Private Sub ChangePwdToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangePwdToolStripMenuItem.Click
        ChangePasswordToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>Hooks a chart window's events to this window, as frmHostChart does for the charts it opens.</summary>
    Private Sub addDefHandlersTochart(ByVal frm As Charting.frmMainChartWpf)
        AddHandler frm.ReplaceMeOrJustAdd, AddressOf KillChildFormByHandler
        AddHandler frm.showloader, AddressOf showanmi
        AddHandler frm.HideLoader, AddressOf hideAnmi
        AddHandler frm.frmNewMaster_MdiChildActivate, AddressOf frmNewMaster_MdiChildActivate
        AddHandler frm.DrawChartIcons, AddressOf DrawChartIcons
    End Sub

    ''' <summary>With trading disabled: the Trade menu and the docked watchlist's trade items are hidden.</summary>
    Private Sub DisableExtraSettings()
        TradeToolStripMenuItem.Visible = False
        WatchList1.DisableExtraSettings()
    End Sub

    ''' <summary>Shows the new-version notice on the toolbar's bell; a click on it starts the upgrader (Master.Start_Upgrade).</summary>
    Private Sub ShowUpdateNotification(ByVal Msg As String, ByVal Url As String)
        If InvokeRequired Then
            BeginInvoke(New Action(Of String, String)(AddressOf ShowUpdateNotification), Msg, Url)
        Else
            TLNewUpgrade.Text = Msg
            TLNewUpgrade.Tag = Url
            TLNewUpgrade.Visible = True
        End If
    End Sub

    Private Sub TLNewUpgrade_MouseUp(sender As Object, e As MouseEventArgs) Handles TLNewUpgrade.MouseUp
        If TLNewUpgrade.Tag IsNot Nothing Then Master.Start_Upgrade()
    End Sub

    ''' <summary>Fits the main window to the working area of the monitor it is on (after a default layout is loaded).</summary>
    Private Sub FixSizeForMonitor2()
        WindowState = FormWindowState.Normal
        Bounds = Screen.FromControl(Me).WorkingArea
    End Sub

    ''' <summary>The toolbar's Add button: the symbol chosen in the lookup box joins the user's web watchlist.</summary>
    Private Sub TLAddToCustomWL_Click(sender As Object, e As EventArgs)
        MyWebSymbols += "," & ToolStripUltraCombo.Symbol
        GetSKPage(ServerPath & "/api/MarketWatchActionAPI.php?mode=1&showstatus=2&tickerId=" & ToolStripUltraCombo.TickerId, False, "", 0, "", "", "", 10000, False, False)
    End Sub

    ''' <summary>
    ''' Shows the chosen client's name, balance and sub-accounts (TLAccs) on the toolbar (an empty record
    ''' clears them); the client becomes the mapped user, whose executions the executions pane shows.
    ''' MasterAPIConnection raises NameReady off the UI thread.
    ''' </summary>
    Private Sub catchname(ByVal username As MasterAPIConnection.userData)
        If InvokeRequired Then
            If IsHandleCreated Then BeginInvoke(New Action(Of MasterAPIConnection.userData)(AddressOf catchname), username)
            Exit Sub
        End If
        Master.mappedUserId = username.UserId
        TlAccountName.Text = username.Username
        TLlblNAme.Text = username.Username
        TlAccValue.Text = username.Balnce
        TLAccs.DropDownItems.Clear()
        For Each s As String In If(username.subUsers, "").Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            If s.Split(","c).Length > 1 Then TLAccs.DropDownItems.Add(s.Split(","c)(1)) ' "id,name"
        Next
        DoExecutions()
    End Sub

    Private ExecutionsTotals As New UCZ_ExecutionsTotals

    ''' <summary>
    ''' The executions pane: its grid keeps the mapped client's executed orders (Igroup.DoFilterCompleted), and
    ''' its totals and daily totals (DsTotals) are those of the symbol of the grid's active row, else of its
    ''' first shown one, filled by UCZ_ExecutionsTotals.DoCalcs as the market-making window fills its own.
    ''' Runs when the client is named, when the orders change (NewOrders, off the UI thread) and when the pane
    ''' is first shown (the grid filters once it has a handle).
    ''' </summary>
    Private Sub DoExecutions() Handles IgroupComp.HandleCreated
        If InvokeRequired Then
            If IsHandleCreated Then BeginInvoke(New Action(AddressOf DoExecutions))
            Exit Sub
        End If
        IgroupComp.DoFilterCompleted()
        Dim r As Infragistics.Win.UltraWinGrid.UltraGridRow = If(IgroupComp.iGridgrouped.ActiveRow, IgroupComp.iGridgrouped.Rows.FirstOrDefault(Function(x) Not x.IsFilteredOut))
        If r Is Nothing Then Exit Sub
        If r.ParentRow IsNot Nothing Then r = r.ParentRow
        ExecutionsTotals.DsTotals = DsTotals
        ExecutionsTotals.DoCalcs(Master.mappedUserId, r.Cells("Symbol").Value.ToString, r.Cells("Mkt").Value.ToString)
    End Sub

    ''' <summary>Back in tabbed view: the tab group keeps its room after the tabs (as the new-chart tab button sets it).</summary>
    Private Sub FixTab()
        UltraTabbedMdiManager1.TabGroupSettings.SpaceAfterTabs = 90
    End Sub
End Class
End Namespace
