Namespace CYBENIX
Partial Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewAverageCostBreakdownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChkExpired As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ChkSortChilds As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ExpireParentOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IgroupMultiOrderPage As Igroup
    Friend WithEvents RejectCancelRequestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtChildID As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblChildID As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ParentOrderHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnExecMultiChild As Infragistics.Win.Misc.UltraButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewParentOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecuteMultiChildToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModifyMultiChildToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelMultiChildToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideMultiChildToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideChildOrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModifyRequestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlModReq As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lblNewPrice As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblNewQty As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtNewQty As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtNewPrice As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblOther As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents BtnRejectOther As System.Windows.Forms.Button
    Friend WithEvents txtOtherRejectionReason As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents BtnRejectQty As System.Windows.Forms.Button
    Friend WithEvents BtnRejectPrice As System.Windows.Forms.Button
    Friend WithEvents UltraPopupControlContainer1 As Infragistics.Win.Misc.UltraPopupControlContainer
    Friend WithEvents PnlCancelReject As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lblCencelReject As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents BtnCancelReject As System.Windows.Forms.Button
    Friend WithEvents BtnCancelClose As System.Windows.Forms.Button
    Friend WithEvents BtnCancelApprove As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetAsTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PnlRejectOrCancelParent As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lblRejectOReason As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtRejectOrderReason As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblRejectOrder As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents BtnRejectOrderWithReason As System.Windows.Forms.Button
    Friend WithEvents BtnClose2 As System.Windows.Forms.Button
    Friend WithEvents BtnCancelParentOrder2 As System.Windows.Forms.Button
End Class
End Namespace
