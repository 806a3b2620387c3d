Namespace CYBENIX
Partial Class frmConsol3
    Inherits System.Windows.Forms.Form

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraGrid2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Holding As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents lblmsg As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtUName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboUsers As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cbosub As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblSub As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblname1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSymbol As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSP As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboInst As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboOddlots As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents RdQty As System.Windows.Forms.RadioButton
    Friend WithEvents lblValid As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbValidity As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblPrice As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents chkMarketValue As System.Windows.Forms.CheckBox
    Friend WithEvents lblmax As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtmax As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblSource As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboOrders As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents RDsh As System.Windows.Forms.RadioButton
    Friend WithEvents txtValue As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblmin As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtmin As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cmdSubmit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents DsObjectsBindingSource As System.Windows.Forms.BindingSource
End Class
End Namespace
