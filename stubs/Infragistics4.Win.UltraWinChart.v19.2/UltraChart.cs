// Stand-in for Infragistics.Win.UltraWinChart.UltraChart and the Infragistics.UltraChart settings
// it is given (Infragistics4.Win.UltraWinChart.v19.2): a column chart the control paints itself
// (Mono's DataVisualization Chart is not implemented). DataBind takes the DataSource table: one
// group of columns per row, labelled by its first text column, one column per number field; the
// colour comes from ColorModel, the plot background from Axis, the labels from Axis.X.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;

namespace Infragistics.UltraChart.Shared.Styles
{
    public enum PaintElementType { None, Solid, Gradient, Hatch, Texture, Image, CustomBrush }
    public enum AxisLabelLayoutBehaviors { None, Auto, UseCollection }
    public enum TextOrientation { Horizontal, VerticalLeftFacing, VerticalRightFacing, Custom }
    public enum LineDrawStyle { Solid, Dash, Dot, DashDot, DashDotDot }
    public enum AxisTickStyle { Smart, DataInterval, Percentage }
    public enum ColorModels { LinearRange, SimpleLinear, CustomLinear, CustomRandom, PureRandom, Grayscale, CustomSkin }
}

namespace Infragistics.UltraChart.Resources.Appearance
{
    using Infragistics.UltraChart.Shared.Styles;

    /// <summary>How an element is filled.</summary>
    public class PaintElement
    {
        public PaintElementType ElementType { get; set; }
        public Color Fill { get; set; }
    }

    /// <summary>A gradient over the chart's fills (the designer adds it without settings).</summary>
    public class GradientEffect { }

    public class LabelLayout { public AxisLabelLayoutBehaviors Behavior { get; set; } }

    public class SeriesLabelsAppearance
    {
        public Font Font { get; set; }
        public Color FontColor { get; set; }
        public string FormatString { get; set; }
        public StringAlignment HorizontalAlign { get; set; }
        public StringAlignment VerticalAlign { get; set; }
        public LabelLayout Layout { get; } = new LabelLayout();
        public TextOrientation Orientation { get; set; }
    }

    public class AxisLabelAppearance
    {
        public Font Font { get; set; }
        public Color FontColor { get; set; }
        public string ItemFormatString { get; set; }
        public StringAlignment HorizontalAlign { get; set; }
        public StringAlignment VerticalAlign { get; set; }
        public LabelLayout Layout { get; } = new LabelLayout();
        public TextOrientation Orientation { get; set; }
        public SeriesLabelsAppearance SeriesLabels { get; } = new SeriesLabelsAppearance();
        public bool Visible { get; set; } = true;
    }

    public class GridLinesAppearance
    {
        public byte AlphaLevel { get; set; }
        public Color Color { get; set; }
        public LineDrawStyle DrawStyle { get; set; }
        public bool Visible { get; set; }
    }

    public class AxisAppearance
    {
        public int Extent { get; set; }
        public AxisLabelAppearance Labels { get; } = new AxisLabelAppearance();
        public int LineThickness { get; set; }
        public GridLinesAppearance MajorGridLines { get; } = new GridLinesAppearance();
        public GridLinesAppearance MinorGridLines { get; } = new GridLinesAppearance();
        public AxisTickStyle TickmarkStyle { get; set; }
        public double TickmarkInterval { get; set; }
        public bool Visible { get; set; } = true;
    }

    public class AxisCollection
    {
        public Color BackColor { get; set; }
        public PaintElement PE { get; set; }
        public AxisAppearance X { get; } = new AxisAppearance();
        public AxisAppearance X2 { get; } = new AxisAppearance();
        public AxisAppearance Y { get; } = new AxisAppearance();
        public AxisAppearance Y2 { get; } = new AxisAppearance();
        public AxisAppearance Z { get; } = new AxisAppearance();
        public AxisAppearance Z2 { get; } = new AxisAppearance();
    }

    public class ColorAppearance
    {
        public byte AlphaLevel { get; set; } = 255;
        public Color ColorBegin { get; set; } = Color.SteelBlue;
        /// <summary>
        /// ModelStyle is stored but never read here: OnPaint fills every column with the single
        /// ColorBegin colour at AlphaLevel, whereas Infragistics picks colours across series and
        /// items according to the model.
        /// </summary>
        public ColorModels ModelStyle { get; set; }
    }

    /// <summary>
    /// Only stored in this stub: DataBind always makes one group per row and one column per number
    /// field, unlike Infragistics, which swaps rows and columns when this is true.
    /// </summary>
    public class DataAppearance { public bool SwapRowsAndColumns { get; set; } }

    /// <summary>
    /// The effects are kept but OnPaint applies none, so an added GradientEffect leaves the columns
    /// solid, unlike Infragistics, which shades the fills with it.
    /// </summary>
    public class EffectsAppearance { public Collection<object> Effects { get; } = new Collection<object>(); }

    /// <summary>
    /// These highlight colours are only stored; this stub shows no tooltip or highlight when the
    /// mouse is over a column, unlike Infragistics.
    /// </summary>
    public class TooltipsAppearance
    {
        public Color HighlightFillColor { get; set; }
        public Color HighlightOutlineColor { get; set; }
    }
}

namespace Infragistics.Win.UltraWinChart
{
    using System.Collections.Generic;
    using System.Windows.Forms;
    using Infragistics.UltraChart.Resources.Appearance;
    using TextOrientation = Infragistics.UltraChart.Shared.Styles.TextOrientation;

    public class UltraChart : Control, ISupportInitialize
    {
        private object dataSource;
        private readonly List<string> labels = new List<string>();
        private readonly List<double[]> values = new List<double[]>();

        public UltraChart() { SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true); }

        public AxisCollection Axis { get; } = new AxisCollection();
        public ColorAppearance ColorModel { get; } = new ColorAppearance();
        public DataAppearance Data { get; } = new DataAppearance();
        public EffectsAppearance Effects { get; } = new EffectsAppearance();
        public TooltipsAppearance Tooltips { get; } = new TooltipsAppearance();

        public object DataSource { get { return dataSource; } set { dataSource = value; } }

        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>Reads the DataSource table: a group of columns per row, one column per number field.</summary>
        public void DataBind()
        {
            var table = dataSource as DataTable ?? (dataSource as DataView)?.Table ?? (dataSource as DataSet)?.Tables.Cast<DataTable>().FirstOrDefault();
            labels.Clear();
            values.Clear();
            if (table != null)
            {
                var labelColumn = table.Columns.Cast<DataColumn>().FirstOrDefault(c => !IsNumber(c.DataType));
                var numbers = table.Columns.Cast<DataColumn>().Where(c => IsNumber(c.DataType)).ToList();
                foreach (DataRow row in table.Rows)
                {
                    labels.Add(labelColumn == null ? Convert.ToString(table.Rows.IndexOf(row)) : Convert.ToString(row[labelColumn]));
                    values.Add(numbers.Select(c => row[c] == DBNull.Value ? 0 : Convert.ToDouble(row[c])).ToArray());
                }
            }
            Invalidate();
        }

        private static bool IsNumber(Type t)
        {
            return t == typeof(double) || t == typeof(float) || t == typeof(decimal) || t == typeof(int) || t == typeof(long) || t == typeof(short) || t == typeof(byte);
        }

        /// <summary>Columns up from (or down from) the zero line, each row's label under its group.</summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            var back = !Axis.BackColor.IsEmpty ? Axis.BackColor : Axis.PE != null ? Axis.PE.Fill : BackColor;
            var labelFont = Axis.X.Labels.Font ?? Font;
            int labelSpace = Axis.X.Visible && Axis.X.Labels.Visible ? Math.Max(Axis.X.Extent, (int)labelFont.GetHeight(g) + 4) : 0;
            var plot = new Rectangle(4, 4, Width - 8, Height - 8 - labelSpace);
            if (plot.Width <= 0 || plot.Height <= 0) return;
            using (var brush = new SolidBrush(back)) g.FillRectangle(brush, plot);
            if (values.Count == 0) return;
            double max = Math.Max(0, values.SelectMany(v => v).DefaultIfEmpty(0).Max());
            double min = Math.Min(0, values.SelectMany(v => v).DefaultIfEmpty(0).Min());
            if (max == min) max = min + 1;
            float zero = plot.Bottom - (float)((0 - min) / (max - min) * plot.Height);
            if (Axis.Y.MajorGridLines.Visible)
                using (var pen = new Pen(Axis.Y.MajorGridLines.Color.IsEmpty ? Color.Gainsboro : Axis.Y.MajorGridLines.Color)) g.DrawLine(pen, plot.Left, zero, plot.Right, zero);
            float group = (float)plot.Width / values.Count;
            var colour = Color.FromArgb(ColorModel.AlphaLevel, ColorModel.ColorBegin);
            using (var bar = new SolidBrush(colour))
            using (var text = new SolidBrush(Axis.X.Labels.FontColor.IsEmpty ? ForeColor : Axis.X.Labels.FontColor))
            {
                for (int i = 0; i < values.Count; i++)
                {
                    var v = values[i];
                    float width = group * 0.7f / Math.Max(v.Length, 1);
                    for (int k = 0; k < v.Length; k++)
                    {
                        float top = plot.Bottom - (float)((v[k] - min) / (max - min) * plot.Height);
                        float x = plot.Left + i * group + group * 0.15f + k * width;
                        g.FillRectangle(bar, x, Math.Min(top, zero), width, Math.Abs(zero - top));
                    }
                    if (labelSpace > 0)
                    {
                        var format = new StringFormat { Alignment = StringAlignment.Center, Trimming = StringTrimming.EllipsisCharacter };
                        if (Axis.X.Labels.Orientation == TextOrientation.VerticalLeftFacing) format.FormatFlags = StringFormatFlags.DirectionVertical;
                        g.DrawString(labels[i], labelFont, text, new RectangleF(plot.Left + i * group, plot.Bottom + 2, group, labelSpace - 2), format);
                    }
                }
            }
        }
    }
}
