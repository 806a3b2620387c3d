<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RALMETEC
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
        Me.Tcp1 = New Dart.Sockets.Tcp(Me.components)
        Me.SuspendLayout()
        '
        'Tcp1
        '
        Me.Tcp1.SynchronizingObject = Me
        '
        'RALMETEC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "RALMETEC"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tcp1 As Dart.Sockets.Tcp
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
