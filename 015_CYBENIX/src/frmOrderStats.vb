' Shows completed orders in a grid and narrows them by investor number, symbol, side, market,
' placer and order ID. The Shown handler copies completed orders from
' Master.objMasterAPIConnection.OrderList, adds six custom footer summaries, binds the market and
' placer combos, then calls doFilter. Each control handler sets a flag or field (NeedSpSymbol,
' MBuy, MSell, NeedPlacBy, MPlaceBy, Master.NeedSPMkt) and then calls doFilter, which clears and
' rebuilds the grid's column filters from that state. Market changes run FilterCbSymbolsWithMarket
' first, so the symbol dropdown and Master.NeedSPMkt are updated before doFilter reads them.
' Option Compare Text makes the file's = and <> string tests case-insensitive.
Option Compare Text

Imports ZalriVio
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinEditors
Imports System.ComponentModel

Namespace CYBENIX
''' <summary>
''' Implements ISupportPrint so that callers can get the grid's print document through the interface
''' rather than through this form's type.
''' </summary>
Public Class frmOrderStats
    Implements ISupportPrint
    ''' <summary>
    ''' Holds the ValueMember (BName) of the chosen placer. doFilter reads it only while NeedPlacBy
    ''' is True.
    ''' </summary>
    Dim MPlaceBy As String = "All"
    ''' <summary>
    ''' False means rows of that side are excluded. Both fields start False, so until a check box
    ''' raises CheckedChanged, doFilter adds NotLike conditions for both sides.
    ''' </summary>
    Dim MBuy As Boolean = False
    Dim MSell As Boolean = False
    ''' <summary>
    ''' MktCol and ColFilter are looked up once in the Shown handler. FilterCbSymbolsWithMarket
    ''' depends on them, so it needs the Shown handler to have run and cbSymbols to have a Market
    ''' column.
    ''' </summary>
    Dim MktCol As UltraGridColumn
    Dim ColFilter As ColumnFilter
    ''' <summary>
    ''' Set to True for the span of doFilter and reset in its Finally block.
    ''' </summary>
    Private isFiltering As Boolean = False
    Private NeedPlacBy As Boolean = False
    Public NeedSpInv As Boolean = False
    ''' <summary>
    ''' Updated by the KeyDown and KeyUp handlers of both text boxes and read by
    ''' txtInvestorNumber_KeyPress. KeyPress carries no modifier state, which is why this field
    ''' exists.
    ''' </summary>
    Dim IsControlPressed As Boolean = False

    ''' <summary>
    ''' When True, doFilter adds a Like condition on column 6 using cbSymbols.Text. It is False
    ''' whenever the symbol box shows "All Symbols".
    ''' </summary>
    Public NeedSpSymbol As Boolean = False
    Private Sub frmOrderStats_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Reuses the status colouring from the main grouped grid, so a status looks the same in
        ' both grids.
        UltraGrid1.DisplayLayout.Bands(0).Columns("status").ValueBasedAppearance = Master.frm.Igroup1.iGridgrouped.DisplayLayout.Bands(1).Columns("status").ValueBasedAppearance

        Dim m As List(Of Orders)
        m = New List(Of ZalriVio.Orders)

        ' Keeps either the English or the localized completed status. The copy goes into a
        ' separate list, so orders added to OrderList after the form is shown do not appear here.
        Dim irow = From items In Master.objMasterAPIConnection.OrderList
                   Where items.Status = "Completed" Or items.Status = "منجز"

        For Each fitem As Orders In irow
            m.Add(fitem)
        Next
        UltraGrid1.DataSource = m
        UltraGrid1.DataBind()

        ' All six summaries are custom calculators tied to the Type column. The DisplayFormat
        ' indices 0 to 5 below assume the band had no summaries before these Adds.
        UltraGrid1.DisplayLayout.Bands(0).Summaries.Add("Total Buy Qty", SummaryType.Custom, New CountBuyCalculator(), UltraGrid1.DisplayLayout.Bands(0).Columns("Type"), SummaryPosition.UseSummaryPositionColumn, Nothing)
        UltraGrid1.DisplayLayout.Bands(0).Summaries(0).DisplayFormat = "Total Buy Qty = {0:###,##0}"

        UltraGrid1.DisplayLayout.Bands(0).Summaries.Add("Total Sell Qty", SummaryType.Custom, New CountSellCalculator(), UltraGrid1.DisplayLayout.Bands(0).Columns("Type"), SummaryPosition.UseSummaryPositionColumn, Nothing)
        UltraGrid1.DisplayLayout.Bands(0).Summaries(1).DisplayFormat = "Total Sell Qty = {0:###,##0}"

        UltraGrid1.DisplayLayout.Bands(0).Summaries.Add("Total Buy Value", SummaryType.Custom, New BuyValueCalculator(), UltraGrid1.DisplayLayout.Bands(0).Columns("Type"), SummaryPosition.Center, Nothing)
        UltraGrid1.DisplayLayout.Bands(0).Summaries(2).DisplayFormat = "Total Buy Value = {0:###,##0.0##}"

        UltraGrid1.DisplayLayout.Bands(0).Summaries.Add("Total Sell Value", SummaryType.Custom, New SellValueCalculator(), UltraGrid1.DisplayLayout.Bands(0).Columns("Type"), SummaryPosition.Center, Nothing)
        UltraGrid1.DisplayLayout.Bands(0).Summaries(3).DisplayFormat = "Total Sell Value = {0:###,##0.0##}"

        UltraGrid1.DisplayLayout.Bands(0).Summaries.Add("Avg Buy", SummaryType.Custom, New BuyAvgCalculator(), UltraGrid1.DisplayLayout.Bands(0).Columns("Type"), SummaryPosition.Left, Nothing)
        UltraGrid1.DisplayLayout.Bands(0).Summaries(4).DisplayFormat = "Avg Buy = {0:###,##0.0##}"

        UltraGrid1.DisplayLayout.Bands(0).Summaries.Add("Avg Sell", SummaryType.Custom, New SellAvgCalculator(), UltraGrid1.DisplayLayout.Bands(0).Columns("Type"), SummaryPosition.Left, Nothing)
        UltraGrid1.DisplayLayout.Bands(0).Summaries(5).DisplayFormat = "Avg Sell = {0:###,##0.0##}"
        ' Each setup block has its own Try, so a missing data source or column skips only that
        ' block and the later setup and doFilter still run.
        Try
            combMarket.DataSource = Master.MyMarketsForManageOrder
            combMarket.DisplayMember = "MarketSymbol"
            combMarket.Text = "All Markets"

            MktCol = cbSymbols.DisplayLayout.Bands(0).Columns("Market")
            ColFilter = MktCol.Band.ColumnFilters(MktCol)

        Catch ex As Exception

        End Try
        Try
            ' DataSource is assigned before ValueMember. Until ValueMember is set, SelectedValue
            ' is the row object itself, which is why doFilter rejects the text
            ' "System.Data.DataRowView".
            combPlacedBy.DataSource = Master.objTickerAllForManageOrder.DtBrokers
            combPlacedBy.DisplayMember = "BfullName"
            combPlacedBy.ValueMember = "BName"
        Catch ex As Exception
        End Try

        Try
            ' Clients do not see the placer and investor controls. The buy and sell check boxes
            ' move left to fill the gap, with chkBuy starting 2 pixels past the right edge of
            ' txtOrderID.
            If Master.UserType = "client" Then
                lblPlaced.Visible = False
                combPlacedBy.Visible = False
                txtInvestorNumber.Visible = False
                UltraLabel6.Visible = False
                chkBuy.Left = txtOrderID.Left + txtOrderID.Width + 2
                chkSell.Left = chkBuy.Left + chkBuy.Width + 5
            Else
                lblPlaced.Visible = True
                combPlacedBy.Visible = True
                Dim Xapp3 As New Infragistics.Win.Appearance
                Xapp3.BackColor = Color.Transparent
                Xapp3.ForeColor = Master.WLtemplateDefault.PRowForeColor
            End If
            ' An empty symbol box is shown as "All Symbols", with NeedSpSymbol cleared so doFilter
            ' adds no symbol condition.
            If cbSymbols.Text = "All Symbols" Or cbSymbols.Text.Length = 0 Then
                cbSymbols.BeginUpdate()
                cbSymbols.SuspendLayout()
                cbSymbols.SuspendRowSynchronization()
                cbSymbols.Text = "All Symbols"
                NeedSpSymbol = False

                cbSymbols.ResumeRowSynchronization()
                cbSymbols.ResumeLayout()
                cbSymbols.EndUpdate()

            End If
        Catch ex As Exception
        End Try
        Try
            combMarket.Enabled = True
            txtOrderID.Enabled = True
            cbSymbols.Enabled = True
            txtInvestorNumber.Enabled = True
            combPlacedBy.Enabled = True
        Catch ex As Exception

        End Try
        ' Applies the initial state, so the grid first appears already filtered by the starting
        ' flags.
        doFilter()
    End Sub

    Private Sub combPlacedBy_Leave(sender As Object, e As EventArgs) Handles combPlacedBy.Leave
        ' Leaving the placer box blank or as a single space resets it to "All" and removes the
        ' placer filter.
        If combPlacedBy.Text = "" Or combPlacedBy.Text = " " Then
            combPlacedBy.Text = "All"
            NeedPlacBy = False
            doFilter()
        End If
    End Sub

    Private Sub combPlacedBy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combPlacedBy.SelectedIndexChanged
        Try
            ' "All" turns the placer filter off. Any other choice stores SelectedValue, the BName,
            ' in MPlaceBy. If SelectedValue is Nothing, the exception is swallowed and doFilter
            ' still runs.
            If combPlacedBy.Text = "All" Then
                NeedPlacBy = False
            Else
                NeedPlacBy = True
                MPlaceBy = combPlacedBy.SelectedValue.ToString
            End If
        Catch ex As Exception
        End Try
        doFilter()
    End Sub

    Private Sub chkBuy_CheckedChanged(sender As Object, e As EventArgs) Handles chkBuy.CheckedChanged
        MBuy = chkBuy.Checked
        doFilter()
    End Sub

    Private Sub chkSell_CheckedChanged(sender As Object, e As EventArgs) Handles chkSell.CheckedChanged
        MSell = chkSell.Checked
        doFilter()
    End Sub

    Private Sub combMarket_KeyDown(sender As Object, e As KeyEventArgs) Handles combMarket.KeyDown
        Try
            ' Only Enter applies the market typed in the box. Leave and SelectedIndexChanged apply
            ' it too.
            If e.KeyCode.Equals(Keys.Enter) Then
                FilterCbSymbolsWithMarket()
                doFilter()
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub combMarket_Leave(sender As Object, e As EventArgs) Handles combMarket.Leave
        Try
            FilterCbSymbolsWithMarket()
            doFilter()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub combMarket_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combMarket.SelectedIndexChanged
        Try
            FilterCbSymbolsWithMarket()
            doFilter()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Filters the symbol dropdown to the chosen market and sets Master.NeedSPMkt, which doFilter
    ''' later reads. When called off the UI thread it re-invokes itself on the control's thread.
    ''' </summary>
    Private Sub FilterCbSymbolsWithMarket()
        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New Action(AddressOf FilterCbSymbolsWithMarket))
        Else
            cbSymbols.SuspendLayout()
            cbSymbols.SuspendRowSynchronization()
            ' An empty box is treated like "All Markets": the market filter is cleared and
            ' NeedSPMkt is set to False.
            If combMarket.Text.Length = 0 Then
                combMarket.Text = "All Markets"
                Master.NeedSPMkt = False
                cbSymbols.DisplayLayout.Bands(0).ColumnFilters.Item("Market").FilterConditions.Clear()

                MktCol.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                cbSymbols.DisplayLayout.Bands(0).Override.RowFilterMode = RowFilterMode.AllRowsInBand
                ColFilter.ClearFilterConditions()
            ElseIf combMarket.Text = "All Markets" Then
                Master.NeedSPMkt = False
                cbSymbols.DisplayLayout.Bands(0).ColumnFilters.Item("Market").FilterConditions.Clear()
                MktCol.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                cbSymbols.DisplayLayout.Bands(0).Override.RowFilterMode = RowFilterMode.AllRowsInBand
                ColFilter.ClearFilterConditions()
            Else

                ' Typed text is upper-cased first, so doFilter's Like condition on column 9 uses
                ' the upper-cased text. For example, typing "abc" with nothing selected gives a
                ' dropdown condition Like "ABC".
                combMarket.Text = combMarket.Text.ToUpper()
                Master.NeedSPMkt = True
                Dim Mbnd As UltraGridBand
                Mbnd = cbSymbols.DisplayLayout.Bands(0)
                MktCol.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                Mbnd.Override.RowFilterMode = RowFilterMode.AllRowsInBand
                Mbnd.ColumnFilters.Item("Market").FilterConditions.Clear()
                ColFilter.ClearFilterConditions()
                ' The condition uses the selected item's MarketSymbol, or the typed text when no
                ' list entry is selected.
                ColFilter.FilterConditions.Add(FilterComparisionOperator.[Like], If(combMarket.SelectedItem Is Nothing, combMarket.Text, combMarket.SelectedItem.MarketSymbol))

            End If
            cbSymbols.ResumeRowSynchronization()
            cbSymbols.ResumeLayout()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds every grid filter from the current state on each call, starting from
    ''' ClearAllFilters, so the order of calls does not matter. When called off the UI thread it
    ''' re-invokes itself on the grid's thread.
    ''' </summary>
    Public Sub doFilter()
        If UltraGrid1.InvokeRequired Then
            UltraGrid1.Invoke(New Definitions.GeneralDelegate(AddressOf doFilter))
        Else
            If UltraGrid1.DisplayLayout Is Nothing Then
                Return
            End If
            ' Serializes with any other code that locks UltraGrid1.
            SyncLock (UltraGrid1)
                Try

                    ' Layout and row synchronization stay suspended while conditions are added,
                    ' and both are resumed in Finally even when an exception escapes.
                    isFiltering = True
                    UltraGrid1.SuspendLayout()
                    UltraGrid1.SuspendRowSynchronization()

                    With UltraGrid1.DisplayLayout.Bands(0)
                        .ColumnFilters.ClearAllFilters()
                        ' Each column section has its own Try, so a failure in one column's filter
                        ' leaves the others in place.
                        Try
                            ' Column 2 is matched by prefix. For example, "12" keeps rows whose
                            ' value starts with 12.
                            If txtInvestorNumber.TextLength > 0 Then
                                .Columns(2).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                                .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                                .Columns(2).FilterClearButtonVisible = Infragistics.Win.DefaultableBoolean.False
                                .ColumnFilters(2).FilterConditions.Clear()
                                .ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.StartsWith, txtInvestorNumber.Text)
                            End If
                        Catch ex As Exception
                        End Try

                        ' The Clear runs on every call. Without it, a condition added by an
                        ' earlier call would stay after NeedSpSymbol turns False.
                        Try
                            .Columns(6).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                            .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                            .ColumnFilters(6).FilterConditions.Clear()
                            If NeedSpSymbol Then
                                .ColumnFilters(6).FilterConditions.Add(FilterComparisionOperator.[Like], cbSymbols.Text)
                            End If
                        Catch ex As Exception
                        End Try

                        Try
                            ' The side labels depend on Master.Lang: 0 uses the English text, any
                            ' other value uses the localized text. With both boxes unchecked, both
                            ' NotLike conditions are added to column 5.
                            If MBuy = False Then
                                If Master.Lang = 0 Then
                                    .ColumnFilters(5).FilterConditions.Add(FilterComparisionOperator.NotLike, "Buy")
                                Else
                                    .ColumnFilters(5).FilterConditions.Add(FilterComparisionOperator.NotLike, "شراء")
                                End If
                            End If
                            If MSell = False Then
                                If Master.Lang = 0 Then
                                    .ColumnFilters(5).FilterConditions.Add(FilterComparisionOperator.NotLike, "Sell")
                                Else
                                    .ColumnFilters(5).FilterConditions.Add(FilterComparisionOperator.NotLike, "بيع")
                                End If

                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            .Columns(9).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                            .ColumnFilters(9).FilterConditions.Clear()
                            ' Applied only when FilterCbSymbolsWithMarket has set NeedSPMkt and
                            ' the text has no "All". String.IndexOf is case-sensitive here, unlike
                            ' the = tests in this file.
                            If Master.NeedSPMkt = True Then
                                If combMarket.Text.IndexOf("All") < 0 Then
                                    .ColumnFilters(9).FilterConditions.Add(FilterComparisionOperator.[Like], combMarket.Text)
                                End If
                            End If
                        Catch ex As Exception
                        End Try

                        Try
                            .ColumnFilters(13).FilterConditions.Clear()
                            ' Column 13 allows row filtering only while a specific placer is
                            ' applied, and is locked again at the start of every call.
                            .Columns(13).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
                            If NeedPlacBy = True Then
                                ' "All" in any case and the DataRowView type name both mean no
                                ' placer has been picked, so the column is left unfiltered.
                                If MPlaceBy.ToUpper() <> "All".ToUpper() And MPlaceBy <> "System.Data.DataRowView" Then
                                    .Columns(13).AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                                    .ColumnFilters(13).FilterConditions.Clear()
                                    .ColumnFilters(13).FilterConditions.Add(FilterComparisionOperator.[Like], MPlaceBy)
                                Else
                                    .ColumnFilters(13).FilterConditions.Clear()
                                End If
                            Else
                                .ColumnFilters(13).FilterConditions.Clear()
                            End If
                        Catch ex As Exception
                        End Try

                        Try

                            .Columns("orderid").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                            .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                            .ColumnFilters("orderid").FilterConditions.Clear()
                            ' Val reads the leading number. "0012" gives 12 and adds StartsWith
                            ' "0012". "abc" gives 0 and adds nothing. "12x" gives 12 and adds
                            ' StartsWith "12x".
                            If Val(txtOrderID.Text) > 0 Then
                                .ColumnFilters("orderid").FilterConditions.Add(FilterComparisionOperator.StartsWith, txtOrderID.Text)
                            End If

                        Catch ex As Exception

                        End Try

                    End With

                Catch ex As Exception
                    ' If an error escapes the inner blocks, it is logged and all filters are
                    ' cleared, so the grid shows every row rather than a partly built filter.
                    Master.Logger("Order Stats :Filter ", Now, ex.ToString)

                    Dim upndFilter As Infragistics.Win.UltraWinGrid.UltraGridBand
                    upndFilter = UltraGrid1.DisplayLayout.Bands(0)
                    upndFilter.ColumnFilters.ClearAllFilters()
                Finally
                    UltraGrid1.ResumeLayout()
                    UltraGrid1.ResumeRowSynchronization()
                    isFiltering = False
                End Try
            End SyncLock

        End If

    End Sub

    Private Sub txtInvestorNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInvestorNumber.KeyDown
        IsControlPressed = e.Control
    End Sub
    Private Sub txtInvestorNumber_KeyUp(sender As Object, e As KeyEventArgs) Handles txtInvestorNumber.KeyUp
        IsControlPressed = e.Control
    End Sub
    Private Sub txtInvestorNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInvestorNumber.KeyPress
        ' Accepts digits and the letters m or M. Backspace and Tab pass through, and character 22
        ' passes only while IsControlPressed is set. Any other key is marked handled, so it never
        ' reaches the box.
        Dim numericCharacters As String = "0123456789mM"

        If e.KeyChar = ControlChars.Back Then

        ElseIf e.KeyChar = ControlChars.Tab Then
        ElseIf e.KeyChar = ChrW(22) And IsControlPressed Then
        Else

            If numericCharacters.IndexOf(e.KeyChar) = -1 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' NeedSpInv is public state for other code. doFilter itself checks
    ''' txtInvestorNumber.TextLength.
    ''' </summary>
    Sub txtInvestorNumber_ValueChanged(sender As System.Object, e As System.EventArgs) Handles txtInvestorNumber.ValueChanged
        If txtInvestorNumber.Text = "" Then
            NeedSpInv = False
        Else
            NeedSpInv = True
        End If

        doFilter()
    End Sub
    Private Sub txtOrderID_KeyUp(sender As Object, e As KeyEventArgs) Handles txtOrderID.KeyUp
        IsControlPressed = e.Control
    End Sub
    Private Sub txtOrderID_ValueChanged(sender As System.Object, e As System.EventArgs) Handles txtOrderID.ValueChanged
        ' Copies the typed order ID into the shared Master.MOrderID before filtering.
        Master.MOrderID = txtOrderID.Text
        doFilter()
    End Sub

    Private Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocus
        Try
            ' Selects the whole text on entry, so typing replaces the current symbol instead of
            ' adding to it.
            cbSymbols.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI
            cbSymbols.Textbox.SelectAll()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub cbSymbols_KeyDown(sender As Object, e As KeyEventArgs) Handles cbSymbols.KeyDown
        Try
            If e.KeyCode.Equals(Keys.Enter) Then
                ' Enter on an empty box goes back to "All Symbols". Any other text turns on the
                ' symbol condition using that text.
                If cbSymbols.Text.Length = 0 Then
                    cbSymbols.Text = "All Symbols"
                    NeedSpSymbol = False
                Else
                    NeedSpSymbol = True
                End If
                doFilter()
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub cbSymbols_Leave(sender As Object, e As EventArgs) Handles cbSymbols.Leave
        Try
            ' Checks the typed text against the ticker aliases, case-insensitively under Option
            ' Compare Text. Text that matches no alias is reset to "All Symbols". A valid symbol
            ' leaves NeedSpSymbol as it was; Enter and RowSelected are what turn it on.
            Dim MFil As IEnumerable(Of Tickers) = From item In Master.MyTickers Where item.SymbolAlias = cbSymbols.Text Select item
            If MFil.Count() = 0 Or cbSymbols.Text = "" Or cbSymbols.Text = " " Then
                cbSymbols.Text = "All Symbols"
                NeedSpSymbol = False
                doFilter()
            End If
        Catch ex As Exception
        End Try

        ' Runs even if the ticker lookup above threw, so blank text is still reset.
        Try
            If cbSymbols.Text = "" Or cbSymbols.Text = " " Then
                cbSymbols.Text = "All Symbols"
                NeedSpSymbol = False
                doFilter()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Picking a real row in the dropdown turns on the symbol condition and refilters right away.
    ''' </summary>
    Private Sub cbSymbols_RowSelected(sender As Object, e As RowSelectedEventArgs) Handles cbSymbols.RowSelected
        If cbSymbols.Text = "All Symbols" Or cbSymbols.Text.Length = 0 Then
            cbSymbols.Text = "All Symbols"
            NeedSpSymbol = False
        Else
            NeedSpSymbol = True
        End If
        doFilter()
    End Sub

    ''' <summary>
    ''' Returned through ISupportPrint and used by the print menu item below.
    ''' </summary>
    Public ReadOnly Property PrintDocument() As System.Drawing.Printing.PrintDocument Implements ISupportPrint.PrintDocument
        Get
            Return Me.UltraGridPrintDocument1
        End Get
    End Property

    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        Try
            ' The name has minute resolution, so two exports in the same minute propose the same
            ' file. Process.Start opens the file with its associated program, and any failure is
            ' reported in a message box.
            SaveFileDialog1.FileName = "OrderStatistics-" & Now.ToString("yyyy-MM-dd-HH-mm")
            Dim result As DialogResult = Me.SaveFileDialog1.ShowDialog(Me)
            If result = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
            Dim FileName As String = Me.SaveFileDialog1.FileName
            Me.UltraGridExcelExporter1.Export(Me.UltraGrid1, FileName)
            Process.Start(FileName)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintToolStripMenuItem.Click
        ' The preview borrows the grid's print document through the interface and is detached
        ' again once the dialog closes.
        Me.UltraPrintPreviewDialog1.Document = CType(Me, ISupportPrint).PrintDocument
        Me.UltraPrintPreviewDialog1.Document.OriginAtMargins = False
        Me.UltraPrintPreviewDialog1.ShowDialog(Me)
        Me.UltraPrintPreviewDialog1.Document = Nothing
    End Sub
    ''' <summary>
    ''' Suspends the symbol dropdown's layout and row sync for bulk updates from another thread.
    ''' Invoke runs synchronously, and each call needs a matching stopUpdateSymbol.
    ''' </summary>
    Public Sub startUpdateSymbol()
        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New Action(AddressOf startUpdateSymbol))
        Else
            cbSymbols.SuspendLayout()
            cbSymbols.SuspendRowSynchronization()
        End If
    End Sub
    ''' <summary>
    ''' Resumes what startUpdateSymbol suspended, in reverse order.
    ''' </summary>
    Public Sub stopUpdateSymbol()
        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New Action(AddressOf stopUpdateSymbol))
        Else
            cbSymbols.ResumeRowSynchronization()
            cbSymbols.ResumeLayout()
        End If
    End Sub


    ''' <summary>
    ''' Binds the symbol dropdown to Master.DtSymbols and hides its first column. The Shown
    ''' handler's Market column lookup relies on this binding having been done first, and Load runs
    ''' before Shown.
    ''' </summary>
    Private Sub frmOrderStats_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Takes the cbSymbols lock, so other code that locks the dropdown cannot interleave
            ' with the rebinding.
            SyncLock (cbSymbols)
                cbSymbols.BeginUpdate()
                cbSymbols.SuspendLayout()
                cbSymbols.SuspendRowSynchronization()
                cbSymbols.DataSource = Master.DtSymbols
                cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
                cbSymbols.ResumeRowSynchronization()
                cbSymbols.ResumeLayout()
                cbSymbols.EndUpdate()
            End SyncLock

        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
