Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddTrigger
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddTrigger))
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.lblName = New Infragistics.Win.Misc.UltraLabel()
        Me.lblname1 = New System.Windows.Forms.Label()
        Me.txtUName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBAlert = New System.Windows.Forms.RadioButton()
        Me.RBOrder = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblAtMkt = New System.Windows.Forms.Label()
        Me.txtOpAmount = New System.Windows.Forms.TextBox()
        Me.CBOperator = New System.Windows.Forms.ComboBox()
        Me.lblOperator = New System.Windows.Forms.Label()
        Me.lblSymbolDisc = New System.Windows.Forms.Label()
        Me.CBOCondition = New System.Windows.Forms.ComboBox()
        Me.lblCondition = New System.Windows.Forms.Label()
        Me.cbSymbols = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.lblSymbol = New System.Windows.Forms.Label()
        Me.CBOExpiration = New System.Windows.Forms.ComboBox()
        Me.txtprice = New System.Windows.Forms.TextBox()
        Me.lblExpiration = New System.Windows.Forms.Label()
        Me.RBLimit = New System.Windows.Forms.RadioButton()
        Me.RBMktVal = New System.Windows.Forms.RadioButton()
        Me.CboCustodian = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.lblqty = New System.Windows.Forms.Label()
        Me.lblCustodian = New System.Windows.Forms.Label()
        Me.RBSell = New System.Windows.Forms.RadioButton()
        Me.RBBuy = New System.Windows.Forms.RadioButton()
        Me.BtnSubmit = New System.Windows.Forms.Button()
        Me.CBOTriggExp = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTriggerExp = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblSendemail = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ChkIgnoreEmail = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.txtUName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboCustodian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.Name = "lblName"
        Me.lblName.Tag = "#/الاسم "
        Me.lblName.UseAppStyling = False
        '
        'lblname1
        '
        resources.ApplyResources(Me.lblname1, "lblname1")
        Me.lblname1.Name = "lblname1"
        '
        'txtUName
        '
        Me.txtUName.AcceptsReturn = True
        Me.txtUName.AcceptsTab = True
        Me.txtUName.AlwaysInEditMode = True
        resources.ApplyResources(Me.txtUName, "txtUName")
        Me.txtUName.Name = "txtUName"
        Me.txtUName.UseAppStyling = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBAlert)
        Me.GroupBox1.Controls.Add(Me.RBOrder)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'RBAlert
        '
        resources.ApplyResources(Me.RBAlert, "RBAlert")
        Me.RBAlert.Name = "RBAlert"
        Me.RBAlert.TabStop = True
        Me.RBAlert.UseVisualStyleBackColor = True
        '
        'RBOrder
        '
        resources.ApplyResources(Me.RBOrder, "RBOrder")
        Me.RBOrder.Name = "RBOrder"
        Me.RBOrder.TabStop = True
        Me.RBOrder.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'lblAtMkt
        '
        resources.ApplyResources(Me.lblAtMkt, "lblAtMkt")
        Me.lblAtMkt.Name = "lblAtMkt"
        '
        'txtOpAmount
        '
        resources.ApplyResources(Me.txtOpAmount, "txtOpAmount")
        Me.txtOpAmount.Name = "txtOpAmount"
        '
        'CBOperator
        '
        Me.CBOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBOperator.FormattingEnabled = True
        Me.CBOperator.Items.AddRange(New Object() {resources.GetString("CBOperator.Items"), resources.GetString("CBOperator.Items1"), resources.GetString("CBOperator.Items2"), resources.GetString("CBOperator.Items3")})
        resources.ApplyResources(Me.CBOperator, "CBOperator")
        Me.CBOperator.Name = "CBOperator"
        '
        'lblOperator
        '
        resources.ApplyResources(Me.lblOperator, "lblOperator")
        Me.lblOperator.Name = "lblOperator"
        '
        'lblSymbolDisc
        '
        Me.lblSymbolDisc.AutoEllipsis = True
        resources.ApplyResources(Me.lblSymbolDisc, "lblSymbolDisc")
        Me.lblSymbolDisc.Name = "lblSymbolDisc"
        '
        'CBOCondition
        '
        Me.CBOCondition.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBOCondition.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBOCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBOCondition.FormattingEnabled = True
        Me.CBOCondition.Items.AddRange(New Object() {resources.GetString("CBOCondition.Items"), resources.GetString("CBOCondition.Items1"), resources.GetString("CBOCondition.Items2"), resources.GetString("CBOCondition.Items3"), resources.GetString("CBOCondition.Items4"), resources.GetString("CBOCondition.Items5"), resources.GetString("CBOCondition.Items6"), resources.GetString("CBOCondition.Items7"), resources.GetString("CBOCondition.Items8")})
        resources.ApplyResources(Me.CBOCondition, "CBOCondition")
        Me.CBOCondition.Name = "CBOCondition"
        '
        'lblCondition
        '
        resources.ApplyResources(Me.lblCondition, "lblCondition")
        Me.lblCondition.Name = "lblCondition"
        '
        'cbSymbols
        '
        Me.cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        resources.ApplyResources(Me.cbSymbols, "cbSymbols")
        Me.cbSymbols.AutoSuggestFilterMode = Infragistics.Win.AutoSuggestFilterMode.StartsWith
        Appearance4.BackColor = System.Drawing.Color.White
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.Appearance = Appearance4
        Me.cbSymbols.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance5.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance5.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance5.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonAppearance = Appearance5
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance6.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Appearance = Appearance6
        UltraGridBand1.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.cbSymbols.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance9.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance9.FontData.Name = resources.GetString("resource.Name")
        Appearance9.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance9.ForeColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.CaptionAppearance = Appearance9
        Appearance10.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        Appearance10.FontData.Name = resources.GetString("resource.Name1")
        Appearance10.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        Appearance10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance10.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance10.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.GroupByBox.Appearance = Appearance10
        Me.cbSymbols.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Appearance12.BorderColor = System.Drawing.Color.Transparent
        Appearance12.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        Appearance12.FontData.Name = resources.GetString("resource.Name2")
        Me.cbSymbols.DisplayLayout.Override.CellAppearance = Appearance12
        Appearance13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance13.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance13.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.CellButtonAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.cbSymbols.DisplayLayout.Override.FilterCellAppearance = Appearance14
        Appearance15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance15.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.cbSymbols.DisplayLayout.Override.FilterClearButtonAppearance = Appearance15
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance16.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.cbSymbols.DisplayLayout.Override.FilterRowPromptAppearance = Appearance16
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance17.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        Appearance17.FontData.Name = resources.GetString("resource.Name3")
        Appearance17.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        Appearance17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance17.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        Appearance17.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols.DisplayLayout.Override.HeaderAppearance = Appearance17
        Me.cbSymbols.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance18.BackColor = System.Drawing.Color.Lavender
        Me.cbSymbols.DisplayLayout.Override.RowAlternateAppearance = Appearance18
        Appearance19.BorderColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.RowAppearance = Appearance19
        Appearance20.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Override.RowSelectorAppearance = Appearance20
        Appearance21.BorderColor = System.Drawing.Color.Transparent
        Appearance21.ForeColor = System.Drawing.Color.Black
        Me.cbSymbols.DisplayLayout.Override.SelectedCellAppearance = Appearance21
        Appearance22.BorderColor = System.Drawing.Color.Transparent
        Appearance22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance22.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance22.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.SelectedRowAppearance = Appearance22
        Appearance23.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance23.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.Appearance = Appearance23
        Appearance24.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook1.AppearanceHorizontal = Appearance24
        Appearance25.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance25.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.AppearanceVertical = Appearance25
        Appearance26.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance26
        Appearance27.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance27.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.TrackAppearanceVertical = Appearance27
        Me.cbSymbols.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.cbSymbols.DisplayMember = "Symbol"
        Me.cbSymbols.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Binary
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.UseAppStyling = False
        Me.cbSymbols.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblSymbol
        '
        resources.ApplyResources(Me.lblSymbol, "lblSymbol")
        Me.lblSymbol.Name = "lblSymbol"
        '
        'CBOExpiration
        '
        Me.CBOExpiration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBOExpiration.FormattingEnabled = True
        Me.CBOExpiration.Items.AddRange(New Object() {resources.GetString("CBOExpiration.Items"), resources.GetString("CBOExpiration.Items1")})
        resources.ApplyResources(Me.CBOExpiration, "CBOExpiration")
        Me.CBOExpiration.Name = "CBOExpiration"
        '
        'txtprice
        '
        resources.ApplyResources(Me.txtprice, "txtprice")
        Me.txtprice.Name = "txtprice"
        '
        'lblExpiration
        '
        resources.ApplyResources(Me.lblExpiration, "lblExpiration")
        Me.lblExpiration.Name = "lblExpiration"
        '
        'RBLimit
        '
        resources.ApplyResources(Me.RBLimit, "RBLimit")
        Me.RBLimit.Name = "RBLimit"
        Me.RBLimit.TabStop = True
        Me.RBLimit.UseVisualStyleBackColor = True
        '
        'RBMktVal
        '
        resources.ApplyResources(Me.RBMktVal, "RBMktVal")
        Me.RBMktVal.Name = "RBMktVal"
        Me.RBMktVal.TabStop = True
        Me.RBMktVal.UseVisualStyleBackColor = True
        '
        'CboCustodian
        '
        Me.CboCustodian.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance28.BackColor = System.Drawing.Color.White
        Appearance28.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.Appearance = Appearance28
        Me.CboCustodian.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance29.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance29.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance29.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonAppearance = Appearance29
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance30.BackColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.Appearance = Appearance30
        UltraGridBand2.AutoPreviewEnabled = True
        UltraGridBand2.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.CboCustodian.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Appearance31.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance31.FontData.BoldAsString = resources.GetString("resource.BoldAsString4")
        Appearance31.FontData.Name = resources.GetString("resource.Name4")
        Appearance31.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints3"), Single)
        Appearance31.ForeColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.CaptionAppearance = Appearance31
        Appearance32.FontData.BoldAsString = resources.GetString("resource.BoldAsString5")
        Appearance32.FontData.Name = resources.GetString("resource.Name5")
        Appearance32.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints4"), Single)
        Appearance32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance32.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance32.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.GroupByBox.Appearance = Appearance32
        Me.CboCustodian.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance33.BackColor = System.Drawing.Color.Transparent
        Me.CboCustodian.DisplayLayout.Override.CardAreaAppearance = Appearance33
        Appearance34.BorderColor = System.Drawing.Color.Transparent
        Appearance34.FontData.BoldAsString = resources.GetString("resource.BoldAsString6")
        Appearance34.FontData.Name = resources.GetString("resource.Name6")
        Me.CboCustodian.DisplayLayout.Override.CellAppearance = Appearance34
        Appearance35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance35.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance35.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.Override.CellButtonAppearance = Appearance35
        Appearance36.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CboCustodian.DisplayLayout.Override.FilterCellAppearance = Appearance36
        Appearance37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance37.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.CboCustodian.DisplayLayout.Override.FilterClearButtonAppearance = Appearance37
        Appearance38.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance38.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.CboCustodian.DisplayLayout.Override.FilterRowPromptAppearance = Appearance38
        Appearance39.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance39.FontData.BoldAsString = resources.GetString("resource.BoldAsString7")
        Appearance39.FontData.Name = resources.GetString("resource.Name7")
        Appearance39.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints5"), Single)
        Appearance39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance39.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        Appearance39.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.CboCustodian.DisplayLayout.Override.HeaderAppearance = Appearance39
        Me.CboCustodian.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance40.BackColor = System.Drawing.Color.Lavender
        Me.CboCustodian.DisplayLayout.Override.RowAlternateAppearance = Appearance40
        Appearance41.BorderColor = System.Drawing.Color.Transparent
        Me.CboCustodian.DisplayLayout.Override.RowAppearance = Appearance41
        Me.CboCustodian.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance42.BackColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.Override.RowSelectorAppearance = Appearance42
        Appearance43.BorderColor = System.Drawing.Color.Transparent
        Appearance43.ForeColor = System.Drawing.Color.Black
        Me.CboCustodian.DisplayLayout.Override.SelectedCellAppearance = Appearance43
        Appearance44.BorderColor = System.Drawing.Color.Transparent
        Appearance44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance44.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance44.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.Override.SelectedRowAppearance = Appearance44
        Appearance45.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance45.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance51.Appearance = Appearance45
        Appearance46.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        Appearance51.AppearanceHorizontal = Appearance46
        Appearance47.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance47.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance51.AppearanceVertical = Appearance47
        Appearance48.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        Appearance51.TrackAppearanceHorizontal = Appearance48
        Appearance49.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance49.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance51.TrackAppearanceVertical = Appearance49
        Me.CboCustodian.DisplayLayout.ScrollBarLook = Appearance51
        Me.CboCustodian.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.CboCustodian.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        resources.ApplyResources(Me.CboCustodian, "CboCustodian")
        Me.CboCustodian.Name = "CboCustodian"
        Me.CboCustodian.TabStop = False
        Me.CboCustodian.UseAppStyling = False
        '
        'txtQty
        '
        resources.ApplyResources(Me.txtQty, "txtQty")
        Me.txtQty.Name = "txtQty"
        '
        'lblqty
        '
        resources.ApplyResources(Me.lblqty, "lblqty")
        Me.lblqty.Name = "lblqty"
        '
        'lblCustodian
        '
        resources.ApplyResources(Me.lblCustodian, "lblCustodian")
        Me.lblCustodian.Name = "lblCustodian"
        '
        'RBSell
        '
        resources.ApplyResources(Me.RBSell, "RBSell")
        Me.RBSell.Name = "RBSell"
        Me.RBSell.TabStop = True
        Me.RBSell.UseVisualStyleBackColor = True
        '
        'RBBuy
        '
        resources.ApplyResources(Me.RBBuy, "RBBuy")
        Me.RBBuy.Name = "RBBuy"
        Me.RBBuy.TabStop = True
        Me.RBBuy.UseVisualStyleBackColor = True
        '
        'BtnSubmit
        '
        Me.BtnSubmit.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BtnSubmit, "BtnSubmit")
        Me.BtnSubmit.Name = "BtnSubmit"
        Me.BtnSubmit.UseVisualStyleBackColor = False
        '
        'CBOTriggExp
        '
        Me.CBOTriggExp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBOTriggExp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBOTriggExp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBOTriggExp.FormattingEnabled = True
        Me.CBOTriggExp.Items.AddRange(New Object() {resources.GetString("CBOTriggExp.Items"), resources.GetString("CBOTriggExp.Items1"), resources.GetString("CBOTriggExp.Items2"), resources.GetString("CBOTriggExp.Items3"), resources.GetString("CBOTriggExp.Items4"), resources.GetString("CBOTriggExp.Items5")})
        resources.ApplyResources(Me.CBOTriggExp, "CBOTriggExp")
        Me.CBOTriggExp.Name = "CBOTriggExp"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblTriggerExp
        '
        resources.ApplyResources(Me.lblTriggerExp, "lblTriggerExp")
        Me.lblTriggerExp.Name = "lblTriggerExp"
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        '
        'lblSendemail
        '
        resources.ApplyResources(Me.lblSendemail, "lblSendemail")
        Me.lblSendemail.Name = "lblSendemail"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ChkIgnoreEmail)
        Me.GroupBox4.Controls.Add(Me.lblSendemail)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.txtEmail)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'ChkIgnoreEmail
        '
        resources.ApplyResources(Me.ChkIgnoreEmail, "ChkIgnoreEmail")
        Me.ChkIgnoreEmail.Name = "ChkIgnoreEmail"
        Me.ChkIgnoreEmail.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBOTriggExp)
        Me.GroupBox2.Controls.Add(Me.txtOpAmount)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.CBOperator)
        Me.GroupBox2.Controls.Add(Me.lblCondition)
        Me.GroupBox2.Controls.Add(Me.lblTriggerExp)
        Me.GroupBox2.Controls.Add(Me.lblOperator)
        Me.GroupBox2.Controls.Add(Me.CBOCondition)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.CBOExpiration)
        Me.GroupBox3.Controls.Add(Me.lblSymbolDisc)
        Me.GroupBox3.Controls.Add(Me.lblExpiration)
        Me.GroupBox3.Controls.Add(Me.CboCustodian)
        Me.GroupBox3.Controls.Add(Me.cbSymbols)
        Me.GroupBox3.Controls.Add(Me.txtprice)
        Me.GroupBox3.Controls.Add(Me.lblSymbol)
        Me.GroupBox3.Controls.Add(Me.lblAtMkt)
        Me.GroupBox3.Controls.Add(Me.lblCustodian)
        Me.GroupBox3.Controls.Add(Me.txtQty)
        Me.GroupBox3.Controls.Add(Me.lblqty)
        Me.GroupBox3.Controls.Add(Me.RBLimit)
        Me.GroupBox3.Controls.Add(Me.RBMktVal)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RBSell)
        Me.GroupBox5.Controls.Add(Me.RBBuy)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'AddTrigger
        '
        Me.AcceptButton = Me.BtnSubmit
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnSubmit)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.txtUName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblname1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "AddTrigger"
        Me.TopMost = True
        CType(Me.txtUName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboCustodian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblname1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBAlert As System.Windows.Forms.RadioButton
    Friend WithEvents RBOrder As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblSymbol As System.Windows.Forms.Label
    Friend WithEvents lblSymbolDisc As System.Windows.Forms.Label
    Friend WithEvents CBOCondition As System.Windows.Forms.ComboBox
    Friend WithEvents lblCondition As System.Windows.Forms.Label
    Friend WithEvents cbSymbols As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents txtOpAmount As System.Windows.Forms.TextBox
    Friend WithEvents CBOperator As System.Windows.Forms.ComboBox
    Friend WithEvents lblOperator As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblExpiration As System.Windows.Forms.Label
    Friend WithEvents txtprice As System.Windows.Forms.TextBox
    Friend WithEvents RBLimit As System.Windows.Forms.RadioButton
    Friend WithEvents RBMktVal As System.Windows.Forms.RadioButton
    Friend WithEvents lblCustodian As System.Windows.Forms.Label
    Friend WithEvents CBOExpiration As System.Windows.Forms.ComboBox
    Friend WithEvents CboCustodian As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents BtnSubmit As System.Windows.Forms.Button
    Friend WithEvents lblTriggerExp As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblSendemail As System.Windows.Forms.Label
    Friend WithEvents txtUName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RBSell As System.Windows.Forms.RadioButton
    Friend WithEvents RBBuy As System.Windows.Forms.RadioButton
    Friend WithEvents lblqty As System.Windows.Forms.Label
    Friend WithEvents lblAtMkt As System.Windows.Forms.Label
    Friend WithEvents CBOTriggExp As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkIgnoreEmail As System.Windows.Forms.CheckBox
End Class
End Namespace
