Namespace CYBENIX
Partial Class frmManagorderGrouped
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraExpandableGroupBox1 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents iGridgrouped_old As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraDataGrouped As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtOrderID As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cboGroupID As System.Windows.Forms.ComboBox
    Friend WithEvents combPlacedBy As System.Windows.Forms.ComboBox
    Friend WithEvents lblPlaced As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents combSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtInvestorNumber As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents combMarket As System.Windows.Forms.ComboBox
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents chkSuspended As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkCompleted As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkExpired As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkCancelled As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkRejected As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkAllPending As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents cmdCancelAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnModifySelected As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdRefresh As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Check1 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents lblEnddate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents lblStartDate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents UltraCalendarInfo1 As Infragistics.Win.UltraWinSchedule.UltraCalendarInfo
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents DsTickerData As DsTickerData
    Friend WithEvents DsTickerDataBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cbSymbols As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents DsObjectsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsObjects As DsObjects
    Friend WithEvents LBLMKT As System.Windows.Forms.Label
    Friend WithEvents UltraCalcManagerGrouped As Infragistics.Win.UltraWinCalcManager.UltraCalcManager
    Friend WithEvents IgroupMaster As Igroup
    Friend WithEvents checkScroll As Infragistics.Win.UltraWinEditors.UltraCheckEditor

End Class
End Namespace
