Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewMGOTest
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
        Me.btnAttach = New System.Windows.Forms.Button()
        Me.btnGetRows = New System.Windows.Forms.Button()
        Me.UcZmyOrders1 = New CYBENIX.UCZmyOrders()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAttach
        '
        Me.btnAttach.Location = New System.Drawing.Point(12, 21)
        Me.btnAttach.Name = "btnAttach"
        Me.btnAttach.Size = New System.Drawing.Size(165, 23)
        Me.btnAttach.TabIndex = 1
        Me.btnAttach.Text = "Attach and set Key"
        Me.btnAttach.UseVisualStyleBackColor = True
        '
        'btnGetRows
        '
        Me.btnGetRows.Location = New System.Drawing.Point(205, 21)
        Me.btnGetRows.Name = "btnGetRows"
        Me.btnGetRows.Size = New System.Drawing.Size(154, 23)
        Me.btnGetRows.TabIndex = 2
        Me.btnGetRows.Text = "Get My Rows"
        Me.btnGetRows.UseVisualStyleBackColor = True
        '
        'UcZmyOrders1
        '
        Me.UcZmyOrders1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcZmyOrders1.Location = New System.Drawing.Point(0, 0)
        Me.UcZmyOrders1.Name = "UcZmyOrders1"
        Me.UcZmyOrders1.Size = New System.Drawing.Size(800, 384)
        Me.UcZmyOrders1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnGetRows)
        Me.Panel1.Controls.Add(Me.btnAttach)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 384)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 66)
        Me.Panel1.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.UcZmyOrders1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(800, 384)
        Me.Panel2.TabIndex = 4
        '
        'frmNewMGOTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmNewMGOTest"
        Me.Text = "frmNewMGOTest"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcZmyOrders1 As UCZmyOrders
    Friend WithEvents btnAttach As Button
    Friend WithEvents btnGetRows As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
End Class
End Namespace
