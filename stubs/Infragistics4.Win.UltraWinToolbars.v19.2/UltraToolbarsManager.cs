// Stand-in for Infragistics.Win.UltraWinToolbars (Infragistics4.Win.UltraWinToolbars.v19.2): the
// toolbars manager component and the dock areas along a form's edges where its toolbars stand,
// each a WinForms ToolStripPanel docked to its DockedPosition. The parts give the manager no
// tools, so it holds only the settings the designer writes.
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolbars
{
    public enum DockedPosition { Left, Right, Top, Bottom }
    public enum MenuAnimationStyle { Default }
    public enum ToolbarStyle { Default }
    public enum FormDisplayStyle { Default }

    public class UltraToolbarsManager : Component, ISupportInitialize
    {
        public UltraToolbarsManager() { }
        public UltraToolbarsManager(IContainer container) : this() { container?.Add(this); }

        public int DesignerFlags { get; set; }
        public MenuAnimationStyle MenuAnimationStyle { get; set; }
        public ToolbarStyle Style { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>The strip along one edge of the form that holds docked toolbars.</summary>
    public class UltraToolbarsDockArea : ToolStripPanel
    {
        private DockedPosition position;

        public UltraToolbarsDockArea() { DockedPosition = DockedPosition.Top; }

        public DockedPosition DockedPosition
        {
            get { return position; }
            set
            {
                position = value;
                Dock = value == DockedPosition.Left ? DockStyle.Left : value == DockedPosition.Right ? DockStyle.Right
                     : value == DockedPosition.Bottom ? DockStyle.Bottom : DockStyle.Top;
                Orientation = value == DockedPosition.Left || value == DockedPosition.Right ? Orientation.Vertical : Orientation.Horizontal;
            }
        }
    }
}
