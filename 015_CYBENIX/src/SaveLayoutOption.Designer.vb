Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaveLayoutOption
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaveLayoutOption))
        Me.ok = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        Me.askme = New System.Windows.Forms.RadioButton()
        Me.saveit = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.NeverSave = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ok
        '
        resources.ApplyResources(Me.ok, "ok")
        Me.ok.Name = "ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'cancel
        '
        resources.ApplyResources(Me.cancel, "cancel")
        Me.cancel.Name = "cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'askme
        '
        resources.ApplyResources(Me.askme, "askme")
        Me.askme.Name = "askme"
        Me.askme.TabStop = True
        Me.askme.UseVisualStyleBackColor = True
        '
        'saveit
        '
        resources.ApplyResources(Me.saveit, "saveit")
        Me.saveit.Name = "saveit"
        Me.saveit.TabStop = True
        Me.saveit.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.NeverSave)
        Me.GroupBox1.Controls.Add(Me.saveit)
        Me.GroupBox1.Controls.Add(Me.askme)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'NeverSave
        '
        resources.ApplyResources(Me.NeverSave, "NeverSave")
        Me.NeverSave.Name = "NeverSave"
        Me.NeverSave.TabStop = True
        Me.NeverSave.UseVisualStyleBackColor = True
        '
        'SaveLayoutOption
        '
        Me.AcceptButton = Me.ok
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "SaveLayoutOption"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents askme As System.Windows.Forms.RadioButton
    Friend WithEvents saveit As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NeverSave As System.Windows.Forms.RadioButton
End Class
End Namespace
