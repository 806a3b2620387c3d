// Stand-in for UltraGridBand, UltraGridColumn, ColumnHeader and ColumnsCollection of
// Infragistics.Win.UltraWinGrid (Infragistics4.Win.UltraWinGrid.v19.2). A bound band has one
// column per property of the bound items; a grid shows a column's caption, width, position and
// visibility on its DataGridView column.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using System.Runtime.Serialization;
using System.Text.RegularExpressions;
using Infragistics.Shared;

namespace Infragistics.Win.UltraWinGrid
{
    public class UltraGridBand : KeyedSubObjectBase
    {
        private readonly List<UltraGridColumn> columns = new List<UltraGridColumn>();
        private PropertyDescriptorCollection props;
        internal UltraGridLayout Layout;

        public UltraGridBand(string key, int parentIndex)
        {
            Key = key;
            Columns = new ColumnsCollection(this, columns);
            Override = new UltraGridOverride();
            Header = new ColumnHeader(null);
        }

        public ColumnsCollection Columns { get; private set; }
        public UltraGridOverride Override { get; private set; }
        public ColumnHeader Header { get; private set; }
        public bool AutoPreviewEnabled { get; set; }
        public RowLayoutStyle RowLayoutStyle { get; set; }
        public bool Hidden { get; set; }
        public bool ColHeadersVisible { get; set; } = true;
        public bool GroupHeadersVisible { get; set; } = true;
        public RowLayoutsCollection RowLayouts { get; } = new RowLayoutsCollection();

        /// <summary>Adds a new item to the bound list and gives its row, initialised once it is made (InitializeRow).</summary>
        public UltraGridRow AddNew()
        {
            var list = Host?.List as IBindingList;
            if (list == null) return null;
            var grid = Host as UltraGrid;
            if (grid != null && !grid.AllowsInsert(this)) return null;
            object item = null;
            grid.Quietly(() => item = list is DataView view ? AddTo(view) : list.AddNew());
            var row = grid.Rows.For(item);
            grid.RaiseInitializeRow(row);
            return row;
        }

        /// <summary>
        /// A new row of a DataView goes into its table at once: Mono's DataView reports a row made by AddNew
        /// twice (when made and when its edit ends), and the DataGridView shows a blank row for the second.
        /// </summary>
        private static object AddTo(DataView view)
        {
            var row = view.Table.NewRow();
            view.Table.Rows.Add(row);
            var item = view.Cast<DataRowView>().FirstOrDefault(v => v.Row == row);
            if (item != null) return item;
            view.Table.Rows.Remove(row); // hidden by the view's filter: made as before
            return view.AddNew();
        }
        public string ColumnChooserCaption { get; set; }
        public int Index { get { return 0; } }
        /// <summary>Rows of the band take one level (no row layout levels in the stand-in).</summary>
        public int LevelCount { get; set; } = 1;
        public UltraGridCardSettings CardSettings { get; } = new UltraGridCardSettings();
        public bool CardView { get; set; }
        public bool Expandable { get; set; } = true;
        public bool UseRowLayout { get; set; }
        public string ScrollTipField { get; set; }
        public string SummaryFooterCaption { get; set; }
        public LabelPosition RowLayoutLabelPosition { get; set; }
        public int ColHeaderLines { get; set; } = 1;
        public int VisiblePosition { get; set; }
        public SummarySettingsCollection Summaries { get; } = new SummarySettingsCollection();
        public SortedColumnsCollection SortedColumns { get { return sortedColumns ?? (sortedColumns = new SortedColumnsCollection(this)); } }
        private SortedColumnsCollection sortedColumns;
        private ColumnFiltersCollection columnFilters;
        /// <summary>The filters of the band; a band bound anew keeps those of the band it replaces.</summary>
        public ColumnFiltersCollection ColumnFilters
        {
            get { if (columnFilters == null) columnFilters = new ColumnFiltersCollection { Band = this }; return columnFilters; }
            internal set { columnFilters = value; if (value != null) value.Band = this; }
        }
        internal IGridHost Host { get { return Layout?.Host; } }

        internal bool Matches(PropertyDescriptorCollection p) { return ReferenceEquals(p, props) || (props != null && p.Count == props.Count && SameNames(p)); }
        private bool SameNames(PropertyDescriptorCollection p) { for (int i = 0; i < p.Count; i++) if (p[i].Name != props[i].Name) return false; return true; }

        internal void BindTo(PropertyDescriptorCollection p, UltraGridBand designed)
        {
            props = p;
            columns.Clear();
            foreach (PropertyDescriptor pd in p)
            {
                if (typeof(IList).IsAssignableFrom(pd.PropertyType)) continue; // a list is a child band, not a column
                var col = new UltraGridColumn(pd.Name) { Band = this, Property = pd };
                var d = designed?.Columns.Find(pd.Name);
                if (d != null) col.CopyFrom(d);
                else if (Layout?.NewColumnLoadStyle == NewColumnLoadStyle.Hide) col.Hidden = true;
                columns.Add(col);
                col.Show();
            }
            if (designed != null)
            {
                Override = designed.Override;
                foreach (var c in designed.columns) if (Columns.Find(c.Key) == null) { c.Band = this; columns.Add(c); }
            }
            Override.Band = this;
        }

        /// <summary>Puts the grid's columns in the order of the band's visible positions in one pass, as the real grid lays out a loaded layout:
        /// a column with a position stands there among the others, which keep their order (Mono's view, given the positions one column after
        /// another, settles a tie of display indexes either way: a list whose layout was loaded before its window showed had a column a place off).</summary>
        internal void ShowPositions()
        {
            var grid = Host?.View;
            if (grid == null) return;
            var shown = grid.Columns.Cast<DataGridViewColumn>().OrderBy(v => v.DisplayIndex).ToList();
            var placed = columns.Where(c => c.Header.VisiblePosition >= 0 && c.Header.VisiblePosition < shown.Count && grid.Columns.Contains(c.Key))
                .OrderBy(c => c.Header.VisiblePosition).ToList();
            var order = new List<DataGridViewColumn>();
            int i = 0;
            foreach (var v in shown.Except(placed.Select(c => grid.Columns[c.Key])).ToList())
            {
                while (i < placed.Count && placed[i].Header.VisiblePosition <= order.Count) order.Add(grid.Columns[placed[i++].Key]);
                order.Add(v);
            }
            order.AddRange(placed.Skip(i).Select(c => grid.Columns[c.Key]));
            if (!order.SequenceEqual(shown)) foreach (var v in order) v.DisplayIndex = order.Count; // each sent past the last: no tie to settle
        }

        public void PerformAutoResizeColumns(bool sizeHiddenColumns, PerformAutoSizeType type) { Host?.AutoResizeColumns(); }
        public void PerformAutoResizeColumns(bool sizeHiddenColumns, PerformAutoSizeType type, bool includeHeader) { Host?.AutoResizeColumns(); }
    }

    public class ColumnsCollection : IEnumerable<UltraGridColumn>
    {
        private readonly List<UltraGridColumn> columns;
        private readonly UltraGridBand band;
        internal ColumnsCollection(UltraGridBand band, List<UltraGridColumn> columns) { this.band = band; this.columns = columns; }

        public int Count { get { return columns.Count; } }
        public UltraGridColumn this[int index] { get { return columns[index]; } }
        public UltraGridColumn this[string key]
        {
            get { var c = Find(key); if (c == null) throw new ArgumentException("Key not found: " + key); return c; }
        }
        internal UltraGridColumn Find(string key) { return columns.Find(c => string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase)); }
        public bool Exists(string key) { return Find(key) != null; }
        /// <summary>Whether this very column object is one of the band's columns.</summary>
        public bool Contains(object column) { var c = column as UltraGridColumn; return c != null && columns.Contains(c); }
        public int IndexOf(string key) { return columns.FindIndex(c => string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase)); }
        public UltraGridColumn Add(string key) { return Add(key, key); }
        public UltraGridColumn Add(string key, string caption)
        {
            var c = new UltraGridColumn(key) { Band = band };
            c.Header.Caption = caption;
            columns.Add(c);
            return c;
        }
        public void AddRange(object[] range) { foreach (var o in range) { var c = (UltraGridColumn)o; c.Band = band; columns.Add(c); } }
        public ColumnEnumerator GetEnumerator() { return new ColumnEnumerator(columns); }
        IEnumerator<UltraGridColumn> IEnumerable<UltraGridColumn>.GetEnumerator() { return columns.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return columns.GetEnumerator(); }
    }

    public class ColumnEnumerator : IEnumerator<UltraGridColumn>
    {
        private readonly List<UltraGridColumn> columns;
        private int index = -1;
        internal ColumnEnumerator(List<UltraGridColumn> columns) { this.columns = columns; }
        public UltraGridColumn Current { get { return columns[index]; } }
        object IEnumerator.Current { get { return Current; } }
        public bool MoveNext() { return ++index < columns.Count; }
        public void Reset() { index = -1; }
        public void Dispose() { }
    }

    /// <summary>A header of the grid (a column's): its caption and appearance.</summary>
    public abstract class HeaderBase
    {
        public abstract string Caption { get; set; }
        public abstract Appearance Appearance { get; set; }
        public abstract int VisiblePosition { get; set; }
    }

    public class ColumnHeader : HeaderBase
    {
        private readonly UltraGridColumn column;
        private string caption;
        private int visiblePosition = -1;
        internal ColumnHeader(UltraGridColumn column) { this.column = column; Appearance = new Appearance(); }

        public override string Caption { get { return caption ?? column?.Key; } set { caption = value; column?.Show(); } }
        public override int VisiblePosition { get { return visiblePosition; } set { visiblePosition = value; column?.Show(); } }
        public override Appearance Appearance { get; set; }
        public void SetVisiblePosition(int position, bool adjustOthers) { VisiblePosition = position; }
        internal void KeepPosition(int position) { visiblePosition = position; }
        public bool FixOnRight { get; set; }
        public FixedHeaderIndicator FixedHeaderIndicator { get; set; }
        public bool Fixed { get; set; }
        public TextOrientationInfo TextOrientation { get; set; }
        public string ToolTipText { get; set; }
        public object Editor { get; set; }
        public bool Enabled { get; set; } = true;
        public HeaderCheckBoxAlignment CheckBoxAlignment { get; set; }
        public HeaderCheckBoxVisibility CheckBoxVisibility { get; set; }
        public HeaderCheckBoxSynchronization CheckBoxSynchronization { get; set; }
        public UltraGridColumn Column { get { return column; } }
        public string ForceApplyResources { get; set; }
        /// <summary>The state its check box shows (its own while kept in synch with no cells: CheckBoxSynchronization None); Checking while its column's cells are set from it.</summary>
        internal CheckState CheckState;
        internal bool Checking;
        internal ColumnHeader CopyFrom(ColumnHeader d)
        {
            caption = d.caption; visiblePosition = d.visiblePosition; Appearance = d.Appearance; Fixed = d.Fixed; ToolTipText = d.ToolTipText;
            CheckBoxAlignment = d.CheckBoxAlignment; CheckBoxVisibility = d.CheckBoxVisibility; CheckBoxSynchronization = d.CheckBoxSynchronization;
            return this;
        }
    }

    public class UltraGridColumn : KeyedSubObjectBase
    {
        private bool hidden;
        private int width;

        public UltraGridColumn(string key) { Key = key; Header = new ColumnHeader(this); CellAppearance = new Appearance(); }
        public UltraGridColumn(string key, int index, object a, int b, SortIndicator sort, bool hiddenFlag) : this(key) { hidden = hiddenFlag; SortIndicator = sort; }
        public UltraGridColumn(string key, int index, bool hiddenFlag) : this(key) { hidden = hiddenFlag; }
        public UltraGridColumn(string key, int index) : this(key) { }

        internal PropertyDescriptor Property;
        private PropertyDescriptor unboundValues;
        /// <summary>For an unbound column (no Property): its cells' values, one per row item.</summary>
        internal PropertyDescriptor UnboundValues { get { return unboundValues ?? (unboundValues = new UnboundProperty(Key)); } }
        public UltraGridBand Band { get; internal set; }
        public ColumnHeader Header { get; private set; }
        public int Index { get { return Band == null ? -1 : Band.Columns.IndexOf(Key); } }
        public bool Hidden { get { return hidden; } set { hidden = value; Show(); } }
        public int Width { get { var v = View; return v != null ? v.Width : width; } set { width = value; Show(); } }
        public Appearance CellAppearance { get; set; }
        public Activation CellActivation { get; set; }
        public CellClickAction CellClickAction { get; set; }
        public string Format { get; set; }
        public ColumnStyle Style { get; set; }
        public object Editor { get; set; }
        public object EditorComponent { get; set; }
        public object ValueList { get; set; }
        public Type DataType { get { return Property?.PropertyType ?? typeof(string); } set { } }
        public DefaultableBoolean AllowRowFiltering { get; set; }
        public DefaultableBoolean AllowGroupBy { get; set; }
        public ExcludeFromColumnChooser ExcludeFromColumnChooser { get; set; }
        private SortIndicator sortIndicator;
        /// <summary>Ascending or Descending sorts the band's rows by the column, which joins the band's sorted columns; None takes it out of them.</summary>
        public SortIndicator SortIndicator { get { return sortIndicator; } set { sortIndicator = value; Band?.SortedColumns.SortBy(this); } }
        /// <summary>The sorted columns' own setting of the value, which sorts nothing.</summary>
        internal SortIndicator Indicator { set { sortIndicator = value; } }
        /// <summary>Whether the band's rows are grouped by this column.</summary>
        internal bool IsGroupByColumn { get; set; }
        public ButtonDisplayStyle ButtonDisplayStyle { get; set; }
        public Nullable Nullable { get; set; }
        public string NullText { get; set; }
        public string Formula { get; set; }
        public bool IsBound { get { return Property != null; } }
        public RowLayoutColumnInfo RowLayoutColumnInfo { get; set; } = new RowLayoutColumnInfo();
        public AutoCompleteMode AutoCompleteMode { get; set; }
        public Appearance FilterCellAppearance { get; set; } = new Appearance();
        public IComparer SortComparer { get; set; }
        /// <summary>Appearances the column's cells take by their value.</summary>
        public ConditionValueAppearance ValueBasedAppearance { get; set; }
        private int minWidth;
        public int MinWidth { get { return minWidth; } set { minWidth = value; Show(); } }
        public string ColumnName { get { return Key; } }
        public object DefaultCellValue { get; set; }
        public CellDisplayStyle CellDisplayStyle { get; set; }
        public DefaultableBoolean FilterClearButtonVisible { get; set; }
        public ColumnAutoSizeMode AutoSizeMode { get; set; }
        public string ColumnChooserCaption { get; set; }
        public DefaultableBoolean AllowRowSummaries { get; set; }
        public DefaultableBoolean TipStyleCell { get; set; }
        public int MaxWidth { get; set; }
        public FilterOperatorDropDownItems FilterOperatorDropDownItems { get; set; }
        public FilterOperatorDefaultValue FilterOperatorDefaultValue { get; set; }
        public FilterOperandStyle FilterOperandStyle { get; set; }

        /// <summary>Exchanges the visible positions of this column and another.</summary>
        public void Swap(UltraGridColumn other)
        {
            int a = Header.VisiblePosition, b = other.Header.VisiblePosition;
            var v = View; var w = other.View;
            if (v != null && w != null) { a = v.DisplayIndex; b = w.DisplayIndex; }
            Header.VisiblePosition = b; other.Header.VisiblePosition = a;
        }

        /// <summary>Checks or clears the column's cells of the rows, as a click on its header check box would.</summary>
        public void SetHeaderCheckedState(RowsCollection rows, bool check) { CheckRows(rows, check, false); }
        /// <summary>Checks or clears the column's cells of the rows (of the shown ones alone, as a click on its header check box does); then the grid
        /// shows the header's new state, once.</summary>
        internal void CheckRows(RowsCollection rows, bool check, bool shownOnly)
        {
            if (rows == null) return;
            Header.Checking = true;
            try { foreach (var r in rows) if (r.Cells.Exists(Key) && !(shownOnly && (r.Hidden || r.IsFilteredOut))) r.Cells[Key].Value = check; }
            finally { Header.Checking = false; }
            (Band?.Host as UltraGrid)?.ShowHeaderCheckState(this, check ? CheckState.Checked : CheckState.Unchecked);
        }
        public void SetHeaderCheckedState(RowsCollection rows, CheckState state) { SetHeaderCheckedState(rows, state == CheckState.Checked); }
        /// <summary>Checked when every shown row's cell of the column is True, unchecked when none is, else indeterminate; a header kept
        /// in synch with no cells (CheckBoxSynchronization None) has a state of its own.</summary>
        public CheckState GetHeaderCheckedState(RowsCollection rows)
        {
            if (Header.CheckBoxSynchronization == HeaderCheckBoxSynchronization.None) return Header.CheckState;
            if (rows == null) return CheckState.Unchecked;
            int on = 0, n = 0;
            foreach (var r in rows) { if (!r.Cells.Exists(Key) || r.Hidden || r.IsFilteredOut) continue; n++; var v = r.Cells[Key].Value; if (v is bool && (bool)v) on++; }
            return on == 0 ? CheckState.Unchecked : on == n ? CheckState.Checked : CheckState.Indeterminate;
        }

        internal void CopyFrom(UltraGridColumn d)
        {
            hidden = d.hidden; width = d.width; Header.CopyFrom(d.Header); CellAppearance = d.CellAppearance; Format = d.Format;
            CellActivation = d.CellActivation; CellClickAction = d.CellClickAction; Style = d.Style; Tag = d.Tag;
        }

        private DataGridViewColumn View
        {
            get
            {
                var grid = Band?.Host?.View;
                if (grid == null || !grid.Columns.Contains(Key)) return null;
                return grid.Columns[Key];
            }
        }

        /// <summary>Puts caption, width, position, visibility and format on the grid's column.</summary>
        internal void Show()
        {
            var v = View;
            if (v == null) return;
            v.Visible = !hidden;
            v.HeaderText = Header.Caption;
            if (minWidth > 0) v.MinimumWidth = minWidth;
            if (width > 0) { v.FillWeight = width; v.Width = Math.Max(width, v.MinimumWidth); } // MinWidth limits the width, as the real grid's does
            if (Header.VisiblePosition >= 0 && Header.VisiblePosition < v.DataGridView.Columns.Count) v.DisplayIndex = Header.VisiblePosition;
            if (!string.IsNullOrEmpty(Format)) v.DefaultCellStyle.Format = Format;
            if (v is DataGridViewCheckBoxColumn) v.ReadOnly = true; // a click's toggling is left to the program (UltraGrid.OnMouseClick)
            if (v.InheritedAutoSizeMode == DataGridViewAutoSizeColumnMode.Fill) v.DataGridView.PerformLayout(); // fits the columns again
        }

        public void PerformAutoResize() { var v = View; if (v == null) return; v.DataGridView.AutoResizeColumn(v.Index); TakeViewWidth(); }
        /// <summary>Keeps the width that the grid's column was sized to, which is its share where the columns fit the grid's width; a header
        /// that shows its check box holds it (13 px, 3 each side, as UltraGrid draws it), which the view's header cell leaves out of its size.</summary>
        internal void TakeViewWidth()
        {
            var v = View;
            if (v == null || !v.Visible) return;
            width = v is DataGridViewCheckBoxColumn && Header.CheckBoxVisibility == HeaderCheckBoxVisibility.Always ? Math.Max(v.Width, 13 + 2 * 3) : v.Width;
            v.FillWeight = width;
            if (v.InheritedAutoSizeMode == DataGridViewAutoSizeColumnMode.Fill) v.DataGridView.PerformLayout(); else v.Width = width;
        }
        public void PerformAutoResize(PerformAutoSizeType type) { PerformAutoResize(); }
        /// <summary>Keeps the width and position that the grid's column shows, for the layout of a grid letting go of its data.</summary>
        internal void KeepView() { var v = View; if (v == null) return; width = v.Width; Header.KeepPosition(v.DisplayIndex); }
    }

    public class SummarySettings : KeyedSubObjectBase
    {
        public SummarySettings() { }
        /// <summary>The designer's form: the source and position columns given by key.</summary>
        public SummarySettings(string key, SummaryType type, ICustomSummaryCalculator calculator, string sourceColumnKey, int sourceColumnIndex, bool sourceColumnIsInBand,
            string bandKey, int bandIndex, SummaryPosition position, string positionColumnKey, int positionColumnIndex, bool positionColumnIsInBand)
        {
            Key = key; SummaryType = type; CustomSummaryCalculator = calculator; SummaryPosition = position;
            if (sourceColumnKey != null) SourceColumn = new UltraGridColumn(sourceColumnKey);
            if (positionColumnKey != null) SummaryPositionColumn = new UltraGridColumn(positionColumnKey);
        }
        public SummaryType SummaryType { get; set; }
        public UltraGridColumn SourceColumn { get; set; }
        public string DisplayFormat { get; set; }
        public SummaryPosition SummaryPosition { get; set; }
        public UltraGridColumn SummaryPositionColumn { get; set; }
        public Appearance Appearance { get; set; } = new Appearance();
        public Appearance GroupBySummaryValueAppearance { get; set; } = new Appearance();
        public SummaryDisplayAreas SummaryDisplayArea { get; set; }
        public object CustomSummaryCalculator { get; set; }
        public string Formula { get; set; }
    }

    public class SummarySettingsCollection : IEnumerable<SummarySettings>
    {
        private readonly List<SummarySettings> items = new List<SummarySettings>();
        public int Count { get { return items.Count; } }
        public SummarySettings this[int i] { get { return items[i]; } }
        public SummarySettings this[string key] { get { return items.Find(s => s.Key == key); } }
        public SummarySettings Add(string key, SummaryType type, UltraGridColumn source)
        { var s = new SummarySettings { Key = key, SummaryType = type, SourceColumn = source }; items.Add(s); return s; }
        public SummarySettings Add(SummaryType type, UltraGridColumn source) { return Add(null, type, source); }
        public SummarySettings Add(string key, SummaryType type, ICustomSummaryCalculator calculator, UltraGridColumn source, SummaryPosition position, UltraGridColumn positionColumn)
        {
            var s = Add(key, type, source);
            s.CustomSummaryCalculator = calculator; s.SummaryPosition = position; s.SummaryPositionColumn = positionColumn;
            return s;
        }
        /// <summary>A summary worked out by a formula over the band's columns.</summary>
        public SummarySettings Add(string key, string formula)
        { var s = new SummarySettings { Key = key, SummaryType = SummaryType.Formula, Formula = formula }; items.Add(s); return s; }
        public void Clear() { items.Clear(); }
        public void AddRange(SummarySettings[] range) { items.AddRange(range); }
        public bool Exists(string key) { return this[key] != null; }
        public IEnumerator<SummarySettings> GetEnumerator() { return items.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return items.GetEnumerator(); }
    }

    public class SortedColumnsCollection : IEnumerable<UltraGridColumn>
    {
        private readonly List<UltraGridColumn> items = new List<UltraGridColumn>();
        private readonly UltraGridBand band;
        internal SortedColumnsCollection(UltraGridBand band) { this.band = band; }
        public int Count { get { return items.Count; } }
        public UltraGridColumn this[int i] { get { return items[i]; } }
        /// <summary>Sorts by the band's column of that key.</summary>
        public void Add(string key, bool descending) { Add(band.Columns[key], descending); }
        public void Add(string key, bool descending, bool groupBy) { Add(band.Columns[key], descending); }
        public void Add(UltraGridColumn column, bool descending) { column.Indicator = descending ? SortIndicator.Descending : SortIndicator.Ascending; items.Remove(column); items.Add(column); }
        /// <summary>Groups by the column (after the columns grouped by already), or sorts by it; grouping puts the grid's rows in the order of the groups.</summary>
        public void Add(UltraGridColumn column, bool descending, bool groupBy)
        {
            if (!groupBy) { Add(column, descending); return; }
            column.Indicator = descending ? SortIndicator.Descending : SortIndicator.Ascending;
            items.Remove(column);
            items.Insert(items.Count(c => c.IsGroupByColumn), column);
            column.IsGroupByColumn = true;
            (band.Host as UltraGrid)?.SortRows();
        }
        /// <summary>Takes away the sorts by the columns the rows are not grouped by.</summary>
        internal void ClearSorts()
        {
            foreach (var c in items.Where(c => !c.IsGroupByColumn)) c.Indicator = SortIndicator.None;
            items.RemoveAll(c => !c.IsGroupByColumn);
        }
        /// <summary>A column's SortIndicator set: Ascending or Descending sorts the rows by it, after the columns sorted already where it is not one of them;
        /// else it is taken out of them (a group-by column stays, its rows grouped). Done on the grid's thread.</summary>
        internal void SortBy(UltraGridColumn column)
        {
            var grid = band.Host as UltraGrid;
            if (grid != null && grid.OffThread) { grid.BeginInvoke(new Action<UltraGridColumn>(SortBy), column); return; }
            if (column.SortIndicator != SortIndicator.Ascending && column.SortIndicator != SortIndicator.Descending) { if (!column.IsGroupByColumn) items.Remove(column); return; }
            if (!items.Contains(column)) items.Add(column);
            grid?.SortRows();
        }
        /// <summary>Sorts the grid's rows again by the sorted columns (an UltraGrid's as a header click does, else by the first of them).</summary>
        public void RefreshSort(bool regroup)
        {
            if (items.Count == 0) return;
            if (band.Host is UltraGrid) { ((UltraGrid)band.Host).SortRows(); return; }
            var c = items[0];
            var grid = c.Band?.Host?.View;
            if (grid != null && grid.Columns.Contains(c.Key) && grid.DataSource != null)
                grid.Sort(grid.Columns[c.Key], c.SortIndicator == SortIndicator.Descending ? ListSortDirection.Descending : ListSortDirection.Ascending);
        }
        /// <summary>Takes away every sort and grouping; grouped rows are shown as a flat list again.</summary>
        public void Clear()
        {
            foreach (var c in items) c.IsGroupByColumn = false;
            items.Clear();
            band.Host?.View?.Invalidate();
        }
        public IEnumerator<UltraGridColumn> GetEnumerator() { return items.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return items.GetEnumerator(); }
    }

    /// <summary>The conditions on one column that a row must meet (all, or one of them with Or).</summary>
    public class ColumnFilter
    {
        internal ColumnFilter(ColumnFiltersCollection owner, string key)
        {
            Owner = owner; Key = key;
            FilterConditions = new FilterConditionsCollection(this);
        }
        internal readonly ColumnFiltersCollection Owner;
        internal readonly string Key;
        public FilterConditionsCollection FilterConditions { get; private set; }
        private FilterLogicalOperator logicalOperator;
        public FilterLogicalOperator LogicalOperator { get { return logicalOperator; } set { logicalOperator = value; Changed(); } }
        public UltraGridColumn Column { get { return Owner.Band?.Columns.Find(Key); } }
        public void ClearFilterConditions() { FilterConditions.Clear(); }

        public bool MeetsCriteria(UltraGridRow row)
        {
            if (FilterConditions.Count == 0) return true;
            foreach (var c in FilterConditions)
            {
                bool met = c.MeetsCriteria(row, Key);
                if (LogicalOperator == FilterLogicalOperator.Or && met) return true;
                if (LogicalOperator == FilterLogicalOperator.And && !met) return false;
            }
            return LogicalOperator == FilterLogicalOperator.And;
        }

        internal void Changed() { Owner.Changed(); }
    }

    /// <summary>A comparison of a row's cell with a value; Custom conditions override MeetsCriteria.</summary>
    [Serializable]
    public class FilterCondition : ISerializable
    {
        public FilterCondition(FilterComparisionOperator op, object value) { ComparisionOperator = op; CompareValue = value; }
        public FilterCondition(UltraGridColumn column, FilterComparisionOperator op, object value) : this(op, value) { Column = column; }
        protected FilterCondition(SerializationInfo info, StreamingContext context)
        {
            ComparisionOperator = (FilterComparisionOperator)info.GetInt32("Operator");
            CompareValue = info.GetValue("CompareValue", typeof(object));
        }
        public virtual void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            info.AddValue("Operator", (int)ComparisionOperator);
            info.AddValue("CompareValue", CompareValue);
        }

        public UltraGridColumn Column { get; private set; }
        public FilterComparisionOperator ComparisionOperator { get; set; }
        public object CompareValue { get; set; }

        internal bool MeetsCriteria(UltraGridRow row, string key)
        {
            if (Column == null && row != null && row.Cells.Exists(key)) Column = row.Band?.Columns.Find(key);
            return MeetsCriteria(row);
        }

        /// <summary>Whether the row's cell of the column compares with CompareValue as the operator says.</summary>
        public virtual bool MeetsCriteria(UltraGridRow row)
        {
            if (row == null || Column == null || !row.Cells.Exists(Column.Key)) return true;
            object v = row.Cells[Column.Key].Value;
            string a = v == null || v is DBNull ? "" : Convert.ToString(v);
            string b = CompareValue == null || CompareValue is DBNull ? "" : Convert.ToString(CompareValue);
            var ci = StringComparison.OrdinalIgnoreCase;
            double x, y;
            int order = double.TryParse(a, out x) && double.TryParse(b, out y) ? x.CompareTo(y) : string.Compare(a, b, ci);
            switch (ComparisionOperator)
            {
                case FilterComparisionOperator.Equals: return order == 0;
                case FilterComparisionOperator.NotEquals: return order != 0;
                case FilterComparisionOperator.LessThan: return order < 0;
                case FilterComparisionOperator.LessThanOrEqualTo: return order <= 0;
                case FilterComparisionOperator.GreaterThan: return order > 0;
                case FilterComparisionOperator.GreaterThanOrEqualTo: return order >= 0;
                case FilterComparisionOperator.Like: return Like(a, b);
                case FilterComparisionOperator.NotLike: return !Like(a, b);
                case FilterComparisionOperator.Match: return Regex.IsMatch(a, b, RegexOptions.IgnoreCase);
                case FilterComparisionOperator.DoesNotMatch: return !Regex.IsMatch(a, b, RegexOptions.IgnoreCase);
                case FilterComparisionOperator.StartsWith: return a.StartsWith(b, ci);
                case FilterComparisionOperator.DoesNotStartWith: return !a.StartsWith(b, ci);
                case FilterComparisionOperator.Contains: return a.IndexOf(b, ci) >= 0;
                case FilterComparisionOperator.DoesNotContain: return a.IndexOf(b, ci) < 0;
                case FilterComparisionOperator.EndsWith: return a.EndsWith(b, ci);
                case FilterComparisionOperator.DoesNotEndWith: return !a.EndsWith(b, ci);
            }
            return true;
        }

        /// <summary>A wildcard match: * any text, ? one character, # one digit.</summary>
        private static bool Like(string text, string pattern)
        {
            string rx = "^" + Regex.Escape(pattern).Replace("\\*", ".*").Replace("\\?", ".").Replace("\\#", "[0-9]") + "$";
            return Regex.IsMatch(text, rx, RegexOptions.IgnoreCase | RegexOptions.Singleline);
        }
    }

    public class FilterConditionsCollection : List<FilterCondition>
    {
        private readonly ColumnFilter owner;
        internal FilterConditionsCollection(ColumnFilter owner) { this.owner = owner; }
        public FilterCondition Add(FilterComparisionOperator op, object value) { var c = new FilterCondition(op, value); Add(c); return c; }
        public new void Add(FilterCondition condition) { base.Add(condition); owner.Changed(); }
        public new void Clear() { base.Clear(); owner.Changed(); }
        public new void Remove(FilterCondition condition) { base.Remove(condition); owner.Changed(); }
    }

    /// <summary>The band's column filters by column key or position; a change filters the grid's rows again.</summary>
    public class ColumnFiltersCollection : IEnumerable<ColumnFilter>
    {
        private readonly Dictionary<string, ColumnFilter> filters = new Dictionary<string, ColumnFilter>(StringComparer.OrdinalIgnoreCase);
        internal UltraGridBand Band;
        public ColumnFilter this[string key] { get { ColumnFilter f; if (!filters.TryGetValue(key, out f)) filters[key] = f = new ColumnFilter(this, key); return f; } }
        public ColumnFilter this[UltraGridColumn column] { get { return this[column.Key]; } }
        public ColumnFilter this[int index] { get { return this[Band.Columns[index].Key]; } }
        public void ClearAllFilters() { filters.Clear(); Changed(); }
        public FilterLogicalOperator LogicalOperator { get; set; }
        public int Count { get { return filters.Count; } }
        public IEnumerator<ColumnFilter> GetEnumerator() { return filters.Values.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return filters.Values.GetEnumerator(); }

        /// <summary>Whether the row meets every column's filter.</summary>
        internal bool Passes(UltraGridRow row)
        {
            foreach (var f in filters.Values) if (!f.MeetsCriteria(row)) return false;
            return true;
        }

        internal void Changed() { (Band?.Host as UltraGrid)?.ApplyFilters(); }
    }

    /// <summary>The values of an unbound column, kept per row item.</summary>
    internal sealed class UnboundProperty : PropertyDescriptor
    {
        private readonly System.Runtime.CompilerServices.ConditionalWeakTable<object, System.Runtime.CompilerServices.StrongBox<object>> values =
            new System.Runtime.CompilerServices.ConditionalWeakTable<object, System.Runtime.CompilerServices.StrongBox<object>>();
        public UnboundProperty(string name) : base(name, null) { }
        public override Type ComponentType { get { return typeof(object); } }
        public override bool IsReadOnly { get { return false; } }
        public override Type PropertyType { get { return typeof(object); } }
        public override bool CanResetValue(object component) { return false; }
        public override object GetValue(object component)
        {
            System.Runtime.CompilerServices.StrongBox<object> box;
            return component != null && values.TryGetValue(component, out box) ? box.Value : null;
        }
        public override void ResetValue(object component) { }
        public override void SetValue(object component, object value) { if (component != null) values.GetOrCreateValue(component).Value = value; }
        public override bool ShouldSerializeValue(object component) { return false; }
    }
}
