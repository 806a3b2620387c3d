<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHostChart
    Inherits OwnTitleBar.Form1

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHostChart))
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
        Me.UltraTabbedMdiManager1 = New Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager(Me.components)
        Me.InboxControlStyler1 = New Infragistics.Win.AppStyling.Runtime.InboxControlStyler(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.TLM1mm.SuspendLayout()
        CType(Me.UltraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InboxControlStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSwitch
        '
        resources.ApplyResources(Me.lblSwitch, "lblSwitch")
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TChPeriodN1Day, Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.PrintToolStripButton, Me.toolStripSeparator, Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.toolStripSeparator6, Me.HelpToolStripButton, Me.ChrItems, Me.ToolStripDropDownButton1, Me.ToolStripButton25, Me.ToolStripButton26, Me.TLshowInfoPnel, Me.TLNewOrder, Me.ToolStripButton13, Me.TChPeriodN2Day, Me.TChPeriodN5Day, Me.TChPeriodN14Day, Me.TChPeriodn30Day, Me.TChPeriodN3Months, Me.TChPeriodn6Months, Me.tclPeriod1Year, Me.TcPeriod2Year, Me.TChPeriodnMax, Me.TLCustom, Me.ToolStripSeparator20, Me.TlZoomOut, Me.TLZoomIn, Me.ToolStripSeparator21, Me.TLOHLC, Me.TLCandel, Me.TLLines, Me.ToolStripSeparator22, Me.TL, Me.TLleft, Me.ToolStripSeparator23, Me.TLindicators, Me.ToolStripButton36, Me.ToolStripButton37, Me.ToolStripSeparator7, Me.ToolStripSeparator8, Me.TlLine, Me.TLHorLine, Me.TLVirticalLine, Me.TLEzoons, Me.TlFibonacciRetracements, Me.TLFZoons, Me.ToolStripButton15, Me.TLcroosHair, Me.TLCursor, Me.ToolStripSeparator32, Me.btnChangLang})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.InboxControlStyler1.SetStyleSettings(Me.ToolStrip1, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        '
        'TChPeriodN1Day
        '
        resources.ApplyResources(Me.TChPeriodN1Day, "TChPeriodN1Day")
        Me.TChPeriodN1Day.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodN1Day.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodN1Day.Name = "TChPeriodN1Day"
        '
        'NewToolStripButton
        '
        resources.ApplyResources(Me.NewToolStripButton, "NewToolStripButton")
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NewToolStripButton.Image = My.Resources.Resources.buy1
        Me.NewToolStripButton.Name = "NewToolStripButton"
        '
        'OpenToolStripButton
        '
        resources.ApplyResources(Me.OpenToolStripButton, "OpenToolStripButton")
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OpenToolStripButton.Image = My.Resources.Resources.sell1
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        '
        'SaveToolStripButton
        '
        resources.ApplyResources(Me.SaveToolStripButton, "SaveToolStripButton")
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        '
        'PrintToolStripButton
        '
        resources.ApplyResources(Me.PrintToolStripButton, "PrintToolStripButton")
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        '
        'toolStripSeparator
        '
        resources.ApplyResources(Me.toolStripSeparator, "toolStripSeparator")
        Me.toolStripSeparator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.toolStripSeparator.Name = "toolStripSeparator"
        '
        'CutToolStripButton
        '
        resources.ApplyResources(Me.CutToolStripButton, "CutToolStripButton")
        Me.CutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CutToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CutToolStripButton.Name = "CutToolStripButton"
        '
        'CopyToolStripButton
        '
        resources.ApplyResources(Me.CopyToolStripButton, "CopyToolStripButton")
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        '
        'PasteToolStripButton
        '
        resources.ApplyResources(Me.PasteToolStripButton, "PasteToolStripButton")
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        '
        'toolStripSeparator6
        '
        resources.ApplyResources(Me.toolStripSeparator6, "toolStripSeparator6")
        Me.toolStripSeparator6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        '
        'HelpToolStripButton
        '
        resources.ApplyResources(Me.HelpToolStripButton, "HelpToolStripButton")
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        '
        'ChrItems
        '
        resources.ApplyResources(Me.ChrItems, "ChrItems")
        Me.ChrItems.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ChrItems.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.X1ToolStripMenuItem, Me.X2ToolStripMenuItem, Me.X3ToolStripMenuItem, Me.X4ToolStripMenuItem, Me.X5ToolStripMenuItem, Me.ToolStripMenuItem25, Me.Mkt1ToolStripMenuItem})
        Me.ChrItems.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChrItems.Name = "ChrItems"
        '
        'X1ToolStripMenuItem
        '
        resources.ApplyResources(Me.X1ToolStripMenuItem, "X1ToolStripMenuItem")
        Me.X1ToolStripMenuItem.Name = "X1ToolStripMenuItem"
        '
        'X2ToolStripMenuItem
        '
        resources.ApplyResources(Me.X2ToolStripMenuItem, "X2ToolStripMenuItem")
        Me.X2ToolStripMenuItem.Name = "X2ToolStripMenuItem"
        '
        'X3ToolStripMenuItem
        '
        resources.ApplyResources(Me.X3ToolStripMenuItem, "X3ToolStripMenuItem")
        Me.X3ToolStripMenuItem.Name = "X3ToolStripMenuItem"
        '
        'X4ToolStripMenuItem
        '
        resources.ApplyResources(Me.X4ToolStripMenuItem, "X4ToolStripMenuItem")
        Me.X4ToolStripMenuItem.Name = "X4ToolStripMenuItem"
        '
        'X5ToolStripMenuItem
        '
        resources.ApplyResources(Me.X5ToolStripMenuItem, "X5ToolStripMenuItem")
        Me.X5ToolStripMenuItem.Name = "X5ToolStripMenuItem"
        '
        'ToolStripMenuItem25
        '
        resources.ApplyResources(Me.ToolStripMenuItem25, "ToolStripMenuItem25")
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        '
        'Mkt1ToolStripMenuItem
        '
        resources.ApplyResources(Me.Mkt1ToolStripMenuItem, "Mkt1ToolStripMenuItem")
        Me.Mkt1ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Item1ToolStripMenuItem})
        Me.Mkt1ToolStripMenuItem.Name = "Mkt1ToolStripMenuItem"
        '
        'Item1ToolStripMenuItem
        '
        resources.ApplyResources(Me.Item1ToolStripMenuItem, "Item1ToolStripMenuItem")
        Me.Item1ToolStripMenuItem.Name = "Item1ToolStripMenuItem"
        '
        'ToolStripDropDownButton1
        '
        resources.ApplyResources(Me.ToolStripDropDownButton1, "ToolStripDropDownButton1")
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        '
        'ToolStripButton25
        '
        resources.ApplyResources(Me.ToolStripButton25, "ToolStripButton25")
        Me.ToolStripButton25.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButton25.Name = "ToolStripButton25"
        '
        'ToolStripButton26
        '
        resources.ApplyResources(Me.ToolStripButton26, "ToolStripButton26")
        Me.ToolStripButton26.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButton26.Name = "ToolStripButton26"
        '
        'TLshowInfoPnel
        '
        resources.ApplyResources(Me.TLshowInfoPnel, "TLshowInfoPnel")
        Me.TLshowInfoPnel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLshowInfoPnel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLshowInfoPnel.Name = "TLshowInfoPnel"
        '
        'TLNewOrder
        '
        resources.ApplyResources(Me.TLNewOrder, "TLNewOrder")
        Me.TLNewOrder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLNewOrder.Name = "TLNewOrder"
        '
        'ToolStripButton13
        '
        resources.ApplyResources(Me.ToolStripButton13, "ToolStripButton13")
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButton13.Name = "ToolStripButton13"
        '
        'TChPeriodN2Day
        '
        resources.ApplyResources(Me.TChPeriodN2Day, "TChPeriodN2Day")
        Me.TChPeriodN2Day.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodN2Day.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodN2Day.Name = "TChPeriodN2Day"
        '
        'TChPeriodN5Day
        '
        resources.ApplyResources(Me.TChPeriodN5Day, "TChPeriodN5Day")
        Me.TChPeriodN5Day.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodN5Day.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodN5Day.Name = "TChPeriodN5Day"
        '
        'TChPeriodN14Day
        '
        resources.ApplyResources(Me.TChPeriodN14Day, "TChPeriodN14Day")
        Me.TChPeriodN14Day.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodN14Day.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodN14Day.Name = "TChPeriodN14Day"
        '
        'TChPeriodn30Day
        '
        resources.ApplyResources(Me.TChPeriodn30Day, "TChPeriodn30Day")
        Me.TChPeriodn30Day.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodn30Day.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodn30Day.Name = "TChPeriodn30Day"
        '
        'TChPeriodN3Months
        '
        resources.ApplyResources(Me.TChPeriodN3Months, "TChPeriodN3Months")
        Me.TChPeriodN3Months.Checked = True
        Me.TChPeriodN3Months.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TChPeriodN3Months.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodN3Months.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodN3Months.Name = "TChPeriodN3Months"
        '
        'TChPeriodn6Months
        '
        resources.ApplyResources(Me.TChPeriodn6Months, "TChPeriodn6Months")
        Me.TChPeriodn6Months.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodn6Months.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodn6Months.Name = "TChPeriodn6Months"
        '
        'tclPeriod1Year
        '
        resources.ApplyResources(Me.tclPeriod1Year, "tclPeriod1Year")
        Me.tclPeriod1Year.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tclPeriod1Year.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tclPeriod1Year.Name = "tclPeriod1Year"
        '
        'TcPeriod2Year
        '
        resources.ApplyResources(Me.TcPeriod2Year, "TcPeriod2Year")
        Me.TcPeriod2Year.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TcPeriod2Year.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TcPeriod2Year.Name = "TcPeriod2Year"
        '
        'TChPeriodnMax
        '
        resources.ApplyResources(Me.TChPeriodnMax, "TChPeriodnMax")
        Me.TChPeriodnMax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TChPeriodnMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TChPeriodnMax.Name = "TChPeriodnMax"
        '
        'TLCustom
        '
        resources.ApplyResources(Me.TLCustom, "TLCustom")
        Me.TLCustom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLCustom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLCustom.Name = "TLCustom"
        '
        'ToolStripSeparator20
        '
        resources.ApplyResources(Me.ToolStripSeparator20, "ToolStripSeparator20")
        Me.ToolStripSeparator20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'TlZoomOut
        '
        resources.ApplyResources(Me.TlZoomOut, "TlZoomOut")
        Me.TlZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlZoomOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TlZoomOut.Name = "TlZoomOut"
        '
        'TLZoomIn
        '
        resources.ApplyResources(Me.TLZoomIn, "TLZoomIn")
        Me.TLZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLZoomIn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLZoomIn.Name = "TLZoomIn"
        '
        'ToolStripSeparator21
        '
        resources.ApplyResources(Me.ToolStripSeparator21, "ToolStripSeparator21")
        Me.ToolStripSeparator21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'TLOHLC
        '
        resources.ApplyResources(Me.TLOHLC, "TLOHLC")
        Me.TLOHLC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLOHLC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLOHLC.Name = "TLOHLC"
        '
        'TLCandel
        '
        resources.ApplyResources(Me.TLCandel, "TLCandel")
        Me.TLCandel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLCandel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLCandel.Name = "TLCandel"
        '
        'TLLines
        '
        resources.ApplyResources(Me.TLLines, "TLLines")
        Me.TLLines.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLLines.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLLines.Name = "TLLines"
        '
        'ToolStripSeparator22
        '
        resources.ApplyResources(Me.ToolStripSeparator22, "ToolStripSeparator22")
        Me.ToolStripSeparator22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        '
        'TL
        '
        resources.ApplyResources(Me.TL, "TL")
        Me.TL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL.Name = "TL"
        '
        'TLleft
        '
        resources.ApplyResources(Me.TLleft, "TLleft")
        Me.TLleft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLleft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLleft.Name = "TLleft"
        '
        'ToolStripSeparator23
        '
        resources.ApplyResources(Me.ToolStripSeparator23, "ToolStripSeparator23")
        Me.ToolStripSeparator23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        '
        'TLindicators
        '
        resources.ApplyResources(Me.TLindicators, "TLindicators")
        Me.TLindicators.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLindicators.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLindicators.Name = "TLindicators"
        '
        'ToolStripButton36
        '
        resources.ApplyResources(Me.ToolStripButton36, "ToolStripButton36")
        Me.ToolStripButton36.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButton36.Name = "ToolStripButton36"
        '
        'ToolStripButton37
        '
        resources.ApplyResources(Me.ToolStripButton37, "ToolStripButton37")
        Me.ToolStripButton37.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButton37.Name = "ToolStripButton37"
        '
        'ToolStripSeparator7
        '
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        Me.ToolStripSeparator7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ToolStripSeparator8
        '
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        Me.ToolStripSeparator8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'TlLine
        '
        resources.ApplyResources(Me.TlLine, "TlLine")
        Me.TlLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TlLine.Name = "TlLine"
        Me.TlLine.Tag = "TrendLine"
        '
        'TLHorLine
        '
        resources.ApplyResources(Me.TLHorLine, "TLHorLine")
        Me.TLHorLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLHorLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLHorLine.Name = "TLHorLine"
        Me.TLHorLine.Tag = "HorizontalLine"
        '
        'TLVirticalLine
        '
        resources.ApplyResources(Me.TLVirticalLine, "TLVirticalLine")
        Me.TLVirticalLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLVirticalLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLVirticalLine.Name = "TLVirticalLine"
        Me.TLVirticalLine.Tag = "VerticalLine"
        '
        'TLEzoons
        '
        resources.ApplyResources(Me.TLEzoons, "TLEzoons")
        Me.TLEzoons.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLEzoons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLEzoons.Name = "TLEzoons"
        Me.TLEzoons.Tag = "ErrorChannel"
        '
        'TlFibonacciRetracements
        '
        resources.ApplyResources(Me.TlFibonacciRetracements, "TlFibonacciRetracements")
        Me.TlFibonacciRetracements.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TlFibonacciRetracements.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TlFibonacciRetracements.Name = "TlFibonacciRetracements"
        Me.TlFibonacciRetracements.Tag = "FibonacciTimeZones"
        '
        'TLFZoons
        '
        resources.ApplyResources(Me.TLFZoons, "TLFZoons")
        Me.TLFZoons.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLFZoons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLFZoons.Name = "TLFZoons"
        Me.TLFZoons.Tag = "FibonacciRetracements"
        '
        'ToolStripButton15
        '
        resources.ApplyResources(Me.ToolStripButton15, "ToolStripButton15")
        Me.ToolStripButton15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripButton15.Name = "ToolStripButton15"
        '
        'TLcroosHair
        '
        resources.ApplyResources(Me.TLcroosHair, "TLcroosHair")
        Me.TLcroosHair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLcroosHair.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLcroosHair.Name = "TLcroosHair"
        '
        'TLCursor
        '
        resources.ApplyResources(Me.TLCursor, "TLCursor")
        Me.TLCursor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLCursor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLCursor.Name = "TLCursor"
        '
        'ToolStripSeparator32
        '
        resources.ApplyResources(Me.ToolStripSeparator32, "ToolStripSeparator32")
        Me.ToolStripSeparator32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        '
        'btnChangLang
        '
        resources.ApplyResources(Me.btnChangLang, "btnChangLang")
        Me.btnChangLang.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnChangLang.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnChangLang.Name = "btnChangLang"
        '
        'TLM1mm
        '
        resources.ApplyResources(Me.TLM1mm, "TLM1mm")
        Me.TLM1mm.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TLM1mm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TLm1, Me.TLM5, Me.TLm15, Me.TLm30, Me.TLH1, Me.TLH4, Me.ToolStripSeparator28, Me.TLD1, Me.TLW1, Me.TL1M})
        Me.TLM1mm.Name = "TLM1mm"
        Me.InboxControlStyler1.SetStyleSettings(Me.TLM1mm, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        '
        'TLm1
        '
        resources.ApplyResources(Me.TLm1, "TLm1")
        Me.TLm1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLm1.Name = "TLm1"
        Me.TLm1.Tag = "1"
        '
        'TLM5
        '
        resources.ApplyResources(Me.TLM5, "TLM5")
        Me.TLM5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLM5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLM5.Name = "TLM5"
        Me.TLM5.Tag = "2"
        '
        'TLm15
        '
        resources.ApplyResources(Me.TLm15, "TLm15")
        Me.TLm15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLm15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLm15.Name = "TLm15"
        Me.TLm15.Tag = "3"
        '
        'TLm30
        '
        resources.ApplyResources(Me.TLm30, "TLm30")
        Me.TLm30.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLm30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLm30.Name = "TLm30"
        Me.TLm30.Tag = "4"
        '
        'TLH1
        '
        resources.ApplyResources(Me.TLH1, "TLH1")
        Me.TLH1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLH1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLH1.Name = "TLH1"
        Me.TLH1.Tag = "5"
        '
        'TLH4
        '
        resources.ApplyResources(Me.TLH4, "TLH4")
        Me.TLH4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLH4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLH4.Name = "TLH4"
        Me.TLH4.Tag = "6"
        '
        'ToolStripSeparator28
        '
        resources.ApplyResources(Me.ToolStripSeparator28, "ToolStripSeparator28")
        Me.ToolStripSeparator28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        '
        'TLD1
        '
        resources.ApplyResources(Me.TLD1, "TLD1")
        Me.TLD1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLD1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLD1.Name = "TLD1"
        Me.TLD1.Tag = "7"
        '
        'TLW1
        '
        resources.ApplyResources(Me.TLW1, "TLW1")
        Me.TLW1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLW1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLW1.Name = "TLW1"
        Me.TLW1.Tag = "8"
        '
        'TL1M
        '
        resources.ApplyResources(Me.TL1M, "TL1M")
        Me.TL1M.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TL1M.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL1M.Name = "TL1M"
        Me.TL1M.Tag = "9"
        '
        'UltraTabbedMdiManager1
        '
        Me.UltraTabbedMdiManager1.MdiParent = Me
        '
        'frmHostChart
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TLM1mm)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmHostChart"
        Me.InboxControlStyler1.SetStyleSettings(Me, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.Controls.SetChildIndex(Me.ToolStrip1, 0)
        Me.Controls.SetChildIndex(Me.TLM1mm, 0)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TLM1mm.ResumeLayout(False)
        Me.TLM1mm.PerformLayout()
        CType(Me.UltraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InboxControlStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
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
    Friend WithEvents UltraTabbedMdiManager1 As Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager
    Friend WithEvents InboxControlStyler1 As Infragistics.Win.AppStyling.Runtime.InboxControlStyler
End Class
