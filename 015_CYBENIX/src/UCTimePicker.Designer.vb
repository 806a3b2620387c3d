Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTimePicker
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
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboHour = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboMin = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboSec = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        CType(Me.cboHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Location = New System.Drawing.Point(5, 6)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(36, 13)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Text = "Time: "
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(67, 6)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(63, 13)
        Me.lblTime.TabIndex = 1
        Me.lblTime.Text = "10/05/2017"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Hour"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Minute"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Second"
        '
        'cboHour
        '
        Me.cboHour.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2013
        Me.cboHour.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboHour.Location = New System.Drawing.Point(68, 30)
        Me.cboHour.Name = "cboHour"
        Me.cboHour.NullText = "00"
        Me.cboHour.Size = New System.Drawing.Size(60, 22)
        Me.cboHour.TabIndex = 5
        Me.cboHour.UseAppStyling = False
        '
        'cboMin
        '
        Me.cboMin.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2013
        Me.cboMin.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboMin.Location = New System.Drawing.Point(68, 55)
        Me.cboMin.Name = "cboMin"
        Me.cboMin.NullText = "00"
        Me.cboMin.Size = New System.Drawing.Size(60, 22)
        Me.cboMin.TabIndex = 6
        Me.cboMin.UseAppStyling = False
        '
        'cboSec
        '
        Me.cboSec.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2013
        Me.cboSec.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboSec.Location = New System.Drawing.Point(68, 80)
        Me.cboSec.Name = "cboSec"
        Me.cboSec.NullText = "00"
        Me.cboSec.Size = New System.Drawing.Size(60, 22)
        Me.cboSec.TabIndex = 7
        Me.cboSec.UseAppStyling = False
        '
        'UCTimePicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cboSec)
        Me.Controls.Add(Me.cboMin)
        Me.Controls.Add(Me.cboHour)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.lbl1)
        Me.Name = "UCTimePicker"
        Me.Size = New System.Drawing.Size(135, 104)
        CType(Me.cboHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl1 As Label
    Friend WithEvents lblTime As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cboHour As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboMin As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboSec As Infragistics.Win.UltraWinEditors.UltraComboEditor
End Class
End Namespace
