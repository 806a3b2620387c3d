Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sniperConsole
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook2 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sniperConsole))
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook3 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.chkclear = New System.Windows.Forms.CheckBox()
        Me.chkMarketValue = New System.Windows.Forms.CheckBox()
        Me.cmdSubmit = New System.Windows.Forms.Button()
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.cbSymbols = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cboDays = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Switch = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.chkConfirm = New System.Windows.Forms.CheckBox()
        Me.txtPrice = New Demo.PlaceholderTextBox()
        Me.txtqty = New Demo.PlaceholderTextBox()
        Me.txtUName = New Demo.PlaceholderTextBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.cboInst = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboUsers = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.DsCustodian = New CYBENIX.DsCustodian()
        Me.DsCustodianBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DtCustodiansBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CboCustodian = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.TickerRow21 = New TickerRow4()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboInst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsCustodian, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsCustodianBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtCustodiansBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboCustodian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 35)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 20)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "B"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(37, 35)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 20)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "S"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'chkclear
        '
        Me.chkclear.AutoSize = True
        Me.chkclear.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkclear.Location = New System.Drawing.Point(143, 66)
        Me.chkclear.Name = "chkclear"
        Me.chkclear.Size = New System.Drawing.Size(112, 15)
        Me.chkclear.TabIndex = 9
        Me.chkclear.TabStop = False
        Me.chkclear.Text = "Clear Q/P on success"
        Me.chkclear.UseVisualStyleBackColor = True
        '
        'chkMarketValue
        '
        Me.chkMarketValue.AutoSize = True
        Me.chkMarketValue.Location = New System.Drawing.Point(333, 13)
        Me.chkMarketValue.Name = "chkMarketValue"
        Me.chkMarketValue.Size = New System.Drawing.Size(46, 17)
        Me.chkMarketValue.TabIndex = 4
        Me.chkMarketValue.Text = "MKT"
        Me.chkMarketValue.UseVisualStyleBackColor = True
        '
        'cmdSubmit
        '
        Me.cmdSubmit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSubmit.Location = New System.Drawing.Point(333, 33)
        Me.cmdSubmit.Name = "cmdSubmit"
        Me.cmdSubmit.Size = New System.Drawing.Size(67, 22)
        Me.cmdSubmit.TabIndex = 7
        Me.cmdSubmit.Text = "Submit"
        Me.cmdSubmit.UseVisualStyleBackColor = True
        '
        'lblmsg
        '
        Me.lblmsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblmsg.Location = New System.Drawing.Point(406, 1)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(169, 86)
        Me.lblmsg.TabIndex = 9
        Me.lblmsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbSymbols
        '
        Me.cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        Me.cbSymbols.AutoSize = False
        Me.cbSymbols.AutoSuggestFilterMode = Infragistics.Win.AutoSuggestFilterMode.StartsWith
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.Appearance = Appearance1
        Me.cbSymbols.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance2.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance2.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonAppearance = Appearance2
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3DSquare
        Appearance3.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Appearance = Appearance3
        UltraGridBand1.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.cbSymbols.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Trebuchet MS"
        Appearance6.FontData.SizeInPoints = 9.0!
        Appearance6.ForeColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.CaptionAppearance = Appearance6
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Trebuchet MS"
        Appearance4.FontData.SizeInPoints = 10.0!
        Appearance4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance4.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance4.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.GroupByBox.Appearance = Appearance4
        Me.cbSymbols.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3DSquare
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.CardAreaAppearance = Appearance5
        Appearance7.BorderColor = System.Drawing.Color.Transparent
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.FontData.Name = "Verdana"
        Me.cbSymbols.DisplayLayout.Override.CellAppearance = Appearance7
        Appearance8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance8.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance8.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.CellButtonAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.cbSymbols.DisplayLayout.Override.FilterCellAppearance = Appearance9
        Appearance10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance10.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.cbSymbols.DisplayLayout.Override.FilterClearButtonAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance11.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols.DisplayLayout.Override.FilterRowPromptAppearance = Appearance11
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.FontData.Name = "Trebuchet MS"
        Appearance12.FontData.SizeInPoints = 10.0!
        Appearance12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance12.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        Appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.cbSymbols.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.cbSymbols.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance13.BackColor = System.Drawing.Color.Lavender
        Me.cbSymbols.DisplayLayout.Override.RowAlternateAppearance = Appearance13
        Appearance14.BorderColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.RowAppearance = Appearance14
        Appearance15.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Override.RowSelectorAppearance = Appearance15
        Appearance16.BorderColor = System.Drawing.Color.Transparent
        Appearance16.ForeColor = System.Drawing.Color.Black
        Me.cbSymbols.DisplayLayout.Override.SelectedCellAppearance = Appearance16
        Appearance17.BorderColor = System.Drawing.Color.Transparent
        Appearance17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance17.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance17.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.SelectedRowAppearance = Appearance17
        Appearance18.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance18.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook2.Appearance = Appearance18
        Appearance19.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook2.AppearanceHorizontal = Appearance19
        Appearance20.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance20.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook2.AppearanceVertical = Appearance20
        Appearance21.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook2.TrackAppearanceHorizontal = Appearance21
        Appearance22.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance22.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook2.TrackAppearanceVertical = Appearance22
        Me.cbSymbols.DisplayLayout.ScrollBarLook = ScrollBarLook2
        Me.cbSymbols.DisplayMember = "Symbol"
        Me.cbSymbols.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Binary
        Me.cbSymbols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbSymbols.Location = New System.Drawing.Point(74, 9)
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.Size = New System.Drawing.Size(109, 20)
        Me.cbSymbols.TabIndex = 1
        Me.cbSymbols.UseAppStyling = False
        Me.cbSymbols.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'cboDays
        '
        Appearance35.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance35.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.cboDays.Appearance = Appearance35
        Me.cboDays.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Me.cboDays.DropDownListWidth = 150
        Me.cboDays.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboDays.Location = New System.Drawing.Point(307, 89)
        Me.cboDays.Name = "cboDays"
        Me.cboDays.Size = New System.Drawing.Size(134, 22)
        Me.cboDays.TabIndex = 13
        Me.cboDays.UseAppStyling = False
        Me.cboDays.Visible = False
        '
        'Switch
        '
        Me.Switch.AutoSize = True
        Me.Switch.BorderShadowColor = System.Drawing.Color.Empty
        Me.Switch.Image = resources.GetObject("Switch.Image")
        Me.Switch.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.Switch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Switch.Location = New System.Drawing.Point(333, 57)
        Me.Switch.Name = "Switch"
        Me.Switch.Size = New System.Drawing.Size(71, 30)
        Me.Switch.TabIndex = 107
        '
        'chkConfirm
        '
        Me.chkConfirm.AutoSize = True
        Me.chkConfirm.Checked = True
        Me.chkConfirm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConfirm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConfirm.Location = New System.Drawing.Point(3, 66)
        Me.chkConfirm.Name = "chkConfirm"
        Me.chkConfirm.Size = New System.Drawing.Size(106, 17)
        Me.chkConfirm.TabIndex = 8
        Me.chkConfirm.TabStop = False
        Me.chkConfirm.Text = "Check to confirm"
        Me.chkConfirm.UseVisualStyleBackColor = True
        '
        'txtPrice
        '
        Me.txtPrice.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.txtPrice.ForeColor = System.Drawing.Color.Black
        Me.txtPrice.Location = New System.Drawing.Point(259, 9)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.PlaceholderText = "Price"
        Me.txtPrice.Size = New System.Drawing.Size(68, 20)
        Me.txtPrice.TabIndex = 3
        '
        'txtqty
        '
        Me.txtqty.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.txtqty.ForeColor = System.Drawing.Color.Black
        Me.txtqty.Location = New System.Drawing.Point(189, 9)
        Me.txtqty.Name = "txtqty"
        Me.txtqty.PlaceholderText = "Qty"
        Me.txtqty.Size = New System.Drawing.Size(68, 20)
        Me.txtqty.TabIndex = 2
        '
        'txtUName
        '
        Me.txtUName.AcceptsReturn = True
        Me.txtUName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.txtUName.ForeColor = System.Drawing.Color.Black
        Me.txtUName.Location = New System.Drawing.Point(3, 9)
        Me.txtUName.Name = "txtUName"
        Me.txtUName.PlaceholderText = "Acc#"
        Me.txtUName.Size = New System.Drawing.Size(67, 20)
        Me.txtUName.TabIndex = 0
        '
        'BackgroundWorker1
        '
        '
        'cboInst
        '
        Me.cboInst.DropDownListWidth = 120
        Me.cboInst.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboInst.Location = New System.Drawing.Point(3, 32)
        Me.cboInst.Name = "cboInst"
        Me.cboInst.Size = New System.Drawing.Size(138, 22)
        Me.cboInst.TabIndex = 5
        Me.cboInst.UseAppStyling = False
        '
        'cboUsers
        '
        Appearance36.BackColorDisabled = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Appearance36.BackColorDisabled2 = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.cboUsers.Appearance = Appearance36
        Me.cboUsers.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Me.cboUsers.DisplayMember = "Username"
        Me.cboUsers.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cboUsers.DropDownListWidth = 100
        Me.cboUsers.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboUsers.Location = New System.Drawing.Point(3, 8)
        Me.cboUsers.Name = "cboUsers"
        Me.cboUsers.Size = New System.Drawing.Size(67, 22)
        Me.cboUsers.TabIndex = 0
        Me.cboUsers.UseAppStyling = False
        Me.cboUsers.ValueMember = "UserId"
        '
        'DsCustodian
        '
        Me.DsCustodian.DataSetName = "DsCustodian"
        Me.DsCustodian.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsCustodianBindingSource
        '
        Me.DsCustodianBindingSource.DataSource = Me.DsCustodian
        Me.DsCustodianBindingSource.Position = 0
        '
        'DtCustodiansBindingSource
        '
        Me.DtCustodiansBindingSource.DataMember = "DtCustodians"
        '
        'CboCustodian
        '
        Me.CboCustodian.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance47.BackColor = System.Drawing.Color.White
        Appearance47.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.Appearance = Appearance47
        Me.CboCustodian.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance48.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance48.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance48.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonAppearance = Appearance48
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3DSquare
        Appearance23.BackColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.Appearance = Appearance23
        UltraGridBand2.AutoPreviewEnabled = True
        UltraGridBand2.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.CboCustodian.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Appearance24.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance24.FontData.BoldAsString = "True"
        Appearance24.FontData.Name = "Trebuchet MS"
        Appearance24.FontData.SizeInPoints = 9.0!
        Appearance24.ForeColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.CaptionAppearance = Appearance24
        Appearance25.FontData.BoldAsString = "True"
        Appearance25.FontData.Name = "Trebuchet MS"
        Appearance25.FontData.SizeInPoints = 10.0!
        Appearance25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance25.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance25.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.GroupByBox.Appearance = Appearance25
        Me.CboCustodian.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3DSquare
        Appearance32.BackColor = System.Drawing.Color.Transparent
        Me.CboCustodian.DisplayLayout.Override.CardAreaAppearance = Appearance32
        Appearance33.BorderColor = System.Drawing.Color.Transparent
        Appearance33.FontData.BoldAsString = "True"
        Appearance33.FontData.Name = "Verdana"
        Me.CboCustodian.DisplayLayout.Override.CellAppearance = Appearance33
        Appearance37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance37.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance37.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.Override.CellButtonAppearance = Appearance37
        Appearance38.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CboCustodian.DisplayLayout.Override.FilterCellAppearance = Appearance38
        Appearance39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance39.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.CboCustodian.DisplayLayout.Override.FilterClearButtonAppearance = Appearance39
        Appearance40.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance40.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.CboCustodian.DisplayLayout.Override.FilterRowPromptAppearance = Appearance40
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance41.FontData.BoldAsString = "True"
        Appearance41.FontData.Name = "Trebuchet MS"
        Appearance41.FontData.SizeInPoints = 10.0!
        Appearance41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance41.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        Appearance41.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.CboCustodian.DisplayLayout.Override.HeaderAppearance = Appearance41
        Me.CboCustodian.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance42.BackColor = System.Drawing.Color.Lavender
        Me.CboCustodian.DisplayLayout.Override.RowAlternateAppearance = Appearance42
        Appearance43.BorderColor = System.Drawing.Color.Transparent
        Me.CboCustodian.DisplayLayout.Override.RowAppearance = Appearance43
        Me.CboCustodian.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance44.BackColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.Override.RowSelectorAppearance = Appearance44
        Appearance45.BorderColor = System.Drawing.Color.Transparent
        Appearance45.ForeColor = System.Drawing.Color.Black
        Me.CboCustodian.DisplayLayout.Override.SelectedCellAppearance = Appearance45
        Appearance26.BorderColor = System.Drawing.Color.Transparent
        Appearance26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance26.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance26.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.Override.SelectedRowAppearance = Appearance26
        Appearance27.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance27.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook3.Appearance = Appearance27
        Appearance28.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook3.AppearanceHorizontal = Appearance28
        Appearance29.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance29.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook3.AppearanceVertical = Appearance29
        Appearance30.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook3.TrackAppearanceHorizontal = Appearance30
        Appearance31.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance31.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook3.TrackAppearanceVertical = Appearance31
        Me.CboCustodian.DisplayLayout.ScrollBarLook = ScrollBarLook3
        Me.CboCustodian.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.CboCustodian.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.CboCustodian.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CboCustodian.Location = New System.Drawing.Point(201, 32)
        Me.CboCustodian.Name = "CboCustodian"
        Me.CboCustodian.Size = New System.Drawing.Size(126, 23)
        Me.CboCustodian.TabIndex = 6
        Me.CboCustodian.TabStop = False
        Me.CboCustodian.UseAppStyling = False
        '
        'UltraLabel1
        '
        Me.UltraLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UltraLabel1.Location = New System.Drawing.Point(143, 36)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(63, 18)
        Me.UltraLabel1.TabIndex = 112
        Me.UltraLabel1.Text = "Custodian"
        Me.UltraLabel1.UseAppStyling = False
        '
        'TickerRow21
        '
        Me.TickerRow21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TickerRow21.Location = New System.Drawing.Point(-1, 89)
        Me.TickerRow21.Name = "TickerRow21"
        Me.TickerRow21.Size = New System.Drawing.Size(576, 44)
        Me.TickerRow21.TabIndex = 109
        Me.TickerRow21.TabStop = False
        Me.TickerRow21.Tag = "هلا"
        '
        'sniperConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.RosyBrown
        Me.Controls.Add(Me.CboCustodian)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.cboUsers)
        Me.Controls.Add(Me.TickerRow21)
        Me.Controls.Add(Me.cboInst)
        Me.Controls.Add(Me.chkConfirm)
        Me.Controls.Add(Me.Switch)
        Me.Controls.Add(Me.cboDays)
        Me.Controls.Add(Me.cbSymbols)
        Me.Controls.Add(Me.lblmsg)
        Me.Controls.Add(Me.cmdSubmit)
        Me.Controls.Add(Me.chkMarketValue)
        Me.Controls.Add(Me.chkclear)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtPrice)
        Me.Controls.Add(Me.txtqty)
        Me.Controls.Add(Me.txtUName)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "sniperConsole"
        Me.Size = New System.Drawing.Size(579, 136)
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboInst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsCustodian, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsCustodianBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtCustodiansBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboCustodian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtUName As Demo.PlaceholderTextBox
    Friend WithEvents txtqty As Demo.PlaceholderTextBox
    Friend WithEvents txtPrice As Demo.PlaceholderTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkclear As System.Windows.Forms.CheckBox
    Friend WithEvents chkMarketValue As System.Windows.Forms.CheckBox
    Friend WithEvents lblmsg As System.Windows.Forms.Label
    Friend WithEvents cbSymbols As Infragistics.Win.UltraWinGrid.UltraCombo
    Public WithEvents cmdSubmit As System.Windows.Forms.Button
    Friend WithEvents cboDays As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Switch As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents chkConfirm As System.Windows.Forms.CheckBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents cboInst As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents TickerRow21 As TickerRow4
    Friend WithEvents cboUsers As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents DsCustodian As DsCustodian
    Friend WithEvents DsCustodianBindingSource As BindingSource
    Friend WithEvents DtCustodiansBindingSource As BindingSource
    Friend WithEvents CboCustodian As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
End Class
End Namespace
