' Builds and opens a prefilled stop-loss trigger window for a selected position row, deletes
' trigger orders on the server, and handles a set of menu and toolbar clicks. The stop-loss path
' reads one position row, collects the serials of same-ticker, same-custodian triggers already in
' the triggers grid that have the same side and direction, and hands them with the prefilled
' values to a frmTPSL that is shown without blocking. Most handlers either flip a per-user
' registry value with GetSetting/SaveSetting and mirror it in a menu check mark, flip a dock pane
' and then call checkWindows, or build a server URL with every display flag set to 0 and pass it
' to openWebPage with the clicked item's text as the window title. Option Compare Text makes every
' string "=" comparison here case-insensitive, including the "Sell"/"Buy", "LT"/"GTE" and "MKT"
' checks.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Threading
Imports Newtonsoft.Json

Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports Excel = Microsoft.Office.Interop.Excel
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.OleDb
Imports RemotingEventsCharts

Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports System.Deployment.Application

Namespace CYBENIX

    Partial Public Class frmNewMaster3
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Opens the stop-loss form for the selected position. A long position (quantity above
        ''' zero) gets a sell trigger when the last price falls to or below the stop price. A short
        ''' or zero position gets a buy trigger when it rises to or above it. Any exception is logged
        ''' and ends the method with no form shown.
        ''' </summary>
        Private Sub DoSetStopLoss4PosCntrl(ByVal Pos_Selected_Row As UltraGridRow)
            Try
                ' Holds the serials (cell 0) of existing triggers matched in the grid scan below;
                ' it is passed to the form only when at least one row matched.
                Dim Triggers4Delete As New List(Of String)
                Dim _Symbol As String = CType(Pos_Selected_Row.Cells(2).Value, String)
                Dim Ticker As String = CType(Pos_Selected_Row.Cells(1).Value, String)
                ' The result is later passed through CInt, so a ticker id that is not numeric
                ' throws there, and the Catch logs it before any form is shown.
                Dim tickerId As String = GetTickerID(Ticker, "1", _Symbol)

                ' The sign of this comma-stripped quantity decides buy versus sell below; CDbl on
                ' an empty or non-numeric value throws and ends the method through the Catch.
                Dim Qty As String = ModAll.StripCommas(Pos_Selected_Row.Cells(3).Value)
                Dim Custodian As String = CType(Pos_Selected_Row.Cells(10).Value, String)
                ' An empty or "MKT" custodian becomes "0" before it is compared with each trigger
                ' row's custodian cell and sent as custodianId, so both uses see the same value.
                If Custodian = "" Or Custodian = "MKT" Then
                    Custodian = "0"
                End If
                Dim AvgPrice As String = ModAll.StripCommas(Pos_Selected_Row.Cells(17).Value)
                ' A zero average price is blanked, so the condition price box is left empty rather
                ' than showing 0, and opamount receives "".
                If Val(AvgPrice) = 0.0 Then
                    AvgPrice = ""
                End If

                ' Val never throws and gives 0 for text it cannot read, so a blank cell 18 falls
                ' through to the "available" column. Abs keeps the trigger quantity positive for
                ' short positions, e.g. "-1,500" becomes "-1500", then -1500, then 1500.
                Dim QTY4Trigger As String = Math.Abs(CDec(Val(ModAll.StripCommas(Pos_Selected_Row.Cells(18).Value))))
                If Val(QTY4Trigger) = 0.0 Then
                    QTY4Trigger = Math.Abs(CDec(Val(ModAll.StripCommas(Pos_Selected_Row.Cells("available").Value))))
                End If

                Dim OP, TradeMode As String
                Dim DecimalFormat As Integer = 0
                Dim DecimalPrecisionPrice As Integer = 5
                ' These lookups replace the starting values of 0 and 5 and set the decimal places
                ' of the quantity text and the price text shown in the form.
                DecimalFormat = GetQtyDecimal(CInt(tickerId))
                DecimalPrecisionPrice = TickerIdVsPrecision(CInt(tickerId))

                Dim SetStopLoss As New frmTPSL
                SetStopLoss.lblPrice.Text = "Stop Loss Price"
                SetStopLoss.Text = "Set Stop Loss ~ " & Ticker & "@" & _Symbol
                SetStopLoss.lblUName.Text = mappedUserId & " - " & Me.TlAccountName.Text

                Dim rw As UltraGridRow
                ' Scans every row of the triggers grid. A long position collects Sell triggers
                ' with LT or LTE, and a flat or short position collects Buy triggers with GT or
                ' GTE, in both cases only for the same ticker id (cell 1) and custodian (cell 8).
                ' "And" evaluates every condition; it does not stop at the first false one.
                For Each rw In Me.TriggersCntrl1.TriggersGrid.Rows

                    If CDbl(Qty) > 0 Then

                        If tickerId = rw.Cells(1).Value And Custodian = rw.Cells(8).Value And rw.Cells(4).Value = "Sell" And (rw.Cells(15).Value = "LT" Or rw.Cells(15).Value = "LTE") Then

                            Triggers4Delete.Add(CStr(rw.Cells(0).Value))

                        End If
                    Else
                        If tickerId = rw.Cells(1).Value And Custodian = rw.Cells(8).Value And rw.Cells(4).Value = "Buy" And (rw.Cells(15).Value = "GT" Or rw.Cells(15).Value = "GTE") Then

                            Triggers4Delete.Add(CStr(rw.Cells(0).Value))

                        End If
                    End If

                Next

                ' The direction chosen here pairs the operator, its label and the trade mode: long
                ' gives "LTE", "<=" and "-1" in sell mode, and flat or short gives "GTE", ">=" and
                ' "1" in buy mode.
                If CDbl(Qty) > 0 Then
                    OP = "LTE"
                    SetStopLoss.lblGTLT.Text = "<="
                    TradeMode = "-1"
                    SetStopLoss.SetSellMode()
                    SetStopLoss.IsQtyPositive = True
                Else
                    OP = "GTE"
                    SetStopLoss.lblGTLT.Text = ">="
                    TradeMode = "1"
                    SetStopLoss.SetBuyMode()
                    SetStopLoss.IsQtyPositive = False
                End If

                ' The row's last price (cell 4) is passed without commas as the form's current
                ' price.
                SetStopLoss.CurrentLastPrice = ModAll.StripCommas(Pos_Selected_Row.Cells(4).Value)
                SetStopLoss.IsStopLoass = True

                SetStopLoss.txtUserID.Text = mappedUserId
                SetStopLoss.userId = mappedUserId
                SetStopLoss.triggerType = "ORDR"

                SetStopLoss.tickerId = tickerId
                SetStopLoss.Op = OP
                ' Together with Op and opamount, condition "LAST" describes the rule "last price
                ' <= or >= amount" that lblGTLT shows.
                SetStopLoss.condition = "LAST"
                SetStopLoss.Symbol = Ticker

                SetStopLoss.txtSymbol.Text = Ticker & "@" & _Symbol
                SetStopLoss.tradeMode = TradeMode
                ' The text box shows the quantity formatted with the ticker's decimal places, a
                ' leading digit, no parentheses for negatives and grouped digits, e.g. 1500 with 0
                ' places becomes "1,500". The raw unformatted value goes to quantity.
                SetStopLoss.txtQty.Text = FormatNumber(CDec(QTY4Trigger), DecimalFormat, TriState.True, TriState.False, TriState.True)

                SetStopLoss.quantity = QTY4Trigger
                SetStopLoss.limitAmount = "0"
                SetStopLoss.expiration = "0"

                ' The condition price is prefilled with the average cost when it is known, e.g.
                ' "12.5" with a price precision of 3 shows "12.500".
                If Val(AvgPrice) > 0.0 Then
                    SetStopLoss.txtConditionPrice.Text = FormatNumber(CDec(AvgPrice), DecimalPrecisionPrice, TriState.True, TriState.False, TriState.True)
                Else
                    SetStopLoss.txtConditionPrice.Text = ""
                End If

                ' Receives the raw average price, which is "" when the average was zero.
                SetStopLoss.opamount = AvgPrice

                SetStopLoss.custodianId = Custodian
                SetStopLoss.triggerAction = "add"
                SetStopLoss.UserEmail = MappedEmail

                SetStopLoss.CBOTriggExp.SelectedIndex = 5
                Dim YearAfter As DateTime
                YearAfter = Now.AddYears(1)
                ' The expiry is the number of days from now to the same moment a year later: 365,
                ' or 366 when the span includes 29 February.
                SetStopLoss.expire = DateAndTime.DateDiff(DateInterval.Day, Now, YearAfter)

                SetStopLoss.outputType = "xml"
                ' With no matches, ToDeleteList keeps whatever value the form gives it by default.
                If Triggers4Delete.Count() = 0 Then
                Else
                    SetStopLoss.ToDeleteList = Triggers4Delete
                End If

                ' Show does not block, so this method returns as soon as the window is open and
                ' focus is placed on the submit button.
                SetStopLoss.Show()

                SetStopLoss.btnSubmit.Focus()

            Catch ex As Exception
                Logger("Main: DoSetStopLoss4PosCntrl ", Now, ex.ToString)
            End Try
        End Sub
        ''' <summary>
        ''' Sends the serial and the mapped user id as query parameters to the delete endpoint
        ''' through GetSKPage. Any exception is swallowed, and the function then returns its default
        ''' value, False.
        ''' </summary>
        Private Function DeleteTriggerOrder(ByVal Serial As String) As Boolean
            Try

                Dim url As String
                url = ServerPath.ToString & "/api/DeleteTriggerAPI.php" & "?serial=" & Serial & "&userid=" & mappedUserId

                Dim html As String = GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)

                ' InStr is 1-based and returns 0 when the text is missing or html is empty. Text
                ' comparison matches "success" in any letter case anywhere in the reply.
                Dim l As Integer = InStr(1, html, "success", CompareMethod.Text)

                If l > 0 Then


                    Return True


                Else


                    Return False


                End If


            Catch ex As Exception

            End Try
        End Function
        ''' <summary>
        ''' Flips a registry value between "2" and "1", and the check mark shows "1". When the value
        ''' is missing it is read as "2", so the first click writes "1" and checks the item.
        ''' </summary>
        Private Sub tlDepthOption_Click(sender As Object, e As EventArgs) Handles tlDepthOption.Click
            Dim State As String

            State = GetSetting("CybenixTrader", "Depth", "State", "2")
            If State = "2" Then
                SaveSetting("CybenixTrader", "Depth", "State", "1")
                tlDepthOption.Checked = True

            Else
                SaveSetting("CybenixTrader", "Depth", "State", "2")
                tlDepthOption.Checked = False
            End If
        End Sub
        ''' <summary>
        ''' The value defaults to "1", so the first click writes "0" and clears the check. Any value
        ''' other than "1" counts as off, and the next click writes "1".
        ''' </summary>
        Private Sub tlAutoRunApprove_Click(sender As Object, e As EventArgs) Handles tlAutoRunApprove.Click
            Dim State As String

            State = GetSetting("CybenixTrader", "Approve", "State", "1")
            If State = "1" Then
                SaveSetting("CybenixTrader", "Approve", "State", "0")
                tlAutoRunApprove.Checked = False

            Else
                SaveSetting("CybenixTrader", "Approve", "State", "1")
                tlAutoRunApprove.Checked = True
            End If
        End Sub
        Private Sub OrderInstr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrderInstr.Click
            ' sender.text is resolved at run time, so the window title is the clicked menu item's
            ' caption. The same URL pattern is repeated in each report handler below.
            Dim URLpath As String = ServerPath.ToString() & "/brokers/order_instruction.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.text
            openWebPage(URLpath, windowTitle)
        End Sub
        Private Sub CustomerTradingPerformanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomerTradingPerformanceToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/customer_trading_performance.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)
        End Sub

        ''' <summary>
        ''' Does nothing when the symbol box is empty, when no row is selected, or when the selected
        ''' TickerId is not positive. In those cases the frmSymbolInfo created above is never shown.
        ''' Errors appear in a message box instead of the log.
        ''' </summary>
        Private Sub SymbolInfo_Click(sender As Object, e As EventArgs)
            Try
                Dim symbolInfo As frmSymbolInfo
                symbolInfo = New frmSymbolInfo

                If ToolStripUltraCombo.SymbolTextBox21.UltraTextEditor1.Text = "" Then
                    Exit Sub
                End If

                If Not IsNothing(ToolStripUltraCombo.SymbolTextBox21.Selected_Row) Then


                    Dim tickerId As Integer = CType(ToolStripUltraCombo.SymbolTextBox21.Selected_Row.Cells("TickerId").Value, Integer)

                    If tickerId > 0 Then
                        symbolInfo.Tickerid = tickerId
                        symbolInfo.Show()
                    End If

                End If
            Catch ex As Exception

                MsgBox(ex.ToString)
            End Try
        End Sub

        Private Sub tlmultiOrderPage_Click(sender As Object, e As EventArgs) Handles tlmultiOrderPage.Click
            Dim multiOrders As frmMultiOrders2
            multiOrders = New frmMultiOrders2
            ' The second panel is expanded, and the form opens as a top-level window rather than
            ' an MDI child.
            multiOrders.SplitContainer1.Panel2Collapsed = False
            multiOrders.SplitContainer1.Panel2.Show()
            multiOrders.MdiParent = Nothing
            multiOrders.Show()

            ' Routes the new page's full-quote, market-depth and pre-trade events to the same
            ' handlers the watch list uses. These are attached after Show, and they are not
            ' removed in this method.
            AddHandler multiOrders.IgroupMultiOrderPage.FullQouteRequest, AddressOf WatchList1_FullQouteRequest
            AddHandler multiOrders.IgroupMultiOrderPage.MarketDepthEvent, AddressOf WatchList1_MarketDepthEvent
            AddHandler multiOrders.IgroupMultiOrderPage.PreTradesEvent, AddressOf WatchList1_PreTradesEvent
        End Sub

        ''' <summary>
        ''' Works like SymbolInfo_Click but reads the combo's selected row, calls GetInfo before
        ''' making the form visible, and logs errors instead of showing them.
        ''' </summary>
        Private Sub ToolStripUltraCombo_OpenDialog(ByVal ticker As Infragistics.Win.UltraWinGrid.UltraGridRow)
            Try
                Dim symbolInfo As frmSymbolInfo
                symbolInfo = New frmSymbolInfo

                If ToolStripUltraCombo.SymbolTextBox21.UltraTextEditor1.Text = "" Then

                    Exit Sub
                End If

                If Not IsNothing(ToolStripUltraCombo.SymbolTextBox21.Selected_Row) Then


                    Dim tickerId As Integer = CType(ToolStripUltraCombo.SymbolTextBox21.Selected_Row.Cells("TickerId").Value, Integer)

                    If tickerId > 0 Then
                        symbolInfo.Tickerid = tickerId
                        symbolInfo.GetInfo()
                        symbolInfo.Visible = True
                    End If

                End If
            Catch ex As Exception
                Logger("Main: SymbolTextBox21 ", Now, ex.ToString)

            End Try
        End Sub

        Private Sub FlipperSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FlipperSettingsToolStripMenuItem.Click
            Dim inetSettingsfrm As New frmFliper
            ' The settings form is modal and blocks until it is closed, while the flipper run form
            ' below opens without blocking.
            inetSettingsfrm.ShowDialog()
        End Sub

        Private Sub FlipperRunToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FlipperRunToolStripMenuItem.Click
            Dim flipper As New frmWLFlipRuner
            flipper.Show()
        End Sub


        Private Sub PosToolStrip_Click(sender As Object, e As EventArgs) Handles PosToolStrip.Click
            ' Each pane toggle inverts Closed on the named dock pane and then calls checkWindows.
            ' The pane keys are the exact strings used by UltraDockManager1.
            UltraDockManager1.ControlPanes("Panel2").Closed = Not UltraDockManager1.ControlPanes("Panel2").Closed
            checkWindows()
        End Sub

        Private Sub OrderToolStrip_Click(sender As Object, e As EventArgs) Handles OrderToolStrip.Click
            UltraDockManager1.ControlPanes("orders1").Closed = Not UltraDockManager1.ControlPanes("orders1").Closed
            checkWindows()
        End Sub

        Private Sub ExcuationsToolStrip_Click(sender As Object, e As EventArgs) Handles ExcuationsToolStrip.Click
            UltraDockManager1.ControlPanes("Excuations").Closed = Not UltraDockManager1.ControlPanes("Excuations").Closed
            checkWindows()
        End Sub

        Private Sub MyOrderstOOLsTRIP_Click(sender As Object, e As EventArgs) Handles MyOrderstOOLsTRIP.Click
            UltraDockManager1.ControlPanes("myorders").Closed = Not UltraDockManager1.ControlPanes("myorders").Closed
            checkWindows()
        End Sub

        Private Sub NetPositionsToolstrip_Click(sender As Object, e As EventArgs) Handles NetPositionsToolstrip.Click
            UltraDockManager1.ControlPanes("NetPos").Closed = Not UltraDockManager1.ControlPanes("NetPos").Closed
            checkWindows()
        End Sub

        Private Sub MessagesToosStrip_Click(sender As Object, e As EventArgs) Handles MessagesToosStrip.Click
            UltraDockManager1.ControlPanes("MSG").Closed = Not UltraDockManager1.ControlPanes("MSG").Closed
            checkWindows()
        End Sub


        Private Sub ConditionalOrdersToolStrip_Click(sender As Object, e As EventArgs) Handles ConditionalOrdersToolStrip.Click
            UltraDockManager1.ControlPanes("Triggers").Closed = Not UltraDockManager1.ControlPanes("Triggers").Closed
            checkWindows()
        End Sub

        Private Sub AlertsToolStrip_Click(sender As Object, e As EventArgs) Handles AlertsToolStrip.Click
            UltraDockManager1.ControlPanes("alert").Closed = Not UltraDockManager1.ControlPanes("alert").Closed
            checkWindows()
        End Sub

        ''' <summary>
        ''' Pane deactivation, navigator close and pane button clicks also call checkWindows, so
        ''' panes closed through the dock interface go through the same step as the menu toggles.
        ''' </summary>
        Private Sub UltraDockManager1_PaneDeactivate(sender As Object, e As Infragistics.Win.UltraWinDock.ControlPaneEventArgs) Handles UltraDockManager1.PaneDeactivate
            checkWindows()

        End Sub

        Private Sub UltraDockManager1_AfterNavigatorClosed(sender As Object, e As Infragistics.Win.UltraWinDock.AfterNavigatorClosedEventArgs) Handles UltraDockManager1.AfterNavigatorClosed
            checkWindows()

        End Sub

        Private Sub UltraDockManager1_AfterPaneButtonClick(sender As Object, e As Infragistics.Win.UltraWinDock.PaneButtonEventArgs) Handles UltraDockManager1.AfterPaneButtonClick
            checkWindows()
        End Sub

        Private Sub TLConsoleOptions_Click(sender As Object, e As EventArgs) Handles TLConsoleTypeOptions.Click

            ' Writes console state "0", checks this item and clears the other two console items,
            ' so only one of the three stays checked.
            SaveSetting("CybenixTrader", "Console", "State", "0")
            TLConsoleTypeOptions.Checked = True
            tlConsoleAdvanced.Checked = False

            tlWorkStation.Checked = False

        End Sub

        Private Sub tlShowDepthWithConsole_Click(sender As Object, e As EventArgs) Handles tlShowDepthWithConsole.Click


            Dim State As String

            ' The value defaults to "0". Only "1" counts as on, so any other stored value makes
            ' the next click write "1" and check the item.
            State = GetSetting("CybenixTrader", "Console", "Depth", "0")
            If State = "1" Then
                SaveSetting("CybenixTrader", "Console", "Depth", "0")
                tlShowDepthWithConsole.Checked = False

            Else
                SaveSetting("CybenixTrader", "Console", "Depth", "1")
                tlShowDepthWithConsole.Checked = True

            End If
        End Sub

        Private Sub AuditTraiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AuditTraiToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/audit_trail.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)

        End Sub

        Private Sub CustomersTransactionOnShareToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CustomersTransactionOnShareToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/customers_transaction_share.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)

        End Sub

        Private Sub TodaysTradesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TodaysTradesToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/todays_trade.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)

        End Sub

        Private Sub OrderBookToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrderBookToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/order_book.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)

        End Sub

        ''' <summary>
        ''' One handler serves two menu items, and the title comes from whichever item was clicked.
        ''' </summary>
        Private Sub SharesToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles SharesToolStripMenuItem2.Click, SharesDistributionToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/shares_distribution.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.text
            openWebPage(URLpath, windowTitle)

        End Sub

        ''' <summary>
        ''' Opens the order statistics form without blocking, and a new instance is created on every
        ''' click.
        ''' </summary>
        Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
            Dim OrderStatfrm As frmOrderStats
            OrderStatfrm = New frmOrderStats

            OrderStatfrm.Show()
        End Sub

        Private Sub NetPositionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NetPositionToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/net_position.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.text
            openWebPage(URLpath, windowTitle)
        End Sub


        ''' <summary>
        ''' Shows one desktop alert for each new announcement ID, sleeping one second before each,
        ''' so the calling thread is blocked for as many seconds as there are new IDs. An ID missing
        ''' from AnnounceList gives Nothing, so reading Text throws. The empty Catch then skips that
        ''' ID and all later ones.
        ''' </summary>
        Public Sub RecieveAnnouncemets(ByVal AnnounceList As Hashtable, ByVal NewIDsList As List(Of String), ByVal RemoveIDsList As List(Of String))
            Try

                If NewIDsList.Count > 0 Then

                    For Each ID As String In NewIDsList
                        Threading.Thread.Sleep(1000)
                        Dim Announce As Annoumcement
                        Announce = CType(AnnounceList.Item(ID), Annoumcement)

                        ShowDesktopAlert("New Market Announcement", Announce.Text, "Alert")
                    Next

                End If

            Catch ex As Exception

            End Try
        End Sub
        Private Sub SystemAlertsAnnouncementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SystemAlertsAnnouncementToolStripMenuItem.Click, SystemAlertsToolStripMenuItem.Click
            Try

                Dim AnnouncementFrom As frmAnnouncements
                Dim AnnouncementFromVar As Boolean
                AnnouncementFromVar = False
                ' Reuses an open frmAnnouncements if there is one, restoring it when minimized, so
                ' repeated clicks do not open duplicates. Otherwise it creates a new one.
                For Each frm As Form In My.Application.OpenForms
                    If TypeOf frm Is frmAnnouncements Then
                        AnnouncementFromVar = True
                        AnnouncementFrom = CType(frm, frmAnnouncements)
                        Exit For

                    End If

                Next
                If AnnouncementFromVar = True Then
                    If AnnouncementFrom.WindowState = FormWindowState.Minimized Then
                        AnnouncementFrom.WindowState = FormWindowState.Normal
                        AnnouncementFrom.BringToFront()
                    Else
                        AnnouncementFrom.BringToFront()
                    End If
                Else
                    AnnouncementFrom = New frmAnnouncements
                    AnnouncementFrom.Show()

                End If

                ' Once the announcements window is on screen, every desktop alert is closed and
                ' AlertsList is emptied.
                UltraDesktopAlert1.CloseAll()
                AlertsList.Clear()
            Catch ex As Exception

            End Try
        End Sub

        Private Sub UseClassicChartToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UseClassicChartToolStripMenuItem.Click
            IsUsingClassicChart = Not IsUsingClassicChart
            Me.UseClassicChartToolStripMenuItem.Checked = IsUsingClassicChart
            ' Saves the flag as "True" or "False" under a registry application name built from
            ' UserType and IsOCLVersion, so each combination keeps its own setting.
            SaveSetting("NORVAREL" & UserType & IsOCLVersion, "Settings", "IsUsingClassicChart", IsUsingClassicChart.ToString())
        End Sub

        ''' <summary>
        ''' Opens a new developer window on each click, and any failure is ignored.
        ''' </summary>
        Private Sub DeveloperWindowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeveloperWindowToolStripMenuItem.Click
            Try
                Dim DeveloperWindow As frmDeveloperWindow
                DeveloperWindow = New frmDeveloperWindow

                DeveloperWindow.Show()
            Catch ex As Exception

            End Try

        End Sub

        Private Sub DesktopAlertsSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesktopAlertsSettingsToolStripMenuItem.Click
            Try


                ' Opens a new alert settings window without blocking, and any failure is ignored.
                Dim x As New frmAlertSettings

                x.Show()

            Catch ex As Exception

            End Try
        End Sub

        Private Sub CustomersMarginAccountMappingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CustomersMarginAccountMappingToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/customers_margin_mapping.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)

        End Sub

        ''' <summary>
        ''' The handler name differs from the menu item it handles,
        ''' RprtMarketMarginReportToolStripMenuItem, which opens the margin ADX report page.
        ''' </summary>
        Private Sub MarginADXReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RprtMarketMarginReportToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/margin_adx_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)

        End Sub

        Private Sub MarginDetailsReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarginDetailsReportToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/margin_details_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)

        End Sub

        ''' <summary>
        ''' Both margin ratio menu items open the same report page.
        ''' </summary>
        Private Sub MarginRatioToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MarginRatioToolStripMenuItem1.Click, MarginRatioToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/margin_ratio_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)

        End Sub

        Private Sub MarginTradesStatisticsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarginTradesStatisticsToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/margin_statistics.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)

        End Sub

        ''' <summary>
        ''' This handler serves RprtWeeklyMarginReportToolStripMenuItem, and the window title comes
        ''' from that item's text.
        ''' </summary>
        Private Sub MarginWeeklyReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RprtWeeklyMarginReportToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/margin_weekly_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)

        End Sub

        Private Sub MonthlyMarginStatisticsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MonthlyMarginStatisticsToolStripMenuItem.Click
            Dim URLpath As String = ServerPath.ToString() & "/brokers/monthly_margin_statistics.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)


        End Sub

        Private Sub DerivativesConfirmationMemoControlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DerivativesConfirmationMemoControlToolStripMenuItem.Click
            ' Like every report handler here, it depends on ServerPath being set. The display
            ' flags are fixed to 0 in the query string, and no parameters are taken from the user.
            Dim URLpath As String = ServerPath.ToString() & "/brokers/derivatives_confirmation_memo_control_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim windowTitle As String = sender.Text
            openWebPage(URLpath, windowTitle)

        End Sub

    End Class

End Namespace
