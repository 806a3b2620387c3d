Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPostions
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
        Me.PostionsCtl1 = New CYBENIX.PostionsCtl
        Me.SuspendLayout()
        '
        'PostionsCtl1
        '
        Me.PostionsCtl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PostionsCtl1.Location = New System.Drawing.Point(0, 0)
        Me.PostionsCtl1.Name = "PostionsCtl1"
        Me.PostionsCtl1.Size = New System.Drawing.Size(774, 283)
        Me.PostionsCtl1.TabIndex = 0
        '
        'frmPostions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 283)
        Me.Controls.Add(Me.PostionsCtl1)
        Me.Name = "frmPostions"
        Me.Text = "frmPostions"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PostionsCtl1 As CYBENIX.PostionsCtl
End Class
End Namespace
