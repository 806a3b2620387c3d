// Stand-in for Infragistics.Win.Misc.UltraDesktopAlert and its show-window info, buttons and event
// arguments (Infragistics4.Win.Misc.v19.2): each Show opens a small borderless, top-most window at a
// corner of the screen with the caption, text, footer, image and alert buttons it is given; windows
// shown while others are open stack above them. A window closes on its close button (Manual), after
// AutoCloseDelay milliseconds when AutoClose is on (AutoClose), or by CloseAll; DesktopAlertClosing
// may cancel it. Links (caption, text when TreatTextAsLink) raise DesktopAlertLinkClicked.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using LinkClickedEventArgs = Infragistics.Win.FormattedLinkLabel.LinkClickedEventArgs;

namespace Infragistics.Win.Misc
{
    public enum DesktopAlertStyle { Default, Office2007, WindowsLive, Office2013 }
    public enum MultipleWindowDisplayStyle { Default, Cascade, Tiled, None }
    public enum AnimationStyle { Default, None, Fade, Scroll }
    public enum AnimationSpeed { Default, Slow, Medium, Fast }
    public enum ScreenPosition { Default, BottomRight, BottomLeft, TopRight, TopLeft }
    public enum DesktopAlertLinkType { Caption, Text, Footer }
    public enum DesktopAlertCloseReason { Manual, AutoClose, CloseAll, Programmatic }

    public class UltraDesktopAlertButton
    {
        public UltraDesktopAlertButton(string key) { Key = key; }
        public string Key { get; private set; }
        public Appearance Appearance { get; set; } = new Appearance();
        public string ToolTipText { get; set; }
        public bool Visible { get; set; } = true;
    }

    public class DesktopAlertButtonsCollection : IEnumerable<UltraDesktopAlertButton>
    {
        private readonly List<UltraDesktopAlertButton> buttons = new List<UltraDesktopAlertButton>();
        public int Count { get { return buttons.Count; } }
        public UltraDesktopAlertButton this[int index] { get { return buttons[index]; } }
        public UltraDesktopAlertButton this[string key] { get { return buttons.Find(b => string.Equals(b.Key, key, StringComparison.OrdinalIgnoreCase)); } }
        public UltraDesktopAlertButton Add(string key) { var b = new UltraDesktopAlertButton(key); buttons.Add(b); return b; }
        public void Remove(UltraDesktopAlertButton button) { buttons.Remove(button); }
        public void Clear() { buttons.Clear(); }
        public IEnumerator<UltraDesktopAlertButton> GetEnumerator() { return buttons.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return buttons.GetEnumerator(); }
    }

    /// <summary>The alert buttons one window shows; empty means all of the alert's buttons.</summary>
    public class VisibleAlertButtonsCollection : IEnumerable<UltraDesktopAlertButton>
    {
        private readonly List<UltraDesktopAlertButton> buttons = new List<UltraDesktopAlertButton>();
        internal bool Initialized { get; private set; }
        public int Count { get { return buttons.Count; } }
        public void InitializeFrom(UltraDesktopAlert alert) { buttons.Clear(); buttons.AddRange(alert.AlertButtons); Initialized = true; }
        public void Add(UltraDesktopAlertButton button) { buttons.Add(button); Initialized = true; }
        public void Remove(UltraDesktopAlertButton button) { buttons.Remove(button); Initialized = true; }
        public void Clear() { buttons.Clear(); Initialized = true; }
        public IEnumerator<UltraDesktopAlertButton> GetEnumerator() { return buttons.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return buttons.GetEnumerator(); }
    }

    /// <summary>What one alert window shows.</summary>
    public class UltraDesktopAlertShowWindowInfo
    {
        public UltraDesktopAlertShowWindowInfo() { }
        public UltraDesktopAlertShowWindowInfo(string caption, string text) { Caption = caption; Text = text; }
        public string Key { get; set; }
        public string Caption { get; set; }
        public string Text { get; set; }
        public string FooterText { get; set; }
        public Image Image { get; set; }
        public Stream Sound { get; set; }
        public ScreenPosition ScreenPosition { get; set; }
        public object Data { get; set; }
        public VisibleAlertButtonsCollection VisibleAlertButtons { get; } = new VisibleAlertButtonsCollection();
    }

    /// <summary>An open alert window, as the events hand it over.</summary>
    public class DesktopAlertWindowInfo
    {
        internal DesktopAlertWindowInfo(UltraDesktopAlertShowWindowInfo info, Form window) { ShowWindowInfo = info; Window = window; }
        public UltraDesktopAlertShowWindowInfo ShowWindowInfo { get; private set; }
        public string Key { get { return ShowWindowInfo.Key; } }
        public object Data { get { return ShowWindowInfo.Data; } }
        internal Form Window { get; private set; }
    }

    public class AlertButtonClickedEventArgs : EventArgs
    {
        public AlertButtonClickedEventArgs(UltraDesktopAlertButton button) { Button = button; CloseWindow = true; }
        public UltraDesktopAlertButton Button { get; private set; }
        public bool CloseWindow { get; set; }
    }
    public delegate void AlertButtonClickedHandler(object sender, AlertButtonClickedEventArgs e);

    public class DesktopAlertLinkClickedEventArgs : EventArgs
    {
        public DesktopAlertLinkClickedEventArgs(DesktopAlertLinkType linkType, LinkClickedEventArgs linkClickedArgs)
        { LinkType = linkType; LinkClickedArgs = linkClickedArgs; CloseWindow = true; }
        public DesktopAlertLinkType LinkType { get; private set; }
        public LinkClickedEventArgs LinkClickedArgs { get; private set; }
        public bool CloseWindow { get; set; }
    }
    public delegate void DesktopAlertLinkClickedHandler(object sender, DesktopAlertLinkClickedEventArgs e);

    public class DesktopAlertClosingEventArgs : CancelEventArgs
    {
        public DesktopAlertClosingEventArgs(DesktopAlertCloseReason closeReason) { CloseReason = closeReason; }
        public DesktopAlertCloseReason CloseReason { get; private set; }
    }
    public delegate void DesktopAlertClosingHandler(object sender, DesktopAlertClosingEventArgs e);

    public class UltraDesktopAlert : Component, ISupportInitialize
    {
        private readonly List<DesktopAlertWindowInfo> open = new List<DesktopAlertWindowInfo>();

        public UltraDesktopAlert() { }
        public UltraDesktopAlert(IContainer container) { container?.Add(this); }

        public event AlertButtonClickedHandler AlertButtonClicked;
        public event DesktopAlertLinkClickedHandler DesktopAlertLinkClicked;
        public event DesktopAlertClosingHandler DesktopAlertClosing;

        public Appearance Appearance { get; set; } = new Appearance();
        public Appearance ButtonAppearance { get; set; } = new Appearance();
        public Appearance CaptionAppearance { get; set; } = new Appearance();
        public Appearance CaptionAreaAppearance { get; set; } = new Appearance();
        public Appearance TextAppearance { get; set; } = new Appearance();
        public Appearance FooterTextAppearance { get; set; } = new Appearance();
        /// <summary>
        /// In this stub GripAreaAppearance and CaptionAreaAppearance are never applied, nor is
        /// MainImageAreaBorderColor; the library paints those parts of the window with them.
        /// </summary>
        public Appearance GripAreaAppearance { get; set; } = new Appearance();
        public DesktopAlertButtonsCollection AlertButtons { get; } = new DesktopAlertButtonsCollection();
        public DefaultableBoolean AutoClose { get; set; }
        /// <summary>Milliseconds an alert stays open when AutoClose is on.</summary>
        public int AutoCloseDelay { get; set; } = 7000;
        public DefaultableBoolean TreatTextAsLink { get; set; }
        public DefaultableBoolean TreatCaptionAsLink { get; set; }
        /// <summary>
        /// AllowMove is only stored here, and windows of this stub cannot be dragged; the library
        /// lets the user move an alert when this allows it.
        /// </summary>
        public DefaultableBoolean AllowMove { get; set; }
        /// <summary>
        /// Cascade and Tiled place windows the same way in this stub, stacked in one column at the
        /// chosen corner, and any value but None stacks; the library arranges cascaded and tiled
        /// windows differently.
        /// </summary>
        public MultipleWindowDisplayStyle MultipleWindowDisplayStyle { get; set; }
        /// <summary>
        /// Style and UseAppStyling are only stored here, so every window looks the same; the
        /// library changes the window's look by them.
        /// </summary>
        public DesktopAlertStyle Style { get; set; }
        public Color MainImageAreaBorderColor { get; set; }
        /// <summary>
        /// The animation settings are only stored in this stub, which shows and closes windows at
        /// once; the library fades or scrolls alerts in and out at the chosen speed.
        /// </summary>
        public AnimationStyle AnimationStyleShow { get; set; }
        public AnimationStyle AnimationStyleAutoClose { get; set; }
        public AnimationSpeed AnimationSpeed { get; set; }
        public float Opacity { get; set; } = 1f;
        public bool UseAppStyling { get; set; }

        public DesktopAlertWindowInfo Show(string caption, string text) { return Show(new UltraDesktopAlertShowWindowInfo(caption, text)); }
        public DesktopAlertWindowInfo Show(string caption, string text, string footerText) { return Show(new UltraDesktopAlertShowWindowInfo(caption, text) { FooterText = footerText }); }

        public DesktopAlertWindowInfo Show(UltraDesktopAlertShowWindowInfo info)
        {
            var window = new Form
            {
                FormBorderStyle = FormBorderStyle.None, ShowInTaskbar = false, TopMost = true, StartPosition = FormStartPosition.Manual,
                Size = new Size(320, 120), Opacity = Opacity > 0 ? Opacity : 1
            };
            var winInfo = new DesktopAlertWindowInfo(info, window);
            Appearance.ApplyTo(window, SystemColors.Info, SystemColors.InfoText);

            var caption = Link(info.Caption ?? "", TreatCaptionAsLink != DefaultableBoolean.False, DesktopAlertLinkType.Caption, winInfo);
            caption.Font = new Font(window.Font, FontStyle.Bold);
            caption.SetBounds(8, 4, 280, 20);
            CaptionAppearance.ApplyTo(caption, window.BackColor, window.ForeColor);
            var close = new Button { Text = "x", FlatStyle = FlatStyle.Flat, Bounds = new Rectangle(294, 2, 22, 20) };
            close.Click += (s, e) => CloseWindow(winInfo, DesktopAlertCloseReason.Manual);
            window.Controls.Add(caption);
            window.Controls.Add(close);

            int left = 8;
            if (info.Image != null) { window.Controls.Add(new PictureBox { Image = info.Image, SizeMode = PictureBoxSizeMode.Zoom, Bounds = new Rectangle(8, 28, 40, 40) }); left = 56; }
            var text = Link(info.Text ?? "", TreatTextAsLink == DefaultableBoolean.True, DesktopAlertLinkType.Text, winInfo);
            text.SetBounds(left, 28, window.Width - left - 8, 54);
            TextAppearance.ApplyTo(text, window.BackColor, window.ForeColor);
            window.Controls.Add(text);

            var footer = new Label { Text = info.FooterText ?? "", Bounds = new Rectangle(8, 96, 200, 18) };
            FooterTextAppearance.ApplyTo(footer, window.BackColor, window.ForeColor);
            window.Controls.Add(footer);

            int x = window.Width - 8;
            foreach (var b in info.VisibleAlertButtons.Initialized ? (IEnumerable<UltraDesktopAlertButton>)info.VisibleAlertButtons : AlertButtons)
            {
                var button = new Button { Text = b.Appearance.Image == null ? b.Key : "", Image = b.Appearance.Image as Image, FlatStyle = FlatStyle.Flat, Size = new Size(28, 22) };
                ButtonAppearance.ApplyTo(button, SystemColors.Control, SystemColors.ControlText);
                if (!string.IsNullOrEmpty(b.ToolTipText)) new System.Windows.Forms.ToolTip().SetToolTip(button, b.ToolTipText);
                x -= button.Width + 4;
                button.Location = new Point(x, 94);
                var alertButton = b;
                button.Click += (s, e) =>
                {
                    var args = new AlertButtonClickedEventArgs(alertButton);
                    AlertButtonClicked?.Invoke(this, args);
                    if (args.CloseWindow) CloseWindow(winInfo, DesktopAlertCloseReason.Programmatic);
                };
                window.Controls.Add(button);
            }

            var area = Screen.PrimaryScreen.WorkingArea;
            int stack = MultipleWindowDisplayStyle == MultipleWindowDisplayStyle.None ? 0 : open.Count;
            var pos = info.ScreenPosition == ScreenPosition.Default ? ScreenPosition.BottomRight : info.ScreenPosition;
            int wx = pos == ScreenPosition.BottomLeft || pos == ScreenPosition.TopLeft ? area.Left : area.Right - window.Width;
            int wy = pos == ScreenPosition.TopLeft || pos == ScreenPosition.TopRight
                ? area.Top + stack * (window.Height + 4)
                : area.Bottom - (stack + 1) * (window.Height + 4);
            window.Location = new Point(wx, wy);

            if (AutoClose == DefaultableBoolean.True && AutoCloseDelay > 0)
            {
                var timer = new Timer { Interval = AutoCloseDelay };
                timer.Tick += (s, e) => { timer.Stop(); CloseWindow(winInfo, DesktopAlertCloseReason.AutoClose); };
                window.FormClosed += (s, e) => timer.Dispose();
                timer.Start();
            }
            window.FormClosed += (s, e) => open.Remove(winInfo);
            open.Add(winInfo);
            window.Show();
            if (info.Sound != null) new System.Media.SoundPlayer(info.Sound).Play();
            return winInfo;
        }

        private Control Link(string text, bool asLink, DesktopAlertLinkType type, DesktopAlertWindowInfo winInfo)
        {
            if (!asLink) return new Label { Text = text, AutoEllipsis = true };
            var link = new LinkLabel { Text = text, AutoEllipsis = true };
            link.LinkClicked += (s, e) =>
            {
                var linkArgs = new LinkClickedEventArgs(text, text);
                var args = new DesktopAlertLinkClickedEventArgs(type, linkArgs);
                DesktopAlertLinkClicked?.Invoke(this, args);
                if (linkArgs.OpenLink && Uri.IsWellFormedUriString(text, UriKind.Absolute)) System.Diagnostics.Process.Start(text);
                if (args.CloseWindow) CloseWindow(winInfo, DesktopAlertCloseReason.Programmatic);
            };
            return link;
        }

        private void CloseWindow(DesktopAlertWindowInfo winInfo, DesktopAlertCloseReason reason)
        {
            var args = new DesktopAlertClosingEventArgs(reason);
            DesktopAlertClosing?.Invoke(this, args);
            if (!args.Cancel) winInfo.Window.Close();
        }

        /// <summary>Closes every open alert window.</summary>
        public void CloseAll() { foreach (var w in open.ToArray()) CloseWindow(w, DesktopAlertCloseReason.CloseAll); }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
