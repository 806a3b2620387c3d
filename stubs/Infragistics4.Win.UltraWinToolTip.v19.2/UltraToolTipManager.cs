// Stand-in for Infragistics.Win.UltraWinToolTip.UltraToolTipManager (Infragistics4.Win.UltraWinToolTip.v19.2):
// the component that shows tool tips over the controls of its containing control; a WinForms ToolTip
// with the delay and look it is given. Each control's tool tip (UltraToolTipInfo: title, text, image,
// enabled) is shown over it on hover, or at a point by ShowToolTip.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolTip
{
    /// <summary>
    /// Keeps one UltraToolTipInfo per control and copies it into a single WinForms ToolTip. The
    /// title and icon of that ToolTip are shared by all controls, so each Refresh overwrites them
    /// for every control. The Changed callback of each info repeats this copy on every change to
    /// one of its properties.
    /// </summary>
    public class UltraToolTipManager : Component, ISupportInitialize
    {
        private readonly System.Windows.Forms.ToolTip tip = new System.Windows.Forms.ToolTip();

        public UltraToolTipManager() { }
        public UltraToolTipManager(IContainer container) { container?.Add(this); }

        public Control ContainingControl { get; set; }
        public int AutoPopDelay { get { return tip.AutoPopDelay; } set { tip.AutoPopDelay = value; } }
        public ToolTipDisplayStyle DisplayStyle
        {
            get { return tip.IsBalloon ? ToolTipDisplayStyle.BalloonTip : ToolTipDisplayStyle.Standard; }
            set { tip.IsBalloon = value == ToolTipDisplayStyle.BalloonTip; }
        }
        public ToolTipTextStyle ToolTipTextStyle { get; set; }
        public int InitialDelay { get { return tip.InitialDelay; } set { tip.InitialDelay = value; } }
        public bool UseAppStyling { get; set; }

        private readonly Dictionary<Control, UltraToolTipInfo> infos = new Dictionary<Control, UltraToolTipInfo>();
        private Control shownOn;

        /// <summary>The tool tip of a control; one is made for a control that has none yet.</summary>
        public UltraToolTipInfo GetUltraToolTip(Control control)
        {
            UltraToolTipInfo info;
            if (!infos.TryGetValue(control, out info)) SetUltraToolTip(control, info = new UltraToolTipInfo());
            return info;
        }

        public void SetUltraToolTip(Control control, UltraToolTipInfo info)
        {
            if (info == null) { infos.Remove(control); tip.SetToolTip(control, null); return; }
            infos[control] = info;
            info.Changed = () => Refresh(control, info);
            Refresh(control, info);
        }

        private void Refresh(Control control, UltraToolTipInfo info)
        {
            tip.SetToolTip(control, info.Enabled == DefaultableBoolean.False ? null : info.Text);
            if (!string.IsNullOrEmpty(info.ToolTipTitle)) tip.ToolTipTitle = info.ToolTipTitle;
            tip.ToolTipIcon = info.ToolTipImage == ToolTipImage.Info ? ToolTipIcon.Info : info.ToolTipImage == ToolTipImage.Warning ? ToolTipIcon.Warning
                : info.ToolTipImage == ToolTipImage.Error ? ToolTipIcon.Error : ToolTipIcon.None;
        }

        /// <summary>Shows a control's tool tip at a point of the screen.</summary>
        public void ShowToolTip(Control control, Point screenLocation)
        {
            UltraToolTipInfo info;
            if (control == null || !infos.TryGetValue(control, out info) || info.Enabled == DefaultableBoolean.False) return;
            HideToolTip();
            Refresh(control, info);
            shownOn = control;
            tip.Show(info.Text ?? "", control, control.PointToClient(screenLocation));
        }
        public void ShowToolTip(Control control) { if (control != null) ShowToolTip(control, control.PointToScreen(new Point(0, control.Height))); }

        public void HideToolTip() { if (shownOn != null) tip.Hide(shownOn); shownOn = null; }
        public void BeginInit() { }
        public void EndInit() { }
        protected override void Dispose(bool disposing) { if (disposing) tip.Dispose(); base.Dispose(disposing); }
    }

    /// <summary>The tool tip of one control: its title, text (plain or formatted), image and whether it shows.</summary>
    public class UltraToolTipInfo
    {
        private string toolTipText, toolTipTextFormatted, toolTipTitle;
        private DefaultableBoolean enabled;
        private ToolTipImage toolTipImage;
        internal System.Action Changed;

        public UltraToolTipInfo() { }
        public UltraToolTipInfo(string toolTipText, ToolTipImage toolTipImage, string toolTipTitle, DefaultableBoolean enabled)
        { this.toolTipText = toolTipText; this.toolTipImage = toolTipImage; this.toolTipTitle = toolTipTitle; this.enabled = enabled; }

        public string ToolTipText { get { return toolTipText; } set { toolTipText = value; Changed?.Invoke(); } }
        /// <summary>Formatted text: shown with its mark-up taken out.</summary>
        public string ToolTipTextFormatted { get { return toolTipTextFormatted; } set { toolTipTextFormatted = value; Changed?.Invoke(); } }
        public string ToolTipTitle { get { return toolTipTitle; } set { toolTipTitle = value; Changed?.Invoke(); } }
        public DefaultableBoolean Enabled { get { return enabled; } set { enabled = value; Changed?.Invoke(); } }
        public ToolTipImage ToolTipImage { get { return toolTipImage; } set { toolTipImage = value; Changed?.Invoke(); } }
        public ToolTipTextStyle ToolTipTextStyle { get; set; }
        public Appearance Appearance { get; set; } = new Appearance();
        public object Tag { get; set; }

        internal string Text
        {
            get
            {
                // This stub shows formatted text as plain text: it removes the tags and turns line
                // breaks and non-breaking spaces into characters. Infragistics draws the
                // formatting instead.
                if (ToolTipTextStyle == ToolTipTextStyle.Formatted && !string.IsNullOrEmpty(toolTipTextFormatted))
                    return System.Text.RegularExpressions.Regex.Replace(toolTipTextFormatted.Replace("<br/>", "\n").Replace("<br />", "\n"), "<[^>]+>", "").Replace("&nbsp;", " ");
                return toolTipText;
            }
        }
    }
}
