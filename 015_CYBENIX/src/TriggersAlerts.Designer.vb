Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TriggersAlerts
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
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand51 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance324 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance323 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance122 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance120 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance328 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance329 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance331 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance325 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook21 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance326 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance327 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand52 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim Appearance328_1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance133 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance332 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance336 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance337 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance135 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance332_1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance138 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance137 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance139 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance142 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance143 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance141 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance147 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance145 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance146 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance134 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook22 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance148 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance132 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance136 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance149 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance151 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand53 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtWatchlistDs", -1)
        Dim UltraGridColumn65 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn66 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SymbolAlias")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance153 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn67 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim Appearance154 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance155 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn68 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("pClose")
        Dim Appearance156 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance157 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn69 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("high")
        Dim Appearance158 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance159 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn70 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("low")
        Dim Appearance160 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance161 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn71 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("bid")
        Dim Appearance162 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance163 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn72 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("bidvol")
        Dim Appearance164 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance165 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn73 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("offer")
        Dim Appearance166 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance167 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn74 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("offervol")
        Dim Appearance168 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance169 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn75 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("cprice")
        Dim Appearance170 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance171 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn76 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("trades")
        Dim Appearance172 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance173 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn77 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("percent")
        Dim Appearance174 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance175 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn78 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("mvolume")
        Dim Appearance176 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance177 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn79 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("mvalue")
        Dim Appearance178 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance179 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn80 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("vchange")
        Dim Appearance180 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance181 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn81 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ticker_id")
        Dim Appearance182 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance183 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn82 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("avgPrice")
        Dim Appearance184 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance185 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn83 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitUp")
        Dim Appearance186 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance187 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn84 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitDown")
        Dim Appearance188 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance189 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn85 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("arbcds")
        Dim UltraGridColumn86 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("High52")
        Dim UltraGridColumn87 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Low52")
        Dim UltraGridColumn88 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Open")
        Dim UltraGridColumn89 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MKT", 0)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TriggersAlerts))
        Me.lblName = New Infragistics.Win.Misc.UltraLabel()
        Me.lblname1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtUName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBAlert = New System.Windows.Forms.RadioButton()
        Me.RBOrder = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtOpAmount = New System.Windows.Forms.TextBox()
        Me.CBOperator = New System.Windows.Forms.ComboBox()
        Me.lblOperator = New System.Windows.Forms.Label()
        Me.lblSymbolDisc = New System.Windows.Forms.Label()
        Me.CBOCondition = New System.Windows.Forms.ComboBox()
        Me.lblCondition = New System.Windows.Forms.Label()
        Me.cbSymbols = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.lblSymbol = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CBOExpiration = New System.Windows.Forms.ComboBox()
        Me.txtprice = New System.Windows.Forms.TextBox()
        Me.lblExpiration = New System.Windows.Forms.Label()
        Me.RBLimit = New System.Windows.Forms.RadioButton()
        Me.RBMktVal = New System.Windows.Forms.RadioButton()
        Me.GBAction = New System.Windows.Forms.GroupBox()
        Me.CboCustodian = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.lblqty = New System.Windows.Forms.Label()
        Me.lblCustodian = New System.Windows.Forms.Label()
        Me.RBSell = New System.Windows.Forms.RadioButton()
        Me.RBBuy = New System.Windows.Forms.RadioButton()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnSubmit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTriggExp = New System.Windows.Forms.TextBox()
        Me.lblTriggerExp = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblSendemail = New System.Windows.Forms.Label()
        Me.TableLayoutMain = New System.Windows.Forms.TableLayoutPanel()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.Panel1.SuspendLayout()
        CType(Me.txtUName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GBAction.SuspendLayout()
        CType(Me.CboCustodian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutMain.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblName
        '
        Appearance109.TextHAlignAsString = "Center"
        Appearance109.TextVAlignAsString = "Middle"
        Me.lblName.Appearance = Appearance109
        Me.lblName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblName.Location = New System.Drawing.Point(3, 6)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(48, 19)
        Me.lblName.TabIndex = 0
        Me.lblName.Tag = "#/الاسم "
        Me.lblName.Text = "User ID"
        Me.lblName.UseAppStyling = False
        '
        'lblname1
        '
        Me.lblname1.AutoSize = True
        Me.lblname1.Location = New System.Drawing.Point(120, 6)
        Me.lblname1.Name = "lblname1"
        Me.lblname1.Size = New System.Drawing.Size(53, 13)
        Me.lblname1.TabIndex = 24
        Me.lblname1.Text = "Customer"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtUName)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.lblName)
        Me.Panel1.Controls.Add(Me.lblname1)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(632, 26)
        Me.Panel1.TabIndex = 0
        '
        'txtUName
        '
        Me.txtUName.AcceptsReturn = True
        Me.txtUName.AcceptsTab = True
        Me.txtUName.AlwaysInEditMode = True
        Me.txtUName.Location = New System.Drawing.Point(60, 2)
        Me.txtUName.Name = "txtUName"
        Me.txtUName.Size = New System.Drawing.Size(54, 22)
        Me.txtUName.TabIndex = 1
        Me.txtUName.UseAppStyling = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Users
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(444, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 99
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBAlert)
        Me.GroupBox1.Controls.Add(Me.RBOrder)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 35)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(632, 38)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "New Trigger"
        '
        'RBAlert
        '
        Me.RBAlert.AutoSize = True
        Me.RBAlert.Location = New System.Drawing.Point(143, 15)
        Me.RBAlert.Name = "RBAlert"
        Me.RBAlert.Size = New System.Drawing.Size(100, 17)
        Me.RBAlert.TabIndex = 1
        Me.RBAlert.TabStop = True
        Me.RBAlert.Text = "Trigger an Alert"
        Me.RBAlert.UseVisualStyleBackColor = True
        '
        'RBOrder
        '
        Me.RBOrder.AutoSize = True
        Me.RBOrder.Location = New System.Drawing.Point(6, 15)
        Me.RBOrder.Name = "RBOrder"
        Me.RBOrder.Size = New System.Drawing.Size(128, 17)
        Me.RBOrder.TabIndex = 0
        Me.RBOrder.TabStop = True
        Me.RBOrder.Text = "Trigger a Stock Order"
        Me.RBOrder.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtOpAmount)
        Me.Panel3.Controls.Add(Me.CBOperator)
        Me.Panel3.Controls.Add(Me.lblOperator)
        Me.Panel3.Controls.Add(Me.lblSymbolDisc)
        Me.Panel3.Controls.Add(Me.CBOCondition)
        Me.Panel3.Controls.Add(Me.lblCondition)
        Me.Panel3.Controls.Add(Me.cbSymbols)
        Me.Panel3.Controls.Add(Me.lblSymbol)
        Me.Panel3.Location = New System.Drawing.Point(3, 79)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(632, 58)
        Me.Panel3.TabIndex = 2
        '
        'txtOpAmount
        '
        Me.txtOpAmount.Location = New System.Drawing.Point(406, 31)
        Me.txtOpAmount.Name = "txtOpAmount"
        Me.txtOpAmount.Size = New System.Drawing.Size(63, 20)
        Me.txtOpAmount.TabIndex = 3
        '
        'CBOperator
        '
        Me.CBOperator.FormattingEnabled = True
        Me.CBOperator.Items.AddRange(New Object() {"Greater than", "Less than", "Greater than or equal to", "Less than or equal to"})
        Me.CBOperator.Location = New System.Drawing.Point(288, 31)
        Me.CBOperator.Name = "CBOperator"
        Me.CBOperator.Size = New System.Drawing.Size(112, 21)
        Me.CBOperator.TabIndex = 2
        '
        'lblOperator
        '
        Me.lblOperator.AutoSize = True
        Me.lblOperator.Location = New System.Drawing.Point(220, 35)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(51, 13)
        Me.lblOperator.TabIndex = 6
        Me.lblOperator.Text = "Operator"
        '
        'lblSymbolDisc
        '
        Me.lblSymbolDisc.AutoSize = True
        Me.lblSymbolDisc.Location = New System.Drawing.Point(220, 11)
        Me.lblSymbolDisc.Name = "lblSymbolDisc"
        Me.lblSymbolDisc.Size = New System.Drawing.Size(97, 13)
        Me.lblSymbolDisc.TabIndex = 5
        Me.lblSymbolDisc.Text = "Symbol Description"
        '
        'CBOCondition
        '
        Me.CBOCondition.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CBOCondition.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CBOCondition.FormattingEnabled = True
        Me.CBOCondition.Items.AddRange(New Object() {"Last", "Bid", "Ask", "Volume", "Previous Close", "Net Change", "High", "Low", "% Change"})
        Me.CBOCondition.Location = New System.Drawing.Point(86, 31)
        Me.CBOCondition.Name = "CBOCondition"
        Me.CBOCondition.Size = New System.Drawing.Size(115, 21)
        Me.CBOCondition.TabIndex = 1
        '
        'lblCondition
        '
        Me.lblCondition.AutoSize = True
        Me.lblCondition.Location = New System.Drawing.Point(7, 35)
        Me.lblCondition.Name = "lblCondition"
        Me.lblCondition.Size = New System.Drawing.Size(52, 13)
        Me.lblCondition.TabIndex = 3
        Me.lblCondition.Text = "Condition"
        '
        'cbSymbols
        '
        Me.cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        Me.cbSymbols.AutoSize = False
        Me.cbSymbols.AutoSuggestFilterMode = Infragistics.Win.AutoSuggestFilterMode.StartsWith
        Appearance110.BackColor = System.Drawing.Color.White
        Appearance110.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance110.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance110.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.Appearance = Appearance110
        Me.cbSymbols.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance111.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance111.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance111.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance111.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonAppearance = Appearance111
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance112.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Appearance = Appearance112
        UltraGridBand51.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.cbSymbols.DisplayLayout.BandsSerializer.Add(UltraGridBand51)
        Appearance113.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance113.FontData.BoldAsString = "True"
        Appearance113.FontData.Name = "Trebuchet MS"
        Appearance113.FontData.SizeInPoints = 9.0!
        Appearance113.ForeColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.CaptionAppearance = Appearance113
        Appearance114.FontData.BoldAsString = "True"
        Appearance114.FontData.Name = "Trebuchet MS"
        Appearance114.FontData.SizeInPoints = 10.0!
        Appearance114.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance114.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance114.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.GroupByBox.Appearance = Appearance114
        Me.cbSymbols.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance115.BackColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.CardAreaAppearance = Appearance115
        Appearance117.BorderColor = System.Drawing.Color.Transparent
        Appearance117.FontData.BoldAsString = "True"
        Appearance117.FontData.Name = "Verdana"
        Me.cbSymbols.DisplayLayout.Override.CellAppearance = Appearance117
        Appearance118.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance118.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance118.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.CellButtonAppearance = Appearance118
        Appearance116.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.cbSymbols.DisplayLayout.Override.FilterCellAppearance = Appearance116
        Appearance121.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance121.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.cbSymbols.DisplayLayout.Override.FilterClearButtonAppearance = Appearance121
        Appearance324.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance324.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols.DisplayLayout.Override.FilterRowPromptAppearance = Appearance324
        Appearance323.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance323.FontData.BoldAsString = "True"
        Appearance323.FontData.Name = "Trebuchet MS"
        Appearance323.FontData.SizeInPoints = 10.0!
        Appearance323.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance323.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        Appearance323.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.cbSymbols.DisplayLayout.Override.HeaderAppearance = Appearance323
        Me.cbSymbols.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance119.BackColor = System.Drawing.Color.Lavender
        Me.cbSymbols.DisplayLayout.Override.RowAlternateAppearance = Appearance119
        Appearance122.BorderColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.RowAppearance = Appearance122
        Appearance120.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Override.RowSelectorAppearance = Appearance120
        Appearance328.BorderColor = System.Drawing.Color.Transparent
        Appearance328.ForeColor = System.Drawing.Color.Black
        Me.cbSymbols.DisplayLayout.Override.SelectedCellAppearance = Appearance328
        Appearance329.BorderColor = System.Drawing.Color.Transparent
        Appearance329.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance329.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance329.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.SelectedRowAppearance = Appearance329
        Appearance331.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance331.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook21.Appearance = Appearance331
        Appearance123.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook21.AppearanceHorizontal = Appearance123
        Appearance325.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance325.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook21.AppearanceVertical = Appearance325
        Appearance326.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook21.TrackAppearanceHorizontal = Appearance326
        Appearance327.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance327.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook21.TrackAppearanceVertical = Appearance327
        Me.cbSymbols.DisplayLayout.ScrollBarLook = ScrollBarLook21
        Me.cbSymbols.DisplayMember = "Symbol"
        Me.cbSymbols.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Linear
        Me.cbSymbols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbSymbols.Location = New System.Drawing.Point(86, 7)
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.Size = New System.Drawing.Size(115, 20)
        Me.cbSymbols.TabIndex = 0
        Me.cbSymbols.UseAppStyling = False
        Me.cbSymbols.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblSymbol
        '
        Me.lblSymbol.AutoSize = True
        Me.lblSymbol.Location = New System.Drawing.Point(7, 11)
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Size = New System.Drawing.Size(73, 13)
        Me.lblSymbol.TabIndex = 0
        Me.lblSymbol.Text = "Select Symbol"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.GroupBox3)
        Me.Panel7.Location = New System.Drawing.Point(3, 187)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(627, 38)
        Me.Panel7.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CBOExpiration)
        Me.GroupBox3.Controls.Add(Me.txtprice)
        Me.GroupBox3.Controls.Add(Me.lblExpiration)
        Me.GroupBox3.Controls.Add(Me.RBLimit)
        Me.GroupBox3.Controls.Add(Me.RBMktVal)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(627, 38)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Price && Expiration"
        '
        'CBOExpiration
        '
        Me.CBOExpiration.FormattingEnabled = True
        Me.CBOExpiration.Items.AddRange(New Object() {"Day", "Good till cancel"})
        Me.CBOExpiration.Location = New System.Drawing.Point(466, 13)
        Me.CBOExpiration.Name = "CBOExpiration"
        Me.CBOExpiration.Size = New System.Drawing.Size(142, 21)
        Me.CBOExpiration.TabIndex = 3
        '
        'txtprice
        '
        Me.txtprice.Location = New System.Drawing.Point(285, 16)
        Me.txtprice.Name = "txtprice"
        Me.txtprice.Size = New System.Drawing.Size(72, 20)
        Me.txtprice.TabIndex = 2
        '
        'lblExpiration
        '
        Me.lblExpiration.AutoSize = True
        Me.lblExpiration.Location = New System.Drawing.Point(405, 19)
        Me.lblExpiration.Name = "lblExpiration"
        Me.lblExpiration.Size = New System.Drawing.Size(55, 13)
        Me.lblExpiration.TabIndex = 3
        Me.lblExpiration.Text = "Expiration"
        '
        'RBLimit
        '
        Me.RBLimit.AutoSize = True
        Me.RBLimit.Location = New System.Drawing.Point(101, 17)
        Me.RBLimit.Name = "RBLimit"
        Me.RBLimit.Size = New System.Drawing.Size(89, 17)
        Me.RBLimit.TabIndex = 1
        Me.RBLimit.TabStop = True
        Me.RBLimit.Text = "Limited Order"
        Me.RBLimit.UseVisualStyleBackColor = True
        '
        'RBMktVal
        '
        Me.RBMktVal.AutoSize = True
        Me.RBMktVal.Location = New System.Drawing.Point(7, 17)
        Me.RBMktVal.Name = "RBMktVal"
        Me.RBMktVal.Size = New System.Drawing.Size(87, 17)
        Me.RBMktVal.TabIndex = 0
        Me.RBMktVal.TabStop = True
        Me.RBMktVal.Text = "Market Value"
        Me.RBMktVal.UseVisualStyleBackColor = True
        '
        'GBAction
        '
        Me.GBAction.Controls.Add(Me.CboCustodian)
        Me.GBAction.Controls.Add(Me.txtQty)
        Me.GBAction.Controls.Add(Me.lblqty)
        Me.GBAction.Controls.Add(Me.lblCustodian)
        Me.GBAction.Controls.Add(Me.RBSell)
        Me.GBAction.Controls.Add(Me.RBBuy)
        Me.GBAction.Location = New System.Drawing.Point(3, 143)
        Me.GBAction.Name = "GBAction"
        Me.GBAction.Size = New System.Drawing.Size(627, 38)
        Me.GBAction.TabIndex = 0
        Me.GBAction.TabStop = False
        Me.GBAction.Text = "Order Details"
        '
        'CboCustodian
        '
        Me.CboCustodian.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance328_1.BackColor = System.Drawing.Color.White
        Appearance328_1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance328_1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance328_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.Appearance = Appearance328_1
        Me.CboCustodian.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance133.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance133.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance133.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance133.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonAppearance = Appearance133
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CboCustodian.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance332.BackColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.Appearance = Appearance332
        UltraGridBand52.AutoPreviewEnabled = True
        UltraGridBand52.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.CboCustodian.DisplayLayout.BandsSerializer.Add(UltraGridBand52)
        Appearance336.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance336.FontData.BoldAsString = "True"
        Appearance336.FontData.Name = "Trebuchet MS"
        Appearance336.FontData.SizeInPoints = 9.0!
        Appearance336.ForeColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.CaptionAppearance = Appearance336
        Appearance337.FontData.BoldAsString = "True"
        Appearance337.FontData.Name = "Trebuchet MS"
        Appearance337.FontData.SizeInPoints = 10.0!
        Appearance337.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance337.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance337.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.GroupByBox.Appearance = Appearance337
        Me.CboCustodian.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.CboCustodian.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance135.BackColor = System.Drawing.Color.Transparent
        Me.CboCustodian.DisplayLayout.Override.CardAreaAppearance = Appearance135
        Appearance332_1.BorderColor = System.Drawing.Color.Transparent
        Appearance332_1.FontData.BoldAsString = "True"
        Appearance332_1.FontData.Name = "Verdana"
        Me.CboCustodian.DisplayLayout.Override.CellAppearance = Appearance332_1
        Appearance138.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance138.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance138.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.Override.CellButtonAppearance = Appearance138
        Appearance137.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CboCustodian.DisplayLayout.Override.FilterCellAppearance = Appearance137
        Appearance139.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance139.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.CboCustodian.DisplayLayout.Override.FilterClearButtonAppearance = Appearance139
        Appearance142.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance142.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.CboCustodian.DisplayLayout.Override.FilterRowPromptAppearance = Appearance142
        Appearance143.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance143.FontData.BoldAsString = "True"
        Appearance143.FontData.Name = "Trebuchet MS"
        Appearance143.FontData.SizeInPoints = 10.0!
        Appearance143.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance143.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        Appearance143.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.CboCustodian.DisplayLayout.Override.HeaderAppearance = Appearance143
        Me.CboCustodian.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance141.BackColor = System.Drawing.Color.Lavender
        Me.CboCustodian.DisplayLayout.Override.RowAlternateAppearance = Appearance141
        Appearance147.BorderColor = System.Drawing.Color.Transparent
        Me.CboCustodian.DisplayLayout.Override.RowAppearance = Appearance147
        Me.CboCustodian.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance145.BackColor = System.Drawing.Color.White
        Me.CboCustodian.DisplayLayout.Override.RowSelectorAppearance = Appearance145
        Appearance146.BorderColor = System.Drawing.Color.Transparent
        Appearance146.ForeColor = System.Drawing.Color.Black
        Me.CboCustodian.DisplayLayout.Override.SelectedCellAppearance = Appearance146
        Appearance134.BorderColor = System.Drawing.Color.Transparent
        Appearance134.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance134.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance134.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboCustodian.DisplayLayout.Override.SelectedRowAppearance = Appearance134
        Appearance148.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance148.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook22.Appearance = Appearance148
        Appearance132.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook22.AppearanceHorizontal = Appearance132
        Appearance136.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance136.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook22.AppearanceVertical = Appearance136
        Appearance149.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook22.TrackAppearanceHorizontal = Appearance149
        Appearance151.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance151.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook22.TrackAppearanceVertical = Appearance151
        Me.CboCustodian.DisplayLayout.ScrollBarLook = ScrollBarLook22
        Me.CboCustodian.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.VisualStudio2005
        Me.CboCustodian.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDown
        Me.CboCustodian.Enabled = False
        Me.CboCustodian.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.CboCustodian.Location = New System.Drawing.Point(466, 10)
        Me.CboCustodian.Name = "CboCustodian"
        Me.CboCustodian.Size = New System.Drawing.Size(142, 23)
        Me.CboCustodian.TabIndex = 3
        Me.CboCustodian.TabStop = False
        Me.CboCustodian.UseAppStyling = False
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(286, 14)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(71, 20)
        Me.txtQty.TabIndex = 2
        '
        'lblqty
        '
        Me.lblqty.AutoSize = True
        Me.lblqty.Location = New System.Drawing.Point(218, 18)
        Me.lblqty.Name = "lblqty"
        Me.lblqty.Size = New System.Drawing.Size(49, 13)
        Me.lblqty.TabIndex = 3
        Me.lblqty.Text = "Quantity"
        '
        'lblCustodian
        '
        Me.lblCustodian.AutoSize = True
        Me.lblCustodian.Location = New System.Drawing.Point(405, 15)
        Me.lblCustodian.Name = "lblCustodian"
        Me.lblCustodian.Size = New System.Drawing.Size(55, 13)
        Me.lblCustodian.TabIndex = 5
        Me.lblCustodian.Text = "Custodian"
        '
        'RBSell
        '
        Me.RBSell.AutoSize = True
        Me.RBSell.Location = New System.Drawing.Point(101, 16)
        Me.RBSell.Name = "RBSell"
        Me.RBSell.Size = New System.Drawing.Size(41, 17)
        Me.RBSell.TabIndex = 1
        Me.RBSell.TabStop = True
        Me.RBSell.Text = "Sell"
        Me.RBSell.UseVisualStyleBackColor = True
        '
        'RBBuy
        '
        Me.RBBuy.AutoSize = True
        Me.RBBuy.Location = New System.Drawing.Point(8, 16)
        Me.RBBuy.Name = "RBBuy"
        Me.RBBuy.Size = New System.Drawing.Size(43, 17)
        Me.RBBuy.TabIndex = 0
        Me.RBBuy.TabStop = True
        Me.RBBuy.Text = "Buy"
        Me.RBBuy.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.BtnSubmit)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.txtTriggExp)
        Me.Panel5.Controls.Add(Me.lblTriggerExp)
        Me.Panel5.Controls.Add(Me.txtEmail)
        Me.Panel5.Controls.Add(Me.lblSendemail)
        Me.Panel5.Location = New System.Drawing.Point(3, 278)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(632, 60)
        Me.Panel5.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Email"
        '
        'BtnSubmit
        '
        Me.BtnSubmit.Location = New System.Drawing.Point(540, 20)
        Me.BtnSubmit.Name = "BtnSubmit"
        Me.BtnSubmit.Size = New System.Drawing.Size(84, 23)
        Me.BtnSubmit.TabIndex = 2
        Me.BtnSubmit.Text = "Submit Trigger"
        Me.BtnSubmit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(398, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "(Up to 180 days form today)"
        '
        'txtTriggExp
        '
        Me.txtTriggExp.Location = New System.Drawing.Point(364, 23)
        Me.txtTriggExp.Name = "txtTriggExp"
        Me.txtTriggExp.Size = New System.Drawing.Size(34, 20)
        Me.txtTriggExp.TabIndex = 1
        Me.txtTriggExp.Text = "1"
        '
        'lblTriggerExp
        '
        Me.lblTriggerExp.AutoSize = True
        Me.lblTriggerExp.Location = New System.Drawing.Point(223, 25)
        Me.lblTriggerExp.Name = "lblTriggerExp"
        Me.lblTriggerExp.Size = New System.Drawing.Size(138, 13)
        Me.lblTriggerExp.TabIndex = 2
        Me.lblTriggerExp.Text = "Set this trigger to expire in "
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(40, 23)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(177, 20)
        Me.txtEmail.TabIndex = 0
        '
        'lblSendemail
        '
        Me.lblSendemail.AutoSize = True
        Me.lblSendemail.Location = New System.Drawing.Point(5, 6)
        Me.lblSendemail.Name = "lblSendemail"
        Me.lblSendemail.Size = New System.Drawing.Size(149, 13)
        Me.lblSendemail.TabIndex = 0
        Me.lblSendemail.Text = "Send an email notification to :"
        '
        'TableLayoutMain
        '
        Me.TableLayoutMain.ColumnCount = 1
        Me.TableLayoutMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutMain.Controls.Add(Me.UltraGrid1, 0, 5)
        Me.TableLayoutMain.Controls.Add(Me.GBAction, 0, 3)
        Me.TableLayoutMain.Controls.Add(Me.Panel7, 0, 4)
        Me.TableLayoutMain.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutMain.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutMain.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutMain.Controls.Add(Me.Panel5, 0, 6)
        Me.TableLayoutMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutMain.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutMain.Name = "TableLayoutMain"
        Me.TableLayoutMain.RowCount = 7
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutMain.Size = New System.Drawing.Size(638, 341)
        Me.TableLayoutMain.TabIndex = 6
        '
        'UltraGrid1
        '
        Me.UltraGrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn65.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn65.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance1.TextHAlignAsString = "Center"
        Appearance1.TextVAlignAsString = "Middle"
        UltraGridColumn65.Header.Appearance = Appearance1
        UltraGridColumn65.Header.VisiblePosition = 0
        UltraGridColumn65.Hidden = True
        UltraGridColumn65.Width = 34
        UltraGridColumn66.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance15.TextHAlignAsString = "Center"
        Appearance15.TextVAlignAsString = "Middle"
        UltraGridColumn66.CellAppearance = Appearance15
        UltraGridColumn66.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance153.TextHAlignAsString = "Center"
        Appearance153.TextVAlignAsString = "Middle"
        UltraGridColumn66.Header.Appearance = Appearance153
        UltraGridColumn66.Header.Fixed = True
        UltraGridColumn66.Header.VisiblePosition = 1
        UltraGridColumn66.RowLayoutColumnInfo.OriginX = 2
        UltraGridColumn66.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn66.RowLayoutColumnInfo.ParentGroup = Nothing
        UltraGridColumn66.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(81, 0)
        UltraGridColumn66.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn66.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn66.Width = 90
        UltraGridColumn67.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance154.TextHAlignAsString = "Center"
        Appearance154.TextVAlignAsString = "Middle"
        UltraGridColumn67.CellAppearance = Appearance154
        UltraGridColumn67.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance155.TextHAlignAsString = "Center"
        Appearance155.TextVAlignAsString = "Middle"
        UltraGridColumn67.Header.Appearance = Appearance155
        UltraGridColumn67.Header.Fixed = True
        UltraGridColumn67.Header.VisiblePosition = 2
        UltraGridColumn67.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn67.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn67.RowLayoutColumnInfo.ParentGroup = Nothing
        UltraGridColumn67.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(156, 0)
        UltraGridColumn67.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn67.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn67.Width = 88
        UltraGridColumn68.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance156.TextHAlignAsString = "Center"
        Appearance156.TextVAlignAsString = "Middle"
        UltraGridColumn68.CellAppearance = Appearance156
        UltraGridColumn68.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance157.TextHAlignAsString = "Center"
        Appearance157.TextVAlignAsString = "Middle"
        UltraGridColumn68.Header.Appearance = Appearance157
        UltraGridColumn68.Header.Caption = "Last"
        UltraGridColumn68.Header.VisiblePosition = 3
        UltraGridColumn68.Hidden = True
        UltraGridColumn68.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn68.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn68.RowLayoutColumnInfo.ParentGroup = Nothing
        UltraGridColumn68.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(72, 0)
        UltraGridColumn68.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn68.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn68.Width = 40
        UltraGridColumn69.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance158.TextHAlignAsString = "Center"
        Appearance158.TextVAlignAsString = "Middle"
        UltraGridColumn69.CellAppearance = Appearance158
        UltraGridColumn69.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance159.TextHAlignAsString = "Center"
        Appearance159.TextVAlignAsString = "Middle"
        UltraGridColumn69.Header.Appearance = Appearance159
        UltraGridColumn69.Header.VisiblePosition = 4
        UltraGridColumn69.Hidden = True
        UltraGridColumn69.Width = 40
        UltraGridColumn70.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance160.TextHAlignAsString = "Center"
        Appearance160.TextVAlignAsString = "Middle"
        UltraGridColumn70.CellAppearance = Appearance160
        UltraGridColumn70.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance161.TextHAlignAsString = "Center"
        Appearance161.TextVAlignAsString = "Middle"
        UltraGridColumn70.Header.Appearance = Appearance161
        UltraGridColumn70.Header.VisiblePosition = 5
        UltraGridColumn70.Hidden = True
        UltraGridColumn70.Width = 40
        UltraGridColumn71.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance162.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance162.TextHAlignAsString = "Center"
        Appearance162.TextVAlignAsString = "Middle"
        UltraGridColumn71.CellAppearance = Appearance162
        UltraGridColumn71.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance163.TextHAlignAsString = "Center"
        Appearance163.TextVAlignAsString = "Middle"
        UltraGridColumn71.Header.Appearance = Appearance163
        UltraGridColumn71.Header.Fixed = True
        UltraGridColumn71.Header.VisiblePosition = 6
        UltraGridColumn71.RowLayoutColumnInfo.OriginX = 10
        UltraGridColumn71.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn71.RowLayoutColumnInfo.ParentGroup = Nothing
        UltraGridColumn71.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(74, 0)
        UltraGridColumn71.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn71.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn71.Width = 88
        UltraGridColumn72.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance164.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance164.TextHAlignAsString = "Center"
        Appearance164.TextVAlignAsString = "Middle"
        UltraGridColumn72.CellAppearance = Appearance164
        UltraGridColumn72.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance165.TextHAlignAsString = "Center"
        Appearance165.TextVAlignAsString = "Middle"
        UltraGridColumn72.Header.Appearance = Appearance165
        UltraGridColumn72.Header.Fixed = True
        UltraGridColumn72.Header.VisiblePosition = 7
        UltraGridColumn72.RowLayoutColumnInfo.OriginX = 8
        UltraGridColumn72.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn72.RowLayoutColumnInfo.ParentGroup = Nothing
        UltraGridColumn72.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn72.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn72.Width = 88
        UltraGridColumn73.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance166.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Appearance166.TextHAlignAsString = "Center"
        Appearance166.TextVAlignAsString = "Middle"
        UltraGridColumn73.CellAppearance = Appearance166
        UltraGridColumn73.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance167.TextHAlignAsString = "Center"
        Appearance167.TextVAlignAsString = "Middle"
        UltraGridColumn73.Header.Appearance = Appearance167
        UltraGridColumn73.Header.Fixed = True
        UltraGridColumn73.Header.VisiblePosition = 8
        UltraGridColumn73.RowLayoutColumnInfo.OriginX = 12
        UltraGridColumn73.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn73.RowLayoutColumnInfo.ParentGroup = Nothing
        UltraGridColumn73.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(64, 0)
        UltraGridColumn73.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn73.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn73.Width = 88
        UltraGridColumn74.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance168.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Appearance168.TextHAlignAsString = "Center"
        Appearance168.TextVAlignAsString = "Middle"
        UltraGridColumn74.CellAppearance = Appearance168
        UltraGridColumn74.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance169.TextHAlignAsString = "Center"
        Appearance169.TextVAlignAsString = "Middle"
        UltraGridColumn74.Header.Appearance = Appearance169
        UltraGridColumn74.Header.Fixed = True
        UltraGridColumn74.Header.VisiblePosition = 9
        UltraGridColumn74.RowLayoutColumnInfo.OriginX = 14
        UltraGridColumn74.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn74.RowLayoutColumnInfo.ParentGroup = Nothing
        UltraGridColumn74.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn74.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn74.Width = 88
        UltraGridColumn75.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance170.TextHAlignAsString = "Center"
        Appearance170.TextVAlignAsString = "Middle"
        UltraGridColumn75.CellAppearance = Appearance170
        UltraGridColumn75.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance171.TextHAlignAsString = "Center"
        Appearance171.TextVAlignAsString = "Middle"
        UltraGridColumn75.Header.Appearance = Appearance171
        UltraGridColumn75.Header.Caption = "Last"
        UltraGridColumn75.Header.Fixed = True
        UltraGridColumn75.Header.VisiblePosition = 10
        UltraGridColumn75.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn75.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn75.RowLayoutColumnInfo.ParentGroup = Nothing
        UltraGridColumn75.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(76, 0)
        UltraGridColumn75.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn75.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn75.Width = 88
        UltraGridColumn76.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance172.TextHAlignAsString = "Center"
        Appearance172.TextVAlignAsString = "Middle"
        UltraGridColumn76.CellAppearance = Appearance172
        UltraGridColumn76.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance173.TextHAlignAsString = "Center"
        Appearance173.TextVAlignAsString = "Middle"
        UltraGridColumn76.Header.Appearance = Appearance173
        UltraGridColumn76.Header.VisiblePosition = 11
        UltraGridColumn76.Hidden = True
        UltraGridColumn76.Width = 40
        UltraGridColumn77.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance174.TextHAlignAsString = "Center"
        Appearance174.TextVAlignAsString = "Middle"
        UltraGridColumn77.CellAppearance = Appearance174
        UltraGridColumn77.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance175.TextHAlignAsString = "Center"
        Appearance175.TextVAlignAsString = "Middle"
        UltraGridColumn77.Header.Appearance = Appearance175
        UltraGridColumn77.Header.VisiblePosition = 12
        UltraGridColumn77.Hidden = True
        UltraGridColumn77.Width = 40
        UltraGridColumn78.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance176.TextHAlignAsString = "Center"
        Appearance176.TextVAlignAsString = "Middle"
        UltraGridColumn78.CellAppearance = Appearance176
        UltraGridColumn78.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance177.TextHAlignAsString = "Center"
        Appearance177.TextVAlignAsString = "Middle"
        UltraGridColumn78.Header.Appearance = Appearance177
        UltraGridColumn78.Header.VisiblePosition = 13
        UltraGridColumn78.Hidden = True
        UltraGridColumn78.Width = 40
        UltraGridColumn79.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance178.TextHAlignAsString = "Center"
        Appearance178.TextVAlignAsString = "Middle"
        UltraGridColumn79.CellAppearance = Appearance178
        UltraGridColumn79.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance179.TextHAlignAsString = "Center"
        Appearance179.TextVAlignAsString = "Middle"
        UltraGridColumn79.Header.Appearance = Appearance179
        UltraGridColumn79.Header.VisiblePosition = 14
        UltraGridColumn79.Hidden = True
        UltraGridColumn79.Width = 40
        UltraGridColumn80.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance180.TextHAlignAsString = "Center"
        Appearance180.TextVAlignAsString = "Middle"
        UltraGridColumn80.CellAppearance = Appearance180
        UltraGridColumn80.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance181.TextHAlignAsString = "Center"
        Appearance181.TextVAlignAsString = "Middle"
        UltraGridColumn80.Header.Appearance = Appearance181
        UltraGridColumn80.Header.VisiblePosition = 15
        UltraGridColumn80.Hidden = True
        UltraGridColumn80.Width = 40
        UltraGridColumn81.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance182.TextHAlignAsString = "Center"
        Appearance182.TextVAlignAsString = "Middle"
        UltraGridColumn81.CellAppearance = Appearance182
        UltraGridColumn81.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance183.TextHAlignAsString = "Center"
        Appearance183.TextVAlignAsString = "Middle"
        UltraGridColumn81.Header.Appearance = Appearance183
        UltraGridColumn81.Header.VisiblePosition = 16
        UltraGridColumn81.Hidden = True
        UltraGridColumn81.Width = 40
        UltraGridColumn82.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance184.TextHAlignAsString = "Center"
        Appearance184.TextVAlignAsString = "Middle"
        UltraGridColumn82.CellAppearance = Appearance184
        UltraGridColumn82.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance185.TextHAlignAsString = "Center"
        Appearance185.TextVAlignAsString = "Middle"
        UltraGridColumn82.Header.Appearance = Appearance185
        UltraGridColumn82.Header.VisiblePosition = 17
        UltraGridColumn82.Hidden = True
        UltraGridColumn82.Width = 40
        UltraGridColumn83.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance186.TextHAlignAsString = "Center"
        Appearance186.TextVAlignAsString = "Middle"
        UltraGridColumn83.CellAppearance = Appearance186
        UltraGridColumn83.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance187.TextHAlignAsString = "Center"
        Appearance187.TextVAlignAsString = "Middle"
        UltraGridColumn83.Header.Appearance = Appearance187
        UltraGridColumn83.Header.Fixed = True
        UltraGridColumn83.Header.VisiblePosition = 18
        UltraGridColumn83.RowLayoutColumnInfo.OriginX = 16
        UltraGridColumn83.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn83.RowLayoutColumnInfo.ParentGroup = Nothing
        UltraGridColumn83.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(71, 0)
        UltraGridColumn83.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn83.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn83.Width = 88
        UltraGridColumn84.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Appearance188.TextHAlignAsString = "Center"
        Appearance188.TextVAlignAsString = "Middle"
        UltraGridColumn84.CellAppearance = Appearance188
        UltraGridColumn84.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Appearance189.TextHAlignAsString = "Center"
        Appearance189.TextVAlignAsString = "Middle"
        UltraGridColumn84.Header.Appearance = Appearance189
        UltraGridColumn84.Header.Fixed = True
        UltraGridColumn84.Header.VisiblePosition = 19
        UltraGridColumn84.RowLayoutColumnInfo.OriginX = 18
        UltraGridColumn84.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn84.RowLayoutColumnInfo.ParentGroup = Nothing
        UltraGridColumn84.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(80, 0)
        UltraGridColumn84.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn84.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn84.Width = 88
        UltraGridColumn85.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn85.Header.VisiblePosition = 20
        UltraGridColumn85.Hidden = True
        UltraGridColumn86.Header.VisiblePosition = 21
        UltraGridColumn86.Hidden = True
        UltraGridColumn87.Header.VisiblePosition = 23
        UltraGridColumn87.Hidden = True
        UltraGridColumn88.Header.VisiblePosition = 24
        UltraGridColumn88.Hidden = True
        UltraGridColumn89.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        UltraGridColumn89.Header.VisiblePosition = 22
        UltraGridColumn89.RowLayoutColumnInfo.OriginX = 4
        UltraGridColumn89.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn89.RowLayoutColumnInfo.ParentGroup = Nothing
        UltraGridColumn89.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(57, 0)
        UltraGridColumn89.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn89.RowLayoutColumnInfo.SpanY = 2
        UltraGridBand53.Columns.AddRange(New Object() {UltraGridColumn65, UltraGridColumn66, UltraGridColumn67, UltraGridColumn68, UltraGridColumn69, UltraGridColumn70, UltraGridColumn71, UltraGridColumn72, UltraGridColumn73, UltraGridColumn74, UltraGridColumn75, UltraGridColumn76, UltraGridColumn77, UltraGridColumn78, UltraGridColumn79, UltraGridColumn80, UltraGridColumn81, UltraGridColumn82, UltraGridColumn83, UltraGridColumn84, UltraGridColumn85, UltraGridColumn86, UltraGridColumn87, UltraGridColumn88, UltraGridColumn89})
        UltraGridBand53.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand53)
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.Override.AllowColMoving = Infragistics.Win.UltraWinGrid.AllowColMoving.NotAllowed
        Me.UltraGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.None
        Me.UltraGrid1.DisplayLayout.Override.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.Override.FixedRowIndicator = Infragistics.Win.UltraWinGrid.FixedRowIndicator.None
        Me.UltraGrid1.DisplayLayout.Override.FixedRowStyle = Infragistics.Win.UltraWinGrid.FixedRowStyle.Top
        Me.UltraGrid1.DisplayLayout.Override.MergedCellStyle = Infragistics.Win.UltraWinGrid.MergedCellStyle.Always
        Me.UltraGrid1.DisplayLayout.Override.RowFilterAction = Infragistics.Win.UltraWinGrid.RowFilterAction.HideFilteredOutRows
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid1.DisplayLayout.Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.None
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.UltraGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGrid1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.UltraGrid1.Location = New System.Drawing.Point(3, 232)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(632, 40)
        Me.UltraGrid1.TabIndex = 6
        Me.UltraGrid1.TabStop = False
        Me.UltraGrid1.UseAppStyling = False
        '
        'TriggersAlerts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(638, 341)
        Me.Controls.Add(Me.TableLayoutMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TriggersAlerts"
        Me.Text = "Triggers/Alerts"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.txtUName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GBAction.ResumeLayout(False)
        Me.GBAction.PerformLayout()
        CType(Me.CboCustodian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TableLayoutMain.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblname1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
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
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblExpiration As System.Windows.Forms.Label
    Friend WithEvents txtprice As System.Windows.Forms.TextBox
    Friend WithEvents RBLimit As System.Windows.Forms.RadioButton
    Friend WithEvents RBMktVal As System.Windows.Forms.RadioButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblCustodian As System.Windows.Forms.Label
    Friend WithEvents CBOExpiration As System.Windows.Forms.ComboBox
    Friend WithEvents CboCustodian As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents BtnSubmit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTriggExp As System.Windows.Forms.TextBox
    Friend WithEvents lblTriggerExp As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblSendemail As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtUName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GBAction As System.Windows.Forms.GroupBox
    Friend WithEvents RBSell As System.Windows.Forms.RadioButton
    Friend WithEvents RBBuy As System.Windows.Forms.RadioButton
    Friend WithEvents lblqty As System.Windows.Forms.Label
    Friend WithEvents TableLayoutMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
End Namespace
