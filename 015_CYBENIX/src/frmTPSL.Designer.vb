Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPSL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTPSL))
        Me.txtUserID = New System.Windows.Forms.TextBox()
        Me.lblUserID = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CBOTriggExp = New System.Windows.Forms.ComboBox()
        Me.txtConditionPrice = New System.Windows.Forms.TextBox()
        Me.lblGTLT = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.lblBuySell = New System.Windows.Forms.Label()
        Me.txtSymbol = New System.Windows.Forms.TextBox()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.lblUName = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtUserID
        '
        Me.txtUserID.Enabled = False
        Me.txtUserID.Location = New System.Drawing.Point(80, 8)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(113, 20)
        Me.txtUserID.TabIndex = 0
        Me.txtUserID.Text = "11"
        Me.txtUserID.Visible = False
        '
        'lblUserID
        '
        Me.lblUserID.AutoSize = True
        Me.lblUserID.Location = New System.Drawing.Point(8, 11)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(32, 13)
        Me.lblUserID.TabIndex = 1
        Me.lblUserID.Text = "User "
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblUName)
        Me.Panel1.Controls.Add(Me.lblPrice)
        Me.Panel1.Controls.Add(Me.lblQty)
        Me.Panel1.Controls.Add(Me.txtConditionPrice)
        Me.Panel1.Controls.Add(Me.txtQty)
        Me.Panel1.Controls.Add(Me.lblUserID)
        Me.Panel1.Location = New System.Drawing.Point(1, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(424, 65)
        Me.Panel1.TabIndex = 0
        '
        'CBOTriggExp
        '
        Me.CBOTriggExp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBOTriggExp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBOTriggExp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBOTriggExp.FormattingEnabled = True
        Me.CBOTriggExp.Items.AddRange(New Object() {"1 Day", "1 Week", "1 Month", "3 Months", "6 Months", "1 Year"})
        Me.CBOTriggExp.Location = New System.Drawing.Point(167, 9)
        Me.CBOTriggExp.Name = "CBOTriggExp"
        Me.CBOTriggExp.Size = New System.Drawing.Size(52, 21)
        Me.CBOTriggExp.TabIndex = 2
        Me.CBOTriggExp.Visible = False
        '
        'txtConditionPrice
        '
        Me.txtConditionPrice.Location = New System.Drawing.Point(324, 34)
        Me.txtConditionPrice.Name = "txtConditionPrice"
        Me.txtConditionPrice.Size = New System.Drawing.Size(84, 20)
        Me.txtConditionPrice.TabIndex = 1
        Me.txtConditionPrice.Text = "8.9"
        '
        'lblGTLT
        '
        Me.lblGTLT.AutoSize = True
        Me.lblGTLT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGTLT.Location = New System.Drawing.Point(80, 9)
        Me.lblGTLT.Name = "lblGTLT"
        Me.lblGTLT.Size = New System.Drawing.Size(27, 14)
        Me.lblGTLT.TabIndex = 6
        Me.lblGTLT.Text = ">="
        Me.lblGTLT.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(10, 8)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(40, 20)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.Text = "LAST"
        Me.TextBox2.Visible = False
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(67, 34)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(113, 20)
        Me.txtQty.TabIndex = 0
        Me.txtQty.Text = "1000"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblBuySell)
        Me.Panel2.Controls.Add(Me.CBOTriggExp)
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.btnSubmit)
        Me.Panel2.Controls.Add(Me.txtUserID)
        Me.Panel2.Controls.Add(Me.lblGTLT)
        Me.Panel2.Controls.Add(Me.txtSymbol)
        Me.Panel2.Location = New System.Drawing.Point(1, 64)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(424, 38)
        Me.Panel2.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(242, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Visible = False
        '
        'btnSubmit
        '
        Me.btnSubmit.BackColor = System.Drawing.SystemColors.Control
        Me.btnSubmit.Location = New System.Drawing.Point(323, 7)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(84, 23)
        Me.btnSubmit.TabIndex = 0
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.UseVisualStyleBackColor = False
        '
        'lblBuySell
        '
        Me.lblBuySell.AutoSize = True
        Me.lblBuySell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuySell.Location = New System.Drawing.Point(46, 11)
        Me.lblBuySell.Name = "lblBuySell"
        Me.lblBuySell.Size = New System.Drawing.Size(28, 13)
        Me.lblBuySell.TabIndex = 9
        Me.lblBuySell.Text = "Buy"
        Me.lblBuySell.Visible = False
        '
        'txtSymbol
        '
        Me.txtSymbol.Enabled = False
        Me.txtSymbol.Location = New System.Drawing.Point(103, 9)
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Size = New System.Drawing.Size(58, 20)
        Me.txtSymbol.TabIndex = 2
        Me.txtSymbol.Text = "EMAAR@DFM"
        Me.txtSymbol.Visible = False
        '
        'lblQty
        '
        Me.lblQty.AutoSize = True
        Me.lblQty.Location = New System.Drawing.Point(8, 37)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(49, 13)
        Me.lblQty.TabIndex = 2
        Me.lblQty.Text = "Quantity"
        '
        'lblPrice
        '
        Me.lblPrice.AutoSize = True
        Me.lblPrice.Location = New System.Drawing.Point(204, 37)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(85, 13)
        Me.lblPrice.TabIndex = 3
        Me.lblPrice.Text = "Take Profit Price"
        '
        'lblUName
        '
        Me.lblUName.AutoSize = True
        Me.lblUName.Location = New System.Drawing.Point(67, 11)
        Me.lblUName.Name = "lblUName"
        Me.lblUName.Size = New System.Drawing.Size(96, 13)
        Me.lblUName.TabIndex = 4
        Me.lblUName.Text = "User # - Full Name"
        '
        'frmTPSL
        '
        Me.AcceptButton = Me.btnSubmit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(426, 103)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmTPSL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Take Profit ~ Symbol@MKT "
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtUserID As TextBox
    Friend WithEvents lblUserID As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtConditionPrice As TextBox
    Friend WithEvents lblGTLT As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents txtQty As TextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents CBOTriggExp As ComboBox
    Friend WithEvents btnSubmit As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents lblUName As Label
    Friend WithEvents lblPrice As Label
    Friend WithEvents lblQty As Label
    Friend WithEvents lblBuySell As Label
    Friend WithEvents txtSymbol As TextBox
End Class
End Namespace
