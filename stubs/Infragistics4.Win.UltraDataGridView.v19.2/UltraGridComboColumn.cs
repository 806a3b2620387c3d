// Stand-in for Infragistics.Win.UltraDataGridView.UltraGridComboColumn (Infragistics4.Win.UltraDataGridView.v19.2):
// a DataGridView column whose cells pick their value from a drop-down list (the parts only hold it
// as a type).
using System.Windows.Forms;

namespace Infragistics.Win.UltraDataGridView
{
    public class UltraGridComboColumn : DataGridViewComboBoxColumn { }
}
