' Declares the controls and state fields of a Windows Forms form. The fields hold user, order,
' price, symbol and trigger data. No methods are declared here, so nothing here reads or writes
' the state fields. The controls are declared WithEvents, so any method with a Handles clause
' naming one of them receives its events.
Imports ZalriVio
Imports ZallaRex
Imports Infragistics.Win.UltraWinGrid
Imports System.Math
Imports System.Threading
Imports Infragistics.Documents.Excel
Imports MeldeTo
Imports CookComputing.XmlRpc
Imports System.ComponentModel

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents also lets the runtime move Handles-based handlers automatically when a control
    ''' field is reassigned. The controls and binding sources stay Nothing until something assigns
    ''' them, and touching one before then throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents cboNIN As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents DsCnumberBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cboCnum As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboPhone As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents DsPhoneBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cboAvForTrading As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cboGroupG As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents DsGroupsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UltraPanel2 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents CboOrderType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents CboOrderStatus As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents SymbolTextBox1 As SymbolTextBox
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraGridBagLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents UltraGridBagLayoutPanel6 As Infragistics.Win.Misc.UltraGridBagLayoutPanel
    Friend WithEvents UltraGridBagLayoutPanel7 As Infragistics.Win.Misc.UltraGridBagLayoutPanel
    Friend WithEvents LineWatchlist2 As CYBENIX.LineWatchlist
    Friend WithEvents SymbolTextBox2 As SymbolTextBox
    Friend WithEvents brnFill As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents lblOrderStatus As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

#Region "Events"
#End Region

#Region "  Fields  "

    Private WinsockMessageQ1 As String
    Private WinsockMessageQ As String
    Private LangID As String
    Public TickerId As String

    Public lastselected As String
    ''' <summary>
    ''' Integer fields start at 0 until assigned, so a count read before it is set reports zero
    ''' rather than failing.
    ''' </summary>
    Private NumberOfAvailForTrade As Integer
    Private NumberOfStocksInPortfolio As Integer
    Public LookupTickerID As String

    Public CalledSymid As String
    Public CalledSymbol As String
    Public ordID As String
#End Region
    'MY CODE
    Private OrderSettings() As String
    ''' <summary>
    ''' A Date field defaults to Date.MinValue (midnight, 1 January of year 1), not to Nothing, so
    ''' an unset order date cannot be told apart by a null check.
    ''' </summary>
    Public myorderDate As Date

    Private marketid As String
    ''' <summary>
    ''' Boolean fields such as this one start as False.
    ''' </summary>
    Private alreadyFoc As Boolean


#Region "My Code"
    Private selectedUser As String
    Private MyMappedUserId As String

    Private FullUserInfo As Master.userData

    ''' <summary>
    ''' BindingList raises ListChanged when items are added or removed, so any control bound to
    ''' these lists refreshes without extra calls. Both lists are Nothing until assigned.
    ''' </summary>
    Public TriggersOfOrdrsList As BindingList(Of Triggers)
    Public TriggersOfAlertsList As BindingList(Of Triggers)
    Public TempDTPort As DsObjects.DtNewPortfDataTable
    Public TempCashData As frmConsol4.portdata

    Private Res As String
    Public OrderIDx As String
    Public PriceX As String
    Public Qtyx As String
    Public TradeTypex As String
    Private symb As String

    Public CustFromPos As String

#End Region

#Region "My Code For Orders Issue"

    Private maxprice As String
    Private minprice As String
    ''' <summary>
    ''' The stopwatch is Nothing until one is created, for example with Stopwatch.StartNew.
    ''' </summary>
    Private sw As Stopwatch
#End Region

    'PICTURE
    Dim InetUpdateData2 As Object

#Region "Custom Orders Vars"

    Public SelectedTID As String
    Public Runungmakt As String
    ''' <summary>
    ''' At class level Dim declares a Private field, so these fields behave exactly like the ones
    ''' marked Private.
    ''' </summary>
    Dim priceDecimal As Integer
    Dim IncDec As Double
    Public oldsymbol As String
    Public Submitting As Boolean

    Dim Expiry As String
    Dim Instruction As String
    Dim Response As String
    Dim OrderSource As String
    Dim ExpireDay As String
    Dim CustomerNumber As String
    Dim ok As Boolean
    Dim custodian As String
    ''' <summary>
    ''' As a class field, this counter keeps its value between method calls and is shared by every
    ''' method of the same form instance.
    ''' </summary>
    Dim i As Integer
    Dim pr As String
    Public ExpTime As String
    ''' <summary>
    ''' With no As clause the field is typed Object, so member access on it is late bound and
    ''' checked only at run time.
    ''' </summary>
    Public userid
    Dim subUserAccout As String
    Dim newMargin As String
    Dim frmpop As frmManagePOPUP
#End Region
    Dim token As String
#Region "Connecting Problem"
    Public myselectedS As String
#End Region

#Region "New UC"
    Private KeyColumn As String
    Private isLoading As Boolean
#End Region

#Region "CancelModify any pending order"
    Dim SortIndex As Integer
    Public lastSymbolSelectedForCus As String
#End Region

    Private selectedPrice As String
    Dim OrderNumToPrint As String
    Public MInvId As String
    Public MSymbol As String
    Public MPlaceBy As String

    ''' <summary>
    ''' System.Threading.Timer runs its callback on a thread-pool thread, not the UI thread. Code in
    ''' that callback must marshal any control access through Invoke or BeginInvoke. Keeping the
    ''' timer in a field keeps it referenced, so it is not garbage-collected while it runs.
    ''' </summary>
    Private OneMinuteTimer As System.Threading.Timer
End Class
End Namespace
