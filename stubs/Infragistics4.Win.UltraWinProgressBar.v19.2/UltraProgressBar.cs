// Stand-in for Infragistics.Win.UltraWinProgressBar.UltraProgressBar (Infragistics4.Win.UltraWinProgressBar.v19.2):
// a WinForms ProgressBar with a text and a fill appearance. Set as a grid cell's editor component it
// draws the cell as a bar filled Value/Maximum of its width in the fill colour, with its text over it; set as a
// column's, shared by its cells, it draws each cell's value.
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinProgressBar
{
    public enum ProgressBarStyle { Default, Continuous, Segmented, SegmentedPartial, Marquee }

    public class UltraProgressBar : ProgressBar, IProvidesEmbeddableEditor
    {
        public UltraProgressBar() { Editor = new BarEditor(this); }

        public Appearance FillAppearance { get; set; } = new Appearance();
        public Appearance Appearance { get; set; } = new Appearance();
        public DefaultableBoolean UseOsThemes { get; set; }
        public bool UseAppStyling { get; set; }
        public TextRenderingMode TextRenderingMode { get; set; }
        public bool TextVisible { get; set; } = true;
        /// <summary>Continuous, segmented or marquee (moving, for work of unknown length) bar.</summary>
        public new ProgressBarStyle Style
        {
            get { return style; }
            set
            {
                style = value;
                base.Style = value == ProgressBarStyle.Continuous ? System.Windows.Forms.ProgressBarStyle.Continuous
                    : value == ProgressBarStyle.Marquee ? System.Windows.Forms.ProgressBarStyle.Marquee : System.Windows.Forms.ProgressBarStyle.Blocks;
            }
        }
        private ProgressBarStyle style;
        public EmbeddableEditorBase Editor { get; private set; }

        private class BarEditor : EmbeddableEditorBase
        {
            private readonly UltraProgressBar bar;
            public BarEditor(UltraProgressBar bar) : base(null) { this.bar = bar; }

            public override bool PaintCell(Graphics g, Rectangle bounds, Font font) { return Paint(g, bounds, font, bar.Value, bar.Text); }

            /// <summary>As a column's editor the bar shows each cell's value, which "[Value]" in its text stands for.</summary>
            public override bool PaintCell(Graphics g, Rectangle bounds, Font font, object value)
            {
                double v;
                if (value == null || !double.TryParse(System.Convert.ToString(value), out v)) return PaintCell(g, bounds, font);
                return Paint(g, bounds, font, (int)System.Math.Max(bar.Minimum, System.Math.Min(bar.Maximum, v)), (bar.Text ?? "").Replace("[Value]", System.Convert.ToString(value)));
            }

            private bool Paint(Graphics g, Rectangle bounds, Font font, int value, string text)
            {
                int range = bar.Maximum - bar.Minimum;
                int filled = range <= 0 ? 0 : (int)((long)(value - bar.Minimum) * bounds.Width / range);
                var fill = bar.FillAppearance.BackColor.IsEmpty ? SystemColors.Highlight : bar.FillAppearance.BackColor;
                using (var b = new SolidBrush(fill)) g.FillRectangle(b, bounds.X, bounds.Y + 1, filled, bounds.Height - 2);
                var fore = bar.FillAppearance.ForeColor.IsEmpty ? SystemColors.ControlText : bar.FillAppearance.ForeColor;
                TextRenderer.DrawText(g, text, font, bounds, fore, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                return true;
            }
        }
    }
}
