' Declares the designer half of a user control: its Dispose override, the child controls and
' components it holds, a set of public and private state fields, and the public events it offers
' to its host. Nothing here runs beyond disposal. Code in the other half of the partial class sets
' and reads these fields and raises these events. The control holds two Windows Forms timers, one
' threading timer and a Tcp component, so its state can be touched from timer ticks, thread-pool
' callbacks and socket events.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports System.Collections.Generic
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports System.Threading.Tasks
Imports System.Windows
Imports Dart.Sockets
Imports log4net
Imports Telerik.WinControls.Primitives

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDP
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base disposal run even if disposing the component container
        ' throws.
        Try
            ' Components are freed only on an explicit Dispose (disposing True), not during
            ' finalization, and only when a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call comes after the owned components are released, and it runs on both the
            ' normal and the exception path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers may touch controls
    ''' directly, unlike TimerItem below.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents UltraCalcManager1 As Infragistics.Win.UltraWinCalcManager.UltraCalcManager
    ''' <summary>
    ''' WithEvents lets handlers in the other half of the class attach to this socket component
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents Tcp1 As Dart.Sockets.Tcp
    Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager

#Region " Variables & Declarations "
#Region " Data Tables "

#End Region

#Region " = MDP... Main Depth Page ============================================================== "
#Region " Variables "
    ''' <summary>
    ''' These are public fields, not properties, so any host can write them directly, with no checks
    ''' or change notification.
    ''' </summary>
    Public tickerId As String
    Public myparentmod As Integer
    Public GrpByOpt As Integer
    Public DepthSymbol As String
    Public MktID As Integer
#End Region

#Region " Data Tables "
#End Region

    Private WinsockMessageQ As String

#Region " Custom Events "

#Region " Draw Cols Event "
    ''' <summary>
    ''' Handlers must match the DrawColsEventHandler signature, and RaiseEvent does nothing when no
    ''' handler is attached.
    ''' </summary>
    Public Event DrawCols As DrawColsEventHandler
#End Region

#End Region

#Region " = MDP Procedures... CO ================================================================= "


#End Region
#End Region

#Region " = Declarations... DRAW MDP CO ========================================================== "
    ''' <summary>
    ''' These are class-level fields, so values persist between calls and are shared by every method
    ''' that uses them.
    ''' </summary>
    Private mysym, myid As String
    ''' <summary>
    ''' The counters start at zero only once, at construction, so a method reusing them must set
    ''' them before it relies on them.
    ''' </summary>
    Private i, j, k, RowIndexB, RowIndexS As Integer
    ''' <summary>
    ''' Totals are Double but averages are Single, so averages keep only about seven significant
    ''' digits.
    ''' </summary>
    Private AverageB As Single, TotalB, TotalVB As Double
    Private AverageS As Single, TotalS, TotalVS As Double
    Private Symbol, Col1, Col2, Col3, strMarketSymbol As String '10/1  MDI Depth calls are not default RTS2/2 , but are the depth popups.
    Private DepthSocketTrials As Integer ' number of time to try conn again
#Region " EscapingEvent )--- "
    ''' <summary>
    '''  ENTER key (char)10 or (char)13 or ESC key (char)27
    ''' </summary>
    ''' <remarks></remarks>
    Public Event Escaping As EscapingEventHandler
#End Region
#End Region
#Region " --- MDP ---------------------------------------------------------------------------------------------------"

#Region "Properties "

#Region "MDP Properties and Fields - !!!SHOULD Disappear from here!!'"
    Private server As String
    Private port As Int32

    Private Recived As Boolean

    Private tcpModel As TcpModel

    Dim tmpstr As String

    '2018 changes to new Queues  

#End Region

#End Region

    ''' <summary>
    ''' System.Threading.Timer callbacks run on thread-pool threads, so code they start must marshal
    ''' to the UI thread before it touches controls.
    ''' </summary>
    Private TimerDelegate As System.Threading.TimerCallback
    ''' <summary>
    ''' Holding the timer in a field keeps it referenced, so it is not collected while it runs.
    ''' </summary>
    Private TimerItem As System.Threading.Timer

    '2018 changes-


#End Region
#Region " - Private Methods -"
#Region " ( ) CO ==================================================================================="


#End Region
#End Region
    Public MyeditorCache2 As EditorCache
#Region " = Declarations... DRAW MDP ============================================================= "
    Private MyTickerData As ZalriVio.Tickers
#End Region



#Region " ( ) CO ==================================================================================="


#End Region

#Region " MDP Depth Î= .Selecting "

#End Region
#Region " ( ) UC ---------------------------------------------------------------------------------------- "


#End Region

#Region " ( ) TC ----------------------------------------------------------------------------------------- "


#End Region


#Region " ===================================== MDP DEPTH SELL..         AJ------------------------->............ "


#Region "VARIABLES"

    ''' <summary>
    ''' This stays Nothing until a row is assigned, so readers must check it before use.
    ''' </summary>
    Private rowSelected As UltraGridRow
    ''' <summary>
    ''' It defaults to 0 until set, so a zero price can also mean that nothing has been set yet.
    ''' </summary>
    Private Price4Sell As Double
#End Region

#Region " ----- a) Events "


#Region "----------- Revent aDepthToSell ------------------------------------- "
    ''' <summary>
    '''  AdeptToSell AdeptToBuy 
    ''' </summary>
    ''' <remarks></remarks>
    Public Event DepthToSell As DepthToSellEventHandler
#End Region
#End Region
#End Region


#Region "  ================================= MDP DEPTH BUY..         AJ------------------------->............ "
#Region "VARIABLES"

    Private Price4Buy As Double

#End Region

#Region ""
#Region "Custom Events"



#End Region
#End Region
#End Region

#Region "----------- Revent aDepthToSell ------------------------------------- "
    ''' <summary>
    '''  AdeptToSell AdeptToBuy 
    ''' </summary>
    ''' <remarks></remarks>
    Public Event DepthToBuy As DepthToBuyEventHandler
#End Region


#Region " == MDP... SELECTION SUMMARY ==========================================================="

#Region "----------- Revent aDepthToSell ------------------------------------- "
    ''' <summary>
    '''  AdeptToSell AdeptToBuy 
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ShowSelectionSummary As ShowSelectionSummaryEventHandler
    ''' <summary>
    ''' Show and Hide are separate events with their own delegate types, so a host must subscribe to
    ''' each one it needs.
    ''' </summary>
    Public Event HideSelectionSummary As HideSelectionSummaryEventHandler

#End Region
#Region "---------- Voalites PUBLIC -------------------------------------------------- "

#End Region


#End Region
#Region " ------  ( )TTipGrid_MouseLeaveElement ---------------------------------------------------------------------"

    ''' <summary>
    ''' Hosts subscribe with a TTipGrid_MouseLeaveElementEventHandler, and raising it with no
    ''' subscribers does nothing.
    ''' </summary>
    Public Event TTipGrid_MouseLeaveElement As TTipGrid_MouseLeaveElementEventHandler

#End Region

#Region "All"

#End Region
#Region " Waiting Ring "

#End Region
#End Region
End Class
