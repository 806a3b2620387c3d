' Declares the state of a Windows Forms form class: three DataTables, a string-to-string
' dictionary, a list of strings, many Boolean flags, two public memory streams, grid row and cell
' references and one public event. Only fields and one event are declared here, so no order of
' calls is set.
Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are declared WithEvents, so any method whose Handles clause names them is wired
    ''' to a control when it is assigned to the field.
    ''' </summary>
    Friend WithEvents NewMarketMakingAlgoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CboLockedBy As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents lblLockedby As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Each DataTable stays Nothing until it is assigned, so reading it first throws a
    ''' NullReferenceException.
    ''' </summary>
    Private MyMultiOrdersSymbols As System.Data.DataTable
    Private MySecurityTypes As System.Data.DataTable
    Private MyLockedByUsers As System.Data.DataTable

    Private Algo10DataFields As List(Of JsonAPIsClasses.DatumAlgoFields)

    Private MyOrderIds As Dictionary(Of String, String)

    ''' <summary>
    ''' Visual Basic starts every Boolean field here as False.
    ''' </summary>
    Private HasCancelRequest As Boolean

    Private IsClosing As Boolean

    Private LockingUsers As List(Of String)

    Private IsSorting As Boolean

    Private AutoSortChildOrders As Boolean

    Private FixingAppearence As Boolean

    ''' <summary>
    ''' With no handler attached, RaiseEvent on this event does nothing.
    ''' </summary>
    Public Event RefreshChildsSort As RefreshChildsSortEventHandler
    ''' <summary>
    ''' This stream is public and starts as Nothing.
    ''' </summary>
    Public ManagedOrderLayOut As System.IO.MemoryStream

    Private FirstTimeToHideWating As Boolean
    Private TimesToResetSymbols As Integer
    Private UpdatingSymbols As Boolean

    Private IsLockedByUpdating As Boolean
    Public NewStatusColor As System.Drawing.Color
    Public Selected_Row As Infragistics.Win.UltraWinGrid.UltraGridRow

    ''' <summary>
    ''' These F-prefixed flags all start as False.
    ''' </summary>
    Private FCXLReq As Boolean
    Private FBuy As Boolean
    Private FSell As Boolean
    Private FExecuted As Boolean
    Private FPFill As Boolean
    Private FSymbol As Boolean
    Private FSecurityType As Boolean
    Private FLockedBy As Boolean
    Private FShowAllChilds As Boolean
    Private FOpen As Boolean
    Private FCancelled As Boolean
    Private FISIN As Boolean
    Private FParentID As Boolean
    Private FBBG As Boolean
    Private FClientRef As Boolean
    Private FExpired As Boolean
    Private FChildID As Boolean
    Private FLockedByMe As Boolean
    Private FlockedByOthers As Boolean
    Private FUnLocked As Boolean
    Private FPExecutedTab As Boolean
    Private FCXLReqTab As Boolean
    Private FSentToOtherSystem As Boolean

    Private AutoSortLatestFirst As Boolean

    Private IsFiltering As Boolean

    Private EditedCell As Infragistics.Win.UltraWinGrid.UltraGridCell
    Private OldCellValue As String

    Public ManagedOrderLayOutChild As System.IO.MemoryStream
    Private IsTab As Boolean

    ''' <summary>
    ''' Like the other reference fields, this control starts as Nothing.
    ''' </summary>
    Private loadingCircle1 As MRG.Controls.UI.LoadingCircle
    Public isShowing As Boolean
    Private lastclick As String
End Class
End Namespace
