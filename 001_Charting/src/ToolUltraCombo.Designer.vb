<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ToolUltraCombo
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
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook3 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.cbSymbols = New Infragistics.Win.UltraWinGrid.UltraCombo()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbSymbols
        '
        Me.cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Me.cbSymbols.AutoSize = False
        Appearance11.BackColor = System.Drawing.Color.White
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.Appearance = Appearance11
        Me.cbSymbols.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance10.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance10.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance10.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonAppearance = Appearance10
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance22.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Appearance = Appearance22
        UltraGridBand1.AutoPreviewEnabled = True
        UltraGridBand1.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.cbSymbols.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.FontData.Name = "Trebuchet MS"
        Appearance8.FontData.SizeInPoints = 9.0!
        Appearance8.ForeColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.CaptionAppearance = Appearance8
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Trebuchet MS"
        Appearance2.FontData.SizeInPoints = 10.0!
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance2.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.GroupByBox.Appearance = Appearance2
        Me.cbSymbols.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
        Me.cbSymbols.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.FlatBorderless
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.CardAreaAppearance = Appearance13
        Appearance1.BorderColor = System.Drawing.Color.Transparent
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Verdana"
        Me.cbSymbols.DisplayLayout.Override.CellAppearance = Appearance1
        Appearance9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance9.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance9.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.CellButtonAppearance = Appearance9
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.cbSymbols.DisplayLayout.Override.FilterCellAppearance = Appearance15
        Appearance20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance20.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.cbSymbols.DisplayLayout.Override.FilterClearButtonAppearance = Appearance20
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance16.BackColorAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols.DisplayLayout.Override.FilterRowPromptAppearance = Appearance16
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.FontData.Name = "Trebuchet MS"
        Appearance12.FontData.SizeInPoints = 10.0!
        Appearance12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance12.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        Appearance12.ThemedElementAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.cbSymbols.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.cbSymbols.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance19.BackColor = System.Drawing.Color.Lavender
        Me.cbSymbols.DisplayLayout.Override.RowAlternateAppearance = Appearance19
        Appearance14.BorderColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.RowAppearance = Appearance14
        Me.cbSymbols.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance23.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Override.RowSelectorAppearance = Appearance23
        Appearance25.BorderColor = System.Drawing.Color.Transparent
        Appearance25.ForeColor = System.Drawing.Color.Black
        Me.cbSymbols.DisplayLayout.Override.SelectedCellAppearance = Appearance25
        Appearance21.BorderColor = System.Drawing.Color.Transparent
        Appearance21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance21.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance21.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.SelectedRowAppearance = Appearance21
        Appearance17.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance17.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook3.Appearance = Appearance17
        Appearance18.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook3.AppearanceHorizontal = Appearance18
        Appearance4.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance4.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook3.AppearanceVertical = Appearance4
        Appearance24.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook3.TrackAppearanceHorizontal = Appearance24
        Appearance3.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance3.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook3.TrackAppearanceVertical = Appearance3
        Me.cbSymbols.DisplayLayout.ScrollBarLook = ScrollBarLook3
        Me.cbSymbols.DisplayMember = "Symbol"
        Me.cbSymbols.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Binary
        Me.cbSymbols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbSymbols.Location = New System.Drawing.Point(0, 0)
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.Size = New System.Drawing.Size(100, 22)
        Me.cbSymbols.TabIndex = 3
        Me.cbSymbols.UseAppStyling = False
        Me.cbSymbols.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ToolUltraCombo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cbSymbols)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ToolUltraCombo"
        Me.Size = New System.Drawing.Size(100, 20)
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbSymbols As Infragistics.Win.UltraWinGrid.UltraCombo

End Class
