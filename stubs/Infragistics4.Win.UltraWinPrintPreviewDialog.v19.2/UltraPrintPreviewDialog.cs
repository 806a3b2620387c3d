// Stand-in for Infragistics.Win.Printing.UltraPrintPreviewDialog (Infragistics4.Win.UltraWinPrintPreviewDialog.v19.2):
// the WinForms PrintPreviewDialog, showing the pages of the Document it is given.
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.Printing
{
    public class UltraPrintPreviewDialog : PrintPreviewDialog
    {
        public UltraPrintPreviewDialog() { }
        public UltraPrintPreviewDialog(IContainer container) : this() { container?.Add(this); }
    }
}
