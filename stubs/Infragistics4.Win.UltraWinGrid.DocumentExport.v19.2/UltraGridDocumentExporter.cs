// Stand-in for Infragistics.Win.UltraWinGrid.DocumentExport.UltraGridDocumentExporter
// (Infragistics4.Win.UltraWinGrid.DocumentExport.v19.2): the parts only place it on their forms
// (designer), so it is the component alone.
using System.ComponentModel;

namespace Infragistics.Win.UltraWinGrid.DocumentExport
{
    public class UltraGridDocumentExporter : Component
    {
        public UltraGridDocumentExporter() { }
        public UltraGridDocumentExporter(IContainer container) : this() { container?.Add(this); }
    }
}
