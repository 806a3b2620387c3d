Namespace Global.CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNewSmallDepth
    Inherits Telerik.WinControls.UI.RadForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNewSmallDepth))
        Me.Office2013LightTheme1 = New Telerik.WinControls.Themes.Office2013LightTheme()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Mdp1 = New MeldeTo.MDP()
        Me.SuperMDP1 = New MeldeTo.SuperMDP()
        Me.TickerRow41 = New MeldeTo.TickerRow4()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BuyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Top
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 40)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 10)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(379, 10)
        Me.WebBrowser1.TabIndex = 3
        '
        'Mdp1
        '
        Me.Mdp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Mdp1.Location = New System.Drawing.Point(0, 50)
        Me.Mdp1.Margin = New System.Windows.Forms.Padding(0)
        Me.Mdp1.Name = "Mdp1"
        Me.Mdp1.Size = New System.Drawing.Size(379, 140)
        Me.Mdp1.TabIndex = 2
        Me.Mdp1.Visible = False
        '
        'SuperMDP1
        '
        Me.SuperMDP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperMDP1.Location = New System.Drawing.Point(0, 50)
        Me.SuperMDP1.Name = "SuperMDP1"
        Me.SuperMDP1.Size = New System.Drawing.Size(379, 140)
        Me.SuperMDP1.TabIndex = 0
        '
        'TickerRow41
        '
        Me.TickerRow41.Dock = System.Windows.Forms.DockStyle.Top
        Me.TickerRow41.Location = New System.Drawing.Point(0, 0)
        Me.TickerRow41.Margin = New System.Windows.Forms.Padding(0)
        Me.TickerRow41.Name = "TickerRow41"
        Me.TickerRow41.Size = New System.Drawing.Size(379, 40)
        Me.TickerRow41.TabIndex = 1
        Me.TickerRow41.Tag = ""
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuyToolStripMenuItem, Me.SellToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(114, 48)
        '
        'BuyToolStripMenuItem
        '
        Me.BuyToolStripMenuItem.Name = "BuyToolStripMenuItem"
        Me.BuyToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.BuyToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.BuyToolStripMenuItem.Text = "Buy"
        '
        'SellToolStripMenuItem
        '
        Me.SellToolStripMenuItem.Name = "SellToolStripMenuItem"
        Me.SellToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.SellToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.SellToolStripMenuItem.Text = "Sell"
        '
        'FrmNewSmallDepth
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(379, 190)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.Mdp1)
        Me.Controls.Add(Me.SuperMDP1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.TickerRow41)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmNewSmallDepth"
        Me.RootElement.ApplyShapeToControl = True
        Me.RootElement.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.WrapAroundChildren
        Me.ShowIcon = False
        Me.Text = "FrmNewSmallDepth"
        Me.ThemeName = "Office2013Light"
        Me.TopMost = True
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SuperMDP1 As MeldeTo.SuperMDP
    Friend WithEvents TickerRow41 As MeldeTo.TickerRow4
    Friend WithEvents Mdp1 As MeldeTo.MDP
    Friend WithEvents Office2013LightTheme1 As Telerik.WinControls.Themes.Office2013LightTheme
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents BuyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SellToolStripMenuItem As ToolStripMenuItem
End Class
End Namespace
