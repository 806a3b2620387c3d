// Stand-in for the event arguments of UltraGrid and UltraCombo (Infragistics.Win.UltraWinGrid,
// Infragistics4.Win.UltraWinGrid.v19.2) beyond those in UltraControls.cs: sorting, column moves,
// the column chooser, cell activation, row updates, errors, filters and summaries.
using System;
using System.ComponentModel;

namespace Infragistics.Win.UltraWinGrid
{
    public class BandEventArgs : EventArgs
    {
        public BandEventArgs(UltraGridBand band) { Band = band; }
        public UltraGridBand Band { get; private set; }
    }
    public delegate void BandEventHandler(object sender, BandEventArgs e);

    public class BeforeSortChangeEventArgs : CancelEventArgs
    {
        public BeforeSortChangeEventArgs(UltraGridBand band, SortedColumnsCollection sortedColumns) { Band = band; SortedColumns = sortedColumns; }
        public UltraGridBand Band { get; private set; }
        public SortedColumnsCollection SortedColumns { get; private set; }
    }
    public delegate void BeforeSortChangeEventHandler(object sender, BeforeSortChangeEventArgs e);

    public class CancelableCellEventArgs : CancelEventArgs
    {
        public CancelableCellEventArgs(UltraGridCell cell) { Cell = cell; }
        public UltraGridCell Cell { get; private set; }
    }
    public delegate void CancelableCellEventHandler(object sender, CancelableCellEventArgs e);

    /// <summary>
    /// Carries no data in this stub, while the library's version gives the moved column headers and
    /// the kind of move.
    /// </summary>
    public class AfterColPosChangedEventArgs : EventArgs { }
    public delegate void AfterColPosChangedEventHandler(object sender, AfterColPosChangedEventArgs e);

    /// <summary>
    /// Also empty here: the library's version gives the headers about to move and the kind of move,
    /// so a handler can check them before it cancels.
    /// </summary>
    public class BeforeColPosChangedEventArgs : CancelEventArgs { }
    public delegate void BeforeColPosChangedEventHandler(object sender, BeforeColPosChangedEventArgs e);

    public class BeforeColumnChooserDisplayedEventArgs : CancelEventArgs
    {
        public BeforeColumnChooserDisplayedEventArgs(ColumnChooserDialog dialog) { Dialog = dialog; }
        public ColumnChooserDialog Dialog { get; private set; }
    }
    public delegate void BeforeColumnChooserDisplayedEventHandler(object sender, BeforeColumnChooserDisplayedEventArgs e);

    public class BeforeCustomRowFilterDialogEventArgs : CancelEventArgs
    {
        /// <summary>
        /// A new, empty Form stands in here for the library's custom row filter dialog.
        /// </summary>
        public BeforeCustomRowFilterDialogEventArgs(UltraGridColumn column) { Column = column; CustomRowFiltersDialog = new System.Windows.Forms.Form(); }
        public System.Windows.Forms.Form CustomRowFiltersDialog { get; private set; }
        public UltraGridColumn Column { get; private set; }
    }
    public delegate void BeforeCustomRowFilterDialogEventHandler(object sender, BeforeCustomRowFilterDialogEventArgs e);

    public class BeforeRowFilterDropDownPopulateEventArgs : CancelEventArgs
    {
        public BeforeRowFilterDropDownPopulateEventArgs(UltraGridColumn column, ValueList valueList) { Column = column; ValueList = valueList; }
        public UltraGridColumn Column { get; private set; }
        public ValueList ValueList { get; private set; }
        public bool Handled { get; set; }
    }
    public delegate void BeforeRowFilterDropDownPopulateEventHandler(object sender, BeforeRowFilterDropDownPopulateEventArgs e);

    public class AfterRowFilterChangedEventArgs : EventArgs
    {
        public AfterRowFilterChangedEventArgs(UltraGridColumn column) { Column = column; }
        public UltraGridColumn Column { get; private set; }
    }
    public delegate void AfterRowFilterChangedEventHandler(object sender, AfterRowFilterChangedEventArgs e);

    public class BeforeRowInsertEventArgs : CancelEventArgs
    {
        public BeforeRowInsertEventArgs(UltraGridBand band, UltraGridRow parentRow) { Band = band; ParentRow = parentRow; }
        public UltraGridBand Band { get; private set; }
        public UltraGridRow ParentRow { get; private set; }
    }
    public delegate void BeforeRowInsertEventHandler(object sender, BeforeRowInsertEventArgs e);

    public class ErrorEventArgs : EventArgs
    {
        public ErrorEventArgs(ErrorType errorType, string errorText, Exception exception) { ErrorType = errorType; ErrorText = errorText; Exception = exception; }
        public ErrorType ErrorType { get; private set; }
        public string ErrorText { get; set; }
        public Exception Exception { get; private set; }
        public bool Cancel { get; set; }
    }
    public delegate void ErrorEventHandler(object sender, ErrorEventArgs e);

    /// <summary>
    /// Empty in this stub, unlike the library's, which gives the summary whose value the program
    /// supplies.
    /// </summary>
    public class ExternalSummaryValueEventArgs : EventArgs { }
    public delegate void ExternalSummaryValueEventHandler(object sender, ExternalSummaryValueEventArgs e);

    public class InitializeGroupByRowEventArgs : EventArgs
    {
        public InitializeGroupByRowEventArgs(UltraGridRow row) { Row = row; }
        public UltraGridRow Row { get; private set; }
    }
    public delegate void InitializeGroupByRowEventHandler(object sender, InitializeGroupByRowEventArgs e);

    /// <summary>
    /// The library's version gives the moved groups, which this stub leaves out.
    /// </summary>
    public class AfterGroupPosChangedEventArgs : EventArgs { }
    public delegate void AfterGroupPosChangedEventHandler(object sender, AfterGroupPosChangedEventArgs e);

    public class AfterHeaderCheckStateChangedEventArgs : EventArgs
    {
        public AfterHeaderCheckStateChangedEventArgs(UltraGridColumn column, RowsCollection rows) { Column = column; Rows = rows; }
        public UltraGridColumn Column { get; private set; }
        public RowsCollection Rows { get; private set; }
    }
    public delegate void AfterHeaderCheckStateChangedEventHandler(object sender, AfterHeaderCheckStateChangedEventArgs e);

    public class AfterUltraGridPerformActionEventArgs : EventArgs
    {
        public AfterUltraGridPerformActionEventArgs(UltraGridAction action) { UltraGridAction = action; }
        public UltraGridAction UltraGridAction { get; private set; }
    }
    public delegate void AfterUltraGridPerformActionEventHandler(object sender, AfterUltraGridPerformActionEventArgs e);

    public class AfterRowEditTemplateClosedEventArgs : EventArgs
    {
        public AfterRowEditTemplateClosedEventArgs(UltraGridRow row) { Row = row; }
        public UltraGridRow Row { get; private set; }
    }
    public delegate void AfterRowEditTemplateClosedEventHandler(object sender, AfterRowEditTemplateClosedEventArgs e);

    /// <summary>
    /// Empty here, while the library's version gives the column scroll region concerned.
    /// </summary>
    public class ColScrollRegionEventArgs : EventArgs
    {
    }
    public delegate void ColScrollRegionEventHandler(object sender, ColScrollRegionEventArgs e);
}
