// Stand-in for the enumerations of Infragistics.Win.UltraWinGrid (Infragistics4.Win.UltraWinGrid.v19.2)
// that the parts name.
namespace Infragistics.Win.UltraWinGrid
{
    public enum Activation { AllowEdit, ActivateOnly, NoEdit, Disabled }
    public enum AllowAddNew { Default, No, Yes, TemplateOnTop, TemplateOnBottom, FixedAddRowOnTop, FixedAddRowOnBottom }
    public enum AllowColMoving { Default, NotAllowed, WithinBand, WithinGroup }
    public enum AllowColSizing { Default, None, Free, Synchronized }
    public enum AllowColSwapping { Default, NotAllowed, WithinBand, WithinGroup }
    public enum AllowRowSummaries { Default, False, True, SingleSummary, BasedOnDataType }
    public enum AutoFitStyle { None, ResizeAllColumns, ExtendLastColumn }
    public enum AutoResizeColumnWidthOptions { All = 7, IncludeHeader = 1, IncludeCells = 2, IncludeSummaryRows = 4 }
    public enum ButtonDisplayStyle { OnMouseEnter, Always, OnCellActivate, OnRowActivate }
    public enum CellClickAction { Default, Edit, RowSelect, CellSelect, EditAndSelectText }
    public enum CellDisplayStyle { Default, FullEditorDisplay, FormattedText, PlainText }
    public enum ColumnAutoSizeMode { Default, None, VisibleRows, SiblingRowsOnly, AllRowsInBand }
    public enum ColumnChooserStyle { Default, Standard, HiddenColumnsOnly, AllColumnsWithCheckBoxes, AllColumnsAndChildBandsWithCheckBoxes }
    public enum ColumnSizingArea { Default, HeadersOnly, CellsOnly, EntireColumn }
    public enum ColumnStyle { Default, Edit, EditButton, CheckBox, TriStateCheckBox, DropDown, DropDownList, DropDownValidate, Button, Image, URL }
    public enum DropDownSearchMethod { Default, Linear, Binary, StartsWith }
    public enum EditAreaDisplayStyle { Default, DisplayText, DisplayTextAndPicture }
    public enum ErrorType { Generic, Data, Display, MultiCellOperation }
    public enum ExcludeFromColumnChooser { Default, True, False }
    public enum FilterComparisionOperator { Equals, NotEquals, LessThan, LessThanOrEqualTo, GreaterThan, GreaterThanOrEqualTo, Like, Match, NotLike, DoesNotMatch, StartsWith, Contains, EndsWith, DoesNotStartWith, DoesNotContain, DoesNotEndWith, Custom }
    public enum FilterLogicalOperator { And, Or }
    public enum FilterOperandStyle { Default, None, Disabled, Edit, Combo, DropDownList, FilterUIProvider }
    public enum FilterOperatorDefaultValue { Default, Equals, Like, Match, StartsWith, Contains }
    public enum FilterOperatorDropDownItems { Default, None, Equals, Like, Match, StartsWith, Contains, All = 0x7fffffff }
    public enum FixedHeaderIndicator { Default, Button, None, InSwapDropDown }
    public enum FixedRowIndicator { Default, Button, None }
    public enum FixedRowStyle { Default, Top, Bottom }
    public enum GroupByRowInitialExpansionState { Default, Collapsed, Expanded }
    public enum GroupBySummaryDisplayStyle { Default, Text, SummaryCells, SummaryCellsAlwaysBelowDescription }
    public enum HeaderCheckBoxAlignment { Default, Left, Right, Center, Top, Bottom }
    public enum HeaderCheckBoxSynchronization { Default, None, Band, RowsCollection, SubBand }
    public enum HeaderCheckBoxVisibility { Default, Never, Always, WhenUsingCheckEditor }
    public enum HeaderClickAction { Default, Select, SortSingle, SortMulti, ExternalSortSingle, ExternalSortMulti }
    public enum HeaderPlacement { Default, RepeatOnBreak, FixedOnTop, OncePerRowIsland, OncePerGroupedRowIsland }
    public enum LoadStyle { PreloadRows, LoadOnDemand }
    public enum MergedCellStyle { Default, Never, Always, OnlyWhenSorted }
    public enum MultipleBandSupport { SingleBandOnly, ShowBandSelectionUI, DisplayColumnsFromAllBands, AllUniqueLeafColumns, HideUnReferencedBands }
    public enum NewColumnLoadStyle { Show, Hide }
    public enum Nullable { Automatic, Null, EmptyString, Nothing, Disallow }
    public enum PerformAutoSizeType { None, VisibleRows, AllRowsInBand }
    public enum PropertyCategories { None = 0, AppearanceCollection = 1, All = -1 }
    public enum RefreshRow { RefreshDisplay, FireInitializeRow, ReloadData }
    public enum RowConnectorStyle { Default, None, Dotted, Dashed, Solid, Inset, Raised }
    public enum RowFilterAction { Default, HideFilteredOutRows, DisableFilteredOutRows, AppearancesOnly }
    public enum RowFilterMode { Default, AllRowsInBand, SiblingRowsOnly }
    public enum RowLayoutColumnInfoContext { Column, Header }
    public enum RowLayoutSizing { Default, None, Horizontal, Vertical, Both }
    public enum RowLayoutStyle { None, ColumnLayout, GroupLayout }
    public enum RowScrollAction { LineUp, LineDown, PageUp, PageDown, Top, Bottom }
    public enum RowSelectorHeaderStyle { Default, None, ExtendFirstColumn, SeparateElement, ColumnChooserButton }
    public enum RowSizing { Default, Fixed, Free, Sychronized, AutoFixed, AutoFree }
    public enum RowSizingArea { Default, RowSelectorsOnly, RowBordersOnly, EntireRow }
    public enum ScrollBounds { ScrollToLastItem, ScrollToFill }
    public enum ScrollStyle { Default, Deferred, Immediate }
    public enum Scrollbars { Default, None, Horizontal, Vertical, Both, Automatic }
    public enum SelectType { Default, None, Single, Extended, SingleAutoDrag, ExtendedAutoDrag }
    public enum ShowExpansionIndicator { Default, Always, Never, CheckOnExpand, CheckOnDisplay }
    public enum SortIndicator { None, Ascending, Descending, Disabled }
    public enum SummaryDisplayAreas { Default = 0, None = 1, Top = 2, TopFixed = 4, Bottom = 8, BottomFixed = 16, InGroupByRows = 32, GroupByRowsFooter = 64, HideDataRowFooters = 128 }
    public enum SummaryPosition { Left, Center, Right, UseSummaryPositionColumn }
    public enum SummaryType { Average, Count, Formula, Maximum, Minimum, Sum, Custom, External }
    public enum SupportDataErrorInfo { Default, None, RowsOnly, CellsOnly, RowsAndCells }
    public enum TabNavigation { NextCell, NextControl, NextControlOnLastCell }
    public enum TipStyle { Default, Show, Hide }
    public enum UltraComboAction { Dropdown, CloseDropdown, ToggleDropdown, NextRow, PrevRow, FirstRow, LastRow, AcceptEditing }
    public enum UltraComboStyle { DropDown, DropDownList }
    public enum UltraGridAction { EnterEditMode, ExitEditMode, NextRow, PrevRow, FirstRowInGrid, LastRowInGrid, ActivateCell, ScrollToFirstRow, LastRowLastCell, ExpandRow, BelowRow, AboveRow, AutoSizeColumns }
    public enum LabelPosition { Default, None, Top, Bottom, Left, Right, LabelOnly }
    public enum CardScrollbars { Default, None, Horizontal, Vertical, Both }
    public enum CardStyle { Default, StandardLabels, MergedLabels, VariableHeight, Compressed }
    public enum UpdateMode { OnRowChange, OnCellChange, OnUpdate, OnRowChangeOrLostFocus, OnCellChangeOrLostFocus }
    public enum UseScrollWindow { None, OnlyIfNoScrollRegions, Always }
    public enum ViewStyle { SingleBand, MultiBand }
    public enum ViewStyleBand { Vertical, Horizontal, OutlookGroupBy }
}
