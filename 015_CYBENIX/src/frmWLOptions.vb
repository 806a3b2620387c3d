' Declares the designer-generated half of an options form: its WinForms and Infragistics controls,
' a set of public fields holding editing state, and the Dispose override. The controls are Friend
' WithEvents, so event handlers elsewhere in the partial class can bind to them with Handles
' clauses. All state fields are public and uninitialized here, so other code must assign them
' before use.
Imports System.Windows
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWLOptions
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach through Handles clauses, and Friend exposes each control to
    ''' any code in the same assembly.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblAreaBehindGrid2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblAreaBehindGrid As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents coStyleLibraryFiles As System.Windows.Forms.ComboBox
    Friend WithEvents AppStylistRuntime1 As Infragistics.Win.AppStyling.Runtime.AppStylistRuntime
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CboMenuTheam As System.Windows.Forms.ComboBox
    Friend WithEvents UltraFormManager1 As Infragistics.Win.UltraWinForm.UltraFormManager
    Friend WithEvents frmWLOptions_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _frmWLOptions_UltraFormManager_Dock_Area_Left As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmWLOptions_UltraFormManager_Dock_Area_Right As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmWLOptions_UltraFormManager_Dock_Area_Top As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmWLOptions_UltraFormManager_Dock_Area_Bottom As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ChkSwitchBlinking As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' These fields have no initializers, so reference types start as Nothing and Booleans as False
    ''' until other code assigns them.
    ''' </summary>
    Public WLDT As DataTable
    Public HshWLTemplate As Hashtable
    Public CurrentTemplate As WLTemplates
    ''' <summary>
    ''' One statement declares both flags as Boolean.
    ''' </summary>
    Public Changed, loading As Boolean
    Public OldFontName As String
    Public OldFontSize As Single
    Public CopiedColor As Color
    Public CopiedObject As Infragistics.Win.Misc.UltraLabel
    Public Closing As Boolean
    Public DefaultChanged As Boolean
    Public FixedFileNames As Hashtable
    Public SavedName As String
    Public IsShown As Boolean
    Public OldStyle As String
    Public NewStyle As String
    Public OldMenuTheme As String
#Region "New Ask Bid Template"
    Public tmpHashXML As Hashtable
    ''' <summary>
    ''' This is separate from the public loading field and is visible only inside this class.
    ''' </summary>
    Private IsLoading As Boolean
#End Region
    ''' <summary>
    ''' This watcher is private and starts as Nothing until other code creates it.
    ''' </summary>
    Private m_styleLibraryWatcher As StyleLibraryWatcher

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' The container can be Nothing. When disposing is False, the call comes from
            ' finalization, so managed components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
