' Designer half of a Windows Forms user control: it declares the control's menu items, link label,
' status bar, search box and picture box as event-capable fields, plus fields for a grid row, a
' drag rectangle and a screen offset, and two public events. It also imports the kernel32
' working-set function and overrides Dispose to release the designer's component container before
' the base control.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Runtime.Remoting.Messaging
Imports Infragistics.Documents.Excel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports log4net
Imports Newtonsoft.Json
Imports RTD
Imports CYBENIX.CommonFunctions

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class UCZPositions
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the rest of the partial class bind to these items, and
    ''' reassigning a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents ShowFuturesContractsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupByMarketToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents DeleteTakeProfitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteStopLossToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClearSLTPTriggersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UltraFormattedLinkLabel1 As Infragistics.Win.FormattedLinkLabel.UltraFormattedLinkLabel
    Friend WithEvents ResetFiltersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResetLayoutFullColumnsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UltraStatusBar1 As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents txtSearch As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents FindASymbolToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AutoFitColumnsToolStripMenuItem As ToolStripMenuItem

    Private Selected_Row As UltraGridRow
    Public Port4NewConsole As frmNewMaster3.portfolio
    ''' <summary>
    ''' SetLastError:=True keeps the Win32 error code available through Marshal.GetLastWin32Error
    ''' after the function returns False.
    ''' </summary>
    <DllImport("kernel32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function SetProcessWorkingSetSize(ByVal procHandle As IntPtr, ByVal min As IntPtr,
                                                    ByVal max As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' RaiseEvent on this event does nothing when no handler is attached.
    ''' </summary>
    Public Event SetGridCount As SetGridCountEventHandler
    Private dragBoxFromMouseDown As Rectangle
    Private screenOffset As Point

    Private incremantal As Long

    Public Event SaveLayout4ConsoleEvent As SaveLayout4ConsoleEventEventHandler

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees MyBase.Dispose runs even if disposing the components throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' not touched; components stays Nothing if the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
