// Stand-in for the enumerations of System.Windows.Forms.DataVisualization.Charting (.NET Framework
// assembly System.Windows.Forms.DataVisualization) that the parts set on their charts.
namespace System.Windows.Forms.DataVisualization.Charting
{
    /// <summary>
    /// These enums hold fewer members than the library's, and numbers differ (Line is 3 there, 0
    /// here), so don't rely on integer values.
    /// </summary>
    public enum SeriesChartType { Line, Spline, Column, SplineArea, Pie }
    public enum ChartDashStyle { NotSet, Dash, Dot, Solid }
    public enum GradientStyle { None, TopBottom, Center, HorizontalCenter, VerticalCenter }
    [Flags] public enum LabelAutoFitStyles { None = 0, LabelsAngleStep45 = 16, WordWrap = 64 }
    public enum IntervalAutoMode { FixedCount, VariableCount }
    public enum StartFromZero { Auto, No }
    public enum ChartValueType { Auto, Time }
    public enum Docking { Top, Right, Bottom }
    public enum TextOrientation { Auto, Horizontal, Rotated270 }
    public enum AxisEnabled { Auto, True, False }
    public enum ChartImageFormat { Jpeg, Png, Bmp, Tiff, Gif, Emf }
    public enum ChartColorPalette { None, BrightPastel }
    [Flags] public enum AntiAliasingStyles { Graphics = 2, All = 3 }
    public enum DateTimeIntervalType { Auto, Number }
    [Flags] public enum ScrollBarButtonStyles { None = 0 }
}
