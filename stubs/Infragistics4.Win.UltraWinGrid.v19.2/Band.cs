// Stand-in for UltraGridBand, UltraGridColumn, ColumnHeader and ColumnsCollection of
// Infragistics.Win.UltraWinGrid (Infragistics4.Win.UltraWinGrid.v19.2). A bound band has one
// column per property of the bound items; a grid shows a column's caption, width, position and
// visibility on its DataGridView column.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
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

        /// <summary>Adds a new item to the bound list and gives its row.</summary>
        public UltraGridRow AddNew()
        {
            var list = Host?.List as IBindingList;
            if (list == null) return null;
            var item = list.AddNew();
            return ((UltraGrid)Host).Rows.For(item);
        }
        public string ColumnChooserCaption { get; set; }
        public int Index { get { return 0; } }
        public SummarySettingsCollection Summaries { get; } = new SummarySettingsCollection();
        public SortedColumnsCollection SortedColumns { get; } = new SortedColumnsCollection();
        public ColumnFiltersCollection ColumnFilters { get; } = new ColumnFiltersCollection();
        internal IGridHost Host { get { return Layout?.Host; } }

        internal bool Matches(PropertyDescriptorCollection p) { return ReferenceEquals(p, props) || (props != null && p.Count == props.Count && SameNames(p)); }
        private bool SameNames(PropertyDescriptorCollection p) { for (int i = 0; i < p.Count; i++) if (p[i].Name != props[i].Name) return false; return true; }

        internal void BindTo(PropertyDescriptorCollection p, UltraGridBand designed)
        {
            props = p;
            columns.Clear();
            foreach (PropertyDescriptor pd in p)
            {
                var col = new UltraGridColumn(pd.Name) { Band = this, Property = pd };
                var d = designed?.Columns.Find(pd.Name);
                if (d != null) col.CopyFrom(d);
                columns.Add(col);
                col.Show();
            }
            if (designed != null)
            {
                Override = designed.Override;
                foreach (var c in designed.columns) if (Columns.Find(c.Key) == null) { c.Band = this; columns.Add(c); }
            }
        }

        public void PerformAutoResizeColumns(bool sizeHiddenColumns, PerformAutoSizeType type) { Host?.AutoResizeColumns(); }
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
        public void ClearUnbound() { columns.RemoveAll(c => c.Property == null); }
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

    public class ColumnHeader
    {
        private readonly UltraGridColumn column;
        private string caption;
        private int visiblePosition = -1;
        internal ColumnHeader(UltraGridColumn column) { this.column = column; Appearance = new Appearance(); }

        public string Caption { get { return caption ?? column?.Key; } set { caption = value; column?.Show(); } }
        public int VisiblePosition { get { return visiblePosition; } set { visiblePosition = value; column?.Show(); } }
        public Appearance Appearance { get; set; }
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
        internal ColumnHeader CopyFrom(ColumnHeader d)
        {
            caption = d.caption; visiblePosition = d.visiblePosition; Appearance = d.Appearance; Fixed = d.Fixed; ToolTipText = d.ToolTipText;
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
        public SortIndicator SortIndicator { get; set; }
        public ButtonDisplayStyle ButtonDisplayStyle { get; set; }
        public Nullable Nullable { get; set; }
        public int MaxLength { get; set; }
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

        internal void CopyFrom(UltraGridColumn d)
        {
            hidden = d.hidden; width = d.width; Header.CopyFrom(d.Header); CellAppearance = d.CellAppearance; Format = d.Format;
            CellActivation = d.CellActivation; Style = d.Style; Tag = d.Tag;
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
            if (width > 0) v.Width = width;
            if (Header.VisiblePosition >= 0 && Header.VisiblePosition < v.DataGridView.Columns.Count) v.DisplayIndex = Header.VisiblePosition;
            if (!string.IsNullOrEmpty(Format)) v.DefaultCellStyle.Format = Format;
        }

        public void PerformAutoResize() { View?.DataGridView.AutoResizeColumn(View.Index); }
        public void PerformAutoResize(PerformAutoSizeType type) { PerformAutoResize(); }
    }

    public class SummarySettings : KeyedSubObjectBase
    {
        public SummaryType SummaryType { get; set; }
        public UltraGridColumn SourceColumn { get; set; }
        public string DisplayFormat { get; set; }
        public SummaryPosition SummaryPosition { get; set; }
        public UltraGridColumn SummaryPositionColumn { get; set; }
        public Appearance Appearance { get; set; } = new Appearance();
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
        /// <summary>A summary worked out by a formula over the band's columns.</summary>
        public SummarySettings Add(string key, string formula)
        { var s = new SummarySettings { Key = key, SummaryType = SummaryType.Formula, Formula = formula }; items.Add(s); return s; }
        public void Clear() { items.Clear(); }
        public bool Exists(string key) { return this[key] != null; }
        public IEnumerator<SummarySettings> GetEnumerator() { return items.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return items.GetEnumerator(); }
    }

    public class SortedColumnsCollection : IEnumerable<UltraGridColumn>
    {
        private readonly List<UltraGridColumn> items = new List<UltraGridColumn>();
        public int Count { get { return items.Count; } }
        public UltraGridColumn this[int i] { get { return items[i]; } }
        public void Add(UltraGridColumn column, bool descending) { column.SortIndicator = descending ? SortIndicator.Descending : SortIndicator.Ascending; items.Remove(column); items.Add(column); }
        public void Add(UltraGridColumn column, bool descending, bool groupBy) { Add(column, descending); }
        public void Clear() { items.Clear(); }
        public IEnumerator<UltraGridColumn> GetEnumerator() { return items.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return items.GetEnumerator(); }
    }

    public class ColumnFilter
    {
        public FilterConditionsCollection FilterConditions { get; } = new FilterConditionsCollection();
        public FilterLogicalOperator LogicalOperator { get; set; }
        public void ClearFilterConditions() { FilterConditions.Clear(); }
    }

    public class FilterCondition
    {
        public FilterCondition(FilterComparisionOperator op, object value) { ComparisionOperator = op; CompareValue = value; }
        public FilterComparisionOperator ComparisionOperator { get; set; }
        public object CompareValue { get; set; }
    }

    public class FilterConditionsCollection : List<FilterCondition>
    {
        public FilterCondition Add(FilterComparisionOperator op, object value) { var c = new FilterCondition(op, value); base.Add(c); return c; }
    }

    public class ColumnFiltersCollection
    {
        private readonly Dictionary<string, ColumnFilter> filters = new Dictionary<string, ColumnFilter>(StringComparer.OrdinalIgnoreCase);
        public ColumnFilter this[string key] { get { ColumnFilter f; if (!filters.TryGetValue(key, out f)) filters[key] = f = new ColumnFilter(); return f; } }
        public ColumnFilter this[UltraGridColumn column] { get { return this[column.Key]; } }
        public void ClearAllFilters() { filters.Clear(); }
        public int Count { get { return filters.Count; } }
    }
}
