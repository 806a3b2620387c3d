// Stand-in for Infragistics.Win.Misc.UltraLabel (Infragistics4.Win.Misc.v19.2): a WinForms Label
// that shows its Appearance (colours, font, alignment, image).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraLabel : Label
    {
        private Appearance appearance;

        public UltraLabel() { Appearance = new Appearance(); }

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
            TextAlign = appearance.ToContentAlignment(ContentAlignment.TopLeft);
            Image = appearance.Image as Image;
        }

        public UIElementBorderStyle BorderStyleInner { get; set; }
        public UIElementBorderStyle BorderStyleOuter { get; set; }
        public bool UseAppStyling { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
        public bool WrapText { get; set; }
        public TextRenderingMode TextRenderingMode { get; set; }
        /// <summary>The appearances the designer keeps with the label, by index.</summary>
        public List<Appearance> Appearances { get; } = new List<Appearance>();
    }
}
