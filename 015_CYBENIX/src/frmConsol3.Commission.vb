' Option Compare Text makes every `=` and `<>` string comparison below case-insensitive, including
' `Tag = "Called"` and the combo item match. The code fills the holdings grid from portfolio
' tables pushed by the server and prices a pending order by querying a commission web API. It also
' keeps the user selection and the streaming socket in step with the form. Most entry points
' return at once when isclosed is set. DoComm uses DoingComme as a guard so that only one request
' runs at a time. ShowPortfolio loads a saved grid layout only on the first refresh after uchanged
' is set. The socket handshake runs in order: OnConnect sends authentication, and Authnticated
' then requests the watchlist stream.
Option Compare Text

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports ZallaRex
Imports System.IO

Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each row's cells 4 and 10 are centred. PriceAll turns True as soon as any row's column 11
    ''' text differs from "0", so that column is hidden only when every row holds "0" or the grid
    ''' has no rows. An exception, such as a Nothing cell value, ends the scan silently and leaves
    ''' the column as it was.
    ''' </summary>
    Public Sub FixColumnsInHolding()
        Try

            If isclosed = True Then Exit Try
            Dim i As Integer
            Dim ValueAll As Boolean = False
            Dim PriceAll As Boolean = False
            For i = 0 To Holding.Rows.Count - 1


                Holding.Rows(i).Cells(10).Appearance.TextHAlign = HAlign.Center
                Holding.Rows(i).Cells(4).Appearance.TextHAlign = HAlign.Center
                If Holding.Rows(i).Cells(10).Value <> "" Then ValueAll = True
                If Holding.Rows(i).Cells(11).Value.ToString <> "0" Then PriceAll = True
            Next
            If PriceAll = False Then
                Holding.DisplayLayout.Bands(0).Columns(11).Hidden = True
            Else
                Holding.DisplayLayout.Bands(0).Columns(11).Hidden = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The data is applied only when the id in the struct equals the id in txtUName, compared
    ''' numerically with Val, so "007" matches "7". The method builds a fresh table with reformatted
    ''' text values, rebinds the grid, restores the scroll position, and applies the saved layout
    ''' once. It then reattaches the change handler and fixes column visibility.
    ''' </summary>
    Public Sub ShowPortfolio(ByVal s As mystruct)

        If isclosed = True Then Exit Sub

        ' SyncLock is re-entrant for the same thread, so the nested lock on Holding further down
        ' does not deadlock. Holding serializes overlapping portfolio pushes.
        SyncLock Holding

            Dim ScrollPosition As Object
            ' The position is taken before rebinding so the user's place can be put back. It is
            ' put back both after binding and after the Catch, so an error still restores it.
            ScrollPosition = Holding.ActiveRowScrollRegion.ScrollPosition
            Try
                Dim usid As String = s.id
                If Not IsNothing(s.dt) Then
                    Dim dtFromServer As DsObjects.DtNewPortfDataTable = s.dt
                    If Val(usid) = Val(txtUName.Text) Then
                        Dim dtNew As New DsObjects.DtNewPortfDataTable

                        For j As Integer = 0 To dtFromServer.Rows.Count - 1
                            ' Column 10 is read outside the per-row Try. A value that cannot
                            ' convert to String therefore ends the whole refresh through the outer
                            ' handler, which logs it. A "0" here becomes an empty cell.
                            Dim IsBond As String = dtFromServer.Rows(j)(10)

                            If IsBond = "0" Then IsBond = ""
                            Try

                                Dim OrderQty As String = ""
                                Dim QtyDecimal As String = "#,#0"
                                Try
                                    ' The format comes from the ticker; on failure it falls back
                                    ' to "#,#0", which turns 12345.6 into "12,346".
                                    QtyDecimal = Master.GetQtyDecimalFormatString(dtFromServer.Rows(j)("tickerId"))
                                Catch ex As Exception
                                    QtyDecimal = "#,#0"
                                End Try
                                Try
                                    ' Commas are stripped before Val, because Val stops at the
                                    ' first comma. For example, "1,500" becomes 1500 and then
                                    ' "1,500" again in the ticker format. Empty text gives "0".
                                    OrderQty = Format(Val(StripCommas(dtFromServer.Rows(j)("Orders").ToString)), QtyDecimal)
                                Catch ex As Exception

                                End Try
                                Dim Actualprice As String = ""
                                Try
                                    ' The FormatNumber flags mean leading zero shown, no
                                    ' parentheses for negatives, and grouped digits. With
                                    ' priceDecimal 2, "1234.5" becomes "1,234.50".
                                    Actualprice = FormatNumber(Val(dtFromServer.Rows(j)("actualCost").ToString.Replace(",", "")), priceDecimal, True, False, True)
                                Catch ex As Exception

                                End Try
                                Dim BuyQty As String = "0"
                                Dim SellQty As String = "0"
                                Try
                                    BuyQty = Format(Val(dtFromServer.Rows(j)("PendingQuantityBuy").ToString.Replace(",", "")), QtyDecimal)
                                    SellQty = Format(Val(dtFromServer.Rows(j)("PendingQuantitySell").ToString.Replace(",", "")), QtyDecimal)
                                Catch ex As Exception

                                End Try
                                Dim AvgCost As String = "0"
                                Try
                                    ' Unlike the actual price, the leading zero is suppressed
                                    ' here, so 0.5 with two decimals shows as ".50".
                                    AvgCost = FormatNumber(Val(dtFromServer.Rows(j)("AverageCostComm").ToString.Replace(",", "")), priceDecimal, False, False, True)
                                Catch ex As Exception

                                End Try
                                Dim InitialQ As Double = Val(Val(dtFromServer(j)(4).ToString.Replace(",", "")))
                                ' Arguments follow the typed table's column order. Empty strings
                                ' fill the columns the server does not supply. An exception in
                                ' this row, such as a missing column, drops only this row because
                                ' of the Try above.
                                dtNew.AddDtNewPortfRow(dtFromServer.Rows(j)(0), dtFromServer.Rows(j)(1), dtFromServer.Rows(j)(2), dtFromServer.Rows(j)(3), Format(InitialQ, QtyDecimal), dtFromServer.Rows(j)(5), dtFromServer.Rows(j)(6), dtFromServer.Rows(j)(7), dtFromServer.Rows(j)(8), dtFromServer.Rows(j)(9), IsBond, dtFromServer.Rows(j)(11), dtFromServer.Rows(j)("contractSize"), dtFromServer.Rows(j)("reserved"), dtFromServer.Rows(j)("available"), dtFromServer.Rows(j)("custodianName"), dtFromServer.Rows(j)("tickerId"), "", "", "", "", dtFromServer.Rows(j)("BEP"), "", "", "", "", "", "", "", "", OrderQty, Actualprice, BuyQty, SellQty, AvgCost)

                            Catch ex As Exception

                            End Try
                        Next
                        SyncLock Holding
                            ' The handler is detached so the rebinding and layout load below do
                            ' not reach Holding_PropertyChanged. It is removed again before being
                            ' re-added, so it ends up registered exactly once.
                            RemoveHandler Holding.PropertyChanged, AddressOf Holding_PropertyChanged
                            Holding.DataSource = dtNew
                            Holding.DataBind()

                            Holding.ActiveRowScrollRegion.ScrollPosition = ScrollPosition


                            ' These header alignments are set before the saved layout is loaded,
                            ' which can override them.
                            Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextVAlign = VAlign.Middle
                            Holding.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextVAlign = VAlign.Middle
                            Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
                            Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextVAlign = VAlign.Middle

                            Try
                                ' Lang 1 selects "consAR5.xml", and any other value selects
                                ' "cons5.xml". The flag is cleared even when the file is missing,
                                ' so later refreshes keep the grid's current layout.
                                If uchanged Then
                                    If File.Exists(MyDataPath + If(Lang = 1, "consAR5.xml", "cons5.xml")) Then
                                        If Lang = 1 Then
                                            Holding.DisplayLayout.Load(MyDataPath + "consAR5.xml", Infragistics.Win.UltraWinGrid.PropertyCategories.All)
                                        Else
                                            Holding.DisplayLayout.Load(MyDataPath + "cons5.xml", Infragistics.Win.UltraWinGrid.PropertyCategories.All)

                                        End If
                                    End If
                                    uchanged = False
                                End If
                            Catch ex As Exception
                            End Try
                            RemoveHandler Holding.PropertyChanged, AddressOf Holding_PropertyChanged
                            AddHandler Holding.PropertyChanged, AddressOf Holding_PropertyChanged
                            FixColumnsInHolding()
                            If Tag = "Called" Then
                                FillCustodian()
                            End If
                        End SyncLock
                    End If
                End If
            Catch ex As Exception
                ' The log entry carries the message and stack trace. Scroll restoration below
                ' still runs.
                Logger("Consol: Portfolio Handler    Function   ", Now, ex.Message + " | " + ex.StackTrace)
            End Try
            Try
                Holding.ActiveRowScrollRegion.ScrollPosition = ScrollPosition
            Catch ex As Exception
            End Try
        End SyncLock
    End Sub


    ''' <summary>
    ''' When the text contains a decimal point, the quantity is reformatted with the ticker's
    ''' format. For example, with "#,0.00", "1234.567" becomes "1,234.57". Otherwise it uses "#,0",
    ''' so "1234" becomes "1,234". Reformatting happens before the isclosed check.
    ''' </summary>
    Private Sub txtqty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtqty.Leave
        Try
            If Val(SelectedTID) = 0 Then
                QtyDecimalsFormatString = "#,#0"
            Else
                QtyDecimalsFormatString = Master.GetQtyDecimalFormatString(SelectedTID)
            End If
        Catch ex As Exception

        End Try

        If txtqty.Text().Contains(".") Then
            txtqty.Text() = Format(New Decimal(Val(StripCommas(txtqty.Text))), QtyDecimalsFormatString)
        Else
            txtqty.Text() = Format(Val(StripCommas(txtqty.Text())), "#,0")
        End If

        If isclosed = True Then Exit Sub

        ' While the form is loading, focus moves to the price and no commission is calculated.
        If isLoading Then
            txtPrice.Focus()
            Exit Sub
        End If

        ' For this BuySell value, calcCom is skipped when no symbol is entered or the custodian
        ' list is empty. Client users then get focus moved to the price box.
        If BuySell = "-1" Then
            Dim str As String
            str = Trim(cbSymbols.UltraTextEditor1.Text)
            If str = "" Then
                txtPrice.Focus()
                Exit Sub
            End If

            Dim custodian As String
            If CboCustodian.Rows.Count = 0 Then
                If Master.UserType = "client" Then
                    txtPrice.Focus()

                End If
                Exit Sub
            End If
            Try
                custodian = CboCustodian.Text.Trim
            Catch
            End Try
        End If
        calcCom()
    End Sub

    ''' <summary>
    ''' Every early exit resets DoingComme. The Catch does not rethrow, so the reset at the end also
    ''' covers failures. A successful call stores the returned order value in OrderCostForBond,
    ''' shows the commission, and then runs CalculateValue.
    ''' </summary>
    Public Sub DoComm()

        If isclosed = True Then Exit Sub
        If DoingComme = True Then Exit Sub

        DoingComme = True
        If isLoading = True Then
            DoingComme = False
            Exit Sub
        End If
        Try
            If IsDBNull(txtqty.Text()) Then
                DoingComme = False
                Exit Sub
            End If


            Dim marketValue As String
            Dim OrderValue As String
            Dim price As String
            Dim orderType As String = ""


            ' The value is converted through Val, so "1,500" is stored as the string "1500". Zero
            ' or non-numeric text stops the request.
            Dim quantity As String = Val(txtqty.Text.Replace(",", ""))
            If Val(quantity) = 0 Then
                DoingComme = False
                Exit Sub
            End If


            If Me.DsWatchlist.DtWatchlistDs.Rows.Count = 0 Then
                DoingComme = False
                Exit Sub
            End If

            ' The ticker id is column 16 of the first watchlist row; the row count was checked
            ' just above.
            Dim tickerId As String = Me.DsWatchlist.DtWatchlistDs.Rows(0)(16)
            Dim CustId As String = ""
            Dim subCustId As String = "0"

            Try
                If CboCustodian.Value Is Nothing Then
                    CustId = ""
                Else
                    CustId = CboCustodian.Value.ToString
                End If

                If cbosub.Value Is Nothing Then
                    subCustId = "0"
                Else
                    subCustId = cbosub.Value.ToString
                End If
            Catch ex As Exception

            End Try


            If IsClose(SelectedTID, txtUName.Text, subCustId, CustId) Then
                orderType = "1"
            Else
                orderType = "0"
            End If
            Dim url As String = ServerPath.ToString + "/api/CalculateCommissionAPI.php"


            ' This branch is quantity mode. With market value checked, the price is column 10 of
            ' the watchlist row and orderValue is "0". Otherwise the typed price and value are
            ' sent.
            If RdQty.Checked Then

                If chkMarketValue.Checked Then

                    marketValue = "1"
                    OrderValue = "0"
                    price = Me.DsWatchlist.DtWatchlistDs.Rows(0)(10).ToString.Replace(",", "")

                Else

                    marketValue = "0"
                    OrderValue = txtValue.Text.Replace(",", "")
                    price = txtPrice.Text.Replace(",", "")

                End If

                custodian = CboCustodian.Text

                If Val(quantity) <= 0 Then
                    DoingComme = False
                    Exit Sub
                End If
                If Val(txtUName.Text) <= 0 Then
                    DoingComme = False
                    Exit Sub
                End If
                ' The query is appended only when the price or the order value is positive.
                ' Otherwise the bare URL is still requested below. For example, tickerId 15,
                ' quantity 1500 and price 12.5 give
                ' "?tickerId=15&quantity=1500&orderValue=0&price=12.5&marketValue=1&userId=…".
                ' Format with an empty format turns user text "0042" into "42".
                If Val(price) > 0 Or Val(OrderValue) > 0 Then
                    url = url + "?tickerId=" & Uri.EscapeDataString(tickerId) & "&quantity=" & quantity & "&orderValue=" & Uri.EscapeDataString(OrderValue) & "&price=" & Uri.EscapeDataString(price) & "&marketValue=" & marketValue & "&userId=" & Format(Val(txtUName.Text), "") & "&custodianId=" & Uri.EscapeDataString(custodian) & "&tradeType=" & BuySell
                End If
            Else

                ' This branch is value mode, and quantity is sent empty. With market value
                ' checked, the order value is also sent as the price. A zero price or a
                ' non-positive value stops the request.
                If chkMarketValue.Checked Then

                    marketValue = "1"
                    OrderValue = txtValue.Text.Replace(",", "")
                    price = OrderValue

                Else

                    marketValue = "0"
                    OrderValue = txtValue.Text.Replace(",", "")
                    price = txtPrice.Text.Replace(",", "")

                End If

                custodian = CboCustodian.Text
                quantity = ""

                If Val(price) = 0 Then
                    DoingComme = False
                    Exit Sub
                End If


                If Val(OrderValue) <= 0 Then
                    DoingComme = False
                    Exit Sub
                End If


                url = url & "?tickerId=" & Uri.EscapeDataString(tickerId) & "&quantity=" & quantity & "&orderValue=" & Uri.EscapeDataString(OrderValue) & "&price=" & Uri.EscapeDataString(price) & "&marketValue=" & marketValue & "&userId=" & Format(Val(txtUName.Text), "") & "&custodianId=" & Uri.EscapeDataString(custodian) & "&tradeType=" & BuySell

            End If
            Dim strresult As Object
            strresult = GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)
            ' When the response cannot be parsed, the result is Nothing; the commission then shows
            ' 0 and OrderCostForBond becomes "0".
            Dim response As Master.CommissionResponse = Master.ParseCommessionResponse(strresult)
            CountCommCalled += 1
            If IsNothing(response) Then
                OrderCostForBond = "0"
                SetCommValue("0")
            Else
                OrderCostForBond = response.OrderValue
                SetCommValue(response.commission)
            End If



            CalculateValue()
        Catch ex As Exception

            ' Binary comparison overrides Option Compare Text here. Index-out-of-range messages
            ' are not logged, while every other error is logged in full.
            If InStr(ex.Message, "Index was outside the bounds of the array", CompareMethod.Binary) > 0 Then

            Else
                Logger("Console Comession ", Now, ex.ToString)
            End If
        End Try
        DoingComme = False

    End Sub
    ''' <summary>
    ''' When called from another thread, the method re-invokes itself synchronously on the label's
    ''' thread and returns. FormatNumber with default arguments follows the regional settings,
    ''' typically showing "1234.5" as "1,234.50".
    ''' </summary>
    Private Sub SetCommValue(ByVal Comm As String)
        If lblCom.InvokeRequired Then
            lblCom.Invoke(New Action(Of String)(AddressOf SetCommValue), New Object() {Comm})
            Exit Sub
        End If
        Try
            lblCom.Text = FormatNumber(Val(Comm.Replace(",", "")))
        Catch ex As Exception
            Logger("Console 4 SetCommValue", Now, ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' TopMost is lifted while the search dialog is open and restored afterwards. On OK, the chosen
    ''' id is copied and txtUName_Leave is run directly with Nothing arguments.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        If isclosed = True Then Exit Sub
        TopMost = False


        Using frm As New frmSearch
            frm.StartPosition = FormStartPosition.CenterScreen
            If frm.ShowDialog() = DialogResult.OK Then
                txtUName.Text = Master.lastselectedUserID
                txtUName_Leave(Nothing, Nothing)
            End If
        End Using
        TopMost = True
    End Sub

    ''' <summary>
    ''' When the typed text matches no item, ignoring case, the selection falls back to the first
    ''' item.
    ''' </summary>
    Private Sub cboUsers_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUsers.Leave

        If isclosed = True Then Exit Sub
        isme = True
        Dim exist As Boolean = False
        For i As Integer = 0 To cboUsers.Items.Count - 1
            If Trim(cboUsers.Text) = cboUsers.Items(i).ToString Then
                exist = True
                Exit For
            End If
        Next
        If exist = False Then
            cboUsers.SelectedIndex = 0
        End If
    End Sub

    Private Sub cboUsers_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUsers.ValueChanged


        If isclosed = True Then Exit Sub
        isme = True
        cboUsers.CloseUp()

        ' Single quotes are doubled so the name is a valid literal in the DataTable.Select filter;
        ' for example, a'b becomes 'a''b'. Column 0 of the first match is the user id, with line
        ' feeds removed.
        Dim dd = ObjDsAll.DtUserGroup.Select("Username = '" + cboUsers.Text.Replace("'", "''") + "'")
        If dd.Length > 0 Then

            txtUName.Text = Trim(dd(0)(0).ToString.Replace(Chr(10), ""))
            Dim dd2 = txtUName.Text

            ' Invoke runs txtUName_Leave synchronously on the text box's thread, passing the
            ' combo's event arguments.
            txtUName.Invoke(New Definitions.txtleave(AddressOf txtUName_Leave), txtUName, e)


        End If
    End Sub

    ''' <summary>
    ''' This handles both txtmax and txtmin. Characters that IsNumeric rejects are discarded, except
    ''' backspace (code 8).
    ''' </summary>
    Private Sub txtmax_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmax.KeyPress, txtmin.KeyPress
        If isclosed = True Then Exit Sub

        If Not IsNumeric(e.KeyChar) Then
            If Not Asc(e.KeyChar) = 8 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' After authentication, the stream for the selected symbol is requested, with "-" replaced by
    ''' ".". SecurityElement.Escape escapes XML special characters. Errors, such as no selected row,
    ''' are ignored.
    ''' </summary>
    Private Sub sock_Authnticated(ByVal sender As ZallaRex.SocketTCP, ByVal state As Boolean) Handles sock.Authnticated
        If isclosed = True Then Exit Sub

        Try

            Dim data As Object
            data = "<WatchListStreamRequest LangID=""1"" Symbol=""" & System.Security.SecurityElement.Escape(Trim(cbSymbols.Selected_Row.Cells(1).Value.Replace("-", "."))) & """ />"
            SendData(data)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Every "_" in the whole message becomes ".", including underscores inside escaped attribute
    ''' values. A carriage return terminates each message. Send errors are swallowed.
    ''' </summary>
    Public Sub SendData(ByVal strMessage As String)
        If isclosed = True Then Exit Sub

        Try
            sock.SendData(strMessage.Replace("_", ".") + vbCr)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Authentication is sent only when UserName is non-empty. The Authnticated event that follows
    ''' triggers the stream request.
    ''' </summary>
    Private Sub sock_OnConnect(ByVal sender As ZallaRex.SocketTCP) Handles sock.OnConnect

        If isclosed = True Then Exit Sub
        If UserName <> "" Then
            SendData("<Authentication UserName=""" & System.Security.SecurityElement.Escape(UserName) & """ Password=""" & System.Security.SecurityElement.Escape(PublicDiff.pass) & """ UserType=""" & System.Security.SecurityElement.Escape(UserType) & """ />")
        End If

    End Sub
    Private Sub ClearCustomPartFilter()
        If isclosed = True Then Exit Sub
        HideFilterIcon()

    End Sub

    Private Sub HideFilterIcon()
        If isclosed = True Then Exit Sub
    End Sub

    Private Sub DoPartDropDownFilter(ByVal id As String)

        If isclosed = True Then Exit Sub

    End Sub


 End Class
End Namespace
