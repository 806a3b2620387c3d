' Part of the main MDI window: the form-wide state fields, the constructor, and handlers for
' menus, dock panes, the navigator tree and the positions-grid context menu. The positions-grid
' actions read the selected row's cells: column 1 is the symbol code, 2 the market name, 3 the
' quantity and 10 the customer. They resolve market and ticker ids through GetMarketID and
' GetTickerID before opening an order console or a chart. The dock handlers keep the watchlist's
' market subscription in step with its pane through the shared wasclosed flag, and they call
' checkWindows after each visibility change. Option Compare Text makes every string comparison
' here case-insensitive, including the tag and user-type checks.
Option Compare Text

Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Threading
Imports System.Timers.Timer
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports MeldeTo
Imports Charting
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting
Imports Infragistics.Shared


Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Dim ds As New MpTrades
    Public ForcedOUT As Boolean = False
    Dim FromHandler As Boolean = False

    Dim objCreated As Boolean = False
    Dim Obj_created As Boolean = False
    Dim DtMsgs As New DataTable

    ''' <summary>
    ''' A System.Timers.Timer with a 10000 ms interval. WithEvents lets an Elapsed handler elsewhere
    ''' in the class bind to it through Handles.
    ''' </summary>
    Private WithEvents LateDeleteFQ As New System.Timers.Timer(10000)

    Public allDone As Boolean = False
    ''' <summary>
    ''' Delegate wrapping loadChFromSetting, so that the method can be passed on or invoked with a
    ''' Hashtable argument.
    ''' </summary>
    Dim actLoadCH As New Action(Of Hashtable)(AddressOf loadChFromSetting)
    Dim splited As Boolean = False
    Dim test As Object

    ''' <summary>
    ''' Starts as the text "0" rather than an empty string.
    ''' </summary>
    Dim olduser2 As String = "0"
    Dim ToolSip As New ToolStripSeparator
    Private WithEvents ToolStripUltraCombo As New ToolUltraCombo
    Private WithEvents StandardItems1 As New StandardItems
    Dim med As New media
    Dim AddToCustomWL As New ToolStripButton
    Dim SYmbolInfo As New ToolStripLabel

    Private WithEvents stand2 As New mycolorpicker

    Dim AlertsList As New List(Of UltraDesktopAlert)

    ''' <summary>
    ''' New Bitmap(image) makes a fresh copy of each resource image, so this form owns the three
    ''' arrow/equal bitmaps it hands out.
    ''' </summary>
    Public ImageUpi As Bitmap = New Bitmap(My.Resources.ImageUpI)
    Public ImageDowni As Bitmap = New Bitmap(My.Resources.ImageDownI)
    Public ImageEqual As Bitmap = New Bitmap(My.Resources.Equal2)
    Public Q As New clsQueue
    Dim dsp As New DsPositions
    Private lastTime As Date = Now

    Public portFolioCalled As Boolean = False
    Dim playedX As Boolean = False
    Public ServerTimeVisted As Boolean = False

    Public tmpPositions As New System.Data.DataTable

    Dim loadingDone As Boolean = False
    Dim HasPrevilige As Boolean = False
    Dim CheckForPreviligesFinished As Boolean = False

    Dim myMainTitleText As String = ""
    Dim visR As Boolean = False
    Public isBinded As Boolean = False

    Dim Dsgrids As New DsDock
    Dim htmsgs As New Hashtable
    Dim activeht As New Hashtable

    Dim IsWorkingInTiming As Boolean = False
    ''' <summary>
    ''' Counter that starts at zero and is read together with PasswordExpirationAlertShown.
    ''' </summary>
    Dim TimeTillShowPassExpiredNotification As Integer = 0
    Dim PasswordExpirationAlertShown As Boolean = False

    Dim staticRunPending As Boolean = False
    Dim StaticRunCompleted As Boolean = False
    Dim tryies As Integer = 0

    Public InLogout As Boolean = False

    Public LangugeToggling As Boolean = False

    Dim CommissionDS As New DataSet
    Dim InCommissionCall As Boolean = False

    Dim ImLoggingout As Boolean = False

#Region "Function Set"

 
    Private Sub ClosePositionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    Private Sub MarketDepthToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SymbolChartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub




#End Region

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As EventArgs)
        Dim item As FrmNewWatchlist
        ' Assumes the active MDI child is a watchlist. Any other child makes the cast fail, and
        ' that exception is not caught here.
        item = CType(Me.ActiveMdiChild, FrmNewWatchlist)

        ' The filter text box is emptied before ClearSymbolsFilter runs, so the box and the
        ' applied filter agree before the layout reset.
        ttfilter.Text = ""

        ClearSymbolsFilter()
        item.WatchList1.RestWatchlistLayout()
    End Sub

#Region "Positons Grid CONTEXT MENU OPTs"
    Private Sub BuyOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The checked console-type option picks frmConsol3. Otherwise frmConsol4 is used, which
        ' receives fewer presets and no manual placement.
        If TLConsoleTypeOptions.Checked Then
            Try
                Dim SymCode As String = Selected_Row.Cells.Item(1).Value
                Dim MarketName As String = Selected_Row.Cells(2).Value.ToString.Trim
                Dim MarketID As String = GetMarketID(MarketName)
                Dim TickID As String = GetTickerID(SymCode, MarketID, "")
                ' Implicit conversion of the ticker id text to Integer. A non-numeric id throws
                ' here, and the Catch block below logs it.
                Dim mysymid As Integer = TickID
                Dim frmOrder As New frmConsol3
                ' Lang 0 gives the English caption; any other value gives the Arabic one.
                If Master.Lang = 0 Then
                    frmOrder.Text = "BUY"
                Else
                    frmOrder.Text = "شراء"
                End If
                Dim ss As String = SymCode
                frmOrder.Tag = "Called"
                frmOrder.CalledFromPos = True
                frmOrder.CalledSymid = mysymid
                frmOrder.myselectedS = SymCode

                ' Column 10 supplies the customer, and it is copied into CustFromPos so the
                ' console knows the order came from a position.
                frmOrder.CalledCust = Selected_Row.Cells(10).Value
                frmOrder.CustFromPos = frmOrder.CalledCust

                ' Both switches and their fonts are set explicitly, so the console opens showing
                ' buy as the active side.
                frmOrder.SwitchToBuy.Checked = True
                frmOrder.SwitchToSell.Checked = False
                frmOrder.SwitchToBuy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
                frmOrder.SwitchToSell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
                ' When the depth window is not shown alongside, the console is centred vertically
                ' at the left edge. For example, a working area 1040 high and a form 400 high give
                ' (1040 - 400) / 2 = 320, so it is placed at (10, 320).
                If Not tlShowDepthWithConsole.Checked Then

                    Dim screenHeight As Double = My.Computer.Screen.WorkingArea.Height
                    screenHeight -= frmOrder.Height
                    screenHeight /= 2
                    frmOrder.StartPosition = FormStartPosition.Manual
                    frmOrder.Location = New Point(10, screenHeight)
                End If

                frmOrder.Show()
                ' The switch image is set after Show, once the console has been displayed.
                frmOrder.Switch.Image = My.Resources.Buy_Switch2Ex


                If Master.UserType = "broker" Then
                End If
            Catch ex As Exception
                Master.Logger("MasterForm: BuyOpt ", Now, ex.ToString)
            End Try
        Else
            Try
                Dim SymCode As String = Selected_Row.Cells.Item(1).Value
                Dim MarketName As String = Selected_Row.Cells(2).Value.ToString.Trim
                Dim MarketID As String = GetMarketID(MarketName)
                Dim TickID As String = GetTickerID(SymCode, MarketID, "")
                Dim mysymid As Integer = TickID
                Dim frmOrder As New frmConsol4
                If Master.Lang = 0 Then
                    frmOrder.Text = "BUY"
                Else
                    frmOrder.Text = "شراء"
                End If
                Dim ss As String = SymCode
                frmOrder.Tag = "Called"
                frmOrder.CalledSymid = mysymid
                frmOrder.myselectedS = SymCode
                frmOrder.CalledFromPos = True
                frmOrder.CalledCust = Selected_Row.Cells(10).Value

                frmOrder.Show()
                frmOrder.Switch.Image = My.Resources.Buy_Switch2Ex

                If Master.UserType = "broker" Then
                End If
            Catch ex As Exception
                Master.Logger("MasterForm: BuyOpt ", Now, ex.ToString)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Despite the name, it opens a sell console for a long position and a buy console otherwise.
    ''' It uses the same frmConsol3/frmConsol4 split as BuyOpt_Click.
    ''' </summary>
    Private Sub SellOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem36.Click
        If TLConsoleTypeOptions.Checked Then
            Try

                Dim SymCode As String = Selected_Row.Cells.Item(1).Value
                Dim Symqty As String = Selected_Row.Cells.Item(3).Value
                Dim MarketName As String = Selected_Row.Cells(2).Value.ToString.Trim
                Dim MarketID As String = GetMarketID(MarketName)
                Dim TickID As String = GetTickerID(SymCode, MarketID, "")
                Dim mysymid As Integer = TickID
                ' Column 3 is read twice: once as text to prefill the quantity box, and once as an
                ' Integer that decides the mode.
                Dim qty As Integer = Selected_Row.Cells.Item(3).Value

                ' A positive quantity opens a sell order for the held amount. Zero or a negative
                ' quantity falls to the buy branch below.
                If qty > 0 Then

                    Dim frmOrder As New frmConsol3
                    If Master.Lang = 0 Then
                        frmOrder.Text = "Sell"
                        frmOrder.txtqty.Text = Symqty
                    Else
                        frmOrder.Text = "بيع"
                        frmOrder.txtqty.Text = Symqty
                    End If

                    Dim ss As String = SymCode
                    frmOrder.Tag = "Called"

                    frmOrder.CalledSymid = mysymid
                    frmOrder.myselectedS = SymCode
                    frmOrder.CalledFromPos = True
                    frmOrder.SwitchToSell.Checked = True
                    frmOrder.SwitchToSell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
                    frmOrder.SwitchToBuy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
                    frmOrder.SwitchToBuy.Checked = False
                    frmOrder.CalledCust = Selected_Row.Cells(10).Value
                    ' qtyFromPos carries the position quantity separately from the text shown in
                    ' txtqty.
                    frmOrder.qtyFromPos = Selected_Row.Cells(3).Value
                    frmOrder.CustFromPos = frmOrder.CalledCust
                    If Not tlShowDepthWithConsole.Checked Then

                        Dim screenHeight As Double = My.Computer.Screen.WorkingArea.Height
                        screenHeight -= frmOrder.Height
                        screenHeight /= 2
                        frmOrder.StartPosition = FormStartPosition.Manual
                        frmOrder.Location = New Point(10, screenHeight)
                    End If


                    frmOrder.Show()
                    ' DoEvents lets the newly shown console finish loading before cbosub is
                    ' assigned and the mode is applied.
                    Application.DoEvents()
                    ' Val returns 0 for empty or non-numeric text, so cbosub is only set when
                    ' column 9 holds a non-zero number.
                    If Val(Selected_Row.Cells(9).Value) <> 0 Then
                        frmOrder.cbosub.Value = Selected_Row.Cells(9).Value
                    End If
                    frmOrder.setSellMode()

                Else

                    Dim frmOrder As New frmConsol3
                    If Master.Lang = 0 Then
                        frmOrder.Text = "Buy"
                    Else
                        frmOrder.Text = "شراء"
                    End If

                    ' Buy mode is applied here before the console is shown, and again after Show
                    ' and the cbosub assignment further down.
                    frmOrder.setBuyMode()

                    Dim ss As String = SymCode
                    frmOrder.Tag = "Called"
                    frmOrder.CalledSymid = mysymid
                    frmOrder.myselectedS = SymCode
                    frmOrder.CalledCust = Selected_Row.Cells(10).Value
                    frmOrder.CalledFromPos = True
                    frmOrder.CalledCust = Selected_Row.Cells(10).Value
                    frmOrder.qtyFromPos = Selected_Row.Cells(3).Value
                    frmOrder.CustFromPos = frmOrder.CalledCust
                    If Not tlShowDepthWithConsole.Checked Then

                        Dim screenHeight As Double = My.Computer.Screen.WorkingArea.Height
                        screenHeight -= frmOrder.Height
                        screenHeight /= 2
                        frmOrder.StartPosition = FormStartPosition.Manual
                        frmOrder.Location = New Point(10, screenHeight)
                    End If
                    frmOrder.Show()
                    Application.DoEvents()

                    If Val(Selected_Row.Cells(9).Value) <> 0 Then
                        frmOrder.cbosub.Value = Selected_Row.Cells(9).Value
                    End If
                    frmOrder.setBuyMode()

                End If

            Catch ex As Exception

                ' Only the stack trace is logged here, whereas BuyOpt_Click logs the full
                ' exception text.
                Master.Logger("Postion grid ", Now, ex.StackTrace)

            End Try

        Else
            Try

                Dim SymCode As String = Selected_Row.Cells.Item(1).Value
                Dim Symqty As String = Selected_Row.Cells.Item(3).Value
                Dim MarketName As String = Selected_Row.Cells(2).Value.ToString.Trim
                Dim MarketID As String = GetMarketID(MarketName)
                Dim TickID As String = GetTickerID(SymCode, MarketID, "")
                Dim mysymid As Integer = TickID
                Dim qty As Integer = Selected_Row.Cells.Item(3).Value

                ' The frmConsol4 path keeps the same rule (positive quantity sells, otherwise
                ' buys), but the console opens at its default location.
                If qty > 0 Then

                    Dim frmOrder As New frmConsol4
                    If Master.Lang = 0 Then
                        frmOrder.Text = "Sell"
                        frmOrder.txtqty.Text = Symqty
                    Else
                        frmOrder.Text = "بيع"
                        frmOrder.txtqty.Text = Symqty
                    End If

                    Dim ss As String = SymCode
                    frmOrder.Tag = "Called"

                    frmOrder.CalledSymid = mysymid
                    frmOrder.myselectedS = SymCode
                    frmOrder.CalledFromPos = True
                    frmOrder.CalledCust = Selected_Row.Cells(10).Value
                    frmOrder.qtyFromPos = Selected_Row.Cells(3).Value
                    frmOrder.CustFromPos = frmOrder.CalledCust
                    frmOrder.Show()
                    Application.DoEvents()
                    If Val(Selected_Row.Cells(9).Value) <> 0 Then
                        frmOrder.cbosub.Value = Selected_Row.Cells(9).Value
                    End If
                    frmOrder.setSellMode()

                Else

                    Dim frmOrder As New frmConsol4
                    If Master.Lang = 0 Then
                        frmOrder.Text = "Buy"
                    Else
                        frmOrder.Text = "شراء"
                    End If

                    frmOrder.setBuyMode()

                    Dim ss As String = SymCode
                    frmOrder.Tag = "Called"
                    frmOrder.CalledSymid = mysymid
                    frmOrder.myselectedS = SymCode
                    frmOrder.CalledCust = Selected_Row.Cells(10).Value
                    frmOrder.CalledFromPos = True
                    frmOrder.CalledCust = Selected_Row.Cells(10).Value
                    frmOrder.qtyFromPos = Selected_Row.Cells(3).Value
                    frmOrder.CustFromPos = frmOrder.CalledCust
                    frmOrder.Show()
                    Application.DoEvents()
                    If Val(Selected_Row.Cells(9).Value) <> 0 Then
                        frmOrder.cbosub.Value = Selected_Row.Cells(9).Value
                    End If
                    frmOrder.setBuyMode()

                End If

            Catch ex As Exception

                Master.Logger("Postion grid ", Now, ex.StackTrace)

            End Try

        End If
    End Sub

    Private Sub UltraTree1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UltraTree1.MouseMove
        ' A drag starts only while a node is selected and the left button is held.
        If UltraTree1.SelectedNodes.Count <> 0 Then
            Dim selectedNode As UltraTree = CType(sender, UltraTree)
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                Dim currentMousePosition As New Point(e.X, e.Y)
                ' Builds the system drag-threshold box centred on the mouse-down point. With a
                ' DragSize of 4x4 and a press at (100,100), the box spans 98..102, so moving to
                ' (103,100) starts the drag.
                Dim dragRect As New Rectangle(lastMouseDownPoint, SystemInformation.DragSize)
                dragRect.X -= SystemInformation.DragSize.Width / 2
                dragRect.Y -= SystemInformation.DragSize.Height / 2
                If Not dragRect.Contains(currentMousePosition) Then

                    ' The double negative means "tag equals 1", compared case-insensitively. Only
                    ' such nodes can be dragged.
                    If Not (UltraTree1.SelectedNodes(0).Tag <> "1") Then


                        DrgItm.ItemId = 2
                        DrgItm.ItemName = UltraTree1.SelectedNodes(0).Text
                        DrgItm.ItemObj = UltraTree1.SelectedNodes(0).DataKey

                        ' The event is raised before DoDragDrop because DoDragDrop blocks until
                        ' the drop finishes. Listeners learn the item name, id and DataKey while
                        ' the drag is still in progress.
                        RaiseEvent SendDragedItem(DrgItm.itemType, DrgItm.ItemName, DrgItm.ItemId, DrgItm.ItemObj)
                        ' The payload is just the node text, offered with the Copy effect.
                        UltraTree1.DoDragDrop(UltraTree1.SelectedNodes(0).Text, DragDropEffects.Copy)

                    End If
                End If

            End If

        End If
    End Sub

    Private Sub ChartOpt_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem39.Click
        Dim SymbolName As String = Selected_Row.Cells(1).Value.ToString.Trim
        Dim NewMarketName As String = Selected_Row.Cells(2).Value.ToString.Trim
        Dim NewMarketID As String = GetMarketID(NewMarketName)
        Dim NewSymid As Object = GetTickerID(SymbolName, NewMarketID, "")
        ' ChartMkt is assigned before CallChart, so the chart opens against the row's market.
        ChartMkt = NewMarketName
        CallChart(NewSymid, SymbolName)
    End Sub

#End Region


    Private Sub ArgaamMarketPulseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArgaamMarketPulseToolStripMenuItem.Click
        Dim header As String = ""
        ' Both web-page menu items follow the same pattern: a localized header, then a fixed page
        ' opened through Master.Open_WEB_ContentPage with item-specific width and height values.
        If Master.Lang = 0 Then
            header = "Argaam Market Pulse"
        Else
            header = "أرقام - نبض السوق"
        End If
        Dim href As String = "http://www.webrss.com/get_mysite.php?mysiteId=16108"
        Master.Open_WEB_ContentPage(href, header, -1, -1, 610, 650, 0)
    End Sub
    Private Sub ArgaamMarketResearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArgaamMarketResearchToolStripMenuItem.Click
        Dim header As String = ""
        If Master.Lang = 0 Then
            header = "Argaam Market Research"
        Else
            header = "أرقام - بحث السوق"
        End If
        Dim href As String = "http://www.webrss.com/get_mysite.php?mysiteId=16110"
        Master.Open_WEB_ContentPage(href, header, -1, -1, 750, 300, 0)
    End Sub


    Private Sub AboutOTSToolStripMenuItem_Click(sender As Object, e As EventArgs)
        CallChart(2, "Emaar")
    End Sub

    Public Sub LogoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LogoutToolStripMenuItem.Click
        Try
            AppDomain.Unload(AppDomain.CurrentDomain)
        Catch ex As Exception

        End Try


        ' Spins until the Updating flag clears, so that logout does not begin while an update is
        ' in progress.
        While Updating

        End While
        Try
            ' restrating is set before the saved Refresh setting is reset to 0 and the server
            ' logout and GoingOut steps run, and these all happen before Application.Exit.
            restrating = True
            SaveSetting(AppName & UserType, "Login", "Refresh", 0)
            LogoutFromServer()
            GoingOut()

            Application.Exit()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub MiniWatchlistToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MiniWatchlistToolStripMenuItem.Click
        ' When the pane is about to reopen after PaneHidden removed its market, the market is
        ' added back to the connection manager and the flag is cleared, so it is re-added only
        ' once.
        If UltraDockManager1.ControlPanes("watchlist").Closed Then
            If wasclosed Then
                objfrmConnectionManager.addMarket(WatchList1.MarketName)
                wasclosed = False
            End If

        End If
        ' Toggles the pane either way; checkWindows then syncs the rest of the window with the new
        ' state.
        UltraDockManager1.ControlPanes("watchlist").Closed = Not UltraDockManager1.ControlPanes("watchlist").Closed
        checkWindows()
    End Sub

    Private Sub NavigatorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NavigatorToolStripMenuItem.Click

        UltraDockManager1.ControlPanes("nav").Closed = Not UltraDockManager1.ControlPanes("nav").Closed
        checkWindows()
    End Sub

    Private Sub InfoPanelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CashToolStrip.Click
        UltraDockManager1.ControlPanes("Balances").Closed = Not UltraDockManager1.ControlPanes("Balances").Closed
        checkWindows()
    End Sub
    Private Sub TLm1_Click(sender As Object, e As EventArgs)



        ' Ignored while loading. Any failure below is swallowed, including the case where the
        ' active child is not a chart form.
        If isloading() Then Return

        Try

            Dim ActiveForm As Charting.frmMainChartWpf = Me.ActiveMdiChild
            ActiveForm.LoadingFromChangePeriodFromMaster = True
            ' The chart cache is saved before the periods change, and
            ' LoadingFromChangePeriodFromMaster marks the reload as coming from this window.
            ActiveForm.savecach()

            ' A Daily master period is first replaced by the previous one, and the new minor
            ' period comes from the clicked item's Tag.
            If ActiveForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.Daily Then
                ActiveForm.MyMasterPeriod = ActiveForm.OLDmasterPeriod
            End If
            ActiveForm.MyMinorPeriod = CType(sender.tag, Charting.frmMainChartWpf.InerPeriods)
            ' If the master period is still Daily, an intraday minor period (1, 5, 15 or 60
            ' minutes, or hourly) switches it to Two_Days. Any other minor period switches it to
            ' Ten_Years.
            If ActiveForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.Daily Then

                Select Case ActiveForm.MyMinorPeriod
                    Case Charting.frmMainChartWpf.InerPeriods.sixtyM, Charting.frmMainChartWpf.InerPeriods.fifteenM, Charting.frmMainChartWpf.InerPeriods.fiveM, Charting.frmMainChartWpf.InerPeriods.hourly, Charting.frmMainChartWpf.InerPeriods.oneMinuteInterval
                        ActiveForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.Two_Days
                    Case Else
                        ActiveForm.MyMasterPeriod = Charting.frmMainChartWpf.MasterPeriods.Ten_Years
                End Select

            End If
            ' Flags the reload as needing server data and as master-initiated. Indicators are
            ' saved before doall rebuilds the chart.
            ActiveForm.NeedtocheckServer = True

            ActiveForm.calledFromMaster = True
            ActiveForm.SaveIndicators()
            ActiveForm.doall()
            ' Calling the MDI-activate handler directly refreshes this window for the chart's new
            ' period.
            frmNewMaster_MdiChildActivate(Nothing, Nothing)

        Catch ex As Exception

        End Try


    End Sub


    Private Sub UltraDockManager1_AfterHideFlyout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinDock.ControlPaneEventArgs) Handles UltraDockManager1.AfterHideFlyout
        checkWindows()
    End Sub

    Private Sub UltraDockManager1_BeforeToggleDockState(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinDock.CancelablePaneEventArgs) Handles UltraDockManager1.BeforeToggleDockState
        ' Every dock-state toggle is cancelled, so panes cannot be switched between docked and
        ' floating this way.
        e.Cancel = True

    End Sub

    Private Sub UltraDockManager1_PaneDisplayed(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinDock.PaneDisplayedEventArgs) Handles UltraDockManager1.PaneDisplayed
        ' Runs whenever any pane is displayed, and starts the news feed only if the news pane is
        ' open at that moment.
        If UltraDockManager1.ControlPanes("news").Closed Then

        Else
            NewsBar1.StartNews()
        End If

    End Sub

    Private Sub UltraDockManager1_PaneHidden(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinDock.PaneHiddenEventArgs) Handles UltraDockManager1.PaneHidden

        checkWindows()
        ' Hiding the watchlist pane unsubscribes its market and sets wasclosed.
        ' MiniWatchlistToolStripMenuItem_Click and the branch below use that flag to re-add the
        ' market.
        If UltraDockManager1.ControlPanes("watchlist").Closed Then
            objfrmConnectionManager.RemoveMkt(WatchList1.MarketName, False)
            wasclosed = True
        Else

            ' This branch does not reset wasclosed, unlike the menu handler.
            If wasclosed Then
                objfrmConnectionManager.addMarket(WatchList1.MarketName)

            End If
        End If


    End Sub


    Private Sub Igrid2_MouseClick(sender As Object, e As MouseEventArgs) Handles IGMesg.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Late-bound through sender: on a right-click the grid's selected rows take on the
            ' selected-cell appearance.
            sender.DisplayLayout.Override.SelectedRowAppearance = sender.DisplayLayout.Override.SelectedCellAppearance
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.

        Try
            ' Layout is suspended for all of the control setup and resumed before the font, border
            ' and image lists are filled.
            SuspendLayout()

            System.Windows.Forms.Form.CheckForIllegalCrossThreadCalls = False
            If Master.Lang = 0 Then
                InitializeComponent()
            Else
                InitializeComponent()
                ' The Arabic locale can only be applied after InitializeComponent has created the
                ' controls.
                Me.ApplyLocale("ar-JO")
            End If

            ShowHideControlsOnMainWindow()
            ' Alert settings that fail to load are ignored so that construction can continue.
            ' Errors from the other steps are shown in a message box.
            Try
                LoadAlertSettings()
            Catch ex As Exception

            End Try


            DoSomeStuffFromLoad()
            ResumeLayout()
            FillWLFonts()

            FillWLBorderStyles()
            FillWLImageNames()


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' Add any initialization after the InitializeComponent() call.
        RunEverySecondTimer = New System.Threading.Timer(AddressOf RunEverySecond, Nothing, 9000, -1)

    End Sub

End Class
End Namespace
