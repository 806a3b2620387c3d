// Stand-in for Infragistics.Win.Misc.UltraGroupBox, UltraExpandableGroupBox and
// UltraExpandableGroupBoxPanel (Infragistics4.Win.Misc.v19.2): WinForms group boxes showing their
// Appearance; the expandable one shrinks to its header when collapsed and grows back to ExpandedSize.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public enum GroupBoxViewStyle { Default, Office2000, Office2003, Office2007, XP, VisualStudio2005, Vista, Office2010, Office2013 }
    public enum GroupBoxBorderStyle { Default, None, Rectangular3D, RectangularSolid, RectangularInset, Rounded, RoundedSolid, HeaderSolid, HeaderDouble, Rectangular, RectangularSoft, Rounded4, RectangularShadow, RaisedSoft, Office2007 }
    public enum GroupBoxHeaderPosition { Default, TopInsideBorder, TopOnBorder, LeftInsideBorder, LeftOnBorder, RightInsideBorder, RightOnBorder, BottomInsideBorder, BottomOnBorder, LeftOutsideBorderTop }

    public class UltraGroupBox : GroupBox, ISupportInitialize
    {
        private readonly AppearanceHolder appearance;

        public UltraGroupBox() { appearance = new AppearanceHolder(this, SystemColors.Control, SystemColors.ControlText); }

        public Appearance Appearance { get { return appearance.Value; } set { appearance.Value = value; } }

        public Appearance ContentAreaAppearance { get; set; } = new Appearance();
        public Appearance HeaderAppearance { get; set; } = new Appearance();
        public GroupBoxViewStyle ViewStyle { get; set; }
        public GroupBoxBorderStyle BorderStyle { get; set; }
        public GroupBoxHeaderPosition HeaderPosition { get; set; }
        public bool UseAppStyling { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>The panel inside an expandable group box that holds its controls.</summary>
    public class UltraExpandableGroupBoxPanel : Panel
    {
        public UltraExpandableGroupBoxPanel() { Dock = DockStyle.Fill; }
    }

    public class UltraExpandableGroupBox : UltraGroupBox
    {
        private bool expanded = true;
        private Size expandedSize;
        private const int HeaderHeight = 20;

        public UltraExpandableGroupBox() { }

        public event EventHandler ExpandedStateChanged;

        public Appearance HeaderCollapsedAppearance { get; set; } = new Appearance();
        public Appearance HeaderExpandedAppearance { get; set; } = new Appearance();

        /// <summary>The size the box takes when expanded.</summary>
        public Size ExpandedSize
        {
            get { return expandedSize.IsEmpty ? Size : expandedSize; }
            set { expandedSize = value; if (expanded) Size = value; }
        }

        /// <summary>Collapsed, the box keeps only its header and hides its panel.</summary>
        public bool Expanded
        {
            get { return expanded; }
            set
            {
                if (expanded == value) return;
                if (expanded) expandedSize = Size;
                expanded = value;
                foreach (Control c in Controls) c.Visible = value;
                Size = value ? ExpandedSize : new Size(Width, HeaderHeight);
                ExpandedStateChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        /// <summary>A click on the header turns the box over.</summary>
        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            if (e.Y < HeaderHeight) Expanded = !Expanded;
        }
    }

    /// <summary>The resource strings of the assembly that an application may change.</summary>
    public static class Resources
    {
        public static Infragistics.Shared.ResourceCustomizer Customizer { get; } = new Infragistics.Shared.ResourceCustomizer();
    }
}
