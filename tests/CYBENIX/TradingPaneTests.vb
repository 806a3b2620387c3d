Imports Xunit

''' <summary>The main window's orders and positions panes and the classic console (frmConsol3), signed in to the stand-in as the client demo (1001).</summary>
Public Class TradingPaneTests
    Private Shared Sub SetMember(o As Object, name As String, value As Object)
        Dim f = o.GetType().GetField(name, ClientSession.Flags)
        If f IsNot Nothing Then f.SetValue(o, value) Else o.GetType().GetProperty(name, ClientSession.Flags).SetValue(o, value)
    End Sub
    Private Shared Sub Invoke(o As Object, name As String, ParamArray args() As Object)
        o.GetType().GetMethod(name, ClientSession.Flags).Invoke(o, args)
    End Sub

    ''' <summary>Signs in, then makes what frmLognew.cmdok_Click makes next (connection manager, orders connection, main
    ''' window, without showing it) and raises the main window's Load.</summary>
    Private Shared Function OpenMainWindow(httpPort As Integer) As Object
        ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
        Saved = Kept.Select(Function(k) ClientSession.Master.GetField(k).GetValue(Nothing)).ToArray
        Dim app = ClientSession.App
        Dim cm As Windows.Forms.Control = Activator.CreateInstance(app.GetType("CYBENIX.FrmConnectionManager"))
        Dim h = cm.Handle
        ClientSession.Master.GetField("objfrmConnectionManager").SetValue(Nothing, cm)
        Dim conn As Object = Activator.CreateInstance(app.GetType("CYBENIX.MasterAPIConnection"))
        conn.ClearTimeStamp()   ' a new session asks for the whole orders list
        Since = "0"
        ClientSession.Master.GetField("objMasterAPIConnection").SetValue(Nothing, conn)
        Dim frm As Object = Activator.CreateInstance(app.GetType("CYBENIX.frmNewMaster3"))
        ClientSession.Master.GetField("frm").SetValue(Nothing, frm)
        Invoke(frm, "OnLoad", EventArgs.Empty)
        Return frm
    End Function

    Private Shared ReadOnly Kept As String() = {"frm", "objMasterAPIConnection", "objfrmConnectionManager", "LoadingSetting", "MarketsArr"}
    Private Shared Saved As Object()

    ''' <summary>Leaves the shared domain as the test found it: the main window and its connections gone, the orders list
    ''' to be asked whole again (the next session's orders connection starts from its time stamp).</summary>
    Private Shared Sub CloseMainWindow()
        If Saved Is Nothing Then Exit Sub
        Dim conn As Object = ClientSession.Master.GetField("objMasterAPIConnection").GetValue(Nothing)
        If conn IsNot Nothing Then conn.ClearTimeStamp()
        If conn IsNot Nothing Then conn.ApplicationGoingOut()   ' as the window's closing stops it
        For i = 0 To Kept.Length - 1
            ClientSession.Master.GetField(Kept(i)).SetValue(Nothing, Saved(i))
        Next
        ' The window's handlers of Master's events go with the windows left (ClientSession.DisableLeftWindows).
    End Sub

    ''' <summary>One orders poll (MasterAPIConnection.CallURLOrderApi2, OrderResults), which fills the main window's orders panes.</summary>
    Private Shared Sub PollOrders()
        Dim conn As Object = ClientSession.Master.GetField("objMasterAPIConnection").GetValue(Nothing)
        ' From this test's own last reading: a main window left by an earlier test may have read the changes since.
        ClientSession.Master.GetField("TimeStamp").SetValue(Nothing, Since)
        conn.OrderResults(ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {conn.CallURLOrderApi2(), False, "", 0, "", "", "", 10000, False, False}))
        Since = ClientSession.Master.GetField("TimeStamp").GetValue(Nothing)
    End Sub
    Private Shared Since As Object

    Private Shared Function OpenForm(typeName As String) As Windows.Forms.Form
        Return Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).LastOrDefault(Function(f) f.GetType().Name = typeName)
    End Function

    ''' <summary>The orders pane's parent row of an order (Igroup1; Igroup2 is the pane "orders1", whose rows the consoles share).</summary>
    Private Shared Function PaneRow(frm As Object, orderId As Integer, Optional pane As String = "Igroup1") As Object
        For Each r In CType(ClientSession.Member(ClientSession.Member(frm, pane), "iGridgrouped").Rows, IEnumerable)
            If CInt(Val(r.Cells("OrderId").Value)) = orderId Then Return r
        Next
        Return Nothing
    End Function

    ''' <summary>The positions pane (UczPositions1) filled from a balances poll, as the main window's loadSettings and PortfolioReady handler do.</summary>
    Private Shared Function FillPositionsPane(frm As Object, conn As Object) As Object
        ClientSession.Master.GetField("LoadingSetting").SetValue(Nothing, False)   ' as loadSettings does once the workspace is restored
        conn.doCheckBalnces("1001", True)   ' the balances poll
        Dim pane = ClientSession.Member(frm, "UczPositions1")
        pane.GetPositions("1001", ClientSession.Member(conn, "dtPort1"))
        Return pane
    End Function

    ''' <summary>Selects an order's row in the orders pane as its right click does (the row, its parent and its order line).</summary>
    Private Shared Sub SelectInPane(pane As Object, row As Object)
        ClientSession.Member(pane, "iGridgrouped").Selected.Rows.Clear()
        ClientSession.Member(pane, "iGridgrouped").Selected.Rows.Add(row)
        SetMember(pane, "Selected_Row", row)
        SetMember(pane, "Selected_Row_parent", row)
        SetMember(pane, "Selected_Row_child", row.ChildBands(0).Rows(0))
    End Sub

    ' Job: the orders pane offers Modify on a pending order (its edit flag "E"); the classic console it opens
    ' sends the new price (ModifyOrderAPI) and the next poll shows it in the pane.
    <Fact>
    Public Sub PendingOrderIsModifiedFromTheOrdersPane()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "PendingOrderIsModifiedFromTheOrdersPaneBody")
    End Sub

    Private Shared Sub PendingOrderIsModifiedFromTheOrdersPaneBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim row = PaneRow(frm, 5001)   ' the seed's pending order: DIB, buy 1000 at 5.5
            Assert.Equal("E", row.ChildBands(0).Rows(0).Cells(6).Value.ToString)   ' the flag the pane's right click enables Modify on

            Dim pane = ClientSession.Member(frm, "Igroup1")
            SelectInPane(pane, row)
            ClientSession.Member(frm, "TLConsoleTypeOptions").Checked = True   ' Help > Options: the classic console
            Invoke(pane, "ModifyOrderToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim console = OpenForm("frmConsol3")
            Assert.NotNull(console)
            ClientSession.Member(console, "txtPrice").Text = "5.6"
            ClientSession.AnsweringYes(Sub() Invoke(console, "cmdSubmit_Click", Nothing, EventArgs.Empty))
            console.Dispose()

            PollOrders()
            Assert.Equal(5.6, Val(PaneRow(frm, 5001).Cells("Price").Value.ToString))
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: Modify from the orders pane in the advanced console (frmConsol4, the default Console Mode) opens it on
    ' the order, whose date the pane shows as dd/MM/yy, and sends the new price.
    <Fact>
    Public Sub PendingOrderIsModifiedInTheAdvancedConsole()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "PendingOrderIsModifiedInTheAdvancedConsoleBody")
    End Sub

    Private Shared Sub PendingOrderIsModifiedInTheAdvancedConsoleBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim pane = ClientSession.Member(frm, "Igroup1")
            SelectInPane(pane, PaneRow(frm, 5001))   ' the seed's pending order: DIB, buy 1000 at 5.5
            ClientSession.Member(frm, "TLConsoleTypeOptions").Checked = False
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")   ' as the watchlists' ApplyLocale leaves the UI thread (M/d)
            Invoke(pane, "ModifyOrderToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim console = OpenForm("frmConsol4")
            ClientSession.Pump(3)
            Assert.Equal("1001 DIB 1000 5.5", ClientSession.Member(console, "txtUName").Text & " " & ClientSession.Member(ClientSession.Member(console, "cbSymbols"), "UltraTextEditor1").Text.ToUpper & " " &
                         Val(ClientSession.Member(console, "txtqty").Text.Replace(",", "")) & " " & ClientSession.Member(console, "txtPrice").Text)
            ClientSession.Member(console, "txtPrice").Text = "5.6"
            ClientSession.AnsweringYes(Sub() Invoke(console, "cmdSubmit_Click", Nothing, EventArgs.Empty))
            Try
                console.Dispose()   ' as its FormClosed does, whose Try takes what letting go of the pane's rows throws
            Catch ex As Exception
            End Try

            PollOrders()
            Assert.Equal(5.6, Val(PaneRow(frm, 5001).Cells("Price").Value.ToString))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: Modify of an order whose settings the client holds none of (not yet listed by a poll) opens the advanced
    ' console with its validity open to change, and sends the full modify (Master.isNotModifyEnabled).
    <Fact>
    Public Sub OrderWithoutStoredSettingsIsModifiable()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "OrderWithoutStoredSettingsIsModifiableBody")
    End Sub

    Private Shared Sub OrderWithoutStoredSettingsIsModifiableBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            ClientSession.Master.GetField("objMasterAPIConnection").GetValue(Nothing).ApplicationGoingOut()   ' no poll stores them again
            ClientSession.Master.GetField("OrdrListSettings").GetValue(Nothing).OrdrListSettings.Clear()   ' no stored settings
            Dim pane = ClientSession.Member(frm, "Igroup1")
            SelectInPane(pane, PaneRow(frm, 5001))   ' the seed's pending order: DIB, buy 1000 at 5.5
            ClientSession.Member(frm, "TLConsoleTypeOptions").Checked = False
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            Invoke(pane, "ModifyOrderToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim console = OpenForm("frmConsol4")
            ClientSession.Pump(3)
            Dim state = ClientSession.Member(console, "cbValidity").Enabled & " " & ClientSession.Master.GetField("isNotModifyEnabled").GetValue(Nothing)
            Try
                console.Dispose()
            Catch ex As Exception
            End Try
            Assert.Equal("True True", state)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: Modify on an order selected in the orders pane without a click or arrow key on it (the grid's own
    ' selection, no rows cached by the pane) opens the advanced console on that order.
    <Fact>
    Public Sub ModifyOpensTheOrderSelectedWithoutAClick()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "ModifyOpensTheOrderSelectedWithoutAClickBody")
    End Sub

    Private Shared Sub ModifyOpensTheOrderSelectedWithoutAClickBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim pane = ClientSession.Member(frm, "Igroup1")
            ClientSession.Member(pane, "iGridgrouped").Selected.Rows.Clear()
            ClientSession.Member(pane, "iGridgrouped").Selected.Rows.Add(PaneRow(frm, 5001))   ' the seed's pending order: DIB, buy 1000 at 5.5
            SetMember(pane, "Selected_Row_parent", Nothing)
            SetMember(pane, "Selected_Row_child", Nothing)
            ClientSession.Member(frm, "TLConsoleTypeOptions").Checked = False
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            Invoke(pane, "ModifyOrderToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim console = OpenForm("frmConsol4")
            ClientSession.Pump(3)
            Assert.Equal("1001 DIB 1000 5.5", ClientSession.Member(console, "txtUName").Text & " " & ClientSession.Member(ClientSession.Member(console, "cbSymbols"), "UltraTextEditor1").Text.ToUpper & " " &
                         Val(ClientSession.Member(console, "txtqty").Text.Replace(",", "")) & " " & ClientSession.Member(console, "txtPrice").Text)
            Try
                console.Dispose()
            Catch ex As Exception
            End Try
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: after the advanced console (which shows the orders pane's rows) is closed, an order placed meanwhile
    ' shows in the orders pane at the connection's next poll (CheckOrders).
    <Fact>
    Public Sub NewOrderShowsInTheOrdersPaneAfterAConsoleIsClosed()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "NewOrderShowsInTheOrdersPaneAfterAConsoleIsClosedBody")
    End Sub

    Private Shared Sub NewOrderShowsInTheOrdersPaneAfterAConsoleIsClosedBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim console As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmConsol4"))
            console.Show()
            Dim until = Now.AddSeconds(20)
            While ClientSession.Member(console, "IgroupConsol2") Is Nothing AndAlso Now < until
                ClientSession.Pump(0.2)
            End While
            Assert.NotNull(ClientSession.Member(console, "IgroupConsol2"))   ' its orders tab, on the pane's rows
            console.Close()   ' as Escape does

            ' FAB, bought at the ask: the order fills at once.
            Dim placed As String = ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/PlaceOrderAPI.php?apiTickerId=201&apiOrderType=1&apiQuantity=100&apiPrice=13.64", False, "", 0, "", "", "", 10000, False, False})
            Dim orderId = CInt(Val(placed.Split(":"c)(1)))
            ClientSession.Master.GetField("TimeStamp").SetValue(Nothing, Since)
            ClientSession.Master.GetField("objMasterAPIConnection").GetValue(Nothing).CheckOrders()
            until = Now.AddSeconds(20)
            While PaneRow(frm, orderId, "Igroup2") Is Nothing AndAlso Now < until
                ClientSession.Pump(0.2)
            End While
            Assert.NotNull(PaneRow(frm, orderId, "Igroup2"))
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: the advanced console's sub-account box (cbosub, bound to its DtSubUser by DisplayMember SubEnName) lists the
    ' client's accounts by name: Main, then the stand-in's sub-accounts of 1001, as the console's user lookup fills it.
    <Fact>
    Public Sub AdvancedConsoleNamesTheSubAccounts()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "AdvancedConsoleNamesTheSubAccountsBody")
    End Sub

    Private Shared Sub AdvancedConsoleNamesTheSubAccountsBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            OpenMainWindow(httpPort)
            Dim console As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmConsol4"))
            console.Show()
            Dim box As Windows.Forms.ComboBox = ClientSession.Member(console, "cbosub")
            Dim until = Now.AddSeconds(20)
            While box.Items.Count < 3 AndAlso Now < until
                ClientSession.Pump(0.2)
            End While
            Dim names = String.Join(", ", box.Items.Cast(Of Object).Select(Function(i) box.GetItemText(i)))
            Dim shown = box.Text
            console.Close()   ' before the checks: its thread that waits on its window would keep the run from ending
            Assert.Equal("Main, Main Portfolio, Long Term", names)
            Assert.Equal("Main", shown)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: the advanced console's quote row shows a quote's last price and previous close each in its own column
    ' (ProcessComingRows, as the feed hands it the chosen ticker's rows).
    <Fact>
    Public Sub AdvancedConsoleQuoteRowShowsPriceAndPreviousClose()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "AdvancedConsoleQuoteRowShowsPriceAndPreviousCloseBody")
    End Sub

    Private Shared Sub AdvancedConsoleQuoteRowShowsPriceAndPreviousCloseBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            OpenMainWindow(httpPort)
            Dim console As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmConsol4"))
            console.Show()
            ClientSession.Pump(3)
            ClientSession.Member(ClientSession.Member(console, "cbSymbols"), "UltraTextEditor1").Text = "EMAAR"
            ClientSession.Pump(1)
            ClientSession.Member(console, "cbSymbols").SearchForID("101")
            ClientSession.Pump(2)
            console.thrdFilling()   ' its quote row
            console.ProcessComingRows("EMAAR", "EMAAR", "", "7.50", "8.2", "7.4", "7.9", "100", "8.1", "200", "8.00", "5", "6.67", "1000", "8000", "0.5", "101", "7.9", "0", "0", "6", "9", "7.6", "8.8", "7.2")
            ClientSession.Pump(0.5)
            Dim row = ClientSession.Member(ClientSession.Member(console, "DsWatchlist"), "DtWatchlistDs").Rows(0)
            Dim shown = row("cPrice").ToString & " " & row("pclose").ToString
            console.Close()
            Assert.Equal("8.00 7.50", shown)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: Symbol Info's Buy (frmSymbolInfo, the toolbar symbol box's info window) opens the advanced console, the default
    ' Console Mode, to buy the symbol.
    <Fact>
    Public Sub SymbolInfoBuyOpensTheConsoleToBuy()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "SymbolInfoBuyOpensTheConsoleToBuyBody")
    End Sub

    Private Shared Sub SymbolInfoBuyOpensTheConsoleToBuyBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            ClientSession.Member(frm, "TLConsoleTypeOptions").Checked = False
            Dim info As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmSymbolInfo"))
            info.Tickerid = 101
            info.GetInfo()
            info.Show()
            Invoke(info, "BtnBuy_Click", Nothing, EventArgs.Empty)
            Dim console = OpenForm("frmConsol4")
            ClientSession.Pump(1)
            Dim side = ClientSession.Member(console, "BuySell")
            console.Close()
            info.Close()
            Assert.Equal("1", side)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: the advanced console's own entry boxes: its variance box (the price popup's %) takes a decimal point, and Reset
    ' Layout on its holdings grid saves the reset layout in the data folder, where the console reads it.
    <Fact>
    Public Sub AdvancedConsoleTakesAFractionalVarianceAndKeepsItsResetLayout()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "AdvancedConsoleTakesAFractionalVarianceAndKeepsItsResetLayoutBody")
    End Sub

    Private Shared Sub AdvancedConsoleTakesAFractionalVarianceAndKeepsItsResetLayoutBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            OpenMainWindow(httpPort)
            Dim console As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmConsol4"))
            console.Show()
            Dim holding As Object = ClientSession.Member(console, "Holding")
            Dim until = Now.AddSeconds(20)
            While holding.Rows.Count = 0 AndAlso Now < until   ' the client's holdings, which give the grid its columns
                ClientSession.Pump(0.2)
            End While
            Dim key As New Windows.Forms.KeyPressEventArgs("."c)   ' typed in the variance box, as for 1.5 %
            Dim variance As Object = ClientSession.Member(console, "txtVarince")
            variance.GetType().GetMethod("OnKeyPress", ClientSession.Flags).Invoke(variance, New Object() {key})
            Dim layout As String = ClientSession.Master.GetField("MyDataPath").GetValue(Nothing) &
                If(CInt(ClientSession.Master.GetField("Lang").GetValue(Nothing)) = 1, "consAR.xml", "consw.xml")
            Dim before As Byte() = If(IO.File.Exists(layout), IO.File.ReadAllBytes(layout), Nothing)
            IO.File.Delete(layout)
            ClientSession.Member(console, "PositionResetLayoutToolStripItem").PerformClick()
            Dim saved = IO.File.Exists(layout)
            console.Close()
            If before Is Nothing Then IO.File.Delete(layout) Else IO.File.WriteAllBytes(layout, before)   ' as the other tests find it
            Assert.False(key.Handled)   ' the point stays in the box
            Assert.True(saved)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: orders that a poll puts at the top of the orders list show at the top of Manage Orders: the grid keeps its
    ' view and does not scroll down after the row that was current (the newest order then, pushed out of view below).
    <Fact>
    Public Sub NewOrdersShowAtTheTopOfManageOrders()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "NewOrdersShowAtTheTopOfManageOrdersBody")
    End Sub

    Private Shared Sub NewOrdersShowAtTheTopOfManageOrdersBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            OpenMainWindow(httpPort)
            PollOrders()
            Dim manage As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmManageOrdr2009"))
            manage.Show()
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(manage, "iGrid1")
            grid.Height = grid.ColumnHeadersHeight + 4 * grid.RowTemplate.Height   ' a grid a few orders high
            ClientSession.Pump(1)
            Dim placed As String = ""
            For Each price In {"5.41", "5.42", "5.43", "5.44"}
                placed = ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/PlaceOrderAPI.php?apiTickerId=102&apiOrderType=1&apiQuantity=100&apiPrice=" & price, False, "", 0, "", "", "", 10000, False, False})
            Next
            PollOrders()
            ClientSession.Pump(1)
            Dim top = grid.HitTest(grid.Width \ 2, grid.ColumnHeadersHeight + 2).RowIndex   ' the row shown first
            Dim shown = CInt(Val(grid.Rows(top).Cells("OrderID").Value))
            manage.Dispose()
            Assert.Equal(CInt(Val(placed.Split(":"c)(1))), shown)   ' the newest order
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: the order made current in the orders pane stays current, the one its menus act on, when new orders arrive
    ' (each order a poll brings is moved to the top of the pane).
    <Fact>
    Public Sub CurrentOrderStaysCurrentWhenNewOrdersArrive()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "CurrentOrderStaysCurrentWhenNewOrdersArriveBody")
    End Sub

    Private Shared Sub CurrentOrderStaysCurrentWhenNewOrdersArriveBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim grid = ClientSession.Member(ClientSession.Member(frm, "Igroup1"), "iGridgrouped")
            grid.ActiveRow = PaneRow(frm, 5004)   ' the seed's pending EMAAR order, as a click on it makes it current
            For Each price In {"5.41", "5.42", "5.43"}
                ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/PlaceOrderAPI.php?apiTickerId=102&apiOrderType=1&apiQuantity=100&apiPrice=" & price, False, "", 0, "", "", "", 10000, False, False})
            Next
            PollOrders()
            Assert.Equal({5004, 5004}, {CInt(Val(grid.ActiveRow.Cells("OrderId").Value)), CInt(Val(grid.Selected.Rows(0).Cells("OrderId").Value))})   ' Cancel acts on the selected row
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: an order that reaches the orders pane after sign-in gets its cancel button in the Action column (Igroup's
    ' InitializeRow, raised as its row is made and as its values change), and loses it once a poll shows it cancelled.
    <Fact>
    Public Sub NewOrderGetsItsCancelButtonAndLosesItWhenCancelled()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "NewOrderGetsItsCancelButtonAndLosesItWhenCancelledBody")
    End Sub

    Private Shared Sub NewOrderGetsItsCancelButtonAndLosesItWhenCancelledBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim placed As String = ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/PlaceOrderAPI.php?apiTickerId=102&apiOrderType=1&apiQuantity=100&apiPrice=5.41", False, "", 0, "", "", "", 10000, False, False})
            Dim orderId = CInt(Val(placed.Split(":"c)(1)))
            PollOrders()
            Dim action = PaneRow(frm, orderId).Cells("Action")
            Assert.False(action.Hidden)
            Assert.NotNull(action.Editor)
            Assert.Equal("Cancel", action.Editor.ButtonsRight(0).Key)

            Dim pane = ClientSession.Member(frm, "Igroup1")
            SelectInPane(pane, PaneRow(frm, orderId))
            ClientSession.AnsweringYes(Sub() Invoke(pane, "CancelOrderToolStripMenuItem_Click", Nothing, EventArgs.Empty))
            PollOrders()
            Assert.True(PaneRow(frm, orderId).Cells("Action").Hidden)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: orders that reach the orders pane several to one poll each get their cancel button, and the buttons follow their
    ' orders' status when the pane moves another order to the top; the polls run off the window's thread, as the program's
    ' do, and the pane's grid, not shown yet, takes their changes on the window's thread meanwhile.
    <Fact>
    Public Sub CancelButtonsFollowTheirOrdersWhenOneMovesToTheTop()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "CancelButtonsFollowTheirOrdersWhenOneMovesToTheTopBody")
    End Sub

    Private Shared Sub CancelButtonsFollowTheirOrdersWhenOneMovesToTheTopBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim h = CType(frm, Windows.Forms.Form).Handle   ' the window made, its orders pane not shown yet
            Dim url = "http://127.0.0.1:" & httpPort & "/api/"
            Dim ask = Function(q As String) CStr(ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {url & q, False, "", 0, "", "", "", 10000, False, False}))
            Dim poll = Sub()
                           Dim t As New Threading.Thread(AddressOf PollOrders)
                           t.Start()
                           While t.IsAlive : Windows.Forms.Application.DoEvents() : End While
                           ClientSession.Pump(0.5)
                       End Sub
            Dim ids = {"5.41", "5.42", "5.43", "5.44", "5.45"}.Select(Function(p) CInt(Val(ask("PlaceOrderAPI.php?apiTickerId=102&apiOrderType=1&apiQuantity=100&apiPrice=" & p).Split(":"c)(1)))).ToArray
            poll()
            Assert.All(ids, Sub(id) Assert.Equal("False Cancel", PaneRow(frm, id).Cells("Action").Hidden & " " & PaneRow(frm, id).Cells("Action").Editor?.ButtonsRight(0).Key))
            ask("ForceCancelOrder.php?orderId=" & ids(1))
            ask("ModifyOrderAPI.php?orderId=" & ids(3) & "&newPrice=5.5")   ' the next poll moves it to the top
            poll()
            Assert.Equal({False, True, False, False, False}, ids.Select(Function(id) CBool(PaneRow(frm, id).Cells("Action").Hidden)).ToArray)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: an order cancelled from the orders pane is resubmitted from it: Resubmit opens the classic console on
    ' the order's client, symbol, quantity and price, and the console shows the symbol's quotes, which it asks
    ' for on another thread (its ",<ticker id>" list).
    <Fact>
    Public Sub CancelledOrderIsResubmittedInTheClassicConsole()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "CancelledOrderIsResubmittedInTheClassicConsoleBody")
    End Sub

    Private Shared Sub CancelledOrderIsResubmittedInTheClassicConsoleBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            Dim pane = ClientSession.Member(frm, "Igroup1")
            PollOrders()
            SelectInPane(pane, PaneRow(frm, 5001))   ' the seed's pending order: DIB (102), buy 1000 at 5.5
            ClientSession.AnsweringYes(Sub() Invoke(pane, "CancelOrderToolStripMenuItem_Click", Nothing, EventArgs.Empty))
            PollOrders()
            SelectInPane(pane, PaneRow(frm, 5001))
            Dim console As Windows.Forms.Form = Nothing
            Dim quotes As DataTable = Nothing
            ClientSession.AnsweringYes(Sub() Invoke(pane, "ResToolStripMenuItem_Click", Nothing, EventArgs.Empty),
                         Function()
                             console = OpenForm("frmConsol3")
                             quotes = If(console Is Nothing, Nothing, ClientSession.Member(console, "DsWatchlist").DtWatchlistDs)
                             Return quotes IsNot Nothing AndAlso quotes.Rows.Count > 0 AndAlso Val(quotes.Rows(0)("bid").ToString) > 0
                         End Function)
            Assert.NotNull(console)
            Assert.Equal("1001 DIB 1000 5.5", ClientSession.Member(console, "txtUName").Text & " " & ClientSession.Member(ClientSession.Member(console, "cbSymbols"), "UltraTextEditor1").Text.ToUpper & " " &
                         Val(ClientSession.Member(console, "txtqty").Text.Replace(",", "")) & " " & ClientSession.Member(console, "txtPrice").Text)
            Assert.Equal(5.94, Val(quotes.Rows(0)("bid").ToString))   ' the stand-in's DIB bid
            console.Dispose()
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: the client's positions reach the main window's positions pane, and a position's Stop Loss opens
    ' frmTPSL for its quantity, which sets the stop-loss trigger.
    <Fact>
    Public Sub PositionsPaneListsHoldingsAndSetsAStopLoss()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "PositionsPaneListsHoldingsAndSetsAStopLossBody")
    End Sub

    Private Shared Sub PositionsPaneListsHoldingsAndSetsAStopLossBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            Dim conn As Object = ClientSession.Master.GetField("objMasterAPIConnection").GetValue(Nothing)
            Dim pane = FillPositionsPane(frm, conn)
            Dim emaar = Nothing
            For Each r In CType(ClientSession.Member(pane, "UltraGrid2").Rows, IEnumerable)
                If r.Cells(1).Value.ToString.ToUpper = "EMAAR" Then emaar = r
            Next
            Assert.NotNull(emaar)

            SetMember(pane, "Selected_Row", emaar)
            Invoke(pane, "StopLossToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            Dim tpsl = OpenForm("frmTPSL")
            Assert.NotNull(tpsl)
            Assert.Equal("5,000", ClientSession.Member(tpsl, "txtQty").Text)
            ClientSession.Member(tpsl, "txtConditionPrice").Text = "7.5"
            ClientSession.AnsweringYes(Sub() Invoke(tpsl, "btnSubmit_Click", Nothing, EventArgs.Empty))
            tpsl.Dispose()

            Invoke(conn, "GetTriggers")
            Assert.Contains(CType(ClientSession.Member(conn, "TriggersOfOrdrsList"), IEnumerable).Cast(Of Object), Function(t) t.Symbol.ToString.ToUpper = "EMAAR" AndAlso Val(t.OpAmount) = 7.5 AndAlso Val(t.Quantity) = 5000)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: an order placed from the classic console that a position's Buy opens lets the console's submit return
    ' (cmdSubmit_Click waits, While allDone = False, until the server's reply is shown and the console is cleared).
    <Fact>
    Public Sub OrderFromTheClassicConsoleEndsItsSubmit()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "OrderFromTheClassicConsoleEndsItsSubmitBody")
    End Sub

    Private Shared Sub OrderFromTheClassicConsoleEndsItsSubmitBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            Dim conn As Object = ClientSession.Master.GetField("objMasterAPIConnection").GetValue(Nothing)
            Dim pane = FillPositionsPane(frm, conn)
            For Each r In CType(ClientSession.Member(pane, "UltraGrid2").Rows, IEnumerable)
                If r.Cells(1).Value.ToString.ToUpper = "EMAAR" Then SetMember(pane, "Selected_Row", r)
            Next
            Dim console As Windows.Forms.Form = Nothing
            ClientSession.AnsweringYes(Sub() Invoke(pane, "BuyOpt_Click", Nothing, EventArgs.Empty),
                         Function()
                             console = OpenForm("frmConsol3")
                             Return console IsNot Nothing AndAlso ClientSession.Member(console, "DsWatchlist").DtWatchlistDs.Rows.Count > 0
                         End Function)
            conn.doCheckBalnces("1001", True)   ' the next balances poll: his name and sub-accounts reach the console (NameReady)
            ClientSession.Pump(2)
            ClientSession.Member(console, "txtqty").Text = "100"
            ClientSession.Member(console, "txtPrice").Text = "8.3"
            ' The reply comes back on the form's thread, as on the program's UI thread.
            Threading.SynchronizationContext.SetSynchronizationContext(New Windows.Forms.WindowsFormsSynchronizationContext())
            ' Should the wait not end, the test ends it after 30 s rather than hang.
            Dim waitedOut As Boolean = False
            Dim watchdog As New Windows.Forms.Timer With {.Interval = 30000}
            AddHandler watchdog.Tick, Sub()
                                          watchdog.Stop()
                                          waitedOut = True
                                          SetMember(console, "allDone", True)
                                      End Sub
            watchdog.Start()
            ClientSession.AnsweringYes(Sub() Invoke(console, "cmdSubmit_Click", Nothing, EventArgs.Empty))
            watchdog.Stop()
            Assert.True(CBool(ClientSession.Member(console, "ok")))   ' placed
            Assert.False(waitedOut)
            console.Dispose()
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: an order sent from the advanced console (DoRestinThread) has the server's reply shown (OrderPosted) on the
    ' form's thread, where its message label and buttons live; so has one from the workstation console (frmConsol5,
    ' OnOrderSubmitted).
    <Fact>
    Public Sub AdvancedConsoleShowsTheOrderReplyOnItsThread()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "AdvancedConsoleShowsTheOrderReplyOnItsThreadBody")
    End Sub

    <Fact>
    Public Sub WorkstationConsoleShowsTheOrderReplyOnItsThread()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "WorkstationConsoleShowsTheOrderReplyOnItsThreadBody")
    End Sub

    Private Shared Sub AdvancedConsoleShowsTheOrderReplyOnItsThreadBody()
        ReplyIsShownOnTheFormsThread("CYBENIX.frmConsol4")
    End Sub

    Private Shared Sub WorkstationConsoleShowsTheOrderReplyOnItsThreadBody()
        ReplyIsShownOnTheFormsThread("CYBENIX.frmConsol5")
    End Sub

    Private Shared Sub ReplyIsShownOnTheFormsThread(consoleType As String)
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            OpenMainWindow(httpPort)
            Dim console As Object = Activator.CreateInstance(ClientSession.App.GetType(consoleType))
            console.Show()
            ClientSession.Pump(2)
            Dim label As Windows.Forms.Control = ClientSession.Member(console, "lblmsg")
            label.Text = ""
            Dim shownOn As Integer = 0
            AddHandler label.TextChanged, Sub() shownOn = Threading.Thread.CurrentThread.ManagedThreadId
            ' The form's thread has its synchronization context, as the program's UI thread has.
            Threading.SynchronizationContext.SetSynchronizationContext(New Windows.Forms.WindowsFormsSynchronizationContext())
            console.DoRestinThread()
            Dim until = Now.AddSeconds(20)
            While Not CBool(ClientSession.Member(console, "allDone")) AndAlso Now < until
                ClientSession.Pump(0.2)
            End While
            console.Close()
            Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, shownOn)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: in the positions pane, Ctrl+P on a holding opens the classic console to buy it, as the row menu's Buy does
    ' (with Ctrl held, the key press carries the control character 16, not the letter).
    <Fact>
    Public Sub CtrlPOnAHoldingOpensTheBuyConsole()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "CtrlPOnAHoldingOpensTheBuyConsoleBody")
    End Sub

    Private Shared Sub CtrlPOnAHoldingOpensTheBuyConsoleBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            Dim pane = FillPositionsPane(frm, ClientSession.Master.GetField("objMasterAPIConnection").GetValue(Nothing))
            Dim grid = ClientSession.Member(pane, "UltraGrid2")
            For Each r In CType(grid.Rows, IEnumerable)
                If r.Cells(1).Value.ToString.ToUpper = "EMAAR" Then SetMember(pane, "Selected_Row", r)
            Next
            Dim before = OpenForm("frmConsol3")
            Dim console As Windows.Forms.Form = Nothing
            ClientSession.AnsweringYes(Sub()
                                           Invoke(pane, "UltraGrid2_KeyDown", grid, New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.Control Or Windows.Forms.Keys.P))
                                           Invoke(pane, "UltraGrid2_KeyPress", grid, New Windows.Forms.KeyPressEventArgs(ChrW(16)))
                                       End Sub,
                         Function()
                             console = OpenForm("frmConsol3")
                             Return console IsNot Nothing AndAlso console IsNot before
                         End Function)
            Assert.True(console IsNot Nothing AndAlso console IsNot before, "no console")
            Assert.True(CBool(ClientSession.Member(console, "SwitchToBuy").Checked))
            console.Dispose()
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: in the classic console, U or D in the price box puts the quote's upper or lower limit there; typed before
    ' the quote row is loaded, the letter is dropped and the program runs on.
    <Fact>
    Public Sub LimitKeyBeforeTheQuoteLoadsIsDropped()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "LimitKeyBeforeTheQuoteLoadsIsDroppedBody")
    End Sub

    Private Shared Sub LimitKeyBeforeTheQuoteLoadsIsDroppedBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim console As Windows.Forms.Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmConsol3"))
            Dim key As New Windows.Forms.KeyPressEventArgs("U"c)
            Invoke(console, "txtPrice_KeyPress", Nothing, key)   ' no symbol chosen yet
            Assert.True(key.Handled)
            console.Dispose()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: a click on the positions pane's Shares header (its press handler calls ResetLayouts) sorts the holdings by their shares, and
    ' a right-click on a holding then opens the pane's menu, the program running on.
    <Fact>
    Public Sub PositionsHeaderClickThenRightClickOpensTheMenu()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "PositionsHeaderClickThenRightClickOpensTheMenuBody")
    End Sub

    Private Shared Sub PositionsHeaderClickThenRightClickOpensTheMenuBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            Dim pane = FillPositionsPane(frm, ClientSession.Master.GetField("objMasterAPIConnection").GetValue(Nothing))
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(pane, "UltraGrid2")
            Dim shares = grid.Columns("Shares")
            Dim press = Sub(down As Integer, y As Integer) ' a press and release on the Shares column at that height, as the X server sends them
                            Dim at = Enumerable.Range(0, grid.Width).First(Function(x) grid.HitTest(x, y).ColumnIndex = shares.Index)
                            For Each msg In {down, down + 1}
                                GetType(Windows.Forms.Control).GetMethod("WndProc", ClientSession.Flags).Invoke(grid, New Object() {Windows.Forms.Message.Create(grid.Handle, msg, New IntPtr(If(msg = down, If(down = &H201, 1, 2), 0)), New IntPtr(y << 16 Or at))})
                            Next
                            Windows.Forms.Application.DoEvents()
                        End Sub
            press(&H201, 5) ' left on the header, its click as Mono's view raises it
            GetType(Windows.Forms.DataGridView).GetMethod("OnColumnHeaderMouseClick", ClientSession.Flags).Invoke(grid, New Object() {New Windows.Forms.DataGridViewCellMouseEventArgs(shares.Index, -1, 5, 5, New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 5, 5, 0))})
            press(&H204, grid.ColumnHeadersHeight + 5) ' right on the first row
            Assert.Equal({1000.0, 5000.0}, grid.Rows.Cast(Of Windows.Forms.DataGridViewRow).Select(Function(r) CDbl(r.Cells("Shares").Value)))
            Assert.True(CBool(ClientSession.Member(pane, "MenStrp").Visible), "no menu")
            ClientSession.Member(pane, "MenStrp").Close()
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: after the orders pane's Refresh View, Auto Fit Columns To Width still fits the columns to the grid's width.
    <Fact>
    Public Sub RefreshViewLeavesTheOrdersGridLayingOut()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "RefreshViewLeavesTheOrdersGridLayingOutBody")
    End Sub

    Private Shared Sub RefreshViewLeavesTheOrdersGridLayingOutBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            Dim frm = OpenMainWindow(httpPort)
            PollOrders()
            Dim pane = ClientSession.Member(frm, "Igroup1")
            Dim grid As Windows.Forms.DataGridView = ClientSession.Member(pane, "iGridgrouped")
            Dim autoFit As Windows.Forms.ToolStripMenuItem = ClientSession.Member(pane, "AutoFitColumnsToWidthToolStripMenuItem")
            Dim shownWidth = Function() grid.Columns.Cast(Of Windows.Forms.DataGridViewColumn).Where(Function(c) c.Visible).Sum(Function(c) c.Width)
            Invoke(pane, "RefreshViewToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            If autoFit.Checked Then Invoke(pane, "AutoFitColumnsToWidthToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            grid.Columns.Cast(Of Windows.Forms.DataGridViewColumn).First(Function(c) c.Visible).Width += 300   ' a column widened by hand
            Invoke(pane, "AutoFitColumnsToWidthToolStripMenuItem_Click", Nothing, EventArgs.Empty)   ' Auto Fit Columns To Width
            Assert.InRange(shownWidth(), grid.ClientSize.Width - 10, grid.ClientSize.Width)
        Finally
            CloseMainWindow()
            server.Kill()
        End Try
    End Sub

    ' Job: the work station console's sub-account picker (frmConsol5.catchname) follows the client in its box: a client
    ' missing from its sub-account map leaves none of the previous client's accounts in the picker or its id map.
    <Fact>
    Public Sub WorkStationConsoleDropsThePreviousClientsSubAccounts()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "WorkStationConsoleDropsThePreviousClientsSubAccountsBody")
    End Sub

    Private Shared Sub WorkStationConsoleDropsThePreviousClientsSubAccountsBody()
        Dim console As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmConsol5"))
        console.MyUserIdVsUserSubNames("1001") = "1,Main Portfolio,a" & vbCrLf & "2,Long Term,b"
        For Each id In {"1001", "1002"}
            ClientSession.Member(console, "txtUName").Text = id
            Dim user As ValueType = Activator.CreateInstance(ClientSession.Master.GetNestedType("userData"))
            user.GetType().GetField("UserId").SetValue(user, id)
            Invoke(console, "catchname", user)
        Next
        Dim left As Integer = ClientSession.Member(console, "cbosub").Items.Count + console.SubUserIDvsName.Count
        Assert.Equal(0, left)
    End Sub

    ' Job: the work station console reads the client's sub-accounts from the server's list (ReadSubUser), each line's
    ' id and names as the server sends them.
    <Fact>
    Public Sub WorkStationConsoleReadsTheSubAccountsAsSent()
        ClientSession.RunInCybenix(GetType(TradingPaneTests), "WorkStationConsoleReadsTheSubAccountsAsSentBody")
    End Sub

    Private Shared Sub WorkStationConsoleReadsTheSubAccountsAsSentBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim console As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmConsol5"))
            console.ReadSubUser("1001")
            Dim rows As Data.DataTable = console.MyObjSubUsers.DtSubUser
            Dim read = String.Join("|", rows.Rows.Cast(Of Data.DataRow).Select(Function(r) String.Join(",", r.ItemArray)).Distinct)
            Assert.Equal("1001,1,Main Portfolio,المحفظة الرئيسية|1001,2,Long Term,طويل الأجل", read)
        Finally
            server.Kill()
        End Try
    End Sub
End Class
