Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectTime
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
        Me.UcTimePicker1 = New CYBENIX.UCTimePicker()
        Me.btnNow = New System.Windows.Forms.Button()
        Me.BtnDone = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'UcTimePicker1
        '
        Me.UcTimePicker1.Location = New System.Drawing.Point(-1, 0)
        Me.UcTimePicker1.Name = "UcTimePicker1"
        Me.UcTimePicker1.Size = New System.Drawing.Size(133, 107)
        Me.UcTimePicker1.TabIndex = 1
        '
        'btnNow
        '
        Me.btnNow.Location = New System.Drawing.Point(2, 110)
        Me.btnNow.Name = "btnNow"
        Me.btnNow.Size = New System.Drawing.Size(46, 23)
        Me.btnNow.TabIndex = 2
        Me.btnNow.Text = "Now"
        Me.btnNow.UseVisualStyleBackColor = True
        '
        'BtnDone
        '
        Me.BtnDone.Location = New System.Drawing.Point(82, 110)
        Me.BtnDone.Name = "BtnDone"
        Me.BtnDone.Size = New System.Drawing.Size(46, 23)
        Me.BtnDone.TabIndex = 3
        Me.BtnDone.Text = "Done"
        Me.BtnDone.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(52, 110)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(23, 23)
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.Visible = False
        '
        'frmSelectTime
        '
        Me.AcceptButton = Me.BtnDone
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(130, 135)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnDone)
        Me.Controls.Add(Me.btnNow)
        Me.Controls.Add(Me.UcTimePicker1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectTime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Select Time"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcTimePicker1 As UCTimePicker
    Friend WithEvents btnNow As System.Windows.Forms.Button
    Friend WithEvents BtnDone As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
End Namespace
