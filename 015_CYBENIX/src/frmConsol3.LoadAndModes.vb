' Option Compare Text makes every string comparison in this file case-insensitive, so "Client"
' also matches "client". The code sets up an order-entry form when it loads, switches it between
' buy and sell modes, and resets it when another window changes the active user. Load sets the tab
' order, grid captions and the ActiveUserChanged handler. CleanMe rebinds the portfolio grids to
' empty tables and clears the order fields. setBuyMode and setSellMode set BuySell to "1" or "-1",
' recolour and retitle the form, and move the focus. Nearly every member first checks isclosed and
' stops if the form is closing.
Option Compare Text

Imports System.Threading
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.UltraCombo
Imports System.ServiceModel

Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form

    'forms/Afr/frmConsol3.vb

    Private Sub frmConsol2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This call has its own Try, so a failure here does not stop the rest of Load.
        Try
            SuperMDP1.BSmode()
        Catch ex As Exception
        End Try

        Try

            ' Clients get a shorter path. The basket checkbox is hidden, the user combo is dropped
            ' from tabbing, and Tab goes from symbol to quantity, then price, then the
            ' market-value checkbox.
            If Master.UserType = "client" Then
                CkBasketOrder.Visible = False
                cboUsers.TabStop = False
                cbSymbols.TabIndex = 0
                txtqty.TabIndex = 1
                txtPrice.TabIndex = 2
                chkMarketValue.TabIndex = 3
            End If
        Catch ex As Exception
        End Try

        Try
            lblLimitDown.Text = "0"
            lblLimitUP.Text = "0"
        Catch ex As Exception
        End Try

        SetUpCboSubDataSource()

        Try
            ' useAppstyling is late-bound on Object. A control without that property throws, and
            ' the inner Catch lets the loop go on to the next control.
            For Each ctrl As Object In Panel3.Controls
                Try
                    ctrl.useAppstyling = False
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try

        ' If the form is already closing, handler wiring and captions are skipped, but the styling
        ' steps above have still run.
        If isclosed Then Exit Sub

        Try
            ' Removing the handler before adding it keeps a second Load from attaching it twice,
            ' so each ActiveUserChanged event calls the handler only once.
            RemoveHandler Master.ActiveUserChanged, AddressOf ActiveUserChanged
            AddHandler Master.ActiveUserChanged, AddressOf ActiveUserChanged
            AddHandler cbSymbols.UltraTextEditor1.GotFocus, AddressOf cbSymbols_GotFocus
        Catch ex As Exception
        End Try

        ' Lang 0 gets English captions. Columns 1, 2 and 24 are found by position and the rest by
        ' key, so reordering the band moves those three captions to other columns. Other languages
        ' only change lblName, and only for brokers.
        If Master.Lang = 0 Then
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Description"
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Symbol"
            UltraGrid1.DisplayLayout.Bands(0).Columns("offer").Header.Caption = "Ask"
            UltraGrid1.DisplayLayout.Bands(0).Columns("offervol").Header.Caption = "Ask Vol"
            UltraGrid1.DisplayLayout.Bands(0).Columns("bid").Header.Caption = "Bid"
            UltraGrid1.DisplayLayout.Bands(0).Columns("bidvol").Header.Caption = "Bid Vol"
            UltraGrid1.DisplayLayout.Bands(0).Columns("cprice").Header.Caption = "Last"
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").Header.Caption = "Limit Up"
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").Header.Caption = "Limit Down"
            UltraGrid1.DisplayLayout.Bands(0).Columns(24).Header.Caption = "Market"

            UltraGrid1.DisplayLayout.Bands(0).Columns(24).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(24).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

            lblmsg.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            lblmsg.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle

            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
            UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
        Else
            If Master.UserType = "broker" Then
                ' Arabic label text, shown only to brokers.
                lblName.Text = "رقم العميل"
            End If
        End If

    End Sub

    ''' <summary>
    ''' muid is a window handle. A call that came from this form's own handle is ignored. Work is
    ''' done only when the trimmed id differs from the user box, and the grids are reset only when
    ''' the text also differs from selectedUser.
    ''' </summary>
    Public Sub CleanMe(ByVal id As String, ByVal muid As IntPtr)
        If isclosed Then Exit Sub
        If muid = Me.Handle Then Exit Sub
        Try
            If Trim(id) <> Trim(txtUName.Text) Then
                txtUName.Text = id
                ' The id is read back from the text box, so the comparison and selectedUser use
                ' the text as the control holds it.
                Dim test As String = txtUName.Text
                If test <> selectedUser Then

                    selectedUser = test
                    Dim dt As New DsObjects.DtAvailableForTradeDataTable
                    Dim dt2 As New DsObjects.DtNewPortfDataTable
                    ' Binding new empty typed tables clears the grid. The SyncLock serializes this
                    ' with any other code that locks the same grid object.
                    SyncLock UltraGrid2
                        UltraGrid2.DataSource = dt
                        UltraGrid2.DataBind()
                    End SyncLock

                    SyncLock Holding
                        Holding.DataSource = dt2
                        Holding.DataBind()
                    End SyncLock

                    ' While an order is being modified, the entered value, commission, message and
                    ' price limits are kept.
                    If isModifying = False Then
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

                ' For clients the API checks run whenever the user box changed, even if
                ' selectedUser already matched.
                If Master.UserType = "client" Then Master.objMasterAPIConnection.doallchecks(test, True)

                ' When the form was opened with Tag "Called", the custodian combo keeps its data.
                ' Otherwise it is emptied and disabled.
                If Not Tag = "Called" Then

                    SyncLock CboCustodian
                        CboCustodian.DataSource = Nothing
                        CboCustodian.Text = ""
                        CboCustodian.Enabled = False
                    End SyncLock

                End If
            End If
            ' This is reached whether or not the id changed, so Enter submits again after the
            ' reset.
            Me.AcceptButton = cmdSubmit

        Catch ex As Exception
        End Try


    End Sub

    Public Sub TheSortIndicatorRemover_Doit(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementAdjustedEventArgs) Handles TheSortIndicatorRemover.Doit
        If isclosed Then Exit Sub
        Dim HEADERELEM As MyUIElement
        Dim HEAD As Infragistics.Win.UltraDataGridView.UltraGridComboColumn
        ' CType throws if the sender is not a MyUIElement, and nothing here catches it.
        HEADERELEM = CType(sender, MyUIElement)
        HEAD = HEADERELEM.Tag
    End Sub
    Public Sub ChangLang(ByVal langId As Integer)
        If isclosed Then Exit Sub

    End Sub

    ''' <summary>
    ''' BuySell "1" marks buy. Sell mode sets "-1", and other code can tell the side from this
    ''' field.
    ''' </summary>
    Public Sub setBuyMode()
        If isclosed Then Exit Sub
        Try

            SwitchToBuy.Checked = True
            SwitchToBuy.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            SwitchToSell.Font = New Font("Tahoma", 8.25!, FontStyle.Regular)
            SwitchToSell.Checked = False
            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))


            UltraTabControl1.SelectedTab = UltraTabPageControl1.Tab
            BuySell = "1"
            Switch.Image = My.Resources.Resources.Buy_Switch2Ex

            Dim t() As String
            ' The title is rewritten only if it already holds "~". "Sell~ABC" becomes "Buy~ABC",
            ' and in "Sell~A~B" the text after the second "~" is dropped, giving "Buy~A".
            t = Me.Text.Split("~")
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

            ' The custodian list is cleared on every side switch and refilled only when a symbol
            ' has been typed.
            CboCustodian.Text = ""
            CboCustodian.Enabled = False

            If cbSymbols.UltraTextEditor1.Text.Trim <> "" Then FillCustodian()

            ' Focus goes to the first field that still needs input. An empty user goes to the user
            ' box. In a called form, a user whose Val is 0 (such as "abc") also goes to the user
            ' box. Quantity "1,000" becomes 1000 once the commas are stripped, so a nonzero
            ' quantity sends focus to price and a zero one to quantity. A form that was not called
            ' goes to the symbol.
            If Trim(txtUName.Text) = "" Then
                txtUName.Focus()
            Else
                If Tag = "Called" Then
                    If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
                        txtUName.Focus()
                    Else
                        If Val(txtqty.Text.Replace(",", "")) = 0 Then
                            txtqty.Focus()
                        Else
                            txtPrice.Focus()
                        End If
                    End If
                Else
                    cbSymbols.Focus()
                End If

            End If
        Catch ex As Exception
            ' The message is logged with the current time, and the mode change stops wherever it
            ' failed.
            Master.Logger("Consol:set Buy Mode  Function   ", Now, ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Sell mode mirrors buy mode with BuySell "-1". The tab ViewStyle it sets is not set back by
    ''' setBuyMode.
    ''' </summary>
    Public Sub setSellMode()
        If isclosed Then Exit Sub
        Try


            SwitchToSell.Checked = True
            SwitchToSell.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            SwitchToBuy.Font = New Font("Tahoma", 8.25!, FontStyle.Regular)
            SwitchToBuy.Checked = False

            Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
            UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
            UltraTabControl1.SelectedTab = UltraTabPageControl2.Tab
            BuySell = "-1"
            Switch.Image = My.Resources.Resources.Sell_Switch2Ex

            Dim t() As String
            t = Me.Text.Split("~")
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

            If cbSymbols.UltraTextEditor1.Text.Trim <> "" Then FillCustodian()

            If Trim(txtUName.Text) = "" Then
                txtUName.Focus()
            Else
                If Tag = "Called" Then
                    If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
                        txtUName.Focus()
                    Else
                        If Val(txtqty.Text.Replace(",", "")) = 0 Then
                            txtqty.Focus()
                        Else
                            txtPrice.Focus()
                        End If
                    End If
                Else
                    cbSymbols.Focus()
                End If

            End If
        Catch ex As Exception
            ' This log label differs from the buy-mode label, though the same kind of failure is
            ' logged.
            Master.Logger("Consol: TxtName Search Function   ", Now, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Quantity entry and value entry turn each other off. This one turns on the quantity box and
    ''' selects its text for overwriting.
    ''' </summary>
    Private Sub RdQty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdQty.CheckedChanged
        If isclosed Then Exit Sub
        If RdQty.Checked Then
            txtqty.Enabled = True
            txtValue.Enabled = False
            txtqty.Focus()
            txtqty.SelectAll()
        End If
    End Sub

    Public Sub chkMarketValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMarketValue.CheckedChanged
        If isclosed Then Exit Sub
        Try
            Try
                ' A market order fixes the price at "0.00" and hides and clears the maximum. Exit
                ' Try still runs the Finally block.
                If chkMarketValue.Checked = True Then
                    txtPrice.Enabled = False
                    txtPrice.Text = "0.00"
                    txtmax.Visible = False
                    txtmax.Text = ""
                    lblmax.Visible = False

                    Exit Try
                Else
                    txtPrice.Enabled = True
                    txtPrice.Focus()
                    txtPrice.SelectAll()
                    txtmax.Visible = True
                    lblmax.Visible = True

                End If
            Catch ex As Exception
            End Try
        Finally
            ' Every toggle recalculates the value, clears DoingComme and starts a new thread
            ' running DoComm, whichever branch ran or failed.
            CalculateValue()
            DoingComme = False
            Dim t As Threading.Thread
            t = New Threading.Thread(AddressOf DoComm)
            t.Start()
        End Try

    End Sub

    ''' <summary>
    ''' Value entry, the opposite of RdQty. The value box is enabled and the quantity box disabled.
    ''' </summary>
    Private Sub RDsh_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDsh.CheckedChanged
        If isclosed Then Exit Sub
        If RDsh.Checked Then
            txtqty.Enabled = False
            txtValue.Enabled = True
            txtValue.Focus()
            txtValue.SelectAll()
        End If
    End Sub

    Public Sub FormatCash()
        If isclosed Then Exit Sub
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If isclosed Then Exit Sub
        ' With no rows, Rows(0) would fail, so the tick does nothing.
        If UltraGrid1.Rows.Count = 0 Then Exit Sub
        Try
            ' Columns 6 to 10 go back to their default back colour. Then the first row's bid cells
            ' are tinted blue and its offer cells red.
            UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.ResetBackColor()
            UltraGrid1.DisplayLayout.Bands(0).Columns(7).CellAppearance.ResetBackColor()
            UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.ResetBackColor()
            UltraGrid1.DisplayLayout.Bands(0).Columns(9).CellAppearance.ResetBackColor()
            UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.ResetBackColor()
            ' A missing "bid" or "offer" key is caught here, so it is not logged by the outer
            ' handler.
            Try
                UltraGrid1.Rows(0).Cells("bid").Appearance.BackColor = Color.FromArgb(229, 241, 251)
                UltraGrid1.Rows(0).Cells("bidvol").Appearance.BackColor = Color.FromArgb(229, 241, 251)
                UltraGrid1.Rows(0).Cells("offer").Appearance.BackColor = Color.FromArgb(250, 237, 237)
                UltraGrid1.Rows(0).Cells("offervol").Appearance.BackColor = Color.FromArgb(250, 237, 237)
            Catch ex As Exception

            End Try
        Catch ex As Exception
            Master.Logger("Consol: Timer  Function   ", Now, ex.Message)
        End Try

        Exit Sub
    End Sub


    ''' <summary>
    ''' The symbol combo can ask its host form to close.
    ''' </summary>
    Private Sub cbSymbols_closeme() Handles cbSymbols.closeme
        Me.Close()
    End Sub

    Private Sub cbSymbols_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSymbols.GotFocued
        If isclosed Then Exit Sub
        ' Clearing the accept and cancel buttons lets Enter and Escape reach the symbol combo
        ' instead of submitting or closing the form.
        Me.AcceptButton = Nothing
        Me.CancelButton = Nothing


        RemoveError()
        cbSymbols.UltraTextEditor1.SelectAll()
        ' A symbol cannot be picked before a user, so an empty user box takes the focus back.
        If Trim(txtUName.Text) = "" Then
            txtUName.Focus()
        Else
            cbSymbols.UltraTextEditor1.SelectAll()
        End If
    End Sub
    Public Sub ClearWL() Handles cbSymbols.ClearWL
        Try
            ' Clears the watchlist table's rows, and any error is ignored.
            Me.DsWatchlist.DtWatchlistDs.Rows.Clear()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub cbSymbols_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If isclosed Then Exit Sub

        Try
            ' test makes Enter or Tab act in two steps. After any other key sets test to False,
            ' the first Enter only arms it. The next Enter selects row 0 if no row is selected and
            ' moves to the quantity box.
            If (e.KeyData = Keys.Enter) Or (e.KeyData = Keys.Tab) Then
                If test = False Then
                    test = True
                    e.SuppressKeyPress = False
                    Exit Sub
                End If

                If IsNothing(cbSymbols.Selected_Row) = True Then

                    cbSymbols.UltraGrid1.Rows(0).Selected = True
                End If
                txtqty.Focus()
                Exit Sub
            Else
                test = False
            End If

            ' The arrow keys move through the list, so the text is left untouched and not
            ' uppercased.
            If (e.KeyData = Keys.Up) Or (e.KeyData = Keys.Down) Then
                Exit Sub
            End If


            ' Other keys force the symbol text to uppercase. DoEvents lets the editor repaint
            ' before the handler returns.
            cbSymbols.UltraTextEditor1.Text() = cbSymbols.UltraTextEditor1.Text().ToUpper
            Application.DoEvents()

        Catch ex As Exception
        End Try

    End Sub

    Public Sub PutErrorInSymbol() Handles cbSymbols.SetError

        ' The icon sits left of the symbol combo. It stays until RemoveError runs, which happens
        ' when the combo gets focus.
        Me.ErrorProvider2.SetIconAlignment(Me.cbSymbols, ErrorIconAlignment.MiddleLeft)
        Me.ErrorProvider2.SetError(Me.cbSymbols, "Invalid Symbol Selected")
    End Sub

    Public Sub RemoveError()
        ' Clear removes every error this provider shows, not only the symbol error.
        Me.ErrorProvider2.Clear()
        Application.DoEvents()
    End Sub

End Class
End Namespace
