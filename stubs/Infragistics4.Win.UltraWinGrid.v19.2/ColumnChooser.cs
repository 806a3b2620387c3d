// Stand-in for UltraGridColumnChooser and ColumnChooserDialog (Infragistics.Win.UltraWinGrid,
// Infragistics4.Win.UltraWinGrid.v19.2): a checked list of the source grid's columns (by caption);
// checking a column shows it, unchecking hides it. The dialog is a small form holding a chooser.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public class UltraGridColumnChooser : UserControl, ISupportInitialize, IGridHost
    {
        private readonly CheckedListBox list = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true, IntegralHeight = false };
        private readonly List<UltraGridColumn> shown = new List<UltraGridColumn>();
        private UltraGrid sourceGrid;
        private bool filling;

        public UltraGridColumnChooser()
        {
            DisplayLayout = new UltraGridLayout(this);
            Controls.Add(list);
            list.ItemCheck += (s, e) =>
            {
                if (filling || e.Index < 0 || e.Index >= shown.Count) return;
                shown[e.Index].Hidden = e.NewValue != CheckState.Checked;
            };
        }

        /// <summary>The grid whose columns are listed.</summary>
        public UltraGrid SourceGrid
        {
            get { return sourceGrid; }
            set { sourceGrid = value; Fill(); }
        }
        public UltraGridBand CurrentBand
        {
            get { return sourceGrid == null || sourceGrid.DisplayLayout.Bands.Count == 0 ? null : sourceGrid.DisplayLayout.Bands[0]; }
            // The assigned band is ignored in this stub: the setter only refills the list, and the
            // getter always gives the source grid's first band, whereas the Infragistics chooser
            // lists the columns of the band that was set.
            set { Fill(); }
        }
        public UltraGridLayout DisplayLayout { get; private set; }
        public ColumnChooserStyle Style { get { return style; } set { style = value; Fill(); } }
        private ColumnChooserStyle style;
        public MultipleBandSupport MultipleBandSupport { get; set; }
        public string SerializedCurrentBandKey { get; set; }
        public bool UseAppStyling { get; set; }
        public string StyleSetName { get; set; }
        public string StyleLibraryName { get; set; }

        /// <summary>Lists the columns again (all, or only the hidden ones for HiddenColumnsOnly).</summary>
        public void Fill()
        {
            filling = true;
            try
            {
                list.Items.Clear();
                shown.Clear();
                var band = CurrentBand;
                if (band == null) return;
                foreach (var c in band.Columns)
                {
                    if (c.ExcludeFromColumnChooser == ExcludeFromColumnChooser.True) continue;
                    if (style == ColumnChooserStyle.HiddenColumnsOnly && !c.Hidden) continue;
                    shown.Add(c);
                    list.Items.Add(c.Header.Caption, !c.Hidden);
                }
            }
            finally { filling = false; }
        }

        PropertyDescriptorCollection IGridHost.ItemProperties { get { return null; } }
        System.Collections.IList IGridHost.List { get { return null; } }
        DataGridView IGridHost.View { get { return null; } }
        void IGridHost.LayoutChanged() { }
        void IGridHost.AutoResizeColumns() { }

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>The form that shows a grid's column chooser.</summary>
    public class ColumnChooserDialog : Form
    {
        public ColumnChooserDialog()
        {
            ColumnChooserControl = new UltraGridColumnChooser { Dock = DockStyle.Fill };
            Controls.Add(ColumnChooserControl);
            FormBorderStyle = FormBorderStyle.SizableToolWindow;
            ShowInTaskbar = false;
            Size = new Size(200, 300);
            FormClosed += (s, e) => { if (DisposeOnClose != DefaultableBoolean.False) Dispose(); };
        }
        public UltraGridColumnChooser ColumnChooserControl { get; private set; }
        public DefaultableBoolean DisposeOnClose { get; set; }
    }
}
