// Stand-in for the Docs.Excel library's workbook model (ExcelWorkbook, its options, worksheets, rows
// and cells): only the members that 015 (frmMassPlacingOrders, frmMassPlacingTriggers) and this
// assembly's CSVWriter use. Reading .xlsx and .xls files is handed to NPOI.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Text;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;

namespace Docs.Excel
{
    public class ExcelWorkbook
    {
        internal WorkbookOptions _Options = new WorkbookOptions();
        internal List<ExcelWorksheet> _Worksheets = new List<ExcelWorksheet>();
        // Sum of the progress steps reported so far (per cent).
        internal float progressing;

        /// <summary>The licence code last handed in; it is only recorded.</summary>
        internal static string LicenseCode { get; private set; }

        public static void SetLicenseCode(string code)
        {
            LicenseCode = code;
        }

        public List<ExcelWorksheet> Worksheets
        {
            get { return _Worksheets; }
        }

        public static ExcelWorkbook ReadXLSX(string fileName)
        {
            using (FileStream stream = File.OpenRead(fileName))
            {
                return FromWorkbook(new XSSFWorkbook(stream));
            }
        }

        public static ExcelWorkbook ReadXLS(string fileName)
        {
            using (FileStream stream = File.OpenRead(fileName))
            {
                return FromWorkbook(new HSSFWorkbook(stream));
            }
        }

        private static ExcelWorkbook FromWorkbook(IWorkbook source)
        {
            ExcelWorkbook workbook = new ExcelWorkbook();
            for (int s = 0; s < source.NumberOfSheets; s++)
            {
                workbook._Worksheets.Add(new ExcelWorksheet(source.GetSheetAt(s)));
            }
            return workbook;
        }

        internal void OnProgress(float step)
        {
            progressing += step;
        }
    }

    internal class WorkbookOptions
    {
        internal Encoding CsvCharacterEncoding = Encoding.UTF8;
        internal char CsvDelimiter = ',';
    }

    public class ExcelWorksheet
    {
        internal List<ExcelRow> _Rows = new List<ExcelRow>();

        internal ExcelWorksheet(ISheet sheet)
        {
            for (int r = 0; r <= sheet.LastRowNum; r++)
            {
                _Rows.Add(new ExcelRow(sheet.GetRow(r)));
            }
        }

        /// <summary>
        /// One data row for every sheet row, the first (header) row included; columns Column1..N,
        /// as many as the widest row; an empty cell is DBNull.
        /// </summary>
        public DataTable WriteToDataTable()
        {
            DataTable table = new DataTable();
            int columns = 0;
            foreach (ExcelRow row in _Rows)
            {
                columns = Math.Max(columns, row.LastCellIndex);
            }
            for (int c = 0; c < columns; c++)
            {
                table.Columns.Add("Column" + (c + 1), typeof(object));
            }
            foreach (ExcelRow row in _Rows)
            {
                DataRow dataRow = table.NewRow();
                for (int c = 0; c < row.LastCellIndex; c++)
                {
                    dataRow[c] = row[c].Value ?? DBNull.Value;
                }
                table.Rows.Add(dataRow);
            }
            return table;
        }
    }

    internal class ExcelRow
    {
        private readonly List<ExcelCell> cells = new List<ExcelCell>();

        internal ExcelRow(IRow row)
        {
            if (row == null)
            {
                return;
            }
            for (int c = 0; c < row.LastCellNum; c++)
            {
                cells.Add(new ExcelCell(row.GetCell(c)));
            }
            // Trailing cells without a value do not count.
            while (cells.Count > 0 && cells[cells.Count - 1].Value == null)
            {
                cells.RemoveAt(cells.Count - 1);
            }
        }

        /// <summary>One past the last cell that holds a value (0 for an empty row).</summary>
        internal int LastCellIndex
        {
            get { return cells.Count; }
        }

        internal bool IsEmpty
        {
            get { return cells.Count == 0; }
        }

        internal ExcelCell this[int index]
        {
            get { return index < cells.Count ? cells[index] : new ExcelCell(null); }
        }
    }

    internal class ExcelCell
    {
        internal object Value;

        internal ExcelCell(ICell cell)
        {
            if (cell == null)
            {
                return;
            }
            CellType type = cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType;
            switch (type)
            {
                case CellType.Numeric:
                    if (DateUtil.IsCellDateFormatted(cell))
                        Value = cell.DateCellValue;
                    else
                        Value = cell.NumericCellValue;
                    break;
                case CellType.String:
                    Value = cell.StringCellValue;
                    break;
                case CellType.Boolean:
                    Value = cell.BooleanCellValue;
                    break;
            }
        }
    }
}
