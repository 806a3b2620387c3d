// Stand-in for the Internet Explorer COM interop assembly Interop.SHDocVw, which needs COM and is not to
// be had. 015's frmFinanicalInfo keeps a WithEvents field of type SHDocVw.WebBrowser, with handlers
// written for its NavigateComplete2, NewWindow2 and NewWindow3 events. Only the interface is needed:
// there is no COM object here to implement it.
namespace SHDocVw
{
    public delegate void DWebBrowserEvents2_NavigateComplete2EventHandler(object pDisp, ref object URL);
    public delegate void DWebBrowserEvents2_NewWindow2EventHandler(ref object ppDisp, ref bool Cancel);
    public delegate void DWebBrowserEvents2_NewWindow3EventHandler(ref object ppDisp, ref bool Cancel, uint dwFlags, string bstrUrlContext, string bstrUrl);

    public interface WebBrowser
    {
        event DWebBrowserEvents2_NavigateComplete2EventHandler NavigateComplete2;
        event DWebBrowserEvents2_NewWindow2EventHandler NewWindow2;
        event DWebBrowserEvents2_NewWindow3EventHandler NewWindow3;
    }
}
