// Stand-in for the row grouping and summaries of Infragistics.Win.UltraWinGrid (Infragistics4.Win.UltraWinGrid.v19.2):
// UltraGridGroupByRow, SummaryValue, SummaryValuesCollection, and the part of UltraGrid that shows them. The grid's rows
// stay the items of its list: grouped, they are put in the order of the group-by columns (a list that sorts itself is
// sorted; the grid shows another through its own order of the list's items), and the grid paints each group's line above the group's first shown
// row and the group's summary footer below its last one, in room those rows take in height. The summary footer of the
// ungrouped rows is painted below the last row (kept in view where it is fixed), and the group-by box above the headers.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    /// <summary>The row that heads a group: the rows with one value of the group-by column (and of the columns grouped by before it).</summary>
    internal class UltraGridGroupByRow : UltraGridRow
    {
        internal UltraGridGroupByRow(IGridHost host, UltraGridColumn column, object value, RowsCollection rows) : base(host, null) { Column = column; Value = value; Rows = rows; }
        public UltraGridColumn Column { get; private set; }
        public object Value { get; private set; }
        public RowsCollection Rows { get; private set; }

        /// <summary>The group's line: the description mask, "[caption] : [value] ([count] [count,items,item,items])" where none is set, filled in.</summary>
        public string Description
        {
            get
            {
                var o = Column.Band?.Override.GroupByRowDescriptionMask ?? Column.Band?.Layout?.Override.GroupByRowDescriptionMask;
                int count = Rows.All.Count(r => !r.Hidden);
                string text = Regex.Replace(o ?? "[caption] : [value] ([count] [count,items,item,items])", @"\[count,([^,\]]*),([^,\]]*),([^,\]]*)\]", m => m.Groups[count == 0 ? 1 : count == 1 ? 2 : 3].Value);
                return text.Replace("[caption]", Column.Header.Caption).Replace("[value]", Convert.ToString(Value)).Replace("[count]", count.ToString());
            }
        }
    }

    /// <summary>The value of a summary over rows: worked out from the rows of them shown, and its text by the summary's DisplayFormat.</summary>
    internal class SummaryValue
    {
        internal SummaryValue(SummarySettings settings, RowsCollection rows)
        {
            SummarySettings = settings;
            var shown = rows.All.Where(r => !r.Hidden).ToArray();
            var type = settings.SummaryType;
            var calculator = settings.CustomSummaryCalculator as ICustomSummaryCalculator;
            if (type == SummaryType.Custom && calculator != null)
            {
                calculator.BeginCustomSummary(settings, rows);
                foreach (var r in shown) calculator.AggregateCustomSummary(settings, r);
                Value = calculator.EndCustomSummary(settings, rows);
            }
            else
            {
                string key = settings.SourceColumn?.Key;
                var numbers = shown.Select(r => key != null && r.Cells.Exists(key) ? Number(r.Cells[key].Value) : null).Where(d => d.HasValue).Select(d => d.Value).ToList();
                if (type == SummaryType.Count) Value = shown.Length;
                else if (type == SummaryType.Sum) Value = numbers.Sum();
                else if (numbers.Count > 0 && type == SummaryType.Average) Value = numbers.Average();
                else if (numbers.Count > 0 && type == SummaryType.Minimum) Value = numbers.Min();
                else if (numbers.Count > 0 && type == SummaryType.Maximum) Value = numbers.Max();
            }
            string name = type == SummaryType.Average ? "Avg" : type == SummaryType.Minimum ? "Min" : type == SummaryType.Maximum ? "Max" : type.ToString();
            string format = settings.DisplayFormat ?? (type == SummaryType.Custom || type == SummaryType.Formula || type == SummaryType.External ? "{0}" : name + " = {0}");
            SummaryText = Value == null ? "" : string.Format(format, Value);
        }

        private static decimal? Number(object v)
        {
            decimal d;
            return v != null && !(v is DBNull) && decimal.TryParse(Convert.ToString(v, CultureInfo.InvariantCulture), NumberStyles.Any, CultureInfo.InvariantCulture, out d) ? d : (decimal?)null;
        }

        public SummarySettings SummarySettings { get; private set; }
        public string Key { get { return SummarySettings.Key; } }
        public object Value { get; private set; }
        public string SummaryText { get; private set; }
    }

    internal class SummaryValuesCollection
    {
        private readonly List<SummaryValue> values;
        internal SummaryValuesCollection(IEnumerable<SummaryValue> values) { this.values = values == null ? new List<SummaryValue>() : values.ToList(); }
        public SummaryValue this[string key] { get { return values.Find(v => v.Key == key); } }
    }

    public partial class UltraGrid
    {
        private int boxHeight, lastShown = -1;
        private int pressedHeader = -1;
        private bool dropped, decorated;
        private int[] groupStart = new int[0];      // per row: the first group level whose line shows above it, -1 for none
        private UltraGridColumn[] groupColumns = new UltraGridColumn[0];
        private List<SummarySettings> groupFooter = new List<SummarySettings>(), rootFooter = new List<SummarySettings>(), inGroupRows = new List<SummarySettings>();
        private bool fixedFooter;
        private CurrencyManager watched;

        private UltraGridBand Band0 { get { return DisplayLayout.Bands.Count > 0 ? DisplayLayout.Bands[0] : null; } }

        private SummaryDisplayAreas Area(SummarySettings s, UltraGridBand band)
        {
            var a = s.SummaryDisplayArea != SummaryDisplayAreas.Default ? s.SummaryDisplayArea
                : band.Override.SummaryDisplayArea != SummaryDisplayAreas.Default ? band.Override.SummaryDisplayArea : DisplayLayout.Override.SummaryDisplayArea;
            return a == SummaryDisplayAreas.Default ? SummaryDisplayAreas.Bottom | SummaryDisplayAreas.InGroupByRows : a;
        }

        /// <summary>The group-by row of the row's group at that depth (1 for the first group-by column).</summary>
        private UltraGridGroupByRow GroupRow(UltraGridRow row, int depth)
        {
            var by = groupColumns.Take(depth).ToArray();
            var key = by.Select(c => row.GetCellValue(c)).ToArray();
            var members = Rows.All.Where(r => by.Select(c => r.GetCellValue(c)).SequenceEqual(key)).ToArray();
            return new UltraGridGroupByRow(this, by[depth - 1], key[depth - 1], new RowsCollection(this, members));
        }

        internal UltraGridGroupByRow GroupRowOf(UltraGridRow row)
        {
            var band = Band0;
            groupColumns = band == null ? new UltraGridColumn[0] : band.SortedColumns.Where(c => c.IsGroupByColumn).ToArray();
            return groupColumns.Length == 0 || row.Index < 0 ? null : GroupRow(row, groupColumns.Length);
        }

        /// <summary>Puts the rows in the order of the band's sorted columns, the group-by ones first, keeping the active and selected rows on their items.
        /// A list that does not sort itself, or one sorted by a column's SortComparer, stays as it is, for the other grids bound to it too: the grid shows its own order of the list's items.</summary>
        internal void SortRows()
        {
            var band = Band0;
            var m = Manager;
            if (band == null || m == null) return;
            if (OffThread) { BeginInvoke(new Action(SortRows)); return; }
            var columns = band.SortedColumns.Where(c => c.Property != null).ToArray();
            var props = m.GetItemProperties();   // those of the list bound now: a band kept for a new list of the same fields holds the old list's
            var sorts = columns.Select(c => new ListSortDescription(props.Find(c.Key, false) ?? c.Property,
                c.SortIndicator == SortIndicator.Descending ? ListSortDirection.Descending : ListSortDirection.Ascending)).ToArray();
            bool own = columns.Any(c => c.SortComparer != null);   // a column's SortComparer orders its cells: the grid keeps its own order
            var list = m.List;
            if (sorts.Length == 0) return;
            var current = CurrentRow != null && m.Position >= 0 && m.Position < list.Count ? list[m.Position] : null;
            var chosen = SelectedRows.Cast<DataGridViewRow>().Select(r => r.Index < list.Count ? list[r.Index] : null).ToList();
            var view = list as IBindingListView;
            var sortable = list as IBindingList;
            if (!own && view != null && view.SupportsAdvancedSorting) view.ApplySort(new ListSortDescriptionCollection(sorts));
            else if (!own && sortable != null && sortable.SupportsSorting) sortable.ApplySort(sorts[0].PropertyDescriptor, sorts[0].SortDirection);
            else
            {
                var ordered = list as OrderedItems;
                if (ordered == null)
                {
                    ordered = new OrderedItems(this, m);
                    boundSource.SetValue(this, ordered);   // the view's rows show it from now on (made anew as it is sorted)
                    boundMember.SetValue(this, "");
                    ListenToList();
                }
                ordered.Sort((x, y) => Compare(columns, sorts, x, y));
            }
            m = Manager;
            list = m.List;
            foreach (var r in Rows) { r.ShowAppearance(); r.Cells.ShowAppearances(); } // the grid's rows were made anew
            int at = current == null ? -1 : list.IndexOf(current);
            if (at >= 0) { m.Position = at; Rows[at].Activate(); }
            foreach (int i in chosen.Select(list.IndexOf)) if (i >= 0 && i < base.Rows.Count) base.Rows[i].Selected = true;
            Invalidate();
        }
        private static readonly System.Reflection.FieldInfo boundSource = typeof(DataGridView).GetField("dataSource", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
        private static readonly System.Reflection.FieldInfo boundMember = typeof(DataGridView).GetField("dataMember", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);

        /// <summary>
        /// The grid's own order of the items of a list that does not sort itself, as the real grid keeps its own sorted rows: the grid
        /// shows this list, which follows the items that the bound list gains and loses (on the grid's thread, putting a new one in its
        /// place by the order), and leaves that list, and other grids bound to it, as they are. Items put in or taken out through it go to the bound list.
        /// </summary>
        private class OrderedItems : BindingList<object>, ITypedList
        {
            private readonly UltraGrid grid;
            private readonly CurrencyManager source;
            private Comparison<object> order;
            internal OrderedItems(UltraGrid grid, CurrencyManager source) { this.grid = grid; this.source = source; source.ListChanged += Follow; }

            /// <summary>Puts the bound list's items in this order (items that compare equal keep theirs) and has the grid make its rows anew.</summary>
            internal void Sort(Comparison<object> comparison)
            {
                var sorted = source.List.Cast<object>().OrderBy(x => x, Comparer<object>.Create(comparison)).ToList();   // a comparer that throws leaves the order as it was
                order = comparison;
                Items.Clear();
                foreach (var x in sorted) Items.Add(x);
                ResetBindings();
            }

            private void Follow(object sender, ListChangedEventArgs e)
            {
                if (grid.OffThread) { grid.BeginInvoke(new ListChangedEventHandler(Follow), sender, e); return; }
                if (!ReferenceEquals(boundSource.GetValue(grid), this)) { source.ListChanged -= Follow; return; }   // the grid was bound anew meanwhile
                if (e.ListChangedType == ListChangedType.Reset) { Sort(order); return; }
                if (e.ListChangedType == ListChangedType.ItemChanged)
                {
                    int changed = e.NewIndex >= 0 && e.NewIndex < source.Count ? IndexOf(source.List[e.NewIndex]) : -1;
                    if (changed >= 0) OnListChanged(new ListChangedEventArgs(ListChangedType.ItemChanged, changed));
                    return;
                }
                var now = source.List.Cast<object>().ToList();
                var kept = new HashSet<object>(now);
                for (int i = Count - 1; i >= 0; i--) if (!kept.Contains(Items[i])) { Items.RemoveAt(i); OnListChanged(new ListChangedEventArgs(ListChangedType.ItemDeleted, i)); }
                var had = new HashSet<object>(Items);
                foreach (var x in now.Where(x => !had.Contains(x)))
                {
                    int at = 0;
                    while (at < Count && order(Items[at], x) <= 0) at++;
                    Items.Insert(at, x);
                    OnListChanged(new ListChangedEventArgs(ListChangedType.ItemAdded, at));
                }
            }

            private void Followed() { Follow(this, new ListChangedEventArgs(ListChangedType.ItemMoved, -1)); }
            protected override void RemoveItem(int index) { source.List.Remove(Items[index]); Followed(); }
            protected override void InsertItem(int index, object item) { source.List.Insert(Math.Min(index, source.Count), item); Followed(); }
            protected override object AddNewCore() { var item = (source.List as IBindingList)?.AddNew(); Followed(); return item; }
            public PropertyDescriptorCollection GetItemProperties(PropertyDescriptor[] listAccessors) { return source.GetItemProperties(); }
            public string GetListName(PropertyDescriptor[] listAccessors) { return ""; }
        }

        /// <summary>Compares two items by the sorted columns: by the column's SortComparer given the items' cells of it where it has one, else by value.</summary>
        private int Compare(UltraGridColumn[] columns, ListSortDescription[] sorts, object x, object y)
        {
            for (int i = 0; i < sorts.Length; i++)
            {
                var s = sorts[i];
                object a = s.PropertyDescriptor.GetValue(x), b = s.PropertyDescriptor.GetValue(y);
                bool noA = a == null || a is DBNull, noB = b == null || b is DBNull;
                int c = columns[i].SortComparer != null ? columns[i].SortComparer.Compare(Rows.For(x).Cells[columns[i].Key], Rows.For(y).Cells[columns[i].Key])
                    : noA || noB ? noB.CompareTo(noA) : a.GetType() == b.GetType() && a is IComparable ? ((IComparable)a).CompareTo(b)
                    : string.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCulture);
                if (c != 0) return s.SortDirection == ListSortDirection.Descending ? -c : c;
            }
            return 0;
        }

        /// <summary>
        /// A header click does what the header click action says (Select where none is set, SortMulti in the OutlookGroupBy view):
        /// SortSingle and SortMulti sort the rows by its column alone, within their groups, and SortMulti with Shift (or Ctrl) held
        /// after the columns sorted already; a sorted column's order is turned over. The External actions leave the sorting to the program.
        /// </summary>
        private void SortByHeader(int columnIndex)
        {
            var band = Band0;
            var column = band == null || columnIndex < 0 ? null : band.Columns.Find(Columns[columnIndex].Name);
            var action = band == null || band.Override.HeaderClickAction == HeaderClickAction.Default ? DisplayLayout.Override.HeaderClickAction : band.Override.HeaderClickAction;
            if (action == HeaderClickAction.Default) action = DisplayLayout.ViewStyleBand == ViewStyleBand.OutlookGroupBy ? HeaderClickAction.SortMulti : HeaderClickAction.Select;
            if (column == null || action == HeaderClickAction.Select) return;
            if (BeforeSortChange != null)
            {
                var args = new BeforeSortChangeEventArgs(band, band.SortedColumns);
                BeforeSortChange(this, args);
                if (args.Cancel) return;
            }
            bool descending = band.SortedColumns.Contains(column) && column.SortIndicator == SortIndicator.Ascending;
            bool multi = action == HeaderClickAction.SortMulti || action == HeaderClickAction.ExternalSortMulti;
            if (!multi || (ModifierKeys & (Keys.Shift | Keys.Control)) == 0) band.SortedColumns.ClearSorts();
            if (column.IsGroupByColumn) band.SortedColumns.Add(column, descending, true);
            else { band.SortedColumns.Add(column, descending); if (action == HeaderClickAction.SortSingle || action == HeaderClickAction.SortMulti) SortRows(); }
            AfterSortChange?.Invoke(this, new BandEventArgs(band));
        }

        /// <summary>A column header dragged from its place onto the shown group-by box groups the rows by its column.</summary>
        private bool DropOnGroupByBox(MouseEventArgs e)
        {
            int pressed = pressedHeader;
            pressedHeader = -1;
            var band = Band0;
            if (pressed < 0 || pressed >= Columns.Count || boxHeight == 0 || e.Y < 0 || e.Y >= boxHeight || band == null) return false;
            var column = band.Columns.Find(Columns[pressed].Name);
            if (column != null && !column.IsGroupByColumn) band.SortedColumns.Add(column, false, true);
            return column != null;
        }

        /// <summary>
        /// Works out the groups and footers and gives the rows their room: a line for each group that starts at a row above it,
        /// the footer of the group (or of all rows) that ends at a row below it; the column headers take the group-by box's room.
        /// </summary>
        private void LayoutGroups()
        {
            var band = Band0;
            if (band == null) return;
            var m = Manager;
            if (m != watched)
            {
                if (watched != null) watched.ListChanged -= Repaint;
                watched = m;
                if (m != null) m.ListChanged += Repaint;
            }
            groupColumns = band.SortedColumns.Where(c => c.IsGroupByColumn).ToArray();
            bool grouped = groupColumns.Length > 0;
            var shows = band.Summaries.Where(s => s.SummaryType != SummaryType.Formula).Select(s => new { s, a = Area(s, band) }).ToList();
            var bottom = SummaryDisplayAreas.Bottom | SummaryDisplayAreas.BottomFixed;
            groupFooter = grouped ? shows.Where(x => (x.a & (bottom | SummaryDisplayAreas.GroupByRowsFooter)) != 0).Select(x => x.s).ToList() : new List<SummarySettings>();
            rootFooter = grouped ? new List<SummarySettings>() : shows.Where(x => (x.a & bottom) != 0).Select(x => x.s).ToList();
            inGroupRows = shows.Where(x => (x.a & SummaryDisplayAreas.InGroupByRows) != 0).Select(x => x.s).ToList();
            fixedFooter = shows.Any(x => (x.a & SummaryDisplayAreas.BottomFixed) != 0);
            int box = DisplayLayout.ViewStyleBand == ViewStyleBand.OutlookGroupBy && !DisplayLayout.GroupByBox.Hidden && ColumnHeadersVisible
                && ColumnHeadersHeightSizeMode != DataGridViewColumnHeadersHeightSizeMode.AutoSize ? RowTemplate.Height + 6 : 0;
            if (box != boxHeight) { ColumnHeadersHeight += box - boxHeight; boxHeight = box; }
            if (!grouped && rootFooter.Count == 0 && !decorated) return;
            int n = Math.Min(base.Rows.Count, Rows.Count), line = RowTemplate.Height;
            int groupFooterHeight = FooterLines(groupFooter) * line, rootFooterHeight = FooterLines(rootFooter) * line;
            var top = new int[n];
            var below = new int[n];
            groupStart = Enumerable.Repeat(-1, n).ToArray();
            object[] previous = null;
            lastShown = -1;
            for (int i = 0; i < n; i++)
            {
                if (!base.Rows[i].Visible) continue;
                var key = groupColumns.Select(c => Rows[i].GetCellValue(c)).ToArray();
                int level = 0;
                while (previous != null && level < key.Length && Equals(previous[level], key[level])) level++;
                if (level < key.Length)
                {
                    groupStart[i] = level;
                    top[i] = (key.Length - level) * line;
                    if (lastShown >= 0) below[lastShown] = groupFooterHeight;
                }
                previous = key;
                lastShown = i;
            }
            if (lastShown >= 0) below[lastShown] = grouped ? groupFooterHeight : rootFooterHeight;
            bool changed = false;
            for (int i = 0; i < n; i++)
            {
                var r = base.Rows[i];
                var pad = r.HasDefaultCellStyle ? r.DefaultCellStyle.Padding : Padding.Empty;
                if (pad.Top == top[i] && pad.Bottom == below[i]) continue;
                int height = r.Height - pad.Top - pad.Bottom;
                r.DefaultCellStyle = new DataGridViewCellStyle(r.DefaultCellStyle) { Padding = new Padding(pad.Left, top[i], pad.Right, below[i]) }; // its own: rows may share one
                r.Height = height + top[i] + below[i];
                changed = true;
            }
            decorated = grouped || rootFooter.Count > 0;
            if (changed) Invalidate();
        }

        /// <summary>A changed list changes the summaries: the footers are painted again.</summary>
        private void Repaint(object sender, ListChangedEventArgs e)
        {
            if (!decorated || !IsHandleCreated || IsDisposed) return;
            try { BeginInvoke(new Action(Invalidate)); } catch (InvalidOperationException) { } // the grid's window went meanwhile
        }

        /// <summary>The column under which a summary shows, or none for one shown left, centre or right of its footer.</summary>
        private string PlaceOf(SummarySettings s)
        {
            if (s.SummaryPosition != SummaryPosition.UseSummaryPositionColumn) return null;
            return (s.SummaryPositionColumn ?? s.SourceColumn)?.Key ?? "";
        }

        /// <summary>The lines of a footer: those of the summaries under one column, one above another, and one line for the others.</summary>
        private int FooterLines(List<SummarySettings> list)
        {
            var under = list.Select(PlaceOf).Where(k => k != null).GroupBy(k => k).Select(g => g.Count());
            return (under.Any() ? under.Max() : 0) + (list.Any(s => PlaceOf(s) == null) ? 1 : 0);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            LayoutGroups();
            base.OnPaint(e);
            PaintGroups(e.Graphics);
        }

        /// <summary>With the group-by box shown the headers' texts sit below it.</summary>
        protected override void OnCellPainting(DataGridViewCellPaintingEventArgs e)
        {
            if (e.RowIndex != -1 || e.ColumnIndex < 0 || boxHeight == 0) { base.OnCellPainting(e); return; }
            e.PaintBackground(e.CellBounds, false);
            var r = new Rectangle(e.CellBounds.X + 2, e.CellBounds.Y + boxHeight, e.CellBounds.Width - 4, e.CellBounds.Height - boxHeight);
            TextRenderer.DrawText(e.Graphics, Convert.ToString(e.FormattedValue), e.CellStyle.Font, r, e.CellStyle.ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            e.Handled = true;
        }

        private void PaintGroups(Graphics g)
        {
            if (boxHeight > 0)
            {
                var box = new Rectangle(0, 0, ClientSize.Width, boxHeight);
                g.FillRectangle(SystemBrushes.ControlDark, box);
                string text = groupColumns.Length == 0 ? "Drag a column header here to group by that column." : string.Join(" > ", groupColumns.Select(c => c.Header.Caption));
                TextRenderer.DrawText(g, text, Font, Rectangle.Inflate(box, -4, 0), SystemColors.ControlLightLight, TextFormatFlags.VerticalCenter);
            }
            if (!decorated || lastShown < 0 || lastShown >= base.Rows.Count) return;
            int y0 = ColumnHeadersVisible ? ColumnHeadersHeight : 0, line = RowTemplate.Height;
            int y1 = ClientSize.Height - (HorizontalScrollBar.Visible ? HorizontalScrollBar.Height : 0);
            var area = new Rectangle(0, y0, ClientSize.Width - (VerticalScrollBar.Visible ? VerticalScrollBar.Width : 0), y1 - y0);
            g.SetClip(area);
            var back = DisplayLayout.Override.GroupByRowAppearance.BackColor;
            using (var brush = new SolidBrush(back.IsEmpty ? SystemColors.Control : back))
                for (int i = Math.Max(FirstDisplayedScrollingRowIndex, 0); i < groupStart.Length && i < base.Rows.Count; i++)
                {
                    var r = base.Rows[i];
                    if (!r.Visible || !r.HasDefaultCellStyle) continue;
                    var rect = GetRowDisplayRectangle(i, false);
                    if (rect.Y > y1) break;
                    for (int level = groupStart[i]; level >= 0 && level < groupColumns.Length; level++)
                    {
                        var group = GroupRow(Rows[i], level + 1);
                        var lineRect = new Rectangle(area.X, rect.Y + (level - groupStart[i]) * line, area.Width, line);
                        g.FillRectangle(brush, lineRect);
                        string text = group.Description + string.Concat(inGroupRows.Select(s => " " + new SummaryValue(s, group.Rows).SummaryText));
                        TextRenderer.DrawText(g, text, Font, new Rectangle(lineRect.X + 4 + level * 16, lineRect.Y, lineRect.Width, line), ForeColor, TextFormatFlags.VerticalCenter);
                    }
                    int footer = r.DefaultCellStyle.Padding.Bottom;
                    if (footer > 0 && groupColumns.Length > 0)
                        PaintFooter(g, new Rectangle(area.X, rect.Bottom - footer, area.Width, footer), GroupRow(Rows[i], groupColumns.Length).Rows, groupFooter);
                }
            if (rootFooter.Count > 0 && base.Rows[lastShown].HasDefaultCellStyle)
            {
                int footer = base.Rows[lastShown].DefaultCellStyle.Padding.Bottom;
                var last = lastShown >= FirstDisplayedScrollingRowIndex ? GetRowDisplayRectangle(lastShown, false) : Rectangle.Empty;
                int y = last.Height > 0 ? last.Bottom - footer : int.MaxValue;
                if (fixedFooter) y = Math.Min(y, y1 - footer);
                if (y < y1) PaintFooter(g, new Rectangle(area.X, y, area.Width, footer), Rows, rootFooter);
            }
            g.ResetClip();
        }

        /// <summary>Paints a footer's summary values: under their columns, or left, centre or right on its last line.</summary>
        private void PaintFooter(Graphics g, Rectangle rect, RowsCollection rows, List<SummarySettings> list)
        {
            g.FillRectangle(SystemBrushes.ControlLight, rect);
            g.DrawLine(SystemPens.ControlDark, rect.X, rect.Y, rect.Right, rect.Y);
            int line = RowTemplate.Height;
            var stacked = new Dictionary<string, int>();
            var free = new Dictionary<SummaryPosition, List<string>>();
            foreach (var s in list)
            {
                string text = new SummaryValue(s, rows).SummaryText, key = PlaceOf(s);
                if (key == null) { if (!free.ContainsKey(s.SummaryPosition)) free[s.SummaryPosition] = new List<string>(); free[s.SummaryPosition].Add(text); continue; }
                int k;
                stacked.TryGetValue(key, out k);
                stacked[key] = k + 1;
                if (!Columns.Contains(key) || !Columns[key].Visible) continue;
                var c = GetColumnDisplayRectangle(Columns[key].Index, false);
                TextRenderer.DrawText(g, text, Font, new Rectangle(c.X + 2, rect.Y + k * line, rect.Right - c.X, line), ForeColor, TextFormatFlags.VerticalCenter);
            }
            var last = new Rectangle(rect.X + 4, rect.Y + (stacked.Count > 0 ? stacked.Values.Max() : 0) * line, rect.Width - 8, line);
            foreach (var p in free)
                TextRenderer.DrawText(g, string.Join("    ", p.Value), Font, last, ForeColor, TextFormatFlags.VerticalCenter
                    | (p.Key == SummaryPosition.Right ? TextFormatFlags.Right : p.Key == SummaryPosition.Center ? TextFormatFlags.HorizontalCenter : TextFormatFlags.Left));
        }
    }
}
