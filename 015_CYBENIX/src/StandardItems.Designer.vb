Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StandardItems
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StandardItems))
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("Con", 607911797)
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("DisCon", 607943110)
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("", Infragistics.Win.ToolTipImage.[Default], Nothing, Infragistics.Win.DefaultableBoolean.[True])
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("Http", 607971891)
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("Con", 607911797)
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("DisCon", 607943110)
        Me.IDCCIndecator = New Infragistics.Win.Misc.UltraLabel()
        Me.BtnConnect = New Infragistics.Win.Misc.UltraLabel()
        Me.cmdSHC = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.InboxControlStyler1 = New Infragistics.Win.AppStyling.Runtime.InboxControlStyler(Me.components)
        Me.ImgSOLVOVIA = New System.Windows.Forms.PictureBox()
        Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        CType(Me.InboxControlStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgSOLVOVIA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IDCCIndecator
        '
        resources.ApplyResources(Me.IDCCIndecator, "IDCCIndecator")
        Appearance29.BackColor = System.Drawing.Color.Red
        Appearance29.BackColor2 = System.Drawing.Color.Transparent
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance29.Image = My.Resources.Resources.RALMETEC_Short2
        Appearance29.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance29.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance29.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.IDCCIndecator.Appearance = Appearance29
        Appearance1.BackColor = System.Drawing.Color.Green
        Appearance1.BackColor2 = System.Drawing.Color.Transparent
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance1.Image = My.Resources.Resources.RALMETEC_Short2
        Appearance1.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance2.BackColor = System.Drawing.Color.Red
        Appearance2.BackColor2 = System.Drawing.Color.Transparent
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance2.Image = My.Resources.Resources.RALMETEC_Short2
        Appearance2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.IDCCIndecator.Appearances.Add(Appearance1)
        Me.IDCCIndecator.Appearances.Add(Appearance2)
        Me.IDCCIndecator.Name = "IDCCIndecator"
        UltraToolTipInfo1.Enabled = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraToolTipManager1.SetUltraToolTip(Me.IDCCIndecator, UltraToolTipInfo1)
        Me.IDCCIndecator.UseAppStyling = False
        '
        'BtnConnect
        '
        resources.ApplyResources(Me.BtnConnect, "BtnConnect")
        Appearance30.BackColor = System.Drawing.Color.Red
        Appearance30.BackColor2 = System.Drawing.Color.Transparent
        Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance30.BorderColor = System.Drawing.Color.Gold
        Appearance30.Image = My.Resources.Resources.cybenix_short2
        Appearance30.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance30.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance30.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.BtnConnect.Appearance = Appearance30
        Appearance39.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Appearance39.BackColor2 = System.Drawing.Color.Transparent
        Appearance39.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance39.Image = My.Resources.Resources.cybenix_short2
        Appearance39.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance39.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance39.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance5.BackColor = System.Drawing.Color.Green
        Appearance5.BackColor2 = System.Drawing.Color.Transparent
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance5.Image = My.Resources.Resources.cybenix_short2
        Appearance5.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance5.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance6.BackColor = System.Drawing.Color.Red
        Appearance6.BackColor2 = System.Drawing.Color.Transparent
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance6.Image = My.Resources.Resources.cybenix_short2
        Appearance6.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance6.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance6.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.BtnConnect.Appearances.Add(Appearance39)
        Me.BtnConnect.Appearances.Add(Appearance5)
        Me.BtnConnect.Appearances.Add(Appearance6)
        Me.BtnConnect.AutoEllipsis = False
        Me.BtnConnect.Name = "BtnConnect"
        Me.BtnConnect.UseAppStyling = False
        Me.BtnConnect.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'cmdSHC
        '
        resources.ApplyResources(Me.cmdSHC, "cmdSHC")
        Me.cmdSHC.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSHC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSHC.Name = "cmdSHC"
        Me.InboxControlStyler1.SetStyleSettings(Me.cmdSHC, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.cmdSHC.UseVisualStyleBackColor = False
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Name = "Button3"
        Me.InboxControlStyler1.SetStyleSettings(Me.Button3, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.Button3.UseVisualStyleBackColor = False
        '
        'ImgSOLVOVIA
        '
        resources.ApplyResources(Me.ImgSOLVOVIA, "ImgSOLVOVIA")
        Me.ImgSOLVOVIA.BackColor = System.Drawing.Color.Transparent
        Me.ImgSOLVOVIA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgSOLVOVIA.Image = My.Resources.Resources.MDFOUT
        Me.ImgSOLVOVIA.Name = "ImgSOLVOVIA"
        Me.InboxControlStyler1.SetStyleSettings(Me.ImgSOLVOVIA, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.ImgSOLVOVIA.TabStop = False
        '
        'UltraToolTipManager1
        '
        Me.UltraToolTipManager1.AutoPopDelay = 10000
        Me.UltraToolTipManager1.ContainingControl = Me
        Me.UltraToolTipManager1.DisplayStyle = Infragistics.Win.ToolTipDisplayStyle.BalloonTip
        '
        'StandardItems
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.IDCCIndecator)
        Me.Controls.Add(Me.BtnConnect)
        Me.Controls.Add(Me.cmdSHC)
        Me.Controls.Add(Me.ImgSOLVOVIA)
        Me.Controls.Add(Me.Button3)
        Me.Name = "StandardItems"
        Me.InboxControlStyler1.SetStyleSettings(Me, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        CType(Me.InboxControlStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgSOLVOVIA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImgSOLVOVIA As System.Windows.Forms.PictureBox
    Public WithEvents IDCCIndecator As Infragistics.Win.Misc.UltraLabel
    Public WithEvents BtnConnect As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents InboxControlStyler1 As Infragistics.Win.AppStyling.Runtime.InboxControlStyler
    Public WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents cmdSHC As System.Windows.Forms.Button
    Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
End Class
End Namespace
