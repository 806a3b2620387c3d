// Stand-in for Infragistics.Win.Misc.UltraButton (Infragistics4.Win.Misc.v19.2): a WinForms Button
// that shows its Appearance (colours, font, image).
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraButton : Button
    {
        private Appearance appearance;

        public UltraButton() { Appearance = new Appearance(); }

        public Appearance Appearance
        {
            get { return appearance; }
            set
            {
                if (appearance != null) appearance.Changed -= AppearanceChanged;
                appearance = value ?? new Appearance();
                appearance.Changed += AppearanceChanged;
                AppearanceChanged(this, EventArgs.Empty);
            }
        }

        private void AppearanceChanged(object sender, EventArgs e)
        {
            appearance.ApplyTo(this, SystemColors.Control, SystemColors.ControlText);
            if (appearance.Image is Image) Image = (Image)appearance.Image;
        }

        public UIElementButtonStyle ButtonStyle { get; set; }
        public Size ImageSize { get; set; }
        public bool UseAppStyling { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
    }
}
