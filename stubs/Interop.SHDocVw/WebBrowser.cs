// Stand-in for the Internet Explorer COM interop assembly Interop.SHDocVw, which needs COM and is not to
// be had. 015's frmFinanicalInfo keeps a WithEvents field of type SHDocVw.WebBrowser (its handlers for
// the browser's events are joined to none of them). Only the type is needed: there is no COM object here
// to implement it.
namespace SHDocVw
{
    public interface WebBrowser
    {
    }
}
