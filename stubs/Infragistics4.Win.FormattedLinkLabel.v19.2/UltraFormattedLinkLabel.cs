// Stand-in for Infragistics.Win.FormattedLinkLabel (Infragistics4.Win.FormattedLinkLabel.v19.2):
// a WinForms LinkLabel whose link, active-link and visited-link colours come from the ForeColor of
// its three appearances; LinkClicked hands over the clicked text and lets the handler stop the
// link from being opened (OpenLink), else a link that names a target (LinkData) is opened.
using System;
using System.Diagnostics;
using System.Windows.Forms;

namespace Infragistics.Win.FormattedLinkLabel
{
    public class LinkClickedEventArgs : EventArgs
    {
        public LinkClickedEventArgs(string linkText, string linkRef) { LinkText = linkText; LinkRef = linkRef; OpenLink = true; }
        public string LinkText { get; private set; }
        public string LinkRef { get; set; }
        public bool OpenLink { get; set; }
    }
    public delegate void LinkClickedEventHandler(object sender, LinkClickedEventArgs e);

    public class UltraFormattedLinkLabel : LinkLabel
    {
        public UltraFormattedLinkLabel()
        {
            LinkAppearance.Changed += (s, e) => { if (!LinkAppearance.ForeColor.IsEmpty) LinkColor = LinkAppearance.ForeColor; };
            ActiveLinkAppearance.Changed += (s, e) => { if (!ActiveLinkAppearance.ForeColor.IsEmpty) ActiveLinkColor = ActiveLinkAppearance.ForeColor; };
            VisitedLinkAppearance.Changed += (s, e) => { if (!VisitedLinkAppearance.ForeColor.IsEmpty) VisitedLinkColor = VisitedLinkAppearance.ForeColor; };
            base.LinkClicked += (s, e) =>
            {
                var link = e.Link;
                string text = link != null && link.Length > 0 && link.Start + link.Length <= Text.Length ? Text.Substring(link.Start, link.Length) : Text;
                var args = new LinkClickedEventArgs(text, link?.LinkData as string);
                LinkClicked?.Invoke(this, args);
                if (link != null) link.Visited = true;
                if (args.OpenLink && !string.IsNullOrEmpty(args.LinkRef)) Process.Start(args.LinkRef);
            };
        }

        public new event LinkClickedEventHandler LinkClicked;

        public Appearance LinkAppearance { get; } = new Appearance();
        public Appearance ActiveLinkAppearance { get; } = new Appearance();
        public Appearance VisitedLinkAppearance { get; } = new Appearance();
    }
}
