Namespace CYBENIX
    Partial Class frmConsol5
        Inherits System.Windows.Forms.Form

        Friend WithEvents cbSymbols As SymbolTextBox
        Friend WithEvents CkBasketOrder As System.Windows.Forms.CheckBox
        Friend WithEvents Panel4 As System.Windows.Forms.Panel
        Friend WithEvents SuperMDP1 As MeldeTo.SuperMDP
        Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Friend WithEvents UczPositions1 As UCZPositions
        Friend WithEvents UczCashCntrl1 As UCZCashCntrl
        Friend WithEvents IgroupConsole5 As Igroup
        Friend WithEvents lblLimitDown As System.Windows.Forms.LinkLabel
        Friend WithEvents lblLimitUP As System.Windows.Forms.LinkLabel
        Friend WithEvents Panel5 As System.Windows.Forms.Panel
        Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Friend WithEvents Mdp1 As MeldeTo.MDP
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
        Friend WithEvents TimeControl1 As timeControl
        Friend WithEvents lblcost As System.Windows.Forms.Label
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Friend WithEvents lnkPrintOrderDetails As System.Windows.Forms.LinkLabel
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents txtMargin As Infragistics.Win.UltraWinEditors.UltraTextEditor
        Friend WithEvents lblinitMargin As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
        Friend WithEvents lblAviShares As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents UltraTabPageControl10 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
        Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
        Friend WithEvents lblTotalSell As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents lblTotalSellLabel As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents lblTotalBuy As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents Button6 As System.Windows.Forms.Button
        Friend WithEvents Button7 As System.Windows.Forms.Button
        Friend WithEvents lblAvialableShares As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
        Friend WithEvents DsNinsBindingSource As System.Windows.Forms.BindingSource
        Friend WithEvents DsNINs As DsNINs
    End Class
End Namespace
