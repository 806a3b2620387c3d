Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMngOrderFilter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMngOrderFilter))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ExtendedWebBrowser1 = New ExtendedWebBrowser2.ExtendedWebBrowser()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ChkModified = New System.Windows.Forms.CheckBox()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.lblBasketOrders = New System.Windows.Forms.Label()
        Me.lblExpiry = New System.Windows.Forms.Label()
        Me.CBBasketOrders = New System.Windows.Forms.ComboBox()
        Me.CBExpity = New System.Windows.Forms.ComboBox()
        Me.CBQty = New System.Windows.Forms.ComboBox()
        Me.CBCustodian = New System.Windows.Forms.ComboBox()
        Me.CBInstructionType = New System.Windows.Forms.ComboBox()
        Me.lblQuantity = New System.Windows.Forms.Label()
        Me.lblCustodian = New System.Windows.Forms.Label()
        Me.lblInstructionType = New System.Windows.Forms.Label()
        Me.ChkShowOrdersPL = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmoOrderType = New System.Windows.Forms.ComboBox()
        Me.BtnFilter = New System.Windows.Forms.Button()
        Me.chkAllSuspended = New System.Windows.Forms.CheckBox()
        Me.chkAllPending = New System.Windows.Forms.CheckBox()
        Me.chkCompleted = New System.Windows.Forms.CheckBox()
        Me.chkExpired = New System.Windows.Forms.CheckBox()
        Me.chkRejected = New System.Windows.Forms.CheckBox()
        Me.chkCancelled = New System.Windows.Forms.CheckBox()
        Me.chkSuspended = New System.Windows.Forms.CheckBox()
        Me.chkPending = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkLimitToMargin = New System.Windows.Forms.CheckBox()
        Me.lblOrderType = New System.Windows.Forms.Label()
        Me.cbSymbols = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.comboSortType = New System.Windows.Forms.ComboBox()
        Me.txtCutomerId = New System.Windows.Forms.TextBox()
        Me.lblCustomerID = New System.Windows.Forms.Label()
        Me.lblSymbol = New System.Windows.Forms.Label()
        Me.lblSortType = New System.Windows.Forms.Label()
        Me.lblPlacedBy = New System.Windows.Forms.Label()
        Me.CMAssociBroker = New System.Windows.Forms.ComboBox()
        Me.combPlacedBy = New System.Windows.Forms.ComboBox()
        Me.txtOrderID = New System.Windows.Forms.TextBox()
        Me.combMarket = New System.Windows.Forms.ComboBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblAssocBroker = New System.Windows.Forms.Label()
        Me.lblMarkets = New System.Windows.Forms.Label()
        Me.lblDFrom = New System.Windows.Forms.Label()
        Me.lblDTO = New System.Windows.Forms.Label()
        Me.lblOrderID = New System.Windows.Forms.Label()
        Me.BKGetData = New System.ComponentModel.BackgroundWorker()
        Me.CBSecurityTypes = New System.Windows.Forms.ComboBox()
        Me.lblSecTypes = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.ExtendedWebBrowser1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ExtendedWebBrowser1
        '
        resources.ApplyResources(Me.ExtendedWebBrowser1, "ExtendedWebBrowser1")
        Me.ExtendedWebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.ExtendedWebBrowser1.Name = "ExtendedWebBrowser1"
        Me.ExtendedWebBrowser1.ScriptErrorsSuppressed = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblSecTypes)
        Me.Panel1.Controls.Add(Me.CBSecurityTypes)
        Me.Panel1.Controls.Add(Me.ChkModified)
        Me.Panel1.Controls.Add(Me.txtQty)
        Me.Panel1.Controls.Add(Me.lblBasketOrders)
        Me.Panel1.Controls.Add(Me.lblExpiry)
        Me.Panel1.Controls.Add(Me.CBBasketOrders)
        Me.Panel1.Controls.Add(Me.CBExpity)
        Me.Panel1.Controls.Add(Me.CBQty)
        Me.Panel1.Controls.Add(Me.CBCustodian)
        Me.Panel1.Controls.Add(Me.CBInstructionType)
        Me.Panel1.Controls.Add(Me.lblQuantity)
        Me.Panel1.Controls.Add(Me.lblCustodian)
        Me.Panel1.Controls.Add(Me.lblInstructionType)
        Me.Panel1.Controls.Add(Me.ChkShowOrdersPL)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.cmoOrderType)
        Me.Panel1.Controls.Add(Me.BtnFilter)
        Me.Panel1.Controls.Add(Me.chkAllSuspended)
        Me.Panel1.Controls.Add(Me.chkAllPending)
        Me.Panel1.Controls.Add(Me.chkCompleted)
        Me.Panel1.Controls.Add(Me.chkExpired)
        Me.Panel1.Controls.Add(Me.chkRejected)
        Me.Panel1.Controls.Add(Me.chkCancelled)
        Me.Panel1.Controls.Add(Me.chkSuspended)
        Me.Panel1.Controls.Add(Me.chkPending)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.chkLimitToMargin)
        Me.Panel1.Controls.Add(Me.lblOrderType)
        Me.Panel1.Controls.Add(Me.cbSymbols)
        Me.Panel1.Controls.Add(Me.comboSortType)
        Me.Panel1.Controls.Add(Me.txtCutomerId)
        Me.Panel1.Controls.Add(Me.lblCustomerID)
        Me.Panel1.Controls.Add(Me.lblSymbol)
        Me.Panel1.Controls.Add(Me.lblSortType)
        Me.Panel1.Controls.Add(Me.lblPlacedBy)
        Me.Panel1.Controls.Add(Me.CMAssociBroker)
        Me.Panel1.Controls.Add(Me.combPlacedBy)
        Me.Panel1.Controls.Add(Me.txtOrderID)
        Me.Panel1.Controls.Add(Me.combMarket)
        Me.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.lblAssocBroker)
        Me.Panel1.Controls.Add(Me.lblMarkets)
        Me.Panel1.Controls.Add(Me.lblDFrom)
        Me.Panel1.Controls.Add(Me.lblDTO)
        Me.Panel1.Controls.Add(Me.lblOrderID)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ChkModified
        '
        resources.ApplyResources(Me.ChkModified, "ChkModified")
        Me.ChkModified.Name = "ChkModified"
        Me.ChkModified.UseVisualStyleBackColor = True
        '
        'txtQty
        '
        resources.ApplyResources(Me.txtQty, "txtQty")
        Me.txtQty.Name = "txtQty"
        '
        'lblBasketOrders
        '
        resources.ApplyResources(Me.lblBasketOrders, "lblBasketOrders")
        Me.lblBasketOrders.Name = "lblBasketOrders"
        '
        'lblExpiry
        '
        resources.ApplyResources(Me.lblExpiry, "lblExpiry")
        Me.lblExpiry.Name = "lblExpiry"
        '
        'CBBasketOrders
        '
        Me.CBBasketOrders.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBBasketOrders.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBBasketOrders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBBasketOrders.FormattingEnabled = True
        Me.CBBasketOrders.Items.AddRange(New Object() {resources.GetString("CBBasketOrders.Items"), resources.GetString("CBBasketOrders.Items1"), resources.GetString("CBBasketOrders.Items2")})
        resources.ApplyResources(Me.CBBasketOrders, "CBBasketOrders")
        Me.CBBasketOrders.Name = "CBBasketOrders"
        '
        'CBExpity
        '
        Me.CBExpity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBExpity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBExpity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBExpity.FormattingEnabled = True
        Me.CBExpity.Items.AddRange(New Object() {resources.GetString("CBExpity.Items"), resources.GetString("CBExpity.Items1"), resources.GetString("CBExpity.Items2"), resources.GetString("CBExpity.Items3"), resources.GetString("CBExpity.Items4"), resources.GetString("CBExpity.Items5"), resources.GetString("CBExpity.Items6"), resources.GetString("CBExpity.Items7")})
        resources.ApplyResources(Me.CBExpity, "CBExpity")
        Me.CBExpity.Name = "CBExpity"
        '
        'CBQty
        '
        Me.CBQty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBQty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBQty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBQty.FormattingEnabled = True
        Me.CBQty.Items.AddRange(New Object() {resources.GetString("CBQty.Items"), resources.GetString("CBQty.Items1"), resources.GetString("CBQty.Items2")})
        resources.ApplyResources(Me.CBQty, "CBQty")
        Me.CBQty.Name = "CBQty"
        '
        'CBCustodian
        '
        Me.CBCustodian.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBCustodian.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBCustodian.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBCustodian.FormattingEnabled = True
        resources.ApplyResources(Me.CBCustodian, "CBCustodian")
        Me.CBCustodian.Name = "CBCustodian"
        '
        'CBInstructionType
        '
        Me.CBInstructionType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBInstructionType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBInstructionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBInstructionType.FormattingEnabled = True
        Me.CBInstructionType.Items.AddRange(New Object() {resources.GetString("CBInstructionType.Items")})
        resources.ApplyResources(Me.CBInstructionType, "CBInstructionType")
        Me.CBInstructionType.Name = "CBInstructionType"
        '
        'lblQuantity
        '
        resources.ApplyResources(Me.lblQuantity, "lblQuantity")
        Me.lblQuantity.Name = "lblQuantity"
        '
        'lblCustodian
        '
        resources.ApplyResources(Me.lblCustodian, "lblCustodian")
        Me.lblCustodian.Name = "lblCustodian"
        '
        'lblInstructionType
        '
        resources.ApplyResources(Me.lblInstructionType, "lblInstructionType")
        Me.lblInstructionType.Name = "lblInstructionType"
        '
        'ChkShowOrdersPL
        '
        resources.ApplyResources(Me.ChkShowOrdersPL, "ChkShowOrdersPL")
        Me.ChkShowOrdersPL.Name = "ChkShowOrdersPL"
        Me.ChkShowOrdersPL.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Users
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'cmoOrderType
        '
        Me.cmoOrderType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmoOrderType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmoOrderType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmoOrderType.FormattingEnabled = True
        Me.cmoOrderType.Items.AddRange(New Object() {resources.GetString("cmoOrderType.Items"), resources.GetString("cmoOrderType.Items1"), resources.GetString("cmoOrderType.Items2")})
        resources.ApplyResources(Me.cmoOrderType, "cmoOrderType")
        Me.cmoOrderType.Name = "cmoOrderType"
        '
        'BtnFilter
        '
        resources.ApplyResources(Me.BtnFilter, "BtnFilter")
        Me.BtnFilter.Name = "BtnFilter"
        Me.BtnFilter.UseVisualStyleBackColor = True
        '
        'chkAllSuspended
        '
        resources.ApplyResources(Me.chkAllSuspended, "chkAllSuspended")
        Me.chkAllSuspended.Checked = True
        Me.chkAllSuspended.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllSuspended.Name = "chkAllSuspended"
        Me.chkAllSuspended.UseVisualStyleBackColor = True
        '
        'chkAllPending
        '
        resources.ApplyResources(Me.chkAllPending, "chkAllPending")
        Me.chkAllPending.Checked = True
        Me.chkAllPending.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllPending.Name = "chkAllPending"
        Me.chkAllPending.UseVisualStyleBackColor = True
        '
        'chkCompleted
        '
        resources.ApplyResources(Me.chkCompleted, "chkCompleted")
        Me.chkCompleted.Checked = True
        Me.chkCompleted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCompleted.Name = "chkCompleted"
        Me.chkCompleted.UseVisualStyleBackColor = True
        '
        'chkExpired
        '
        resources.ApplyResources(Me.chkExpired, "chkExpired")
        Me.chkExpired.Checked = True
        Me.chkExpired.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExpired.Name = "chkExpired"
        Me.chkExpired.UseVisualStyleBackColor = True
        '
        'chkRejected
        '
        resources.ApplyResources(Me.chkRejected, "chkRejected")
        Me.chkRejected.Checked = True
        Me.chkRejected.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRejected.Name = "chkRejected"
        Me.chkRejected.UseVisualStyleBackColor = True
        '
        'chkCancelled
        '
        resources.ApplyResources(Me.chkCancelled, "chkCancelled")
        Me.chkCancelled.Checked = True
        Me.chkCancelled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCancelled.Name = "chkCancelled"
        Me.chkCancelled.UseVisualStyleBackColor = True
        '
        'chkSuspended
        '
        resources.ApplyResources(Me.chkSuspended, "chkSuspended")
        Me.chkSuspended.Checked = True
        Me.chkSuspended.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSuspended.Name = "chkSuspended"
        Me.chkSuspended.UseVisualStyleBackColor = True
        '
        'chkPending
        '
        resources.ApplyResources(Me.chkPending, "chkPending")
        Me.chkPending.Checked = True
        Me.chkPending.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPending.Name = "chkPending"
        Me.chkPending.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'chkLimitToMargin
        '
        resources.ApplyResources(Me.chkLimitToMargin, "chkLimitToMargin")
        Me.chkLimitToMargin.Name = "chkLimitToMargin"
        Me.chkLimitToMargin.UseVisualStyleBackColor = True
        '
        'lblOrderType
        '
        resources.ApplyResources(Me.lblOrderType, "lblOrderType")
        Me.lblOrderType.Name = "lblOrderType"
        '
        'cbSymbols
        '
        Me.cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.Appearance = Appearance1
        Me.cbSymbols.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance2.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance2.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonAppearance = Appearance2
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Appearance3.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Appearance = Appearance3
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance4.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance4.FontData.Name = resources.GetString("resource.Name")
        Appearance4.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance4.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance4, "Appearance4")
        Me.cbSymbols.DisplayLayout.CaptionAppearance = Appearance4
        Appearance5.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        Appearance5.FontData.Name = resources.GetString("resource.Name1")
        Appearance5.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        Appearance5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance5.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance5.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.GroupByBox.Appearance = Appearance5
        Me.cbSymbols.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.CardAreaAppearance = Appearance6
        Appearance7.BorderColor = System.Drawing.Color.Transparent
        Appearance7.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        Appearance7.FontData.Name = resources.GetString("resource.Name2")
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
        Appearance11.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.cbSymbols.DisplayLayout.Override.FilterRowPromptAppearance = Appearance11
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance12.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        Appearance12.FontData.Name = resources.GetString("resource.Name3")
        Appearance12.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        Appearance12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance12.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        resources.ApplyResources(Appearance12, "Appearance12")
        Appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.cbSymbols.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance13.BorderColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.RowAppearance = Appearance13
        Me.cbSymbols.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance14.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Override.RowSelectorAppearance = Appearance14
        Appearance15.BorderColor = System.Drawing.Color.Transparent
        Appearance15.ForeColor = System.Drawing.Color.Black
        Me.cbSymbols.DisplayLayout.Override.SelectedCellAppearance = Appearance15
        Appearance16.BorderColor = System.Drawing.Color.Transparent
        Appearance16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance16.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance16.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.SelectedRowAppearance = Appearance16
        Appearance17.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance17.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.Appearance = Appearance17
        Appearance18.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook1.AppearanceHorizontal = Appearance18
        Appearance19.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance19.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.AppearanceVertical = Appearance19
        Appearance20.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance20
        Appearance21.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance21.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.TrackAppearanceVertical = Appearance21
        Me.cbSymbols.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.cbSymbols.DisplayMember = "Symbol"
        Me.cbSymbols.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Linear
        resources.ApplyResources(Me.cbSymbols, "cbSymbols")
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.UseAppStyling = False
        Me.cbSymbols.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'comboSortType
        '
        Me.comboSortType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.comboSortType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.comboSortType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboSortType.FormattingEnabled = True
        Me.comboSortType.Items.AddRange(New Object() {resources.GetString("comboSortType.Items"), resources.GetString("comboSortType.Items1")})
        resources.ApplyResources(Me.comboSortType, "comboSortType")
        Me.comboSortType.Name = "comboSortType"
        '
        'txtCutomerId
        '
        resources.ApplyResources(Me.txtCutomerId, "txtCutomerId")
        Me.txtCutomerId.Name = "txtCutomerId"
        '
        'lblCustomerID
        '
        resources.ApplyResources(Me.lblCustomerID, "lblCustomerID")
        Me.lblCustomerID.Name = "lblCustomerID"
        '
        'lblSymbol
        '
        resources.ApplyResources(Me.lblSymbol, "lblSymbol")
        Me.lblSymbol.Name = "lblSymbol"
        '
        'lblSortType
        '
        resources.ApplyResources(Me.lblSortType, "lblSortType")
        Me.lblSortType.Name = "lblSortType"
        '
        'lblPlacedBy
        '
        resources.ApplyResources(Me.lblPlacedBy, "lblPlacedBy")
        Me.lblPlacedBy.Name = "lblPlacedBy"
        '
        'CMAssociBroker
        '
        Me.CMAssociBroker.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CMAssociBroker.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CMAssociBroker.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMAssociBroker.FormattingEnabled = True
        resources.ApplyResources(Me.CMAssociBroker, "CMAssociBroker")
        Me.CMAssociBroker.Name = "CMAssociBroker"
        '
        'combPlacedBy
        '
        Me.combPlacedBy.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.combPlacedBy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.combPlacedBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combPlacedBy.FormattingEnabled = True
        resources.ApplyResources(Me.combPlacedBy, "combPlacedBy")
        Me.combPlacedBy.Name = "combPlacedBy"
        '
        'txtOrderID
        '
        resources.ApplyResources(Me.txtOrderID, "txtOrderID")
        Me.txtOrderID.Name = "txtOrderID"
        '
        'combMarket
        '
        Me.combMarket.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.combMarket.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.combMarket.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combMarket.FormattingEnabled = True
        resources.ApplyResources(Me.combMarket, "combMarket")
        Me.combMarket.Name = "combMarket"
        '
        'DateTimePicker2
        '
        resources.ApplyResources(Me.DateTimePicker2, "DateTimePicker2")
        Me.DateTimePicker2.Name = "DateTimePicker2"
        '
        'DateTimePicker1
        '
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'lblAssocBroker
        '
        resources.ApplyResources(Me.lblAssocBroker, "lblAssocBroker")
        Me.lblAssocBroker.Name = "lblAssocBroker"
        '
        'lblMarkets
        '
        resources.ApplyResources(Me.lblMarkets, "lblMarkets")
        Me.lblMarkets.Name = "lblMarkets"
        '
        'lblDFrom
        '
        resources.ApplyResources(Me.lblDFrom, "lblDFrom")
        Me.lblDFrom.Name = "lblDFrom"
        '
        'lblDTO
        '
        resources.ApplyResources(Me.lblDTO, "lblDTO")
        Me.lblDTO.Name = "lblDTO"
        '
        'lblOrderID
        '
        resources.ApplyResources(Me.lblOrderID, "lblOrderID")
        Me.lblOrderID.Name = "lblOrderID"
        '
        'CBSecurityTypes
        '
        Me.CBSecurityTypes.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBSecurityTypes.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBSecurityTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBSecurityTypes.FormattingEnabled = True
        Me.CBSecurityTypes.Items.AddRange(New Object() {resources.GetString("CBSecurityTypes.Items"), resources.GetString("CBSecurityTypes.Items1"), resources.GetString("CBSecurityTypes.Items2")})
        resources.ApplyResources(Me.CBSecurityTypes, "CBSecurityTypes")
        Me.CBSecurityTypes.Name = "CBSecurityTypes"
        '
        'lblSecTypes
        '
        resources.ApplyResources(Me.lblSecTypes, "lblSecTypes")
        Me.lblSecTypes.Name = "lblSecTypes"
        '
        'frmMngOrderFilter
        '
        Me.AcceptButton = Me.BtnFilter
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmMngOrderFilter"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAssocBroker As System.Windows.Forms.Label
    Friend WithEvents lblMarkets As System.Windows.Forms.Label
    Friend WithEvents lblDFrom As System.Windows.Forms.Label
    Friend WithEvents lblDTO As System.Windows.Forms.Label
    Friend WithEvents lblOrderID As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents combMarket As System.Windows.Forms.ComboBox
    Friend WithEvents txtOrderID As System.Windows.Forms.TextBox
    Friend WithEvents combPlacedBy As System.Windows.Forms.ComboBox
    Friend WithEvents CMAssociBroker As System.Windows.Forms.ComboBox
    Friend WithEvents txtCutomerId As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerID As System.Windows.Forms.Label
    Friend WithEvents lblSymbol As System.Windows.Forms.Label
    Friend WithEvents lblSortType As System.Windows.Forms.Label
    Friend WithEvents lblPlacedBy As System.Windows.Forms.Label
    Friend WithEvents comboSortType As System.Windows.Forms.ComboBox
    Friend WithEvents cbSymbols As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents chkAllSuspended As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllPending As System.Windows.Forms.CheckBox
    Friend WithEvents chkCompleted As System.Windows.Forms.CheckBox
    Friend WithEvents chkExpired As System.Windows.Forms.CheckBox
    Friend WithEvents chkRejected As System.Windows.Forms.CheckBox
    Friend WithEvents chkCancelled As System.Windows.Forms.CheckBox
    Friend WithEvents chkSuspended As System.Windows.Forms.CheckBox
    Friend WithEvents chkPending As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkLimitToMargin As System.Windows.Forms.CheckBox
    Friend WithEvents lblOrderType As System.Windows.Forms.Label
    Friend WithEvents BtnFilter As System.Windows.Forms.Button
    Friend WithEvents cmoOrderType As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BKGetData As System.ComponentModel.BackgroundWorker
    Friend WithEvents ExtendedWebBrowser1 As ExtendedWebBrowser2.ExtendedWebBrowser
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblBasketOrders As System.Windows.Forms.Label
    Friend WithEvents lblExpiry As System.Windows.Forms.Label
    Friend WithEvents CBBasketOrders As System.Windows.Forms.ComboBox
    Friend WithEvents CBExpity As System.Windows.Forms.ComboBox
    Friend WithEvents CBQty As System.Windows.Forms.ComboBox
    Friend WithEvents CBCustodian As System.Windows.Forms.ComboBox
    Friend WithEvents CBInstructionType As System.Windows.Forms.ComboBox
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents lblCustodian As System.Windows.Forms.Label
    Friend WithEvents lblInstructionType As System.Windows.Forms.Label
    Friend WithEvents ChkShowOrdersPL As System.Windows.Forms.CheckBox
    Friend WithEvents ChkModified As System.Windows.Forms.CheckBox
    Friend WithEvents lblSecTypes As System.Windows.Forms.Label
    Friend WithEvents CBSecurityTypes As System.Windows.Forms.ComboBox
End Class
End Namespace
