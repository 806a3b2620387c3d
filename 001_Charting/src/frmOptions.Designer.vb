Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblLineStudyColor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblindicator5 = New Infragistics.Win.Misc.UltraLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblindicator4 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblindicator3 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblindicator2 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblindicator1 = New Infragistics.Win.Misc.UltraLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkPos = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.lblTitle = New Infragistics.Win.Misc.UltraLabel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblBkcolor2 = New Infragistics.Win.Misc.UltraLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblHorizantal = New Infragistics.Win.Misc.UltraLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblPriceLineColor = New Infragistics.Win.Misc.UltraLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.lblTitleBackColor = New Infragistics.Win.Misc.UltraLabel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblCandelOutLine = New Infragistics.Win.Misc.UltraLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.CbIndicators = New System.Windows.Forms.ComboBox()
        Me.ChkYgrid = New System.Windows.Forms.CheckBox()
        Me.CkXGrid = New System.Windows.Forms.CheckBox()
        Me.chk3d = New System.Windows.Forms.CheckBox()
        Me.lblDownColor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblUPColor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblGridColor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblTextColor = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBack = New Infragistics.Win.Misc.UltraLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.UltraFormManager1 = New Infragistics.Win.UltraWinForm.UltraFormManager(Me.components)
        Me._frmOptions_UltraFormManager_Dock_Area_Left = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmOptions_UltraFormManager_Dock_Area_Right = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmOptions_UltraFormManager_Dock_Area_Top = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me._frmOptions_UltraFormManager_Dock_Area_Bottom = New Infragistics.Win.UltraWinForm.UltraFormDockArea()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.WebBrowser1)
        resources.ApplyResources(Me.UltraTabPageControl1, "UltraTabPageControl1")
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        '
        'WebBrowser1
        '
        resources.ApplyResources(Me.WebBrowser1, "WebBrowser1")
        Me.WebBrowser1.Name = "WebBrowser1"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.ElementHost1)
        Me.UltraTabPageControl2.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.UltraTabPageControl2, "UltraTabPageControl2")
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        '
        'ElementHost1
        '
        resources.ApplyResources(Me.ElementHost1, "ElementHost1")
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Child = Nothing
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Lavender
        Me.GroupBox1.Controls.Add(Me.lblLineStudyColor)
        Me.GroupBox1.Controls.Add(Me.lblindicator5)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.lblindicator4)
        Me.GroupBox1.Controls.Add(Me.lblindicator3)
        Me.GroupBox1.Controls.Add(Me.lblindicator2)
        Me.GroupBox1.Controls.Add(Me.lblindicator1)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.chkPos)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.lblTitle)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.lblBkcolor2)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lblHorizantal)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.lblPriceLineColor)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.lblTitleBackColor)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblCandelOutLine)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.CbIndicators)
        Me.GroupBox1.Controls.Add(Me.ChkYgrid)
        Me.GroupBox1.Controls.Add(Me.CkXGrid)
        Me.GroupBox1.Controls.Add(Me.chk3d)
        Me.GroupBox1.Controls.Add(Me.lblDownColor)
        Me.GroupBox1.Controls.Add(Me.lblUPColor)
        Me.GroupBox1.Controls.Add(Me.lblGridColor)
        Me.GroupBox1.Controls.Add(Me.lblTextColor)
        Me.GroupBox1.Controls.Add(Me.lblBack)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblLineStudyColor
        '
        Appearance1.BackColor = System.Drawing.Color.Green
        Me.lblLineStudyColor.Appearance = Appearance1
        Me.lblLineStudyColor.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblLineStudyColor, "lblLineStudyColor")
        Me.lblLineStudyColor.Name = "lblLineStudyColor"
        Me.lblLineStudyColor.UseAppStyling = False
        '
        'lblindicator5
        '
        Appearance2.BackColor = System.Drawing.Color.Goldenrod
        resources.ApplyResources(Appearance2, "Appearance2")
        Me.lblindicator5.Appearance = Appearance2
        Me.lblindicator5.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblindicator5, "lblindicator5")
        Me.lblindicator5.Name = "lblindicator5"
        Me.lblindicator5.UseAppStyling = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Name = "Label9"
        '
        'lblindicator4
        '
        Appearance3.BackColor = System.Drawing.Color.DarkMagenta
        resources.ApplyResources(Appearance3, "Appearance3")
        Me.lblindicator4.Appearance = Appearance3
        Me.lblindicator4.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblindicator4, "lblindicator4")
        Me.lblindicator4.Name = "lblindicator4"
        Me.lblindicator4.UseAppStyling = False
        '
        'lblindicator3
        '
        Appearance4.BackColor = System.Drawing.Color.Green
        resources.ApplyResources(Appearance4, "Appearance4")
        Me.lblindicator3.Appearance = Appearance4
        Me.lblindicator3.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblindicator3, "lblindicator3")
        Me.lblindicator3.Name = "lblindicator3"
        Me.lblindicator3.UseAppStyling = False
        '
        'lblindicator2
        '
        Appearance5.BackColor = System.Drawing.Color.Brown
        resources.ApplyResources(Appearance5, "Appearance5")
        Me.lblindicator2.Appearance = Appearance5
        Me.lblindicator2.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblindicator2, "lblindicator2")
        Me.lblindicator2.Name = "lblindicator2"
        Me.lblindicator2.UseAppStyling = False
        '
        'lblindicator1
        '
        Appearance6.BackColor = System.Drawing.Color.MediumBlue
        resources.ApplyResources(Appearance6, "Appearance6")
        Me.lblindicator1.Appearance = Appearance6
        Me.lblindicator1.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblindicator1, "lblindicator1")
        Me.lblindicator1.Name = "lblindicator1"
        Me.lblindicator1.UseAppStyling = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'chkPos
        '
        resources.ApplyResources(Me.chkPos, "chkPos")
        Me.chkPos.Name = "chkPos"
        Me.chkPos.UseVisualStyleBackColor = True
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.UseAppStyling = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Name = "Label13"
        '
        'lblBkcolor2
        '
        Me.lblBkcolor2.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblBkcolor2, "lblBkcolor2")
        Me.lblBkcolor2.Name = "lblBkcolor2"
        Me.lblBkcolor2.UseAppStyling = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Name = "Label12"
        '
        'lblHorizantal
        '
        Appearance7.BackColor = System.Drawing.Color.Green
        Me.lblHorizantal.Appearance = Appearance7
        Me.lblHorizantal.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblHorizantal, "lblHorizantal")
        Me.lblHorizantal.Name = "lblHorizantal"
        Me.lblHorizantal.UseAppStyling = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Name = "Label11"
        '
        'lblPriceLineColor
        '
        Appearance8.BackColor = System.Drawing.Color.Green
        Me.lblPriceLineColor.Appearance = Appearance8
        Me.lblPriceLineColor.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblPriceLineColor, "lblPriceLineColor")
        Me.lblPriceLineColor.Name = "lblPriceLineColor"
        Me.lblPriceLineColor.UseAppStyling = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'RadioButton3
        '
        resources.ApplyResources(Me.RadioButton3, "RadioButton3")
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.Name = "ComboBox2"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'lblTitleBackColor
        '
        Me.lblTitleBackColor.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblTitleBackColor, "lblTitleBackColor")
        Me.lblTitleBackColor.Name = "lblTitleBackColor"
        Me.lblTitleBackColor.UseAppStyling = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        '
        'lblCandelOutLine
        '
        Me.lblCandelOutLine.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblCandelOutLine, "lblCandelOutLine")
        Me.lblCandelOutLine.Name = "lblCandelOutLine"
        Me.lblCandelOutLine.UseAppStyling = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'CbIndicators
        '
        Me.CbIndicators.FormattingEnabled = True
        resources.ApplyResources(Me.CbIndicators, "CbIndicators")
        Me.CbIndicators.Name = "CbIndicators"
        '
        'ChkYgrid
        '
        resources.ApplyResources(Me.ChkYgrid, "ChkYgrid")
        Me.ChkYgrid.Name = "ChkYgrid"
        Me.ChkYgrid.UseVisualStyleBackColor = True
        '
        'CkXGrid
        '
        resources.ApplyResources(Me.CkXGrid, "CkXGrid")
        Me.CkXGrid.Name = "CkXGrid"
        Me.CkXGrid.UseVisualStyleBackColor = True
        '
        'chk3d
        '
        resources.ApplyResources(Me.chk3d, "chk3d")
        Me.chk3d.Name = "chk3d"
        Me.chk3d.UseVisualStyleBackColor = True
        '
        'lblDownColor
        '
        Me.lblDownColor.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblDownColor, "lblDownColor")
        Me.lblDownColor.Name = "lblDownColor"
        Me.lblDownColor.UseAppStyling = False
        '
        'lblUPColor
        '
        Me.lblUPColor.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblUPColor, "lblUPColor")
        Me.lblUPColor.Name = "lblUPColor"
        Me.lblUPColor.UseAppStyling = False
        '
        'lblGridColor
        '
        Me.lblGridColor.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblGridColor, "lblGridColor")
        Me.lblGridColor.Name = "lblGridColor"
        Me.lblGridColor.UseAppStyling = False
        '
        'lblTextColor
        '
        Me.lblTextColor.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblTextColor, "lblTextColor")
        Me.lblTextColor.Name = "lblTextColor"
        Me.lblTextColor.UseAppStyling = False
        '
        'lblBack
        '
        Me.lblBack.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        resources.ApplyResources(Me.lblBack, "lblBack")
        Me.lblBack.Name = "lblBack"
        Me.lblBack.UseAppStyling = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.CloseButtonLocation = Infragistics.Win.UltraWinTabs.TabCloseButtonLocation.None
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        resources.ApplyResources(Me.UltraTabControl1, "UltraTabControl1")
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Wizard
        UltraTab1.TabPage = Me.UltraTabPageControl1
        resources.ApplyResources(UltraTab1, "UltraTab1")
        UltraTab1.Visible = False
        UltraTab1.ForceApplyResources = ""
        UltraTab2.TabPage = Me.UltraTabPageControl2
        resources.ApplyResources(UltraTab2, "UltraTab2")
        UltraTab2.ForceApplyResources = ""
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        '
        'UltraTabSharedControlsPage1
        '
        resources.ApplyResources(Me.UltraTabSharedControlsPage1, "UltraTabSharedControlsPage1")
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        '
        'UltraFormManager1
        '
        Me.UltraFormManager1.Form = Me
        '
        '_frmOptions_UltraFormManager_Dock_Area_Left
        '
        Me._frmOptions_UltraFormManager_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmOptions_UltraFormManager_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmOptions_UltraFormManager_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Left
        Me._frmOptions_UltraFormManager_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmOptions_UltraFormManager_Dock_Area_Left.FormManager = Me.UltraFormManager1
        Me._frmOptions_UltraFormManager_Dock_Area_Left.InitialResizeAreaExtent = 8
        resources.ApplyResources(Me._frmOptions_UltraFormManager_Dock_Area_Left, "_frmOptions_UltraFormManager_Dock_Area_Left")
        Me._frmOptions_UltraFormManager_Dock_Area_Left.Name = "_frmOptions_UltraFormManager_Dock_Area_Left"
        '
        '_frmOptions_UltraFormManager_Dock_Area_Right
        '
        Me._frmOptions_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmOptions_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmOptions_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right
        Me._frmOptions_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmOptions_UltraFormManager_Dock_Area_Right.FormManager = Me.UltraFormManager1
        Me._frmOptions_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 8
        resources.ApplyResources(Me._frmOptions_UltraFormManager_Dock_Area_Right, "_frmOptions_UltraFormManager_Dock_Area_Right")
        Me._frmOptions_UltraFormManager_Dock_Area_Right.Name = "_frmOptions_UltraFormManager_Dock_Area_Right"
        '
        '_frmOptions_UltraFormManager_Dock_Area_Top
        '
        Me._frmOptions_UltraFormManager_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmOptions_UltraFormManager_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmOptions_UltraFormManager_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Top
        Me._frmOptions_UltraFormManager_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmOptions_UltraFormManager_Dock_Area_Top.FormManager = Me.UltraFormManager1
        resources.ApplyResources(Me._frmOptions_UltraFormManager_Dock_Area_Top, "_frmOptions_UltraFormManager_Dock_Area_Top")
        Me._frmOptions_UltraFormManager_Dock_Area_Top.Name = "_frmOptions_UltraFormManager_Dock_Area_Top"
        '
        '_frmOptions_UltraFormManager_Dock_Area_Bottom
        '
        Me._frmOptions_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmOptions_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmOptions_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom
        Me._frmOptions_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmOptions_UltraFormManager_Dock_Area_Bottom.FormManager = Me.UltraFormManager1
        Me._frmOptions_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        resources.ApplyResources(Me._frmOptions_UltraFormManager_Dock_Area_Bottom, "_frmOptions_UltraFormManager_Dock_Area_Bottom")
        Me._frmOptions_UltraFormManager_Dock_Area_Bottom.Name = "_frmOptions_UltraFormManager_Dock_Area_Bottom"
        '
        'frmOptions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Controls.Add(Me._frmOptions_UltraFormManager_Dock_Area_Left)
        Me.Controls.Add(Me._frmOptions_UltraFormManager_Dock_Area_Right)
        Me.Controls.Add(Me._frmOptions_UltraFormManager_Dock_Area_Top)
        Me.Controls.Add(Me._frmOptions_UltraFormManager_Dock_Area_Bottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
