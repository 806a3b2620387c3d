<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpenChart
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
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand22 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("DtSymbols", -1)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpenChart))
        Dim UltraGridColumn27 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerID")
        Dim UltraGridColumn28 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim UltraGridColumn37 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SymbolAlias")
        Dim UltraGridColumn50 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim UltraGridColumn51 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description_AR")
        Dim UltraGridColumn52 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarketID")
        Dim UltraGridColumn53 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitUp")
        Dim UltraGridColumn54 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitDown")
        Dim UltraGridColumn471 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BidPrice")
        Dim UltraGridColumn49 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("BidVolume")
        Dim UltraGridColumn64 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AskPrice")
        Dim UltraGridColumn65 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AskVolume")
        Dim UltraGridColumn66 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Price")
        Dim UltraGridColumn67 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LastUpdatedTime")
        Dim UltraGridColumn68 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Sec_Type_id")
        Dim UltraGridColumn69 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MarketName")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook1 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.cbSymbols = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.DsObjectsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsObjects = New CYBENIX.DsObjects()
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbSymbols
        '
        Me.cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Me.cbSymbols.DataMember = "DtSymbols"
        Me.cbSymbols.DataSource = Me.DsObjectsBindingSource
        Appearance32.BackColor = System.Drawing.Color.White
        Appearance32.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.Appearance = Appearance32
        Me.cbSymbols.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance34.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance34.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance34.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonAppearance = Appearance34
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Appearance55.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Appearance = Appearance55
        UltraGridBand22.AutoPreviewEnabled = True
        UltraGridColumn27.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn27.Header.VisiblePosition = 0
        UltraGridColumn27.Hidden = True
        UltraGridColumn28.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn28.Header.VisiblePosition = 1
        UltraGridColumn28.Hidden = True
        UltraGridColumn37.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
        UltraGridColumn37.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        UltraGridColumn37.Header.VisiblePosition = 2
        UltraGridColumn50.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn50.Header.VisiblePosition = 3
        UltraGridColumn50.Hidden = True
        UltraGridColumn51.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn51.Header.VisiblePosition = 4
        UltraGridColumn51.Hidden = True
        UltraGridColumn52.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn52.Header.VisiblePosition = 5
        UltraGridColumn52.Hidden = True
        UltraGridColumn53.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn53.Header.VisiblePosition = 6
        UltraGridColumn53.Hidden = True
        UltraGridColumn54.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn54.Header.VisiblePosition = 7
        UltraGridColumn54.Hidden = True
        UltraGridColumn471.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn471.Header.VisiblePosition = 8
        UltraGridColumn471.Hidden = True
        UltraGridColumn49.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn49.Header.VisiblePosition = 9
        UltraGridColumn49.Hidden = True
        UltraGridColumn64.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn64.Header.VisiblePosition = 10
        UltraGridColumn64.Hidden = True
        UltraGridColumn65.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn65.Header.VisiblePosition = 11
        UltraGridColumn65.Hidden = True
        UltraGridColumn66.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn66.Header.VisiblePosition = 12
        UltraGridColumn66.Hidden = True
        UltraGridColumn67.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn67.Header.VisiblePosition = 13
        UltraGridColumn67.Hidden = True
        UltraGridColumn68.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn68.Header.VisiblePosition = 14
        UltraGridColumn68.Hidden = True
        UltraGridColumn69.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]
        UltraGridColumn69.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        UltraGridColumn69.Header.VisiblePosition = 15
        UltraGridBand22.Columns.AddRange(New Object() {UltraGridColumn27, UltraGridColumn28, UltraGridColumn37, UltraGridColumn50, UltraGridColumn51, UltraGridColumn52, UltraGridColumn53, UltraGridColumn54, UltraGridColumn471, UltraGridColumn49, UltraGridColumn64, UltraGridColumn65, UltraGridColumn66, UltraGridColumn67, UltraGridColumn68, UltraGridColumn69})
        UltraGridBand22.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.cbSymbols.DisplayLayout.BandsSerializer.Add(UltraGridBand22)
        Appearance39.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance39.FontData.Name = resources.GetString("resource.Name")
        Appearance39.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints"), Single)
        Appearance39.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Appearance39, "Appearance4")
        Me.cbSymbols.DisplayLayout.CaptionAppearance = Appearance39
        Appearance40.FontData.BoldAsString = resources.GetString("resource.BoldAsString")
        Appearance40.FontData.Name = resources.GetString("resource.Name1")
        Appearance40.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints1"), Single)
        Appearance40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance40.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance40.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.GroupByBox.Appearance = Appearance40
        Me.cbSymbols.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        Appearance41.BackColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.CardAreaAppearance = Appearance41
        Appearance42.BorderColor = System.Drawing.Color.Transparent
        Appearance42.FontData.Name = resources.GetString("resource.Name2")
        Me.cbSymbols.DisplayLayout.Override.CellAppearance = Appearance42
        Appearance43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance43.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance43.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.CellButtonAppearance = Appearance43
        Appearance44.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.cbSymbols.DisplayLayout.Override.FilterCellAppearance = Appearance44
        Appearance45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance45.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.cbSymbols.DisplayLayout.Override.FilterClearButtonAppearance = Appearance45
        Appearance46.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance46.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.cbSymbols.DisplayLayout.Override.FilterRowPromptAppearance = Appearance46
        Appearance58.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance58.FontData.BoldAsString = resources.GetString("resource.BoldAsString1")
        Appearance58.FontData.Name = resources.GetString("resource.Name3")
        Appearance58.FontData.SizeInPoints = CType(resources.GetObject("resource.SizeInPoints2"), Single)
        Appearance58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance58.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        resources.ApplyResources(Appearance58, "Appearance12")
        Appearance58.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols.DisplayLayout.Override.HeaderAppearance = Appearance58
        Me.cbSymbols.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance47.BorderColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.RowAppearance = Appearance47
        Me.cbSymbols.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance48.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Override.RowSelectorAppearance = Appearance48
        Appearance49.BorderColor = System.Drawing.Color.Transparent
        Appearance49.ForeColor = System.Drawing.Color.Black
        Me.cbSymbols.DisplayLayout.Override.SelectedCellAppearance = Appearance49
        Appearance57.BorderColor = System.Drawing.Color.Transparent
        Appearance57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance57.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance57.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.SelectedRowAppearance = Appearance57
        Appearance50.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance50.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.Appearance = Appearance50
        Appearance51.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook1.AppearanceHorizontal = Appearance51
        Appearance52.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance52.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.AppearanceVertical = Appearance52
        Appearance53.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook1.TrackAppearanceHorizontal = Appearance53
        Appearance54.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance54.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook1.TrackAppearanceVertical = Appearance54
        Me.cbSymbols.DisplayLayout.ScrollBarLook = ScrollBarLook1
        Me.cbSymbols.DisplayMember = "SymbolAlias"
        Me.cbSymbols.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.cbSymbols.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Binary
        resources.ApplyResources(Me.cbSymbols, "cbSymbols")
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'DsObjectsBindingSource
        '
        Me.DsObjectsBindingSource.DataSource = Me.DsObjects
        Me.DsObjectsBindingSource.Position = 0
        '
        'DsObjects
        '
        Me.DsObjects.DataSetName = "DsObjects"
        Me.DsObjects.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UltraButton1
        '
        resources.ApplyResources(Me.UltraButton1, "UltraButton1")
        Me.UltraButton1.Name = "UltraButton1"
        '
        'UltraButton2
        '
        Me.UltraButton2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.UltraButton2, "UltraButton2")
        Me.UltraButton2.Name = "UltraButton2"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'frmOpenChart
        '
        Me.AcceptButton = Me.UltraButton1
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.UltraButton2
        Me.Controls.Add(Me.UltraButton2)
        Me.Controls.Add(Me.UltraButton1)
        Me.Controls.Add(Me.cbSymbols)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmOpenChart"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsObjectsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsObjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cbSymbols As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents DsObjectsBindingSource As BindingSource
    Friend WithEvents DsObjects As DsObjects
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PictureBox1 As PictureBox
End Class
