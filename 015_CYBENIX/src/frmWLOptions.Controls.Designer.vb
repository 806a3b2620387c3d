Namespace CYBENIX
Partial Class frmWLOptions
    Inherits System.Windows.Forms.Form

    Public WithEvents WlDemoGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblHighLowBackColor As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblAskVolBackColor As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblAskBackColor As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBidVolBackColor As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBidBackColor As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBlinkingDownForeColor As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBlinkingDownBackColor As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBlinkingUpBackColor As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblRowNoChangeForeColor As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblRowAlternativeBackground As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblRowForeColor As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblRowBackground As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnSetAsDefault As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BtnCybenixTemplate As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblBlinkingUpForeColor As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents BtnDelete As Infragistics.Win.Misc.UltraButton
    Friend WithEvents MnuCopyPaste As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolItem1 As ToolStripMenuItem
    Friend WithEvents ToolItem2 As ToolStripMenuItem
End Class
End Namespace
