Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhost2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmhost2))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TChPeriodN1Day = New System.Windows.Forms.ToolStripButton()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ChrItems = New System.Windows.Forms.ToolStripSplitButton()
        Me.X1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mkt1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Item1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripButton25 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton26 = New System.Windows.Forms.ToolStripButton()
        Me.TLshowInfoPnel = New System.Windows.Forms.ToolStripButton()
        Me.TLNewOrder = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.TChPeriodN2Day = New System.Windows.Forms.ToolStripButton()
        Me.TChPeriodN5Day = New System.Windows.Forms.ToolStripButton()
        Me.TChPeriodN14Day = New System.Windows.Forms.ToolStripButton()
        Me.TChPeriodn30Day = New System.Windows.Forms.ToolStripButton()
        Me.TChPeriodN3Months = New System.Windows.Forms.ToolStripButton()
        Me.TChPeriodn6Months = New System.Windows.Forms.ToolStripButton()
        Me.tclPeriod1Year = New System.Windows.Forms.ToolStripButton()
        Me.TcPeriod2Year = New System.Windows.Forms.ToolStripButton()
        Me.TChPeriodnMax = New System.Windows.Forms.ToolStripButton()
        Me.TLCustom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlZoomOut = New System.Windows.Forms.ToolStripButton()
        Me.TLZoomIn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.TLOHLC = New System.Windows.Forms.ToolStripButton()
        Me.TLCandel = New System.Windows.Forms.ToolStripButton()
        Me.TLLines = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.TL = New System.Windows.Forms.ToolStripButton()
        Me.TLleft = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.TLindicators = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripButton36 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripButton37 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlLine = New System.Windows.Forms.ToolStripButton()
        Me.TLHorLine = New System.Windows.Forms.ToolStripButton()
        Me.TLVirticalLine = New System.Windows.Forms.ToolStripButton()
        Me.TLEzoons = New System.Windows.Forms.ToolStripButton()
        Me.TlFibonacciRetracements = New System.Windows.Forms.ToolStripButton()
        Me.TLFZoons = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripSeparator()
        Me.TLcroosHair = New System.Windows.Forms.ToolStripButton()
        Me.TLCursor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnChangLang = New System.Windows.Forms.ToolStripButton()
        Me.TLM1mm = New System.Windows.Forms.ToolStrip()
        Me.TLm1 = New System.Windows.Forms.ToolStripButton()
        Me.TLM5 = New System.Windows.Forms.ToolStripButton()
        Me.TLm15 = New System.Windows.Forms.ToolStripButton()
        Me.TLm30 = New System.Windows.Forms.ToolStripButton()
        Me.TLH1 = New System.Windows.Forms.ToolStripButton()
        Me.TLH4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.TLD1 = New System.Windows.Forms.ToolStripButton()
        Me.TLW1 = New System.Windows.Forms.ToolStripButton()
        Me.TL1M = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TLM1mm.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1138, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 666)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1138, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TChPeriodN1Day, Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.PrintToolStripButton, Me.toolStripSeparator, Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.toolStripSeparator6, Me.HelpToolStripButton, Me.ChrItems, Me.ToolStripDropDownButton1, Me.ToolStripButton25, Me.ToolStripButton26, Me.TLshowInfoPnel, Me.TLNewOrder, Me.ToolStripButton13, Me.TChPeriodN2Day, Me.TChPeriodN5Day, Me.TChPeriodN14Day, Me.TChPeriodn30Day, Me.TChPeriodN3Months, Me.TChPeriodn6Months, Me.tclPeriod1Year, Me.TcPeriod2Year, Me.TChPeriodnMax, Me.TLCustom, Me.ToolStripSeparator20, Me.TlZoomOut, Me.TLZoomIn, Me.ToolStripSeparator21, Me.TLOHLC, Me.TLCandel, Me.TLLines, Me.ToolStripSeparator22, Me.TL, Me.TLleft, Me.ToolStripSeparator23, Me.TLindicators, Me.ToolStripButton36, Me.ToolStripButton37, Me.ToolStripSeparator7, Me.ToolStripSeparator8, Me.TlLine, Me.TLHorLine, Me.TLVirticalLine, Me.TLEzoons, Me.TlFibonacciRetracements, Me.TLFZoons, Me.ToolStripButton15, Me.TLcroosHair, Me.TLCursor, Me.ToolStripSeparator32, Me.btnChangLang})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.MinimumSize = New System.Drawing.Size(0, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1138, 30)
        Me.ToolStrip1.TabIndex = 26
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TChPeriodN1Day
        '
        Me.TChPeriodN1Day.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodN1Day.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TChPeriodN1Day.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodN1Day.Image = CType(resources.GetObject("TChPeriodN1Day.Image"), System.Drawing.Image)
        Me.TChPeriodN1Day.ImageTransparentColor = System.Drawing.Color.White
        Me.TChPeriodN1Day.Name = "TChPeriodN1Day"
        Me.TChPeriodN1Day.Size = New System.Drawing.Size(39, 27)
        Me.TChPeriodN1Day.Text = "1 Day"
        Me.TChPeriodN1Day.ToolTipText = "1 Day"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NewToolStripButton.Image = Global.My.Resources.Resources.buy1
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 27)
        Me.NewToolStripButton.Text = "&Buy"
        Me.NewToolStripButton.Visible = False
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OpenToolStripButton.Image = Global.My.Resources.Resources.sell1
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 27)
        Me.OpenToolStripButton.Text = "&Sell"
        Me.OpenToolStripButton.Visible = False
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 27)
        Me.SaveToolStripButton.Text = "&Manage Order"
        Me.SaveToolStripButton.Visible = False
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 27)
        Me.PrintToolStripButton.Text = "&Print"
        Me.PrintToolStripButton.Visible = False
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 30)
        Me.toolStripSeparator.Visible = False
        '
        'CutToolStripButton
        '
        Me.CutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CutToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CutToolStripButton.Image = CType(resources.GetObject("CutToolStripButton.Image"), System.Drawing.Image)
        Me.CutToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutToolStripButton.Name = "CutToolStripButton"
        Me.CutToolStripButton.Size = New System.Drawing.Size(23, 27)
        Me.CutToolStripButton.Text = "C&ut"
        Me.CutToolStripButton.Visible = False
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CopyToolStripButton.Image = CType(resources.GetObject("CopyToolStripButton.Image"), System.Drawing.Image)
        Me.CopyToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(23, 27)
        Me.CopyToolStripButton.Text = "&Copy"
        Me.CopyToolStripButton.Visible = False
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PasteToolStripButton.Image = CType(resources.GetObject("PasteToolStripButton.Image"), System.Drawing.Image)
        Me.PasteToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Size = New System.Drawing.Size(23, 27)
        Me.PasteToolStripButton.Text = "&Paste"
        Me.PasteToolStripButton.Visible = False
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(6, 30)
        Me.toolStripSeparator6.Visible = False
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 27)
        Me.HelpToolStripButton.Text = "He&lp"
        Me.HelpToolStripButton.Visible = False
        '
        'ChrItems
        '
        Me.ChrItems.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ChrItems.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.X1ToolStripMenuItem, Me.X2ToolStripMenuItem, Me.X3ToolStripMenuItem, Me.X4ToolStripMenuItem, Me.X5ToolStripMenuItem, Me.ToolStripMenuItem25, Me.Mkt1ToolStripMenuItem})
        Me.ChrItems.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChrItems.Image = CType(resources.GetObject("ChrItems.Image"), System.Drawing.Image)
        Me.ChrItems.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChrItems.ImageTransparentColor = System.Drawing.Color.Black
        Me.ChrItems.Name = "ChrItems"
        Me.ChrItems.Size = New System.Drawing.Size(32, 27)
        Me.ChrItems.Text = "Open Chart"
        Me.ChrItems.Visible = False
        '
        'X1ToolStripMenuItem
        '
        Me.X1ToolStripMenuItem.Name = "X1ToolStripMenuItem"
        Me.X1ToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.X1ToolStripMenuItem.Text = "x1"
        Me.X1ToolStripMenuItem.Visible = False
        '
        'X2ToolStripMenuItem
        '
        Me.X2ToolStripMenuItem.Name = "X2ToolStripMenuItem"
        Me.X2ToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.X2ToolStripMenuItem.Text = "x2"
        Me.X2ToolStripMenuItem.Visible = False
        '
        'X3ToolStripMenuItem
        '
        Me.X3ToolStripMenuItem.Name = "X3ToolStripMenuItem"
        Me.X3ToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.X3ToolStripMenuItem.Text = "x3"
        Me.X3ToolStripMenuItem.Visible = False
        '
        'X4ToolStripMenuItem
        '
        Me.X4ToolStripMenuItem.Name = "X4ToolStripMenuItem"
        Me.X4ToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.X4ToolStripMenuItem.Text = "x4"
        Me.X4ToolStripMenuItem.Visible = False
        '
        'X5ToolStripMenuItem
        '
        Me.X5ToolStripMenuItem.Name = "X5ToolStripMenuItem"
        Me.X5ToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.X5ToolStripMenuItem.Text = "x5"
        Me.X5ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(98, 6)
        Me.ToolStripMenuItem25.Visible = False
        '
        'Mkt1ToolStripMenuItem
        '
        Me.Mkt1ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item1ToolStripMenuItem})
        Me.Mkt1ToolStripMenuItem.Name = "Mkt1ToolStripMenuItem"
        Me.Mkt1ToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.Mkt1ToolStripMenuItem.Text = "Mkt1"
        Me.Mkt1ToolStripMenuItem.Visible = False
        '
        'Item1ToolStripMenuItem
        '
        Me.Item1ToolStripMenuItem.Name = "Item1ToolStripMenuItem"
        Me.Item1ToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.Item1ToolStripMenuItem.Text = "Item1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 27)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Visible = False
        '
        'ToolStripButton25
        '
        Me.ToolStripButton25.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButton25.Image = CType(resources.GetObject("ToolStripButton25.Image"), System.Drawing.Image)
        Me.ToolStripButton25.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton25.Name = "ToolStripButton25"
        Me.ToolStripButton25.Size = New System.Drawing.Size(23, 27)
        Me.ToolStripButton25.Text = "ToolStripButton25"
        Me.ToolStripButton25.Visible = False
        '
        'ToolStripButton26
        '
        Me.ToolStripButton26.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButton26.Image = CType(resources.GetObject("ToolStripButton26.Image"), System.Drawing.Image)
        Me.ToolStripButton26.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton26.Name = "ToolStripButton26"
        Me.ToolStripButton26.Size = New System.Drawing.Size(23, 27)
        Me.ToolStripButton26.Text = "ToolStripButton26"
        Me.ToolStripButton26.Visible = False
        '
        'TLshowInfoPnel
        '
        Me.TLshowInfoPnel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLshowInfoPnel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLshowInfoPnel.Image = CType(resources.GetObject("TLshowInfoPnel.Image"), System.Drawing.Image)
        Me.TLshowInfoPnel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLshowInfoPnel.Name = "TLshowInfoPnel"
        Me.TLshowInfoPnel.Size = New System.Drawing.Size(23, 27)
        Me.TLshowInfoPnel.Text = "Show / Hide Info Panel"
        Me.TLshowInfoPnel.Visible = False
        '
        'TLNewOrder
        '
        Me.TLNewOrder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLNewOrder.Image = CType(resources.GetObject("TLNewOrder.Image"), System.Drawing.Image)
        Me.TLNewOrder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLNewOrder.Name = "TLNewOrder"
        Me.TLNewOrder.Size = New System.Drawing.Size(84, 27)
        Me.TLNewOrder.Text = "New Order"
        Me.TLNewOrder.Visible = False
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(23, 27)
        Me.ToolStripButton13.Text = "Video Stream"
        Me.ToolStripButton13.Visible = False
        '
        'TChPeriodN2Day
        '
        Me.TChPeriodN2Day.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodN2Day.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TChPeriodN2Day.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodN2Day.Image = CType(resources.GetObject("TChPeriodN2Day.Image"), System.Drawing.Image)
        Me.TChPeriodN2Day.ImageTransparentColor = System.Drawing.Color.White
        Me.TChPeriodN2Day.Name = "TChPeriodN2Day"
        Me.TChPeriodN2Day.Size = New System.Drawing.Size(44, 27)
        Me.TChPeriodN2Day.Text = "2 Days"
        Me.TChPeriodN2Day.ToolTipText = "2 Days"
        '
        'TChPeriodN5Day
        '
        Me.TChPeriodN5Day.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodN5Day.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TChPeriodN5Day.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodN5Day.Image = CType(resources.GetObject("TChPeriodN5Day.Image"), System.Drawing.Image)
        Me.TChPeriodN5Day.ImageTransparentColor = System.Drawing.Color.White
        Me.TChPeriodN5Day.Name = "TChPeriodN5Day"
        Me.TChPeriodN5Day.Size = New System.Drawing.Size(44, 27)
        Me.TChPeriodN5Day.Text = "5 Days"
        Me.TChPeriodN5Day.ToolTipText = "5 Days"
        '
        'TChPeriodN14Day
        '
        Me.TChPeriodN14Day.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodN14Day.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodN14Day.Image = CType(resources.GetObject("TChPeriodN14Day.Image"), System.Drawing.Image)
        Me.TChPeriodN14Day.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TChPeriodN14Day.Name = "TChPeriodN14Day"
        Me.TChPeriodN14Day.Size = New System.Drawing.Size(51, 27)
        Me.TChPeriodN14Day.Text = "14 Days"
        '
        'TChPeriodn30Day
        '
        Me.TChPeriodn30Day.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodn30Day.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TChPeriodn30Day.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodn30Day.Image = CType(resources.GetObject("TChPeriodn30Day.Image"), System.Drawing.Image)
        Me.TChPeriodn30Day.ImageTransparentColor = System.Drawing.Color.White
        Me.TChPeriodn30Day.Name = "TChPeriodn30Day"
        Me.TChPeriodn30Day.Size = New System.Drawing.Size(50, 27)
        Me.TChPeriodn30Day.Text = "30 Days"
        Me.TChPeriodn30Day.ToolTipText = "30 Days"
        '
        'TChPeriodN3Months
        '
        Me.TChPeriodN3Months.Checked = True
        Me.TChPeriodN3Months.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TChPeriodN3Months.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodN3Months.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TChPeriodN3Months.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodN3Months.Image = CType(resources.GetObject("TChPeriodN3Months.Image"), System.Drawing.Image)
        Me.TChPeriodN3Months.ImageTransparentColor = System.Drawing.Color.White
        Me.TChPeriodN3Months.Name = "TChPeriodN3Months"
        Me.TChPeriodN3Months.Size = New System.Drawing.Size(55, 27)
        Me.TChPeriodN3Months.Text = "3 Months"
        Me.TChPeriodN3Months.ToolTipText = "3 Months"
        '
        'TChPeriodn6Months
        '
        Me.TChPeriodn6Months.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodn6Months.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TChPeriodn6Months.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodn6Months.Image = CType(resources.GetObject("TChPeriodn6Months.Image"), System.Drawing.Image)
        Me.TChPeriodn6Months.ImageTransparentColor = System.Drawing.Color.White
        Me.TChPeriodn6Months.Name = "TChPeriodn6Months"
        Me.TChPeriodn6Months.Size = New System.Drawing.Size(55, 27)
        Me.TChPeriodn6Months.Text = "6 Months"
        Me.TChPeriodn6Months.ToolTipText = "6 Months"
        '
        'tclPeriod1Year
        '
        Me.tclPeriod1Year.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tclPeriod1Year.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tclPeriod1Year.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tclPeriod1Year.Image = CType(resources.GetObject("tclPeriod1Year.Image"), System.Drawing.Image)
        Me.tclPeriod1Year.ImageTransparentColor = System.Drawing.Color.White
        Me.tclPeriod1Year.Name = "tclPeriod1Year"
        Me.tclPeriod1Year.Size = New System.Drawing.Size(42, 27)
        Me.tclPeriod1Year.Text = "1 Year"
        Me.tclPeriod1Year.ToolTipText = "1 Year"
        '
        'TcPeriod2Year
        '
        Me.TcPeriod2Year.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TcPeriod2Year.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TcPeriod2Year.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TcPeriod2Year.Image = CType(resources.GetObject("TcPeriod2Year.Image"), System.Drawing.Image)
        Me.TcPeriod2Year.ImageTransparentColor = System.Drawing.Color.White
        Me.TcPeriod2Year.Name = "TcPeriod2Year"
        Me.TcPeriod2Year.Size = New System.Drawing.Size(47, 27)
        Me.TcPeriod2Year.Text = "2 Years"
        Me.TcPeriod2Year.ToolTipText = "2 Years"
        '
        'TChPeriodnMax
        '
        Me.TChPeriodnMax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodnMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TChPeriodnMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodnMax.Image = CType(resources.GetObject("TChPeriodnMax.Image"), System.Drawing.Image)
        Me.TChPeriodnMax.ImageTransparentColor = System.Drawing.Color.White
        Me.TChPeriodnMax.Name = "TChPeriodnMax"
        Me.TChPeriodnMax.Size = New System.Drawing.Size(31, 27)
        Me.TChPeriodnMax.Text = "Max"
        Me.TChPeriodnMax.ToolTipText = "Max"
        '
        'TLCustom
        '
        Me.TLCustom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLCustom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLCustom.Image = CType(resources.GetObject("TLCustom.Image"), System.Drawing.Image)
        Me.TLCustom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLCustom.Name = "TLCustom"
        Me.TLCustom.Size = New System.Drawing.Size(53, 27)
        Me.TLCustom.Text = "Custom"
        Me.TLCustom.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 30)
        '
        'TlZoomOut
        '
        Me.TlZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlZoomOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TlZoomOut.Image = CType(resources.GetObject("TlZoomOut.Image"), System.Drawing.Image)
        Me.TlZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlZoomOut.Name = "TlZoomOut"
        Me.TlZoomOut.Size = New System.Drawing.Size(23, 27)
        Me.TlZoomOut.Text = "Zoom Out"
        Me.TlZoomOut.Visible = False
        '
        'TLZoomIn
        '
        Me.TLZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLZoomIn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLZoomIn.Image = CType(resources.GetObject("TLZoomIn.Image"), System.Drawing.Image)
        Me.TLZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLZoomIn.Name = "TLZoomIn"
        Me.TLZoomIn.Size = New System.Drawing.Size(23, 27)
        Me.TLZoomIn.Text = "Zoom Area"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 30)
        Me.ToolStripSeparator21.Visible = False
        '
        'TLOHLC
        '
        Me.TLOHLC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLOHLC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLOHLC.Image = CType(resources.GetObject("TLOHLC.Image"), System.Drawing.Image)
        Me.TLOHLC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLOHLC.Name = "TLOHLC"
        Me.TLOHLC.Size = New System.Drawing.Size(23, 27)
        Me.TLOHLC.Text = "OHLC"
        '
        'TLCandel
        '
        Me.TLCandel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLCandel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLCandel.Image = CType(resources.GetObject("TLCandel.Image"), System.Drawing.Image)
        Me.TLCandel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLCandel.Name = "TLCandel"
        Me.TLCandel.Size = New System.Drawing.Size(23, 27)
        Me.TLCandel.Text = "Candle Stick"
        '
        'TLLines
        '
        Me.TLLines.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLLines.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLLines.Image = CType(resources.GetObject("TLLines.Image"), System.Drawing.Image)
        Me.TLLines.ImageTransparentColor = System.Drawing.Color.DarkRed
        Me.TLLines.Name = "TLLines"
        Me.TLLines.Size = New System.Drawing.Size(23, 27)
        Me.TLLines.Text = "Lines"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 30)
        Me.ToolStripSeparator22.Visible = False
        '
        'TL
        '
        Me.TL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL.Image = CType(resources.GetObject("TL.Image"), System.Drawing.Image)
        Me.TL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(23, 27)
        Me.TL.ToolTipText = "Auto Scroll "
        '
        'TLleft
        '
        Me.TLleft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLleft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLleft.Image = CType(resources.GetObject("TLleft.Image"), System.Drawing.Image)
        Me.TLleft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLleft.Name = "TLleft"
        Me.TLleft.Size = New System.Drawing.Size(23, 27)
        Me.TLleft.ToolTipText = "Increase / Decrease Right Space"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 30)
        Me.ToolStripSeparator23.Visible = False
        '
        'TLindicators
        '
        Me.TLindicators.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLindicators.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLindicators.Image = CType(resources.GetObject("TLindicators.Image"), System.Drawing.Image)
        Me.TLindicators.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLindicators.Name = "TLindicators"
        Me.TLindicators.Size = New System.Drawing.Size(29, 27)
        Me.TLindicators.Text = "Indicators"
        Me.TLindicators.Visible = False
        '
        'ToolStripButton36
        '
        Me.ToolStripButton36.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButton36.Image = CType(resources.GetObject("ToolStripButton36.Image"), System.Drawing.Image)
        Me.ToolStripButton36.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton36.Name = "ToolStripButton36"
        Me.ToolStripButton36.Size = New System.Drawing.Size(29, 27)
        Me.ToolStripButton36.Text = "ToolStripButton36"
        Me.ToolStripButton36.Visible = False
        '
        'ToolStripButton37
        '
        Me.ToolStripButton37.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButton37.Image = CType(resources.GetObject("ToolStripButton37.Image"), System.Drawing.Image)
        Me.ToolStripButton37.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton37.Name = "ToolStripButton37"
        Me.ToolStripButton37.Size = New System.Drawing.Size(23, 27)
        Me.ToolStripButton37.Text = "ToolStripButton37"
        Me.ToolStripButton37.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 30)
        Me.ToolStripSeparator7.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 30)
        Me.ToolStripSeparator8.Visible = False
        '
        'TlLine
        '
        Me.TlLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TlLine.Image = CType(resources.GetObject("TlLine.Image"), System.Drawing.Image)
        Me.TlLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlLine.Name = "TlLine"
        Me.TlLine.Size = New System.Drawing.Size(23, 27)
        Me.TlLine.Tag = "TrendLine"
        Me.TlLine.Text = "TrendLine"
        Me.TlLine.ToolTipText = "Trend Line"
        '
        'TLHorLine
        '
        Me.TLHorLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLHorLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLHorLine.Image = CType(resources.GetObject("TLHorLine.Image"), System.Drawing.Image)
        Me.TLHorLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLHorLine.Name = "TLHorLine"
        Me.TLHorLine.Size = New System.Drawing.Size(23, 27)
        Me.TLHorLine.Tag = "HorizontalLine"
        Me.TLHorLine.Text = "HorizontalLine"
        Me.TLHorLine.ToolTipText = "Horizontal Line"
        '
        'TLVirticalLine
        '
        Me.TLVirticalLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLVirticalLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLVirticalLine.Image = CType(resources.GetObject("TLVirticalLine.Image"), System.Drawing.Image)
        Me.TLVirticalLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLVirticalLine.Name = "TLVirticalLine"
        Me.TLVirticalLine.Size = New System.Drawing.Size(23, 27)
        Me.TLVirticalLine.Tag = "VerticalLine"
        Me.TLVirticalLine.Text = "VerticalLine"
        Me.TLVirticalLine.ToolTipText = "Vertical Line"
        '
        'TLEzoons
        '
        Me.TLEzoons.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLEzoons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLEzoons.Image = CType(resources.GetObject("TLEzoons.Image"), System.Drawing.Image)
        Me.TLEzoons.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLEzoons.Name = "TLEzoons"
        Me.TLEzoons.Size = New System.Drawing.Size(23, 27)
        Me.TLEzoons.Tag = "ErrorChannel"
        Me.TLEzoons.Text = "ErrorChannel"
        Me.TLEzoons.ToolTipText = "Error Channel"
        '
        'TlFibonacciRetracements
        '
        Me.TlFibonacciRetracements.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlFibonacciRetracements.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TlFibonacciRetracements.Image = CType(resources.GetObject("TlFibonacciRetracements.Image"), System.Drawing.Image)
        Me.TlFibonacciRetracements.ImageTransparentColor = System.Drawing.Color.White
        Me.TlFibonacciRetracements.Name = "TlFibonacciRetracements"
        Me.TlFibonacciRetracements.Size = New System.Drawing.Size(23, 27)
        Me.TlFibonacciRetracements.Tag = "FibonacciTimeZones"
        Me.TlFibonacciRetracements.Text = "Fibonacci Time Zones"
        '
        'TLFZoons
        '
        Me.TLFZoons.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLFZoons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLFZoons.Image = CType(resources.GetObject("TLFZoons.Image"), System.Drawing.Image)
        Me.TLFZoons.ImageTransparentColor = System.Drawing.Color.White
        Me.TLFZoons.Name = "TLFZoons"
        Me.TLFZoons.Size = New System.Drawing.Size(23, 27)
        Me.TLFZoons.Tag = "FibonacciRetracements"
        Me.TLFZoons.Text = "Fibonacci Retracements"
        Me.TLFZoons.ToolTipText = "Fibonacci Retracements"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(6, 30)
        Me.ToolStripButton15.Visible = False
        '
        'TLcroosHair
        '
        Me.TLcroosHair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLcroosHair.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLcroosHair.Image = CType(resources.GetObject("TLcroosHair.Image"), System.Drawing.Image)
        Me.TLcroosHair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLcroosHair.Name = "TLcroosHair"
        Me.TLcroosHair.Size = New System.Drawing.Size(23, 27)
        Me.TLcroosHair.Text = "ToolStripButton14"
        Me.TLcroosHair.ToolTipText = "Cross Hair"
        '
        'TLCursor
        '
        Me.TLCursor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLCursor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLCursor.Image = CType(resources.GetObject("TLCursor.Image"), System.Drawing.Image)
        Me.TLCursor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLCursor.Name = "TLCursor"
        Me.TLCursor.Size = New System.Drawing.Size(23, 27)
        Me.TLCursor.Text = "Cursour"
        Me.TLCursor.ToolTipText = "Cursor"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(6, 30)
        Me.ToolStripSeparator32.Visible = False
        '
        'btnChangLang
        '
        Me.btnChangLang.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnChangLang.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnChangLang.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnChangLang.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnChangLang.Name = "btnChangLang"
        Me.btnChangLang.Size = New System.Drawing.Size(23, 27)
        Me.btnChangLang.Text = "ع"
        Me.btnChangLang.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnChangLang.ToolTipText = "Change to Arabic Language"
        Me.btnChangLang.Visible = False
        '
        'TLM1mm
        '
        Me.TLM1mm.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TLM1mm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TLm1, Me.TLM5, Me.TLm15, Me.TLm30, Me.TLH1, Me.TLH4, Me.ToolStripSeparator28, Me.TLD1, Me.TLW1, Me.TL1M})
        Me.TLM1mm.Location = New System.Drawing.Point(0, 54)
        Me.TLM1mm.Name = "TLM1mm"
        Me.TLM1mm.Size = New System.Drawing.Size(1138, 25)
        Me.TLM1mm.TabIndex = 27
        Me.TLM1mm.Text = "ToolStrip4"
        '
        'TLm1
        '
        Me.TLm1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLm1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TLm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLm1.Image = CType(resources.GetObject("TLm1.Image"), System.Drawing.Image)
        Me.TLm1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLm1.Name = "TLm1"
        Me.TLm1.Size = New System.Drawing.Size(26, 22)
        Me.TLm1.Tag = "1"
        Me.TLm1.Text = "M1"
        Me.TLm1.ToolTipText = "One Minute "
        '
        'TLM5
        '
        Me.TLM5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLM5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TLM5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLM5.Image = CType(resources.GetObject("TLM5.Image"), System.Drawing.Image)
        Me.TLM5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLM5.Name = "TLM5"
        Me.TLM5.Size = New System.Drawing.Size(26, 22)
        Me.TLM5.Tag = "2"
        Me.TLM5.Text = "M5"
        Me.TLM5.ToolTipText = "Five  Minutes"
        '
        'TLm15
        '
        Me.TLm15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLm15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TLm15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLm15.Image = CType(resources.GetObject("TLm15.Image"), System.Drawing.Image)
        Me.TLm15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLm15.Name = "TLm15"
        Me.TLm15.Size = New System.Drawing.Size(32, 22)
        Me.TLm15.Tag = "3"
        Me.TLm15.Text = "M15"
        Me.TLm15.ToolTipText = "15 Minutes "
        '
        'TLm30
        '
        Me.TLm30.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLm30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TLm30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLm30.Image = CType(resources.GetObject("TLm30.Image"), System.Drawing.Image)
        Me.TLm30.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLm30.Name = "TLm30"
        Me.TLm30.Size = New System.Drawing.Size(35, 22)
        Me.TLm30.Tag = "4"
        Me.TLm30.Text = "M30 "
        Me.TLm30.ToolTipText = "30 Minutes"
        '
        'TLH1
        '
        Me.TLH1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLH1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TLH1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLH1.Image = CType(resources.GetObject("TLH1.Image"), System.Drawing.Image)
        Me.TLH1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLH1.Name = "TLH1"
        Me.TLH1.Size = New System.Drawing.Size(25, 22)
        Me.TLH1.Tag = "5"
        Me.TLH1.Text = "H1"
        Me.TLH1.ToolTipText = "One Hour"
        '
        'TLH4
        '
        Me.TLH4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLH4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TLH4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLH4.Image = CType(resources.GetObject("TLH4.Image"), System.Drawing.Image)
        Me.TLH4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLH4.Name = "TLH4"
        Me.TLH4.Size = New System.Drawing.Size(25, 22)
        Me.TLH4.Tag = "6"
        Me.TLH4.Text = "H4"
        Me.TLH4.ToolTipText = "4 Hours"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(6, 25)
        '
        'TLD1
        '
        Me.TLD1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TLD1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLD1.Image = CType(resources.GetObject("TLD1.Image"), System.Drawing.Image)
        Me.TLD1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLD1.Name = "TLD1"
        Me.TLD1.Size = New System.Drawing.Size(25, 22)
        Me.TLD1.Tag = "7"
        Me.TLD1.Text = "D1"
        Me.TLD1.ToolTipText = "One Day"
        '
        'TLW1
        '
        Me.TLW1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLW1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TLW1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLW1.Image = CType(resources.GetObject("TLW1.Image"), System.Drawing.Image)
        Me.TLW1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TLW1.Name = "TLW1"
        Me.TLW1.Size = New System.Drawing.Size(28, 22)
        Me.TLW1.Tag = "8"
        Me.TLW1.Text = "W1"
        Me.TLW1.ToolTipText = "One Week"
        '
        'TL1M
        '
        Me.TL1M.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TL1M.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TL1M.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL1M.Image = CType(resources.GetObject("TL1M.Image"), System.Drawing.Image)
        Me.TL1M.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TL1M.Name = "TL1M"
        Me.TL1M.Size = New System.Drawing.Size(28, 22)
        Me.TL1M.Tag = "9"
        Me.TL1M.Text = "MN"
        Me.TL1M.ToolTipText = "One Month"
        '
        'frmhost2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1138, 688)
        Me.Controls.Add(Me.TLM1mm)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmhost2"
        Me.Text = "frmhost2"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TLM1mm.ResumeLayout(False)
        Me.TLM1mm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TChPeriodN1Day As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopyToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PasteToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ChrItems As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents X1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mkt1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Item1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripButton25 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton26 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLshowInfoPnel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLNewOrder As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TChPeriodN2Day As System.Windows.Forms.ToolStripButton
    Friend WithEvents TChPeriodN5Day As System.Windows.Forms.ToolStripButton
    Friend WithEvents TChPeriodN14Day As System.Windows.Forms.ToolStripButton
    Friend WithEvents TChPeriodn30Day As System.Windows.Forms.ToolStripButton
    Friend WithEvents TChPeriodN3Months As System.Windows.Forms.ToolStripButton
    Friend WithEvents TChPeriodn6Months As System.Windows.Forms.ToolStripButton
    Friend WithEvents tclPeriod1Year As System.Windows.Forms.ToolStripButton
    Friend WithEvents TcPeriod2Year As System.Windows.Forms.ToolStripButton
    Friend WithEvents TChPeriodnMax As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLCustom As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TLOHLC As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLCandel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLLines As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TL As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLleft As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TLindicators As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripButton36 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripButton37 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLHorLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLVirticalLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLEzoons As System.Windows.Forms.ToolStripButton
    Friend WithEvents TlFibonacciRetracements As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLFZoons As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TLcroosHair As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLCursor As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnChangLang As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLM1mm As System.Windows.Forms.ToolStrip
    Friend WithEvents TLm1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLM5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLm15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLm30 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLH1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLH4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TLD1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLW1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TL1M As System.Windows.Forms.ToolStripButton
End Class
End Namespace
