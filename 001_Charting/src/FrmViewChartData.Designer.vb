<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewChartData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewChartData))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grid = New System.Windows.Forms.DataGridView()
        Me.CdateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpenPriceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HighPriceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LowPriceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClosePriceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VolumeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChartDataBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsChartBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsChart = New Charting.DsChart()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UltraFormManager1 = New Infragistics.Win.UltraWinForm.UltraFormManager(Me.components)
        Me._frmViewChartData_UltraFormManager_Dock_Area_Left = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmViewChartData_UltraFormManager_Dock_Area_Right = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmViewChartData_UltraFormManager_Dock_Area_Top = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmViewChartData_UltraFormManager_Dock_Area_Bottom = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartDataBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsChartBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grid
        '
        Me.grid.AllowUserToAddRows = False
        Me.grid.AllowUserToDeleteRows = False
        Me.grid.AutoGenerateColumns = False
        Me.grid.BackgroundColor = System.Drawing.Color.White
        Me.grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CdateDataGridViewTextBoxColumn, Me.OpenPriceDataGridViewTextBoxColumn, Me.HighPriceDataGridViewTextBoxColumn, Me.LowPriceDataGridViewTextBoxColumn, Me.ClosePriceDataGridViewTextBoxColumn, Me.VolumeDataGridViewTextBoxColumn})
        Me.grid.DataSource = Me.ChartDataBindingSource
        resources.ApplyResources(Me.grid, "grid")
        Me.grid.Name = "grid"
        Me.grid.ReadOnly = True
        Me.grid.RowHeadersVisible = False
        '
        'CdateDataGridViewTextBoxColumn
        '
        Me.CdateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CdateDataGridViewTextBoxColumn.DataPropertyName = "Cdate"
        resources.ApplyResources(Me.CdateDataGridViewTextBoxColumn, "CdateDataGridViewTextBoxColumn")
        Me.CdateDataGridViewTextBoxColumn.Name = "CdateDataGridViewTextBoxColumn"
        Me.CdateDataGridViewTextBoxColumn.ReadOnly = True
        '
        'OpenPriceDataGridViewTextBoxColumn
        '
        Me.OpenPriceDataGridViewTextBoxColumn.DataPropertyName = "OpenPrice"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.OpenPriceDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.OpenPriceDataGridViewTextBoxColumn, "OpenPriceDataGridViewTextBoxColumn")
        Me.OpenPriceDataGridViewTextBoxColumn.Name = "OpenPriceDataGridViewTextBoxColumn"
        Me.OpenPriceDataGridViewTextBoxColumn.ReadOnly = True
        '
        'HighPriceDataGridViewTextBoxColumn
        '
        Me.HighPriceDataGridViewTextBoxColumn.DataPropertyName = "HighPrice"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.HighPriceDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.HighPriceDataGridViewTextBoxColumn, "HighPriceDataGridViewTextBoxColumn")
        Me.HighPriceDataGridViewTextBoxColumn.Name = "HighPriceDataGridViewTextBoxColumn"
        Me.HighPriceDataGridViewTextBoxColumn.ReadOnly = True
        '
        'LowPriceDataGridViewTextBoxColumn
        '
        Me.LowPriceDataGridViewTextBoxColumn.DataPropertyName = "LowPrice"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.LowPriceDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.LowPriceDataGridViewTextBoxColumn, "LowPriceDataGridViewTextBoxColumn")
        Me.LowPriceDataGridViewTextBoxColumn.Name = "LowPriceDataGridViewTextBoxColumn"
        Me.LowPriceDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ClosePriceDataGridViewTextBoxColumn
        '
        Me.ClosePriceDataGridViewTextBoxColumn.DataPropertyName = "ClosePrice"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ClosePriceDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ClosePriceDataGridViewTextBoxColumn, "ClosePriceDataGridViewTextBoxColumn")
        Me.ClosePriceDataGridViewTextBoxColumn.Name = "ClosePriceDataGridViewTextBoxColumn"
        Me.ClosePriceDataGridViewTextBoxColumn.ReadOnly = True
        '
        'VolumeDataGridViewTextBoxColumn
        '
        Me.VolumeDataGridViewTextBoxColumn.DataPropertyName = "Volume"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.VolumeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.VolumeDataGridViewTextBoxColumn, "VolumeDataGridViewTextBoxColumn")
        Me.VolumeDataGridViewTextBoxColumn.Name = "VolumeDataGridViewTextBoxColumn"
        Me.VolumeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ChartDataBindingSource
        '
        Me.ChartDataBindingSource.DataMember = "chartData"
        Me.ChartDataBindingSource.DataSource = Me.DsChartBindingSource
        '
        'DsChartBindingSource
        '
        Me.DsChartBindingSource.DataSource = Me.DsChart
        Me.DsChartBindingSource.Position = 0
        '
        'DsChart
        '
        Me.DsChart.DataSetName = "DsChart"
        Me.DsChart.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToCSVToolStripMenuItem, Me.ClipboardToolStripMenuItem, Me.ImageFileToolStripMenuItem, Me.ToolStripMenuItem2})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ExportToCSVToolStripMenuItem
        '
        Me.ExportToCSVToolStripMenuItem.Name = "ExportToCSVToolStripMenuItem"
        resources.ApplyResources(Me.ExportToCSVToolStripMenuItem, "ExportToCSVToolStripMenuItem")
        '
        'ClipboardToolStripMenuItem
        '
        Me.ClipboardToolStripMenuItem.Name = "ClipboardToolStripMenuItem"
        resources.ApplyResources(Me.ClipboardToolStripMenuItem, "ClipboardToolStripMenuItem")
        '
        'ImageFileToolStripMenuItem
        '
        Me.ImageFileToolStripMenuItem.Name = "ImageFileToolStripMenuItem"
        resources.ApplyResources(Me.ImageFileToolStripMenuItem, "ImageFileToolStripMenuItem")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'UltraFormManager1
        '
        Me.UltraFormManager1.Form = Me
        '
        '_frmViewChartData_UltraFormManager_Dock_Area_Left
        '
        Me._frmViewChartData_UltraFormManager_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmViewChartData_UltraFormManager_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmViewChartData_UltraFormManager_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Left
        Me._frmViewChartData_UltraFormManager_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmViewChartData_UltraFormManager_Dock_Area_Left.FormManager = Me.UltraFormManager1
        Me._frmViewChartData_UltraFormManager_Dock_Area_Left.InitialResizeAreaExtent = 8
        resources.ApplyResources(Me._frmViewChartData_UltraFormManager_Dock_Area_Left, "_frmViewChartData_UltraFormManager_Dock_Area_Left")
        Me._frmViewChartData_UltraFormManager_Dock_Area_Left.Name = "_frmViewChartData_UltraFormManager_Dock_Area_Left"
        '
        '_frmViewChartData_UltraFormManager_Dock_Area_Right
        '
        Me._frmViewChartData_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmViewChartData_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmViewChartData_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right
        Me._frmViewChartData_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmViewChartData_UltraFormManager_Dock_Area_Right.FormManager = Me.UltraFormManager1
        Me._frmViewChartData_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 8
        resources.ApplyResources(Me._frmViewChartData_UltraFormManager_Dock_Area_Right, "_frmViewChartData_UltraFormManager_Dock_Area_Right")
        Me._frmViewChartData_UltraFormManager_Dock_Area_Right.Name = "_frmViewChartData_UltraFormManager_Dock_Area_Right"
        '
        '_frmViewChartData_UltraFormManager_Dock_Area_Top
        '
        Me._frmViewChartData_UltraFormManager_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmViewChartData_UltraFormManager_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmViewChartData_UltraFormManager_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Top
        Me._frmViewChartData_UltraFormManager_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmViewChartData_UltraFormManager_Dock_Area_Top.FormManager = Me.UltraFormManager1
        resources.ApplyResources(Me._frmViewChartData_UltraFormManager_Dock_Area_Top, "_frmViewChartData_UltraFormManager_Dock_Area_Top")
        Me._frmViewChartData_UltraFormManager_Dock_Area_Top.Name = "_frmViewChartData_UltraFormManager_Dock_Area_Top"
        '
        '_frmViewChartData_UltraFormManager_Dock_Area_Bottom
        '
        Me._frmViewChartData_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmViewChartData_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmViewChartData_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom
        Me._frmViewChartData_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmViewChartData_UltraFormManager_Dock_Area_Bottom.FormManager = Me.UltraFormManager1
        Me._frmViewChartData_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        resources.ApplyResources(Me._frmViewChartData_UltraFormManager_Dock_Area_Bottom, "_frmViewChartData_UltraFormManager_Dock_Area_Bottom")
        Me._frmViewChartData_UltraFormManager_Dock_Area_Bottom.Name = "_frmViewChartData_UltraFormManager_Dock_Area_Bottom"
        '
        'frmViewChartData
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grid)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me._frmViewChartData_UltraFormManager_Dock_Area_Left)
        Me.Controls.Add(Me._frmViewChartData_UltraFormManager_Dock_Area_Right)
        Me.Controls.Add(Me._frmViewChartData_UltraFormManager_Dock_Area_Top)
        Me.Controls.Add(Me._frmViewChartData_UltraFormManager_Dock_Area_Bottom)
        Me.Name = "frmViewChartData"
        Me.ShowIcon = False
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartDataBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsChartBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grid As DataGridView
    Friend WithEvents ChartDataBindingSource As BindingSource
    Friend WithEvents DsChartBindingSource As BindingSource
    Friend WithEvents MenuStrip1 As MenuStrip
    Public WithEvents DsChart As DsChart
    Friend WithEvents CdateDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents OpenPriceDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents HighPriceDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents LowPriceDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ClosePriceDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents VolumeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents UltraFormManager1 As Infragistics.Win.UltraWinForm.UltraFormManager
    Friend WithEvents _frmViewChartData_UltraFormManager_Dock_Area_Left As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmViewChartData_UltraFormManager_Dock_Area_Right As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmViewChartData_UltraFormManager_Dock_Area_Top As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmViewChartData_UltraFormManager_Dock_Area_Bottom As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ExportToCSVToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClipboardToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImageFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
End Class
