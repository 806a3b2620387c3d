// Stand-in for Infragistics.Win.UltraWinCalcManager.UltraCalcManager (Infragistics4.Win.UltraWinCalcManager.v19.2):
// the component that works out the formulas of the grids on a form. The parts' formulas fill only
// hidden or unbound columns that the stand-in grid does not show, so this one evaluates none.
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinCalcManager
{
    public class UltraCalcManager : Component, ISupportInitialize
    {
        public UltraCalcManager() { }
        public UltraCalcManager(IContainer container) { container?.Add(this); }

        public Control ContainingControl { get; set; }
        public bool DeferredCalculationsEnabled { get; set; } = true;
        public int AsynchronousCalcInterval { get; set; }
        public int AsynchronousCalcDuration { get; set; }

        public void SuspendCalc() { }
        public void ResumeCalc() { }
        public void SuspendNotificationProcessing() { }
        public void ResumeNotificationProcessing(bool dirtyAllFormulas) { }
        public void DirtyAllFormulas() { }
        public void ReCalc() { }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
