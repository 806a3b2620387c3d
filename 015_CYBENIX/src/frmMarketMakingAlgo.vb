Imports System.ComponentModel

#Region "Imports"

Imports System.Diagnostics.Eventing
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports WIE2
Imports Infragistics.Win.UltraWinEditors
Imports System.Runtime.CompilerServices
Imports Newtonsoft.Json
Imports System.Threading
Imports System.Math
Imports log4net

#End Region

#Region "Form Part  - Shared/reused/class wide variables, properties and methods"

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMarketMakingAlgo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Base disposal runs in Finally, so the form still releases its window handle and base
        ' resources even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so the container is only touched on an explicit
            ' Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SetAsTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "List(Of T)"

#End Region

#Region "TimerCallback"

    ''' <summary>
    ''' System.Threading.Timer callbacks run on thread-pool threads, not the UI thread, so any form
    ''' or grid access from them has to be marshalled with Invoke or BeginInvoke. The timer is held
    ''' in a field because an unreferenced timer can be garbage collected and stop firing.
    ''' </summary>
    Private DoItEveryXTimer As System.Threading.Timer
    Private DoItEveryXTimer2 As System.Threading.Timer

    ''' <summary>
    ''' The balances, and on every 50th pass the market-making info (which fills the balance row's
    ''' limits and presence once that row is in); then the open orders into the bid and ask grids.
    ''' Each timer is re-armed 1200 ms on until the form closes.
    ''' </summary>
    Private Sub DoItEveryX(ByVal state As Object)
        If isClosed Or Me.IsDisposed Then Exit Sub
        If Not excutingBalancecs Then doCheckBalances(mySelectedUser)
        GetMarketMakingInfo_No_of_Calls += 1
        If GetMarketMakingInfo_No_of_Calls Mod 50 = 1 Then GetMarketMakingInfo()
        If Not isClosed Then DoItEveryXTimer.Change(1200, Timeout.Infinite)
    End Sub

    Private Sub DoItEveryX2(ByVal state As Object)
        If isClosed Or Me.IsDisposed Then Exit Sub
        UpdateMyOrders()
        If Not isClosed Then DoItEveryXTimer2.Change(1200, Timeout.Infinite)
    End Sub

#End Region

#Region "Algo Broadcast Variables"

    Private mySymbol As String

    Private myMarket As String

    Private mySelectedUser As String

    Private SelectedCurrencySymbol As String

    Private myTickerInfo As ZalriVio.Tickers

    Private myCurrencyID As String

    Private ParentAlgoID As String

#End Region

#Region "Modify Order Via GRID "

#End Region

#Region " Quick Sales"


    ''' <summary>
    ''' Flor is if we need th eprice of the instrument to moved to a whole number representation, ie from 0.25 to 25, 0.05 to 5, etc
    ''' IsMinorUnit, with Minor Unit we users CS methods and properites that carry thereleveant decimals all the time... no Doubles
    ''' </summary>
    ''' <remarks></remarks>
    Private IsMinorCurrency As Boolean

    Private IsMinorCurrencyBalance As Boolean

    ''' <summary>
    ''' MinorToNormalRatio has two existance, one used for multiplication when down from Normal Valueto Minor Value
    ''' the second one is for division when from Minor Value to NormalValue
    ''' </summary>
    ''' <remarks></remarks>
    Private MinorToNormalRatio As Double

    Private MinorToNormalRatioBalance As Double

#End Region

#Region "MUltiOrder Repeat The order submitttal Variables"

#End Region

#Region "Monitor Presence"

#End Region

#Region " Save State"


#End Region

#Region "Violations Variables"

#End Region

#Region "multi threading Risk Checks and Toolbox"

#End Region

#Region "Sorting on Click"

#End Region

#Region "Risk Checking"

    ''' <summary>
    ''' Because the field is declared WithEvents, handlers bound through Handles clauses move to
    ''' whatever object is assigned here and detach from the previous one.
    ''' </summary>
    Friend WithEvents IgroupMM As Igroup

    Dim MyTemplate As WLTemplates

    Public MyeditorCache2 As EditorCache

#End Region

#Region "Summary values for pre-submit preview"

#End Region

#Region "GetMarketMakingInfo API Call"

#End Region

End Class
End Namespace

#End Region
