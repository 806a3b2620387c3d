// Stand-in for Infragistics.Win.UltraWinDataSource (Infragistics4.Win.UltraWinDataSource.v19.2): a
// data source component holding one band of the columns the code gives it and the rows it adds. A
// grid or combo binds to it as to any list: each column is a property of its rows, and a changed
// cell tells the bound control. Bound with no data member or with the band's key, it gives the rows.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinDataSource
{
    public class UltraDataColumn
    {
        public UltraDataColumn(string key) { Key = key; }
        public string Key { get; set; }
        public Type DataType { get; set; } = typeof(string);
        public object DefaultValue { get; set; }
        public bool ReadOnly { get; set; }
        public int Index { get { return Band == null ? -1 : Band.Columns.IndexOf(this); } }
        public UltraDataBand Band { get; internal set; }

        internal object Default
        {
            get
            {
                if (DefaultValue != null) return DefaultValue;
                return DataType.IsValueType ? Activator.CreateInstance(DataType) : null;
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
        internal UltraDataBand(string key) { Key = key; Columns = new UltraDataColumnsCollection(this); }
        public string Key { get; set; }
        public UltraDataColumnsCollection Columns { get; private set; }
    }

    /// <summary>A row: one value per column of its band, read and set by column index or key.</summary>
    public class UltraDataRow : INotifyPropertyChanged
    {
        private readonly UltraDataBand band;
        private readonly List<object> values = new List<object>();
        public event PropertyChangedEventHandler PropertyChanged;

        internal UltraDataRow(UltraDataBand band)
        {
            this.band = band;
            foreach (var c in band.Columns) values.Add(c.Default);
        }

        public UltraDataBand Band { get { return band; } }
        public object Tag { get; set; }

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

        public object GetCellValue(UltraDataColumn column)
        {
            int i = column.Index;
            return i < values.Count ? values[i] : column.Default;
        }

        public void SetCellValue(UltraDataColumn column, object value)
        {
            int i = column.Index;
            while (values.Count <= i) values.Add(band.Columns[values.Count].Default);
            values[i] = value;
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(column.Key));
        }
    }

    /// <summary>The rows of the band, as a bound list whose item properties are the band's columns.</summary>
    public class UltraDataRowsCollection : BindingList<UltraDataRow>, ITypedList
    {
        private readonly UltraDataBand band;
        internal UltraDataRowsCollection(UltraDataBand band)
        {
            this.band = band;
            AllowNew = false;
            band.Columns.Changed += (s, e) => ResetBindings();
        }

        public UltraDataRow Add() { var r = new UltraDataRow(band); base.Add(r); return r; }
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
        public void SetCount(int count)
        {
            while (Count > count) RemoveAt(Count - 1);
            while (Count < count) Add();
        }

        PropertyDescriptorCollection ITypedList.GetItemProperties(PropertyDescriptor[] listAccessors)
        {
            var props = new List<PropertyDescriptor>();
            foreach (var c in band.Columns) props.Add(new ColumnDescriptor(c));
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
            public override void SetValue(object component, object value) { ((UltraDataRow)component).SetCellValue(column, value); }
            public override void ResetValue(object component) { }
            public override bool ShouldSerializeValue(object component) { return false; }
        }
    }

    /// <summary>
    /// Grids bind to it with no data member or with the root band's key ("Band 0"): both give the rows
    /// of the band, through one currency manager shared by the controls bound to it.
    /// </summary>
    public class UltraDataSource : Component, IListSource, ISupportInitialize, ICurrencyManagerProvider
    {
        public UltraDataSource() { Band = new UltraDataBand("Band 0"); Rows = new UltraDataRowsCollection(Band); }
        public UltraDataSource(IContainer container) : this() { container?.Add(this); }

        public UltraDataBand Band { get; private set; }
        public UltraDataRowsCollection Rows { get; private set; }

        bool IListSource.ContainsListCollection { get { return false; } }
        IList IListSource.GetList() { return Rows; }
        public void BeginInit() { }
        public void EndInit() { Rows.ResetBindings(); }

        private CurrencyManager manager;
        CurrencyManager ICurrencyManagerProvider.CurrencyManager { get { return manager ?? (manager = (CurrencyManager)new BindingContext()[Rows]); } }
        CurrencyManager ICurrencyManagerProvider.GetRelatedCurrencyManager(string dataMember)
        {
            return string.Equals(dataMember, Band.Key, StringComparison.OrdinalIgnoreCase) ? ((ICurrencyManagerProvider)this).CurrencyManager : null;
        }
    }
}
