' A comparison chart form: the code here lays out its controls, and the form's behaviour lives in
' other partial class code. InitializeComponent builds a chart bound to the DTCompare table of a
' typed dataset, with two line series. It adds a top strip of bar-interval buttons and a series
' combo, a second strip of period buttons, background colour, crosshair and zoom items, and a save
' or copy context menu. Setup sits between BeginInit or SuspendLayout calls and the matching
' EndInit or ResumeLayout calls, so controls apply their settings in one pass. Dispose releases
' the component container before the base form.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports ZalriVio
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports System.Windows.Forms.DataVisualization.Charting
Imports DataView = System.Data.DataView

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCompareChart
    Inherits System.Windows.Forms.Form

#Region "Variables"

#Region "UiVariables"

    ''' <summary>
    ''' A ToolStripControlHost lets an ordinary control sit inside a tool strip, so each of these
    ''' fields can hold such a wrapper.
    ''' </summary>
    Private MyToolStripUltraCombo As ToolStripControlHost
    Private MyToolStripCheckComboList As ToolStripControlHost
    Private MyTLLabel As ToolStripControlHost
    ''' <summary>
    ''' Five numbered slots, one per series, matching the limit of five securities on the chart.
    ''' </summary>
    Public TicId1 As String
    Public TicId2 As String
    Public Symbol1 As String
    Public Symbol2 As String
    Public Symbol3 As String
    Public Symbol4 As String
    Public Symbol5 As String
    Public Resolution As InnerPeriods
    Public Period As String
    Private SelectedSymbol As String
    Private SColor As Color
    Private MaxSeriesLength As Integer
    Private FirstToUpdate As Boolean
    Private OldMasterButton As Object
    Private OldInnerButton As Object

#End Region


#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the designer
        ' components throws.
        Try
            ' disposing is False on the finalizer path, where managed objects must not be touched.
            ' components is Nothing until InitializeComponent runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompareChart))
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.DscompareBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Dscompare = New Charting.dscompare()
        Me.DsPric = New Charting.DsPric()
        Me.DsPricBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TM1 = New System.Windows.Forms.ToolStripButton()
        Me.TM5 = New System.Windows.Forms.ToolStripButton()
        Me.TM15 = New System.Windows.Forms.ToolStripButton()
        Me.TM30 = New System.Windows.Forms.ToolStripButton()
        Me.TH1 = New System.Windows.Forms.ToolStripButton()
        Me.TH4 = New System.Windows.Forms.ToolStripButton()
        Me.TD1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TLCRemoveSeries = New System.Windows.Forms.ToolStripComboBox()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.TPeriod1D = New System.Windows.Forms.ToolStripButton()
        Me.TPeriod2D = New System.Windows.Forms.ToolStripButton()
        Me.TPeriod5D = New System.Windows.Forms.ToolStripButton()
        Me.TPeriod30D = New System.Windows.Forms.ToolStripButton()
        Me.TPeriod3M = New System.Windows.Forms.ToolStripButton()
        Me.TPeriod6M = New System.Windows.Forms.ToolStripButton()
        Me.TPeriod1Y = New System.Windows.Forms.ToolStripButton()
        Me.TPeriod2Y = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TLCrossHair = New System.Windows.Forms.ToolStripButton()
        Me.TLResetZoom = New System.Windows.Forms.ToolStripButton()
        Me.BkWorkerFillSymbols = New System.ComponentModel.BackgroundWorker()
        Me.Cmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveAsImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BKWorkerLoader = New System.ComponentModel.BackgroundWorker()
        Me.BKWorkerGetNewChart = New System.ComponentModel.BackgroundWorker()
        Me.BKCalc = New System.ComponentModel.BackgroundWorker()
        Me.BKUpdateCalc = New System.ComponentModel.BackgroundWorker()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DscompareBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dscompare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsPric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsPricBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.Cmenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Chart1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.Center
        ChartArea1.BackColor = System.Drawing.Color.Lavender
        ChartArea1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.HorizontalCenter
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.DataSource = Me.DscompareBindingSource
        resources.ApplyResources(Me.Chart1, "Chart1")
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend1.Name = "Legend1"
        Legend1.ShadowColor = System.Drawing.Color.Gainsboro
        Legend1.ShadowOffset = 1
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.None
        Me.Chart1.PaletteCustomColors = New System.Drawing.Color() {System.Drawing.Color.RoyalBlue, System.Drawing.Color.Red}
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.MarkerBorderColor = System.Drawing.Color.Blue
        Series1.MarkerBorderWidth = 2
        Series1.MarkerSize = 1
        Series1.Name = "Series1"
        Series1.XValueMember = "id"
        Series1.YValueMembers = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Legend = "Legend1"
        Series2.MarkerBorderColor = System.Drawing.Color.Red
        Series2.MarkerBorderWidth = 2
        Series2.MarkerSize = 1
        Series2.Name = "Series2"
        Series2.XValueMember = "id"
        Series2.YValueMembers = "series2"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Title2.Alignment = System.Drawing.ContentAlignment.BottomCenter
        Title2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Title2"
        Title2.Text = "TaltaLor"
        Title2.Visible = False
        Me.Chart1.Titles.Add(Title2)
        '
        'DscompareBindingSource
        '
        Me.DscompareBindingSource.DataMember = "DTCompare"
        Me.DscompareBindingSource.DataSource = Me.Dscompare
        '
        'Dscompare
        '
        Me.Dscompare.DataSetName = "dscompare"
        Me.Dscompare.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsPric
        '
        Me.DsPric.DataSetName = "DsPric"
        Me.DsPric.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsPricBindingSource
        '
        Me.DsPricBindingSource.DataSource = Me.DsPric
        Me.DsPricBindingSource.Position = 0
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.MenuStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Chart1, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TM1, Me.TM5, Me.TM15, Me.TM30, Me.TH1, Me.TH4, Me.TD1, Me.ToolStripMenuItem1, Me.TLCRemoveSeries})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'TM1
        '
        Me.TM1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TM1, "TM1")
        Me.TM1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TM1.Name = "TM1"
        Me.TM1.Tag = "M1"
        '
        'TM5
        '
        Me.TM5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TM5, "TM5")
        Me.TM5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TM5.Name = "TM5"
        Me.TM5.Tag = "M5"
        '
        'TM15
        '
        Me.TM15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TM15, "TM15")
        Me.TM15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TM15.Name = "TM15"
        Me.TM15.Tag = "M15"
        '
        'TM30
        '
        Me.TM30.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TM30, "TM30")
        Me.TM30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TM30.Name = "TM30"
        Me.TM30.Tag = "M30"
        '
        'TH1
        '
        Me.TH1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TH1, "TH1")
        Me.TH1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TH1.Name = "TH1"
        Me.TH1.Tag = "H1"
        '
        'TH4
        '
        Me.TH4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TH4, "TH4")
        Me.TH4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TH4.Name = "TH4"
        Me.TH4.Tag = "H4"
        '
        'TD1
        '
        Me.TD1.Checked = True
        Me.TD1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TD1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TD1, "TD1")
        Me.TD1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TD1.Name = "TD1"
        Me.TD1.Tag = "D1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'TLCRemoveSeries
        '
        Me.TLCRemoveSeries.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TLCRemoveSeries.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TLCRemoveSeries.Name = "TLCRemoveSeries"
        resources.ApplyResources(Me.TLCRemoveSeries, "TLCRemoveSeries")
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TPeriod1D, Me.TPeriod2D, Me.TPeriod5D, Me.TPeriod30D, Me.TPeriod3M, Me.TPeriod6M, Me.TPeriod1Y, Me.TPeriod2Y, Me.ToolStripMenuItem2, Me.TLCrossHair, Me.TLResetZoom})
        resources.ApplyResources(Me.MenuStrip2, "MenuStrip2")
        Me.MenuStrip2.Name = "MenuStrip2"
        '
        'TPeriod1D
        '
        Me.TPeriod1D.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TPeriod1D, "TPeriod1D")
        Me.TPeriod1D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TPeriod1D.Name = "TPeriod1D"
        Me.TPeriod1D.Tag = "1 Day"
        '
        'TPeriod2D
        '
        Me.TPeriod2D.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TPeriod2D, "TPeriod2D")
        Me.TPeriod2D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TPeriod2D.Name = "TPeriod2D"
        Me.TPeriod2D.Tag = "2 Days"
        '
        'TPeriod5D
        '
        Me.TPeriod5D.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TPeriod5D, "TPeriod5D")
        Me.TPeriod5D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TPeriod5D.Name = "TPeriod5D"
        Me.TPeriod5D.Tag = "5 Days"
        '
        'TPeriod30D
        '
        Me.TPeriod30D.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TPeriod30D, "TPeriod30D")
        Me.TPeriod30D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TPeriod30D.Name = "TPeriod30D"
        Me.TPeriod30D.Tag = "30 Day"
        '
        'TPeriod3M
        '
        Me.TPeriod3M.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TPeriod3M, "TPeriod3M")
        Me.TPeriod3M.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TPeriod3M.Name = "TPeriod3M"
        Me.TPeriod3M.Tag = "3 Months"
        '
        'TPeriod6M
        '
        Me.TPeriod6M.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TPeriod6M, "TPeriod6M")
        Me.TPeriod6M.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TPeriod6M.Name = "TPeriod6M"
        Me.TPeriod6M.Tag = "6 Months"
        '
        'TPeriod1Y
        '
        Me.TPeriod1Y.Checked = True
        Me.TPeriod1Y.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TPeriod1Y.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TPeriod1Y, "TPeriod1Y")
        Me.TPeriod1Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TPeriod1Y.Name = "TPeriod1Y"
        Me.TPeriod1Y.Tag = "1 Year"
        '
        'TPeriod2Y
        '
        Me.TPeriod2Y.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TPeriod2Y, "TPeriod2Y")
        Me.TPeriod2Y.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TPeriod2Y.Name = "TPeriod2Y"
        Me.TPeriod2Y.Tag = "2 Years"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BlackToolStripMenuItem, Me.WhiteToolStripMenuItem, Me.GrayToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'BlackToolStripMenuItem
        '
        Me.BlackToolStripMenuItem.Name = "BlackToolStripMenuItem"
        resources.ApplyResources(Me.BlackToolStripMenuItem, "BlackToolStripMenuItem")
        '
        'WhiteToolStripMenuItem
        '
        Me.WhiteToolStripMenuItem.Name = "WhiteToolStripMenuItem"
        resources.ApplyResources(Me.WhiteToolStripMenuItem, "WhiteToolStripMenuItem")
        '
        'GrayToolStripMenuItem
        '
        Me.GrayToolStripMenuItem.Name = "GrayToolStripMenuItem"
        resources.ApplyResources(Me.GrayToolStripMenuItem, "GrayToolStripMenuItem")
        '
        'TLCrossHair
        '
        Me.TLCrossHair.Checked = True
        Me.TLCrossHair.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TLCrossHair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TLCrossHair, "TLCrossHair")
        Me.TLCrossHair.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLCrossHair.Name = "TLCrossHair"
        '
        'TLResetZoom
        '
        Me.TLResetZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TLResetZoom, "TLResetZoom")
        Me.TLResetZoom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLResetZoom.Name = "TLResetZoom"
        '
        'Cmenu
        '
        Me.Cmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAsImageToolStripMenuItem, Me.CopyToClipboardToolStripMenuItem})
        Me.Cmenu.Name = "Cmenu"
        resources.ApplyResources(Me.Cmenu, "Cmenu")
        '
        'SaveAsImageToolStripMenuItem
        '
        Me.SaveAsImageToolStripMenuItem.Name = "SaveAsImageToolStripMenuItem"
        resources.ApplyResources(Me.SaveAsImageToolStripMenuItem, "SaveAsImageToolStripMenuItem")
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        resources.ApplyResources(Me.CopyToClipboardToolStripMenuItem, "CopyToClipboardToolStripMenuItem")
        '
        'frmCompareChart
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip2)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmCompareChart"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DscompareBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dscompare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsPric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsPricBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.Cmenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Bound through DscompareBindingSource to the DTCompare table. The designer series read the
    ''' columns "id", "Series1" and "series2", so those column names must exist.
    ''' </summary>
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    ''' <summary>
    ''' Has no DataMember, so it binds to the whole DsPric dataset. The chart uses the other binding
    ''' source.
    ''' </summary>
    Friend WithEvents DsPricBindingSource As BindingSource
    Friend WithEvents DsPric As DsPric
    Friend WithEvents DscompareBindingSource As BindingSource
    Friend WithEvents Dscompare As dscompare
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    ''' <summary>
    ''' Set as the form's MainMenuStrip. MenuStrip2 is added to the form itself, not to the layout
    ''' panel.
    ''' </summary>
    Friend WithEvents MenuStrip1 As MenuStrip
    ''' <summary>
    ''' Each interval button's Tag ("M1" to "D1") is a fixed key a handler can read, while the
    ''' visible text comes from the resource file.
    ''' </summary>
    Friend WithEvents TM1 As ToolStripButton
    Friend WithEvents TM5 As ToolStripButton
    Friend WithEvents TM15 As ToolStripButton
    Friend WithEvents TM30 As ToolStripButton
    Friend WithEvents TH1 As ToolStripButton
    Friend WithEvents TH4 As ToolStripButton
    ''' <summary>
    ''' TD1 and TPeriod1Y start checked in the designer, so daily bars over one year are the buttons
    ''' shown selected when the form opens.
    ''' </summary>
    Friend WithEvents TD1 As ToolStripButton
    Friend WithEvents MenuStrip2 As MenuStrip
    ''' <summary>
    ''' Period Tags run from "1 Day" to "2 Years" and are separate from the resource-supplied
    ''' display text.
    ''' </summary>
    Friend WithEvents TPeriod1D As ToolStripButton
    Friend WithEvents TPeriod2D As ToolStripButton
    Friend WithEvents TPeriod5D As ToolStripButton
    Friend WithEvents TPeriod30D As ToolStripButton
    Friend WithEvents TPeriod3M As ToolStripButton
    Friend WithEvents TPeriod6M As ToolStripButton
    Friend WithEvents TPeriod1Y As ToolStripButton
    Friend WithEvents TPeriod2Y As ToolStripButton
    ''' <summary>
    ''' None of the five background workers is created with the components container, so the Dispose
    ''' above does not dispose them.
    ''' </summary>
    Friend WithEvents BkWorkerFillSymbols As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Created with the components container, so it is disposed together with it.
    ''' </summary>
    Friend WithEvents Cmenu As ContextMenuStrip
    Friend WithEvents SaveAsImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyToClipboardToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Typing suggests and appends text from the combo's own item list.
    ''' </summary>
    Friend WithEvents TLCRemoveSeries As ToolStripComboBox
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents BKWorkerLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents BKWorkerGetNewChart As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    ''' <summary>
    ''' These three colour items make up the drop-down of ToolStripMenuItem2.
    ''' </summary>
    Friend WithEvents BlackToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WhiteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GrayToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BKCalc As System.ComponentModel.BackgroundWorker
    Friend WithEvents BKUpdateCalc As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Starts checked in the designer.
    ''' </summary>
    Friend WithEvents TLCrossHair As ToolStripButton
    Friend WithEvents TLResetZoom As ToolStripButton
End Class
