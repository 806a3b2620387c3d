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
        private readonly AppearanceHolder appearance;

        public UltraLabel()
        {
            appearance = new AppearanceHolder(this, SystemColors.Control, SystemColors.ControlText, a =>
            {
                TextAlign = a.ToContentAlignment(ContentAlignment.TopLeft);
                Image = a.Image as Image;
            });
        }

        public Appearance Appearance { get { return appearance.Value; } set { appearance.Value = value; } }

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
