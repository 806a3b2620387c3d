/*
 * Writes the first worksheet of a workbook to a stream as CSV text, one line per row, using the
 * workbook's delimiter and encoding options. Each row is built as a string cell by cell, then
 * written through a BinaryWriter, with progress reported every ten rows.
 */
using System;
using System.Linq;
using System.IO;
namespace Docs.Excel
{
    internal class CSVWriter
    {
        public static void Write(Stream csvStream, ExcelWorkbook workbook)
        {
            object data;
            BinaryWriter bwriter = new BinaryWriter(csvStream, workbook._Options.CsvCharacterEncoding);
            string row = "";

            int RowCount = workbook._Worksheets[0]._Rows.Count;
            int TotalCellsCount;
            float progress = 98f;
            // The step uses integer division: 250 rows give 98 / 25 = 3.92 per report.
            if (RowCount > 10)
                progress = 98f / (RowCount / 10);

            for (int r = 0; r < RowCount; r++)
            {
                if (workbook._Worksheets[0]._Rows[r].IsEmpty)
                {
                    // An empty row still emits a newline, so later rows keep their line positions.
                    bwriter.Write('\n');
                    continue;
                }

                TotalCellsCount = workbook._Worksheets[0]._Rows[r].LastCellIndex;
                for (int c = 0; c < TotalCellsCount; c++)
                {
                    data = workbook._Worksheets[0]._Rows[r][c].Value;
                    if (data != null)
                    {
                        // A value holding the delimiter, a quote, CR or LF is quoted with inner
                        // quotes doubled, so a"b becomes "a""b".
                        if (data.ToString().Contains(workbook._Options.CsvDelimiter.ToString()) || data.ToString().Contains("\n") || data.ToString().Contains("\"") || data.ToString().Contains("\r"))
                        {
                            row += "\"" + data.ToString().Replace("\"", "\"\"") + "\"";
                        }
                        else
                            row += data.ToString();

                        if (c < TotalCellsCount - 1)
                            row += workbook._Options.CsvDelimiter;
                    }
                    else
                    {
                        // A null cell still gets its delimiter, so later columns keep their
                        // positions.
                        if (c < TotalCellsCount - 1)
                            row += workbook._Options.CsvDelimiter;
                    }
                }
                if ((r + 1) % 10 == 0)
                    workbook.OnProgress(progress);
                bwriter.Write(row.ToCharArray());
                bwriter.Write('\n');

                row = "";
            }

            workbook.OnProgress(100f - workbook.progressing);
        }
    }
}
