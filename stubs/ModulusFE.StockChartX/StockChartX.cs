// Stand-in for ModulusFE.StockChartX, ModulusFE.ChartPanel and ModulusFE.Controls.ColorDialog:
// a WPF chart that holds records (one per bar), named series stacked in panels, indicators
// computed from those series and line studies; it saves and loads itself as XML and draws each
// panel's series as lines, bars or candles.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media;
using System.Xml.Linq;
using ModulusFE.Indicators;
using ModulusFE.LineStudies;

namespace ModulusFE
{
    public class ChartPanel : Control
    {
        public enum PositionType { None, Top, Bottom }

        internal readonly StockChartX Chart;
        internal double? YMax, YMin;

        internal ChartPanel(StockChartX chart) { Chart = chart; MinimizeBox = MaximizeBox = CloseBox = true; Height = 100; }

        public int Index { get { return Chart.Panels.IndexOf(this); } }
        public Brush YAxesBackground { get; set; }
        public Brush TitleBarBackground { get; set; }
        public bool MinimizeBox { get; set; }
        public bool MaximizeBox { get; set; }
        public bool CloseBox { get; set; }
        public bool UseAliasedEdgeMode { get; set; }
        public bool Visible { get { return Visibility == Visibility.Visible; } set { Visibility = value ? Visibility.Visible : Visibility.Collapsed; } }
        public double PaintableHeight { get { return Visible ? Height : 0; } }
        public IEnumerable<Series> SeriesCollection { get { return Chart.AllSeries.Where(s => s.Panel == this); } }

        /// <summary>"index > first series = its last value", e.g. "1 > Test.volume = 30".</summary>
        public string Title
        {
            get
            {
                var first = SeriesCollection.FirstOrDefault();
                if (first == null) return Index.ToString(CultureInfo.InvariantCulture);
                var last = first.LastValue;
                return Index + " > " + first.Name + " = " + (last.HasValue ? last.Value.ToString(CultureInfo.InvariantCulture) : "");
            }
        }
    }

    public class StockChartX : Control
    {
        public enum SerializationTypeEnum { All, AllIncludingData, UIOnly, Template, Binary, Xml, eSCG }

        public class LineStudyMouseEventArgs : EventArgs
        {
            public LineStudyMouseEventArgs(LineStudy study) { LineStudy = study; }
            public LineStudy LineStudy { get; private set; }
        }

        internal readonly List<ChartPanel> Panels = new List<ChartPanel>();
        internal readonly List<Series> AllSeries = new List<Series>();
        private readonly List<LineStudy> studies = new List<LineStudy>();
        private readonly List<DateTime> dates = new List<DateTime>();

        public StockChartX()
        {
            Symbol = "";
            UpColor = Colors.Green; DownColor = Colors.Red;
            CandleDownOutlineColor = Colors.Black; CandleUpOutlineColor = Colors.Black;
            FontForeground = Brushes.Black; GridStroke = Brushes.LightGray;
            Background = Brushes.White;
            XGrid = YGrid = true; DisplayTitles = true; VolumeDivisor = 1;
            SelectedObjectsCollection = new List<object>();
        }

        public event EventHandler<LineStudyMouseEventArgs> LineStudyLeftClick;

        public string Symbol { get; set; }
        public Color UpColor { get; set; }
        public Color DownColor { get; set; }
        public Color? CandleDownOutlineColor { get; set; }
        public Color? CandleUpOutlineColor { get; set; }
        public Brush FontForeground { get; set; }
        public Brush GridStroke { get; set; }
        public Brush CrossHairsStroke { get; set; }
        public Brush CalendarBackground { get; set; }
        public bool XGrid { get; set; }
        public bool YGrid { get; set; }
        public bool ThreeDStyle { get; set; }
        public bool DisplayTitles { get; set; }
        public bool DisableZoomArea { get; set; }
        public bool IsChartScrollerVisible { get; set; }
        public bool CrossHairs { get; set; }
        public bool RealTimeXLabels { get; set; }
        public int VolumeDivisor { get; set; }
        public string VolumePostfixLetter { get; set; }
        public InfoPanelPositionEnum InfoPanelPosition { get; set; }
        public TickCompressionEnum TickCompressionType { get; set; }
        public YGridStepType YGridStepType { get; set; }
        public List<object> SelectedObjectsCollection { get; private set; }

        public int PanelsCount { get { return Panels.Count; } }
        public int RecordCount { get { return dates.Count; } }
        public int VisibleRecordCount { get; set; }
        public List<Indicator> IndicatorsCollection { get { return AllSeries.OfType<Indicator>().ToList(); } }
        public List<LineStudy> LineStudiesCollection { get { return new List<LineStudy>(studies); } }

        public ChartPanel AddChartPanel() { return AddChartPanel(ChartPanel.PositionType.None); }
        public ChartPanel AddChartPanel(ChartPanel.PositionType position)
        {
            var p = new ChartPanel(this);
            if (position == ChartPanel.PositionType.Top) Panels.Insert(0, p); else Panels.Add(p);
            InvalidateVisual();
            return p;
        }

        public ChartPanel GetPanelByIndex(int index) { return index >= 0 && index < Panels.Count ? Panels[index] : null; }
        public ChartPanel GetPanelBySeriesName(string name) { return GetSeriesByName(name)?.Panel; }
        public Series GetSeriesByName(string name)
        {
            return AllSeries.FirstOrDefault(s => string.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase));
        }
        public void SetPanelHeight(int index, double height) { var p = GetPanelByIndex(index); if (p != null && height >= 0) p.Height = height; InvalidateVisual(); }

        private Series AddSeries(string name, ChartPanel panel, SeriesTypeEnum type)
        {
            var s = GetSeriesByName(name);
            if (s == null) { s = new Series(name, panel) { Chart = this }; AllSeries.Add(s); }
            s.Panel = panel; s.SeriesType = type;
            while (s.Values.Count < dates.Count) s.Values.Add(null);
            return s;
        }

        /// <summary>Adds the open, high, low and close series of a symbol to a panel.</summary>
        public Series[] AddOHLCSeries(string symbol, int panelIndex)
        {
            var p = GetPanelByIndex(panelIndex);
            return new[] { ".open", ".high", ".low", ".close" }.Select(x => AddSeries(symbol + x, p, SeriesTypeEnum.Candle_Stick)).ToArray();
        }

        public Series AddVolumeSeries(string symbol, int panelIndex) { return AddSeries(symbol + ".volume", GetPanelByIndex(panelIndex), SeriesTypeEnum.Volume_Chart); }

        private int RecordFor(DateTime date, bool sameDayMerges)
        {
            int i = dates.Count - 1;
            if (i >= 0 && (dates[i] == date || sameDayMerges && dates[i].Date == date.Date)) return i;
            dates.Add(date);
            foreach (var s in AllSeries) s.Values.Add(null);
            return dates.Count - 1;
        }

        /// <summary>Adds a tick: ticks of one day make one bar (first open, highest high, lowest low, last close, summed volume).</summary>
        public void AppendTickValue(string symbol, DateTime date, double price, double volume)
        {
            int i = RecordFor(date, TickCompressionType != TickCompressionEnum.None);
            Series o = GetSeriesByName(symbol + ".open"), h = GetSeriesByName(symbol + ".high"), l = GetSeriesByName(symbol + ".low"), c = GetSeriesByName(symbol + ".close"), v = GetSeriesByName(symbol + ".volume");
            if (o != null && !o.Values[i].HasValue) o.Values[i] = price;
            if (h != null) h.Values[i] = Math.Max(h.Values[i] ?? price, price);
            if (l != null) l.Values[i] = Math.Min(l.Values[i] ?? price, price);
            if (c != null) c.Values[i] = price;
            if (v != null) v.Values[i] = (v.Values[i] ?? 0) + volume;
        }

        /// <summary>Sets one series' value at a timestamp, adding a record for a new timestamp.</summary>
        public void AppendValue(string seriesName, DateTime date, double value)
        {
            var s = GetSeriesByName(seriesName);
            if (s == null) return;
            s.Values[RecordFor(date, false)] = value;
        }

        public void ClearValues() { dates.Clear(); foreach (var s in AllSeries) s.Values.Clear(); }

        public bool IsOverlayIndicator(IndicatorType type) { return IndicatorInfo.IsOverlay(type); }
        public int GetIndicatorCountByType(IndicatorType type) { return AllSeries.OfType<Indicator>().Count(i => i.IndicatorType == type && !i.IsTwin); }

        public Indicator AddIndicator(IndicatorType type, string name, ChartPanel panel, bool showDialog)
        {
            if (GetSeriesByName(name) != null) throw new ArgumentException("A series named " + name + " is already on the chart.");
            var ind = new Indicator(type, name, panel ?? GetPanelByIndex(0)) { Chart = this };
            AllSeries.Add(ind);
            if (showDialog) ind.ShowParametersDialog();
            return ind;
        }

        /// <summary>Removes a series; an indicator that leaves its own panel empty takes the panel with it.</summary>
        public void RemoveSeries(Series series)
        {
            if (series == null || !AllSeries.Remove(series)) return;
            var p = series.Panel;
            if (series is Indicator && p != null && Panels.IndexOf(p) > 0 && !AllSeries.Any(s => s.Panel == p)) Panels.Remove(p);
            InvalidateVisual();
        }

        public LineStudy CreateLineStudy(LineStudy.StudyTypeEnum type, string key, Brush stroke, int panelIndex)
        {
            var ls = type == LineStudy.StudyTypeEnum.HorizontalLine ? new HorizontalLine(key, stroke, panelIndex) : new LineStudy(type, key, stroke, panelIndex);
            studies.Add(ls);
            return ls;
        }

        public void RemoveObject(LineStudy study) { studies.Remove(study); SelectedObjectsCollection.Remove(study); InvalidateVisual(); }

        /// <summary>A click on a horizontal line study selects it and raises LineStudyLeftClick.</summary>
        protected override void OnMouseLeftButtonDown(System.Windows.Input.MouseButtonEventArgs e)
        {
            base.OnMouseLeftButtonDown(e);
            var at = e.GetPosition(this);
            var visible = Panels.Where(p => p.Visible).ToList();
            double total = visible.Sum(p => p.Height), top = 0;
            foreach (var p in visible)
            {
                double h = total <= 0 ? 0 : ActualHeight * p.Height / total;
                var values = p.SeriesCollection.SelectMany(s => s.Values).Where(v => v.HasValue).Select(v => v.Value).ToList();
                double max = p.YMax ?? (values.Count > 0 ? values.Max() : 1), min = p.YMin ?? (values.Count > 0 ? values.Min() : 0);
                if (max <= min) max = min + 1;
                foreach (var ls in studies.Where(x => x.PanelIndex == Panels.IndexOf(p) && x.Selectable))
                {
                    double y = top + h - (ls.Y2 - min) / (max - min) * h;
                    if (Math.Abs(at.Y - y) > 4) continue;
                    SelectedObjectsCollection.Clear();
                    SelectedObjectsCollection.Add(ls);
                    LineStudyLeftClick?.Invoke(this, new LineStudyMouseEventArgs(ls));
                    return;
                }
                top += h;
            }
        }

        public void SetYScale(int panelIndex, double max, double min) { var p = GetPanelByIndex(panelIndex); if (p != null) { p.YMax = max; p.YMin = min; } }
        public void ResetYScale(int panelIndex) { var p = GetPanelByIndex(panelIndex); if (p != null) { p.YMax = null; p.YMin = null; } }

        public void RecalculateIndicators() { foreach (var i in AllSeries.OfType<Indicator>()) i.Calculate(); }
        public void Update() { Update(true); }
        public void Update(bool recalculate) { if (recalculate) RecalculateIndicators(); InvalidateVisual(); }

        public void SaveFile(string fileName) { SaveFile(fileName, SerializationTypeEnum.All); }

        /// <summary>Writes panels, series, indicators and line studies; the data too unless UIOnly or Template.</summary>
        public void SaveFile(string fileName, SerializationTypeEnum type)
        {
            bool data = type != SerializationTypeEnum.UIOnly && type != SerializationTypeEnum.Template;
            var root = new XElement("StockChartX", new XAttribute("Symbol", Symbol ?? ""));
            foreach (var p in Panels) root.Add(new XElement("Panel", new XAttribute("Height", p.Height.ToString(CultureInfo.InvariantCulture)), new XAttribute("Visible", p.Visible)));
            foreach (var s in AllSeries)
            {
                var e = new XElement(s is Indicator ? "Indicator" : "Series",
                    new XAttribute("Name", s.Name), new XAttribute("Panel", Panels.IndexOf(s.Panel)),
                    new XAttribute("Type", s is Indicator ? ((Indicator)s).IndicatorType.ToString() : s.SeriesType.ToString()),
                    new XAttribute("Stroke", s.StrokeColor.ToString(CultureInfo.InvariantCulture)), new XAttribute("Thickness", s.StrokeThickness.ToString(CultureInfo.InvariantCulture)));
                var ind = s as Indicator;
                if (ind != null)
                    for (int i = 0; i < 12; i++)
                    {
                        object v;
                        try { v = ind.GetParameterValue(i); } catch (ArgumentOutOfRangeException) { continue; }
                        e.Add(new XElement("Parameter", new XAttribute("Index", i), Convert.ToString(v, CultureInfo.InvariantCulture)));
                    }
                else if (data)
                    e.Add(new XElement("Values", string.Join(";", s.Values.Select(v => v.HasValue ? v.Value.ToString("R", CultureInfo.InvariantCulture) : ""))));
                root.Add(e);
            }
            if (data) root.Add(new XElement("Dates", string.Join(";", dates.Select(d => d.ToString("o", CultureInfo.InvariantCulture)))));
            foreach (var ls in studies)
                root.Add(new XElement("LineStudy", new XAttribute("Type", ls.StudyType), new XAttribute("Key", ls.Key), new XAttribute("Panel", ls.PanelIndex),
                    new XAttribute("X1", ls.X1), new XAttribute("Y1", ls.Y1), new XAttribute("X2", ls.X2), new XAttribute("Y2", ls.Y2)));
            new XDocument(root).Save(fileName);
        }

        /// <summary>Replaces the chart's panels, series, indicators and line studies with those of a saved file.</summary>
        public void LoadFile(string fileName, SerializationTypeEnum type)
        {
            var root = XDocument.Load(fileName).Root;
            Panels.Clear(); AllSeries.Clear(); studies.Clear();
            Symbol = (string)root.Attribute("Symbol");
            foreach (var e in root.Elements("Panel"))
            {
                var p = AddChartPanel(ChartPanel.PositionType.None);
                p.Height = double.Parse((string)e.Attribute("Height"), CultureInfo.InvariantCulture);
                p.Visible = (bool)e.Attribute("Visible");
            }
            var datesElement = root.Element("Dates");
            bool hasData = datesElement != null && type != SerializationTypeEnum.UIOnly && type != SerializationTypeEnum.Template;
            if (hasData && datesElement.Value.Length > 0)
            {
                dates.Clear();
                dates.AddRange(datesElement.Value.Split(';').Select(d => DateTime.Parse(d, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)));
            }
            foreach (var e in root.Elements().Where(x => x.Name == "Series" || x.Name == "Indicator"))
            {
                var panel = GetPanelByIndex((int)e.Attribute("Panel"));
                Series s;
                if (e.Name == "Indicator")
                {
                    var ind = AddIndicator((IndicatorType)Enum.Parse(typeof(IndicatorType), (string)e.Attribute("Type")), (string)e.Attribute("Name"), panel, false);
                    foreach (var p in e.Elements("Parameter")) ind.SetParameterValue((int)p.Attribute("Index"), p.Value);
                    s = ind;
                }
                else
                {
                    s = AddSeries((string)e.Attribute("Name"), panel, (SeriesTypeEnum)Enum.Parse(typeof(SeriesTypeEnum), (string)e.Attribute("Type")));
                    var values = e.Element("Values");
                    if (hasData && values != null)
                    {
                        s.Values.Clear();
                        s.Values.AddRange(values.Value.Split(';').Select(v => v.Length == 0 ? (double?)null : double.Parse(v, CultureInfo.InvariantCulture)));
                    }
                }
                s.StrokeColor = (Color)ColorConverter.ConvertFromString((string)e.Attribute("Stroke"));
                s.StrokeThickness = double.Parse((string)e.Attribute("Thickness"), CultureInfo.InvariantCulture);
            }
            foreach (var e in root.Elements("LineStudy"))
            {
                var ls = CreateLineStudy((LineStudy.StudyTypeEnum)Enum.Parse(typeof(LineStudy.StudyTypeEnum), (string)e.Attribute("Type")), (string)e.Attribute("Key"), Brushes.Red, (int)e.Attribute("Panel"));
                ls.SetXYValues((double)e.Attribute("X1"), (double)e.Attribute("Y1"), (double)e.Attribute("X2"), (double)e.Attribute("Y2"));
            }
            RecalculateIndicators();
            InvalidateVisual();
        }

        /// <summary>Draws each visible panel top to bottom: grid, then its series as lines, bars or candles.</summary>
        protected override void OnRender(DrawingContext dc)
        {
            base.OnRender(dc);
            dc.DrawRectangle(Background, null, new Rect(0, 0, ActualWidth, ActualHeight));
            var visible = Panels.Where(p => p.Visible).ToList();
            double total = visible.Sum(p => p.Height);
            if (total <= 0 || dates.Count == 0 || ActualWidth <= 0) return;
            double top = 0, step = ActualWidth / dates.Count;
            foreach (var p in visible)
            {
                double h = ActualHeight * p.Height / total;
                var area = new Rect(0, top, ActualWidth, h);
                if (p.Background != null) dc.DrawRectangle(p.Background, null, area);
                var series = p.SeriesCollection.Where(s => s.Visible).ToList();
                var values = series.SelectMany(s => s.Values).Where(v => v.HasValue).Select(v => v.Value).ToList();
                double max = p.YMax ?? (values.Count > 0 ? values.Max() : 1), min = p.YMin ?? (values.Count > 0 ? values.Min() : 0);
                if (max <= min) max = min + 1;
                Func<double, double> y = v => area.Bottom - (v - min) / (max - min) * area.Height;
                var grid = new Pen(GridStroke ?? Brushes.LightGray, 0.5);
                if (YGrid) for (int g = 1; g < 4; g++) dc.DrawLine(grid, new Point(0, area.Top + area.Height * g / 4), new Point(ActualWidth, area.Top + area.Height * g / 4));
                if (XGrid) for (int g = 1; g < 8; g++) dc.DrawLine(grid, new Point(ActualWidth * g / 8, area.Top), new Point(ActualWidth * g / 8, area.Bottom));
                var close = series.FirstOrDefault(s => s.Name.EndsWith(".close", StringComparison.OrdinalIgnoreCase));
                var open = series.FirstOrDefault(s => s.Name.EndsWith(".open", StringComparison.OrdinalIgnoreCase));
                foreach (var s in series)
                {
                    if (close != null && s != close && !(s is Indicator) && s.SeriesType != SeriesTypeEnum.Volume_Chart) continue;
                    var pen = new Pen(new SolidColorBrush(s.StrokeColor.A == 0 ? Colors.Black : s.StrokeColor), Math.Max(1, s.StrokeThickness));
                    for (int i = 0; i < s.Values.Count; i++)
                    {
                        var v = s.Values[i];
                        if (!v.HasValue) continue;
                        double x = step * (i + 0.5);
                        if (s.SeriesType == SeriesTypeEnum.Volume_Chart)
                            dc.DrawLine(pen, new Point(x, y(Math.Max(min, 0))), new Point(x, y(v.Value)));
                        else if (s == close && s.SeriesType == SeriesTypeEnum.Candle_Stick && open?[i] != null)
                        {
                            var up = v.Value >= open[i].Value;
                            var body = new SolidColorBrush(up ? UpColor : DownColor);
                            double a = y(open[i].Value), b = y(v.Value);
                            dc.DrawRectangle(body, new Pen(new SolidColorBrush((up ? CandleUpOutlineColor : CandleDownOutlineColor) ?? Colors.Black), 1), new Rect(x - step / 3, Math.Min(a, b), step * 2 / 3, Math.Max(1, Math.Abs(a - b))));
                        }
                        else if (i > 0 && s.Values[i - 1].HasValue)
                            dc.DrawLine(pen, new Point(x - step, y(s.Values[i - 1].Value)), new Point(x, y(v.Value)));
                    }
                }
                if (DisplayTitles)
                    dc.DrawText(new FormattedText(p.Title, CultureInfo.CurrentCulture, FlowDirection.LeftToRight, new Typeface("Segoe UI"), 11, FontForeground ?? Brushes.Black), new Point(4, top + 2));
                top += h;
            }
        }
    }
}

namespace ModulusFE.Controls
{
    /// <summary>A colour picking window: OnOK is raised when the user picks a colour.</summary>
    public class ColorDialog : Window
    {
        public ColorDialog()
        {
            Title = "Color";
            SizeToContent = SizeToContent.WidthAndHeight;
            var panel = new WrapPanel { Width = 200, Margin = new Thickness(6) };
            foreach (var p in typeof(Colors).GetProperties())
            {
                var c = (Color)p.GetValue(null);
                var b = new Button { Width = 20, Height = 20, Background = new SolidColorBrush(c), ToolTip = p.Name };
                b.Click += (s, e) => { OnOK?.Invoke(this, EventArgs.Empty); DialogResult = true; };
                panel.Children.Add(b);
            }
            Content = panel;
        }

        public event EventHandler OnOK;
    }
}
