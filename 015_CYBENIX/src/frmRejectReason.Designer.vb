Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRejectReason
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRejectReason))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.lblNewPrice = New System.Windows.Forms.Label()
        Me.lblNewQty = New System.Windows.Forms.Label()
        Me.BtnSubmit = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.txtNewPrice = New System.Windows.Forms.TextBox()
        Me.txtNewQty = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Rejection Reason:"
        '
        'txtReason
        '
        Me.txtReason.Location = New System.Drawing.Point(141, 68)
        Me.txtReason.Multiline = True
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(328, 105)
        Me.txtReason.TabIndex = 2
        '
        'lblNewPrice
        '
        Me.lblNewPrice.AutoSize = True
        Me.lblNewPrice.Location = New System.Drawing.Point(57, 16)
        Me.lblNewPrice.Name = "lblNewPrice"
        Me.lblNewPrice.Size = New System.Drawing.Size(59, 13)
        Me.lblNewPrice.TabIndex = 3
        Me.lblNewPrice.Text = "New Price:"
        '
        'lblNewQty
        '
        Me.lblNewQty.AutoSize = True
        Me.lblNewQty.Location = New System.Drawing.Point(42, 44)
        Me.lblNewQty.Name = "lblNewQty"
        Me.lblNewQty.Size = New System.Drawing.Size(74, 13)
        Me.lblNewQty.TabIndex = 4
        Me.lblNewQty.Text = "New Quantity:"
        '
        'BtnSubmit
        '
        Me.BtnSubmit.Location = New System.Drawing.Point(394, 179)
        Me.BtnSubmit.Name = "BtnSubmit"
        Me.BtnSubmit.Size = New System.Drawing.Size(75, 23)
        Me.BtnSubmit.TabIndex = 5
        Me.BtnSubmit.Text = "Submit"
        Me.BtnSubmit.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(313, 179)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 6
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'txtNewPrice
        '
        Me.txtNewPrice.BackColor = System.Drawing.Color.White
        Me.txtNewPrice.Enabled = False
        Me.txtNewPrice.ForeColor = System.Drawing.Color.Black
        Me.txtNewPrice.Location = New System.Drawing.Point(141, 12)
        Me.txtNewPrice.Name = "txtNewPrice"
        Me.txtNewPrice.Size = New System.Drawing.Size(131, 20)
        Me.txtNewPrice.TabIndex = 7
        '
        'txtNewQty
        '
        Me.txtNewQty.BackColor = System.Drawing.Color.White
        Me.txtNewQty.Enabled = False
        Me.txtNewQty.ForeColor = System.Drawing.Color.Black
        Me.txtNewQty.Location = New System.Drawing.Point(141, 40)
        Me.txtNewQty.Name = "txtNewQty"
        Me.txtNewQty.Size = New System.Drawing.Size(131, 20)
        Me.txtNewQty.TabIndex = 8
        '
        'frmRejectReason
        '
        Me.AcceptButton = Me.BtnSubmit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(487, 213)
        Me.Controls.Add(Me.txtNewQty)
        Me.Controls.Add(Me.txtNewPrice)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSubmit)
        Me.Controls.Add(Me.lblNewQty)
        Me.Controls.Add(Me.lblNewPrice)
        Me.Controls.Add(Me.txtReason)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmRejectReason"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Other Rejection Reason"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtReason As TextBox
    Friend WithEvents lblNewPrice As Label
    Friend WithEvents lblNewQty As Label
    Friend WithEvents BtnSubmit As Button
    Friend WithEvents BtnCancel As Button
    Friend WithEvents txtNewPrice As TextBox
    Friend WithEvents txtNewQty As TextBox
End Class
End Namespace
