<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompareOrReplaceChart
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Replace_Button = New System.Windows.Forms.Button()
        Me.Compare_Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Replace_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Compare_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(11, 11)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(332, 80)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Replace_Button
        '
        Me.Replace_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Replace_Button.Location = New System.Drawing.Point(13, 15)
        Me.Replace_Button.Name = "Replace_Button"
        Me.Replace_Button.Size = New System.Drawing.Size(140, 50)
        Me.Replace_Button.TabIndex = 0
        Me.Replace_Button.Text = "Replace Chart"
        '
        'Compare_Button
        '
        Me.Compare_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Compare_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Compare_Button.Location = New System.Drawing.Point(179, 15)
        Me.Compare_Button.Name = "Compare_Button"
        Me.Compare_Button.Size = New System.Drawing.Size(140, 50)
        Me.Compare_Button.TabIndex = 1
        Me.Compare_Button.Text = "Compare Chart"
        '
        'CompareOrReplaceChart
        '
        Me.AcceptButton = Me.Replace_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Compare_Button
        Me.ClientSize = New System.Drawing.Size(355, 103)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CompareOrReplaceChart"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compare or Replace?"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Replace_Button As System.Windows.Forms.Button
    Friend WithEvents Compare_Button As System.Windows.Forms.Button

End Class
