// Stand-in for Infragistics.Win.UltraWinToolTip.UltraToolTipManager (Infragistics4.Win.UltraWinToolTip.v19.2):
// the component that shows tool tips over the controls of its containing control; a WinForms ToolTip
// with the delay and look it is given.
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolTip
{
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
        public void BeginInit() { }
        public void EndInit() { }
        protected override void Dispose(bool disposing) { if (disposing) tip.Dispose(); base.Dispose(disposing); }
    }
}
