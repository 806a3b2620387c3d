// Stand-in for Infragistics.Win.UltraWinGrid.UltraGridPrintDocument (Infragistics4.Win.UltraWinGrid.v19.2):
// a PrintDocument that prints its Grid as a table: the visible columns' captions, then one line per
// visible row, over as many pages as the rows take.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;

namespace Infragistics.Win.UltraWinGrid
{
    public class UltraGridPrintDocument : PrintDocument
    {
        private int nextRow;

        public UltraGridPrintDocument() { }
        public UltraGridPrintDocument(IContainer container) : this() { container?.Add(this); }

        public UltraGrid Grid { get; set; }

        protected override void OnBeginPrint(PrintEventArgs e) { nextRow = 0; base.OnBeginPrint(e); }

        /// <summary>
        /// Only the first band's visible rows print here, as plain 8-point text lines under a
        /// caption line. Infragistics prints the grid with its layout and appearances, and child
        /// rows too.
        /// </summary>
        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            var band = Grid != null && Grid.DisplayLayout.Bands.Count > 0 ? Grid.DisplayLayout.Bands[0] : null;
            if (band == null) { e.HasMorePages = false; return; }
            var columns = band.Columns.Where(c => !c.Hidden).OrderBy(c => c.Header.VisiblePosition).ThenBy(c => c.Index).ToList();
            var rows = Grid.Rows.Where(r => !r.Hidden && !r.IsFilteredOut).ToList();
            var bounds = e.MarginBounds;
            using (var font = new Font(Grid.Font.FontFamily, 8f))
            using (var bold = new Font(font, FontStyle.Bold))
            {
                float lineHeight = font.GetHeight(e.Graphics) + 4;
                float total = columns.Sum(c => (float)Math.Max(c.Width, 20));
                var widths = columns.Select(c => Math.Max(c.Width, 20) * bounds.Width / Math.Max(total, 1f)).ToList();
                var format = new StringFormat { Trimming = StringTrimming.EllipsisCharacter, FormatFlags = StringFormatFlags.NoWrap };
                float y = bounds.Top;
                DrawLine(e.Graphics, bold, format, columns.Select(c => c.Header.Caption).ToList(), widths, bounds.Left, y, lineHeight);
                y += lineHeight;
                e.Graphics.DrawLine(Pens.Black, bounds.Left, y - 2, bounds.Right, y - 2);
                while (nextRow < rows.Count && y + lineHeight <= bounds.Bottom)
                {
                    var row = rows[nextRow++];
                    DrawLine(e.Graphics, font, format, columns.Select(c => row.Cells[c].Text).ToList(), widths, bounds.Left, y, lineHeight);
                    y += lineHeight;
                }
            }
            e.HasMorePages = nextRow < rows.Count;
        }

        private static void DrawLine(Graphics g, Font font, StringFormat format, List<string> texts, List<float> widths, float x, float y, float height)
        {
            for (int i = 0; i < texts.Count; i++)
            {
                g.DrawString(texts[i] ?? "", font, Brushes.Black, new RectangleF(x, y, widths[i], height), format);
                x += widths[i];
            }
        }
    }
}
