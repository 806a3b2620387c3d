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

        /// <summary>The client area takes the panel's size as soon as the panel is sized, even while their layout is
        /// suspended, as the library's does: children anchored to its right or bottom keep their designed gaps.</summary>
        protected override void OnSizeChanged(EventArgs e)
        {
            if (ClientArea != null && ClientArea.Dock == DockStyle.Fill) ClientArea.Bounds = DisplayRectangle;
            base.OnSizeChanged(e);
        }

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

    /// <summary>Shows a control as a pop-up window at a point on the screen, until it is clicked away. The pop-up takes
    /// neither the activation nor the keyboard: keys go to the control that the program focuses, in the pop-up or in the
    /// form that opened it.</summary>
    public class UltraPopupControlContainer : System.ComponentModel.Component
    {
        private PopupWindow window;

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
        public bool IsDisplayed { get { return window != null && window.Visible; } }

        public void Show(Control owner, Point location)
        {
            if (PopupControl == null) return;
            if (window == null) window = new PopupWindow(this);
            if (PopupControl.Parent != window) window.Controls.Add(PopupControl);
            PopupControl.Visible = true;
            PopupControl.Location = Point.Empty; // at the pop-up's corner, not where the form's designer put it
            window.ClientSize = PopupControl.Size;
            window.Location = location;
            if (!window.Visible)
            {
                window.Show();
                Application.AddMessageFilter(window);
            }
        }

        public void Show() { Show(null, Cursor.Position); }

        public void Close()
        {
            if (!IsDisplayed) return;
            window.Hide();
            Closed?.Invoke(this, EventArgs.Empty);
            Application.RemoveMessageFilter(window); // after Closed, whose handlers' messages it still sees; one reopened there keeps its own
        }

        /// <summary>The pop-up window goes with the container, as the form that holds it is disposed.</summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && window != null) { Application.RemoveMessageFilter(window); window.Dispose(); window = null; }
            base.Dispose(disposing);
        }

        /// <summary>A borderless top-level window, shown without activation and without taking the focus, that closes its
        /// container on a mouse press outside it.</summary>
        private sealed class PopupWindow : Control, IMessageFilter
        {
            private readonly UltraPopupControlContainer container;

            public PopupWindow(UltraPopupControlContainer container)
            {
                this.container = container;
                Visible = false;
                SetTopLevel(true);
            }

            protected override CreateParams CreateParams
            {
                get
                {
                    CreateParams cp = base.CreateParams;
                    cp.Style = unchecked((int)0x82000000); // WS_POPUP | WS_CLIPCHILDREN
                    cp.ExStyle |= 0x08000088; // WS_EX_NOACTIVATE | WS_EX_TOOLWINDOW | WS_EX_TOPMOST
                    return cp;
                }
            }

            protected override void WndProc(ref Message m)
            {
                if (m.Msg == 0x21) { m.Result = (IntPtr)3; return; } // WM_MOUSEACTIVATE: MA_NOACTIVATE
                base.WndProc(ref m);
            }

            public bool PreFilterMessage(ref Message m)
            {
                // a button pressed in the client or frame area (WM_xBUTTONDOWN, WM_NCxBUTTONDOWN) of another window
                bool press = m.Msg == 0x201 || m.Msg == 0x204 || m.Msg == 0x207 || m.Msg == 0xA1 || m.Msg == 0xA4 || m.Msg == 0xA7;
                // a button released while the container closes is held until the press that closed it has reached its control:
                // a handler of Closed that lets messages run (DoEvents) would hand the control the release before its press
                if (closing && (m.Msg == 0x202 || m.Msg == 0x205 || m.Msg == 0x208)) { heldUp = m; return true; }
                if (press)
                {
                    Control target = Control.FromChildHandle(m.HWnd);
                    if (target == null || (target != this && !Contains(target)))
                    {
                        closing = true;
                        container.Close();
                        closing = false;
                        if (heldUp.HasValue) { Message up = heldUp.Value; heldUp = null; BeginInvoke(new Action(() => Deliver(up))); }
                    }
                }
                return false;
            }

            private bool closing;
            private Message? heldUp;
            private static readonly System.Reflection.MethodInfo wndProc = typeof(Control).GetMethod("WndProc", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);

            private static void Deliver(Message up)
            {
                Control to = Control.FromHandle(up.HWnd);
                if (to != null && !to.IsDisposed) wndProc.Invoke(to, new object[] { up });
            }
        }
    }
}
