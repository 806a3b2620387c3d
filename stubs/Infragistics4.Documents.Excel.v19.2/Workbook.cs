// Stand-in for Infragistics.Documents.Excel (Infragistics4.Documents.Excel.v19.2): a workbook of
// worksheets whose rows, cells, cell formats and column widths the caller sets; Save hands the
// file format on to NPOI (.xlsx as Office Open XML, any other name as the Excel 97-2003 .xls).
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;

namespace Infragistics.Documents.Excel
{
    /// <summary>
    /// Holds a workbook model whose rows, cells and columns are created the first time their index
    /// is read and are kept sorted by index, while worksheets come only from Add, which refuses a
    /// name already used in any letter case. Save walks that model into an NPOI workbook,
    /// converting each cell value and giving every distinct non-default cell format one shared NPOI
    /// style, looked up by a text key.
    /// </summary>
    public enum ExcelDefaultableBoolean { Default, True, False }
    public enum HorizontalCellAlignment { Default, General, Left, Center, Right, Fill, Justify, CenterAcrossSelection, Distributed }
    public enum VerticalCellAlignment { Default, Top, Center, Bottom, Justify, Distributed }

    public class WorkbookFont
    {
        public string Name { get; set; }
        public ExcelDefaultableBoolean Bold { get; set; }
        /// <summary>The text colour; Empty leaves Excel's automatic colour.</summary>
        public System.Drawing.Color Color { get; set; } = System.Drawing.Color.Empty;
    }

    public class WorksheetCellFormat
    {
        public HorizontalCellAlignment Alignment { get; set; }
        public VerticalCellAlignment VerticalAlignment { get; set; }
        public ExcelDefaultableBoolean ShrinkToFit { get; set; }
        public WorkbookFont Font { get; } = new WorkbookFont();
    }

    public class WorksheetCell
    {
        internal WorksheetCell(WorksheetRow row, int index) { Row = row; ColumnIndex = index; }
        public WorksheetRow Row { get; private set; }
        public int ColumnIndex { get; private set; }
        public object Value { get; set; }
        public WorksheetCellFormat CellFormat { get; } = new WorksheetCellFormat();
    }

    public class WorksheetCellCollection : IEnumerable<WorksheetCell>
    {
        private readonly SortedDictionary<int, WorksheetCell> cells = new SortedDictionary<int, WorksheetCell>();
        private readonly WorksheetRow row;
        internal WorksheetCellCollection(WorksheetRow row) { this.row = row; }
        public WorksheetCell this[int index]
        {
            get
            {
                WorksheetCell c;
                if (!cells.TryGetValue(index, out c)) cells[index] = c = new WorksheetCell(row, index);
                return c;
            }
        }
        public IEnumerator<WorksheetCell> GetEnumerator() { return cells.Values.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class WorksheetRow
    {
        internal WorksheetRow(Worksheet sheet, int index) { Worksheet = sheet; Index = index; Cells = new WorksheetCellCollection(this); }
        public Worksheet Worksheet { get; private set; }
        public int Index { get; private set; }
        public WorksheetCellCollection Cells { get; private set; }
    }

    public class WorksheetRowCollection : IEnumerable<WorksheetRow>
    {
        private readonly SortedDictionary<int, WorksheetRow> rows = new SortedDictionary<int, WorksheetRow>();
        private readonly Worksheet sheet;
        internal WorksheetRowCollection(Worksheet sheet) { this.sheet = sheet; }
        public WorksheetRow this[int index]
        {
            get
            {
                WorksheetRow r;
                if (!rows.TryGetValue(index, out r)) rows[index] = r = new WorksheetRow(sheet, index);
                return r;
            }
        }
        public IEnumerator<WorksheetRow> GetEnumerator() { return rows.Values.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class WorksheetColumn
    {
        internal WorksheetColumn(int index) { Index = index; }
        public int Index { get; private set; }
        /// <summary>In 1/256 of a character's width; -1 leaves the default width.</summary>
        public int Width { get; set; } = -1;
    }

    public class WorksheetColumnCollection : IEnumerable<WorksheetColumn>
    {
        private readonly SortedDictionary<int, WorksheetColumn> columns = new SortedDictionary<int, WorksheetColumn>();
        public WorksheetColumn this[int index]
        {
            get
            {
                WorksheetColumn c;
                if (!columns.TryGetValue(index, out c)) columns[index] = c = new WorksheetColumn(index);
                return c;
            }
        }
        public IEnumerator<WorksheetColumn> GetEnumerator() { return columns.Values.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class Worksheet
    {
        internal Worksheet(Workbook workbook, string name) { Workbook = workbook; Name = name; Rows = new WorksheetRowCollection(this); }
        public Workbook Workbook { get; private set; }
        public string Name { get; set; }
        public WorksheetRowCollection Rows { get; private set; }
        public WorksheetColumnCollection Columns { get; } = new WorksheetColumnCollection();
    }

    public class WorksheetCollection : IEnumerable<Worksheet>
    {
        private readonly List<Worksheet> sheets = new List<Worksheet>();
        private readonly Workbook workbook;
        internal WorksheetCollection(Workbook workbook) { this.workbook = workbook; }
        public int Count { get { return sheets.Count; } }
        public Worksheet this[int index] { get { return sheets[index]; } }
        public Worksheet this[string name] { get { return sheets.First(s => string.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase)); } }
        public Worksheet Add(string name)
        {
            if (sheets.Any(s => string.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase)))
                throw new ArgumentException("The workbook already has a worksheet named '" + name + "'.", "name");
            var s = new Worksheet(workbook, name);
            sheets.Add(s);
            return s;
        }
        public IEnumerator<Worksheet> GetEnumerator() { return sheets.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class Workbook
    {
        public Workbook() { Worksheets = new WorksheetCollection(this); }
        public WorksheetCollection Worksheets { get; private set; }

        /// <summary>Writes the workbook to fileName: .xlsx as Office Open XML, anything else as .xls.</summary>
        public void Save(string fileName, object saveOptions)
        {
            // This stub picks the file format from the extension, unlike Infragistics, which
            // writes the format set on the workbook itself.
            IWorkbook book = string.Equals(Path.GetExtension(fileName), ".xlsx", StringComparison.OrdinalIgnoreCase)
                ? (IWorkbook)new XSSFWorkbook() : new HSSFWorkbook();
            var styles = new Dictionary<string, ICellStyle>();
            foreach (var sheet in Worksheets)
            {
                var target = book.CreateSheet(sheet.Name);
                foreach (var column in sheet.Columns)
                    if (column.Width >= 0) target.SetColumnWidth(column.Index, Math.Min(column.Width, 255 * 256));
                foreach (var row in sheet.Rows)
                {
                    var targetRow = target.GetRow(row.Index) ?? target.CreateRow(row.Index);
                    foreach (var cell in row.Cells)
                    {
                        var targetCell = targetRow.CreateCell(cell.ColumnIndex);
                        SetValue(targetCell, cell.Value);
                        var style = StyleFor(book, styles, cell.CellFormat);
                        if (style != null) targetCell.CellStyle = style;
                    }
                }
            }
            if (book.NumberOfSheets == 0) book.CreateSheet("Sheet1");
            using (var stream = File.Create(fileName)) book.Write(stream);
        }

        private static void SetValue(ICell cell, object value)
        {
            if (value == null || value is DBNull) return;
            // A DateTime is written as "yyyy-MM-dd HH:mm:ss" text in this stub, unlike
            // Infragistics, which stores it as a date value.
            if (value is bool) cell.SetCellValue((bool)value);
            else if (value is DateTime) cell.SetCellValue(((DateTime)value).ToString("yyyy-MM-dd HH:mm:ss"));
            else if (value is byte || value is short || value is int || value is long || value is float || value is double || value is decimal
                     || value is sbyte || value is ushort || value is uint || value is ulong)
                cell.SetCellValue(Convert.ToDouble(value));
            else cell.SetCellValue(Convert.ToString(value));
        }

        /// <summary>One NPOI style per distinct format that differs from the default.</summary>
        private static ICellStyle StyleFor(IWorkbook book, Dictionary<string, ICellStyle> styles, WorksheetCellFormat f)
        {
            var font = f.Font;
            if (f.Alignment == HorizontalCellAlignment.Default && f.VerticalAlignment == VerticalCellAlignment.Default
                && f.ShrinkToFit != ExcelDefaultableBoolean.True && font.Bold != ExcelDefaultableBoolean.True
                && string.IsNullOrEmpty(font.Name) && font.Color.IsEmpty) return null;
            string key = f.Alignment + "|" + f.VerticalAlignment + "|" + f.ShrinkToFit + "|" + font.Bold + "|" + font.Name + "|" + font.Color.ToArgb();
            ICellStyle style;
            if (styles.TryGetValue(key, out style)) return style;
            style = book.CreateCellStyle();
            switch (f.Alignment)
            {
                case HorizontalCellAlignment.General: style.Alignment = HorizontalAlignment.General; break;
                case HorizontalCellAlignment.Left: style.Alignment = HorizontalAlignment.Left; break;
                case HorizontalCellAlignment.Center: style.Alignment = HorizontalAlignment.Center; break;
                case HorizontalCellAlignment.Right: style.Alignment = HorizontalAlignment.Right; break;
                case HorizontalCellAlignment.Fill: style.Alignment = HorizontalAlignment.Fill; break;
                case HorizontalCellAlignment.Justify: style.Alignment = HorizontalAlignment.Justify; break;
                case HorizontalCellAlignment.CenterAcrossSelection: style.Alignment = HorizontalAlignment.CenterSelection; break;
                case HorizontalCellAlignment.Distributed: style.Alignment = HorizontalAlignment.Distributed; break;
            }
            switch (f.VerticalAlignment)
            {
                case VerticalCellAlignment.Top: style.VerticalAlignment = VerticalAlignment.Top; break;
                case VerticalCellAlignment.Center: style.VerticalAlignment = VerticalAlignment.Center; break;
                case VerticalCellAlignment.Bottom: style.VerticalAlignment = VerticalAlignment.Bottom; break;
                case VerticalCellAlignment.Justify: style.VerticalAlignment = VerticalAlignment.Justify; break;
                case VerticalCellAlignment.Distributed: style.VerticalAlignment = VerticalAlignment.Distributed; break;
            }
            style.ShrinkToFit = f.ShrinkToFit == ExcelDefaultableBoolean.True;
            if (font.Bold == ExcelDefaultableBoolean.True || !string.IsNullOrEmpty(font.Name) || !font.Color.IsEmpty)
            {
                var target = book.CreateFont();
                target.IsBold = font.Bold == ExcelDefaultableBoolean.True;
                if (!string.IsNullOrEmpty(font.Name)) target.FontName = font.Name;
                if (!font.Color.IsEmpty) target.Color = NearestColour(font.Color);
                style.SetFont(target);
            }
            styles[key] = style;
            return style;
        }

        /// <summary>The nearest of the indexed palette colours that both file formats take.</summary>
        private static short NearestColour(System.Drawing.Color c)
        {
            short best = IndexedColors.Black.Index;
            int bestDistance = int.MaxValue;
            foreach (var ic in new[] { IndexedColors.Black, IndexedColors.White, IndexedColors.Red, IndexedColors.Green, IndexedColors.Blue,
                                       IndexedColors.Yellow, IndexedColors.Orange, IndexedColors.Grey50Percent, IndexedColors.DarkRed,
                                       IndexedColors.DarkGreen, IndexedColors.DarkBlue, IndexedColors.Brown })
            {
                var rgb = ic.RGB;
                int d = (rgb[0] - c.R) * (rgb[0] - c.R) + (rgb[1] - c.G) * (rgb[1] - c.G) + (rgb[2] - c.B) * (rgb[2] - c.B);
                if (d < bestDistance) { bestDistance = d; best = ic.Index; }
            }
            return best;
        }
    }
}
