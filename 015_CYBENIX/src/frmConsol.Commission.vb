' Part of frmConsol that rebuilds the positions grid from incoming portfolio data, works out an
' order's commission through a server API call, picks the account, talks to the quote socket and
' binds and filters the symbol combo. ShowPortfolio reformats each row into a new table and
' rebinds Holding. Leaving the quantity box leads to calcCom, and DoComm builds a query from the
' order fields, reads the returned amount into lblCom and then calls CalculateValue. Most handlers
' first check isclosed, and DoComm uses DoingComme as a re-entry flag. On connect the socket sends
' an Authentication element, and after authentication it requests the watchlist stream.
Option Compare Text

Imports ZallaRex
Imports System.IO
Imports System.Xml
Imports Infragistics.Win.UltraWinGrid
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Charting
Imports Infragistics.Win
Imports Infragistics.Win.Layout
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinEditors
Imports System.Windows.Threading
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinMaskedEdit
Namespace CYBENIX
Partial Public Class frmConsol
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Portfolio"
    ''' <summary>
    ''' Data for another account is ignored: s.id must match txtUName numerically. Val makes "0042"
    ''' and "42" equal, and an empty id equals an empty box because both read as 0.
    ''' </summary>
    Public Sub ShowPortfolio(s As mystruct)
        If isclosed Then
            Exit Sub
        End If
        ' Locking the grid object serializes concurrent calls. The scroll position is captured
        ' before the rebind so it can be put back afterwards.
        SyncLock Holding
            Dim pos As Object = (Holding.ActiveRowScrollRegion.ScrollPosition)
            Try
                Dim id As String
                id = s.id
                If Not IsNothing(s.dt) Then
                    Dim DT As DsObjects.DtNewPortfDataTable = s.dt

                    If Val(id) = Val(txtUName.Text) Then
                        Dim DtNew As DsObjects.DtNewPortfDataTable = New DsObjects.DtNewPortfDataTable
                        For i = 0 To DT.Rows.Count - 1
                            Dim cost As String = DT.Rows(i)(10)
                            ' A cost of exactly "0" in column 10 is shown blank. Other values pass
                            ' through unchanged.
                            If cost = "0" Then cost = ""
                            Dim Orders As String = ""
                            Dim df As String = "#,#0"
                            Try
                                ' Each ticker can have its own quantity format. If the lookup
                                ' throws, the default "#,#0" is used.
                                df = Master.GetQtyDecimalFormatString(DT.Rows(i)("tickerId"))
                            Catch ex As Exception
                                df = "#,#0"
                            End Try
                            Try
                                ' Commas are stripped before Val because Val stops at the first
                                ' comma. "1,250" becomes 1250 and is then formatted with df.
                                Orders = Format(Val(ModAll.StripCommas(DT(i)("Orders").ToString)), df)
                            Catch ex As Exception
                            End Try
                            Dim AvgCostComm As String = ""
                            Try
                                ' This uses priceDecimal digits and a leading zero.
                                ' AverageCostComm below passes TriState.False for the leading
                                ' digit, so 0.5 at 2 decimals shows as ".50".
                                AvgCostComm = FormatNumber(Val(DT(i)("actualCost").ToString.Replace(",", "")), priceDecimal, TriState.True, TriState.False, TriState.True)
                            Catch ex As Exception
                            End Try
                            ' These stay "0" if conversion throws. The two pending values share
                            ' one Try, so a failure on the sell side leaves buy formatted and sell
                            ' at "0".
                            Dim PendingQuantityBuy As String = "0"
                            Dim PendingQuantitySell As String = "0"
                            Dim AverageCostComm As String = "0"
                            Try
                                PendingQuantityBuy = Format(Val(DT(i)("PendingQuantityBuy").ToString.Replace(",", "")), df)
                                PendingQuantitySell = Format(Val(DT(i)("PendingQuantitySell").ToString.Replace(",", "")), df)
                            Catch ex As Exception
                            End Try
                            Try
                                AverageCostComm = FormatNumber(Val(DT.Rows(i)("AverageCostComm").ToString.Replace(",", "")), priceDecimal, TriState.False, TriState.False, TriState.True)
                            Catch ex As Exception
                            End Try
                            Try
                                Dim tmp As Double = Val(Val(DT(i)(4).ToString.Replace(",", "")))
                                ' Arguments are positional, and the empty strings fill columns
                                ' this view does not populate. A row that throws is logged and
                                ' skipped, and the remaining rows are still added.
                                DtNew.AddDtNewPortfRow(DT.Rows(i)(0), DT.Rows(i)(1), DT.Rows(i)(2), DT.Rows(i)(3), Format(tmp, df), DT.Rows(i)(5), DT.Rows(i)(6), DT.Rows(i)(7), DT.Rows(i)(8), DT.Rows(i)(9), cost, DT.Rows(i)(11), DT.Rows(i)("contractSize"), DT.Rows(i)("reserved"), DT.Rows(i)("available"), DT.Rows(i)("custodianName"), DT.Rows(i)("tickerId"), "", "", "", "", DT.Rows(i)("BEP").ToString, "", "", "", "", "", "", "", "", Orders, AvgCostComm, PendingQuantityBuy, PendingQuantitySell, AverageCostComm)
                            Catch ex As Exception
                                Logger("Consol: Portfolio Handler row skipped   ", Now, ex.Message & " | " & ex.StackTrace)
                            End Try
                        Next
                        ' This is the same lock already held above. Monitor locks are re-entrant
                        ' on one thread, so this does not block.
                        SyncLock Holding
                            ' Holding_PropertyChanged saves the layout file on every property
                            ' change. It is detached here so the rebind and layout load don't
                            ' trigger saves, and it is reattached after the saved layout is
                            ' applied.
                            RemoveHandler Holding.PropertyChanged, AddressOf Holding_PropertyChanged
                            Holding.DataSource = DtNew
                            Holding.DataBind()
                            Holding.ActiveRowScrollRegion.ScrollPosition = pos
                            Holding.DisplayLayout.Bands(0).Columns(4).Format = "###,###"
                            Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextVAlign = VAlign.Middle
                            Holding.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextVAlign = VAlign.Middle
                            Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextVAlign = VAlign.Middle
                            Try
                                Try
                                    ' The saved layout is applied only while uchanged is set.
                                    ' ar_JO uses consAR.xml and every other language uses
                                    ' cons.xml. The flag is cleared whether the file is missing,
                                    ' loads or throws, so later refreshes keep the current layout.
                                    ' CType(-1, ...) sets every property category bit.
                                    If uchanged = True Then
                                        If System.IO.File.Exists(MyDataPath & If(Master.Lang = Charting.Language.ar_JO, "consAR.xml", "cons.xml")) Then
                                            If Not (Master.Lang = Charting.Language.ar_JO) Then
                                                Holding.DisplayLayout.Load(Master.MyDataPath & "cons.xml", CType(-1, Infragistics.Win.UltraWinGrid.PropertyCategories))
                                            Else
                                                Holding.DisplayLayout.Load(Master.MyDataPath & "consAR.xml", CType(-1, Infragistics.Win.UltraWinGrid.PropertyCategories))

                                            End If
                                        End If
                                        uchanged = False
                                    End If
                                Catch ex As Exception
                                    uchanged = False
                                End Try
                            Catch ex As Exception
                            End Try
                            AddHandler Holding.PropertyChanged, AddressOf Holding_PropertyChanged

                            FixColumnsInHolding()

                            ' Custodians are refilled only when the form's Tag is "Called".
                            If Me.Tag = "Called" Then
                                FillCustodian()
                            End If
                        End SyncLock
                    End If
                End If
            Catch ex As Exception
                Logger("Consol: Portfolio Handler    Function   ", Now, ex.Message & " | " & ex.StackTrace)
            End Try
            Try
                ' The scroll position is restored again here, outside the inner Try. This still
                ' runs when building the table threw or when the data did not match the account.
                Holding.ActiveRowScrollRegion.ScrollPosition = pos
            Catch ex As Exception
            End Try
        End SyncLock

    End Sub

#End Region

#Region "Quantity changed"

    ''' <summary>
    ''' The quantity is reformatted before any guard, so "1250.7" becomes "1,251" even during
    ''' loading.
    ''' </summary>
    Private Sub txtqty_Leave(sender As System.Object, e As System.EventArgs) Handles txtqty.Leave
        txtqty.Text = Format(Val(ModAll.StripCommas(txtqty.Text)), "#,0")
        If isclosed Then
            Exit Sub
        End If
        If isLoading Then Exit Sub
        ' In this mode, an empty symbol or an empty custodian list ends the handler. Clients are
        ' sent to the price box first.
        If BuySell = "-1" Then
            Dim part As String = Trim(cbSymbols.Text)
            If part = "" Then Exit Sub
            If CboCustodian.Rows.Count = 0 Then
                If Master.UserType = "client" Then
                    txtPrice.Focus()
                End If
                Exit Sub
            End If
            Dim customized As String
            Try
                customized = CboCustodian.Text.Trim
            Catch ex As Exception
            End Try

        End If

        ' Leaving with Shift held returns focus to the symbol combo. Otherwise clients move to the
        ' price box.
        If Not My.Computer.Keyboard.ShiftKeyDown Then

            If Master.UserType = "client" Then
                txtPrice.Focus()
            End If

            Try

                ' A commission is asked for only when there is a positive price or market value is
                ' ticked. DoingComme is cleared first so DoComm's re-entry guard does not block
                ' it.
                If Val(txtPrice.Text.Replace(",", "")) > 0 Or chkMarketValue.Checked Then

                    DoingComme = False


                    calcCom()
                End If
            Catch ex As Exception
            End Try
        Else
            cbSymbols.Focus()

        End If
        ' This runs on every path that passes the guards, so with a positive price calcCom runs
        ' twice.
        calcCom()
    End Sub

    ''' <summary>
    ''' DoingComme blocks nested runs while the request is in flight. Each early exit below clears
    ''' it again.
    ''' </summary>
    Public Sub DoComm()
        If isclosed Then
            Exit Sub
        End If
        If DoingComme Then Exit Sub
        If isLoading Then Exit Sub
        DoingComme = True
        Try
            Dim mm As String
            Dim cost As String
            Dim cv As String

            If IsDBNull(txtqty.Text) Then Exit Sub


            ' ff holds the quantity as text without separators: "1,000" becomes "1000". A zero or
            ' non-numeric quantity stops here.
            Dim ff As String = Val(txtqty.Text.Replace(",", ""))
            If Val(ff) = 0 Then
                DoingComme = False
                Exit Sub
            End If

            If DsWatchlist.DtWatchlistDs.Rows.Count = 0 Then
                DoingComme = False
                Exit Sub
            End If
            ' The ticker id comes from column 16 of the first watchlist row, so the watchlist must
            ' already hold the current symbol.
            Dim tickerid As String = DsWatchlist.DtWatchlistDs.Rows(0)(16)

            Dim url As String = ServerPath & "/api/CalculateCommissionAPI.php"
            ' In quantity mode, market value sends mm=1, cost 0 and the watchlist's column 10 as
            ' the price. A limit order sends txtValue as the order value and txtPrice as the
            ' price.
            If RdQty.Checked = True Then
                If chkMarketValue.Checked = True Then
                    mm = "1"
                    cost = "0"
                    cv = DsWatchlist.DtWatchlistDs.Rows(0)(10).ToString.Replace(",", "")

                Else
                    mm = "0"
                    cost = txtValue.Text.Replace(",", "")
                    cv = txtPrice.Text.Replace(",", "")
                End If


                custodian = CboCustodian.Text

                If ff <= 0 Then
                    DoingComme = False
                    Exit Sub
                End If
                If Val(txtUName.Text) <= 0 Then
                    DoingComme = False
                    Exit Sub
                End If

                ' The query is added only if price or cost is positive. Otherwise the bare URL is
                ' requested. For example, ticker 7, quantity 100 and price 2.5 give
                ' "?tickerId=7&quantity=100&orderValue=...&price=2.5&marketValue=0...".
                If Val(cv) > 0 Or Val(cost) > 0 Then
                    ' Format with an empty pattern writes the plain number, so userId "007" is
                    ' sent as 7. Only the custodian is URL-escaped.
                    url = url & "?tickerId=" & tickerid & "&quantity=" & ff & "&orderValue=" & cost & "&price=" & cv & "&marketValue=" & mm _
                & "&userId=" & Format(Val(txtUName.Text), "") & "&custodianId=" & Uri.EscapeDataString(custodian)
                End If
            Else
                ' In value mode, quantity is fixed at 1 and txtValue is the order value. With
                ' market value ticked, it is also sent as the price.
                If chkMarketValue.Checked = True Then
                    mm = "1"
                    cost = txtValue.Text.Replace(",", "")
                    cv = cost
                Else
                    mm = "0"
                    cost = txtValue.Text.Replace(",", "")
                    cv = txtPrice.Text.Replace(",", "")
                End If

                custodian = CboCustodian.Text
                ff = 1
                If Val(cv) = 0 Then
                    DoingComme = False
                    Exit Sub
                End If


                If Val(cost) <= 0 Then
                    DoingComme = False
                    Exit Sub
                End If

                url = url & "?tickerId=" & tickerid & "&quantity=" & ff & "&orderValue=" & cost & "&price=" & cv & "&marketValue=" & mm _
                        & "&userId=" & Format(Val(txtUName.Text), "") & "&custodianId=" & Uri.EscapeDataString(custodian)

            End If
            Dim s As Object = GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)
            ' The reply is read without a JSON parser: braces are removed, text after the first
            ' "q" is dropped, and the part after the first colon is taken with quotes and commas
            ' removed. {"a":"1,234.5"} shows as 1,234.50, using the system's default number of
            ' decimals.
            s = s.ToString.Replace("{", "")
            s = s.ToString.Replace("}", "")
            Dim ss() As String = s.ToString.Split("q"c)
            If ss.Length > 0 Then
                Dim arr() As String = ss(0).Split(":"c)
                arr(1) = arr(1).ToString.Replace("""", "")
                lblCom.Text = FormatNumber(Val(arr(1).Replace(",", "")))
            End If
            ' The order value is recalculated after the commission label changes.
            CalculateValue()

        Catch ex As Exception
            Logger("Console Comession ", Now, ex.ToString)
        End Try
        ' The exception is caught above, so a failed request also clears the flag.
        DoingComme = False
    End Sub

#End Region


    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If isclosed Then
            Exit Sub
        End If
        ' TopMost is turned off so the search dialog can appear above this form. It is turned back
        ' on after the dialog closes.
        TopMost = False
        Dim frm As New frmSearch
        frm.StartPosition = FormStartPosition.CenterScreen
        If frm.ShowDialog = DialogResult.OK Then
            txtUName.Text = lastselectedUserID
            ' The chosen id is applied as if the user had typed it and left the box.
            txtUName_Leave(Nothing, Nothing)
        End If
        TopMost = True
    End Sub


#Region "Get User Name "

    ''' <summary>
    ''' Text that matches no item resets the selection to the first entry. Option Compare Text makes
    ''' the match case-insensitive.
    ''' </summary>
    Private Sub cboUsers_Leave(sender As Object, e As EventArgs) Handles cboUsers.Leave

        If isclosed Then
            Exit Sub
        End If
        isme = True
        Dim found As Boolean = False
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
    Private Sub cboUsers_ValueChanged(sender As Object, e As EventArgs) Handles cboUsers.ValueChanged
        If isclosed Then
            Exit Sub
        End If
        isme = True
        cboUsers.CloseUp()
        ' Apostrophes are doubled so a name like O'Neil stays a valid Select filter. The first
        ' column of the first match, with line feeds removed, becomes the account id.
        Dim DR As System.Data.DataRow() = ObjDsAll.DtUserGroup.Select("Username = '" & cboUsers.Text.Replace("'", "''") & "'")
        If DR.Length > 0 Then
            txtUName.Text = Trim(DR(0)(0).ToString.Replace(Chr(10), ""))
            Dim st11 As String = txtUName.Text
            ' Invoke runs txtUName_Leave synchronously when already on the UI thread, so the
            ' account change applies before this handler returns.
            DirectCast(txtUName, Control).Invoke(New txtleave(AddressOf txtUName_Leave), txtUName, e)
        End If

    End Sub
#End Region

    Private Sub txtmax_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtmax.KeyPress, txtmin.KeyPress
        If isclosed Then
            Exit Sub
        End If
        ' Only digit keys and Backspace (code 8) reach the min and max boxes.
        If Not IsNumeric(e.KeyChar) Then
            If Not Asc(e.KeyChar) = 8 Then
                e.Handled = True
            End If
        End If
    End Sub

#Region "Socket"
    Private Sub sock_Authnticated(ByVal sender As ZallaRex.SocketTCP, ByVal state As Boolean) Handles sock.Authnticated
        If isclosed Then
            Exit Sub
        End If
        'WatchListStreamRequest
        Try
            ' Dashes in the selected symbol become dots. If no row is selected, the exception is
            ' swallowed and nothing is sent.
            Dim msg As Object = "<WatchListStreamRequest LangID=" & Chr(34) & "1" & Chr(34) & " Symbol=" & Chr(34) & Trim(cbSymbols.SelectedRow.Cells(1).Value.Replace("-", ".")) & Chr(34) & " />"
            SendData(msg)
        Catch ex As Exception
        End Try


    End Sub

    Public Sub SendData(ByVal strMessage As String)
        If isclosed Then
            Exit Sub
        End If
        Try
            ' Every underscore in the message, including attribute values, becomes a dot, and a
            ' carriage return ends each message.
            sock.SendData(strMessage.Replace("_", ".") & vbCr)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub sock_OnConnect(ByVal sender As ZallaRex.SocketTCP) Handles sock.OnConnect
        If isclosed Then
            Exit Sub
        End If
        ' Authentication is sent only when a user name is set. The watchlist request follows in
        ' sock_Authnticated.
        If UserName <> "" Then
            SendData("<Authentication UserName=" & Chr(34) & UserName & Chr(34) & " Password=" & Chr(34) & PublicDiff.pass & Chr(34) & " UserType=" & Chr(34) & UserType & Chr(34) & " />")
        End If
    End Sub


#End Region


#Region "Symbol"

    Private Sub ClearCustomPartFilter()
        If isclosed Then
            Exit Sub
        End If
        cbSymbols.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
        HideFilterIcon()
    End Sub


    Private Sub HideFilterIcon()
        If isclosed Then
            Exit Sub
        End If
        cbSymbols.Appearance.Image = Nothing
    End Sub

    Private Sub DoPartDropDownFilter(ByVal id As String)
        If isclosed Then
            Exit Sub
        End If
        cbSymbols.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
        ' Filters are cleared first so only one condition applies. "*id*" matches the id anywhere
        ' in column 0.
        cbSymbols.DisplayLayout.Bands(0).ColumnFilters(0).FilterConditions.Add(FilterComparisionOperator.Like, "*" & id & "*")
    End Sub

    Public Sub doattachsymbolsTocontrol()
        If isclosed Then
            Exit Sub
        End If
        If cbSymbols.InvokeRequired Then
            ' Calls from other threads are marshalled to the UI thread before the combo is
            ' touched.
            cbSymbols.Invoke(New GeneralDelegate(AddressOf doattachsymbolsTocontrol))
        Else
            Try
                cbSymbols.BeginUpdate()
                cbSymbols.SuspendLayout()
                cbSymbols.SuspendRowSynchronization()
                SyncLock cbSymbols
                    cbSymbols.DataSource = Master.DtSymbols
                    cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
                End SyncLock
                ' The combo stays disabled while an order is being modified.
                If isModifying = False Then cbSymbols.Enabled = True
                cbSymbols.ResumeLayout()
                cbSymbols.ResumeRowSynchronization()
                cbSymbols.EndUpdate()
            Catch ex As Exception
                Logger("Console : attache  symbols  ", Now, ex.ToString)
            End Try

        End If

    End Sub

#End Region

End Class
End Namespace
