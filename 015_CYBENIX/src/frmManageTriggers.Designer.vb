Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageTriggers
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
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Triggers", -1)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderId")
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SerialNumber")
        Dim UltraGridColumn61 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerId")
        Dim UltraGridColumn62 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim UltraGridColumn63 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Market")
        Dim UltraGridColumn64 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TradeType")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance1 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Buy", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Sell", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "شراء", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "بيع", True, GetType(String))}, New Infragistics.Win.Appearance() {Appearance10, Appearance11, Appearance12, Appearance13})
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitAmount")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Quantity")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TriggerDetails")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn65 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustodianId")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Done")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance2 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Active", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Done", True, GetType(String))}, New Infragistics.Win.Appearance() {Appearance14, Appearance15})
        Dim UltraGridColumn66 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ExpiryDate")
        Dim UltraGridColumn69 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Priority")
        Dim UltraGridColumn73 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubUserID")
        Dim UltraGridColumn74 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridColumn75 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Condition")
        Dim UltraGridColumn76 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OperatorOfTrigger")
        Dim UltraGridColumn77 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OpAmount")
        Dim UltraGridColumn78 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TriggerType")
        Dim UltraGridColumn79 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("InvestorId")
        Dim UltraGridColumn80 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullName")
        Dim UltraGridColumn83 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ArabicName")
        Dim UltraGridColumn81 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Chk")
        Dim UltraGridColumn82 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CreationDate")
        Dim UltraGridColumn89 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Notes")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageTriggers))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.igridTriggersManage = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSetAsTab = New Infragistics.Win.Misc.UltraButton()
        Me.txtOrderID = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblOrderRef = New Infragistics.Win.Misc.UltraLabel()
        Me.lblRwCount = New Infragistics.Win.Misc.UltraLabel()
        Me.lblcount = New Infragistics.Win.Misc.UltraLabel()
        Me.chkDone = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.ChkActive = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkSell = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkBuy = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.BtnMassTriggers = New Infragistics.Win.Misc.UltraButton()
        Me.BtnNewTrigger = New Infragistics.Win.Misc.UltraButton()
        Me.cmdCancelAll = New Infragistics.Win.Misc.UltraButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.combMarket = New System.Windows.Forms.ComboBox()
        Me.txtTriggerID = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.cbSymbols = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtInvestorNumber = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteConditioanlOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHideColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.igridTriggersManage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBuy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTriggerID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInvestorNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1190, 590)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.igridTriggersManage)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 77)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1184, 510)
        Me.Panel2.TabIndex = 1
        '
        'igridTriggersManage
        '
        Me.igridTriggersManage.DataSource = Me.BindingSource1
        UltraGridColumn2.Header.Caption = "Ref. Order"
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 22
        UltraGridColumn1.Header.Caption = "Serial"
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 1
        UltraGridColumn61.Header.Editor = Nothing
        UltraGridColumn61.Header.VisiblePosition = 2
        UltraGridColumn61.Hidden = True
        UltraGridColumn62.Header.Editor = Nothing
        UltraGridColumn62.Header.VisiblePosition = 3
        UltraGridColumn63.Header.Editor = Nothing
        UltraGridColumn63.Header.VisiblePosition = 4
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.TextHAlignAsString = "Center"
        Appearance1.TextVAlignAsString = "Middle"
        UltraGridColumn64.CellAppearance = Appearance1
        UltraGridColumn64.Header.Caption = "Type"
        UltraGridColumn64.Header.Editor = Nothing
        UltraGridColumn64.Header.VisiblePosition = 5
        Appearance10.BackColor = System.Drawing.Color.Green
        Appearance10.BackColor2 = System.Drawing.Color.Transparent
        Appearance10.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance10.FontData.BoldAsString = "True"
        Appearance11.BackColor = System.Drawing.Color.Red
        Appearance11.BackColor2 = System.Drawing.Color.Transparent
        Appearance11.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance11.FontData.BoldAsString = "True"
        Appearance12.BackColor = System.Drawing.Color.Green
        Appearance12.BackColor2 = System.Drawing.Color.Transparent
        Appearance12.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance12.FontData.BoldAsString = "True"
        Appearance13.BackColor = System.Drawing.Color.Red
        Appearance13.BackColor2 = System.Drawing.Color.Transparent
        Appearance13.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance13.FontData.BoldAsString = "True"
        UltraGridColumn64.ValueBasedAppearance = ConditionValueAppearance1
        UltraGridColumn3.Header.Caption = "Limit"
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.VisiblePosition = 6
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.VisiblePosition = 7
        Appearance2.TextHAlignAsString = "Left"
        Appearance2.TextVAlignAsString = "Middle"
        UltraGridColumn6.CellAppearance = Appearance2
        UltraGridColumn6.Header.Caption = "Conditions"
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.VisiblePosition = 8
        UltraGridColumn65.Header.Caption = "Custodian ID"
        UltraGridColumn65.Header.Editor = Nothing
        UltraGridColumn65.Header.VisiblePosition = 9
        Appearance8.FontData.BoldAsString = "True"
        UltraGridColumn5.CellAppearance = Appearance8
        UltraGridColumn5.Header.Caption = "Status"
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.VisiblePosition = 10
        Appearance14.BackColor = System.Drawing.Color.Blue
        Appearance14.BackColor2 = System.Drawing.Color.Transparent
        Appearance14.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance14.FontData.BoldAsString = "True"
        Appearance15.BackColor = System.Drawing.Color.Green
        Appearance15.BackColor2 = System.Drawing.Color.Transparent
        Appearance15.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance15.FontData.BoldAsString = "True"
        UltraGridColumn5.ValueBasedAppearance = ConditionValueAppearance2
        UltraGridColumn66.Header.Caption = "Expiry Date"
        UltraGridColumn66.Header.Editor = Nothing
        UltraGridColumn66.Header.VisiblePosition = 11
        UltraGridColumn66.Hidden = True
        UltraGridColumn69.Header.Editor = Nothing
        UltraGridColumn69.Header.VisiblePosition = 12
        UltraGridColumn69.Hidden = True
        UltraGridColumn73.Header.Editor = Nothing
        UltraGridColumn73.Header.VisiblePosition = 13
        UltraGridColumn73.Hidden = True
        UltraGridColumn74.Header.Editor = Nothing
        UltraGridColumn74.Header.VisiblePosition = 14
        UltraGridColumn74.Hidden = True
        UltraGridColumn75.Header.Editor = Nothing
        UltraGridColumn75.Header.VisiblePosition = 15
        UltraGridColumn75.Hidden = True
        UltraGridColumn76.Header.Caption = "Operator"
        UltraGridColumn76.Header.Editor = Nothing
        UltraGridColumn76.Header.VisiblePosition = 16
        UltraGridColumn76.Hidden = True
        UltraGridColumn77.Header.Caption = "Op. Amount"
        UltraGridColumn77.Header.Editor = Nothing
        UltraGridColumn77.Header.VisiblePosition = 17
        UltraGridColumn78.Header.Editor = Nothing
        UltraGridColumn78.Header.VisiblePosition = 18
        UltraGridColumn78.Hidden = True
        UltraGridColumn79.Header.Caption = "Inv #"
        UltraGridColumn79.Header.Editor = Nothing
        UltraGridColumn79.Header.VisiblePosition = 19
        UltraGridColumn80.Header.Caption = "Full Name"
        UltraGridColumn80.Header.Editor = Nothing
        UltraGridColumn80.Header.VisiblePosition = 20
        UltraGridColumn83.Header.Caption = "Arabic Name"
        UltraGridColumn83.Header.Editor = Nothing
        UltraGridColumn83.Header.VisiblePosition = 21
        UltraGridColumn83.Hidden = True
        UltraGridColumn81.ColumnChooserCaption = "Check"
        UltraGridColumn81.Header.Caption = ""
        UltraGridColumn81.Header.CheckBoxAlignment = Infragistics.Win.UltraWinGrid.HeaderCheckBoxAlignment.Center
        UltraGridColumn81.Header.CheckBoxSynchronization = Infragistics.Win.UltraWinGrid.HeaderCheckBoxSynchronization.SubBand
        UltraGridColumn81.Header.CheckBoxVisibility = Infragistics.Win.UltraWinGrid.HeaderCheckBoxVisibility.Always
        UltraGridColumn81.Header.Editor = Nothing
        UltraGridColumn81.Header.VisiblePosition = 0
        UltraGridColumn81.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn82.Header.Caption = "Creation Date"
        UltraGridColumn82.Header.Editor = Nothing
        UltraGridColumn82.Header.VisiblePosition = 23
        UltraGridColumn89.Header.Editor = Nothing
        UltraGridColumn89.Header.VisiblePosition = 24
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn2, UltraGridColumn1, UltraGridColumn61, UltraGridColumn62, UltraGridColumn63, UltraGridColumn64, UltraGridColumn3, UltraGridColumn4, UltraGridColumn6, UltraGridColumn65, UltraGridColumn5, UltraGridColumn66, UltraGridColumn69, UltraGridColumn73, UltraGridColumn74, UltraGridColumn75, UltraGridColumn76, UltraGridColumn77, UltraGridColumn78, UltraGridColumn79, UltraGridColumn80, UltraGridColumn83, UltraGridColumn81, UltraGridColumn82, UltraGridColumn89})
        Me.igridTriggersManage.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.igridTriggersManage.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance16.TextHAlignAsString = "Center"
        Appearance16.TextVAlignAsString = "Middle"
        Me.igridTriggersManage.DisplayLayout.Override.CellAppearance = Appearance16
        Me.igridTriggersManage.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.TextHAlignAsString = "Center"
        Appearance5.TextVAlignAsString = "Middle"
        Me.igridTriggersManage.DisplayLayout.Override.HeaderAppearance = Appearance5
        Me.igridTriggersManage.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.igridTriggersManage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.igridTriggersManage.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.igridTriggersManage.Location = New System.Drawing.Point(0, 0)
        Me.igridTriggersManage.Name = "igridTriggersManage"
        Me.igridTriggersManage.Size = New System.Drawing.Size(1184, 510)
        Me.igridTriggersManage.TabIndex = 0
        Me.igridTriggersManage.Text = "UltraGrid1"
        Me.igridTriggersManage.UseAppStyling = False
        Me.igridTriggersManage.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        '
        'BindingSource1
        '
        Me.BindingSource1.DataSource = GetType(ZalriVio.Triggers)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btnSetAsTab)
        Me.Panel1.Controls.Add(Me.txtOrderID)
        Me.Panel1.Controls.Add(Me.lblOrderRef)
        Me.Panel1.Controls.Add(Me.lblRwCount)
        Me.Panel1.Controls.Add(Me.lblcount)
        Me.Panel1.Controls.Add(Me.chkDone)
        Me.Panel1.Controls.Add(Me.ChkActive)
        Me.Panel1.Controls.Add(Me.chkSell)
        Me.Panel1.Controls.Add(Me.chkBuy)
        Me.Panel1.Controls.Add(Me.BtnMassTriggers)
        Me.Panel1.Controls.Add(Me.BtnNewTrigger)
        Me.Panel1.Controls.Add(Me.cmdCancelAll)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.combMarket)
        Me.Panel1.Controls.Add(Me.txtTriggerID)
        Me.Panel1.Controls.Add(Me.cbSymbols)
        Me.Panel1.Controls.Add(Me.txtInvestorNumber)
        Me.Panel1.Controls.Add(Me.UltraLabel7)
        Me.Panel1.Controls.Add(Me.UltraLabel6)
        Me.Panel1.Controls.Add(Me.UltraLabel5)
        Me.Panel1.Controls.Add(Me.UltraLabel4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1184, 68)
        Me.Panel1.TabIndex = 0
        '
        'btnSetAsTab
        '
        Me.btnSetAsTab.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetAsTab.Enabled = False
        Me.btnSetAsTab.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSetAsTab.Location = New System.Drawing.Point(747, 7)
        Me.btnSetAsTab.Name = "btnSetAsTab"
        Me.btnSetAsTab.Size = New System.Drawing.Size(107, 25)
        Me.btnSetAsTab.TabIndex = 46
        Me.btnSetAsTab.Text = "Set As Tab"
        '
        'txtOrderID
        '
        Me.txtOrderID.Enabled = False
        Me.txtOrderID.Location = New System.Drawing.Point(441, 8)
        Me.txtOrderID.Name = "txtOrderID"
        Me.txtOrderID.Size = New System.Drawing.Size(103, 21)
        Me.txtOrderID.TabIndex = 44
        Me.txtOrderID.UseAppStyling = False
        '
        'lblOrderRef
        '
        Appearance17.BackColor = System.Drawing.Color.Transparent
        Me.lblOrderRef.Appearance = Appearance17
        Me.lblOrderRef.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblOrderRef.Location = New System.Drawing.Point(375, 9)
        Me.lblOrderRef.Name = "lblOrderRef"
        Me.lblOrderRef.Size = New System.Drawing.Size(64, 20)
        Me.lblOrderRef.TabIndex = 45
        Me.lblOrderRef.Text = "Order Ref:"
        Me.lblOrderRef.UseAppStyling = False
        '
        'lblRwCount
        '
        Me.lblRwCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance18.BackColor = System.Drawing.Color.Transparent
        Appearance18.TextHAlignAsString = "Right"
        Appearance18.TextVAlignAsString = "Bottom"
        Me.lblRwCount.Appearance = Appearance18
        Me.lblRwCount.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRwCount.Location = New System.Drawing.Point(1084, 45)
        Me.lblRwCount.Name = "lblRwCount"
        Me.lblRwCount.Size = New System.Drawing.Size(97, 20)
        Me.lblRwCount.TabIndex = 43
        Me.lblRwCount.Text = " "
        Me.lblRwCount.UseAppStyling = False
        '
        'lblcount
        '
        Me.lblcount.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance19.BackColor = System.Drawing.Color.Transparent
        Appearance19.TextVAlignAsString = "Bottom"
        Me.lblcount.Appearance = Appearance19
        Me.lblcount.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblcount.Location = New System.Drawing.Point(971, 45)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(107, 20)
        Me.lblcount.TabIndex = 42
        Me.lblcount.Text = "Rows Count:"
        Me.lblcount.UseAppStyling = False
        '
        'chkDone
        '
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.ForegroundAlpha = Infragistics.Win.Alpha.Opaque
        Me.chkDone.Appearance = Appearance7
        Me.chkDone.BackColor = System.Drawing.Color.Transparent
        Me.chkDone.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkDone.Checked = True
        Me.chkDone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDone.Enabled = False
        Me.chkDone.Location = New System.Drawing.Point(568, 40)
        Me.chkDone.Name = "chkDone"
        Me.chkDone.Size = New System.Drawing.Size(75, 16)
        Me.chkDone.TabIndex = 5
        Me.chkDone.Text = "Done"
        Me.chkDone.UseAppStyling = False
        '
        'ChkActive
        '
        Appearance20.FontData.BoldAsString = "True"
        Me.ChkActive.Appearance = Appearance20
        Me.ChkActive.BackColor = System.Drawing.Color.Transparent
        Me.ChkActive.BackColorInternal = System.Drawing.Color.Transparent
        Me.ChkActive.Checked = True
        Me.ChkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkActive.Enabled = False
        Me.ChkActive.Location = New System.Drawing.Point(568, 11)
        Me.ChkActive.Name = "ChkActive"
        Me.ChkActive.Size = New System.Drawing.Size(75, 16)
        Me.ChkActive.TabIndex = 4
        Me.ChkActive.Text = "Active"
        Me.ChkActive.UseAppStyling = False
        '
        'chkSell
        '
        Appearance33.FontData.BoldAsString = "True"
        Appearance33.ForegroundAlpha = Infragistics.Win.Alpha.Opaque
        Me.chkSell.Appearance = Appearance33
        Me.chkSell.BackColor = System.Drawing.Color.Transparent
        Me.chkSell.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSell.Checked = True
        Me.chkSell.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSell.Location = New System.Drawing.Point(506, 40)
        Me.chkSell.Name = "chkSell"
        Me.chkSell.Size = New System.Drawing.Size(45, 16)
        Me.chkSell.TabIndex = 7
        Me.chkSell.Text = "Sell"
        Me.chkSell.UseAppStyling = False
        '
        'chkBuy
        '
        Appearance34.FontData.BoldAsString = "True"
        Appearance34.ForegroundAlpha = Infragistics.Win.Alpha.Opaque
        Me.chkBuy.Appearance = Appearance34
        Me.chkBuy.BackColor = System.Drawing.Color.Transparent
        Me.chkBuy.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkBuy.Checked = True
        Me.chkBuy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBuy.Location = New System.Drawing.Point(441, 40)
        Me.chkBuy.Name = "chkBuy"
        Me.chkBuy.Size = New System.Drawing.Size(45, 16)
        Me.chkBuy.TabIndex = 6
        Me.chkBuy.Text = "Buy"
        Me.chkBuy.UseAppStyling = False
        '
        'BtnMassTriggers
        '
        Me.BtnMassTriggers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnMassTriggers.Enabled = False
        Me.BtnMassTriggers.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnMassTriggers.Location = New System.Drawing.Point(965, 7)
        Me.BtnMassTriggers.Name = "BtnMassTriggers"
        Me.BtnMassTriggers.Size = New System.Drawing.Size(107, 25)
        Me.BtnMassTriggers.TabIndex = 9
        Me.BtnMassTriggers.Text = "Mass Triggers"
        '
        'BtnNewTrigger
        '
        Me.BtnNewTrigger.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnNewTrigger.Enabled = False
        Me.BtnNewTrigger.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnNewTrigger.Location = New System.Drawing.Point(1074, 7)
        Me.BtnNewTrigger.Name = "BtnNewTrigger"
        Me.BtnNewTrigger.Size = New System.Drawing.Size(107, 25)
        Me.BtnNewTrigger.TabIndex = 10
        Me.BtnNewTrigger.Text = "New Trigger"
        '
        'cmdCancelAll
        '
        Me.cmdCancelAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelAll.Enabled = False
        Me.cmdCancelAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancelAll.Location = New System.Drawing.Point(856, 7)
        Me.cmdCancelAll.Name = "cmdCancelAll"
        Me.cmdCancelAll.Size = New System.Drawing.Size(107, 25)
        Me.cmdCancelAll.TabIndex = 8
        Me.cmdCancelAll.Text = "Cancel Selected "
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Search2
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(341, 37)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 22)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 41
        Me.PictureBox1.TabStop = False
        '
        'combMarket
        '
        Me.combMarket.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.combMarket.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.combMarket.Enabled = False
        Me.combMarket.FormattingEnabled = True
        Me.combMarket.Location = New System.Drawing.Point(67, 9)
        Me.combMarket.Name = "combMarket"
        Me.combMarket.Size = New System.Drawing.Size(103, 21)
        Me.combMarket.TabIndex = 0
        '
        'txtTriggerID
        '
        Me.txtTriggerID.Enabled = False
        Me.txtTriggerID.Location = New System.Drawing.Point(68, 37)
        Me.txtTriggerID.Name = "txtTriggerID"
        Me.txtTriggerID.Size = New System.Drawing.Size(103, 21)
        Me.txtTriggerID.TabIndex = 2
        Me.txtTriggerID.UseAppStyling = False
        '
        'cbSymbols
        '
        Me.cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance21.BackColor = System.Drawing.Color.White
        Appearance21.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance21.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.Appearance = Appearance21
        Me.cbSymbols.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance22.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance22.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance22.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Resized
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonAppearance = Appearance22
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Appearance24.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Appearance = Appearance24
        Appearance25.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance25.FontData.BoldAsString = "True"
        Appearance25.FontData.Name = "Trebuchet MS"
        Appearance25.FontData.SizeInPoints = 9.0!
        Appearance25.ForeColor = System.Drawing.Color.White
        Appearance25.TextHAlignAsString = "Right"
        Me.cbSymbols.DisplayLayout.CaptionAppearance = Appearance25
        Appearance28.FontData.BoldAsString = "True"
        Appearance28.FontData.Name = "Trebuchet MS"
        Appearance28.FontData.SizeInPoints = 10.0!
        Appearance28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance28.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance28.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Resized
        Me.cbSymbols.DisplayLayout.GroupByBox.Appearance = Appearance28
        Me.cbSymbols.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbSymbols.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbSymbols.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbSymbols.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbSymbols.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Appearance29.BackColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.CardAreaAppearance = Appearance29
        Appearance30.BorderColor = System.Drawing.Color.Transparent
        Appearance30.FontData.BoldAsString = "True"
        Appearance30.FontData.Name = "Verdana"
        Me.cbSymbols.DisplayLayout.Override.CellAppearance = Appearance30
        Appearance3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance3.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance3.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Resized
        Me.cbSymbols.DisplayLayout.Override.CellButtonAppearance = Appearance3
        Appearance35.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.cbSymbols.DisplayLayout.Override.FilterCellAppearance = Appearance35
        Appearance36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance36.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.cbSymbols.DisplayLayout.Override.FilterClearButtonAppearance = Appearance36
        Appearance37.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance37.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols.DisplayLayout.Override.FilterRowPromptAppearance = Appearance37
        Appearance6.BackGradientStyle = CType(1, Infragistics.Win.GradientStyle)
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Trebuchet MS"
        Appearance6.FontData.SizeInPoints = 10.0!
        Appearance6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance6.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance6.TextHAlignAsString = "Left"
        Appearance6.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.cbSymbols.DisplayLayout.Override.HeaderAppearance = Appearance6
        Me.cbSymbols.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.Windows
        Appearance9.BorderColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.RowAppearance = Appearance9
        Me.cbSymbols.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance4.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Override.RowSelectorAppearance = Appearance4
        Appearance23.BorderColor = System.Drawing.Color.Transparent
        Appearance23.ForeColor = System.Drawing.Color.Black
        Me.cbSymbols.DisplayLayout.Override.SelectedCellAppearance = Appearance23
        Appearance31.BorderColor = System.Drawing.Color.Transparent
        Appearance31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance31.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance31.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Resized
        Me.cbSymbols.DisplayLayout.Override.SelectedRowAppearance = Appearance31
        Appearance38.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance38.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Resized
        ScrollBarLook1.Appearance = Appearance38
        Appearance39.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook1.AppearanceHorizontal = Appearance39
        Appearance40.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance40.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Resized
        ScrollBarLook1.AppearanceVertical = Appearance40
        Appearance41.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance41
        Appearance42.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance42.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Resized
        ScrollBarLook1.TrackAppearanceVertical = Appearance42
        Me.cbSymbols.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.cbSymbols.DisplayMember = "Symbol"
        Me.cbSymbols.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.StartsWith
        Me.cbSymbols.Enabled = False
        Me.cbSymbols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbSymbols.Location = New System.Drawing.Point(227, 8)
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.Size = New System.Drawing.Size(140, 22)
        Me.cbSymbols.TabIndex = 1
        Me.cbSymbols.UseAppStyling = False
        Me.cbSymbols.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'txtInvestorNumber
        '
        Me.txtInvestorNumber.Enabled = False
        Me.txtInvestorNumber.Location = New System.Drawing.Point(227, 37)
        Me.txtInvestorNumber.Name = "txtInvestorNumber"
        Me.txtInvestorNumber.Size = New System.Drawing.Size(111, 21)
        Me.txtInvestorNumber.TabIndex = 3
        Me.txtInvestorNumber.UseAppStyling = False
        '
        'UltraLabel7
        '
        Appearance32.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Appearance = Appearance32
        Me.UltraLabel7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UltraLabel7.Location = New System.Drawing.Point(176, 9)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(64, 20)
        Me.UltraLabel7.TabIndex = 39
        Me.UltraLabel7.Text = "Symbol:"
        Me.UltraLabel7.UseAppStyling = False
        '
        'UltraLabel6
        '
        Appearance43.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Appearance = Appearance43
        Me.UltraLabel6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UltraLabel6.Location = New System.Drawing.Point(175, 38)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(64, 20)
        Me.UltraLabel6.TabIndex = 37
        Me.UltraLabel6.Text = "User ID:"
        Me.UltraLabel6.UseAppStyling = False
        '
        'UltraLabel5
        '
        Appearance26.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Appearance = Appearance26
        Me.UltraLabel5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UltraLabel5.Location = New System.Drawing.Point(8, 9)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(64, 20)
        Me.UltraLabel5.TabIndex = 35
        Me.UltraLabel5.Text = "Market:"
        Me.UltraLabel5.UseAppStyling = False
        '
        'UltraLabel4
        '
        Appearance27.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Appearance = Appearance27
        Me.UltraLabel4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UltraLabel4.Location = New System.Drawing.Point(5, 38)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(64, 20)
        Me.UltraLabel4.TabIndex = 33
        Me.UltraLabel4.Text = "Trigger ID:"
        Me.UltraLabel4.UseAppStyling = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteConditioanlOrderToolStripMenuItem, Me.DeleteAllSelectedToolStripMenuItem, Me.ShowHideColumnsToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(206, 70)
        '
        'DeleteConditioanlOrderToolStripMenuItem
        '
        Me.DeleteConditioanlOrderToolStripMenuItem.Name = "DeleteConditioanlOrderToolStripMenuItem"
        Me.DeleteConditioanlOrderToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.DeleteConditioanlOrderToolStripMenuItem.Text = "Delete Conditional Order"
        '
        'DeleteAllSelectedToolStripMenuItem
        '
        Me.DeleteAllSelectedToolStripMenuItem.Name = "DeleteAllSelectedToolStripMenuItem"
        Me.DeleteAllSelectedToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.DeleteAllSelectedToolStripMenuItem.Text = "Delete All Selected"
        '
        'ShowHideColumnsToolStripMenuItem
        '
        Me.ShowHideColumnsToolStripMenuItem.Name = "ShowHideColumnsToolStripMenuItem"
        Me.ShowHideColumnsToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ShowHideColumnsToolStripMenuItem.Text = "Show / Hide Columns"
        '
        'frmManageTriggers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1190, 590)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmManageTriggers"
        Me.Text = "Manage Triggers"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.igridTriggersManage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBuy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTriggerID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInvestorNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents igridTriggersManage As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents BindingSource1 As BindingSource
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ShowHideColumnsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteAllSelectedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteConditioanlOrderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents combMarket As ComboBox
    Friend WithEvents txtTriggerID As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cbSymbols As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents txtInvestorNumber As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents BtnNewTrigger As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdCancelAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnMassTriggers As Infragistics.Win.Misc.UltraButton
    Friend WithEvents chkSell As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkBuy As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ChkActive As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkDone As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents lblRwCount As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblcount As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtOrderID As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblOrderRef As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnSetAsTab As Infragistics.Win.Misc.UltraButton
End Class
End Namespace
