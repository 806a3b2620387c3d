' Keeps the console's cash grid and holdings grid in step with portfolio and user-name updates
' that may arrive off the UI thread. ShowCash turns a portfolio payload into per-currency
' ConsoleCashData rows bound to UltraGrid2. It rebuilds them on the first call and patches them in
' place afterwards, while also filling BalanceForModify with raw decimal balances and passing the
' payload to UczCashCntrl1. portHandler and catchname move their work onto the UI thread through
' Invoke before touching controls. CashDataList, ExistingCurrencies, BalanceForModify and
' FirstTimeCashUpdate are form state that ShowCash relies on keeping between calls. Option Compare
' Text makes every = string comparison here case-insensitive, including the currency-symbol
' matches.
Option Compare Text

Imports Telerik.WinControls.UI
Imports PptTriStateTree
Imports Telerik.WinControls.Enumerations

Imports ZalriVio.clsCashManagement
Imports System.Linq
Imports System.Collections.Generic
Imports ZalriVio.clsOrderDB
Imports ZalriVio.clsUserDB
Imports ReportsNet.frmReportsNet
Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies one portfolio payload (id, name, ds) to the console cash grid, but only when the id
    ''' matches the user shown in txtUName; payloads for any other user just resume the suspended
    ''' layout.
    ''' </summary>
    Public Sub ShowCash(ByVal obj As Object)

        If IsClosed Then Exit Sub

        ' Serializes concurrent updates, since CashDataList, ExistingCurrencies and
        ' BalanceForModify are read and rewritten as a unit below.
        SyncLock UltraGrid2
            Dim portfdata As portdata
            Dim Id As String
            Dim name As String
            portfdata = CType(obj, portdata)
            Id = portfdata.id
            name = portfdata.name


            With UltraGrid2

                ' Layout and row synchronization are suspended here, and each path out of the With
                ' block resumes both, including the early exit on a missing table.
                .SuspendLayout()
                .SuspendRowSynchronization()
                ' Scroll position and the first selected row's index are captured before rebinding
                ' so they can be put back afterwards.
                Dim curRowVposition As Integer = .ActiveRowScrollRegion.ScrollPosition
                Dim SelectedRowIndex As Integer = 0
                If UltraGrid2.Selected.Rows.Count > 0 Then
                    SelectedRowIndex = UltraGrid2.Selected.Rows(0).Index
                End If

                ' Val compares the ids numerically, so "007" and "7" count as the same user.
                If Val(Id) = Val(txtUName.Text) Then



                    ' txtUName stays disabled while isModifying is set and is re-enabled on the
                    ' next update for this user once it clears.
                    txtUName.Enabled = Not isModifying


                    If IsNothing(portfdata.ds) Then
                        .ResumeLayout()
                        .ResumeRowSynchronization()
                        Exit Sub
                    End If

                    Try
                        ' Failures in the cash control are swallowed so the console grid is still
                        ' updated from the same payload.
                        UczCashCntrl1.doPortFromConsole(obj)

                    Catch ex As Exception
                    End Try

                    '*************************************(Cash From Scratch)*************************************

                    BalanceForModify.Clear()
                    ' Keys are copied first because assigning into the dictionary while
                    ' enumerating its Keys would throw; after this, every known currency is marked
                    ' 0, meaning "not yet seen in this update".
                    Dim mytempcurrencies As New List(Of String)
                    For Each s As String In ExistingCurrencies.Keys
                        mytempcurrencies.Add(s)
                    Next
                    ExistingCurrencies.Clear()
                    For Each s As String In mytempcurrencies
                        ExistingCurrencies.Add(s, 0)
                    Next


                    ' The first call builds the list from scratch, and ExistingCurrencies is
                    ' emptied again so that only currencies in this payload are tracked.
                    If FirstTimeCashUpdate Then
                        FirstTimeCashUpdate = False
                        CashDataList.Clear()
                        ExistingCurrencies.Clear()

                        If portfdata.ds.Rows.Count > 0 Then

                            ' Column 1 holds the currency symbol and column 3 the balance text;
                            ' commas are stripped before parsing, and decimals default to 2 unless
                            ' Master.CurrencyDecimals has an entry.
                            For i = 0 To portfdata.ds.Rows.Count - 1
                                Dim _cashdata As New ConsoleCashData
                                Dim decim As Integer = 2
                                If Master.CurrencyDecimals.ContainsKey(portfdata.ds.Rows(i).Item(1).ToString) Then
                                    decim = Master.CurrencyDecimals(portfdata.ds.Rows(i).Item(1).ToString)
                                End If
                                'modifyiung to view all currencies in console
                                If (Master.ShowZeroBalanceInConsole = False) Then
                                    If Val(portfdata.ds.Rows(i).Item(3).ToString.Replace(",", "")) <> 0 Then
                                        _cashdata.CurrencySymbol = portfdata.ds.Rows(i).Item(1).ToString
                                        _cashdata.UserID = Id
                                        _cashdata.Type = "Trading"
                                        _cashdata.CurrencyDecimals = decim
                                        ' For example, "1,234.5" with 2 decimals parses to 1234.5
                                        ' and formats as "1,234.50": leading zero shown, negatives
                                        ' with a minus sign rather than parentheses, and digits
                                        ' grouped.
                                        _cashdata.Amount = FormatNumber(Val(portfdata.ds.Rows(i).Item(3).ToString.Replace(",", "")), decim, TriState.True, TriState.False, TriState.True)

                                        CashDataList.Add(_cashdata)
                                        If Not ExistingCurrencies.ContainsKey(_cashdata.CurrencySymbol) Then
                                            ExistingCurrencies.Add(_cashdata.CurrencySymbol, 1)
                                        End If
                                    End If
                                Else
                                    _cashdata.CurrencySymbol = portfdata.ds.Rows(i).Item(1).ToString
                                    _cashdata.UserID = Id
                                    _cashdata.Type = "Trading"
                                    _cashdata.CurrencyDecimals = decim
                                    _cashdata.Amount = FormatNumber(Val(portfdata.ds.Rows(i).Item(3).ToString.Replace(",", "")), decim, TriState.True, TriState.False, TriState.True)

                                    CashDataList.Add(_cashdata)
                                    If Not ExistingCurrencies.ContainsKey(_cashdata.CurrencySymbol) Then
                                        ExistingCurrencies.Add(_cashdata.CurrencySymbol, 1)
                                    End If
                                End If

                                ' BalanceForModify keeps the unformatted decimal for every row,
                                ' including zero balances hidden from the grid; a repeated symbol
                                ' overwrites the earlier value, so the last row wins.
                                If Not BalanceForModify.ContainsKey(portfdata.ds.Rows(i).Item(1).ToString) Then
                                    BalanceForModify.Add(portfdata.ds.Rows(i).Item(1).ToString, CDec((portfdata.ds.Rows(i).Item(3)).ToString.Replace(",", "")))
                                Else

                                    BalanceForModify.Item(portfdata.ds.Rows(i).Item(1).ToString) = CDec((portfdata.ds.Rows(i).Item(3)).ToString.Replace(",", ""))

                                End If
                            Next

                        End If

                        ' The grid is bound to CashDataList only here; later calls change the same
                        ' list in place and rebind it.
                        UltraGrid2.DataSource = CashDataList
                        UltraGrid2.DisplayLayout.Bands(0).Columns("UserID").Hidden = True
                        UltraGrid2.DataBind()

                    Else

                        ' Incremental path: existing rows are updated in place, new currencies are
                        ' appended, and rows for currencies that drop out are removed afterwards.
                        Dim anyZeroBalance As Boolean = False
                        For i = 0 To portfdata.ds.Rows.Count - 1
                            ' Matching by symbol is case-insensitive under Option Compare Text, so
                            ' "usd" updates an existing "USD" row.
                            Dim _cashdata As ConsoleCashData = CashDataList.Where(Function(c) c.CurrencySymbol = portfdata.ds.Rows(i).Item(1).ToString).FirstOrDefault
                            ' A currency not yet listed is added on the same rule as the first
                            ' build, and is marked 1 so the sweep below keeps it.
                            If _cashdata Is Nothing Then
                                _cashdata = New ConsoleCashData
                                Dim decim As Integer = 2
                                If Master.CurrencyDecimals.ContainsKey(portfdata.ds.Rows(i).Item(1).ToString) Then
                                    decim = Master.CurrencyDecimals(portfdata.ds.Rows(i).Item(1).ToString)
                                End If
                                If (Master.ShowZeroBalanceInConsole = False) Then
                                    If Val(portfdata.ds.Rows(i).Item(3).ToString.Replace(",", "")) <> 0 Then
                                        _cashdata.CurrencySymbol = portfdata.ds.Rows(i).Item(1).ToString
                                        _cashdata.UserID = Id
                                        _cashdata.Type = "Trading"
                                        _cashdata.CurrencyDecimals = decim
                                        _cashdata.Amount = FormatNumber(Val(portfdata.ds.Rows(i).Item(3).ToString.Replace(",", "")), decim, TriState.True, TriState.False, TriState.True)

                                        CashDataList.Add(_cashdata)
                                        If Not ExistingCurrencies.ContainsKey(_cashdata.CurrencySymbol) Then
                                            ExistingCurrencies.Add(_cashdata.CurrencySymbol, 1)
                                        Else
                                            ExistingCurrencies.Item(_cashdata.CurrencySymbol) = 1
                                        End If
                                    End If
                                Else
                                    _cashdata.CurrencySymbol = portfdata.ds.Rows(i).Item(1).ToString
                                    _cashdata.UserID = Id
                                    _cashdata.Type = "Trading"
                                    _cashdata.CurrencyDecimals = decim
                                    _cashdata.Amount = FormatNumber(Val(portfdata.ds.Rows(i).Item(3).ToString.Replace(",", "")), decim, TriState.True, TriState.False, TriState.True)

                                    CashDataList.Add(_cashdata)
                                    If Not ExistingCurrencies.ContainsKey(_cashdata.CurrencySymbol) Then
                                        ExistingCurrencies.Add(_cashdata.CurrencySymbol, 1)
                                    Else
                                        ExistingCurrencies.Item(_cashdata.CurrencySymbol) = 1
                                    End If
                                End If
                            Else
                                ' An already listed currency has every field overwritten, so its
                                ' decimals and amount follow the latest payload.
                                Dim decim As Integer = 2
                                If Master.CurrencyDecimals.ContainsKey(portfdata.ds.Rows(i).Item(1).ToString) Then
                                    decim = Master.CurrencyDecimals(portfdata.ds.Rows(i).Item(1).ToString)
                                End If

                                _cashdata.CurrencySymbol = portfdata.ds.Rows(i).Item(1).ToString
                                _cashdata.UserID = Id
                                _cashdata.Type = "Trading"
                                _cashdata.CurrencyDecimals = decim
                                _cashdata.Amount = FormatNumber(Val(portfdata.ds.Rows(i).Item(3).ToString.Replace(",", "")), decim, TriState.True, TriState.False, TriState.True)

                                ' An existing row is dropped when its balance is zero, just as a
                                ' new row is added for any non-zero amount, including a
                                ' negative one.
                                If (Master.ShowZeroBalanceInConsole = False And Val(portfdata.ds.Rows(i).Item(3).ToString.Replace(",", "")) = 0) Then

                                    ExistingCurrencies.Item(_cashdata.CurrencySymbol) = 0

                                Else
                                    ExistingCurrencies.Item(_cashdata.CurrencySymbol) = 1
                                End If
                            End If

                            If Not BalanceForModify.ContainsKey(portfdata.ds.Rows(i).Item(1).ToString) Then
                                BalanceForModify.Add(portfdata.ds.Rows(i).Item(1).ToString, CDec((portfdata.ds.Rows(i).Item(3)).ToString.Replace(",", "")))
                            Else
                                BalanceForModify.Item(portfdata.ds.Rows(i).Item(1).ToString) = CDec((portfdata.ds.Rows(i).Item(3)).ToString.Replace(",", ""))
                            End If
                        Next
                        ' Sweep: any currency still marked 0 has its row removed. Example: with
                        ' USD and EUR listed and zeros hidden, a payload of USD 100 and EUR 0
                        ' marks USD 1 and EUR 0, so only EUR is dropped; a listed currency missing
                        ' from the payload is dropped too.
                        For Each s As String In ExistingCurrencies.Keys

                            If ExistingCurrencies.Item(s) = 0 Then
                                Try
                                    ' Only CashDataList is changed inside this loop, not
                                    ' ExistingCurrencies, so enumerating its Keys stays valid.
                                    CashDataList.Remove(CashDataList.Where(Function(c) c.CurrencySymbol = s).FirstOrDefault)
                                Catch ex As Exception
                                End Try
                            End If

                        Next

                        ' A List(Of T) raises no change notifications, so the grid only shows the
                        ' added, changed and removed rows after this rebind and refresh.
                        UltraGrid2.DataBind()
                        UltraGrid2.Refresh()
                    End If
                    .ActiveRowScrollRegion.ScrollPosition = curRowVposition

                    ' The earlier selection is restored by index only while it is still in range;
                    ' after removals, the same index can point at a different currency.
                    If UltraGrid2.Rows.Count > 0 And SelectedRowIndex <= UltraGrid2.Rows.Count - 1 Then
                        UltraGrid2.Rows(SelectedRowIndex).Selected = True
                        UltraGrid2.Rows(SelectedRowIndex).Activated = True
                    End If
                    .ResumeLayout()
                    .ResumeRowSynchronization()

                    ' When the cash control shows a suspendedCurrency column, its layout is reset
                    ' below.
                    Dim ResetToolStripMenuItemCLick As Boolean = False
                    If UczCashCntrl1.CashGrid.DisplayLayout.Bands(0).Columns.Contains("suspendedCurrency") Then
                        If UczCashCntrl1.CashGrid.DisplayLayout.Bands(0).Columns("suspendedCurrency").Hidden = False Then
                            ResetToolStripMenuItemCLick = True
                        End If
                    End If

                    ' A visible currencyid column also triggers an immediate layout reset of the
                    ' cash control.
                    If UczCashCntrl1.CashGrid.DisplayLayout.Bands(0).Columns("currencyid").Hidden = False Then
                        UczCashCntrl1.ResetToolStripMenuItem_Click(Nothing, Nothing)
                    End If

                    ' The one-time reset flag is cleared and written back with SaveSetting into
                    ' the application's Options settings so the reset is not repeated at the next
                    ' start.
                    If Master.ResetConsoleCashLayoutOnce Or ResetToolStripMenuItemCLick Then
                        Master.ResetConsoleCashLayoutOnce = False
                        SaveSetting("CybenixTrader", "Options", "ResetConsoleCashLayoutOnce", Master.ResetConsoleCashLayoutOnce.ToString)
                        UczCashCntrl1.ResetToolStripMenuItem_Click(Nothing, Nothing)
                    End If

                Else
                    ' Payload for a different user: nothing is changed, and only the layout
                    ' suspended above is resumed.
                    .ResumeLayout()
                    .ResumeRowSynchronization()
                End If
            End With

        End SyncLock

    End Sub


    ''' <summary>
    ''' Updates the investor-name label from a user-name event and moves itself onto cbosub's UI
    ''' thread first when called from another thread.
    ''' </summary>
    Private Sub catchname(ByVal username As Master.userData)
        If IsClosed Then Exit Sub

        Try
            If Me.cbosub.InvokeRequired Then
                ' Re-enters this same method on the UI thread with the same argument, so the Else
                ' branch does the actual work.
                Me.cbosub.Invoke(New GeneralDelegate3(AddressOf catchname), username)
            Else
                Try

                    With username
                        ' Outside modify mode, MyMappedUserId follows every incoming event, but
                        ' the label only changes when the event's id equals txtUName's text.
                        If Not Me.isModifying Then
                            Me.MyMappedUserId = username.UserId
                            If .UserId = txtUName.Text Then
                                Dim currentname As String = lblname1.Text
                                ' Only brokers get the label made visible, and for any language
                                ' other than en_US it is right-aligned.
                                If Master.UserType = "broker" Then
                                    lblname1.Visible = True
                                    If Master.Lang <> Charting.Language.en_US Then
                                        lblname1.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
                                    End If
                                End If

                                ' The displayed name is looked up by the trimmed user id in
                                ' MyUserIdVsInvestorName.
                                lblname1.Text = MyUserIdVsInvestorName(Trim(.UserId))

                                Exit Sub
                            End If
                        Else
                            ' During a modify, brokers get the label set from the event's id
                            ' without checking it against txtUName.
                            If Master.UserType = "broker" Then
                                lblname1.Text = MyUserIdVsInvestorName(Trim(.UserId))
                            End If
                        End If
                    End With

                Catch ex As Exception
                    ' Separate log tags tell failures in the UI-thread work apart from failures in
                    ' the Invoke itself.
                    Master.Logger("TradeStation: Name Income  Function   ", Now, ex.ToString)

                End Try
            End If
        Catch ex As Exception
            Master.Logger("TradeStation: Name Income 2  Function   ", Now, ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Receives a portfolio table for a user id and hands it to ShowPortfolio on the Holding grid's
    ''' UI thread.
    ''' </summary>
    Public Sub portHandler(ByVal id As String, ByVal dt As DsObjects.DtNewPortfDataTable)

        If IsClosed Then Exit Sub

        ' Id and table are packed into one struct so a single argument can pass through Invoke to
        ' ShowPortfolio.
        Dim st As New mystruct
        st.id = id
        st.dt = dt

        ' Control.Invoke blocks until ShowPortfolio has finished on the UI thread, so the caller
        ' waits for the grid update.
        If Holding.InvokeRequired Then
            Holding.Invoke(New GeneralDelegate3(AddressOf ShowPortfolio), New Object() {st})
        Else
            ShowPortfolio(st)
        End If

    End Sub

    ''' <summary>
    ''' Centers the text of cells 4 and 10 in every Holding row; the cells are addressed by
    ''' position, so a change in column order changes which columns get centered.
    ''' </summary>
    Public Sub FixColumnsInHolding()
        ' Any exception, such as a row with fewer cells, ends the loop silently and leaves the
        ' remaining rows with their previous alignment.
        Try
            If IsClosed Then Exit Sub

            Dim i As Integer
            Dim checkvalid1 = False
            Dim checkvalid21 = False

            For i = 0 To Holding.Rows.Count - 1
                Holding.Rows(i).Cells(10).Appearance.TextHAlign = Infragistics.Win.HAlign.Center

                Holding.Rows(i).Cells(4).Appearance.TextHAlign = Infragistics.Win.HAlign.Center

                If Holding.Rows(i).Cells(10).Value <> "" Then
                    checkvalid1 = True
                End If
                If Holding.Rows(i).Cells(11).Value.ToString <> "0" Then
                    checkvalid21 = True
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
