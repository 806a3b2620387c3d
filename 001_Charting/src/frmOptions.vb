' Declares the designer half of a Windows Forms options dialog: its Infragistics dock areas and
' labels, plus fields for chart settings such as colors, a gradient brush, a template, style
' numbers, a line study and a reference to a frmMainChartWpf. The only logic here is Dispose,
' which releases the designer's component container before the base form.
Imports ModulusFE.Indicators
Imports ModulusFE
Imports ModulusFE.Charting
Imports System.Windows.Media
Imports ModulusFE.LineStudies
Imports Infragistics.Win.UltraWinTabControl
Imports ModulusFE.Charting.Events
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets these controls' events be handled by methods declared with Handles clauses.
    ''' </summary>
    Friend WithEvents _frmOptions_UltraFormManager_Dock_Area_Top As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmOptions_UltraFormManager_Dock_Area_Bottom As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblindicator1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblindicator2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblindicator5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblindicator4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblindicator3 As Infragistics.Win.Misc.UltraLabel

    Dim myFilename, myTextName As String
    Public loadedToLoadOptions As Boolean
    Public loadedFrom As Boolean

    Public rpnel As Integer
    Public lineCol As System.Windows.Media.Color
    Public currntTempalte As ChTemplate
    Dim hs As Hashtable
    Public myStyle As Integer
    Public priceStyle As Integer
    Dim pricLineColor As System.Windows.Media.Color
    Dim HricLineColor As System.Windows.Media.Color
    Dim Bkcolor1 As System.Windows.Media.Color
    Dim Bkcolor2 As System.Windows.Media.Color
    Dim BkGradiantColor As LinearGradientBrush
    Dim GlineStudy As LineStudy
    Public caller As frmMainChartWpf
    Public tempFile As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed components
            ' are left alone, and a form with no container skips this step.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
