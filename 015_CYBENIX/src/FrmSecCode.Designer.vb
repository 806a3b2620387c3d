Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSecCode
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
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtSecurity = New System.Windows.Forms.TextBox
        Me.CmdProceed = New System.Windows.Forms.Button
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.UltraFormManager1 = New Infragistics.Win.UltraWinForm.UltraFormManager(Me.components)
        Me._ClrDlg_UltraFormManager_Dock_Area_Top = New Infragistics.Win.UltraWinForm.UltraFormDockArea
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom = New Infragistics.Win.UltraWinForm.UltraFormDockArea
        Me._ClrDlg_UltraFormManager_Dock_Area_Left = New Infragistics.Win.UltraWinForm.UltraFormDockArea
        Me._ClrDlg_UltraFormManager_Dock_Area_Right = New Infragistics.Win.UltraWinForm.UltraFormDockArea
        Me.FrmSecCode_Fill_Panel = New Infragistics.Win.Misc.UltraPanel
        Me.InboxControlStyler1 = New Infragistics.Win.AppStyling.Runtime.InboxControlStyler(Me.components)
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrmSecCode_Fill_Panel.ClientArea.SuspendLayout()
        Me.FrmSecCode_Fill_Panel.SuspendLayout()
        CType(Me.InboxControlStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(205, 44)
        Me.InboxControlStyler1.SetStyleSettings(Me.Label1, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Security code is required, please enter the code and click  'Proceed' to continue" & _
            "..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.InboxControlStyler1.SetStyleSettings(Me.Label2, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Security Code:"
        '
        'TxtSecurity
        '
        Me.TxtSecurity.Location = New System.Drawing.Point(87, 52)
        Me.TxtSecurity.Name = "TxtSecurity"
        Me.TxtSecurity.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtSecurity.Size = New System.Drawing.Size(101, 20)
        Me.InboxControlStyler1.SetStyleSettings(Me.TxtSecurity, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.TxtSecurity.TabIndex = 0
        '
        'CmdProceed
        '
        Me.CmdProceed.AutoSize = True
        Me.CmdProceed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdProceed.Location = New System.Drawing.Point(201, 37)
        Me.CmdProceed.Name = "CmdProceed"
        Me.CmdProceed.Size = New System.Drawing.Size(56, 23)
        Me.InboxControlStyler1.SetStyleSettings(Me.CmdProceed, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.CmdProceed.TabIndex = 1
        Me.CmdProceed.Text = "Proceed"
        Me.CmdProceed.UseVisualStyleBackColor = True
        '
        'CmdCancel
        '
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Location = New System.Drawing.Point(201, 62)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(55, 22)
        Me.InboxControlStyler1.SetStyleSettings(Me.CmdCancel, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.CmdCancel.TabIndex = 2
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = True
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
        Me._ClrDlg_UltraFormManager_Dock_Area_Top.Size = New System.Drawing.Size(261, 30)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Bottom
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 111)
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Name = "_ClrDlg_UltraFormManager_Dock_Area_Bottom"
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Size = New System.Drawing.Size(261, 8)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Left
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Left
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.InitialResizeAreaExtent = 8
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.Location = New System.Drawing.Point(0, 30)
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.Name = "_ClrDlg_UltraFormManager_Dock_Area_Left"
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.Size = New System.Drawing.Size(8, 81)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Right
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Location = New System.Drawing.Point(253, 30)
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Name = "_ClrDlg_UltraFormManager_Dock_Area_Right"
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Size = New System.Drawing.Size(8, 81)
        '
        'FrmSecCode_Fill_Panel
        '
        '
        'FrmSecCode_Fill_Panel.ClientArea
        '
        Me.FrmSecCode_Fill_Panel.ClientArea.Controls.Add(Me.CmdCancel)
        Me.FrmSecCode_Fill_Panel.ClientArea.Controls.Add(Me.TxtSecurity)
        Me.FrmSecCode_Fill_Panel.ClientArea.Controls.Add(Me.CmdProceed)
        Me.FrmSecCode_Fill_Panel.ClientArea.Controls.Add(Me.Label2)
        Me.FrmSecCode_Fill_Panel.ClientArea.Controls.Add(Me.Label1)
        Me.FrmSecCode_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrmSecCode_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FrmSecCode_Fill_Panel.Location = New System.Drawing.Point(8, 30)
        Me.FrmSecCode_Fill_Panel.Name = "FrmSecCode_Fill_Panel"
        Me.FrmSecCode_Fill_Panel.Size = New System.Drawing.Size(245, 81)
        Me.FrmSecCode_Fill_Panel.TabIndex = 11
        '
        'InboxControlStyler1
        '
        '
        'FrmSecCode
        '
        Me.AcceptButton = Me.CmdProceed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(261, 119)
        Me.ControlBox = False
        Me.Controls.Add(Me.FrmSecCode_Fill_Panel)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Left)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Right)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Top)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Bottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSecCode"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.InboxControlStyler1.SetStyleSettings(Me, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.Text = "Fabrikam"
        Me.TopMost = True
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrmSecCode_Fill_Panel.ClientArea.ResumeLayout(False)
        Me.FrmSecCode_Fill_Panel.ClientArea.PerformLayout()
        Me.FrmSecCode_Fill_Panel.ResumeLayout(False)
        CType(Me.InboxControlStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSecurity As System.Windows.Forms.TextBox
    Friend WithEvents CmdProceed As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents UltraFormManager1 As Infragistics.Win.UltraWinForm.UltraFormManager
    Friend WithEvents FrmSecCode_Fill_Panel As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Left As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Right As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Top As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Bottom As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents InboxControlStyler1 As Infragistics.Win.AppStyling.Runtime.InboxControlStyler
End Class
End Namespace
