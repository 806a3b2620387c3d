' Declares the designer-managed fields and public events of a Windows Forms user control. These
' include menu items, a binding source and a panel, plus state for timers, background threads,
' sorting and mouse dragging. The control raises its events to its host. No methods are declared
' here, so the members only hold state and event wiring. The two System.Threading timers call back
' on thread-pool threads, so any control access from those callbacks must be marshalled to the UI
' thread.
Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio.My
Imports System.Threading
Imports Infragistics.Win
Imports Newtonsoft.Json
Imports log4net
Imports System.Runtime.InteropServices

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Holds designer-created non-visual components; like every reference field it stays Nothing
    ''' until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these items through Handles clauses, and assigning a new
    ''' object to the field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewAlertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewConditionalOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents showHideMKT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WatchlistBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwitchBinkingClolorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecurityTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveGroupingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Each event can be raised only by RaiseEvent inside this class; when no handler is attached,
    ''' raising it does nothing.
    ''' </summary>
    Public Event PreTradesEvent As PreTradesEventEventHandler
    Public Event MarketDepthEvent As MarketDepthEventEventHandler
    Public Event SuperMarketDepthEvent As SuperMarketDepthEventEventHandler
    Public Event AddToWatchList As AddToWatchListEventHandler
    Public Event RemoveFromWatchlist As RemoveFromWatchlistEventHandler
    Public Event ChangeDockedWatchList As ChangeDockedWatchListEventHandler
    Public Event FullQouteRequest As FullQouteRequestEventHandler
    Public Event NewsRequest As NewsRequestEventHandler
    Public MyeditorCache2 As EditorCache
    Private SortingTimerPeriod As Double

    ''' <summary>
    ''' Boolean, Integer and String fields start as False, 0 and Nothing until assigned.
    ''' </summary>
    Public filled As Boolean
    ''' <summary>
    ''' A Thread object can be started only once, so each background run needs a new Thread stored
    ''' here.
    ''' </summary>
    Public ClearThread As System.Threading.Thread
    Private Recheck_Ctr As Integer
    Public Sort_Index As Integer
    Public ItemsCtr As Integer
    Public WLDT As DataTable
    Dim rowthread As Threading.Thread
    Dim R_I As Integer
    Private RecallCtr As Integer

    Public Event ConnectionStatus As ConnectionStatusEventHandler

    Public Cticker As CurrentTicker
    Public myColor As Color
    Public Prepared As Boolean
    Public MKTName As String
    ''' <summary>
    ''' In VB.NET the As String clause applies to both names, so ss and ids are both strings.
    ''' </summary>
    Dim ss, ids As String
    Public listOfSymbol As String
    Public listOfTickers As String
    Dim myIds As String
    ''' <summary>
    ''' These timers hold no handle to the UI thread; their callbacks may overlap if a run outlasts
    ''' the period.
    ''' </summary>
    Private OneMinuteTimer As System.Threading.Timer
    Private RestCellsTimer As System.Threading.Timer
    Public Allign_Thread As Threading.Thread
    Dim ColIndex As Integer
    Dim HC As Integer
    Dim difrance As Integer
    Dim count As Integer
    ''' <summary>
    ''' P/Invoke declaration of the Win32 call that sets the process's minimum and maximum
    ''' working-set sizes. Because SetLastError is True, Marshal.GetLastWin32Error gives the failure
    ''' code after it returns False.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="SetProcessWorkingSetSize", CharSet:=CharSet.Auto, SetLastError:=True)> Private Shared Function SetProcessWorkingSetSize(ByVal procHandle As IntPtr, ByVal min As IntPtr, ByVal max As IntPtr) As Boolean
    End Function
    Public SoIndex As Integer
    Private ClickFlag As Boolean
    Private showingmsg As Boolean
    Dim lstSortingTime As Date
    Public Event Filter As FilterEventHandler
    Private Selected_Row As Infragistics.Win.UltraWinGrid.UltraGridRow
    Private Mouse_Down As Boolean
    Private lastMouseDownPoint As Point
    Private dragBoxFromMouseDown As Rectangle
    Private screenOffset As Point
    Private VariableFoundInColumn As Boolean
    Public DynamicSorting As Boolean
    Public TickerID As String
    Public working As Boolean
    Dim WinsockMessageQ As String

    Private ind As Integer
    Dim UnlockPage As Boolean
    Public tries As Integer

End Class
End Namespace
