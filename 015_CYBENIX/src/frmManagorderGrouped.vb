' Holds the designer-generated half of a Windows Forms form: the override that releases designer
' components, the declarations of its grid-related export and print components, check-box editors,
' buttons, picture boxes, a combo box and a label, and the fields the form keeps between events.
' Controls are declared WithEvents so that handler methods with a Handles clause attach to them
' automatically. The three public events and the public fields are the form's surface for other
' code to subscribe to or read.
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel
Imports Infragistics.Win.Misc
Imports Infragistics.Win
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Diagnostics


Imports Microsoft.Office
Imports Infragistics.Documents.Excel
Imports System.IO

Imports Infragistics.Win.UltraWinGrid.DocumentExport

Imports Infragistics.UltraChart.Shared.Styles
Imports System.ComponentModel.Design
Imports CYBENIX.CybenixManagedOrder
Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmManagorderGrouped
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing is True) and
            ' only if the container was ever created; the finalizer path passes False and leaves
            ' managed objects alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkSell As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkBuy As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' The exporter, print document and save dialog are non-visual components, so they have no
    ''' position on the form.
    ''' </summary>
    Friend WithEvents UltraGridDocumentExporter1 As Infragistics.Win.UltraWinGrid.DocumentExport.UltraGridDocumentExporter
    Friend WithEvents UltraGridPrintDocument1 As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents cmdTopdf As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents lblCust As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents PicExportExcel As PictureBox
    Friend WithEvents PicExportPdf As PictureBox
    Friend WithEvents btnMngBasket As Infragistics.Win.Misc.UltraButton
    Friend WithEvents chkIsModified As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkIsBasket As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ChkPF As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ChkActive As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents BtnReleaseBasketOrders As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnGetRejected As Infragistics.Win.Misc.UltraButton

#Region "Variables"

    ''' <summary>
    ''' Public fields can be read and written by any code that holds a reference to the form, so
    ''' their values are not protected by the form's own logic.
    ''' </summary>
    Public LastSelectedOrder As String


    Public LastSelectedRow As Integer


    Private InetUpdateData As String

    Private Quitting As Boolean


    Public IsSuspendedEnable As Boolean

    Public Selected_Row As Infragistics.Win.UltraWinGrid.UltraGridRow
    Private Selected_Row_parent As Infragistics.Win.UltraWinGrid.UltraGridRow
    Private Selected_Row_chiled As Infragistics.Win.UltraWinGrid.UltraGridRow

    ''' <summary>
    ''' Subscribers attach with AddHandler or Handles, and their handler signature must match the
    ''' named delegate type; raising one with no subscribers does nothing.
    ''' </summary>
    Public Event FullQouteRequest As FullQouteRequestEventHandler
    Public Event MarketDepthEvent As MarketDepthEventEventHandler
    Public Event PreTradesEvent As PreTradesEventEventHandler


    '//Constraint Tracking

    '//investor Number
    Public MInvId As String

    '// Groups

    '// Symbols
    Public MSymbol As String


    '// Market
    '//Placed By

    Public MPlaceBy As String

    '//Statuses//


    '//Order Side

    '//Basket

    Private refreshed As Boolean

    Public working As Boolean


    Private col As System.Drawing.Color
    Private DotUsed As Boolean
    Public CellValBeforUpdate As String

    ''' <summary>
    ''' At class level, Dim declares a Private field, so these two are visible only inside this
    ''' class.
    ''' </summary>
    Dim MktCol As Infragistics.Win.UltraWinGrid.UltraGridColumn
    Dim ColFilter As ColumnFilter


    Private editorsValueList As Infragistics.Win.ValueList


#End Region



End Class
End Namespace
