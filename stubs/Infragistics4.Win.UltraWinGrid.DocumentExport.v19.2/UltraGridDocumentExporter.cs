// Stand-in for Infragistics.Win.UltraWinGrid.DocumentExport.UltraGridDocumentExporter
// (Infragistics4.Win.UltraWinGrid.DocumentExport.v19.2): the component, and Export to a PDF file
// that lists the grid's visible columns and the rows its filters let through, as plain text lines.
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Text;

namespace Infragistics.Win.UltraWinGrid.DocumentExport
{
    public enum GridExportFileFormat { PDF, XPS }

    public class UltraGridDocumentExporter : Component
    {
        public UltraGridDocumentExporter() { }
        public UltraGridDocumentExporter(IContainer container) : this() { container?.Add(this); }

        public void Export(UltraGrid grid, string fileName, GridExportFileFormat fileFormat)
        {
            var lines = new List<string>();
            // Only the first band and the grid's top-level rows are written here, so child rows
            // are left out, unlike the Infragistics exporter, which exports child bands too.
            var band = grid.DisplayLayout.Bands.Count > 0 ? grid.DisplayLayout.Bands[0] : null;
            if (band != null)
            {
                var columns = band.Columns.Where(c => !c.Hidden).OrderBy(c => c.Header.VisiblePosition).ThenBy(c => c.Index).ToList();
                lines.Add(string.Join(" | ", columns.Select(c => c.Header.Caption)));
                foreach (var row in grid.Rows)
                {
                    if (row.Hidden || row.IsFilteredOut) continue;
                    lines.Add(string.Join(" | ", columns.Select(c => System.Convert.ToString(row.Cells[c].Value))));
                }
            }
            // The fileFormat argument is ignored in this stub, which always writes a PDF of plain
            // text lines; the Infragistics exporter writes an XPS document when given
            // GridExportFileFormat.XPS.
            WritePdf(fileName, lines);
        }

        // One Helvetica text page per 50 lines on a landscape A4 page.
        private static void WritePdf(string fileName, List<string> lines)
        {
            var pages = new List<List<string>>();
            for (int i = 0; i < lines.Count || pages.Count == 0; i += 50) pages.Add(lines.Skip(i).Take(50).ToList());
            var objects = new List<string> { "<< /Type /Catalog /Pages 2 0 R >>", null, "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>" };
            var kids = new List<string>();
            foreach (var page in pages)
            {
                var text = new StringBuilder("BT /F1 8 Tf 10 TL 30 560 Td\n");
                foreach (var l in page) text.Append('(').Append(Escape(l)).Append(") Tj T*\n");
                text.Append("ET");
                objects.Add("<< /Length " + text.Length + " >>\nstream\n" + text + "\nendstream");
                objects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 842 595] /Resources << /Font << /F1 3 0 R >> >> /Contents " + objects.Count + " 0 R >>");
                kids.Add(objects.Count + " 0 R");
            }
            objects[1] = "<< /Type /Pages /Kids [" + string.Join(" ", kids) + "] /Count " + kids.Count + " >>";
            var pdf = new StringBuilder("%PDF-1.4\n");
            var offsets = new List<int>();
            for (int i = 0; i < objects.Count; i++)
            {
                offsets.Add(pdf.Length);
                pdf.Append(i + 1).Append(" 0 obj\n").Append(objects[i]).Append("\nendobj\n");
            }
            int xref = pdf.Length;
            pdf.Append("xref\n0 ").Append(objects.Count + 1).Append("\n0000000000 65535 f \n");
            foreach (var o in offsets) pdf.Append(o.ToString("D10")).Append(" 00000 n \n");
            pdf.Append("trailer\n<< /Size ").Append(objects.Count + 1).Append(" /Root 1 0 R >>\nstartxref\n").Append(xref).Append("\n%%EOF\n");
            File.WriteAllText(fileName, pdf.ToString(), Encoding.ASCII);
        }

        private static string Escape(string s)
        {
            var b = new StringBuilder();
            foreach (var ch in s ?? "") b.Append(ch > 126 ? "?" : ch == '(' || ch == ')' || ch == '\\' ? "\\" + ch : ch.ToString());
            return b.ToString();
        }
    }
}
