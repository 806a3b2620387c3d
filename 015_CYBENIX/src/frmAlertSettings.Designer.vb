Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlertSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlertSettings))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSecAlert2 = New System.Windows.Forms.TextBox()
        Me.chkAlert2 = New System.Windows.Forms.CheckBox()
        Me.lblAlert2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSecAlert1 = New System.Windows.Forms.TextBox()
        Me.ChkAlert1 = New System.Windows.Forms.CheckBox()
        Me.lblAlert1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ChkDontShowAlert = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSecAlertComplete = New System.Windows.Forms.TextBox()
        Me.ChkAlertComplete = New System.Windows.Forms.CheckBox()
        Me.LblAlertComplete = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BtnApply = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtApproveOrdersTime = New System.Windows.Forms.TextBox()
        Me.chkApproveOrders = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(364, 422)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtSecAlert2)
        Me.Panel2.Controls.Add(Me.chkAlert2)
        Me.Panel2.Controls.Add(Me.lblAlert2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 98)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(358, 89)
        Me.Panel2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Close After (Seconds)"
        '
        'txtSecAlert2
        '
        Me.txtSecAlert2.Location = New System.Drawing.Point(154, 60)
        Me.txtSecAlert2.Name = "txtSecAlert2"
        Me.txtSecAlert2.Size = New System.Drawing.Size(117, 20)
        Me.txtSecAlert2.TabIndex = 5
        '
        'chkAlert2
        '
        Me.chkAlert2.AutoSize = True
        Me.chkAlert2.Location = New System.Drawing.Point(36, 34)
        Me.chkAlert2.Name = "chkAlert2"
        Me.chkAlert2.Size = New System.Drawing.Size(101, 17)
        Me.chkAlert2.TabIndex = 3
        Me.chkAlert2.Text = "Auto Close Alert"
        Me.chkAlert2.UseVisualStyleBackColor = True
        '
        'lblAlert2
        '
        Me.lblAlert2.AutoSize = True
        Me.lblAlert2.Font = New System.Drawing.Font("Tahoma", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblAlert2.Location = New System.Drawing.Point(84, 6)
        Me.lblAlert2.Name = "lblAlert2"
        Me.lblAlert2.Size = New System.Drawing.Size(177, 13)
        Me.lblAlert2.TabIndex = 1
        Me.lblAlert2.Text = "Order Rejection Alert Settings"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtSecAlert1)
        Me.Panel1.Controls.Add(Me.ChkAlert1)
        Me.Panel1.Controls.Add(Me.lblAlert1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(358, 89)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Close After (Seconds)"
        '
        'txtSecAlert1
        '
        Me.txtSecAlert1.Location = New System.Drawing.Point(154, 61)
        Me.txtSecAlert1.Name = "txtSecAlert1"
        Me.txtSecAlert1.Size = New System.Drawing.Size(117, 20)
        Me.txtSecAlert1.TabIndex = 3
        '
        'ChkAlert1
        '
        Me.ChkAlert1.AutoSize = True
        Me.ChkAlert1.Location = New System.Drawing.Point(36, 37)
        Me.ChkAlert1.Name = "ChkAlert1"
        Me.ChkAlert1.Size = New System.Drawing.Size(101, 17)
        Me.ChkAlert1.TabIndex = 2
        Me.ChkAlert1.Text = "Auto Close Alert"
        Me.ChkAlert1.UseVisualStyleBackColor = True
        '
        'lblAlert1
        '
        Me.lblAlert1.AutoSize = True
        Me.lblAlert1.Font = New System.Drawing.Font("Tahoma", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lblAlert1.Location = New System.Drawing.Point(65, 6)
        Me.lblAlert1.Name = "lblAlert1"
        Me.lblAlert1.Size = New System.Drawing.Size(224, 13)
        Me.lblAlert1.TabIndex = 0
        Me.lblAlert1.Text = "Market Announcements Alert Settings"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.ChkDontShowAlert)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.txtSecAlertComplete)
        Me.Panel3.Controls.Add(Me.ChkAlertComplete)
        Me.Panel3.Controls.Add(Me.LblAlertComplete)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 193)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(358, 89)
        Me.Panel3.TabIndex = 2
        '
        'ChkDontShowAlert
        '
        Me.ChkDontShowAlert.AutoSize = True
        Me.ChkDontShowAlert.Location = New System.Drawing.Point(157, 36)
        Me.ChkDontShowAlert.Name = "ChkDontShowAlert"
        Me.ChkDontShowAlert.Size = New System.Drawing.Size(105, 17)
        Me.ChkDontShowAlert.TabIndex = 11
        Me.ChkDontShowAlert.Text = "Don't Show Alert"
        Me.ChkDontShowAlert.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(33, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Close After (Seconds)"
        '
        'txtSecAlertComplete
        '
        Me.txtSecAlertComplete.Location = New System.Drawing.Point(154, 62)
        Me.txtSecAlertComplete.Name = "txtSecAlertComplete"
        Me.txtSecAlertComplete.Size = New System.Drawing.Size(117, 20)
        Me.txtSecAlertComplete.TabIndex = 9
        '
        'ChkAlertComplete
        '
        Me.ChkAlertComplete.AutoSize = True
        Me.ChkAlertComplete.Location = New System.Drawing.Point(36, 36)
        Me.ChkAlertComplete.Name = "ChkAlertComplete"
        Me.ChkAlertComplete.Size = New System.Drawing.Size(101, 17)
        Me.ChkAlertComplete.TabIndex = 8
        Me.ChkAlertComplete.Text = "Auto Close Alert"
        Me.ChkAlertComplete.UseVisualStyleBackColor = True
        '
        'LblAlertComplete
        '
        Me.LblAlertComplete.AutoSize = True
        Me.LblAlertComplete.Font = New System.Drawing.Font("Tahoma", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.LblAlertComplete.Location = New System.Drawing.Point(84, 8)
        Me.LblAlertComplete.Name = "LblAlertComplete"
        Me.LblAlertComplete.Size = New System.Drawing.Size(187, 13)
        Me.LblAlertComplete.TabIndex = 7
        Me.LblAlertComplete.Text = "Order Completion Alert Settings"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.BtnApply)
        Me.Panel4.Controls.Add(Me.btnCancel)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 383)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(358, 36)
        Me.Panel4.TabIndex = 3
        '
        'BtnApply
        '
        Me.BtnApply.Location = New System.Drawing.Point(29, 6)
        Me.BtnApply.Name = "BtnApply"
        Me.BtnApply.Size = New System.Drawing.Size(122, 23)
        Me.BtnApply.TabIndex = 3
        Me.BtnApply.Text = "Apply"
        Me.BtnApply.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(205, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(122, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.txtApproveOrdersTime)
        Me.Panel5.Controls.Add(Me.chkApproveOrders)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 288)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(358, 89)
        Me.Panel5.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(81, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Check every"
        '
        'txtApproveOrdersTime
        '
        Me.txtApproveOrdersTime.Location = New System.Drawing.Point(154, 61)
        Me.txtApproveOrdersTime.Name = "txtApproveOrdersTime"
        Me.txtApproveOrdersTime.Size = New System.Drawing.Size(117, 20)
        Me.txtApproveOrdersTime.TabIndex = 9
        Me.txtApproveOrdersTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkApproveOrders
        '
        Me.chkApproveOrders.AutoSize = True
        Me.chkApproveOrders.Location = New System.Drawing.Point(36, 35)
        Me.chkApproveOrders.Name = "chkApproveOrders"
        Me.chkApproveOrders.Size = New System.Drawing.Size(118, 17)
        Me.chkApproveOrders.TabIndex = 8
        Me.chkApproveOrders.Text = "Default One Minute"
        Me.chkApproveOrders.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.Label5.Location = New System.Drawing.Point(62, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(231, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Wait Time To Check For Approve Orders"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(277, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Second(s)"
        '
        'frmAlertSettings
        '
        Me.AcceptButton = Me.BtnApply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(364, 422)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlertSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Desktop Alert Settings"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSecAlert2 As System.Windows.Forms.TextBox
    Friend WithEvents chkAlert2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblAlert2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSecAlert1 As System.Windows.Forms.TextBox
    Friend WithEvents ChkAlert1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblAlert1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnApply As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSecAlertComplete As System.Windows.Forms.TextBox
    Friend WithEvents ChkAlertComplete As System.Windows.Forms.CheckBox
    Friend WithEvents LblAlertComplete As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ChkDontShowAlert As System.Windows.Forms.CheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtApproveOrdersTime As System.Windows.Forms.TextBox
    Friend WithEvents chkApproveOrders As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
End Namespace
