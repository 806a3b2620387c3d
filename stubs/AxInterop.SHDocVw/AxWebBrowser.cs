// Stand-in for the ActiveX Internet Explorer browser control's .NET wrapper (assembly AxInterop.SHDocVw,
// namespace AxSHDocVw), which needs COM and is not to be had. 015's frmSKbrow docks an AxWebBrowser in
// its form, sets its OcxState from the form's resources and handles BeforeNavigate2 and Enter (both
// handlers are empty). This one is the WinForms WebBrowser: BeforeNavigate2 is raised before each
// navigation (its arguments carry nothing the handler reads). Enter is raised when the control takes the
// focus, and Enabled is the control's own, as in the ActiveX wrapper (the WinForms browser refuses
// both). There is no COM control state to restore, so OcxState is kept as given (null when the
// resources hold none).
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxSHDocVw
{
    public class DWebBrowserEvents2_BeforeNavigate2Event
    {
    }

    public delegate void DWebBrowserEvents2_BeforeNavigate2EventHandler(object sender, DWebBrowserEvents2_BeforeNavigate2Event e);

    public class AxWebBrowser : WebBrowser, ISupportInitialize
    {
        public event DWebBrowserEvents2_BeforeNavigate2EventHandler BeforeNavigate2;

        public new bool Enabled { get { return ((Control)this).Enabled; } set { ((Control)this).Enabled = value; } }

        private EventHandler enter;
        public new event EventHandler Enter { add { enter += value; } remove { enter -= value; } }

        protected override void OnEnter(EventArgs e)
        {
            base.OnEnter(e);
            enter?.Invoke(this, e);
        }

        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        protected override void OnNavigating(WebBrowserNavigatingEventArgs e)
        {
            BeforeNavigate2?.Invoke(this, new DWebBrowserEvents2_BeforeNavigate2Event());
            base.OnNavigating(e);
        }
    }
}
