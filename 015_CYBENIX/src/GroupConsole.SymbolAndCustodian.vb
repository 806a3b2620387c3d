' Drives the group order console's symbol-dependent controls: choosing a symbol row records its
' ticker and fills the validity and order-instruction lists for that symbol's market. Leaving the
' older symbol combo starts BackgroundWorker1 and rebuilds the custodian list for the same market.
' Showing the form builds a 99-day good-till-date list and subscribes SetBack and SetFront to
' Master's GoBack and GoFront events, which toggle TopMost from any thread. Several handlers check
' the shared isclosed flag first and stop early when it is set. Key-press filters keep the percent
' and stop-loss/take-profit boxes numeric, and picking the Holdings tab reloads holdings.
Option Compare Text

Imports System.ComponentModel
Imports CYBENIX.OrderCtlr
Imports Infragistics.Win

Namespace CYBENIX
Partial Public Class GroupConsole
    Inherits System.Windows.Forms.Form


    Public isGettingGroupMembers As Boolean = False
    Public isGettingGroupTickerHoldingsMembers As Boolean = False
    Private GroupMembers As New BindingList(Of GroupMember)
    Dim GTickerHoldings As New BindingList(Of GroupTickerHolding)


    ''' <summary>
    ''' Shutdown guard: FillCustodian, cbValidity_ValueChanged, userchanged, SetBack and SetFront
    ''' return at once when it is True.
    ''' </summary>
    Private isclosed As Boolean = False
    ''' <summary>
    ''' One-shot skip flag: when FillCustodian finds it True it clears it and returns without
    ''' rebuilding, so only the next single call is skipped.
    ''' </summary>
    Private custodianFilled As Boolean = False
    ''' <summary>
    ''' Custodian text that FillCustodian types into CboCustodian as the default, used only when
    ''' CalledFromPos is True and this string is non-empty.
    ''' </summary>
    Public CalledCust As String = ""
    ''' <summary>
    ''' While False, FillCustodian picks a default custodian after rebuilding the list; when True
    ''' the current selection is left alone.
    ''' </summary>
    Public CustSelectedFirstTime As Boolean = False
    Public CalledFromPos As Boolean = False
    ''' <summary>
    ''' Quantity display format, replaced on each symbol selection from
    ''' Master.GetQtyDecimalFormatString; the default groups thousands with no decimals, so 12345.6
    ''' shows as "12,346".
    ''' </summary>
    Public QtyDecimalsFormatString As String = "#,0"
    ''' <summary>
    ''' Rebuilds CboCustodian from Master.objDtCustodian, keeping only custodians whose third column
    ''' matches the market of the symbol selected in cbSymbolsold, then picks a default. The combo
    ''' is disabled when the selected row index is negative, when the master table is empty, or when
    ''' no custodian belongs to that market.
    ''' </summary>
    Public Sub FillCustodian()
        If isclosed Then
            Exit Sub
        End If

        If custodianFilled Then
            custodianFilled = False
            Exit Sub

        End If
        Dim i As Integer
        Try
            If cbSymbolsold.Text = "" Then
                Exit Sub
            End If

            If cbSymbolsold.SelectedRow Is Nothing Then
                Exit Sub
            End If


            ' A negative index means the selected row is not a data row, so there is nothing to
            ' match custodians against.
            If cbSymbolsold.SelectedRow.Index < 0 Then
                CboCustodian.Enabled = False
                Exit Sub
            End If

            Dim Iscustodianfound As Boolean
            Dim FoundCust As Boolean = True
            Dim CustList As New List(Of String)
            Dim ObjDTCustTemp As DsCustodian.DtCustodianDataTable = New DsCustodian.DtCustodianDataTable
            ' The market comes from the third cell of the selected symbol row, converted by
            ' GetMarketID, and is compared with column 2 of each custodian row.
            Dim CurrentMarketID As String = GetMarketID(cbSymbolsold.SelectedRow.Cells.Item(2).Value)
            Dim tempsymb As String = cbSymbolsold.Text.Trim
            Dim tempmarket As String = (cbSymbolsold.SelectedRow.Cells.Item(0).Value)
            Iscustodianfound = False

            If Master.objDtCustodian.Rows.Count = 0 Then
                CboCustodian.Text = ""
                CboCustodian.Enabled = False
                Exit Sub
            End If


            ' The lock and BeginUpdate/EndUpdate keep the data source swap and column layout
            ' changes from being repainted or run twice at once; EndUpdate is still reached after
            ' a fill error because the inner Try catches it.
            SyncLock CboCustodian

                CboCustodian.BeginUpdate()

                Try
                    ' Copies matching rows into a separate typed table so the master table is
                    ' untouched; a failure mid-loop is swallowed, leaving only the rows copied so
                    ' far.
                    For Each row As DataRow In Master.objDtCustodian.Rows
                        If row.Item(2) = CurrentMarketID Then
                            ObjDTCustTemp.ImportRow(row)

                        End If

                    Next
                Catch ex As Exception

                End Try


                ' With no matching rows the next loop never sets Iscustodianfound, so the combo
                ' ends up blank and disabled.
                If ObjDTCustTemp.Rows.Count = 0 Then
                    CboCustodian.Text = ""
                    FoundCust = True
                End If

                Try
                    For Each row As DataRow In ObjDTCustTemp.Rows
                        If row.Item(2) = CurrentMarketID Then
                            Iscustodianfound = True
                        Else
                            ObjDTCustTemp.Rows.Remove(row)
                        End If

                    Next

                    ' FoundCust reads inverted: True means no custodian for this market was found,
                    ' which blanks and disables the combo.
                    If Iscustodianfound = True Then
                        FoundCust = False
                    Else
                        FoundCust = True
                    End If

                    If FoundCust = True Then
                        CboCustodian.Text = ""
                        CboCustodian.Enabled = False

                    Else
                        CboCustodian.Enabled = True
                        ' FormatCustodian shapes the filtered rows for display; the column indexes
                        ' used below refer to its result.
                        CboCustodian.DataSource = FormatCustodian(ObjDTCustTemp)

                        ' Lang "0" shows English names; any other value shows Arabic names.
                        If Master.Lang = "0" Then
                            CboCustodian.DisplayMember = "englishName"
                        Else
                            CboCustodian.DisplayMember = "arabicName"

                        End If

                        ' Hides columns 0, 2 and 5 and, further down, whichever name column does
                        ' not match the language, leaving the ID and one name visible.
                        CboCustodian.DisplayLayout.Bands(0).Columns(0).Hidden = True

                        CboCustodian.DisplayLayout.Bands(0).Columns(2).Hidden = True
                        CboCustodian.DisplayLayout.Bands(0).Columns(5).Hidden = True


                        CboCustodian.DisplayLayout.Bands(0).Columns(1).Header.Caption = "ID"
                        CboCustodian.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الإسم"
                        CboCustodian.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Name"
                        If Master.Lang = 0 Then
                            CboCustodian.DisplayLayout.Bands(0).Columns(4).Hidden = True
                        Else
                            CboCustodian.DisplayLayout.Bands(0).Columns(3).Hidden = True
                        End If
                        ' Takes the first row whose first cell is "1" as the default custodian,
                        ' falling back to row 0; with first cells "0","1","1" ROWI becomes 1.
                        Dim ROWI As Integer = 0
                        For i = 0 To CboCustodian.Rows.Count - 1
                            If CboCustodian.Rows(i).Cells.Item(0).Value = "1" Then
                                ROWI = i
                                Exit For
                            End If
                        Next

                        'Select the default custodian.

                        If CustSelectedFirstTime = False Then
                            ' A caller arriving from a position supplies its custodian by text;
                            ' otherwise the default row found above is selected.
                            If CalledFromPos And CalledCust.Length > 0 Then
                                CboCustodian.Text = CalledCust
                            Else
                                CboCustodian.SelectedRow = CboCustodian.Rows(ROWI)
                            End If

                        Else

                        End If
                    End If
                Catch ex As Exception
                    ' Errors while filling are shown to the user; errors raised before the lock
                    ' are only logged below.
                    MsgBox(" Error in FillCustodian in Console :: " & ex.Message & " | " & ex.StackTrace)
                End Try

                CboCustodian.EndUpdate()
            End SyncLock


        Catch ex As Exception
            Master.Logger("ConsolSniper , FillCustodian ", Now, ex.Message & " | " & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the old symbol combo refreshes data in the background and rebuilds custodians for
    ''' the new symbol; IsBusy is checked because RunWorkerAsync throws if the worker is still
    ''' running.
    ''' </summary>
    Private Sub cbSymbols_Leave(sender As Object, e As EventArgs) Handles cbSymbolsold.Leave
        If Not Me.BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If


        Try

            FillCustodian()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Set after the first RowSelected, so the first selection updates TickerId but leaves
    ''' SelectedTID as it was; later selections update both.
    ''' </summary>
    Dim gf As Boolean = False
    ''' <summary>
    ''' On a new symbol row, records its TickerID, then refills the validity and order-instruction
    ''' lists with entries for that symbol's market and clears UltraDataSource1. Each stage has its
    ''' own Try, so a failure in one does not stop the others.
    ''' </summary>
    Private Sub cbSymbols_RowSelected(sender As Object, e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected

        Try

            If IsNothing(e.Row) Then Exit Sub
            LookupTickerID = e.Row.Cells.Item("TickerID").Value.ToString
            TickerId = LookupTickerID
            If gf = True Then
                SelectedTID = LookupTickerID
            End If

            gf = True
            ' LookupTickerID only carries the value during this handler and is emptied afterwards.
            LookupTickerID = ""

        Catch ex As Exception

        End Try
        Try

            cbValidity.Clear()
            Try
                cbValidity.Items.Clear()
                Dim Market As String = (e.Row.Cells.Item("MarketSymbol").Value.ToString)
                ' If several markets share the symbol, the loop keeps the last MarketID; if none
                ' match, MarketID stays unset.
                Dim MarketID2 = (From item In Master.MyMarkets Where item.MarketSymbol = Market Select item)
                Dim MarketID As String
                For Each item In MarketID2
                    MarketID = item.MarketID
                Next
                For i = 0 To Master.ObjDsAll.DtExp.Rows.Count - 1
                    ' Val makes the comparison numeric, so "03" in the table matches market "3".
                    If Val(Master.ObjDsAll.DtExp.Rows(i).Item(0)) = Val(MarketID) Then
                        cbValidity.Items.Add(Master.ObjDsAll.DtExp.Rows(i).Item(2))
                    End If
                Next

            Catch ex As Exception

            End Try

            ' Looked up by SelectedTID, so on the first selection it reflects whatever SelectedTID
            ' held before this handler ran.
            QtyDecimalsFormatString = Master.GetQtyDecimalFormatString(SelectedTID)
            UltraDataSource1.Rows.Clear()


        Catch ex As Exception

        End Try

        Try
            cboInst.Items.Clear()
            Dim Market As String = (e.Row.Cells.Item("MarketSymbol").Value.ToString)
            Dim MarketID2 = (From item In Master.MyMarkets Where item.MarketSymbol = Market Select item)
            ' Stays 0 when no market matches the symbol, so only instructions for market 0 would
            ' be listed.
            Dim MarketID As Integer
            For Each item In MarketID2
                MarketID = item.MarketID
            Next
            For Each row As DataRow In Master.ObjDsAll.DtMarketInstruction.Rows

                If Val(row(0)) = Val(MarketID) Then

                    Dim foundInst As Boolean = True

                    ' The linear scan skips an instruction already added, so duplicate table rows
                    ' appear once.
                    For i = 0 To cboInst.Items.Count - 1
                        If row(2) = cboInst.Items(i).DataValue Then
                            foundInst = False
                            Exit For
                        End If
                    Next

                    If foundInst Then
                        ' Stop Up and Stop Down instructions are never offered here, in any letter
                        ' case under Option Compare Text.
                        If row(2) = "Stop Up" Or row(2) = "Stop Down" Then
                        Else
                            cboInst.Items.Add(row(2))
                        End If
                    End If


                End If
            Next
            ' Throws when no instruction was added; the Catch swallows it and the combo stays
            ' empty.
            cboInst.SelectedIndex = 0
        Catch ex As Exception

        End Try

        ' Falls back to a single Day validity with data value 1 so the combo always has a
        ' selectable entry.
        If cbValidity.Items.Count = 0 Then
            cbValidity.Items.Add(1, "Day")
        End If
        cbValidity.SelectedIndex = 0

        ' After the fallback the list is never empty, and both branches leave TabStop False.
        If cbValidity.Items.Count = 0 Then
            cbValidity.TabStop = False
            Exit Sub
        Else
            cbValidity.TabStop = False

        End If
    End Sub


    Private Sub cbValidity_ValueChanged(sender As Object, e As EventArgs) Handles cbValidity.ValueChanged

        If isclosed Then

            Exit Sub
        End If

        ' Shows the day picker only for a Good Till Date validity, matched anywhere in the text
        ' and, under Option Compare Text, ignoring case.
        If InStr(cbValidity.Text, "Good Till Date") > 0 Then
            cboDays.Visible = True
        Else
            cboDays.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Focus is passed straight to the submit button, so the Switch control never keeps keyboard
    ''' focus.
    ''' </summary>
    Private Sub Switch_GotFocus(sender As Object, e As EventArgs) Handles Switch.GotFocus
        cmdSubmit.Focus()
    End Sub

    ''' <summary>
    ''' Each click flips the mode: when BuySell is "1" sell mode is set, otherwise buy mode; the
    ''' data is then refreshed in the background if the worker is idle.
    ''' </summary>
    Private Sub Switch_MouseClick(sender As Object, e As MouseEventArgs) Handles Switch.MouseClick
        If BuySell = "1" Then
            setSellMode()
        Else
            setBuyMode()
        End If

        If Not Me.BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub cbSymbols_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cbSymbolsold.InitializeLayout

    End Sub
    Private MeIsClosed As Boolean = False

    Dim StartingAt As Integer = 500
    ''' <summary>
    ''' When True, the Shown handler leaves the good-till-date list unbuilt.
    ''' </summary>
    Private isModifying = False
    Private MySelectedTID As String = "0"
    Dim test As Boolean = False


    ''' <summary>
    ''' InitializeComponent creates the designer controls, so it must run before any handler here
    ''' touches them.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

    End Sub

    Private Sub txtUName_Leave(sender As Object, e As EventArgs) Handles txtUName.Leave
        If isclosed Then

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Registers a user switch: the first time a trimmed ID is seen it is added to
    ''' Master.UserActive with count 1 and Master.userIDChanged runs on a new thread; later times
    ''' increment the count and force a console data refresh.
    ''' </summary>
    Public Sub userchanged(uid As String, Optional withoutfocuse As Boolean = True)
        Try
            If isclosed Then
                Exit Sub
            End If
            If Me.IsDisposed Then

                Exit Sub
            End If


            Try

                Dim riskId As String = Trim(uid)

                '--- Update the Active SubAcc Customers to avoid to rapid Trade Mistakes.


                If Master.UserActive.ContainsKey(Trim(riskId)) Then
                    Master.UserActive(riskId) += 1
                    Master.objMasterAPIConnection.ForcRaiseConsolData()
                Else
                    Master.UserActive.Add(Trim(riskId), 1)

                    Dim thread As New Threading.Thread(AddressOf Master.userIDChanged)
                    thread.Start(riskId)

                End If

                ' Pushes the balance, user-name and sub-account check times one minute later each
                ' time a user is chosen.
                Master.LastBalanceCheckTime = Master.LastBalanceCheckTime.AddMinutes(1)

                Master.LastusernameCheckTime = Master.LastusernameCheckTime.AddMinutes(1)
                Master.LastSubCheckTime = Master.LastSubCheckTime.AddMinutes(1)


                If Master.UserType = "client" Then
                    ' Client sessions run the full checks immediately, using the untrimmed uid.
                    Master.objMasterAPIConnection.doallchecks(uid, True)
                End If

            Catch ex As Exception
                Master.Logger("Consol: TxtID Search Function   ", Now, ex.Message & "|" & ex.StackTrace)
            End Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboInst_Leave(sender As Object, e As EventArgs) Handles cboInst.Leave

    End Sub

    Private Sub cboInst_ValueChanged(sender As Object, e As EventArgs) Handles cboInst.ValueChanged

    End Sub




    Private Sub CboCustodian_Leave(sender As Object, e As EventArgs) Handles CboCustodian.Leave


    End Sub


    Private Sub GroupConsole_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try


            Try

                cboDays.Items.Clear()
                Dim objDT As DsObjects = New DsObjects
                Dim i As Integer
                Dim MinMonth, MinWeek As Boolean
                Dim localDate As DateTime = Now
                If isModifying = False Then
                    ' Lists the next 99 days starting tomorrow; with Saturday as day 1, weekday 6
                    ' is Thursday, so the first Thursday is prefixed "W ". A day whose following
                    ' day has a smaller day-of-month is a month end, and the first one is prefixed
                    ' "M "; because of ElseIf, a month end on that first Thursday gets "W " and "M
                    ' " goes to the next month end. Other days get two spaces so dates line up.
                    For i = 1 To 99
                        If Weekday(localDate.AddDays(i), FirstDayOfWeek.Saturday) = 6 And MinWeek = False Then
                            cboDays.Items.Add("W " & Format(localDate.AddDays(i), "dd-MM-yyyy"))
                            MinWeek = True
                        ElseIf localDate.AddDays(i + 1).Day < localDate.AddDays(i).Day And MinMonth = False Then
                            cboDays.Items.Add("M " & Format(localDate.AddDays(i), "dd-MM-yyyy"))
                            MinMonth = True
                        Else
                            cboDays.Items.Add("  " & Format(localDate.AddDays(i), "dd-MM-yyyy"))
                        End If
                    Next
                    ' Index 0 is tomorrow, the nearest expiry offered.
                    cboDays.SelectedIndex = 0
                End If
            Catch ex As Exception

            End Try

        Catch ex As Exception
            Master.Logger("Console: ModifyOrder() ", Now, ex.ToString)
            cboInst.Enabled = False
            cbValidity.Enabled = False
        Finally

            ' In Finally so Escape-to-close and the front/back handlers are wired even if building
            ' the list failed.
            CancelButton = Button1

            AddHandler Master.GoBack, AddressOf SetBack
            AddHandler Master.GoFront, AddressOf SetFront

        End Try
    End Sub

    Public Sub SetBack()
        If isclosed Then

            Exit Sub
        End If


        ' When called off the UI thread, BeginInvoke reposts the same method to the UI thread,
        ' where InvokeRequired is False and TopMost is changed.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf SetBack))
        Else

            TopMost = False

        End If

    End Sub

    Public Sub SetFront()
        If isclosed Then

            Exit Sub
        End If


        ' Same marshalling as SetBack, here raising the window above others.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf SetFront))
        Else

            TopMost = True

        End If

    End Sub

    ''' <summary>
    ''' Handles both radio buttons: quantity mode enables the quantity box, holdings mode enables
    ''' the percent box and opens the Holdings tab, which reloads holdings through ActiveTabChanged.
    ''' Both boxes are cleared either way.
    ''' </summary>
    Private Sub RdQty_CheckedChanged(sender As Object, e As EventArgs) Handles RdHolding.CheckedChanged, RdQty.CheckedChanged

        If RdQty.Checked Then
            txtQty2.Enabled = True
            txtPercent2.Enabled = False
            txtQty2.Text = ""
            txtPercent2.Text = ""


        Else
            txtQty2.Enabled = False
            txtQty2.Text = ""
            txtPercent2.Enabled = True
            txtPercent2.Text = ""
            Try
                UltraTabControl1.SelectedTab = UltraTabControl1.Tabs.Item("Holdings")

            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Turns off active and selected row styling so clicking UltraGrid1 does not highlight rows.
    ''' </summary>
    Private Sub UltraGrid1_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        e.Layout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
        e.Layout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False


    End Sub

    ''' <summary>
    ''' Selecting all text on click lets a new quantity replace the old one as soon as typing
    ''' starts.
    ''' </summary>
    Private Sub txtqty2_MouseDown(sender As Object, e As MouseEventArgs) Handles txtQty2.MouseDown
        If txtQty2.Text.Length > 0 Then
            txtQty2.SelectAll()
            CancelButton = Button1
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Allows only digits, backspace and one decimal point; the letters M and L, in either case,
    ''' also toggle chkMarketValue before the digit filter rejects them.
    ''' </summary>
    Private Sub txtPercent2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPercent2.KeyPress
        '8 = backspace
        '48 --> 57 = numbers
        '46 = Point
        Dim i As Integer

        i = Asc(e.KeyChar)

        If i = 8 Then
            Exit Sub
        End If


        If i = 77 Or i = 109 Then
            If chkMarketValue.Checked Then
                chkMarketValue.Checked = False
            Else
                chkMarketValue.Checked = True
            End If
        End If

        If i = 108 Or i = 76 Then
            If chkMarketValue.Checked Then
                chkMarketValue.Checked = False
            Else
                chkMarketValue.Checked = True
            End If
        End If

        ' Any key other than a point or a character between "0" and "9" is swallowed, so "a" is
        ' blocked and "7" passes.
        If Chr(i) <> "." And (UCase(Chr(i)) > "9" Or UCase(Chr(i)) < "0") Then e.Handled = True
        ' A second point is refused: with "12.5" in the box, typing "." is blocked.
        If InStr(1, txtPercent2.Text, ".") > 0 And Chr(i) = "." Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same digit and single-point filter as the percent box, without the market-value toggle.
    ''' </summary>
    Private Sub txtSLValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSLValue.KeyPress
        '8 = backspace
        '48 --> 57 = numbers
        '46 = Point
        Dim i As Integer

        i = Asc(e.KeyChar)

        If i = 8 Then
            Exit Sub
        End If

        If Chr(i) <> "." And (UCase(Chr(i)) > "9" Or UCase(Chr(i)) < "0") Then e.Handled = True
        If InStr(1, txtSLValue.Text, ".") > 0 And Chr(i) = "." Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same digit and single-point filter for the take-profit value.
    ''' </summary>
    Private Sub txtTPValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTPValue.KeyPress
        '8 = backspace
        '48 --> 57 = numbers
        '46 = Point
        Dim i As Integer

        i = Asc(e.KeyChar)

        If i = 8 Then
            Exit Sub
        End If

        If Chr(i) <> "." And (UCase(Chr(i)) > "9" Or UCase(Chr(i)) < "0") Then e.Handled = True
        If InStr(1, txtTPValue.Text, ".") > 0 And Chr(i) = "." Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Holdings are reloaded whenever the Holdings tab becomes active, clearing UltraDataSource1
    ''' first so old rows do not mix with new ones.
    ''' </summary>
    Private Sub UltraTabControl1_ActiveTabChanged(sender As Object, e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles UltraTabControl1.ActiveTabChanged
        If e.Tab.Key = "Holdings" Then
            UltraDataSource1.Rows.Clear()

            GetTickerHoldings()

        End If
    End Sub


    Private Sub GroupConsole_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub


    ''' <summary>
    ''' Same digit and single-point filter for the stop-loss limit.
    ''' </summary>
    Private Sub txtSLLimit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSLLimit.KeyPress
        '8 = backspace
        '48 --> 57 = numbers
        '46 = Point
        Dim i As Integer

        i = Asc(e.KeyChar)

        If i = 8 Then
            Exit Sub
        End If

        If Chr(i) <> "." And (UCase(Chr(i)) > "9" Or UCase(Chr(i)) < "0") Then e.Handled = True
        If InStr(1, txtSLLimit.Text, ".") > 0 And Chr(i) = "." Then e.Handled = True
    End Sub
End Class
End Namespace
