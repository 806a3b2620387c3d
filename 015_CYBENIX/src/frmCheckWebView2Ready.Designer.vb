Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckWebView2Ready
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckWebView2Ready))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnDInstaller = New System.Windows.Forms.Button()
        Me.BtnDownOffline = New System.Windows.Forms.Button()
        Me.BtnCopyInstaller = New System.Windows.Forms.Button()
        Me.BtnCopyDownOffline = New System.Windows.Forms.Button()
        Me.BtnGotoPage = New System.Windows.Forms.Button()
        Me.BtnLater = New System.Windows.Forms.Button()
        Me.BtnTryExternal = New System.Windows.Forms.Button()
        Me.ChkRememberIt = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(478, 50)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "==> For a better web and reports handling experience, the application needs to in" &
    "stall the Microsoft Edge Runtime."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnDInstaller
        '
        Me.BtnDInstaller.Location = New System.Drawing.Point(13, 317)
        Me.BtnDInstaller.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDInstaller.Name = "BtnDInstaller"
        Me.BtnDInstaller.Size = New System.Drawing.Size(165, 38)
        Me.BtnDInstaller.TabIndex = 1
        Me.BtnDInstaller.Text = "Download Installer file"
        Me.BtnDInstaller.UseVisualStyleBackColor = True
        '
        'BtnDownOffline
        '
        Me.BtnDownOffline.Location = New System.Drawing.Point(190, 317)
        Me.BtnDownOffline.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDownOffline.Name = "BtnDownOffline"
        Me.BtnDownOffline.Size = New System.Drawing.Size(187, 38)
        Me.BtnDownOffline.TabIndex = 2
        Me.BtnDownOffline.Text = "Download Offline Installer"
        Me.BtnDownOffline.UseVisualStyleBackColor = True
        '
        'BtnCopyInstaller
        '
        Me.BtnCopyInstaller.Location = New System.Drawing.Point(13, 368)
        Me.BtnCopyInstaller.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCopyInstaller.Name = "BtnCopyInstaller"
        Me.BtnCopyInstaller.Size = New System.Drawing.Size(165, 27)
        Me.BtnCopyInstaller.TabIndex = 3
        Me.BtnCopyInstaller.Text = "Copy Download Link"
        Me.BtnCopyInstaller.UseVisualStyleBackColor = True
        '
        'BtnCopyDownOffline
        '
        Me.BtnCopyDownOffline.Location = New System.Drawing.Point(190, 368)
        Me.BtnCopyDownOffline.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCopyDownOffline.Name = "BtnCopyDownOffline"
        Me.BtnCopyDownOffline.Size = New System.Drawing.Size(187, 27)
        Me.BtnCopyDownOffline.TabIndex = 4
        Me.BtnCopyDownOffline.Text = "Copy Download Link"
        Me.BtnCopyDownOffline.UseVisualStyleBackColor = True
        '
        'BtnGotoPage
        '
        Me.BtnGotoPage.Location = New System.Drawing.Point(389, 368)
        Me.BtnGotoPage.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnGotoPage.Name = "BtnGotoPage"
        Me.BtnGotoPage.Size = New System.Drawing.Size(165, 27)
        Me.BtnGotoPage.TabIndex = 5
        Me.BtnGotoPage.Text = "Go to download page"
        Me.BtnGotoPage.UseVisualStyleBackColor = True
        '
        'BtnLater
        '
        Me.BtnLater.Location = New System.Drawing.Point(563, 368)
        Me.BtnLater.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnLater.Name = "BtnLater"
        Me.BtnLater.Size = New System.Drawing.Size(165, 27)
        Me.BtnLater.TabIndex = 6
        Me.BtnLater.Text = "Later"
        Me.BtnLater.UseVisualStyleBackColor = True
        '
        'BtnTryExternal
        '
        Me.BtnTryExternal.Location = New System.Drawing.Point(389, 317)
        Me.BtnTryExternal.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTryExternal.Name = "BtnTryExternal"
        Me.BtnTryExternal.Size = New System.Drawing.Size(165, 38)
        Me.BtnTryExternal.TabIndex = 7
        Me.BtnTryExternal.Text = "Try External Broswer!"
        Me.BtnTryExternal.UseVisualStyleBackColor = True
        '
        'ChkRememberIt
        '
        Me.ChkRememberIt.AutoSize = True
        Me.ChkRememberIt.Location = New System.Drawing.Point(563, 326)
        Me.ChkRememberIt.Name = "ChkRememberIt"
        Me.ChkRememberIt.Size = New System.Drawing.Size(161, 20)
        Me.ChkRememberIt.TabIndex = 8
        Me.ChkRememberIt.Text = "Remember My Choice"
        Me.ChkRememberIt.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.CopyIcon
        Me.PictureBox1.Location = New System.Drawing.Point(159, 37)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(23, 26)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.CopyIcon
        Me.PictureBox2.Location = New System.Drawing.Point(359, 37)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(23, 26)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 12
        Me.PictureBox2.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(27, 42)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(119, 16)
        Me.LinkLabel1.TabIndex = 13
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Get Online Installer"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(226, 42)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(118, 16)
        Me.LinkLabel2.TabIndex = 14
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Get Offline Installer"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LinkLabel3)
        Me.GroupBox1.Controls.Add(Me.LinkLabel2)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(50, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 150)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Install the plugin"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(28, 97)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(161, 16)
        Me.LinkLabel3.TabIndex = 15
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Go to the download page!"
        '
        'frmCheckWebView2Ready
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 407)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ChkRememberIt)
        Me.Controls.Add(Me.BtnTryExternal)
        Me.Controls.Add(Me.BtnLater)
        Me.Controls.Add(Me.BtnGotoPage)
        Me.Controls.Add(Me.BtnCopyDownOffline)
        Me.Controls.Add(Me.BtnCopyInstaller)
        Me.Controls.Add(Me.BtnDownOffline)
        Me.Controls.Add(Me.BtnDInstaller)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmCheckWebView2Ready"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Missing files are needed for web content"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents BtnDInstaller As Button
    Friend WithEvents BtnDownOffline As Button
    Friend WithEvents BtnCopyInstaller As Button
    Friend WithEvents BtnCopyDownOffline As Button
    Friend WithEvents BtnGotoPage As Button
    Friend WithEvents BtnLater As Button
    Friend WithEvents BtnTryExternal As Button
    Friend WithEvents ChkRememberIt As CheckBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents LinkLabel3 As LinkLabel
End Class
End Namespace
