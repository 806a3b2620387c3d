// Stand-in for UltraGridChildBand and ChildBandsCollection of Infragistics.Win.UltraWinGrid
// (Infragistics4.Win.UltraWinGrid.v19.2): the child bands of a row. Each list that the row's item
// holds (a data relation of a DataRowView, a list property) is one child band, whose rows are that
// list's items, with cells read and written as the parent's are, and the row as their parent row.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public class UltraGridChildBand
    {
        internal UltraGridChildBand(string key, UltraGridRow parentRow, IList list) { Key = key; Rows = new RowsCollection(new ChildRowsHost(parentRow, list)); }
        public string Key { get; private set; }
        public RowsCollection Rows { get; private set; }

        internal class ChildRowsHost : IGridHost
        {
            private readonly IList list;
            private readonly UltraGridLayout layout;
            public ChildRowsHost(UltraGridRow parentRow, IList list) { ParentRow = parentRow; this.list = list; layout = new UltraGridLayout(this); }
            public UltraGridRow ParentRow { get; private set; }
            public PropertyDescriptorCollection ItemProperties { get { return ListBindingHelper.GetListItemProperties(list); } }
            public IList List { get { return list; } }
            public DataGridView View { get { return null; } }
            public UltraGridLayout DisplayLayout { get { return layout; } }
            public void LayoutChanged() { }
            public void AutoResizeColumns() { }
        }
    }

    public class ChildBandsCollection : IEnumerable<UltraGridChildBand>
    {
        private readonly List<UltraGridChildBand> bands = new List<UltraGridChildBand>();

        internal ChildBandsCollection(UltraGridRow row)
        {
            var props = row.Host.ItemProperties;
            if (props == null || row.ListObject == null) return;
            foreach (PropertyDescriptor pd in props)
            {
                if (!typeof(IList).IsAssignableFrom(pd.PropertyType) && !typeof(IListSource).IsAssignableFrom(pd.PropertyType)) continue;
                var list = ListBindingHelper.GetList(pd.GetValue(row.ListObject)) as IList;
                if (list != null) bands.Add(new UltraGridChildBand(pd.Name, row, list));
            }
        }

        public int Count { get { return bands.Count; } }
        public UltraGridChildBand this[int index] { get { return bands[index]; } }
        public UltraGridChildBand this[string key] { get { return bands.Find(b => string.Equals(b.Key, key, StringComparison.OrdinalIgnoreCase)); } }
        public IEnumerator<UltraGridChildBand> GetEnumerator() { return bands.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return bands.GetEnumerator(); }
    }
}
