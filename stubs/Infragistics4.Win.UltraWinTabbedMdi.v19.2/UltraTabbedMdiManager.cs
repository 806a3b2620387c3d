// Stand-in for Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager (Infragistics4.Win.UltraWinTabbedMdi.v19.2):
// the component that shows the children of an MDI parent as tabs. While enabled, the stand-in shows
// each child the parent activates as a tab page: in its Normal state, filling the MDI area (a form its
// manager tabs is not maximised; the stand-in keeps its caption, the close button a tab would give);
// disabled, the children are free windows again. Also the tab
// settings it keeps, MdiTab (a child form's tab) and MdiTabEventArgs.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabbedMdi
{
    public class UltraTabbedMdiManager : Component, ISupportInitialize
    {
        private Form mdiParent;

        public UltraTabbedMdiManager() { }
        public UltraTabbedMdiManager(IContainer container) { container?.Add(this); }

        private bool enabled = true;
        /// <summary>Enabled shows the children as tab pages, disabled gives them back their places: once the change that
        /// set it has settled, as a child's Resize handler may set it while the child is being moved, which then ends at
        /// the bounds it was moved to.</summary>
        public bool Enabled
        {
            get { return enabled; }
            set { enabled = value; Application.Idle -= PlaceAll; Application.Idle += PlaceAll; }
        }
        private void PlaceAll(object sender, EventArgs e)
        {
            Application.Idle -= PlaceAll;
            if (mdiParent != null) foreach (var f in mdiParent.MdiChildren) { if (maximised.Contains(f) && f.WindowState == FormWindowState.Normal) Renormalise(f); Place(f); }
            maximised.Clear();
        }
        /// <summary>Children seen maximised since the last view switch, and each child's bounds in its Normal state before.
        /// Mono hides a child's caption buttons when it maximises it, after its Resize handlers ran, and ends at the
        /// maximised bounds, so a handler that sets it Normal again from there (and switches the view) leaves a Normal
        /// child over the whole MDI area, its caption above it, whose close, minimize and maximize buttons do nothing.</summary>
        private readonly HashSet<Form> maximised = new HashSet<Form>();
        private readonly Dictionary<Form, Rectangle> normal = new Dictionary<Form, Rectangle>();
        private void ChildBoundsChanged(object sender, EventArgs e)
        {
            var f = (Form)sender;
            if (f.WindowState == FormWindowState.Maximized) maximised.Add(f);
            else if (f.WindowState == FormWindowState.Normal && !maximised.Contains(f)) normal[f] = f.Bounds;
        }
        private void ChildClosed(object sender, FormClosedEventArgs e) { normal.Remove((Form)sender); maximised.Remove((Form)sender); }
        /// <summary>Passes the child through Minimized back to Normal, where Mono shows its caption buttons again, at its
        /// bounds before it was maximised.</summary>
        private void Renormalise(Form f)
        {
            var bounds = normal.ContainsKey(f) ? normal[f] : f.Bounds;
            f.WindowState = FormWindowState.Minimized;
            f.WindowState = FormWindowState.Normal;
            f.Bounds = bounds;
        }
        public Appearance Appearance { get; set; } = new Appearance();
        public string SettingsKey { get; set; }
        public bool UseMnemonics { get; set; }
        public ViewStyle ViewStyle { get; set; }
        public MdiTabGroupSettings TabGroupSettings { get; } = new MdiTabGroupSettings();
        public MdiTabSettings TabSettings { get; } = new MdiTabSettings();
        /// <summary>Puts the tab groups back to the default orientation.</summary>
        public void ResetOrientation() { TabGroupSettings.TabOrientation = Infragistics.Win.UltraWinTabs.TabOrientation.Default; }

        private int updating;
        /// <summary>Between BeginUpdate and EndUpdate activated children are left as they are; the update's end places them all.</summary>
        public void BeginUpdate() { updating++; }
        public void EndUpdate() { if (updating > 0 && --updating == 0 && mdiParent != null) foreach (var f in mdiParent.MdiChildren) Place(f); }

        /// <summary>The tab of a child form of the MDI parent, or null.</summary>
        public MdiTab TabFromForm(Form form) { return form != null && mdiParent != null && form.MdiParent == mdiParent ? new MdiTab(form) : null; }

        public Form MdiParent
        {
            get { return mdiParent; }
            set
            {
                if (mdiParent != null) mdiParent.MdiChildActivate -= ChildActivated;
                mdiParent = value;
                if (mdiParent != null) mdiParent.MdiChildActivate += ChildActivated;
            }
        }

        private void ChildActivated(object sender, EventArgs e)
        {
            var child = mdiParent.ActiveMdiChild;
            if (child != null)
            {
                child.Move -= ChildBoundsChanged; child.Move += ChildBoundsChanged; child.Resize -= ChildBoundsChanged; child.Resize += ChildBoundsChanged;
                child.FormClosed -= ChildClosed; child.FormClosed += ChildClosed;
                ChildBoundsChanged(child, e);
            }
            if (updating == 0 && child != null) Place(child);
        }
        private void AreaResized(object sender, EventArgs e) { foreach (var f in ((MdiClient)sender).MdiChildren) if (untabbed.ContainsKey(f)) Place(f); }

        /// <summary>Each tabbed child's bounds as a free window.</summary>
        private readonly Dictionary<Form, Rectangle> untabbed = new Dictionary<Form, Rectangle>();
        /// <summary>While enabled, shows the child as a tab page filling the MDI area; else gives a tabbed child its place back.</summary>
        private void Place(Form f)
        {
            var area = f.Parent as MdiClient;
            if (enabled && area != null && !f.IsDisposed)
            {
                if (f.WindowState != FormWindowState.Normal) f.WindowState = FormWindowState.Normal;
                if (!untabbed.ContainsKey(f)) { untabbed[f] = f.Bounds; f.FormClosed += (s, e) => untabbed.Remove(f); }
                area.Resize -= AreaResized; area.Resize += AreaResized;   // the tab pages follow the MDI area's size
                f.Bounds = area.ClientRectangle;
            }
            else if (!enabled && untabbed.ContainsKey(f)) { f.Bounds = untabbed[f]; untabbed.Remove(f); }
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    public enum ViewStyle { Default, Standard, Office2003, VisualStudio2005, Office2007, Office2010, Office2013, VisualStudio2012 }
    public enum DefaultableTabScrollButtons { Default, None, Always, Automatic, FirstLast, NextPrevious, NextPagePreviousPage }

    public class MdiTabGroupSettings
    {
        public UIElementButtonStyle ButtonStyle { get; set; }
        public UIElementButtonStyle TabButtonStyle { get; set; }
        public Infragistics.Win.UltraWinTabs.TabCloseButtonLocation CloseButtonLocation { get; set; }
        public Infragistics.Win.UltraWinTabs.TabOrientation TabOrientation { get; set; }
        public DefaultableTabScrollButtons ScrollButtons { get; set; }
        public int SpaceAfterTabs { get; set; }
    }

    public class MdiTabSettings
    {
        public Appearance ActiveTabAppearance { get; set; } = new Appearance();
    }

    /// <summary>The tab of one MDI child form.</summary>
    public class MdiTab
    {
        public MdiTab(Form form) { Form = form; }
        public Form Form { get; private set; }
        public string Text { get { return Form.Text; } }
        /// <summary>Whether the tab's form is the parent's active child.</summary>
        public bool IsFormActive { get { return Form.MdiParent != null && Form.MdiParent.ActiveMdiChild == Form; } }
        public void Close() { Form.Close(); }
        public void Activate() { Form.Activate(); }
    }

    public class MdiTabEventArgs : EventArgs
    {
        public MdiTabEventArgs(MdiTab tab) { Tab = tab; }
        public MdiTab Tab { get; private set; }
    }
}
