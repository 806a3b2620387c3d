// Stand-in for Infragistics.Windows.DataPresenter.XamDataGrid (InfragisticsWPF4.DataPresenter.v19.2),
// which no registry serves. 015's OrdersWPF.xaml places one under the DataPresenter XML namespace.
// It is WPF's own DataGrid, so it shows the rows of the items source that it is given.
using System.Windows.Markup;

[assembly: XmlnsDefinition("http://infragistics.com/DataPresenter", "Infragistics.Windows.DataPresenter")]

namespace Infragistics.Windows.DataPresenter
{
    public class XamDataGrid : System.Windows.Controls.DataGrid
    {
    }
}
