Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GTickBar1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GTickBar1))
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MktFlag")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MktFullName", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MkhSymbol")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("MkP", -1)
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Time")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Desc")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Qty")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Seq")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Direction", 0)
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktFlag")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktFullName")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MkhSymbol")
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtLimit = New System.Windows.Forms.TextBox()
        Me.CbMarkets = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblLimit = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSubmit = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSymbol = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Igrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.MpTrades = New CYBENIX.MpTrades()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.InteraBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsFullQ1 = New CYBENIX.DSFullQ()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.UltraDataSource2 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.CbMarkets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.Igrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MpTrades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InteraBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsFullQ1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.txtLimit)
        Me.Panel1.Controls.Add(Me.CbMarkets)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.lblLimit)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmdSubmit)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtSymbol)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Name = "Panel1"
        '
        'txtLimit
        '
        resources.ApplyResources(Me.txtLimit, "txtLimit")
        Me.txtLimit.Name = "txtLimit"
        '
        'CbMarkets
        '
        resources.ApplyResources(Me.CbMarkets, "CbMarkets")
        Me.CbMarkets.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Me.CbMarkets.BorderStyle = CType(8, Infragistics.Win.UIElementBorderStyle)
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance1, "Appearance1")
        UltraGridColumn2.CellAppearance = Appearance1
        resources.ApplyResources(UltraGridColumn2.Header, "UltraGridColumn2.Header")
        UltraGridColumn2.Header.VisiblePosition = 0
        UltraGridColumn2.ForceApplyResources = "Header"
        resources.ApplyResources(Appearance2, "Appearance2")
        UltraGridColumn3.CellAppearance = Appearance2
        resources.ApplyResources(UltraGridColumn3.Header, "UltraGridColumn3.Header")
        UltraGridColumn3.Header.VisiblePosition = 1
        UltraGridColumn3.Width = 260
        UltraGridColumn3.ForceApplyResources = "Header"
        UltraGridColumn4.Header.VisiblePosition = 2
        UltraGridColumn4.Hidden = True
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn2, UltraGridColumn3, UltraGridColumn4})
        Me.CbMarkets.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.CbMarkets.DisplayMember = "MktFullName"
        Me.CbMarkets.DropDownResizeHandleStyle = CType(2, Infragistics.Win.DropDownResizeHandleStyle)
        Me.CbMarkets.LimitToList = True
        Me.CbMarkets.Name = "CbMarkets"
        Me.CbMarkets.UseAppStyling = False
        Me.CbMarkets.ValueMember = "MkhSymbol"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Image = My.Resources.SoundOff
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = "SoundOn"
        '
        'lblLimit
        '
        resources.ApplyResources(Me.lblLimit, "lblLimit")
        Me.lblLimit.Name = "lblLimit"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmdSubmit
        '
        resources.ApplyResources(Me.cmdSubmit, "cmdSubmit")
        Me.cmdSubmit.Name = "cmdSubmit"
        Me.cmdSubmit.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        resources.ApplyResources(Me.DateTimePicker1, "DateTimePicker1")
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtSymbol
        '
        resources.ApplyResources(Me.txtSymbol, "txtSymbol")
        Me.txtSymbol.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSymbol.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtSymbol.FormattingEnabled = True
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Sorted = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.Igrid1)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Name = "Panel2"
        '
        'Igrid1
        '
        resources.ApplyResources(Me.Igrid1, "Igrid1")
        Me.Igrid1.DataSource = Me.BindingSource1
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Appearance3.BorderColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Appearance3, "Appearance3")
        Me.Igrid1.DisplayLayout.Appearance = Appearance3
        Me.Igrid1.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridBand2.CardSettings.ShowCaption = False
        UltraGridBand2.CardView = True
        UltraGridBand2.ColHeadersVisible = False
        UltraGridColumn5.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance4, "Appearance4")
        UltraGridColumn5.CellAppearance = Appearance4
        resources.ApplyResources(Appearance5, "Appearance5")
        UltraGridColumn5.Header.Appearance = Appearance5
        UltraGridColumn5.Header.CheckBoxAlignment = CType(2, Infragistics.Win.UltraWinGrid.HeaderCheckBoxAlignment)
        UltraGridColumn5.Header.TextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        UltraGridColumn5.Header.VisiblePosition = 0
        UltraGridColumn5.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn5.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn5.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(94, 21)
        UltraGridColumn5.RowLayoutColumnInfo.SpanX = 10
        UltraGridColumn5.RowLayoutColumnInfo.SpanY = 1
        UltraGridColumn5.Width = 40
        UltraGridColumn6.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance6, "Appearance6")
        UltraGridColumn6.CellAppearance = Appearance6
        resources.ApplyResources(Appearance7, "Appearance7")
        UltraGridColumn6.Header.Appearance = Appearance7
        UltraGridColumn6.Header.CheckBoxAlignment = CType(2, Infragistics.Win.UltraWinGrid.HeaderCheckBoxAlignment)
        UltraGridColumn6.Header.VisiblePosition = 1
        UltraGridColumn6.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn6.RowLayoutColumnInfo.OriginY = 4
        UltraGridColumn6.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(47, 33)
        UltraGridColumn6.RowLayoutColumnInfo.SpanX = 5
        UltraGridColumn6.RowLayoutColumnInfo.SpanY = 3
        UltraGridColumn6.Width = 90
        UltraGridColumn7.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance8, "Appearance8")
        UltraGridColumn7.CellAppearance = Appearance8
        resources.ApplyResources(Appearance9, "Appearance9")
        UltraGridColumn7.Header.Appearance = Appearance9
        UltraGridColumn7.Header.CheckBoxAlignment = CType(2, Infragistics.Win.UltraWinGrid.HeaderCheckBoxAlignment)
        UltraGridColumn7.Header.VisiblePosition = 2
        UltraGridColumn7.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn7.RowLayoutColumnInfo.OriginY = 1
        UltraGridColumn7.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(68, 21)
        UltraGridColumn7.RowLayoutColumnInfo.SpanX = 7
        UltraGridColumn7.RowLayoutColumnInfo.SpanY = 3
        UltraGridColumn7.Width = 100
        UltraGridColumn8.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance10, "Appearance10")
        UltraGridColumn8.CellAppearance = Appearance10
        resources.ApplyResources(Appearance11, "Appearance11")
        UltraGridColumn8.Header.Appearance = Appearance11
        resources.ApplyResources(UltraGridColumn8.Header, "UltraGridColumn10.Header")
        UltraGridColumn8.Header.VisiblePosition = 3
        UltraGridColumn8.Hidden = True
        UltraGridColumn8.Width = 99
        UltraGridColumn8.ForceApplyResources = "Header"
        UltraGridColumn9.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance12, "Appearance12")
        UltraGridColumn9.CellAppearance = Appearance12
        resources.ApplyResources(Appearance13, "Appearance13")
        UltraGridColumn9.Header.Appearance = Appearance13
        UltraGridColumn9.Header.CheckBoxAlignment = CType(2, Infragistics.Win.UltraWinGrid.HeaderCheckBoxAlignment)
        UltraGridColumn9.Header.VisiblePosition = 4
        UltraGridColumn9.RowLayoutColumnInfo.LabelSpan = 2
        UltraGridColumn9.RowLayoutColumnInfo.OriginX = 6
        UltraGridColumn9.RowLayoutColumnInfo.OriginY = 4
        UltraGridColumn9.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(47, 33)
        UltraGridColumn9.RowLayoutColumnInfo.SpanX = 5
        UltraGridColumn9.RowLayoutColumnInfo.SpanY = 3
        UltraGridColumn9.Width = 107
        UltraGridColumn10.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        resources.ApplyResources(Appearance14, "Appearance14")
        UltraGridColumn10.CellAppearance = Appearance14
        resources.ApplyResources(Appearance15, "Appearance15")
        UltraGridColumn10.Header.Appearance = Appearance15
        UltraGridColumn10.Header.CheckBoxAlignment = CType(2, Infragistics.Win.UltraWinGrid.HeaderCheckBoxAlignment)
        UltraGridColumn10.Header.VisiblePosition = 5
        UltraGridColumn10.Hidden = True
        UltraGridColumn10.Width = 56
        UltraGridColumn1.CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        Appearance16.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance16.ImageVAlign = Infragistics.Win.VAlign.Middle
        resources.ApplyResources(Appearance16, "Appearance16")
        UltraGridColumn1.CellAppearance = Appearance16
        UltraGridColumn1.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        resources.ApplyResources(UltraGridColumn1.Header, "UltraGridColumn1.Header")
        UltraGridColumn1.Header.VisiblePosition = 6
        UltraGridColumn1.RowLayoutColumnInfo.OriginX = 7
        UltraGridColumn1.RowLayoutColumnInfo.OriginY = 3
        UltraGridColumn1.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(26, 21)
        UltraGridColumn1.RowLayoutColumnInfo.SpanX = 3
        UltraGridColumn1.RowLayoutColumnInfo.SpanY = 1
        UltraGridColumn1.ForceApplyResources = "Header"
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn1})
        UltraGridBand2.GroupHeadersVisible = False
        UltraGridBand2.Override.AllowRowLayoutCellSizing = CType(1, Infragistics.Win.UltraWinGrid.RowLayoutSizing)
        UltraGridBand2.Override.AllowRowLayoutCellSpanSizing = CType(1, Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing)
        UltraGridBand2.Override.AllowRowLayoutColMoving = CType(1, Infragistics.Win.Layout.GridBagLayoutAllowMoving)
        UltraGridBand2.Override.AllowRowLayoutLabelSizing = CType(1, Infragistics.Win.UltraWinGrid.RowLayoutSizing)
        UltraGridBand2.Override.CellSpacing = 0
        UltraGridBand2.Override.HeaderClickAction = CType(5, Infragistics.Win.UltraWinGrid.HeaderClickAction)
        UltraGridBand2.RowLayoutLabelPosition = CType(2, Infragistics.Win.UltraWinGrid.LabelPosition)
        UltraGridBand2.RowLayoutStyle = CType(1, Infragistics.Win.UltraWinGrid.RowLayoutStyle)
        Me.Igrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.Igrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.Igrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance17.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance17.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance17.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance17, "Appearance17")
        Me.Igrid1.DisplayLayout.GroupByBox.Appearance = Appearance17
        Appearance18.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance18, "Appearance18")
        Me.Igrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance18
        Me.Igrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance19.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance19.BackColor2 = System.Drawing.SystemColors.Control
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance19.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Appearance19, "Appearance19")
        Me.Igrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance19
        Me.Igrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.Igrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance20.BackColor = System.Drawing.SystemColors.Window
        Appearance20.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Appearance20, "Appearance20")
        Me.Igrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance20
        Me.Igrid1.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.Igrid1.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.Igrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.Igrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance21.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance21, "Appearance21")
        Me.Igrid1.DisplayLayout.Override.CardAreaAppearance = Appearance21
        Appearance22.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance22, "Appearance22")
        Appearance22.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Igrid1.DisplayLayout.Override.CellAppearance = Appearance22
        Me.Igrid1.DisplayLayout.Override.CellPadding = 0
        Me.Igrid1.DisplayLayout.Override.ColumnHeaderTextOrientation = New Infragistics.Win.TextOrientationInfo(0, Infragistics.Win.TextFlowDirection.Horizontal)
        Appearance23.BackColor = System.Drawing.SystemColors.Control
        Appearance23.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance23.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance23.BorderColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Appearance23, "Appearance23")
        Me.Igrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance23
        resources.ApplyResources(Appearance24, "Appearance24")
        Me.Igrid1.DisplayLayout.Override.HeaderAppearance = Appearance24
        Me.Igrid1.DisplayLayout.Override.HeaderClickAction = CType(1, Infragistics.Win.UltraWinGrid.HeaderClickAction)
        Me.Igrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance25.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Appearance25, "Appearance25")
        Me.Igrid1.DisplayLayout.Override.RowAlternateAppearance = Appearance25
        Appearance26.BackColor = System.Drawing.SystemColors.Window
        Appearance26.BorderColor = System.Drawing.Color.Silver
        resources.ApplyResources(Appearance26, "Appearance26")
        Me.Igrid1.DisplayLayout.Override.RowAppearance = Appearance26
        Me.Igrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.Igrid1.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.Igrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Appearance27.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Appearance27, "Appearance27")
        Me.Igrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance27
        ScrollBarLook1.ViewStyle = CType(5, Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle)
        Me.Igrid1.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.Igrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Igrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.Igrid1.Name = "Igrid1"
        Me.Igrid1.UseAppStyling = False
        '
        'BindingSource1
        '
        Me.BindingSource1.DataMember = "MkP"
        Me.BindingSource1.DataSource = Me.MpTrades
        '
        'MpTrades
        '
        Me.MpTrades.DataSetName = "MpTrades"
        Me.MpTrades.Locale = New System.Globalization.CultureInfo("en-US")
        Me.MpTrades.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'InteraBindingSource
        '
        Me.InteraBindingSource.DataMember = "Intera"
        Me.InteraBindingSource.DataSource = Me.DsFullQ1
        '
        'DsFullQ1
        '
        Me.DsFullQ1.DataSetName = "DSFullQ"
        Me.DsFullQ1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Timer1
        '
        Me.Timer1.Interval = 750
        '
        'UltraDataSource2
        '
        UltraDataColumn1.DataType = GetType(System.Drawing.Bitmap)
        Me.UltraDataSource2.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3})
        '
        'GTickBar1
        '
        Me.AcceptButton = Me.cmdSubmit
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button1
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "GTickBar1"
        Me.ShowIcon = False
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.CbMarkets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.Igrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MpTrades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InteraBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsFullQ1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDataSource2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdSubmit As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MpTrades As CYBENIX.MpTrades
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents DsFullQ1 As CYBENIX.DSFullQ
    Friend WithEvents InteraBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Igrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblLimit As System.Windows.Forms.Label
    Friend WithEvents txtLimit As System.Windows.Forms.TextBox
    Friend WithEvents CbMarkets As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraDataSource2 As Infragistics.Win.UltraWinDataSource.UltraDataSource
End Class
End Namespace
