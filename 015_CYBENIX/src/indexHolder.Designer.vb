Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class indexHolder
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(indexHolder))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.IndexRow2 = New IndexRow()
        Me.IndexRow1 = New IndexRow()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FloatTickerBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshSymbolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.IndexRow2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.IndexRow1, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'IndexRow2
        '
        resources.ApplyResources(Me.IndexRow2, "IndexRow2")
        Me.IndexRow2.BackColor = System.Drawing.Color.White
        Me.IndexRow2.Name = "IndexRow2"
        Me.IndexRow2.Tag = "هلا"
        '
        'IndexRow1
        '
        resources.ApplyResources(Me.IndexRow1, "IndexRow1")
        Me.IndexRow1.BackColor = System.Drawing.Color.White
        Me.IndexRow1.Name = "IndexRow1"
        Me.IndexRow1.Tag = "هلا"
        '
        'ContextMenuStrip1
        '
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FloatTickerBarToolStripMenuItem, Me.RefreshSymbolsToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'FloatTickerBarToolStripMenuItem
        '
        resources.ApplyResources(Me.FloatTickerBarToolStripMenuItem, "FloatTickerBarToolStripMenuItem")
        Me.FloatTickerBarToolStripMenuItem.Name = "FloatTickerBarToolStripMenuItem"
        '
        'RefreshSymbolsToolStripMenuItem
        '
        resources.ApplyResources(Me.RefreshSymbolsToolStripMenuItem, "RefreshSymbolsToolStripMenuItem")
        Me.RefreshSymbolsToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefreshSymbolsToolStripMenuItem.Image = My.Resources.Resources.Refresh
        Me.RefreshSymbolsToolStripMenuItem.Name = "RefreshSymbolsToolStripMenuItem"
        '
        'indexHolder
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "indexHolder"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents IndexRow2 As IndexRow
    Public WithEvents IndexRow1 As IndexRow
    Public WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FloatTickerBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshSymbolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
