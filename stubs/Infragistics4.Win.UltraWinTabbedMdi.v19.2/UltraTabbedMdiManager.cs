// Stand-in for Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager (Infragistics4.Win.UltraWinTabbedMdi.v19.2):
// the component that shows the children of an MDI parent as tabs. While enabled, the stand-in shows
// each child the parent activates maximised, one at a time, as a tab page would be.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabbedMdi
{
    public class UltraTabbedMdiManager : Component, ISupportInitialize
    {
        private Form mdiParent;

        public UltraTabbedMdiManager() { }
        public UltraTabbedMdiManager(IContainer container) { container?.Add(this); }

        public bool Enabled { get; set; } = true;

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
            if (Enabled && child != null && child.WindowState != FormWindowState.Maximized) child.WindowState = FormWindowState.Maximized;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
