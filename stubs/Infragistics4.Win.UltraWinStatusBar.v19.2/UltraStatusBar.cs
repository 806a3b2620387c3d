// Stand-in for Infragistics.Win.UltraWinStatusBar (Infragistics4.Win.UltraWinStatusBar.v19.2): a status
// bar of panels, each shown as a label of a WinForms StatusStrip with its text, image and checked
// state; clicking a panel raises PanelClick.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinStatusBar
{
    public class UltraStatusPanel
    {
        private bool isChecked;
        private string text = "";
        internal readonly ToolStripStatusLabel Label = new ToolStripStatusLabel();

        internal UltraStatusPanel(string key)
        {
            Key = key;
            Appearance = new Appearance();
            Appearance.Changed += (s, e) => Show();
            Show();
        }

        public string Key { get; set; }
        public int Index { get; internal set; }
        public Appearance Appearance { get; private set; }
        public string Text { get { return text; } set { text = value ?? ""; Show(); } }
        public bool Checked { get { return isChecked; } set { isChecked = value; Show(); } }

        private void Show()
        {
            Label.Text = text;
            Label.Image = Appearance.Image as Image;
            Label.BorderSides = isChecked ? ToolStripStatusLabelBorderSides.All : ToolStripStatusLabelBorderSides.None;
            Label.BorderStyle = isChecked ? Border3DStyle.SunkenOuter : Border3DStyle.Flat;
        }
    }

    public class StatusPanelsCollection : IEnumerable<UltraStatusPanel>
    {
        private readonly List<UltraStatusPanel> panels = new List<UltraStatusPanel>();
        private readonly UltraStatusBar bar;
        internal StatusPanelsCollection(UltraStatusBar bar) { this.bar = bar; }

        public int Count { get { return panels.Count; } }
        public UltraStatusPanel this[int index] { get { return panels[index]; } }
        public UltraStatusPanel this[string key] { get { return panels.Find(p => p.Key == key); } }
        public UltraStatusPanel Add(string key)
        {
            var p = new UltraStatusPanel(key) { Index = panels.Count };
            panels.Add(p);
            bar.Items.Add(p.Label);
            p.Label.Click += (s, e) => bar.OnPanelClick(p);
            return p;
        }
        public IEnumerator<UltraStatusPanel> GetEnumerator() { return panels.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return panels.GetEnumerator(); }
    }

    public class PanelClickEventArgs : EventArgs
    {
        public PanelClickEventArgs(UltraStatusPanel panel) { Panel = panel; }
        public UltraStatusPanel Panel { get; private set; }
    }
    public delegate void PanelClickEventHandler(object sender, PanelClickEventArgs e);

    public class UltraStatusBar : StatusStrip
    {
        public UltraStatusBar() { Panels = new StatusPanelsCollection(this); }
        public StatusPanelsCollection Panels { get; private set; }
        public event PanelClickEventHandler PanelClick;
        internal void OnPanelClick(UltraStatusPanel panel) { PanelClick?.Invoke(this, new PanelClickEventArgs(panel)); }
    }
}
