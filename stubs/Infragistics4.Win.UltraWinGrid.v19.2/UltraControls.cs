// Stand-in for UltraGrid, UltraCombo and their event arguments (Infragistics.Win.UltraWinGrid,
// Infragistics4.Win.UltraWinGrid.v19.2). UltraGrid is a DataGridView bound to its DataSource;
// UltraCombo is a ComboBox listing the rows of its DataSource by DisplayMember.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public class RowSelectedEventArgs : EventArgs
    {
        public RowSelectedEventArgs(UltraGridRow row) { Row = row; }
        public RowSelectedEventArgs(Control owner, UltraGridRow row) { Owner = owner; Row = row; }
        public Control Owner { get; private set; }
        public UltraGridRow Row { get; private set; }
    }
    public delegate void RowSelectedEventHandler(object sender, RowSelectedEventArgs e);

    public class InitializeRowEventArgs : EventArgs
    {
        public InitializeRowEventArgs(UltraGridRow row) { Row = row; }
        public UltraGridRow Row { get; private set; }
    }
    public delegate void InitializeRowEventHandler(object sender, InitializeRowEventArgs e);

    public class InitializeLayoutEventArgs : EventArgs
    {
        public InitializeLayoutEventArgs(UltraGridLayout layout) { Layout = layout; }
        public UltraGridLayout Layout { get; private set; }
    }
    public delegate void InitializeLayoutEventHandler(object sender, InitializeLayoutEventArgs e);

    public class CellEventArgs : EventArgs
    {
        public CellEventArgs(UltraGridCell cell) { Cell = cell; }
        public UltraGridCell Cell { get; private set; }
    }
    public delegate void CellEventHandler(object sender, CellEventArgs e);

    public class ClickCellEventArgs : CellEventArgs { public ClickCellEventArgs(UltraGridCell cell) : base(cell) { } }
    public delegate void ClickCellEventHandler(object sender, ClickCellEventArgs e);

    public class DoubleClickRowEventArgs : EventArgs
    {
        public DoubleClickRowEventArgs(UltraGridRow row) { Row = row; }
        public UltraGridRow Row { get; private set; }
    }
    public delegate void DoubleClickRowEventHandler(object sender, DoubleClickRowEventArgs e);

    public class AfterSelectChangeEventArgs : EventArgs
    {
        public AfterSelectChangeEventArgs(Type type) { Type = type; }
        public Type Type { get; private set; }
    }
    public delegate void AfterSelectChangeEventHandler(object sender, AfterSelectChangeEventArgs e);

    public class BeforeSelectChangeEventArgs : System.ComponentModel.CancelEventArgs
    {
        public BeforeSelectChangeEventArgs(Type type, Selected newSelections) { Type = type; NewSelections = newSelections; }
        public Type Type { get; private set; }
        public Selected NewSelections { get; private set; }
    }
    public delegate void BeforeSelectChangeEventHandler(object sender, BeforeSelectChangeEventArgs e);

    public class BeforeCellUpdateEventArgs : System.ComponentModel.CancelEventArgs
    {
        public BeforeCellUpdateEventArgs(UltraGridCell cell, object newValue) { Cell = cell; NewValue = newValue; }
        public UltraGridCell Cell { get; private set; }
        public object NewValue { get; private set; }
    }
    public delegate void BeforeCellUpdateEventHandler(object sender, BeforeCellUpdateEventArgs e);

    public class RowEventArgs : EventArgs
    {
        public RowEventArgs(UltraGridRow row) { Row = row; }
        public UltraGridRow Row { get; private set; }
    }
    public delegate void RowEventHandler(object sender, RowEventArgs e);

    /// <summary>Works out a summary of kind Custom over the rows.</summary>
    public interface ICustomSummaryCalculator
    {
        void BeginCustomSummary(SummarySettings summarySettings, RowsCollection rows);
        void AggregateCustomSummary(SummarySettings summarySettings, UltraGridRow row);
        object EndCustomSummary(SummarySettings summarySettings, RowsCollection rows);
    }

    /// <summary>The element of a column header, holding its text and sort indicator.</summary>
    public class HeaderUIElement : UIElement
    {
        public HeaderUIElement(UIElement parent, System.Drawing.Rectangle rect, ColumnHeader header) : base(parent, rect, header) { }
        public HeaderBase Header { get { return Context as HeaderBase; } }
    }
    public class SortIndicatorUIElement : UIElement
    {
        public SortIndicatorUIElement(UIElement parent, System.Drawing.Rectangle rect) : base(parent, rect, null) { }
    }
    public class RowUIElement : UIElement
    {
        public RowUIElement(System.Drawing.Rectangle rect, UltraGridRow row) : base(null, rect, row) { }
    }
    public class CellUIElement : UIElement
    {
        public CellUIElement(UIElement parent, System.Drawing.Rectangle rect, UltraGridCell cell) : base(parent, rect, cell) { }
    }

    public class DoubleClickCellEventArgs : CellEventArgs { public DoubleClickCellEventArgs(UltraGridCell cell) : base(cell) { } }
    public delegate void DoubleClickCellEventHandler(object sender, DoubleClickCellEventArgs e);

    /// <summary>The base of the grid controls: a DataGridView with its active row scroll region.</summary>
    public abstract class UltraGridBase : DataGridView
    {
        protected UltraGridBase() { ActiveRowScrollRegion = new RowScrollRegion(this); }
        public RowScrollRegion ActiveRowScrollRegion { get; private set; }
    }

    /// <summary>A key and the grid action it does.</summary>
    public class GridKeyActionMapping : KeyActionMappingBase
    {
        public GridKeyActionMapping(Keys keyCode, UltraGridAction actionCode) : base(keyCode, actionCode) { }
        public new UltraGridAction ActionCode { get { return (UltraGridAction)base.ActionCode; } }
    }

    /// <summary>The keys the grid acts on; Escape leaves edit mode, throwing the edit away, while it is mapped.</summary>
    public class GridKeyActionMappings : List<GridKeyActionMapping>
    {
        public GridKeyActionMappings() { Add(new GridKeyActionMapping(Keys.Escape, UltraGridAction.ExitEditMode)); }
        public new void Remove(GridKeyActionMapping mapping) { base.Remove(mapping); }
        public void Remove(int index) { RemoveAt(index); }
        internal bool Maps(Keys key) { return Exists(m => m.KeyCode == key); }
    }

    /// <summary>The grid: a DataGridView bound to DataSource/DataMember, with the layout, rows and cells objects.</summary>
    public partial class UltraGrid : UltraGridBase, IGridHost
    {
        private object dataSource;
        private string dataMember = "";
        private readonly List<UltraGridRow> selected = new List<UltraGridRow>();

        public UltraGrid()
        {
            DisplayLayout = new UltraGridLayout(this);
            Rows = new RowsCollection(this);
            Selected = new Selected(new SelectedRowsCollection(selected));
            AllowUserToAddRows = false;
            ReadOnly = false;
            RowHeadersVisible = false;
            SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            base.DataBindingComplete += (s, e) => { ListenToList(); OnBound(); };
            base.SelectionChanged += (s, e) => RefreshSelection();
            base.CellClick += (s, e) => { if (e.RowIndex >= 0 && e.ColumnIndex >= 0) ClickCell?.Invoke(this, new ClickCellEventArgs(CellAt(e.RowIndex, e.ColumnIndex))); };
            base.CellDoubleClick += (s, e) =>
            {
                if (e.RowIndex < 0) return;
                DoubleClickRow?.Invoke(this, new DoubleClickRowEventArgs(Rows[e.RowIndex]));
                if (e.ColumnIndex >= 0) DoubleClickCell?.Invoke(this, new DoubleClickCellEventArgs(CellAt(e.RowIndex, e.ColumnIndex)));
            };
            base.CellValueChanged += (s, e) => { if (e.RowIndex >= 0 && e.ColumnIndex >= 0) AfterCellUpdate?.Invoke(this, new CellEventArgs(CellAt(e.RowIndex, e.ColumnIndex))); };
            base.CurrentCellChanged += (s, e) => { if (CurrentRow != null) AfterRowActivate?.Invoke(this, EventArgs.Empty); };
            base.CellValidating += (s, e) =>
            {
                if (BeforeCellUpdate == null || e.RowIndex < 0 || e.ColumnIndex < 0 || !IsCurrentCellDirty) return;
                var args = new BeforeCellUpdateEventArgs(CellAt(e.RowIndex, e.ColumnIndex), e.FormattedValue);
                BeforeCellUpdate(this, args);
                if (args.Cancel) { e.Cancel = true; CancelEdit(); }
            };
            base.UserAddedRow += (s, e) => { if (e.Row.Index < Rows.Count) AfterRowInsert?.Invoke(this, new RowEventArgs(Rows[e.Row.Index])); };
            base.CellPainting += PaintEditorComponent;
            base.CellFormatting += FormatByValue;
            base.CellMouseEnter += (s, e) => { if (e.RowIndex >= 0 && e.ColumnIndex >= 0) MouseEnterElement?.Invoke(this, new UIElementEventArgs(CellElement(e.RowIndex, e.ColumnIndex))); };
            base.CellMouseLeave += (s, e) => { if (e.RowIndex >= 0 && e.ColumnIndex >= 0) MouseLeaveElement?.Invoke(this, new UIElementEventArgs(CellElement(e.RowIndex, e.ColumnIndex))); };
            base.RowsAdded += (s, e) =>
            {
                if (DisplayLayout.Bands.Count == 0 || DisplayLayout.Bands[0].ColumnFilters.Count == 0) return;
                if (IsHandleCreated && InvokeRequired) { BeginInvoke(new Action<bool>(ApplyFilters), false); return; }
                for (int i = e.RowIndex; i < e.RowIndex + e.RowCount && i < Rows.Count; i++) { var r = Rows[i]; r.ShowFiltered(r.IsFilteredOut); }
            };
            base.Sorted += (s, e) => { if (DisplayLayout.Bands.Count > 0) AfterSortChange?.Invoke(this, new BandEventArgs(DisplayLayout.Bands[0])); };
            base.ColumnDisplayIndexChanged += (s, e) => { if (headerDrag) ColumnPosChanged(e.Column); };
            base.ColumnWidthChanged += (s, e) => { if (headerDrag) ColumnPosChanged(e.Column); };
            base.CellBeginEdit += (s, e) =>
            {
                BeginInvoke(new Action(() => AfterEnterEditMode?.Invoke(this, EventArgs.Empty)));
            };
            base.CellEndEdit += (s, e) => AfterExitEditMode?.Invoke(this, EventArgs.Empty);
            base.CurrentCellDirtyStateChanged += (s, e) => { if (IsCurrentCellDirty && CurrentCell != null) CellChange?.Invoke(this, new CellEventArgs(CellAt(CurrentCell.RowIndex, CurrentCell.ColumnIndex))); };
            base.RowEnter += (s, e) => { if (e.RowIndex >= 0 && e.RowIndex < Rows.Count) BeforeRowActivate?.Invoke(this, new RowEventArgs(Rows[e.RowIndex])); };
            base.CellValueChanged += (s, e) => { if (e.RowIndex >= 0) changedRow = e.RowIndex; };
            base.CellValueChanged += (s, e) => { if (e.RowIndex >= 0 && e.ColumnIndex >= 0) HeaderCellChanged(Columns[e.ColumnIndex].Name); };
            base.CellPainting += PaintHeaderCheckBox;
            base.RowValidated += (s, e) =>
            {
                if (changedRow != e.RowIndex) return;
                changedRow = -1;
                if (e.RowIndex < Rows.Count) AfterRowUpdate?.Invoke(this, new RowEventArgs(Rows[e.RowIndex]));
            };
            base.DataError += (s, e) =>
            {
                var args = new ErrorEventArgs(ErrorType.Data, e.Exception?.Message, e.Exception);
                Error?.Invoke(this, args);
                e.ThrowException = false;
                if (!args.Cancel && Error == null) MessageBox.Show(args.ErrorText, "Data Error");
            };
            // The real grid shows its scroll bars at its right and bottom edges, its layout suspended or not. Mono's DataGridView places
            // them in its layout, only those shown by then, and shows or hides them as it paints (a grid filled while hidden shows them
            // first when it is shown): a scroll bar shown or hidden is placed by the view's layout then.
            HorizontalScrollBar.VisibleChanged += (s, e) => OnLayout(new LayoutEventArgs(this, "Visible"));
            VerticalScrollBar.VisibleChanged += (s, e) => OnLayout(new LayoutEventArgs(this, "Visible"));
        }

        private int changedRow = -1;
        private bool headerDrag;
        private Point dragStart = Point.Empty;

        /// <summary>A mouse press on a column header starts a user's column move or resize; on selected rows, a possible drag.
        /// A left press gives the grid the keyboard focus, as the real grid takes it (Mono's press selects the grid only where its window holds the focus).</summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left && !Focused) Focus();
            pressTime = e.Button == MouseButtons.Left && e.Clicks == 1 ? Environment.TickCount : 0;
            pressAt = PointToScreen(e.Location);
            var hit = HitTest(e.X, e.Y);
            headerDrag = false; // a rebind by the press's handlers moves or sizes no column of the user's
            pressedHeader = hit.Type == DataGridViewHitTestType.ColumnHeader && e.Y >= boxHeight ? hit.ColumnIndex : -1;
            dragStart = hit.Type == DataGridViewHitTestType.Cell && hit.RowIndex >= 0 && base.Rows[hit.RowIndex].Selected ? e.Location : Point.Empty;
            pressedRow = hit.Type == DataGridViewHitTestType.Cell && dragStart.IsEmpty ? hit.RowIndex : -1;
            pressedCheck = hit.Type == DataGridViewHitTestType.Cell && hit.RowIndex >= 0 && Columns[hit.ColumnIndex] is DataGridViewCheckBoxColumn ? this[hit.ColumnIndex, hit.RowIndex] : null;
            pressedValue = pressedCheck?.Value;
            otherPress = e.Button != MouseButtons.Left;
            base.OnMouseDown(e);
            otherPress = false;
            headerDrag = hit.Type == DataGridViewHitTestType.ColumnHeader && e.Button == MouseButtons.Left && (MouseButtons & MouseButtons.Left) != 0; // not released in them
            // As the real grid, a left press into a cell whose click action edits (Edit, EditAndSelectText) puts it in edit mode, its editor taking
            // the keys typed next (Mono's view begins an edit only on a press into the cell already current).
            var action = e.Button == MouseButtons.Left && hit.Type == DataGridViewHitTestType.Cell && CurrentCellAddress == new Point(hit.ColumnIndex, hit.RowIndex) && !IsCurrentCellInEditMode
                ? ClickAction(hit.ColumnIndex) : CellClickAction.Default;
            if (action == CellClickAction.Edit || action == CellClickAction.EditAndSelectText) BeginEdit(action == CellClickAction.EditAndSelectText);
        }

        private int pressTime;
        private Point pressAt;
        private bool otherPress;
        private bool editorDoubleClick;

        /// <summary>The second press of a double-click lands on the editing control that the first press put over the cell: as the real grid,
        /// the grid raises the double-click for that cell, as Mono raises it for a double-click on the grid (DoubleClick with the cell's
        /// DoubleClickRow/DoubleClickCell, then MouseDoubleClick) at its release.</summary>
        protected override void OnEditingControlShowing(DataGridViewEditingControlShowingEventArgs e)
        {
            base.OnEditingControlShowing(e);
            e.Control.MouseDown -= EditorMouseDown;
            e.Control.MouseDown += EditorMouseDown;
            e.Control.MouseUp -= EditorMouseUp;
            e.Control.MouseUp += EditorMouseUp;
        }

        private void EditorMouseDown(object sender, MouseEventArgs e)
        {
            var at = ((Control)sender).PointToScreen(e.Location);
            var size = SystemInformation.DoubleClickSize;
            editorDoubleClick = e.Button == MouseButtons.Left && pressTime != 0 && unchecked(Environment.TickCount - pressTime) <= SystemInformation.DoubleClickTime
                && Math.Abs(at.X - pressAt.X) <= size.Width / 2 && Math.Abs(at.Y - pressAt.Y) <= size.Height / 2;
            pressTime = 0;
        }

        private void EditorMouseUp(object sender, MouseEventArgs e)
        {
            if (!editorDoubleClick || e.Button != MouseButtons.Left) return;
            editorDoubleClick = false;
            var at = PointToClient(((Control)sender).PointToScreen(e.Location));
            var args = new MouseEventArgs(e.Button, 2, at.X, at.Y, e.Delta);
            OnDoubleClick(args);
            OnMouseDoubleClick(args);
        }

        private DataGridViewCell pressedCheck;
        private object pressedValue;

        /// <summary>
        /// A check box cell does not toggle itself: the program's ClickCell or MouseClick handler toggles it.
        /// Only when no handler changed it and its column allows editing does a left click toggle it here.
        /// </summary>
        protected override void OnMouseClick(MouseEventArgs e)
        {
            var c = pressedCheck;
            pressedCheck = null;
            dropped = DropOnGroupByBox(e);   // Mono's view raises the click, and with it the header click under the pointer, before the mouse-up
            base.OnMouseClick(e);
            if (c == null || e.Button != MouseButtons.Left || c.DataGridView != this || !Equals(c.Value, pressedValue) || HiddenCell(c.RowIndex, c.ColumnIndex)) return;
            var column = DisplayLayout.Bands.Count > 0 ? DisplayLayout.Bands[0].Columns.Find(c.OwningColumn.Name) : null;
            if (column == null || column.CellActivation == Activation.AllowEdit) c.Value = !(pressedValue is bool && (bool)pressedValue);
        }

        /// <summary>A grid whose shown columns fit its width (as AutoFitStyle fits them) shows them all, with no horizontal offset, as the real
        /// grid. Mono's view scrolls sideways to a current cell that it counts past its displayed columns, counting hidden columns before it
        /// (a click or Down on the depth window's actions cell left only that column in view): its offset goes back to the first column.
        /// A grid whose shown columns overrun its width scrolls sideways (Mono's GetColumnsWidth counts no column as visible: their widths are summed here).</summary>
        protected override void OnScroll(ScrollEventArgs e)
        {
            int room = ClientSize.Width - (VerticalScrollBar.Visible ? VerticalScrollBar.Width : 0) - (RowHeadersVisible ? RowHeadersWidth : 0), shown = 0;
            foreach (DataGridViewColumn c in Columns) if (c.Visible) shown += c.Width;
            bool scrolled = HorizontalScrollingOffset != 0 || (int)(viewFirstColumn?.GetValue(this) ?? 0) != 0;
            if (!scrolled || unscrolling || shown > room) { base.OnScroll(e); return; }
            unscrolling = true;
            try { HorizontalScrollBar.Value = 0; viewHScrolled?.Invoke(this, new object[] { this, new ScrollEventArgs(ScrollEventType.First, 0) }); }
            finally { unscrolling = false; }
        }
        private bool unscrolling;
        private static readonly System.Reflection.FieldInfo viewFirstColumn = typeof(DataGridView).GetField("first_col_index", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
        private static readonly System.Reflection.MethodInfo viewHScrolled = typeof(DataGridView).GetMethod("OnHScrollBarScroll", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);

        protected override void OnMouseUp(MouseEventArgs e)
        {
            dropped = DropOnGroupByBox(e);
            base.OnMouseUp(e);
            dropped = false;
            headerDrag = false;
            dragStart = Point.Empty;
            pressedRow = -1;
        }

        private int pressedRow = -1;

        /// <summary>
        /// Moving the mouse past the drag size with a pressed button on selected rows raises SelectionDrag; with the left
        /// button held from another row, where the row select type is Extended, the rows from it to the one under the mouse are selected.
        /// </summary>
        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            int at = pressedRow < 0 || e.Button != MouseButtons.Left ? -1 : HitTest(e.X, e.Y).RowIndex;
            var o = at < 0 || DisplayLayout.Bands.Count == 0 ? SelectType.Default : DisplayLayout.Bands[0].Override.SelectTypeRow;
            if (at >= 0 && (o == SelectType.Default ? DisplayLayout.Override.SelectTypeRow : o) == SelectType.Extended)
                for (int i = 0; i < base.Rows.Count; i++)
                    if (base.Rows[i].Visible && base.Rows[i].Selected != (i >= Math.Min(pressedRow, at) && i <= Math.Max(pressedRow, at))) base.Rows[i].Selected = !base.Rows[i].Selected;
            if (dragStart.IsEmpty || e.Button != MouseButtons.Left) return;
            var size = SystemInformation.DragSize;
            if (Math.Abs(e.X - dragStart.X) < size.Width && Math.Abs(e.Y - dragStart.Y) < size.Height) return;
            dragStart = Point.Empty;
            SelectionDrag?.Invoke(this, new CancelEventArgs());
        }

        /// <summary>A click on a column header sorts by it as the header click action says (SortByHeader); a header dropped on the group-by box
        /// does not sort, nor does a click on the header's check box.</summary>
        protected override void OnColumnHeaderMouseClick(DataGridViewCellMouseEventArgs e)
        {
            if (!dropped && !ClickHeaderCheckBox(e)) SortByHeader(e.ColumnIndex);
        }

        /// <summary>The column of a view column whose header shows its check box: a check box column whose header's CheckBoxVisibility is Always.</summary>
        private UltraGridColumn HeaderCheckColumn(int viewColumn)
        {
            if (viewColumn < 0 || viewColumn >= Columns.Count || !(Columns[viewColumn] is DataGridViewCheckBoxColumn) || DisplayLayout.Bands.Count == 0) return null;
            var column = DisplayLayout.Bands[0].Columns.Find(Columns[viewColumn].Name);
            return column?.Header.CheckBoxVisibility == HeaderCheckBoxVisibility.Always ? column : null;
        }

        /// <summary>Where a header's check box sits in a header cell of that size: left of the caption, or as its CheckBoxAlignment says.</summary>
        private static Rectangle HeaderCheckBox(UltraGridColumn column, Size cell)
        {
            const int side = 13;
            var a = column.Header.CheckBoxAlignment;
            int x = a == HeaderCheckBoxAlignment.Right ? cell.Width - side - 3 : a == HeaderCheckBoxAlignment.Center || a == HeaderCheckBoxAlignment.Top || a == HeaderCheckBoxAlignment.Bottom ? (cell.Width - side) / 2 : 3;
            return new Rectangle(x, (cell.Height - side) / 2, side, side);
        }

        /// <summary>A left click on a header's check box ticks every shown row's cell of its column, or clears them when all are ticked; a header kept
        /// in synch with no cells (CheckBoxSynchronization None) turns its own state over.</summary>
        private bool ClickHeaderCheckBox(DataGridViewCellMouseEventArgs e)
        {
            var column = e.Button == MouseButtons.Left ? HeaderCheckColumn(e.ColumnIndex) : null;
            if (column == null || !HeaderCheckBox(column, GetCellDisplayRectangle(e.ColumnIndex, -1, false).Size).Contains(e.X, e.Y)) return false;
            bool check = column.GetHeaderCheckedState(Rows) != CheckState.Checked;
            if (column.Header.CheckBoxSynchronization == HeaderCheckBoxSynchronization.None) ShowHeaderCheckState(column, check ? CheckState.Checked : CheckState.Unchecked);
            else column.CheckRows(Rows, check, true);
            return true;
        }

        /// <summary>Raises BeforeCellUpdate for a value the code gives a cell; false when a handler refuses it.</summary>
        internal bool CellUpdating(UltraGridCell cell, object value)
        {
            if (BeforeCellUpdate == null) return true;
            var args = new BeforeCellUpdateEventArgs(cell, value);
            BeforeCellUpdate(this, args);
            return !args.Cancel;
        }
        internal void CellUpdated(UltraGridCell cell) { AfterCellUpdate?.Invoke(this, new CellEventArgs(cell)); }

        /// <summary>A cell took a value, from the user or the code: where its column's header shows its check box, the header shows its new state.</summary>
        internal void HeaderCellChanged(string key)
        {
            var column = Columns.Contains(key) ? HeaderCheckColumn(Columns[key].Index) : null;
            if (column == null || column.Header.Checking) return;
            if (OffThread) BeginInvoke(new Action<UltraGridColumn, CheckState>(ShowHeaderCheckState), column, column.Header.CheckState);
            else ShowHeaderCheckState(column, column.Header.CheckState);
        }

        /// <summary>Shows the header check box's new state and raises AfterHeaderCheckStateChanged when it changed; the state of a header kept in synch
        /// with its cells is that of the shown rows' cells, that of one kept in synch with none the state given.</summary>
        internal void ShowHeaderCheckState(UltraGridColumn column, CheckState state)
        {
            if (!Columns.Contains(column.Key) || HeaderCheckColumn(Columns[column.Key].Index) != column) return;
            if (column.Header.CheckBoxSynchronization != HeaderCheckBoxSynchronization.None) state = column.GetHeaderCheckedState(Rows);
            if (state == column.Header.CheckState) return;
            column.Header.CheckState = state;
            InvalidateCell(Columns[column.Key].HeaderCell);
            AfterHeaderCheckStateChanged?.Invoke(this, new AfterHeaderCheckStateChangedEventArgs(column, Rows));
        }

        /// <summary>A header that shows its check box draws it, in the state last shown, before its caption.</summary>
        private void PaintHeaderCheckBox(object sender, DataGridViewCellPaintingEventArgs e)
        {
            var column = e.RowIndex == -1 ? HeaderCheckColumn(e.ColumnIndex) : null;
            if (column == null) return;
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All & ~DataGridViewPaintParts.ContentForeground);
            var box = HeaderCheckBox(column, e.CellBounds.Size);
            box.Offset(e.CellBounds.Location);
            var state = column.Header.CheckState;
            ControlPaint.DrawCheckBox(e.Graphics, box, (state == CheckState.Unchecked ? ButtonState.Normal : ButtonState.Checked) | (state == CheckState.Indeterminate ? ButtonState.Inactive : 0));
            var text = box.X - e.CellBounds.X < e.CellBounds.Width / 3 ? Rectangle.FromLTRB(box.Right + 2, e.CellBounds.Y, e.CellBounds.Right, e.CellBounds.Bottom)
                : Rectangle.FromLTRB(e.CellBounds.X + 2, e.CellBounds.Y, box.X, e.CellBounds.Bottom);
            TextRenderer.DrawText(e.Graphics, Convert.ToString(e.FormattedValue), e.CellStyle.Font, text, e.CellStyle.ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            e.Handled = true;
        }

        /// <summary>Raises BeforeColPosChanged and AfterColPosChanged for a column the user moved or sized.</summary>
        private void ColumnPosChanged(DataGridViewColumn viewColumn)
        {
            if (DisplayLayout.Bands.Count == 0) return;
            var column = DisplayLayout.Bands[0].Columns.Find(viewColumn.Name);
            if (column == null) return;
            BeforeColPosChanged?.Invoke(this, new BeforeColPosChangedEventArgs());
            AfterColPosChanged?.Invoke(this, new AfterColPosChangedEventArgs());
        }

        /// <summary>BeforeCellActivate may keep a cell from becoming the current one; the item of the row made current is the active one.</summary>
        protected override bool SetCurrentCellAddressCore(int columnIndex, int rowIndex, bool setAnchorCellAddress, bool validateCurrentCell, bool throughMouseClick)
        {
            // A press of another button than the left into the current cell begins no edit (Mono's view begins one on any press into it).
            if (throughMouseClick && otherPress && CurrentCellAddress == new Point(columnIndex, rowIndex)) return true;
            // A column that its row no longer holds (the grid letting go of its data source) activates no cell.
            if (BeforeCellActivate != null && columnIndex >= 0 && rowIndex >= 0 && rowIndex < Rows.Count && columnIndex < base.Rows[rowIndex].Cells.Count)
            {
                var args = new CancelableCellEventArgs(CellAt(rowIndex, columnIndex));
                BeforeCellActivate(this, args);
                if (args.Cancel) return false;
            }
            // Taken before the view sets its list's position to the row, which the grid then follows.
            var was = activeItem;
            if (!catchingUp) activeItem = rowIndex >= 0 && rowIndex < Rows.Count ? Rows[rowIndex].ListObject : null;
            if (base.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)) return true;
            activeItem = was;
            return false;
        }

        /// <summary>Hides the rows that fail the band's column filters and shows those that pass again. As the real grid, a changed filter
        /// shows the rows that pass from the top (Mono's DataGridView keeps its first shown row, below which none may pass), while rows
        /// filtered again as the list changes keep the grid's view, among the rows shown.</summary>
        internal void ApplyFilters() { ApplyFilters(true); }
        private void ApplyFilters(bool fromTop)
        {
            if (DisplayLayout.Bands.Count == 0 || base.Rows.Count == 0) return;
            // Rows are shown and hidden on the grid's own thread (a list or filter changed on another thread comes here later).
            if (IsHandleCreated && InvokeRequired) { BeginInvoke(new Action<bool>(ApplyFilters), fromTop); return; }
            if (rowSyncSuspended > 0 && IsHandleCreated) // filtered once, as they stand at the resume or when the grid's thread is free again
            {
                filtersFromTop |= fromTop;
                if (!filtersPending) { filtersPending = true; BeginInvoke(new Action(ApplyPendingFilters)); }
                return;
            }
            foreach (var r in Rows) r.ShowFiltered(r.IsFilteredOut);
            // Mono's view counts hidden rows as it scrolls: a filter that hid every row put its first shown row past the rows that new orders showed
            // again, with no scroll bar to reach them. It is put back where the offset falls among the rows shown, no lower than their last ones need.
            int shown = 0, room = ClientSize.Height - (ColumnHeadersVisible ? ColumnHeadersHeight : 0) - (HorizontalScrollBar.Visible ? HorizontalScrollBar.Height : 0);
            foreach (DataGridViewRow r in base.Rows) if (r.Visible) shown += r.Height;
            int offset = fromTop ? VerticalScrollBar.Minimum : Math.Max(VerticalScrollBar.Minimum, Math.Min(VerticalScrollBar.Value, shown - room));
            VerticalScrollBar.Value = offset;
            viewScrolled?.Invoke(this, new object[] { this, new ScrollEventArgs(fromTop ? ScrollEventType.First : ScrollEventType.ThumbPosition, offset) });
        }
        private static readonly System.Reflection.MethodInfo viewScrolled = typeof(DataGridView).GetMethod("OnVScrollBarScroll", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);

        /// <summary>Asks BeforeRowInsert whether a row may be added to the band.</summary>
        internal bool AllowsInsert(UltraGridBand band)
        {
            if (BeforeRowInsert == null) return true;
            var args = new BeforeRowInsertEventArgs(band, null);
            BeforeRowInsert(this, args);
            return !args.Cancel;
        }

        /// <summary>Shows the column chooser for the grid's columns, after BeforeColumnChooserDisplayed.</summary>
        public void ShowColumnChooser() { ShowColumnChooser(null); }
        public void ShowColumnChooser(string caption)
        {
            var dialog = new ColumnChooserDialog { Text = caption ?? "" };
            dialog.ColumnChooserControl.SourceGrid = this;
            var args = new BeforeColumnChooserDisplayedEventArgs(dialog);
            BeforeColumnChooserDisplayed?.Invoke(this, args);
            if (args.Cancel) { dialog.Dispose(); return; }
            dialog.Show(FindForm());
        }

        public event BandEventHandler AfterSortChange;
        public event BeforeSortChangeEventHandler BeforeSortChange;
        public event AfterColPosChangedEventHandler AfterColPosChanged;
        public event BeforeColPosChangedEventHandler BeforeColPosChanged;
        public event BeforeColumnChooserDisplayedEventHandler BeforeColumnChooserDisplayed;
        public event EventHandler AfterEnterEditMode;
        public event EventHandler AfterExitEditMode;
        public event CancelableCellEventHandler BeforeCellActivate;
        public event CancelableCellEventHandler BeforeCellCancelUpdate;
        public event RowEventHandler BeforeRowActivate;
        public event RowEventHandler AfterRowUpdate;
        public event CellEventHandler CellChange;
        public event ErrorEventHandler Error;
        public event CancelEventHandler SelectionDrag;
        public event BeforeRowInsertEventHandler BeforeRowInsert;
        public event AfterHeaderCheckStateChangedEventHandler AfterHeaderCheckStateChanged;
        // The stand-in has no filter row, column regions, group-by row objects to initialise, row edit template or external
        // summaries: these events are kept for their handlers and not raised.
        public event AfterRowFilterChangedEventHandler AfterRowFilterChanged;
        public event BeforeCustomRowFilterDialogEventHandler BeforeCustomRowFilterDialog;
        public event BeforeRowFilterDropDownPopulateEventHandler BeforeRowFilterDropDownPopulate;
        public event ColScrollRegionEventHandler AfterColRegionSize;
        public event ExternalSummaryValueEventHandler ExternalSummaryValueRequested;
        public event InitializeGroupByRowEventHandler InitializeGroupByRow;
        public event AfterGroupPosChangedEventHandler AfterGroupPosChanged;
        public event AfterUltraGridPerformActionEventHandler AfterPerformAction;
        public event AfterRowEditTemplateClosedEventHandler AfterRowEditTemplateClosed;

        /// <summary>A cell whose editor component draws itself (a progress bar, editor buttons) is drawn by it; a cell without one, by its column's, with the cell's value.</summary>
        private void PaintEditorComponent(object sender, DataGridViewCellPaintingEventArgs e)
        {
            if (e.RowIndex < 0 || e.ColumnIndex < 0 || e.RowIndex >= Rows.Count) return;
            var cell = Rows[e.RowIndex].Cells.Created(Columns[e.ColumnIndex].Name);
            if (cell != null && cell.Hidden) { e.Paint(e.CellBounds, e.PaintParts & ~(DataGridViewPaintParts.ContentBackground | DataGridViewPaintParts.ContentForeground)); e.Handled = true; return; } // a hidden cell shows neither its value (nor a check box) nor its editor's buttons
            var editor = (cell?.EditorComponent as IProvidesEmbeddableEditor)?.Editor ?? cell?.Editor as EmbeddableEditorBase;
            var column = editor != null || DisplayLayout.Bands.Count == 0 ? null : DisplayLayout.Bands[0].Columns.Find(Columns[e.ColumnIndex].Name);
            var shared = (column?.EditorComponent as IProvidesEmbeddableEditor)?.Editor ?? column?.Editor as EmbeddableEditorBase;
            if (editor == null && shared == null) return;
            e.PaintBackground(e.CellBounds, false);
            var bounds = new Rectangle(e.CellBounds.X, e.CellBounds.Y + e.CellStyle.Padding.Top, e.CellBounds.Width, e.CellBounds.Height - e.CellStyle.Padding.Vertical); // within the room of group lines and footers
            if (editor != null ? editor.PaintCell(e.Graphics, bounds, e.CellStyle.Font) : shared.PaintCell(e.Graphics, bounds, e.CellStyle.Font, e.Value)) e.Handled = true;
            if (e.Handled && (editor ?? shared) is EditorWithText text) // the text has the room beside the buttons, in the cell's alignment
                TextRenderer.DrawText(e.Graphics, Convert.ToString(e.FormattedValue), e.CellStyle.Font, text.TextRect(bounds), e.CellStyle.ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis
                    | (e.CellStyle.Alignment.ToString().EndsWith("Right") ? TextFormatFlags.Right : e.CellStyle.Alignment.ToString().EndsWith("Center") ? TextFormatFlags.HorizontalCenter : TextFormatFlags.Left));
        }

        /// <summary>A column's value-based appearances colour the cells whose value meets their conditions.</summary>
        private void FormatByValue(object sender, DataGridViewCellFormattingEventArgs e)
        {
            if (e.RowIndex < 0 || e.ColumnIndex < 0 || DisplayLayout.Bands.Count == 0) return;
            var made = e.RowIndex < Rows.Count ? Rows[e.RowIndex].Cells.Created(Columns[e.ColumnIndex].Name) : null;
            if (made != null && made.Hidden) { e.Value = ""; e.FormattingApplied = true; return; }
            var column = DisplayLayout.Bands[0].Columns.Find(Columns[e.ColumnIndex].Name);
            if (column?.ValueBasedAppearance == null) return;
            var row = e.RowIndex < Rows.Count ? Rows[e.RowIndex] : null;
            foreach (var a in column.ValueBasedAppearance.For(e.Value, f => row != null && row.Cells.Exists(f) ? row.Cells[f].Value : null))
            {
                if (!a.BackColor.IsEmpty) e.CellStyle.BackColor = a.BackColor;
                if (!a.ForeColor.IsEmpty) e.CellStyle.ForeColor = a.ForeColor;
            }
        }

        /// <summary>
        /// As the real grid, a cell is not put in edit mode when its click action selects (RowSelect or CellSelect: the
        /// column's, else the band's or the layout's) or its column's activation allows no edit.
        /// </summary>
        protected override void OnCellBeginEdit(DataGridViewCellCancelEventArgs e)
        {
            var column = e.ColumnIndex >= 0 && DisplayLayout.Bands.Count > 0 ? DisplayLayout.Bands[0].Columns.Find(Columns[e.ColumnIndex].Name) : null;
            var action = ClickAction(e.ColumnIndex);
            e.Cancel = action == CellClickAction.RowSelect || action == CellClickAction.CellSelect || HiddenCell(e.RowIndex, e.ColumnIndex)
                || column != null && (column.CellActivation == Activation.NoEdit || column.CellActivation == Activation.Disabled);
            if (!e.Cancel) base.OnCellBeginEdit(e);
        }

        /// <summary>The click action of a view column's cells: its column's, else the band's or the layout's.</summary>
        private CellClickAction ClickAction(int viewColumn)
        {
            var band = DisplayLayout.Bands.Count > 0 ? DisplayLayout.Bands[0] : null;
            var action = (viewColumn >= 0 ? band?.Columns.Find(Columns[viewColumn].Name) : null)?.CellClickAction ?? CellClickAction.Default;
            if (action == CellClickAction.Default) action = band != null && band.Override.CellClickAction != CellClickAction.Default ? band.Override.CellClickAction : DisplayLayout.Override.CellClickAction;
            return action;
        }

        /// <summary>Whether the grid's cell there is hidden (UltraGridCell.Hidden): drawn empty, and no click or edit changes it.</summary>
        private bool HiddenCell(int row, int col)
        {
            var cell = row >= 0 && col >= 0 && row < Rows.Count ? Rows[row].Cells.Created(Columns[col].Name) : null;
            return cell != null && cell.Hidden;
        }

        private UIElement CellElement(int row, int col)
        {
            var r = Rows[row];
            return new CellUIElement(r.GetUIElement(), GetCellDisplayRectangle(col, row, false), CellAt(row, col)) { Control = this };
        }

        public event InitializeRowEventHandler InitializeRow;
        public event InitializeLayoutEventHandler InitializeLayout;
        public event ClickCellEventHandler ClickCell;
        public event DoubleClickRowEventHandler DoubleClickRow;
        public event DoubleClickCellEventHandler DoubleClickCell;
        public event CellEventHandler AfterCellUpdate;
        public event EventHandler AfterRowActivate;
        public event AfterSelectChangeEventHandler AfterSelectChange;
        public event BeforeSelectChangeEventHandler BeforeSelectChange;
        public event BeforeCellUpdateEventHandler BeforeCellUpdate;
        public event RowEventHandler AfterRowInsert;
        public event UIElementEventHandler MouseEnterElement;
        public event UIElementEventHandler MouseLeaveElement;
        /// <summary>The calculation manager that works out the grid's formulas; kept as set.</summary>
        public object CalcManager { get; set; }
        public IUIElementCreationFilter CreationFilter { get; set; }

        public UltraGridLayout DisplayLayout { get; private set; }
        public new RowsCollection Rows { get; private set; }
        public Selected Selected { get; private set; }
        public GridKeyActionMappings KeyActionMappings { get; } = new GridKeyActionMappings();
        public AlphaBlendMode AlphaBlendMode { get; set; }
        /// <summary>Raised when a property of the grid's layout changes (kept for its handlers; not raised).</summary>
        public event EventHandler<Infragistics.Win.PropertyChangedEventArgs> PropertyChanged;
        /// <summary>Empties the grid's collection of stored layouts (Layouts), of which the stand-in keeps none: the display layout, its bound
        /// bands, their columns' positions, comparers and sorting stay (ResetDisplayLayout would reset those).</summary>
        public void ResetLayouts() { }
        private int summaryUpdatesSuspended;
        public void SuspendSummaryUpdates() { summaryUpdatesSuspended++; }
        public void ResumeSummaryUpdates(bool recalculate) { if (summaryUpdatesSuspended > 0) summaryUpdatesSuspended--; }

        /// <summary>Without a mapping for Escape, Escape keeps the cell's edit instead of throwing it away.</summary>
        protected override bool ProcessDialogKey(Keys keyData)
        {
            if (keyData == Keys.Escape && IsCurrentCellInEditMode && !KeyActionMappings.Maps(Keys.Escape)) return true;
            return base.ProcessDialogKey(keyData);
        }

        /// <summary>As the real grid, a key typed into the cell in edit mode is the grid's own: its KeyDown (Tab, Enter and Escape too, which
        /// Mono's view takes as dialog keys before the editor sees them), KeyPress and KeyUp are raised for the grid, before the view or the
        /// editor acts on the key, and a key a handler marks handled (or whose key press it suppresses) goes no further.</summary>
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            if (base.ProcessCmdKey(ref msg, keyData)) return true;
            if (!EditorKey(msg)) return false;
            var e = new KeyEventArgs(keyData);
            (Events[keyDownEvent] as KeyEventHandler)?.Invoke(this, e);
            return e.Handled || e.SuppressKeyPress;
        }

        protected override bool ProcessKeyPreview(ref Message m)
        {
            if ((m.Msg == 0x102 || m.Msg == 0x106) && EditorKey(m))   // WM_CHAR, WM_SYSCHAR
            {
                var e = new KeyPressEventArgs((char)m.WParam.ToInt32());
                (Events[keyPressEvent] as KeyPressEventHandler)?.Invoke(this, e);
                if (e.Handled) return true;
            }
            else if ((m.Msg == 0x101 || m.Msg == 0x105) && EditorKey(m))   // WM_KEYUP, WM_SYSKEYUP
            {
                var e = new KeyEventArgs((Keys)m.WParam.ToInt32() | ModifierKeys);
                (Events[keyUpEvent] as KeyEventHandler)?.Invoke(this, e);
                if (e.Handled) return true;
            }
            return base.ProcessKeyPreview(ref m);
        }

        /// <summary>A key typed on the grid itself, which the view passes on to the editor it opens for it, raises the grid's key events once, as the grid's.</summary>
        protected override bool ProcessKeyEventArgs(ref Message m)
        {
            passingKey = true;
            try { return base.ProcessKeyEventArgs(ref m); } finally { passingKey = false; }
        }

        private bool passingKey;
        private bool EditorKey(Message m)
        {
            var c = IsCurrentCellInEditMode && !passingKey ? EditingControl : null;
            return c != null && (m.HWnd == c.Handle || c.Contains(FromHandle(m.HWnd)));
        }
        private static readonly System.Reflection.BindingFlags controlEvent = System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.NonPublic;
        private static readonly object keyDownEvent = typeof(Control).GetField("KeyDownEvent", controlEvent).GetValue(null),
            keyPressEvent = typeof(Control).GetField("KeyPressEvent", controlEvent).GetValue(null), keyUpEvent = typeof(Control).GetField("KeyUpEvent", controlEvent).GetValue(null);
        public DefaultableBoolean UseFlatMode { get; set; }
        public bool UseAppStyling { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
        public bool SyncWithCurrencyManager { get; set; }
        public UpdateMode UpdateMode { get; set; }
        public string Text2 { get; set; }

        /// <summary>A new source with the same fields keeps the band and what the code set on it; other fields bind a new band.</summary>
        public new object DataSource
        {
            get { return dataSource; }
            set { dataSource = value; base.DataSource = value; ListenToList(); }
        }
        public new string DataMember
        {
            get { return dataMember; }
            set { dataMember = value ?? ""; DisplayLayout.ResetBands(); base.DataMember = dataMember; ListenToList(); }
        }
        public void DataBind() { OnBound(); }

        /// <summary>A grid being disposed lets go of its data source first, as the real grid does (Mono's DataGridView stays subscribed to its list),
        /// throwing away a cell edit left open (Mono's DataGridView would commit it into rows whose list the grid no longer holds); its layout keeps
        /// the columns' widths and positions as shown (Mono's Application.Exit raises FormClosing again on an MDI child already disposed, where a layout is saved).</summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && dataSource != null && DisplayLayout.Bands.Count > 0) foreach (var c in DisplayLayout.Bands[0].Columns) c.KeepView();
            if (disposing && dataSource != null) { CancelEdit(); dataSource = null; base.DataSource = null; ListenToList(); }
            base.Dispose(disposing);
        }

        private CurrencyManager Manager
        {
            get
            {
                if (dataSource == null || BindingContext == null) return null;
                try { return BindingContext[base.DataSource, base.DataMember] as CurrencyManager; } catch { return null; }   // the list its rows show
            }
        }
        protected override void OnBindingContextChanged(EventArgs e) { base.OnBindingContextChanged(e); ListenToList(); }

        private CurrencyManager listened;

        /// <summary>
        /// A grid with column filters filters every row again when an item is added to, taken from or moved in its list, or the list is made anew, as the
        /// real grid does (Mono's DataGridView raises no RowsAdded for an item added to its list, a row's hidden state stays with its position, and the rows made anew for a moved item or a reset are all shown).
        /// Mono's DataGridView takes a list change, and moves its current cell to the list's new position, on the thread that changed
        /// the list, while its own thread may be painting those rows (even a repaint asked from another thread frees the region of the
        /// back buffer that it paints with); the real grid takes a change made on another thread, so here the view adds, takes away,
        /// reorders and repaints its rows, and follows the position, on the grid's own thread. The change is handed over without waiting,
        /// as the list's thread may hold what the grid's thread waits for; the rows, which show the list's items by position, then follow
        /// the list as it stands by then.
        /// </summary>
        private void ListenToList()
        {
            if (listened != null) { listened.ListChanged -= OnListChange; listened.PositionChanged -= OnPositionChange; }
            listened = Manager;
            if (listened == null) return;
            if (viewListChanged != null) listened.ListChanged -= (ListChangedEventHandler)Delegate.CreateDelegate(typeof(ListChangedEventHandler), this, viewListChanged);
            if (viewPositionChanged != null) listened.PositionChanged -= (EventHandler)Delegate.CreateDelegate(typeof(EventHandler), this, viewPositionChanged);
            listened.ListChanged += OnListChange;
            listened.PositionChanged += OnPositionChange;
        }
        private static readonly System.Reflection.MethodInfo viewListChanged = typeof(DataGridView).GetMethod("OnListChanged", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic, null, new[] { typeof(object), typeof(ListChangedEventArgs) }, null);
        private static readonly System.Reflection.MethodInfo viewPositionChanged = typeof(DataGridView).GetMethod("OnListPositionChanged", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic, null, new[] { typeof(object), typeof(EventArgs) }, null);
        private static readonly System.Reflection.MethodInfo moveCurrentCell = typeof(DataGridView).GetMethod("MoveCurrentCell", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);

        /// <summary>Whether the caller is off the grid's thread: the one that made its window, or its nearest parent's while it has none yet.</summary>
        internal bool OffThread
        {
            get { Control c = this; while (c != null && !c.IsHandleCreated) c = c.Parent; return c != null && c.InvokeRequired; }
        }
        private void OnListChange(object sender, ListChangedEventArgs e) { OnListChange(sender, e, initializingRows.Value ? null : ChangedItem(sender, e)); }
        private void OnListChange(object sender, ListChangedEventArgs e, object item)
        {
            if (OffThread) { BeginInvoke(new Action<object, ListChangedEventArgs, object>(OnListChange), sender, e, item); return; }
            if (sender != listened) return;   // the grid let go of that list meanwhile
            if (e.ListChangedType == ListChangedType.ItemAdded || e.ListChangedType == ListChangedType.ItemDeleted) CatchUp();
            else viewListChanged?.Invoke(this, new[] { sender, e });
            FilterOnListChange(sender, e);
            if (item != null && listened.List.Contains(item)) RaiseInitializeRow(Rows.For(item));
            else if (e.ListChangedType == ListChangedType.Reset) foreach (var r in Rows) RaiseInitializeRow(r); // its rows made anew, as a list source given its filled list
        }
        /// <summary>The item added to the list, or one of whose values changed, taken at the change (the grid's thread hears of it later).</summary>
        private object ChangedItem(object sender, ListChangedEventArgs e)
        {
            var list = InitializeRow == null || (e.ListChangedType != ListChangedType.ItemAdded && e.ListChangedType != ListChangedType.ItemChanged) ? null : (sender as CurrencyManager)?.List;
            return list != null && e.NewIndex >= 0 && e.NewIndex < list.Count ? list[e.NewIndex] : null;
        }
        /// <summary>Whether the thread is in a change that raises no InitializeRow; each thread's own, as a list changed on another thread is taken on the grid's.</summary>
        private readonly System.Threading.ThreadLocal<bool> initializingRows = new System.Threading.ThreadLocal<bool>();
        /// <summary>
        /// Raises InitializeRow as the real grid: once for each row made, and again for each value of a row that changes; not again for
        /// the values that its handler sets, nor for a row moved (a list item the stand-in takes out and puts back), on whichever thread they change.
        /// </summary>
        internal void RaiseInitializeRow(UltraGridRow row) { if (InitializeRow != null && !initializingRows.Value) Quietly(() => InitializeRow?.Invoke(this, new InitializeRowEventArgs(row))); }
        internal void Quietly(Action change)
        {
            bool was = initializingRows.Value;
            initializingRows.Value = true;
            try { change(); } finally { initializingRows.Value = was; }
        }
        /// <summary>The current row follows the list's position without scrolling the grid, as the real grid keeps its view when items put in
        /// or taken out above the current row move it (a row made current through the grid, by the user or the code, is scrolled into view by the view itself).
        /// As the real grid keeps its active row on its item, the row of the active item stays current while the list holds it: the list's position
        /// does not stay on it when items are taken out (Mono's currency manager puts it where the item taken out was), nor on an item moved (a row
        /// moved to the top is taken out and put in again), and a grid that shares the currency manager keeps its own active row.</summary>
        private void OnPositionChange(object sender, EventArgs e)
        {
            if (OffThread) { BeginInvoke(new EventHandler(OnPositionChange), sender, e); return; }
            if (sender != listened || catchingUp) return;   // the view moving its current row off a row it takes away: followed once caught up
            CatchUp();
            int at = activeItem == null ? -1 : listened.List.IndexOf(activeItem);
            moveCurrentCell?.Invoke(this, new object[] { Math.Max(CurrentCellAddress.X, 0), base.Rows.Count > 0 && Columns.Count > 0 ? (at >= 0 ? at : listened.Position) : -1, true, false, false, false });
        }
        private object activeItem;
        private bool catchingUp;
        /// <summary>The view takes its last rows away or adds rows at its end until it holds as many as the list, keeping where it is scrolled
        /// to (the view scrolls to the row it makes current when it takes the current one away; the real grid keeps its view).</summary>
        private void CatchUp()
        {
            catchingUp = true;
            int offset = VerticalScrollBar.Value;
            try
            {
                for (int n = listened.Count, r = base.Rows.Count; r != n; r += r < n ? 1 : -1)
                    viewListChanged?.Invoke(this, new object[] { listened, new ListChangedEventArgs(r < n ? ListChangedType.ItemAdded : ListChangedType.ItemDeleted, r < n ? r : r - 1) });
            }
            finally { catchingUp = false; }
            ScrollBackTo(offset);
            Invalidate();
        }
        private void ScrollBackTo(int offset)
        {
            if (VerticalScrollBar.Value == offset || offset > VerticalScrollBar.Maximum) return;
            VerticalScrollBar.Value = offset;
            viewScrolled?.Invoke(this, new object[] { this, new ScrollEventArgs(ScrollEventType.ThumbPosition, offset) });
        }
        /// <summary>Mono's view binds its rows anew when its window is made (a grid first shown, as on a tab not shown before, or made again
        /// for a right-to-left change) and scrolls to its current row; the real grid keeps where it is scrolled to and its active row, and
        /// does not scroll to that row for being shown.</summary>
        protected override void OnHandleCreated(EventArgs e)
        {
            int offset = VerticalScrollBar.Value;
            base.OnHandleCreated(e);
            ScrollBackTo(offset);
        }
        private void FilterOnListChange(object sender, ListChangedEventArgs e)
        {
            if (e.ListChangedType != ListChangedType.ItemAdded && e.ListChangedType != ListChangedType.ItemDeleted && e.ListChangedType != ListChangedType.ItemMoved && e.ListChangedType != ListChangedType.Reset) return;
            if (DisplayLayout.Bands.Count > 0 && DisplayLayout.Bands[0].ColumnFilters.Count > 0) ApplyFilters(false);
        }
        PropertyDescriptorCollection IGridHost.ItemProperties { get { return Manager?.GetItemProperties(); } }
        IList IGridHost.List { get { return Manager?.List; } }
        DataGridView IGridHost.View { get { return this; } }
        /// <summary>Shows the row appearances of the layout's override, then those of the band's, which the real grid puts over them, and fits the columns to the width where AutoFitStyle asks.</summary>
        void IGridHost.LayoutChanged()
        {
            var bands = DisplayLayout.Bands;
            foreach (var o in bands.Count > 0 ? new[] { DisplayLayout.Override, bands[0].Override } : new[] { DisplayLayout.Override })
            {
                var rowApp = o.RowAppearance;
                if (!rowApp.BackColor.IsEmpty) DefaultCellStyle.BackColor = rowApp.BackColor;
                if (!rowApp.ForeColor.IsEmpty) DefaultCellStyle.ForeColor = rowApp.ForeColor;
                if (!o.RowAlternateAppearance.BackColor.IsEmpty) AlternatingRowsDefaultCellStyle.BackColor = o.RowAlternateAppearance.BackColor;
                if (!o.RowAlternateAppearance.ForeColor.IsEmpty) AlternatingRowsDefaultCellStyle.ForeColor = o.RowAlternateAppearance.ForeColor;
                if (!o.SelectedRowAppearance.BackColor.IsEmpty) DefaultCellStyle.SelectionBackColor = o.SelectedRowAppearance.BackColor;
                if (!o.SelectedRowAppearance.ForeColor.IsEmpty) DefaultCellStyle.SelectionForeColor = o.SelectedRowAppearance.ForeColor;
            }
            if (!DisplayLayout.Appearance.BackColor.IsEmpty) BackgroundColor = DisplayLayout.Appearance.BackColor;
            var fit = DisplayLayout.AutoFitStyle == AutoFitStyle.ResizeAllColumns ? DataGridViewAutoSizeColumnsMode.Fill : DataGridViewAutoSizeColumnsMode.None;
            if (AutoSizeColumnsMode != fit) { AutoSizeColumnsMode = fit; PerformLayout(); }
        }
        /// <summary>Sizes the columns to their content; every column takes its size before they are fitted to the grid's width again.</summary>
        void IGridHost.AutoResizeColumns()
        {
            AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells);
            SuspendLayout();
            try { if (DisplayLayout.Bands.Count > 0) foreach (var c in DisplayLayout.Bands[0].Columns) c.TakeViewWidth(); }
            finally { ResumeLayout(); }
        }

        private UltraGridCell CellAt(int row, int col) { return Rows[row].Cells[Columns[col].Name]; }

        /// <summary>After binding, columns take the band's settings and every row is initialised.</summary>
        private void OnBound()
        {
            if (DisplayLayout.Bands.Count == 0) return;
            foreach (var c in DisplayLayout.Bands[0].Columns) c.Show();
            if (DisplayLayout.Loaded) DisplayLayout.Bands[0].ShowPositions(); // a view made again (its window first shown) binds anew
            ((IGridHost)this).LayoutChanged();
            InitializeLayout?.Invoke(this, new InitializeLayoutEventArgs(DisplayLayout));
            if (InitializeRow != null) foreach (var r in Rows) RaiseInitializeRow(r); // a handler may detach itself on the way
            ApplyFilters();
        }

        private bool restoring;

        /// <summary>Asks BeforeSelectChange about the new selection; when it cancels, the old one is put back.</summary>
        private void RefreshSelection()
        {
            if (restoring) return;
            var now = new List<UltraGridRow>();
            foreach (DataGridViewRow r in SelectedRows) if (r.Index < Rows.Count) now.Add(Rows[r.Index]);
            if (BeforeSelectChange != null)
            {
                var args = new BeforeSelectChangeEventArgs(typeof(UltraGridRow), new Selected(new SelectedRowsCollection(now)));
                BeforeSelectChange(this, args);
                if (args.Cancel)
                {
                    restoring = true;
                    try
                    {
                        ClearSelection();
                        foreach (var r in selected) { var v = r.ViewRow; if (v != null) v.Selected = true; }
                    }
                    finally { restoring = false; }
                    return;
                }
            }
            selected.Clear();
            selected.AddRange(now);
            AfterSelectChange?.Invoke(this, new AfterSelectChangeEventArgs(typeof(UltraGridRow)));
        }

        public UltraGridRow ActiveRow
        {
            get { return CurrentRow == null || CurrentRow.Index >= Rows.Count ? null : Rows[CurrentRow.Index]; }
            set { value?.Activate(); }
        }
        public UltraGridCell ActiveCell
        {
            get { return CurrentCell == null || CurrentCell.RowIndex >= Rows.Count ? null : CellAt(CurrentCell.RowIndex, CurrentCell.ColumnIndex); }
            set { value?.Activate(); }
        }

        public bool PerformAction(UltraGridAction action) { return PerformAction(action, false, false); }

        /// <summary>Does a keyboard action of the grid: edit mode, moving the active row, scrolling, sizing columns.</summary>
        public bool PerformAction(UltraGridAction action, bool shiftKeyDown, bool ctlKeyDown)
        {
            bool done = false;
            int row = CurrentCell == null ? -1 : CurrentCell.RowIndex, col = CurrentCell == null ? FirstVisibleColumn() : CurrentCell.ColumnIndex;
            switch (action)
            {
                case UltraGridAction.EnterEditMode: done = BeginEdit(true); break;
                case UltraGridAction.ExitEditMode: done = EndEdit(); break;
                case UltraGridAction.NextRow: case UltraGridAction.BelowRow: done = MoveTo(row + 1, col); break;
                case UltraGridAction.PrevRow: case UltraGridAction.AboveRow: done = MoveTo(row - 1, col); break;
                case UltraGridAction.FirstRowInGrid: done = MoveTo(0, col); break;
                case UltraGridAction.LastRowInGrid: done = MoveTo(base.Rows.Count - 1, col); break;
                case UltraGridAction.LastRowLastCell: done = MoveTo(base.Rows.Count - 1, ColumnCount - 1); break;
                case UltraGridAction.ScrollToFirstRow: if (base.Rows.Count > 0) { FirstDisplayedScrollingRowIndex = 0; done = true; } break;
                case UltraGridAction.AutoSizeColumns: AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells); done = true; break;
            }
            if (done) AfterPerformAction?.Invoke(this, new AfterUltraGridPerformActionEventArgs(action));
            return done;
        }

        private int FirstVisibleColumn() { var c = Columns.GetFirstColumn(DataGridViewElementStates.Visible); return c == null ? -1 : c.Index; }

        private bool MoveTo(int row, int col)
        {
            if (row < 0 || row >= base.Rows.Count || col < 0 || !base.Rows[row].Visible) return false;
            CurrentCell = base[col, row];
            return CurrentCell != null && CurrentCell.RowIndex == row;
        }
        public void UpdateData() { EndEdit(); Manager?.EndCurrentEdit(); }
        /// <summary>As the list's changes, the suspended layout and the repaint are done on the grid's own thread (a program may update a grid on a pool thread).</summary>
        public void BeginUpdate() { if (OffThread) BeginInvoke(new Action(BeginUpdate)); else SuspendLayout(); }
        public void EndUpdate() { if (OffThread) BeginInvoke(new Action(EndUpdate)); else { ResumeLayout(); Invalidate(); } }
        public void EndUpdate(bool invalidate) { EndUpdate(); }
        /// <summary>While row synchronization is suspended the rows are not filtered again for each change of the filters or the list, as the real
        /// grid re-creates its rows once, later: at the resume, or when its thread is free again, they are filtered by the filters as they stand
        /// then (filters built up condition by condition hid the active row for a moment, and it was active no more).</summary>
        public void SuspendRowSynchronization() { rowSyncSuspended++; }
        public void ResumeRowSynchronization() { if (rowSyncSuspended > 0 && --rowSyncSuspended == 0) ApplyPendingFilters(); }
        private void ApplyPendingFilters()
        {
            if (!filtersPending || IsDisposed) return;
            int suspended = rowSyncSuspended;
            filtersPending = false;
            rowSyncSuspended = 0;
            try { ApplyFilters(filtersFromTop); } finally { rowSyncSuspended = suspended; filtersFromTop = false; }
        }
        private int rowSyncSuspended;
        private bool filtersPending, filtersFromTop;
    }

    /// <summary>The combo: a ComboBox listing the rows of DataSource; SelectedRow gives the chosen row's cells.</summary>
    public class UltraCombo : ComboBox, IGridHost, ISupportInitialize
    {
        private object dataSource;
        private AutoCompleteMode autoComplete;

        public UltraCombo()
        {
            DisplayLayout = new UltraGridLayout(this);
            Rows = new RowsCollection(this);
        }

        public event RowSelectedEventHandler RowSelected;
        public event InitializeLayoutEventHandler InitializeLayout;
        public event CheckStateChangedEventHandler CheckStateChanged;
        public event EventHandler ValueChanged;
        public event CancelEventHandler BeforeDropDown;
        public event EventHandler AfterDropDown;
        public event EventHandler AfterCloseUp;
        /// <summary>Raised when the rows of the list change (a new data source).</summary>
        public event ValueListChangedEventHandler ListChanged;
        // The combo has no filter row; kept for its handlers and not raised.
        public event BeforeRowFilterDropDownPopulateEventHandler BeforeRowFilterDropDownPopulate;

        /// <summary>BeforeDropDown may keep the list closed.</summary>
        protected override void OnDropDown(EventArgs e)
        {
            if (BeforeDropDown != null)
            {
                var args = new CancelEventArgs();
                BeforeDropDown(this, args);
                if (args.Cancel) { BeginInvoke(new Action(() => DroppedDown = false)); return; }
            }
            base.OnDropDown(e);
            AfterDropDown?.Invoke(this, EventArgs.Empty);
        }

        protected override void OnDropDownClosed(EventArgs e)
        {
            base.OnDropDownClosed(e);
            AfterCloseUp?.Invoke(this, EventArgs.Empty);
        }
        public EditorCheckedListSettings CheckedListSettings { get; } = new EditorCheckedListSettings();
        public object CalcManager { get; set; }

        /// <summary>With a check field set, choosing an item in the list turns its check over.</summary>
        protected override void OnSelectionChangeCommitted(EventArgs e)
        {
            base.OnSelectionChangeCommitted(e);
            var row = SelectedRow;
            string member = CheckedListSettings.CheckStateMember;
            if (row == null || string.IsNullOrEmpty(member) || !row.Cells.Exists(member)) return;
            var cell = row.Cells[member];
            bool now = cell.Value is bool && (bool)cell.Value;
            cell.Value = !now;
            CheckStateChanged?.Invoke(this, new EditorCheckedListSettings.CheckStateChangedEventArgs(row));
        }

        public UltraGridLayout DisplayLayout { get; private set; }
        public RowsCollection Rows { get; private set; }
        public bool UseAppStyling { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
        public DropDownSearchMethod DropDownSearchMethod { get; set; }
        public AutoSuggestFilterMode AutoSuggestFilterMode { get; set; }
        public EmbeddableElementDisplayStyle DisplayStyle { get; set; }
        public TextRenderingMode TextRenderingMode { get; set; }
        public string DataMember { get; set; }
        /// <summary>The combo's text box: the combo itself, whose text it selects.</summary>
        public ComboBox Textbox { get { return this; } }
        /// <summary>Only list rows may be chosen: the text part is not editable.</summary>
        public bool LimitToList { get { return base.DropDownStyle == ComboBoxStyle.DropDownList; } set { base.DropDownStyle = value ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown; } }
        public EditAreaDisplayStyle EditAreaDisplayStyle { get; set; }
        public Size PreferredDropDownSize { get { return new Size(DropDownWidth, DropDownHeight); } set { if (value.Width > 0) DropDownWidth = value.Width; if (value.Height > 0) DropDownHeight = value.Height; } }
        public ValueListItemMatchingMode ItemMatchingMode { get; set; }
        public DropDownResizeHandleStyle DropDownResizeHandleStyle { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public UltraComboStyle DropDownStyle { get { return base.DropDownStyle == ComboBoxStyle.DropDownList ? UltraComboStyle.DropDownList : UltraComboStyle.DropDown; } set { base.DropDownStyle = value == UltraComboStyle.DropDownList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown; } }
        public Appearance Appearance { get; set; } = new Appearance();
        public string NullText { get; set; }

        public new AutoCompleteMode AutoCompleteMode
        {
            get { return autoComplete; }
            set
            {
                autoComplete = value;
                base.AutoCompleteSource = value == AutoCompleteMode.None || value == AutoCompleteMode.Default ? AutoCompleteSource.None : AutoCompleteSource.ListItems;
                base.AutoCompleteMode = value == AutoCompleteMode.Append ? System.Windows.Forms.AutoCompleteMode.Append
                    : value == AutoCompleteMode.Suggest ? System.Windows.Forms.AutoCompleteMode.Suggest
                    : value == AutoCompleteMode.SuggestAppend ? System.Windows.Forms.AutoCompleteMode.SuggestAppend
                    : System.Windows.Forms.AutoCompleteMode.None;
            }
        }

        /// <summary>
        /// The combo raises its key events for every key, as the combo it stands for: Mono's ComboBox hands a key press straight
        /// to its text box, raising none, while that box's autocomplete holds matches (an emptied box's Enter went unheard).
        /// </summary>
        protected override void WndProc(ref Message m)
        {
            var box = m.Msg == 0x100 || m.Msg == 0x101 ? textBox?.GetValue(this) as TextBox : null;
            if (box != null && (bool)canNavigate.GetValue(box)) ProcessKeyEventArgs(ref m);
            base.WndProc(ref m);
        }
        private static readonly System.Reflection.FieldInfo textBox = typeof(ComboBox).GetField("textbox_ctrl", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
        private static readonly System.Reflection.PropertyInfo canNavigate = typeof(TextBox).GetProperty("CanNavigateAutoCompleteList", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);

        public new object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                DisplayLayout.ResetBands();
                string text = Text;
                // Heard before the currency manager hears it: a first row added to an empty list selects no row.
                var list = (value as IListSource)?.GetList() as IBindingList ?? value as IBindingList;
                if (list != null) list.ListChanged += (s, e) => firstRowText = e.ListChangedType == ListChangedType.ItemAdded && list.Count == 1 && SelectedIndex < 0 ? Text : null;
                base.DataSource = value;
                if (!string.IsNullOrEmpty(DisplayMember) && value != null)
                {
                    var props = ((IGridHost)this).ItemProperties;
                    if (props != null && props.Find(DisplayMember, true) != null) base.DisplayMember = DisplayMember;
                }
                SelectedIndex = -1;
                Text = text;
                InitializeLayout?.Invoke(this, new InitializeLayoutEventArgs(DisplayLayout));
                ListChanged?.Invoke(this, new ValueListChangedEventArgs());
            }
        }
        public void DataBind() { RefreshItems(); }

        /// <summary>As the real combo, a typed text stays while the rows of its list are rebuilt between BeginUpdate and EndUpdate.</summary>
        private string textBeforeUpdate;
        public new void BeginUpdate() { textBeforeUpdate = Text; base.BeginUpdate(); }
        public new void EndUpdate()
        {
            base.EndUpdate();
            if (!string.IsNullOrEmpty(textBeforeUpdate) && Text != textBeforeUpdate) Text = textBeforeUpdate;
            textBeforeUpdate = null;
        }

        private CurrencyManager Manager
        {
            get
            {
                if (dataSource == null) return null;
                try { return (BindingContext ?? new BindingContext())[dataSource] as CurrencyManager; } catch { return null; }
            }
        }
        PropertyDescriptorCollection IGridHost.ItemProperties { get { return Manager?.GetItemProperties(); } }
        IList IGridHost.List { get { return Manager?.List; } }
        DataGridView IGridHost.View { get { return null; } }
        void IGridHost.LayoutChanged() { }
        void IGridHost.AutoResizeColumns() { }

        public UltraGridRow SelectedRow
        {
            get { return SelectedIndex < 0 || SelectedIndex >= Items.Count ? null : Rows.For(Items[SelectedIndex]); }
            set { SelectedIndex = value == null ? -1 : Items.IndexOf(value.ListObject); }
        }
        public UltraGridRow ActiveRow { get { return SelectedRow; } set { SelectedRow = value; } }
        public object Value { get { return SelectedValue; } set { SelectedValue = value; } }

        private bool binding;

        /// <summary>As the combo it stands for, being bound selects no row (the ComboBox would select the first one).</summary>
        protected override void OnBindingContextChanged(EventArgs e)
        {
            int before = SelectedIndex;
            string text = Text;
            binding = true;
            try
            {
                base.OnBindingContextChanged(e);
                if (before < 0 && SelectedIndex >= 0) { SelectedIndex = -1; Text = text; }
            }
            finally { binding = false; }
        }

        private string firstRowText;

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (binding) return;
            if (firstRowText != null && SelectedIndex == 0)
            {
                // The ComboBox took the currency manager's move to the first row added; the combo it stands for selects none.
                string text = firstRowText;
                firstRowText = null;
                binding = true;
                try { SelectedIndex = -1; Text = text; } finally { binding = false; }
                return;
            }
            firstRowText = null;
            RowSelected?.Invoke(this, new RowSelectedEventArgs(SelectedRow));
            ValueChanged?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Simulates what a user can do: a disabled combo takes no action but the closing of its list.</summary>
        public bool PerformAction(UltraComboAction action)
        {
            if (!Enabled && action != UltraComboAction.CloseDropdown) return false;
            switch (action)
            {
                case UltraComboAction.Dropdown: DroppedDown = true; return true;
                case UltraComboAction.CloseDropdown: DroppedDown = false; return true;
                case UltraComboAction.ToggleDropdown: DroppedDown = !DroppedDown; return true;
                case UltraComboAction.NextRow: if (SelectedIndex < Items.Count - 1) SelectedIndex++; return true;
                case UltraComboAction.PrevRow: if (SelectedIndex > 0) SelectedIndex--; return true;
                case UltraComboAction.FirstRow: if (Items.Count > 0) SelectedIndex = 0; return true;
                case UltraComboAction.LastRow: SelectedIndex = Items.Count - 1; return true;
            }
            return false;
        }

        public void SuspendRowSynchronization() { }
        public void ResumeRowSynchronization() { }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
