Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNewWatchlist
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNewWatchlist))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketDepthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimeAndSaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopBackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoBackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CmdReset = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckHide = New System.Windows.Forms.CheckBox()
        Me.CheckLight = New System.Windows.Forms.CheckBox()
        Me.ChkSort = New System.Windows.Forms.CheckBox()
        Me.ChkZeroCells = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.CmdHide = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CmdShow = New System.Windows.Forms.Button()
        Me.MktCBO = New System.Windows.Forms.ComboBox()
        Me.TickersCBO = New System.Windows.Forms.ComboBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GrpDisplay = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ChkDynamic = New System.Windows.Forms.CheckBox()
        Me.PicConnected = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ChkBoxView = New System.Windows.Forms.CheckBox()
        Me.PicDisconnected = New System.Windows.Forms.PictureBox()
        Me.ChkHideEmpty = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ChkZeroValues = New System.Windows.Forms.CheckBox()
        Me.LblConnected = New System.Windows.Forms.Label()
        Me.ChkLight = New System.Windows.Forms.CheckBox()
        Me.CmdRefresh = New System.Windows.Forms.Button()
        Me.LblDisconnected = New System.Windows.Forms.Label()
        Me.GrpMngCol = New System.Windows.Forms.GroupBox()
        Me.CmdOkHide = New System.Windows.Forms.Button()
        Me.CmdOkShow = New System.Windows.Forms.Button()
        Me.CboHide = New System.Windows.Forms.ComboBox()
        Me.CboShow = New System.Windows.Forms.ComboBox()
        Me.LblHide = New System.Windows.Forms.Label()
        Me.LblShow = New System.Windows.Forms.Label()
        Me.GrpMktOpt = New System.Windows.Forms.GroupBox()
        Me.CmDepth = New System.Windows.Forms.Button()
        Me.CmdAdd = New System.Windows.Forms.Button()
        Me.CboTickers = New System.Windows.Forms.ComboBox()
        Me.CboMkts = New System.Windows.Forms.ComboBox()
        Me.WatchList1 = New CYBENIX.WatchList2()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.LoadingCircleToolStripMenuItem1 = New MRG.Controls.UI.LoadingCircleToolStripMenuItem()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.GrpDisplay.SuspendLayout()
        CType(Me.PicConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDisconnected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpMngCol.SuspendLayout()
        Me.GrpMktOpt.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.PopBackToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(980, 24)
        Me.MenuStrip1.TabIndex = 20
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuyToolStripMenuItem, Me.SellToolStripMenuItem, Me.MarketDepthToolStripMenuItem, Me.TimeAndSaleToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        Me.FileToolStripMenuItem.Visible = False
        '
        'BuyToolStripMenuItem
        '
        Me.BuyToolStripMenuItem.Name = "BuyToolStripMenuItem"
        Me.BuyToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.BuyToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.BuyToolStripMenuItem.Text = "Buy"
        '
        'SellToolStripMenuItem
        '
        Me.SellToolStripMenuItem.Name = "SellToolStripMenuItem"
        Me.SellToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.SellToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SellToolStripMenuItem.Text = "Sell"
        '
        'MarketDepthToolStripMenuItem
        '
        Me.MarketDepthToolStripMenuItem.Name = "MarketDepthToolStripMenuItem"
        Me.MarketDepthToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.MarketDepthToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.MarketDepthToolStripMenuItem.Text = "Market Depth"
        '
        'TimeAndSaleToolStripMenuItem
        '
        Me.TimeAndSaleToolStripMenuItem.Name = "TimeAndSaleToolStripMenuItem"
        Me.TimeAndSaleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.TimeAndSaleToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.TimeAndSaleToolStripMenuItem.Text = "Time and Sale"
        '
        'PopBackToolStripMenuItem
        '
        Me.PopBackToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoBackToolStripMenuItem})
        Me.PopBackToolStripMenuItem.Name = "PopBackToolStripMenuItem"
        Me.PopBackToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.PopBackToolStripMenuItem.Text = "Pop options"
        '
        'GoBackToolStripMenuItem
        '
        Me.GoBackToolStripMenuItem.Name = "GoBackToolStripMenuItem"
        Me.GoBackToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.GoBackToolStripMenuItem.Text = "go back  "
        '
        'CmdReset
        '
        Me.CmdReset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdReset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdReset.ForeColor = System.Drawing.Color.Navy
        Me.CmdReset.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdReset.Location = New System.Drawing.Point(401, 35)
        Me.CmdReset.Name = "CmdReset"
        Me.CmdReset.Size = New System.Drawing.Size(61, 23)
        Me.CmdReset.TabIndex = 14
        Me.CmdReset.Text = "Reset"
        Me.CmdReset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdReset.UseVisualStyleBackColor = True
        Me.CmdReset.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox1.Location = New System.Drawing.Point(206, 23)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox1.TabIndex = 13
        Me.CheckBox1.Text = "Box View"
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.CheckBox1.Visible = False
        '
        'CheckHide
        '
        Me.CheckHide.AutoSize = True
        Me.CheckHide.BackColor = System.Drawing.Color.Transparent
        Me.CheckHide.ForeColor = System.Drawing.Color.Navy
        Me.CheckHide.Location = New System.Drawing.Point(206, 5)
        Me.CheckHide.Name = "CheckHide"
        Me.CheckHide.Size = New System.Drawing.Size(123, 17)
        Me.CheckHide.TabIndex = 11
        Me.CheckHide.Text = "Hide Empty Columns"
        Me.CheckHide.UseVisualStyleBackColor = False
        '
        'CheckLight
        '
        Me.CheckLight.AutoSize = True
        Me.CheckLight.BackColor = System.Drawing.Color.Transparent
        Me.CheckLight.ForeColor = System.Drawing.Color.Navy
        Me.CheckLight.Location = New System.Drawing.Point(10, 44)
        Me.CheckLight.Name = "CheckLight"
        Me.CheckLight.Size = New System.Drawing.Size(97, 17)
        Me.CheckLight.TabIndex = 10
        Me.CheckLight.Text = "Show Light List"
        Me.CheckLight.UseVisualStyleBackColor = False
        Me.CheckLight.Visible = False
        '
        'ChkSort
        '
        Me.ChkSort.AutoSize = True
        Me.ChkSort.BackColor = System.Drawing.Color.Transparent
        Me.ChkSort.ForeColor = System.Drawing.Color.Navy
        Me.ChkSort.Location = New System.Drawing.Point(10, 23)
        Me.ChkSort.Name = "ChkSort"
        Me.ChkSort.Size = New System.Drawing.Size(138, 17)
        Me.ChkSort.TabIndex = 9
        Me.ChkSort.Text = "Enable Dynamic Sorting"
        Me.ChkSort.UseVisualStyleBackColor = False
        '
        'ChkZeroCells
        '
        Me.ChkZeroCells.AutoSize = True
        Me.ChkZeroCells.BackColor = System.Drawing.Color.Transparent
        Me.ChkZeroCells.Checked = True
        Me.ChkZeroCells.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkZeroCells.ForeColor = System.Drawing.Color.Navy
        Me.ChkZeroCells.Location = New System.Drawing.Point(10, 5)
        Me.ChkZeroCells.Name = "ChkZeroCells"
        Me.ChkZeroCells.Size = New System.Drawing.Size(183, 17)
        Me.ChkZeroCells.TabIndex = 8
        Me.ChkZeroCells.Text = "Show Blank Cells For Zero Values"
        Me.ChkZeroCells.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Navy
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button7.Location = New System.Drawing.Point(401, 8)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(61, 23)
        Me.Button7.TabIndex = 12
        Me.Button7.Text = "Refresh"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.DropDownWidth = 150
        Me.ComboBox2.ForeColor = System.Drawing.Color.Navy
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(4, 4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(63, 21)
        Me.ComboBox2.TabIndex = 4
        '
        'CmdHide
        '
        Me.CmdHide.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdHide.ForeColor = System.Drawing.Color.Navy
        Me.CmdHide.Location = New System.Drawing.Point(72, 3)
        Me.CmdHide.Name = "CmdHide"
        Me.CmdHide.Size = New System.Drawing.Size(34, 23)
        Me.CmdHide.TabIndex = 5
        Me.CmdHide.Text = "OK"
        Me.CmdHide.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.DropDownWidth = 150
        Me.ComboBox1.ForeColor = System.Drawing.Color.Navy
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(4, 4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(68, 21)
        Me.ComboBox1.TabIndex = 6
        '
        'CmdShow
        '
        Me.CmdShow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdShow.ForeColor = System.Drawing.Color.Navy
        Me.CmdShow.Location = New System.Drawing.Point(77, 3)
        Me.CmdShow.Name = "CmdShow"
        Me.CmdShow.Size = New System.Drawing.Size(34, 23)
        Me.CmdShow.TabIndex = 7
        Me.CmdShow.Text = "OK"
        Me.CmdShow.UseVisualStyleBackColor = True
        '
        'MktCBO
        '
        Me.MktCBO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MktCBO.DropDownWidth = 150
        Me.MktCBO.ForeColor = System.Drawing.Color.Navy
        Me.MktCBO.FormattingEnabled = True
        Me.MktCBO.Location = New System.Drawing.Point(4, 3)
        Me.MktCBO.Name = "MktCBO"
        Me.MktCBO.Size = New System.Drawing.Size(81, 21)
        Me.MktCBO.Sorted = True
        Me.MktCBO.TabIndex = 0
        '
        'TickersCBO
        '
        Me.TickersCBO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TickersCBO.DropDownWidth = 150
        Me.TickersCBO.ForeColor = System.Drawing.Color.Navy
        Me.TickersCBO.FormattingEnabled = True
        Me.TickersCBO.Location = New System.Drawing.Point(90, 3)
        Me.TickersCBO.Name = "TickersCBO"
        Me.TickersCBO.Size = New System.Drawing.Size(76, 21)
        Me.TickersCBO.Sorted = True
        Me.TickersCBO.TabIndex = 1
        '
        'Button5
        '
        Me.Button5.ForeColor = System.Drawing.Color.Navy
        Me.Button5.Location = New System.Drawing.Point(171, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(54, 21)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "Add"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.ForeColor = System.Drawing.Color.Navy
        Me.Button6.Location = New System.Drawing.Point(230, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(54, 21)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "Depth"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GrpDisplay
        '
        Me.GrpDisplay.Controls.Add(Me.Button4)
        Me.GrpDisplay.Controls.Add(Me.Button3)
        Me.GrpDisplay.Controls.Add(Me.ChkDynamic)
        Me.GrpDisplay.Controls.Add(Me.PicConnected)
        Me.GrpDisplay.Controls.Add(Me.Button2)
        Me.GrpDisplay.Controls.Add(Me.ChkBoxView)
        Me.GrpDisplay.Controls.Add(Me.PicDisconnected)
        Me.GrpDisplay.Controls.Add(Me.ChkHideEmpty)
        Me.GrpDisplay.Controls.Add(Me.Button1)
        Me.GrpDisplay.Controls.Add(Me.ChkZeroValues)
        Me.GrpDisplay.Controls.Add(Me.LblConnected)
        Me.GrpDisplay.Controls.Add(Me.ChkLight)
        Me.GrpDisplay.Controls.Add(Me.CmdRefresh)
        Me.GrpDisplay.Controls.Add(Me.LblDisconnected)
        Me.GrpDisplay.Location = New System.Drawing.Point(588, 17)
        Me.GrpDisplay.Name = "GrpDisplay"
        Me.GrpDisplay.Size = New System.Drawing.Size(213, 52)
        Me.GrpDisplay.TabIndex = 2
        Me.GrpDisplay.TabStop = False
        Me.GrpDisplay.Text = "Display Options"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(321, 31)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(55, 20)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = "Fonts"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(321, 74)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 20)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "S"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ChkDynamic
        '
        Me.ChkDynamic.AutoSize = True
        Me.ChkDynamic.Location = New System.Drawing.Point(172, 13)
        Me.ChkDynamic.Name = "ChkDynamic"
        Me.ChkDynamic.Size = New System.Drawing.Size(138, 17)
        Me.ChkDynamic.TabIndex = 4
        Me.ChkDynamic.Text = "Enable Dynamic Sorting"
        Me.ChkDynamic.UseVisualStyleBackColor = True
        '
        'PicConnected
        '
        Me.PicConnected.Location = New System.Drawing.Point(35, 70)
        Me.PicConnected.Name = "PicConnected"
        Me.PicConnected.Size = New System.Drawing.Size(43, 46)
        Me.PicConnected.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicConnected.TabIndex = 3
        Me.PicConnected.TabStop = False
        Me.PicConnected.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(297, 74)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 20)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "E"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ChkBoxView
        '
        Me.ChkBoxView.AutoSize = True
        Me.ChkBoxView.Location = New System.Drawing.Point(252, 29)
        Me.ChkBoxView.Name = "ChkBoxView"
        Me.ChkBoxView.Size = New System.Drawing.Size(69, 17)
        Me.ChkBoxView.TabIndex = 3
        Me.ChkBoxView.Text = "Box View"
        Me.ChkBoxView.UseVisualStyleBackColor = True
        Me.ChkBoxView.Visible = False
        '
        'PicDisconnected
        '
        Me.PicDisconnected.Location = New System.Drawing.Point(102, 73)
        Me.PicDisconnected.Name = "PicDisconnected"
        Me.PicDisconnected.Size = New System.Drawing.Size(43, 46)
        Me.PicDisconnected.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDisconnected.TabIndex = 5
        Me.PicDisconnected.TabStop = False
        Me.PicDisconnected.Visible = False
        '
        'ChkHideEmpty
        '
        Me.ChkHideEmpty.AutoSize = True
        Me.ChkHideEmpty.Location = New System.Drawing.Point(6, 30)
        Me.ChkHideEmpty.Name = "ChkHideEmpty"
        Me.ChkHideEmpty.Size = New System.Drawing.Size(123, 17)
        Me.ChkHideEmpty.TabIndex = 2
        Me.ChkHideEmpty.Text = "Hide Empty Columns"
        Me.ChkHideEmpty.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(278, 73)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 20)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "A"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ChkZeroValues
        '
        Me.ChkZeroValues.AutoSize = True
        Me.ChkZeroValues.Checked = True
        Me.ChkZeroValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkZeroValues.Location = New System.Drawing.Point(6, 14)
        Me.ChkZeroValues.Name = "ChkZeroValues"
        Me.ChkZeroValues.Size = New System.Drawing.Size(160, 17)
        Me.ChkZeroValues.TabIndex = 0
        Me.ChkZeroValues.Text = "Show Blank Cells for 0 Value"
        Me.ChkZeroValues.UseVisualStyleBackColor = True
        '
        'LblConnected
        '
        Me.LblConnected.BackColor = System.Drawing.Color.ForestGreen
        Me.LblConnected.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblConnected.ForeColor = System.Drawing.Color.White
        Me.LblConnected.Location = New System.Drawing.Point(172, 31)
        Me.LblConnected.Name = "LblConnected"
        Me.LblConnected.Size = New System.Drawing.Size(67, 18)
        Me.LblConnected.TabIndex = 4
        Me.LblConnected.Text = "Connected"
        Me.LblConnected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblConnected.Visible = False
        '
        'ChkLight
        '
        Me.ChkLight.AutoSize = True
        Me.ChkLight.Location = New System.Drawing.Point(252, 91)
        Me.ChkLight.Name = "ChkLight"
        Me.ChkLight.Size = New System.Drawing.Size(97, 17)
        Me.ChkLight.TabIndex = 1
        Me.ChkLight.Text = "Show Light List"
        Me.ChkLight.UseVisualStyleBackColor = True
        '
        'CmdRefresh
        '
        Me.CmdRefresh.AutoSize = True
        Me.CmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdRefresh.Location = New System.Drawing.Point(321, 8)
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.Size = New System.Drawing.Size(56, 23)
        Me.CmdRefresh.TabIndex = 5
        Me.CmdRefresh.Text = "Refresh"
        Me.CmdRefresh.UseVisualStyleBackColor = True
        '
        'LblDisconnected
        '
        Me.LblDisconnected.BackColor = System.Drawing.Color.Red
        Me.LblDisconnected.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDisconnected.ForeColor = System.Drawing.Color.White
        Me.LblDisconnected.Location = New System.Drawing.Point(172, 31)
        Me.LblDisconnected.Name = "LblDisconnected"
        Me.LblDisconnected.Size = New System.Drawing.Size(81, 18)
        Me.LblDisconnected.TabIndex = 6
        Me.LblDisconnected.Text = "Disconnected"
        Me.LblDisconnected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpMngCol
        '
        Me.GrpMngCol.Controls.Add(Me.CmdOkHide)
        Me.GrpMngCol.Controls.Add(Me.CmdOkShow)
        Me.GrpMngCol.Controls.Add(Me.CboHide)
        Me.GrpMngCol.Controls.Add(Me.CboShow)
        Me.GrpMngCol.Controls.Add(Me.LblHide)
        Me.GrpMngCol.Controls.Add(Me.LblShow)
        Me.GrpMngCol.Location = New System.Drawing.Point(354, 61)
        Me.GrpMngCol.Name = "GrpMngCol"
        Me.GrpMngCol.Size = New System.Drawing.Size(286, 52)
        Me.GrpMngCol.TabIndex = 1
        Me.GrpMngCol.TabStop = False
        Me.GrpMngCol.Text = "Manage Columns"
        '
        'CmdOkHide
        '
        Me.CmdOkHide.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdOkHide.Location = New System.Drawing.Point(255, 17)
        Me.CmdOkHide.Name = "CmdOkHide"
        Me.CmdOkHide.Size = New System.Drawing.Size(28, 22)
        Me.CmdOkHide.TabIndex = 5
        Me.CmdOkHide.Text = "Ok"
        Me.CmdOkHide.UseVisualStyleBackColor = True
        '
        'CmdOkShow
        '
        Me.CmdOkShow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdOkShow.Location = New System.Drawing.Point(120, 17)
        Me.CmdOkShow.Name = "CmdOkShow"
        Me.CmdOkShow.Size = New System.Drawing.Size(28, 22)
        Me.CmdOkShow.TabIndex = 4
        Me.CmdOkShow.Text = "Ok"
        Me.CmdOkShow.UseVisualStyleBackColor = True
        '
        'CboHide
        '
        Me.CboHide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboHide.DropDownWidth = 120
        Me.CboHide.FormattingEnabled = True
        Me.CboHide.Location = New System.Drawing.Point(180, 17)
        Me.CboHide.Name = "CboHide"
        Me.CboHide.Size = New System.Drawing.Size(69, 21)
        Me.CboHide.Sorted = True
        Me.CboHide.TabIndex = 3
        '
        'CboShow
        '
        Me.CboShow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboShow.DropDownWidth = 120
        Me.CboShow.FormattingEnabled = True
        Me.CboShow.Location = New System.Drawing.Point(36, 17)
        Me.CboShow.Name = "CboShow"
        Me.CboShow.Size = New System.Drawing.Size(78, 21)
        Me.CboShow.Sorted = True
        Me.CboShow.TabIndex = 2
        '
        'LblHide
        '
        Me.LblHide.AutoSize = True
        Me.LblHide.Location = New System.Drawing.Point(151, 20)
        Me.LblHide.Name = "LblHide"
        Me.LblHide.Size = New System.Drawing.Size(28, 13)
        Me.LblHide.TabIndex = 1
        Me.LblHide.Text = "Hide"
        '
        'LblShow
        '
        Me.LblShow.AutoSize = True
        Me.LblShow.Location = New System.Drawing.Point(3, 21)
        Me.LblShow.Name = "LblShow"
        Me.LblShow.Size = New System.Drawing.Size(33, 13)
        Me.LblShow.TabIndex = 0
        Me.LblShow.Text = "Show"
        '
        'GrpMktOpt
        '
        Me.GrpMktOpt.Controls.Add(Me.CmDepth)
        Me.GrpMktOpt.Controls.Add(Me.CmdAdd)
        Me.GrpMktOpt.Controls.Add(Me.CboTickers)
        Me.GrpMktOpt.Controls.Add(Me.CboMkts)
        Me.GrpMktOpt.Location = New System.Drawing.Point(55, 74)
        Me.GrpMktOpt.Name = "GrpMktOpt"
        Me.GrpMktOpt.Size = New System.Drawing.Size(293, 52)
        Me.GrpMktOpt.TabIndex = 0
        Me.GrpMktOpt.TabStop = False
        Me.GrpMktOpt.Text = "Market Options"
        '
        'CmDepth
        '
        Me.CmDepth.AutoSize = True
        Me.CmDepth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmDepth.Location = New System.Drawing.Point(241, 16)
        Me.CmDepth.Name = "CmDepth"
        Me.CmDepth.Size = New System.Drawing.Size(49, 23)
        Me.CmDepth.TabIndex = 3
        Me.CmDepth.Text = "Depth"
        Me.CmDepth.UseVisualStyleBackColor = True
        '
        'CmdAdd
        '
        Me.CmdAdd.AutoSize = True
        Me.CmdAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdAdd.Location = New System.Drawing.Point(201, 16)
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Size = New System.Drawing.Size(38, 23)
        Me.CmdAdd.TabIndex = 2
        Me.CmdAdd.Text = "Add"
        Me.CmdAdd.UseVisualStyleBackColor = True
        '
        'CboTickers
        '
        Me.CboTickers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTickers.DropDownWidth = 120
        Me.CboTickers.FormattingEnabled = True
        Me.CboTickers.Location = New System.Drawing.Point(104, 17)
        Me.CboTickers.Name = "CboTickers"
        Me.CboTickers.Size = New System.Drawing.Size(91, 21)
        Me.CboTickers.TabIndex = 1
        '
        'CboMkts
        '
        Me.CboMkts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CboMkts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMkts.DropDownWidth = 100
        Me.CboMkts.FormattingEnabled = True
        Me.CboMkts.Location = New System.Drawing.Point(8, 17)
        Me.CboMkts.Name = "CboMkts"
        Me.CboMkts.Size = New System.Drawing.Size(90, 21)
        Me.CboMkts.TabIndex = 0
        '
        'WatchList1
        '
        Me.WatchList1.AutoScroll = True
        Me.WatchList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WatchList1.Location = New System.Drawing.Point(0, 0)
        Me.WatchList1.Name = "WatchList1"
        Me.WatchList1.Size = New System.Drawing.Size(980, 594)
        Me.WatchList1.TabIndex = 22
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadingCircleToolStripMenuItem1, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 572)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(980, 22)
        Me.StatusStrip1.TabIndex = 23
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'LoadingCircleToolStripMenuItem1
        '
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.AccessibleName = "LoadingCircleToolStripMenuItem1"
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.Active = False
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.Color = System.Drawing.Color.DarkGray
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.InnerCircleRadius = 5
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.Location = New System.Drawing.Point(1, 2)
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.Name = "LoadingCircleToolStripMenuItem1"
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.NumberSpoke = 12
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.OuterCircleRadius = 11
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.RotationSpeed = 100
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.Size = New System.Drawing.Size(26, 20)
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.SpokeThickness = 2
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.MacOSX
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.TabIndex = 1
        Me.LoadingCircleToolStripMenuItem1.LoadingCircleControl.Text = "."
        Me.LoadingCircleToolStripMenuItem1.Name = "LoadingCircleToolStripMenuItem1"
        Me.LoadingCircleToolStripMenuItem1.Size = New System.Drawing.Size(26, 20)
        Me.LoadingCircleToolStripMenuItem1.Text = "."
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(59, 17)
        Me.ToolStripStatusLabel1.Text = "Loading..."
        '
        'FrmNewWatchlist
        '
        Me.ClientSize = New System.Drawing.Size(980, 594)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.WatchList1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmNewWatchlist"
        Me.ShowIcon = False
        Me.Tag = "WL"
        Me.Text = "Watchlist"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GrpDisplay.ResumeLayout(False)
        Me.GrpDisplay.PerformLayout()
        CType(Me.PicConnected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDisconnected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpMngCol.ResumeLayout(False)
        Me.GrpMngCol.PerformLayout()
        Me.GrpMktOpt.ResumeLayout(False)
        Me.GrpMktOpt.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SellToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrpDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ChkDynamic As System.Windows.Forms.CheckBox
    Friend WithEvents PicConnected As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ChkBoxView As System.Windows.Forms.CheckBox
    Friend WithEvents PicDisconnected As System.Windows.Forms.PictureBox
    Friend WithEvents ChkHideEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ChkZeroValues As System.Windows.Forms.CheckBox
    Friend WithEvents LblConnected As System.Windows.Forms.Label
    Friend WithEvents ChkLight As System.Windows.Forms.CheckBox
    Friend WithEvents CmdRefresh As System.Windows.Forms.Button
    Friend WithEvents LblDisconnected As System.Windows.Forms.Label
    Friend WithEvents GrpMngCol As System.Windows.Forms.GroupBox
    Friend WithEvents CmdOkHide As System.Windows.Forms.Button
    Friend WithEvents CmdOkShow As System.Windows.Forms.Button
    Friend WithEvents CboHide As System.Windows.Forms.ComboBox
    Friend WithEvents CboShow As System.Windows.Forms.ComboBox
    Friend WithEvents LblHide As System.Windows.Forms.Label
    Friend WithEvents LblShow As System.Windows.Forms.Label
    Friend WithEvents GrpMktOpt As System.Windows.Forms.GroupBox
    Friend WithEvents CmDepth As System.Windows.Forms.Button
    Friend WithEvents CmdAdd As System.Windows.Forms.Button
    Friend WithEvents CboTickers As System.Windows.Forms.ComboBox
    Friend WithEvents CboMkts As System.Windows.Forms.ComboBox
    Friend WithEvents MktCBO As System.Windows.Forms.ComboBox
    Friend WithEvents TickersCBO As System.Windows.Forms.ComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CmdShow As System.Windows.Forms.Button
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents CmdHide As System.Windows.Forms.Button
    Friend WithEvents CmdReset As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckHide As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLight As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSort As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZeroCells As System.Windows.Forms.CheckBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Public WithEvents WatchList1 As WatchList2
    Friend WithEvents PopBackToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GoBackToolStripMenuItem As ToolStripMenuItem
    Public WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents MarketDepthToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TimeAndSaleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents LoadingCircleToolStripMenuItem1 As MRG.Controls.UI.LoadingCircleToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
End Class
End Namespace
