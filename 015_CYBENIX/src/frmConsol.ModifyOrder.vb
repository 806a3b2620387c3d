' Puts the order console form into a mode for changing an existing order, and handles the user-ID
' box that switches which account the console works on. ModifyOrder fills the form from the
' order's values and from the pipe-separated settings string that Master returns. It locks the
' fields that must not change, starts DoComm on a worker thread, and rebuilds the expiry list from
' the original order date so the order's expiry can be selected again. The user-ID handlers filter
' keystrokes, validate the ID with Master.regex and open frmSearch. On leaving the box they reset
' the grids and call userchanged, which moves itself to the UI thread and registers the user with
' Master. Most handlers return at once when isclosed is set.
Option Compare Text

Imports CYBENIX.ModAll
Imports Infragistics.Win.UltraWinEditors
Imports System.Threading
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinToolTip
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Telerik.WinControls
Imports System.Text.RegularExpressions
Imports System.util
Imports Infragistics.Win
Imports System.Drawing.Printing
Imports System.Drawing.Text

Namespace CYBENIX
Partial Public Class frmConsol
    Inherits Form

    ''' <summary>
    ''' Loads order OrderId into the console for modification. The isMKtprice passed in is
    ''' overwritten from price. DaysToExpiry is added to orderDate to choose the validity entry. If
    ''' any step throws, the error is logged and the instrument, validity and min/max fields are
    ''' disabled. Master.isNotModifyEnabled is cleared, and when the call came from a chart the
    ''' chart's shadow order is removed.
    ''' </summary>
    Public Sub ModifyOrder(ByVal OrderId As String, ByVal buysello As String, ByVal symbol As String, ByVal qty As String, ByVal price As String, ByVal isMKtprice As Boolean, ByVal username As String, ByVal subusername As String, ByVal TheMkt As String, ByVal DaysToExpiry As String, ByVal orderDate As Date, Optional ByVal xCustodian As String = "")
        If isclosed Then Exit Sub
        Dim DayX As String
        Dim MonthX As String

        Dim uaa As String
        Try

            Try

            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try
        ' Stored before the date list is built below, because that list is anchored on myorderDate
        ' once isModifying is set.
        myorderDate = orderDate
        Try
            If Master.Lang = Charting.Language.en_US Then
                ' The side is chosen by comparing buysello with the buy label of the current
                ' language; any other text, including an empty string, makes the order a sell.
                If buysello = "Buy" Then
                    Me.setBuyMode()
                    BuySell = orderType.Buy

                Else
                    Me.setSellMode()
                    BuySell = orderType.sell
                End If
            Else
                If buysello = "شراء" Then
                    Me.setBuyMode()
                    BuySell = orderType.Buy
                Else
                    Me.setSellMode()
                    BuySell = orderType.sell
                End If
            End If
            Try
                Switch.Visible = False
            Catch ex As Exception
            End Try

            PictureBox1.Enabled = False
            Try
                AddHandler Master.objMasterAPIConnection.OrderqtyisChanged, AddressOf OrderQtyChanged
            Catch ex As Exception

            End Try

            ' Case-insensitive, so "mkt", "Mkt" and "MKT" all select a market price and leave
            ' txtPrice untouched.
            If price.ToUpper = "MKT" Then
                isMKtprice = True
            Else
                isMKtprice = False
            End If

            If Master.Lang = Charting.Language.en_US Then
                Me.Text = "Modify -" + OrderId

            Else
                Me.Text = "تعديل-" + OrderId

            End If

            SwitchToBuy.Enabled = False
            SwitchToSell.Enabled = False
            txtUName.Enabled = False


            Try
                Dim ods As String

                ' When the result is "-1", OrderSettings keeps its earlier contents. Otherwise it
                ' is split on "|" and read by index below: element 8 as the stop price and element
                ' 1 as the value matched against the custodian rows.
                ods = Master.GetOrderListSettings(OrderId)
                If ods <> "-1" Then

                    OrderSettings = ods.Split("|")
                End If
            Catch ex As Exception

            End Try


            Try
                ' Val gives 0 for non-numeric text, so only a positive stop price is shown. A
                ' settings array with fewer than nine elements throws here, and the exception is
                ' swallowed.
                If Val(OrderSettings(8)) > 0 Then
                    txtStopPrice.Text = OrderSettings(8)
                End If
            Catch ex As Exception

            End Try


            cbSymbols.Enabled = False
            ' Thousands separators are removed, so "1,000" becomes "1000" before CalculateValue
            ' reads the fields.
            txtqty.Text = qty.Replace(",", "")
            If isMKtprice Then
                chkMarketValue.Checked = True

            Else
                txtPrice.Text = price.Replace(",", "")

            End If
            Try
                CalculateValue()
                ' DoComm runs on its own thread, so the rest of this setup carries on without
                ' waiting for it.
                Dim t As New Thread(AddressOf Me.DoComm)
                t.Start()

            Catch ex As Exception

            End Try

            cboOrders.Enabled = False

            ' For client users the user combo holds only the order's owner and is locked, while
            ' instrument, validity and days stay editable.
            If Master.UserType = "client" Then
                cboUsers.Items.Add(username)
                cboUsers.Text = username
                cboUsers.Enabled = False
                cboInst.Enabled = True
                cbValidity.Enabled = True
                cboDays.Enabled = True
                txtmax.Enabled = False
                txtmin.Enabled = False

            Else

            End If
            ' Must be set before the date list is built, since it moves the anchor from Now to
            ' myorderDate. userchanged also reads it to avoid resetting the loaded price fields.
            isModifying = True
            cbSymbols.Text = symbol

            ' SelectedTID is also what RemoveShadowOrderFromChart receives if this method fails.
            marketid = ModAll.GetMarketID(TheMkt)
            SelectedTID = ModAll.GetTickerID(symbol, 1, TheMkt)
            ordID = OrderId
            txtqty.Focus()

            Master.isNotModifyEnabled = True
            Try

                cbSymbols.Text = symbol
                ' The leave handler is called directly with Nothing arguments so its symbol
                ' handling runs as if focus had left the combo.
                cbSymbols_Leave(Nothing, Nothing)

                Dim rw As UltraGridRow
                For Each rw In cbSymbols.Rows
                    ' Selects the first row whose column 2 equals the market and column 1 equals
                    ' the symbol text. Under Option Compare Text these string comparisons ignore
                    ' case.
                    If rw.Cells(2).Value = TheMkt And rw.Cells(1).Value = cbSymbols.Text Then
                        cbSymbols.SelectedRow = rw
                        Exit For
                    End If

                Next

                Try
                    cbSymbols.PerformAction(CType(2, UltraComboAction))
                    cbSymbols_Leave(Nothing, Nothing)
                Catch ex As Exception

                End Try


                ' An empty custodian element skips the search. Otherwise the first custodian row
                ' whose cell 0 equals it becomes the selection.
                If OrderSettings(1) <> "" Then
                    If CboCustodian.Rows.Count > 0 Then

                        For i = 0 To CboCustodian.Rows.Count - 1
                            If CboCustodian.Rows(i).Cells(0).Value = OrderSettings(1) Then
                                CboCustodian.SelectedRow = CboCustodian.Rows(i)
                                Exit For
                            End If
                        Next
                    End If
                End If

            Catch ex As Exception

            End Try

            txtUName.Enabled = False
            cbosub.Enabled = False

            Try

                Dim DayCnt As Integer
                ' Builds 99 entries for days 1 through 99 after the anchor; the anchor day itself
                ' is never listed.
                cboDays.Items.Clear()


                Dim DTX As Date

                DTX = Now
                If isModifying Then DTX = myorderDate

                Dim DayFound As Boolean = False
                Dim MFound As Boolean = False

                For DayCnt = 1 To 99

                    ' With Saturday as the first day of the week, weekday 6 is Thursday, so only
                    ' the first Thursday gets the "W " prefix. If DTX is a Monday, DayCnt 3 lands
                    ' on that Thursday.
                    If DateAndTime.Weekday(DTX.AddDays(DayCnt), Microsoft.VisualBasic.FirstDayOfWeek.Saturday) = 6 And DayFound = False Then
                        cboDays.Items.Add("W " & Format(DTX.AddDays(DayCnt), "dd-MM-yyyy"))
                        DayX = "W " & Format(DTX.AddDays(DayCnt), "dd-MM-yyyy")
                        DayFound = True
                        Continue For
                    End If

                    ' A day is a month end when the next day's day number is smaller, as when the
                    ' 30th is followed by the 1st. Only the first month end gets "M ". If that day
                    ' was already tagged as the first Thursday, Continue For skips this check and
                    ' the next month end gets the "M " instead.
                    If DTX.AddDays(DayCnt + 1).Day < DTX.AddDays(DayCnt).Day And MFound = False Then
                        cboDays.Items.Add("M " & Format(DTX.AddDays(DayCnt), "dd-MM-yyyy"))
                        MonthX = "M " & Format(DTX.AddDays(DayCnt), "dd-MM-yyyy")
                        MFound = True
                        Continue For

                    End If


                    ' Plain days get two spaces, so every item has a two-character prefix before
                    ' the dd-MM-yyyy date.
                    cboDays.Items.Add("  " & Format(DTX.AddDays(DayCnt), "dd-MM-yyyy"))


                Next
                ' Defaults to the first listed day, one day after the anchor.
                cboDays.SelectedIndex = 0


            Catch ex As Exception

            End Try

            Dim d As String


            ' DaysToExpiry is a String that is converted implicitly for AddDays; non-numeric text
            ' throws and lands in the outer Catch.
            d = "W " & Format(orderDate.AddDays(DaysToExpiry), "dd-MM-yyyy")


            ' The expiry gets the "W " prefix only when it equals DayX, the single W entry built
            ' above; the month-end case works the same way with MonthX. Exit Try skips the later
            ' checks, but Finally still runs.
            If DateAndTime.Weekday(orderDate.AddDays(DaysToExpiry), Microsoft.VisualBasic.FirstDayOfWeek.Saturday) = 6 And d = DayX Then
                cboDays.Text = "W " & Format(orderDate.AddDays(DaysToExpiry), "dd-MM-yyyy")
                Exit Try
            End If

            If orderDate.AddDays(DaysToExpiry + 1).Day < orderDate.AddDays(DaysToExpiry).Day And "M " & Format(orderDate.AddDays(DaysToExpiry), "dd-MM-yyyy") = MonthX Then
                cboDays.Text = "M " & Format(orderDate.AddDays(DaysToExpiry), "dd-MM-yyyy")
                Exit Try
            End If

            ' Used when the expiry is neither the listed first Thursday nor the listed first month
            ' end.
            cboDays.Text = "  " & Format(orderDate.AddDays(DaysToExpiry), "dd-MM-yyyy")


        Catch ex As Exception
            Master.Logger("Console: ModifyOrder() ", Now, ex.ToString)
            cboInst.Enabled = False
            cbValidity.Enabled = False
            txtmax.Enabled = False
            txtmin.Enabled = False
            Master.isNotModifyEnabled = False

            If CalledFromChartToModify Then

                ' Skipped once RepliedFailModifyToChart is set, so the chart's shadow order is not
                ' removed through this path a second time.
                If Not RepliedFailModifyToChart Then
                    Master.RemoveShadowOrderFromChart(SelectedTID, OrderIDx, PriceX, Qtyx, TradeTypex, selectedUser, 3)

                End If

            End If
        Finally
            ' Keeps the user ID locked on every exit path, including both Exit Try branches and
            ' the error path.
            txtUName.Enabled = False
        End Try
    End Sub
    Public Sub SetBack()
        If isclosed Then Exit Sub
        Me.TopMost = False


    End Sub
    Public Sub SetFront()
        If isclosed Then Exit Sub
        Me.TopMost = True


    End Sub
    ''' <summary>
    ''' Selects the whole text and clears FirstRun, which userchanged checks before it resets the
    ''' price fields.
    ''' </summary>
    Public Sub onMEnter(ByVal txt As UltraTextEditor)
        If isclosed Then Exit Sub

        txt.SelectionStart = 0
        txt.SelectionLength = txt.TextLength
        FirstRun = False
    End Sub
    Private Sub txtUName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUName.Enter
        If isclosed Then Exit Sub
        ' AcceptButton is cleared so Enter reaches this box's KeyDown instead of pressing a
        ' default button; txtUName_Leave restores it to cmdSubmit. The selection is posted with
        ' BeginInvoke, so it runs after the Enter event has finished.
        Dim d As New runtxt(AddressOf onMEnter)

        AcceptButton = Nothing
        test = False
        txtUName.BeginInvoke(d, txtUName)

    End Sub
    ''' <summary>
    ''' Escape closes the form, and F12 always opens the user search. Enter moves on with Tab when
    ''' Val of the text is positive: "123m" gives 123 and tabs on, while "m" or an empty box gives 0
    ''' and opens the search. TopMost is cleared while the modal search is open and set again
    ''' afterwards. An OK result runs the leave handler directly to load the chosen user.
    ''' </summary>
    Private Sub txtUName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUName.KeyDown
        If isclosed Then Exit Sub
        Try
            If e.KeyCode = Keys.Escape Then
                Close()
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        If e.KeyData = Keys.F12 Then

            Me.TopMost = False
            Dim frm As New frmSearch
            frm.StartPosition = FormStartPosition.CenterScreen
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtUName.Text = Master.lastselectedUserID
                txtUName_Leave(Nothing, Nothing)
            End If
            Me.TopMost = True

            e.Handled = True
        ElseIf e.KeyData = Keys.Enter Then

            If Val(txtUName.Text) > 0 Then
                SendKeys.Send("{TAB}")

                e.Handled = True
            Else

                Me.TopMost = False
                Dim frm As New frmSearch
                frm.StartPosition = FormStartPosition.CenterScreen
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtUName.Text = Master.lastselectedUserID
                    txtUName_Leave(Nothing, Nothing)
                End If
                Me.TopMost = True

                e.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Typed characters other than digits, m, M, Backspace and Tab are discarded by marking the key
    ''' as handled.
    ''' </summary>
    Private Sub txtUName_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtUName.KeyPress
        If isclosed Then Exit Sub
        Dim strValidChars As String
        strValidChars = "0123456789mM"

        If e.KeyChar <> ControlChars.Back Then
            If e.KeyChar <> ControlChars.Tab Then
                If strValidChars.IndexOf(e.KeyChar) = -1 Then
                    ' Invalid character
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    Private Sub txtUName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUName.KeyUp
        If isclosed Then Exit Sub
        Try

            If e.KeyCode = Keys.Enter Then


                e.Handled = False
                e.Handled = False
                search = False

            End If
            Exit Sub


        Catch ex As Exception
            Master.Logger("Consol: TxtName Search Function   ", Now, ex.Message)

        End Try
    End Sub
    Sub UserChangedFromMaster(ByVal uid As String)

    End Sub
    ''' <summary>
    ''' Can be called from any thread. Off the UI thread it re-posts itself through BeginInvoke with
    ''' only uid, so withoutfocuse returns to its default of True. Master.UserActive counts
    ''' selections of each trimmed ID. The first selection starts Master.userIDChanged on a worker
    ''' thread; later ones only force the API connection to raise console data again.
    ''' </summary>
    Sub userchanged(ByVal uid As String, Optional ByVal withoutfocuse As Boolean = True)

        Try
            Console.WriteLine("In User Change :" & uid)
            If isclosed Then Exit Sub
            If Me.IsDisposed Then Exit Sub
            If UltraGrid2.IsDisposed Then Exit Sub

            uchanged = True

            If Me.InvokeRequired Then

                If Me.IsDisposed Then Exit Sub
                Console.WriteLine("In invokation for  user id :" & uid)
                Me.BeginInvoke(New Definitions.GeneralDelegate2(AddressOf userchanged), uid)
            Else

                Try


                    lblname1.Text = ""
                    Dim t As String
                    t = Trim(uid)

                    If Master.UserActive.ContainsKey(Trim(t)) Then
                        Master.UserActive(t) += 1
                        Console.WriteLine("Forced To Raise Event")
                        Master.objMasterAPIConnection.ForcRaiseConsolData()


                    Else
                        Master.UserActive.Add(Trim(t), 1)
                        Console.WriteLine("changing userid ")

                        Dim workerThread = New Thread(New ParameterizedThreadStart(AddressOf Master.userIDChanged))
                        workerThread.Start(t)

                    End If
                    Master.OrderPlaced = True
                    ' Price, value, commission, message and min/max fields are reset only after
                    ' FirstRun has been cleared by onMEnter, and never while modifying, so a
                    ' modify keeps the values that were loaded.
                    If FirstRun = False Then


                        If isModifying = False Then

                            txtPrice.Text = "0.00"
                            txtValue.Text = "0"
                            lblCom.Text = "0.00"
                            lblmsg.Text = ""
                            lblmsg.ForeColor = Color.Black
                            lblmsg.BackColor = Color.LightGray
                            lblCom.Text = "0.00"
                            chkMarketValue.Checked = False
                            txtmax.Text = ""
                            txtmin.Text = ""
                            If withoutfocuse Then
                                Try

                                Catch ex As Exception

                                End Try

                            End If
                        End If
                    End If
                    ' Each of the three Master check times is moved one minute later on every user
                    ' change.
                    Master.LastBalanceCheckTime = Master.LastBalanceCheckTime.AddMinutes(1)
                    Master.LastusernameCheckTime = Master.LastusernameCheckTime.AddMinutes(1)
                    Master.LastSubCheckTime = Master.LastSubCheckTime.AddMinutes(1)
                Catch ex As Exception
                    Master.Logger("Consol: TxtID Search Function   ", Now, ex.Message & "|" & ex.StackTrace)

                End Try
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Console.WriteLine("out User Change : " & uid)

    End Sub
    ''' <summary>
    ''' Runs on the UI thread through a synchronous Invoke. It shows the first comma-separated field
    ''' of the api_user_name reply as the name. It then lists sub-users after a leading "Main"
    ''' entry, taking the second comma field of each CR-separated line of the sub-user reply.
    ''' </summary>
    Sub get_User_Name()
        If isclosed Then Exit Sub
        Try

            If lblname1.InvokeRequired Then
                Me.Invoke(New Definitions.GeneralDelegate(AddressOf get_User_Name))
                Exit Sub
            End If
            cbosub.Text = ""
            Dim lnk As String

            lnk = Master.ServerPath & "/ebrokerage_lib/api/api_user_name.php?user_id=" & txtUName.Text
            Dim rValue As String


            Try
                lblname1.Text = ""
                rValue = Master.GetHTMLPage(lnk)
                Dim n() As String
                n = rValue.Split(",")
                lblname1.Text = n(0)
            Catch ex As Exception
                Master.Logger("Console: Get User Name ", Now, ex.ToString)
            End Try

            cbosub.Items.Clear()
            cbosub.Items.Add("Main")

            Dim LL As String
            LL = Master.GetHTMLPage(Master.ServerPath & "/ebrokerage_lib/api/api_user_subusers_list.php?user_id=" & txtUName.Text, False)

            Application.DoEvents()

            If LL <> "" Then
                Application.DoEvents()

                Dim p() As String
                ' Lines are split on CR only. A reply "5,Sub A" followed by CR splits into "5,Sub
                ' A" and an empty string, so "Sub A" is added and the loop stops at the empty
                ' element. A line without a comma throws on n(1) and is skipped.
                p = LL.Split(Chr(13))
                Dim i As Integer

                For i = 0 To p.Length - 1

                    If p(i) = "" Then Exit For
                    Try
                        Application.DoEvents()
                        Dim n() As String
                        n = Split(p(i), ",")
                        cbosub.Items.Add(n(1))
                        Application.DoEvents()
                    Catch ex As Exception

                    End Try

                Next
                ' Selects "Main". With an empty reply, no item is selected.
                cbosub.SelectedIndex = 0

            End If

        Catch ex As Exception
            Master.Logger("Consol: Get User Name  Function   ", Now, ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Acts only when the text differs from selectedUser. It records the new ID, binds new empty
    ''' tables to the available-for-trade and holdings grids, refills custodians unless Tag is
    ''' "Called", and calls userchanged. Every call restores AcceptButton and passes the text and
    ''' window handle to Master.DoCleanConsol.
    ''' </summary>
    Sub txtUName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUName.Leave
        If isclosed Then Exit Sub
        Dim ui As String
        ui = txtUName.Text
        Console.WriteLine("In User Leave")

        If ui = selectedUser Then

        Else
            selectedUser = ui


            Dim LN As New DsObjects.DtAvailableForTradeDataTable
            Dim dux As New DsObjects.DtNewPortfDataTable

            ' Locking the grid objects serializes this rebinding with any other code that locks
            ' the same controls.
            SyncLock UltraGrid2
                UltraGrid2.DataSource = LN
                UltraGrid2.DataBind()

            End SyncLock

            SyncLock Holding
                Holding.DataSource = dux
                Holding.DataBind()

            End SyncLock
            If Not Me.Tag = "Called" Then
                SyncLock CboCustodian
                    CboCustodian.DataSource = Nothing
                    CboCustodian.Text = ""
                    CboCustodian.Enabled = False
                    FillCustodian()
                End SyncLock
            End If


            userchanged(txtUName.Text)
        End If

        AcceptButton = cmdSubmit
        Master.DoCleanConsol(ui, Me.Handle)

    End Sub

    Private Sub txtUName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtUName.MouseDown
        If isclosed Then Exit Sub
        txtUName.SelectAll()

    End Sub
    Private Sub txtUName_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtUName.MouseUp
        If isclosed Then Exit Sub
        ' Selects everything only when alreadyFoc is set and nothing is selected, so a selection
        ' made by dragging is kept.
        If alreadyFoc And txtUName.SelectionLength = 0 Then
            txtUName.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' An empty box passes. Otherwise a failed Master.regex match shows the error and cancels
    ''' validation, which keeps focus in the box.
    ''' </summary>
    Private Sub txtUName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUName.Validating
        If isclosed Then Exit Sub

        If txtUName.Text = "" Then

        Else
            Dim m As Match = Master.regex.Match(txtUName.Text)

            If m.Success Then
                ErrorProvider1.SetError(txtUName, Nothing)
            Else
                ErrorProvider1.SetError(txtUName, "User ID must start with number and may ends with m or M")
                e.Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Column 4 of a matching row holds that row's index in PortfolioDT, which is used to address
    ''' the row that gets the new tid, user, symbol and quantity. New rows store
    ''' PortfolioDT.Rows.Count there, which is their own position: adding to a three-row table
    ''' stores 3.
    ''' </summary>
    Private Sub Add_Update_PortfolioData(ByVal Symbol, ByVal CusID, ByVal SubUserID, ByVal Qty, ByVal AvgCost, ByVal MktValue, ByVal Gain, ByVal GainPer, ByVal tid)
        If isclosed Then Exit Sub
        Dim dr() As DataRow = PortfolioDT.Select("Symbol = '" & Symbol & "'")
        If dr.Length > 0 Then
            With PortfolioDT
                .Rows(dr(0).Item(4)).Item(0) = tid
                .Rows(dr(0).Item(4)).Item(1) = txtUName.Text
                .Rows(dr(0).Item(4)).Item(2) = Symbol
                .Rows(dr(0).Item(4)).Item(3) = Qty

            End With
        Else
            PortfolioDT.AddDtPortfolioRow(tid, txtUName.Text, Symbol, Qty, PortfolioDT.Rows.Count)
        End If
    End Sub
    ''' <summary>
    ''' Returns column 10 of the first watchlist row whose Ticker_ID matches. With no match, a
    ''' closed form or an error, the function ends without a Return and yields Nothing.
    ''' </summary>
    Private Function GetLastPrice(ByVal TID As String) As String
        If isclosed Then Exit Function
        Try
            Dim drr() As DataRow = Master.ObjDsAll.DtWatchlistDs.Select("Ticker_ID = '" & TID & "'")
            If drr.Length > 0 Then
                Return drr(0).Item(10)
            Else


            End If
        Catch ex As Exception
            Master.Logger("Consol: Last Price Function    ", Now, ex.Message)
        End Try

    End Function



End Class
End Namespace
