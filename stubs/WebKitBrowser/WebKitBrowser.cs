// Stand-in for the WebKit .NET browser control (assembly WebKitBrowser, namespace WebKit), which is not
// to be had. 015's FrmWebKit and myIE place a WebKitBrowser, set its Url and context-menu flag, and
// handle Navigating and NewWindowRequest (the page's link to open elsewhere, which they may cancel).
// This one is a control holding WinForms' own WebBrowser: it shows the page and passes those events on;
// the link of a new-window request is the one the browser's status text names at that moment.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace WebKit
{
    public class NewWindowRequestEventArgs : CancelEventArgs
    {
        public NewWindowRequestEventArgs(string url) { Url = url; }
        public string Url { get; }
    }

    public delegate void NewWindowRequestEventHandler(object sender, NewWindowRequestEventArgs e);

    public class WebKitBrowser : Control
    {
        private readonly WebBrowser _browser;

        public event WebBrowserNavigatingEventHandler Navigating;
        public event NewWindowRequestEventHandler NewWindowRequest;

        public WebKitBrowser()
        {
            _browser = new WebBrowser { Dock = DockStyle.Fill, ScriptErrorsSuppressed = true };
            _browser.Navigating += (s, e) => Navigating?.Invoke(this, e);
            _browser.NewWindow += (s, e) =>
            {
                var args = new NewWindowRequestEventArgs(_browser.StatusText);
                NewWindowRequest?.Invoke(this, args);
                e.Cancel = args.Cancel;
            };
            Controls.Add(_browser);
        }

        [DefaultValue(null)]
        public Uri Url
        {
            get => _browser.Url;
            set { if (value != null) _browser.Url = value; }
        }

        public bool IsWebBrowserContextMenuEnabled
        {
            get => _browser.IsWebBrowserContextMenuEnabled;
            set => _browser.IsWebBrowserContextMenuEnabled = value;
        }

    }
}
