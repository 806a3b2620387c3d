// Stand-in for Infragistics.Win.Misc.UltraButton (Infragistics4.Win.Misc.v19.2): a WinForms Button
// that shows its Appearance (colours, font, image).
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraButton : Button
    {
        private readonly AppearanceHolder appearance;

        public UltraButton()
        {
            appearance = new AppearanceHolder(this, SystemColors.Control, SystemColors.ControlText, a => { if (a.Image is Image) Image = (Image)a.Image; });
        }

        public Appearance Appearance { get { return appearance.Value; } set { appearance.Value = value; } }

        /// <summary>
        /// In this stub these four settings are only stored; the library's button draws by them.
        /// </summary>
        public UIElementButtonStyle ButtonStyle { get; set; }
        public Size ImageSize { get; set; }
        public bool UseAppStyling { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
    }
}
