' Lets the user pick two tickers from combo grids and opens a comparison chart window for the
' pair. On load, the shared ChartMaster.DtSymbols table gets its three columns and is refilled
' from the deserialized tickers file. Two background workers then bind that same table to each
' combo: the first is started from Load and the second from Shown, and each one marshals back to
' the UI thread through Invoke. Selecting a row stores a display symbol, ticker id and market for
' that side in the public fields, and the Compare button passes them to the new chart window
' before closing this form.
Imports ZalriVio
Public Class frmCompareChartsTools
    ''' <summary>
    ''' Symbol0x is "Symbol@Market", built from cells 1 and 2. TickerId0x comes from cell 0 and
    ''' Mkt0x from cell 2. These fields stay empty until a row is selected in the matching combo.
    ''' </summary>
    Public Symbol01, TickerId01, Mkt01, Symbol02, TickerId02, Mkt02 As String
    Public MySymbolsList As New List(Of Tickers)
    Private Sub cbSymbols1_RowSelected(sender As Object, e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols1.RowSelected
        Try
            If IsNothing(cbSymbols1.SelectedRow) Then Return
            If Not btnCompare.Enabled Then btnCompare.Enabled = True
            ' Column order follows the table built in Load: 0 Tid, 1 Symbol, 2 Market. For
            ' example, a row with Symbol "ABC" and Market "XY" gives "ABC@XY". Any selection
            ' re-enables Compare, which the click handler disables while it runs.
            Symbol01 = cbSymbols1.SelectedRow.Cells(1).Value & "@" & cbSymbols1.SelectedRow.Cells(2).Value
            TickerId01 = cbSymbols1.SelectedRow.Cells(0).Value
            Mkt01 = cbSymbols1.SelectedRow.Cells(2).Value
            Label1.Text = Symbol01
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cbSymbols2_RowSelected(sender As Object, e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols2.RowSelected
        Try
            If IsNothing(cbSymbols2.SelectedRow) Then Return
            If Not btnCompare.Enabled Then btnCompare.Enabled = True
            ' Mirrors the first combo's handler for the second side of the comparison.
            Symbol02 = cbSymbols2.SelectedRow.Cells(1).Value & "@" & cbSymbols2.SelectedRow.Cells(2).Value
            TickerId02 = cbSymbols2.SelectedRow.Cells(0).Value
            Mkt02 = cbSymbols2.SelectedRow.Cells(2).Value
            Label2.Text = Symbol02
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnCompare_Click(sender As Object, e As EventArgs) Handles btnCompare.Click
        btnCompare.Enabled = False
        ' Validation reads the combos' current rows rather than the stored fields, and an empty
        ' Symbol cell on either side counts as no selection. Each rejection path re-enables the
        ' button before exiting.
        If IsNothing(cbSymbols1.SelectedRow) OrElse IsNothing(cbSymbols2.SelectedRow) OrElse _
        (cbSymbols1.SelectedRow.Cells(1).Value = "" Or cbSymbols2.SelectedRow.Cells(1).Value = "" _
        Or cbSymbols2.SelectedRow.Cells(1).Value = "" Or cbSymbols1.SelectedRow.Cells(1).Value = "") Then
            MessageBox.Show("Both symbols must be selected to run compare charts.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            btnCompare.Enabled = True
            Exit Sub
        End If
        ' Only the Symbol cell is compared, so the same symbol on two different markets is also
        ' rejected.
        If cbSymbols1.SelectedRow.Cells(1).Value = cbSymbols2.SelectedRow.Cells(1).Value Then
            MessageBox.Show("You can't compare a symbol to itself!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            btnCompare.Enabled = True
            Exit Sub
        End If

        Dim compareChart As New frmCompareChart
        Try
            ' The first ticker goes through the constructor along with the data path, and the
            ' second is set through properties before Show. This form closes only if Show
            ' succeeds; if an exception is raised, it stays open.
            Dim CompareChartWindow As New frmCompareChart(Symbol01, TickerId01, ChartMaster.DataPath)
            CompareChartWindow.TicId2 = TickerId02
            CompareChartWindow.Symbol2 = Symbol02
            CompareChartWindow.Show()
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        btnCompare.Enabled = True
    End Sub
    Private Sub FillDtSymbols1()
        ' This is called from a BackgroundWorker thread, so the whole body is re-run on the UI
        ' thread via Invoke, which blocks the worker until binding finishes.
        If cbSymbols1.InvokeRequired Then
            cbSymbols1.Invoke(New Action(AddressOf FillDtSymbols1))
        Else
            Try
                cbSymbols1.BeginUpdate()
                cbSymbols1.SuspendLayout()
                cbSymbols1.SuspendRowSynchronization()
                SyncLock cbSymbols1
                    ' Column 0 (Tid) is hidden after binding, but the row handlers still read it
                    ' as the ticker id.
                    cbSymbols1.DataSource = ChartMaster.DtSymbols
                    cbSymbols1.DisplayLayout.Bands(0).Columns(0).Hidden = True
                End SyncLock
                cbSymbols1.Enabled = True
                cbSymbols1.ResumeLayout()
                cbSymbols1.ResumeRowSynchronization()
                cbSymbols1.EndUpdate()
                Application.DoEvents()
            Catch ex As Exception
                Logger("CompareChartsTools : attache  symbols1  ", Now, ex.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same binding as FillDtSymbols1, for the second combo; both combos share one DataTable
    ''' instance.
    ''' </summary>
    Private Sub FillDtSymbols2()
        If cbSymbols2.InvokeRequired Then
            cbSymbols2.Invoke(New Action(AddressOf FillDtSymbols2))
        Else
            Try
                cbSymbols2.BeginUpdate()
                cbSymbols2.SuspendLayout()
                cbSymbols2.SuspendRowSynchronization()
                SyncLock cbSymbols2
                    cbSymbols2.DataSource = ChartMaster.DtSymbols
                    cbSymbols2.DisplayLayout.Bands(0).Columns(0).Hidden = True
                End SyncLock
                cbSymbols2.Enabled = True
                cbSymbols2.ResumeLayout()
                cbSymbols2.ResumeRowSynchronization()
                cbSymbols2.EndUpdate()
                Application.DoEvents()
            Catch ex As Exception
                Logger("CompareChartsTools : attache  symbols2  ", Now, ex.ToString)
            End Try
        End If
    End Sub
    Private Sub BKWorkerFillSymbols_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BKWorkerFillSymbols.DoWork
        Call FillDtSymbols1()
    End Sub
    Private Sub frmCompareChartsTools_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Adding columns throws once they already exist, for example when the form is
            ' reopened. The exception is swallowed and the existing schema is kept.
            ChartMaster.DtSymbols.Columns.Add("Tid")
            ChartMaster.DtSymbols.Columns.Add("Symbol")
            ChartMaster.DtSymbols.Columns.Add("Market")
        Catch ex As Exception
        End Try
        ' The path is SetFolder & DataPath & "\Tickers.Cybenix". A failure here is outside any Try
        ' and propagates out of Load.
        MySymbolsList = ZalriVio.Serializer.DeserializeTickers(ChartMaster.SetFolder & ChartMaster.DataPath & "\Tickers.Cybenix").ToList
        Try
            ' The rows are rebuilt from Tickers.Cybenix on each load; a ticker whose row fails to add
            ' is skipped, not fatal.
            ChartMaster.DtSymbols.Rows.Clear()
            For Each sym As Tickers In MySymbolsList
                Try
                    ' Values are added in Tid, Symbol, Market order to match the columns above.
                    ChartMaster.DtSymbols.Rows.Add(New Object() {sym.TickerID, sym.SymbolAlias, sym.MarketSymbol})
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
        ' The language switch runs before the first worker starts binding.
        If lang = 1 Then Call Change_Language()
        BKWorkerFillSymbols.RunWorkerAsync()
    End Sub
    Private Sub Change_Language()
        Try
            ' Sets both the UI and formatting culture of the current thread to ar-JO, then
            ' reapplies resources under the "$this" key to the form itself.
            Dim newCulture As New System.Globalization.CultureInfo("ar-JO")
            Dim resources As New System.ComponentModel.ComponentResourceManager(Me.GetType())
            Threading.Thread.CurrentThread.CurrentUICulture = newCulture
            Threading.Thread.CurrentThread.CurrentCulture = newCulture
            resources.ApplyResources(Me, "$this", newCulture)
            Dim manager = New System.Resources.ResourceManager("Localized.frmCompareChartsTools", Me.GetType().Assembly)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub frmCompareChartsTools_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The second combo is bound only after the form has appeared.
        BKWorkerFillSymbols2.RunWorkerAsync()
    End Sub
    Private Sub BKWorkerFillSymbols2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BKWorkerFillSymbols2.DoWork
        Call FillDtSymbols2()
    End Sub
    Private Sub BKWorkerFillSymbols_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BKWorkerFillSymbols.RunWorkerCompleted
        ' Runs on the UI thread after the first worker ends. It puts any stored first symbol into
        ' the combo text, moves focus to the second combo and keeps the form on top.
        cbSymbols1.Text = Symbol01
        cbSymbols2.Select()
        Me.TopMost = True
    End Sub
End Class
