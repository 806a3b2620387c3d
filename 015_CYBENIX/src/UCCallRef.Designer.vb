Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCCallRef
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
        Me.CBAction = New System.Windows.Forms.ComboBox()
        Me.txtCallRefNo = New System.Windows.Forms.TextBox()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.TxtTime = New System.Windows.Forms.TextBox()
        Me.DateSelector = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.txtCallerID = New System.Windows.Forms.TextBox()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateSelector, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CBAction
        '
        Me.CBAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBAction.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBAction.FormattingEnabled = True
        Me.CBAction.Items.AddRange(New Object() {"New Order", "Modify Order", "Cancel Order"})
        Me.CBAction.Location = New System.Drawing.Point(22, 0)
        Me.CBAction.Name = "CBAction"
        Me.CBAction.Size = New System.Drawing.Size(100, 24)
        Me.CBAction.TabIndex = 0
        '
        'txtCallRefNo
        '
        Me.txtCallRefNo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtCallRefNo.Location = New System.Drawing.Point(125, 0)
        Me.txtCallRefNo.Name = "txtCallRefNo"
        Me.txtCallRefNo.Size = New System.Drawing.Size(108, 24)
        Me.txtCallRefNo.TabIndex = 1
        '
        'pic1
        '
        Me.pic1.Image = Global.My.Resources.Resources.closeIcon8
        Me.pic1.Location = New System.Drawing.Point(534, 2)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(20, 20)
        Me.pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic1.TabIndex = 3
        Me.pic1.TabStop = False
        '
        'TxtTime
        '
        Me.TxtTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTime.Location = New System.Drawing.Point(348, 1)
        Me.TxtTime.Name = "TxtTime"
        Me.TxtTime.Size = New System.Drawing.Size(69, 22)
        Me.TxtTime.TabIndex = 10
        '
        'DateSelector
        '
        Me.DateSelector.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateSelector.Location = New System.Drawing.Point(237, 0)
        Me.DateSelector.MaskInput = "{date}"
        Me.DateSelector.Name = "DateSelector"
        Me.DateSelector.Size = New System.Drawing.Size(108, 23)
        Me.DateSelector.TabIndex = 9
        Me.DateSelector.UseAppStyling = False
        '
        'txtCallerID
        '
        Me.txtCallerID.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtCallerID.Location = New System.Drawing.Point(420, 0)
        Me.txtCallerID.Name = "txtCallerID"
        Me.txtCallerID.Size = New System.Drawing.Size(108, 24)
        Me.txtCallerID.TabIndex = 11
        '
        'UCCallRef
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtCallerID)
        Me.Controls.Add(Me.TxtTime)
        Me.Controls.Add(Me.DateSelector)
        Me.Controls.Add(Me.pic1)
        Me.Controls.Add(Me.txtCallRefNo)
        Me.Controls.Add(Me.CBAction)
        Me.Name = "UCCallRef"
        Me.Size = New System.Drawing.Size(559, 25)
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateSelector, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBAction As System.Windows.Forms.ComboBox
    Friend WithEvents txtCallRefNo As System.Windows.Forms.TextBox
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtTime As System.Windows.Forms.TextBox
    Friend WithEvents DateSelector As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents txtCallerID As System.Windows.Forms.TextBox

End Class
End Namespace
