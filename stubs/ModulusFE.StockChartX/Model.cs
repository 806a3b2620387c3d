// Stand-in for the ModulusFE StockChartX data types: Series, SeriesTypeEnum, LinePattern,
// InfoPanelPositionEnum, TickCompressionEnum, the indicator catalogue
// (StockChartX_IndicatorsParameters) and the indicators themselves (ModulusFE.Indicators).
// Series and indicator parameters hold no WPF base type, so the catalogue loads where WPF does not.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Media;

namespace ModulusFE
{
    /// <summary>Codes follow the chart options form: 0 HLC bars, 2 line, 4 candles.</summary>
    public enum SeriesTypeEnum { HLC_Bar = 0, Stock = 1, Line_Chart = 2, Volume_Chart = 3, Candle_Stick = 4 }
    public enum LinePattern { Solid = 0, Dash = 1, Dot = 2, DashDot = 3 }
    public enum InfoPanelPositionEnum { TopLeft = 0, TopRight = 1, eDynamic = 2, Hidden = 3 }
    public enum TickCompressionEnum { None, Time, TickCount }
    public enum YGridStepType { ePoints, ePercent }

    /// <summary>One named column of values, one value per record of the chart (Nothing where unset).</summary>
    public class Series
    {
        internal readonly List<double?> Values = new List<double?>();
        internal StockChartX Chart;

        internal Series(string name, ChartPanel panel) { Name = name; Panel = panel; StrokeThickness = 1; Visible = true; }

        public string Name { get; internal set; }
        public string FullName { get { return Name; } }
        public ChartPanel Panel { get; internal set; }
        public SeriesTypeEnum SeriesType { get; set; }
        public Color StrokeColor { get; set; }
        public double StrokeThickness { get; set; }
        public Color? UpColor { get; set; }
        public Color? DownColor { get; set; }
        public bool UseEnhancedColoring { get; set; }
        public bool Visible { get; set; }

        /// <summary>The value of record <paramref name="index"/>, or Nothing.</summary>
        public double? this[int index] { get { return index >= 0 && index < Values.Count ? Values[index] : null; } }
        public double? LastValue { get { for (int i = Values.Count - 1; i >= 0; i--) if (Values[i].HasValue) return Values[i]; return null; } }
    }

    public static class StockChartX_IndicatorsParameters
    {
        private static readonly List<IndicatorParameters> all = new List<IndicatorParameters>();

        /// <summary>Every indicator the chart can draw.</summary>
        public static List<IndicatorParameters> Indicators
        {
            get
            {
                if (all.Count == 0)
                    foreach (Indicators.IndicatorType t in Enum.GetValues(typeof(Indicators.IndicatorType)))
                        all.Add(new IndicatorParameters(t));
                return all;
            }
        }

        public class IndicatorParameters
        {
            /// <summary>Looks the indicator up by its type name or its display name ("MACD", "Simple Moving Average").</summary>
            public IndicatorParameters(string name)
            {
                foreach (Indicators.IndicatorType t in Enum.GetValues(typeof(Indicators.IndicatorType)))
                    if (string.Equals(t.ToString(), name, StringComparison.OrdinalIgnoreCase) || string.Equals(ModulusFE.Indicators.IndicatorInfo.RealName(t), name, StringComparison.OrdinalIgnoreCase))
                        IndicatorType = t;
            }
            internal IndicatorParameters(Indicators.IndicatorType type) { IndicatorType = type; }

            public Indicators.IndicatorType IndicatorType { get; private set; }
            public string IndicatorRealName { get { return ModulusFE.Indicators.IndicatorInfo.RealName(IndicatorType); } }
            /// <summary>The indicator's class; its Name equals the IndicatorType name.</summary>
            public Type CLRIndicatorType { get { return ModulusFE.Indicators.IndicatorInfo.ClassOf(IndicatorType); } }
            public override string ToString() { return IndicatorRealName; }
        }
    }
}

namespace ModulusFE.Indicators
{
    /// <summary>
    /// This stub has only seven indicator kinds, so the catalogue and the name lookup know only
    /// these. The StockChartX library itself lists many more indicators.
    /// </summary>
    public enum IndicatorType { SimpleMovingAverage, ExponentialMovingAverage, WeightedMovingAverage, BollingerBands, RelativeStrengthIndex, MACD, MACDHistogram }

    /// <summary>
    /// A series computed from another: parameter 0 names the source series, parameter 1 the
    /// period; MACD takes the fast and slow periods in 1 and 2 and its signal period in 3.
    /// </summary>
    public class Indicator : Series
    {
        private readonly Dictionary<int, object> parameters = new Dictionary<int, object>();

        internal Indicator(IndicatorType type, string name, ChartPanel panel) : base(name, panel)
        {
            IndicatorType = type;
            StrokeThickness = 1;
            SetDefaults();
        }

        public IndicatorType IndicatorType { get; private set; }
        /// <summary>True for the second line that some indicators draw beside their main one.</summary>
        public bool IsTwin { get; internal set; }

        private void SetDefaults()
        {
            parameters[0] = "";
            if (IndicatorType == IndicatorType.MACD || IndicatorType == IndicatorType.MACDHistogram) { parameters[1] = 12; parameters[2] = 26; parameters[3] = 9; }
            else parameters[1] = 14;
            if (IndicatorType == IndicatorType.BollingerBands) parameters[2] = 2;
        }

        public void SetParameterValue(int index, object value)
        {
            if (index < 0 || index > 11) throw new ArgumentOutOfRangeException(nameof(index));
            parameters[index] = value;
        }

        public object GetParameterValue(int index)
        {
            object v;
            if (!parameters.TryGetValue(index, out v)) throw new ArgumentOutOfRangeException(nameof(index));
            return v;
        }

        internal int ParameterCount { get { return parameters.Count; } }

        /// <summary>Lets the user edit the parameters, one box each, and recalculates on OK.</summary>
        public bool ShowParametersDialog()
        {
            var boxes = new List<System.Windows.Controls.TextBox>();
            var stack = new System.Windows.Controls.StackPanel { Margin = new System.Windows.Thickness(8) };
            foreach (var k in parameters.Keys.OrderBy(k => k))
            {
                stack.Children.Add(new System.Windows.Controls.TextBlock { Text = "Parameter " + (k + 1) });
                var box = new System.Windows.Controls.TextBox { Text = Convert.ToString(parameters[k]), Tag = k };
                boxes.Add(box);
                stack.Children.Add(box);
            }
            var ok = new System.Windows.Controls.Button { Content = "OK", IsDefault = true, Margin = new System.Windows.Thickness(0, 8, 0, 0) };
            var window = new System.Windows.Window { Title = IndicatorInfo.RealName(IndicatorType), Content = stack, SizeToContent = System.Windows.SizeToContent.WidthAndHeight };
            ok.Click += (s, e) => window.DialogResult = true;
            stack.Children.Add(ok);
            if (window.ShowDialog() != true) return false;
            foreach (var b in boxes)
            {
                double d;
                parameters[(int)b.Tag] = double.TryParse(b.Text, out d) && (int)b.Tag > 0 ? (object)d : b.Text;
            }
            Chart?.RecalculateIndicators();
            return true;
        }

        private int Param(int i, int fallback)
        {
            object v;
            if (!parameters.TryGetValue(i, out v)) return fallback;
            double d;
            return double.TryParse(Convert.ToString(v), out d) && d >= 1 ? (int)d : fallback;
        }

        /// <summary>Recomputes the values from the source series named by parameter 0.</summary>
        internal void Calculate()
        {
            Values.Clear();
            var src = Chart?.GetSeriesByName(Convert.ToString(GetParameterValue(0)));
            if (src == null || src is Indicator && ReferenceEquals(src, this)) return;
            var x = src.Values;
            int n = Param(1, 14);
            switch (IndicatorType)
            {
                case IndicatorType.SimpleMovingAverage: Values.AddRange(Sma(x, n)); break;
                case IndicatorType.ExponentialMovingAverage: Values.AddRange(Ema(x, n)); break;
                case IndicatorType.WeightedMovingAverage: Values.AddRange(Wma(x, n)); break;
                case IndicatorType.BollingerBands:
                    {
                        // The middle band; IsTwin lines are not drawn by the stand-in.
                        Values.AddRange(Sma(x, n));
                        break;
                    }
                case IndicatorType.RelativeStrengthIndex: Values.AddRange(Rsi(x, n)); break;
                default:
                    {
                        var fast = Ema(x, Param(1, 12));
                        var slow = Ema(x, Param(2, 26));
                        var macd = fast.Zip(slow, (f, s) => f.HasValue && s.HasValue ? f - s : null).ToList();
                        if (IndicatorType == IndicatorType.MACD) Values.AddRange(macd);
                        else
                        {
                            var signal = Ema(macd, Param(3, 9));
                            Values.AddRange(macd.Zip(signal, (m, s) => m.HasValue && s.HasValue ? m - s : null));
                        }
                        break;
                    }
            }
        }

        internal static List<double?> Sma(List<double?> x, int n)
        {
            var r = new List<double?>();
            for (int i = 0; i < x.Count; i++)
            {
                if (i + 1 < n) { r.Add(null); continue; }
                double sum = 0; bool ok = true;
                for (int j = i - n + 1; j <= i; j++) { if (!x[j].HasValue) { ok = false; break; } sum += x[j].Value; }
                r.Add(ok ? sum / n : (double?)null);
            }
            return r;
        }

        internal static List<double?> Ema(List<double?> x, int n)
        {
            var r = new List<double?>();
            double k = 2.0 / (n + 1);
            double? prev = null;
            var seed = Sma(x, n);
            for (int i = 0; i < x.Count; i++)
            {
                if (prev == null) prev = seed[i];
                else if (x[i].HasValue) prev = x[i].Value * k + prev.Value * (1 - k);
                r.Add(prev);
            }
            return r;
        }

        internal static List<double?> Wma(List<double?> x, int n)
        {
            var r = new List<double?>();
            double weights = n * (n + 1) / 2.0;
            for (int i = 0; i < x.Count; i++)
            {
                if (i + 1 < n) { r.Add(null); continue; }
                double sum = 0; bool ok = true;
                for (int j = 0; j < n; j++) { var v = x[i - n + 1 + j]; if (!v.HasValue) { ok = false; break; } sum += v.Value * (j + 1); }
                r.Add(ok ? sum / weights : (double?)null);
            }
            return r;
        }

        internal static List<double?> Rsi(List<double?> x, int n)
        {
            var r = new List<double?>();
            double gain = 0, loss = 0;
            for (int i = 0; i < x.Count; i++)
            {
                if (i == 0 || !x[i].HasValue || !x[i - 1].HasValue) { r.Add(null); continue; }
                double d = x[i].Value - x[i - 1].Value;
                double g = Math.Max(d, 0), l = Math.Max(-d, 0);
                if (i <= n) { gain += g / n; loss += l / n; }
                else { gain = (gain * (n - 1) + g) / n; loss = (loss * (n - 1) + l) / n; }
                r.Add(i < n ? (double?)null : loss == 0 ? 100 : 100 - 100 / (1 + gain / loss));
            }
            return r;
        }
    }

    /// <summary>Names, classes and placement of the indicator types; free of WPF types.</summary>
    internal static class IndicatorInfo
    {
        internal static string RealName(IndicatorType t)
        {
            switch (t)
            {
                case IndicatorType.SimpleMovingAverage: return "Simple Moving Average";
                case IndicatorType.ExponentialMovingAverage: return "Exponential Moving Average";
                case IndicatorType.WeightedMovingAverage: return "Weighted Moving Average";
                case IndicatorType.BollingerBands: return "Bollinger Bands";
                case IndicatorType.RelativeStrengthIndex: return "Relative Strength Index";
                case IndicatorType.MACDHistogram: return "MACD Histogram";
                default: return "MACD";
            }
        }

        internal static Type ClassOf(IndicatorType t)
        {
            switch (t)
            {
                case IndicatorType.SimpleMovingAverage: return typeof(SimpleMovingAverage);
                case IndicatorType.ExponentialMovingAverage: return typeof(ExponentialMovingAverage);
                case IndicatorType.WeightedMovingAverage: return typeof(WeightedMovingAverage);
                case IndicatorType.BollingerBands: return typeof(BollingerBands);
                case IndicatorType.RelativeStrengthIndex: return typeof(RelativeStrengthIndex);
                case IndicatorType.MACDHistogram: return typeof(MACDHistogram);
                default: return typeof(MACD);
            }
        }

        internal static bool IsOverlay(IndicatorType t)
        {
            return t == IndicatorType.SimpleMovingAverage || t == IndicatorType.ExponentialMovingAverage || t == IndicatorType.WeightedMovingAverage || t == IndicatorType.BollingerBands;
        }

    }

    public class SimpleMovingAverage { }
    public class ExponentialMovingAverage { }
    public class WeightedMovingAverage { }
    public class BollingerBands { }
    public class RelativeStrengthIndex { }
    public class MACD { }
    public class MACDHistogram { }
}

namespace ModulusFE.LineStudies
{
    /// <summary>A drawn object on a panel, from (X1, Y1) to (X2, Y2) in record index and value units.</summary>
    public class LineStudy
    {
        public enum StudyTypeEnum { TrendLine, HorizontalLine, VerticalLine, ErrorChannel, FibonacciRetracements, FibonacciTimeZones }

        internal LineStudy(StudyTypeEnum type, string key, Brush stroke, int panelIndex)
        { StudyType = type; Key = key; Stroke = stroke; PanelIndex = panelIndex; StrokeThickness = 1; Selectable = true; }

        public StudyTypeEnum StudyType { get; private set; }
        public string Key { get; private set; }
        public Brush Stroke { get; set; }
        public int PanelIndex { get; private set; }
        public LinePattern StrokeType { get; set; }
        public double StrokeThickness { get; set; }
        public bool Selectable { get; set; }
        public double X1 { get; private set; }
        public double Y1 { get; private set; }
        public double X2 { get; private set; }
        public double Y2 { get; private set; }

        public virtual void SetXYValues(double x1, double y1, double x2, double y2) { X1 = x1; Y1 = y1; X2 = x2; Y2 = y2; }
    }

    public class HorizontalLine : LineStudy
    {
        internal HorizontalLine(string key, Brush stroke, int panelIndex) : base(StudyTypeEnum.HorizontalLine, key, stroke, panelIndex) { }
        /// <summary>A horizontal line keeps one value: the second Y given.</summary>
        public override void SetXYValues(double x1, double y1, double x2, double y2) { base.SetXYValues(x1, y2, x2, y2); }
    }
}
