' Handles the main window's toolbar, menu and watchlist events, and opens the chart, trading
' console, quote and web-content windows they ask for. Chart buttons act on the active MDI child,
' and the drawing-tool button leaves at most one drawing flag set on it. Buy and sell events pick
' a console form from the TLConsoleTypeOptions and tlWorkStation checks, and may place it at the
' left edge, centred vertically. The comma-separated MyWebSymbols string is the shared record of
' the web watchlist: the add, remove and edit paths update it, make the docked and big watchlist
' grids follow, and send one MarketWatchActionAPI request per symbol (mode=1 adds, mode=-1
' removes). Option Compare Text makes every = and <> string comparison and each Select Case in
' this file ignore case.
Option Compare Text
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinDock
Imports System.Net.Sockets
Imports Infragistics.Win.UltraWinToolbars
Imports Cybenix.Portfolio
Imports Cybenix.NewTrader
Imports System.Runtime.Remoting

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton32_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ActiveMdiChild is cast to a chart form; the click does nothing when no chart window is
        ' active.
        Dim fr As Charting.frmMainChartWpf = TryCast(ActiveMdiChild, Charting.frmMainChartWpf)
        If fr Is Nothing Then Exit Sub
        fr._stockChartX.DisableZoomArea = False
    End Sub

    Private Sub ToolStripButton33_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' No type check is made here, unlike the zoom-area button, so this click needs a chart
        ' window to be the active MDI child.
        Dim fr As Charting.frmMainChartWpf = ActiveMdiChild
        fr.ZoomOut()
    End Sub

    ''' <summary>
    ''' Draw runs first and all six drawing flags are cleared after it, so at most one tool stays
    ''' selected. The Tag match ignores case, and a Tag matching no case leaves every flag off. Note
    ''' the pairing: FibonacciTimeZones sets isFBC2 and FibonacciRetracements sets IsFBC1.
    ''' </summary>
    Private Sub ToolStripButton18_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If isloading() Then Exit Sub
        Dim fr As Charting.frmMainChartWpf
        fr = ActiveMdiChild
        fr.Draw(sender, e)

        fr.Isline = False
        fr.IsHorizantal = False
        fr.IsVertical = False
        fr.IsError = False
        fr.IsFBC1 = False
        fr.isFBC2 = False

        Select Case sender.tag
            Case "TrendLine"
                fr.Isline = True
            Case "HorizontalLine"
                fr.IsHorizantal = True
            Case "VerticalLine"
                fr.IsVertical = True
            Case "ErrorChannel"
                fr.IsError = True
            Case "FibonacciTimeZones"
                fr.isFBC2 = True
            Case "FibonacciRetracements"
                fr.IsFBC1 = True


        End Select
        DrawChartIcons()
    End Sub

    Sub DrawChartIcons()
    End Sub
    Sub DrawChartIcons(ByVal IsError As Boolean, ByVal Isline As Boolean, ByVal IsVertical As Boolean, ByVal IsHorizantal As Boolean, ByVal IsFBC1 As Boolean, ByVal isFBC2 As Boolean)
        Try

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Both crosshair buttons set isCross and clear IsMouse. They differ only in the argument
    ''' passed to DrawCrossHair, and only this one moves the info panel to the top-left.
    ''' </summary>
    Private Sub ToolStripButton14_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If isloading() Then Exit Sub
        Dim fr As Charting.frmMainChartWpf
        fr = ActiveMdiChild
        fr.DrawCrossHair(True)
        fr._stockChartX.InfoPanelPosition = ModulusFE.InfoPanelPositionEnum.TopLeft
        fr.isCross = True
        fr.IsMouse = False

    End Sub
    Private Sub ToolStripButton13_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If isloading() Then Exit Sub
        Dim fr As Charting.frmMainChartWpf
        fr = ActiveMdiChild
        fr.DrawCrossHair(False)
        fr.isCross = True
        fr.IsMouse = False
    End Sub


    ''' <summary>
    ''' The menu item's Tag is passed as the ticker and its Text as the symbol. This is the same
    ''' order WatchList11_ChartEvent uses for CallChart.
    ''' </summary>
    Private Sub chartCaller(ByVal sender As Object, ByVal e As System.EventArgs)
        CallChart(sender.tag, sender.text)
    End Sub

    Private Sub cboShow_Click(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' All three key events of cboShow are marked handled. Setting Handled on KeyPress stops typed
    ''' characters from reaching the control's text.
    ''' </summary>
    Private Sub cboShow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        e.Handled = True
    End Sub

    Private Sub cboShow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
    End Sub

    Private Sub cboShow_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        e.Handled = True
    End Sub

    ''' <summary>
    ''' An unchecked TLConsoleTypeOptions opens frmConsol4 and a checked one opens frmConsol3. Both
    ''' branches then focus the symbol box and enter buy mode after Show.
    ''' </summary>
    Private Sub TLNewOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not TLConsoleTypeOptions.Checked Then
            Dim consol As New frmConsol4
            If Not tlShowDepthWithConsole.Checked Then
                ' The console's top is set to half the space left over under its height. For
                ' example, a 1041-pixel working area with a 400-pixel form gives 320.5. The
                ' Double-to-Integer conversion in New Point rounds to even, so the form lands at
                ' (10, 320).
                Dim Y As Double = My.Computer.Screen.WorkingArea.Height
                Y = Y - consol.Height
                Y = Y / 2
                consol.StartPosition = FormStartPosition.Manual
                consol.Location = New Point(10, Y)
            End If
            consol.Show()
            consol.cbSymbols.Focus()
            consol.setBuyMode()
        Else
            Dim consol As New frmConsol3
            If Not tlShowDepthWithConsole.Checked Then
                Dim Y As Double = My.Computer.Screen.WorkingArea.Height
                Y = Y - consol.Height
                Y = Y / 2
                consol.StartPosition = FormStartPosition.Manual
                consol.Location = New Point(10, Y)

            End If
            consol.Show()
            consol.cbSymbols.Focus()
            consol.setBuyMode()
        End If


    End Sub
    Private Sub TLshowInfoPnel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' A failing symbol is taken out of MyWebSymbols again and the remaining symbols are still sent.
    ''' </summary>
    Private Sub WatchList11_AddToWatchList(ByVal SymbolName As System.Collections.ArrayList)
        Try

            Dim i As Integer
            For i = 0 To SymbolName.Count - 1
                ' The symbol joins MyWebSymbols before its server call; a failed request takes it
                ' out again and the loop goes on with the next symbol.
                Dim prevSymbols As String = MyWebSymbols
                Try
                    MyWebSymbols = MyWebSymbols & "," & SymbolName(i).ToString
                    Dim tid As String = GetTickerID(SymbolName(i).ToString, "0", "").ToString
                    ' mode=1 is the add request used by every add path in this file;
                    ' WatchList1_RemoveFromWatchlist sends mode=-1. The response text is not read.
                    Dim s As String = ServerPath.ToString & "/api/MarketWatchActionAPI.php?mode=1&showstatus=2&tickerId=" & tid
                    Dim t As String = GetSKPage(s, False, "", 0, "", "", "", 10000, False, False)
                Catch ex As Exception
                    MyWebSymbols = prevSymbols
                    Logger("WatchList11_AddToWatchList()", Now(), ex.ToString)
                End Try
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Stream editions never open a buy console. The ticker is found by looking up SymbolName, not
    ''' taken from the TickerID argument. Assigning it to an Integer needs GetTickerID to return
    ''' numeric text; other text makes the conversion throw before any form is made.
    ''' </summary>
    Private Sub WatchList11_BuyEvent(ByVal SymbolName As String, ByVal TickerID As String)
        If IsStreamEdtion Then Exit Sub
        If TLConsoleTypeOptions.Checked Then

            Dim TID As String = SymbolName
            TID = GetTickerID(TID, "0", "").ToString
            Dim tickID As Integer = TID
            Dim consol As New frmConsol3
            If Lang = 0 Then
                consol.Text = "BUY"
            Else
                consol.Text = "شراء"
            End If

            TID = TIDVSSymbol(TID)
            ' The Tag value and CalledSymid are set before Show, so the console already carries
            ' its ticker when it first appears.
            consol.Tag = "Called"
            consol.CalledSymid = tickID
            If Not tlShowDepthWithConsole.Checked Then
                Dim Y As Double = My.Computer.Screen.WorkingArea.Height
                Y = Y - consol.Height
                Y = Y / 2
                consol.StartPosition = FormStartPosition.Manual
                consol.Location = New Point(10, Y)
            End If
            consol.Show()
            consol.setBuyMode()
            If UserType = "broker" Then
            End If

        Else
            ' This branch opens frmConsol4 and never applies the manual left-edge position,
            ' whatever tlShowDepthWithConsole says.
            Dim TID As String = SymbolName
            TID = CStr(GetTickerID(TID, "0", ""))
            Dim tickID As Integer = TID
            Dim consol As New frmConsol4
            If Lang = 0 Then
                consol.Text = "BUY"
            Else
                consol.Text = "شراء"
            End If

            TID = TIDVSSymbol(TID)
            consol.Tag = "Called"
            consol.CalledSymid = tickID
            consol.Show()
            consol.setBuyMode()
        End If
    End Sub

    ''' <summary>
    ''' The event supplies symbol then ticker, and CallChart takes them the other way round.
    ''' </summary>
    Private Sub WatchList11_ChartEvent(ByVal SymbolName As String, ByVal TickerID As String)
        Call CallChart(TickerID, SymbolName)
    End Sub

    ''' <summary>
    ''' Each call makes a new editor and wires its newSymbols1 event to editwatchlist. The list the
    ''' editor raises then drives the diff, the grid updates and the server calls there. The editor
    ''' is shown modeless, so this method returns at once.
    ''' </summary>
    Private Sub WatchList11_EditWatchList()
        Dim editFrom As New frmEditWatchlist
        editFrom.StartPosition = FormStartPosition.CenterScreen
        AddHandler editFrom.newSymbols1, AddressOf editwatchlist
        editFrom.Show()

    End Sub

    Private Sub WatchList11_MarketDepthEvent(ByVal SymbolName As String, ByVal TickerID As String)
        Dim TID As Object = SymbolName
    End Sub

    Private Sub WatchList11_PreTradesEvent(ByVal SymbolName As String, ByVal TickerID As String)

    End Sub

    Private Sub WatchList11_RemoveFromWatchlist(ByVal SymbolName As System.Collections.ArrayList)

    End Sub
    ''' <summary>
    ''' Trading-disabled sessions exit before anything else. Unlike the buy handler, the ticker here
    ''' comes from the TickerID argument. A checked TLConsoleTypeOptions gives frmConsol3; otherwise
    ''' tlWorkStation chooses between frmConsol4 (unchecked) and frmConsol5 (checked). The
    ''' stream-edition exit comes after the Integer conversion in each branch, so a non-numeric
    ''' ticker throws even in a stream edition.
    ''' </summary>
    Public Sub WatchList1_SellEvent(ByVal SymbolName As String, ByVal TickerID As String) Handles WatchList1.SellEvent
        If IsTradingDisabled Then Exit Sub
        If TLConsoleTypeOptions.Checked Then
            Dim TID As Object = SymbolName
            TID = TickerID
            Dim tickID As Integer = TID
            If IsStreamEdtion Then Exit Sub
            Dim consol As New frmConsol3
            If Lang = 0 Then
                consol.Text = "Sell"
            Else
                consol.Text = "بيع"
            End If

            TID = TickerSymbol(TID)
            consol.Tag = "Called"
            consol.CalledSymid = tickID
            ' The sell switch is checked and shown bold, and the buy switch is cleared and shown
            ' regular, before setSellMode runs on the shown form.
            consol.SwitchToSell.Checked = True
            consol.SwitchToSell.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            consol.SwitchToBuy.Font = New Font("Tahoma", 8.25!, FontStyle.Regular)
            consol.SwitchToBuy.Checked = False
            If Not tlShowDepthWithConsole.Checked Then
                Dim Y As Double = My.Computer.Screen.WorkingArea.Height
                Y = Y - consol.Height
                Y = Y / 2
                consol.StartPosition = FormStartPosition.Manual
                consol.Location = New Point(10, Y)
            End If
            consol.Show()
            consol.setSellMode()
        Else
            If tlWorkStation.Checked = False Then
                Dim TID As Object = SymbolName
                TID = TickerID
                Dim tickID As Integer = TID
                If IsStreamEdtion Then Exit Sub
                Dim consol As New frmConsol4
                If Lang = 0 Then
                    consol.Text = "Sell"
                Else
                    consol.Text = "بيع"
                End If
                TID = TickerSymbol(TID)
                consol.Tag = "Called"
                consol.CalledSymid = tickID
                consol.Show()
                consol.setSellMode()
            Else
                Dim TID As Object = SymbolName
                TID = TickerID
                Dim tickID As Integer = TID
                If IsStreamEdtion Then Exit Sub
                Dim consol As New frmConsol5
                If Lang = 0 Then
                    consol.Text = "Sell"
                Else
                    consol.Text = "بيع"
                End If
                TID = TickerSymbol(TID)
                consol.Tag = "Called"
                consol.CalledSymid = tickID
                consol.Show()
                consol.setSellMode()
            End If
        End If
    End Sub
    ''' <summary>
    ''' symb is the complete new list, comma-separated. For example, old "AAA@X,BBB" and new
    ''' "BBB,CCC" put "AAA" into both removed lists and "CCC" into both added lists. BBB is left
    ''' alone.
    ''' </summary>
    Public Sub editwatchlist(ByVal symb As String)
        Dim removesymbols As New ArrayList
        Dim addedsymbols As New ArrayList
        Dim symbarry() As String = MyWebSymbols.Split(","c)
        Dim i As Integer
        For i = 0 To symbarry.Length - 1
            ' A symbol counts as kept only when it equals one of the entries of symb.
            If Not ListHasSymbol(symb, symbarry(i)) Then
                ' A loaded row is held as "SYM@MKT" (the stream's form); the grid rows and
                ' GetTickerID know the symbol alone.
                removesymbols.Add(symbarry(i).Split("@"c)(0))
                DockedWatchlistRemovedItems.Add(symbarry(i).Split("@"c)(0))
                BigWatchlistARemovedItems.Add(symbarry(i).Split("@"c)(0))
            Else
            End If


        Next
        ' An entry counts as new only when InStr finds it nowhere in the old string, ignoring
        ' case. With old "AAA,BBB", the new entry "ccc" is added but "bbb" is not.
        Dim symbarry1() As String = symb.Split(","c)

        For i = 0 To symbarry1.Length - 1
            If InStr(MyWebSymbols, symbarry1(i), CompareMethod.Text) <= 0 Then
                DockedWatchlistAddedItems.Add(symbarry1(i))
                BigWatchlistAddeedItems.Add(symbarry1(i))
            End If
        Next
        ' The new list replaces MyWebSymbols before the server calls run; a failure restores the
        ' old list.
        Dim oldSymbols As String = MyWebSymbols
        ' The diffs above read the old MyWebSymbols, so this assignment has to come after both
        ' loops.
        MyWebSymbols = symb
        Try
            With Me
                ' The four lists are shared beyond this method and are cleared at the end of this
                ' Try, or in the Catch when an exception occurs.
                .WatchList1.AddSymbols(DockedWatchlistAddedItems, DockedWatchlistRemovedItems)

                ' Only the first MDI child titled "My Web Watchlist" (matched ignoring case) gets
                ' the big-list changes. The cast to FrmNewWatchlist needs that title to belong to
                ' that form type.
                For Each tmpMdi As Form In .MdiChildren
                    If tmpMdi.Text = "My Web Watchlist" Then
                        Dim tam As FrmNewWatchlist = tmpMdi
                        tam.WatchList1.AddSymbols(BigWatchlistAddeedItems, BigWatchlistARemovedItems)

                        Exit For
                    End If

                Next

                ' Server requests start only after both grids are updated. The additions go
                ' through AddToWeb, and the removals go through removeFromWeb with the same docked
                ' lists.
                AddToWeb(DockedWatchlistAddedItems)

                removeFromWeb(DockedWatchlistRemovedItems)
                DockedWatchlistAddedItems.Clear()
                DockedWatchlistRemovedItems.Clear()

                BigWatchlistAddeedItems.Clear()
                BigWatchlistARemovedItems.Clear()
            End With
        Catch ex As Exception
            MyWebSymbols = oldSymbols
            DockedWatchlistAddedItems.Clear()
            DockedWatchlistRemovedItems.Clear()
            BigWatchlistAddeedItems.Clear()
            BigWatchlistARemovedItems.Clear()
            Logger("editwatchlist()", Now(), ex.ToString)
        End Try

        Exit Sub

    End Sub

    ''' <summary>
    ''' Entries are split on commas and compared after trimming, ignoring case, so "AAA, bbb"
    ''' contains "BBB". An empty symbol returns True, so the empty entry left by a leading or
    ''' doubled comma is never reported as removed.
    ''' </summary>
    Private Function ListHasSymbol(ByVal list As String, ByVal symbol As String) As Boolean
        If symbol = "" Then Return True
        For Each item As String In list.Split(","c)
            If item.Trim() = symbol.Trim() Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' An entry is dropped when it equals the symbol or its part before "@" does. For example,
    ''' removing "aaa" from "AAA@X,AAA,BBB" leaves "BBB". Kept entries keep their original spacing,
    ''' and empty entries are kept as well.
    ''' </summary>
    Private Function RemoveSymbolFromList(ByVal list As String, ByVal symbol As String) As String
        Dim kept As New System.Collections.Generic.List(Of String)
        For Each item As String In list.Split(","c)
            If item.Trim() <> symbol.Trim() AndAlso item.Trim().Split("@"c)(0) <> symbol.Trim() Then kept.Add(item)
        Next
        Return String.Join(",", kept.ToArray())
    End Function
    ''' <summary>
    ''' The requests run one after another. DoEvents before each one lets the window process pending
    ''' messages between them. Tickers come from frmEditWatchlist.TickerIdOf, and each response is
    ''' discarded.
    ''' </summary>
    Sub AddToWeb(ByVal symb As ArrayList)
        Dim TID As Integer
        Dim i As Integer
        For i = 0 To symb.Count - 1
            Application.DoEvents()
            TID = frmEditWatchlist.TickerIdOf(CStr(symb(i)))
            Dim s As String = ServerPath.ToString & "/api/MarketWatchActionAPI.php?mode=1&showstatus=2&tickerId=" & TID
            Dim t As String = GetSKPage(s, False, "", 0, "", "", "", 10000, False, False)

        Next

    End Sub

    Private Sub iGrid1_BeforeRowInsert(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowInsertEventArgs)

    End Sub

    Private Sub iGrid1_BindingContextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub iGrid1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)


    End Sub


    ''' <summary>
    ''' The three research menu items follow one pattern: the clicked item's text becomes the page
    ''' title, and UserType "client" (any case) picks the client path, while any other value picks
    ''' the broker path.
    ''' </summary>
    Private Sub TechnicalInsightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TechnicalInsightToolStripMenuItem.Click
        Dim ti_url As String
        Dim otitle As String = sender.text
        If UserType = "client" Then
            ti_url = "/clients/technical_insight_details.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&framed=1"
        Else
            ti_url = "/brokers/research_holder.php?researchPage=index&framed=1&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        End If
        Open_WEB_ContentPage(ti_url, otitle, -1, -1, -1, -1, 0)

    End Sub

    Private Sub StrategyBuilderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StrategyBuilderToolStripMenuItem.Click
        Dim s_url As String
        Dim otitle As String = sender.text
        If UserType = "client" Then
            s_url = "/clients/strategy_builder_details.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&framed=1"
        Else
            s_url = "/brokers/research_holder.php?researchPage=browse_screens&framed=1&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"

        End If
        Open_WEB_ContentPage(s_url, otitle, -1, -1, -1, -1, 0)

    End Sub

    Private Sub ValueAnalyzerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValueAnalyzerToolStripMenuItem.Click
        Dim v_url As String
        Dim otitle As String = sender.text
        If UserType = "client" Then
            v_url = "/clients/research_holder.php?researchPage=va_home&displayHeader=0&displayMenu=0&displayBreadCrubms=0&displaySpace=0"
        Else
            v_url = "/brokers/research_holder.php?researchPage=va_home&displayHeader=0&displayMenu=0&displayBreadCrubms=0&displaySpace=0"
        End If
        Open_WEB_ContentPage(v_url, otitle, -1, -1, -1, -1, 0)

    End Sub

    ''' <summary>
    ''' ShowDialog keeps the options form modal, so this handler returns only after it closes.
    ''' </summary>
    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click

        Dim opForm As New frmOptions
        opForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The caption is built from lookups on TickerId, not from the Symbol argument. A ticker mapped
    ''' to "AAA" and market "X" gives "Symbol Info AAA@X". The page opens with 1040 and 465 as its
    ''' last two size values, and any failure is logged.
    ''' </summary>
    Sub FinancalInfo(ByVal Symbol As String, ByVal TickerId As String)
        Try
            Dim sCaption As String
            Dim symbol1 As String = TIDVSSymbol(TickerId)
            Dim mkt As String = TidVsMKT(TickerId)

            sCaption = "Symbol Info " & symbol1 & "@" & mkt
            Dim open_url As String

            If UserType = "client" Then
                open_url = "/clients/full_symbol_info.php?tickerId=" & TickerId & "&displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0&displayCommands=0"
            Else
                open_url = "/brokers/full_symbol_info.php?tickerId=" & TickerId & "&displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0&displayCommands=0"

            End If
            Open_WEB_ContentPage(open_url, sCaption, -1, -1, 1040, 465, 0)
        Catch ex As Exception
            Logger("FinancalInfo()", Now(), ex.ToString)
        End Try
    End Sub
    Sub ManageTriggersAlerts()
        ' The menu handler receives Nothing for both sender and e, so it must not depend on
        ' either.
        ManageTriggersToolStripMenuItem_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' The depth window is marked outCalled and given its symbol and ticker before Show. Any
    ''' exception is dropped without logging, and the same holds for the full-quote variant below.
    ''' </summary>
    Sub HeatMapMktDepth(ByVal Symbol As String, ByVal TickerId As String)
        Try
            Dim qout As New frmFullQutes(frmFullQutes.WindowMode.Depth)
            qout.outCalled = True
            qout.SelectedSymbol = Symbol
            qout.SelectedTicker = TickerId
            qout.Show()
        Catch ex As Exception

        End Try
    End Sub
    Sub HeatMapFullQoute(ByVal Symbol As String, ByVal TickerId As String)
        Try


            Dim qout As New frmFullQutes(frmFullQutes.WindowMode.FullQout)
            qout.outCalled = True
            qout.SelectedSymbol = Symbol
            qout.SelectedTicker = TickerId
            qout.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub VideoStreamToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VideoStreamToolStripMenuItem.Click
        openHeatMap(-1)

    End Sub

    ''' <summary>
    ''' The video form becomes an MDI child of this window.
    ''' </summary>
    Private Sub ToolStripButton13_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim vedio As New frmVedioStream
        vedio.MdiParent = Me
        vedio.Show()

    End Sub
    Private Sub AddToPositionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception
            Logger("Master Form: AddToPositionToolStripMenuItem_Click", Now(), ex.ToString)
        End Try
    End Sub

    Private Sub MenuItemOBR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemOBR.Click
        Dim objOBR As New frmGenralWebBrowser
        objOBR.StartPosition = FormStartPosition.CenterScreen
        objOBR.Show()
        objOBR.WebBrowser1.Navigate("http://research.example/recognia_invok.php?framed=1")
    End Sub

    ''' <summary>
    ''' This menu item reaches the same editor path as the watchlist's edit event, including the
    ''' editwatchlist handler.
    ''' </summary>
    Private Sub ManageWatchlistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageWatchlistToolStripMenuItem.Click
        WatchList11_EditWatchList()
        Dim editForm As frmEditWatchlist
    End Sub

    Private Sub PTradesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PTradesToolStripMenuItem.Click
        ' This item passes 2 to Start_MDP. ToolStripMenuItem21 and the full-quote request handler
        ' pass 3. All three read the last selection from PublicDiff or their arguments, together
        ' with the mkt field.
        Start_MDP(PublicDiff.LastSelectedTicker, PublicDiff.LastSelectedSymbol, mkt, 2)
    End Sub

    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click
        Start_MDP(PublicDiff.LastSelectedTicker, PublicDiff.LastSelectedSymbol, mkt, 3)
    End Sub


    ''' <summary>
    ''' mode must be "Depth", "FullQout" or "TimeSales" (any case); any other value leaves qout
    ''' Nothing, and the next line throws. x and y must be numeric text for the Point conversion.
    ''' The Size is built width first, although the parameters list h before w.
    ''' </summary>
    Sub createFQT(ByVal mode As String, ByVal symbol As String, ByVal tickerid As String, ByVal x As String, ByVal y As String, ByVal col As System.Drawing.Color, ByVal txt As String, ByVal h As Integer, ByVal w As Integer)
        Dim qout As frmFullQutes
        Select Case mode
            Case "Depth"
                qout = New frmFullQutes(frmFullQutes.WindowMode.Depth)
            Case "FullQout"
                qout = New frmFullQutes(frmFullQutes.WindowMode.FullQout)
            Case "TimeSales"
                qout = New frmFullQutes(frmFullQutes.WindowMode.TimeSales)
        End Select
        qout.StartPosition = FormStartPosition.Manual
        qout.outCalled = True
        qout.SelectedSymbol = symbol
        qout.SelectedTicker = tickerid
        qout.Location = New Point(x, y)

        qout.Panel5.BackColor = col
        qout.mysize = New Size(w, h)
        qout.calledfromsetting = True
        ' Show is queued with BeginInvoke on this form, so it runs on this form's thread once the
        ' current message finishes, and createFQT returns before the window appears.
        Me.BeginInvoke(New Action(AddressOf qout.Show))

    End Sub

    ''' <summary>
    ''' One handler serves four controls' full-quote requests, and each goes to Start_MDP with 3.
    ''' </summary>
    Public Sub WatchList1_FullQouteRequest(ByVal SymbolName As String, ByVal Tid As String) Handles Igroup1.FullQouteRequest, Igroup2.FullQouteRequest, IgroupComp.FullQouteRequest, WatchList1.FullQouteRequest
        Start_MDP(Tid, SymbolName, mkt, 3)
    End Sub

    Public Sub Force_Logout()
        ' InLogout makes a second call return at once while the message box or the logout is still
        ' running. It is cleared only after LogoutToolStripMenuItem_Click returns.
        If InLogout Then Exit Sub
        InLogout = True
        ' IsTabadulHub chooses WhiteCompanyName as the box title; otherwise a fixed title is used.
        ' Lang 0 shows the English text and any other value shows the Arabic one.
        ' DefaultDesktopOnly shows the box on the default desktop.
        If IsTabadulHub Then
            If Lang = 0 Then
                MessageBox.Show("Your session has ended and you have been logged off from the server. Possible reasons: parallel login to the system from a different terminal.", WhiteCompanyName, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
            Else

                MessageBox.Show("لقد تم قطع اتصالك مع الخادم. الأسباب المحتملة: دخول إلى البرنامج بنفس اسم المستخدم من مكان آخر.", WhiteCompanyName, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
            End If
        Else


            If Lang = 0 Then
                MessageBox.Show("Your session has ended and you have been logged off from the server. Possible reasons: parallel login to the system from a different terminal.", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
            Else

                MessageBox.Show("لقد تم قطع اتصالك مع الخادم. الأسباب المحتملة: دخول إلى البرنامج بنفس اسم المستخدم من مكان آخر.", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
            End If
        End If
        ' restrating is set before the logout handler runs, so that handler can already see it.
        restrating = True
        LogoutToolStripMenuItem_Click(Nothing, Nothing)
        InLogout = False
    End Sub

    Private Sub WatchList1_RemoveFromWatchlist(ByVal SymbolName As System.Collections.ArrayList) Handles WatchList1.RemoveFromWatchlist
        Dim TID As Object
        Dim i As Integer
        For i = 0 To SymbolName.Count - 1
            ' Each symbol is resolved with GetTickerID and sent as a mode=-1 removal, one request
            ' per symbol.
            TID = GetTickerID(CStr(SymbolName(i)), "0", "")

            Dim qstring As String = ServerPath.ToString & "/api/MarketWatchActionAPI.php?mode=-1&showstatus=2&tickerId=" & TID
            Dim sq() As String = qstring.Split("="c)
            Dim str As String = SymbolName(i)

            ' Only the symbol's own entries (alone or with its market) are removed, with their commas.
            MyWebSymbols = RemoveSymbolFromList(MyWebSymbols, str)

            ' MyWebSymbols is already updated when this request runs, so it no longer lists the
            ' symbol even if GetSKPage throws.
            Dim sLine As Object = GetSKPage(qstring, False, "", 0, "", "", "", 10000, False, False)
        Next
    End Sub

    ''' <summary>
    ''' Each symbol is appended with a leading comma and no duplicate check. Appending to an empty
    ''' MyWebSymbols therefore starts it with ",", which ListHasSymbol ignores. There is no rollback
    ''' here, unlike WatchList11_AddToWatchList.
    ''' </summary>
    Private Sub WatchList1_AddToWatchList(ByVal SymbolName As System.Collections.ArrayList) Handles WatchList1.AddToWatchList
        Dim i As Integer
        For i = 0 To SymbolName.Count - 1
            MyWebSymbols += "," & SymbolName(i)
            Dim tid As Object = frmEditWatchlist.TickerIdOf(CStr(SymbolName(i)))
            Dim s As Object = ServerPath.ToString & "/api/MarketWatchActionAPI.php?mode=1&showstatus=2&tickerId=" & tid
            Dim t As String = GetSKPage(CStr(s), False, "", 0, "", "", "", 10000, False, False)
        Next
    End Sub

    ''' <summary>
    ''' The loop runs from 0 to 100 inclusive, so StartConsol is called 101 times. DoEvents after
    ''' each call lets pending window messages run between starts.
    ''' </summary>
    Public Sub DoSium()
        For i As Integer = 0 To 100
            StartConsol()
            Application.DoEvents()
        Next
    End Sub
End Class
End Namespace
