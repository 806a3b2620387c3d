// Stand-in for Infragistics.Win.Misc.UltraGridBagLayoutPanel and UltraGridBagLayoutManager
// (Infragistics4.Win.Misc.v19.2): the panel lays its controls out in a grid, each in the column
// and row of its GridBagConstraint, columns as wide and rows as high as their widest / highest
// preferred size; ExpandToFitWidth / ExpandToFitHeight stretch the grid over the whole panel.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.Layout;

namespace Infragistics.Win.Misc
{
    public class UltraGridBagLayoutPanel : Panel, ISupportInitialize
    {
        private readonly Dictionary<Control, GridBagConstraint> constraints = new Dictionary<Control, GridBagConstraint>();
        private readonly Dictionary<Control, Size> preferred = new Dictionary<Control, Size>();
        private bool expandWidth, expandHeight;

        public bool ExpandToFitWidth { get { return expandWidth; } set { expandWidth = value; PerformLayout(); } }
        public bool ExpandToFitHeight { get { return expandHeight; } set { expandHeight = value; PerformLayout(); } }

        public void SetGridBagConstraint(Control control, GridBagConstraint constraint) { constraints[control] = constraint; PerformLayout(); }
        public void SetPreferredSize(Control control, Size size) { preferred[control] = size; PerformLayout(); }

        public void BeginInit() { SuspendLayout(); }
        public void EndInit() { ResumeLayout(); }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            var placed = Controls.Cast<Control>().Where(c => constraints.ContainsKey(c) && c.Visible).ToList();
            if (placed.Count == 0) return;
            // Each control fills a single cell here, because spans are not read; in the library a
            // constraint can span several columns or rows.
            int cols = placed.Max(c => constraints[c].OriginX) + 1, rows = placed.Max(c => constraints[c].OriginY) + 1;
            var widths = new float[cols];
            var heights = new float[rows];
            foreach (var c in placed)
            {
                var g = constraints[c];
                var size = SizeOf(c);
                widths[g.OriginX] = Math.Max(widths[g.OriginX], size.Width + g.Insets.Left + g.Insets.Right);
                heights[g.OriginY] = Math.Max(heights[g.OriginY], size.Height + g.Insets.Top + g.Insets.Bottom);
            }
            var area = DisplayRectangle;
            // In this stub extra space is shared out in proportion to the columns' and rows' own
            // sizes, not by the constraints' weights as in the library.
            Stretch(widths, expandWidth ? area.Width : 0);
            Stretch(heights, expandHeight ? area.Height : 0);
            foreach (var c in placed)
            {
                var g = constraints[c];
                var size = SizeOf(c);
                float x = area.Left + widths.Take(g.OriginX).Sum() + g.Insets.Left;
                float y = area.Top + heights.Take(g.OriginY).Sum() + g.Insets.Top;
                float w = widths[g.OriginX] - g.Insets.Left - g.Insets.Right;
                float h = heights[g.OriginY] - g.Insets.Top - g.Insets.Bottom;
                bool fillW = g.Fill == FillType.Horizontal || g.Fill == FillType.Both;
                bool fillH = g.Fill == FillType.Vertical || g.Fill == FillType.Both;
                int cw = fillW ? (int)w : Math.Min(size.Width, (int)w);
                int ch = fillH ? (int)h : Math.Min(size.Height, (int)h);
                // Controls that do not fill their cell are always centred in it here; the library
                // places them by the constraint's anchor.
                c.SetBounds((int)(x + (w - cw) / 2), (int)(y + (h - ch) / 2), cw, ch);
            }
        }

        private Size SizeOf(Control c) { Size s; return preferred.TryGetValue(c, out s) ? s : c.Size; }

        /// <summary>Scales the sizes so that together they fill total (when total is given).</summary>
        private static void Stretch(float[] sizes, int total)
        {
            float sum = sizes.Sum();
            if (total <= 0 || sum <= 0) return;
            for (int i = 0; i < sizes.Length; i++) sizes[i] = sizes[i] * total / sum;
        }
    }

    /// <summary>The manager component that the designer places beside grid-bag panels; the panels lay themselves out.</summary>
    public class UltraGridBagLayoutManager : Component, ISupportInitialize
    {
        public UltraGridBagLayoutManager() { }
        public UltraGridBagLayoutManager(IContainer container) : this() { container?.Add(this); }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
