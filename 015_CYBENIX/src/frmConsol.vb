' Declares the designer-side fields of a Windows Forms form: data sets, the binding sources that
' connect data to Infragistics grid combos and editors, labels, menu items, a timer and three
' background workers. Each control field is declared WithEvents, so handler methods in the form's
' other parts that use Handles clauses attach to whatever instance the field holds, and assigning
' a new object moves those handlers to it. Four public events are declared for listeners outside
' the form, and the remaining fields hold form-wide state shared by the class's members.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabControl
Imports MrgControls

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmConsol
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Bound controls read and write their data through a BindingSource, so they follow its current
    ''' position, filter and sort rather than the data set directly.
    ''' </summary>
    Friend WithEvents DsObjectsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsObjects As CYBENIX.DsObjects
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler may touch controls, but a
    ''' slow handler freezes the form until it returns.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents DtWatchlistDsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsWatchlist As CYBENIX.DsWatchlist
    ''' <summary>
    ''' A BackgroundWorker's DoWork handler runs on a thread-pool thread and must not touch
    ''' controls. Its ProgressChanged and RunWorkerCompleted handlers run on the UI thread when the
    ''' worker was started from that thread.
    ''' </summary>
    Friend WithEvents bkFillWatchlist As System.ComponentModel.BackgroundWorker
    Friend WithEvents BKUserFill As System.ComponentModel.BackgroundWorker
    Friend WithEvents SellToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreTradesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarketDepthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BUYToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DtSymbolsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cbSymbols As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents SwitchToSell As System.Windows.Forms.CheckBox
    Friend WithEvents SwitchToBuy As System.Windows.Forms.CheckBox
    Friend WithEvents lblCom As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents CboCustodian As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents DsCustodianBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsCustodian As CYBENIX.DsCustodian
    Friend WithEvents DtNewPortfBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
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
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtqty As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraMessageBoxManager1 As Infragistics.Win.UltraMessageBox.UltraMessageBoxManager
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowHideColmunsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Event"
    ''' <summary>
    ''' Each event uses a named delegate type. Raising one with no subscribers does nothing, so
    ''' listeners must attach before the form raises it.
    ''' </summary>
    Public Event nameReady As nameReadyEventHandler
    Public Event DsReady As DsReadyEventHandler
    Public Event dsReady2 As dsReady2EventHandler
    Public Event CSubUser As CSubUserEventHandler
#End Region

    ''' <summary>
    ''' Dim at class scope makes a field Private, visible only inside this class across all its
    ''' partial parts.
    ''' </summary>
    Dim WinsockMessageQ1 As String
    Dim WinsockMessageQ As String
    Dim LangID As String
    ''' <summary>
    ''' Public fields can be read and changed directly by any code holding the form, with no
    ''' property logic around them.
    ''' </summary>
    Public TickerId As String
    Public lastselected As String
    Dim NumberOfAvailForTrade As Integer
    Dim NumberOfStocksInPortfolio As Integer
    Public LookupTickerID As String
    Public CalledSymid As String
    Public CalledSymbol As String

#Region "Properties"
    Public ordID As String
#End Region
    ''' <summary>
    ''' The array stays Nothing until something assigns it, so indexing it before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private OrderSettings() As String
    ''' <summary>
    ''' Until assigned, a DateTime field holds DateTime.MinValue, not the current date.
    ''' </summary>
    Public myorderDate As DateTime

    Private marketid As String
    ''' <summary>
    ''' Boolean fields start as False and numeric fields start at zero until code sets them.
    ''' </summary>
    Private alreadyFoc As Boolean
    Private selectedUser As String
    Private Res As String
    Public OrderIDx As String
    Public PriceX As String
    Public Qtyx As String
    Public TradeTypex As String
    Dim symb As String

    Private maxprice As String
    Private minprice As String
    ''' <summary>
    ''' Declared without an As clause, this field is typed Object, so calls made on it are resolved
    ''' at run time rather than checked at compile time.
    ''' </summary>
    Dim InetUpdateData2
    Public SelectedTID As String
    Public Runungmakt As String
    Dim priceDecimal As Integer
    Dim IncDec As Double
    Public oldsymbol As String
    Public Submitting As Boolean
    Dim Expiry As String
    Dim Instruction As String
    Private Response As String
    Dim OrderSource As String
    Dim ExpireDay As String
    Dim CustomerNumber As String
    Dim ok As Boolean
    Dim custodian As String
    ''' <summary>
    ''' This counter is shared by every method in the class, so a loop in one method that uses it
    ''' overwrites the value seen by any other.
    ''' </summary>
    Dim i As Integer
    Dim pr As String
    ''' <summary>
    ''' Also declared without an As clause, so it holds an Object of whatever type is assigned to
    ''' it.
    ''' </summary>
    Public userid
    Dim subUserAccout As String
    Dim newMargin As String
    Dim frmpop As frmManagePOPUP
    Dim token As String
    Public myselectedS As String
    Dim KeyColumn As String
    Dim isLoading As Boolean
    Dim SortIndex As Integer
    Public lastSymbolSelectedForCus As String
End Class
End Namespace
