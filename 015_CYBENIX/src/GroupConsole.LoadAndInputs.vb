' Runs the group console form: on load it binds the group, member and ticker-holding grids to
' shared collections, configures two market-data panels and starts two one-shot timers. The input
' handlers then route focus between the symbol picker, quantity or percent, and price boxes, and
' reformat numbers as they are entered and left. Choosing a group reloads its members and, if a
' symbol is already entered, reruns the symbol-leave logic. Option Compare Text makes every = and
' Like comparison below case-insensitive.
Option Compare Text

Imports System.Runtime.CompilerServices
Imports System.Drawing.Color
Imports System.Threading

Namespace CYBENIX
Partial Public Class GroupConsole
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On entry the text is parsed with Val and rewritten as a bare decimal so it can be edited,
    ''' e.g. "12,500" becomes "12500"; txtqty2_Leave adds the formatting back.
    ''' </summary>
    Private Sub txtqty2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQty2.Enter
        If txtQty2.Text.Length > 0 Then
            txtQty2.Text = CDec(Val(StripCommas(txtQty2.Text))).ToString
        End If
    End Sub
    ''' <summary>
    ''' Must be paired with stopUpdateSymbol, which resumes in the reverse order of these suspends.
    ''' </summary>
    Public Sub startUpdateSymbol()
        cbSymbolsold.SuspendLayout()
        cbSymbolsold.SuspendRowSynchronization()
    End Sub
    Public Sub stopUpdateSymbol()
        cbSymbolsold.ResumeRowSynchronization()
        cbSymbolsold.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Trimmed text is matched against each item's string with case-insensitive comparison, e.g. "
    ''' alpha " matches "ALPHA"; with no match the first group is selected again.
    ''' </summary>
    Private Sub cboUsers_Leave(sender As Object, e As EventArgs) Handles cboUsers.Leave
        Dim i As Integer
        Dim found As Boolean
        For i = 0 To cboUsers.Items.Count - 1
            If Trim(cboUsers.Text) = cboUsers.Items(i).ToString Then
                found = True
                Exit For
            End If
        Next
        If found = False Then
            cboUsers.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The isGettingGroupMembers flag stops a second member load from starting while one is
    ''' running. Old rows are cleared before the symbol logic runs again, so stale data from the
    ''' previous group is not shown.
    ''' </summary>
    Private Sub cboUsers_ValueChanged(sender As Object, e As EventArgs) Handles cboUsers.ValueChanged
        If isGettingGroupMembers = False Then
            getGroupMembers()
        End If
        UltraDataSource1.Rows.Clear()
        If cbSymbols.UltraTextEditor1.Text <> "" Then
            Try
                cbSymbols_Leave1(Nothing, Nothing)
            Catch ex As Exception
            End Try
        Else
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("Members")
        End If
    End Sub
    ''' <summary>
    ''' Closes both market-data panels.
    ''' </summary>
    Public Sub closeMe()
        SuperMDP1.Closeme()
        Mdp1.Closeme()
    End Sub


    ''' <summary>
    ''' Each stage has its own Try, so a failure in one, such as theming, does not skip the later
    ''' setup.
    ''' </summary>
    Private Sub sniperConsole_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Try
                AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
                UltraTabControl1.SelectedTab = UltraTabControl1.Tabs("MSG")

                ' Client users get a disabled form; other users get the group picker and grids
                ' bound to the shared collections, each assigned while holding that collection's
                ' lock.
                If Master.UserType = "client" Then
                    Me.Enabled = False
                Else
                    cboUsers.Visible = True
                    SyncLock Master.AllGroups
                        cboUsers.DataSource = Master.AllGroups
                    End SyncLock
                    'User
                    SyncLock GroupMembers
                        GMembersGrid.DataSource = GroupMembers
                    End SyncLock
                    'Tickers
                    SyncLock GTickerHoldings
                        GTickersHoldingsGrid.DataSource = GTickerHoldings
                    End SyncLock
                    cboUsers.SelectedIndex = 0
                End If
                cbSymbolsold.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend

            Catch ee As Exception

            End Try

            Try
                ' Both panels get the same connection and user data.
                SuperMDP1.SetData(Master.StreamServer, Master.StreamPort, Master.ServerPath, NORVARELExtream.PHPSK, Master.UserName, pass, Master.UserType, Master.MyTickers.ToList, Master.MyMarkets)
            Catch ee As Exception

            End Try
            Try
                Mdp1.SetData(Master.StreamServer, Master.StreamPort, Master.ServerPath, NORVARELExtream.PHPSK, Master.UserName, pass, Master.UserType, Master.MyTickers.ToList, Master.MyMarkets)
            Catch ev As Exception

            End Try
            Try
                'New Desing
                reflectThemeToGrids()
            Catch ee As Exception

            End Try
            Try
                SuperMDP1.BSmode()
            Catch ee As Exception

            End Try
            ' Escaping from either panel closes this form.
            AddHandler SuperMDP1.Escaping, AddressOf Escaping
            AddHandler Mdp1.Escaping, AddressOf Escaping
            ' Delivery date defaults to tomorrow.
            cboDays.Text = Format(Today.AddDays(1), "dd-MM-yyyy")
            RdHolding.Checked = True
            Me.AcceptButton = cmdSubmit
            ' A period of Timeout.Infinite makes each timer fire once, after StartingAt
            ' milliseconds. Zeroing StartingAt afterwards does not change these two timers; it
            ' only affects later uses of the field.
            DoItEveryXTimer = New System.Threading.Timer(AddressOf DoItEveryX, Nothing, StartingAt, Timeout.Infinite)
            DoItEveryXTimer2 = New System.Threading.Timer(AddressOf DoItEveryX2, Nothing, StartingAt, Timeout.Infinite)
            StartingAt = 0 'after first execution, immediately pick up execution



        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Both grids get identical settings: lavender alternate rows and headers, dark grey
    ''' background, and 8-point Arial rows.
    ''' </summary>
    Private Sub reflectThemeToGrids()
        Try
            GMembersGrid.DisplayLayout.Override.RowAlternateAppearance.BackColor = Color.Lavender
            GMembersGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
            GMembersGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
            GMembersGrid.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = "Arial"
            GMembersGrid.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = 8
            GMembersGrid.DisplayLayout.Appearance.BackColor = Color.DarkGray
            GMembersGrid.DisplayLayout.Appearance.BackColor2 = Color.DarkGray
            GMembersGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Color.Lavender
            GMembersGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsVista

            GTickersHoldingsGrid.DisplayLayout.Override.RowAlternateAppearance.BackColor = Color.Lavender
            GTickersHoldingsGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
            GTickersHoldingsGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
            GTickersHoldingsGrid.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = "Arial"
            GTickersHoldingsGrid.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = 8
            GTickersHoldingsGrid.DisplayLayout.Appearance.BackColor = Color.DarkGray
            GTickersHoldingsGrid.DisplayLayout.Appearance.BackColor2 = Color.DarkGray
            GTickersHoldingsGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Color.Lavender
            GTickersHoldingsGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsVista
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Escaping()
        Close()
    End Sub


    Private Sub cbSymbols_closeme() Handles cbSymbols.closeme

    End Sub


#Region "New Desing"
#Region "Events"
    Public Event ChangeAcceptButton As ChangeAcceptButtonEventHandler
    Public Event ChangeCancelButton As ChangeCancelButtonEventHandler
#End Region
#End Region
    ''' <summary>
    ''' Clearing the accept and cancel buttons lets Enter and Escape reach the symbol picker instead
    ''' of firing cmdSubmit or Button1; cbSymbols_Leave1 and cbSymbols_LostFocus restore them.
    ''' </summary>
    Private Sub cbSymbols_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymbols.GotFocued
        If isclosed Then Exit Sub
        Me.AcceptButton = Nothing
        Me.CancelButton = Nothing
        cbSymbols.UltraTextEditor1.SelectAll()
    End Sub
    ''' <summary>
    ''' Also called from cboUsers_ValueChanged with Nothing arguments. The buttons are restored
    ''' before the early exits, so they come back even when the form is closed or no symbol is
    ''' entered.
    ''' </summary>
    Public Sub cbSymbols_Leave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymbols.Leave2
        Me.AcceptButton = cmdSubmit
        Me.CancelButton = Button1
        If isclosed Then Exit Sub
        If cbSymbols.UltraTextEditor1.Text.Length < 1 Then Exit Sub
        ' Focus goes to the amount box if it is empty or parses to zero, otherwise to price. For
        ' example, with RdQty checked, "1,000" gives 1000 and focus moves to price, while "0" or
        ' "abc" gives 0 and focus stays on quantity.
        If RdQty.Checked Then
            If txtQty2.Text.Length > 0 Then
                If Val(txtQty2.Text.Replace(",", "")) = 0 Then
                    txtQty2.Focus()
                Else
                    txtPrice2.Focus()
                End If
            Else
                txtQty2.Focus()
            End If
        ElseIf RdHolding.Checked Then
            If txtPercent2.Text.Length > 0 Then
                If Val(txtPercent2.Text.Replace(",", "")) = 0 Then
                    txtPercent2.Focus()
                Else
                    txtPrice2.Focus()
                End If
            Else
                txtPercent2.Focus()
            End If
        End If
        symb = cbSymbols.UltraTextEditor1.Text
        ' Reads the ticker id and description from the picker's selected row.
        MySelectedTID = cbSymbols.Selected_Row.Cells("TickerId").Value.ToString
        lblSymbolInfo.Text = cbSymbols.Selected_Row.Cells("Description").Value.ToString
        ' A new background run starts only when none is in progress, so a quick second symbol
        ' change does not start a parallel run.
        If BackgroundWorker1.IsBusy <> True Then
            ' Start the asynchronous operation.
            BackgroundWorker1.RunWorkerAsync()
        End If
        GetTickerHoldings()
    End Sub
    Private Sub cbSymbols_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSymbols.LostFocus
        Me.AcceptButton = cmdSubmit
        Me.CancelButton = Button1
    End Sub
    Private Sub txtqty2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty2.Leave
        If txtQty2.Text.Length = 0 Then Exit Sub
        ' Text with a decimal point uses QtyDecimalsFormatString; whole numbers get thousands
        ' separators, e.g. "12500" becomes "12,500".
        If txtQty2.Text.Contains(".") Then
            txtQty2.Text = Format(CDec(Val(StripCommas(txtQty2.Text))), QtyDecimalsFormatString)
        Else
            txtQty2.Text = Format(Val(StripCommas(txtQty2.Text)), "#,0")
        End If
        Me.CancelButton = Button1
    End Sub
    Private Sub cbSymbols_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Try
            ' test records whether the previous key was Enter or Tab. The first Enter or Tab sets
            ' it and returns, and any other key clears it.
            If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
                If test = False Then
                    test = True
                    e.SuppressKeyPress = False
                    Exit Sub
                End If
            Else
                test = False
                If e.KeyData = Keys.Up Or e.KeyData = Keys.Down Then Exit Sub
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' When called off the UI thread, rows whose second column equals the picker text are collected
    ''' and the call is marshalled to the UI thread with that list. The UI-thread branch does not
    ''' read gr.
    ''' </summary>
    Public Sub LoadItems(ByVal gr As Object)

        If InvokeRequired Then
            Dim data As System.Collections.Generic.IEnumerable(Of DataRow) = Master.DtSymbols.Rows.Cast(Of DataRow)().Where(Function(q) q.Item(1).ToString = cbSymbolsold.Text)
            Dim getThem As New LoadDelegate(AddressOf LoadItems)
            Invoke(getThem, data.ToList)
        Else
            Dim inputText As String = cbSymbolsold.Text
            Dim objTextHolder As String
            Try
                ' Split() splits on whitespace. The loop runs SelectionStart+1 times, so once that
                ' exceeds the word count the index error is caught and the words joined so far
                ' stay in objTextHolder. For example, "AB" with the caret at 2 leaves "AB".
                Dim objArray() As String = inputText.Split()
                For i As Integer = 0 To cbSymbolsold.SelectionStart
                    objTextHolder &= objArray(i)
                Next i
                inputText = objTextHolder 'appends userinput to front of suggestion
            Catch ex As Exception

            End Try
            ' Matches tickers whose Tid starts with the typed text or whose symbol or market
            ' contains it, case-insensitively, capped at 100 rows. If objTextHolder is Nothing,
            ' the patterns reduce to "*" and match every row.
            Dim MyTickers As Object = (From dr In Master.DtSymbols Where dr.Field(Of String)("Tid") Like objTextHolder & "*" Or dr.Field(Of String)("symbol") Like "*" & objTextHolder & "*" Or dr.Field(Of String)("Market") Like "*" & objTextHolder & "*" Select Id = dr.Field(Of String)("Tid"), Symbol = dr.Field(Of String)("symbol"), Market = dr.Field(Of String)("Market")).Take(100)
            Dim ext As New Extenders
            Dim db As New Tools.ToDb

            cbSymbolsold.DataSource = db.ConvertToDataTable(MyTickers)
            ' Column 0 is the Id from the projection, so only Symbol and Market are shown.
            cbSymbolsold.DisplayLayout.Bands(0).Columns(0).Hidden = True
            cbSymbolsold.DataBind()

            ' After the first character the caret goes to the end with nothing selected, so the
            ' next keystroke appends rather than replacing the suggestion.
            If cbSymbolsold.Text.Length = 1 Then
                cbSymbolsold.SelectionStart = cbSymbolsold.Text.Length
                cbSymbolsold.SelectionLength = 0
            End If

            Application.DoEvents()
        End If
    End Sub
    Private Sub cbSymbols_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSymbolsold.GotFocus

    End Sub
    Private Sub txtqty2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQty2.KeyDown

    End Sub
    ''' <summary>
    ''' Shared by four boxes; sender is used late-bound, so each box only needs Text and SelectAll.
    ''' </summary>
    Private Sub txtqty2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice2.GotFocus, txtQty2.GotFocus, txtSLLimit.GotFocus, txtTPLimit.GotFocus
        If sender.Text.Length > 0 Then
            sender.SelectAll()
        End If

    End Sub

    Private Sub txtPrice2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrice2.KeyPress
        Dim KAscii As Integer
        KAscii = Asc(e.KeyChar)
        If KAscii = 8 Then Exit Sub
        ' M and L, in either case, toggle chkMarketValue. The digit filter below then blocks the
        ' letter, so it never reaches the box.
        If KAscii = 77 Or KAscii = 109 Then If chkMarketValue.Checked Then chkMarketValue.Checked = False Else chkMarketValue.Checked = True
        If KAscii = 108 Or KAscii = 76 Then If chkMarketValue.Checked Then chkMarketValue.Checked = False Else chkMarketValue.Checked = True
        ' Only digits and a single decimal point get through, and backspace returned earlier. For
        ' example, with "12.5" in the box another "." is rejected.
        If Chr(KAscii) <> "." And (UCase(Chr(KAscii)) > "9" Or UCase(Chr(KAscii)) < "0") Then e.Handled = True
        If InStr(1, txtPrice2.Text, ".") > 0 And Chr(KAscii) = "." Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Clicking into a non-empty price box selects its whole value for overtyping.
    ''' </summary>
    Private Sub txtPrice2_MouseDown(sender As Object, e As MouseEventArgs) Handles txtPrice2.MouseDown
        If txtPrice2.TextLength > 0 Then
            txtPrice2.SelectAll()

        End If
    End Sub
End Class
End Namespace
