' Declares the designer half of the SuperMDP user control: the designer's component container, the
' WithEvents controls, timers and TCP socket, the public fields and events other code reads or
' handles, and the private working state. Only Dispose carries logic: it releases the designer
' container and then always hands off to the base UserControl. Several events use delegate types
' declared on MDP, while the rest use the delegates declared at the end of this class.
Imports Dart.Sockets
Imports System.Net.Sockets
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Security.Permissions
Imports ZalriVio.Tickers
Imports System.Threading.Tasks
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the components throws.
        Try
            ' disposing is False on a finalizer path, so managed components are released only on
            ' an explicit Dispose. components stays Nothing when the designer needed no container,
            ' hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers may touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents UltraCalcManager1 As Infragistics.Win.UltraWinCalcManager.UltraCalcManager
    Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents MDBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents MOBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to Tcp1; assigning a new instance moves those handlers
    ''' to it.
    ''' </summary>
    Friend WithEvents Tcp1 As Dart.Sockets.Tcp
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel

    Public tickerId As String ' The ID of the ticker
    Public myparentmod As Integer ' To store the assigned Parent Module Id
    Public myaccount As String
    Public Event getAllOrder As getAllOrderEventHandler
    Public GrpByOpt As Integer
    Public DepthSymbol As String
    Public MktID As Integer


    Dim WinsockMessageQ As String
    Private Event DrawCols As MDP.DrawColsEventHandler
    Dim mysym As String
    Dim myid As String

    Public Event Escaping As MDP.EscapingEventHandler

    Dim i As Integer
    Dim j As Integer
    Dim k As Integer
    Dim RowIndexB As Integer
    Dim RowIndexS As Integer
    ''' <summary>
    ''' The averages are Single while the totals are Double, so storing a computed average keeps
    ''' only about seven significant digits.
    ''' </summary>
    Dim AverageB As Single
    Dim TotalB As Double
    Dim TotalVB As Double
    Dim AverageS As Single
    Dim TotalS As Double
    Dim TotalVS As Double
    Dim Symbol As String
    Dim Col1 As String
    Dim Col2 As String
    Dim Col3 As String

    Dim strMarketSymbol As String


    Dim mysymbol As String
    Dim myticker As String
    Dim DepthSocketTrials As Int32
    Public Event ChangeMe As ChangeMeEventHandler
    Dim MyTickerData As ZalriVio.Tickers

    Private mySelectedSymbol As String
    Private mySelectedTickerID As String
    Public Event CnnectionIndicator As CnnectionIndicatorEventHandler
    Dim tooltip As Infragistics.Win.ToolTip
    Public MyeditorCache As EditorCache
    Dim imgup As Image
    Dim imgdown As Image
    Dim imgcan As Image
    Dim imgRight As Image
    Dim imgLeft As Image

    Dim lastmsgRecived As String

    Dim rowSelected As Infragistics.Win.UltraWinGrid.UltraGridRow

    ''' <summary>
    ''' System.Threading.Timer callbacks run on thread-pool threads, so code they reach must marshal
    ''' to the UI thread before touching controls.
    ''' </summary>
    Private TimerDelegateH As System.Threading.TimerCallback
    Private TimerItemH As Threading.Timer
    Private TimerDelegate As System.Threading.TimerCallback
    Private TimerItem As Threading.Timer

    Private TimerDelegate2 As System.Threading.TimerCallback
    Private TimerItem2 As Threading.Timer
    Private TimerItem3 As Threading.Timer

    'For Extended hous only.
    Private TimerDelegateex As System.Threading.TimerCallback
    Private TimerItemex As Threading.Timer

    ''' <summary>
    ''' Subscribers receive the bid and ask as two Double arguments, in that order.
    ''' </summary>
    Public Event BidAskPrice As BidAskPriceEventHandler


    Dim summary As Infragistics.Win.UltraWinGrid.SummarySettings
    Dim tcpModel As TcpModel
    Private tmpstr As String
    Dim server As String
    Dim port As Integer
    Dim Recived As Boolean

    Dim Price4Sell As Double

    Public Event DepthToSell As MDP.DepthToSellEventHandler


    Dim Price4Buy As Double

    Public Event DepthToBuy As MDP.DepthToBuyEventHandler

    Public Event ShowSelectionSummary As MDP.ShowSelectionSummaryEventHandler

    Public Event HideSelectionSummary As MDP.HideSelectionSummaryEventHandler
    Public Event TTipGrid_MouseLeaveElement As MDP.TTipGrid_MouseLeaveElementEventHandler

    ''' <summary>
    ''' These nested delegates fix the signatures of ChangeMe, CnnectionIndicator, getAllOrder and
    ''' BidAskPrice.
    ''' </summary>
    Public Delegate Sub ChangeMeEventHandler()
    Public Delegate Sub CnnectionIndicatorEventHandler(ByVal num As Integer)
    Public Delegate Sub getAllOrderEventHandler()
    Public Delegate Sub BidAskPriceEventHandler(ByVal Bid As Double, ByVal Ask As Double)
End Class
