// Stand-in for Infragistics.Win.UltraWinEditors.UltraComboEditor (Infragistics4.Win.UltraWinEditors.v19.2):
// a WinForms ComboBox listing ValueListItems by their display text, each drawn in its appearance's
// back colour, or the rows of its DataSource by DisplayMember (Value: the chosen row's ValueMember, where one is named);
// ValueChanged is raised when the chosen item changes.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    public class UltraComboEditor : ComboBox, ISupportInitialize
    {
        public UltraComboEditor()
        {
            Items = new ValueListItemsCollection();
            Items.Changed += (s, e) =>
            {
                base.Items.Clear();
                foreach (var i in Items) base.Items.Add(i);
            };
            DrawMode = DrawMode.OwnerDrawFixed;
            DropDownStyle = ComboBoxStyle.DropDownList;
        }

        /// <summary>The editor's auto-complete choice, handed to the ComboBox's own (Default is None).</summary>
        public new Infragistics.Win.AutoCompleteMode AutoCompleteMode
        {
            get { return autoComplete; }
            set
            {
                autoComplete = value;
                base.AutoCompleteSource = value <= Infragistics.Win.AutoCompleteMode.None ? AutoCompleteSource.None : AutoCompleteSource.ListItems;
                base.AutoCompleteMode = value == Infragistics.Win.AutoCompleteMode.Append ? System.Windows.Forms.AutoCompleteMode.Append
                    : value == Infragistics.Win.AutoCompleteMode.Suggest ? System.Windows.Forms.AutoCompleteMode.Suggest
                    : value == Infragistics.Win.AutoCompleteMode.SuggestAppend ? System.Windows.Forms.AutoCompleteMode.SuggestAppend
                    : System.Windows.Forms.AutoCompleteMode.None;
            }
        }
        private Infragistics.Win.AutoCompleteMode autoComplete;

        public event EventHandler ValueChanged;
        public event EventHandler SelectionChanged;
        public event CancelEventHandler BeforeDropDown;
        public event EventHandler AfterDropDown;
        public event EventHandler AfterCloseUp;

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

        public new ValueListItemsCollection Items { get; private set; }
        public new ValueListItem SelectedItem
        {
            get { return base.SelectedItem as ValueListItem; }
            set { base.SelectedItem = value; }
        }
        public object Value
        {
            get { return Bound ? SelectedValue : SelectedItem?.DataValue; }
            set
            {
                if (Bound)
                {
                    for (int r = 0; r < base.Items.Count; r++) if (Equals(FilterItemOnProperty(base.Items[r], ValueMember), value)) { SelectedIndex = r; return; }
                }
                else foreach (var i in Items) if (Equals(i.DataValue, value)) { SelectedItem = i; return; }
                SelectedIndex = -1;
            }
        }
        private bool Bound { get { return DataSource != null && !string.IsNullOrEmpty(ValueMember); } }
        public bool UseAppStyling { get; set; }
        /// <summary>The width of the drop-down list; 0 leaves it as wide as the editor.</summary>
        public int DropDownListWidth { get { return DropDownWidth; } set { if (value > 0) DropDownWidth = value; } }
        public EmbeddableElementDisplayStyle DisplayStyle { get; set; }
        public new UIElementBorderStyle BorderStyle { get; set; }
        /// <summary>
        /// NullText is only stored here and never drawn; in Infragistics it is the text the editor
        /// shows while its value is null.
        /// </summary>
        public string NullText { get; set; }
        /// <summary>Only list items may be chosen: the text box part is not editable.</summary>
        public bool LimitToList { get { return DropDownStyle == ComboBoxStyle.DropDownList; } set { DropDownStyle = value ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown; } }
        /// <summary>
        /// Any style but None turns on the ComboBox's ascending sort by text, so a descending style
        /// still sorts ascending and reads back as Ascending, unlike Infragistics.
        /// </summary>
        public ValueListSortStyle SortStyle { get { return Sorted ? ValueListSortStyle.Ascending : ValueListSortStyle.None; } set { Sorted = value != ValueListSortStyle.None; } }
        /// <summary>Clears the chosen item and the text.</summary>
        public void Clear() { SelectedIndex = -1; Text = ""; }
        public void CloseUp() { DroppedDown = false; }
        public void DataBind() { RefreshItems(); }
        public DefaultableBoolean UseOsThemes { get; set; }
        /// <summary>
        /// This Appearance is stored but never used in drawing; in Infragistics it sets the
        /// editor's colours and font.
        /// </summary>
        public Appearance Appearance { get; set; } = new Appearance();

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            ValueChanged?.Invoke(this, EventArgs.Empty);
            SelectionChanged?.Invoke(this, EventArgs.Empty);
        }

        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            e.DrawBackground();
            if (e.Index >= 0 && e.Index < Items.Count)
            {
                var item = Items[e.Index];
                var back = item.Appearance.BackColor;
                if (!back.IsEmpty) using (var b = new SolidBrush(back)) e.Graphics.FillRectangle(b, e.Bounds);
                TextRenderer.DrawText(e.Graphics, item.DisplayText, e.Font, e.Bounds, ForeColor, TextFormatFlags.VerticalCenter);
            }
            else if (e.Index >= 0 && e.Index < base.Items.Count)
                TextRenderer.DrawText(e.Graphics, GetItemText(base.Items[e.Index]), e.Font, e.Bounds, ForeColor, TextFormatFlags.VerticalCenter);
            e.DrawFocusRectangle();
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
