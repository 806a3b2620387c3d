// Stand-in for Infragistics.Win.UltraWinDataSource (Infragistics4.Win.UltraWinDataSource.v19.2): a
// data source component holding a band of the columns the code gives it, its child bands, and the
// rows it adds, each row with its own child rows. A grid or combo binds to it as to any list: each
// column is a property of its rows, each child band a list property, and a changed cell tells the
// bound control. Bound with no data member or with the band's key, it gives the rows. A cell that
// holds no value asks for it through CellDataRequested; a new rows collection is announced through
// InitializeRowsCollection; bands, columns and rows are saved to and loaded from an XML or binary file.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.IO;
using System.Windows.Forms;
using System.Xml.Linq;

namespace Infragistics.Win.UltraWinDataSource
{
    public class UltraDataColumn
    {
        public UltraDataColumn(string key) { Key = key; }
        public string Key { get; set; }
        public Type DataType { get; set; } = typeof(string);
        public object DefaultValue { get; set; }
        public bool ReadOnly { get; set; }
        public DefaultableBoolean AllowDBNull { get; set; }
        public int Index { get { return Band == null ? -1 : Band.Columns.IndexOf(this); } }
        public UltraDataBand Band { get; internal set; }

        internal object Default
        {
            get
            {
                if (DefaultValue != null) return DefaultValue;
                return DataType.IsValueType ? Activator.CreateInstance(DataType) : DBNull.Value;
            }
        }
    }

    public class UltraDataColumnsCollection : IEnumerable<UltraDataColumn>
    {
        private readonly List<UltraDataColumn> columns = new List<UltraDataColumn>();
        private readonly UltraDataBand band;
        internal event EventHandler Changed;
        internal UltraDataColumnsCollection(UltraDataBand band) { this.band = band; }

        public int Count { get { return columns.Count; } }
        public UltraDataColumn this[int index] { get { return columns[index]; } }
        public UltraDataColumn this[string key] { get { var i = IndexOf(key); if (i < 0) throw new ArgumentException("Key not found: " + key); return columns[i]; } }
        public int IndexOf(UltraDataColumn column) { return columns.IndexOf(column); }
        public int IndexOf(string key) { return columns.FindIndex(c => string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase)); }
        public bool Exists(string key) { return IndexOf(key) >= 0; }
        public UltraDataColumn Add(string key) { return Add(key, typeof(string)); }
        public UltraDataColumn Add(string key, Type dataType)
        {
            var c = new UltraDataColumn(key) { DataType = dataType ?? typeof(string), Band = band };
            columns.Add(c);
            Changed?.Invoke(this, EventArgs.Empty);
            return c;
        }
        public void AddRange(object[] range)
        {
            foreach (UltraDataColumn c in range) { c.Band = band; columns.Add(c); }
            Changed?.Invoke(this, EventArgs.Empty);
        }
        public void Clear() { columns.Clear(); Changed?.Invoke(this, EventArgs.Empty); }
        public IEnumerator<UltraDataColumn> GetEnumerator() { return columns.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return columns.GetEnumerator(); }
    }

    public class UltraDataBand
    {
        private UltraDataSource source;
        public UltraDataBand(string key) { Key = key; Columns = new UltraDataColumnsCollection(this); ChildBands = new UltraDataBandsCollection(this); }
        internal UltraDataBand(string key, UltraDataSource source) : this(key) { this.source = source; }
        public string Key { get; set; }
        public UltraDataColumnsCollection Columns { get; private set; }
        public UltraDataBandsCollection ChildBands { get; private set; }
        public UltraDataBand ParentBand { get; internal set; }
        internal UltraDataSource Source { get { return source ?? ParentBand?.Source; } }
    }

    public class UltraDataBandsCollection : IEnumerable<UltraDataBand>
    {
        private readonly List<UltraDataBand> bands = new List<UltraDataBand>();
        private readonly UltraDataBand parent;
        internal UltraDataBandsCollection(UltraDataBand parent) { this.parent = parent; }

        public int Count { get { return bands.Count; } }
        public UltraDataBand this[int index] { get { return bands[index]; } }
        public UltraDataBand this[string key] { get { return bands.Find(b => string.Equals(b.Key, key, StringComparison.OrdinalIgnoreCase)); } }
        public int IndexOf(UltraDataBand band) { return bands.IndexOf(band); }
        public UltraDataBand Add(string key) { var b = new UltraDataBand(key); Add(b); return b; }
        public void AddRange(object[] range) { foreach (UltraDataBand b in range) Add(b); }
        private void Add(UltraDataBand band) { band.ParentBand = parent; bands.Add(band); }
        internal void Clear() { bands.Clear(); }
        public IEnumerator<UltraDataBand> GetEnumerator() { return bands.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return bands.GetEnumerator(); }
    }

    /// <summary>A row: one value per column of its band, read and set by column index or key, and its child rows.</summary>
    public class UltraDataRow : INotifyPropertyChanged
    {
        /// <summary>The value of a cell that holds none yet.</summary>
        internal static readonly object NoValue = new object();
        private readonly UltraDataBand band;
        private readonly List<object> values = new List<object>();
        private readonly Dictionary<UltraDataBand, UltraDataRowsCollection> childRows = new Dictionary<UltraDataBand, UltraDataRowsCollection>();
        public event PropertyChangedEventHandler PropertyChanged;

        internal UltraDataRow(UltraDataBand band)
        {
            this.band = band;
            foreach (var c in band.Columns) values.Add(NoValue);
        }

        public UltraDataBand Band { get { return band; } }
        public object Tag { get; set; }
        /// <summary>The rows collection the row is in.</summary>
        public UltraDataRowsCollection ParentCollection { get; internal set; }
        public int Index { get { return ParentCollection == null ? -1 : ParentCollection.IndexOf(this); } }

        public object this[int index]
        {
            get { return GetCellValue(band.Columns[index]); }
            set { SetCellValue(band.Columns[index], value); }
        }
        public object this[string key]
        {
            get { return GetCellValue(band.Columns[key]); }
            set { SetCellValue(band.Columns[key], value); }
        }
        public object this[UltraDataColumn column]
        {
            get { return GetCellValue(column); }
            set { SetCellValue(column, value); }
        }

        /// <summary>The cell's value; a cell that holds none asks the data source's CellDataRequested, keeping the answer when told to cache it.</summary>
        public object GetCellValue(UltraDataColumn column)
        {
            int i = column.Index;
            var v = i < values.Count ? values[i] : NoValue;
            if (v != NoValue) return v;
            var e = band.Source?.OnCellDataRequested(this, column);
            if (e == null) return column.Default;
            if (e.CacheData) SetValue(i, e.Data);
            return e.Data;
        }

        public void SetCellValue(UltraDataColumn column, object value) { SetValue(column.Index, value); PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(column.Key)); }
        public void SetCellValue(int columnIndex, object value) { SetCellValue(band.Columns[columnIndex], value); }

        /// <summary>A cell set to null holds DBNull, as an unset one reads.</summary>
        private void SetValue(int i, object value)
        {
            while (values.Count <= i) values.Add(NoValue);
            values[i] = value ?? DBNull.Value;
        }

        /// <summary>The rows of the row's child band (by index or key), made when first asked for.</summary>
        public UltraDataRowsCollection GetChildRows(int childBandIndex) { return GetChildRows(band.ChildBands[childBandIndex]); }
        public UltraDataRowsCollection GetChildRows(string childBandKey) { return GetChildRows(band.ChildBands[childBandKey]); }
        public UltraDataRowsCollection GetChildRows(UltraDataBand childBand)
        {
            UltraDataRowsCollection rows;
            if (!childRows.TryGetValue(childBand, out rows))
            {
                childRows[childBand] = rows = new UltraDataRowsCollection(childBand, this);
                band.Source?.OnInitializeRowsCollection(rows);
            }
            return rows;
        }
    }

    /// <summary>The rows of a band, as a bound list whose item properties are the band's columns and child bands.</summary>
    public class UltraDataRowsCollection : BindingList<UltraDataRow>, ITypedList
    {
        private readonly UltraDataBand band;
        internal UltraDataRowsCollection(UltraDataBand band, UltraDataRow parentRow)
        {
            this.band = band;
            ParentRow = parentRow;
            AllowNew = false;
            band.Columns.Changed += (s, e) => ResetBindings();
        }

        public UltraDataBand Band { get { return band; } }
        /// <summary>The row whose child rows these are; none for the root band's rows.</summary>
        public UltraDataRow ParentRow { get; private set; }

        protected override void InsertItem(int index, UltraDataRow item) { item.ParentCollection = this; base.InsertItem(index, item); }

        public UltraDataRow Add() { var r = new UltraDataRow(band); base.Add(r); return r; }
        /// <summary>A row that a bound control adds (its band's AddNew).</summary>
        protected override object AddNewCore() { return Add(); }
        public new UltraDataRow Add(UltraDataRow row) { base.Add(row); return row; }
        public UltraDataRow Add(params object[] cellValues) { return Add(false, cellValues); }
        /// <summary>Adds a row with the given cell values, in column order.</summary>
        public UltraDataRow Add(bool addingFromBoundControl, object[] cellValues)
        {
            var r = new UltraDataRow(band);
            if (cellValues != null) for (int i = 0; i < cellValues.Length && i < band.Columns.Count; i++) r.SetCellValue(band.Columns[i], cellValues[i]);
            base.Add(r);
            return r;
        }
        /// <summary>Inserts a new row at the index.</summary>
        public UltraDataRow Insert(int index) { var r = new UltraDataRow(band); base.Insert(index, r); return r; }
        public void SetCount(int count)
        {
            while (Count > count) RemoveAt(Count - 1);
            while (Count < count) Add();
        }

        PropertyDescriptorCollection ITypedList.GetItemProperties(PropertyDescriptor[] listAccessors)
        {
            var props = new List<PropertyDescriptor>();
            foreach (var c in band.Columns) props.Add(new ColumnDescriptor(c));
            foreach (var b in band.ChildBands) props.Add(new ChildBandDescriptor(b));
            return new PropertyDescriptorCollection(props.ToArray());
        }
        string ITypedList.GetListName(PropertyDescriptor[] listAccessors) { return band.Key; }

        private class ColumnDescriptor : PropertyDescriptor
        {
            private readonly UltraDataColumn column;
            public ColumnDescriptor(UltraDataColumn column) : base(column.Key, null) { this.column = column; }
            public override Type ComponentType { get { return typeof(UltraDataRow); } }
            public override bool IsReadOnly { get { return column.ReadOnly; } }
            public override Type PropertyType { get { return column.DataType; } }
            public override bool CanResetValue(object component) { return false; }
            public override object GetValue(object component) { return ((UltraDataRow)component).GetCellValue(column); }
            /// <summary>A value set by a bound control; the data source tells of it through CellDataUpdated.</summary>
            public override void SetValue(object component, object value)
            {
                var row = (UltraDataRow)component;
                row.SetCellValue(column, value);
                column.Band?.Source?.OnCellDataUpdated(row, column, value);
            }
            public override void ResetValue(object component) { }
            public override bool ShouldSerializeValue(object component) { return false; }
        }

        /// <summary>A child band, as a list property of each row: the row's child rows.</summary>
        private class ChildBandDescriptor : PropertyDescriptor
        {
            private readonly UltraDataBand childBand;
            public ChildBandDescriptor(UltraDataBand childBand) : base(childBand.Key, null) { this.childBand = childBand; }
            public override Type ComponentType { get { return typeof(UltraDataRow); } }
            public override bool IsReadOnly { get { return true; } }
            public override Type PropertyType { get { return typeof(UltraDataRowsCollection); } }
            public override bool CanResetValue(object component) { return false; }
            public override object GetValue(object component) { return ((UltraDataRow)component).GetChildRows(childBand); }
            public override void SetValue(object component, object value) { }
            public override void ResetValue(object component) { }
            public override bool ShouldSerializeValue(object component) { return false; }
        }
    }

    public class CellDataRequestedEventArgs : EventArgs
    {
        internal CellDataRequestedEventArgs(UltraDataRow row, UltraDataColumn column) { Row = row; Column = column; CacheData = true; }
        public UltraDataRow Row { get; private set; }
        public UltraDataColumn Column { get; private set; }
        /// <summary>The value the handler gives the cell.</summary>
        public object Data { get; set; }
        /// <summary>Whether the cell keeps the value (true) or asks again next time.</summary>
        public bool CacheData { get; set; }
    }
    public delegate void CellDataRequestedEventHandler(object sender, CellDataRequestedEventArgs e);

    public class CellDataUpdatedEventArgs : EventArgs
    {
        internal CellDataUpdatedEventArgs(UltraDataRow row, UltraDataColumn column, object newValue) { Row = row; Column = column; NewValue = newValue; }
        public UltraDataRow Row { get; private set; }
        public UltraDataColumn Column { get; private set; }
        public object NewValue { get; private set; }
    }
    public delegate void CellDataUpdatedEventHandler(object sender, CellDataUpdatedEventArgs e);

    public class InitializeRowsCollectionEventArgs : EventArgs
    {
        internal InitializeRowsCollectionEventArgs(UltraDataRowsCollection rows) { Rows = rows; }
        public UltraDataRowsCollection Rows { get; private set; }
    }
    public delegate void InitializeRowsCollectionEventHandler(object sender, InitializeRowsCollectionEventArgs e);

    /// <summary>
    /// Grids bind to it with no data member or with the root band's key ("Band 0"): both give the rows
    /// of the band, through one currency manager shared by the controls bound to it.
    /// </summary>
    public class UltraDataSource : Component, IListSource, ISupportInitialize, ICurrencyManagerProvider
    {
        private bool rowsAnnounced;

        public UltraDataSource() { Band = new UltraDataBand("Band 0", this); Rows = new UltraDataRowsCollection(Band, null); }
        public UltraDataSource(IContainer container) : this() { container?.Add(this); }

        public UltraDataBand Band { get; private set; }
        public UltraDataRowsCollection Rows { get; private set; }
        public bool UseBindingSource { get; set; }
        /// <summary>Whether bound controls may add or delete rows (kept as set).</summary>
        public bool AllowAdd { get; set; } = true;
        public bool AllowDelete { get; set; } = true;

        public event CellDataRequestedEventHandler CellDataRequested;
        public event CellDataUpdatedEventHandler CellDataUpdated;
        public event InitializeRowsCollectionEventHandler InitializeRowsCollection;

        internal CellDataRequestedEventArgs OnCellDataRequested(UltraDataRow row, UltraDataColumn column)
        {
            if (CellDataRequested == null) return null;
            var e = new CellDataRequestedEventArgs(row, column);
            CellDataRequested(this, e);
            return e;
        }
        internal void OnCellDataUpdated(UltraDataRow row, UltraDataColumn column, object value) { CellDataUpdated?.Invoke(this, new CellDataUpdatedEventArgs(row, column, value)); }
        internal void OnInitializeRowsCollection(UltraDataRowsCollection rows) { InitializeRowsCollection?.Invoke(this, new InitializeRowsCollectionEventArgs(rows)); }

        /// <summary>The root rows, announced through InitializeRowsCollection when a control first takes them.</summary>
        private UltraDataRowsCollection BoundRows
        {
            get
            {
                if (!rowsAnnounced) { rowsAnnounced = true; OnInitializeRowsCollection(Rows); }
                return Rows;
            }
        }

        bool IListSource.ContainsListCollection { get { return false; } }
        IList IListSource.GetList() { return BoundRows; }
        public void BeginInit() { }
        public void EndInit() { Rows.ResetBindings(); }

        /// <summary>Bound controls hear nothing of the rows' changes until notifications are resumed.</summary>
        public void SuspendBindingNotifications() { Rows.RaiseListChangedEvents = false; }
        public void ResumeBindingNotifications() { Rows.RaiseListChangedEvents = true; Rows.ResetBindings(); }

        private CurrencyManager manager;
        CurrencyManager ICurrencyManagerProvider.CurrencyManager { get { return manager ?? (manager = (CurrencyManager)new BindingContext()[BoundRows]); } }
        CurrencyManager ICurrencyManagerProvider.GetRelatedCurrencyManager(string dataMember)
        {
            return string.Equals(dataMember, Band.Key, StringComparison.OrdinalIgnoreCase) ? ((ICurrencyManagerProvider)this).CurrencyManager : null;
        }

        // The bands, columns and rows (with their child rows) as XML; a binary file holds the same XML.
        /// <summary>Saves the bands and columns, and the rows when told to include the data.</summary>
        public void SaveAsXml(string fileName, bool includeData) { ToXml(includeData).Save(fileName); }
        public void LoadFromXml(string fileName) { FromXml(XDocument.Load(fileName)); }
        public void SaveAsBinary(string fileName)
        {
            using (var w = new BinaryWriter(File.Create(fileName))) w.Write(ToXml(true).ToString(SaveOptions.DisableFormatting));
        }
        public void LoadFromBinary(string fileName)
        {
            using (var r = new BinaryReader(File.OpenRead(fileName))) FromXml(XDocument.Parse(r.ReadString()));
        }

        private XDocument ToXml(bool includeData)
        {
            var root = new XElement("UltraDataSource", BandXml(Band));
            if (includeData) root.Add(RowsXml(Rows));
            return new XDocument(root);
        }

        private static XElement BandXml(UltraDataBand band)
        {
            var e = new XElement("Band", new XAttribute("Key", band.Key));
            foreach (var c in band.Columns)
                e.Add(new XElement("Column", new XAttribute("Key", c.Key), new XAttribute("DataType", c.DataType.FullName),
                    new XAttribute("ReadOnly", c.ReadOnly), new XAttribute("AllowDBNull", c.AllowDBNull)));
            foreach (var b in band.ChildBands) e.Add(BandXml(b));
            return e;
        }

        private static XElement RowsXml(UltraDataRowsCollection rows)
        {
            var e = new XElement("Rows", new XAttribute("Band", rows.Band.Key));
            foreach (var r in rows)
            {
                var re = new XElement("Row");
                foreach (var c in rows.Band.Columns)
                {
                    var v = r.GetCellValue(c);
                    re.Add(v == null ? new XElement("Cell") : v == DBNull.Value ? new XElement("Cell", new XAttribute("DBNull", true))
                        : new XElement("Cell", Convert.ToString(v, CultureInfo.InvariantCulture)));
                }
                foreach (var b in rows.Band.ChildBands) re.Add(RowsXml(r.GetChildRows(b)));
                e.Add(re);
            }
            return e;
        }

        private void FromXml(XDocument doc)
        {
            Band.Columns.Clear();
            Band.ChildBands.Clear();
            Rows.Clear();
            var root = doc.Root;
            ReadBand(root.Element("Band"), Band);
            var rows = root.Element("Rows");
            if (rows != null) ReadRows(rows, Rows);
            Rows.ResetBindings();
        }

        private static void ReadBand(XElement e, UltraDataBand band)
        {
            band.Key = (string)e.Attribute("Key");
            foreach (var c in e.Elements("Column"))
            {
                var col = band.Columns.Add((string)c.Attribute("Key"), Type.GetType((string)c.Attribute("DataType")) ?? typeof(string));
                col.ReadOnly = (bool)c.Attribute("ReadOnly");
                col.AllowDBNull = (DefaultableBoolean)Enum.Parse(typeof(DefaultableBoolean), (string)c.Attribute("AllowDBNull"));
            }
            foreach (var b in e.Elements("Band")) ReadBand(b, band.ChildBands.Add((string)b.Attribute("Key")));
        }

        private static void ReadRows(XElement e, UltraDataRowsCollection rows)
        {
            var columns = rows.Band.Columns;
            foreach (var re in e.Elements("Row"))
            {
                var row = rows.Add();
                int i = 0;
                foreach (var ce in re.Elements("Cell"))
                {
                    var c = columns[i++];
                    row.SetCellValue(c, ce.Attribute("DBNull") != null ? DBNull.Value : ce.IsEmpty ? null
                        : c.DataType == typeof(object) ? ce.Value : Convert.ChangeType(ce.Value, c.DataType, CultureInfo.InvariantCulture));
                }
                foreach (var ce in re.Elements("Rows")) ReadRows(ce, row.GetChildRows((string)ce.Attribute("Band")));
            }
        }
    }
}
