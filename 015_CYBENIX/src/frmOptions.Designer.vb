Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.ChkUseDblBuffer = New System.Windows.Forms.CheckBox()
        Me.ChkHugeRows = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ChkUseDblBuffer
        '
        Me.ChkUseDblBuffer.AutoSize = True
        Me.ChkUseDblBuffer.Location = New System.Drawing.Point(13, 13)
        Me.ChkUseDblBuffer.Name = "ChkUseDblBuffer"
        Me.ChkUseDblBuffer.Size = New System.Drawing.Size(127, 17)
        Me.ChkUseDblBuffer.TabIndex = 0
        Me.ChkUseDblBuffer.Text = "Use Double Buffering"
        Me.ChkUseDblBuffer.UseVisualStyleBackColor = True
        '
        'ChkHugeRows
        '
        Me.ChkHugeRows.AutoSize = True
        Me.ChkHugeRows.Location = New System.Drawing.Point(12, 36)
        Me.ChkHugeRows.Name = "ChkHugeRows"
        Me.ChkHugeRows.Size = New System.Drawing.Size(266, 17)
        Me.ChkHugeRows.TabIndex = 1
        Me.ChkHugeRows.Text = "Load Huge Rows In Manage Orders (If You Dare!)"
        Me.ChkHugeRows.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 243)
        Me.Controls.Add(Me.ChkHugeRows)
        Me.Controls.Add(Me.ChkUseDblBuffer)
        Me.Name = "frmOptions"
        Me.Text = "frmOptions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ChkUseDblBuffer As CheckBox
    Friend WithEvents ChkHugeRows As CheckBox
End Class
End Namespace
