' Holds the shared state of the WatchList2 user control: the context-menu items and layout
' controls the designer wires up, a Win32 import for resizing the process working set, the public
' events the control exposes to its host, and fields for threads, timers, sorting, selection and
' drag tracking. Menu items and child controls are Friend WithEvents fields, so Handles clauses in
' other parts of this partial class can bind to them. The Thread and System.Threading.Timer fields
' mean some work can run away from the UI thread.
Imports System.ComponentModel
Imports System.Threading
Imports Infragistics.Win.UltraWinGrid
Imports System.Collections.Concurrent
Imports Telerik.WinControls.UI
Imports System.ComponentModel.DataAnnotations

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents moves any Handles-bound handlers to the new object whenever one of these fields
    ''' is reassigned, and detaches them when it is set to Nothing.
    ''' </summary>
    Friend WithEvents NewAlertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewConditionalOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MktRealTimes1 As MKTRealTimes
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' A BindingSource sits between a data source and the controls bound to it, so swapping its
    ''' DataSource rebinds those controls without touching them one by one.
    ''' </summary>
    Friend WithEvents WatchlistBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecurityTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RemoveGroupingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowFuturesContractsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ISINToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloombergToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescriptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomWatchlistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UnderlyingSymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisplayAndLayoutOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetWatchlistLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoFitColumnsWidth2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisplayOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHighLowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowVolumeValueToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwitchBlinkingColorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemplatesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PopupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DockedMKTTradesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CurrencyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveFromWatchlistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparatorRemoveFromCustom As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Win32 SetProcessWorkingSetSize sets the minimum and maximum working-set sizes of the process
    ''' named by procHandle; passing -1 for both asks Windows to trim the working set as far as it
    ''' can. SetLastError:=True keeps the Win32 error code, so Marshal.GetLastWin32Error can read it
    ''' after a False return.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="SetProcessWorkingSetSize", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)>
    Private Shared Function SetProcessWorkingSetSize(procHandle As IntPtr, min As IntPtr, max As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so the control can raise any of these
    ''' events even if its host subscribes to none of them.
    ''' </summary>
    Public Event BuyEvent As BuyEventEventHandler
    Public Event SellEvent As SellEventEventHandler
    Public Event ChartEvent As ChartEventEventHandler
    Public Event PreTradesEvent As PreTradesEventEventHandler
    Public Event MarketDepthEvent As MarketDepthEventEventHandler
    Public Event SuperMarketDepthEvent As SuperMarketDepthEventEventHandler
    Public filled As Boolean
    Public Event AddToWatchList As AddToWatchListEventHandler
    Public Event RemoveFromWatchlist As RemoveFromWatchlistEventHandler
    Public Event ChangeDockedWatchList As ChangeDockedWatchListEventHandler
    Public Event FullQouteRequest As FullQouteRequestEventHandler
    Public Event NewsRequest As NewsRequestEventHandler
    Public Event EditWatchList As EditWatchListEventHandler
    Dim SortingTimerPeriod As Double
    Public MyeditorCache2 As EditorCache
    Public ClearThread As System.Threading.Thread

    Dim Recheck_Ctr As Integer
    Public Sort_Index As Integer
    Public ItemsCtr As Integer
    ''' <summary>
    ''' DataTable is not safe for concurrent writes, so any thread that changes WLDT while another
    ''' thread reads or writes it needs its own synchronization.
    ''' </summary>
    Public WLDT As DataTable
    Private rowthread As System.Threading.Thread
    Private R_I As Integer
    Private RecallCtr As Integer
    Public Event ConnectionStatus As ConnectionStatusEventHandler

    Public Cticker As CurrentTicker

    Public myColor As Color

    Public Event IndicesFag3at As IndicesFag3atEventHandler

    ''' <summary>
    ''' Protected Friend limits handlers of this event to derived classes and code in the same
    ''' assembly, unlike the Public events above.
    ''' </summary>
    Protected Friend Event PopupMe As PopupMeEventHandler

    Public Prepared As Boolean

    Dim ss As String
    Dim ids As String

    Public listOfSymbol As String
    Public listOfTickers As String

    Dim myIds As String

    ''' <summary>
    ''' A System.Threading.Timer runs its callback on a thread-pool thread, not the UI thread, so
    ''' any control access from that callback must be marshalled with Invoke or BeginInvoke. Keeping
    ''' the timer in a field also stops it from being garbage-collected while it is still meant to
    ''' fire.
    ''' </summary>
    Private OneMinuteTimer As System.Threading.Timer
    Private RestCellsTimer As System.Threading.Timer

    Public Event ShowWaiting As ShowWaitingEventHandler

    Public Allign_Thread As System.Threading.Thread
    Dim ColIndex As Integer
    Dim HC As Integer

    Dim difrance As Integer
    Dim count As Integer

    Private isCashWorking As Boolean

    Private iscustomized As Boolean
    Public SoIndex As Integer
    Private ClickFlag As Boolean

    'For indicating not validating any GUI Interference
    Private showingmsg As Boolean

    Private MSGDisplayed As Boolean
    Public isSorting As Boolean

    ''' <summary>
    ''' Until it is assigned, this holds DateTime.MinValue, so the first elapsed time measured from
    ''' it comes out as thousands of years.
    ''' </summary>
    Private lstSortingTime As DateTime

    Public Event Filter As FilterEventHandler
    Private Selected_Row As UltraGridRow
    Private Mouse_Down As Boolean
    ''' <summary>
    ''' Point and Rectangle are structures, so these fields start as all-zero values rather than
    ''' Nothing until the mouse handlers set them.
    ''' </summary>
    Private lastMouseDownPoint As System.Drawing.Point
    Private dragBoxFromMouseDown As Rectangle
    Private screenOffset As Point
    Private indicateToHideSec As Boolean
    Private VariableFoundInColumn As Boolean
    Public DynamicSorting As Boolean

    Public working As Boolean

    Private WinsockMessageQ As String

    '1. Storing Subscribed TID  2. Comparing if the Updated symbol is intended to this watchlist
    'its used to find the Subscribed TID of a symbol

    Private ind As Integer
    Private UnlockPage As Boolean

    Public tries As Integer

    ''' <summary>
    ''' Raising this event has the same no-handler rule as the other events: if no handler is
    ''' attached, the call simply returns.
    ''' </summary>
    Public Event UpdateGridCellValue As UpdateGridCellValueEventHandler

    'For Updating Market Trades

End Class
End Namespace
