Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManualFill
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManualFill))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtAccruedInterest = New System.Windows.Forms.TextBox()
        Me.lblAccInterest = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.lblbPrice = New System.Windows.Forms.Label()
        Me.txtMktTktID = New System.Windows.Forms.TextBox()
        Me.lblMktTktID = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.DatSettlment = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.lblDataTime = New System.Windows.Forms.Label()
        Me.cboHour = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblSettlDate = New System.Windows.Forms.Label()
        Me.cboMin = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.DateSelector = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblHour = New System.Windows.Forms.Label()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtOrderID = New System.Windows.Forms.TextBox()
        Me.Lbltitle = New System.Windows.Forms.Label()
        Me.lblMktOrdID = New System.Windows.Forms.Label()
        Me.txtMktOrdID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCancel = New Infragistics.Win.Misc.UltraButton()
        Me.btnSubmit = New Infragistics.Win.Misc.UltraButton()
        Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.DatSettlment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateSelector, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.UltraGroupBox3)
        Me.Panel1.Controls.Add(Me.UltraGroupBox2)
        Me.Panel1.Controls.Add(Me.UltraGroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.Panel1.Size = New System.Drawing.Size(370, 330)
        Me.Panel1.TabIndex = 0
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Controls.Add(Me.txtAccruedInterest)
        Me.UltraGroupBox3.Controls.Add(Me.lblAccInterest)
        Me.UltraGroupBox3.Controls.Add(Me.txtQty)
        Me.UltraGroupBox3.Controls.Add(Me.lblQty)
        Me.UltraGroupBox3.Controls.Add(Me.lblbPrice)
        Me.UltraGroupBox3.Controls.Add(Me.txtMktTktID)
        Me.UltraGroupBox3.Controls.Add(Me.lblMktTktID)
        Me.UltraGroupBox3.Controls.Add(Me.txtPrice)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(3, 111)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(362, 131)
        Me.UltraGroupBox3.TabIndex = 1
        Me.UltraGroupBox3.UseAppStyling = False
        '
        'txtAccruedInterest
        '
        Me.txtAccruedInterest.Enabled = False
        Me.txtAccruedInterest.Location = New System.Drawing.Point(128, 97)
        Me.txtAccruedInterest.Name = "txtAccruedInterest"
        Me.txtAccruedInterest.Size = New System.Drawing.Size(221, 20)
        Me.txtAccruedInterest.TabIndex = 3
        '
        'lblAccInterest
        '
        Me.lblAccInterest.AutoSize = True
        Me.lblAccInterest.Location = New System.Drawing.Point(18, 101)
        Me.lblAccInterest.Name = "lblAccInterest"
        Me.lblAccInterest.Size = New System.Drawing.Size(88, 13)
        Me.lblAccInterest.TabIndex = 4
        Me.lblAccInterest.Text = "Accrued Interest"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(128, 15)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(221, 20)
        Me.txtQty.TabIndex = 0
        '
        'lblQty
        '
        Me.lblQty.AutoSize = True
        Me.lblQty.Location = New System.Drawing.Point(20, 19)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(64, 13)
        Me.lblQty.TabIndex = 0
        Me.lblQty.Text = "Fill Quantity"
        '
        'lblbPrice
        '
        Me.lblbPrice.AutoSize = True
        Me.lblbPrice.Location = New System.Drawing.Point(18, 48)
        Me.lblbPrice.Name = "lblbPrice"
        Me.lblbPrice.Size = New System.Drawing.Size(45, 13)
        Me.lblbPrice.TabIndex = 1
        Me.lblbPrice.Text = "Fill Price"
        '
        'txtMktTktID
        '
        Me.txtMktTktID.Location = New System.Drawing.Point(128, 70)
        Me.txtMktTktID.Name = "txtMktTktID"
        Me.txtMktTktID.Size = New System.Drawing.Size(221, 20)
        Me.txtMktTktID.TabIndex = 2
        '
        'lblMktTktID
        '
        Me.lblMktTktID.AutoSize = True
        Me.lblMktTktID.Location = New System.Drawing.Point(18, 74)
        Me.lblMktTktID.Name = "lblMktTktID"
        Me.lblMktTktID.Size = New System.Drawing.Size(85, 13)
        Me.lblMktTktID.TabIndex = 2
        Me.lblMktTktID.Text = "Market Ticket ID"
        '
        'txtPrice
        '
        Me.txtPrice.Location = New System.Drawing.Point(128, 44)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(221, 20)
        Me.txtPrice.TabIndex = 1
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.DatSettlment)
        Me.UltraGroupBox2.Controls.Add(Me.lblDataTime)
        Me.UltraGroupBox2.Controls.Add(Me.cboHour)
        Me.UltraGroupBox2.Controls.Add(Me.lblSettlDate)
        Me.UltraGroupBox2.Controls.Add(Me.cboMin)
        Me.UltraGroupBox2.Controls.Add(Me.DateSelector)
        Me.UltraGroupBox2.Controls.Add(Me.Label2)
        Me.UltraGroupBox2.Controls.Add(Me.lblHour)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(3, 248)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(362, 77)
        Me.UltraGroupBox2.TabIndex = 2
        Me.UltraGroupBox2.UseAppStyling = False
        '
        'DatSettlment
        '
        Me.DatSettlment.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatSettlment.Location = New System.Drawing.Point(128, 42)
        Me.DatSettlment.MaskInput = "{date}"
        Me.DatSettlment.Name = "DatSettlment"
        Me.DatSettlment.Size = New System.Drawing.Size(221, 23)
        Me.DatSettlment.TabIndex = 4
        Me.DatSettlment.UseAppStyling = False
        '
        'lblDataTime
        '
        Me.lblDataTime.AutoSize = True
        Me.lblDataTime.Location = New System.Drawing.Point(18, 18)
        Me.lblDataTime.Name = "lblDataTime"
        Me.lblDataTime.Size = New System.Drawing.Size(56, 13)
        Me.lblDataTime.TabIndex = 4
        Me.lblDataTime.Text = "Date/Time"
        '
        'cboHour
        '
        Me.cboHour.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2013
        Me.cboHour.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboHour.Location = New System.Drawing.Point(243, 13)
        Me.cboHour.Name = "cboHour"
        Me.cboHour.NullText = "00"
        Me.cboHour.Size = New System.Drawing.Size(42, 22)
        Me.cboHour.TabIndex = 1
        Me.cboHour.UseAppStyling = False
        '
        'lblSettlDate
        '
        Me.lblSettlDate.AutoSize = True
        Me.lblSettlDate.Location = New System.Drawing.Point(18, 47)
        Me.lblSettlDate.Name = "lblSettlDate"
        Me.lblSettlDate.Size = New System.Drawing.Size(85, 13)
        Me.lblSettlDate.TabIndex = 5
        Me.lblSettlDate.Text = "Settlement Date"
        '
        'cboMin
        '
        Me.cboMin.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2013
        Me.cboMin.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboMin.Location = New System.Drawing.Point(307, 13)
        Me.cboMin.Name = "cboMin"
        Me.cboMin.NullText = "00"
        Me.cboMin.Size = New System.Drawing.Size(42, 22)
        Me.cboMin.TabIndex = 2
        Me.cboMin.UseAppStyling = False
        '
        'DateSelector
        '
        Me.DateSelector.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateSelector.Location = New System.Drawing.Point(128, 13)
        Me.DateSelector.MaskInput = "{date}"
        Me.DateSelector.Name = "DateSelector"
        Me.DateSelector.Size = New System.Drawing.Size(95, 23)
        Me.DateSelector.TabIndex = 0
        Me.DateSelector.UseAppStyling = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(288, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "M:"
        '
        'lblHour
        '
        Me.lblHour.AutoSize = True
        Me.lblHour.Location = New System.Drawing.Point(224, 18)
        Me.lblHour.Name = "lblHour"
        Me.lblHour.Size = New System.Drawing.Size(18, 13)
        Me.lblHour.TabIndex = 13
        Me.lblHour.Text = "H:"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.txtOrderID)
        Me.UltraGroupBox1.Controls.Add(Me.Lbltitle)
        Me.UltraGroupBox1.Controls.Add(Me.lblMktOrdID)
        Me.UltraGroupBox1.Controls.Add(Me.txtMktOrdID)
        Me.UltraGroupBox1.Controls.Add(Me.Label1)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(362, 103)
        Me.UltraGroupBox1.TabIndex = 0
        Me.UltraGroupBox1.UseAppStyling = False
        '
        'txtOrderID
        '
        Me.txtOrderID.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtOrderID.Location = New System.Drawing.Point(128, 15)
        Me.txtOrderID.Name = "txtOrderID"
        Me.txtOrderID.ReadOnly = True
        Me.txtOrderID.Size = New System.Drawing.Size(221, 20)
        Me.txtOrderID.TabIndex = 0
        '
        'Lbltitle
        '
        Me.Lbltitle.AutoEllipsis = True
        Me.Lbltitle.BackColor = System.Drawing.SystemColors.Control
        Me.Lbltitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Lbltitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Lbltitle.Location = New System.Drawing.Point(128, 75)
        Me.Lbltitle.Name = "Lbltitle"
        Me.Lbltitle.Size = New System.Drawing.Size(221, 13)
        Me.Lbltitle.TabIndex = 19
        Me.Lbltitle.Text = "Buy"
        '
        'lblMktOrdID
        '
        Me.lblMktOrdID.AutoSize = True
        Me.lblMktOrdID.Location = New System.Drawing.Point(18, 48)
        Me.lblMktOrdID.Name = "lblMktOrdID"
        Me.lblMktOrdID.Size = New System.Drawing.Size(85, 13)
        Me.lblMktOrdID.TabIndex = 3
        Me.lblMktOrdID.Text = "Market Order ID"
        '
        'txtMktOrdID
        '
        Me.txtMktOrdID.Location = New System.Drawing.Point(128, 44)
        Me.txtMktOrdID.Name = "txtMktOrdID"
        Me.txtMktOrdID.Size = New System.Drawing.Size(221, 20)
        Me.txtMktOrdID.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Order ID"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.btnSubmit)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(1, 331)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.Panel2.Size = New System.Drawing.Size(370, 40)
        Me.Panel2.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(251, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(115, 30)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseAppStyling = False
        Me.btnCancel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(131, 4)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(115, 30)
        Me.btnSubmit.TabIndex = 0
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.UseAppStyling = False
        Me.btnSubmit.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraToolTipManager1
        '
        Me.UltraToolTipManager1.ContainingControl = Me
        Me.UltraToolTipManager1.UseAppStyling = False
        '
        'frmManualFill
        '
        Me.AcceptButton = Me.btnSubmit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(372, 372)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmManualFill"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manual Fill"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.DatSettlment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateSelector, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtMktOrdID As System.Windows.Forms.TextBox
    Friend WithEvents txtMktTktID As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblSettlDate As System.Windows.Forms.Label
    Friend WithEvents lblDataTime As System.Windows.Forms.Label
    Friend WithEvents lblMktOrdID As System.Windows.Forms.Label
    Friend WithEvents lblMktTktID As System.Windows.Forms.Label
    Friend WithEvents lblbPrice As System.Windows.Forms.Label
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DateSelector As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents DatSettlment As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents btnCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSubmit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cboHour As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblHour As System.Windows.Forms.Label
    Friend WithEvents cboMin As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtOrderID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lbltitle As System.Windows.Forms.Label
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtAccruedInterest As TextBox
    Friend WithEvents lblAccInterest As Label
    Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
End Class
End Namespace
