// Stand-in for the chart elements of System.Windows.Forms.DataVisualization.Charting (.NET Framework
// assembly System.Windows.Forms.DataVisualization): chart areas with their axes and cursors, series
// with their data points, legends and titles, in collections that find an element by its name. Only
// the members the parts set or read; the Chart control draws from them.
using System.Collections.ObjectModel;
using System.Drawing;
using System.Globalization;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public abstract class ChartNamedElement
    {
        public string Name { get; set; } = "";
    }

    /// <summary>Elements in order; an element is also found by its name.</summary>
    public class ChartNamedElementCollection<T> : Collection<T> where T : ChartNamedElement
    {
        internal Chart Owner;
        internal ChartNamedElementCollection(Chart owner) { Owner = owner; }

        public T this[string name]
        {
            get
            {
                int i = IndexOf(name);
                if (i < 0) throw new ArgumentException("No chart element named '" + name + "'.");
                return this[i];
            }
        }

        public int IndexOf(string name)
        {
            for (int i = 0; i < Count; i++) if (this[i].Name == name) return i;
            return -1;
        }

        protected override void InsertItem(int index, T item)
        {
            // An element added without a name gets the next free one of its kind (Series1, ChartArea1...).
            if (string.IsNullOrEmpty(item.Name))
            {
                int n = Count + 1;
                while (IndexOf(typeof(T).Name + n) >= 0) n++;
                item.Name = typeof(T).Name + n;
            }
            // An element whose name is already in the collection is accepted here, whereas the
            // real chart throws an ArgumentException for a duplicate name.
            base.InsertItem(index, item);
            Owner?.Invalidate();
        }

        protected override void RemoveItem(int index) { base.RemoveItem(index); Owner?.Invalidate(); }
        protected override void ClearItems() { base.ClearItems(); Owner?.Invalidate(); }
    }

    public class ChartAreaCollection : ChartNamedElementCollection<ChartArea>
    {
        internal ChartAreaCollection(Chart owner) : base(owner) { }
    }

    public class SeriesCollection : ChartNamedElementCollection<Series>
    {
        internal SeriesCollection(Chart owner) : base(owner) { }
        public Series Add(string name) { var s = new Series(name); Add(s); return s; }
    }

    public class LegendCollection : ChartNamedElementCollection<Legend>
    {
        internal LegendCollection(Chart owner) : base(owner) { }
    }

    public class TitleCollection : ChartNamedElementCollection<Title>
    {
        internal TitleCollection(Chart owner) : base(owner) { }
    }

    public class ChartArea : ChartNamedElement
    {
        public ChartArea() { CursorX = new Cursor(AxisX); CursorY = new Cursor(AxisY); }
        public ChartArea(string name) : this() { Name = name; }

        public Axis AxisX { get; } = new Axis(true);
        public Axis AxisY { get; } = new Axis(false);
        /// <summary>
        /// Axis.Enabled is stored, but the stub's Chart draws only the primary X and Y axes. The
        /// real chart also draws AxisX2 and AxisY2 when they are enabled.
        /// </summary>
        public Axis AxisX2 { get; } = new Axis(true) { Enabled = AxisEnabled.False };
        public Axis AxisY2 { get; } = new Axis(false) { Enabled = AxisEnabled.False };
        public Cursor CursorX { get; }
        public Cursor CursorY { get; }
        public Color BackColor { get; set; } = Color.Empty;
        public Color BackSecondaryColor { get; set; } = Color.Empty;
        public GradientStyle BackGradientStyle { get; set; }
        public Color BorderColor { get; set; } = Color.Black;
        public ChartDashStyle BorderDashStyle { get; set; }
        public int BorderWidth { get; set; } = 1;
        public int ShadowOffset { get; set; }
    }

    public class Axis
    {
        internal readonly bool IsX;
        internal Axis(bool isX) { IsX = isX; }

        public AxisEnabled Enabled { get; set; }
        public string Title { get; set; } = "";
        public Font TitleFont { get; set; }
        public Color TitleForeColor { get; set; } = Color.Black;
        public TextOrientation TextOrientation { get; set; }
        public LabelStyle LabelStyle { get; } = new LabelStyle();
        public Grid MajorGrid { get; } = new Grid { Enabled = true };
        public Grid MinorGrid { get; } = new Grid();
        public TickMark MajorTickMark { get; } = new TickMark { Enabled = true };
        public Color LineColor { get; set; } = Color.Black;
        /// <summary>Distance between grid lines and labels; 0 lets the chart choose.</summary>
        public double Interval { get; set; }
        public DateTimeIntervalType IntervalType { get; set; }
        public IntervalAutoMode IntervalAutoMode { get; set; }
        public bool IsStartedFromZero { get; set; } = true;
        public bool IsLabelAutoFit { get; set; } = true;
        public LabelAutoFitStyles LabelAutoFitStyle { get; set; }
        public AxisScaleView ScaleView { get; } = new AxisScaleView();
        public AxisScrollBar ScrollBar { get; } = new AxisScrollBar();
        public AxisScaleBreakStyle ScaleBreakStyle { get; } = new AxisScaleBreakStyle();

        /// <summary>The range and the pixel span of the last paint, for turning pixels into values.</summary>
        internal double Minimum, Maximum;
        internal float PixelFrom, PixelTo;

        internal double ValueAt(float pixel)
        {
            if (PixelTo == PixelFrom) return Minimum;
            return Minimum + (pixel - PixelFrom) / (PixelTo - PixelFrom) * (Maximum - Minimum);
        }
    }

    public class LabelStyle
    {
        public string Format { get; set; } = "";
        public Color ForeColor { get; set; } = Color.Black;
        public bool Enabled { get; set; } = true;
        public double Interval { get; set; }
        public bool IsEndLabelVisible { get; set; } = true;
    }

    public class Grid
    {
        public bool Enabled { get; set; }
        public Color LineColor { get; set; } = Color.Black;
        public ChartDashStyle LineDashStyle { get; set; } = ChartDashStyle.Solid;
        public double Interval { get; set; }
    }

    public class TickMark
    {
        public bool Enabled { get; set; }
        public Color LineColor { get; set; } = Color.Black;
    }

    public class AxisScaleView
    {
        public bool Zoomable { get; set; } = true;
        /// <summary>The chart draws the whole range, so there is no zoom to undo.</summary>
        public void ZoomReset(int numberOfViews) { }
    }

    public class AxisScrollBar
    {
        public Color BackColor { get; set; }
        public Color ButtonColor { get; set; }
        public Color LineColor { get; set; }
        public ScrollBarButtonStyles ButtonStyle { get; set; }
    }

    public class AxisScaleBreakStyle
    {
        public StartFromZero StartFromZero { get; set; }
    }

    /// <summary>A cursor line across the plot along one axis, placed in axis values.</summary>
    public class Cursor
    {
        private readonly Axis Axis;
        internal Cursor(Axis axis) { Axis = axis; }

        public bool IsUserEnabled { get; set; }
        public bool IsUserSelectionEnabled { get; set; }
        public bool AutoScroll { get; set; } = true;
        public ChartDashStyle LineDashStyle { get; set; } = ChartDashStyle.Solid;
        public int LineWidth { get; set; } = 1;
        /// <summary>Step the position is rounded to (1 by default); 0 leaves it unrounded.</summary>
        public double Interval { get; set; } = 1;
        public double Position { get; set; } = double.NaN;

        /// <summary>Puts the cursor at the axis value under the given pixel of the chart.</summary>
        public void SetCursorPixelPosition(PointF point, bool roundToBoundary)
        {
            double v = Axis.ValueAt(Axis.IsX ? point.X : point.Y);
            if (Interval > 0) v = Math.Round(v / Interval) * Interval;
            if (roundToBoundary) v = Math.Max(Math.Min(Axis.Minimum, Axis.Maximum), Math.Min(Math.Max(Axis.Minimum, Axis.Maximum), v));
            Position = v;
        }
    }

    public class Series : ChartNamedElement
    {
        public Series() { Points = new DataPointCollection(this); }
        public Series(string name) : this() { Name = name; }

        public SeriesChartType ChartType { get; set; } = SeriesChartType.Column;
        public string ChartArea { get; set; } = "";
        public string Legend { get; set; } = "";
        public Color Color { get; set; } = Color.Empty;
        public int BorderWidth { get; set; } = 1;
        public string LegendText { get; set; } = "";
        /// <summary>Text drawn on each pie slice; the keyword #PERCENT (with an optional {format}) stands for its share.</summary>
        public string Label { get; set; } = "";
        public bool Enabled { get; set; } = true;
        public string XValueMember { get; set; } = "";
        public string YValueMembers { get; set; } = "";
        public ChartValueType XValueType { get; set; }
        public int MarkerSize { get; set; } = 5;
        public int MarkerBorderWidth { get; set; } = 1;
        public Color MarkerBorderColor { get; set; } = Color.Empty;
        public DataPointCollection Points { get; }

        /// <summary>True once a point was added with an X that is no number or date: points then stand at 1, 2, 3...</summary>
        internal bool IsIndexed;
    }

    public class DataPoint
    {
        public double XValue { get; set; }
        public double[] YValues { get; set; } = new double[] { 0 };
        public string AxisLabel { get; set; } = "";
        public string LegendText { get; set; } = "";
    }

    public class DataPointCollection : Collection<DataPoint>
    {
        private readonly Series Series;
        internal DataPointCollection(Series series) { Series = series; }

        /// <summary>Adds a point and gives its index. A text X becomes the point's axis label.</summary>
        public int AddXY(object xValue, params object[] yValue)
        {
            var p = new DataPoint();
            if (xValue is DateTime d) p.XValue = d.ToOADate();
            else if (xValue != null && !(xValue is string) && xValue is IConvertible c) p.XValue = c.ToDouble(CultureInfo.InvariantCulture);
            else { p.AxisLabel = Convert.ToString(xValue, CultureInfo.CurrentCulture); Series.IsIndexed = true; }
            p.YValues = Array.ConvertAll(yValue ?? new object[] { 0 }, ToDouble);
            Add(p);
            return Count - 1;
        }


        internal static double ToDouble(object v)
        {
            if (v == null || v is DBNull) return double.NaN;
            if (v is DateTime d) return d.ToOADate();
            if (v is string s) return double.TryParse(s.Replace(",", ""), NumberStyles.Float, CultureInfo.InvariantCulture, out double r) ? r : double.NaN;
            return Convert.ToDouble(v, CultureInfo.InvariantCulture);
        }
    }

    public class Legend : ChartNamedElement
    {
        public Legend() { }
        public Legend(string name) { Name = name; }
        /// <summary>
        /// Right is the default, as in the real chart, but the stub's Chart draws any legend not
        /// docked Bottom at the top. BorderColor, BorderDashStyle, ShadowOffset and Alignment are
        /// stored but never drawn.
        /// </summary>
        public Docking Docking { get; set; } = Docking.Right;
        public StringAlignment Alignment { get; set; } = StringAlignment.Near;
        public ChartDashStyle BorderDashStyle { get; set; } = ChartDashStyle.Solid;
        public int ShadowOffset { get; set; }
        public Color ShadowColor { get; set; } = Color.Gray;
        public Color ForeColor { get; set; } = Color.Black;
        public Color BackColor { get; set; } = Color.Empty;
        public Color BorderColor { get; set; } = Color.Empty;
    }

    public class Title : ChartNamedElement
    {
        public Title() { }
        public Title(string text) { Text = text; }
        public string Text { get; set; } = "";
        public Font Font { get; set; }
        public Docking Docking { get; set; } = Docking.Top;
        public ContentAlignment Alignment { get; set; } = ContentAlignment.MiddleCenter;
        public bool Visible { get; set; } = true;
    }

    /// <summary>
    /// Only a width is kept and nothing is drawn from it. The real BorderSkin also has a SkinStyle
    /// that frames the chart.
    /// </summary>
    public class BorderSkin
    {
        public int BorderWidth { get; set; } = 1;
    }
}
