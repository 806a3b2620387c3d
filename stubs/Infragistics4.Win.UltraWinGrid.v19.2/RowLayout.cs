// Stand-in for RowLayout, RowLayoutColumnInfo, RowScrollRegion and the grid's own UI element of
// Infragistics.Win.UltraWinGrid (Infragistics4.Win.UltraWinGrid.v19.2). The row-layout settings are
// kept as set (the stand-in grid lays cells out in plain columns); the scroll region reads and moves
// the grid's first shown row; the grid element finds the cell under a point.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public class RowLayoutColumnInfo
    {
        public RowLayoutColumnInfo() { }
        public RowLayoutColumnInfo(RowLayoutColumnInfoContext context, string key, int index, DefaultableBoolean allowMoving) { Context = context; Key = key; }
        public RowLayoutColumnInfoContext Context { get; set; }
        public string Key { get; set; }
        public int OriginX { get; set; }
        public int OriginY { get; set; }
        public int SpanX { get; set; }
        public int SpanY { get; set; }
        public int LabelSpan { get; set; }
        public object ParentGroup { get; set; }
        public Size PreferredCellSize { get; set; }
        public Size MinimumCellSize { get; set; }
        public Size PreferredLabelSize { get; set; }
        public Size MinimumLabelSize { get; set; }
        public Size ActualLabelSize { get; set; }
        public RowLayoutSizing AllowCellSizing { get; set; }
        public RowLayoutSizing AllowLabelSizing { get; set; }
    }

    public class RowLayoutColumnInfosCollection : List<RowLayoutColumnInfo>
    {
        public void AddRange(RowLayoutColumnInfo[] infos) { base.AddRange(infos); }
    }

    public class RowLayout
    {
        public RowLayout(string key) { Key = key; }
        public string Key { get; set; }
        public RowLayoutStyle RowLayoutStyle { get; set; }
        public RowLayoutColumnInfosCollection ColumnInfos { get; } = new RowLayoutColumnInfosCollection();
    }

    public class RowLayoutsCollection : List<RowLayout>
    {
        public void AddRange(RowLayout[] layouts) { base.AddRange(layouts); }
    }

    /// <summary>The scrolling area of the grid's rows.</summary>
    public class RowScrollRegion
    {
        private readonly DataGridView grid;
        internal RowScrollRegion(DataGridView grid) { this.grid = grid; }

        /// <summary>The index of the first row shown.</summary>
        public int ScrollPosition
        {
            get { return grid.FirstDisplayedScrollingRowIndex < 0 ? 0 : grid.FirstDisplayedScrollingRowIndex; }
            set { if (value >= 0 && value < grid.Rows.Count) grid.FirstDisplayedScrollingRowIndex = value; }
        }

        /// <summary>Scrolls the rows a line or a page up or down, or to the top or bottom.</summary>
        public void Scroll(RowScrollAction action)
        {
            int first = ScrollPosition, page = Math.Max(1, grid.DisplayedRowCount(false));
            switch (action)
            {
                case RowScrollAction.LineUp: ScrollPosition = first - 1; break;
                case RowScrollAction.LineDown: ScrollPosition = first + 1; break;
                case RowScrollAction.PageUp: ScrollPosition = Math.Max(0, first - page); break;
                case RowScrollAction.PageDown: ScrollPosition = Math.Min(grid.Rows.Count - 1, first + page); break;
                case RowScrollAction.Top: ScrollPosition = 0; break;
                case RowScrollAction.Bottom: ScrollPosition = grid.Rows.Count - 1; break;
            }
        }

        public void ScrollRowIntoView(UltraGridRow row)
        {
            var r = row?.ViewRow;
            if (r == null || !r.Visible) return;
            int first = grid.FirstDisplayedScrollingRowIndex, shown = grid.DisplayedRowCount(false);
            if (r.Index < first || r.Index >= first + shown) grid.FirstDisplayedScrollingRowIndex = r.Index;
        }
    }

    /// <summary>The element of the whole grid; its children are made on request for the cell under a point.</summary>
    public class GridUIElement : UIElement
    {
        private readonly UltraGrid grid;
        internal GridUIElement(UltraGrid grid) : base(null, Rectangle.Empty, grid) { this.grid = grid; Control = grid; }

        public override UIElement ElementFromPoint(Point point)
        {
            Rect = grid.ClientRectangle;
            ChildElements.Clear();
            var hit = grid.HitTest(point.X, point.Y);
            if (hit.RowIndex < 0 || hit.ColumnIndex < 0 || hit.RowIndex >= grid.Rows.Count) return Rect.Contains(point) ? this : null;
            var row = grid.Rows[hit.RowIndex];
            var rowElement = row.GetUIElement();
            ChildElements.Add(rowElement);
            var cell = row.Cells[grid.Columns[hit.ColumnIndex].Name];
            var cellElement = new CellUIElement(rowElement, grid.GetCellDisplayRectangle(hit.ColumnIndex, hit.RowIndex, false), cell) { Control = grid };
            // An editor button under the point is the element (its context the button).
            var r = cellElement.Rect;
            var pad = ((DataGridView)grid)[hit.ColumnIndex, hit.RowIndex].InheritedStyle.Padding; // the room of a group line or footer holds no buttons
            if (cell.Editor is EditorWithText editor)
                foreach (var b in editor.ButtonRects(new Rectangle(r.X, r.Y + pad.Top, r.Width, r.Height - pad.Vertical)))
                    if (b.Key.Enabled && b.Value.Contains(point)) return new UIElement(cellElement, b.Value, b.Key) { Control = grid };
            return cellElement;
        }
    }
}
