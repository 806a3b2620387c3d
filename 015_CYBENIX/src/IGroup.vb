' Declares the state of a Windows Forms user control: its context-menu items, status flags, lookup
' tables, public events and a native sound function with its flag constants. The only behaviour
' shown is disposal, which releases the designer's component container before handing off to the
' base control. The other fields and events have no code here that reads or raises them, so they
' only describe state that the rest of the partial class is expected to use.
Option Strict On
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinGrid
Imports System.Collections
Imports CYBENIX.COMMONI
Imports System.Collections.Generic
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Infragistics.Win
Imports ZalriVio
Imports Infragistics.Win.UltraWinStatusBar
Imports System.ComponentModel
Imports SuperSocket.SocketBase
Imports Timer = System.Timers.Timer
Imports Infragistics.Win.UltraWinCalcManager

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Igroup
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on an explicit Dispose call, not during finalization,
            ' and only if the designer created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this sits in Finally, base cleanup still runs even if disposing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles clauses attach to these menu items
    ''' automatically when the fields are assigned.
    ''' </summary>
    Friend WithEvents AddCallReferenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualFillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ActivateOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfirmModificationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterThisBrokersOrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoSortOnUpdateMyOrdersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ForceCancelOrderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents RefreshViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyOrderRequestDetails2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyMktTicketID2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyInvestorNumber2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyOrderIDToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ContractSpecificationsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowFuturesContractsToolStripMenuItem As ToolStripMenuItem

#Region "shared declares"

    ''' <summary>
    ''' Declare Auto chooses ANSI or Unicode string marshalling to suit the platform. Options is
    ''' Integer, so under Option Strict On the Long constants below must be explicitly narrowed
    ''' before they are passed.
    ''' </summary>
    Declare Auto Function sndPlaySound Lib "WINMM.DLL" Alias "sndPlaySound" (ByVal FileName As String, ByVal Options As Integer) As Integer
#End Region

    Public working As Boolean
    Public sorting As Boolean
    Private refreshed As Boolean
    Public LastSelectedOrder As String
    Public LastSelectedRow As Integer
    Private InetUpdateData As String
    Private Quitting As Boolean
    Public IsSuspendedEnable As Boolean
    Public Selected_Row As Infragistics.Win.UltraWinGrid.UltraGridRow
    Private Selected_Row_parent As Infragistics.Win.UltraWinGrid.UltraGridRow
    Private Selected_Row_child As Infragistics.Win.UltraWinGrid.UltraGridRow
    Private isloading As Boolean

    Public ismangeorder As Boolean
    Public ismyorder As Boolean
    Public isMaino As Boolean
    Public iscomplted As Boolean
    Public ForcSort As Boolean

    ' for PlaySound function
    Const SND_SYNC As Long = &H0
    ''' <summary>
    ''' The flags are single bits that can be combined with Or; for example, SND_ASYNC Or
    ''' SND_NODEFAULT gives &amp;H3.
    ''' </summary>
    Const SND_ASYNC As Long = &H1
    Const SND_NODEFAULT As Long = &H2
    Const SND_LOOP As Long = &H8
    Const SND_NOSTOP As Long = &H10
    Const SND_NOWAIT As Long = &H2000
    Const SND_ALIAS As Long = &H10000
    Dim imgCancel As Image
    Dim imgCancelSent As Image
    Dim MyName As String
    Dim MyParentName As String
    ''' <summary>
    ''' Holds a delegate taking an Object, a Boolean and a String; it stays Nothing until it is
    ''' assigned, so invoking it before then would fail.
    ''' </summary>
    Dim gh As Action(Of Object, Boolean, String)
    ''' <summary>
    ''' This and the other non-generic Hashtables store keys and values as Object, so every read
    ''' needs a cast under Option Strict On.
    ''' </summary>
    Public IdVsDate As New Collections.Hashtable
    Public handlercreated As Boolean
    Dim htSendedOrders As New System.Collections.Hashtable
    Dim htOrginalQty As New Collections.Hashtable
    Dim FillesP As New Collections.Hashtable

    Dim NeedToDingComplted As Boolean
    Dim NeedToDingCanceled As Boolean
    Dim NeedToDingRejected As Boolean
    Dim NeedToDingActive As Boolean
    Dim hsActive As New Hashtable

    ''' <summary>
    ''' RaiseEvent on any of these events does nothing when no handler is attached, so raising them
    ''' needs no null check.
    ''' </summary>
    Public Event UpdateFillednRemining As UpdateFillednReminingEventHandler
    Public Event HideRow As HideRowEventHandler
    Private MustBeScrolled As Boolean
    Public Event TemplateChanged As TemplateChangedEventHandler
    Public Event EnableBtn As EnableBtnEventHandler
    Friend WithEvents UltraGridExcelExporter2 As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
    Public ManagedOrderLayOut As IO.MemoryStream
    Public Event SaveLayout4ConsoleEvent As SaveLayout4ConsoleEventEventHandler
    ''' <summary>
    ''' Both lock fields start as Nothing, and SyncLock on a Nothing reference throws, so they must
    ''' be assigned before they are used for locking.
    ''' </summary>
    Dim lock As Object
    Private debuggerLuanched As Boolean
    Private LockObject As Object
    Public IsBound As Boolean
    Dim controls1 As Hashtable
    Public IsrefreshingManageOrders As Boolean
    Public IgridLock As Integer
    Dim test123 As Integer
    Public StatusForMultiOrders As String

    Public Event HeaderClicked As HeaderClickedEventHandler
    Public ext As String
    Dim SettingFilterForBrokerIsDone As Boolean
    Dim IsDoFilterForBroker As Boolean

    Public Event FullQouteRequest As FullQouteRequestEventHandler
    Public Event MarketDepthEvent As MarketDepthEventEventHandler
    Public Event PreTradesEvent As PreTradesEventEventHandler
    Public Event doIntirow As doIntirowEventHandler
    Public Event doIntirow2 As doIntirow2EventHandler
    ''' <summary>
    ''' Q has no initializer and is Nothing until it is assigned elsewhere.
    ''' </summary>
    Public Q As Queue
    Dim Recheck_Ctr As Integer
    ''' <summary>
    ''' Written out in full because the Imports alias makes a bare Timer mean System.Timers.Timer in
    ''' this file.
    ''' </summary>
    Dim TimerItem As System.Threading.Timer
    Dim isSorting As Boolean

    Public Event InSort As InSortEventHandler
    Public Event DoneSort As DoneSortEventHandler

    ''' <summary>
    ''' Starts as an empty list rather than Nothing, so it can be searched safely. A List allows
    ''' duplicate entries.
    ''' </summary>
    Private CancelRequestSentList As New List(Of String)

    Public Event FilterOnBroker As FilterOnBrokerEventHandler


End Class
End Namespace
