Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WebBrowser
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
        Me.WebBrowserProgressBar = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ExBrowser1 = New exBrowser(Me.components)
        Me.ExWebBrowser = New exBrowser(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.UltraFormManager1 = New Infragistics.Win.UltraWinForm.UltraFormManager(Me.components)
        Me._ClrDlg_UltraFormManager_Dock_Area_Top = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._ClrDlg_UltraFormManager_Dock_Area_Left = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._ClrDlg_UltraFormManager_Dock_Area_Right = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WebBrowserProgressBar
        '
        Me.WebBrowserProgressBar.Location = New System.Drawing.Point(0, 122)
        Me.WebBrowserProgressBar.Maximum = 10
        Me.WebBrowserProgressBar.Name = "WebBrowserProgressBar"
        Me.WebBrowserProgressBar.Size = New System.Drawing.Size(292, 23)
        Me.WebBrowserProgressBar.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Continuous
        Me.WebBrowserProgressBar.TabIndex = 2
        Me.WebBrowserProgressBar.Text = "[Percent]"
        Me.WebBrowserProgressBar.Visible = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ExBrowser1)
        Me.Panel1.Controls.Add(Me.ExWebBrowser)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(4, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(284, 213)
        Me.Panel1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(59, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(322, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Loading "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'ExBrowser1
        '
        Me.ExBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.ExBrowser1.Location = New System.Drawing.Point(12, 254)
        Me.ExBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.ExBrowser1.Name = "ExBrowser1"
        Me.ExBrowser1.Size = New System.Drawing.Size(20, 20)
        Me.ExBrowser1.TabIndex = 4
        Me.ExBrowser1.Visible = False
        '
        'ExWebBrowser
        '
        Me.ExWebBrowser.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ExWebBrowser.IsWebBrowserContextMenuEnabled = False
        Me.ExWebBrowser.Location = New System.Drawing.Point(0, 3)
        Me.ExWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.ExWebBrowser.Name = "ExWebBrowser"
        Me.ExWebBrowser.ScriptErrorsSuppressed = True
        Me.ExWebBrowser.Size = New System.Drawing.Size(366, 233)
        Me.ExWebBrowser.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PastToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(148, 48)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.CopyToolStripMenuItem.Text = "Copy "
        '
        'PastToolStripMenuItem
        '
        Me.PastToolStripMenuItem.Name = "PastToolStripMenuItem"
        Me.PastToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PastToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.PastToolStripMenuItem.Text = "Paste"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(24, 122)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(233, 20)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 8
        Me.ProgressBar1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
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
        Me._ClrDlg_UltraFormManager_Dock_Area_Top.Size = New System.Drawing.Size(292, 31)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Bottom
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 4
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 244)
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Name = "_ClrDlg_UltraFormManager_Dock_Area_Bottom"
        Me._ClrDlg_UltraFormManager_Dock_Area_Bottom.Size = New System.Drawing.Size(292, 4)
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
        Me._ClrDlg_UltraFormManager_Dock_Area_Left.Size = New System.Drawing.Size(4, 213)
        '
        '_ClrDlg_UltraFormManager_Dock_Area_Right
        '
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.FormManager = Me.UltraFormManager1
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 4
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Location = New System.Drawing.Point(288, 31)
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Name = "_ClrDlg_UltraFormManager_Dock_Area_Right"
        Me._ClrDlg_UltraFormManager_Dock_Area_Right.Size = New System.Drawing.Size(4, 213)
        '
        'WebBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 248)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.WebBrowserProgressBar)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Left)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Right)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Top)
        Me.Controls.Add(Me._ClrDlg_UltraFormManager_Dock_Area_Bottom)
        Me.Name = "WebBrowser"
        Me.Text = "WebBrowser"
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ExWebBrowser As exBrowser
    Friend WithEvents WebBrowserProgressBar As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ExBrowser1 As exBrowser
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UltraFormManager1 As Infragistics.Win.UltraWinForm.UltraFormManager
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Left As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Right As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Top As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _ClrDlg_UltraFormManager_Dock_Area_Bottom As Infragistics.Win.UltraWinForm.UltraFormDockArea
End Class
End Namespace
