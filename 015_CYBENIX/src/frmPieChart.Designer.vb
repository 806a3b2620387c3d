Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPieChart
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PositionsPieChart1 = New CYBENIX.PositionsPieChart()
        Me.BtnGetChart = New System.Windows.Forms.Button()
        Me.txtUserid = New System.Windows.Forms.TextBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Panel2.Controls.Add(Me.PositionsPieChart1)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(375, 292)
        Me.Panel2.TabIndex = 2
        '
        'PositionsPieChart1
        '
        Me.PositionsPieChart1.BackColor = System.Drawing.Color.Gray
        Me.PositionsPieChart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PositionsPieChart1.Location = New System.Drawing.Point(0, 0)
        Me.PositionsPieChart1.Name = "PositionsPieChart1"
        Me.PositionsPieChart1.Size = New System.Drawing.Size(375, 292)
        Me.PositionsPieChart1.TabIndex = 0
        '
        'BtnGetChart
        '
        Me.BtnGetChart.Location = New System.Drawing.Point(112, 325)
        Me.BtnGetChart.Name = "BtnGetChart"
        Me.BtnGetChart.Size = New System.Drawing.Size(113, 23)
        Me.BtnGetChart.TabIndex = 8
        Me.BtnGetChart.Text = "Get Chart"
        Me.BtnGetChart.UseVisualStyleBackColor = True
        '
        'txtUserid
        '
        Me.txtUserid.Location = New System.Drawing.Point(262, 325)
        Me.txtUserid.Name = "txtUserid"
        Me.txtUserid.Size = New System.Drawing.Size(113, 20)
        Me.txtUserid.TabIndex = 26
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(526, 101)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(611, 360)
        Me.WebBrowser1.TabIndex = 27
        '
        'frmPieChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1169, 484)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.txtUserid)
        Me.Controls.Add(Me.BtnGetChart)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "frmPieChart"
        Me.Text = "frmPieChart"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As Panel
    Friend WithEvents BtnGetChart As Button
    Friend WithEvents txtUserid As TextBox
    Friend WithEvents PositionsPieChart1 As PositionsPieChart
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
End Class
End Namespace
