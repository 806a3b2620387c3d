' Tests that a helper builds a small .xlsx with NPOI and the Docs.Excel library reads it back,
' into a DataTable or as CSV text. A separate test writes two horizontal page breaks through
' PageBreakWriter and checks the bytes it emits. Each test makes its own workbook or stream, so no
' state passes between them.
Imports System.Data
Imports System.IO
Imports System.Text
Imports NPOI.XSSF.UserModel
Imports Xunit

Public Class DocsExcelTests

    ' Writes a one-sheet .xlsx with the given rows (Nothing leaves a cell out) and returns its path.
    Private Shared Function WriteXlsx(rows As Object()()) As String
        Dim book As New XSSFWorkbook()
        Dim sheet = book.CreateSheet("Orders")
        For r = 0 To rows.Length - 1
            Dim row = sheet.CreateRow(r)
            For c = 0 To rows(r).Length - 1
                ' Strings are checked first; any other non-Nothing value goes through CDbl, and
                ' Nothing creates no cell, so the reader sees a gap.
                If TypeOf rows(r)(c) Is String Then
                    row.CreateCell(c).SetCellValue(CStr(rows(r)(c)))
                ElseIf rows(r)(c) IsNot Nothing Then
                    row.CreateCell(c).SetCellValue(CDbl(rows(r)(c)))
                End If
            Next
        Next
        ' A GUID name gives each call its own file, so tests running side by side never write the
        ' same path.
        Dim fileName = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
        Using fs = File.Create(fileName)
            book.Write(fs)
        End Using
        Return fileName
    End Function

    <Fact>
    Public Sub ReadsOrderSheetLikeMassPlacingOrders()
        Dim fileName = WriteXlsx({New Object() {"UserID", "BuySell", "Quantity"}, New Object() {1001.0, "Buy", 250.0}})
        ' The steps of frmMassPlacingOrders.ReadExcelFile.
        Docs.Excel.ExcelWorkbook.SetLicenseCode("YOUR-LICENSE-CODE")
        Dim wb = Docs.Excel.ExcelWorkbook.ReadXLSX(fileName)
        Dim mydt As DataTable = wb.Worksheets(0).WriteToDataTable()

        Assert.Equal(3, mydt.Columns.Count)
        Assert.Equal("BuySell", mydt.Rows(0).Item(1).ToString())
        Assert.Equal("1001", mydt.Rows(1).Item(0).ToString())
        ' Val reads the number at the start of the cell text, so this holds however the reader
        ' formats 250.
        Assert.Equal(250, Val(mydt.Rows(1).Item(2).ToString()))
    End Sub

    <Fact>
    Public Sub CsvWriterQuotesDelimiterAndKeepsColumns()
        Dim fileName = WriteXlsx({New Object() {"a,b", Nothing, "say ""hi"", ok", "plain"}, New Object() {}, New Object() {"x", "6"" pipe"}})
        Dim wb = Docs.Excel.ExcelWorkbook.ReadXLSX(fileName)
        Dim ms As New MemoryStream()
        Docs.Excel.CSVWriter.Write(ms, wb)

        ' Fields with a comma or a quote are wrapped in quotes, with inner quotes doubled. The
        ' missing cell becomes an empty field, the empty row a bare line feed, and every row ends
        ' in a line feed.
        Assert.Equal("""a,b"",,""say """"hi"""", ok"",plain" & vbLf & vbLf & "x,""6"""" pipe""" & vbLf, Encoding.UTF8.GetString(ms.ToArray()))
        Assert.Equal(100.0F, wb.progressing)
    End Sub

    <Fact>
    Public Sub PageBreakWriterWritesSortedRecord()
        Dim breaks As New Docs.Excel.HorizontalPageBreakCollection()
        breaks.pageBreaks.Add(New Docs.Excel.HorizontalPageBreak With {.Row = 40, .FirstColumn = 0, .LastColumn = 255})
        breaks.pageBreaks.Add(New Docs.Excel.HorizontalPageBreak With {.Row = 20, .FirstColumn = 0, .LastColumn = 255})
        Dim ms As New MemoryStream()
        Docs.Excel.PageBreakWriter.Write(New Docs.Excel.WorkbookWriter(ms), breaks)

        Dim words = Enumerable.Range(0, CInt(ms.Length \ 2)).Select(Function(i) BitConverter.ToInt16(ms.ToArray(), i * 2)).ToArray()
        ' Length 14 counts the break count plus two breaks of six bytes each (2 + 2×6). The break
        ' at row 20 comes before the one at row 40, although it was added second.
        Assert.Equal(New Short() {&H1B, 14, 2, 20, 0, 255, 40, 0, 255}, words)
    End Sub
End Class
