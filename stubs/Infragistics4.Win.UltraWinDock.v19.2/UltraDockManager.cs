// Stand-in for Infragistics.Win.UltraWinDock (Infragistics4.Win.UltraWinDock.v19.2): the dock
// manager, its panes and the docking-area controls the designer places on a form. Each docked
// area is a panel docked to its edge of the host form (its WindowDockingArea), showing its panes
// as the tabs of a TabControl, one tab per open pane with the pane's Text as caption; the
// DockableWindow that holds a pane's control is the tab's content. Unpinned (auto-hide) panes are
// shown docked like the others; a floating area is a tool window at its FloatingLocation.
// Closing a pane removes its tab (and hides the area when no pane is left open).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.Serialization.Formatters.Binary;
using System.Windows.Forms;
using Infragistics.Win.UltraWinTabs;

namespace Infragistics.Win.UltraWinDock
{
    public enum DockedLocation { DockedLeft, DockedRight, DockedTop, DockedBottom, Floating }
    public enum ChildPaneStyle { Default, HorizontalSplit, VerticalSplit, TabGroup, SlidingGroup }
    public enum Location { Top, Bottom, Left, Right }
    public enum DragWindowStyle { Default, Hatched, Outline, LayeredWindow }
    public enum WindowStyle { Default }

    public class ControlPaneEventArgs : EventArgs { }
    public delegate void ControlPaneEventHandler(object sender, ControlPaneEventArgs e);

    public class CancelablePaneEventArgs : CancelEventArgs { }
    public delegate void CancelablePaneEventHandler(object sender, CancelablePaneEventArgs e);

    public class PaneDisplayedEventArgs : EventArgs { }
    public delegate void PaneDisplayedEventHandler(object sender, PaneDisplayedEventArgs e);

    public class PaneHiddenEventArgs : EventArgs { }
    public delegate void PaneHiddenEventHandler(object sender, PaneHiddenEventArgs e);

    public class PaneButtonEventArgs : EventArgs { }
    public delegate void PaneButtonEventHandler(object sender, PaneButtonEventArgs e);

    public class AfterNavigatorClosedEventArgs : EventArgs { }
    public delegate void AfterNavigatorClosedEventHandler(object sender, AfterNavigatorClosedEventArgs e);

    /// <summary>What a pane allows and how its caption looks.</summary>
    public class PaneSettings
    {
        /// <summary>
        /// None of these settings is enforced here: the tabs offer no close, pin, drag or float, so
        /// the values only travel through SaveAsBinary and LoadFromBinary, whereas in Infragistics
        /// they allow or bar those actions on the pane.
        /// </summary>
        public DefaultableBoolean AllowClose { get; set; }
        public DefaultableBoolean AllowResize { get; set; }
        public DefaultableBoolean AllowDragging { get; set; }
        public DefaultableBoolean AllowFloating { get; set; }
        public DefaultableBoolean AllowDockAsTab { get; set; }
        public DefaultableBoolean AllowDockBottom { get; set; }
        public DefaultableBoolean AllowDockLeft { get; set; }
        public DefaultableBoolean AllowDockRight { get; set; }
        public DefaultableBoolean AllowDockTop { get; set; }
        public DefaultableBoolean AllowPin { get; set; }
        public UIElementBorderStyle BorderStyleCaption { get; set; }
        public Appearance CaptionAppearance { get; } = new Appearance();
        public Appearance ActiveCaptionAppearance { get; } = new Appearance();
    }

    /// <summary>Settings the manager gives its group panes.</summary>
    public class GroupSettings
    {
        public object TabAreaAppearance { get; set; }
        public Location TabLocation { get; set; }
        public TabStyle TabStyle { get; set; }
    }

    public class DockablePanesCollection : IEnumerable<DockablePaneBase>
    {
        private readonly List<DockablePaneBase> panes = new List<DockablePaneBase>();
        private readonly DockableGroupPane owner;
        internal DockablePanesCollection(DockableGroupPane owner) { this.owner = owner; }
        public int Count { get { return panes.Count; } }
        public DockablePaneBase this[int index] { get { return panes[index]; } }
        public void AddRange(DockablePaneBase[] range) { foreach (var p in range) { p.Parent = owner; panes.Add(p); } }
        internal void Remove(DockablePaneBase p) { panes.Remove(p); }
        internal void Insert(int index, DockablePaneBase p) { p.Parent = owner; panes.Insert(index, p); }
        public IEnumerator<DockablePaneBase> GetEnumerator() { return panes.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>A pane: a control pane, a group of panes, or a docked area.</summary>
    public abstract class DockablePaneBase
    {
        private string text;
        private bool closed;

        protected DockablePaneBase(Guid id) { Id = id; }

        public Guid Id { get; private set; }
        public string Key { get; set; }
        public DockableGroupPane Parent { get; internal set; }
        public PaneSettings Settings { get; } = new PaneSettings();
        private Size size;
        /// <summary>For a docked area, its width (left, right) or height (top, bottom) on the host.</summary>
        public Size Size
        {
            get
            {
                var area = this as DockAreaPane;
                return area != null && area.Host != null && area.FloatingForm == null && area.Host.IsHandleCreated ? area.Host.Size : size;
            }
            set
            {
                size = value;
                var area = this as DockAreaPane;
                if (area != null && area.Host != null && area.FloatingForm == null && !value.IsEmpty)
                {
                    if (area.Host.Dock == DockStyle.Left || area.Host.Dock == DockStyle.Right) area.Host.Width = value.Width; else area.Host.Height = value.Height;
                }
            }
        }
        public int Index { get { return Parent == null ? -1 : Parent.Panes.ToList().IndexOf(this); } }

        public string Text
        {
            get { return text; }
            set { text = value; Manager?.PaneChanged(this); }
        }

        public bool Closed
        {
            get { return closed; }
            set
            {
                if (closed == value) return;
                closed = value;
                var m = Manager;
                if (m == null) return;
                m.PaneChanged(this);
                if (closed) m.OnPaneHidden(); else m.OnPaneDisplayed();
            }
        }

        /// <summary>The docked area that holds this pane.</summary>
        public DockAreaPane DockAreaPane
        {
            get
            {
                DockablePaneBase p = this;
                while (p != null && !(p is DockAreaPane)) p = p.Parent;
                return (DockAreaPane)p;
            }
        }

        public UltraDockManager Manager { get { return DockAreaPane?.OwnerManager; } }

        /// <summary>Shown on screen: open, and in an open area of a shown host.</summary>
        public bool IsVisible
        {
            get
            {
                if (closed) return false;
                var area = DockAreaPane;
                return area != null && area.Host != null && area.Host.Visible;
            }
        }

        public override string ToString() { return Text ?? Key; }
    }

    /// <summary>The pane that shows one control.</summary>
    public class DockableControlPane : DockablePaneBase
    {
        /// <summary>
        /// All four placement arguments are ignored here; in Infragistics they record the pane's
        /// parent group and index for its floating and docked states.
        /// </summary>
        public DockableControlPane(Guid id, Guid floatingParentId, int floatingIndex, Guid dockedParentId, int dockedIndex) : base(id) { }

        public Control Control { get; set; }
        public Rectangle OriginalControlBounds { get; set; }
        public Size FlyoutSize { get; set; }
        public bool Pinned { get; set; } = true;
        internal DockableWindow Window;
    }

    /// <summary>A group of panes (split or tabbed).</summary>
    public class DockableGroupPane : DockablePaneBase
    {
        public DockableGroupPane(Guid id, Guid floatingParentId, int floatingIndex, Guid dockedParentId, int dockedIndex) : this(id) { }
        protected DockableGroupPane(Guid id) : base(id) { Panes = new DockablePanesCollection(this); }

        public DockablePanesCollection Panes { get; private set; }
        /// <summary>
        /// ChildPaneStyle is never read here: every control pane of an area becomes one flat tab,
        /// whereas Infragistics lays a group's children out split, tabbed or sliding by this style.
        /// </summary>
        public ChildPaneStyle ChildPaneStyle { get; set; }
        public int SelectedTabIndex { get; set; }

        internal IEnumerable<DockableControlPane> ControlPanes()
        {
            foreach (var p in Panes)
            {
                var c = p as DockableControlPane;
                if (c != null) yield return c;
                var g = p as DockableGroupPane;
                if (g != null) foreach (var cc in g.ControlPanes()) yield return cc;
            }
        }
    }

    /// <summary>A top-level area docked to an edge of the host, or floating.</summary>
    public class DockAreaPane : DockableGroupPane
    {
        public DockAreaPane(DockedLocation location, Guid id) : base(id) { DockedLocation = location; }

        public DockedLocation DockedLocation { get; set; }
        public Point FloatingLocation { get; set; }
        public Guid DockedBefore { get; set; }

        internal UltraDockManager OwnerManager;
        internal WindowDockingArea Host;
        internal TabControl Tabs;
        internal Form FloatingForm;
    }

    public class DockAreasCollection : IEnumerable<DockAreaPane>
    {
        private readonly List<DockAreaPane> areas = new List<DockAreaPane>();
        private readonly UltraDockManager manager;
        internal DockAreasCollection(UltraDockManager manager) { this.manager = manager; }
        public int Count { get { return areas.Count; } }
        public DockAreaPane this[int index] { get { return areas[index]; } }
        public void AddRange(DockAreaPane[] range)
        {
            foreach (var a in range) { a.OwnerManager = manager; areas.Add(a); }
            manager.Arrange();
        }
        public IEnumerator<DockAreaPane> GetEnumerator() { return areas.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>Every control pane of the manager, by position or by Key (any case).</summary>
    public class DockableControlPanesCollection : IEnumerable<DockableControlPane>
    {
        private readonly UltraDockManager manager;
        internal DockableControlPanesCollection(UltraDockManager manager) { this.manager = manager; }
        private List<DockableControlPane> All { get { return manager.DockAreas.SelectMany(a => a.ControlPanes()).ToList(); } }
        public int Count { get { return All.Count; } }
        public DockableControlPane this[int index] { get { return All[index]; } }
        public DockableControlPane this[string key]
        {
            get
            {
                var p = Find(key);
                if (p == null) throw new ArgumentException("No pane has the key '" + key + "'.", "key");
                return p;
            }
        }
        public bool Contains(string key) { return Find(key) != null; }
        private DockableControlPane Find(string key) { return All.FirstOrDefault(p => string.Equals(p.Key, key, StringComparison.OrdinalIgnoreCase)); }
        public IEnumerator<DockableControlPane> GetEnumerator() { return All.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>The dock manager: lays its areas out on HostControl and keeps them in step with the panes.</summary>
    public class UltraDockManager : Component, ISupportInitialize
    {
        private Control hostControl;
        private bool initializing;

        public UltraDockManager() { DockAreas = new DockAreasCollection(this); ControlPanes = new DockableControlPanesCollection(this); }
        public UltraDockManager(IContainer container) : this() { container?.Add(this); }

        public event ControlPaneEventHandler PaneActivate;
        public event ControlPaneEventHandler PaneDeactivate;
        public event PaneDisplayedEventHandler PaneDisplayed;
        public event PaneHiddenEventHandler PaneHidden;
        // The stand-in has no fly-outs, pane buttons, navigator or drag-to-float, so these four are never raised.
#pragma warning disable 67
        public event ControlPaneEventHandler AfterHideFlyout;
        public event CancelablePaneEventHandler BeforeToggleDockState;
        public event PaneButtonEventHandler AfterPaneButtonClick;
        public event AfterNavigatorClosedEventHandler AfterNavigatorClosed;
#pragma warning restore 67

        public DockAreasCollection DockAreas { get; private set; }
        public DockableControlPanesCollection ControlPanes { get; private set; }
        /// <summary>
        /// From here through WindowStyle the manager only stores what it is given, and no code here
        /// reads these values back; in Infragistics they shape the look of tabs, captions and
        /// splitters and the drag feedback.
        /// </summary>
        public Collection<Appearance> Appearances { get; } = new Collection<Appearance>();
        public GroupSettings DefaultGroupSettings { get; } = new GroupSettings();
        public PaneSettings DefaultPaneSettings { get; } = new PaneSettings();
        public bool CompressUnpinnedTabs { get; set; }
        public DragWindowStyle DragWindowStyle { get; set; }
        public string SettingsKey { get; set; }
        public object SplitterBarAppearance { get; set; }
        public int SplitterBarWidth { get; set; }
        public object UnpinnedTabAreaAppearance { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
        public WindowStyle WindowStyle { get; set; }

        public Control HostControl
        {
            get { return hostControl; }
            set { hostControl = value; Arrange(); }
        }

        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; Arrange(); }

        internal void OnPaneHidden() { PaneHidden?.Invoke(this, new PaneHiddenEventArgs()); }
        internal void OnPaneDisplayed() { PaneDisplayed?.Invoke(this, new PaneDisplayedEventArgs()); }

        /// <summary>Puts every area and its panes' windows in place on the host.</summary>
        internal void Arrange()
        {
            if (initializing || hostControl == null) return;
            foreach (var area in DockAreas)
            {
                var panes = area.ControlPanes().ToList();
                if (panes.Count == 0) { if (area.Tabs != null) ShowPanes(area); continue; }
                foreach (var pane in panes) TakeWindow(pane);
                if (area.Host == null)
                {
                    area.Host = panes.Select(p => p.Window.Parent as WindowDockingArea).FirstOrDefault(a => a != null);
                    if (area.Host == null)
                    {
                        area.Host = new WindowDockingArea { Owner = this };
                        hostControl.Controls.Add(area.Host);
                        // Behind the designer's own areas in the z-order, so it is docked as they are: inside the form's menu and tool strips.
                        int last = -1;
                        foreach (Control c in hostControl.Controls)
                            if (c is WindowDockingArea && c != area.Host) last = Math.Max(last, hostControl.Controls.GetChildIndex(c));
                        if (last >= 0) hostControl.Controls.SetChildIndex(area.Host, last + 1);
                    }
                    area.Tabs = new TabControl { Dock = DockStyle.Fill };
                    var tabs = area.Tabs;
                    tabs.Selected += (s, e) => { var p = e.TabPage?.Tag as DockableControlPane; if (p != null) { PaneActivate?.Invoke(this, new ControlPaneEventArgs()); OnPaneDisplayed(); } }; // a selected tab brings its pane into view
                    tabs.Deselected += (s, e) => { var p = e.TabPage?.Tag as DockableControlPane; if (p != null) PaneDeactivate?.Invoke(this, new ControlPaneEventArgs()); };
                }
                foreach (var pane in panes)
                {
                    if (pane.Window.Parent != null && !(pane.Window.Parent is TabPage)) pane.Window.Parent.Controls.Remove(pane.Window);
                }
                area.Host.Controls.Clear();
                area.Host.Controls.Add(area.Tabs);
                if (area.DockedLocation == DockedLocation.Floating)
                {
                    if (area.FloatingForm == null)
                    {
                        area.FloatingForm = new Form { FormBorderStyle = FormBorderStyle.SizableToolWindow, ShowInTaskbar = false, StartPosition = FormStartPosition.Manual };
                        area.FloatingForm.FormClosing += (s, e) => { if (e.CloseReason == CloseReason.UserClosing) { e.Cancel = true; foreach (var p in area.ControlPanes()) p.Closed = true; } };
                    }
                    area.Host.Dock = DockStyle.Fill;
                    area.FloatingForm.Controls.Add(area.Host);
                    area.FloatingForm.Location = area.FloatingLocation;
                    if (!area.Size.IsEmpty) area.FloatingForm.ClientSize = area.Size;
                }
                else
                {
                    area.Host.Dock = area.DockedLocation == DockedLocation.DockedLeft ? DockStyle.Left
                        : area.DockedLocation == DockedLocation.DockedRight ? DockStyle.Right
                        : area.DockedLocation == DockedLocation.DockedTop ? DockStyle.Top : DockStyle.Bottom;
                    if (!area.Size.IsEmpty)
                    {
                        if (area.Host.Dock == DockStyle.Left || area.Host.Dock == DockStyle.Right) area.Host.Width = area.Size.Width;
                        else area.Host.Height = area.Size.Height;
                    }
                }
                ShowPanes(area);
            }
            // Unpinned panes are shown docked, so the auto-hide strips stay empty.
            foreach (Control c in hostControl.Controls)
                if ((c is AutoHideControl || c is UnpinnedTabArea) && c.Controls.Count == 0) c.Visible = false;
        }

        /// <summary>Finds (or makes) the DockableWindow that holds the pane's control.</summary>
        private void TakeWindow(DockableControlPane pane)
        {
            if (pane.Window != null) return;
            var w = pane.Control?.Parent as DockableWindow;
            if (w == null)
            {
                w = new DockableWindow { Owner = this };
                if (pane.Control != null) { pane.Control.Parent?.Controls.Remove(pane.Control); w.Controls.Add(pane.Control); }
            }
            if (pane.Control != null && pane.Control.Dock == DockStyle.None) pane.Control.Dock = DockStyle.Fill;
            w.Dock = DockStyle.Fill;
            pane.Window = w;
        }

        /// <summary>One tab per open pane of the area; the area shows while any pane is open.</summary>
        private void ShowPanes(DockAreaPane area)
        {
            var tabs = area.Tabs;
            var open = area.ControlPanes().Where(p => !p.Closed).ToList();
            var selected = tabs.SelectedTab?.Tag;
            tabs.SuspendLayout();
            foreach (TabPage page in tabs.TabPages.Cast<TabPage>().ToList()) { page.Controls.Clear(); tabs.TabPages.Remove(page); }
            // A closed pane's window stays on the host, hidden, so its control keeps its form.
            foreach (var pane in area.ControlPanes().Where(p => p.Closed)) { pane.Window.Visible = false; area.Host.Controls.Add(pane.Window); }
            foreach (var pane in open)
            {
                pane.Window.Visible = true;
                var page = new TabPage(pane.Text ?? pane.Key ?? "") { Tag = pane };
                page.Controls.Add(pane.Window);
                tabs.TabPages.Add(page);
            }
            tabs.ResumeLayout();
            int index = open.FindIndex(p => p == selected);
            if (index < 0) index = Math.Min(Math.Max(area.SelectedTabIndex, 0), open.Count - 1);
            if (index >= 0) tabs.SelectedIndex = index;
            bool show = open.Count > 0;
            if (area.FloatingForm != null)
            {
                if (show && !area.FloatingForm.Visible)
                {
                    area.FloatingForm.Location = area.FloatingLocation;
                    area.FloatingForm.Show(hostControl.FindForm());
                }
                else if (!show) area.FloatingForm.Hide();
            }
            else area.Host.Visible = show;
        }

        internal void PaneChanged(DockablePaneBase pane)
        {
            var area = pane.DockAreaPane;
            if (area == null || area.Tabs == null) return;
            var control = pane as DockableControlPane;
            if (control != null && !pane.Closed && control.Window?.Parent is TabPage)
            {
                ((TabPage)control.Window.Parent).Text = pane.Text ?? pane.Key ?? "";
                return;
            }
            ShowPanes(area);
        }

        /// <summary>What a saved layout holds of an area or a pane: its place, size, state and settings.</summary>
        [Serializable]
        private class PaneState
        {
            public string Key, Text;
            public bool Closed, Pinned;
            public int Area, Index;
            public DockedLocation DockedLocation;
            public Size Size;
            public Point FloatingLocation;
            public DefaultableBoolean AllowClose, AllowResize, AllowDragging, AllowFloating, AllowDockAsTab, AllowDockBottom, AllowDockLeft, AllowDockRight, AllowDockTop, AllowPin;

            public PaneState(DockablePaneBase p, int area)
            {
                Key = p.Key; Text = p.Text; Closed = p.Closed; Area = area; Index = p.Index; Size = p.Size;
                var s = p.Settings;
                AllowClose = s.AllowClose; AllowResize = s.AllowResize; AllowDragging = s.AllowDragging; AllowFloating = s.AllowFloating; AllowDockAsTab = s.AllowDockAsTab;
                AllowDockBottom = s.AllowDockBottom; AllowDockLeft = s.AllowDockLeft; AllowDockRight = s.AllowDockRight; AllowDockTop = s.AllowDockTop; AllowPin = s.AllowPin;
            }

            public void ApplyTo(DockablePaneBase p)
            {
                var s = p.Settings;
                s.AllowClose = AllowClose; s.AllowResize = AllowResize; s.AllowDragging = AllowDragging; s.AllowFloating = AllowFloating; s.AllowDockAsTab = AllowDockAsTab;
                s.AllowDockBottom = AllowDockBottom; s.AllowDockLeft = AllowDockLeft; s.AllowDockRight = AllowDockRight; s.AllowDockTop = AllowDockTop; s.AllowPin = AllowPin;
                p.Size = Size;
            }
        }

        /// <summary>Writes, with the binary formatter, each area's edge, size and floating location, and each pane's key,
        /// caption, state, area and place in it, size and settings.</summary>
        public void SaveAsBinary(string fileName)
        {
            var areas = DockAreas.Select((a, i) => new PaneState(a, i) { DockedLocation = a.DockedLocation, FloatingLocation = a.FloatingLocation }).ToArray();
            var panes = ControlPanes.Select(p => new PaneState(p, DockAreas.ToList().IndexOf(p.DockAreaPane)) { Pinned = p.Pinned }).ToArray();
            using (var s = File.Create(fileName)) new BinaryFormatter().Serialize(s, new[] { areas, panes });
        }

        /// <summary>Reads back what SaveAsBinary wrote and shows the areas and panes as they were.</summary>
        public void LoadFromBinary(string fileName)
        {
            // Only files written by this stub's SaveAsBinary can be read, because the stream must
            // hold its private PaneState arrays; a layout saved by Infragistics' own SaveAsBinary
            // fails the cast.
            PaneState[][] saved;
            using (var s = File.OpenRead(fileName)) saved = (PaneState[][])new BinaryFormatter().Deserialize(s);
            foreach (var st in saved[0].Where(st => st.Area < DockAreas.Count))
            {
                var a = DockAreas[st.Area];
                st.ApplyTo(a);
                a.DockedLocation = st.DockedLocation;
                a.FloatingLocation = st.FloatingLocation;
            }
            foreach (var st in saved[1].Where(st => ControlPanes.Contains(st.Key)))
            {
                var p = ControlPanes[st.Key];
                if (st.Area >= 0 && st.Area < DockAreas.Count && (p.DockAreaPane != DockAreas[st.Area] || p.Index != st.Index))
                {
                    var to = p.DockAreaPane == DockAreas[st.Area] ? p.Parent : DockAreas[st.Area];
                    p.Parent.Panes.Remove(p);
                    to.Panes.Insert(Math.Min(st.Index, to.Panes.Count), p);
                }
                st.ApplyTo(p);
                p.Pinned = st.Pinned;
                p.Text = st.Text;
                p.Closed = st.Closed;
            }
            Arrange();
        }
    }

    /// <summary>The panel docked to an edge of the host that shows an area's panes.</summary>
    public class WindowDockingArea : Panel
    {
        public UltraDockManager Owner { get; set; }
    }

    /// <summary>The panel that holds one pane's control.</summary>
    public class DockableWindow : Panel
    {
        public UltraDockManager Owner { get; set; }
    }

    /// <summary>The strip along an edge of the host where unpinned panes show their tabs.</summary>
    public class UnpinnedTabArea : Panel
    {
        public UltraDockManager Owner { get; set; }
    }

    /// <summary>The fly-out that shows an unpinned pane.</summary>
    public class AutoHideControl : Panel
    {
        public UltraDockManager Owner { get; set; }
    }
}
