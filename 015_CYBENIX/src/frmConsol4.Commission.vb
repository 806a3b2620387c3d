' Works out order commission for the trading console and runs the console's first-time setup. When
' the quantity field loses focus or DoComm is called, DoComm builds a query for the server's
' commission endpoint. It uses the first watchlist row, the custodian, the user id and the price
' or amount inputs, then sends the parsed reply to the Set* methods, which move the work onto the
' UI thread before writing labels. DoingComme stops DoComm from re-entering itself, and isLoading
' makes it return early until showinDiffrentThread finishes setup. Option Compare Text makes every
' string "=" in this file ignore case.
Option Compare Text

Imports Infragistics.Documents.Excel
Imports ZallaRex
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports Microsoft.VisualBasic.PowerPacks
Imports Tools
Imports Newtonsoft.Json
Imports Infragistics.Win.Misc
Imports Infragistics
Imports Infragistics.Win.UltraWinCalcManager
Imports Infragistics.Excel


Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form

#Region "Private CODE Copied "
    ''' <summary>
    ''' Reformats the quantity text when the field loses focus, then runs calcCom. Sells with no
    ''' symbol or no custodian rows return before calcCom is reached.
    ''' </summary>
    Private Sub txtqty_Leave(sender As Object, e As System.EventArgs) Handles txtqty.Leave

        ' Commas are stripped before Val because Val stops at the first comma: Val("1,234") gives
        ' 1. Text with a point uses QtyDecimalsFormatString; "12345" becomes "12,345".
        If txtqty.Text.Contains(".") Then
            txtqty.Text = Format(CDec(Val(StripCommas(txtqty.Text))), QtyDecimalsFormatString)
        Else
            txtqty.Text = Format(Val(StripCommas(txtqty.Text)), "#,0")
        End If
        If IsClosed Then Exit Sub
        Dim tid As String
        Dim CustomerId As String
        If BuySell = "-1" Then

            tid = Trim(cbSymbols.UltraTextEditor1.Text)
            If tid = "" Then Exit Sub
            ' With no custodian rows the handler stops here. Client users are moved on to the
            ' price box first.
            If CboCustodian.Rows.Count = 0 Then
                If UserType = "client" Then
                    txtPrice.Focus()
                End If
                Exit Sub
            End If
            Try
                CustomerId = CboCustodian.Text.Trim

            Catch ex As Exception

            End Try
        End If
        calcCom()
    End Sub
    ''' <summary>
    ''' Asks the server for the commission on the current order. The reply is shown through
    ''' SetCommValue, plus either SetQuantityValue and SetTotalOrderValue or CalculateValue.
    ''' </summary>
    Public Sub DoComm()
        If IsClosed Then Exit Sub
        ' DoingComme blocks re-entry. Every early exit sets it back to False; if one did not,
        ' later calls would return here every time.
        If DoingComme Then Exit Sub
        DoingComme = True
        If isLoading Then
            DoingComme = False
            Exit Sub
        End If
        Try

            Dim modifiedorder As String
            modifiedorder = ""
            If IsDBNull(txtqty.Text) Then
                DoingComme = False
                Exit Sub
            End If

            Dim qty As String
            ' qty becomes a plain decimal string, so "1,500" becomes "1500".
            qty = CDec(Val(txtqty.Text.Replace(",", ""))).ToString
            If RdQty.Checked Then
                If Val(qty) = 0 Then
                    DoingComme = False
                    Exit Sub
                End If
            End If

            ' The ticker id comes from column 16 of the first watchlist row. The market prices
            ' used below come from columns 8 and 6 of that row.
            If DsWatchlist.DtWatchlistDs.Rows.Count = 0 Then
                DoingComme = False
                Exit Sub
            End If
            Dim tid As String
            tid = DsWatchlist.DtWatchlistDs.Rows(0).Item(16).ToString
            Dim CustId As String
            CustId = ""
            Dim SubId As String
            SubId = "0"
            ' An empty custodian falls back to "" and an empty sub-account to "0".
            Try
                If CboCustodian.Value Is Nothing Then
                    CustId = ""
                Else
                    CustId = CboCustodian.Value.ToString
                End If
                If cbosub.Value Is Nothing Then
                    SubId = "0"
                Else
                    SubId = cbosub.Value.ToString
                End If
            Catch ex As Exception

            End Try
            Dim IsClosed1 As String
            If Me.IsClose(SelectedTID, txtUName.Text, SubId, CustId) Then
                IsClosed1 = "1"
            Else
                IsClosed1 = "0"
            End If
            Dim _URLAdd As String
            _URLAdd = ServerPath.ToString & "/api/CalculateCommissionAPI.php"

            Dim MarketValue As String
            Dim OrderValue As String
            Dim Price As String
            ' Quantity mode sends a quantity and a price. The Else branch (applied amount) sends
            ' an empty quantity and an order value.
            If RdQty.Checked Then

                ' For market-value orders the price comes from the watchlist: column 8 when
                ' BuySell is "1", column 6 when it is "-1". A value of zero or less falls back to
                ' the limit-up or limit-down label. For example, a buy with column 8 at "0" and
                ' lblLimitUP showing "1,250.5" sends price "1250.5".
                If chkMarketValue.Checked Then
                    MarketValue = "1"
                    OrderValue = "0"
                    If BuySell = "1" Then
                        Price = IIf(DsWatchlist.DtWatchlistDs.Rows(0).Item(8) Is Nothing, "0", DsWatchlist.DtWatchlistDs.Rows(0).Item(8).ToString.Replace(",", "")).ToString
                        If Val(Price.Replace(",", "")) <= 0 Then
                            Price = Val(lblLimitUP.Text.ToString.Replace(",", "")).ToString
                        End If
                    ElseIf BuySell = "-1" Then
                        Price = IIf(DsWatchlist.DtWatchlistDs.Rows(0).Item(6) Is Nothing, "0", DsWatchlist.DtWatchlistDs.Rows(0).Item(6).ToString.Replace(",", "")).ToString
                        If Val(Price.Replace(",", "")) <= 0 Then
                            Price = Val(lblLimitDown.Text.ToString.Replace(",", "")).ToString
                        End If
                    End If
                Else
                    MarketValue = "0"
                    OrderValue = txtValue.Text.Replace(",", "")
                    Price = txtPrice.Text.Replace(",", "")
                    If Val(Price) <= 0 Then
                        DoingComme = False
                        Exit Sub
                    End If
                End If
                custodian = CboCustodian.Text
                If qty <= 0 Then
                    DoingComme = False
                    Exit Sub
                End If
                ' The user id in txtUName must be numeric and positive before a request is built.
                If Val(txtUName.Text) <= 0 Then
                    DoingComme = False
                    Exit Sub
                End If

                ' The query string is appended only when the price or the order value is positive.
                ' Order value, price and custodian display text are percent-escaped; tid, qty and
                ' BuySell go in unchanged.
                If Val(Price) > 0 Or Val(OrderValue) > 0 Then
                    _URLAdd = _URLAdd & "?tickerId=" & tid & "&quantity=" & qty & "&orderValue=" & System.Uri.EscapeDataString(OrderValue & "") & "&price=" & System.Uri.EscapeDataString(Price & "") & "&marketValue=" & MarketValue & "&userId=" &
                        Format(Val(txtUName.Text), "") & "&custodianId=" & System.Uri.EscapeDataString(custodian & "") & "&tradeType=" & BuySell
                End If


            Else  'Applied amount 
                If chkMarketValue.Checked Then
                    MarketValue = "1"
                    OrderValue = txtValue.Text.Replace(",", "")
                    If BuySell = "1" Then
                        Price = IIf(DsWatchlist.DtWatchlistDs.Rows(0).Item(8) Is Nothing, "0", DsWatchlist.DtWatchlistDs.Rows(0).Item(8).ToString.Replace(",", "")).ToString
                        If Val(Price.Replace(",", "")) <= 0 Then
                            Price = Val(lblLimitUP.Text.ToString.Replace(",", "")).ToString
                        End If
                    ElseIf BuySell = "-1" Then
                        Price = IIf(DsWatchlist.DtWatchlistDs.Rows(0).Item(6) Is Nothing, "0", DsWatchlist.DtWatchlistDs.Rows(0).Item(6).ToString.Replace(",", "")).ToString
                        If Val(Price.Replace(",", "")) <= 0 Then
                            Price = Val(lblLimitDown.Text.ToString.Replace(",", "")).ToString
                        End If
                    End If
                Else
                    MarketValue = "0"
                    OrderValue = txtValue.Text.Replace(",", "")
                    Price = txtPrice.Text.Replace(",", "")
                End If
                custodian = CboCustodian.Text
                ' Amount mode sends an empty quantity, so the quantity comes from the order value
                ' and price.
                qty = ""
                ' A zero price or an order value of zero or less ends the call without a request.
                If Val(Price) = 0 Then
                    DoingComme = False
                    Exit Sub
                End If
                If Val(OrderValue) <= 0 Then
                    DoingComme = False
                    Exit Sub
                End If
                _URLAdd = _URLAdd & "?tickerId=" & tid & "&quantity=" & qty & "&orderValue=" & System.Uri.EscapeDataString(OrderValue & "") & "&price=" & System.Uri.EscapeDataString(Price & "") & "&marketValue=" & MarketValue & "&userId=" &
                    Format(Val(txtUName.Text), "") & "&custodianId=" & System.Uri.EscapeDataString(custodian & "") & "&tradeType=" & BuySell
            End If
            Dim bcc As Object
            bcc = GetSKPage(_URLAdd, False, "", 0, "", "", "", 10000, False, False)
            ' An empty reply is turned into "" so that ParseCommessionResponse always receives a
            ' string.
            If bcc Is Nothing Then
                bcc = ""
            End If
            Dim oneCommResponce As CommissionResponse
            oneCommResponce = ParseCommessionResponse(bcc)
            ' CountCommCalled counts parsed replies. OrderCostForBond keeps the server's order
            ' value for other code to use.
            CountCommCalled += 1
            OrderCostForBond = oneCommResponce.OrderValue

            ' When RDsh is checked, the server's quantity and total order value overwrite the form
            ' fields. Otherwise only the commission is shown, and CalculateValue works out the
            ' value from the form.
            If RDsh.Checked Then
                SetCommValue(oneCommResponce.commission)
                SetQuantityValue(oneCommResponce.Quantity)
                SetTotalOrderValue(oneCommResponce.totalOrderValue)

            Else
                SetCommValue(oneCommResponce.commission)
                CalculateValue()

            End If

        Catch ex As Exception
            ' Index-out-of-bounds errors are found by their message text and are not logged. Every
            ' other error is logged, and the flag is then cleared below.
            If InStr(ex.Message, "Index was outside the bounds of the array") > 0 Then
                'Do nothing


            Else
                Logger("Console Comession ", Now, ex.ToString)
            End If

        End Try
        DoingComme = False
    End Sub
    ''' <summary>
    ''' Returns the commission the server has reserved for an order. A missing reply, a non-numeric
    ''' reply (which Val reads as 0) or an exception all return 0, so callers cannot tell these
    ''' apart from a real zero.
    ''' </summary>
    Private Function GetOrderReservedCommission(OrderId As String) As Double
        Try
            Dim url As String
            url = ServerPath.ToString & "/API/GetOrderReservedCommission.php?orderId=" & OrderId
            Dim respond As Object
            respond = GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)
            If Not respond Is Nothing Then
                Return Val(respond)
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0


        End Try
    End Function
    ''' <summary>
    ''' Shows the total order value in lblcost. Calls from other threads invoke this method again on
    ''' the UI thread. The closed and disposed checks are repeated after that, because the form may
    ''' close while the call waits. The format shows up to six decimals: "12345.5" becomes
    ''' "12,345.5".
    ''' </summary>
    Private Sub SetTotalOrderValue(TotalOrderValue As String)
        If IsClosed Then Exit Sub
        Try
            If Me.lblcost Is Nothing Then Exit Sub
            If Me.lblcost.IsDisposed Then Exit Sub

            If Me.lblcost.InvokeRequired Then
                Me.lblcost.Invoke(New Action(Of String)(AddressOf SetTotalOrderValue), New Object() {TotalOrderValue})
                Exit Sub
            End If
            If IsClosed Then Exit Sub
            If Me.lblcost Is Nothing Then Exit Sub
            If Me.lblcost.IsDisposed Then Exit Sub

            Try
                lblcost.Text = Format(Val(TotalOrderValue.Replace(",", "")), "#,#0.######")
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Writes the server's quantity into txtqty in the configured quantity-decimal format. It uses
    ''' the same re-invoke and recheck pattern as SetTotalOrderValue. Errors are swallowed, so the
    ''' field simply stays as it was.
    ''' </summary>
    Private Sub SetQuantityValue(quantity As String)
        If IsClosed Then Exit Sub
        Try
            If Me.txtqty Is Nothing Then Exit Sub
            If Me.txtqty.IsDisposed Then Exit Sub

            If Me.txtqty.InvokeRequired Then
                Me.txtqty.Invoke(New Action(Of String)(AddressOf SetQuantityValue), New Object() {quantity})
                Exit Sub
            End If
            If IsClosed Then Exit Sub
            If Me.txtqty Is Nothing Then Exit Sub
            If Me.txtqty.IsDisposed Then Exit Sub
            Try

                txtqty.Text = Format(Val(quantity.Replace(",", "")), QtyDecimalsFormatString)
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the commission in lblCom, invoking itself on the UI thread when needed. FormatNumber's
    ''' default digits and grouping follow the machine's regional settings.
    ''' </summary>
    Private Sub SetCommValue(Comm As String)
        If IsClosed Then Exit Sub
        Try
            If Me.lblCom Is Nothing Then Exit Sub
            If Me.lblCom.IsDisposed Then Exit Sub

            If Me.lblCom.InvokeRequired Then
                Me.lblCom.Invoke(New Action(Of String)(AddressOf SetCommValue), New Object() {Comm})
                Exit Sub
            End If
            If IsClosed Then Exit Sub
            If Me.lblCom Is Nothing Then Exit Sub
            If Me.lblCom.IsDisposed Then Exit Sub
            Try
                lblCom.Text = FormatNumber(Val(Comm.Replace(",", "")))
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub


#End Region
#Region "Private CODE 1"
    ''' <summary>
    ''' TopMost is turned off so the search dialog can appear in front, and turned back on
    ''' afterwards whatever the dialog result. On OK, lastselectedUserID is put in txtUName and the
    ''' leave handler runs as if the user had typed it.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If IsClosed Then Exit Sub
        TopMost = False
        Dim frm As New frmSearch()
        frm.Caller = "frmConsol4"
        frm.StartPosition = FormStartPosition.CenterScreen
        If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtNINID.Text = ""
            Me.txtUName.Text = lastselectedUserID
            txtUName_Leave(Nothing, Nothing)
        End If
        TopMost = True
    End Sub

    ''' <summary>
    ''' If the typed text matches no list item (ignoring case), the first user is selected.
    ''' FillCustodian always runs afterwards.
    ''' </summary>
    Private Sub cboUsers_Leave(sender As Object, e As EventArgs) Handles cboUsers.Leave

        If IsClosed Then Exit Sub

        isme = True
        Dim found As Boolean
        found = False
        Dim i As Integer
        For i = 0 To Me.cboUsers.Items.Count - 1
            If Trim(cboUsers.Text) = cboUsers.Items(i).ToString Then
                found = True
                Exit For

            End If
        Next
        If Not found Then
            cboUsers.SelectedIndex = 0
        End If


        FillCustodian()
    End Sub
    ''' <summary>
    ''' Finds the chosen user name in DtUserGroup, doubling apostrophes so the filter expression
    ''' parses. It takes column 0 of the first match, with line feeds removed, as the user id, then
    ''' runs txtUName_Leave through Invoke. showinDiffrentThread attaches this handler only for
    ''' client users.
    ''' </summary>
    Public Sub cboUsers_ValueChanged(sender As Object, e As EventArgs)
        If IsClosed Then Exit Sub

        isme = True
        cboUsers.CloseUp()
        Dim dr() As DataRow
        dr = ObjDsAll.DtUserGroup.Select("Username = '" + cboUsers.Text.Replace("'", "''") + "'")
        If dr.Length > 0 Then
            Me.txtUName.Text = Trim(dr(0)(0).ToString.Replace(Chr(10), ""))
            Dim s As String
            s = Me.txtUName.Text
            Me.txtUName.Invoke(New txtleave(AddressOf txtUName_Leave), Me.txtUName, e)
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Lets through only digit keys and backspace (code 8) in the min and max boxes.
    ''' </summary>
    Private Sub txtmax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmax.KeyPress, txtmin.KeyPress
        If IsClosed Then Exit Sub
        If Not IsNumeric(e.KeyChar) Then
            If Not Asc(e.KeyChar) = 8 Then
                e.Handled = True
            End If
        End If
    End Sub

#End Region
#Region "Private CODE Copied  "
    ''' <summary>
    ''' Once the socket reports authentication, asks for the watchlist stream of the selected
    ''' symbol, with dashes turned into dots. If no row is selected, the exception is swallowed and
    ''' nothing is sent.
    ''' </summary>
    Private Sub sock_Authnticated(sender As SocketTCP, state As Boolean) Handles sock.Authnticated
        If IsClosed Then Exit Sub
        Try

            SendData("<WatchListStreamRequest LangID=""1"" Symbol=""" & Trim(cbSymbols.Selected_Row.Cells(1).Value.Replace("-", ".")) & """ " & "/>")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Every underscore in the message, attribute values included, becomes a dot, and a carriage
    ''' return ends the message. Send failures are swallowed.
    ''' </summary>
    Public Sub SendData(ByVal strMessage As String)
        If IsClosed Then Exit Sub
        Try
            sock.SendData(strMessage.Replace("_", ".") & vbCr)

        Catch ex As Exception


        End Try
    End Sub
    ''' <summary>
    ''' Sends the authentication message on connect, but only when UserName is not empty. Without
    ''' it, sock_Authnticated never sends the stream request.
    ''' </summary>
    Private Sub sock_OnConnect(ByVal sender As ZallaRex.SocketTCP) Handles sock.OnConnect
        If IsClosed Then Exit Sub
        If UserName <> "" Then
            SendData("<Authentication UserName=""" & UserName & """ Password=""" & PublicDiff.pass & """ UserType=""" + UserType + """ " & "/>")
        End If
    End Sub
    Private Sub ClearCustomPartFilter()
        If IsClosed Then Exit Sub


        HideFilterIcon()
    End Sub
    Private Sub HideFilterIcon()
        If IsClosed Then Exit Sub

    End Sub
    Private Sub DoPartDropDownFilter(id As String)
        If IsClosed Then Exit Sub

    End Sub
#End Region
#Region "Private Code"
    ''' <summary>
    ''' Enables the symbol picker on the UI thread, invoking itself if called from another thread.
    ''' Errors are logged.
    ''' </summary>
    Sub doattachsymbolsTocontrol()
        If IsClosed Then Exit Sub
        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New GeneralDelegate(AddressOf doattachsymbolsTocontrol))
        Else
            Try


                cbSymbols.Enabled = True
            Catch ex As Exception
                Logger("TradeStation : attache  symbols  ", Now, ex.ToString)
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Sets up the form once on the UI thread. It binds data, limits the date picker, fills the
    ''' order sources, restores the symbol and customer, handles a console opened by another console
    ''' or from positions, and then clears isLoading. The Finally block clears isLoading even if
    ''' setup fails, attaches the client ValueChanged handler, reports the new console, and enters
    ''' modify mode when an order id is present.
    ''' </summary>
    Sub showinDiffrentThread()
        If IsClosed Then Exit Sub
        If Me.InvokeRequired Then
            Me.Invoke(New GeneralDelegate(AddressOf showinDiffrentThread))
        Else
            Try
                If IsClosed Then Exit Sub
                ' The cbSymbols lock is held for the whole setup.
                SyncLock cbSymbols
                    'Set Single view
                    Try
                        UczPositions1.ReflictTemplateView()
                    Catch ex As Exception
                    End Try
                    Try
                        ' DoEvents lets pending messages, and so other handlers, run in the middle
                        ' of setup. Until isLoading is cleared below, DoComm returns without
                        ' calling the server.
                        Application.DoEvents()
                        If Not isModifying Then
                            Me.DsObjectsBindingSource.DataSource = ObjDsAll
                            CkBasketOrder.Visible = True
                        Else
                            CkBasketOrder.Visible = False
                        End If
                        Dim ds As DsObjects
                        ds = New DsObjects

                        Dim dateAndTime As Date
                        dateAndTime = Now
                        If Not isModifying Then
                            Try
                                ' The picker is limited to dates from today to 31 December of next
                                ' year. Its value starts one hour before now.
                                cboDays.Visible = False
                                cboDays.Value = Now.AddMinutes(-60)
                                cboDays.MinDate = Now.Date
                                cboDays.MaxDate = New DateTime(Now.AddYears(1).Year, 12, 31)
                            Catch ex As Exception
                            End Try
                        End If

                        ' Order sources come from column 1 of Dtordersource. An empty table makes
                        ' SelectedIndex = 0 throw, which the surrounding Try catches, skipping
                        ' nothing after it in that block.
                        For Each row As DataRow In ObjDsAll.Dtordersource.Rows
                            cboOrders.Items.Add(row(1))
                        Next
                        cboOrders.SelectedIndex = 0
                    Catch ex As Exception

                    End Try
                    ' A preselected symbol is added to the window title after "~". It is set
                    ' between disablechange and enablechange.
                    If CurrentSelectedSymbol <> "" Then
                        Me.Text = Me.Text & "~" & CurrentSelectedSymbol
                        cbSymbols.disablechange()
                        Me.cbSymbols.UltraTextEditor1.Text = CurrentSelectedSymbol
                        cbSymbols.enablechange()

                    End If
                    Application.DoEvents()

                    'Select Last Selected Customer
                    If UserType = "broker" Then
                        ' For brokers with SelectLastCustomerinConsole on and a positive
                        ' mappedUserId, the mapped customer is restored, but not in modify mode.
                        If SelectLastCustomerinConsole Then
                            If Val(mappedUserId) > 0 Then
                                If Not isModifying Then

                                    Me.txtUName.Text = mappedOrignalId
                                    txtUName_Leave(Nothing, Nothing)
                                    cbSymbols.Focus()

                                End If
                            End If

                        End If
                    End If
                    If UserType = "client" Then
                        If Not MyConsoleInfoTag.IsCalled Then
                            cbSymbols.Focus()
                        End If
                    End If
                    Try
                        ' For a console called from elsewhere, CalledSymid sets SelectedTID, fills
                        ' the symbol text and searches the picker by id. If TIDVSSymbol returns
                        ' Nothing, myselectedS goes into the title. Both branches run
                        ' cbSymbols_Leave, while other consoles only set gf.
                        If MyConsoleInfoTag.IsCalled Then
                            Dim TID As Integer = CalledSymid
                            SelectedTID = TID
                            Dim SymName As String = TIDVSSymbol(CalledSymid)
                            cbSymbols.disablechange()
                            Me.cbSymbols.UltraTextEditor1.Text = SymName
                            cbSymbols.DoFilter()
                            cbSymbols.enablechange()
                            cbSymbols.StopTimer()
                            cbSymbols.ClosePopup()
                            cbSymbols.SearchForID(TID)
                            Application.DoEvents()
                            If IsNothing(SymName) Then
                                SymName = myselectedS
                                Me.Text = Me.Text & "~" & SymName
                                Try
                                    cbSymbols_Leave(Nothing, Nothing)
                                Catch ex As Exception
                                End Try
                            Else
                                Try
                                    cbSymbols_Leave(Nothing, Nothing)
                                Catch ex As Exception
                                End Try

                            End If

                        Else
                            gf = True
                        End If


                        ' Focus goes to the user box when it is empty. Otherwise it goes to the
                        ' symbol box if that is still empty.
                        If Trim((Me.txtUName.Text)) = "" Then
                            Me.txtUName.Focus()

                        Else
                            If cbSymbols.UltraTextEditor1.Text.Length < 1 Then
                                cbSymbols.UltraTextEditor1.Focus()
                                cbSymbols.UltraTextEditor1.SelectAll()
                            End If
                        End If
                    Catch ex As Exception
                        Logger("Show TradeStation 2  ", Now, ex.ToString)
                    End Try


                    Try
                        Dim i As Integer
                        ' Clicking any Holding cell selects the whole row. Column 4 of UltraGrid2
                        ' is right-aligned.
                        For i = 0 To Me.Holding.DisplayLayout.Bands(0).Columns.Count - 1

                            Me.Holding.DisplayLayout.Bands(0).Columns(i).CellClickAction = CellClickAction.RowSelect

                        Next
                        Me.UltraGrid2.DisplayLayout.Bands(0).Columns(4).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

                    Catch ex As Exception
                    End Try


                    ' IgroupConsol2 is filtered by the current user id, or cleared when there is
                    ' none. Modify mode leaves it alone.
                    If Val(Me.txtUName.Text) = 0 Then

                        Me.txtUName.Focus()
                        If Not isModifying And Not IgroupConsol2 Is Nothing Then IgroupConsol2.DoFiltier("")

                    Else
                        If Not isModifying And Not IgroupConsol2 Is Nothing Then IgroupConsol2.DoFiltier(Me.txtUName.Text)
                        cbSymbols.UltraTextEditor1.SelectAll()
                    End If

                    ' A console opened from positions runs callFromPos, then fills the closing
                    ' quantity and customer that were stored earlier.
                    If CalledFromPos = True Then

                        callFromPos()
                        CalledFromClosingPostionTab(qtyFromPos, CustFromPos)
                    End If
                    isLoading = False

                End SyncLock

                Try
                    If chkTPSL.Checked Then
                        lblTPSLDetails.Visible = True
                    Else
                        lblTPSLDetails.Visible = False

                    End If
                Catch ex As Exception
                End Try

            Catch ex As Exception

            Finally
                isLoading = False
                If UserType = "client" Then
                    AddHandler cboUsers.ValueChanged, AddressOf cboUsers_ValueChanged

                End If

                CallNewConsoleOpened(1, Me.txtUName.Text, Me.cbSymbols.UltraTextEditor1.Text)
                ' isMKTOrder turns on market-value pricing, which changes how DoComm picks its
                ' price.
                If isMKTOrder Then chkMarketValue.Checked = True
                If isModifying And ModifiedOrderID IsNot Nothing Then
                    GoToOrdersTab_ModifyMode(ModifiedOrderID)

                End If
            End Try

        End If

    End Sub

#End Region

End Class

End Namespace
