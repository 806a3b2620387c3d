// Stand-in for System.Windows.Forms.DataVisualization.Charting.Chart (.NET Framework assembly
// System.Windows.Forms.DataVisualization), whose Mono build throws NotImplementedException: a control
// that draws its chart areas itself (lines, splines, spline areas, columns, pies), with axis labels in
// the axis's format, grid lines, cursor lines, titles and one legend line. DataBind (also done before
// the first paint after DataSource is set) reads each series' XValueMember and YValueMembers from the
// rows of the DataSource; SaveImage draws the chart into a bitmap.
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.Linq;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public class Chart : Control, ISupportInitialize
    {
        private object _dataSource;
        private bool _bindPending;

        public Chart()
        {
            ChartAreas = new ChartAreaCollection(this);
            Series = new SeriesCollection(this);
            Legends = new LegendCollection(this);
            Titles = new TitleCollection(this);
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            BackColor = Color.White;
        }

        public ChartAreaCollection ChartAreas { get; }
        public SeriesCollection Series { get; }
        public LegendCollection Legends { get; }
        public TitleCollection Titles { get; }
        public GradientStyle BackGradientStyle { get; set; }
        public Color BackSecondaryColor { get; set; } = Color.Empty;
        public ChartColorPalette Palette { get; set; } = ChartColorPalette.BrightPastel;
        public Color[] PaletteCustomColors { get; set; } = new Color[0];
        public BorderSkin BorderSkin { get; } = new BorderSkin();
        public AntiAliasingStyles AntiAliasing { get; set; } = AntiAliasingStyles.All;

        public object DataSource
        {
            get => _dataSource;
            set { _dataSource = value; _bindPending = value != null; Invalidate(); }
        }

        public void BeginInit() { }
        public void EndInit() { Invalidate(); }

        /// <summary>Fills every series that names its members with one point per row of the DataSource.</summary>
        public void DataBind()
        {
            _bindPending = false;
            var rows = Rows(_dataSource);
            if (rows == null) return;
            foreach (var s in Series)
            {
                if (string.IsNullOrEmpty(s.YValueMembers)) continue;
                s.Points.Clear();
                s.IsIndexed = string.IsNullOrEmpty(s.XValueMember);
                var yMembers = s.YValueMembers.Split(',').Select(m => m.Trim()).ToArray();
                int index = 0;
                foreach (var row in rows)
                {
                    index++;
                    var props = TypeDescriptor.GetProperties(row);
                    var ys = yMembers.Select(m => props[m]?.GetValue(row)).ToArray();
                    if (s.IsIndexed) s.Points.AddXY(index, ys);
                    else s.Points.AddXY(XValue(props[s.XValueMember]?.GetValue(row), s.XValueType), ys);
                }
            }
            Invalidate();
        }

        /// <summary>A date or time held as text is read as a date when the series says its X values are dates or times.</summary>
        private static object XValue(object value, ChartValueType type)
        {
            bool dates = type == ChartValueType.Time;
            if (dates && value is string text && DateTime.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, out DateTime d)) return d;
            return value;
        }

        private static IEnumerable<object> Rows(object source)
        {
            switch (source)
            {
                case null: return null;
                case DataSet ds: return ds.Tables.Count > 0 ? ds.Tables[0].DefaultView.Cast<object>().ToList() : null;
                case DataTable dt: return dt.DefaultView.Cast<object>().ToList();
                case IListSource ls: return ls.GetList().Cast<object>().ToList();
                case IEnumerable e: return e.Cast<object>().ToList();
            }
            return null;
        }

        public void SaveImage(string imageFileName, ChartImageFormat format)
        {
            ImageFormat f;
            switch (format)
            {
                case ChartImageFormat.Jpeg: f = ImageFormat.Jpeg; break;
                case ChartImageFormat.Bmp: f = ImageFormat.Bmp; break;
                case ChartImageFormat.Gif: f = ImageFormat.Gif; break;
                case ChartImageFormat.Tiff: f = ImageFormat.Tiff; break;
                case ChartImageFormat.Png: f = ImageFormat.Png; break;
                default: f = ImageFormat.Emf; break;
            }
            // Formats other than Jpeg, Bmp, Gif, Tiff and Png, Emf among them, are written as PNG
            // data in this stub. The real Chart writes an EMF metafile for Emf.
            using (var b = Snapshot()) b.Save(imageFileName, f == ImageFormat.Emf ? ImageFormat.Png : f);
        }

        public void SaveImage(Stream imageStream, ImageFormat format)
        {
            using (var b = Snapshot()) b.Save(imageStream, format);
        }

        private Bitmap Snapshot()
        {
            var b = new Bitmap(Math.Max(1, Width), Math.Max(1, Height));
            using (var g = Graphics.FromImage(b)) Draw(g, new Rectangle(0, 0, b.Width, b.Height));
            return b;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (_bindPending) DataBind();
            Draw(e.Graphics, ClientRectangle);
        }

        private static readonly Color[] DefaultPalette =
        {
            Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146),
            Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105), Color.FromArgb(255, 227, 130), Color.FromArgb(18, 156, 221)
        };

        private Color PaletteColor(int i)
        {
            // Every palette except None with custom colours gives the same eight colours here. In
            // the real chart, each ChartColorPalette value has its own set of colours.
            var colors = Palette == ChartColorPalette.None && PaletteCustomColors != null && PaletteCustomColors.Length > 0 ? PaletteCustomColors : DefaultPalette;
            return colors[i % colors.Length];
        }

        private Color SeriesColor(Series s) => s.Color.IsEmpty ? PaletteColor(Series.IndexOf(s)) : s.Color;

        private static DashStyle Dash(ChartDashStyle d)
        {
            switch (d)
            {
                // Only Dash and Dot are mapped. DashDot and DashDotDot draw solid lines in this
                // stub, unlike the real chart, which draws them dash-dotted.
                case ChartDashStyle.Dash: return DashStyle.Dash;
                case ChartDashStyle.Dot: return DashStyle.Dot;
                default: return DashStyle.Solid;
            }
        }

        private void Fill(Graphics g, RectangleF r, Color back, Color second, GradientStyle style)
        {
            if (back.IsEmpty || r.Width < 1 || r.Height < 1) return;
            if (style == GradientStyle.None || second.IsEmpty)
            {
                using (var b = new SolidBrush(back)) g.FillRectangle(b, r);
                return;
            }
            // Only VerticalCenter gets a left-to-right blend, and every other style, LeftRight and
            // the diagonals included, blends top to bottom. The real chart follows each
            // GradientStyle's own direction.
            var mode = style == GradientStyle.VerticalCenter ? LinearGradientMode.Horizontal : LinearGradientMode.Vertical;
            using (var b = new LinearGradientBrush(r, back, second, mode)) g.FillRectangle(b, r);
        }

        private void Draw(Graphics g, Rectangle bounds)
        {
            g.SmoothingMode = (AntiAliasing & AntiAliasingStyles.Graphics) != 0 ? SmoothingMode.AntiAlias : SmoothingMode.None;
            Fill(g, bounds, BackColor, BackSecondaryColor, BackGradientStyle);
            RectangleF rest = bounds;

            foreach (var t in Titles.Where(t => t.Visible && !string.IsNullOrEmpty(t.Text)))
            {
                var font = t.Font ?? Font;
                float h = font.GetHeight(g) + 4;
                // Title.Alignment is ignored, so titles are always centred and drawn in black. Any
                // Docking other than Bottom puts the title at the top, whereas the real chart
                // honours Alignment and Left or Right docking.
                var r = t.Docking == Docking.Bottom ? new RectangleF(rest.Left, rest.Bottom - h, rest.Width, h) : new RectangleF(rest.Left, rest.Top, rest.Width, h);
                using (var b = new SolidBrush(Color.Black))
                using (var sf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                    g.DrawString(t.Text, font, b, r, sf);
                if (t.Docking == Docking.Bottom) rest.Height -= h; else { rest.Y += h; rest.Height -= h; }
            }

            // Only the first legend is drawn, while the real chart draws every legend in the
            // collection.
            if (Legends.Count > 0) rest = DrawLegend(g, rest, Legends[0]);

            var areas = ChartAreas.ToList();
            if (areas.Count == 0) return;
            float areaHeight = rest.Height / areas.Count;
            for (int i = 0; i < areas.Count; i++)
                DrawArea(g, areas[i], new RectangleF(rest.Left, rest.Top + i * areaHeight, rest.Width, areaHeight), i == 0);
        }

        /// <summary>One line of coloured boxes with the series' (or a pie's points') legend texts, docked at the top or bottom.</summary>
        private RectangleF DrawLegend(Graphics g, RectangleF rest, Legend legend)
        {
            var items = new List<KeyValuePair<string, Color>>();
            foreach (var s in Series.Where(s => s.Enabled && (s.Legend == "" || s.Legend == legend.Name)))
            {
                if (s.ChartType == SeriesChartType.Pie)
                    for (int i = 0; i < s.Points.Count; i++)
                        items.Add(new KeyValuePair<string, Color>(s.Points[i].LegendText != "" ? s.Points[i].LegendText : s.Points[i].AxisLabel, PaletteColor(i)));
                else
                    items.Add(new KeyValuePair<string, Color>(s.LegendText != "" ? s.LegendText : s.Name, SeriesColor(s)));
            }
            if (items.Count == 0) return rest;
            float h = Font.GetHeight(g) + 6;
            // A legend docked Left or Right, which includes the default Right, is drawn as a line
            // across the top here. The real chart places such a legend beside the chart areas.
            float y = legend.Docking == Docking.Bottom ? rest.Bottom - h : rest.Top;
            float x = rest.Left + 6;
            Fill(g, new RectangleF(rest.Left, y, rest.Width, h), legend.BackColor, Color.Empty, GradientStyle.None);
            using (var text = new SolidBrush(legend.ForeColor))
                foreach (var item in items)
                {
                    using (var b = new SolidBrush(item.Value)) g.FillRectangle(b, x, y + h / 2 - 4, 12, 8);
                    g.DrawString(item.Key, Font, text, x + 16, y + 3);
                    x += 24 + g.MeasureString(item.Key, Font).Width;
                }
            if (legend.Docking == Docking.Bottom) rest.Height -= h; else { rest.Y += h; rest.Height -= h; }
            return rest;
        }

        private static double X(Series s, int i) => s.IsIndexed ? i + 1 : s.Points[i].XValue;

        private static string Format(double v, string format, ChartValueType type)
        {
            if (type == ChartValueType.Time)
            {
                var d = DateTime.FromOADate(v);
                return string.IsNullOrEmpty(format) ? d.ToString("HH:mm:ss") : d.ToString(format);
            }
            return string.IsNullOrEmpty(format) ? Math.Round(v, 4).ToString(CultureInfo.CurrentCulture) : v.ToString(format, CultureInfo.CurrentCulture);
        }

        private void DrawArea(Graphics g, ChartArea area, RectangleF r, bool first)
        {
            var series = Series.Where(s => s.Enabled && (s.ChartArea == area.Name || (s.ChartArea == "" && first))).ToList();
            var pie = series.FirstOrDefault(s => s.ChartType == SeriesChartType.Pie);
            if (pie != null) { DrawPie(g, pie, r); return; }

            float labelHeight = Font.GetHeight(g);
            var plot = new RectangleF(r.Left + 60, r.Top + 8, Math.Max(1, r.Width - 72), Math.Max(1, r.Height - 16 - labelHeight - 4));
            Fill(g, plot, area.BackColor, area.BackSecondaryColor, area.BackGradientStyle);

            // Ranges over all points of the area's series; the Y range starts from zero where the axis asks.
            double xMin = double.MaxValue, xMax = double.MinValue, yMin = double.MaxValue, yMax = double.MinValue;
            foreach (var s in series)
                for (int i = 0; i < s.Points.Count; i++)
                {
                    double x = X(s, i);
                    xMin = Math.Min(xMin, x); xMax = Math.Max(xMax, x);
                    foreach (var y in s.Points[i].YValues.Where(y => !double.IsNaN(y)))
                    { yMin = Math.Min(yMin, y); yMax = Math.Max(yMax, y); }
                }
            if (xMin > xMax) { xMin = 0; xMax = 1; }
            if (yMin > yMax) { yMin = 0; yMax = 1; }
            if (area.AxisY.IsStartedFromZero && area.AxisY.ScaleBreakStyle.StartFromZero != StartFromZero.No) { yMin = Math.Min(0, yMin); yMax = Math.Max(0, yMax); }
            bool columns = series.Any(s => s.ChartType == SeriesChartType.Column);
            if (columns || xMin == xMax) { xMin -= 0.5; xMax += 0.5; }
            if (yMin == yMax) { yMin -= 1; yMax += 1; }
            double pad = (yMax - yMin) * 0.05;
            if (!(area.AxisY.IsStartedFromZero && yMin == 0)) yMin -= pad;
            yMax += pad;

            area.AxisX.Minimum = xMin; area.AxisX.Maximum = xMax; area.AxisX.PixelFrom = plot.Left; area.AxisX.PixelTo = plot.Right;
            area.AxisY.Minimum = yMin; area.AxisY.Maximum = yMax; area.AxisY.PixelFrom = plot.Bottom; area.AxisY.PixelTo = plot.Top;
            Func<double, float> px = v => (float)(plot.Left + (v - xMin) / (xMax - xMin) * plot.Width);
            Func<double, float> py = v => (float)(plot.Bottom - (v - yMin) / (yMax - yMin) * plot.Height);

            // Five steps on Y; on X about one label per 80 pixels, at the points' own X values.
            using (var text = new SolidBrush(area.AxisY.LabelStyle.ForeColor))
            using (var grid = new Pen(area.AxisY.MajorGrid.LineColor) { DashStyle = Dash(area.AxisY.MajorGrid.LineDashStyle) })
                for (int k = 0; k <= 5; k++)
                {
                    // Y labels and grid lines fall at five equal steps whatever Axis.Interval or
                    // Grid.Interval holds. The real chart spaces them by a set interval.
                    double v = yMin + (yMax - yMin) * k / 5;
                    float y = py(v);
                    if (area.AxisY.MajorGrid.Enabled) g.DrawLine(grid, plot.Left, y, plot.Right, y);
                    if (area.AxisY.LabelStyle.Enabled)
                    {
                        string label = Format(v, area.AxisY.LabelStyle.Format, ChartValueType.Auto);
                        var size = g.MeasureString(label, Font);
                        g.DrawString(label, Font, text, plot.Left - size.Width - 2, y - size.Height / 2);
                    }
                }
            var xSeries = series.FirstOrDefault(s => s.Points.Count > 0);
            if (xSeries != null && area.AxisX.LabelStyle.Enabled)
                using (var text = new SolidBrush(area.AxisX.LabelStyle.ForeColor))
                using (var grid = new Pen(area.AxisX.MajorGrid.LineColor) { DashStyle = Dash(area.AxisX.MajorGrid.LineDashStyle) })
                {
                    int step = Math.Max(1, (int)Math.Ceiling(xSeries.Points.Count / Math.Max(1.0, plot.Width / 80)));
                    for (int i = 0; i < xSeries.Points.Count; i += step)
                    {
                        float x = px(X(xSeries, i));
                        if (area.AxisX.MajorGrid.Enabled) g.DrawLine(grid, x, plot.Top, x, plot.Bottom);
                        string label = xSeries.Points[i].AxisLabel != "" ? xSeries.Points[i].AxisLabel : Format(xSeries.Points[i].XValue, area.AxisX.LabelStyle.Format, xSeries.XValueType);
                        var size = g.MeasureString(label, Font);
                        g.DrawString(label, Font, text, x - size.Width / 2, plot.Bottom + 2);
                    }
                }
            using (var axis = new Pen(area.AxisX.LineColor)) g.DrawLine(axis, plot.Left, plot.Bottom, plot.Right, plot.Bottom);
            using (var axis = new Pen(area.AxisY.LineColor)) g.DrawLine(axis, plot.Left, plot.Top, plot.Left, plot.Bottom);

            int columnSeries = series.Count(s => s.ChartType == SeriesChartType.Column), columnIndex = 0;
            foreach (var s in series)
            {
                var color = SeriesColor(s);
                var pts = Enumerable.Range(0, s.Points.Count).Where(i => !double.IsNaN(s.Points[i].YValues[0]))
                    .Select(i => new PointF(px(X(s, i)), py(s.Points[i].YValues[0]))).ToArray();
                if (pts.Length == 0) continue;
                using (var pen = new Pen(color, Math.Max(1, s.BorderWidth)))
                using (var brush = new SolidBrush(color))
                    switch (s.ChartType)
                    {
                        case SeriesChartType.Column:
                            float slot = plot.Width / (float)Math.Max(1, xMax - xMin) * 0.8f, w = slot / columnSeries;
                            float zero = py(Math.Max(yMin, Math.Min(yMax, 0)));
                            foreach (var p in pts)
                                g.FillRectangle(brush, p.X - slot / 2 + columnIndex * w, Math.Min(p.Y, zero), w, Math.Abs(zero - p.Y));
                            columnIndex++;
                            break;
                        case SeriesChartType.SplineArea:
                            if (pts.Length > 1)
                            {
                                var poly = new List<PointF>(pts) { new PointF(pts[pts.Length - 1].X, plot.Bottom), new PointF(pts[0].X, plot.Bottom) };
                                using (var fill = new SolidBrush(Color.FromArgb(160, color))) g.FillPolygon(fill, poly.ToArray());
                                g.DrawLines(pen, pts);
                            }
                            break;
                        // Line, Spline and every type other than Column and SplineArea are drawn
                        // as straight segments, and SplineArea's edge is straight too. The real
                        // chart curves splines and draws each chart type in its own way.
                        default:
                            if (pts.Length > 1) g.DrawLines(pen, pts);
                            else g.FillEllipse(brush, pts[0].X - 2, pts[0].Y - 2, 4, 4);
                            break;
                    }
            }

            foreach (var c in new[] { area.CursorX, area.CursorY }.Where(c => c.IsUserEnabled && !double.IsNaN(c.Position)))
                using (var pen = new Pen(Color.Red, c.LineWidth) { DashStyle = Dash(c.LineDashStyle) })
                {
                    if (c == area.CursorX) g.DrawLine(pen, px(c.Position), plot.Top, px(c.Position), plot.Bottom);
                    else g.DrawLine(pen, plot.Left, py(c.Position), plot.Right, py(c.Position));
                }
            if (area.BorderWidth > 0 && !area.BorderColor.IsEmpty)
                using (var pen = new Pen(area.BorderColor, area.BorderWidth) { DashStyle = Dash(area.BorderDashStyle) })
                    g.DrawRectangle(pen, plot.X, plot.Y, plot.Width, plot.Height);
        }

        /// <summary>Slices in point order, each labelled with the series' Label (#PERCENT).</summary>
        private void DrawPie(Graphics g, Series s, RectangleF r)
        {
            double total = s.Points.Sum(p => Math.Max(0, p.YValues[0]));
            if (total <= 0) return;
            float d = Math.Max(1, Math.Min(r.Width, r.Height) - 20);
            var pie = new RectangleF(r.Left + (r.Width - d) / 2, r.Top + (r.Height - d) / 2, d, d);
            float start = -90;
            using (var text = new SolidBrush(ForeColor))
                for (int i = 0; i < s.Points.Count; i++)
                {
                    var p = s.Points[i];
                    float sweep = (float)(Math.Max(0, p.YValues[0]) / total * 360);
                    using (var b = new SolidBrush(PaletteColor(i))) g.FillPie(b, pie.X, pie.Y, pie.Width, pie.Height, start, sweep);
                    string label = PointLabel(s.Label, p, total);
                    if (label != "")
                    {
                        double mid = (start + sweep / 2) * Math.PI / 180;
                        var size = g.MeasureString(label, Font);
                        g.DrawString(label, Font, text, (float)(pie.X + d / 2 + Math.Cos(mid) * d / 3 - size.Width / 2), (float)(pie.Y + d / 2 + Math.Sin(mid) * d / 3 - size.Height / 2));
                    }
                    start += sweep;
                }
        }

        private static string PointLabel(string label, DataPoint p, double total)
        {
            if (string.IsNullOrEmpty(label)) return "";
            string Keyword(string text, string key, Func<string, string> value)
            {
                int i;
                while ((i = text.IndexOf(key, StringComparison.Ordinal)) >= 0)
                {
                    int end = i + key.Length;
                    string format = "";
                    if (end < text.Length && text[end] == '{')
                    {
                        int close = text.IndexOf('}', end);
                        if (close > end) { format = text.Substring(end + 1, close - end - 1); end = close + 1; }
                    }
                    text = text.Substring(0, i) + value(format) + text.Substring(end);
                }
                return text;
            }
            // Only #PERCENT is replaced here. Other keywords the real chart replaces, such as
            // #VALY or #LEGENDTEXT, stay as literal text.
            label = Keyword(label, "#PERCENT", f => (p.YValues[0] / total).ToString(f == "" ? "P2" : f, CultureInfo.CurrentCulture));
            return label;
        }
    }
}
