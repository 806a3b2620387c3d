' Serves the main form with chart launching, drag forwarding and an Excel export of executions,
' all acting on controls and helpers the form already owns. Chart requests go through CallChart;
' the export runs only on demand and leaves the grids as it found them apart from header fonts.
' The export temporarily restyles two grids, writes them to a two-sheet workbook, saves and opens
' it, then restores captions, colours and visibility in a Finally block. Option Compare Text makes
' the string tests here, such as ActionX = "Add", case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabbedMdi
Imports System.ServiceModel
Imports Infragistics.Win
Imports ZalriVio
Imports ZalriVio.Serializer
Imports Infragistics.Win.UltraWinDock
Imports System.Drawing
Imports System.IO.Stream
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinEditors
Imports MeldeTo
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinChart

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Opens a chart for a fixed ticker id and the label "SABIC"; the id is kept in an Object and
    ''' turned back into text with CStr before the call.
    ''' </summary>
    Public Sub loadSabic()

        Dim x As Object

        x = ("12322")
        CallChart(CStr(x), ("SABIC"))


    End Sub


    ''' <summary>
    ''' Raises SendDragedItem with the four arguments unchanged, so handlers of that event receive
    ''' exactly what the caller passed.
    ''' </summary>
    Public Sub SendWLDragItem(ItemTypex As Integer, ItemNamex As String, ItemIdx As String, ItemObjx As Object)
        RaiseEvent SendDragedItem(ItemTypex, ItemNamex, ItemIdx, ItemObjx)

    End Sub
    ''' <summary>
    ''' The CompareOrReplaceChart dialog's result picks the path. OK with "Add" opens another chart,
    ''' OK with "Replace" closes the window hwnd and then opens the chart, and Yes opens a
    ''' comparison of the current and new symbols. Any other result does nothing.
    ''' </summary>
    Public Sub KillChildFormByHandler(SymbolX As String, TickerIDX As String, ActionX As String, hwnd As IntPtr, CurrentSymbol As String, CurrentTickID As String)
        Dim FRm As CompareOrReplaceChart = New CompareOrReplaceChart
        Dim Result As DialogResult = FRm.ShowDialog
        ' Only the stored result is used after this, so the dialog is disposed straight away.
        FRm.Dispose()

        If Result = Windows.Forms.DialogResult.OK Then
            ' An empty symbol or ticker id ends the OK path, but only after the user has already
            ' answered the dialog.
            If SymbolX = "" Or TickerIDX = "" Then Exit Sub
            If ActionX = "Add" Then
                CallChart(TickerIDX, SymbolX)
            ElseIf ActionX = "Replace" Then
                ' Sends WM_CLOSE to the given window before the new chart opens, so the new chart
                ' takes the old one's place.
                SendMessage(hwnd, WM_CLOSE, IntPtr.Zero, IntPtr.Zero)
                CallChart(TickerIDX, SymbolX)

            End If
        ElseIf Result = Windows.Forms.DialogResult.Yes Then
            ' Each label is symbol + "@" + TidVsMKT(ticker id). For example, ticker id "5" yields
            ' "Symbol@" followed by TidVsMKT(5). CInt throws if CurrentTickID or TickerIDX is not
            ' numeric.
            Dim ChartStudy As New Charting.frmCompareChart(CurrentSymbol + "@" + TidVsMKT(CInt(CurrentTickID)).ToString(), CurrentTickID, DataPath)
            ChartStudy.TicId2 = TickerIDX
            ChartStudy.Symbol2 = SymbolX + "@" + TidVsMKT(CInt(TickerIDX)).ToString

            ChartStudy.Show()
        End If

    End Sub


    Private Sub frmNewMaster3_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop


    End Sub

    Private Sub frmNewMaster3_DragOver(sender As Object, e As DragEventArgs) Handles Me.DragOver
    End Sub


    Public Sub SetRalmetecReadingFromChart(ralmetecStatus As Boolean)
        ralmetecReadingFromChart = ralmetecStatus
    End Sub


    ''' <summary>
    ''' Places band 0 headers fixed at the top of the exported layout.
    ''' </summary>
    Private Sub UltraGridExcelExporter1_ExportStarted(sender As Object, e As ExportStartedEventArgs) Handles UltraGridExcelExporter1.ExportStarted


        e.Layout.Bands(0).Override.HeaderPlacement = HeaderPlacement.FixedOnTop

    End Sub

    ''' <summary>
    ''' The order matters: grid styling and captions change before the save dialog, the writing
    ''' happens inside the inner Try, and the inner Finally undoes the changes. Any exception,
    ''' including one raised while restoring, ends in the outer Catch.
    ''' </summary>
    Public Sub ExportExcutionToExcel()

        Try


            Dim i As Integer

            For i = 0 To UltraGrid1.DisplayLayout.Bands(0).Columns.Count - 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(i).Header.Appearance.FontData.Name = "Verdana"
            Next


            ' Grouped-grid band 0 headers become bold Verdana for the export. The Finally block
            ' sets them to Arial and not bold, not to whatever they were before.
            For i = 0 To IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns.Count - 1
                IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns(i).Header.Appearance.FontData.Name = "Verdana"
                IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns(i).Header.Appearance.FontData.Bold = DefaultableBoolean.True

            Next
            For i = 0 To UltraGrid1.DisplayLayout.Bands(0).Columns.Count - 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(i).Header.Appearance.FontData.Name = "Verdana"
            Next

            ' The current fore colours are captured as Object before being turned white, and the
            ' Finally block casts them back to Color.
            Dim UgOrderStatusColor As Object = IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("Status").CellAppearance.ForeColor
            Dim UgOrderStatusColor1 As Object = IgroupComp.iGridgrouped.DisplayLayout.Bands(1).Columns("Status").CellAppearance.ForeColor
            Dim UgOrderTypeColor As Object = IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("Type").CellAppearance.ForeColor
            Dim UgOrdercurrencyColor As Object = UltraGrid1.DisplayLayout.Bands(0).Columns("Currncy").CellAppearance.ForeColor
            ' The dialog opens before the captions change, but Cancel is checked inside the inner
            ' Try. Exit Sub therefore still runs the Finally block that undoes the font and
            ' caption changes.
            Dim result As DialogResult = SaveFileDialog1.ShowDialog(Me)

            ' Each original caption is saved before the export caption replaces it, so the Finally
            ' block can put it back.
            Dim MarktOrdCaption As String = IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("MktOrdID").Header.Caption
            IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("MktOrdID").Header.Caption = "Market Order ID"
            Dim orderMCaption As String = IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("MKT").Header.Caption
            IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("MKT").Header.Caption = "Market"
            Dim OrderIdCaption As String = IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("OrderID").Header.Caption
            IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("OrderID").Header.Caption = "Order ID"
            Dim custodian As String = IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("Custodian").Header.Caption
            IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("Custodian").Header.Caption = "Custodian"

            Dim mktTicketCaption As String = IgroupComp.iGridgrouped.DisplayLayout.Bands(1).Columns("MktTicket").Header.Caption
            IgroupComp.iGridgrouped.DisplayLayout.Bands(1).Columns("MktTicket").Header.Caption = "MKT Ticket ID"
            IgroupComp.iGridgrouped.DisplayLayout.Bands(1).Columns("MktTicket").Header.Appearance.FontData.Bold = DefaultableBoolean.True

            Try
                If result = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub

                End If

                Dim fileName As String = SaveFileDialog1.FileName


                Dim MyWorkSheetName As String
                MyWorkSheetName = "Executions"
                ' Worksheets are added in the order "Executions" then "Summary", and the Export
                ' calls below use the indexes 0 and 1.
                Dim WorkBook As New Infragistics.Documents.Excel.Workbook()
                Dim WorkSheetGrouped As Infragistics.Documents.Excel.Worksheet = WorkBook.Worksheets.Add(MyWorkSheetName)
                Dim worksheetSummary As Infragistics.Documents.Excel.Worksheet = WorkBook.Worksheets.Add("Summary")


                ' Rows 0 and 1 hold a label and value block for the customer name and date. The
                ' grid export starts at row 2, so it does not overwrite these rows.
                WorkSheetGrouped.Rows(0).Cells(0).Value = "Customer Name: "
                WorkSheetGrouped.Columns(0).Width = 250


                WorkSheetGrouped.Rows(0).Cells(0).CellFormat.ShrinkToFit = ExcelDefaultableBoolean.False
                WorkSheetGrouped.Rows(0).Cells(0).CellFormat.Font.Bold = ExcelDefaultableBoolean.True
                WorkSheetGrouped.Rows(0).Cells(1).Value = TLlblNAme.Text

                WorkSheetGrouped.Rows(0).Cells(1).CellFormat.Alignment = Infragistics.Documents.Excel.HorizontalCellAlignment.Left
                WorkSheetGrouped.Rows(0).Cells(1).CellFormat.VerticalAlignment = Infragistics.Documents.Excel.VerticalCellAlignment.Center

                WorkSheetGrouped.Rows(0).Cells(1).CellFormat.Font.Bold = ExcelDefaultableBoolean.True
                WorkSheetGrouped.Rows(1).Cells(0).Value = "Executions for: "
                WorkSheetGrouped.Rows(1).Cells(1).Value = Now.ToLongDateString
                WorkSheetGrouped.Rows(1).Cells(1).CellFormat.Alignment = Infragistics.Documents.Excel.HorizontalCellAlignment.Left
                WorkSheetGrouped.Rows(1).Cells(1).CellFormat.VerticalAlignment = Infragistics.Documents.Excel.VerticalCellAlignment.Center
                WorkSheetGrouped.Rows(1).Cells(0).CellFormat.Font.Bold = ExcelDefaultableBoolean.True
                WorkSheetGrouped.Rows(1).Cells(1).CellFormat.Font.Bold = ExcelDefaultableBoolean.True

                ' Column 0 of band 0 is hidden while exporting. The Finally block sets it visible
                ' again whether or not it was hidden before.
                Me.IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns(0).Hidden = True

                IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("Status").CellAppearance.ForeColor = Color.White
                IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("Type").CellAppearance.ForeColor = Color.White
                UltraGrid1.DisplayLayout.Bands(0).Columns("Currncy").CellAppearance.ForeColor = Color.White

                IgroupComp.iGridgrouped.DisplayLayout.Bands(1).Columns("Status").CellAppearance.ForeColor = Color.White

                ' The grouped grid goes to "Executions" starting at row 2, column 0. UltraGrid1
                ' goes to "Summary" at the exporter's default position.
                UltraGridExcelExporter1.Export(Me.IgroupComp.iGridgrouped, WorkBook.Worksheets(0), 2, 0)

                UltraGridExcelExporter1.Export(Me.UltraGrid1, WorkBook.Worksheets(1))

                ' These widths are applied after both exports, so they are the values the saved
                ' file keeps for those columns. ShrinkToFit on the label cell is switched back on
                ' once column 0 is widened.
                WorkSheetGrouped.Columns(0).Width = 6000
                WorkSheetGrouped.Rows(0).Cells(0).CellFormat.ShrinkToFit = ExcelDefaultableBoolean.True

                WorkSheetGrouped.Columns(5).Width = 3000
                WorkSheetGrouped.Columns(7).Width = 3000
                WorkSheetGrouped.Columns(8).Width = 3000
                WorkSheetGrouped.Columns(9).Width = 6000
                WorkSheetGrouped.Columns(10).Width = 4000

                ' Saves to the chosen path, then opens the file through the shell's default
                ' handler for its type.
                WorkBook.Save(fileName, Nothing)
                System.Diagnostics.Process.Start(fileName)
            Finally
                ' Runs on success, cancel or error, so the on-screen grid always gets column 0,
                ' the colours and the captions back.
                Me.IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns(0).Hidden = False


                IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("Status").CellAppearance.ForeColor = CType(UgOrderStatusColor, Color)
                IgroupComp.iGridgrouped.DisplayLayout.Bands(1).Columns("Status").CellAppearance.ForeColor = CType(UgOrderStatusColor1, Color)

                IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("Type").CellAppearance.ForeColor = CType(UgOrderTypeColor, Color)
                UltraGrid1.DisplayLayout.Bands(0).Columns("Currncy").CellAppearance.ForeColor = CType(UgOrdercurrencyColor, Color)

                ' Header fonts are reset to Arial and bold is cleared rather than restored from
                ' captured values.
                For i = 0 To UltraGrid1.DisplayLayout.Bands(0).Columns.Count - 1
                    UltraGrid1.DisplayLayout.Bands(0).Columns(i).Header.Appearance.FontData.Name = "Arial"
                Next


                For i = 0 To IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns.Count - 1
                    IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns(i).Header.Appearance.FontData.Name = "Arial"
                    IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns(i).Header.Appearance.FontData.Bold = DefaultableBoolean.False

                Next

                IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("MktOrdID").Header.Caption = MarktOrdCaption
                IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("MKT").Header.Caption = orderMCaption
                IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("Custodian").Header.Caption = custodian

                IgroupComp.iGridgrouped.DisplayLayout.Bands(0).Columns("OrderID").Header.Caption = OrderIdCaption

                IgroupComp.iGridgrouped.DisplayLayout.Bands(1).Columns("MktTicket").Header.Caption = mktTicketCaption
                IgroupComp.iGridgrouped.DisplayLayout.Bands(1).Columns("MktTicket").Header.Appearance.FontData.Bold = DefaultableBoolean.False
            End Try
        Catch ex As Exception
            ' Shows the full exception text, stack included, in a message box. The export stops,
            ' but the grid has already been restored by the inner Finally.
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Serializes the MyTickers list to Tickers.Cybenix under SetFolder + DataPath. Any exception
    ''' is caught and ignored, so callers get no signal that the file was not written.
    ''' </summary>
    Public Sub ChartRequestData()

        Try
            ' Request Data Tickers
            SerializeTickers(SetFolder + DataPath + "\Tickers.Cybenix", MyTickers.ToList)

        Catch ex As Exception

        End Try

    End Sub


End Class
End Namespace
