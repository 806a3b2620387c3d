// Stand-in for Infragistics.Win.AppStyling.Runtime.InboxControlStyler (Infragistics4.Win.v19.2): the
// component that lets plain WinForms controls take the application style. The stand-in draws no
// style; it keeps the settings given per control.
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.AppStyling.Runtime
{
    public enum ApplyAppStyling { UseControlDefault, True, False, Disabled, Off }

    public class InboxControlStyleSettings
    {
        public InboxControlStyleSettings(DefaultableBoolean useAppStyling) { UseAppStyling = useAppStyling; }
        public DefaultableBoolean UseAppStyling { get; set; }
    }

    public class InboxControlStyler : Component, ISupportInitialize
    {
        private readonly Dictionary<object, InboxControlStyleSettings> settings = new Dictionary<object, InboxControlStyleSettings>();
        public InboxControlStyler() { }
        public InboxControlStyler(IContainer container) { container?.Add(this); }
        public void SetStyleSettings(object control, InboxControlStyleSettings value) { settings[control] = value; }
        /// <summary>Whether the controls on the form take the application style at all.</summary>
        public ApplyAppStyling ApplyAppStyling { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
