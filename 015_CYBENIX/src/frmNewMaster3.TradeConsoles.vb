' Opens trade consoles and other windows from the main form's menus and from the buy, chart, depth
' and pre-trade events of WatchList1, Igroup1, Igroup2 and IgroupComp. Each console path picks one
' of three forms from two menu toggles: a checked TLConsoleTypeOptions gives frmConsol3, otherwise
' tlWorkStation chooses frmConsol5 over frmConsol4. A console is configured (title, Tag "Called",
' CalledSymid, and sometimes customer data) before Show, and put in buy or sell mode after it; the
' menu handlers take the preset symbol from the active MDI child when it is a watch list or the
' order manager. StartConsol, the buy event and the chart event write the shared symb field, and
' StartConsol also fills in a console and clicks its submit button. Option Compare Text makes each
' = between strings here case-insensitive, while the InStr caret checks ask for binary comparison.
Option Compare Text

Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports WIE2
Imports WIE2.WIE

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a buy console for a fixed symbol with CalledSymid 2, then drives it like a user: a
    ''' random number from 1 to 10 in txtUName, quantity 100, market value on, and a click of
    ''' cmdSubmit. Nothing runs when IsTradingDisabled is set. The form follows TLConsoleTypeOptions
    ''' as in the menu handlers, with frmConsol4 when it is unchecked; tlWorkStation is not
    ''' consulted, so frmConsol5 is never used here.
    ''' </summary>
    Public Sub StartConsol()
        If IsTradingDisabled Then
            Exit Sub
        End If
        ' Randomize seeds Rnd from the system timer, so the number chosen below differs from run
        ' to run.
        Call Randomize()
        Dim nextPos As Double
        If Me.TLConsoleTypeOptions.Checked = False Then

            Dim frm As New frmConsol4
            ' Lang 0 gives the English title and any other value the Arabic one; the same test
            ' picks every title in this class.
            If Lang = 0 Then
                frm.Text = "BUY"
            Else
                frm.Text = "شراء"
            End If
            ' Writes the shared symb field with TIDVSSymbol's result for the fixed symbol; any
            ' other code reading symb afterwards sees this value.
            symb = TIDVSSymbol("EMAAR")
            ' Tag "Called" goes with a preset CalledSymid everywhere in this class; both are set
            ' before Show so they are in place when the form first appears.
            frm.Tag = "Called"
            frm.CalledSymid = 2
            ' Unless depth is shown with the console, the form is pinned 10 pixels from the left
            ' and centred vertically in the working area: (height − form height) / 2, e.g. (1040 −
            ' 400) / 2 = 320. The Double is converted to Integer for Point, so a half such as
            ' 319.5 rounds to the even 320.
            If tlShowDepthWithConsole.Checked = False Then
                nextPos = My.Computer.Screen.WorkingArea.Height
                nextPos = nextPos - frm.Height
                nextPos = nextPos / 2
                ' StartPosition must be Manual for Location to be honoured when the form is shown.
                frm.StartPosition = FormStartPosition.Manual
                frm.Location = New Point(10, nextPos)
            End If
            ' Show comes before setBuyMode and the field entries, so the mode and values are
            ' applied to a form that is already loaded and visible.
            frm.Show()
            frm.setBuyMode()
            ' Rnd lies in [0, 1), so the ceiling gives 1 to 10 (0 only if Rnd returns exactly 0);
            ' e.g. 0.37 × 10 = 3.7 → 4. The number is stored as its text.
            frm.txtUName.Text = Math.Ceiling(Rnd() * 10)
            ' The Leave handler is called directly, with no sender or arguments, to run its
            ' handling of the user name now instead of waiting for focus to leave the box.
            frm.txtUName_Leave(Nothing, Nothing)
            frm.txtqty.Value = 100
            ' DoEvents lets pending window messages from the steps above be processed before
            ' market value is switched on and the order is sent.
            System.Windows.Forms.Application.DoEvents()
            frm.chkMarketValue.Checked = True
            ' The CheckedChanged handler is also called directly, so its work is done before the
            ' submit click whether or not the property change raised the event.
            frm.chkMarketValue_CheckedChanged(Nothing, Nothing)
            ' PerformClick runs the submit button's Click handler as if the user had clicked it.
            frm.cmdSubmit.PerformClick()
            If UserType = "broker" Then
            End If
        Else

            ' The frmConsol3 path repeats the same steps, and also sets its buy/sell switch:
            ' SwitchToBuy checked in bold, SwitchToSell cleared in regular type.
            Dim f3 As New frmConsol3
            If Lang = 0 Then
                f3.Text = "BUY"
            Else
                f3.Text = "شراء"
            End If
            symb = TIDVSSymbol("EMAAR")
            f3.Tag = "Called"
            f3.CalledSymid = 2
            f3.SwitchToBuy.Checked = True
            f3.SwitchToBuy.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            f3.SwitchToSell.Font = New Font("Tahoma", 8.25!, FontStyle.Regular)
            f3.SwitchToSell.Checked = False

            If tlShowDepthWithConsole.Checked = False Then
                nextPos = My.Computer.Screen.WorkingArea.Height
                nextPos = nextPos - f3.Height
                nextPos = nextPos / 2
                f3.StartPosition = FormStartPosition.Manual
                f3.Location = New Point(10, nextPos)
            End If
            f3.Show()
            f3.setBuyMode()
            f3.txtUName.Text = Math.Ceiling(Rnd() * 10)
            f3.txtUName_Leave(Nothing, Nothing)
            f3.txtqty.Value = 100
            System.Windows.Forms.Application.DoEvents()
            f3.chkMarketValue.Checked = True
            f3.chkMarketValue_CheckedChanged(Nothing, Nothing)
            f3.cmdSubmit.PerformClick()
            If UserType = "broker" Then
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens a buy console for the row whose ticker ID arrives in TickerID; that value must convert
    ''' with CInt, or the InvalidCastException leaves this handler uncaught. The form follows the
    ''' same toggles as the menu handlers, but CalledSymid comes straight from the ticker ID, with
    ''' no lookup in the active child and no focus on cbSymbols.
    ''' </summary>
    Public Sub WatchList1_BuyEvent(SymbolName As String, TickerID As String) Handles WatchList1.BuyEvent
        If TLConsoleTypeOptions.Checked = True Then
            ' The trading-disabled and stream-edition exits apply only in this frmConsol3 branch;
            ' the frmConsol4 and frmConsol5 branches below open a console without those checks.
            If IsTradingDisabled Then
                Exit Sub
            End If
            If IsStreamEdtion = True Then
                Exit Sub
            End If
            ' symb is given the symbol name and at once overwritten with the ticker ID, so only
            ' TickerID counts; CInt then needs it to be numeric, e.g. "1234" → 1234.
            symb = SymbolName
            symb = TickerID
            Dim xTielerID As Integer = CInt(symb)
            Dim frm As New frmConsol3
            If Lang = 0 Then
                frm.Text = "BUY"
            Else
                frm.Text = "شراء"
            End If
            ' The shared symb ends holding TIDVSSymbol's result for the numeric ID, while the
            ' console itself receives the ID through CalledSymid.
            symb = TIDVSSymbol(CInt(symb))
            frm.Tag = "Called"
            frm.CalledSymid = xTielerID
            frm.SwitchToBuy.Checked = True
            frm.SwitchToBuy.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            frm.SwitchToSell.Font = New Font("Tahoma", 8.25!, FontStyle.Regular)
            frm.SwitchToSell.Checked = False
            Dim nextPos As Double
            If tlShowDepthWithConsole.Checked = False Then
                nextPos = My.Computer.Screen.WorkingArea.Height
                nextPos = nextPos - frm.Height
                nextPos = nextPos / 2
                frm.StartPosition = FormStartPosition.Manual
                frm.Location = New Point(10, nextPos)
            End If
            frm.Show()
            frm.setBuyMode()

        Else
            ' tlWorkStation picks frmConsol5 when checked and frmConsol4 otherwise; neither branch
            ' touches the buy/sell switch fonts, only calling setBuyMode after Show.
            If Not Me.tlWorkStation.Checked = True Then


                symb = SymbolName
                symb = TickerID
                Dim xTielerID As Integer = CInt(symb)
                Dim frm As New frmConsol4
                If Lang = 0 Then
                    frm.Text = "BUY"
                Else
                    frm.Text = "شراء"
                End If
                symb = TIDVSSymbol(CInt(symb))
                frm.Tag = "Called"
                frm.CalledSymid = xTielerID
                Dim nextPos As Double
                If tlShowDepthWithConsole.Checked = False Then
                    nextPos = My.Computer.Screen.WorkingArea.Height
                    nextPos = nextPos - frm.Height
                    nextPos = nextPos / 2
                    frm.StartPosition = FormStartPosition.Manual
                    frm.Location = New Point(10, nextPos)
                End If
                frm.Show()
                frm.setBuyMode()
            Else
                symb = SymbolName
                symb = TickerID
                Dim xTielerID As Integer = CInt(symb)
                Dim frm As New frmConsol5
                If Lang = 0 Then
                    frm.Text = "BUY"
                Else
                    frm.Text = "شراء"
                End If
                symb = TIDVSSymbol(xTielerID)
                frm.Tag = "Called"
                frm.CalledSymid = xTielerID
                Dim nextPos As Double
                If tlShowDepthWithConsole.Checked = False Then
                    nextPos = My.Computer.Screen.WorkingArea.Height
                    nextPos = nextPos - frm.Height
                    nextPos = nextPos / 2
                    frm.StartPosition = FormStartPosition.Manual
                    frm.Location = New Point(10, nextPos)
                End If
                frm.Show()
                frm.setBuyMode()

            End If
        End If


    End Sub

    ''' <summary>
    ''' Stores the symbol name in the shared symb field and opens a chart with the ticker ID and
    ''' that symbol.
    ''' </summary>
    Private Sub WatchList1_ChartEvent(SymbolName As String, TickerID As String) Handles WatchList1.ChartEvent
        symb = SymbolName
        CallChart(TickerID, symb)
    End Sub

    Private Sub WatchList1_EditWatchList() Handles WatchList1.EditWatchList
        showEditEvent()
    End Sub

    ''' <summary>
    ''' One handler serves market-depth requests from both group grids, the composite grid and the
    ''' watch list. Start_MDP takes the ticker ID first, then the symbol name, the shared mkt value
    ''' and 1; the pre-trades handler below passes 2 in that last place with otherwise equal
    ''' arguments.
    ''' </summary>
    Public Sub WatchList1_MarketDepthEvent(SymbolName As String, TickerID As String) Handles Igroup1.MarketDepthEvent, Igroup2.MarketDepthEvent, IgroupComp.MarketDepthEvent, WatchList1.MarketDepthEvent
        Call Start_MDP(TickerID, SymbolName, mkt, 1)
    End Sub

    Public Sub WatchList1_PreTradesEvent(SymbolName As String, TickerID As String) Handles Igroup1.PreTradesEvent, Igroup2.PreTradesEvent, IgroupComp.PreTradesEvent, WatchList1.PreTradesEvent
        Call Start_MDP(TickerID, SymbolName, mkt, 2)
    End Sub

    ''' <summary>
    ''' Opens the password page inside the application through Open_WEB_ContentPage; the query
    ''' string sets displayHeader, displayMenu, displayBreadCrumbs and displaySpace to 0, and the
    ''' title follows Lang.
    ''' </summary>
    Private Sub ChangePasswordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        Dim header, page As String

        header = ""
        If Lang = 0 Then
            header = "Change Password"
        Else
            header = "تغير كلمة السر "
        End If
        page = "/Pages/change_password.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Call Open_WEB_ContentPage(page, header, -1, -1, 750, 300, 0)
    End Sub

    Private Sub ModifyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModifyToolStripMenuItem.Click
        openProfile()
    End Sub

    ''' <summary>
    ''' Shows the About box modally, with BroadCastBackRequest before it and BroadCastFrontRequiest
    ''' after; ShowDialog blocks until the box closes, so the two calls bracket exactly the time it
    ''' is open.
    ''' </summary>
    Private Sub AboutPeltaRiaEBrokerageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutPeltaRiaEBrokerageToolStripMenuItem.Click
        Dim F As New frmAbout
        BroadCastBackRequest()
        F.StartPosition = FormStartPosition.CenterScreen
        F.ShowDialog()
        BroadCastFrontRequiest()
        ' A form shown with ShowDialog is not disposed when it closes, so Dispose releases it
        ' here.
        F.Dispose()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' The layout is saved (GoingOut, which may ask) before any form closes, as Logout does, and the main
        ' window's FormClosing skips it: Mono closes the forms one by one, and the login form, closed first,
        ' ends the message loop that the question needs. Closes every open form. A FormClosing handler that
        ' cancels can stop the exit.
        restrating = True
        GoingOut()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Opens a buy console of the type chosen by TLConsoleTypeOptions and tlWorkStation and, unless
    ''' DontAutoFillSymbolInConsole is set, presets its symbol from the active MDI child. A watch
    ''' list child (Tag "WL") gives its current ticker ID; an order child (Tag "order" or text
    ''' "Manage Orders") gives what GetTickerID finds for the selected row's Symbol and Mkt cells. A
    ''' symbol containing "^" is never preset. Errors outside the inner Try blocks reach the outer
    ''' Catch and are logged.
    ''' </summary>
    Private Sub NewTradeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewTradeToolStripMenuItem.Click
        Try
            If Me.TLConsoleTypeOptions.Checked = True Then

                Dim f3 As New frmConsol3
                f3.StartPosition = FormStartPosition.CenterScreen
                Try
                    If DontAutoFillSymbolInConsole = False Then
                        ' This branch does not test ActiveMdiChild for Nothing; with no active
                        ' child the property access throws, the empty Catch below absorbs it, and
                        ' the console opens with no preset symbol. The same happens if a child
                        ' tagged "WL" or "order" is not of the expected form type and the cast
                        ' fails.
                        If ActiveMdiChild.Tag IsNot Nothing Then
                            If ActiveMdiChild.Tag = "WL" Then
                                Dim xFrmNewWatchlist As FrmNewWatchlist = ActiveMdiChild
                                If IsNothing(xFrmNewWatchlist.WatchList1.Cticker.TickerID) = False Then
                                    ' A "^" anywhere in the alias skips the preset: e.g. "AB^C"
                                    ' gives InStr 3, which is > 0. CompareMethod.Binary makes this
                                    ' an exact character match despite Option Compare Text.
                                    If InStr(xFrmNewWatchlist.WatchList1.Cticker.SymbolAlias, "^", CompareMethod.Binary) > 0 Then
                                    Else
                                        Dim tst As String = xFrmNewWatchlist.WatchList1.Cticker.TickerID
                                        f3.CalledSymid = tst
                                        f3.Tag = "Called"

                                    End If
                                End If
                            Else
                                ' Option Compare Text already makes these comparisons
                                ' case-insensitive, so a Tag of "ORDER" matches, as does a child
                                ' titled "manage orders".
                                If (ActiveMdiChild.Tag.ToString.ToLower = "order") Or (ActiveMdiChild.Text = "Manage Orders") Then
                                    Dim xManOrd As frmManagorderGrouped = ActiveMdiChild
                                    ' Without a selected row nothing is preset and the console
                                    ' opens empty.
                                    If IsNothing(xManOrd.IgroupMaster.Selected_Row) = False Then
                                        If InStr(xManOrd.IgroupMaster.Selected_Row.Cells("Symbol").Value.ToString, "^", CompareMethod.Binary) > 0 Then
                                        Else
                                            ' GetTickerID receives the row's Symbol text, "0" and
                                            ' the Mkt text; its result is turned into a string
                                            ' before going to CalledSymid.
                                            Dim tst As String = GetTickerID(xManOrd.IgroupMaster.Selected_Row.Cells("Symbol").Value.ToString, "0", xManOrd.IgroupMaster.Selected_Row.Cells("Mkt").Value.ToString).ToString
                                            f3.CalledSymid = tst
                                            f3.Tag = "Called"
                                        End If
                                    Else
                                    End If
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception

                End Try

                ' Only this frmConsol3 branch moves the console to the left edge when depth is not
                ' shown with it; frmConsol4 and frmConsol5 from this menu stay centred on screen.
                If tlShowDepthWithConsole.Checked = False Then
                    Dim nextPos As Double
                    nextPos = My.Computer.Screen.WorkingArea.Height
                    nextPos = nextPos - f3.Height
                    nextPos = nextPos / 2
                    f3.StartPosition = FormStartPosition.Manual
                    f3.Location = New Point(10, nextPos)
                End If
                f3.Show()
                ' Focus goes to the symbol box so a symbol can be typed at once; setBuyMode
                ' follows it.
                f3.cbSymbols.Focus()
                f3.setBuyMode()
            Else
                If Not Me.tlWorkStation.Checked = True Then

                    Dim frm As frmConsol4
                    ' frmConsol4 gets the positions table and cash data, with True, for every
                    ' non-broker user, and for a broker only when tlSelectCustomerinConsole is
                    ' checked; a broker without it gets the parameterless form. If Port4NewConsole
                    ' is Nothing, reading .dt throws and the outer Catch logs it, so this console
                    ' does not open.
                    If UserType = "broker" Then
                        If tlSelectCustomerinConsole.Checked Then
                            frm = New frmConsol4(UczPositions1.Port4NewConsole.dt, UczCashCntrl1.Cash4NewConsole, True)
                        Else
                            frm = New frmConsol4
                        End If
                    Else
                        frm = New frmConsol4(UczPositions1.Port4NewConsole.dt, UczCashCntrl1.Cash4NewConsole, True)
                    End If
                    frm.StartPosition = FormStartPosition.CenterScreen
                    Try
                        If DontAutoFillSymbolInConsole = False Then
                            ' This branch checks ActiveMdiChild for Nothing first, so with no
                            ' active child it skips the preset instead of going through the Catch.
                            If IsNothing(ActiveMdiChild) = False Then
                                If ActiveMdiChild.Tag IsNot Nothing Then
                                    If ActiveMdiChild.Tag = "WL" Then
                                        Dim xFrmNewWatchlist As FrmNewWatchlist = ActiveMdiChild
                                        If IsNothing(xFrmNewWatchlist.WatchList1.Cticker.TickerID) = False Then
                                            If InStr(xFrmNewWatchlist.WatchList1.Cticker.SymbolAlias, "^", CompareMethod.Binary) > 0 Then
                                            Else
                                                Dim tst As String = xFrmNewWatchlist.WatchList1.Cticker.TickerID
                                                frm.CalledSymid = tst
                                                frm.Tag = "Called"

                                            End If
                                        End If
                                    Else
                                        If (ActiveMdiChild.Tag.ToString.ToLower = "order") Or (ActiveMdiChild.Text = "Manage Orders") Then
                                            Dim xManOrd As frmManagorderGrouped = ActiveMdiChild
                                            If IsNothing(xManOrd.IgroupMaster.Selected_Row) = False Then
                                                If InStr(xManOrd.IgroupMaster.Selected_Row.Cells("Symbol").Value.ToString, "^", CompareMethod.Binary) > 0 Then
                                                Else
                                                    Dim tst As String = GetTickerID(xManOrd.IgroupMaster.Selected_Row.Cells("Symbol").Value.ToString, "0", xManOrd.IgroupMaster.Selected_Row.Cells("Mkt").Value.ToString).ToString
                                                    frm.CalledSymid = tst
                                                    frm.Tag = "Called"
                                                End If
                                            Else
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' A failure while reading the active child logs the error, and the
                        ' console still opens, as in the other two branches.
                    Catch ex As Exception
                        Logger("Loading new Console ", Now, ex.ToString)
                    End Try
                    frm.Show()
                    frm.cbSymbols.Focus()
                    frm.setBuyMode()
                Else
                    ' frmConsol5 gets no constructor data; when tlSelectCustomerinConsole is
                    ' checked it receives CalledWithUserID and the positions and cash data through
                    ' properties, but only inside the two preset paths, so a console opened with
                    ' no preset symbol gets none of them.
                    Dim f3 As New frmConsol5
                    f3.StartPosition = FormStartPosition.CenterScreen
                    Try
                        If DontAutoFillSymbolInConsole = False Then
                            If ActiveMdiChild.Tag IsNot Nothing Then
                                If ActiveMdiChild.Tag = "WL" Then
                                    Dim xFrmNewWatchlist As FrmNewWatchlist = ActiveMdiChild
                                    If IsNothing(xFrmNewWatchlist.WatchList1.Cticker.TickerID) = False Then
                                        If InStr(xFrmNewWatchlist.WatchList1.Cticker.SymbolAlias, "^", CompareMethod.Binary) > 0 Then
                                        Else
                                            Dim tst As String = xFrmNewWatchlist.WatchList1.Cticker.TickerID
                                            f3.CalledSymid = tst
                                            f3.Tag = "Called"
                                            ' Each source is copied only when it is not Nothing; a
                                            ' failure here is swallowed, so the console still
                                            ' opens with its symbol set.
                                            If tlSelectCustomerinConsole.Checked Then
                                                f3.CalledWithUserID = True
                                                Try
                                                    If IsNothing(UczPositions1.Port4NewConsole) = False Then
                                                        f3.TempDTPort = UczPositions1.Port4NewConsole.dt
                                                    End If
                                                    If IsNothing(UczCashCntrl1.Cash4NewConsole) = False Then
                                                        f3.TempCashData = UczCashCntrl1.Cash4NewConsole
                                                    End If
                                                Catch ex As Exception

                                                End Try
                                            End If

                                        End If
                                    End If
                                Else
                                    If (ActiveMdiChild.Tag.ToString.ToLower = "order") Or (ActiveMdiChild.Text = "Manage Orders") Then
                                        Dim xManOrd As frmManagorderGrouped = ActiveMdiChild
                                        If IsNothing(xManOrd.IgroupMaster.Selected_Row) = False Then
                                            If InStr(xManOrd.IgroupMaster.Selected_Row.Cells("Symbol").Value.ToString, "^", CompareMethod.Binary) > 0 Then
                                            Else
                                                Dim tst As String = GetTickerID(xManOrd.IgroupMaster.Selected_Row.Cells("Symbol").Value.ToString, "0", xManOrd.IgroupMaster.Selected_Row.Cells("Mkt").Value.ToString).ToString
                                                f3.CalledSymid = tst
                                                f3.Tag = "Called"
                                                If tlSelectCustomerinConsole.Checked Then
                                                    f3.CalledWithUserID = True
                                                    Try
                                                        If IsNothing(UczPositions1.Port4NewConsole) = False Then
                                                            f3.TempDTPort = UczPositions1.Port4NewConsole.dt
                                                        End If
                                                        If IsNothing(UczCashCntrl1.Cash4NewConsole) = False Then
                                                            f3.TempCashData = UczCashCntrl1.Cash4NewConsole
                                                        End If
                                                    Catch ex As Exception

                                                    End Try
                                                End If
                                            End If
                                        Else
                                        End If
                                    End If
                                End If
                            End If

                        End If
                    Catch ex As Exception

                    End Try

                    f3.Show()
                    f3.cbSymbols.Focus()
                    f3.setBuyMode()


                End If
            End If
        Catch ex As Exception
            ' The outer Catch logs a caption, the current time and the whole exception text; a
            ' failure after Show leaves the console already shown open.
            Logger("Luanching a console : ", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a sell console the same way the buy menu does, ending in setSellMode instead. The
    ''' Symbol and Mkt cell values go to InStr and GetTickerID without ToString, so they are
    ''' converted to strings implicitly.
    ''' </summary>
    Private Sub NewSellToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewSellToolStripMenuItem.Click
        If Me.TLConsoleTypeOptions.Checked = True Then


            Dim f3 As New frmConsol3
            f3.StartPosition = FormStartPosition.CenterScreen
            Try
                If DontAutoFillSymbolInConsole = False Then
                    ' These tests do not first check ActiveMdiChild or its Tag for Nothing; with
                    ' no active child, or a child with no Tag, the checks end in an exception that
                    ' the empty Catch takes, and the console opens with no preset symbol.
                    If (ActiveMdiChild.Tag = "WL") Then
                        Dim xFrmNewWatchlist As FrmNewWatchlist = ActiveMdiChild
                        If IsNothing(xFrmNewWatchlist.WatchList1.Cticker.TickerID) = False Then
                            If InStr(xFrmNewWatchlist.WatchList1.Cticker.SymbolAlias, "^", CompareMethod.Binary) > 0 Then
                            Else
                                Dim tst As String = xFrmNewWatchlist.WatchList1.Cticker.TickerID
                                f3.CalledSymid = tst
                                f3.Tag = "Called"


                            End If
                        End If
                    Else
                        If (ActiveMdiChild.Tag.tolower = "order") Or (ActiveMdiChild.Text = "Manage Orders") Then
                            Dim xManOrd As frmManagorderGrouped = ActiveMdiChild
                            If IsNothing(xManOrd.IgroupMaster.Selected_Row) = False Then
                                If InStr(xManOrd.IgroupMaster.Selected_Row.Cells("Symbol").Value, "^", CompareMethod.Binary) > 0 Then
                                Else
                                    Dim tst As String = GetTickerID(xManOrd.IgroupMaster.Selected_Row.Cells("Symbol").Value, "0", xManOrd.IgroupMaster.Selected_Row.Cells("Mkt").Value)
                                    f3.CalledSymid = tst
                                    f3.Tag = "Called"

                                End If
                            Else
                            End If

                        End If

                    End If

                End If
            Catch ex As Exception

            End Try
            ' As in the buy menu, only frmConsol3 is moved to the left edge when depth is not
            ' shown with it.
            If tlShowDepthWithConsole.Checked = False Then
                Dim nextPos As Double
                nextPos = My.Computer.Screen.WorkingArea.Height
                nextPos = nextPos - f3.Height
                nextPos = nextPos / 2
                f3.StartPosition = FormStartPosition.Manual
                f3.Location = New Point(10, nextPos)
            End If
            f3.Show()
            f3.cbSymbols.Focus()
            f3.setSellMode()
        Else

            ' This handler has no outer Try. An error while building frmConsol4 is logged and no
            ' console opens.
            If Not Me.tlWorkStation.Checked = True Then
                Dim frm As frmConsol4
                Try
                If UserType = "broker" Then
                    If tlSelectCustomerinConsole.Checked Then
                        frm = New frmConsol4(UczPositions1.Port4NewConsole.dt, UczCashCntrl1.Cash4NewConsole, True)
                    Else
                        frm = New frmConsol4
                    End If
                Else
                    frm = New frmConsol4(UczPositions1.Port4NewConsole.dt, UczCashCntrl1.Cash4NewConsole, True)
                End If
                Catch ex As Exception
                    Logger("Luanching a console : ", Now, ex.ToString)
                    Exit Sub
                End Try
                frm.StartPosition = FormStartPosition.CenterScreen
                Try
                    If DontAutoFillSymbolInConsole = False Then
                        ' Here the child is checked for Nothing but its Tag is not; a child
                        ' without a Tag still ends in the empty Catch with no preset symbol.
                        If IsNothing(ActiveMdiChild) = False Then

                            If (ActiveMdiChild.Tag = "WL") Then
                                Dim xFrmNewWatchlist As FrmNewWatchlist = ActiveMdiChild
                                If IsNothing(xFrmNewWatchlist.WatchList1.Cticker.TickerID) = False Then
                                    If InStr(xFrmNewWatchlist.WatchList1.Cticker.SymbolAlias, "^", CompareMethod.Binary) > 0 Then
                                    Else
                                        Dim tst As String = xFrmNewWatchlist.WatchList1.Cticker.TickerID
                                        frm.CalledSymid = tst
                                        frm.Tag = "Called"


                                    End If
                                End If
                            Else
                                If (ActiveMdiChild.Tag.tolower = "order") Or (ActiveMdiChild.Text = "Manage Orders") Then
                                    Dim xManOrd As frmManagorderGrouped = ActiveMdiChild
                                    If IsNothing(xManOrd.IgroupMaster.Selected_Row) = False Then
                                        If InStr(xManOrd.IgroupMaster.Selected_Row.Cells("Symbol").Value, "^", CompareMethod.Binary) > 0 Then
                                        Else
                                            Dim tst As String = GetTickerID(xManOrd.IgroupMaster.Selected_Row.Cells("Symbol").Value, "0", xManOrd.IgroupMaster.Selected_Row.Cells("Mkt").Value)
                                            frm.CalledSymid = tst
                                            frm.Tag = "Called"

                                        End If
                                    Else
                                    End If
                                End If
                            End If


                        End If
                    End If
                Catch ex As Exception

                End Try
                frm.Show()
                frm.cbSymbols.Focus()
                frm.setSellMode()
            Else
                ' objmaster5 follows the frmConsol5 path of the buy menu, including customer data
                ' only inside the two preset paths.
                Dim objmaster5 As New frmConsol5
                objmaster5.StartPosition = FormStartPosition.CenterScreen
                Try
                    If DontAutoFillSymbolInConsole = False Then
                        If (ActiveMdiChild.Tag = "WL") Then
                            Dim xFrmNewWatchlist As FrmNewWatchlist = ActiveMdiChild
                            If IsNothing(xFrmNewWatchlist.WatchList1.Cticker.TickerID) = False Then
                                If InStr(xFrmNewWatchlist.WatchList1.Cticker.SymbolAlias, "^", CompareMethod.Binary) > 0 Then
                                Else
                                    Dim tst As String = xFrmNewWatchlist.WatchList1.Cticker.TickerID
                                    objmaster5.CalledSymid = tst
                                    objmaster5.Tag = "Called"
                                    If tlSelectCustomerinConsole.Checked Then
                                        objmaster5.CalledWithUserID = True
                                        Try
                                            If IsNothing(UczPositions1.Port4NewConsole) = False Then
                                                objmaster5.TempDTPort = UczPositions1.Port4NewConsole.dt
                                            End If
                                            If IsNothing(UczCashCntrl1.Cash4NewConsole) = False Then
                                                objmaster5.TempCashData = UczCashCntrl1.Cash4NewConsole
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If

                                End If
                            End If

                        Else
                            ' This Tag test has no ToLower; Option Compare Text still makes it
                            ' match "Order" or "ORDER".
                            If (ActiveMdiChild.Tag = "order") Or (ActiveMdiChild.Text = "Manage Orders") Then
                                Dim xManOrd As frmManagorderGrouped = ActiveMdiChild
                                If IsNothing(xManOrd.IgroupMaster.Selected_Row) = False Then
                                    If InStr(xManOrd.IgroupMaster.Selected_Row.Cells("Symbol").Value, "^", CompareMethod.Binary) > 0 Then
                                    Else
                                        Dim tst As String = GetTickerID(xManOrd.IgroupMaster.Selected_Row.Cells("Symbol").Value, "0", xManOrd.IgroupMaster.Selected_Row.Cells("Mkt").Value)
                                        objmaster5.CalledSymid = tst
                                        objmaster5.Tag = "Called"
                                        If tlSelectCustomerinConsole.Checked Then
                                            objmaster5.CalledWithUserID = True
                                            Try
                                                If IsNothing(UczPositions1.Port4NewConsole) = False Then
                                                    objmaster5.TempDTPort = UczPositions1.Port4NewConsole.dt
                                                End If
                                                If IsNothing(UczCashCntrl1.Cash4NewConsole) = False Then
                                                    objmaster5.TempCashData = UczCashCntrl1.Cash4NewConsole
                                                End If
                                            Catch ex As Exception

                                            End Try
                                        End If

                                    End If
                                Else
                                End If

                            End If

                        End If
                    End If
                Catch ex As Exception

                End Try

                objmaster5.Show()
                objmaster5.cbSymbols.Focus()
                objmaster5.setSellMode()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs when IGMesg lays out its grid: loadingGrid is set to True before ReflictTemplateView is
    ''' called, and nothing here sets it back, so it stays True after this handler unless other code
    ''' clears it.
    ''' </summary>
    Private Sub UltraGrid2_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles IGMesg.InitializeLayout
        loadingGrid = True
        ReflictTemplateView()
    End Sub

    Private Sub UltraGrid2_MouseDown(sender As Object, e As MouseEventArgs)
        Try

        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
