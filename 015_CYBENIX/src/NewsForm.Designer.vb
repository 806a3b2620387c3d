Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewsForm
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
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.NewsDs = New System.Data.DataSet()
        Me.NewsExBrowser2 = New CYBENIX.exBrowser(Me.components)
        Me.NewsExBrowser = New CYBENIX.exBrowser(Me.components)
        Me.NewsProgressBar = New System.Windows.Forms.ProgressBar()
        Me.NewsRefreshButton = New Infragistics.Win.Misc.UltraButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        CType(Me.NewsDs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NewsDs
        '
        Me.NewsDs.DataSetName = "NewsDs"
        '
        'NewsExBrowser2
        '
        Me.NewsExBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NewsExBrowser2.IsWebBrowserContextMenuEnabled = False
        Me.NewsExBrowser2.Location = New System.Drawing.Point(0, 0)
        Me.NewsExBrowser2.MinimumSize = New System.Drawing.Size(23, 20)
        Me.NewsExBrowser2.Name = "NewsExBrowser2"
        Me.NewsExBrowser2.Size = New System.Drawing.Size(759, 695)
        Me.NewsExBrowser2.TabIndex = 2
        '
        'NewsExBrowser
        '
        Me.NewsExBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NewsExBrowser.IsWebBrowserContextMenuEnabled = False
        Me.NewsExBrowser.Location = New System.Drawing.Point(0, 23)
        Me.NewsExBrowser.Name = "NewsExBrowser"
        Me.NewsExBrowser.Size = New System.Drawing.Size(148, 691)
        Me.NewsExBrowser.TabIndex = 4
        '
        'NewsProgressBar
        '
        Me.NewsProgressBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NewsProgressBar.ForeColor = System.Drawing.Color.Navy
        Me.NewsProgressBar.Location = New System.Drawing.Point(0, 695)
        Me.NewsProgressBar.Maximum = 10
        Me.NewsProgressBar.Name = "NewsProgressBar"
        Me.NewsProgressBar.Size = New System.Drawing.Size(759, 19)
        Me.NewsProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.NewsProgressBar.TabIndex = 9
        Me.NewsProgressBar.Visible = False
        '
        'NewsRefreshButton
        '
        Appearance31.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance31.ForeColor = System.Drawing.Color.Navy
        Me.NewsRefreshButton.Appearance = Appearance31
        Me.NewsRefreshButton.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Me.NewsRefreshButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NewsRefreshButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.NewsRefreshButton.Location = New System.Drawing.Point(0, 0)
        Me.NewsRefreshButton.Name = "NewsRefreshButton"
        Me.NewsRefreshButton.Size = New System.Drawing.Size(148, 23)
        Me.NewsRefreshButton.TabIndex = 5
        Me.NewsRefreshButton.Text = "Refresh"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.NewsExBrowser)
        Me.SplitContainer1.Panel1.Controls.Add(Me.NewsRefreshButton)
        Me.SplitContainer1.Panel1MinSize = 150
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.NewsExBrowser2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.NewsProgressBar)
        Me.SplitContainer1.Size = New System.Drawing.Size(914, 716)
        Me.SplitContainer1.SplitterDistance = 150
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 10
        '
        'NewsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(914, 716)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "NewsForm"
        Me.Tag = "NewsForm"
        Me.Text = "News"
        CType(Me.NewsDs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents NewsDs As System.Data.DataSet
    Friend WithEvents NewsExBrowser2 As CYBENIX.exBrowser
    Friend WithEvents NewsExBrowser As CYBENIX.exBrowser
    Friend WithEvents NewsProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents NewsRefreshButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class
End Namespace
