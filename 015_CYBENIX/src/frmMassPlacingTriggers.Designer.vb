Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMassPlacingTriggers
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
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("MassTriggers", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Message")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustomerNo")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustomerName")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Type")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance1 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {CType(New Infragistics.Win.OperatorCondition(CType(6, Infragistics.Win.ConditionOperator), "BUY", False, GetType(String)), Infragistics.Win.ICondition), CType(New Infragistics.Win.OperatorCondition(CType(6, Infragistics.Win.ConditionOperator), "SELL", False, GetType(String)), Infragistics.Win.ICondition)}, New Infragistics.Win.Appearance() {Appearance23, Appearance26})
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarketSymbol")
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ISIN")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BloombergCode")
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Custodian")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Quantity")
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("HasError")
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("T_Operator")
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance2 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {CType(New Infragistics.Win.OperatorCondition(CType(6, Infragistics.Win.ConditionOperator), "GTE", False, GetType(String)), Infragistics.Win.ICondition), CType(New Infragistics.Win.OperatorCondition(CType(6, Infragistics.Win.ConditionOperator), "GT", False, GetType(String)), Infragistics.Win.ICondition), CType(New Infragistics.Win.OperatorCondition(CType(6, Infragistics.Win.ConditionOperator), "LTE", False, GetType(String)), Infragistics.Win.ICondition), CType(New Infragistics.Win.OperatorCondition(CType(6, Infragistics.Win.ConditionOperator), "LT", False, GetType(String)), Infragistics.Win.ICondition)}, New Infragistics.Win.Appearance() {Appearance46, Appearance47, Appearance48, Appearance49})
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Compare_Price")
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Stop_Limit")
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Email")
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubUser")
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMassPlacingTriggers))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Gbox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkStopScroll = New System.Windows.Forms.CheckBox()
        Me.btnPause = New Infragistics.Win.Misc.UltraButton()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblFileName = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton3 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.CMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowHideColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.Gbox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gbox1.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMenu1.SuspendLayout()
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1002, 488)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.UltraGrid1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 123)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(996, 362)
        Me.Panel2.TabIndex = 1
        '
        'UltraGrid1
        '
        Me.UltraGrid1.ContextMenuStrip = Me.CMenu1
        Me.UltraGrid1.DataSource = Me.BindingSource1
        UltraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance1.TextHAlignAsString = "Center"
        Appearance1.TextVAlignAsString = "Middle"
        UltraGridColumn1.CellAppearance = Appearance1
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn1.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.TextHAlignAsString = "Center"
        Appearance2.TextVAlignAsString = "Middle"
        UltraGridColumn1.Header.Appearance = Appearance2
        UltraGridColumn1.Header.Caption = ""
        UltraGridColumn1.Header.CheckBoxAlignment = Infragistics.Win.UltraWinGrid.HeaderCheckBoxAlignment.Center
        UltraGridColumn1.Header.CheckBoxSynchronization = Infragistics.Win.UltraWinGrid.HeaderCheckBoxSynchronization.RowsCollection
        UltraGridColumn1.Header.CheckBoxVisibility = Infragistics.Win.UltraWinGrid.HeaderCheckBoxVisibility.Always
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.MinWidth = 27
        UltraGridColumn1.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn1.Width = 27
        Appearance9.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance9.TextHAlignAsString = "Center"
        Appearance9.TextVAlignAsString = "Middle"
        UltraGridColumn2.CellAppearance = Appearance9
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn2.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.TextHAlignAsString = "Center"
        Appearance10.TextVAlignAsString = "Middle"
        UltraGridColumn2.Header.Appearance = Appearance10
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 138
        Appearance17.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance17.TextHAlignAsString = "Center"
        Appearance17.TextVAlignAsString = "Middle"
        UltraGridColumn3.CellAppearance = Appearance17
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn3.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance18.FontData.BoldAsString = "True"
        Appearance18.TextHAlignAsString = "Center"
        Appearance18.TextVAlignAsString = "Middle"
        UltraGridColumn3.Header.Appearance = Appearance18
        UltraGridColumn3.Header.Caption = "Customer#"
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 84
        Appearance19.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance19.TextHAlignAsString = "Center"
        Appearance19.TextVAlignAsString = "Middle"
        UltraGridColumn4.CellAppearance = Appearance19
        UltraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn4.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance20.FontData.BoldAsString = "True"
        Appearance20.TextHAlignAsString = "Center"
        Appearance20.TextVAlignAsString = "Middle"
        UltraGridColumn4.Header.Appearance = Appearance20
        UltraGridColumn4.Header.Caption = "Customer Name"
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Width = 114
        Appearance21.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance21.TextHAlignAsString = "Center"
        Appearance21.TextVAlignAsString = "Middle"
        UltraGridColumn5.CellAppearance = Appearance21
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn5.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance22.FontData.BoldAsString = "True"
        Appearance22.TextHAlignAsString = "Center"
        Appearance22.TextVAlignAsString = "Middle"
        UltraGridColumn5.Header.Appearance = Appearance22
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.VisiblePosition = 4
        Appearance23.BackColor = System.Drawing.Color.Green
        Appearance23.BackColor2 = System.Drawing.Color.Transparent
        Appearance23.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance23.FontData.BoldAsString = "True"
        Appearance26.BackColor = System.Drawing.Color.Red
        Appearance26.BackColor2 = System.Drawing.Color.Transparent
        Appearance26.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        Appearance26.FontData.BoldAsString = "True"
        UltraGridColumn5.ValueBasedAppearance = ConditionValueAppearance1
        UltraGridColumn5.Width = 41
        Appearance28.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance28.TextHAlignAsString = "Center"
        Appearance28.TextVAlignAsString = "Middle"
        UltraGridColumn6.CellAppearance = Appearance28
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn6.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance29.FontData.BoldAsString = "True"
        Appearance29.TextHAlignAsString = "Center"
        Appearance29.TextVAlignAsString = "Middle"
        UltraGridColumn6.Header.Appearance = Appearance29
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.Width = 88
        Appearance30.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance30.TextHAlignAsString = "Center"
        Appearance30.TextVAlignAsString = "Middle"
        UltraGridColumn7.CellAppearance = Appearance30
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance31.FontData.BoldAsString = "True"
        Appearance31.TextHAlignAsString = "Center"
        Appearance31.TextVAlignAsString = "Middle"
        UltraGridColumn7.Header.Appearance = Appearance31
        UltraGridColumn7.Header.Caption = "Market"
        UltraGridColumn7.Header.Editor = Nothing
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn7.Width = 82
        Appearance34.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance34.TextHAlignAsString = "Center"
        Appearance34.TextVAlignAsString = "Middle"
        UltraGridColumn8.CellAppearance = Appearance34
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance35.FontData.BoldAsString = "True"
        Appearance35.TextHAlignAsString = "Center"
        Appearance35.TextVAlignAsString = "Middle"
        UltraGridColumn8.Header.Appearance = Appearance35
        UltraGridColumn8.Header.Editor = Nothing
        UltraGridColumn8.Header.VisiblePosition = 8
        UltraGridColumn8.Hidden = True
        Appearance36.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance36.TextHAlignAsString = "Center"
        Appearance36.TextVAlignAsString = "Middle"
        UltraGridColumn9.CellAppearance = Appearance36
        UltraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance37.FontData.BoldAsString = "True"
        Appearance37.TextHAlignAsString = "Center"
        Appearance37.TextVAlignAsString = "Middle"
        UltraGridColumn9.Header.Appearance = Appearance37
        UltraGridColumn9.Header.Caption = "Bloomberg Code"
        UltraGridColumn9.Header.Editor = Nothing
        UltraGridColumn9.Header.VisiblePosition = 10
        UltraGridColumn9.Hidden = True
        Appearance38.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance38.TextHAlignAsString = "Center"
        Appearance38.TextVAlignAsString = "Middle"
        UltraGridColumn10.CellAppearance = Appearance38
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance39.FontData.BoldAsString = "True"
        Appearance39.TextHAlignAsString = "Center"
        Appearance39.TextVAlignAsString = "Middle"
        UltraGridColumn10.Header.Appearance = Appearance39
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.VisiblePosition = 9
        UltraGridColumn10.Hidden = True
        Appearance40.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance40.TextHAlignAsString = "Center"
        Appearance40.TextVAlignAsString = "Middle"
        UltraGridColumn11.CellAppearance = Appearance40
        UltraGridColumn11.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn11.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance41.FontData.BoldAsString = "True"
        Appearance41.TextHAlignAsString = "Center"
        Appearance41.TextVAlignAsString = "Middle"
        UltraGridColumn11.Header.Appearance = Appearance41
        UltraGridColumn11.Header.Editor = Nothing
        UltraGridColumn11.Header.VisiblePosition = 7
        UltraGridColumn11.Width = 78
        Appearance42.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance42.TextHAlignAsString = "Center"
        Appearance42.TextVAlignAsString = "Middle"
        UltraGridColumn12.CellAppearance = Appearance42
        UltraGridColumn12.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance43.FontData.BoldAsString = "True"
        Appearance43.TextHAlignAsString = "Center"
        Appearance43.TextVAlignAsString = "Middle"
        UltraGridColumn12.Header.Appearance = Appearance43
        UltraGridColumn12.Header.Editor = Nothing
        UltraGridColumn12.Header.VisiblePosition = 14
        UltraGridColumn12.Hidden = True
        UltraGridColumn12.Width = 43
        Appearance44.TextHAlignAsString = "Center"
        Appearance44.TextVAlignAsString = "Middle"
        UltraGridColumn13.CellAppearance = Appearance44
        UltraGridColumn13.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn13.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance45.FontData.BoldAsString = "True"
        Appearance45.TextHAlignAsString = "Center"
        Appearance45.TextVAlignAsString = "Middle"
        UltraGridColumn13.Header.Appearance = Appearance45
        UltraGridColumn13.Header.Caption = "Operator"
        UltraGridColumn13.Header.Editor = Nothing
        UltraGridColumn13.Header.VisiblePosition = 11
        Appearance46.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance46.FontData.BoldAsString = "True"
        Appearance46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Appearance47.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(220, Byte), Integer))
        Appearance47.FontData.BoldAsString = "True"
        Appearance47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Appearance48.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(46, Byte), Integer))
        Appearance48.FontData.BoldAsString = "True"
        Appearance48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance49.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(56, Byte), Integer))
        Appearance49.FontData.BoldAsString = "True"
        Appearance49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(249, Byte), Integer))
        UltraGridColumn13.ValueBasedAppearance = ConditionValueAppearance2
        Appearance50.TextHAlignAsString = "Center"
        Appearance50.TextVAlignAsString = "Middle"
        UltraGridColumn14.CellAppearance = Appearance50
        UltraGridColumn14.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn14.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance51.FontData.BoldAsString = "True"
        Appearance51.TextHAlignAsString = "Center"
        Appearance51.TextVAlignAsString = "Middle"
        UltraGridColumn14.Header.Appearance = Appearance51
        UltraGridColumn14.Header.Caption = "Compare Price"
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.VisiblePosition = 12
        Appearance54.TextHAlignAsString = "Center"
        Appearance54.TextVAlignAsString = "Middle"
        UltraGridColumn15.CellAppearance = Appearance54
        UltraGridColumn15.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        UltraGridColumn15.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance55.FontData.BoldAsString = "True"
        Appearance55.TextHAlignAsString = "Center"
        Appearance55.TextVAlignAsString = "Middle"
        UltraGridColumn15.Header.Appearance = Appearance55
        UltraGridColumn15.Header.Caption = "Stop Limit"
        UltraGridColumn15.Header.Editor = Nothing
        UltraGridColumn15.Header.VisiblePosition = 13
        Appearance57.TextHAlignAsString = "Center"
        Appearance57.TextVAlignAsString = "Middle"
        UltraGridColumn16.CellAppearance = Appearance57
        UltraGridColumn16.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance58.FontData.BoldAsString = "True"
        Appearance58.TextHAlignAsString = "Center"
        Appearance58.TextVAlignAsString = "Middle"
        UltraGridColumn16.Header.Appearance = Appearance58
        UltraGridColumn16.Header.Editor = Nothing
        UltraGridColumn16.Header.VisiblePosition = 15
        Appearance59.TextHAlignAsString = "Center"
        Appearance59.TextVAlignAsString = "Middle"
        UltraGridColumn17.CellAppearance = Appearance59
        UltraGridColumn17.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance60.FontData.BoldAsString = "True"
        Appearance60.TextHAlignAsString = "Center"
        Appearance60.TextVAlignAsString = "Middle"
        UltraGridColumn17.Header.Appearance = Appearance60
        UltraGridColumn17.Header.Caption = "Sub User"
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.VisiblePosition = 16
        UltraGridColumn17.Hidden = True
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17})
        UltraGridBand1.GroupHeadersVisible = False
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.WithinGroup
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGrid1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.UltraGrid1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(996, 362)
        Me.UltraGrid1.TabIndex = 0
        Me.UltraGrid1.Text = "UltraGrid1"
        Me.UltraGrid1.UseAppStyling = False
        Me.UltraGrid1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Gbox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(996, 114)
        Me.Panel1.TabIndex = 0
        '
        'Gbox1
        '
        Me.Gbox1.Controls.Add(Me.chkStopScroll)
        Me.Gbox1.Controls.Add(Me.btnPause)
        Me.Gbox1.Controls.Add(Me.UltraLabel7)
        Me.Gbox1.Controls.Add(Me.UltraLabel6)
        Me.Gbox1.Controls.Add(Me.UltraLabel3)
        Me.Gbox1.Controls.Add(Me.UltraLabel2)
        Me.Gbox1.Controls.Add(Me.UltraLabel1)
        Me.Gbox1.Controls.Add(Me.lblFileName)
        Me.Gbox1.Controls.Add(Me.UltraButton1)
        Me.Gbox1.Controls.Add(Me.UltraButton3)
        Me.Gbox1.Controls.Add(Me.UltraButton2)
        Me.Gbox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gbox1.Location = New System.Drawing.Point(0, 0)
        Me.Gbox1.Name = "Gbox1"
        Me.Gbox1.Size = New System.Drawing.Size(996, 114)
        Me.Gbox1.TabIndex = 3
        '
        'chkStopScroll
        '
        Me.chkStopScroll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkStopScroll.AutoSize = True
        Me.chkStopScroll.Location = New System.Drawing.Point(738, 88)
        Me.chkStopScroll.Name = "chkStopScroll"
        Me.chkStopScroll.Size = New System.Drawing.Size(102, 17)
        Me.chkStopScroll.TabIndex = 14
        Me.chkStopScroll.Text = "Stop Auto Scroll"
        Me.chkStopScroll.UseVisualStyleBackColor = True
        '
        'btnPause
        '
        Me.btnPause.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPause.Location = New System.Drawing.Point(846, 49)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(141, 23)
        Me.btnPause.TabIndex = 11
        Me.btnPause.Text = "Pause"
        '
        'UltraLabel7
        '
        Appearance11.TextVAlignAsString = "Middle"
        Me.UltraLabel7.Appearance = Appearance11
        Me.UltraLabel7.Location = New System.Drawing.Point(165, 76)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(337, 23)
        Me.UltraLabel7.TabIndex = 10
        Me.UltraLabel7.Text = "[Symbol Alias], [MarketSymbol]  "
        Me.UltraLabel7.UseAppStyling = False
        '
        'UltraLabel6
        '
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.TextVAlignAsString = "Middle"
        Me.UltraLabel6.Appearance = Appearance12
        Me.UltraLabel6.Location = New System.Drawing.Point(9, 76)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(150, 23)
        Me.UltraLabel6.TabIndex = 9
        Me.UltraLabel6.Text = "Lookup Tickers to be as :"
        Me.UltraLabel6.UseAppStyling = False
        '
        'UltraLabel3
        '
        Appearance13.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance13
        Me.UltraLabel3.Location = New System.Drawing.Point(165, 45)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(606, 23)
        Me.UltraLabel3.TabIndex = 6
        Me.UltraLabel3.Text = "[UserID], [BuySell], [Symbol], [MarketSymbol], [Quantity], [Operator], [Compare_P" & _
    "rice], [Stop_Limit], [Email]"
        Me.UltraLabel3.UseAppStyling = False
        Me.UltraLabel3.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraLabel2
        '
        Appearance14.FontData.BoldAsString = "True"
        Appearance14.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance14
        Me.UltraLabel2.Location = New System.Drawing.Point(9, 45)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(126, 23)
        Me.UltraLabel2.TabIndex = 5
        Me.UltraLabel2.Text = "Mandatory Columns : "
        Me.UltraLabel2.UseAppStyling = False
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance15.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance15
        Me.UltraLabel1.Location = New System.Drawing.Point(740, 10)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel1.TabIndex = 4
        Me.UltraLabel1.Text = "See Sample File: "
        Me.UltraLabel1.UseAppStyling = False
        '
        'lblFileName
        '
        Appearance16.TextVAlignAsString = "Middle"
        Me.lblFileName.Appearance = Appearance16
        Me.lblFileName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblFileName.Location = New System.Drawing.Point(165, 8)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(322, 23)
        Me.lblFileName.TabIndex = 3
        Me.lblFileName.Text = "No file selected"
        Me.lblFileName.UseAppStyling = False
        '
        'UltraButton1
        '
        Me.UltraButton1.Location = New System.Drawing.Point(6, 9)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(143, 23)
        Me.UltraButton1.TabIndex = 0
        Me.UltraButton1.Text = "Choose File"
        '
        'UltraButton3
        '
        Me.UltraButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraButton3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.UltraButton3.Location = New System.Drawing.Point(846, 84)
        Me.UltraButton3.Name = "UltraButton3"
        Me.UltraButton3.Size = New System.Drawing.Size(141, 23)
        Me.UltraButton3.TabIndex = 2
        Me.UltraButton3.Text = "Send Triggers"
        '
        'UltraButton2
        '
        Me.UltraButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraButton2.Location = New System.Drawing.Point(846, 9)
        Me.UltraButton2.Name = "UltraButton2"
        Me.UltraButton2.Size = New System.Drawing.Size(141, 23)
        Me.UltraButton2.TabIndex = 1
        Me.UltraButton2.Text = "Excel/CSV"
        '
        'BindingSource1
        '
        Me.BindingSource1.DataSource = GetType(MassTriggers)
        '
        'CMenu1
        '
        Me.CMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowHideColumnsToolStripMenuItem})
        Me.CMenu1.Name = "CMenu1"
        Me.CMenu1.Size = New System.Drawing.Size(185, 26)
        '
        'ShowHideColumnsToolStripMenuItem
        '
        Me.ShowHideColumnsToolStripMenuItem.Name = "ShowHideColumnsToolStripMenuItem"
        Me.ShowHideColumnsToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ShowHideColumnsToolStripMenuItem.Text = "Show/Hide Columns"
        '
        'frmMassPlacingTriggers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1002, 488)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMassPlacingTriggers"
        Me.Text = "Mass Placing Conditional Orders Import"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.Gbox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gbox1.ResumeLayout(False)
        Me.Gbox1.PerformLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraButton3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Gbox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblFileName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnPause As Infragistics.Win.Misc.UltraButton
    Friend WithEvents chkStopScroll As System.Windows.Forms.CheckBox
    Friend WithEvents CMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowHideColumnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
