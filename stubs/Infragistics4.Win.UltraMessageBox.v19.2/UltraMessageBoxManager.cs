// Stand-in for Infragistics.Win.UltraMessageBox (Infragistics4.Win.UltraMessageBox.v19.2): the
// message-box manager component that the parts place on their forms with its settings; they show
// their messages through MsgBox, so it is the component with those settings.
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraMessageBox
{
    public enum MessageBoxStyle { Default, Standard, Vista, Office2007 }

    public class UltraMessageBoxManager : Component
    {
        public UltraMessageBoxManager() { }
        public UltraMessageBoxManager(IContainer container) : this() { container?.Add(this); }

        public Control ContainingControl { get; set; }
        public bool UseAppStyling { get; set; } = true;
        public DefaultableBoolean EnableSounds { get; set; }
        public MessageBoxStyle Style { get; set; }
    }
}
