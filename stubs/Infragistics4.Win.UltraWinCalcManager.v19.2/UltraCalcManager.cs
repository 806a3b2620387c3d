// Stand-in for Infragistics.Win.UltraWinCalcManager.UltraCalcManager (Infragistics4.Win.UltraWinCalcManager.v19.2):
// the component that works out the formulas of the grids on a form. The parts' formulas fill only
// hidden or unbound columns that the stand-in grid does not show, so this one evaluates none; it keeps
// whether calculation and notification are suspended, and counts the recalculations asked for.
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
        public bool IsCalcSuspended { get; private set; }
        public bool IsNotificationProcessingSuspended { get; private set; }
        public bool FormulasDirty { get; private set; }
        public int Recalculations { get; private set; }

        public void SuspendCalc() { IsCalcSuspended = true; }
        public void ResumeCalc() { IsCalcSuspended = false; }
        public void SuspendNotificationProcessing() { IsNotificationProcessingSuspended = true; }
        public void ResumeNotificationProcessing(bool dirtyAllFormulas)
        {
            IsNotificationProcessingSuspended = false;
            if (dirtyAllFormulas) DirtyAllFormulas();
        }
        public void DirtyAllFormulas() { FormulasDirty = true; }
        public void ReCalc()
        {
            if (IsCalcSuspended) return;
            FormulasDirty = false;
            Recalculations++;
        }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
