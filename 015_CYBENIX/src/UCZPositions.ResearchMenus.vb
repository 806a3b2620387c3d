' Context-menu handlers for the positions grid UltraGrid2 turn the first selected row into a
' research view. Each one reads the symbol from cell 1 (or the "symbol" column) and the market
' from cell 2, resolves a ticker ID with GetTickerID, and passes it to a Master method that opens
' the view. LoadPS and LoadPS2 prepare the grid; both install the column sort comparers and apply
' the Arabic locale when Master.Lang is 1.
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class UCZPositions
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' There is no selection check here: with no selected row, Rows(0) throws, the Catch logs it,
    ''' and nothing opens.
    ''' </summary>
    Private Sub FinancalInfoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FinancalInfoToolStripMenuItem.Click
        Try
            Dim URLTyp, LinkName As String
            Dim mkt, sym, MarketID, TickerID As String
            sym = UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim
            mkt = UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim
            MarketID = GetMarketID(mkt)
            TickerID = GetTickerID(sym, "1", mkt)
            ' The title joins symbol and market with "@"; for example, symbol ABC on market XYZ
            ' gives "Symbol Info ABC@XYZ".
            LinkName = "Symbol Info " + UltraGrid2.Selected.Rows(0).Cells("symbol").Value & "@" & UltraGrid2.Selected.Rows(0).Cells(2).Value
            ' The ticker ID goes in the tickerId query value, and every display flag in the query
            ' is set to 0.
            URLTyp = "/brokers/full_symbol_info.php?tickerId=" + TickerID + "&displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0&displayCommands=0"
            Master.Open_WEB_ContentPage(URLTyp, LinkName, -1, -1, -1, -1, 0)
        Catch ex As Exception
            ' Failures are logged with a fixed label, the current time and the full exception
            ' text; the user sees nothing.
            Master.Logger("FinancalInfo()", Now, ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' The inner Try lets the form open even when no row is selected or a cell read fails; the form
    ''' then keeps its default title and its symbol fields are left unset. Any other failure is
    ''' swallowed silently.
    ''' </summary>
    Private Sub CompanyProfileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CompanyProfileToolStripMenuItem.Click
        Try
            Dim frm As New frmCompanyProfile
            Try
                ' Raw cell values are assigned here, without the ToString and Trim that the other
                ' handlers apply.
                frm.Sym = UltraGrid2.Selected.Rows(0).Cells("symbol").Value
                frm.MKT = UltraGrid2.Selected.Rows(0).Cells(2).Value
                frm.Tid = GetTickerID(UltraGrid2.Selected.Rows(0).Cells("symbol").Value, "1", UltraGrid2.Selected.Rows(0).Cells(2).Value)
                frm.Text += " " & UltraGrid2.Selected.Rows(0).Cells("symbol").Value & "@" & UltraGrid2.Selected.Rows(0).Cells(2).Value
            Catch ex As Exception
            End Try
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.Size = New Size(1071, 555)
            frm.Show()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' This handler has no Try, so cells 1 and 2 of the selected row must hold values; a Nothing
    ''' value makes ToString throw out of the handler.
    ''' </summary>
    Private Sub CompanyProfileToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CompanyProfileToolStripMenuItem1.Click
        Dim sym, mkt, TickerID As String
        ' With no selected row there is nothing to open.
        If UltraGrid2.Selected.Rows.Count = 0 Then Exit Sub
        sym = UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim
        mkt = UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim
        ' The second argument is the fixed string "1" in every GetTickerID call in this file.
        TickerID = GetTickerID(sym, "1", mkt)
        Master.OpenCompanyProfile(TickerID, sym)
    End Sub
    ''' <summary>
    ''' These steps match CompanyProfileToolStripMenuItem1_Click; only the Master method called
    ''' differs, so a change to how the row is read must be repeated in each such handler.
    ''' </summary>
    Private Sub CompanyFinancialsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompanyFinancialsToolStripMenuItem.Click
        Dim sym, mkt, TickerID As String
        If UltraGrid2.Selected.Rows.Count = 0 Then Exit Sub
        sym = UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim
        mkt = UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim
        TickerID = GetTickerID(sym, "1", mkt)
        Master.OpenCompanyFinancials(TickerID, sym)
    End Sub

    Private Sub ResearchTechnicalInsightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResearchTechnicalInsightToolStripMenuItem.Click
        Dim sym, mkt, TickerID As String
        If UltraGrid2.Selected.Rows.Count = 0 Then Exit Sub
        sym = UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim
        mkt = UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim
        TickerID = GetTickerID(sym, "1", mkt)
        Master.OpenTechInsigt(TickerID, sym)
    End Sub

    Private Sub ResearchValueAnalyzerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResearchValueAnalyzerToolStripMenuItem.Click

        Dim sym, mkt, TickerID As String
        If UltraGrid2.Selected.Rows.Count = 0 Then Exit Sub
        sym = UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim
        mkt = UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim
        TickerID = GetTickerID(sym, "1", mkt)
        Master.OpenValueAnlyaser(TickerID, sym)

    End Sub

    Private Sub GPRVAnalysisToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GPRVAnalysisToolStripMenuItem.Click
        Dim sym, mkt, TickerID As String
        If UltraGrid2.Selected.Rows.Count = 0 Then Exit Sub
        sym = UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim
        mkt = UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim
        TickerID = GetTickerID(sym, "1", mkt)
        Master.OpenGPRV(TickerID, sym)
    End Sub

    Private Sub IndependantResearchToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IndependantResearchToolStripMenuItem.Click
        Dim sym, mkt, TickerID As String
        If UltraGrid2.Selected.Rows.Count = 0 Then Exit Sub
        sym = UltraGrid2.Selected.Rows(0).Cells(1).Value.ToString.Trim
        mkt = UltraGrid2.Selected.Rows(0).Cells(2).Value.ToString.Trim
        TickerID = GetTickerID(sym, "1", mkt)
        Master.OpenIndependantResearch(TickerID, sym)
    End Sub

    ''' <summary>
    ''' An error while setting comparers is swallowed, and any columns not yet reached keep the
    ''' grid's default sorting.
    ''' </summary>
    Sub implementOurSort()
        Try
            Dim x As Integer
            ' Columns from index 3 onward sort with NORVARELCompare; the first three columns keep the
            ' grid's default ordering.
            For x = 3 To UltraGrid2.DisplayLayout.Bands(0).Columns.Count - 1
                UltraGrid2.DisplayLayout.Bands(0).Columns(x).SortComparer() = New NORVARELCompare
            Next
        Catch ex As Exception
        End Try
    End Sub

    Sub LoadPS()
        implementOurSort()

        Me.ReflictTemplateView()
        If Master.Lang = 1 Then
            ApplyLocale("Ar")
        End If

        ' The isFiltersSet flag makes this setup run only once, so later calls keep whatever MKT
        ' and Symbol filters the user has set; the first run clears any conditions on those two
        ' columns.
        If isFiltersSet = False Then
            isFiltersSet = True
            UltraGrid2.DisplayLayout.Bands(0).Override.RowFilterMode = RowFilterMode.AllRowsInBand
            UltraGrid2.DisplayLayout.Bands(0).Columns("MKT").AllowRowFiltering() = Infragistics.Win.DefaultableBoolean.True
            UltraGrid2.DisplayLayout.Bands(0).ColumnFilters("MKT").FilterConditions.Clear()
            UltraGrid2.DisplayLayout.Bands(0).Columns("Symbol").AllowRowFiltering() = Infragistics.Win.DefaultableBoolean.True
            UltraGrid2.DisplayLayout.Bands(0).ColumnFilters("Symbol").FilterConditions.Clear()
        End If
    End Sub

    ''' <summary>
    ''' This reload redoes only the sort comparers and the locale, leaving the template view and the
    ''' filters as they are.
    ''' </summary>
    Sub LoadPS2()
        implementOurSort()
        If Master.Lang = 1 Then
            ApplyLocale("Ar")
        End If
    End Sub

End Class
End Namespace
