Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceControl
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
        Me.TickerRow41 = New MeldeTo.TickerRow4()
        Me.SuspendLayout()
        '
        'TickerRow41
        '
        Me.TickerRow41.Location = New System.Drawing.Point(3, 53)
        Me.TickerRow41.Name = "TickerRow41"
        Me.TickerRow41.Size = New System.Drawing.Size(651, 45)
        Me.TickerRow41.TabIndex = 0
        Me.TickerRow41.Tag = "هلا"
        '
        'PriceControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TickerRow41)
        Me.Name = "PriceControl"
        Me.Size = New System.Drawing.Size(720, 173)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TickerRow41 As TickerRow4

End Class
End Namespace
