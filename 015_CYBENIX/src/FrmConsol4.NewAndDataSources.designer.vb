Namespace CYBENIX
Partial Class frmConsol4
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdSubmit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents DsObjectsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsObjects As CYBENIX.DsObjects
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents DtWatchlistDsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsWatchlist As CYBENIX.DsWatchlist
    Friend WithEvents bkFillWatchlist As System.ComponentModel.BackgroundWorker
    Friend WithEvents BKUserFill As System.ComponentModel.BackgroundWorker
    Friend WithEvents SellToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreTradesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarketDepthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public Sub New()

        InitializeComponent()
        Call SetUpConsole()
    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DtSymbolsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lblCom As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCustodian As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents CboCustodian As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents DsCustodianBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsCustodian As CYBENIX.DsCustodian
    Friend WithEvents DtNewPortfBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents dsCbForConsol As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Switch As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents txtStopPrice As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblstop As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtContract As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblContract As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents DtAvailableForTradeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DtCustodiansBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtPrice As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtqty As Infragistics.Win.UltraWinEditors.UltraTextEditor

End Class
End Namespace
