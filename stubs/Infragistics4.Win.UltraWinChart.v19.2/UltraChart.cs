// Stand-in for Infragistics.Win.UltraWinChart.UltraChart and the Infragistics.UltraChart settings
// it is given (Infragistics4.Win.UltraWinChart.v19.2): a column chart on the framework's
// DataVisualization Chart. DataBind draws one column per row of the DataSource table, labelled by
// its first text column, one series per number column; the colour comes from ColorModel, the axis
// labels from Axis.X / Axis.Y.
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
        public ColorModels ModelStyle { get; set; }
    }

    public class DataAppearance { public bool SwapRowsAndColumns { get; set; } }

    public class EffectsAppearance { public Collection<object> Effects { get; } = new Collection<object>(); }

    public class TooltipsAppearance
    {
        public Color HighlightFillColor { get; set; }
        public Color HighlightOutlineColor { get; set; }
    }
}

namespace Infragistics.Win.UltraWinChart
{
    using System.Windows.Forms.DataVisualization.Charting;
    using Infragistics.UltraChart.Resources.Appearance;
    using TextOrientation = Infragistics.UltraChart.Shared.Styles.TextOrientation;

    public class UltraChart : Chart
    {
        private object dataSource;

        public UltraChart() { ChartAreas.Add(new ChartArea("Default")); }

        public AxisCollection Axis { get; } = new AxisCollection();
        public ColorAppearance ColorModel { get; } = new ColorAppearance();
        public DataAppearance Data { get; } = new DataAppearance();
        public EffectsAppearance Effects { get; } = new EffectsAppearance();
        public TooltipsAppearance Tooltips { get; } = new TooltipsAppearance();

        public new object DataSource { get { return dataSource; } set { dataSource = value; } }

        /// <summary>Draws the DataSource table: a column per row, a series per number column.</summary>
        public new void DataBind()
        {
            var table = dataSource as DataTable ?? (dataSource as DataView)?.Table ?? (dataSource as DataSet)?.Tables.Cast<DataTable>().FirstOrDefault();
            Series.Clear();
            if (table == null) return;
            var area = ChartAreas[0];
            if (!Axis.BackColor.IsEmpty) area.BackColor = Axis.BackColor;
            else if (Axis.PE != null) area.BackColor = Axis.PE.Fill;
            Style(area.AxisX, Axis.X);
            Style(area.AxisY, Axis.Y);
            var labelColumn = table.Columns.Cast<DataColumn>().FirstOrDefault(c => !IsNumber(c.DataType));
            var colour = Color.FromArgb(ColorModel.AlphaLevel, ColorModel.ColorBegin);
            foreach (DataColumn column in table.Columns)
            {
                if (!IsNumber(column.DataType)) continue;
                var series = new Series(column.ColumnName) { ChartType = SeriesChartType.Column, ChartArea = area.Name, Color = colour, ToolTip = "#VALX: #VALY" };
                foreach (DataRow row in table.Rows)
                {
                    string label = labelColumn == null ? Convert.ToString(table.Rows.IndexOf(row)) : Convert.ToString(row[labelColumn]);
                    double value = row[column] == DBNull.Value ? 0 : Convert.ToDouble(row[column]);
                    series.Points.AddXY(label, value);
                }
                Series.Add(series);
            }
        }

        private static bool IsNumber(Type t)
        {
            return t == typeof(double) || t == typeof(float) || t == typeof(decimal) || t == typeof(int) || t == typeof(long) || t == typeof(short) || t == typeof(byte);
        }

        private static void Style(System.Windows.Forms.DataVisualization.Charting.Axis target, AxisAppearance source)
        {
            target.LabelStyle.Enabled = source.Visible && source.Labels.Visible;
            if (source.Labels.Font != null) target.LabelStyle.Font = source.Labels.Font;
            if (!source.Labels.FontColor.IsEmpty) target.LabelStyle.ForeColor = source.Labels.FontColor;
            target.LabelStyle.Angle = source.Labels.Orientation == TextOrientation.VerticalLeftFacing ? -90 : 0;
            if (target.AxisName == AxisName.X) target.Interval = 1;
            target.MajorGrid.Enabled = source.MajorGridLines.Visible;
            if (!source.MajorGridLines.Color.IsEmpty) target.MajorGrid.LineColor = source.MajorGridLines.Color;
        }
    }
}
