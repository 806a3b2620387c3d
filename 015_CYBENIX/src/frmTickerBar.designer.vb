Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTickerBar
    Inherits OwnTitleBar.Form1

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
        Me.IndexHolder1 = New CYBENIX.indexHolder()
        Me.SuspendLayout()
        '
        'lblSwitch
        '
        Me.lblSwitch.Location = New System.Drawing.Point(1114, 2)
        '
        'IndexHolder1
        '
        Me.IndexHolder1.BackColor = System.Drawing.Color.White
        Me.IndexHolder1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IndexHolder1.Location = New System.Drawing.Point(0, 0)
        Me.IndexHolder1.Margin = New System.Windows.Forms.Padding(0)
        Me.IndexHolder1.Name = "IndexHolder1"
        Me.IndexHolder1.Size = New System.Drawing.Size(1323, 34)
        Me.IndexHolder1.TabIndex = 0
        '
        'frmTickerBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1323, 34)
        Me.Controls.Add(Me.IndexHolder1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximumSize = New System.Drawing.Size(1600, 63)
        Me.Name = "frmTickerBar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ticker Bar"
        Me.Controls.SetChildIndex(Me.IndexHolder1, 0)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents IndexHolder1 As indexHolder
End Class
End Namespace
