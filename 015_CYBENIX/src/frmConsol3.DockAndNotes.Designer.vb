Namespace CYBENIX
Partial Class frmConsol3
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtPrice As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtqty As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraMessageBoxManager1 As Infragistics.Win.UltraMessageBox.UltraMessageBoxManager
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowHideColmunsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents cbSymbols As SymbolTextBox
    Friend WithEvents CkBasketOrder As System.Windows.Forms.CheckBox
    Friend WithEvents _frmConsol3AutoHideControl As Infragistics.Win.UltraWinDock.AutoHideControl
    Friend WithEvents UltraDockManager1 As Infragistics.Win.UltraWinDock.UltraDockManager
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents SuperMDP1 As MeldeTo.SuperMDP
    Friend WithEvents _frmConsol3UnpinnedTabAreaBottom As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmConsol3UnpinnedTabAreaTop As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmConsol3UnpinnedTabAreaRight As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmConsol3UnpinnedTabAreaLeft As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents WindowDockingArea1 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents DockableWindow1 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents lblcost As System.Windows.Forms.Label
    Friend WithEvents lblco As System.Windows.Forms.Label
    Private WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ErrorProvider2 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblTime As System.Windows.Forms.LinkLabel
    Friend WithEvents TimeControl1 As timeControl
    Friend WithEvents UltraPopupControlContainer2 As Infragistics.Win.Misc.UltraPopupControlContainer
    Friend WithEvents txtMargin As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblinitMargin As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLimitDown As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblLimitUP As System.Windows.Forms.LinkLabel
    Friend WithEvents cboDays As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents LinkAddNotes As System.Windows.Forms.LinkLabel
    Friend WithEvents UltraPopupControlContainer5 As Infragistics.Win.Misc.UltraPopupControlContainer
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlAddNotes As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents BtnClearNotes As System.Windows.Forms.Button
    Friend WithEvents BtnCancelSaveNotes As System.Windows.Forms.Button
    Friend WithEvents txtNotesToSend As System.Windows.Forms.TextBox
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents BtnSaveNotesToSend As System.Windows.Forms.Button
End Class
End Namespace
