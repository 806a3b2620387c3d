Namespace CYBENIX
Partial Class frmConsol4
    Inherits System.Windows.Forms.Form

    Friend WithEvents UltraMessageBoxManager1 As Infragistics.Win.UltraMessageBox.UltraMessageBoxManager
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowHideColmunsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbSymbols As SymbolTextBox
    Friend WithEvents CkBasketOrder As System.Windows.Forms.CheckBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UczPositions1 As CYBENIX.UCZPositions
    Friend WithEvents UczCashCntrl1 As CYBENIX.UCZCashCntrl
    Friend WithEvents lblLimitDown As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLimitUP As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Mdp1 As MeldeTo.MDP
    Friend WithEvents UltraTabControl2 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl7 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl8 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPrice As System.Windows.Forms.LinkLabel
    Friend WithEvents UltraTabPageControl9 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pnlPrice As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraPriceName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblpricesymbol As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGrid3 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraPopupControlContainer1 As Infragistics.Win.Misc.UltraPopupControlContainer
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtVarince As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbopricetype As System.Windows.Forms.ComboBox
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtLastPrice As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboDays As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents lblTime As System.Windows.Forms.LinkLabel
    Friend WithEvents UltraPopupControlContainer2 As Infragistics.Win.Misc.UltraPopupControlContainer
    Friend WithEvents TimeControl1 As CYBENIX.timeControl
    Friend WithEvents lblcost As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

    Friend WithEvents SuperMDP1 As MeldeTo.SuperMDP
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents lnkPrintOrderDetails As System.Windows.Forms.LinkLabel

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtMargin As Infragistics.Win.UltraWinEditors.UltraTextEditor

    Friend WithEvents lblinitMargin As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents chkTPSL As System.Windows.Forms.CheckBox
    Friend WithEvents pnlTPSL As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents BtnTPSLCancel As System.Windows.Forms.Button
    Friend WithEvents btnTPSLOK As System.Windows.Forms.Button
End Class
End Namespace
