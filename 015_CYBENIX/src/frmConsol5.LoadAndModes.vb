' Sets up the order-entry console and switches it between buy and sell. The Load handler sets data
' bindings, tab order, symbol-box event hooks and the panel settings. CleanMe resets the grids and
' entry fields when another window reports a different user. setBuyMode and setSellMode change the
' colours, caption and BuySell flag, then refill custodians and move focus. Symbol entry runs
' through cbSymbols_GotFocus, cbSymbols_KeyUp and cbSymbols_Leave. Leaving the symbol box restores
' the saved settings of an order being modified, starts the watchlist worker, asks for available
' shares and refills custodians only when the symbol text changed.
Option Compare Text
Imports System.Drawing.Color
Imports System.Threading
Imports CYBENIX.TidCash
Imports CYBENIX.clsNewOrder
Imports System.Threading.Timer
Imports Infragistics
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinDataSource
Imports Charting
Imports Infragistics.Win.Misc

Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

    ' Symbol text for which custodians were last loaded from the symbol box.
    Private lastSymbolLoadedForCustodians As String = ""

    ''' <summary>
    ''' Starts BackgroundWorker1 only when it is idle. Calls made while a run is in progress are
    ''' dropped, which avoids the exception RunWorkerAsync throws on a busy worker.
    ''' </summary>
    Public Sub UpdateData()
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Each setup step sits in its own Try with an empty Catch, so a failure in one step, such as
    ''' the SuperMDP1 mode call, does not stop the steps after it.
    ''' </summary>
    Private Sub frmConsol2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            SuperMDP1.BSmode()
        Catch ex As Exception
        End Try
        Try
            Me.DsNinsBindingSource.DataSource = Me.DsNINs
        Catch ex As Exception

        End Try

        Try
            ' Client users get no basket option. Their tab order starts at the symbol box, then
            ' goes to quantity, price and the market-value check box, and the user combo is
            ' skipped.
            If Master.UserType = "client" Then
                Me.CkBasketOrder.Visible = False
                Me.cboUsers.TabStop = False
                Me.cbSymbols.TabIndex = 0
                Me.txtqty.TabIndex = 1
                Me.txtPrice.TabIndex = 2
                Me.chkMarketValue.TabIndex = 3
            End If

            ' The embedded position, cash and group panels and the price label are taken out of
            ' the tab cycle for every user type.
            UczPositions1.TabStop = False
            Me.UczCashCntrl1.TabStop = False
            Me.IgroupConsole5.TabStop = False
            lblPrice.TabStop = False
        Catch ex As Exception

        End Try

        ' LoadPS2 runs outside any Try. If the form was closed while it ran, the event hooks,
        ' limit labels and panel settings below are skipped.
        UczPositions1.LoadPS2()
        If isclosed Then Exit Sub
        Try

            ' The inner text editor's Leave and GotFocus events are routed to the same handlers
            ' that serve the symbol control's own Leave2 and GotFocued events.
            AddHandler cbSymbols.UltraTextEditor1.Leave, AddressOf cbSymbols_Leave
            AddHandler cbSymbols.UltraTextEditor1.GotFocus, AddressOf cbSymbols_GotFocus
        Catch ex As Exception

        End Try
        Try
            ' The limit labels start at zero, and the Integer is converted to the text "0".
            lblLimitDown.Text = 0
            lblLimitUP.Text = 0
        Catch ex As Exception

        End Try
        ' Language 0 centres the message label. Any other language instead sets a localized
        ' caption on the name label, and only for brokers.
        If Master.Lang = 0 Then
            lblmsg.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            lblmsg.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        Else
            If Master.UserType = "broker" Then
                lblName.Text = "رقم العميل"
            End If
        End If
        ' The position and cash panels load their console settings in separate Try blocks, so a
        ' failure in one does not block the other.
        Try
            UczPositions1.loadSettingForConsole()
        Catch ex As Exception

        End Try
        Try
            UczCashCntrl1.loadSettingForConsole("1")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' When muid equals this form's own handle the call is ignored. Otherwise the form resets only
    ''' if the trimmed id differs from the trimmed user text.
    ''' </summary>
    Public Sub CleanMe(id As String, muid As IntPtr)

        If isclosed Then Exit Sub

        If muid = Me.Handle Then Exit Sub
        Try
            If Trim(id) <> Trim(txtUName.Text) Then
                txtUName.Text = id
                Dim tmpid As String = (txtUName.Text)
                ' selectedUser holds the last user whose data was shown. When it changes, both
                ' grids are rebound to new empty tables under locks on the grid objects, which
                ' clears the previous user's rows.
                If tmpid <> selectedUser Then
                    selectedUser = tmpid
                    Dim DtAvailableForTrade As New DsObjects.DtAvailableForTradeDataTable
                    Dim DtNewPortf = New DsObjects.DtNewPortfDataTable
                    SyncLock UltraGrid2
                        UltraGrid2.DataSource = DtAvailableForTrade
                        UltraGrid2.DataBind()
                    End SyncLock
                    SyncLock Holding
                        Holding.DataSource = DtNewPortf
                        Holding.DataBind()
                    End SyncLock
                    ' While an order is being modified, the price and limits are kept. Otherwise
                    ' price, value, commission, message colours and max/min go back to defaults.
                    ' If the market-value box was checked, unchecking it runs
                    ' chkMarketValue_CheckedChanged, which re-enables the price box and starts
                    ' DoComm.
                    If isModifying = False Then
                        txtPrice.Text = "0.00"

                        txtValue.Text = "0"
                        lblCom.Text = "0.00"
                        lblmsg.Text = ""
                        lblmsg.ForeColor = Drawing.Color.Black
                        lblmsg.BackColor = Drawing.Color.LightGray
                        lblOrderStatus.BackColor = lblmsg.BackColor
                        lnkPrintOrderDetails.Visible = False
                        lblCom.Text = "0.00"

                        chkMarketValue.Checked = False
                        Me.txtmax.Text = ""
                        Me.txtmin.Text = ""
                    End If
                End If
                ' Client users get doallchecks on every changed id text, even when the id equals
                ' selectedUser and the grids were not reset.
                If Master.UserType = "client" Then
                    Master.objMasterAPIConnection.doallchecks(tmpid, True)
                End If

                ' Unless the form was opened with Tag "Called", the custodian list is emptied and
                ' disabled.
                If Not Me.Tag = "Called" Then
                    SyncLock CboCustodian
                        CboCustodian.DataSource = Nothing
                        CboCustodian.Text = ""
                        CboCustodian.Enabled = False
                    End SyncLock
                End If
            End If
            ' AcceptButton is reset to cmdSubmit whenever the call gets past the closed and
            ' same-handle checks, even if the id did not change.
            Me.AcceptButton = cmdSubmit

        Catch ex As Exception
        End Try


    End Sub
    Sub TheSortIndicatorRemover_Doit(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementAdjustedEventArgs) Handles TheSortIndicatorRemover.Doit
        If isclosed Then Exit Sub

        Dim gridele As MyUIElement = CType(sender, MyUIElement)
        Dim col As Infragistics.Win.UltraDataGridView.UltraGridComboColumn = gridele.Tag
    End Sub
    Public Sub ChangLang(ByVal langId As Integer)

        If isclosed Then Exit Sub
    End Sub
    ''' <summary>
    ''' BuySell "1" marks buy, and setSellMode uses "-1". The caption keeps only the part after the
    ''' first '~' and replaces the part before it, so "Sell~X" becomes "Buy~X". A caption without
    ''' '~' is left unchanged.
    ''' </summary>
    Public Sub setBuyMode()
        If isclosed Then Exit Sub
        Try

            Me.BackColor = Color.FromArgb(194, 217, 247)

            Me.pnlPrice.Appearance.BackColor = Me.BackColor
            Me.lblpricesymbol.Appearance.BackColor = Me.BackColor
            BuySell = "1"


            ' The available-share labels are hidden here and shown only in sell mode.
            lblAvialableShares.Visible = False
            lblAviShares.Visible = False
            Switch.Image = My.Resources.Buy_Switch2Ex
            Dim t() As String = Me.Text.Split("~")
            If t.Length > 1 Then
                If Master.Lang = 0 Then
                    Me.Text = "Buy~" & t(1)
                Else
                    Me.Text = "شراء~" & t(1)
                End If
            End If
            Try
            Catch ex As Exception

            End Try

            ' Switching side clears and disables the custodian combo. FillCustodian refills it
            ' only when the symbol box has text.
            CboCustodian.Text = ""
            CboCustodian.Enabled = False
            If cbSymbols.UltraTextEditor1.Text.Trim <> "" Then

                FillCustodian()
            End If
            ' An empty user field takes focus first. On a Called form, focus goes to quantity when
            ' the user text gives a non-zero Val, and the method returns there. Val of "abc" is 0,
            ' so that text sends focus back to the user field. In every other case focus goes to
            ' the symbol box.
            If Trim(txtUName.Text) = "" Then
                txtUName.Focus()

            Else
                If Me.Tag = "Called" Then
                    If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
                        txtUName.Focus()

                    Else
                        txtqty.Focus()
                    End If
                    Exit Sub
                End If

                cbSymbols.Focus()

            End If
        Catch ex As Exception
            Master.Logger("TradeStation:set Buy Mode  Function   ", Now, ex.ToString)
        End Try


    End Sub
    ''' <summary>
    ''' Mirrors setBuyMode with BuySell "-1", a sell background and image, and the available-shares
    ''' labels shown with their text cleared.
    ''' </summary>
    Public Sub setSellMode()
        If isclosed Then Exit Sub
        Try

            Me.BackColor = Color.FromArgb(255, 192, 192)


            Me.pnlPrice.Appearance.BackColor = Me.BackColor
            Me.lblpricesymbol.Appearance.BackColor = Me.BackColor
            BuySell = "-1"


            lblAvialableShares.Visible = True
            lblAvialableShares.Text = ""
            lblAviShares.Visible = True
            Switch.Image = My.Resources.Sell_Switch2Ex
            Dim t() As String = Me.Text.Split("~")
            If t.Length > 1 Then
                If Master.Lang = 0 Then
                    Me.Text = "Sell~" & t(1)
                Else
                    Me.Text = "بيع~" & t(1)
                End If
            End If

            Try
                If BuySell = "1" Then
                Else
                End If
            Catch ex As Exception

            End Try


            CboCustodian.Text = ""
            CboCustodian.Enabled = False
            If cbSymbols.UltraTextEditor1.Text.Trim <> "" Then

                FillCustodian()
            End If

            If Trim(txtUName.Text) = "" Then
                txtUName.Focus()
            Else
                ' On a Called form with a user, focus goes to price when the quantity is already
                ' above zero, and to quantity otherwise.
                If Me.Tag = "Called" Then
                    If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
                        txtUName.Focus()
                    Else
                        If Val(txtqty.Text) > 0 Then
                            txtPrice.Focus()


                        Else
                            txtqty.Focus()
                        End If
                    End If
                    Exit Sub
                End If

                cbSymbols.Focus()

            End If
        Catch ex As Exception
            Master.Logger("TradeStation: TxtName Search Function   ", Now, ex.ToString)

        End Try


    End Sub
    ''' <summary>
    ''' RdQty and RDsh work as a pair. Choosing quantity unticks the value option and leaves only
    ''' txtqty editable.
    ''' </summary>
    Private Sub RdQty_CheckedChanged(sender As Object, e As EventArgs) Handles RdQty.CheckedChanged
        If isclosed Then Exit Sub
        If RdQty.Checked Then
            RDsh.Checked = False
            txtqty.Enabled = True
            txtValue.Enabled = False
            txtqty.Focus()
            txtqty.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Market-value mode zeroes and locks the price and hides the max field. Turning it off
    ''' re-enables the price and resets the instruction combo to its first item when its text
    ''' contains "Stop Up" or "Market To Limit", compared case-insensitively.
    ''' </summary>
    Sub chkMarketValue_CheckedChanged(sender As Object, e As EventArgs) Handles chkMarketValue.CheckedChanged
        If isclosed Then Exit Sub
        Try
            If chkMarketValue.Checked Then
                txtPrice.Enabled = False
                txtPrice.Text = "0.00"
                Me.txtmax.Visible = False
                Me.lblmax.Visible = False
            Else
                txtPrice.Enabled = True
                txtPrice.Focus()
                txtPrice.SelectAll()
                Me.txtmax.Visible = True
                Me.lblmax.Visible = True
                If InStr(cboInst.Text, "Stop Up", CompareMethod.Text) > 0 Then

                    cboInst.SelectedItem = cboInst.Items(0)
                End If
                If InStr(cboInst.Text, "Market To Limit", CompareMethod.Text) > 0 Then

                    cboInst.SelectedItem = cboInst.Items(0)
                End If
            End If
        Catch ex As Exception

        Finally
            ' The Finally block recalculates the value and starts DoComm on a new thread after
            ' clearing DoingComme. This also happens when the branch above threw.
            CalculateValue()
            DoingComme = False
            Dim DoThread As New Thread(AddressOf DoComm)
            DoThread.Start()
        End Try
    End Sub
    ''' <summary>
    ''' The value option is the reverse of RdQty: only txtValue can be edited.
    ''' </summary>
    Private Sub RDsh_CheckedChanged(sender As Object, e As EventArgs) Handles RDsh.CheckedChanged
        If isclosed Then Exit Sub
        If RDsh.Checked Then
            RdQty.Checked = False
            txtqty.Enabled = False
            txtValue.Enabled = True
            txtValue.Focus()
            txtValue.SelectAll()
        End If
    End Sub
    Public Sub FormatCash()
        If isclosed Then Exit Sub
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If isclosed Then Exit Sub

    End Sub
    ''' <summary>
    ''' The symbol control's closeme event closes the whole form.
    ''' </summary>
    Private Sub cbSymbols_closeme() Handles cbSymbols.closeme
        Me.Close()
    End Sub

    ''' <summary>
    ''' While the symbol box has focus, the Accept and Cancel buttons are detached, so Enter and
    ''' Escape go to the control instead of the form buttons. cbSymbols_Leave reattaches them. Focus
    ''' jumps to the user field when no user has been entered.
    ''' </summary>
    Private Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocued
        If isclosed Then Exit Sub
        Me.AcceptButton = Nothing
        Me.CancelButton = Nothing
        cbSymbols.UltraTextEditor1.SelectAll()
        If Trim(txtUName.Text) = "" Then txtUName.Focus() : Exit Sub
        cbSymbols.UltraTextEditor1.SelectAll()


    End Sub

    Public Sub LoadItems(gr)
        If isclosed Then Exit Sub

        ' When called off the UI thread, it collects the DtSymbols rows whose second column equals
        ' the symbol text. It then calls itself again on the UI thread, passing that list as gr.
        If Me.InvokeRequired Then
            Dim sq As Object = (From q As DataRow In Master.DtSymbols.Rows Where q(1).ToString = cbSymbols.UltraTextEditor1.Text).ToList
            Dim loader As New LoadDelegate(AddressOf LoadItems)
            Me.Invoke(loader, New Object() {sq})

        Else
            Dim symbolFilter As New SymbolMatcher
            Dim txt As String = cbSymbols.UltraTextEditor1.Text
            Try
                Dim tmp() As String = txt.Split()
                txt = symbolFilter.SearchText
            Catch ex As Exception
            End Try
            Dim sq As Object = (From dr In Master.DtSymbols Where symbolFilter.IsMatch(dr) Select New With {.Id = dr.Field(Of String)("Tid"), .Symbol = dr.Field(Of String)("symbol"), .Market = dr.Field(Of String)("Market")}).Take(100)
            Dim extender As New Extenders

            Dim db As New Tools.ToDb

        End If
    End Sub
    ''' <summary>
    ''' The test flag splits Enter or Tab into two steps. The first press only sets test and
    ''' returns. The second press selects the first grid row if no row is selected, then moves to
    ''' quantity. Any other key clears test and restarts the cycle.
    ''' </summary>
    Private Sub cbSymbols_KeyUp(sender As Object, e As KeyEventArgs)
        If isclosed Then Exit Sub
        Try
            If (e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab) Then
                If test = False Then
                    test = True
                    e.SuppressKeyPress = False
                    Exit Sub
                End If

                If Information.IsNothing(cbSymbols.Selected_Row) Then

                    cbSymbols.UltraGrid1.Rows(0).Selected = True
                End If
                txtqty.Focus()


            Else
                test = False
                ' Up and Down leave the text as it is. Other keys force the symbol text to upper
                ' case.
                If e.KeyData = Keys.Up Or e.KeyData = Keys.Down Then Exit Sub
                cbSymbols.UltraTextEditor1.Text = cbSymbols.UltraTextEditor1.Text.ToUpper
                Application.DoEvents()

            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' The Accept and Cancel buttons are restored before the isclosed check, so this happens even
    ''' on a closing form. The available-shares label is cleared, and then a symbol shorter than two
    ''' characters ends the handler.
    ''' </summary>
    Public Sub cbSymbols_Leave(sender As Object, e As EventArgs) Handles cbSymbols.Leave2
        Me.AcceptButton = cmdSubmit
        Me.CancelButton = Button1
        If isclosed Then Exit Sub
        lblAvialableShares.Text = ""

        If cbSymbols.UltraTextEditor1.Text.Length < 2 Then Exit Sub
        ' A symbol other than myselectedS clears calledFromPos.
        If Not myselectedS = cbSymbols.UltraTextEditor1.Text Then calledFromPos = False
        ' When modifying, OrderSettings supplies the saved values. Index 2 is an expiry id, 3 an
        ' instruction id, and 4 a day count added to today for cboDays (3 gives today plus three
        ' days, as a short date). Indexes 5 and 6 are max and min.
        If isModifying = True Then

            Dim k As Integer = 0
            Dim added As Boolean = False
            Try

                ' The Integer Length is used as a Boolean, so an empty OrderSettings skips the
                ' whole restore.
                If OrderSettings.Length Then

                    Try
                        Dim t As Integer

                        ' The validity choices are rebuilt from DtExp rows whose first column
                        ' matches marketid numerically. The saved expiry is then found by
                        ' ExpiryId, and the text falls back to "None" when it is not found.
                        cbValidity.Items.Clear()
                        Dim tmarketid As String = marketid

                        For t = 0 To Master.ObjDsAll.DtExp.Rows.Count - 1 Step 1
                            If Val(Master.ObjDsAll.DtExp.Rows(t)(0)) = Val(tmarketid) Then

                                cbValidity.Items.Add(Master.ObjDsAll.DtExp.Rows(t)(2))

                            End If
                        Next
                        Dim tmpexpArrayRow() As DataRow = Master.ObjDsAll.DtExp.Select("ExpiryId='" & OrderSettings(2) & "'")
                        If tmpexpArrayRow.Length > 0 Then
                            cbValidity.Text = CType(tmpexpArrayRow(0), DsObjects.DtExpRow).ExpiryDesc
                            Me.cboDays.Text = FormatDateTime(Now.AddDays(Val(OrderSettings(4))), DateFormat.ShortDate)

                        Else
                            cbValidity.Text = "None"

                        End If


                    Catch ex As Exception
                        Master.Logger("TradeStation: cbSymbols Leave Function   ", Now, ex.Message + "|" + ex.StackTrace)
                    End Try
                    Try

                        Try

                            ' An instruction for this market is added only when no existing item
                            ' has the same DataValue, so leaving the box again does not duplicate
                            ' entries.
                            For Each item As DataRow In Master.ObjDsAll.DtMarketInstruction.Rows
                                If Val(item.Item(0)) = Val(marketid) Then

                                    Dim dd As Boolean = True
                                    For t = 0 To cboInst.Items.Count - 1 Step 1
                                        If item(2) = cboInst.Items(t).DataValue Then

                                            dd = False
                                            Exit For
                                        End If

                                    Next
                                    If dd Then
                                        cboInst.Items.Add(item(2))
                                    End If

                                End If
                            Next

                        Catch ex As Exception

                        End Try

                        Try
                            ' The saved instruction is found by InstructionID, and its third
                            ' column becomes the combo text. If there is no match the text is
                            ' "None".
                            Dim tmpexpArrayRow() As DataRow = Master.ObjDsAll.DtMarketInstruction.Select("InstructionID = '" & OrderSettings(3) & "'")
                            If tmpexpArrayRow.Length > 0 Then
                                cboInst.Text = tmpexpArrayRow(0)(2)

                            Else
                                cboInst.Text = "None"
                            End If

                        Catch ex As Exception

                        End Try


                    Catch ex As Exception
                        Master.Logger("TradeStation: cbSymbols Leave Function   ", Now, ex.ToString)
                    End Try


                    ' A stored 0 shows as an empty max or min box instead of "0".
                    If Not OrderSettings(5) = 0 Then
                        txtmax.Text = OrderSettings(5)
                    Else
                        txtmax.Text = ""
                    End If

                    If Not OrderSettings(6) = 0 Then
                        txtmin.Text = OrderSettings(6)
                    Else
                        txtmin.Text = ""
                    End If
                End If

            Catch ex As Exception

                ' Any exception that reaches this Catch disables the instruction, validity, max
                ' and min fields and sets Master.isNotModifyEnabled to False.
                cboInst.Enabled = False
                cbValidity.Enabled = False
                txtmax.Enabled = False
                txtmin.Enabled = False
                Master.isNotModifyEnabled = False
            End Try
        End If


        ' In both branches, a set fromTab flag is cleared and ends the handler before symb is
        ' updated, which skips shares, custodians and focus. Only the normal branch updates the
        ' price name label and starts the watchlist worker.
        If calledForSpicialTID = False Then
            If fromTab Then fromTab = False : Exit Sub
            symb = cbSymbols.UltraTextEditor1.Text
            UltraPriceName.Text = symb
            ' The watchlist worker is started only when it is idle, the same guard UpdateData
            ' uses.
            If bkFillWatchlist.IsBusy = False Then

                bkFillWatchlist.RunWorkerAsync()
            End If
        Else
            If fromTab Then fromTab = False : Exit Sub
            symb = cbSymbols.UltraTextEditor1.Text

        End If

        ' Available shares are requested on every leave that gets this far, using the selected
        ' TID, user, sub-account and current custodian value.
        GetAvilableShares(SelectedTID, txtUName.Text, cbosub.Value, CboCustodian.Value)
        ' The custodians are refilled only when the symbol differs from the one they were last
        ' loaded for.
        If lastSymbolLoadedForCustodians <> cbSymbols.UltraTextEditor1.Text Then
            lastSymbolLoadedForCustodians = cbSymbols.UltraTextEditor1.Text
            lastSymbolSelectedForCus = ""
            FillCustodian()

        End If

        ' DoEvents lets pending UI messages run before focus moves. Focus goes to the user field
        ' when it has no non-zero id, and to quantity otherwise.
        Application.DoEvents()
        If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
            txtUName.Focus()

        Else

            txtqty.Focus()


        End If
        Try
            ' The second symbol box is set to symb only when its text differs. The assignment is
            ' wrapped in disablechange and enablechange, and then NeedSpSymbol is set and doFilter
            ' runs.
            If Me.SymbolTextBox2.UltraTextEditor1.Text <> cbSymbols.UltraTextEditor1.Text Then
                Me.SymbolTextBox2.disablechange()
                Me.SymbolTextBox2.UltraTextEditor1.Text = symb
                Me.SymbolTextBox2.enablechange()
                NeedSpSymbol = True
                doFilter()
            End If
        Catch ex As Exception

        End Try


    End Sub

End Class
End Namespace
