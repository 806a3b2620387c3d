Imports Xunit

Public Class WatchlistTests
    ' Job: the web watchlist, loaded from the server, asks the price stream for every one of its
    ' tickers (WatchList2.addHandlers -> addMarkets -> the "My Web Watchlist" socket's symbol list).
    <Fact>
    Public Sub WebWatchlistStreamsEveryTicker()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "WebWatchlistStreamsEveryTickerBody")
    End Sub

    Private Shared Sub WebWatchlistStreamsEveryTickerBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim conn As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.FrmConnectionManager"))
            ClientSession.Master.GetField("objfrmConnectionManager", ClientSession.Flags).SetValue(Nothing, conn)

            Dim wl As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.WatchList2"))
            wl.MarketName = "My Web Watchlist"
            wl.MKTName = "My Web Watchlist" ' as LoadWL sets them
            wl.isWebWatchlist = True
            wl.GetType().GetMethod("PopulateWatchlistDataSet", ClientSession.Flags).Invoke(wl, Nothing)
            Dim until As DateTime = Now.AddSeconds(20)
            While wl.WlGrid.Rows.Count < 4 AndAlso Now < until
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            wl.addHandlers()

            Dim symbols As String = CStr(conn.getflysym()).ToUpper
            For Each s In {"EMAAR@DFM", "DIB@DFM", "FAB@ADX", "AAPL@NASDAQ"}
                Assert.Contains(s, symbols)
            Next
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: a market list's right click > Add To My Watchlist sends the server the clicked row's ticker (WlGrid_MouseClick ->
    ' AddToMyWatchlist_Click -> AddSymbols -> the main window's AddToWatchList), here Aramex, whose symbol is not its alias.
    <Fact>
    Public Sub AddToMyWatchlistAddsTheRowsTicker()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "AddToMyWatchlistAddsTheRowsTickerBody")
    End Sub

    Private Shared Sub AddToMyWatchlistAddsTheRowsTickerBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim frm As Object = ClientSession.Master.GetField("frm", ClientSession.Flags).GetValue(Nothing)
        Dim host As New Windows.Forms.Form With {.Size = New Drawing.Size(1200, 500)}
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            ClientSession.Master.GetField("objfrmConnectionManager", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.FrmConnectionManager")))
            Dim main As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, main)
            ClientSession.Member(main, "WatchList1").MarketName = "My Web Watchlist" ' the docked list, as the main window's load names it

            Dim wl = ShowDfmWatchlist(host)
            ClientSession.Pump(2)
            Dim grid As Windows.Forms.DataGridView = wl.WlGrid
            Dim row = grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).First(Function(r) CStr(r.Cells(17).Value) = "104")
            Dim place = grid.GetRowDisplayRectangle(row.Index, False)
            wl.GetType().GetMethod("WlGrid_MouseClick", ClientSession.Flags).Invoke(wl, New Object() {grid, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Right, 1, place.Width \ 2, place.Y + 5, 0)})
            CType(ClientSession.Member(wl, "MenStrp"), Windows.Forms.ContextMenuStrip).Close()
            wl.GetType().GetMethod("AddToMyWatchlist_Click", ClientSession.Flags).Invoke(wl, New Object() {Nothing, EventArgs.Empty})

            Dim webList As String = CStr(ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/MarketActiveTickerInformationAPI.php?marketId=0&type=xml", False, "", 0, "", "", "", 10000, False, False}))
            Assert.Contains("<tickerId>104</tickerId>", webList)
        Finally
            host.Dispose()
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, frm)
            server.Kill()
        End Try
    End Sub

    ' Job: the web watchlist's Add button (CmdAdd_Click) sends the server the ticker picked in its box, here DU, also
    ' while no watchlist window is the active one.
    <Fact>
    Public Sub WebListAddButtonAddsTheTickerWithNoWatchlistWindowActive()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "WebListAddButtonAddsTheTickerWithNoWatchlistWindowActiveBody")
    End Sub

    Private Shared Sub WebListAddButtonAddsTheTickerWithNoWatchlistWindowActiveBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim frm As Object = ClientSession.Master.GetField("frm", ClientSession.Flags).GetValue(Nothing)
        Dim symbols As Object = ClientSession.Master.GetField("MyWebSymbols", ClientSession.Flags).GetValue(Nothing)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            ClientSession.Master.GetField("objfrmConnectionManager", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.FrmConnectionManager")))
            Dim main As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, main)
            ClientSession.Master.GetField("MyWebSymbols", ClientSession.Flags).SetValue(Nothing, "EMAAR,DIB,FAB,AAPL")   ' the seed's web list
            Dim wl As Object = ClientSession.Member(main, "WatchList1")
            wl.MarketName = "My Web Watchlist" ' the docked list, as the main window's load names it

            Dim tickers As Windows.Forms.ComboBox = ClientSession.Member(wl, "CboTickers")   ' as the market box fills it (WatchList2.CboMkts_DropDownClosed)
            tickers.Items.Add("DU")
            tickers.SelectedItem = "DU"
            wl.GetType().GetMethod("CmdAdd_Click", ClientSession.Flags).Invoke(wl, New Object() {Nothing, EventArgs.Empty})

            Dim webList As String = CStr(ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/MarketActiveTickerInformationAPI.php?marketId=0&type=xml", False, "", 0, "", "", "", 10000, False, False}))
            Assert.Contains("<tickerId>103</tickerId>", webList)
        Finally
            ClientSession.Master.GetField("MyWebSymbols", ClientSession.Flags).SetValue(Nothing, symbols)
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, frm)
            server.Kill()
        End Try
    End Sub

    ' Job: a custom watchlist made in Manage (frmCustomeWatchlist) shows at once under the
    ' Watchlists menu's custom lists (Master.ADDWL -> the main window).
    <Fact>
    Public Sub NewCustomListReachesTheMenu()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "NewCustomListReachesTheMenuBody")
    End Sub

    Private Shared Sub NewCustomListReachesTheMenuBody()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "wltest" & Guid.NewGuid.ToString("N")) & IO.Path.DirectorySeparatorChar
        ClientSession.Master.GetField("SetFolder", ClientSession.Flags).SetValue(Nothing, folder)
        ' Main windows of earlier tests in this domain stay subscribed; the program has one.
        ClientSession.Master.GetField("AddNewCuWLEvent", ClientSession.Flags).SetValue(Nothing, Nothing)
        Dim main As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
        main.GetType().GetMethod("frmNewMaster3_LoadCustomLists", ClientSession.Flags).Invoke(main, New Object() {Nothing, EventArgs.Empty})

        Assert.True(CBool(ClientSession.App.GetType("CYBENIX.frmCustomeWatchlist").GetMethod("CreateList").Invoke(Nothing, New Object() {"Gulf"})))
        Dim items = CType(main.GetType().GetProperty("MyWaToolStripMenuItem", ClientSession.Flags).GetValue(main), Windows.Forms.ToolStripMenuItem).DropDownItems
        Assert.Contains("Gulf", items.Cast(Of Windows.Forms.ToolStripItem).Select(Function(i) i.Text))
    End Sub

    ' Job: the custom-list form's Add (frmCustomeWatchlist) asks the server for a ticker that no list of the session has
    ' loaded, as Edit My Watchlist does, and adds it to the list.
    <Fact>
    Public Sub CustomListAddsATickerNoListLoaded()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "CustomListAddsATickerNoListLoadedBody")
    End Sub

    Private Shared Sub CustomListAddsATickerNoListLoadedBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim form As Windows.Forms.Form = Nothing
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            ' A sign-in that loaded no DFM list: DU (103) is not among the tickers (earlier tests in this domain may have loaded it).
            Dim tickers As Object = ClientSession.Master.GetField("MyTickers", ClientSession.Flags).GetValue(Nothing)
            For Each t In CType(tickers, IEnumerable).Cast(Of Object).Where(Function(x) x.TickerID = 103).ToArray
                tickers.Remove(t)
            Next
            ClientSession.Master.GetField("SetFolder", ClientSession.Flags).SetValue(Nothing, IO.Path.Combine(IO.Path.GetTempPath(), "wltest" & Guid.NewGuid.ToString("N")) & IO.Path.DirectorySeparatorChar)
            Dim formType As Type = ClientSession.App.GetType("CYBENIX.frmCustomeWatchlist")
            formType.GetMethod("CreateList").Invoke(Nothing, New Object() {"Telecom"})
            form = Activator.CreateInstance(formType)
            form.Show()
            ClientSession.Member(form, "txtSymbol").Text = "DU"
            Dim rows = CType(ClientSession.Member(form, "grdSymbols"), Windows.Forms.DataGridView).Rows
            ClientSession.AnsweringYes(Sub() CType(ClientSession.Member(form, "cmdAdd"), Windows.Forms.Button).PerformClick(), Function() rows.Count > 0)
            Assert.Equal({"DU"}, rows.Cast(Of Windows.Forms.DataGridViewRow).Select(Function(r) CStr(r.Cells("SymbolAlias").Value)))
        Finally
            If form IsNot Nothing Then form.Dispose()
            server.Kill()
        End Try
    End Sub
    ' Job: a market list's row menu > Reset Watchlist Layout, its type dialog answered OK (Regular), copies the shipped
    ' default layout (WLSettings2\DEFWL2.SET) over the list's own and lays the list out again: a column that the column
    ' chooser showed is hidden again and the first columns show.
    <Fact>
    Public Sub ResetWatchlistLayoutBringsTheFirstColumnsBack()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "ResetWatchlistLayoutBringsTheFirstColumnsBackBody")
    End Sub

    Private Shared Sub ResetWatchlistLayoutBringsTheFirstColumnsBackBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim frm As Object = ClientSession.Master.GetField("frm", ClientSession.Flags).GetValue(Nothing)
        Dim host As New Windows.Forms.Form With {.Size = New Drawing.Size(1200, 500)}
        Dim answer As New Windows.Forms.Timer With {.Interval = 100} ' the type dialog's OK
        AddHandler answer.Tick, Sub()
                                    For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Where(Function(x) x.Modal).ToArray
                                        CType(f.AcceptButton, Windows.Forms.Button).PerformClick()
                                    Next
                                End Sub
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            ClientSession.Master.GetField("objfrmConnectionManager", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.FrmConnectionManager")))
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3")))
            ' A data folder holding the layouts that ship beside the program, as the first sign-in copies them.
            Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "wltest" & Guid.NewGuid.ToString("N")) & IO.Path.DirectorySeparatorChar
            My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(WatchlistTests).Assembly.Location), "WLSettings2"), folder & "WLSettings2")
            ClientSession.Master.GetField("SetFolder", ClientSession.Flags).SetValue(Nothing, folder)
            Dim wl As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.WatchList2"))
            wl.MarketName = "DFM"
            wl.MKTName = "DFM"
            wl.WatchlistDocked = False
            wl.Dock = Windows.Forms.DockStyle.Fill
            host.Controls.Add(wl)
            host.Show()
            wl.GetType().GetMethod("PopulateWatchlistDataSet", ClientSession.Flags).Invoke(wl, Nothing)
            ClientSession.Pump(2)
            Dim shown = Function() CType(wl.WlGrid.DisplayLayout.Bands(0).Columns, IEnumerable).Cast(Of Object).Where(Function(c) Not c.Hidden).Select(Function(c) CStr(c.Key)).ToArray
            Dim first = shown()
            wl.WlGrid.DisplayLayout.Bands(0).Columns("Description").Hidden = False ' as the column chooser shows it

            answer.Start()
            wl.GetType().GetMethod("ResetWatchlistLayoutToolStripMenuItem_Click", ClientSession.Flags).Invoke(wl, New Object() {Nothing, EventArgs.Empty})
            Assert.Equal(first, shown())
        Finally
            answer.Stop()
            host.Dispose()
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, frm)
            server.Kill()
        End Try
    End Sub

    ' Job: with the work station console type saved (Console State "2" checks tlWorkStation), a watchlist row's Buy
    ' (the main window's WatchList1_BuyEvent) opens the work station console (frmConsol5) on the row's ticker.
    <Fact>
    Public Sub BuyOpensTheWorkStationConsole()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "BuyOpensTheWorkStationConsoleBody")
    End Sub

    Private Shared Sub BuyOpensTheWorkStationConsoleBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim frm As Object = ClientSession.Master.GetField("frm", ClientSession.Flags).GetValue(Nothing)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim main As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, main)
            ClientSession.Member(main, "tlWorkStation").Checked = True
            main.WatchList1_BuyEvent("EMAAR", "101")
            ClientSession.Pump(3)
            Dim console = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Single(Function(f) f.GetType().Name = "frmConsol5")
            Assert.Equal("EMAAR", ClientSession.Member(ClientSession.Member(console, "cbSymbols"), "UltraTextEditor1").Text)
            console.Close()
        Finally
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, frm)
            server.Kill()
        End Try
    End Sub

    ' Job: a market list's rows show their security type's name from the server's list (the sign-in's SecurityTypesAPI
    ' -> DtSecurity_Types, read by WatchList2.ProcessWatchlistData).
    <Fact>
    Public Sub WatchlistRowShowsItsSecurityTypesName()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "WatchlistRowShowsItsSecurityTypesNameBody")
    End Sub

    Private Shared Sub WatchlistRowShowsItsSecurityTypesNameBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim host As New Windows.Forms.Form With {.Size = New Drawing.Size(1200, 500)} ' left open: the list's Disposed wants a main window
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim wl = ShowDfmWatchlist(host)
            Dim grid As Windows.Forms.DataGridView = wl.WlGrid
            Dim until As DateTime = Now.AddSeconds(20)
            While grid.Rows.Count < 5 AndAlso Now < until
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Dim types = grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).ToDictionary(Function(r) CStr(r.Cells("TickerID").Value), Function(r) CStr(r.Cells("SecurityType").Value))
            Assert.Equal("Equity", types("101")) ' EMAAR
            Assert.Equal("Index", types("105")) ' DFMGI
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: a market list narrower than its shown columns scrolls sideways: Page Down pressed on its horizontal scroll bar
    ' brings the Last column into view, and the list stays scrolled there.
    <Fact>
    Public Sub NarrowWatchlistScrollsSidewaysToLast()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "NarrowWatchlistScrollsSidewaysToLastBody")
    End Sub

    Private Shared Sub NarrowWatchlistScrollsSidewaysToLastBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim host As New Windows.Forms.Form With {.Size = New Drawing.Size(500, 300)} ' left open: the list's Disposed wants a main window
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim wl = ShowDfmWatchlist(host)
            ClientSession.Pump(2)
            Dim grid As Windows.Forms.DataGridView = wl.WlGrid
            Dim last = grid.Columns("Last")
            Dim bar As Windows.Forms.ScrollBar = ClientSession.Member(grid, "HorizontalScrollBar")
            Dim keyDown = GetType(Windows.Forms.Control).GetMethod("OnKeyDown", ClientSession.Flags)
            For i = 1 To 2 ' the user's Page Down on the focused scroll bar, twice: Last starts about two widths to the right
                keyDown.Invoke(bar, New Object() {New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.PageDown)})
                ClientSession.Pump(0.5)
            Next
            Assert.True(last.Displayed)
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: with two lists open as MDI children and the focus taken by another window (a desktop alert shown
    ' after them), a click into the front list's grid gives it the keys, so Ctrl+Tab (the child's ProcessCmdKey) brings the other list forward.
    <Fact>
    Public Sub ClickIntoFrontListLetsCtrlTabSwitchLists()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "ClickIntoFrontListLetsCtrlTabSwitchListsBody")
    End Sub

    Private Shared Sub ClickIntoFrontListLetsCtrlTabSwitchListsBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim main As New Windows.Forms.Form With {.IsMdiContainer = True, .Size = New Drawing.Size(900, 500)} ' left open, as the lists' Disposed wants
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            main.Show()
            Dim lists = {"ADX", "DFM"}.Select(Function(m) ShowDfmWatchlist(New Windows.Forms.Form With {.MdiParent = main, .Text = m})).ToArray
            ClientSession.Pump(2)
            Dim other As New Windows.Forms.Form With {.Size = New Drawing.Size(200, 100)}
            other.Show() ' as an alert window: Mono gives a shown window the focus
            ClientSession.Pump(0.5)
            Dim grid As Windows.Forms.DataGridView = lists(1).WlGrid
            Dim wndProc = GetType(Windows.Forms.Control).GetMethod("WndProc", ClientSession.Flags)
            For Each msg In {&H201, &H202} ' a left press and release into the grid's first row
                wndProc.Invoke(grid, New Object() {Windows.Forms.Message.Create(grid.Handle, msg, New IntPtr(If(msg = &H201, 1, 0)), New IntPtr((grid.ColumnHeadersHeight + 5) << 16 Or 20))})
            Next
            ClientSession.Pump(0.5)
            Assert.True(grid.Focused)
            GetType(Windows.Forms.Control).GetMethod("ProcessCmdKey", ClientSession.Flags).Invoke(grid, New Object() {Windows.Forms.Message.Create(grid.Handle, &H100, New IntPtr(9), IntPtr.Zero), Windows.Forms.Keys.Control Or Windows.Forms.Keys.Tab})
            Assert.Equal("ADX", main.ActiveMdiChild.Text)
            other.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: a click on a market list's Low header sorts its rows by the column's comparer that the list sets
    ' (WatchList2.implementOurSort: NORVARELCompare, by number), not by text.
    <Fact>
    Public Sub LowHeaderClickSortsByNumber()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "LowHeaderClickSortsByNumberBody")
    End Sub

    Private Shared Sub LowHeaderClickSortsByNumberBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim host As New Windows.Forms.Form With {.Size = New Drawing.Size(1200, 500)} ' left open: the list's Disposed wants a main window
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim wl = ShowDfmWatchlist(host)
            Dim grid As Windows.Forms.DataGridView = wl.WlGrid
            Dim until As DateTime = Now.AddSeconds(20)
            While grid.Rows.Count < 5 AndAlso Now < until
                Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Dim lows = {"13.4", "5.55", "8.75", "9330", "2.48"} ' as the price stream gives them (ADX's lows of the issue)
            For i = 0 To 4
                ClientSession.Member(wl, "WatchlistBindingSource")(i).Low = lows(i)
            Next
            Dim low = grid.Columns("Low")
            GetType(Windows.Forms.DataGridView).GetMethod("OnColumnHeaderMouseClick", ClientSession.Flags).Invoke(grid, New Object() {New Windows.Forms.DataGridViewCellMouseEventArgs(low.Index, -1, 5, 5, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 5, 5, 0))})
            ClientSession.Pump(0.5)
            Assert.Equal({"2.48", "5.55", "8.75", "13.4", "9330"}, grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).Select(Function(r) CStr(r.Cells(low.Index).Value)))
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: a market list opened from the menu (WatchList2.LoadWL of a market) lays its rows out as its saved
    ' layout (WLSettings2\DFMWL2.SET, DFMWLAR2.SET in Arabic, as SaveWlSettings wrote it at the last exit) says: a
    ' Symbol Alias column widened and saved comes back at that width when the list opens again.
    <Fact>
    Public Sub MarketListOpensWithItsSavedWidth()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "MarketListOpensWithItsSavedWidthBody")
    End Sub

    Private Shared Sub MarketListOpensWithItsSavedWidthBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim frm As Object = ClientSession.Master.GetField("frm", ClientSession.Flags).GetValue(Nothing)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            ClientSession.Master.GetField("objfrmConnectionManager", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.FrmConnectionManager")))
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3")))
            ' A data folder holding the layouts that ship beside the program, as the first sign-in copies them.
            Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "wltest" & Guid.NewGuid.ToString("N")) & IO.Path.DirectorySeparatorChar
            My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(WatchlistTests).Assembly.Location), "WLSettings2"), folder & "WLSettings2")
            ClientSession.Master.GetField("SetFolder", ClientSession.Flags).SetValue(Nothing, folder)
            Dim open = Function() ' the DFM list as the Watchlists menu opens it, in a window of its own (left open: its Disposed wants a main window)
                           Dim host As New Windows.Forms.Form With {.Size = New Drawing.Size(1200, 500)}
                           Dim wl As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.WatchList2"))
                           wl.Dock = Windows.Forms.DockStyle.Fill
                           host.Controls.Add(wl)
                           host.Show()
                           wl.IsMarket = True
                           wl.MarketName = "DFM"
                           wl.WatchlistDocked = False
                           wl.LoadWL(False)
                           ClientSession.Pump(2)
                           Return wl
                       End Function
            Dim first = open()
            Dim symbolAlias = first.WlGrid.DisplayLayout.Bands(0).Columns("SymbolAlias")
            symbolAlias.Width = symbolAlias.Width + 80 ' as a drag of its header's edge widens it
            ClientSession.Pump(0.5)
            first.SaveWlSettings() ' as File > Exit saves every open list
            Dim file As String = If(CInt(ClientSession.Master.GetField("Lang", ClientSession.Flags).GetValue(Nothing)) = 1, "DFMWLAR2.SET", "DFMWL2.SET")
            Dim saved As Integer = CInt(XElement.Load(folder & "WLSettings2\" & file).Descendants("Column").Single(Function(c) CStr(c.Attribute("Key")) = "SymbolAlias").Attribute("Width"))

            Dim again = open()
            Assert.Equal(saved, CInt(again.WlGrid.DisplayLayout.Bands(0).Columns("SymbolAlias").Width))
        Finally
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, frm)
            server.Kill()
        End Try
    End Sub

    ' Job: a market list reopened at sign-in (its layout loaded before its window shows) puts its columns in the
    ' order of its layout (WLSettings2\DEFWL2.SET, DEFWLAR2.SET in Arabic): Open stays between Bid and Bid Volume.
    <Fact>
    Public Sub ReopenedMarketListKeepsItsLayoutsColumnOrder()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "ReopenedMarketListKeepsItsLayoutsColumnOrderBody")
    End Sub

    Private Shared Sub ReopenedMarketListKeepsItsLayoutsColumnOrderBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim frm As Object = ClientSession.Master.GetField("frm", ClientSession.Flags).GetValue(Nothing)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            ClientSession.Master.GetField("objfrmConnectionManager", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.FrmConnectionManager")))
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3")))
            Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "wltest" & Guid.NewGuid.ToString("N")) & IO.Path.DirectorySeparatorChar
            My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(WatchlistTests).Assembly.Location), "WLSettings2"), folder & "WLSettings2")
            ClientSession.Master.GetField("SetFolder", ClientSession.Flags).SetValue(Nothing, folder)
            ' The DFM list loaded in its window before the window shows, as the lists open at the last exit come back (left open: its Disposed wants a main window).
            Dim host As New Windows.Forms.Form With {.Size = New Drawing.Size(1200, 500)}
            Dim wl As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.WatchList2"))
            wl.Dock = Windows.Forms.DockStyle.Fill
            host.Controls.Add(wl)
            wl.IsMarket = True
            wl.MarketName = "DFM"
            wl.WatchlistDocked = False
            wl.LoadWL(False)
            ClientSession.Pump(2)
            host.Show()
            ClientSession.Pump(1)
            Dim grid As Windows.Forms.DataGridView = wl.WlGrid
            Dim at = Function(key As String) grid.Columns(key).DisplayIndex
            Assert.True(at("Bid") < at("Open") AndAlso at("Open") < at("BidVolume"), String.Join(",", grid.Columns.Cast(Of Windows.Forms.DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Name)))
        Finally
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, frm)
            server.Kill()
        End Try
    End Sub

    ' Job: a market list opened from the menu (WatchList2.LoadWL of a market) offers its visible columns in
    ' the options panel's Manage Columns (CboHide), and its Hide button (CmdOkHide) hides the one picked there.
    <Fact>
    Public Sub MarketListOffersItsColumnsToHide()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "MarketListOffersItsColumnsToHideBody")
    End Sub

    Private Shared Sub MarketListOffersItsColumnsToHideBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim frm As Object = ClientSession.Master.GetField("frm", ClientSession.Flags).GetValue(Nothing)
        Dim directory As String = Environment.CurrentDirectory
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            ClientSession.Master.GetField("objfrmConnectionManager", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.FrmConnectionManager")))
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3")))
            ' A data folder holding the layouts that ship beside the program, and the working folder of the column settings.
            Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "wltest" & Guid.NewGuid.ToString("N")) & IO.Path.DirectorySeparatorChar
            My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(WatchlistTests).Assembly.Location), "WLSettings2"), folder & "WLSettings2")
            ClientSession.Master.GetField("SetFolder", ClientSession.Flags).SetValue(Nothing, folder)
            Environment.CurrentDirectory = folder
            ' The DFM list as the Watchlists menu opens it, in a window of its own (left open: its Disposed wants a main window).
            Dim host As New Windows.Forms.Form With {.Size = New Drawing.Size(1200, 500)}
            Dim wl As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.WatchList2"))
            wl.Dock = Windows.Forms.DockStyle.Fill
            host.Controls.Add(wl)
            host.Show()
            wl.IsMarket = True
            wl.MarketName = "DFM"
            wl.WatchlistDocked = False
            wl.WlLang = 1 ' as the menu's FrmNewWatchlist sets it
            wl.LoadWL(False)
            ClientSession.Pump(2)

            Dim hide As Windows.Forms.ComboBox = wl.CboHide
            Assert.Contains("Low", hide.Items.Cast(Of Object).Select(Function(i) CStr(i)))
            hide.Text = "Low"
            wl.CmdOkHide_Click(Nothing, EventArgs.Empty)
            Assert.True(CBool(wl.WlGrid.DisplayLayout.Bands(0).Columns("Low").Hidden))
        Finally
            Environment.CurrentDirectory = directory
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, frm)
            server.Kill()
        End Try
    End Sub

    ' Job: with trading disabled (the trade options' TradeDisabled), a market list's right click (WatchList2.WlGrid_MouseClick)
    ' offers no Buy or Sell.
    <Fact>
    Public Sub RightClickOffersNoTradeWhileTradingIsDisabled()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "RightClickOffersNoTradeWhileTradingIsDisabledBody")
    End Sub

    Private Shared Sub RightClickOffersNoTradeWhileTradingIsDisabledBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim host As New Windows.Forms.Form With {.Size = New Drawing.Size(1200, 500)} ' left open: the list's Disposed wants a main window
        Dim disabled = ClientSession.Master.GetField("IsTradingDisabled", ClientSession.Flags)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            disabled.SetValue(Nothing, True)
            Dim wl = ShowDfmWatchlist(host)
            ClientSession.Pump(2)
            Dim grid As Windows.Forms.DataGridView = wl.WlGrid
            Dim place = grid.GetRowDisplayRectangle(0, False)
            wl.GetType().GetMethod("WlGrid_MouseClick", ClientSession.Flags).Invoke(wl, New Object() {grid, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Right, 1, place.Width \ 2, place.Y + 5, 0)})
            Dim menu = CType(ClientSession.Member(wl, "MenStrp"), Windows.Forms.ContextMenuStrip)
            Assert.True(menu.Visible, "no menu")
            Assert.False(CType(ClientSession.Member(wl, "BuyOpt"), Windows.Forms.ToolStripItem).Visible, "Buy is offered")
            Assert.False(CType(ClientSession.Member(wl, "SellOpt"), Windows.Forms.ToolStripItem).Visible, "Sell is offered")
            menu.Close()
        Finally
            disabled.SetValue(Nothing, False)
            server.Kill()
        End Try
    End Sub

    ' Job: a press on a row of the console's line watchlist (LineWatchlist.WlGrid_MouseDown) makes that row the current
    ' ticker, whatever row was selected before: its symbol, its ask from the Ask column and its bid from the Bid column.
    <Fact>
    Public Sub LineWatchlistPressTakesThePressedRow()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "LineWatchlistPressTakesThePressedRowBody")
    End Sub

    Private Shared Sub LineWatchlistPressTakesThePressedRowBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim host As New Windows.Forms.Form With {.Size = New Drawing.Size(1200, 300)} ' left open: the list's Disposed wants a main window
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim wl = ShowLineWatchlist(host, {"EMAAR", "DIB"}, {"1.5", "2.5"})
            Dim grid As Windows.Forms.DataGridView = wl.WlGrid
            grid.Rows(0).Selected = True
            Dim place = grid.GetRowDisplayRectangle(1, False)
            wl.GetType().GetMethod("WlGrid_MouseDown", ClientSession.Flags).Invoke(wl, New Object() {grid, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, place.Width \ 2, place.Y + 5, 0)})
            Dim ticker As Object = ClientSession.Member(wl, "Cticker")
            Assert.Equal("DIB", CStr(ticker.SymbolName))
            Assert.Equal("DIB ask", CStr(ticker.ask))
            Assert.Equal("DIB bid", CStr(ticker.bid))
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: applying a template formats every row of the line watchlist (LineWatchlist.FormatAfterImplemantWLTemplate), also
    ' those after a row whose change can't be read as a number.
    <Fact>
    Public Sub LineWatchlistTemplateFormatsRowsAfterABadOne()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "LineWatchlistTemplateFormatsRowsAfterABadOneBody")
    End Sub

    Private Shared Sub LineWatchlistTemplateFormatsRowsAfterABadOneBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim host As New Windows.Forms.Form With {.Size = New Drawing.Size(1200, 300)} ' left open: the list's Disposed wants a main window
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim wl = ShowLineWatchlist(host, {"EMAAR", "DIB", "FAB"}, {"n/a", "2.5", "-1"})
            wl.FormatAfterImplemantWLTemplate()
            Dim grid As Windows.Forms.DataGridView = wl.WlGrid
            For i As Integer = 1 To 2
                Dim font = grid.Rows(i).Cells("SymbolAlias").Style.Font ' the bold symbol of a formatted row
                Assert.True(font IsNot Nothing AndAlso font.Bold, grid.Rows(i).Cells("SymbolAlias").Value & " is not formatted")
            Next
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: a watchlist window's market countdown (FrmNewWatchlist.DoAllTimerCalculations) steps one second a tick, also
    ' where an hour or a minute runs out.
    <Fact>
    Public Sub CountdownStepsOneSecondAcrossAnHour()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "CountdownStepsOneSecondAcrossAnHourBody")
    End Sub

    Private Shared Sub CountdownStepsOneSecondAcrossAnHourBody()
        ' Left undisposed: the list's Disposed wants a main window.
        Dim f As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.FrmNewWatchlist"), New Object() {True, "", "", "", "", "", "DFM", "", 0, 0, False, False})
        f.Tag = "WL"
        Dim timer = f.GetType().GetField("TimerIs", ClientSession.Flags)
        Dim tick = f.GetType().GetMethod("DoAllTimerCalculations", ClientSession.Flags)
        For Each step_ In {({"01:00:00", "00:59:59"}), ({"00:10:00", "00:09:59"})}
            timer.SetValue(f, step_(0))
            Assert.Equal(step_(1), CType(tick.Invoke(f, Nothing), Threading.Tasks.Task(Of String)).Result)
        Next
    End Sub

    ' Job: a market watchlist window's market times (FrmNewWatchlist.MarketCloseOpenTime), on a day its market is closed,
    ' are the next trading day's, in an Arabic culture too and with the server's clock behind the local one.
    <Fact>
    Public Sub ClosedMarketTakesTheNextTradingDaysTimes()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "ClosedMarketTakesTheNextTradingDaysTimesBody")
    End Sub

    Private Shared Sub ClosedMarketTakesTheNextTradingDaysTimesBody()
        ' The week from today by the server's English day names: closed today, open tomorrow at 10:00, other days at 11:00.
        Dim en As New Globalization.CultureInfo("en-US")
        Dim week As String = String.Join("|", Enumerable.Range(0, 7).Select(Function(i) Date.Today.AddDays(i).ToString("dddd", en) & If(i = 0, ",0,00:00:00,00:00:00", If(i = 1, ",1,10:00:00,15:00:00", ",1,11:00:00,16:00:00")))) & "|"
        Dim address As String = Nothing
        Dim server = ClientSession.ServePages(address, "", week)
        Dim field = Function(name As String) ClientSession.Master.GetField(name, ClientSession.Flags)
        Dim markets As IList = field("MyMarkets").GetValue(Nothing)
        Dim dfm As New ZalriVio.Markets With {.MarketID = 1, .MarketSymbol = "DFM"}
        Dim was As Object() = {field("ServerPath").GetValue(Nothing), field("DiffTime").GetValue(Nothing), Threading.Thread.CurrentThread.CurrentCulture}
        Try
            markets.Insert(0, dfm)
            field("ServerPath").SetValue(Nothing, address)
            field("DiffTime").SetValue(Nothing, -60)
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ar-AE")
            ' Left undisposed: the list's Disposed wants a main window.
            Dim f As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.FrmNewWatchlist"), New Object() {True, "", "", "", "", "", "DFM", "", 0, 0, False, False})
            f.GetType().GetMethod("MarketCloseOpenTime").Invoke(f, Nothing)
            Assert.Equal({"0", "10:00:00", "1"}, {CStr(f.OpenStatus), CDate(f.OpenTime).ToString("HH:mm:ss", en), CStr(f.DaysTillOpen)})
        Finally
            markets.Remove(dfm)
            field("ServerPath").SetValue(Nothing, was(0))
            field("DiffTime").SetValue(Nothing, was(1))
            Threading.Thread.CurrentThread.CurrentCulture = was(2)
            server.Stop()
        End Try
    End Sub

    ' Job: a line watchlist's market load (LineWatchlist.PopulateMarketDataSet3), here from the market's .mkt file, gives
    ' a bond its issue and maturity dates.
    <Fact>
    Public Sub LineWatchlistMarketLoadGivesABondItsMaturity()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "LineWatchlistMarketLoadGivesABondItsMaturityBody")
    End Sub

    Private Shared Sub LineWatchlistMarketLoadGivesABondItsMaturityBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim cwd As String = Environment.CurrentDirectory
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "wlmkt" & Guid.NewGuid.ToString("N"))
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim answer As String = CStr(ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/MarketActiveTickerInformationAPI.php?marketId=1&type=xml", False, "", 0, "", "", "", 10000, False, False}))
            Dim mkt As String = answer.Replace("<tickerId>101</tickerId>", "<tickerId>101</tickerId><BondIssueDate>2020-01-15</BondIssueDate><BondMatureDate>2030-01-15</BondMatureDate>")
            IO.Directory.CreateDirectory(IO.Path.Combine(folder, "WLMKTS"))
            IO.File.WriteAllText(IO.Path.Combine(folder, "WLMKTS", "DFM.mkt"), mkt)
            Environment.CurrentDirectory = folder
            ' Under Mono, File.Exists("WLMKTS\DFM.mkt") looks for a file of that very name, while File.ReadAllText reads WLMKTS/DFM.mkt.
            IO.File.WriteAllText("DFM.mkt", mkt)
            IO.File.Move("DFM.mkt", "WLMKTS\DFM.mkt")
            Dim wl As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.LineWatchlist"))
            wl.GetType().GetMethod("PopulateMarketDataSet3", ClientSession.Flags).Invoke(wl, New Object() {"DFM"})
            Dim bond = CType(ClientSession.Member(wl, "WatchlistBindingSource"), Windows.Forms.BindingSource).Cast(Of ZalriVio.Watchlist).Single(Function(t) t.TickerID = 101)
            Assert.Equal({"2020-01-15", "2030-01-15"}, {bond.Bond_Issue_Date, bond.Bond_Mutu_Date})
        Finally
            Environment.CurrentDirectory = cwd
            server.Kill()
        End Try
    End Sub

    ' Job: a realtime watchlist quote message (FrmConnectionManager.ProcessMessage) reaches the WatchlistData event's
    ' listeners, its symbol and market split as for the feed sockets' quote lines.
    <Fact>
    Public Sub RealtimeQuoteMessageReachesTheWatchlists()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "RealtimeQuoteMessageReachesTheWatchlistsBody")
    End Sub

    Private Shared quote As String()

    Private Shared Sub CatchQuote(strSymbol As String, strSymbolAlias As String, strDesc As String, pClose As String, High As String, Low As String, Bid As String, BidVol As String,
                                  Offer As String, OfferVol As String, cPrice As String, Trades As String, Percent As String, mVolume As String, mValue As String, vChange As Double,
                                  TickerID As Integer, AvgPrice As String, mkt As String, Shares As String, AvgCost As String, max As String, min As String, l52 As String, h52 As String,
                                  open As String, DCH As String, DCL As String, iop As String, iov As String, icp As String, icv As String)
        quote = {strSymbol, strSymbolAlias, Bid, Offer, cPrice, CStr(vChange), CStr(TickerID), mkt}
    End Sub

    Private Shared Sub RealtimeQuoteMessageReachesTheWatchlistsBody()
        Dim conn As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.FrmConnectionManager"))
        Dim evt = conn.GetType().GetEvent("WatchlistData")
        Dim handler = [Delegate].CreateDelegate(evt.EventHandlerType, GetType(WatchlistTests).GetMethod("CatchQuote", ClientSession.Flags))
        evt.AddEventHandler(conn, handler)
        Dim realtime = ClientSession.Master.GetField("IsRealTimeWatchlist")
        Dim was = realtime.GetValue(Nothing)
        Try
            quote = Nothing
            realtime.SetValue(Nothing, True)
            conn.GetType().GetMethod("ProcessMessage", ClientSession.Flags).Invoke(conn, New Object() {"<WatchListStream Symbol='EMAAR@DFM' SymbolAlias='Emaar@DFM' bid='8.19' offer='8.21' cprice='8.2' vchange='0.1' ticker_id='101' />", "DFM"})
            Dim until As DateTime = Now.AddSeconds(5)
            While quote Is Nothing AndAlso Now < until
                Threading.Thread.Sleep(20)
            End While
            Assert.Equal({"EMAAR", "Emaar", "8.19", "8.21", "8.2", "0.1", "101", "DFM"}, quote)
        Finally
            evt.RemoveEventHandler(conn, handler)
            realtime.SetValue(Nothing, was)
            conn.Dispose()
        End Try
    End Sub

    ' Job: the ticker bar (GTickBar1) opened for a market (OutCalled, mymkt) selects that market's name in its market
    ' box when shown, and submits it.
    <Fact>
    Public Sub TickerBarOpenedForAMarketSubmitsIt()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "TickerBarOpenedForAMarketSubmitsItBody")
    End Sub

    Private Shared Sub TickerBarOpenedForAMarketSubmitsItBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim cwd As String = Environment.CurrentDirectory
        Dim hsh As Dictionary(Of String, String) = ClientSession.Master.GetField("hsh").GetValue(Nothing)
        Dim name As String = Nothing
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            ClientSession.Master.GetField("objfrmConnectionManager", ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.FrmConnectionManager")))
            ' A working folder with the alert sound and the custom lists file that the form's load reads, written by the
            ' names that it reads: Mono takes the backslash for a folder only where MONO_IOMAP is set.
            Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "tickbar" & Guid.NewGuid.ToString("N"))
            IO.Directory.CreateDirectory(IO.Path.Combine(folder, "Sounds"))
            IO.Directory.CreateDirectory(IO.Path.Combine(folder, "WLCustome"))
            Environment.CurrentDirectory = folder
            IO.File.WriteAllBytes("Sounds\AlertLimit.wav", {0})
            IO.File.WriteAllText("WLCustome\all.WL", "")
            Dim names As Dictionary(Of String, String) = ClientSession.Master.GetField(If(CInt(ClientSession.Master.GetField("Lang").GetValue(Nothing)) = 0, "MktsVsMKTFullName", "MKtsVsMKTFullArName")).GetValue(Nothing)
            name = names("DFM")
            If hsh.ContainsKey(name) Then name = Nothing Else hsh.Add(name, "DFM") ' as the main window's market menu fills it
            Dim bar As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.GTickBar1"))
            bar.Show()
            bar.OutCalled = True
            bar.mymkt = "DFM"
            bar.GetType().GetMethod("frmPrevTrade_Shown", ClientSession.Flags).Invoke(bar, New Object() {bar, EventArgs.Empty})
            Assert.Equal(names("DFM"), CStr(ClientSession.Member(bar, "CbMarkets").Text))
            Assert.False(CBool(ClientSession.Member(bar, "cmdSubmit").Enabled), "not submitted")
            bar.Dispose()
        Finally
            If name IsNot Nothing Then hsh.Remove(name)
            Environment.CurrentDirectory = cwd
            server.Kill()
        End Try
    End Sub

    ''' <summary>A line watchlist (LineWatchlist) of the signed-in session filling the host window, a row for each symbol
    ''' with that change; its ask and bid read "SYMBOL ask" and "SYMBOL bid".</summary>
    Private Shared Function ShowLineWatchlist(host As Windows.Forms.Form, symbols As String(), changes As String()) As Object
        Dim wl As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.LineWatchlist"))
        wl.Dock = Windows.Forms.DockStyle.Fill
        host.Controls.Add(wl)
        host.Show()
        Dim source As Windows.Forms.BindingSource = ClientSession.Member(wl, "WatchlistBindingSource")
        For i As Integer = 0 To symbols.Length - 1
            source.Add(New ZalriVio.Watchlist With {.SymbolAlias = symbols(i), .Symbol = symbols(i), .Description = symbols(i), .Bid = symbols(i) & " bid",
                                                    .Ask = symbols(i) & " ask", .Change = changes(i), .TickerID = 101 + i})
        Next
        ClientSession.Pump(0.5)
        Return wl
    End Function

    ''' <summary>The DFM market watchlist (WatchList2) filling the host window, its rows asked for.</summary>
    Private Shared Function ShowDfmWatchlist(host As Windows.Forms.Form) As Object
        Dim wl As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.WatchList2"))
        wl.MarketName = "DFM"
        wl.MKTName = "DFM"
        wl.Dock = Windows.Forms.DockStyle.Fill
        host.Controls.Add(wl)
        host.Show()
        wl.GetType().GetMethod("PopulateWatchlistDataSet", ClientSession.Flags).Invoke(wl, Nothing)
        Return wl
    End Function

    ' Job: the client's page call for quotes and the web watchlist (Master.GetSKPageUzip) reads a UTF-8 XML reply as
    ' UTF-8, with or without a trailing semicolon in its content type.
    <Fact>
    Public Sub QuotePageReadsAUtf8ReplyAsUtf8()
        ClientSession.RunInCybenix(GetType(WatchlistTests), "QuotePageReadsAUtf8ReplyAsUtf8Body")
    End Sub

    Private Shared Sub QuotePageReadsAUtf8ReplyAsUtf8Body()
        Dim address As String = Nothing
        Dim server = ClientSession.ServePages(address, "text/xml; charset=UTF-8", "إعمار")
        Try
            Assert.Equal("إعمار", CStr(ClientSession.Master.GetMethod("GetSKPageUzip").Invoke(Nothing, New Object() {address & "/", False, "", 0, "", "", ""})))
        Finally
            server.Stop()
        End Try
    End Sub
End Class
