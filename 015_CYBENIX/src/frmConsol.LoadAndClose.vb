' Runs the lifecycle and input handling of an order-entry console form: it sets up grid captions
' by language, switches between buy and sell modes, toggles how quantity, value and price are
' entered, fades the quote-cell highlights, and fills the symbol dropdown. Lookups read shared
' tables on Master, and the per-user count in Master.UserActive is lowered when the form closes.
' The isclosed flag is set first in FormClosing, and most handlers check it at their first line so
' that they do nothing once shutdown has begun. FormClosing also detaches the Master event
' handlers before FormClosed lowers the user count and disposes the form. Option Compare Text
' makes the VB = and <> string comparisons below case-insensitive, for example the "broker",
' "client" and "Called" checks.
Option Compare Text

Imports System.Data.SqlClient
Imports RemotingEvents.Client

Namespace CYBENIX
    Partial Public Class frmConsol
        Inherits System.Windows.Forms.Form

#Region "Fill Total"
        ''' <summary>
        ''' Returns column 1 of the first watchlist row whose Ticker_ID matches TID. It returns
        ''' Nothing when no row matches, when the lookup throws (the exception is logged), or after
        ''' close.
        ''' </summary>
        Private Function GetSymbol(ByVal TID As String) As String
            If isclosed Then
                Return Nothing
            End If
            Try
                ' Single quotes are doubled so that a quote in the ID cannot end the DataTable
                ' filter literal early, for example O'X becomes Ticker_ID ='O''X'.
                Dim t2 As DataRow() = Master.ObjDsAll.DtWatchlistDs.Select("Ticker_ID ='" & Replace(TID, "'", "''") & "'")
                If t2.Length > 0 Then
                    Return t2(0).Item(1)
                End If
            Catch ex As Exception
                Master.Logger("Consol: Symbol function   ", Now, ex.Message)
            End Try
        End Function
        ''' <summary>
        ''' Scans the currency table and returns column 1 of the first matching row when LanID is 1,
        ''' otherwise column 2. It returns Nothing if no row matches or the scan throws.
        ''' </summary>
        Private Function GetCurrency(ByVal C As String, ByVal LanID As Integer) As String
            If isclosed Then
                Return Nothing
            End If
            Try
                Dim i As Integer
                For i = 0 To Master.ObjDsAll.dtCurnC.Rows.Count - 1
                    ' The codes are compared numerically through Val, so "840" matches "0840". Any
                    ' text that Val cannot read counts as 0, so such a code matches the first row
                    ' whose code is also 0 or not numeric.
                    If Val(C) = Val(Master.ObjDsAll.dtCurnC.Rows(i).Item(0)) Then
                        If LanID = 1 Then
                            Return Master.ObjDsAll.dtCurnC.Rows(i).Item(1).ToString
                        Else
                            Return Master.ObjDsAll.dtCurnC.Rows(i).Item(2).ToString
                        End If
                    End If
                Next i
            Catch ex As Exception
                Master.Logger("Consol: Get Curncies  Function   ", Now, ex.Message)
            End Try
        End Function
        Private Sub Add_Update_CashData(ByVal Cur, ByVal Bal, ByVal AFT, ByVal AFW, ByVal RES)
            If isclosed Then
                Return
            End If
        End Sub
#End Region

#Region "Title radio buttons"

        ''' <summary>
        ''' The menu item only hands off to setSellMode, which holds the whole mode switch.
        ''' </summary>
        Private Sub SellToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SellToolStripMenuItem.Click
            If isclosed Then
                Return
            End If
            setSellMode()
        End Sub

        ''' <summary>
        ''' The menu item only hands off to setBuyMode, which holds the whole mode switch.
        ''' </summary>
        Private Sub BuyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyToolStripMenuItem.Click
            If isclosed Then
                Return
            End If
            setBuyMode()
        End Sub

#End Region

#Region "PreTrades"
        Private Sub PreTradesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreTradesToolStripMenuItem.Click
            If isclosed Then
                Return
            End If
            Try
            Catch ex As Exception
                Master.Logger("Consol: Open PreTrades  Function   ", Now, ex.Message)
            End Try
        End Sub

#End Region

#Region "MarketDepth"

        ''' <summary>
        ''' Each click opens a new, non-modal depth window for the symbol text and ticker currently
        ''' chosen here.
        ''' </summary>
        Private Sub MarketDepthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarketDepthToolStripMenuItem.Click
            If isclosed Then
                Return
            End If
            Try

                Dim fullquotes As New frmFullQutes(frmFullQutes.WindowMode.Depth)
                fullquotes.cbSymbols.Text = Me.cbSymbols.Text
                fullquotes.SelectedTicker = Me.TickerId
                fullquotes.Show()
            Catch ex As Exception
                Master.Logger("Consol: Open MarketDepth  Function   ", Now, ex.Message)
            End Try
        End Sub

#End Region

#Region "Form Events"
        ''' <summary>
        ''' Runs after FormClosing has already set isclosed and detached the handlers. The
        ''' IsDisposed guard keeps a second pass from lowering the user count twice.
        ''' </summary>
        Private Sub frmConsol_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
            If Me.IsDisposed Then
                Return
            End If
            Dim UserN As String = Trim(txtUName.Text)
            ' The count is keyed by the trimmed user name and never goes below zero, so an
            ' unmatched close cannot leave a negative count. A user with no entry is left
            ' untouched.
            If Master.UserActive.ContainsKey(UserN) Then
                Master.UserActive(UserN) -= 1
                If Master.UserActive(UserN) < 0 Then
                    Master.UserActive(UserN) = 0
                End If
            Else
            End If
            Try
                Dispose()
                GC.Collect()
            Catch ex As Exception
            End Try
        End Sub

        Private Sub frmConsol_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
            ' isclosed is set before anything else so every other handler still queued or raised
            ' during shutdown returns at its first line; FormClosed still runs its cleanup.
            isclosed = True
            ' Removing these subscriptions stops the long-lived Master objects from keeping a
            ' reference to this form and calling its handlers after it is gone.
            RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData

            RemoveHandler Master.GoBack, AddressOf SetBack
            RemoveHandler Master.GoFront, AddressOf SetFront
            RemoveHandler Master.objMasterAPIConnection.PortfolioReady, AddressOf portHandler
            RemoveHandler Master.objMasterAPIConnection.Cashready, AddressOf cashIscoming
            RemoveHandler Master.objMasterAPIConnection.NameReady, AddressOf catchname
            Try
                ' This applies when the form was opened from a chart to modify an order. If no
                ' failure reply was sent back to the chart, the shadow order drawn there is
                ' removed.
                If CalledFromChartToModify Then
                    If Not RepliedFailModifyToChart Then
                        Master.RemoveShadowOrderFromChart(SelectedTID, OrderIDx, PriceX, Qtyx, TradeTypex, selectedUser, 3)
                    End If
                End If
            Catch ex As Exception
                Master.Logger("Console : FormClosing () ", Now, ex.Message & " | " & ex.StackTrace)
            End Try

            Try
                ' The grid layout is saved only when Holding has rows. Arabic (Lang 1) and the
                ' other language use separate files, consAR.xml and cons.xml, so each keeps its
                ' own column layout.
                If Holding.Rows.Count > 0 Then
                    If Master.Lang = 1 Then
                        Holding.DisplayLayout.Save(Master.MyDataPath & "consAR.xml")
                    Else
                        Holding.DisplayLayout.Save(Master.MyDataPath & "cons.xml")
                    End If
                End If
            Catch ex As Exception

            End Try
            Try
                ' The popup is closed only if it is flagged open and still referenced, so it does
                ' not outlive this form.
                If popupopen And Not IsNothing(frmpop) Then
                    frmpop.Close()

                End If
            Catch ex As Exception
            End Try

        End Sub
        Private Sub frmConsol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        End Sub

        ''' <summary>
        ''' RunWorkerAsync throws if the worker is still running, so calls made while it is busy are
        ''' simply dropped rather than queued.
        ''' </summary>
        Public Sub UpdateData()
            If Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        End Sub

        ''' <summary>
        ''' Registers for active-user changes and then sets the grid captions.
        ''' </summary>
        Private Sub frmConsol2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            If isclosed Then
                Return
            End If
            Try
                AddHandler Master.ActiveUserChanged, AddressOf ActiveUserChanged
            Catch ex As Exception
            End Try

            ' For Lang 0 the English captions and alignments are applied. Columns 1, 2 and 24 are
            ' addressed by position, so reordering the grid's bound columns would put these
            ' captions on the wrong fields.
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
                UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns("limitdown").CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns("limitup").CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

                lblmsg.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                lblmsg.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle

            Else
                ' In the other language, only broker users get a fixed Arabic caption on lblName.
                ' The Arabic grid captions are not set here.
                If Master.UserType = "broker" Then
                    lblName.Text = "رقم العميل"

                End If
            End If
        End Sub
#End Region

#Region "other handlers"
        ''' <summary>
        ''' Switches the form to the user id broadcast by another window. It ignores the call when
        ''' muid is this form's own handle, so a form does not react to its own broadcast.
        ''' </summary>
        Public Sub CleanMe(ByVal id As String, ByVal muid As IntPtr)

            If isclosed Then
                Return
            End If
            If muid = Me.Handle Then
                Return
            End If
            Try
                ' Nothing is reset when the trimmed id already matches. Under Option Compare Text,
                ' a change in letter case alone also counts as the same user.
                If Trim(id) <> Trim(txtUName.Text) Then
                    txtUName.Text = id
                    If txtUName.Text <> selectedUser Then
                        selectedUser = txtUName.Text
                        ' Binding new empty typed tables clears the previous user's
                        ' available-for-trade and portfolio rows before any new data arrives.
                        Dim DT = New DsObjects.DtAvailableForTradeDataTable()
                        Dim Dt1 = New DsObjects.DtNewPortfDataTable()
                        SyncLock UltraGrid2
                            UltraGrid2.DataSource = DT
                            UltraGrid2.DataBind()
                        End SyncLock
                        SyncLock Holding
                            Holding.DataSource = Dt1
                            Holding.DataBind()
                        End SyncLock

                        ' The entry fields are reset only when no order is being modified, so an
                        ' order edit keeps its price and limits.
                        If isModifying = False Then
                            txtPrice.Text = "0.00"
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
                    If Master.UserType = "client" Then
                        Master.objMasterAPIConnection.doallchecks(txtUName.Text, True)
                    End If
                    ' Forms tagged "Called" keep their custodian list. Any other form clears and
                    ' disables it until a symbol refills it.
                    If Not (Me.Tag = "Called") Then
                        SyncLock CboCustodian
                            CboCustodian.DataSource = Nothing
                            CboCustodian.Text = ""
                            CboCustodian.Enabled = False

                        End SyncLock
                    End If
                Else

                End If

                ' This is set on every call that gets past the guards, so Enter submits the order.
                Me.AcceptButton = cmdSubmit
            Catch ex As Exception

            End Try
        End Sub

        Public Sub TheSortIndicatorRemover_Doit(ByVal sender As Object, ByVal e As Infragistics.Win.UIElementAdjustedEventArgs) Handles TheSortIndicatorRemover.Doit
            If isclosed Then
                Return
            End If
            Dim temp As MyUIElement
            temp = sender

            Dim col As Infragistics.Win.UltraDataGridView.UltraGridComboColumn
            col = temp.Tag
        End Sub
        Public Sub ChangLang(ByVal langId As Integer)
            If isclosed Then
                Return
            End If
            Try

            Catch ex As Exception
            End Try
        End Sub
#End Region

#Region "Buy/Sell"
        ''' <summary>
        ''' Puts the form in buy mode: the radio state, bold font, blue background and buy tab, with
        ''' BuySell set to "1". The order code later reads BuySell as the side.
        ''' </summary>
        Public Sub setBuyMode()
            If isclosed Then
                Return
            End If
            Try
                SwitchToBuy.Checked = True
                SwitchToBuy.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
                SwitchToSell.Font = New Font("Tahoma", 8.25!, FontStyle.Regular)
                SwitchToSell.Checked = False
                Me.BackColor = Color.FromArgb(194, 217, 247)
                UltraTabControl1.SelectedTab = UltraTabPageControl1.Tab
                BuySell = "1"
                Switch.Image = My.Resources.Resources.Buy_Switch2Ex
                Dim tparam(), mytext As String
                ' Only the part after the first "~" is kept. For example "Sell~ABC" becomes
                ' "Buy~ABC", "A~B~C" becomes "Buy~B", and a title with no "~" is left unchanged.
                tparam = Me.Text.Split("~")
                If tparam.Length > 1 Then
                    If Master.Lang = 0 Then
                        Me.Text = "Buy~" & tparam(1)
                    Else
                        Me.Text = "شراء~" & tparam(1)
                    End If
                End If
                Try
                Catch ex As Exception
                End Try
                ' The custodian choice depends on the side and the symbol, so it is cleared and is
                ' refilled only when a symbol is already entered.
                CboCustodian.Text = ""
                CboCustodian.Enabled = False
                If cbSymbols.Text.Trim <> "" Then
                    FillCustodian()
                End If
                ' Focus goes to the user name first if it is empty, because the symbol box sends
                ' focus back there anyway.
                If Trim(txtUName.Text) = "" Then
                    txtUName.Focus()
                Else
                    cbSymbols.Focus()
                End If
            Catch ex As Exception
                Master.Logger("Consol:set Buy Mode  Function   ", Now, ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Mirrors setBuyMode for the sell side: a red background, the second tab and BuySell set
        ''' to "-1". It also sets the symbol box colors and the tab view style.
        ''' </summary>
        Public Sub setSellMode()
            If isclosed Then
                Return
            End If
            Try
                SwitchToSell.Checked = True
                SwitchToSell.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
                SwitchToBuy.Font = New Font("Tahoma", 8.25!, FontStyle.Regular)
                SwitchToBuy.Checked = False
                BackColor = Color.FromArgb(255, 192, 192)
                cbSymbols.Appearance.BackColor = Color.White
                cbSymbols.Appearance.BorderColor = Color.Black
                UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
                UltraTabControl1.SelectedTab = UltraTabPageControl2.Tab
                BuySell = "-1"
                Switch.Image = My.Resources.Resources.Sell_Switch2Ex
                Dim tparam(), mytext As String
                tparam = Me.Text.Split("~")
                If tparam.Length > 1 Then
                    If Master.Lang = 0 Then
                        Me.Text = "Sell~" & tparam(1)
                    Else
                        Me.Text = "بيع~" & tparam(1)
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
                If cbSymbols.Text.Trim <> "" Then
                    FillCustodian()
                End If
                If Trim(txtUName.Text) = "" Then
                    txtUName.Focus()
                Else
                    cbSymbols.Focus()
                End If
            Catch ex As Exception
                Master.Logger("Consol: TxtName Search Function   ", Now, ex.Message)
            End Try
        End Sub

#End Region

#Region "Price/Volume/Value"
        ''' <summary>
        ''' Quantity mode enables only the quantity box. RDsh does the opposite, so just one of
        ''' quantity and value can be typed at a time.
        ''' </summary>
        Private Sub RdQty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdQty.CheckedChanged
            If isclosed Then
                Return
            End If
            If RdQty.Checked = True Then
                txtqty.Enabled = True
                txtValue.Enabled = False
                txtqty.Focus()
                txtqty.SelectAll()
            End If

        End Sub
        ''' <summary>
        ''' When checked, a market order has its price locked at 0.00. When unchecked, the price box
        ''' is enabled and focused for a limit price.
        ''' </summary>
        Public Sub chkMarketValue_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMarketValue.CheckedChanged
            If isclosed Then
                Return
            End If
            Try


                Try
                    If chkMarketValue.Checked = True Then
                        txtPrice.Enabled = False
                        txtPrice.Text = "0.00"
                    Else
                        txtPrice.Enabled = True
                        txtPrice.Focus()
                        txtPrice.SelectAll()

                    End If
                Catch ex As Exception

                End Try
            Finally
                ' The Finally block makes the order value and commission update even if the toggle
                ' code throws. DoingComme is cleared before DoComm starts on its own thread.
                CalculateValue()
                DoingComme = False
                Dim tidcalc As New Threading.Thread(AddressOf DoComm)
                tidcalc.Start()
            End Try
        End Sub
        ''' <summary>
        ''' Value mode enables only the value box and disables quantity, the reverse of RdQty.
        ''' </summary>
        Private Sub RDsh_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDsh.CheckedChanged
            If isclosed Then
                Return
            End If
            If RDsh.Checked = True Then
                txtqty.Enabled = False
                txtValue.Enabled = True
                txtValue.Focus()
                txtValue.SelectAll()
            End If
        End Sub

        Public Sub FormatCash()
            If isclosed Then
                Return
            End If
        End Sub

#End Region

#Region "Flash"
        ''' <summary>
        ''' Clears the column-level back colors of columns 6 to 10, where updates are highlighted.
        ''' It then repaints the resting shades of the first row: light blue for bid and bid volume,
        ''' light pink for offer and offer volume.
        ''' </summary>
        Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
            If isclosed Then
                Return
            End If
            Try
                UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.ResetBackColor()
                UltraGrid1.DisplayLayout.Bands(0).Columns(7).CellAppearance.ResetBackColor()
                UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.ResetBackColor()
                UltraGrid1.DisplayLayout.Bands(0).Columns(9).CellAppearance.ResetBackColor()
                UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.ResetBackColor()
                ' The inner Try keeps a grid with no first row from reaching the outer logging
                ' catch.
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
        End Sub
#End Region

#Region "SearchByTextEvents"
        ''' <summary>
        ''' Selects the symbol text for overtyping, and forces the user to enter a user name before
        ''' choosing a symbol.
        ''' </summary>
        Private Sub cbSymbols_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymbols.GotFocus
            If isclosed Then
                Return
            End If
            cbSymbols.SelectAll()
            If Trim(txtUName.Text) = "" Then
                txtUName.Focus()
            Else

            End If


        End Sub
#End Region

        ''' <summary>
        ''' Fills the symbol dropdown with up to 100 symbols whose text contains what is typed. When
        ''' called off the UI thread, it re-invokes itself on the UI thread.
        ''' </summary>
        Public Sub LoadItems(ByVal gr As Object)
            If isclosed Then
                Return
            End If
            If Me.InvokeRequired Then

                ' The VB = here compares as text, so the match ignores case. The matching rows are
                ' passed as gr, and the UI-thread branch does not read them.
                Dim filter As System.Collections.Generic.IEnumerable(Of DataRow) = From q As DataRow In Master.DtSymbols.Rows Where q(1).ToString = cbSymbols.Text

                Dim d As New LoadDelegate(AddressOf LoadItems)
                ' Invoke blocks until the UI thread has run the other branch, so the dropdown is
                ' filled before this call returns.
                Me.Invoke(d, New Object() {filter.ToList()})
            Else

                Dim strSearch As String
                Dim str As String
                Dim mySplit As String()
                Dim i As Integer
                str = cbSymbols.Text

                Try
                    ' If the box is empty, strSearch becomes "" and Contains("") matches every
                    ' row, so the first 100 symbols are listed.
                    mySplit = str.Split()
                    ' Split() with no arguments splits on whitespace, and this loop joins every
                    ' word back together with a single space between them.
                    For i = 0 To mySplit.Length - 1
                        strSearch = strSearch & If(i > 0, " ", "") & mySplit(i)
                    Next
                    str = strSearch
                Catch ex As Exception

                End Try

                ' String.Contains is an ordinal, case-sensitive match, so Option Compare Text does
                ' not apply to this filter.
                Dim list = From p In Master.DtSymbols.AsEnumerable
                           Where p(1).ToString.Contains(strSearch)
                           Select Id = p.Field(Of String)("Tid"),
                                  Symbol = p.Field(Of String)("symbol"),
                                  Market = p.Field(Of String)("Market")


                ' Take(100) limits the dropdown to 100 entries no matter how many symbols match.
                Dim f As Object = list.Take(100)

                Dim dropDownExtender As New Extenders()
                Dim toDb As New Tools.ToDb()
                cbSymbols.DataSource = toDb.ConvertToDataTable(f)

                ' The Id column stays in the bound table for lookups but is hidden, so the
                ' dropdown shows only Symbol and Market.
                cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
                cbSymbols.DataBind()


            End If

        End Sub

    End Class
End Namespace
