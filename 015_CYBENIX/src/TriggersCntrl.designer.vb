Namespace CYBENIX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TriggersCntrl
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
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Triggers", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OrderId")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SerialNumber")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TickerId")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Symbol")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Market")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TradeType")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance1 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Buy", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "شراء", False, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Sell", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "بيع", False, GetType(String))}, New Infragistics.Win.Appearance() {Appearance13, Appearance14, Appearance15, Appearance16})
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LimitAmount")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Quantity")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TriggerDetails")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CustodianId")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Done")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ConditionValueAppearance2 As Infragistics.Win.ConditionValueAppearance = New Infragistics.Win.ConditionValueAppearance(New Infragistics.Win.ICondition() {New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "Active", True, GetType(String)), New Infragistics.Win.OperatorCondition(Infragistics.Win.ConditionOperator.Equals, "فعّال", True, GetType(String))}, New Infragistics.Win.Appearance() {Appearance27, Appearance28})
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ExpiryDate")
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Priority")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubUserID")
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Condition")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OperatorOfTrigger")
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OpAmount")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TriggerType")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("InvestorId")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FullName")
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ArabicName")
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Chk")
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Last", 0)
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.TriggersGrid = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.TriggerMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditTriggerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteTriggerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewConditionlOrderToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewAlertToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarketDepthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimeSalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddTriggersMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewConditionlOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewAlertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TriggersBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.TriggersGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TriggerMenuStrip1.SuspendLayout()
        Me.AddTriggersMenu.SuspendLayout()
        CType(Me.TriggersBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TriggersGrid
        '
        Me.TriggersGrid.AlphaBlendMode = Infragistics.Win.AlphaBlendMode.Disabled
        Me.TriggersGrid.DataSource = Me.TriggersBindingSource
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.TriggersGrid.DisplayLayout.Appearance = Appearance1
        Me.TriggersGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Appearance2.TextHAlignAsString = "Center"
        Appearance2.TextVAlignAsString = "Middle"
        UltraGridColumn1.CellAppearance = Appearance2
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.TextHAlignAsString = "Center"
        Appearance3.TextVAlignAsString = "Middle"
        UltraGridColumn1.Header.Appearance = Appearance3
        UltraGridColumn1.Header.Caption = "Order ID"
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Hidden = True
        UltraGridColumn1.Width = 81
        Appearance4.TextHAlignAsString = "Center"
        Appearance4.TextVAlignAsString = "Middle"
        UltraGridColumn8.CellAppearance = Appearance4
        UltraGridColumn8.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.TextHAlignAsString = "Center"
        Appearance5.TextVAlignAsString = "Middle"
        UltraGridColumn8.Header.Appearance = Appearance5
        UltraGridColumn8.Header.Caption = "Serial"
        UltraGridColumn8.Header.Editor = Nothing
        UltraGridColumn8.Header.VisiblePosition = 2
        UltraGridColumn8.Width = 46
        UltraGridColumn9.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.TextHAlignAsString = "Center"
        Appearance6.TextVAlignAsString = "Middle"
        UltraGridColumn9.Header.Appearance = Appearance6
        UltraGridColumn9.Header.Editor = Nothing
        UltraGridColumn9.Header.VisiblePosition = 3
        UltraGridColumn9.Hidden = True
        UltraGridColumn9.Width = 39
        Appearance7.TextHAlignAsString = "Center"
        Appearance7.TextVAlignAsString = "Middle"
        UltraGridColumn2.CellAppearance = Appearance7
        UltraGridColumn2.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.TextHAlignAsString = "Center"
        Appearance8.TextVAlignAsString = "Middle"
        UltraGridColumn2.Header.Appearance = Appearance8
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 4
        UltraGridColumn2.Width = 111
        Appearance9.TextHAlignAsString = "Center"
        Appearance9.TextVAlignAsString = "Middle"
        UltraGridColumn3.CellAppearance = Appearance9
        UltraGridColumn3.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.TextHAlignAsString = "Center"
        Appearance10.TextVAlignAsString = "Middle"
        UltraGridColumn3.Header.Appearance = Appearance10
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.VisiblePosition = 5
        UltraGridColumn3.Width = 97
        Appearance11.TextHAlignAsString = "Center"
        Appearance11.TextVAlignAsString = "Middle"
        UltraGridColumn4.CellAppearance = Appearance11
        UltraGridColumn4.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.TextHAlignAsString = "Center"
        Appearance12.TextVAlignAsString = "Middle"
        UltraGridColumn4.Header.Appearance = Appearance12
        UltraGridColumn4.Header.Caption = "Type"
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.VisiblePosition = 6
        Appearance13.BackColor = System.Drawing.Color.Green
        Appearance13.BackColor2 = System.Drawing.Color.Transparent
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance13.FontData.BoldAsString = "True"
        Appearance14.BackColor = System.Drawing.Color.Green
        Appearance14.BackColor2 = System.Drawing.Color.Transparent
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance14.FontData.BoldAsString = "True"
        Appearance15.BackColor = System.Drawing.Color.Red
        Appearance15.BackColor2 = System.Drawing.Color.Transparent
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance15.FontData.BoldAsString = "True"
        Appearance16.BackColor = System.Drawing.Color.Red
        Appearance16.BackColor2 = System.Drawing.Color.Transparent
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance16.FontData.BoldAsString = "True"
        UltraGridColumn4.ValueBasedAppearance = ConditionValueAppearance1
        UltraGridColumn4.Width = 85
        Appearance17.TextHAlignAsString = "Center"
        Appearance17.TextVAlignAsString = "Middle"
        UltraGridColumn10.CellAppearance = Appearance17
        UltraGridColumn10.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance18.FontData.BoldAsString = "True"
        Appearance18.TextHAlignAsString = "Center"
        Appearance18.TextVAlignAsString = "Middle"
        UltraGridColumn10.Header.Appearance = Appearance18
        UltraGridColumn10.Header.Caption = "Limit"
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.VisiblePosition = 7
        UltraGridColumn10.Width = 86
        Appearance19.TextHAlignAsString = "Center"
        Appearance19.TextVAlignAsString = "Middle"
        UltraGridColumn5.CellAppearance = Appearance19
        UltraGridColumn5.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance20.FontData.BoldAsString = "True"
        Appearance20.TextHAlignAsString = "Center"
        Appearance20.TextVAlignAsString = "Middle"
        UltraGridColumn5.Header.Appearance = Appearance20
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.VisiblePosition = 9
        UltraGridColumn5.Width = 73
        Appearance21.TextHAlignAsString = "Left"
        Appearance21.TextVAlignAsString = "Middle"
        UltraGridColumn6.CellAppearance = Appearance21
        UltraGridColumn6.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance22.FontData.BoldAsString = "True"
        Appearance22.TextHAlignAsString = "Center"
        Appearance22.TextVAlignAsString = "Middle"
        UltraGridColumn6.Header.Appearance = Appearance22
        UltraGridColumn6.Header.Caption = "Conditions"
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.VisiblePosition = 10
        UltraGridColumn6.Width = 166
        Appearance23.TextHAlignAsString = "Center"
        Appearance23.TextVAlignAsString = "Middle"
        UltraGridColumn11.CellAppearance = Appearance23
        UltraGridColumn11.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance24.FontData.BoldAsString = "True"
        Appearance24.TextHAlignAsString = "Center"
        Appearance24.TextVAlignAsString = "Middle"
        UltraGridColumn11.Header.Appearance = Appearance24
        UltraGridColumn11.Header.Caption = "Custodian ID"
        UltraGridColumn11.Header.Editor = Nothing
        UltraGridColumn11.Header.VisiblePosition = 11
        UltraGridColumn11.Width = 77
        Appearance25.TextHAlignAsString = "Center"
        Appearance25.TextVAlignAsString = "Middle"
        UltraGridColumn12.CellAppearance = Appearance25
        UltraGridColumn12.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance26.FontData.BoldAsString = "True"
        Appearance26.TextHAlignAsString = "Center"
        Appearance26.TextVAlignAsString = "Middle"
        UltraGridColumn12.Header.Appearance = Appearance26
        UltraGridColumn12.Header.Caption = "Status"
        UltraGridColumn12.Header.Editor = Nothing
        UltraGridColumn12.Header.VisiblePosition = 12
        UltraGridColumn12.Hidden = True
        Appearance27.BackColor = System.Drawing.Color.Green
        Appearance27.BackColor2 = System.Drawing.Color.Transparent
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance27.FontData.BoldAsString = "True"
        Appearance28.BackColor = System.Drawing.Color.Green
        Appearance28.BackColor2 = System.Drawing.Color.Transparent
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Appearance28.FontData.BoldAsString = "True"
        UltraGridColumn12.ValueBasedAppearance = ConditionValueAppearance2
        UltraGridColumn12.Width = 102
        Appearance29.TextHAlignAsString = "Center"
        Appearance29.TextVAlignAsString = "Middle"
        UltraGridColumn13.CellAppearance = Appearance29
        UltraGridColumn13.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance30.FontData.BoldAsString = "True"
        Appearance30.TextHAlignAsString = "Center"
        Appearance30.TextVAlignAsString = "Middle"
        UltraGridColumn13.Header.Appearance = Appearance30
        UltraGridColumn13.Header.Caption = "Expiry Date"
        UltraGridColumn13.Header.Editor = Nothing
        UltraGridColumn13.Header.VisiblePosition = 13
        UltraGridColumn13.Width = 150
        UltraGridColumn14.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance31.FontData.BoldAsString = "True"
        Appearance31.TextHAlignAsString = "Center"
        Appearance31.TextVAlignAsString = "Middle"
        UltraGridColumn14.Header.Appearance = Appearance31
        UltraGridColumn14.Header.Editor = Nothing
        UltraGridColumn14.Header.VisiblePosition = 14
        UltraGridColumn14.Hidden = True
        UltraGridColumn14.Width = 57
        Appearance32.TextHAlignAsString = "Center"
        Appearance32.TextVAlignAsString = "Middle"
        UltraGridColumn15.CellAppearance = Appearance32
        UltraGridColumn15.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance33.FontData.BoldAsString = "True"
        UltraGridColumn15.Header.Appearance = Appearance33
        UltraGridColumn15.Header.Caption = "Sub User ID"
        UltraGridColumn15.Header.Editor = Nothing
        UltraGridColumn15.Header.VisiblePosition = 15
        UltraGridColumn15.Width = 86
        UltraGridColumn16.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance34.FontData.BoldAsString = "True"
        Appearance34.TextHAlignAsString = "Center"
        Appearance34.TextVAlignAsString = "Middle"
        UltraGridColumn16.Header.Appearance = Appearance34
        UltraGridColumn16.Header.Editor = Nothing
        UltraGridColumn16.Header.VisiblePosition = 16
        UltraGridColumn16.Hidden = True
        UltraGridColumn16.Width = 57
        UltraGridColumn17.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance35.FontData.BoldAsString = "True"
        Appearance35.TextHAlignAsString = "Center"
        Appearance35.TextVAlignAsString = "Middle"
        UltraGridColumn17.Header.Appearance = Appearance35
        UltraGridColumn17.Header.Editor = Nothing
        UltraGridColumn17.Header.VisiblePosition = 17
        UltraGridColumn17.Hidden = True
        UltraGridColumn17.Width = 57
        UltraGridColumn7.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance36.FontData.BoldAsString = "True"
        Appearance36.TextHAlignAsString = "Center"
        Appearance36.TextVAlignAsString = "Middle"
        UltraGridColumn7.Header.Appearance = Appearance36
        UltraGridColumn7.Header.Editor = Nothing
        UltraGridColumn7.Header.VisiblePosition = 18
        UltraGridColumn7.Hidden = True
        UltraGridColumn7.Width = 67
        UltraGridColumn18.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance37.FontData.BoldAsString = "True"
        Appearance37.TextHAlignAsString = "Center"
        Appearance37.TextVAlignAsString = "Middle"
        UltraGridColumn18.Header.Appearance = Appearance37
        UltraGridColumn18.Header.Editor = Nothing
        UltraGridColumn18.Header.VisiblePosition = 19
        UltraGridColumn18.Hidden = True
        UltraGridColumn18.Width = 46
        UltraGridColumn19.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance38.FontData.BoldAsString = "True"
        Appearance38.TextHAlignAsString = "Center"
        Appearance38.TextVAlignAsString = "Middle"
        UltraGridColumn19.Header.Appearance = Appearance38
        UltraGridColumn19.Header.Editor = Nothing
        UltraGridColumn19.Header.VisiblePosition = 20
        UltraGridColumn19.Hidden = True
        UltraGridColumn19.Width = 57
        UltraGridColumn20.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance39.FontData.BoldAsString = "True"
        Appearance39.TextHAlignAsString = "Center"
        Appearance39.TextVAlignAsString = "Middle"
        UltraGridColumn20.Header.Appearance = Appearance39
        UltraGridColumn20.Header.Editor = Nothing
        UltraGridColumn20.Header.VisiblePosition = 21
        UltraGridColumn20.Hidden = True
        UltraGridColumn20.Width = 57
        UltraGridColumn21.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance40.FontData.BoldAsString = "True"
        Appearance40.TextHAlignAsString = "Center"
        Appearance40.TextVAlignAsString = "Middle"
        UltraGridColumn21.Header.Appearance = Appearance40
        UltraGridColumn21.Header.Editor = Nothing
        UltraGridColumn21.Header.VisiblePosition = 22
        UltraGridColumn21.Hidden = True
        UltraGridColumn21.Width = 57
        UltraGridColumn22.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance41.FontData.BoldAsString = "True"
        Appearance41.TextHAlignAsString = "Center"
        Appearance41.TextVAlignAsString = "Middle"
        UltraGridColumn22.Header.Appearance = Appearance41
        UltraGridColumn22.Header.Editor = Nothing
        UltraGridColumn22.Header.VisiblePosition = 23
        UltraGridColumn22.Hidden = True
        UltraGridColumn22.Width = 57
        Appearance42.FontData.BoldAsString = "True"
        Appearance42.TextHAlignAsString = "Center"
        Appearance42.TextVAlignAsString = "Middle"
        UltraGridColumn23.CellAppearance = Appearance42
        UltraGridColumn23.ColumnChooserCaption = "Check Box"
        Appearance43.TextHAlignAsString = "Center"
        Appearance43.TextVAlignAsString = "Middle"
        UltraGridColumn23.Header.Appearance = Appearance43
        UltraGridColumn23.Header.Caption = ""
        UltraGridColumn23.Header.CheckBoxAlignment = Infragistics.Win.UltraWinGrid.HeaderCheckBoxAlignment.Center
        UltraGridColumn23.Header.CheckBoxSynchronization = Infragistics.Win.UltraWinGrid.HeaderCheckBoxSynchronization.RowsCollection
        UltraGridColumn23.Header.CheckBoxVisibility = Infragistics.Win.UltraWinGrid.HeaderCheckBoxVisibility.Always
        UltraGridColumn23.Header.Editor = Nothing
        UltraGridColumn23.Header.VisiblePosition = 1
        UltraGridColumn23.Hidden = True
        UltraGridColumn23.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        UltraGridColumn23.Width = 40
        Appearance44.TextHAlignAsString = "Center"
        UltraGridColumn24.CellAppearance = Appearance44
        UltraGridColumn24.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit
        Appearance45.FontData.BoldAsString = "True"
        Appearance45.TextHAlignAsString = "Center"
        Appearance45.TextVAlignAsString = "Middle"
        UltraGridColumn24.Header.Appearance = Appearance45
        UltraGridColumn24.Header.Caption = "Last Price"
        UltraGridColumn24.Header.Editor = Nothing
        UltraGridColumn24.Header.VisiblePosition = 8
        UltraGridColumn24.Width = 95
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn8, UltraGridColumn9, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn10, UltraGridColumn5, UltraGridColumn6, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn7, UltraGridColumn18, UltraGridColumn19, UltraGridColumn20, UltraGridColumn21, UltraGridColumn22, UltraGridColumn23, UltraGridColumn24})
        Me.TriggersGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.TriggersGrid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.TriggersGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance46.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance46.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance46.BorderColor = System.Drawing.SystemColors.Window
        Me.TriggersGrid.DisplayLayout.GroupByBox.Appearance = Appearance46
        Appearance47.ForeColor = System.Drawing.SystemColors.GrayText
        Me.TriggersGrid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance47
        Me.TriggersGrid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance48.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance48.BackColor2 = System.Drawing.SystemColors.Control
        Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance48.ForeColor = System.Drawing.SystemColors.GrayText
        Me.TriggersGrid.DisplayLayout.GroupByBox.PromptAppearance = Appearance48
        Me.TriggersGrid.DisplayLayout.MaxColScrollRegions = 1
        Me.TriggersGrid.DisplayLayout.MaxRowScrollRegions = 1
        Appearance49.BackColor = System.Drawing.SystemColors.Window
        Appearance49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TriggersGrid.DisplayLayout.Override.ActiveCellAppearance = Appearance49
        Me.TriggersGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.TriggersGrid.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        Me.TriggersGrid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.TriggersGrid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance50.BackColor = System.Drawing.SystemColors.Window
        Me.TriggersGrid.DisplayLayout.Override.CardAreaAppearance = Appearance50
        Appearance51.BorderColor = System.Drawing.Color.Silver
        Appearance51.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.TriggersGrid.DisplayLayout.Override.CellAppearance = Appearance51
        Me.TriggersGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.TriggersGrid.DisplayLayout.Override.CellPadding = 0
        Appearance52.BackColor = System.Drawing.SystemColors.Control
        Appearance52.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance52.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance52.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance52.BorderColor = System.Drawing.SystemColors.Window
        Me.TriggersGrid.DisplayLayout.Override.GroupByRowAppearance = Appearance52
        Me.TriggersGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.TriggersGrid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance53.BackColor = System.Drawing.SystemColors.AppWorkspace
        Appearance53.BackColor2 = System.Drawing.Color.LightGray
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.TriggersGrid.DisplayLayout.Override.HotTrackRowAppearance = Appearance53
        Appearance54.BackColor = System.Drawing.Color.Lavender
        Me.TriggersGrid.DisplayLayout.Override.RowAlternateAppearance = Appearance54
        Appearance55.BackColor = System.Drawing.SystemColors.Window
        Appearance55.BorderColor = System.Drawing.Color.Silver
        Me.TriggersGrid.DisplayLayout.Override.RowAppearance = Appearance55
        Me.TriggersGrid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.TriggersGrid.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.TriggersGrid.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.TriggersGrid.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.TriggersGrid.DisplayLayout.Override.SupportDataErrorInfo = Infragistics.Win.UltraWinGrid.SupportDataErrorInfo.RowsOnly
        Appearance56.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TriggersGrid.DisplayLayout.Override.TemplateAddRowAppearance = Appearance56
        Me.TriggersGrid.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Dashed
        Me.TriggersGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.TriggersGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.TriggersGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TriggersGrid.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.TriggersGrid.Location = New System.Drawing.Point(0, 0)
        Me.TriggersGrid.Name = "TriggersGrid"
        Me.TriggersGrid.Size = New System.Drawing.Size(1074, 136)
        Me.TriggersGrid.TabIndex = 0
        Me.TriggersGrid.Text = "UltraGrid1"
        Me.TriggersGrid.UseAppStyling = False
        Me.TriggersGrid.UseFlatMode = Infragistics.Win.DefaultableBoolean.[False]
        Me.TriggersGrid.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'TriggerMenuStrip1
        '
        Me.TriggerMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditTriggerToolStripMenuItem, Me.DeleteTriggerToolStripMenuItem, Me.DeleteAllSelectedToolStripMenuItem, Me.ToolStripMenuItem1, Me.NewConditionlOrderToolStripMenuItem1, Me.NewAlertToolStripMenuItem1, Me.ToolStripSeparator1, Me.MarketDepthToolStripMenuItem, Me.TimeSalesToolStripMenuItem, Me.FullQToolStripMenuItem})
        Me.TriggerMenuStrip1.Name = "TriggerMenuStrip1"
        Me.TriggerMenuStrip1.Size = New System.Drawing.Size(232, 192)
        '
        'EditTriggerToolStripMenuItem
        '
        Me.EditTriggerToolStripMenuItem.Name = "EditTriggerToolStripMenuItem"
        Me.EditTriggerToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.EditTriggerToolStripMenuItem.Text = "Edit Conditional Order"
        '
        'DeleteTriggerToolStripMenuItem
        '
        Me.DeleteTriggerToolStripMenuItem.Name = "DeleteTriggerToolStripMenuItem"
        Me.DeleteTriggerToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteTriggerToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.DeleteTriggerToolStripMenuItem.Text = "Delete Conditional Order"
        '
        'DeleteAllSelectedToolStripMenuItem
        '
        Me.DeleteAllSelectedToolStripMenuItem.Name = "DeleteAllSelectedToolStripMenuItem"
        Me.DeleteAllSelectedToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.DeleteAllSelectedToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.DeleteAllSelectedToolStripMenuItem.Text = "Delete All Selected"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(228, 6)
        '
        'NewConditionlOrderToolStripMenuItem1
        '
        Me.NewConditionlOrderToolStripMenuItem1.Name = "NewConditionlOrderToolStripMenuItem1"
        Me.NewConditionlOrderToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.NewConditionlOrderToolStripMenuItem1.Size = New System.Drawing.Size(231, 22)
        Me.NewConditionlOrderToolStripMenuItem1.Text = "New Conditionl Order"
        '
        'NewAlertToolStripMenuItem1
        '
        Me.NewAlertToolStripMenuItem1.Name = "NewAlertToolStripMenuItem1"
        Me.NewAlertToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.NewAlertToolStripMenuItem1.Size = New System.Drawing.Size(231, 22)
        Me.NewAlertToolStripMenuItem1.Text = "New Alert"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(228, 6)
        '
        'MarketDepthToolStripMenuItem
        '
        Me.MarketDepthToolStripMenuItem.Name = "MarketDepthToolStripMenuItem"
        Me.MarketDepthToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.MarketDepthToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.MarketDepthToolStripMenuItem.Text = "Market Depth"
        '
        'TimeSalesToolStripMenuItem
        '
        Me.TimeSalesToolStripMenuItem.Name = "TimeSalesToolStripMenuItem"
        Me.TimeSalesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.TimeSalesToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.TimeSalesToolStripMenuItem.Text = "Time && Sales"
        '
        'FullQToolStripMenuItem
        '
        Me.FullQToolStripMenuItem.Name = "FullQToolStripMenuItem"
        Me.FullQToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.FullQToolStripMenuItem.Text = "Full Quote"
        '
        'AddTriggersMenu
        '
        Me.AddTriggersMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewConditionlOrderToolStripMenuItem, Me.NewAlertToolStripMenuItem})
        Me.AddTriggersMenu.Name = "AddTriggersMenu"
        Me.AddTriggersMenu.Size = New System.Drawing.Size(232, 48)
        '
        'NewConditionlOrderToolStripMenuItem
        '
        Me.NewConditionlOrderToolStripMenuItem.Name = "NewConditionlOrderToolStripMenuItem"
        Me.NewConditionlOrderToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.NewConditionlOrderToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.NewConditionlOrderToolStripMenuItem.Text = "New Conditionl Order"
        '
        'NewAlertToolStripMenuItem
        '
        Me.NewAlertToolStripMenuItem.Name = "NewAlertToolStripMenuItem"
        Me.NewAlertToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.NewAlertToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.NewAlertToolStripMenuItem.Text = "New Alert"
        '
        'TriggersBindingSource
        '
        Me.TriggersBindingSource.DataSource = GetType(ZalriVio.Triggers)
        '
        'TriggersCntrl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TriggersGrid)
        Me.Name = "TriggersCntrl"
        Me.Size = New System.Drawing.Size(1074, 136)
        CType(Me.TriggersGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TriggerMenuStrip1.ResumeLayout(False)
        Me.AddTriggersMenu.ResumeLayout(False)
        CType(Me.TriggersBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TriggersBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TriggersGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents TriggerMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditTriggerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteTriggerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MarketDepthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimeSalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FullQToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddTriggersMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewConditionlOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewAlertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewConditionlOrderToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewAlertToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteAllSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
