' Holds the state of a partial class that exposes events for cash, portfolio, names, sub-users,
' orders, session eviction and grid updates, along with timers, trigger lists and a native
' sound-playback import. Dispose releases the components container only when it is called with
' disposing set to True.
Imports ZalriVio
Imports System.Threading
Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.Windows.Controls
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports System.Data
Imports log4net
Imports System.Math
Imports System.Threading.Tasks
Imports System.Net
Imports System.Net.Sockets
Namespace CYBENIX
Partial Public Class MasterAPIConnection
    Implements System.IDisposable
#Region "Fields"
    ''' <summary>
    ''' Subscribers receive these notifications through the delegate types named here, and each one
    ''' is raised only where the class fires it.
    ''' </summary>
    Public Event Cashready As CashreadyEventHandler
    Public Event PortfolioReady As PortfolioReadyEventHandler
    Public Event ForceOUTofSession As ForceOUTofSessionEventHandler
    Public Event NameReady As NameReadyEventHandler
    Public Event SubUserReady As SubUserReadyEventHandler
    Public Event NewPortFoilioData As NewPortFoilioDataEventHandler
    Public Event NewOrders As NewOrdersEventHandler
    Public Event RefreshFiltersOnManageOrderGrids As RefreshFiltersOnManageOrderGridsEventHandler
    Public IsHandleCreated As Boolean
    Public IsDisposed As Boolean
    Public connected_User As String
    Public working As Boolean
    Private olduserId As String
    Public LastcheckedUsername As String
    Dim currentID As String
    Public Event OrderqtyisChanged As OrderqtyisChangedEventHandler
    Private sec As Integer
    Dim NoOfVist As Integer
    Public Event SortManegOrder As SortManegOrderEventHandler
    Public Event CheckDings As CheckDingsEventHandler
    Private objOrderRequest As System.Net.WebRequest
    Public LastOrderProcessTime As DateTime
    ''' <summary>
    ''' A BindingList raises ListChanged on each add, remove or reset, so any grid bound to these
    ''' trigger lists refreshes without being re-bound.
    ''' </summary>
    Public TriggersOfOrdrsList As BindingList(Of ZalriVio.Triggers)
    Public TriggersOfAlertsList As BindingList(Of ZalriVio.Triggers)
    Private BalancsTimeStamp As DateTime
    Public Event OrderData As OrderDataEventHandler
    Public Event ApplyManageOrderHandler As ApplyManageOrderHandlerEventHandler

#End Region
    ''' <summary>
    ''' Options takes the SND flags below combined with Or. For example, SND_ASYNC Or SND_NODEFAULT
    ''' gives &amp;H3, which returns at once and stays silent if the file is missing.
    ''' </summary>
    Public Declare Auto Function sndPlaySound Lib "WINMM.DLL" (ByVal FileName As String, ByVal Options As Integer) As Integer
    ''' <summary>
    ''' A value of zero means synchronous playback, so sndPlaySound blocks its caller until the
    ''' sound finishes unless SND_ASYNC is also set.
    ''' </summary>
    Const SND_SYNC As Long = &H0
    Const SND_ASYNC As Long = &H1
    Const SND_NODEFAULT As Long = &H2
    Const SND_LOOP As Long = &H8
    Const SND_NOSTOP As Long = &H10
    Const SND_NOWAIT As Long = &H2000
    Const SND_ALIAS As Long = &H10000
    Public TimeStampWas As String
    Private fullname As userData
    ''' <summary>
    ''' The callbacks of System.Threading.Timer run on thread-pool threads, so any handler that
    ''' touches UI controls must marshal the call to the UI thread.
    ''' </summary>
    Public KeepAliveTimer As System.Threading.Timer
    Private OneMinuteTimer As System.Threading.Timer
    Private TenSecondTimer As System.Threading.Timer
    Private FiveSecondTimer As System.Threading.Timer
    Private OrdersAPIWatchDogTimer As System.Threading.Timer
    Public youCanBindtoManageOrder As Boolean
    Public Event setROwNo As setROwNoEventHandler
    Public Event UpdateFillednRemining As UpdateFillednReminingEventHandler
    Public Event OrderRowEvent As OrderRowEventEventHandler
#Region "new"
    Public Event NewOrderRowAdded As NewOrderRowAddedEventHandler
    Public Event MustScrollGridUp As MustScrollGridUpEventHandler
    Public Event MsgUpdate As MsgUpdateEventHandler
#End Region
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Sub Dispose(ByVal disposing As Boolean)

        ' Because AndAlso short-circuits, components is only touched on the disposing path, and
        ' the disposing False path leaves managed objects alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If

    End Sub
End Class
End Namespace
