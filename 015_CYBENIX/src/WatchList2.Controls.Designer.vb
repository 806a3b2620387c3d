Namespace CYBENIX
Partial Class WatchList2
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents GrpDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents GrpMngCol As System.Windows.Forms.GroupBox
    Friend WithEvents GrpMktOpt As System.Windows.Forms.GroupBox
    Friend WithEvents LblHide As System.Windows.Forms.Label
    Friend WithEvents LblShow As System.Windows.Forms.Label
    Friend WithEvents ChkDynamic As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxView As System.Windows.Forms.CheckBox
    Friend WithEvents ChkHideEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents ChkLight As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZeroValues As System.Windows.Forms.CheckBox
    Friend WithEvents PicConnected As System.Windows.Forms.PictureBox
    Friend WithEvents LblConnected As System.Windows.Forms.Label
    Friend WithEvents PicDisconnected As System.Windows.Forms.PictureBox
    Friend WithEvents LblDisconnected As System.Windows.Forms.Label
    Public WithEvents MenStrp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SymName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuyOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SellOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MktOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousTradesOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveOpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdRefresh As System.Windows.Forms.Button
    Friend WithEvents EditMyWatchlistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents WlGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents CboWl As System.Windows.Forms.ComboBox
    Friend WithEvents GrpLoading As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Reset_All As System.Windows.Forms.Timer
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
