Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmWebKit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.WebKitBrowser1 = New WebKit.WebKitBrowser()
        Me.UltraFormManager1 = New Infragistics.Win.UltraWinForm.UltraFormManager(Me.components)
        Me._ClrDlg_UltraFormManager_Dock_Area_Top = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._ClrDlg_UltraFormManager_Dock_Area_Left = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._ClrDlg_UltraFormManager_Dock_Area_Right = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WebKitBrowser1
        '
        Me.WebKitBrowser1.BackColor = System.Drawing.Color.White
        Me.WebKitBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebKitBrowser1.Location = New System.Drawing.Point(8, 31)
        Me.WebKitBrowser1.Name = "WebKitBrowser1"
        Me.WebKitBrowser1.Size = New System.Drawing.Size(1133, 638)
        Me.WebKitBrowser1.TabIndex = 0
        Me.WebKitBrowser1.Url = Nothing
        '
        'UltraFormManager1
        '
        Me.UltraFormManager1.Form = Me
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Top
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Top
        Me._ClrDlg_UltraFormManager_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Top.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ClrDlg_UltraFormManager_Dock_Area_Top.Name = "_ClrDlg_UltraFormManager_Dock_Area_Top"
        Me._ClrDlg_UltraFormManager_Dock_Area_Top.Size = New System.Drawing.Size(1149, 31)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Bottom
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 669)
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Name = "_ClrDlg_UltraFormManager_Dock_Area_Bottom"
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Size = New System.Drawing.Size(1149, 8)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Left
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Left
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.InitialResizeAreaExtent = 8
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.Location = New System.Drawing.Point(0, 31)
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.Name = "_ClrDlg_UltraFormManager_Dock_Area_Left"
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.Size = New System.Drawing.Size(8, 638)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Right
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Location = New System.Drawing.Point(1141, 31)
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Name = "_ClrDlg_UltraFormManager_Dock_Area_Right"
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Size = New System.Drawing.Size(8, 638)
        '
        'FrmWebKit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1149, 677)
        Me.Controls.Add(Me.WebKitBrowser1)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Left)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Right)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Top)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Bottom)
        Me.Name = "FrmWebKit"
        Me.ShowIcon = False
        Me.Text = "FrmWebKit"
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraFormManager1 As Infragistics.Win.UltraWinForm.UltraFormManager
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Left As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Right As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Top As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Bottom As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Public WithEvents WebKitBrowser1 As WebKit.WebKitBrowser
End Class
End Namespace
