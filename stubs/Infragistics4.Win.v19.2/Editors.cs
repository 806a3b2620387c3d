// Stand-in for the embeddable editors, editor buttons and value lists of Infragistics.Win
// (Infragistics4.Win.v19.2): an editor carries the display format its owner settings give it, which
// a grid cell shows its value with; a value list holds data values with their display texts.
using System;
using System.Collections;
using System.Collections.Generic;

namespace Infragistics.Win
{
    public class DefaultEditorOwnerSettings
    {
        public string Format { get; set; }
    }

    public class DefaultEditorOwner
    {
        public DefaultEditorOwner(DefaultEditorOwnerSettings settings) { Settings = settings ?? new DefaultEditorOwnerSettings(); }
        public DefaultEditorOwnerSettings Settings { get; private set; }
    }

    public abstract class EmbeddableEditorBase : IDisposable
    {
        protected EmbeddableEditorBase(DefaultEditorOwner owner) { Owner = owner; }
        public DefaultEditorOwner Owner { get; private set; }
        /// <summary>The format the editor shows values with; empty for plain text.</summary>
        public string Format { get { return Owner?.Settings.Format; } }
        public void Dispose() { }
    }

    public class EditorWithText : EmbeddableEditorBase
    {
        public EditorWithText(DefaultEditorOwner owner) : base(owner) { }
    }

    public class EditorButton
    {
        public EditorButton() { }
        public EditorButton(string key) { Key = key; }
        public string Key { get; set; }
        public Appearance Appearance { get; set; } = new Appearance();
        public object Tag { get; set; }
    }

    public class EditorButtonEventArgs : EventArgs
    {
        public EditorButtonEventArgs(EditorButton button, object context) { Button = button; Context = context; }
        public EditorButton Button { get; private set; }
        public object Context { get; private set; }
    }
    public delegate void EditorButtonEventHandler(object sender, EditorButtonEventArgs e);

    public class ValueListItem
    {
        public ValueListItem() { }
        public ValueListItem(object dataValue) { DataValue = dataValue; }
        public ValueListItem(object dataValue, string displayText) { DataValue = dataValue; DisplayText = displayText; }
        public object DataValue { get; set; }
        private string displayText;
        public string DisplayText { get { return displayText ?? Convert.ToString(DataValue); } set { displayText = value; } }
        public Appearance Appearance { get; set; } = new Appearance();
        public object Tag { get; set; }
        public override string ToString() { return DisplayText; }
    }

    public class ValueListItemsCollection : IEnumerable<ValueListItem>
    {
        private readonly List<ValueListItem> items = new List<ValueListItem>();
        /// <summary>Raised when items are added or removed, for the control that lists them.</summary>
        public event EventHandler Changed;
        private void OnChanged() { Changed?.Invoke(this, EventArgs.Empty); }

        public int Count { get { return items.Count; } }
        public ValueListItem this[int index] { get { return items[index]; } }
        public ValueListItem Add(ValueListItem item) { items.Add(item); OnChanged(); return item; }
        public ValueListItem Add(object dataValue) { return Add(new ValueListItem(dataValue)); }
        public ValueListItem Add(object dataValue, string displayText) { return Add(new ValueListItem(dataValue, displayText)); }
        public void AddRange(ValueListItem[] range) { items.AddRange(range); OnChanged(); }
        public void Remove(ValueListItem item) { items.Remove(item); OnChanged(); }
        public void RemoveAt(int index) { items.RemoveAt(index); OnChanged(); }
        public void Clear() { items.Clear(); OnChanged(); }
        public int IndexOf(ValueListItem item) { return items.IndexOf(item); }
        public IEnumerator<ValueListItem> GetEnumerator() { return items.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return items.GetEnumerator(); }
    }

    public class ValueList
    {
        public ValueList() { ValueListItems = new ValueListItemsCollection(); }
        public ValueList(int key) : this() { }
        public string Key { get; set; }
        public ValueListItemsCollection ValueListItems { get; private set; }
        public ValueListSortStyle SortStyle { get; set; }
        public ValueListDisplayStyle DisplayStyle { get; set; }

        /// <summary>The item whose data value equals the value, or null.</summary>
        public ValueListItem FindByDataValue(object value)
        {
            foreach (var i in ValueListItems) if (Equals(i.DataValue, value) || Convert.ToString(i.DataValue) == Convert.ToString(value)) return i;
            return null;
        }
        public ValueListItem FindStringExact(string text)
        {
            foreach (var i in ValueListItems) if (string.Equals(i.DisplayText, text, StringComparison.OrdinalIgnoreCase)) return i;
            return null;
        }
    }

    public enum ValueListDisplayStyle { Default, DisplayText, Picture, DisplayTextAndPicture, DataValue, DataValueAndPicture }
}

namespace Infragistics.Win
{
    /// <summary>Settings of an editor that lists its items with check boxes: the field holding each item's check.</summary>
    public class EditorCheckedListSettings
    {
        public string CheckStateMember { get; set; }
        public ItemCheckArea ItemCheckArea { get; set; }
        public string ListSeparator { get; set; }

        public class CheckStateChangedEventArgs : EventArgs
        {
            public CheckStateChangedEventArgs(object item) { Item = item; }
            /// <summary>The list item whose check changed.</summary>
            public object Item { get; private set; }
        }
    }
    public delegate void CheckStateChangedEventHandler(object sender, EditorCheckedListSettings.CheckStateChangedEventArgs e);
}
