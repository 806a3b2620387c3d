Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BoxItem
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnloffer = New Infragistics.Win.Misc.UltraPanel()
        Me.lblhigh = New System.Windows.Forms.Label()
        Me.lbloffer2 = New Infragistics.Win.Misc.UltraLabel()
        Me.lbloffer1 = New Infragistics.Win.Misc.UltraLabel()
        Me.pnlbid = New Infragistics.Win.Misc.UltraPanel()
        Me.lbllow = New Infragistics.Win.Misc.UltraLabel()
        Me.lblbid2 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblBid1 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblsymbol = New Infragistics.Win.Misc.UltraLabel()
        Me.lblprice = New Infragistics.Win.Misc.UltraLabel()
        Me.picD = New System.Windows.Forms.PictureBox()
        Me.tmrRest = New System.Windows.Forms.Timer(Me.components)
        Me.pnloffer.ClientArea.SuspendLayout()
        Me.pnloffer.SuspendLayout()
        Me.pnlbid.ClientArea.SuspendLayout()
        Me.pnlbid.SuspendLayout()
        CType(Me.picD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnloffer
        '
        Appearance1.BackColor = System.Drawing.Color.DarkGray
        Appearance1.BackColor2 = System.Drawing.Color.Gainsboro
        Appearance1.BackGradientStyle = CType(15, Infragistics.Win.GradientStyle)
        Me.pnloffer.Appearance = Appearance1
        Me.pnloffer.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        '
        'pnloffer.ClientArea
        '
        Me.pnloffer.ClientArea.Controls.Add(Me.lblhigh)
        Me.pnloffer.ClientArea.Controls.Add(Me.lbloffer2)
        Me.pnloffer.ClientArea.Controls.Add(Me.lbloffer1)
        Me.pnloffer.Location = New System.Drawing.Point(67, 17)
        Me.pnloffer.Name = "pnloffer"
        Me.pnloffer.Size = New System.Drawing.Size(67, 42)
        Me.pnloffer.TabIndex = 0
        Me.pnloffer.Text = "UltraPanel1"
        '
        'lblhigh
        '
        Me.lblhigh.AutoEllipsis = True
        Me.lblhigh.BackColor = System.Drawing.Color.Transparent
        Me.lblhigh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblhigh.ForeColor = System.Drawing.Color.White
        Me.lblhigh.Location = New System.Drawing.Point(0, 0)
        Me.lblhigh.Name = "lblhigh"
        Me.lblhigh.Size = New System.Drawing.Size(66, 16)
        Me.lblhigh.TabIndex = 2
        Me.lblhigh.Text = "45.87 - 87-90"
        Me.lblhigh.UseCompatibleTextRendering = True
        '
        'lbloffer2
        '
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.FontData.SizeInPoints = 12.0!
        Appearance8.ForeColor = System.Drawing.Color.White
        Appearance8.TextHAlignAsString = "Right"
        Appearance8.TextVAlignAsString = "Middle"
        Me.lbloffer2.Appearance = Appearance8
        Me.lbloffer2.Location = New System.Drawing.Point(24, 17)
        Me.lbloffer2.Name = "lbloffer2"
        Me.lbloffer2.Size = New System.Drawing.Size(29, 24)
        Me.lbloffer2.TabIndex = 1
        Me.lbloffer2.Text = "25"
        Me.lbloffer2.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI
        '
        'lbloffer1
        '
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Appearance14.FontData.BoldAsString = "True"
        Appearance14.FontData.SizeInPoints = 8.0!
        Appearance14.ForeColor = System.Drawing.Color.White
        Appearance14.TextHAlignAsString = "Right"
        Appearance14.TextVAlignAsString = "Middle"
        Me.lbloffer1.Appearance = Appearance14
        Me.lbloffer1.Location = New System.Drawing.Point(0, 17)
        Me.lbloffer1.Name = "lbloffer1"
        Me.lbloffer1.Size = New System.Drawing.Size(29, 24)
        Me.lbloffer1.TabIndex = 0
        Me.lbloffer1.Text = "3."
        Me.lbloffer1.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI
        '
        'pnlbid
        '
        Appearance2.BackColor = System.Drawing.Color.DarkGray
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.SolidAndBottomHatch
        Me.pnlbid.Appearance = Appearance2
        Me.pnlbid.BorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        '
        'pnlbid.ClientArea
        '
        Me.pnlbid.ClientArea.Controls.Add(Me.lbllow)
        Me.pnlbid.ClientArea.Controls.Add(Me.lblbid2)
        Me.pnlbid.ClientArea.Controls.Add(Me.lblBid1)
        Me.pnlbid.Location = New System.Drawing.Point(0, 17)
        Me.pnlbid.Name = "pnlbid"
        Me.pnlbid.Size = New System.Drawing.Size(67, 42)
        Me.pnlbid.TabIndex = 1
        Me.pnlbid.Text = "UltraPanel2"
        '
        'lbllow
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Appearance3.FontData.BoldAsString = "False"
        Appearance3.FontData.SizeInPoints = 8.0!
        Appearance3.ForeColor = System.Drawing.Color.White
        Appearance3.TextHAlignAsString = "Center"
        Appearance3.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Appearance3.TextVAlignAsString = "Middle"
        Me.lbllow.Appearance = Appearance3
        Me.lbllow.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched
        Me.lbllow.Location = New System.Drawing.Point(0, 0)
        Me.lbllow.Name = "lbllow"
        Me.lbllow.Size = New System.Drawing.Size(66, 16)
        Me.lbllow.TabIndex = 2
        Me.lbllow.Text = "13.23 - 13.45 "
        Me.lbllow.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI
        Me.lbllow.WrapText = False
        '
        'lblbid2
        '
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.SizeInPoints = 12.0!
        Appearance4.ForeColor = System.Drawing.Color.White
        Appearance4.TextHAlignAsString = "Right"
        Appearance4.TextVAlignAsString = "Middle"
        Me.lblbid2.Appearance = Appearance4
        Me.lblbid2.Location = New System.Drawing.Point(24, 17)
        Me.lblbid2.Name = "lblbid2"
        Me.lblbid2.Size = New System.Drawing.Size(29, 24)
        Me.lblbid2.TabIndex = 1
        Me.lblbid2.Text = "25"
        Me.lblbid2.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI
        '
        'lblBid1
        '
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.SizeInPoints = 8.0!
        Appearance5.ForeColor = System.Drawing.Color.White
        Appearance5.TextHAlignAsString = "Right"
        Appearance5.TextVAlignAsString = "Middle"
        Me.lblBid1.Appearance = Appearance5
        Me.lblBid1.Location = New System.Drawing.Point(0, 17)
        Me.lblBid1.Name = "lblBid1"
        Me.lblBid1.Size = New System.Drawing.Size(29, 24)
        Me.lblBid1.TabIndex = 0
        Me.lblBid1.Text = "3."
        Me.lblBid1.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI
        '
        'lblsymbol
        '
        Appearance6.BackColor = System.Drawing.Color.DarkGray
        Appearance6.BackColor2 = System.Drawing.Color.Gainsboro
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.SizeInPoints = 9.0!
        Appearance6.ForeColor = System.Drawing.Color.Black
        Appearance6.TextHAlignAsString = "Left"
        Appearance6.TextVAlignAsString = "Middle"
        Me.lblsymbol.Appearance = Appearance6
        Me.lblsymbol.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched
        Me.lblsymbol.Location = New System.Drawing.Point(0, 0)
        Me.lblsymbol.Name = "lblsymbol"
        Me.lblsymbol.Size = New System.Drawing.Size(67, 17)
        Me.lblsymbol.TabIndex = 3
        Me.lblsymbol.Text = "Emaar"
        Me.lblsymbol.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI
        '
        'lblprice
        '
        Appearance11.BackColor = System.Drawing.Color.DarkGray
        Appearance11.BackColor2 = System.Drawing.Color.Gainsboro
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.SolidAndBottomHatch
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.FontData.SizeInPoints = 8.0!
        Appearance11.ForeColor = System.Drawing.Color.Black
        Appearance11.TextHAlignAsString = "Left"
        Appearance11.TextVAlignAsString = "Middle"
        Me.lblprice.Appearance = Appearance11
        Me.lblprice.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Etched
        Me.lblprice.Location = New System.Drawing.Point(67, 0)
        Me.lblprice.Name = "lblprice"
        Me.lblprice.Size = New System.Drawing.Size(67, 17)
        Me.lblprice.TabIndex = 4
        Me.lblprice.Text = "3.45"
        Me.lblprice.TextRenderingMode = Infragistics.Win.TextRenderingMode.GDI
        '
        'picD
        '
        Me.picD.BackColor = System.Drawing.Color.Transparent
        Me.picD.Image = Global.My.Resources.Resources.Up2
        Me.picD.Location = New System.Drawing.Point(117, 0)
        Me.picD.Name = "picD"
        Me.picD.Size = New System.Drawing.Size(15, 14)
        Me.picD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picD.TabIndex = 5
        Me.picD.TabStop = False
        '
        'tmrRest
        '
        Me.tmrRest.Enabled = True
        Me.tmrRest.Interval = 2000
        '
        'BoxItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.picD)
        Me.Controls.Add(Me.lblprice)
        Me.Controls.Add(Me.lblsymbol)
        Me.Controls.Add(Me.pnlbid)
        Me.Controls.Add(Me.pnloffer)
        Me.Name = "BoxItem"
        Me.Size = New System.Drawing.Size(133, 58)
        Me.pnloffer.ClientArea.ResumeLayout(False)
        Me.pnloffer.ResumeLayout(False)
        Me.pnlbid.ClientArea.ResumeLayout(False)
        Me.pnlbid.ResumeLayout(False)
        CType(Me.picD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnloffer As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lbloffer1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lbloffer2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents pnlbid As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents lbllow As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblbid2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblBid1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblsymbol As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblprice As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents picD As System.Windows.Forms.PictureBox
    Friend WithEvents lblhigh As System.Windows.Forms.Label
    Friend WithEvents tmrRest As System.Windows.Forms.Timer
End Class
End Namespace
