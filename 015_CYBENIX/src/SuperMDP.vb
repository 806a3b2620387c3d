' Declares the designer-managed half of a Windows Forms user control. It holds the control's
' layout panels, two UI timers, an ActiveX Winsock control, Infragistics calc and tooltip managers
' and two binding sources. It also declares public settings, public and private events, and
' private working fields. Dispose frees the component container only when disposal is explicit,
' and still finishes with the base cleanup.
Imports WIE2.MDPHandler
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinToolTip
Imports Infragistics.Win
Imports System.Data
Imports System.Threading
Imports AxMSWinsockLib
Imports log4net
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on explicit disposal and only when the container
            ' exists; a finalizer call skips them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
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
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Winsock1 As AxMSWinsockLib.AxWinsock
    Friend WithEvents UltraCalcManager1 As Infragistics.Win.UltraWinCalcManager.UltraCalcManager
    Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents MDBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents MOBindingSource As System.Windows.Forms.BindingSource

    Public Event getAllOrder As getAllOrderEventHandler
    Public tickerId As String
    Public myparentmod As Integer
    Public myaccount As String
    Public GrpByOpt As Integer
    Public DepthSymbol As String
    Public MktID As Integer
    Private WinsockMessageQ As String
    Private Event DrawCols As DrawColsEventHandler
    Private mysym, myid As String
    Private i, j, k As Integer
    Private RowIndexB, RowIndexS As Integer
    Private AverageB As Single
    ''' <summary>
    ''' Both pairs of totals are Double while the averages are Single, so the averages keep only
    ''' about seven significant digits.
    ''' </summary>
    Private TotalB, TotalVB As Double
    Private AverageS As Single
    Private TotalS, TotalVS As Double

    Private Symbol, Col1, Col2, Col3 As String
    Private strMarketSymbol As String


    Private mysymbol, myticker As String
    Private DepthSocketTrials As Integer
    Public Event ChangeMe As ChangeMeEventHandler
    Public Event CnnectionIndicator As CnnectionIndicatorEventHandler

    Private tooltip As Infragistics.Win.ToolTip

    Private imgup, imgdown, imgcan As Image

    Private bmax, amax As Double

    Private rowSelected As UltraGridRow

    ''' <summary>
    ''' A System.Threading.Timer calls this delegate on a thread-pool thread rather than the UI
    ''' thread, unlike Timer1 and Timer2.
    ''' </summary>
    Private TimerDelegateex As TimerCallback
    Private TimerItemex As System.Threading.Timer
    Private summary As Infragistics.Win.UltraWinGrid.SummarySettings

End Class

End Namespace
