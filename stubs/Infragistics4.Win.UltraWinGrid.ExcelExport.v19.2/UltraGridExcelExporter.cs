// Stand-in for Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter and its
// ExportStarted event (Infragistics4.Win.UltraWinGrid.ExcelExport.v19.2): writes a grid's visible
// columns (header captions, then one line per visible row) into an Infragistics.Documents.Excel
// worksheet, with the header fonts and the cell text colours that the grid's appearances give;
// Export(grid, fileName) saves the workbook to that file.
using System;
using System.ComponentModel;
using System.Linq;
using Infragistics.Documents.Excel;

namespace Infragistics.Win.UltraWinGrid.ExcelExport
{
    public class ExportStartedEventArgs : EventArgs
    {
        public ExportStartedEventArgs(UltraGridLayout layout, Workbook workbook)
        { Layout = layout; Workbook = workbook; }
        public UltraGridLayout Layout { get; private set; }
        public Workbook Workbook { get; private set; }
    }
    public delegate void ExportStartedEventHandler(object sender, ExportStartedEventArgs e);

    public class UltraGridExcelExporter : Component
    {
        public UltraGridExcelExporter() { }
        public UltraGridExcelExporter(IContainer container) : this() { container?.Add(this); }

        public event ExportStartedEventHandler ExportStarted;

        /// <summary>Exports the grid to a new workbook saved as fileName (.xlsx or .xls by its extension).</summary>
        public Workbook Export(UltraGrid grid, string fileName)
        {
            var workbook = new Workbook();
            Export(grid, workbook.Worksheets.Add("Sheet1"), 0, 0);
            workbook.Save(fileName, null);
            return workbook;
        }

        public Workbook Export(UltraGrid grid, Worksheet worksheet) { return Export(grid, worksheet, 0, 0); }

        /// <summary>Writes the grid into worksheet from the given row and column on.</summary>
        public Workbook Export(UltraGrid grid, Worksheet worksheet, int startRow, int startColumn)
        {
            ExportStarted?.Invoke(this, new ExportStartedEventArgs(grid.DisplayLayout, worksheet.Workbook));
            var band = grid.DisplayLayout.Bands.Count > 0 ? grid.DisplayLayout.Bands[0] : null;
            if (band == null) return worksheet.Workbook;
            var columns = band.Columns.Where(c => !c.Hidden).OrderBy(c => c.Header.VisiblePosition).ThenBy(c => c.Index).ToList();
            int row = startRow;
            for (int i = 0; i < columns.Count; i++)
            {
                var cell = worksheet.Rows[row].Cells[startColumn + i];
                cell.Value = columns[i].Header.Caption;
                var font = columns[i].Header.Appearance?.FontData;
                if (font != null)
                {
                    if (!string.IsNullOrEmpty(font.Name)) cell.CellFormat.Font.Name = font.Name;
                    if (font.Bold == DefaultableBoolean.True) cell.CellFormat.Font.Bold = ExcelDefaultableBoolean.True;
                }
            }
            foreach (var gridRow in grid.Rows)
            {
                if (gridRow.Hidden || gridRow.IsFilteredOut) continue;
                row++;
                for (int i = 0; i < columns.Count; i++)
                {
                    var cell = worksheet.Rows[row].Cells[startColumn + i];
                    cell.Value = gridRow.Cells[columns[i]].Value;
                    var colour = columns[i].CellAppearance?.ForeColor ?? System.Drawing.Color.Empty;
                    if (!colour.IsEmpty) cell.CellFormat.Font.Color = colour;
                }
            }
            return worksheet.Workbook;
        }
    }
}
