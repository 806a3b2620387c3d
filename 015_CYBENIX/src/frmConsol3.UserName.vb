' Drives the user-ID box of the console order form and the work that follows when the ID changes.
' Key handlers keep the box to digits and m/M. They open the search dialog on F12, or on Enter
' when the text has no positive leading number. On Leave, a changed ID clears the grids, reloads
' custodians and hands the ID to userchanged on a background task. userchanged re-posts itself to
' the UI thread, resets sub-user and order fields, and raises a per-user count in
' Master.UserActive that FormClosed lowers again. FormClosing sets isclosed first, so every
' handler here that checks it returns at once, then unhooks the Master events and saves the
' holdings layout.
Option Compare Text

Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Threading

Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form

    Public userid As Object

    ''' <summary>
    ''' Signature used to post onMEnter to the text box's message queue from txtUName_Enter.
    ''' </summary>
    Public Delegate Sub runtxt(ByVal txt As Infragistics.Win.UltraWinEditors.UltraTextEditor)

    ''' <summary>
    ''' Selects the whole ID so typing replaces it, and clears FirstRun, which userchanged checks
    ''' before resetting the order fields.
    ''' </summary>
    Public Sub onMEnter(ByVal txt As Infragistics.Win.UltraWinEditors.UltraTextEditor)
        If isclosed Then Exit Sub
        txt.SelectionStart = 0
        txt.SelectionLength = txt.TextLength
        FirstRun = False
    End Sub
    Private Sub txtUName_Enter(sender As Object, e As EventArgs) Handles txtUName.Enter
        If isclosed Then Exit Sub
        ' With no default button, Enter reaches txtUName_KeyDown instead of clicking a button;
        ' txtUName_Leave puts cmdSubmit back.
        Me.AcceptButton = Nothing
        test = False
        Dim d As New runtxt(AddressOf onMEnter)
        ' BeginInvoke queues the selection so it runs once the current Enter processing has
        ' finished, not inside it.
        txtUName.BeginInvoke(d, txtUName)
    End Sub

    Private Sub txtUName_GotFocus(sender As Object, e As EventArgs) Handles txtUName.GotFocus

        Me.AcceptButton = Nothing

        SetLang()

    End Sub


    Private Sub txtUName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUName.KeyDown
        If isclosed Then Exit Sub
        Try

            Dim KeyCode As Integer = e.KeyCode

            ' Escape closes the form straight from the box; the form-level KeyDown handler does
            ' the same.
            If (KeyCode = Keys.Escape) Then
                Me.Close()

                Exit Sub
            End If

        Catch ex As Exception

        End Try

        '---This code opens The Search Form when the F12 key is pressed

        If (e.KeyData = Keys.F12) Then
            Dim MYForm As frmSearch
            ' TopMost is lowered while the modal search dialog is up and set back to True
            ' afterwards, whatever the dialog returns.
            TopMost = False
            MYForm = New frmSearch
            MYForm.StartPosition = FormStartPosition.CenterScreen
            If MYForm.ShowDialog() = Windows.Forms.DialogResult.OK Then ' Shows MyForm as a modal dialog box.
                ' On OK the chosen ID is written into the box and txtUName_Leave is called
                ' directly, so the user-change work runs even though focus never left the box.
                txtUName.Text = Master.lastselectedUserID
                txtUName_Leave(Nothing, Nothing)
            End If
            TopMost = True
            e.Handled = True
        ElseIf (e.KeyData = Keys.Enter) Then

            ' Val reads only the leading number. "123m" gives 123 and a Tab moves focus on, which
            ' fires Leave. "", "0" or "m12" give 0 and open the search dialog instead.
            If Val(txtUName.Text) > 0 Then
                System.Windows.Forms.SendKeys.Send("{TAB}")
                e.Handled = True
            Else
                Dim MYForm As frmSearch
                TopMost = False
                MYForm = New frmSearch
                MYForm.StartPosition = FormStartPosition.CenterScreen
                If MYForm.ShowDialog() = Windows.Forms.DialogResult.OK Then ' Shows MyForm as a modal dialog box.

                    txtUName.Text = Master.lastselectedUserID

                    txtUName_Leave(Nothing, Nothing)
                End If
                TopMost = True
                e.Handled = True

            End If
        End If

    End Sub
    Private Sub txtUName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUName.KeyPress
        If isclosed Then Exit Sub
        Dim validStr As String

        ' Keys other than Backspace and Tab must appear in validStr or Handled drops them. ة is
        ' accepted and rewritten to "m" before the check. Pasted or code-set text raises no
        ' KeyPress, so Validating checks it instead.
        validStr = "0123456789mMة"

        If e.KeyChar = "ة" Then
            e.KeyChar = "m"
        End If

        If e.KeyChar <> ControlChars.Back Then
            If e.KeyChar <> ControlChars.Tab Then
                If validStr.IndexOf(e.KeyChar) = -1 Then
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    Private Sub txtUName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUName.KeyUp
        If isclosed Then Exit Sub

        Try

            Dim KeyCode As Integer = e.KeyCode

            ' Only Enter matters here: it clears the search flag after KeyDown has handled the
            ' same key.
            If (KeyCode = Keys.Enter) Then
                e.Handled = False
                e.Handled = False
                search = False
            End If
        Catch ex As Exception
            Logger("Consol: TxtName Search Function   ", Now, ex.Message)
        End Try

    End Sub
    Sub UserChangedFromMaster(ByVal uid As String)

    End Sub


    ''' <summary>
    ''' txtUName_Leave calls this from a background task, so the first call finds InvokeRequired
    ''' true and re-posts itself. The UI-thread pass does the work. The two flags above the isclosed
    ''' check are set on both passes.
    ''' </summary>
    Sub userchanged(ByVal uid As String, Optional ByVal withoutfocuse As Boolean = True)
        Try
            userchangedForCustodians = True
            Console.WriteLine("In User Change :" & uid)
            If isclosed Then Exit Sub
            If Me.IsDisposed Then Exit Sub
            If UltraGrid2.IsDisposed Then Exit Sub
            uchanged = True

            If Me.InvokeRequired Then
                If Me.IsDisposed Then Exit Sub

                Console.WriteLine("In invokation for  user id :" & uid)
                ' Only uid is passed, so withoutfocuse keeps its default True on the re-posted
                ' call.
                Me.BeginInvoke(New GeneralDelegate2(AddressOf userchanged), uid)
            Else
                Try
                    Dim u As New du

                    SubUsersDS.Clear()
                    SetUpCboSubDataSource()
                    lblname1.Text = ""

                    u.bic = Trim(uid)
                    ' UserActive counts open consoles per trimmed ID. The first console for "123"
                    ' adds 1 and starts u.bie on the thread pool. A second console for the same ID
                    ' raises the count to 2 and only forces the connection to re-raise its data.
                    If Master.UserActive.ContainsKey(Trim(u.bic)) Then
                        Master.UserActive(u.bic) += 1
                        Console.WriteLine("Forced To Raise Event")
                        Master.objMasterAPIConnection.ForcRaiseConsolData()
                    Else
                        Master.UserActive.Add(Trim(u.bic), 1)
                        Console.WriteLine("changing userid ")
                        Task.Factory.StartNew(AddressOf u.bie)
                    End If


                    Master.OrderPlaced = True

                    ' Order fields are reset only once onMEnter has cleared FirstRun and no modify
                    ' is in progress.
                    If FirstRun = False Then
                        If Not isModifying Then

                            txtValue.Text = "0"
                            lblCom.Text = "0.00"
                            lblmsg.Text = ""
                            lblmsg.ForeColor = Color.Black
                            lblmsg.BackColor = Color.LightGray

                            lblCom.Text = "0.00"

                            chkMarketValue.Checked = False

                            txtmax.Text = ""
                            txtmin.Text = ""
                        End If
                    End If

                    Master.LastBalanceCheckTime = Master.LastBalanceCheckTime.AddMinutes(1)
                    Master.LastusernameCheckTime = Master.LastusernameCheckTime.AddMinutes(1)
                    Master.LastSubCheckTime = Master.LastSubCheckTime.AddMinutes(1)
                Catch ex As Exception
                    Logger("Consol: TxtID Search Function   ", Now, ex.Message & "|" & ex.StackTrace)

                End Try
            End If


        Catch ex As Exception
            ' Inner failures are logged; anything escaping to this level is shown in a message box
            ' instead.
            MsgBox(ex.ToString)
        End Try
        Console.WriteLine("out User Change : " & uid)

    End Sub


    ''' <summary>
    ''' Off the UI thread it uses Invoke, so the caller waits until the name and sub-user list are
    ''' loaded. Both requests send the box text as user_id.
    ''' </summary>
    Public Sub get_User_Name()
        If isclosed Then Exit Sub
        Try
            If lblname1.InvokeRequired Then
                Me.Invoke(New GeneralDelegate(AddressOf get_User_Name))
            Else
                cbosub.Text = ""
                Dim urlusername As String

                Dim urlsub As String

                Dim NameResult As String
                Dim Mysub As String

                urlusername = Master.ServerPath & "/ebrokerage_lib/api/api_user_name.php?user_id=" & txtUName.Text

                Try
                    lblname1.Text = ""
                    NameResult = Master.GetHTMLPage(urlusername, False, "", 0, "", "", "")

                    ' The reply is comma separated and the name is its first field. On any failure
                    ' the label stays empty.
                    Dim result() As String = NameResult.Split(",")
                    lblname1.Text = result(0)

                Catch ex As Exception
                    Master.Logger("Console: Get User Name ", Now, ex.ToString)


                End Try


                ' "Main" is always the first item, even when the sub-user request returns nothing.
                cbosub.Items.Clear()
                cbosub.Items.Add("Main")
                urlsub = Master.ServerPath & "/ebrokerage_lib/api/api_user_subusers_list.php?user_id=" & txtUName.Text


                Mysub = Master.GetHTMLPage(urlsub, False, "", 0, "", "", "")
                ' DoEvents lets pending window messages run between the blocking request and the
                ' item additions.
                Application.DoEvents()
                If Mysub <> "" Then
                    Application.DoEvents()
                    ' Lines are read until the first empty one. Each line is comma separated, and
                    ' its second field becomes an item. A line without a comma throws on acct(1),
                    ' and the empty Catch skips it.
                    Dim result() As String = Mysub.Split(vbCrLf)
                    Dim i As Integer

                    For i = 0 To result.Length - 1
                        If result(i) = "" Then Exit For

                        Try

                            Application.DoEvents()
                            Dim acct() As String = Split(result(i), ",")
                            cbosub.Items.Add(acct(1))
                            Application.DoEvents()
                        Catch ex As Exception

                        End Try

                    Next

                    ' Index 0 is "Main"; it is selected only when the reply was not empty.
                    cbosub.SelectedIndex = 0
                End If


            End If

        Catch ex As Exception
            Logger("Consol: Get User Name  Function   ", Now, ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Public so the search paths in KeyDown can run it directly after filling the box.
    ''' </summary>
    Public Sub txtUName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUName.Leave

        If isclosed Then Exit Sub
        Dim cuser As String
        cuser = txtUName.Text
        Console.WriteLine("In User Leave")
        ' Option Compare Text makes this comparison case-insensitive. Changing "12m" to "12M"
        ' counts as the same user and skips the reload.
        If cuser <> selectedUser Then
            selectedUser = cuser

            txtNotesToSend.Text = ""
            apiTextTag58 = ""

            ' Binding fresh empty typed tables removes the previous user's rows from both grids
            ' before the new data arrives.
            Dim xyz As New DsObjects.DtAvailableForTradeDataTable
            Dim xyz2 As New DsObjects.DtNewPortfDataTable

            SyncLock UltraGrid2
                UltraGrid2.DataSource = xyz
                UltraGrid2.DataBind()
            End SyncLock
            SyncLock Holding
                Holding.DataSource = xyz2
                Holding.DataBind()
            End SyncLock
            ' A form whose Tag is "Called" keeps its custodian list. Otherwise the combo is
            ' cleared and disabled before FillCustodian refills it.
            If Tag <> "Called" Then

                SyncLock CboCustodian
                    CboCustodian.DataSource = Nothing
                    CboCustodian.Text = ""
                    CboCustodian.Enabled = False
                    FillCustodian()
                End SyncLock
            End If
            ' The task uses cuser, the text as it was when focus left, not whatever the box holds
            ' later.
            Task.Factory.StartNew(Sub() userchanged(cuser))
        End If
        ' Runs on every Leave, changed or not: it restores the default button and passes the ID
        ' and this window's handle to DoCleanConsol.
        Me.AcceptButton = cmdSubmit
        Master.DoCleanConsol(cuser, Me.Handle)
    End Sub
    Private Sub txtUName_MouseDown(sender As Object, e As MouseEventArgs) Handles txtUName.MouseDown
        If isclosed Then Exit Sub
        txtUName.SelectAll()

    End Sub

    Private Sub txtUName_MouseUp(sender As Object, e As MouseEventArgs) Handles txtUName.MouseUp
        If isclosed Then Exit Sub
        ' A click selects all only when alreadyFoc is set and the click left nothing selected.
        If alreadyFoc And txtUName.SelectionLength = 0 Then txtUName.SelectAll()


    End Sub
    Private Sub txtUName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtUName.Validating
        ' Confirm that the textbox is not empty.
        If isclosed Then Exit Sub
        ' Empty text is not checked, so focus can always leave an empty box.
        If txtUName.Text = "" Then Exit Sub
        Dim m As Match = Master.regex.Match(txtUName.Text)

        ' Master.regex decides validity. On failure the error icon shows, and cancelling keeps
        ' focus in the box until the text matches.
        If m.Success Then
            ErrorProvider1.SetError(txtUName, Nothing)

        Else
            ErrorProvider1.SetError(txtUName, "User ID must start with number and may ends with m or M")

            ' Cancel the event so the user corrects the text.
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Column 4 of each row holds its position in PortfolioDT.Rows, written as Rows.Count when the
    ''' row is added, and updates use it as the index. The first symbol gets 0 and the second 1, so
    ''' an update for the second writes Rows(1). This holds only while rows are never removed or
    ''' reordered. Only tid, the box's ID, Symbol and Qty are stored.
    ''' </summary>
    Private Sub Add_Update_PortfolioData(ByVal Symbol, ByVal CusID, ByVal SubUserID, ByVal Qty, ByVal AvgCost, ByVal MktValue, ByVal Gain, ByVal GainPer, ByVal tid)
        If isclosed Then Exit Sub

        Dim res() As System.Data.DataRow
        ' Symbol goes into the filter expression between single quotes, exactly as given.
        res = PortfolioDT.Select("Symbol = '" & Symbol & "'")

        If res.Length > 0 Then
            With PortfolioDT
                .Rows(res(0)(4)).Item(0) = tid
                .Rows(res(0)(4)).Item(1) = txtUName.Text
                .Rows(res(0)(4)).Item(2) = Symbol
                .Rows(res(0)(4)).Item(3) = Qty
            End With

        Else
            With PortfolioDT

                .AddDtPortfolioRow(tid, txtUName.Text, Symbol, Qty, PortfolioDT.Rows.Count)

            End With
        End If

    End Sub
    ''' <summary>
    ''' Returns column 10 of the first watchlist row whose Ticker_ID matches. With no match, an
    ''' error or a closed form, the function ends without Return and yields Nothing.
    ''' </summary>
    Private Function GetLastPrice(ByVal TID As String) As String
        If isclosed Then Exit Function
        Dim sy As String
        Try

            Dim rows() As DataRow
            rows = Master.ObjDsAll.DtWatchlistDs.Select("Ticker_ID = '" & TID & "'")
            If rows.Length > 0 Then
                sy = rows(0).Item(10)
                Return sy
            End If
        Catch ex As Exception
            Logger("Consol: Last Price Function    ", Now, ex.Message)

        End Try

    End Function
    ''' <summary>
    ''' Same lookup as GetLastPrice, returning column 1; Nothing when no row matches.
    ''' </summary>
    Private Function GetSymbol(ByVal TID As String) As String
        If isclosed Then Exit Function
        Try

            Dim rows() As DataRow
            rows = Master.ObjDsAll.DtWatchlistDs.Select("Ticker_ID ='" & TID & "'")
            If rows.Length > 0 Then
                Return rows(0).Item(1)
            End If
        Catch ex As Exception
            Logger("Consol: Symbol function   ", Now, ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Codes are compared through Val, so "01" matches "1". LanID 1 returns column 1 and any other
    ''' value column 2. With no match the result is Nothing.
    ''' </summary>
    Private Function GetCurrency(ByVal C As String, ByVal LanID As Integer) As String
        If isclosed Then Exit Function

        Try

            For i = 0 To Master.ObjDsAll.dtCurnC.Rows.Count - 1
                If Val(C) = Val(Master.ObjDsAll.dtCurnC.Rows(i).Item(0)) Then

                    If LanID = 1 Then
                        Return Master.ObjDsAll.dtCurnC.Rows(i).Item(1).ToString

                    Else
                        Return Master.ObjDsAll.dtCurnC.Rows(i).Item(2).ToString
                    End If

                End If
            Next

        Catch ex As Exception
            Logger("Consol: Get Curncies  Function   ", Now, ex.Message)
        End Try
    End Function
    Private Sub Add_Update_CashData(ByVal Cur, ByVal Bal, ByVal AFT, ByVal AFW, ByVal RES)
        If isclosed Then Exit Sub

    End Sub
    Private Sub SellToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SellToolStripMenuItem.Click
        If isclosed Then Exit Sub
        setSellMode()

    End Sub

    Private Sub BuyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuyToolStripMenuItem.Click
        If isclosed Then Exit Sub
        setBuyMode()

    End Sub
    Private Sub PreTradesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreTradesToolStripMenuItem.Click
        If isclosed Then Exit Sub
        Try
        Catch ex As Exception
            Logger("Consol: Open PreTrades  Function   ", Now, ex.Message)
        End Try

    End Sub
    Private Sub MarketDepthToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketDepthToolStripMenuItem.Click
        If isclosed Then Exit Sub
        Try

            ' Opens a non-modal depth window seeded with the symbol text and current TickerId.
            Dim objfrmFullQ As New frmFullQutes(frmFullQutes.WindowMode.Depth)
            objfrmFullQ.cbSymbols.Text = cbSymbols.UltraTextEditor1.Text
            objfrmFullQ.SelectedTicker = TickerId
            objfrmFullQ.Show()
        Catch ex As Exception
            Logger("Consol: Open MarketDepth  Function   ", Now, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lowers this ID's UserActive count, never below zero, but leaves the key in place. A later
    ''' userchanged for the same ID therefore takes the force-raise branch rather than starting a
    ''' new bie fetch.
    ''' </summary>
    Private Sub frmConsol_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Me.IsDisposed Then Exit Sub
        Dim user As String = Trim(txtUName.Text)


        If Master.UserActive.ContainsKey(user) Then
            Master.UserActive(user) -= 1
            If Master.UserActive(user) < 0 Then
                Master.UserActive(user) = 0
            End If
        End If
        ' Failures from Dispose or GC.Collect are ignored.
        Try
            Me.Dispose()
            GC.Collect()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmConsol_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Set first so any guarded handler reached during or after closing exits early.
        isclosed = True

        SuperMDP1.Closeme()

        ' Detaching these stops Master and its connection object from calling back into this form
        ' once it has closed.
        RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        RemoveHandler Master.GoBack, AddressOf SetBack
        RemoveHandler Master.GoFront, AddressOf SetFront

        RemoveHandler Master.objMasterAPIConnection.PortfolioReady, AddressOf portHandler
        RemoveHandler Master.objMasterAPIConnection.Cashready, AddressOf cashIscoming
        RemoveHandler Master.objMasterAPIConnection.NameReady, AddressOf catchname

        RemoveHandler Master.objMasterAPIConnection.OrderqtyisChanged, AddressOf OrderQtyChanged

        RemoveHandler Master.ActiveUserChanged, AddressOf ActiveUserChanged


        RemoveHandler cbSymbols.UltraTextEditor1.GotFocus, AddressOf cbSymbols_GotFocus



        Try
            Timer1.Enabled = False
            Timer1.Dispose()
        Catch ex As Exception

        End Try

        Try
            ' When the form was opened from a chart to modify an order and no failure was reported
            ' back, the shadow order is removed using the stored order details.
            If CalledFromChartToModify Then
                If Not RepliedFailModifyToChart Then
                    Master.RemoveShadowOrderFromChart(SelectedTID, OrderIDx, PriceX, Qtyx, TradeTypex, selectedUser, 3)
                End If

            End If
        Catch ex As Exception
            Logger("Console : FormClosing () ", Now, ex.Message & " | " & ex.StackTrace)
        End Try


        Try
            ' The layout is saved only when the holdings grid has rows: to consAR5.xml when
            ' Master.Lang is 1, otherwise to cons5.xml.
            If Holding.Rows.Count > 0 Then
                If Master.Lang <> 1 Then
                    Holding.DisplayLayout.Save(Master.MyDataPath & "cons5.xml", Infragistics.Win.UltraWinGrid.PropertyCategories.All)
                Else
                    Holding.DisplayLayout.Save(Master.MyDataPath & "consAR5.xml", Infragistics.Win.UltraWinGrid.PropertyCategories.All)
                End If
            End If
        Catch ex As Exception

        End Try

        ' Each cleanup step has its own Try, so one failure does not skip the steps after it.
        Try
            If popupopen And Not IsNothing(frmpop) Then frmpop.Close()
        Catch ex As Exception

        End Try
        Try
            cbSymbols.StopTimer()
        Catch
        End Try

    End Sub


    Private Sub frmConsol_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape typed into a child control reaches this handler only when the form's KeyPreview
        ' is on; txtUName handles Escape itself.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Binds cbosub to SubUsersDS and shows its Name column. Off the UI thread the binding is
    ''' queued with BeginInvoke, and the call returns before it happens. userchanged calls this
    ''' right after clearing SubUsersDS.
    ''' </summary>
    Private Sub SetUpCboSubDataSource()
        Try

            If cbosub.InvokeRequired Then

                cbosub.BeginInvoke(New Action(AddressOf SetUpCboSubDataSource))
            Else
                cbosub.DataSource = SubUsersDS
                cbosub.DisplayMember = "Name"
                cbosub.DataBind()
            End If


        Catch ex As Exception
            Logger("SetUpCboSubDataSource", Now, ex.ToString)
        End Try
    End Sub

End Class
End Namespace
