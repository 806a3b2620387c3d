// Stand-in for Infragistics.Win.UltraWinProgressBar.UltraProgressBar (Infragistics4.Win.UltraWinProgressBar.v19.2):
// a WinForms ProgressBar with a text and a fill appearance. Set as a grid cell's editor component it
// draws the cell as a bar filled Value/Maximum of its width in the fill colour, with its text over it.
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinProgressBar
{
    public enum ProgressBarStyle { Default, Continuous, Segmented, SegmentedPartial }

    public class UltraProgressBar : ProgressBar, IProvidesEmbeddableEditor
    {
        public UltraProgressBar() { Editor = new BarEditor(this); }

        public Appearance FillAppearance { get; set; } = new Appearance();
        public Appearance Appearance { get; set; } = new Appearance();
        public DefaultableBoolean UseOsThemes { get; set; }
        public bool UseAppStyling { get; set; }
        public TextRenderingMode TextRenderingMode { get; set; }
        public bool TextVisible { get; set; } = true;
        /// <summary>Continuous or segmented bar.</summary>
        public new ProgressBarStyle Style { get { return style; } set { style = value; base.Style = value == ProgressBarStyle.Continuous ? System.Windows.Forms.ProgressBarStyle.Continuous : System.Windows.Forms.ProgressBarStyle.Blocks; } }
        private ProgressBarStyle style;
        public EmbeddableEditorBase Editor { get; private set; }

        private class BarEditor : EmbeddableEditorBase
        {
            private readonly UltraProgressBar bar;
            public BarEditor(UltraProgressBar bar) : base(null) { this.bar = bar; }

            public override bool PaintCell(Graphics g, Rectangle bounds, Font font)
            {
                int range = bar.Maximum - bar.Minimum;
                int filled = range <= 0 ? 0 : (int)((long)(bar.Value - bar.Minimum) * bounds.Width / range);
                var fill = bar.FillAppearance.BackColor.IsEmpty ? SystemColors.Highlight : bar.FillAppearance.BackColor;
                using (var b = new SolidBrush(fill)) g.FillRectangle(b, bounds.X, bounds.Y + 1, filled, bounds.Height - 2);
                var fore = bar.FillAppearance.ForeColor.IsEmpty ? SystemColors.ControlText : bar.FillAppearance.ForeColor;
                TextRenderer.DrawText(g, bar.Text, font, bounds, fore, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                return true;
            }
        }
    }
}
