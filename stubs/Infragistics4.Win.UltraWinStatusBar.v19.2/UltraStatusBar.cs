// Stand-in for Infragistics.Win.UltraWinStatusBar (Infragistics4.Win.UltraWinStatusBar.v19.2): a status
// bar of panels, each shown as a label of a WinForms StatusStrip with its text, image and checked
// state, or, for a control container panel, as the control it holds; clicking a panel raises
// PanelClick.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinStatusBar
{
    public enum PanelStyle { Text, ControlContainer }

    /// <summary>The key state settings of a panel, which a form's resources may set.</summary>
    public class KeyStateInfo { }
    /// <summary>The progress bar settings of a panel, which a form's resources may set.</summary>
    public class ProgressBarInfo { }

    public class UltraStatusPanel
    {
        private bool isChecked;
        private string text = "";
        private Control control;
        private PanelStyle style;
        private int width;
        internal readonly ToolStripStatusLabel Label = new ToolStripStatusLabel();
        internal ToolStripItem Item;
        internal UltraStatusBar Bar;

        public UltraStatusPanel() : this("") { }
        internal UltraStatusPanel(string key)
        {
            Key = key;
            Item = Label;
            Appearance = new Appearance();
            Appearance.Changed += (s, e) => Show();
            Show();
        }

        public string Key { get; set; }
        public int Index { get; internal set; }
        public Appearance Appearance { get; private set; }
        public string Text { get { return text; } set { text = value ?? ""; Show(); } }
        public bool Checked { get { return isChecked; } set { isChecked = value; Show(); } }
        /// <summary>The control a control container panel shows.</summary>
        public Control Control { get { return control; } set { control = value; ShowItem(); } }
        public PanelStyle Style { get { return style; } set { style = value; ShowItem(); } }
        /// <summary>The panel's width; 0 sizes it to its content.</summary>
        public int Width { get { return width; } set { width = value; SetWidth(); } }
        public KeyStateInfo KeyStateInfo { get; } = new KeyStateInfo();
        public ProgressBarInfo ProgressBarInfo { get; } = new ProgressBarInfo();
        public string ForceApplyResources { get; set; }

        private void Show()
        {
            Label.Text = text;
            Label.Image = Appearance.Image as Image;
            Label.BorderSides = isChecked ? ToolStripStatusLabelBorderSides.All : ToolStripStatusLabelBorderSides.None;
            Label.BorderStyle = isChecked ? Border3DStyle.SunkenOuter : Border3DStyle.Flat;
        }

        /// <summary>Shows the label, or the control of a control container panel, in the bar.</summary>
        private void ShowItem()
        {
            ToolStripItem item = style == PanelStyle.ControlContainer && control != null ? new ToolStripControlHost(control) : (ToolStripItem)Label;
            if (Bar != null)
            {
                int i = Bar.Items.IndexOf(Item);
                if (i >= 0) { Bar.Items.RemoveAt(i); Bar.Items.Insert(i, item); }
            }
            Item = item;
            SetWidth();
        }

        private void SetWidth()
        {
            Item.AutoSize = width <= 0;
            if (width > 0) Item.Width = width;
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
        public UltraStatusPanel Add(string key) { return Add(new UltraStatusPanel(key)); }
        public void AddRange(UltraStatusPanel[] range) { foreach (var p in range) Add(p); }

        private UltraStatusPanel Add(UltraStatusPanel p)
        {
            p.Index = panels.Count;
            p.Bar = bar;
            panels.Add(p);
            bar.Items.Add(p.Item);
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

    public class UltraStatusBar : StatusStrip, System.ComponentModel.ISupportInitialize
    {
        private readonly Dictionary<Control, string> statusBarTexts = new Dictionary<Control, string>();
        public UltraStatusBar() { Panels = new StatusPanelsCollection(this); }
        public StatusPanelsCollection Panels { get; private set; }
        public bool UseAppStyling { get; set; } = true;
        public event PanelClickEventHandler PanelClick;
        internal void OnPanelClick(UltraStatusPanel panel) { PanelClick?.Invoke(this, new PanelClickEventArgs(panel)); }

        /// <summary>The text the bar keeps for a control (its status bar text).</summary>
        public void SetStatusBarText(Control control, string text) { statusBarTexts[control] = text; }

        public void BeginInit() { SuspendLayout(); }
        public void EndInit() { ResumeLayout(); }
    }
}
