Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMassPlacingOrders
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
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("MassOrders", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Status")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Message")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustomerNo")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubUser")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustomerName")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderID")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Type")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance1 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Sell", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Buy", False, GetType(String))}, New Infragistics.Win.Appearance() {Appearance15, Appearance16})
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarketSymbol")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ISIN")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BloombergCode")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Custodian")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Quantity")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("HasError")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SL")
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TP")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SL_Limit")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TP_Limit")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BasketName")
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Field", 0)
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMassPlacingOrders))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetSymbolForAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetPriceForAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetQuantityForAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHideColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Gbox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.BtnSetPrices = New Infragistics.Win.Misc.UltraButton()
        Me.BtnSetQty = New Infragistics.Win.Misc.UltraButton()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSymbol = New Infragistics.Win.Misc.UltraLabel()
        Me.BtnSetSymbol = New Infragistics.Win.Misc.UltraButton()
        Me.CBPrices = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtPrice = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtqty = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.BtnExportExcel = New Infragistics.Win.Misc.UltraButton()
        Me.BtnRelease = New Infragistics.Win.Misc.UltraButton()
        Me.chkStopScroll = New System.Windows.Forms.CheckBox()
        Me.btnPause = New Infragistics.Win.Misc.UltraButton()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblFileName = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton()
        Me.BtnSendToBasket = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.cbSymbols = New CYBENIX.SymbolTextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Gbox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gbox1.SuspendLayout()
        CType(Me.CBPrices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtqty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1099, 550)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.UltraGrid1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 123)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1093, 424)
        Me.Panel2.TabIndex = 1
        '
        'UltraGrid1
        '
        Me.UltraGrid1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.UltraGrid1.DataSource = Me.BindingSource1
        UltraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance1.TextHAlignAsString = "Center"
        Appearance1.TextVAlignAsString = "Middle"
        UltraGridColumn1.CellAppearance = Appearance1
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.TextHAlignAsString = "Center"
        Appearance2.TextVAlignAsString = "Middle"
        UltraGridColumn1.Header.Appearance = Appearance2
        UltraGridColumn1.Header.Caption = ""
        UltraGridColumn1.Header.CheckBoxAlignment = Infragistics.Win.UltraWinGrid.HeaderCheckBoxAlignment.Center
        UltraGridColumn1.Header.CheckBoxSynchronization = Infragistics.Win.UltraWinGrid.HeaderCheckBoxSynchronization.RowsCollection
        UltraGridColumn1.Header.CheckBoxVisibility = Infragistics.Win.UltraWinGrid.HeaderCheckBoxVisibility.Never
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.MinWidth = 27
        UltraGridColumn1.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn1.Width = 27
        Appearance3.TextHAlignAsString = "Center"
        Appearance3.TextVAlignAsString = "Middle"
        UltraGridColumn2.CellAppearance = Appearance3
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.TextHAlignAsString = "Center"
        Appearance4.TextVAlignAsString = "Middle"
        UltraGridColumn2.Header.Appearance = Appearance4
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 154
        Appearance5.TextHAlignAsString = "Center"
        Appearance5.TextVAlignAsString = "Middle"
        UltraGridColumn3.CellAppearance = Appearance5
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.TextHAlignAsString = "Center"
        Appearance6.TextVAlignAsString = "Middle"
        UltraGridColumn3.Header.Appearance = Appearance6
        UltraGridColumn3.Header.Caption = "Customer#"
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.VisiblePosition = 2
        Appearance7.TextHAlignAsString = "Center"
        Appearance7.TextVAlignAsString = "Middle"
        UltraGridColumn4.CellAppearance = Appearance7
        UltraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.TextHAlignAsString = "Center"
        Appearance8.TextVAlignAsString = "Middle"
        UltraGridColumn4.Header.Appearance = Appearance8
        UltraGridColumn4.Header.Caption = "Sub User"
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.VisiblePosition = 3
        Appearance9.TextHAlignAsString = "Center"
        Appearance9.TextVAlignAsString = "Middle"
        UltraGridColumn5.CellAppearance = Appearance9
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.TextHAlignAsString = "Center"
        Appearance10.TextVAlignAsString = "Middle"
        UltraGridColumn5.Header.Appearance = Appearance10
        UltraGridColumn5.Header.Caption = "Customer Name"
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Width = 115
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.TextHAlignAsString = "Center"
        Appearance11.TextVAlignAsString = "Middle"
        UltraGridColumn6.CellAppearance = Appearance11
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.TextHAlignAsString = "Center"
        Appearance12.TextVAlignAsString = "Middle"
        UltraGridColumn6.Header.Appearance = Appearance12
        UltraGridColumn6.Header.Caption = "Order ID"
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.VisiblePosition = 5
        Appearance13.TextHAlignAsString = "Center"
        Appearance13.TextVAlignAsString = "Middle"
        UltraGridColumn7.CellAppearance = Appearance13
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance14.FontData.BoldAsString = "True"
        Appearance14.TextHAlignAsString = "Center"
        Appearance14.TextVAlignAsString = "Middle"
        UltraGridColumn7.Header.Appearance = Appearance14
        UltraGridColumn7.Header.Editor = Nothing
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn7.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        Appearance15.BackColor = System.Drawing.Color.Red
        Appearance15.BackColor2 = System.Drawing.Color.Transparent
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance15.FontData.BoldAsString = "True"
        Appearance16.BackColor = System.Drawing.Color.Green
        Appearance16.BackColor2 = System.Drawing.Color.Transparent
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance16.FontData.BoldAsString = "True"
        UltraGridColumn7.ValueBasedAppearance = ConditionValueAppearance1
        Appearance17.TextHAlignAsString = "Center"
        Appearance17.TextVAlignAsString = "Middle"
        UltraGridColumn8.CellAppearance = Appearance17
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance18.FontData.BoldAsString = "True"
        Appearance18.TextHAlignAsString = "Center"
        Appearance18.TextVAlignAsString = "Middle"
        UltraGridColumn8.Header.Appearance = Appearance18
        UltraGridColumn8.Header.Editor = Nothing
        UltraGridColumn8.Header.VisiblePosition = 7
        Appearance19.TextHAlignAsString = "Center"
        Appearance19.TextVAlignAsString = "Middle"
        UltraGridColumn9.CellAppearance = Appearance19
        UltraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance20.FontData.BoldAsString = "True"
        Appearance20.TextHAlignAsString = "Center"
        Appearance20.TextVAlignAsString = "Middle"
        UltraGridColumn9.Header.Appearance = Appearance20
        UltraGridColumn9.Header.Caption = "Market"
        UltraGridColumn9.Header.Editor = Nothing
        UltraGridColumn9.Header.VisiblePosition = 8
        Appearance21.TextHAlignAsString = "Center"
        Appearance21.TextVAlignAsString = "Middle"
        UltraGridColumn10.CellAppearance = Appearance21
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance22.FontData.BoldAsString = "True"
        Appearance22.TextHAlignAsString = "Center"
        Appearance22.TextVAlignAsString = "Middle"
        UltraGridColumn10.Header.Appearance = Appearance22
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.VisiblePosition = 9
        Appearance23.TextHAlignAsString = "Center"
        Appearance23.TextVAlignAsString = "Middle"
        UltraGridColumn11.CellAppearance = Appearance23
        UltraGridColumn11.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance24.FontData.BoldAsString = "True"
        Appearance24.TextHAlignAsString = "Center"
        Appearance24.TextVAlignAsString = "Middle"
        UltraGridColumn11.Header.Appearance = Appearance24
        UltraGridColumn11.Header.Caption = "Bloomberg"
        UltraGridColumn11.Header.Editor = Nothing
        UltraGridColumn11.Header.VisiblePosition = 10
        Appearance25.TextHAlignAsString = "Center"
        Appearance25.TextVAlignAsString = "Middle"
        UltraGridColumn12.CellAppearance = Appearance25
        UltraGridColumn12.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance26.FontData.BoldAsString = "True"
        Appearance26.TextHAlignAsString = "Center"
        Appearance26.TextVAlignAsString = "Middle"
        UltraGridColumn12.Header.Appearance = Appearance26
        UltraGridColumn12.Header.Editor = Nothing
        UltraGridColumn12.Header.VisiblePosition = 11
        Appearance27.TextHAlignAsString = "Center"
        Appearance27.TextVAlignAsString = "Middle"
        UltraGridColumn13.CellAppearance = Appearance27
        UltraGridColumn13.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance28.FontData.BoldAsString = "True"
        Appearance28.TextHAlignAsString = "Center"
        Appearance28.TextVAlignAsString = "Middle"
        UltraGridColumn13.Header.Appearance = Appearance28
        UltraGridColumn13.Header.Editor = Nothing
        UltraGridColumn13.Header.VisiblePosition = 12
        Appearance29.TextHAlignAsString = "Center"
        Appearance29.TextVAlignAsString = "Middle"
        UltraGridColumn14.CellAppearance = Appearance29
        UltraGridColumn14.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance30.FontData.BoldAsString = "True"
        Appearance30.TextHAlignAsString = "Center"
        Appearance30.TextVAlignAsString = "Middle"
        UltraGridColumn14.Header.Appearance = Appearance30
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.VisiblePosition = 13
        Appearance31.TextHAlignAsString = "Center"
        Appearance31.TextVAlignAsString = "Middle"
        UltraGridColumn15.CellAppearance = Appearance31
        UltraGridColumn15.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn15.ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.[True]
        Appearance32.FontData.BoldAsString = "True"
        Appearance32.TextHAlignAsString = "Center"
        Appearance32.TextVAlignAsString = "Middle"
        UltraGridColumn15.Header.Appearance = Appearance32
        UltraGridColumn15.Header.Editor = Nothing
        UltraGridColumn15.Header.VisiblePosition = 14
        UltraGridColumn15.Hidden = True
        Appearance33.TextHAlignAsString = "Center"
        Appearance33.TextVAlignAsString = "Middle"
        UltraGridColumn16.CellAppearance = Appearance33
        UltraGridColumn16.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance34.FontData.BoldAsString = "True"
        Appearance34.TextHAlignAsString = "Center"
        Appearance34.TextVAlignAsString = "Middle"
        UltraGridColumn16.Header.Appearance = Appearance34
        UltraGridColumn16.Header.Editor = Nothing
        UltraGridColumn16.Header.VisiblePosition = 15
        Appearance35.TextHAlignAsString = "Center"
        Appearance35.TextVAlignAsString = "Middle"
        UltraGridColumn17.CellAppearance = Appearance35
        UltraGridColumn17.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance36.FontData.BoldAsString = "True"
        Appearance36.TextHAlignAsString = "Center"
        Appearance36.TextVAlignAsString = "Middle"
        UltraGridColumn17.Header.Appearance = Appearance36
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.VisiblePosition = 16
        Appearance37.TextHAlignAsString = "Center"
        Appearance37.TextVAlignAsString = "Middle"
        UltraGridColumn18.CellAppearance = Appearance37
        UltraGridColumn18.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance38.FontData.BoldAsString = "True"
        Appearance38.TextHAlignAsString = "Center"
        Appearance38.TextVAlignAsString = "Middle"
        UltraGridColumn18.Header.Appearance = Appearance38
        UltraGridColumn18.Header.Editor = Nothing
        UltraGridColumn18.Header.VisiblePosition = 17
        Appearance39.TextHAlignAsString = "Center"
        Appearance39.TextVAlignAsString = "Middle"
        UltraGridColumn19.CellAppearance = Appearance39
        UltraGridColumn19.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance40.FontData.BoldAsString = "True"
        Appearance40.TextHAlignAsString = "Center"
        Appearance40.TextVAlignAsString = "Middle"
        UltraGridColumn19.Header.Appearance = Appearance40
        UltraGridColumn19.Header.Editor = Nothing
        UltraGridColumn19.Header.VisiblePosition = 18
        Appearance41.TextHAlignAsString = "Center"
        Appearance41.TextVAlignAsString = "Middle"
        UltraGridColumn20.CellAppearance = Appearance41
        UltraGridColumn20.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance42.FontData.BoldAsString = "True"
        Appearance42.TextHAlignAsString = "Center"
        Appearance42.TextVAlignAsString = "Middle"
        UltraGridColumn20.Header.Appearance = Appearance42
        UltraGridColumn20.Header.Caption = "Basket Name"
        UltraGridColumn20.Header.Editor = Nothing
        UltraGridColumn20.Header.VisiblePosition = 19
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18, UltraGridColumn19, UltraGridColumn20})
        UltraGridBand1.GroupHeadersVisible = False
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGrid1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.UltraGrid1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(1093, 424)
        Me.UltraGrid1.TabIndex = 0
        Me.UltraGrid1.Text = "UltraGrid1"
        Me.UltraGrid1.UseAppStyling = False
        Me.UltraGrid1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetSymbolForAllToolStripMenuItem, Me.SetPriceForAllToolStripMenuItem, Me.SetQuantityForAllToolStripMenuItem, Me.ShowHideColumnsToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(191, 92)
        '
        'SetSymbolForAllToolStripMenuItem
        '
        Me.SetSymbolForAllToolStripMenuItem.Name = "SetSymbolForAllToolStripMenuItem"
        Me.SetSymbolForAllToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SetSymbolForAllToolStripMenuItem.Text = "Set Symbol For All"
        '
        'SetPriceForAllToolStripMenuItem
        '
        Me.SetPriceForAllToolStripMenuItem.Name = "SetPriceForAllToolStripMenuItem"
        Me.SetPriceForAllToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SetPriceForAllToolStripMenuItem.Text = "Set Price For All"
        '
        'SetQuantityForAllToolStripMenuItem
        '
        Me.SetQuantityForAllToolStripMenuItem.Name = "SetQuantityForAllToolStripMenuItem"
        Me.SetQuantityForAllToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SetQuantityForAllToolStripMenuItem.Text = "Set Quantity For All"
        '
        'ShowHideColumnsToolStripMenuItem
        '
        Me.ShowHideColumnsToolStripMenuItem.Name = "ShowHideColumnsToolStripMenuItem"
        Me.ShowHideColumnsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ShowHideColumnsToolStripMenuItem.Text = "Show / Hide Columns"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Gbox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1093, 114)
        Me.Panel1.TabIndex = 0
        '
        'Gbox1
        '
        Me.Gbox1.Controls.Add(Me.BtnSetPrices)
        Me.Gbox1.Controls.Add(Me.BtnSetQty)
        Me.Gbox1.Controls.Add(Me.UltraLabel1)
        Me.Gbox1.Controls.Add(Me.lblSymbol)
        Me.Gbox1.Controls.Add(Me.BtnSetSymbol)
        Me.Gbox1.Controls.Add(Me.cbSymbols)
        Me.Gbox1.Controls.Add(Me.CBPrices)
        Me.Gbox1.Controls.Add(Me.txtPrice)
        Me.Gbox1.Controls.Add(Me.txtqty)
        Me.Gbox1.Controls.Add(Me.BtnExportExcel)
        Me.Gbox1.Controls.Add(Me.BtnRelease)
        Me.Gbox1.Controls.Add(Me.chkStopScroll)
        Me.Gbox1.Controls.Add(Me.btnPause)
        Me.Gbox1.Controls.Add(Me.UltraLabel7)
        Me.Gbox1.Controls.Add(Me.UltraLabel6)
        Me.Gbox1.Controls.Add(Me.UltraLabel5)
        Me.Gbox1.Controls.Add(Me.UltraLabel4)
        Me.Gbox1.Controls.Add(Me.UltraLabel3)
        Me.Gbox1.Controls.Add(Me.UltraLabel2)
        Me.Gbox1.Controls.Add(Me.lblFileName)
        Me.Gbox1.Controls.Add(Me.UltraButton1)
        Me.Gbox1.Controls.Add(Me.BtnSendToBasket)
        Me.Gbox1.Controls.Add(Me.UltraButton2)
        Me.Gbox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gbox1.Location = New System.Drawing.Point(0, 0)
        Me.Gbox1.Name = "Gbox1"
        Me.Gbox1.Size = New System.Drawing.Size(1093, 114)
        Me.Gbox1.TabIndex = 3
        '
        'BtnSetPrices
        '
        Me.BtnSetPrices.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSetPrices.Location = New System.Drawing.Point(791, 85)
        Me.BtnSetPrices.Name = "BtnSetPrices"
        Me.BtnSetPrices.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetPrices.TabIndex = 25
        Me.BtnSetPrices.Text = "Set All"
        Me.BtnSetPrices.UseAppStyling = False
        Me.BtnSetPrices.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.BtnSetPrices.Visible = False
        '
        'BtnSetQty
        '
        Me.BtnSetQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSetQty.Location = New System.Drawing.Point(791, 59)
        Me.BtnSetQty.Name = "BtnSetQty"
        Me.BtnSetQty.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetQty.TabIndex = 24
        Me.BtnSetQty.Text = "Set All"
        Me.BtnSetQty.UseAppStyling = False
        Me.BtnSetQty.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.BtnSetQty.Visible = False
        '
        'UltraLabel1
        '
        Appearance43.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance43
        Me.UltraLabel1.Location = New System.Drawing.Point(567, 56)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel1.TabIndex = 23
        Me.UltraLabel1.Text = "Quantity"
        Me.UltraLabel1.UseAppStyling = False
        Me.UltraLabel1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraLabel1.Visible = False
        '
        'lblSymbol
        '
        Appearance44.TextVAlignAsString = "Middle"
        Me.lblSymbol.Appearance = Appearance44
        Me.lblSymbol.Location = New System.Drawing.Point(567, 27)
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Size = New System.Drawing.Size(100, 23)
        Me.lblSymbol.TabIndex = 22
        Me.lblSymbol.Text = "Symbol"
        Me.lblSymbol.UseAppStyling = False
        Me.lblSymbol.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.lblSymbol.Visible = False
        '
        'BtnSetSymbol
        '
        Me.BtnSetSymbol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSetSymbol.Location = New System.Drawing.Point(791, 32)
        Me.BtnSetSymbol.Name = "BtnSetSymbol"
        Me.BtnSetSymbol.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetSymbol.TabIndex = 21
        Me.BtnSetSymbol.Text = "Set All"
        Me.BtnSetSymbol.UseAppStyling = False
        Me.BtnSetSymbol.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.BtnSetSymbol.Visible = False
        '
        'CBPrices
        '
        Me.CBPrices.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance45.BackColor = System.Drawing.SystemColors.Window
        Appearance45.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.CBPrices.DisplayLayout.Appearance = Appearance45
        UltraGridColumn21.Header.Editor = Nothing
        UltraGridColumn21.Header.VisiblePosition = 0
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn21})
        Me.CBPrices.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.CBPrices.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.CBPrices.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance46.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance46.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.[Vertical]
        Appearance46.BorderColor = System.Drawing.SystemColors.Window
        Me.CBPrices.DisplayLayout.GroupByBox.Appearance = Appearance46
        Appearance47.ForeColor = System.Drawing.SystemColors.GrayText
        Me.CBPrices.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance47
        Me.CBPrices.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance48.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance48.BackColor2 = System.Drawing.SystemColors.Control
        Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance48.ForeColor = System.Drawing.SystemColors.GrayText
        Me.CBPrices.DisplayLayout.GroupByBox.PromptAppearance = Appearance48
        Me.CBPrices.DisplayLayout.MaxColScrollRegions = 1
        Me.CBPrices.DisplayLayout.MaxRowScrollRegions = 1
        Appearance49.BackColor = System.Drawing.SystemColors.Window
        Appearance49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CBPrices.DisplayLayout.Override.ActiveCellAppearance = Appearance49
        Appearance50.BackColor = System.Drawing.SystemColors.Highlight
        Appearance50.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.CBPrices.DisplayLayout.Override.ActiveRowAppearance = Appearance50
        Me.CBPrices.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.CBPrices.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance51.BackColor = System.Drawing.SystemColors.Window
        Me.CBPrices.DisplayLayout.Override.CardAreaAppearance = Appearance51
        Appearance52.BorderColor = System.Drawing.Color.Silver
        Appearance52.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.CBPrices.DisplayLayout.Override.CellAppearance = Appearance52
        Me.CBPrices.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.CBPrices.DisplayLayout.Override.CellPadding = 0
        Appearance53.BackColor = System.Drawing.SystemColors.Control
        Appearance53.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance53.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance53.BorderColor = System.Drawing.SystemColors.Window
        Me.CBPrices.DisplayLayout.Override.GroupByRowAppearance = Appearance53
        Appearance54.TextHAlignAsString = "Left"
        Me.CBPrices.DisplayLayout.Override.HeaderAppearance = Appearance54
        Me.CBPrices.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.CBPrices.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance55.BackColor = System.Drawing.SystemColors.Window
        Appearance55.BorderColor = System.Drawing.Color.Silver
        Me.CBPrices.DisplayLayout.Override.RowAppearance = Appearance55
        Me.CBPrices.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance56.BackColor = System.Drawing.SystemColors.ControlLight
        Me.CBPrices.DisplayLayout.Override.TemplateAddRowAppearance = Appearance56
        Me.CBPrices.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.CBPrices.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.CBPrices.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.CBPrices.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.CBPrices.LimitToList = True
        Me.CBPrices.Location = New System.Drawing.Point(567, 85)
        Me.CBPrices.Name = "CBPrices"
        Me.CBPrices.Size = New System.Drawing.Size(100, 22)
        Me.CBPrices.TabIndex = 19
        Me.CBPrices.Visible = False
        '
        'txtPrice
        '
        Appearance57.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance57.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtPrice.Appearance = Appearance57
        Me.txtPrice.Location = New System.Drawing.Point(675, 85)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(110, 21)
        Me.txtPrice.TabIndex = 18
        Me.txtPrice.UseAppStyling = False
        Me.txtPrice.Visible = False
        '
        'txtqty
        '
        Appearance58.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance58.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.txtqty.Appearance = Appearance58
        Me.txtqty.Location = New System.Drawing.Point(675, 59)
        Me.txtqty.Name = "txtqty"
        Me.txtqty.Size = New System.Drawing.Size(110, 21)
        Me.txtqty.TabIndex = 17
        Me.txtqty.UseAppStyling = False
        Me.txtqty.Visible = False
        '
        'BtnExportExcel
        '
        Me.BtnExportExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnExportExcel.Location = New System.Drawing.Point(943, 33)
        Me.BtnExportExcel.Name = "BtnExportExcel"
        Me.BtnExportExcel.Size = New System.Drawing.Size(141, 23)
        Me.BtnExportExcel.TabIndex = 16
        Me.BtnExportExcel.Text = "Export As Excel"
        Me.BtnExportExcel.UseAppStyling = False
        Me.BtnExportExcel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.BtnExportExcel.Visible = False
        '
        'BtnRelease
        '
        Me.BtnRelease.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance59.BackColor = System.Drawing.Color.LightSkyBlue
        Appearance59.BackColor2 = System.Drawing.Color.LightCyan
        Appearance59.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.BtnRelease.Appearance = Appearance59
        Me.BtnRelease.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnRelease.Location = New System.Drawing.Point(943, 59)
        Me.BtnRelease.Name = "BtnRelease"
        Me.BtnRelease.Size = New System.Drawing.Size(141, 23)
        Me.BtnRelease.TabIndex = 15
        Me.BtnRelease.Text = "Release Basket Orders"
        Me.BtnRelease.UseAppStyling = False
        Me.BtnRelease.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'chkStopScroll
        '
        Me.chkStopScroll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkStopScroll.AutoSize = True
        Me.chkStopScroll.Location = New System.Drawing.Point(397, 11)
        Me.chkStopScroll.Name = "chkStopScroll"
        Me.chkStopScroll.Size = New System.Drawing.Size(102, 17)
        Me.chkStopScroll.TabIndex = 14
        Me.chkStopScroll.Text = "Stop Auto Scroll"
        Me.chkStopScroll.UseVisualStyleBackColor = True
        Me.chkStopScroll.Visible = False
        '
        'btnPause
        '
        Me.btnPause.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPause.Location = New System.Drawing.Point(505, 9)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(51, 23)
        Me.btnPause.TabIndex = 11
        Me.btnPause.Text = "Pause"
        Me.btnPause.Visible = False
        '
        'UltraLabel7
        '
        Appearance60.TextVAlignAsString = "Middle"
        Me.UltraLabel7.Appearance = Appearance60
        Me.UltraLabel7.Location = New System.Drawing.Point(165, 85)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(475, 23)
        Me.UltraLabel7.TabIndex = 10
        Me.UltraLabel7.Text = "[Symbol Alias], [MarketSymbol]  or" & Global.Microsoft.VisualBasic.ChrW(9) & "[ISIN], [" & _
            "MarketSymbol]  or" & Global.Microsoft.VisualBasic.ChrW(9) & "[BloombergCode]"
        Me.UltraLabel7.UseAppStyling = False
        '
        'UltraLabel6
        '
        Appearance61.FontData.BoldAsString = "True"
        Appearance61.TextVAlignAsString = "Middle"
        Me.UltraLabel6.Appearance = Appearance61
        Me.UltraLabel6.Location = New System.Drawing.Point(9, 85)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(150, 23)
        Me.UltraLabel6.TabIndex = 9
        Me.UltraLabel6.Text = "Lookup Tickers to be as :"
        Me.UltraLabel6.UseAppStyling = False
        '
        'UltraLabel5
        '
        Appearance62.TextVAlignAsString = "Middle"
        Me.UltraLabel5.Appearance = Appearance62
        Me.UltraLabel5.Location = New System.Drawing.Point(165, 60)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(423, 23)
        Me.UltraLabel5.TabIndex = 8
        Me.UltraLabel5.Text = "[SubUserID], [CustodianID], [SL], [SL_Limit], [TP], [TP_Limit]"
        Me.UltraLabel5.UseAppStyling = False
        '
        'UltraLabel4
        '
        Appearance63.FontData.BoldAsString = "True"
        Appearance63.TextVAlignAsString = "Middle"
        Me.UltraLabel4.Appearance = Appearance63
        Me.UltraLabel4.Location = New System.Drawing.Point(9, 60)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(126, 23)
        Me.UltraLabel4.TabIndex = 7
        Me.UltraLabel4.Text = "Optional Columns : "
        Me.UltraLabel4.UseAppStyling = False
        '
        'UltraLabel3
        '
        Appearance64.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance64
        Me.UltraLabel3.Location = New System.Drawing.Point(165, 35)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(223, 23)
        Me.UltraLabel3.TabIndex = 6
        Me.UltraLabel3.Text = "[UserID], [BuySell], [Quantity], [Price]"
        Me.UltraLabel3.UseAppStyling = False
        Me.UltraLabel3.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraLabel2
        '
        Appearance65.FontData.BoldAsString = "True"
        Appearance65.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance65
        Me.UltraLabel2.Location = New System.Drawing.Point(9, 35)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(126, 23)
        Me.UltraLabel2.TabIndex = 5
        Me.UltraLabel2.Text = "Mandatory Columns : "
        Me.UltraLabel2.UseAppStyling = False
        '
        'lblFileName
        '
        Appearance66.TextVAlignAsString = "Middle"
        Me.lblFileName.Appearance = Appearance66
        Me.lblFileName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblFileName.Location = New System.Drawing.Point(165, 7)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(322, 23)
        Me.lblFileName.TabIndex = 3
        Me.lblFileName.Text = "No file selected"
        Me.lblFileName.UseAppStyling = False
        '
        'UltraButton1
        '
        Me.UltraButton1.Location = New System.Drawing.Point(6, 7)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(143, 23)
        Me.UltraButton1.TabIndex = 0
        Me.UltraButton1.Text = "Choose File"
        '
        'BtnSendToBasket
        '
        Me.BtnSendToBasket.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance67.BackColor = System.Drawing.Color.LightGreen
        Appearance67.BackColor2 = System.Drawing.Color.LightCyan
        Appearance67.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.BtnSendToBasket.Appearance = Appearance67
        Me.BtnSendToBasket.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSendToBasket.Location = New System.Drawing.Point(943, 85)
        Me.BtnSendToBasket.Name = "BtnSendToBasket"
        Me.BtnSendToBasket.Size = New System.Drawing.Size(141, 23)
        Me.BtnSendToBasket.TabIndex = 2
        Me.BtnSendToBasket.Text = "Send to Basket Orders"
        Me.BtnSendToBasket.UseAppStyling = False
        Me.BtnSendToBasket.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraButton2
        '
        Me.UltraButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraButton2.Location = New System.Drawing.Point(943, 7)
        Me.UltraButton2.Name = "UltraButton2"
        Me.UltraButton2.Size = New System.Drawing.Size(141, 23)
        Me.UltraButton2.TabIndex = 1
        Me.UltraButton2.Text = "Sample : Excel/CSV"
        Me.UltraButton2.UseAppStyling = False
        Me.UltraButton2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'BindingSource1
        '
        Me.BindingSource1.DataSource = GetType(CYBENIX.MassOrders)
        '
        'cbSymbols
        '
        Me.cbSymbols.Location = New System.Drawing.Point(675, 32)
        Me.cbSymbols.MinimumSize = New System.Drawing.Size(0, 22)
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.Size = New System.Drawing.Size(110, 22)
        Me.cbSymbols.TabIndex = 20
        Me.cbSymbols.Visible = False
        '
        'frmMassPlacingOrders
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1099, 550)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMassPlacingOrders"
        Me.Text = "Mass Placing Orders Import"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.Gbox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gbox1.ResumeLayout(False)
        Me.Gbox1.PerformLayout()
        CType(Me.CBPrices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtqty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents BtnSendToBasket As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Gbox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblFileName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnPause As Infragistics.Win.Misc.UltraButton
    Friend WithEvents chkStopScroll As System.Windows.Forms.CheckBox
    Friend WithEvents BtnRelease As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnExportExcel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraGridExcelExporter1 As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetSymbolForAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetPriceForAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetQuantityForAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHideColumnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CBPrices As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents txtPrice As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtqty As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents BtnSetPrices As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnSetQty As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSymbol As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents BtnSetSymbol As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cbSymbols As SymbolTextBox
End Class
End Namespace
