' Runs a trading console's client panel. It turns a chosen client's name and sub-accounts into a
' label and combo box, rebuilds the holdings grid from portfolio tables pushed in from other
' threads, and asks the server for the commission on the order being typed. Callbacks that arrive
' off the UI thread are sent back through a control's Invoke before any control is touched. Most
' handlers return at once when isclosed is set, so late callbacks do nothing. Option Compare Text
' makes every = string comparison here case-insensitive, so "Main", "broker" and typed user names
' match in any case.
Option Compare Text

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receives a user's data and refreshes the panel only when the user's id equals txtUName and
    ''' isModifying is False. It sets the name label and rebuilds cbosub from the sub-account list
    ''' in MyUserIdVsUserSubNames, with one "id,name" pair per line. SubUserIDvsName is filled with
    ''' the same pairs as the combo items. While isModifying is True, only a broker's name label is
    ''' refreshed.
    ''' </summary>
    Private Sub catchname(ByVal username As Master.userData)
        If isclosed Then Exit Sub
        Try
            ' Re-runs this method on cbosub's UI thread and returns, so the code below runs only
            ' on the thread that owns the controls.
            If cbosub.InvokeRequired Then cbosub.Invoke(New Definitions.GeneralDelegate3(AddressOf catchname), username) : Exit Sub
            Try
                Dim u1 As Master.userData = username
                If isModifying = False Then
                    ' MyMappedUserId takes every incoming id, even one that does not match the
                    ' client in txtUName.
                    MyMappedUserId = username.UserId
                    If u1.UserId = txtUName.Text Then
                        ' Keeps the old label text so the code below can tell a refresh of the
                        ' same client from a switch to a new one.
                        Dim user1 As String = lblname1.Text
                        If Master.UserType = "broker" Then
                            lblname1.Visible = True
                            If Master.Lang <> Charting.Language.en_US Then lblname1.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
                        End If
                        lblname1.Text = MyUserIdVsUserName(Trim(u1.UserId))

                        u1.subUsers = MyUserIdVsUserSubNames(Trim(u1.UserId))
                        ' A client missing from the sub-name map is treated as one with no
                        ' sub-accounts.
                        If u1.subUsers Is Nothing Then u1.subUsers = ""

                        If u1.subUsers.Length > 0 Then
                            Dim subs() As String
                            Try
                                subs = u1.subUsers.Split(vbCrLf)
                            Catch ex As Exception

                            End Try
                            Dim lastindex As Integer
                            ' A refresh of the same client with a sub-account other than Main
                            ' selected keeps that index. A new client, or Main, or an empty
                            ' selection starts at index 0.
                            If user1 = lblname1.Text Then
                                If cbosub.Text = "Main" Or cbosub.Text = "" Then
                                    lastindex = 0
                                Else
                                    lastindex = cbosub.SelectedIndex
                                End If
                            Else
                                lastindex = 0
                            End If

                            cbosub.Items.Clear()
                            SubUserIDvsName.Clear()
                            ' Two or more lines give a combo whose first item is "Main" (key "0"),
                            ' followed by each pair, for example Main, 101, 102. A single line
                            ' hides both the combo and its label.
                            If subs.Length > 1 Then
                                cbosub.Items.Add("0", "Main")
                                SubUserIDvsName.Add("0", "Main")
                                For i = 0 To subs.Length - 1
                                    Dim ar() As String = subs(i).Split(",")
                                    ' Lines with an empty id or no comma are skipped. An Add that
                                    ' throws is caught, so only that entry is lost and the loop
                                    ' goes on.
                                    If ar(0) <> "" Then
                                        If ar.Length > 1 Then
                                            Try
                                                cbosub.Items.Add(ar(0).ToString.Trim(), ar(1).ToString.Trim())
                                                SubUserIDvsName.Add(ar(0).ToString.Trim(), ar(1).ToString.Trim())
                                                ' The combo and its label become visible only after
                                                ' at least one pair has been added.
                                                cbosub.Visible = True
                                                lblSub.Visible = True

                                            Catch
                                            End Try
                                        End If
                                    End If
                                Next
                                ' The old index is applied to the rebuilt list, so it points to
                                ' the same sub-account only when the list order has not changed.
                                If lastindex > 0 Then
                                    cbosub.SelectedIndex = lastindex
                                Else
                                    cbosub.Text = "Main"
                                End If
                            Else
                                lblSub.Visible = False
                                cbosub.Visible = False
                            End If

                        Else
                            cbosub.Items.Clear()
                            SubUserIDvsName.Clear()
                            lblSub.Visible = False
                            cbosub.Visible = False
                        End If
                    End If

                Else
                    If Master.UserType = "broker" Then
                        lblname1.Text = MyUserIdVsUserName(Trim(u1.UserId))
                    End If

                End If
            Catch ex As Exception
                Master.Logger("TradeStation: Name Income  Function   ", Now, ex.ToString)
            End Try
        Catch ex As Exception
            Master.Logger("TradeStation: Name Income 2  Function   ", Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Packs the account id and table into a mystruct for ShowPortfolio. It marshals the call onto
    ''' Holding's UI thread when called from another thread.
    ''' </summary>
    Public Sub portHandler(ByVal id As String, ByVal dt As DsObjects.DtNewPortfDataTable)
        If isclosed Then Exit Sub
        Dim classModule As mystruct

        classModule.id = id
        classModule.dt = dt
        If Holding.InvokeRequired Then
            Holding.Invoke(New Definitions.GeneralDelegate3(AddressOf ShowPortfolio), classModule)
            Exit Sub
        End If
        ShowPortfolio(classModule)
    End Sub
    ''' <summary>
    ''' Runs after each rebind in ShowPortfolio. It rounds the qty and available cells to whole
    ''' numbers and centres columns 10 and 4. An error in any cell is swallowed, and formatting
    ''' stops for the remaining rows.
    ''' </summary>
    Public Sub FixColumnsInHolding()
        Try
            If isclosed Then Exit Sub
            Dim zz As Integer
            Dim nons As Boolean = False
            Dim noncom As Boolean = False
            For zz = 0 To Holding.Rows.Count - 1
                If Holding.Rows(zz).Cells("available").Value <> 0 Then

                End If
                ' FormatNumber with 0 decimals rounds, so 1234.6 becomes "1,235" under the usual
                ' regional grouping.
                Holding.Rows(zz).Cells("qty").Value = FormatNumber(Holding.Rows(zz).Cells("qty").Value, 0)
                Holding.Rows(zz).Cells("available").Value = FormatNumber(Holding.Rows(zz).Cells("available").Value, 0)
                Holding.Rows(zz).Cells(10).Appearance.TextHAlign = HAlign.Center
                Holding.Rows(zz).Cells(4).Appearance.TextHAlign = HAlign.Center
                If Holding.Rows(zz).Cells(10).Value <> "" Then nons = True
                If Holding.Rows(zz).Cells(11).Value.ToString() <> "0" Then noncom = True

            Next

            If nons = False Then
            Else
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' First passes the raw table to the positions control. Then, only for the account in txtUName,
    ''' it copies each row into a new table with quantities and prices as formatted strings and
    ''' binds that table to Holding. It reloads a saved layout once after a user change, then
    ''' reformats the grid.
    ''' </summary>
    Public Sub ShowPortfolio(ByVal s As mystruct)

        If isclosed Then Exit Sub
        Dim id As String = s.id
        Try
            UczPositions1.MyPosTuype = "Console"
            ' A failure in the positions control is ignored, so the holdings grid still updates.
            UczPositions1.GetPositions(s.id, s.dt)
        Catch ex As Exception

        End Try
        ' The nested SyncLock on Holding below re-enters this same lock, which Monitor allows on
        ' the same thread.
        SyncLock Holding
            Dim oldActiveRowScrollPosition As Object
            ' Saves the scroll position before the rebind. It is set again after binding and at
            ' the end, so each update keeps the user's place in the grid.
            oldActiveRowScrollPosition = Holding.ActiveRowScrollRegion.ScrollPosition
            Try

                If Not IsNothing(s.dt) Then
                    Dim dt As DsObjects.DtNewPortfDataTable
                    dt = s.dt

                    ' Val compares the ids as numbers, so "00123" matches "123". Tables for any
                    ' other account are dropped.
                    If Val(id) = Val(txtUName.Text) Then

                        Dim shs As New DsObjects.DtNewPortfDataTable
                        For i As Integer = 0 To dt.Rows.Count - 1
                            Dim yyy As String = dt.Rows(i).Item(10)


                            ' A "0" in column 10 is shown as a blank cell.
                            If yyy = "0" Then

                                yyy = ""

                            End If
                            Try

                                Dim Orders As String = ""
                                ' The default "#,#0" formats 1234.5 as "1,235". A per-ticker
                                ' format string replaces it when it can be read.
                                Dim qdec As String = "#,#0"
                                Try

                                    qdec = Master.GetQtyDecimalFormatString(dt.Rows(i).Item("tickerId"))

                                Catch
                                    qdec = "#,#0"
                                End Try
                                Try
                                    ' Commas are stripped before Val, so "1,200" becomes 1200 and
                                    ' then "1,200". Empty or non-numeric text gives "0".
                                    Orders = Format((Val(ModAll.StripCommas(dt.Rows(i).Item("Orders").ToString))), qdec)

                                Catch
                                End Try
                                Dim pnlDayOpen As String = ""
                                Try
                                    ' Shows priceDecimal digits, a leading zero, and no
                                    ' parentheses for negatives. AverageCostComm below passes
                                    ' TriState.False for the leading digit, so 0.5 shows as ".5".
                                    pnlDayOpen = FormatNumber(Val(dt.Rows(i).Item("actualCost").ToString.Replace(",", "")), priceDecimal, TriState.True, TriState.False, TriState.True)

                                Catch
                                End Try
                                Dim PendingQuantityBuy As String = "0"
                                Dim PendingQuantitySell As String = "0"
                                Dim AverageCostComm As String = "0"
                                Try
                                    PendingQuantityBuy = Format((Val(dt.Rows(i).Item("PendingQuantityBuy").ToString.Replace(",", ""))), qdec)
                                    PendingQuantitySell = Format((Val(dt.Rows(i).Item("PendingQuantitySell").ToString.Replace(",", ""))), qdec)

                                Catch
                                End Try
                                Try
                                    AverageCostComm = FormatNumber(Val(dt.Rows(i).Item("AverageCostComm").ToString.Replace(",", "")), priceDecimal, TriState.False, TriState.False, TriState.True)

                                Catch
                                End Try
                                Dim vll As Double = Val(Val(dt.Rows(i).Item(4).ToString.Replace(",", "")))
                                ' Values are passed by position, so their order must follow the
                                ' DtNewPortf column order. The unused fields get "". A row whose
                                ' conversion throws anywhere in this Try is left out of the grid.
                                shs.AddDtNewPortfRow(dt.Rows(i).Item(0), dt.Rows(i).Item(1), dt.Rows(i).Item(2), dt.Rows(i).Item(3), Format(vll, qdec), dt.Rows(i).Item(5), dt.Rows(i).Item(6), dt.Rows(i).Item(7), dt.Rows(i).Item(8), dt.Rows(i).Item(9), yyy, dt.Rows(i).Item(11), dt.Rows(i).Item("contractSize"), dt.Rows(i).Item("reserved"), dt.Rows(i).Item("available"), dt.Rows(i).Item("custodianName"), dt.Rows(i).Item("tickerId"), "", "", "", "", dt.Rows(i).Item("BEP"), "", "", "", "", "", "", "", "", Orders, pnlDayOpen, PendingQuantityBuy, PendingQuantitySell, AverageCostComm)
                            Catch
                            End Try
                        Next

                        SyncLock Holding

                            ' Binding to a new table on each update replaces all rows instead of
                            ' merging into the old ones.
                            Holding.DataSource = shs
                            Holding.DataBind()
                            Holding.ActiveRowScrollRegion.ScrollPosition = oldActiveRowScrollPosition
                            Holding.DisplayLayout.Bands(0).Columns(4).Format = "###,###"
                            Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextVAlign = VAlign.Middle

                            Holding.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextVAlign = VAlign.Middle

                            Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextVAlign = VAlign.Middle
                            Try


                                Try

                                    ' uchanged makes the saved layout load only once: consAR.xml
                                    ' for ar_JO, cons.xml otherwise. The flag is cleared even when
                                    ' the file is missing.
                                    If uchanged Then

                                        If IO.File.Exists(Master.MyDataPath & If(Master.Lang = Charting.Language.ar_JO, "consAR.xml", "cons.xml")) Then
                                            If Master.Lang <> Charting.Language.ar_JO Then
                                                Holding.DisplayLayout.Load(Master.MyDataPath & "cons.xml", Infragistics.Win.UltraWinGrid.PropertyCategories.All)
                                            Else
                                                Holding.DisplayLayout.Load(Master.MyDataPath & "consAR.xml", Infragistics.Win.UltraWinGrid.PropertyCategories.All)
                                            End If
                                        End If
                                        uchanged = False
                                    End If
                                Catch
                                End Try
                            Catch ex As Exception

                            End Try
                            ' Resets the active and selected appearances after the layout load, so
                            ' highlight styles from the loaded layout are not applied.
                            Me.Holding.DisplayLayout.Override.ActiveCellAppearance.Reset()
                            Me.Holding.DisplayLayout.Override.ActiveRowAppearance.Reset()
                            Me.Holding.DisplayLayout.Override.ActiveRowCellAppearance.Reset()
                            Me.Holding.DisplayLayout.Override.SelectedCellAppearance.Reset()
                            Me.Holding.DisplayLayout.Override.SelectedRowAppearance.Reset()
                            FixColumnsInHolding()
                            If Me.Tag = "Called" Then FillCustodian()


                        End SyncLock
                    End If

                End If
            Catch ex As Exception
                ' Logs the message and stack trace. The scroll position is still restored below.
                Master.Logger("TradeStation: Portfolio Handler    Function   ", Now, ex.Message & " | " & ex.StackTrace)
            End Try
            Try
                ' Also runs when the table was Nothing or belonged to another account. Its own Try
                ' keeps a failure here from escaping the lock.
                Holding.ActiveRowScrollRegion.ScrollPosition = oldActiveRowScrollPosition
            Catch
            End Try
        End SyncLock
    End Sub
    ''' <summary>
    ''' Rounds the quantity to a grouped whole number ("1234.7" becomes "1,235") before the isclosed
    ''' and isLoading checks, then recalculates through calcCom. When BuySell is "-1", an empty
    ''' symbol returns without calcCom. So does an empty custodian list, after which a client user
    ''' is moved to the price box.
    ''' </summary>
    Private Sub txtqty_Leave(sender As Object, e As EventArgs) Handles txtqty.Leave
        txtqty.Text = Format((Val(ModAll.StripCommas(txtqty.Text))), "#,0")
        If isclosed Then Exit Sub
        If isLoading Then Exit Sub
        If BuySell = "-1" Then
            Dim Symbol As String = Trim(cbSymbols.UltraTextEditor1.Text)
            If Symbol = "" Then Exit Sub
            If CboCustodian.Rows.Count = 0 Then
                If Master.UserType = "client" Then txtPrice.Focus()
                Exit Sub
            End If
            Dim custodian As String

            Try

                custodian = CboCustodian.Text.Trim

            Catch ex As Exception
            End Try
        End If
        calcCom()
    End Sub
    ''' <summary>
    ''' Builds a GET to CalculateCommissionAPI.php from the first watchlist row's ticker, the
    ''' quantity or order value, the price, the user id and the custodian. It puts the parsed
    ''' commission into lblCom and then calls CalculateValue. DoingComme stops overlapping calls and
    ''' is reset on the guarded early returns and at the end.
    ''' </summary>
    Public Sub DoComm()
        If isclosed Then Exit Sub
        If DoingComme Then Exit Sub
        DoingComme = True
        If isLoading Then
            DoingComme = False
            Exit Sub
        End If

        Try
            If IsDBNull(txtqty.Text) = True Then Exit Sub
            Dim IsMarketvalue As String
            Dim ordervalue As String
            Dim price As String

            ' Val returns a Double that is stored as a String, so "1,500" becomes "1500" in the
            ' query.
            Dim qty1 As String = Val((txtqty.Text.Replace(",", "")))
            If Val(qty1) = 0 Then
                DoingComme = False
                Exit Sub
            End If


            If Me.DsWatchlist.DtWatchlistDs.Rows.Count = 0 Then
                DoingComme = False
                Exit Sub
            End If

            ' Column 16 of the first watchlist row is sent as the ticker id. Column 10 supplies
            ' the price in market-value mode.
            Dim tickerId As String = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(16)
            Dim URI As String = Master.ServerPath & ("/api/CalculateCommissionAPI.php")

            ' Quantity mode. Market value sends the watchlist price with orderValue 0. Otherwise
            ' txtPrice must be above zero.
            If RdQty.Checked Then
                If chkMarketValue.Checked Then
                    IsMarketvalue = "1"
                    ordervalue = "0"
                    price = Me.DsWatchlist.DtWatchlistDs.Rows(0).Item(10).ToString.Replace(",", "")


                Else
                    IsMarketvalue = "0"
                    ordervalue = Me.txtValue.Text.Replace(",", "")
                    price = txtPrice.Text.Replace(",", "")
                    If Val(price) <= 0 Then
                        DoingComme = False
                        Exit Sub
                    End If
                End If
                custodian = CboCustodian.Text

                If qty1 <= 0 Then
                    DoingComme = False
                    Exit Sub
                End If
                If Val(txtUName.Text) <= 0 Then
                    DoingComme = False
                    Exit Sub
                End If
                If Val(price) > 0 Or Val(ordervalue) > 0 Then
                    ' Format with an empty format string writes the user id without leading zeros,
                    ' so "00123" becomes "123".
                    URI &= "?tickerId=" & tickerId & "&quantity=" & qty1 & "&orderValue=" & System.Uri.EscapeDataString(ordervalue) & "&price=" & System.Uri.EscapeDataString(price) & "&marketValue=" & IsMarketvalue & "&userId=" & Format((Val(txtUName.Text)), "") & "&custodianId=" & System.Uri.EscapeDataString(custodian)
                End If
            Else
                ' Value mode always sends quantity 1. With market value the price equals the order
                ' value, so a value of 5,000 sends orderValue=5000 and price=5000.
                If chkMarketValue.Checked Then
                    IsMarketvalue = "1"
                    ordervalue = Me.txtValue.Text.Replace(",", "")
                    price = ordervalue
                Else
                    IsMarketvalue = "0"
                    ordervalue = Me.txtValue.Text.Replace(",", "")
                    price = txtPrice.Text.Replace(",", "")

                End If
                custodian = CboCustodian.Text
                qty1 = 1

                If Val(price) = 0 Then
                    DoingComme = False
                    Exit Sub
                End If
                If Val(ordervalue) <= 0 Then
                    DoingComme = False
                    Exit Sub
                End If
                URI &= "?tickerId=" & tickerId & "&quantity=" & qty1 & "&orderValue=" & System.Uri.EscapeDataString(ordervalue) & "&price=" & System.Uri.EscapeDataString(price) & "&marketValue=" & IsMarketvalue & "&userId=" & Format((Val(txtUName.Text)), "") & "&custodianId=" & System.Uri.EscapeDataString(custodian)

            End If


            Dim ch As Object = Master.GetSKPage(URI, False, "", 0, "", "", "", 10000, False, False)
            ' Strips the braces and splits on the letter "q", then splits the first part on ":"
            ' and reads its second piece. For a reply like {"commission":"12.50","total":...} that
            ' piece is "12.50","total. Removing quotes and commas gives 12.50total, and Val reads
            ' 12.5.
            ch = ch.ToString.Replace("{", "")
            ch = ch.ToString.Replace("}", "")
            Dim ch1() As String = ch.ToString.Split("q")

            If ch1.Length > 0 Then
                Dim ch2() As String = ch1(0).Split(":")
                ch2(1) = ch2(1).ToString.Replace("""", "")


                ' -1 asks FormatNumber for the regional default number of decimals.
                lblCom.Text = FormatNumber(Val(ch2(1).Replace(",", "")), -1)

            End If
            CalculateValue()
        Catch ex As Exception
            ' Index errors, such as a reply with no colon, are not logged. Any other error is
            ' logged.
            If InStr(ex.Message, "Index was outside the bounds of the array", CompareMethod.Binary) > 0 Then
            Else
                Master.Logger("Console Comession ", Now, ex.ToString)
            End If
        End Try
        ' Also reached after a caught exception, so the guard is cleared and later calls can run.
        DoingComme = False
    End Sub

    ''' <summary>
    ''' Turns off TopMost so the modal search dialog can appear above the form. On OK it loads the
    ''' chosen user through txtUName_Leave. TopMost is turned back on whatever the dialog result.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If isclosed Then Exit Sub
        Me.TopMost = False
        Dim frm As frmSearch
        frm = New frmSearch

        frm.StartPosition = FormStartPosition.CenterScreen
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtUName.Text = Master.lastselectedUserID
            txtUName_Leave(Nothing, Nothing)
        End If
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Typed text that matches no item, ignoring case, falls back to the first item.
    ''' </summary>
    Private Sub cboUsers_Leave(sender As Object, e As EventArgs) Handles cboUsers.Leave
        If isclosed Then Exit Sub
        isme = True
        Dim cnt As Boolean = False
        For i = 0 To cboUsers.Items.Count - 1
            If Trim(cboUsers.Text) = cboUsers.Items(i).ToString Then
                cnt = True
                Exit For
            End If

        Next
        If cnt = False Then

            cboUsers.SelectedIndex = 0
        End If
    End Sub

    Private Sub cboUsers_ValueChanged(sender As Object, e As EventArgs) Handles cboUsers.ValueChanged
        If isclosed Then Exit Sub
        isme = True
        cboUsers.CloseUp()
        ' Doubles any single quotes for the DataTable filter, so a'b is searched as 'a''b'. The
        ' first column of the first match, minus line feeds, becomes the user id.
        Dim rowZ() As DataRow = Master.ObjDsAll.DtUserGroup.Select("Username = '" & cboUsers.Text.Replace("'", "''") & "'")
        If rowZ.Length > 0 Then
            txtUName.Text = Trim(rowZ(0)(0).ToString.Replace(vbLf, ""))
            Dim txtid As String = txtUName.Text

            txtUName.Invoke(New Definitions.txtleave(AddressOf txtUName_Leave), txtUName, e)

        Else
        End If


    End Sub
    ''' <summary>
    ''' Shared by txtmax and txtmin. It accepts only digit keys and backspace (character code 8).
    ''' </summary>
    Private Sub txtmax_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmax.KeyPress, txtmin.KeyPress
        If isclosed Then Exit Sub
        If Not IsNumeric(e.KeyChar) Then
            If Asc(e.KeyChar) <> 8 Then
                e.Handled = True
            End If
        End If
    End Sub
End Class
End Namespace
