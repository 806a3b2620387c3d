// Stand-in for UltraGridRow, UltraGridCell, RowsCollection, RowEnumerator and CellsCollection of
// Infragistics.Win.UltraWinGrid (Infragistics4.Win.UltraWinGrid.v19.2). A row is one item of the
// bound list; a cell reads and writes that item's property, and a grid shows a cell's or row's
// appearance on its DataGridView cell or row.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    internal interface IGridHost
    {
        PropertyDescriptorCollection ItemProperties { get; }
        IList List { get; }
        DataGridView View { get; }
        UltraGridLayout DisplayLayout { get; }
        void LayoutChanged();
        void AutoResizeColumns();
    }

    public class UltraGridRow
    {
        private readonly IGridHost host;
        private Appearance appearance;

        internal UltraGridRow(IGridHost host, object item) { this.host = host; ListObject = item; Cells = new CellsCollection(this); }

        internal IGridHost Host { get { return host; } }
        public object ListObject { get; internal set; }
        public CellsCollection Cells { get; private set; }
        public int Index { get { return host.List == null ? -1 : host.List.IndexOf(ListObject); } }
        public UltraGridBand Band { get { var b = host.DisplayLayout.Bands; return b.Count > 0 ? b[0] : null; } }
        /// <summary>The row whose child band this row is in; for a row of the grid's own rows, the group-by row of its group while the rows are grouped.</summary>
        public UltraGridRow ParentRow { get { return (host as UltraGridChildBand.ChildRowsHost)?.ParentRow ?? (ListObject == null ? null : (host as UltraGrid)?.GroupRowOf(this)); } }
        /// <summary>Whether the row fails one of its band's column filters.</summary>
        public bool IsFilteredOut { get { var b = Band; return b != null && !b.ColumnFilters.Passes(this); } }
        /// <summary>Shows or hides the row for the filters, leaving a row hidden by code hidden.</summary>
        internal void ShowFiltered(bool filteredOut)
        {
            var r = ViewRow;
            if (r == null) return;
            if (filteredOut && r.Visible) SetVisible(r, false);
            else if (!filteredOut && !r.Visible && !hiddenByCode) SetVisible(r, true);
        }
        private bool hiddenByCode;
        /// <summary>Whether the row has child bands to expand.</summary>
        public bool IsExpandable { get { return ChildBands.Count > 0; } }
        public bool Hidden
        {
            get { var r = ViewRow; return r != null && !r.Visible; }
            set { hiddenByCode = value; var r = ViewRow; if (r != null) SetVisible(r, !value); }
        }
        public object Tag { get; set; }
        public string ToolTipText { get; set; }
        public Activation Activation { get; set; }
        public bool Expanded { get; set; }
        /// <summary>The value of the row's cell of a column (by key or column).</summary>
        public object GetCellValue(string key) { return Cells[key].Value; }
        public object GetCellValue(UltraGridColumn column) { return Cells[column.Key].Value; }
        /// <summary>Whether the row's item was deleted from its list.</summary>
        public bool IsDeleted { get { var v = ListObject as DataRowView; return Index < 0 || (v != null && v.Row.RowState == DataRowState.Deleted); } }
        /// <summary>The appearance the row's cells take: the row's appearance.</summary>
        public Appearance CellAppearance { get { return Appearance; } set { Appearance = value; } }
        public int Height { get { var r = ViewRow; return r != null ? r.Height : 0; } set { var r = ViewRow; if (r != null) r.Height = value; } }

        public bool Selected
        {
            get { var r = ViewRow; return r != null && r.Selected; }
            set { var r = ViewRow; if (r != null) r.Selected = value; }
        }
        public bool Activated
        {
            get { var v = host.View; var r = ViewRow; return v != null && r != null && v.CurrentRow == r; }
            set { if (value) Activate(); else if (Activated) host.View.CurrentCell = null; }
        }
        /// <summary>The rows this row belongs to.</summary>
        public RowsCollection ParentCollection { get { return (host as UltraGrid)?.Rows; } }
        public void PerformAutoSize() { var r = ViewRow; if (r != null) host.View.AutoResizeRow(r.Index); }
        public Appearance Appearance
        {
            get { if (appearance == null) Appearance = new Appearance(); return appearance; }
            set
            {
                appearance = value;
                appearance.Changed += (s, e) => ShowAppearance();
                ShowAppearance();
            }
        }

        internal void ShowAppearance()
        {
            var r = ViewRow;
            if (r == null || appearance == null) return;
            r.DefaultCellStyle.BackColor = appearance.BackColor;
            r.DefaultCellStyle.ForeColor = appearance.ForeColor;
            if (appearance.FontData.Name != null || appearance.FontData.Bold != DefaultableBoolean.Default)
                r.DefaultCellStyle.Font = appearance.FontData.ToFont(host.View.Font);
        }

        internal DataGridViewRow ViewRow
        {
            get
            {
                var v = host.View;
                int i = Index;
                if (v == null || i < 0 || i >= v.Rows.Count) return null;
                return v.Rows[i];
            }
        }

        private void SetVisible(DataGridViewRow r, bool visible)
        {
            var cm = host.View.BindingContext?[host.View.DataSource, host.View.DataMember] as CurrencyManager;
            if (!visible && host.View.CurrentRow == r) host.View.CurrentCell = null; // a hidden row is not the active one
            // The real grid hides any row; a DataGridView refuses to hide the row at its currency manager's position, so
            // the position moves to another shown row first. With none left, or where the position stays (the view takes a position put on a hidden
            // row, or off its current row, back to this one), the row is hidden while the manager's listposition is off it; the position stays on it.
            int kept = -1;
            if (!visible && cm != null && cm.Position == r.Index)
            {
                var to = host.View.Rows.Cast<DataGridViewRow>().FirstOrDefault(o => o.Visible && o.Index != r.Index && o.Index < cm.Count);
                if (to != null) cm.Position = to.Index;
                if (cm.Position == r.Index) { kept = cm.Position; listPosition.SetValue(cm, -1); }
            }
            if (cm != null) cm.SuspendBinding();
            try { r.Visible = visible; } finally { if (kept >= 0) listPosition.SetValue(cm, kept); if (cm != null) cm.ResumeBinding(); }
        }
        private static readonly System.Reflection.FieldInfo listPosition = typeof(CurrencyManager).GetField("listposition", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);

        public void Activate()
        {
            var r = ViewRow;
            if (r == null) return;
            foreach (DataGridViewCell c in r.Cells) if (c.Visible) { host.View.CurrentCell = c; break; }
        }

        public bool Delete() { return Delete(false); }
        public bool Delete(bool displayPrompt)
        {
            var view = ListObject as DataRowView;
            if (view != null) { view.Delete(); return true; }
            var list = host.List;
            if (list != null && !list.IsReadOnly && !list.IsFixedSize) { list.Remove(ListObject); return true; }
            return false;
        }

        public void Update() { (ListObject as IEditableObject)?.EndEdit(); }
        public void Refresh() { host.View?.InvalidateRow(Index); }
        public void Refresh(RefreshRow action) { Refresh(); }
        private ChildBandsCollection childBands;
        /// <summary>The child bands of the row: one for each list its item holds (a data relation, a child rows list).</summary>
        public ChildBandsCollection ChildBands { get { return childBands ?? (childBands = new ChildBandsCollection(this)); } }
        public UltraGridRow[] GetChildRows() { return new UltraGridRow[0]; }
        public int VisibleIndex { get { return Index; } }

        /// <summary>The element of the row: its rectangle on the grid.</summary>
        public UIElement GetUIElement()
        {
            var v = host.View;
            int i = Index;
            var rect = v == null || i < 0 || i >= v.Rows.Count ? System.Drawing.Rectangle.Empty : v.GetRowDisplayRectangle(i, false);
            return new RowUIElement(rect, this) { Control = v };
        }
    }

    public class CellsCollection : IEnumerable<UltraGridCell>
    {
        private readonly UltraGridRow row;
        private readonly Dictionary<string, UltraGridCell> cells = new Dictionary<string, UltraGridCell>(StringComparer.OrdinalIgnoreCase);
        internal CellsCollection(UltraGridRow row) { this.row = row; }

        /// <summary>The item's properties less its lists, which are child bands, not cells.</summary>
        private PropertyDescriptorCollection Props
        {
            get
            {
                var all = row.Host.ItemProperties;
                if (all == null) return null;
                var cells = new List<PropertyDescriptor>();
                foreach (PropertyDescriptor pd in all) if (!typeof(IList).IsAssignableFrom(pd.PropertyType)) cells.Add(pd);
                return cells.Count == all.Count ? all : new PropertyDescriptorCollection(cells.ToArray());
            }
        }
        public int Count { get { return Props == null ? 0 : Props.Count; } }

        public UltraGridCell this[string key]
        {
            get
            {
                UltraGridCell c;
                if (cells.TryGetValue(key, out c)) return c;
                var pd = Props?.Find(key, true) ?? Unbound(key)?.UnboundValues;
                if (pd == null) throw new ArgumentException("Key not found: " + key);
                return cells[key] = new UltraGridCell(row, pd);
            }
        }
        /// <summary>The cells in the order of the band's columns: the bound ones in the data source's order, then the unbound ones.</summary>
        public UltraGridCell this[int index]
        {
            get
            {
                var p = Props;
                var columns = row.Band?.Columns;
                return p != null && columns != null && index < columns.Count ? this[columns[index].Key] : this[p[index].Name];
            }
        }
        private UltraGridColumn Unbound(string key) { var c = row.Band?.Columns.Find(key); return c != null && c.Property == null ? c : null; }
        internal UltraGridCell Created(string key) { UltraGridCell c; return cells.TryGetValue(key, out c) ? c : null; }
        /// <summary>Shows the appearances of the cells made so far on the grid's cells again (its rows made anew).</summary>
        internal void ShowAppearances() { foreach (var c in cells.Values) c.ShowAppearance(); }
        public UltraGridCell this[UltraGridColumn column] { get { return this[column.Key]; } }
        public bool Exists(string key) { return Props?.Find(key, true) != null; }
        /// <summary>Whether this very cell object is one of the row's cells.</summary>
        public bool Contains(object cell) { var c = cell as UltraGridCell; return c != null && cells.ContainsValue(c); }

        public IEnumerator<UltraGridCell> GetEnumerator()
        {
            var list = new List<UltraGridCell>();
            if (Props != null) foreach (PropertyDescriptor pd in Props) list.Add(this[pd.Name]);
            return list.GetEnumerator();
        }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class UltraGridCell
    {
        private readonly PropertyDescriptor pd;
        private Appearance appearance;

        internal UltraGridCell(UltraGridRow row, PropertyDescriptor pd) { Row = row; this.pd = pd; }

        public UltraGridRow Row { get; private set; }
        public UltraGridColumn Column { get { return Row.Band?.Columns.Find(pd.Name); } }
        private bool hidden;
        /// <summary>A hidden cell shows no value.</summary>
        public bool Hidden { get { return hidden; } set { hidden = value; Refresh(); } }
        private bool updating;
        /// <summary>A new value set by the code raises BeforeCellUpdate, which may refuse it, and then AfterCellUpdate, as an edit by the user does.</summary>
        public object Value
        {
            get { return pd.GetValue(Row.ListObject); }
            set
            {
                object v = value;
                if (v != null && v != DBNull.Value && !pd.PropertyType.IsInstanceOfType(v))
                {
                    var t = System.Nullable.GetUnderlyingType(pd.PropertyType) ?? pd.PropertyType;
                    if (v is string && (string)v == "" && t != typeof(string)) v = DBNull.Value;
                    else if (t != typeof(object)) v = Convert.ChangeType(v, t);
                }
                if (v == null && Row.ListObject is DataRowView) v = DBNull.Value;
                if (updating) return;   // read-only while its BeforeCellUpdate runs
                var grid = Equals(Value, v) ? null : Row.Host as UltraGrid;   // a value it holds already raises no update events
                if (grid != null)
                {
                    updating = true;
                    try { if (!grid.CellUpdating(this, v)) return; } finally { updating = false; }
                }
                pd.SetValue(Row.ListObject, v);
                (Row.ListObject as IEditableObject)?.EndEdit();
                if (!(Row.ListObject is DataRowView || Row.ListObject is INotifyPropertyChanged)) Refresh(); // an item that does not tell of its changes is shown again
                (Row.Host as UltraGrid)?.HeaderCellChanged(pd.Name);
                grid?.CellUpdated(this);
            }
        }
        /// <summary>The cell's value as text; while the cell is in edit mode, the text in its editor, as the real grid gives it.</summary>
        public string Text
        {
            get
            {
                var c = ViewCell;
                var editor = c != null && c.IsInEditMode ? c.DataGridView.EditingControl : null;
                if (editor != null) return editor.Text;
                var v = Value; return v == null || v == DBNull.Value ? "" : Convert.ToString(v);
            }
        }
        public object OriginalValue { get { return Value; } }
        public Activation Activation { get; set; }
        public object Tag { get; set; }
        public string ToolTipText { get; set; }
        private object editor;
        /// <summary>The editor of the cell; the grid shows the value with the editor's format.</summary>
        public object EditorComponent { get; set; }
        public object Editor
        {
            get { return editor; }
            set
            {
                editor = value;
                var c = ViewCell;
                var e = value as EmbeddableEditorBase;
                if (c != null && e != null) c.Style.Format = e.Format ?? "";
            }
        }
        public object ValueList { get; set; }
        public ColumnStyle Style { get; set; }
        public int SelStart { get; set; }
        public bool Selected
        {
            get { var c = ViewCell; return c != null && c.Selected; }
            set { var c = ViewCell; if (c != null) c.Selected = value; }
        }

        public void SetValue(object value, bool suppressErrorMessagePrompt) { Value = value; }
        public void SetValue(object value, bool suppressErrorMessagePrompt, bool fireInitializeRow) { Value = value; }
        public void Activate() { var c = ViewCell; if (c != null) c.DataGridView.CurrentCell = c; }
        public void Refresh() { var c = ViewCell; c?.DataGridView.InvalidateCell(c); }

        public Appearance Appearance
        {
            get { if (appearance == null) Appearance = new Appearance(); return appearance; }
            set { appearance = value; appearance.Changed += (s, e) => ShowAppearance(); ShowAppearance(); }
        }
        public Appearance ButtonAppearance { get; set; } = new Appearance();

        private DataGridViewCell ViewCell
        {
            get
            {
                var r = Row.ViewRow;
                var v = Row.Host.View;
                if (r == null || !v.Columns.Contains(pd.Name)) return null;
                return r.Cells[v.Columns[pd.Name].Index];
            }
        }

        internal void ShowAppearance()
        {
            var c = ViewCell;
            if (c == null || appearance == null) return;
            c.Style.BackColor = appearance.BackColor;
            c.Style.ForeColor = appearance.ForeColor;
            if (appearance.FontData.Name != null || appearance.FontData.Bold != DefaultableBoolean.Default)
                c.Style.Font = appearance.FontData.ToFont(c.DataGridView.Font);
        }
    }

    public class RowsCollection : IEnumerable<UltraGridRow>
    {
        private readonly IGridHost host;
        private readonly Dictionary<object, UltraGridRow> rows = new Dictionary<object, UltraGridRow>();
        internal RowsCollection(IGridHost host) { this.host = host; }
        /// <summary>The rows of a group.</summary>
        internal RowsCollection(IGridHost host, UltraGridRow[] group) : this(host) { this.group = group; }
        private readonly UltraGridRow[] group;

        internal UltraGridRow For(object item)
        {
            if (item == null) return null;
            UltraGridRow r;
            lock (rows) if (!rows.TryGetValue(item, out r)) rows[item] = r = new UltraGridRow(host, item);
            return r;
        }

        public int Count { get { return group != null ? group.Length : host.List == null ? 0 : host.List.Count; } }
        public UltraGridRow this[int index] { get { return group != null ? group[index] : For(host.List[index]); } }
        /// <summary>The values of the band's summaries over these rows.</summary>
        internal SummaryValuesCollection SummaryValues { get { return new SummaryValuesCollection(Band?.Summaries.Select(s => new SummaryValue(s, this))); } }
        public UltraGridBand Band { get { var b = host.DisplayLayout.Bands; return b.Count > 0 ? b[0] : null; } }
        public int IndexOf(UltraGridRow row) { return row.Index; }
        /// <summary>The row of these rows that stands for the item at listIndex of the bound list, or null where there is none.</summary>
        public UltraGridRow GetRowWithListIndex(int listIndex)
        {
            if (group != null) return group.FirstOrDefault(r => r.Index == listIndex);
            var list = host.List;
            return list == null || listIndex < 0 || listIndex >= list.Count ? null : For(list[listIndex]);
        }
        public UltraGridRow[] All
        {
            get { var a = new UltraGridRow[Count]; for (int i = 0; i < a.Length; i++) a[i] = this[i]; return a; }
        }
        public UltraGridRow[] GetAllNonGroupByRows() { return All; }
        public IEnumerable<UltraGridRow> GetFilteredInNonGroupByRows() { return All; }
        public int FilteredInRowCount { get { int n = 0; foreach (var r in this) if (!r.IsFilteredOut) n++; return n; } }
        public int FilteredInNonGroupByRowCount { get { return FilteredInRowCount; } }
        /// <summary>Scrolls a row (card) into view.</summary>
        public void ScrollCardIntoView(UltraGridRow row) { (host as UltraGrid)?.ActiveRowScrollRegion.ScrollRowIntoView(row); }
        public void Refresh(RefreshRow action) { host.View?.Refresh(); }
        public void Refresh(RefreshRow action, bool recursive, bool fireInitializeRow) { Refresh(action); }
        public void ExpandAll(bool recursive) { }

        /// <summary>Moves a row to another place in the bound list; a data table's row is put back in at that place. The row stays the same
        /// row (no InitializeRow), also to a grid's thread that asks for it while another thread moves it, and one moved where it is stays as it is.</summary>
        public void Move(UltraGridRow row, int index)
        {
            var list = host.List;
            if (list == null || row == null || row.Index == index) return;
            var grid = host as UltraGrid;
            if (grid != null) grid.Quietly(() => MoveItem(list, row, index)); else MoveItem(list, row, index);
        }
        private void MoveItem(IList list, UltraGridRow row, int index)
        {
            var item = row.ListObject;
            var view = row.ListObject as DataRowView;
            if (view != null)
            {
                var table = view.Row.Table;
                var values = view.Row.ItemArray;
                table.Rows.Remove(view.Row);
                var moved = table.NewRow();
                moved.ItemArray = values;
                table.Rows.InsertAt(moved, index);
                foreach (DataRowView v in (DataView)list) if (v.Row == moved) { row.ListObject = v; break; }
            }
            else if (!list.IsFixedSize && !list.IsReadOnly)
            {
                list.Remove(row.ListObject);
                list.Insert(index, row.ListObject);
            }
            lock (rows) { rows.Remove(item); rows[row.ListObject] = row; }
        }

        public RowEnumerator GetEnumerator() { return new RowEnumerator(All); }
        IEnumerator<UltraGridRow> IEnumerable<UltraGridRow>.GetEnumerator() { return GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }


    public class SelectedRowsCollection : IEnumerable<UltraGridRow>
    {
        private readonly List<UltraGridRow> rows;
        internal SelectedRowsCollection(List<UltraGridRow> rows) { this.rows = rows; }
        public int Count { get { return rows.Count; } }
        /// <summary>Selects a row and adds it to the selection.</summary>
        public void Add(UltraGridRow row) { if (row == null || rows.Contains(row)) return; row.Selected = true; if (!rows.Contains(row)) rows.Add(row); }
        public UltraGridRow this[int i] { get { return rows[i]; } }
        public void Clear() { foreach (var r in rows.ToArray()) r.Selected = false; rows.Clear(); }
        public RowEnumerator GetEnumerator() { return new RowEnumerator(rows.ToArray()); }
        IEnumerator<UltraGridRow> IEnumerable<UltraGridRow>.GetEnumerator() { return GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class Selected
    {
        internal Selected(SelectedRowsCollection rows) { Rows = rows; }
        public SelectedRowsCollection Rows { get; private set; }
    }

    /// <summary>Walks rows of a rows collection or of a selection.</summary>
    public class RowEnumerator : IEnumerator<UltraGridRow>
    {
        private readonly UltraGridRow[] rows;
        private int position = -1;
        internal RowEnumerator(UltraGridRow[] rows) { this.rows = rows; }
        public UltraGridRow Current { get { return rows[position]; } }
        object IEnumerator.Current { get { return Current; } }
        public bool MoveNext() { return ++position < rows.Length; }
        public void Reset() { position = -1; }
        public void Dispose() { }
    }
}
