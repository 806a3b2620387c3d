' Handles focus leaving the symbol picker on the order form. It first moves focus to the first
' empty field among user, quantity and price. When an order is being modified, it refills
' validity, instruction, max and min from OrderSettings. It then records the symbol with its
' market and currency, raises FillAndConnectWL, refreshes custodians and sets the window title.
' Last, it decides NeedsConfirmation from the ticker's note, reusing the note cached in
' ConfirmationText or fetching it on a background task. Option Compare Text makes every = and <>
' between strings here case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports ZalriVio
Imports System.Timers
Imports Infragistics.Win.UltraWinTabControl
Imports System.Threading.Tasks
Imports RemotingEvents.Client
Imports WindowsProgressRingSample
Imports System.Collections.Generic
Imports System.Windows.Media.Animation

Namespace CYBENIX
Partial Public Class frmConsol4

    ''' <summary>
    ''' Being Async Sub, everything before the Await runs synchronously on the UI thread. Whoever
    ''' raised Leave2 does not wait for the confirmation lookup to finish.
    ''' </summary>
    Public Async Sub cbSymbols_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymbols.Leave2
        ' Enter and Escape are rebound to submit and Button1 before the early exits below, so
        ' these resets happen even when nothing else does.
        TickerId = ""
        AcceptButton = cmdSubmit
        CancelButton = Button1

        If IsClosed Then Exit Sub

        If cbSymbols.UltraTextEditor1.Text.Length < 1 Then Exit Sub

        ' Lets pending UI messages run before focus moves. Focus goes to the user field when it is
        ' blank or Val gives 0 (as for "abc"). Otherwise it goes to quantity when its value
        ' without thousands separators is 0, else to price. For example, "1,000" gives Val("1000")
        ' = 1000, so price is focused.
        Application.DoEvents()
        If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
            txtUName.Focus()

        Else
            If Val(txtqty.Text.Replace(",", "")) = 0 Then
                txtqty.Focus()
            Else
                txtPrice.Focus()
            End If
        End If
        ' Case-insensitive under Option Compare Text, so "abc" against "ABC" keeps CalledFromPos
        ' as it is.
        If myselectedS <> cbSymbols.UltraTextEditor1.Text Then
            CalledFromPos = False
        End If

        If isModifying Then

            Dim Cntr As Integer = 0
            Dim isSucess As Boolean = False
            Try
                ' Uses OrderSettings(2) expiry id, (3) market id, (4) days, (5) max and (6) min.
                ' No settings or an empty array refills nothing. A non-empty array needs at least
                ' seven entries, or the outer Catch disables the modify fields.
                If OrderSettings Is Nothing OrElse OrderSettings.Length = 0 Then

                Else
                    Try
                        ' The validity list holds column 2 of each DtExp row whose column 0 equals
                        ' the market id numerically, so "05" matches "5".
                        Me.cbValidity.Items.Clear()
                        Dim marketid As String = DirectCast(Me, frmConsol4).marketid
                        For i As Integer = 0 To Master.ObjDsAll.DtExp.Rows.Count - 1
                            If Val(Master.ObjDsAll.DtExp.Rows(i)(0)) = Val(marketid) Then
                                Me.cbValidity.Items.Add(Master.ObjDsAll.DtExp.Rows(i)(2))
                            End If
                        Next
                        ' The expiry row for the order's expiry id supplies the shown validity,
                        ' and cboDays becomes today plus the stored days. For example, "3" shows
                        ' the short date three days ahead.
                        Dim r() As DataRow = Master.ObjDsAll.DtExp.Select("ExpiryId='" & OrderSettings(2) & "'")
                        If Not r Is Nothing Then
                            If r.Count > 0 Then
                                Me.cbValidity.Text = CType(r(0), DsObjects.DtExpRow).ExpiryDesc
                                Me.cboDays.Text = FormatDateTime(Now.AddDays(Val(OrderSettings(4))), DateFormat.ShortDate)
                            Else
                                Me.cbValidity.Text = "None"

                            End If
                        Else
                            Me.cbValidity.Text = "None"

                        End If


                    Catch ex As Exception
                        ' A failure here is only logged, and the instruction refill still runs.
                        Logger("TradeStation: cbSymbols Leave Function   ", Now, ex.Message & "|" & ex.StackTrace)
                    End Try

                    Try
                        Try

                            For Each item As DataRow In Master.ObjDsAll.DtMarketInstruction.Rows
                                If Val(item(0)) = Val(marketid) Then

                                    Dim isNew As Boolean = True
                                    For i As Integer = 0 To Me.cboInst.Items.Count - 1
                                        If item(2) = Me.cboInst.Items(i).DataValue Then
                                            isNew = False
                                            Exit For
                                        End If
                                    Next
                                    If isNew Then
                                        Me.cboInst.Items.Add(item(2))

                                    End If
                                End If

                            Next
                        Catch ex As Exception
                        End Try
                        Try
                            Try

                                ' The list is cleared and rebuilt with column 1 as the value and
                                ' column 2 as the text, skipping repeated values. Its first item
                                ' is selected and the close-up handler is run so dependent fields
                                ' follow. An empty list makes SelectedIndex = 0 throw, and that
                                ' error is swallowed.
                                Me.cboInst.Items.Clear()
                                For Each item As DataRow In Master.ObjDsAll.DtMarketInstruction.Rows
                                    If Val(item(0)) = Val(marketid) Then

                                        Dim isNew As Boolean = True
                                        For i As Integer = 0 To Me.cboInst.Items.Count - 1
                                            If item(1) = Me.cboInst.Items(i).DataValue Then
                                                isNew = False
                                                Exit For
                                            End If
                                        Next
                                        If isNew Then
                                            Me.cboInst.Items.Add(item(1), item(2))
                                        End If
                                    End If
                                Next
                                Me.cboInst.SelectedIndex = 0
                                cboInst_AfterCloseUp(Nothing, Nothing)
                            Catch ex As Exception

                            End Try

                            ' The instruction row's column 1 is looked up among the list values as
                            ' a string. When no list value matches, idxi stays 0 and the first
                            ' item is selected. When no row exists at all, the text shows "None".
                            Dim r1() As DataRow = Master.ObjDsAll.DtMarketInstruction.Select("InstructionID = '" & OrderSettings(3) & "'")

                            If r1.Length > 0 Then
                                Dim idxi As Integer = 0
                                For i As Integer = 0 To Me.cboInst.Items.Count - 1

                                    If Me.cboInst.Items(i).DataValue.ToString = r1(0)(1).ToString Then
                                        idxi = i
                                        Exit For
                                    End If

                                Next
                                Me.cboInst.SelectedIndex = idxi
                                cboInst_AfterCloseUp(Nothing, Nothing)
                            Else
                                Me.cboInst.Text = "None"

                            End If
                        Catch ex As Exception

                        End Try
                    Catch ex As Exception
                        Logger("TradeStation: cbSymbols Leave Function   ", Now, ex.ToString)
                    End Try

                    ' A stored value of zero leaves the max box blank rather than showing 0. The
                    ' min box below follows the same rule.
                    If OrderSettings(5) <> 0 Then
                        Me.txtmax.Text = OrderSettings(5)
                    Else
                        Me.txtmax.Text = ""
                    End If
                    If OrderSettings(6) <> 0 Then
                        Me.txtmin.Text = OrderSettings(6)
                    Else
                        Me.txtmin.Text = ""
                    End If
                End If

            Catch ex As Exception
                ' Any failure while refilling disables every modify field and clears
                ' Master.isNotModifyEnabled.
                cboInst.Enabled = False
                cbValidity.Enabled = False
                txtmax.Enabled = False
                txtmin.Enabled = False
                Master.isNotModifyEnabled = False
            End Try
        End If


        ' fromTab is a one-shot flag in both branches. When set, it is cleared and the handler
        ' stops at once, skipping custodians, title, validity default and the confirmation check.
        If calledForSpicialTID = False Then
            If fromTab Then fromTab = False : Exit Sub
            If isModifying = False Then chkMarketValue.Checked = False
            symb = cbSymbols.UltraTextEditor1.Text

            UltraPriceName.Text = symb

            Try
                ' Both values are cleared first, so a missing row or a failed cell read leaves
                ' them empty rather than holding the previous symbol's values.
                MySelectedMKT = "" : MySelectedCurrency = ""
                If Not IsNothing(cbSymbols.Selected_Row) Then
                    MySelectedMKT = cbSymbols.Selected_Row.Cells("MarketSymbol").Value.ToString
                    MySelectedCurrency = cbSymbols.Selected_Row.Cells("CurrencySymbol").Value
                End If
            Catch ex As Exception

            End Try


            RaiseEvent FillAndConnectWL()
        Else
            If fromTab Then fromTab = False : Exit Sub

            symb = cbSymbols.UltraTextEditor1.Text
        End If

        ' Custodians are refilled only when the symbol text differs, ignoring case, from the last
        ' one used for them, or when userchangedForCustodians is set.
        If lastSymbolSelectedForCus <> cbSymbols.UltraTextEditor1.Text Or userchangedForCustodians Then

            FillCustodian()

        End If
        ' The same focus choice runs again after the custodian refill, so this is the last focus
        ' set before the lookups below.
        Application.DoEvents()

        If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
            txtUName.Focus()

        Else
            If Val(txtqty.Text.Replace(",", "")) = 0 Then
                txtqty.Focus()
            Else
                txtPrice.Focus()
            End If
        End If

        Try
            If isModifying = False Then
                ' Only new orders are adjusted here. A ticker with SecurityID 16 gets the first
                ' validity whose trimmed text is "good till cancel", or index 0 when none matches.
                ' Other security ids leave validity untouched.
                Dim tkr = (From r In Master.MyTickers Where r.TickerID = SelectedTID).FirstOrDefault
                If IsNothing(tkr) = False Then
                    Dim theindex As Integer = 0
                    Select Case tkr.SecurityID
                        Case 16 'options , Futures
                            For i As Integer = 0 To cbValidity.Items.Count - 1
                                If Trim(cbValidity.Items(i).ToString.ToLower) = "good till cancel" Then
                                    theindex = i
                                    Exit For
                                End If
                            Next
                            cbValidity.SelectedIndex = theindex

                    End Select
                End If

            End If

        Catch ex As Exception

        End Try
        Try

            ' Index symbols and modified orders keep their current title. For other symbols the
            ' side word comes from BuySell: "1" means buy and any other value means sell, in
            ' English or the other language. Then "~alias@market  currency" is appended, giving
            ' for example "Buy~XYZ@M1  C1".
            If IsNothing(cbSymbols.Selected_Row) = False Then
                If cbSymbols.Selected_Row.Cells("IsIndex").Value = False Then
                    If isModifying = False Then
                        If BuySell = "1" Then
                            If Master.Lang = Charting.Language.en_US Then

                                Text = ("Buy")
                            Else
                                Text = ("شراء")
                            End If

                        Else
                            If Master.Lang = Charting.Language.en_US Then

                                Text = ("Sell")
                            Else
                                Text = ("بيع")
                            End If
                        End If

                        Text = Text & "~" & cbSymbols.Selected_Row.Cells("SymbolAlias").Value & "@" & cbSymbols.Selected_Row.Cells("MarketSymbol").Value & "  " & cbSymbols.Selected_Row.Cells("CurrencySymbol").Value
                    End If

                End If


            End If

        Catch ex As Exception

        End Try
        ' Reapplies the symbol filter for the new symbol when the filter box is ticked, passing
        ' Nothing as event args.
        If ChkLblSymbolFilter.Checked = True Then ChkLblSymbolFilter_CheckedChanged(ChkLblSymbolFilter, Nothing)

        Try
            If IsNothing(cbSymbols.Selected_Row) = False Then
                NeedsConfirmation = False
                ' The cached note is reused only when its key is this ticker id; a note containing
                ' "1|" means a confirmation is needed. Otherwise the cache is reset, and the
                ' lookup runs on a thread-pool task so the form stays responsive. Exceptions from
                ' the lookup are kept in lookupError instead of escaping the task.
                Dim id = cbSymbols.Selected_Row.Cells("TickerID").Value.ToString

                If ConfirmationText.Key = id Then
                    If ConfirmationText.Value.Contains("1|") Then
                        NeedsConfirmation = True
                    Else
                        NeedsConfirmation = False
                    End If
                Else
                    ConfirmationText = Nothing
                    Dim confirmation As String = Nothing

                    Dim lookupError As Exception = Nothing
                    Await Task.Factory.StartNew(Sub()
                                                    Try
                                                        Dim r = GetToConfirmation(id)
                                                        confirmation = r
                                                    Catch ex As Exception
                                                        lookupError = ex
                                                    End Try


                                                End Sub)
                    ' A result for a ticker that is no longer selected is ignored.
                    If IsNothing(cbSymbols.Selected_Row) OrElse cbSymbols.Selected_Row.Cells("TickerID").Value.ToString <> id Then Exit Try
                    ' A failed lookup turns confirmation on and is logged but is not cached, so
                    ' the next leave asks again.
                    If lookupError IsNot Nothing Then
                        NeedsConfirmation = True
                        Logger("TradeStation: cbSymbols Leave Function   ", Now, lookupError.ToString)
                    End If
                    ' A successful note is cached under the ticker id whatever its content. A
                    ' Nothing result leaves NeedsConfirmation false and the cache empty.
                    If confirmation IsNot Nothing Then
                        If confirmation.Contains("1|") Then
                            NeedsConfirmation = True
                            ConfirmationText = New KeyValuePair(Of String, String)(id, confirmation)
                        Else
                            NeedsConfirmation = False
                            ConfirmationText = New KeyValuePair(Of String, String)(id, confirmation)
                        End If

                    End If


                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The ticker's order note from GetTickerNoteAPI.php (asked as sniperConsole asks it); a "1|" in it asks
    ''' for a Yes/No before the order is sent.
    ''' </summary>
    Private Function GetToConfirmation(ByVal tickerId As String) As String
        ' Runs on the background task started by the Leave handler. The ticker id and the current
        ' BuySell value are appended to the query string as they are.
        Return Master.GetSKPage(Master.ServerPath.ToString() & "/API/GetTickerNoteAPI.php?tickerId=" & tickerId & "&type=" & BuySell, False, "", 0, "", "", "", 10000, False, False)
    End Function

End Class
End Namespace
