Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSymbolInfo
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
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSymbolInfo))
        Me.UltraFormManager1 = New Infragistics.Win.UltraWinForm.UltraFormManager(Me.components)
        Me.frmSymbolInfo_Fill_Panel = New Infragistics.Win.Misc.UltraPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblVal = New Infragistics.Win.Misc.UltraLabel()
        Me.lblVol = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblAsk = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBid = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblMin = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblPer = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLast = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblTrades = New Infragistics.Win.Misc.UltraLabel()
        Me.lblisin1 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblblo1 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblisin = New Infragistics.Win.Misc.UltraLabel()
        Me.lblbloo = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel()
        Me.cboCustomWatchlist = New System.Windows.Forms.ComboBox()
        Me.lblto = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraButton3 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton()
        Me.BtnBuy = New Infragistics.Win.Misc.UltraButton()
        Me.lbldes = New Infragistics.Win.Misc.UltraLabel()
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Left = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Right = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Top = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Bottom = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me.InboxControlStyler1 = New Infragistics.Win.AppStyling.Runtime.InboxControlStyler(Me.components)
        Me.UltraButton4 = New Infragistics.Win.Misc.UltraButton()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmSymbolInfo_Fill_Panel.ClientArea.SuspendLayout()
        Me.frmSymbolInfo_Fill_Panel.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        CType(Me.InboxControlStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraFormManager1
        '
        Me.UltraFormManager1.Form = Me
        Me.UltraFormManager1.FormStyleSettings.Caption = "Symbol Info"
        Me.UltraFormManager1.FormStyleSettings.FormDisplayStyle = CType(3, Infragistics.Win.UltraWinToolbars.FormDisplayStyle)
        Me.UltraFormManager1.FormStyleSettings.IsGlassSupported = True
        '
        'frmSymbolInfo_Fill_Panel
        '
        Me.frmSymbolInfo_Fill_Panel.ClientArea.Controls.Add(Me.TableLayoutPanel1)
        Me.frmSymbolInfo_Fill_Panel.ClientArea.Controls.Add(Me.UltraPanel1)
        Me.frmSymbolInfo_Fill_Panel.ClientArea.Controls.Add(Me.lbldes)
        Me.frmSymbolInfo_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmSymbolInfo_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmSymbolInfo_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.frmSymbolInfo_Fill_Panel.Name = "frmSymbolInfo_Fill_Panel"
        Me.frmSymbolInfo_Fill_Panel.Size = New System.Drawing.Size(334, 442)
        Me.frmSymbolInfo_Fill_Panel.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Outset
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblVal, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblVol, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel3, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAsk, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel10, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblBid, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel8, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMin, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel6, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPer, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLast, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel7, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.UltraLabel11, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTrades, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lblisin1, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lblblo1, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblisin, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lblbloo, 1, 9)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 30)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.999999!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.999999!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.999999!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.999999!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.999999!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.999999!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.999999!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.999999!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.999999!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.999999!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(334, 326)
        Me.InboxControlStyler1.SetStyleSettings(Me.TableLayoutPanel1, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'lblVal
        '
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.TextHAlignAsString = "Center"
        Appearance1.TextVAlignAsString = "Middle"
        Me.lblVal.Appearance = Appearance1
        Me.lblVal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVal.Location = New System.Drawing.Point(168, 194)
        Me.lblVal.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVal.Name = "lblVal"
        Me.lblVal.Size = New System.Drawing.Size(164, 30)
        Me.lblVal.TabIndex = 15
        Me.lblVal.UseAppStyling = False
        '
        'lblVol
        '
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.TextHAlignAsString = "Center"
        Appearance2.TextVAlignAsString = "Middle"
        Me.lblVol.Appearance = Appearance2
        Me.lblVol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVol.Location = New System.Drawing.Point(168, 162)
        Me.lblVol.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVol.Name = "lblVol"
        Me.lblVol.Size = New System.Drawing.Size(164, 30)
        Me.lblVol.TabIndex = 13
        Me.lblVol.UseAppStyling = False
        '
        'UltraLabel3
        '
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance3
        Me.UltraLabel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraLabel3.Location = New System.Drawing.Point(2, 162)
        Me.UltraLabel3.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(164, 30)
        Me.UltraLabel3.TabIndex = 10
        Me.UltraLabel3.Text = "Volume"
        Me.UltraLabel3.UseAppStyling = False
        '
        'lblAsk
        '
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.TextHAlignAsString = "Center"
        Appearance4.TextVAlignAsString = "Middle"
        Me.lblAsk.Appearance = Appearance4
        Me.lblAsk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAsk.Location = New System.Drawing.Point(168, 130)
        Me.lblAsk.Margin = New System.Windows.Forms.Padding(0)
        Me.lblAsk.Name = "lblAsk"
        Me.lblAsk.Size = New System.Drawing.Size(164, 30)
        Me.lblAsk.TabIndex = 9
        Me.lblAsk.UseAppStyling = False
        '
        'UltraLabel10
        '
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance5.TextHAlignAsString = "Left"
        Appearance5.TextVAlignAsString = "Middle"
        Me.UltraLabel10.Appearance = Appearance5
        Me.UltraLabel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraLabel10.Location = New System.Drawing.Point(2, 130)
        Me.UltraLabel10.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(164, 30)
        Me.UltraLabel10.TabIndex = 8
        Me.UltraLabel10.Text = "Ask (Vol)"
        Me.UltraLabel10.UseAppStyling = False
        '
        'lblBid
        '
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.TextHAlignAsString = "Center"
        Appearance6.TextVAlignAsString = "Middle"
        Me.lblBid.Appearance = Appearance6
        Me.lblBid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBid.Location = New System.Drawing.Point(168, 98)
        Me.lblBid.Margin = New System.Windows.Forms.Padding(0)
        Me.lblBid.Name = "lblBid"
        Me.lblBid.Size = New System.Drawing.Size(164, 30)
        Me.lblBid.TabIndex = 7
        Me.lblBid.UseAppStyling = False
        '
        'UltraLabel8
        '
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance7.TextHAlignAsString = "Left"
        Appearance7.TextVAlignAsString = "Middle"
        Me.UltraLabel8.Appearance = Appearance7
        Me.UltraLabel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraLabel8.Location = New System.Drawing.Point(2, 98)
        Me.UltraLabel8.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(164, 30)
        Me.UltraLabel8.TabIndex = 6
        Me.UltraLabel8.Text = "Bid (Vol)"
        Me.UltraLabel8.UseAppStyling = False
        '
        'lblMin
        '
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.TextHAlignAsString = "Center"
        Appearance8.TextVAlignAsString = "Middle"
        Me.lblMin.Appearance = Appearance8
        Me.lblMin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMin.Location = New System.Drawing.Point(168, 66)
        Me.lblMin.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(164, 30)
        Me.lblMin.TabIndex = 5
        Me.lblMin.UseAppStyling = False
        '
        'UltraLabel6
        '
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance9.TextHAlignAsString = "Left"
        Appearance9.TextVAlignAsString = "Middle"
        Me.UltraLabel6.Appearance = Appearance9
        Me.UltraLabel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraLabel6.Location = New System.Drawing.Point(2, 66)
        Me.UltraLabel6.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(164, 30)
        Me.UltraLabel6.TabIndex = 4
        Me.UltraLabel6.Text = "Day Range"
        Me.UltraLabel6.UseAppStyling = False
        '
        'lblPer
        '
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.TextHAlignAsString = "Center"
        Appearance10.TextVAlignAsString = "Middle"
        Me.lblPer.Appearance = Appearance10
        Me.lblPer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPer.Location = New System.Drawing.Point(168, 34)
        Me.lblPer.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPer.Name = "lblPer"
        Me.lblPer.Size = New System.Drawing.Size(164, 30)
        Me.lblPer.TabIndex = 3
        Me.lblPer.UseAppStyling = False
        '
        'UltraLabel4
        '
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance11.TextHAlignAsString = "Left"
        Appearance11.TextVAlignAsString = "Middle"
        Me.UltraLabel4.Appearance = Appearance11
        Me.UltraLabel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraLabel4.Location = New System.Drawing.Point(2, 34)
        Me.UltraLabel4.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(164, 30)
        Me.UltraLabel4.TabIndex = 2
        Me.UltraLabel4.Text = "Change  /  Percent"
        Me.UltraLabel4.UseAppStyling = False
        '
        'lblLast
        '
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.TextHAlignAsString = "Center"
        Appearance12.TextVAlignAsString = "Middle"
        Me.lblLast.Appearance = Appearance12
        Me.lblLast.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLast.Location = New System.Drawing.Point(168, 2)
        Me.lblLast.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLast.Name = "lblLast"
        Me.lblLast.Size = New System.Drawing.Size(164, 30)
        Me.lblLast.TabIndex = 1
        Me.lblLast.UseAppStyling = False
        '
        'UltraLabel2
        '
        Appearance13.FontData.BoldAsString = "True"
        Appearance13.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance13.TextHAlignAsString = "Left"
        Appearance13.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance13
        Me.UltraLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraLabel2.Location = New System.Drawing.Point(2, 2)
        Me.UltraLabel2.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(164, 30)
        Me.UltraLabel2.TabIndex = 0
        Me.UltraLabel2.Text = "Last"
        Me.UltraLabel2.UseAppStyling = False
        '
        'UltraLabel7
        '
        Appearance14.FontData.BoldAsString = "True"
        Appearance14.TextHAlignAsString = "Left"
        Appearance14.TextVAlignAsString = "Middle"
        Me.UltraLabel7.Appearance = Appearance14
        Me.UltraLabel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraLabel7.Location = New System.Drawing.Point(2, 194)
        Me.UltraLabel7.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(164, 30)
        Me.UltraLabel7.TabIndex = 14
        Me.UltraLabel7.Text = "Value"
        Me.UltraLabel7.UseAppStyling = False
        '
        'UltraLabel11
        '
        Appearance15.FontData.BoldAsString = "True"
        Appearance15.TextHAlignAsString = "Left"
        Appearance15.TextVAlignAsString = "Middle"
        Me.UltraLabel11.Appearance = Appearance15
        Me.UltraLabel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraLabel11.Location = New System.Drawing.Point(2, 226)
        Me.UltraLabel11.Margin = New System.Windows.Forms.Padding(0)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(164, 30)
        Me.UltraLabel11.TabIndex = 16
        Me.UltraLabel11.Text = "Trades"
        Me.UltraLabel11.UseAppStyling = False
        '
        'lblTrades
        '
        Appearance16.FontData.BoldAsString = "True"
        Appearance16.TextHAlignAsString = "Center"
        Appearance16.TextVAlignAsString = "Middle"
        Me.lblTrades.Appearance = Appearance16
        Me.lblTrades.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTrades.Location = New System.Drawing.Point(168, 226)
        Me.lblTrades.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTrades.Name = "lblTrades"
        Me.lblTrades.Size = New System.Drawing.Size(164, 30)
        Me.lblTrades.TabIndex = 17
        Me.lblTrades.UseAppStyling = False
        '
        'lblisin1
        '
        Appearance17.FontData.BoldAsString = "True"
        Appearance17.TextHAlignAsString = "Left"
        Appearance17.TextVAlignAsString = "Middle"
        Me.lblisin1.Appearance = Appearance17
        Me.lblisin1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblisin1.Location = New System.Drawing.Point(2, 258)
        Me.lblisin1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblisin1.Name = "lblisin1"
        Me.lblisin1.Size = New System.Drawing.Size(164, 30)
        Me.lblisin1.TabIndex = 18
        Me.lblisin1.Text = "ISIN"
        Me.lblisin1.UseAppStyling = False
        '
        'lblblo1
        '
        Appearance18.FontData.BoldAsString = "True"
        Appearance18.TextHAlignAsString = "Left"
        Appearance18.TextVAlignAsString = "Middle"
        Me.lblblo1.Appearance = Appearance18
        Me.lblblo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblblo1.Location = New System.Drawing.Point(2, 290)
        Me.lblblo1.Margin = New System.Windows.Forms.Padding(0)
        Me.lblblo1.Name = "lblblo1"
        Me.lblblo1.Size = New System.Drawing.Size(164, 34)
        Me.lblblo1.TabIndex = 19
        Me.lblblo1.Text = "Bloomberg"
        Me.lblblo1.UseAppStyling = False
        '
        'lblisin
        '
        Appearance19.FontData.BoldAsString = "True"
        Appearance19.TextHAlignAsString = "Center"
        Appearance19.TextVAlignAsString = "Middle"
        Me.lblisin.Appearance = Appearance19
        Me.lblisin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblisin.Location = New System.Drawing.Point(168, 258)
        Me.lblisin.Margin = New System.Windows.Forms.Padding(0)
        Me.lblisin.Name = "lblisin"
        Me.lblisin.Size = New System.Drawing.Size(164, 30)
        Me.lblisin.TabIndex = 20
        Me.lblisin.UseAppStyling = False
        '
        'lblbloo
        '
        Appearance20.FontData.BoldAsString = "True"
        Appearance20.TextHAlignAsString = "Center"
        Appearance20.TextVAlignAsString = "Middle"
        Me.lblbloo.Appearance = Appearance20
        Me.lblbloo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblbloo.Location = New System.Drawing.Point(168, 290)
        Me.lblbloo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblbloo.Name = "lblbloo"
        Me.lblbloo.Size = New System.Drawing.Size(164, 34)
        Me.lblbloo.TabIndex = 21
        Me.lblbloo.UseAppStyling = False
        '
        'UltraPanel1
        '
        Me.UltraPanel1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraButton4)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.cboCustomWatchlist)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.lblto)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraButton3)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraButton2)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.UltraButton1)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.BtnBuy)
        Me.UltraPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UltraPanel1.Location = New System.Drawing.Point(0, 356)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(334, 86)
        Me.UltraPanel1.TabIndex = 0
        '
        'cboCustomWatchlist
        '
        Me.cboCustomWatchlist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCustomWatchlist.FormattingEnabled = True
        Me.cboCustomWatchlist.Location = New System.Drawing.Point(71, 49)
        Me.cboCustomWatchlist.Name = "cboCustomWatchlist"
        Me.cboCustomWatchlist.Size = New System.Drawing.Size(138, 21)
        Me.InboxControlStyler1.SetStyleSettings(Me.cboCustomWatchlist, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.cboCustomWatchlist.TabIndex = 5
        '
        'lblto
        '
        Appearance21.FontData.BoldAsString = "True"
        Appearance21.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance21.TextHAlignAsString = "Left"
        Appearance21.TextVAlignAsString = "Middle"
        Me.lblto.Appearance = Appearance21
        Me.lblto.Location = New System.Drawing.Point(11, 45)
        Me.lblto.Margin = New System.Windows.Forms.Padding(0)
        Me.lblto.Name = "lblto"
        Me.lblto.Size = New System.Drawing.Size(57, 30)
        Me.lblto.TabIndex = 4
        Me.lblto.Text = "Add To : "
        Me.lblto.UseAppStyling = False
        '
        'UltraButton3
        '
        Me.UltraButton3.Location = New System.Drawing.Point(254, 5)
        Me.UltraButton3.Name = "UltraButton3"
        Me.UltraButton3.Size = New System.Drawing.Size(75, 38)
        Me.UltraButton3.TabIndex = 3
        Me.UltraButton3.Text = "Chart"
        '
        'UltraButton2
        '
        Me.UltraButton2.Location = New System.Drawing.Point(173, 5)
        Me.UltraButton2.Name = "UltraButton2"
        Me.UltraButton2.Size = New System.Drawing.Size(75, 38)
        Me.UltraButton2.TabIndex = 2
        Me.UltraButton2.Text = "Level II"
        '
        'UltraButton1
        '
        Appearance22.FontData.BoldAsString = "True"
        Appearance22.ForeColor = System.Drawing.Color.Red
        Me.UltraButton1.Appearance = Appearance22
        Me.UltraButton1.Location = New System.Drawing.Point(92, 5)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(75, 38)
        Me.UltraButton1.TabIndex = 1
        Me.UltraButton1.Text = "Sell"
        Me.UltraButton1.UseAppStyling = False
        '
        'BtnBuy
        '
        Appearance23.FontData.BoldAsString = "True"
        Appearance23.ForeColor = System.Drawing.Color.SeaGreen
        Me.BtnBuy.Appearance = Appearance23
        Me.BtnBuy.Location = New System.Drawing.Point(11, 4)
        Me.BtnBuy.Name = "BtnBuy"
        Me.BtnBuy.Size = New System.Drawing.Size(75, 38)
        Me.BtnBuy.TabIndex = 0
        Me.BtnBuy.Text = "Buy"
        Me.BtnBuy.UseAppStyling = False
        '
        'lbldes
        '
        Appearance24.TextHAlignAsString = "Left"
        Appearance24.TextVAlignAsString = "Middle"
        Me.lbldes.Appearance = Appearance24
        Me.lbldes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbldes.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbldes.Location = New System.Drawing.Point(0, 0)
        Me.lbldes.Name = "lbldes"
        Me.lbldes.Size = New System.Drawing.Size(334, 30)
        Me.lbldes.TabIndex = 0
        Me.lbldes.Text = "Emaar@DFM"
        Me.lbldes.UseAppStyling = False
        '
        '_frmSymbolInfo_UltraFormManager_Dock_Area_Left
        '
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Left
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Left.FormManager = Me.UltraFormManager1
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Left.Name = "_frmSymbolInfo_UltraFormManager_Dock_Area_Left"
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Left.Size = New System.Drawing.Size(0, 442)
        '
        '_frmSymbolInfo_UltraFormManager_Dock_Area_Right
        '
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Right.FormManager = Me.UltraFormManager1
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Right.Location = New System.Drawing.Point(334, 0)
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Right.Name = "_frmSymbolInfo_UltraFormManager_Dock_Area_Right"
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Right.Size = New System.Drawing.Size(0, 442)
        '
        '_frmSymbolInfo_UltraFormManager_Dock_Area_Top
        '
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Top
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Top.FormManager = Me.UltraFormManager1
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Top.Name = "_frmSymbolInfo_UltraFormManager_Dock_Area_Top"
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Top.Size = New System.Drawing.Size(334, 0)
        '
        '_frmSymbolInfo_UltraFormManager_Dock_Area_Bottom
        '
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Bottom.FormManager = Me.UltraFormManager1
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 442)
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Bottom.Name = "_frmSymbolInfo_UltraFormManager_Dock_Area_Bottom"
        Me._frmSymbolInfo_UltraFormManager_Dock_Area_Bottom.Size = New System.Drawing.Size(334, 0)
        '
        'UltraButton4
        '
        Me.UltraButton4.Location = New System.Drawing.Point(222, 49)
        Me.UltraButton4.Name = "UltraButton4"
        Me.UltraButton4.Size = New System.Drawing.Size(107, 20)
        Me.UltraButton4.TabIndex = 6
        Me.UltraButton4.Text = "Add"
        '
        'frmSymbolInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 442)
        Me.Controls.Add(Me.frmSymbolInfo_Fill_Panel)
        Me.Controls.Add(Me._frmSymbolInfo_UltraFormManager_Dock_Area_Left)
        Me.Controls.Add(Me._frmSymbolInfo_UltraFormManager_Dock_Area_Right)
        Me.Controls.Add(Me._frmSymbolInfo_UltraFormManager_Dock_Area_Top)
        Me.Controls.Add(Me._frmSymbolInfo_UltraFormManager_Dock_Area_Bottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSymbolInfo"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.InboxControlStyler1.SetStyleSettings(Me, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.Text = "Symbol Info"
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmSymbolInfo_Fill_Panel.ClientArea.ResumeLayout(False)
        Me.frmSymbolInfo_Fill_Panel.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ResumeLayout(False)
        CType(Me.InboxControlStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UltraFormManager1 As Infragistics.Win.UltraWinForm.UltraFormManager
    Friend WithEvents frmSymbolInfo_Fill_Panel As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lbldes As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents _frmSymbolInfo_UltraFormManager_Dock_Area_Left As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmSymbolInfo_UltraFormManager_Dock_Area_Right As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmSymbolInfo_UltraFormManager_Dock_Area_Top As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmSymbolInfo_UltraFormManager_Dock_Area_Bottom As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents UltraPanel1 As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraButton3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BtnBuy As Infragistics.Win.Misc.UltraButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents lblAsk As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Public WithEvents lblBid As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Public WithEvents lblMin As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Public WithEvents lblPer As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Public WithEvents lblLast As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Public WithEvents lblVal As Infragistics.Win.Misc.UltraLabel
    Public WithEvents lblVol As Infragistics.Win.Misc.UltraLabel
    Public WithEvents lblTrades As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents InboxControlStyler1 As Infragistics.Win.AppStyling.Runtime.InboxControlStyler
    Friend WithEvents lblisin1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblblo1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblisin As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblbloo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblto As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboCustomWatchlist As System.Windows.Forms.ComboBox
    Friend WithEvents UltraButton4 As Infragistics.Win.Misc.UltraButton
End Class
End Namespace
