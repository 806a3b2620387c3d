Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlTickerBar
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
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.MnuStrp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdResetCon = New System.Windows.Forms.Button()
        Me.CboMkts = New System.Windows.Forms.ComboBox()
        Me.TmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GrpTicker = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PnlTickers = New System.Windows.Forms.Panel()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.MnuStrp.SuspendLayout()
        CType(Me.GrpTicker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpTicker.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MnuStrp
        '
        Me.MnuStrp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.MnuStrp.Name = "MnuStrp"
        Me.MnuStrp.Size = New System.Drawing.Size(152, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripMenuItem1.Text = "Close"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripMenuItem2.Text = "Dock in parent"
        '
        'CmdResetCon
        '
        Me.CmdResetCon.BackColor = System.Drawing.Color.Transparent
        Me.CmdResetCon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdResetCon.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CmdResetCon.Location = New System.Drawing.Point(4, 30)
        Me.CmdResetCon.Name = "CmdResetCon"
        Me.CmdResetCon.Size = New System.Drawing.Size(47, 23)
        Me.CmdResetCon.TabIndex = 9
        Me.CmdResetCon.Text = "Reset"
        Me.CmdResetCon.UseVisualStyleBackColor = False
        Me.CmdResetCon.Visible = False
        '
        'CboMkts
        '
        Me.CboMkts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMkts.DropDownWidth = 120
        Me.CboMkts.FormattingEnabled = True
        Me.CboMkts.Location = New System.Drawing.Point(4, 3)
        Me.CboMkts.Name = "CboMkts"
        Me.CboMkts.Size = New System.Drawing.Size(84, 21)
        Me.CboMkts.TabIndex = 1
        Me.CboMkts.Visible = False
        '
        'TmrUpdate
        '
        Me.TmrUpdate.Interval = 2000
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 200
        '
        'GrpTicker
        '
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Me.GrpTicker.Appearance = Appearance7
        Me.GrpTicker.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded4
        Me.GrpTicker.ContextMenuStrip = Me.MnuStrp
        Me.GrpTicker.Controls.Add(Me.CboMkts)
        Me.GrpTicker.Controls.Add(Me.CmdResetCon)
        Me.GrpTicker.Controls.Add(Me.Panel2)
        Me.GrpTicker.Controls.Add(Me.ShapeContainer1)
        Me.GrpTicker.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpTicker.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GrpTicker.Location = New System.Drawing.Point(0, 0)
        Me.GrpTicker.Name = "GrpTicker"
        Me.GrpTicker.Size = New System.Drawing.Size(673, 80)
        Me.GrpTicker.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.PnlTickers)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(671, 79)
        Me.Panel2.TabIndex = 12
        '
        'PnlTickers
        '
        Me.PnlTickers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTickers.Location = New System.Drawing.Point(0, 0)
        Me.PnlTickers.Name = "PnlTickers"
        Me.PnlTickers.Size = New System.Drawing.Size(671, 79)
        Me.PnlTickers.TabIndex = 0
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(1, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(671, 79)
        Me.ShapeContainer1.TabIndex = 13
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.Silver
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.Visible = False
        Me.LineShape1.X1 = 92
        Me.LineShape1.X2 = 92
        Me.LineShape1.Y1 = 4
        Me.LineShape1.Y2 = 72
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 2000
        '
        'CtlTickerBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GrpTicker)
        Me.MinimumSize = New System.Drawing.Size(0, 56)
        Me.Name = "CtlTickerBar"
        Me.Size = New System.Drawing.Size(673, 80)
        Me.MnuStrp.ResumeLayout(False)
        CType(Me.GrpTicker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpTicker.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CboMkts As System.Windows.Forms.ComboBox
    Friend WithEvents TmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents MnuStrp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CmdResetCon As System.Windows.Forms.Button
    Friend WithEvents GrpTicker As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents PnlTickers As System.Windows.Forms.Panel
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape


End Class
End Namespace
