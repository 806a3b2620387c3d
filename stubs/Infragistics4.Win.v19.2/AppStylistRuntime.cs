// Stand-in for Infragistics.Win.AppStyling.Runtime.AppStylistRuntime (Infragistics4.Win.v19.2): the
// component that loads an application style library (.isl) into the style manager. The stand-in
// draws no styles; it keeps the library named and whether it is on.
using System.ComponentModel;

namespace Infragistics.Win.AppStyling.Runtime
{
    public class AppStylistRuntime : Component, ISupportInitialize
    {
        public AppStylistRuntime() { }
        public AppStylistRuntime(IContainer container) { container?.Add(this); }
        public bool Enabled { get; set; } = true;
        public void LoadFromStyleManager() { }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
