<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SocketTCP
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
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
        'SocketTCP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "SocketTCP"
        Me.Size = New System.Drawing.Size(0, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tcp1 As Dart.Sockets.Tcp
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
