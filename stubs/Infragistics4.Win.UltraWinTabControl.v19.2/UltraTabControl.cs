// Stand-in for Infragistics.Win.UltraWinTabControl (Infragistics4.Win.UltraWinTabControl.v19.2)
// and the UltraWinTabs enumerations it uses: a WinForms TabControl whose tabs are UltraTab objects,
// each showing its UltraTabPageControl as a tab page.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabs
{
    public enum TabCloseButtonLocation { Default, None, HeaderArea, Tab }
    public enum TabLayoutStyle { Default, SingleRowAutoSize, SingleRowFixed, SingleRowFixedWithOverflow, SingleRowSizeToFit, MultiRowAutoSize }
    public enum TabOrientation { Default, TopLeft, TopRight, BottomLeft, BottomRight, LeftTop, LeftBottom, RightTop, RightBottom }
    public enum TabStyle { Default, Flat, VisualStudio2005, Office2007 }
    public enum TextOrientation { Default, Horizontal, Vertical }
}

namespace Infragistics.Win.UltraWinTabControl
{
    using Infragistics.Win.UltraWinTabs;

    public enum UltraTabControlStyle { Default, Flat, PropertyPage, Wizard, VisualStudio2005, Office2007Ribbon, Office2010 }
    public enum ViewStyle { Default, Standard, Office2003, Office2007, Office2010, VisualStudio2005 }

    public class UltraTabPageControl : TabPage
    {
        public UltraTab Tab { get; internal set; }
    }

    /// <summary>Holds controls shared by every tab; the stand-in keeps it off the tab strip.</summary>
    public class UltraTabSharedControlsPage : Panel { }

    public class UltraTab : Infragistics.Shared.KeyedSubObjectBase
    {
        private UltraTabPageControl page;
        private string text;
        private bool visible = true;
        internal UltraTabControl Owner;

        public UltraTab() { Appearance = new Appearance(); }
        public UltraTab(string key, string text) : this() { Key = key; Text = text; }

        public Appearance Appearance { get; set; }
        public UltraTabPageControl TabPage
        {
            get { return page; }
            set { page = value; if (page != null) { page.Tab = this; if (text != null) page.Text = text; } Owner?.Sync(); }
        }
        public string Text
        {
            get { return text ?? page?.Text; }
            set { text = value; if (page != null) page.Text = value; }
        }
        public bool Visible { get { return visible; } set { visible = value; Owner?.Sync(); } }
        public bool Selected { get { return Owner != null && Owner.SelectedTab == this; } set { if (value && Owner != null) Owner.SelectedTab = this; } }
        public int Index { get { return Owner == null ? -1 : Owner.Tabs.IndexOf(this); } }
    }

    public class UltraTabsCollection : IEnumerable<UltraTab>
    {
        private readonly List<UltraTab> tabs = new List<UltraTab>();
        private readonly UltraTabControl owner;
        internal UltraTabsCollection(UltraTabControl owner) { this.owner = owner; }

        public int Count { get { return tabs.Count; } }
        public UltraTab this[int index] { get { return tabs[index]; } }
        public UltraTab this[string key] { get { return tabs.Find(t => string.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase)); } }
        public int IndexOf(UltraTab tab) { return tabs.IndexOf(tab); }
        public bool Exists(string key) { return this[key] != null; }

        public UltraTab Add(string key, string text)
        {
            var tab = new UltraTab(key, text) { TabPage = new UltraTabPageControl() };
            Add(tab);
            return tab;
        }
        public void Add(UltraTab tab) { tab.Owner = owner; tabs.Add(tab); owner.Sync(); }
        public void AddRange(UltraTab[] range) { foreach (var t in range) { t.Owner = owner; tabs.Add(t); } owner.Sync(); }
        public void Remove(UltraTab tab) { tabs.Remove(tab); owner.Sync(); }
        public void Clear() { tabs.Clear(); owner.Sync(); }

        public IEnumerator<UltraTab> GetEnumerator() { return tabs.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return tabs.GetEnumerator(); }
    }

    public class SelectedTabChangedEventArgs : EventArgs
    {
        public SelectedTabChangedEventArgs(UltraTab tab) { Tab = tab; }
        public UltraTab Tab { get; private set; }
    }

    public class ActiveTabChangedEventArgs : EventArgs
    {
        public ActiveTabChangedEventArgs(UltraTab tab) { Tab = tab; }
        public UltraTab Tab { get; private set; }
    }

    public class UltraTabControl : TabControl, ISupportInitialize
    {
        private bool syncing;

        public UltraTabControl() { Tabs = new UltraTabsCollection(this); Appearance = new Appearance(); }

        public event EventHandler<SelectedTabChangedEventArgs> SelectedTabChanged;
        public event EventHandler<ActiveTabChangedEventArgs> ActiveTabChanged;

        public UltraTabsCollection Tabs { get; private set; }
        public UltraTabSharedControlsPage SharedControlsPage { get; set; }
        /// <summary>
        /// In this stub, Appearance and the look settings down to UseOsThemes are only stored and
        /// change nothing that is drawn. In Infragistics they set the tabs' colours, style, layout
        /// and orientation.
        /// </summary>
        public new Appearance Appearance { get; set; }
        public UltraTabControlStyle Style { get; set; }
        public ViewStyle ViewStyle { get; set; }
        public TabCloseButtonLocation CloseButtonLocation { get; set; }
        public TabLayoutStyle TabLayoutStyle { get; set; }
        public TabOrientation TabOrientation { get; set; }
        public TextOrientation TextOrientation { get; set; }
        public bool UseAppStyling { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }

        public new UltraTab SelectedTab
        {
            get { var p = base.SelectedTab as UltraTabPageControl; return p?.Tab; }
            set { if (value?.TabPage != null && TabPages.Contains(value.TabPage)) base.SelectedTab = value.TabPage; }
        }
        /// <summary>
        /// Here the active tab is always the selected one, and OnSelectedIndexChanged raises both
        /// changed events together. In Infragistics the active tab, which has the focus, can differ
        /// from the selected tab.
        /// </summary>
        public UltraTab ActiveTab { get { return SelectedTab; } set { SelectedTab = value; } }

        protected override Control.ControlCollection CreateControlsInstance() { return new TabControlCollection(this); }

        /// <summary>Shows the page of every visible tab, in the order of Tabs.</summary>
        internal void Sync()
        {
            if (syncing) return;
            syncing = true;
            try
            {
                var wanted = new List<TabPage>();
                foreach (var t in Tabs) if (t.Visible && t.TabPage != null) wanted.Add(t.TabPage);
                for (int i = TabPages.Count - 1; i >= 0; i--) if (!wanted.Contains(TabPages[i])) TabPages.RemoveAt(i);
                for (int i = 0; i < wanted.Count; i++)
                {
                    if (i < TabPages.Count && TabPages[i] == wanted[i]) continue;
                    if (TabPages.Contains(wanted[i])) TabPages.Remove(wanted[i]);
                    TabPages.Insert(i, wanted[i]);
                }
            }
            finally { syncing = false; }
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            var now = SelectedTab;
            SelectedTabChanged?.Invoke(this, new SelectedTabChangedEventArgs(now));
            ActiveTabChanged?.Invoke(this, new ActiveTabChangedEventArgs(now));
        }

        public void BeginInit() { }
        public void EndInit() { Sync(); }

        private class TabControlCollection : TabControl.ControlCollection
        {
            private readonly UltraTabControl owner;
            public TabControlCollection(UltraTabControl owner) : base(owner) { this.owner = owner; }
            public override void Add(Control value)
            {
                // Pages show once their tab is in Tabs; the shared page holds no tab of its own, and no other
                // control (an ErrorProvider's icon window for a page) has a place beside the pages here.
                if (!(value is TabPage)) return;
                if (value is UltraTabPageControl && !owner.syncing)
                {
                    bool known = false;
                    foreach (var t in owner.Tabs) if (t.TabPage == value) known = true;
                    if (!known) return;
                }
                base.Add(value);
            }
            public override void SetChildIndex(Control child, int newIndex) { if (Contains(child)) base.SetChildIndex(child, newIndex); }
        }
    }
}
