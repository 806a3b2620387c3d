Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmrej
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UltraFormManager1 = New Infragistics.Win.UltraWinForm.UltraFormManager(Me.components)
        Me._ClrDlg_UltraFormManager_Dock_Area_Top = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._ClrDlg_UltraFormManager_Dock_Area_Left = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._ClrDlg_UltraFormManager_Dock_Area_Right = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(4, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(582, 129)
        Me.Label1.TabIndex = 0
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
        Me._ClrDlg_UltraFormManager_Dock_Area_Top.Size = New System.Drawing.Size(590, 31)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Bottom
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 4
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 160)
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Name = "_ClrDlg_UltraFormManager_Dock_Area_Bottom"
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Size = New System.Drawing.Size(590, 4)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Left
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Left
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.InitialResizeAreaExtent = 4
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.Location = New System.Drawing.Point(0, 31)
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.Name = "_ClrDlg_UltraFormManager_Dock_Area_Left"
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.Size = New System.Drawing.Size(4, 129)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Right
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 4
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Location = New System.Drawing.Point(586, 31)
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Name = "_ClrDlg_UltraFormManager_Dock_Area_Right"
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Size = New System.Drawing.Size(4, 129)
        '
        'frmrej
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 164)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Left)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Right)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Top)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Bottom)
        Me.Name = "frmrej"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Order Rejection Reason"
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UltraFormManager1 As Infragistics.Win.UltraWinForm.UltraFormManager
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Left As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Right As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Top As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Bottom As Infragistics.Win.UltraWinForm.UltraFormDockArea
End Class
End Namespace
