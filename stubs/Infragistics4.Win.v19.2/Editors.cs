// Stand-in for the embeddable editors, editor buttons and value lists of Infragistics.Win
// (Infragistics4.Win.v19.2), with their owner settings: an editor carries the display format its owner settings give it, which
// a grid cell shows its value with; a value list holds data values with their display texts.
using System;
using System.Collections;
using System.Collections.Generic;

namespace Infragistics.Win.UltraWinEditors
{
    public class DefaultEditorOwnerSettings
    {
        public string Format { get; set; }
        /// <summary>The list a combo editor offers.</summary>
        public ValueList ValueList { get; set; }
        public Type DataType { get; set; }
    }

    public class DefaultEditorOwner
    {
        public DefaultEditorOwner(DefaultEditorOwnerSettings settings) { Settings = settings ?? new DefaultEditorOwnerSettings(); }
        public DefaultEditorOwnerSettings Settings { get; private set; }
    }
}

namespace Infragistics.Win
{
    using Infragistics.Win.UltraWinEditors;

    public abstract class EmbeddableEditorBase : IDisposable
    {
        protected EmbeddableEditorBase(DefaultEditorOwner owner) { Owner = owner ?? new DefaultEditorOwner(null); }
        public DefaultEditorOwner Owner { get; private set; }
        /// <summary>The format the editor shows values with; empty for plain text.</summary>
        public string Format { get { return Owner.Settings.Format; } }
        public void Dispose() { }

        /// <summary>Draws the editor in a cell's bounds; false leaves the cell to draw its value as text.</summary>
        public virtual bool PaintCell(System.Drawing.Graphics g, System.Drawing.Rectangle bounds, System.Drawing.Font font) { return false; }
        /// <summary>Draws the editor for one of the cells that share it (a column's editor), showing that cell's value.</summary>
        public virtual bool PaintCell(System.Drawing.Graphics g, System.Drawing.Rectangle bounds, System.Drawing.Font font, object value) { return PaintCell(g, bounds, font); }
    }

    /// <summary>A component (a progress bar, an editor control) that lends its editor to grid cells.</summary>
    public interface IProvidesEmbeddableEditor
    {
        EmbeddableEditorBase Editor { get; }
    }

    public class EditorWithText : EmbeddableEditorBase
    {
        public EditorWithText() : this(null) { }
        public EditorWithText(DefaultEditorOwner owner) : base(owner)
        {
            ButtonsLeft = new Infragistics.Win.UltraWinEditors.EditorButtonsCollection();
            ButtonsRight = new Infragistics.Win.UltraWinEditors.EditorButtonsCollection();
        }
        public Infragistics.Win.UltraWinEditors.EditorButtonsCollection ButtonsLeft { get; private set; }
        public Infragistics.Win.UltraWinEditors.EditorButtonsCollection ButtonsRight { get; private set; }

        /// <summary>The buttons' places in a cell: the first right one at the right edge, the first left one at the left edge, each as wide as its Width (16 when unset).</summary>
        public IEnumerable<KeyValuePair<Infragistics.Win.UltraWinEditors.EditorButton, System.Drawing.Rectangle>> ButtonRects(System.Drawing.Rectangle bounds)
        {
            int left = bounds.Left;
            foreach (var b in ButtonsLeft)
            {
                int w = b.Width > 0 ? b.Width : 16;
                yield return new KeyValuePair<Infragistics.Win.UltraWinEditors.EditorButton, System.Drawing.Rectangle>(b, new System.Drawing.Rectangle(left, bounds.Top, w, bounds.Height));
                left += w;
            }
            int right = bounds.Right;
            foreach (var b in ButtonsRight)
            {
                int w = b.Width > 0 ? b.Width : 16;
                right -= w;
                yield return new KeyValuePair<Infragistics.Win.UltraWinEditors.EditorButton, System.Drawing.Rectangle>(b, new System.Drawing.Rectangle(right, bounds.Top, w, bounds.Height));
            }
        }

        /// <summary>The room of the cell's text: the cell less its buttons (none where they fill it).</summary>
        public System.Drawing.Rectangle TextRect(System.Drawing.Rectangle bounds)
        {
            int left = bounds.Left, right = bounds.Right;
            foreach (var b in ButtonsLeft) left += b.Width > 0 ? b.Width : 16;
            foreach (var b in ButtonsRight) right -= b.Width > 0 ? b.Width : 16;
            return new System.Drawing.Rectangle(left, bounds.Top, Math.Max(0, right - left), bounds.Height);
        }

        /// <summary>Draws the enabled buttons (their image, or their key's first letter), cut off at the cell's edges; a cell without buttons draws its text.</summary>
        public override bool PaintCell(System.Drawing.Graphics g, System.Drawing.Rectangle bounds, System.Drawing.Font font)
        {
            if (ButtonsRight.Count == 0 && ButtonsLeft.Count == 0) return false;
            var clip = g.Clip;
            g.SetClip(bounds, System.Drawing.Drawing2D.CombineMode.Intersect);
            foreach (var p in ButtonRects(bounds))
            {
                if (!p.Key.Enabled) continue;
                var r = p.Value; r.Inflate(-1, -2);
                System.Windows.Forms.ControlPaint.DrawButton(g, r, System.Windows.Forms.ButtonState.Normal);
                if (p.Key.Appearance.Image is System.Drawing.Image img) g.DrawImage(img, r);
                else System.Windows.Forms.TextRenderer.DrawText(g, (p.Key.Key ?? " ").Substring(0, 1), font, r, System.Drawing.Color.Black);
            }
            g.Clip = clip;
            return true;
        }
    }

    /// <summary>A text editor with a drop-down of its owner settings' value list.</summary>
    public class EditorWithCombo : EditorWithText
    {
        public EditorWithCombo() : this(null) { }
        public EditorWithCombo(DefaultEditorOwner owner) : base(owner) { }
        public ValueList ValueList { get { return Owner.Settings.ValueList; } }
    }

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
        public string ForceApplyResources { get; set; }
        /// <summary>The item's check when its list shows check boxes.</summary>
        public System.Windows.Forms.CheckState CheckState { get; set; }
        public override string ToString() { return DisplayText; }
    }

    public class ValueListItemsCollection : IEnumerable<ValueListItem>
    {
        private readonly List<ValueListItem> items = new List<ValueListItem>();
        public ValueListItemsCollection() { }
        internal ValueListItemsCollection(ValueList owner) { valueList = owner; }
        private ValueList valueList;
        /// <summary>The value list the items belong to.</summary>
        public ValueList ValueList { get { if (valueList == null) valueList = new ValueList(this); return valueList; } }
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
        /// <summary>Whether this very item object is in the list.</summary>
        public bool Contains(object item) { var i = item as ValueListItem; return i != null && items.Contains(i); }
        public int IndexOf(ValueListItem item) { return items.IndexOf(item); }
        public IEnumerator<ValueListItem> GetEnumerator() { return items.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return items.GetEnumerator(); }
    }

    public class ValueList
    {
        public ValueList() { ValueListItems = new ValueListItemsCollection(this); }
        internal ValueList(ValueListItemsCollection items) { ValueListItems = items; }
        /// <summary>The format the items' data values are shown with.</summary>
        public string FormatString { get; set; }
        public ValueList(int key) : this() { }
        public string Key { get; set; }
        public ValueListItemsCollection ValueListItems { get; private set; }
        public ValueListSortStyle SortStyle { get; set; }
        public ValueListDisplayStyle DisplayStyle { get; set; }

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

        public class CheckStateChangedEventArgs : EventArgs
        {
            public CheckStateChangedEventArgs(object item) { Item = item; }
            /// <summary>The list item whose check changed.</summary>
            public object Item { get; private set; }
        }
    }
    public delegate void CheckStateChangedEventHandler(object sender, EditorCheckedListSettings.CheckStateChangedEventArgs e);
}

namespace Infragistics.Win.UltraWinEditors
{
    public class EditorButton
    {
        public EditorButton() { }
        public EditorButton(string key) { Key = key; }
        public string Key { get; set; }
        public Appearance Appearance { get; set; } = new Appearance();
        public bool Enabled { get; set; } = true;
        public int Width { get; set; }
        public object Tag { get; set; }
        public string Text { get; set; }
    }

    public class EditorButtonsCollection : IEnumerable<EditorButton>
    {
        private readonly List<EditorButton> buttons = new List<EditorButton>();
        public int Count { get { return buttons.Count; } }
        public EditorButton this[int index] { get { return buttons[index]; } }
        public EditorButton this[string key] { get { return buttons.Find(b => string.Equals(b.Key, key, StringComparison.OrdinalIgnoreCase)); } }
        public EditorButton Add(EditorButton button) { buttons.Add(button); return button; }
        public void Clear() { buttons.Clear(); }
        public IEnumerator<EditorButton> GetEnumerator() { return buttons.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return buttons.GetEnumerator(); }
    }

    public class EditorButtonEventArgs : EventArgs
    {
        public EditorButtonEventArgs(EditorButton button, object context) { Button = button; Context = context; }
        public EditorButton Button { get; private set; }
        public object Context { get; private set; }
    }
}

namespace Infragistics.Win
{
    public interface ICondition
    {
        bool Matches(object value);
    }

    /// <summary>A value compared with an operand by an operator (equals, less than ...).</summary>
    public class OperatorCondition : ICondition
    {
        public OperatorCondition(ConditionOperator op, object operand, bool caseSensitive, Type type)
        { Operator = op; Operand = operand; CaseSensitive = caseSensitive; DataType = type; }
        public ConditionOperator Operator { get; set; }
        public object Operand { get; set; }
        public bool CaseSensitive { get; set; }
        public Type DataType { get; set; }

        public bool Matches(object value)
        {
            string a = Convert.ToString(value), b = Convert.ToString(Operand);
            var cmp = CaseSensitive ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            double x, y;
            int order = double.TryParse(a, out x) && double.TryParse(b, out y) ? x.CompareTo(y) : string.Compare(a, b, cmp);
            switch (Operator)
            {
                case ConditionOperator.Equals: case ConditionOperator.EqualTo: return order == 0;
                case ConditionOperator.NotEquals: return order != 0;
                case ConditionOperator.LessThan: return order < 0;
                case ConditionOperator.LessThanOrEqualTo: return order <= 0;
                case ConditionOperator.GreaterThan: return order > 0;
                case ConditionOperator.GreaterThanOrEqualTo: return order >= 0;
                case ConditionOperator.Contains: case ConditionOperator.Like: return a.IndexOf(b, cmp) >= 0;
                case ConditionOperator.StartsWith: case ConditionOperator.BeginsWith: return a.StartsWith(b, cmp);
            }
            return false;
        }
    }

    /// <summary>A condition that also reads other fields of the row (by name) its value belongs to.</summary>
    public interface IFieldCondition
    {
        bool Matches(object value, Func<string, object> field);
    }

    /// <summary>A formula of the form [Field] op "value" (op one of = &lt;&gt; &lt; &gt; &lt;= &gt;=), tested on the row's field.</summary>
    public class FormulaCondition : ICondition, IFieldCondition
    {
        private static readonly System.Text.RegularExpressions.Regex Form =
            new System.Text.RegularExpressions.Regex("^\\s*\\[(?<f>[^\\]]+)\\]\\s*(?<op><>|<=|>=|=|<|>)\\s*\"?(?<v>.*?)\"?\\s*$");
        public FormulaCondition(string formula) { Formula = formula; }
        public string Formula { get; set; }
        public bool Matches(object value) { return false; }
        public bool Matches(object value, Func<string, object> field)
        {
            var m = Form.Match(Formula ?? "");
            if (!m.Success) return false;
            var op = m.Groups["op"].Value;
            var c = new OperatorCondition(op == "=" ? ConditionOperator.Equals : op == "<>" ? ConditionOperator.NotEquals : op == "<" ? ConditionOperator.LessThan
                : op == ">" ? ConditionOperator.GreaterThan : op == "<=" ? ConditionOperator.LessThanOrEqualTo : ConditionOperator.GreaterThanOrEqualTo,
                m.Groups["v"].Value, false, typeof(string));
            return c.Matches(field(m.Groups["f"].Value));
        }
    }

    /// <summary>Conditions joined by And or Or.</summary>
    public class ConditionGroup : ICondition, IFieldCondition
    {
        private readonly ICondition[] conditions;
        public ConditionGroup(ICondition[] conditions, LogicalOperator combineOperator) { this.conditions = conditions ?? new ICondition[0]; CombineOperator = combineOperator; }
        public LogicalOperator CombineOperator { get; set; }
        public bool Matches(object value) { return Matches(value, null); }
        public bool Matches(object value, Func<string, object> field)
        {
            foreach (var c in conditions)
            {
                if (c == null) continue;
                bool met = field != null && c is IFieldCondition ? ((IFieldCondition)c).Matches(value, field) : c.Matches(value);
                if (CombineOperator == LogicalOperator.Or && met) return true;
                if (CombineOperator == LogicalOperator.And && !met) return false;
            }
            return CombineOperator == LogicalOperator.And;
        }
    }

    /// <summary>Appearances that a cell takes when its value meets their conditions.</summary>
    public class ConditionValueAppearance
    {
        private readonly ICondition[] conditions;
        private readonly Appearance[] appearances;
        public ConditionValueAppearance() : this(new ICondition[0], new Appearance[0]) { }
        public ConditionValueAppearance(ICondition[] conditions, Appearance[] appearances) { this.conditions = conditions; this.appearances = appearances; }
        public bool ApplyAllMatchingConditions { get; set; }

        /// <summary>The appearances of the conditions the value meets: the first, or all of them.</summary>
        public List<Appearance> For(object value) { return For(value, null); }

        /// <summary>As For(value), with the row's other fields for conditions that read them.</summary>
        public List<Appearance> For(object value, Func<string, object> field)
        {
            var found = new List<Appearance>();
            for (int i = 0; i < conditions.Length && i < appearances.Length; i++)
            {
                var c = conditions[i];
                if (c == null) continue;
                bool met = field != null && c is IFieldCondition ? ((IFieldCondition)c).Matches(value, field) : c.Matches(value);
                if (met) { found.Add(appearances[i]); if (!ApplyAllMatchingConditions) break; }
            }
            return found;
        }
    }
}
