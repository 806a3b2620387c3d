// Stand-in for Infragistics.Win.UltraWinForm (Infragistics4.Win.v19.2): the form manager that
// draws a styled caption and border, and its four dock areas. The stand-in keeps the form's own
// frame, so the dock areas stay empty strips docked to their side.
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinForm
{
    public enum DockedPosition { Left, Right, Top, Bottom }

    public class FormStyleSettings
    {
        public string Caption { get; set; }
        public DefaultableBoolean IsGlassSupported { get; set; }
        public FormDisplayStyle FormDisplayStyle { get; set; }
    }

    public enum FormDisplayStyle { Default, Standard, StandardWithRibbon, RoundedFixed, RoundedSizable, Office2013 }

    public class UltraFormManager : Component, ISupportInitialize
    {
        public UltraFormManager() { FormStyleSettings = new FormStyleSettings(); }
        public UltraFormManager(IContainer container) : this() { container?.Add(this); }
        public Form Form { get; set; }
        public FormStyleSettings FormStyleSettings { get; private set; }
        public bool UseAppStyling { get; set; }
        public string StyleLibraryName { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraFormDockArea : Control
    {
        private DockedPosition position;
        public UltraFormDockArea() { Size = new System.Drawing.Size(0, 0); }
        public UltraFormManager FormManager { get; set; }
        public int InitialResizeAreaExtent { get; set; }
        public DockedPosition DockedPosition
        {
            get { return position; }
            set
            {
                position = value;
                Dock = value == DockedPosition.Left ? DockStyle.Left : value == DockedPosition.Right ? DockStyle.Right
                     : value == DockedPosition.Top ? DockStyle.Top : DockStyle.Bottom;
            }
        }
    }
}
