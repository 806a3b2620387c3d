Imports Infragistics.Win

Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCompanyProfile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompanyProfile))
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.UltraProgressBar1 = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.UltraFormManager1 = New Infragistics.Win.UltraWinForm.UltraFormManager(Me.components)
        Me._ClrDlg_UltraFormManager_Dock_Area_Top = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._ClrDlg_UltraFormManager_Dock_Area_Left = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._ClrDlg_UltraFormManager_Dock_Area_Right = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(4, 31)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1063, 493)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.Url = New System.Uri("", System.UriKind.Relative)
        '
        'UltraProgressBar1
        '
        Me.UltraProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraProgressBar1.Location = New System.Drawing.Point(256, 251)
        Me.UltraProgressBar1.Name = "UltraProgressBar1"
        Me.UltraProgressBar1.Size = New System.Drawing.Size(559, 27)
        Me.UltraProgressBar1.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Marquee
        Me.UltraProgressBar1.TabIndex = 6
        Me.UltraProgressBar1.Text = "[Completed]"
        Me.UltraProgressBar1.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI
        Me.UltraProgressBar1.Visible = False
        '
        'Timer2
        '
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.loading1
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(982, 466)
        Me.PictureBox1.MaximumSize = New System.Drawing.Size(57, 50)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(57, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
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
        Me._ClrDlg_UltraFormManager_Dock_Area_Top.Size = New System.Drawing.Size(1071, 31)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Bottom
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 4
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 524)
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Name = "_ClrDlg_UltraFormManager_Dock_Area_Bottom"
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Size = New System.Drawing.Size(1071, 4)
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
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.Size = New System.Drawing.Size(4, 493)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Right
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 4
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Location = New System.Drawing.Point(1067, 31)
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Name = "_ClrDlg_UltraFormManager_Dock_Area_Right"
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Size = New System.Drawing.Size(4, 493)
        '
        'frmCompanyProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1071, 528)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.UltraProgressBar1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Left)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Right)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Top)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Bottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCompanyProfile"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Message Board"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents UltraProgressBar1 As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents UltraFormManager1 As Infragistics.Win.UltraWinForm.UltraFormManager
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Left As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Right As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Top As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Bottom As Infragistics.Win.UltraWinForm.UltraFormDockArea
End Class
End Namespace
