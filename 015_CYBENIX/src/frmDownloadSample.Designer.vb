Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloadSample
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDownloadSample))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.BtnDownload = New Infragistics.Win.Misc.UltraButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkCustodion = New System.Windows.Forms.CheckBox()
        Me.chkSubUserID = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RbBloomberg = New System.Windows.Forms.RadioButton()
        Me.RbIsinMkt = New System.Windows.Forms.RadioButton()
        Me.RbSymbolMkt = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbCSV = New System.Windows.Forms.RadioButton()
        Me.RbExecl = New System.Windows.Forms.RadioButton()
        Me.chkSLTP = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 86.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(356, 335)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.BtnDownload)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 291)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(350, 41)
        Me.Panel2.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(266, 9)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        '
        'BtnDownload
        '
        Me.BtnDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDownload.Location = New System.Drawing.Point(185, 9)
        Me.BtnDownload.Name = "BtnDownload"
        Me.BtnDownload.Size = New System.Drawing.Size(75, 23)
        Me.BtnDownload.TabIndex = 0
        Me.BtnDownload.Text = "Download"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(350, 282)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkSLTP)
        Me.GroupBox3.Controls.Add(Me.chkCustodion)
        Me.GroupBox3.Controls.Add(Me.chkSubUserID)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 190)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(331, 85)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'chkCustodion
        '
        Me.chkCustodion.AutoSize = True
        Me.chkCustodion.Location = New System.Drawing.Point(25, 36)
        Me.chkCustodion.Name = "chkCustodion"
        Me.chkCustodion.Size = New System.Drawing.Size(112, 17)
        Me.chkCustodion.TabIndex = 1
        Me.chkCustodion.Text = "Include Custodian"
        Me.chkCustodion.UseVisualStyleBackColor = True
        '
        'chkSubUserID
        '
        Me.chkSubUserID.AutoSize = True
        Me.chkSubUserID.Location = New System.Drawing.Point(25, 13)
        Me.chkSubUserID.Name = "chkSubUserID"
        Me.chkSubUserID.Size = New System.Drawing.Size(121, 17)
        Me.chkSubUserID.TabIndex = 0
        Me.chkSubUserID.Text = "Include Sub User ID"
        Me.chkSubUserID.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbBloomberg)
        Me.GroupBox2.Controls.Add(Me.RbIsinMkt)
        Me.GroupBox2.Controls.Add(Me.RbSymbolMkt)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 61)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(331, 123)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'RbBloomberg
        '
        Me.RbBloomberg.AutoSize = True
        Me.RbBloomberg.Location = New System.Drawing.Point(25, 88)
        Me.RbBloomberg.Name = "RbBloomberg"
        Me.RbBloomberg.Size = New System.Drawing.Size(103, 17)
        Me.RbBloomberg.TabIndex = 3
        Me.RbBloomberg.TabStop = True
        Me.RbBloomberg.Text = "Bloomberg Code"
        Me.RbBloomberg.UseVisualStyleBackColor = True
        '
        'RbIsinMkt
        '
        Me.RbIsinMkt.AutoSize = True
        Me.RbIsinMkt.Location = New System.Drawing.Point(25, 54)
        Me.RbIsinMkt.Name = "RbIsinMkt"
        Me.RbIsinMkt.Size = New System.Drawing.Size(123, 17)
        Me.RbIsinMkt.TabIndex = 2
        Me.RbIsinMkt.TabStop = True
        Me.RbIsinMkt.Text = "ISIN, Market Symbol"
        Me.RbIsinMkt.UseVisualStyleBackColor = True
        '
        'RbSymbolMkt
        '
        Me.RbSymbolMkt.AutoSize = True
        Me.RbSymbolMkt.Location = New System.Drawing.Point(25, 21)
        Me.RbSymbolMkt.Name = "RbSymbolMkt"
        Me.RbSymbolMkt.Size = New System.Drawing.Size(136, 17)
        Me.RbSymbolMkt.TabIndex = 1
        Me.RbSymbolMkt.TabStop = True
        Me.RbSymbolMkt.Text = "Symbol, Market Symbol"
        Me.RbSymbolMkt.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbCSV)
        Me.GroupBox1.Controls.Add(Me.RbExecl)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 45)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'RbCSV
        '
        Me.RbCSV.AutoSize = True
        Me.RbCSV.Location = New System.Drawing.Point(158, 14)
        Me.RbCSV.Name = "RbCSV"
        Me.RbCSV.Size = New System.Drawing.Size(44, 17)
        Me.RbCSV.TabIndex = 1
        Me.RbCSV.TabStop = True
        Me.RbCSV.Text = "CSV"
        Me.RbCSV.UseVisualStyleBackColor = True
        '
        'RbExecl
        '
        Me.RbExecl.AutoSize = True
        Me.RbExecl.Location = New System.Drawing.Point(25, 14)
        Me.RbExecl.Name = "RbExecl"
        Me.RbExecl.Size = New System.Drawing.Size(50, 17)
        Me.RbExecl.TabIndex = 0
        Me.RbExecl.TabStop = True
        Me.RbExecl.Text = "Excel"
        Me.RbExecl.UseVisualStyleBackColor = True
        '
        'chkSLTP
        '
        Me.chkSLTP.AutoSize = True
        Me.chkSLTP.Location = New System.Drawing.Point(25, 59)
        Me.chkSLTP.Name = "chkSLTP"
        Me.chkSLTP.Size = New System.Drawing.Size(121, 17)
        Me.chkSLTP.TabIndex = 2
        Me.chkSLTP.Text = "Sample With SL / TP"
        Me.chkSLTP.UseVisualStyleBackColor = True
        '
        'frmDownloadSample
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(356, 335)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDownloadSample"
        Me.Text = "Download Sample File"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnDownload As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents chkCustodion As CheckBox
    Friend WithEvents chkSubUserID As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RbBloomberg As RadioButton
    Friend WithEvents RbIsinMkt As RadioButton
    Friend WithEvents RbSymbolMkt As RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RbCSV As RadioButton
    Friend WithEvents RbExecl As RadioButton
    Friend WithEvents chkSLTP As System.Windows.Forms.CheckBox
End Class
End Namespace
