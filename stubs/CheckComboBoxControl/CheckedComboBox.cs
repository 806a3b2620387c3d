// Stand-in for CheckComboBoxControl.CheckedComboBox: a combo box whose drop-down is a checked
// list of its Items; its text lists the checked items joined by ValueSeparator.
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace CheckComboBoxControl
{
    public class CheckedComboBox : ComboBox
    {
        private readonly CheckedListBox list = new CheckedListBox { CheckOnClick = true, BorderStyle = BorderStyle.None };
        private readonly ToolStripDropDown popup = new ToolStripDropDown { Padding = Padding.Empty, AutoClose = true };
        private readonly List<CheckState> states = new List<CheckState>();

        public CheckedComboBox()
        {
            DrawMode = DrawMode.OwnerDrawFixed;
            ValueSeparator = ", ";
            popup.Items.Add(new ToolStripControlHost(list) { Padding = Padding.Empty, AutoSize = false });
            popup.Closed += (s, e) => { DroppedDown = false; OnDropDownClosed(EventArgs.Empty); };
            list.ItemCheck += (s, e) =>
            {
                var args = new ItemCheckEventArgs(e.Index, e.NewValue, e.CurrentValue);
                ItemCheck?.Invoke(this, args);
                e.NewValue = args.NewValue;
                Sync(e.Index, args.NewValue);
            };
        }

        public event ItemCheckEventHandler ItemCheck;
        public string ValueSeparator { get; set; }

        public CheckedListBox.CheckedItemCollection CheckedItems { get { Fill(); return list.CheckedItems; } }

        public void SetItemCheckState(int index, CheckState state)
        {
            if (index < 0 || index >= Items.Count) throw new ArgumentOutOfRangeException(nameof(index));
            Fill();
            list.SetItemCheckState(index, state);
        }

        /// <summary>Brings the checked list in line with Items, keeping the check of each item.</summary>
        private void Fill()
        {
            while (states.Count < Items.Count) states.Add(CheckState.Unchecked);
            if (states.Count > Items.Count) states.RemoveRange(Items.Count, states.Count - Items.Count);
            bool same = list.Items.Count == Items.Count;
            for (int i = 0; same && i < Items.Count; i++) same = ReferenceEquals(list.Items[i], Items[i]);
            if (same) return;
            var keep = new Dictionary<object, CheckState>();
            for (int i = 0; i < list.Items.Count; i++) keep[list.Items[i]] = list.GetItemCheckState(i);
            list.Items.Clear();
            for (int i = 0; i < Items.Count; i++)
            {
                CheckState st;
                if (!keep.TryGetValue(Items[i], out st)) st = CheckState.Unchecked;
                list.Items.Add(Items[i], st);
                states[i] = st;
            }
        }

        private void Sync(int index, CheckState state)
        {
            if (index < states.Count) states[index] = state;
            var parts = new List<string>();
            for (int i = 0; i < Items.Count && i < states.Count; i++)
                if (states[i] != CheckState.Unchecked) parts.Add(GetItemText(Items[i]));
            Text = string.Join(ValueSeparator, parts);
            Invalidate();
        }

        protected override void OnDropDown(EventArgs e)
        {
            base.OnDropDown(e);
            Fill();
            list.DisplayMember = DisplayMember;
            var host = (ToolStripControlHost)popup.Items[0];
            host.Size = new System.Drawing.Size(Width, Math.Max(1, Math.Min(Items.Count, MaxDropDownItems)) * list.ItemHeight + 4);
            BeginInvoke(new Action(() => { DroppedDown = false; popup.Show(this, 0, Height); }));
        }

        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            e.DrawBackground();
            if (e.Index >= 0) TextRenderer.DrawText(e.Graphics, GetItemText(Items[e.Index]), Font, e.Bounds, ForeColor, TextFormatFlags.Left);
        }

        protected override void Dispose(bool disposing) { if (disposing) popup.Dispose(); base.Dispose(disposing); }
    }
}
