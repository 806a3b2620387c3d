Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class media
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
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim AppearanceDisCon As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("DisCon", 607943110)
        Dim AppearanceCon As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("Con", 607911797)
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim AppearanceDisCon2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("DisCon", 607943110)
        Dim AppearanceCon2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("Con", 607911797)
        Me.IDCCIndecator = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.SuspendLayout()
        '
        'IDCCIndecator
        '
        Me.IDCCIndecator.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance7.BackColor2 = System.Drawing.Color.Transparent
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance7.ImageBackground = My.Resources.Resources.cnbc2
        Appearance7.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance7.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance7.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance7.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.IDCCIndecator.Appearance = Appearance7
        AppearanceDisCon.BackColor = System.Drawing.Color.Red
        AppearanceDisCon.BackColor2 = System.Drawing.Color.Transparent
        AppearanceDisCon.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        AppearanceDisCon.Image = My.Resources.Resources.RALMETEC_Short2
        AppearanceDisCon.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        AppearanceDisCon.ImageHAlign = Infragistics.Win.HAlign.Center
        AppearanceDisCon.ImageVAlign = Infragistics.Win.VAlign.Middle
        AppearanceCon.BackColor = System.Drawing.Color.Green
        AppearanceCon.BackColor2 = System.Drawing.Color.Transparent
        AppearanceCon.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        AppearanceCon.Image = My.Resources.Resources.RALMETEC_Short2
        AppearanceCon.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        AppearanceCon.ImageHAlign = Infragistics.Win.HAlign.Center
        AppearanceCon.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.IDCCIndecator.Appearances.Add(AppearanceDisCon)
        Me.IDCCIndecator.Appearances.Add(AppearanceCon)
        Me.IDCCIndecator.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.IDCCIndecator.Location = New System.Drawing.Point(6, 0)
        Me.IDCCIndecator.Name = "IDCCIndecator"
        Me.IDCCIndecator.Size = New System.Drawing.Size(31, 24)
        Me.IDCCIndecator.TabIndex = 37
        Me.IDCCIndecator.UseAppStyling = False
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance8.BackColor2 = System.Drawing.Color.Transparent
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance8.ImageBackground = My.Resources.Resources.atom_48_hot
        Appearance8.ImageBackgroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Appearance8.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Appearance8.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance8.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearance = Appearance8
        AppearanceDisCon2.BackColor = System.Drawing.Color.Red
        AppearanceDisCon2.BackColor2 = System.Drawing.Color.Transparent
        AppearanceDisCon2.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        AppearanceDisCon2.Image = My.Resources.Resources.RALMETEC_Short2
        AppearanceDisCon2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        AppearanceDisCon2.ImageHAlign = Infragistics.Win.HAlign.Center
        AppearanceDisCon2.ImageVAlign = Infragistics.Win.VAlign.Middle
        AppearanceCon2.BackColor = System.Drawing.Color.Green
        AppearanceCon2.BackColor2 = System.Drawing.Color.Transparent
        AppearanceCon2.BackGradientStyle = CType(37, Infragistics.Win.GradientStyle)
        AppearanceCon2.Image = My.Resources.Resources.RALMETEC_Short2
        AppearanceCon2.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        AppearanceCon2.ImageHAlign = Infragistics.Win.HAlign.Center
        AppearanceCon2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.UltraLabel1.Appearances.Add(AppearanceDisCon2)
        Me.UltraLabel1.Appearances.Add(AppearanceCon2)
        Me.UltraLabel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.UltraLabel1.Location = New System.Drawing.Point(39, 0)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(32, 24)
        Me.UltraLabel1.TabIndex = 38
        Me.UltraLabel1.UseAppStyling = False
        '
        'media
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.IDCCIndecator)
        Me.Name = "media"
        Me.Size = New System.Drawing.Size(82, 24)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents IDCCIndecator As Infragistics.Win.Misc.UltraLabel
    Public WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel

End Class
End Namespace
