<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompareChartsTools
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompareChartsTools))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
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
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook2 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.BKWorkerFillSymbols = New System.ComponentModel.BackgroundWorker()
        Me.cbSymbols1 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cbSymbols2 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.BKWorkerFillSymbols2 = New System.ComponentModel.BackgroundWorker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnCompare = New System.Windows.Forms.Button()
        CType(Me.cbSymbols1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSymbols2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbSymbols1
        '
        resources.ApplyResources(Me.cbSymbols1, "cbSymbols1")
        Me.cbSymbols1.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Me.cbSymbols1.AutoSuggestFilterMode = Infragistics.Win.AutoSuggestFilterMode.StartsWith
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        resources.ApplyResources(Appearance1, "Appearance1")
        Me.cbSymbols1.DisplayLayout.AddNewBox.Appearance = Appearance1
        Me.cbSymbols1.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance2.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance2.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance2, "Appearance2")
        Me.cbSymbols1.DisplayLayout.AddNewBox.ButtonAppearance = Appearance2
        Me.cbSymbols1.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols1.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance3, "Appearance3")
        Me.cbSymbols1.DisplayLayout.Appearance = Appearance3
        UltraGridBand1.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.cbSymbols1.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance4.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance4.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString")
        Appearance4.FontData.Name = resources.GetString("resource.Name")
        Appearance4.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance4.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString")
        Appearance4.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString")
        Appearance4.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance4, "Appearance4")
        Me.cbSymbols1.DisplayLayout.CaptionAppearance = Appearance4
        Appearance5.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        Appearance5.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString1")
        Appearance5.FontData.Name = resources.GetString("resource.Name1")
        Appearance5.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        Appearance5.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString1")
        Appearance5.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString1")
        Appearance5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance5.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance5.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance5, "Appearance5")
        Me.cbSymbols1.DisplayLayout.GroupByBox.Appearance = Appearance5
        Me.cbSymbols1.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols1.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols1.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance6, "Appearance6")
        Me.cbSymbols1.DisplayLayout.Override.CardAreaAppearance = Appearance6
        Appearance7.BorderColor = System.Drawing.Color.Transparent
        Appearance7.FontData.BoldAsString = resources.GetString("resource.BoldAsString2")
        Appearance7.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString2")
        Appearance7.FontData.Name = resources.GetString("resource.Name2")
        Appearance7.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString2")
        Appearance7.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString2")
        resources.ApplyResources(Appearance7, "Appearance7")
        Me.cbSymbols1.DisplayLayout.Override.CellAppearance = Appearance7
        Appearance8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance8.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance8.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance8, "Appearance8")
        Me.cbSymbols1.DisplayLayout.Override.CellButtonAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        resources.ApplyResources(Appearance9, "Appearance9")
        Me.cbSymbols1.DisplayLayout.Override.FilterCellAppearance = Appearance9
        Appearance10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance10.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        resources.ApplyResources(Appearance10, "Appearance10")
        Me.cbSymbols1.DisplayLayout.Override.FilterClearButtonAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance11.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        resources.ApplyResources(Appearance11, "Appearance11")
        Me.cbSymbols1.DisplayLayout.Override.FilterRowPromptAppearance = Appearance11
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance12.FontData.BoldAsString = resources.GetString("resource.BoldAsString3")
        Appearance12.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString3")
        Appearance12.FontData.Name = resources.GetString("resource.Name3")
        Appearance12.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        Appearance12.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString3")
        Appearance12.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString3")
        Appearance12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance12.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        resources.ApplyResources(Appearance12, "Appearance12")
        Appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols1.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.cbSymbols1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance13.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Appearance13, "Appearance13")
        Me.cbSymbols1.DisplayLayout.Override.RowAlternateAppearance = Appearance13
        Appearance14.BorderColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance14, "Appearance14")
        Me.cbSymbols1.DisplayLayout.Override.RowAppearance = Appearance14
        Appearance15.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance15, "Appearance15")
        Me.cbSymbols1.DisplayLayout.Override.RowSelectorAppearance = Appearance15
        Appearance16.BorderColor = System.Drawing.Color.Transparent
        Appearance16.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Appearance16, "Appearance16")
        Me.cbSymbols1.DisplayLayout.Override.SelectedCellAppearance = Appearance16
        Appearance17.BorderColor = System.Drawing.Color.Transparent
        Appearance17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance17.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance17.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance17, "Appearance17")
        Me.cbSymbols1.DisplayLayout.Override.SelectedRowAppearance = Appearance17
        Appearance18.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance18.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance18, "Appearance18")
        ScrollBarLook1.Appearance = Appearance18
        Appearance19.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        resources.ApplyResources(Appearance19, "Appearance19")
        ScrollBarLook1.AppearanceHorizontal = Appearance19
        Appearance20.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance20.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance20, "Appearance20")
        ScrollBarLook1.AppearanceVertical = Appearance20
        Appearance21.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        resources.ApplyResources(Appearance21, "Appearance21")
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance21
        Appearance22.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance22.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance22, "Appearance22")
        ScrollBarLook1.TrackAppearanceVertical = Appearance22
        Me.cbSymbols1.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.cbSymbols1.DisplayMember = "Symbol"
        Me.cbSymbols1.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Binary
        Me.cbSymbols1.Name = "cbSymbols1"
        Me.cbSymbols1.UseAppStyling = False
        Me.cbSymbols1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'cbSymbols2
        '
        resources.ApplyResources(Me.cbSymbols2, "cbSymbols2")
        Me.cbSymbols2.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Me.cbSymbols2.AutoSuggestFilterMode = Infragistics.Win.AutoSuggestFilterMode.StartsWith
        Appearance23.BackColor = System.Drawing.Color.White
        Appearance23.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        resources.ApplyResources(Appearance23, "Appearance23")
        Me.cbSymbols2.DisplayLayout.AddNewBox.Appearance = Appearance23
        Me.cbSymbols2.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance24.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance24.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance24.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance24, "Appearance24")
        Me.cbSymbols2.DisplayLayout.AddNewBox.ButtonAppearance = Appearance24
        Me.cbSymbols2.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols2.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance25.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance25, "Appearance25")
        Me.cbSymbols2.DisplayLayout.Appearance = Appearance25
        UltraGridBand2.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.cbSymbols2.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance26.FontData.BoldAsString = resources.GetString("resource.BoldAsString4")
        Appearance26.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString4")
        Appearance26.FontData.Name = resources.GetString("resource.Name4")
        Appearance26.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints3"), Single)
        Appearance26.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString4")
        Appearance26.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString4")
        Appearance26.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance26, "Appearance26")
        Me.cbSymbols2.DisplayLayout.CaptionAppearance = Appearance26
        Appearance27.FontData.BoldAsString = resources.GetString("resource.BoldAsString5")
        Appearance27.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString5")
        Appearance27.FontData.Name = resources.GetString("resource.Name5")
        Appearance27.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints4"), Single)
        Appearance27.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString5")
        Appearance27.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString5")
        Appearance27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance27.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance27.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance27, "Appearance27")
        Me.cbSymbols2.DisplayLayout.GroupByBox.Appearance = Appearance27
        Me.cbSymbols2.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols2.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols2.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance28.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance28, "Appearance28")
        Me.cbSymbols2.DisplayLayout.Override.CardAreaAppearance = Appearance28
        Appearance29.BorderColor = System.Drawing.Color.Transparent
        Appearance29.FontData.BoldAsString = resources.GetString("resource.BoldAsString6")
        Appearance29.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString6")
        Appearance29.FontData.Name = resources.GetString("resource.Name6")
        Appearance29.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString6")
        Appearance29.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString6")
        resources.ApplyResources(Appearance29, "Appearance29")
        Me.cbSymbols2.DisplayLayout.Override.CellAppearance = Appearance29
        Appearance30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance30.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance30.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance30, "Appearance30")
        Me.cbSymbols2.DisplayLayout.Override.CellButtonAppearance = Appearance30
        Appearance31.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        resources.ApplyResources(Appearance31, "Appearance31")
        Me.cbSymbols2.DisplayLayout.Override.FilterCellAppearance = Appearance31
        Appearance32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance32.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        resources.ApplyResources(Appearance32, "Appearance32")
        Me.cbSymbols2.DisplayLayout.Override.FilterClearButtonAppearance = Appearance32
        Appearance33.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance33.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        resources.ApplyResources(Appearance33, "Appearance33")
        Me.cbSymbols2.DisplayLayout.Override.FilterRowPromptAppearance = Appearance33
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance34.FontData.BoldAsString = resources.GetString("resource.BoldAsString7")
        Appearance34.FontData.ItalicAsString = resources.GetString("resource.ItalicAsString7")
        Appearance34.FontData.Name = resources.GetString("resource.Name7")
        Appearance34.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints5"), Single)
        Appearance34.FontData.StrikeoutAsString = resources.GetString("resource.StrikeoutAsString7")
        Appearance34.FontData.UnderlineAsString = resources.GetString("resource.UnderlineAsString7")
        Appearance34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance34.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        resources.ApplyResources(Appearance34, "Appearance34")
        Appearance34.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols2.DisplayLayout.Override.HeaderAppearance = Appearance34
        Me.cbSymbols2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance35.BackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Appearance35, "Appearance35")
        Me.cbSymbols2.DisplayLayout.Override.RowAlternateAppearance = Appearance35
        Appearance36.BorderColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Appearance36, "Appearance36")
        Me.cbSymbols2.DisplayLayout.Override.RowAppearance = Appearance36
        Appearance37.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance37, "Appearance37")
        Me.cbSymbols2.DisplayLayout.Override.RowSelectorAppearance = Appearance37
        Appearance38.BorderColor = System.Drawing.Color.Transparent
        Appearance38.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Appearance38, "Appearance38")
        Me.cbSymbols2.DisplayLayout.Override.SelectedCellAppearance = Appearance38
        Appearance39.BorderColor = System.Drawing.Color.Transparent
        Appearance39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance39.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance39.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance39, "Appearance39")
        Me.cbSymbols2.DisplayLayout.Override.SelectedRowAppearance = Appearance39
        Appearance40.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance40.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance40, "Appearance40")
        ScrollBarLook2.Appearance = Appearance40
        Appearance41.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        resources.ApplyResources(Appearance41, "Appearance41")
        ScrollBarLook2.AppearanceHorizontal = Appearance41
        Appearance42.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance42.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance42, "Appearance42")
        ScrollBarLook2.AppearanceVertical = Appearance42
        Appearance43.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        resources.ApplyResources(Appearance43, "Appearance43")
        ScrollBarLook2.TrackAppearanceHorizontal = Appearance43
        Appearance44.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance44.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        resources.ApplyResources(Appearance44, "Appearance44")
        ScrollBarLook2.TrackAppearanceVertical = Appearance44
        Me.cbSymbols2.DisplayLayout.ScrollBarLook = ScrollBarLook2
        Me.cbSymbols2.DisplayMember = "Symbol"
        Me.cbSymbols2.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Binary
        Me.cbSymbols2.Name = "cbSymbols2"
        Me.cbSymbols2.UseAppStyling = False
        Me.cbSymbols2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnCompare
        '
        resources.ApplyResources(Me.btnCompare, "btnCompare")
        Me.btnCompare.Name = "btnCompare"
        Me.btnCompare.UseVisualStyleBackColor = True
        '
        'frmCompareChartsTools
        '
        Me.AcceptButton = Me.btnCompare
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnCompare)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbSymbols2)
        Me.Controls.Add(Me.cbSymbols1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmCompareChartsTools"
        CType(Me.cbSymbols1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSymbols2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BKWorkerFillSymbols As System.ComponentModel.BackgroundWorker
    Friend WithEvents cbSymbols1 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cbSymbols2 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents BKWorkerFillSymbols2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCompare As System.Windows.Forms.Button
End Class
