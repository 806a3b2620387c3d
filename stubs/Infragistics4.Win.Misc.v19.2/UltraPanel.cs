// Stand-in for Infragistics.Win.Misc.UltraPanel (Infragistics4.Win.Misc.v19.2): a WinForms Panel
// whose child controls go into its ClientArea, a panel filling it.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraPanel : Panel, System.ComponentModel.ISupportInitialize
    {
        private readonly AppearanceHolder appearance;

        public UltraPanel()
        {
            ClientArea = new Panel { Dock = DockStyle.Fill };
            Controls.Add(ClientArea);
            appearance = new AppearanceHolder(this, SystemColors.Control, SystemColors.ControlText);
        }

        public Panel ClientArea { get; private set; }

        public Appearance Appearance { get { return appearance.Value; } set { appearance.Value = value; } }

        private UIElementBorderStyle borderStyle;
        /// <summary>The panel's border: none, a sunken one for the inset styles, else a line.</summary>
        public new UIElementBorderStyle BorderStyle
        {
            get { return borderStyle; }
            set
            {
                borderStyle = value;
                base.BorderStyle = value == UIElementBorderStyle.Default || value == UIElementBorderStyle.None ? System.Windows.Forms.BorderStyle.None
                    : value == UIElementBorderStyle.Inset || value == UIElementBorderStyle.InsetSoft ? System.Windows.Forms.BorderStyle.Fixed3D
                    : System.Windows.Forms.BorderStyle.FixedSingle;
            }
        }
        public bool UseAppStyling { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>Shows a control as a pop-up window at a point on the screen, until it is clicked away.</summary>
    public class UltraPopupControlContainer : System.ComponentModel.Component
    {
        private ToolStripDropDown dropDown;
        private ToolStripControlHost host;

        public UltraPopupControlContainer() { }
        public UltraPopupControlContainer(System.ComponentModel.IContainer container) { container?.Add(this); }

        private Control popupControl;
        /// <summary>The control that Show shows in the pop-up window; it is kept out of sight where its form put it.</summary>
        public Control PopupControl
        {
            get { return popupControl; }
            set { popupControl = value; if (value != null) value.Visible = false; }
        }
        /// <summary>Raised when the pop-up window closes.</summary>
        public event EventHandler Closed;
        public bool IsDisplayed { get { return dropDown != null && dropDown.Visible; } }

        public void Show(Control owner, Point location)
        {
            if (PopupControl == null) return;
            if (dropDown == null || host == null || host.Control != PopupControl)
            {
                // One drop-down holds the pop-up control for the container's life; it is shown and closed again.
                dropDown = new ToolStripDropDown { Padding = Padding.Empty, AutoClose = true };
                host = new ToolStripControlHost(PopupControl) { Margin = Padding.Empty, Padding = Padding.Empty, AutoSize = false };
                dropDown.Items.Add(host);
                dropDown.Closed += (s, e) => Closed?.Invoke(this, EventArgs.Empty);
            }
            PopupControl.Visible = true;
            PopupControl.Location = Point.Empty; // at the pop-up's corner, not where the form's designer put it
            host.Size = PopupControl.Size;
            dropDown.Show(location);
        }

        public void Show() { Show(null, Cursor.Position); }

        public void Close() { if (dropDown != null) dropDown.Close(); }
    }
}
