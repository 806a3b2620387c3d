// Stand-in for Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit (Infragistics4.Win.UltraWinMaskedEdit.v19.2):
// a WinForms MaskedTextBox. The InputMask is turned into a .NET mask: 'n' and '#' are digits
// (optional), '9' a required digit, {LOC} (take separators from the culture) is dropped, since the
// .NET mask's ',' and '.' already are the culture's separators.
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinMaskedEdit
{
    public enum EditAsType { UseSpecifiedMask, String, Integer, Double, Date, Time, Currency }

    public class UltraMaskedEdit : MaskedTextBox
    {
        private string inputMask;

        public EditAsType EditAs { get; set; }
        public int NonAutoSizeHeight { get; set; }

        public string InputMask
        {
            get { return inputMask; }
            set { inputMask = value; Mask = ToNetMask(value); }
        }

        internal static string ToNetMask(string mask)
        {
            if (string.IsNullOrEmpty(mask)) return "";
            mask = mask.Replace("{LOC}", "");
            var sb = new System.Text.StringBuilder();
            foreach (char c in mask)
            {
                switch (c)
                {
                    case 'n': case '#': sb.Append('9'); break;
                    case '9': sb.Append('0'); break;
                    default: sb.Append(c); break;
                }
            }
            return sb.ToString();
        }
    }
}
