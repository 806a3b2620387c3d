// Stand-in for the enumerations of Infragistics.Win (Infragistics4.Win.v19.2) that the parts name.
namespace Infragistics.Win
{
    public enum Alpha { Default, UseAlphaLevel, Opaque, Transparent }
    public enum AlphaBlendMode { Default, Disabled, Optimized, Standard }
    public enum AutoCompleteMode { Default, None, Append, Suggest, SuggestAppend }
    public enum AutoSuggestFilterMode { Default, StartsWith, Contains }
    public enum BackHatchStyle { Default, None, Vertical, Horizontal }
    public enum ConditionOperator { Equals, NotEquals, LessThan, LessThanOrEqualTo, GreaterThan, GreaterThanOrEqualTo, Like, Contains, StartsWith, BeginsWith, EqualTo }
    public enum DefaultableBoolean { Default, True, False }
    public enum DropDownStyle { Default, DropDown, DropDownList }
    public enum EditCheckStyle { Default, CheckBox, RadioButton }
    public enum EmbeddableElementDisplayStyle { Default, Standard, Office2007, Office2010, Office2013, VisualStudio2005 }
    public enum GradientAlignment { Default, Element, Container, Client, Form, Global }
    public enum GradientStyle { Default, None, Vertical, Horizontal, BackwardDiagonal, ForwardDiagonal, Elliptical, Rectangular, Circular, VerticalBump, HorizontalBump, BackwardBump, ForwardBump, VerticalWithGlassTop50, GlassTop50, GlassTop37, GlassTop20, GlassTop10Percent, GlassBottom, DarkDiagonalRight, SolidAndBottomHatch, SplitBackward, VertLight, VerticalCenter, VerticalHag, HorizontalCenter, HorizontalWithMirror }
    public enum HAlign { Default, Left, Center, Right }
    public enum VAlign { Default, Top, Middle, Bottom }
    public enum HeaderStyle { Default, Standard, XPThemed, WindowsXPCommand, WindowsXPCommandButton, WindowsVista, Windows }
    public enum ImageBackgroundStyle { Default, Centered, Stretched, Tiled, Resized }
    public enum ItemCheckArea { Default, CheckBox, Item }
    public enum LogicalOperator { And, Or }
    public enum ScaleImage { Default, Never, OnlyWhenNeeded, Always }
    public enum TextFlowDirection { Default, Horizontal, Vertical }
    public enum TextRenderingMode { Default, GDI, GDIPlus }
    public enum TextTrimming { Default, None, Character, Word, EllipsisCharacter, EllipsisWord, EllipsisPath, NoneWithLineLimit }
    public enum ToolTipDisplayStyle { Default, Standard, BalloonTip, Office2007 }
    public enum ToolTipImage { Default, None, Info, Warning, Error, Exclamation, Custom }
    public enum ToolTipTextStyle { Default, Raw, Formatted }
    public enum UIElementBorderStyle { Default, None, Dotted, Dashed, Solid, Inset, Raised, InsetSoft, RaisedSoft, Etched, Rounded1, Rounded1Etched, Rounded3, Rounded4, Rounded4Thick, TwoColor, WindowsVista, RoundSoft, OutsetSoft, Single }
    public enum UIElementButtonStyle { Default, Button, Button3D, Button3DSquare, ButtonSoft, Borderless, Flat, FlatBorderless, Office2003ToolbarButton, Office2010ReportingButton, RectangularSoftEdge, WindowsVista, WindowsXPButton }
    public enum ValueListItemMatchingMode { Default, MatchDataValue, MatchDisplayText, AllowPartialMatch }
    public enum DropDownResizeHandleStyle { Default, None, VerticalResize, DiagonalResize }
    public enum ValueListSortStyle { None, Ascending, Descending }
}
