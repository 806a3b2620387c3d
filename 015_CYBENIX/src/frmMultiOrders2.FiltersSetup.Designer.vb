Namespace CYBENIX
Partial Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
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
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook5 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook4 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ScrollBarLook3 As Infragistics.Win.UltraWinScrollBar.ScrollBarLook = New Infragistics.Win.UltraWinScrollBar.ScrollBarLook()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        '
        'CboLockedBy
        '
        Appearance29.FontData.BoldAsString = "True"
        Appearance29.FontData.Name = "Trebuchet MS"
        Appearance29.FontData.SizeInPoints = 10.0!
        Appearance29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance29.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance29.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboLockedBy.DisplayLayout.GroupByBox.Appearance = Appearance29
        Me.CboLockedBy.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.CboLockedBy.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
        Me.CboLockedBy.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.Solid
        Me.CboLockedBy.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid
        Me.CboLockedBy.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance30.BackColor = System.Drawing.Color.Transparent
        Me.CboLockedBy.DisplayLayout.Override.CardAreaAppearance = Appearance30
        Appearance31.BorderColor = System.Drawing.Color.Transparent
        Appearance31.FontData.BoldAsString = "True"
        Appearance31.FontData.Name = "Verdana"
        Me.CboLockedBy.DisplayLayout.Override.CellAppearance = Appearance31
        Appearance32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance32.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance32.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboLockedBy.DisplayLayout.Override.CellButtonAppearance = Appearance32
        Appearance33.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CboLockedBy.DisplayLayout.Override.FilterCellAppearance = Appearance33
        Appearance34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance34.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.CboLockedBy.DisplayLayout.Override.FilterClearButtonAppearance = Appearance34
        Appearance35.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance35.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.CboLockedBy.DisplayLayout.Override.FilterRowPromptAppearance = Appearance35
        Appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance36.FontData.BoldAsString = "True"
        Appearance36.FontData.Name = "Trebuchet MS"
        Appearance36.FontData.SizeInPoints = 10.0!
        Appearance36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance36.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance36.TextHAlignAsString = "Left"
        Appearance36.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.CboLockedBy.DisplayLayout.Override.HeaderAppearance = Appearance36
        Me.CboLockedBy.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance37.BorderColor = System.Drawing.Color.Transparent
        Me.CboLockedBy.DisplayLayout.Override.RowAppearance = Appearance37
        Me.CboLockedBy.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance38.BackColor = System.Drawing.Color.White
        Me.CboLockedBy.DisplayLayout.Override.RowSelectorAppearance = Appearance38
        Appearance39.BorderColor = System.Drawing.Color.Transparent
        Appearance39.ForeColor = System.Drawing.Color.Black
        Me.CboLockedBy.DisplayLayout.Override.SelectedCellAppearance = Appearance39
        Appearance40.BorderColor = System.Drawing.Color.Transparent
        Appearance40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance40.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance40.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CboLockedBy.DisplayLayout.Override.SelectedRowAppearance = Appearance40
        Appearance41.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance41.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook5.Appearance = Appearance41
        Appearance42.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook5.AppearanceHorizontal = Appearance42
        Appearance43.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance43.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook5.AppearanceVertical = Appearance43
        Appearance44.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook5.TrackAppearanceHorizontal = Appearance44
        Appearance61.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance61.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook5.TrackAppearanceVertical = Appearance61
        Me.CboLockedBy.DisplayLayout.ScrollBarLook = ScrollBarLook5
        Me.CboLockedBy.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Binary
        Me.CboLockedBy.EditAreaDisplayStyle = Infragistics.Win.UltraWinGrid.EditAreaDisplayStyle.DisplayTextAndPicture
        Me.CboLockedBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.CboLockedBy.LimitToList = True
        Me.CboLockedBy.Location = New System.Drawing.Point(687, 2)
        Me.CboLockedBy.Name = "CboLockedBy"
        Me.CboLockedBy.Size = New System.Drawing.Size(103, 22)
        Me.CboLockedBy.TabIndex = 67
        Me.CboLockedBy.Text = "Locked By"
        Me.CboLockedBy.UseAppStyling = False
        Me.CboLockedBy.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ChkSortChilds)
        Me.Panel1.Controls.Add(Me.ChkExpired)
        Me.Panel1.Controls.Add(Me.ChkSentToOtherSystem)
        Me.Panel1.Controls.Add(Me.chkAutoSortFirst)
        Me.Panel1.Controls.Add(Me.chkBuy)
        Me.Panel1.Controls.Add(Me.chkUnLocked)
        Me.Panel1.Controls.Add(Me.chkCancelled)
        Me.Panel1.Controls.Add(Me.chkLockedByOthers)
        Me.Panel1.Controls.Add(Me.chkSell)
        Me.Panel1.Controls.Add(Me.chkExecuted)
        Me.Panel1.Controls.Add(Me.chkCXLReq)
        Me.Panel1.Controls.Add(Me.chkLockedByMe)
        Me.Panel1.Controls.Add(Me.ChkpFilled)
        Me.Panel1.Controls.Add(Me.chkOpen)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(796, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(663, 52)
        Me.Panel1.TabIndex = 55
        '
        'ChkSortChilds
        '
        Appearance45.BackColor = System.Drawing.Color.Transparent
        Me.ChkSortChilds.Appearance = Appearance45
        Me.ChkSortChilds.BackColor = System.Drawing.Color.Transparent
        Me.ChkSortChilds.BackColorInternal = System.Drawing.Color.Transparent
        Me.ChkSortChilds.Checked = True
        Me.ChkSortChilds.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSortChilds.Location = New System.Drawing.Point(544, 6)
        Me.ChkSortChilds.Name = "ChkSortChilds"
        Me.ChkSortChilds.Size = New System.Drawing.Size(118, 16)
        Me.ChkSortChilds.TabIndex = 13
        Me.ChkSortChilds.Text = "Auto Sort Child."
        Me.ChkSortChilds.UseAppStyling = False
        '
        'ChkExpired
        '
        Me.ChkExpired.BackColor = System.Drawing.Color.Transparent
        Me.ChkExpired.BackColorInternal = System.Drawing.Color.Transparent
        Me.ChkExpired.Location = New System.Drawing.Point(357, 6)
        Me.ChkExpired.Name = "ChkExpired"
        Me.ChkExpired.Size = New System.Drawing.Size(75, 16)
        Me.ChkExpired.TabIndex = 12
        Me.ChkExpired.Text = "Expired"
        Me.ChkExpired.UseAppStyling = False
        '
        'ChkSentToOtherSystem
        '
        Appearance46.BackColor = System.Drawing.Color.Transparent
        Me.ChkSentToOtherSystem.Appearance = Appearance46
        Me.ChkSentToOtherSystem.BackColor = System.Drawing.Color.Transparent
        Me.ChkSentToOtherSystem.BackColorInternal = System.Drawing.Color.Transparent
        Me.ChkSentToOtherSystem.Checked = True
        Me.ChkSentToOtherSystem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSentToOtherSystem.Location = New System.Drawing.Point(6, 28)
        Me.ChkSentToOtherSystem.Name = "ChkSentToOtherSystem"
        Me.ChkSentToOtherSystem.Size = New System.Drawing.Size(137, 16)
        Me.ChkSentToOtherSystem.TabIndex = 11
        Me.ChkSentToOtherSystem.Text = "Sent To Other System"
        Me.ChkSentToOtherSystem.UseAppStyling = False
        '
        'chkAutoSortFirst
        '
        Appearance47.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoSortFirst.Appearance = Appearance47
        Me.chkAutoSortFirst.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoSortFirst.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkAutoSortFirst.Checked = True
        Me.chkAutoSortFirst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoSortFirst.Location = New System.Drawing.Point(6, 6)
        Me.chkAutoSortFirst.Name = "chkAutoSortFirst"
        Me.chkAutoSortFirst.Size = New System.Drawing.Size(137, 16)
        Me.chkAutoSortFirst.TabIndex = 0
        Me.chkAutoSortFirst.Text = "Auto Sort Latest First"
        Me.chkAutoSortFirst.UseAppStyling = False
        '
        'chkBuy
        '
        Me.chkBuy.BackColor = System.Drawing.Color.Transparent
        Me.chkBuy.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkBuy.Checked = True
        Me.chkBuy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBuy.Location = New System.Drawing.Point(148, 6)
        Me.chkBuy.Name = "chkBuy"
        Me.chkBuy.Size = New System.Drawing.Size(42, 16)
        Me.chkBuy.TabIndex = 1
        Me.chkBuy.Text = "Buy"
        Me.chkBuy.UseAppStyling = False
        '
        'chkUnLocked
        '
        Me.chkUnLocked.BackColor = System.Drawing.Color.Transparent
        Me.chkUnLocked.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkUnLocked.Checked = True
        Me.chkUnLocked.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUnLocked.Location = New System.Drawing.Point(438, 6)
        Me.chkUnLocked.Name = "chkUnLocked"
        Me.chkUnLocked.Size = New System.Drawing.Size(93, 16)
        Me.chkUnLocked.TabIndex = 9
        Me.chkUnLocked.Text = "Unlocked"
        Me.chkUnLocked.UseAppStyling = False
        '
        'chkCancelled
        '
        Me.chkCancelled.BackColor = System.Drawing.Color.Transparent
        Me.chkCancelled.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkCancelled.Checked = True
        Me.chkCancelled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCancelled.Location = New System.Drawing.Point(278, 6)
        Me.chkCancelled.Name = "chkCancelled"
        Me.chkCancelled.Size = New System.Drawing.Size(75, 16)
        Me.chkCancelled.TabIndex = 5
        Me.chkCancelled.Text = "Cancelled"
        Me.chkCancelled.UseAppStyling = False
        '
        'chkLockedByOthers
        '
        Me.chkLockedByOthers.BackColor = System.Drawing.Color.Transparent
        Me.chkLockedByOthers.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkLockedByOthers.Location = New System.Drawing.Point(544, 28)
        Me.chkLockedByOthers.Name = "chkLockedByOthers"
        Me.chkLockedByOthers.Size = New System.Drawing.Size(118, 16)
        Me.chkLockedByOthers.TabIndex = 10
        Me.chkLockedByOthers.Text = "Locked By Others"
        Me.chkLockedByOthers.UseAppStyling = False
        '
        'chkSell
        '
        Me.chkSell.BackColor = System.Drawing.Color.Transparent
        Me.chkSell.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkSell.Checked = True
        Me.chkSell.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSell.Location = New System.Drawing.Point(148, 28)
        Me.chkSell.Name = "chkSell"
        Me.chkSell.Size = New System.Drawing.Size(42, 16)
        Me.chkSell.TabIndex = 2
        Me.chkSell.Text = "Sell"
        Me.chkSell.UseAppStyling = False
        '
        'chkExecuted
        '
        Me.chkExecuted.BackColor = System.Drawing.Color.Transparent
        Me.chkExecuted.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkExecuted.Checked = True
        Me.chkExecuted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExecuted.Location = New System.Drawing.Point(199, 6)
        Me.chkExecuted.Name = "chkExecuted"
        Me.chkExecuted.Size = New System.Drawing.Size(70, 16)
        Me.chkExecuted.TabIndex = 3
        Me.chkExecuted.Text = "Executed"
        Me.chkExecuted.UseAppStyling = False
        '
        'chkCXLReq
        '
        Me.chkCXLReq.BackColor = System.Drawing.Color.Transparent
        Me.chkCXLReq.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkCXLReq.Checked = True
        Me.chkCXLReq.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCXLReq.Location = New System.Drawing.Point(278, 28)
        Me.chkCXLReq.Name = "chkCXLReq"
        Me.chkCXLReq.Size = New System.Drawing.Size(75, 16)
        Me.chkCXLReq.TabIndex = 6
        Me.chkCXLReq.Text = "CXL Req"
        Me.chkCXLReq.UseAppStyling = False
        '
        'chkLockedByMe
        '
        Me.chkLockedByMe.BackColor = System.Drawing.Color.Transparent
        Me.chkLockedByMe.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkLockedByMe.Checked = True
        Me.chkLockedByMe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLockedByMe.Location = New System.Drawing.Point(438, 28)
        Me.chkLockedByMe.Name = "chkLockedByMe"
        Me.chkLockedByMe.Size = New System.Drawing.Size(100, 16)
        Me.chkLockedByMe.TabIndex = 7
        Me.chkLockedByMe.Text = "Locked By Me"
        Me.chkLockedByMe.UseAppStyling = False
        '
        'ChkpFilled
        '
        Me.ChkpFilled.BackColor = System.Drawing.Color.Transparent
        Me.ChkpFilled.BackColorInternal = System.Drawing.Color.Transparent
        Me.ChkpFilled.Checked = True
        Me.ChkpFilled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkpFilled.Location = New System.Drawing.Point(357, 28)
        Me.ChkpFilled.Name = "ChkpFilled"
        Me.ChkpFilled.Size = New System.Drawing.Size(75, 16)
        Me.ChkpFilled.TabIndex = 8
        Me.ChkpFilled.Text = "P. Filled"
        Me.ChkpFilled.UseAppStyling = False
        '
        'chkOpen
        '
        Me.chkOpen.BackColor = System.Drawing.Color.Transparent
        Me.chkOpen.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkOpen.Checked = True
        Me.chkOpen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpen.Location = New System.Drawing.Point(199, 28)
        Me.chkOpen.Name = "chkOpen"
        Me.chkOpen.Size = New System.Drawing.Size(70, 16)
        Me.chkOpen.TabIndex = 4
        Me.chkOpen.Text = "Open"
        Me.chkOpen.UseAppStyling = False
        '
        'lblSecurityType
        '
        Appearance48.BackColor = System.Drawing.Color.Transparent
        Me.lblSecurityType.Appearance = Appearance48
        Me.lblSecurityType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSecurityType.Location = New System.Drawing.Point(3, 29)
        Me.lblSecurityType.Name = "lblSecurityType"
        Me.lblSecurityType.Size = New System.Drawing.Size(76, 20)
        Me.lblSecurityType.TabIndex = 63
        Me.lblSecurityType.Text = "Security Type:"
        Me.lblSecurityType.UseAppStyling = False
        '
        'txtChildID
        '
        Me.txtChildID.Location = New System.Drawing.Point(539, 2)
        Me.txtChildID.Name = "txtChildID"
        Me.txtChildID.Size = New System.Drawing.Size(66, 21)
        Me.txtChildID.TabIndex = 65
        Me.txtChildID.UseAppStyling = False
        '
        'lblChildID
        '
        Appearance49.BackColor = System.Drawing.Color.Transparent
        Me.lblChildID.Appearance = Appearance49
        Me.lblChildID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblChildID.Location = New System.Drawing.Point(486, 4)
        Me.lblChildID.Name = "lblChildID"
        Me.lblChildID.Size = New System.Drawing.Size(51, 20)
        Me.lblChildID.TabIndex = 66
        Me.lblChildID.Text = "Child ID:"
        Me.lblChildID.UseAppStyling = False
        '
        'CBSecurityType
        '
        Me.CBSecurityType.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance50.BackColor = System.Drawing.Color.White
        Appearance50.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance50.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CBSecurityType.DisplayLayout.AddNewBox.Appearance = Appearance50
        Me.CBSecurityType.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance51.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance51.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance51.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CBSecurityType.DisplayLayout.AddNewBox.ButtonAppearance = Appearance51
        Me.CBSecurityType.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CBSecurityType.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance52.BackColor = System.Drawing.Color.White
        Me.CBSecurityType.DisplayLayout.Appearance = Appearance52
        Appearance53.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance53.FontData.BoldAsString = "True"
        Appearance53.FontData.Name = "Trebuchet MS"
        Appearance53.FontData.SizeInPoints = 9.0!
        Appearance53.ForeColor = System.Drawing.Color.White
        Appearance53.TextHAlignAsString = "Right"
        Me.CBSecurityType.DisplayLayout.CaptionAppearance = Appearance53
        Appearance54.FontData.BoldAsString = "True"
        Appearance54.FontData.Name = "Trebuchet MS"
        Appearance54.FontData.SizeInPoints = 10.0!
        Appearance54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance54.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance54.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CBSecurityType.DisplayLayout.GroupByBox.Appearance = Appearance54
        Me.CBSecurityType.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.CBSecurityType.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
        Me.CBSecurityType.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.Solid
        Me.CBSecurityType.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid
        Me.CBSecurityType.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance55.BackColor = System.Drawing.Color.Transparent
        Me.CBSecurityType.DisplayLayout.Override.CardAreaAppearance = Appearance55
        Appearance56.BorderColor = System.Drawing.Color.Transparent
        Appearance56.FontData.BoldAsString = "True"
        Appearance56.FontData.Name = "Verdana"
        Me.CBSecurityType.DisplayLayout.Override.CellAppearance = Appearance56
        Appearance57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance57.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance57.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CBSecurityType.DisplayLayout.Override.CellButtonAppearance = Appearance57
        Appearance58.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.CBSecurityType.DisplayLayout.Override.FilterCellAppearance = Appearance58
        Appearance59.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance59.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.CBSecurityType.DisplayLayout.Override.FilterClearButtonAppearance = Appearance59
        Appearance60.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance60.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.CBSecurityType.DisplayLayout.Override.FilterRowPromptAppearance = Appearance60
        Appearance62.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance62.FontData.BoldAsString = "True"
        Appearance62.FontData.Name = "Trebuchet MS"
        Appearance62.FontData.SizeInPoints = 10.0!
        Appearance62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance62.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance62.TextHAlignAsString = "Left"
        Appearance62.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.CBSecurityType.DisplayLayout.Override.HeaderAppearance = Appearance62
        Me.CBSecurityType.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance63.BorderColor = System.Drawing.Color.Transparent
        Me.CBSecurityType.DisplayLayout.Override.RowAppearance = Appearance63
        Me.CBSecurityType.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance64.BackColor = System.Drawing.Color.White
        Me.CBSecurityType.DisplayLayout.Override.RowSelectorAppearance = Appearance64
        Appearance65.BorderColor = System.Drawing.Color.Transparent
        Appearance65.ForeColor = System.Drawing.Color.Black
        Me.CBSecurityType.DisplayLayout.Override.SelectedCellAppearance = Appearance65
        Appearance66.BorderColor = System.Drawing.Color.Transparent
        Appearance66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance66.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance66.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.CBSecurityType.DisplayLayout.Override.SelectedRowAppearance = Appearance66
        Appearance67.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance67.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook4.Appearance = Appearance67
        Appearance68.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook4.AppearanceHorizontal = Appearance68
        Appearance24.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance24.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook4.AppearanceVertical = Appearance24
        Appearance2.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook4.TrackAppearanceHorizontal = Appearance2
        Appearance69.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance69.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook4.TrackAppearanceVertical = Appearance69
        Me.CBSecurityType.DisplayLayout.ScrollBarLook = ScrollBarLook4
        Me.CBSecurityType.DisplayMember = "SecurityType"
        Me.CBSecurityType.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Binary
        Me.CBSecurityType.EditAreaDisplayStyle = Infragistics.Win.UltraWinGrid.EditAreaDisplayStyle.DisplayTextAndPicture
        Me.CBSecurityType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.CBSecurityType.Location = New System.Drawing.Point(94, 28)
        Me.CBSecurityType.Name = "CBSecurityType"
        Me.CBSecurityType.Size = New System.Drawing.Size(107, 22)
        Me.CBSecurityType.TabIndex = 62
        Me.CBSecurityType.Text = "All"
        Me.CBSecurityType.UseAppStyling = False
        Me.CBSecurityType.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblClientRef
        '
        Appearance70.BackColor = System.Drawing.Color.Transparent
        Me.lblClientRef.Appearance = Appearance70
        Me.lblClientRef.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblClientRef.Location = New System.Drawing.Point(202, 29)
        Me.lblClientRef.Name = "lblClientRef"
        Me.lblClientRef.Size = New System.Drawing.Size(61, 20)
        Me.lblClientRef.TabIndex = 61
        Me.lblClientRef.Text = "Client Ref:"
        Me.lblClientRef.UseAppStyling = False
        '
        'txtClientRef
        '
        Me.txtClientRef.Location = New System.Drawing.Point(267, 28)
        Me.txtClientRef.Name = "txtClientRef"
        Me.txtClientRef.Size = New System.Drawing.Size(75, 21)
        Me.txtClientRef.TabIndex = 60
        Me.txtClientRef.UseAppStyling = False
        '
        'txtBBG
        '
        Me.txtBBG.Location = New System.Drawing.Point(387, 28)
        Me.txtBBG.Name = "txtBBG"
        Me.txtBBG.Size = New System.Drawing.Size(98, 21)
        Me.txtBBG.TabIndex = 4
        Me.txtBBG.UseAppStyling = False
        '
        'txtParentID
        '
        Me.txtParentID.Location = New System.Drawing.Point(267, 3)
        Me.txtParentID.Name = "txtParentID"
        Me.txtParentID.Size = New System.Drawing.Size(75, 21)
        Me.txtParentID.TabIndex = 2
        Me.txtParentID.UseAppStyling = False
        '
        'txtISIN
        '
        Me.txtISIN.Location = New System.Drawing.Point(387, 3)
        Me.txtISIN.Name = "txtISIN"
        Me.txtISIN.Size = New System.Drawing.Size(98, 21)
        Me.txtISIN.TabIndex = 3
        Me.txtISIN.UseAppStyling = False
        '
        'lblID
        '
        Appearance71.BackColor = System.Drawing.Color.Transparent
        Me.lblID.Appearance = Appearance71
        Me.lblID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblID.Location = New System.Drawing.Point(202, 4)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(61, 20)
        Me.lblID.TabIndex = 59
        Me.lblID.Text = "Parent ID:"
        Me.lblID.UseAppStyling = False
        '
        'lblBBG
        '
        Appearance72.BackColor = System.Drawing.Color.Transparent
        Me.lblBBG.Appearance = Appearance72
        Me.lblBBG.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblBBG.Location = New System.Drawing.Point(345, 29)
        Me.lblBBG.Name = "lblBBG"
        Me.lblBBG.Size = New System.Drawing.Size(38, 20)
        Me.lblBBG.TabIndex = 58
        Me.lblBBG.Text = "BBG:"
        Me.lblBBG.UseAppStyling = False
        '
        'lblISIN
        '
        Appearance73.BackColor = System.Drawing.Color.Transparent
        Me.lblISIN.Appearance = Appearance73
        Me.lblISIN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblISIN.Location = New System.Drawing.Point(345, 4)
        Me.lblISIN.Name = "lblISIN"
        Me.lblISIN.Size = New System.Drawing.Size(38, 20)
        Me.lblISIN.TabIndex = 57
        Me.lblISIN.Text = "ISIN:"
        Me.lblISIN.UseAppStyling = False
        '
        'BtnRefresh
        '
        Appearance74.BackColor = System.Drawing.Color.Gray
        Appearance74.BackColor2 = System.Drawing.Color.Transparent
        Appearance74.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardBump
        Appearance74.Image = My.Resources.Resources.Refresh
        Me.BtnRefresh.Appearance = Appearance74
        Me.BtnRefresh.Location = New System.Drawing.Point(486, 24)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(119, 26)
        Me.BtnRefresh.TabIndex = 64
        Me.BtnRefresh.Text = "Child Orders"
        Me.BtnRefresh.UseAppStyling = False
        Me.BtnRefresh.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'cbSymbols
        '
        Me.cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.Appearance = Appearance1
        Me.cbSymbols.DisplayLayout.AddNewBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance3.ImageBackgroundAlpha = Infragistics.Win.Alpha.Opaque
        Appearance3.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance3.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonAppearance = Appearance3
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonConnectorColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cbSymbols.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance4.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Appearance = Appearance4
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Trebuchet MS"
        Appearance5.FontData.SizeInPoints = 9.0!
        Appearance5.ForeColor = System.Drawing.Color.White
        Appearance5.TextHAlignAsString = "Right"
        Me.cbSymbols.DisplayLayout.CaptionAppearance = Appearance5
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Trebuchet MS"
        Appearance6.FontData.SizeInPoints = 10.0!
        Appearance6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(177, Byte), Integer))
        Appearance6.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 3)
        Appearance6.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.GroupByBox.Appearance = Appearance6
        Me.cbSymbols.DisplayLayout.GroupByBox.ButtonBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbSymbols.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbSymbols.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbSymbols.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbSymbols.DisplayLayout.Override.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Transparent
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.FontData.Name = "Verdana"
        Me.cbSymbols.DisplayLayout.Override.CellAppearance = Appearance8
        Appearance9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance9.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Appearance9.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.CellButtonAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.cbSymbols.DisplayLayout.Override.FilterCellAppearance = Appearance10
        Appearance11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance11.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(6, 3, 6, 3)
        Me.cbSymbols.DisplayLayout.Override.FilterClearButtonAppearance = Appearance11
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Appearance12.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.cbSymbols.DisplayLayout.Override.FilterRowPromptAppearance = Appearance12
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance13.FontData.BoldAsString = "True"
        Appearance13.FontData.Name = "Trebuchet MS"
        Appearance13.FontData.SizeInPoints = 10.0!
        Appearance13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance13.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Centered
        Appearance13.TextHAlignAsString = "Left"
        Appearance13.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.cbSymbols.DisplayLayout.Override.HeaderAppearance = Appearance13
        Me.cbSymbols.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance14.BorderColor = System.Drawing.Color.Transparent
        Me.cbSymbols.DisplayLayout.Override.RowAppearance = Appearance14
        Me.cbSymbols.DisplayLayout.Override.RowFilterMode = Infragistics.Win.UltraWinGrid.RowFilterMode.AllRowsInBand
        Appearance15.BackColor = System.Drawing.Color.White
        Me.cbSymbols.DisplayLayout.Override.RowSelectorAppearance = Appearance15
        Appearance16.BorderColor = System.Drawing.Color.Transparent
        Appearance16.ForeColor = System.Drawing.Color.Black
        Me.cbSymbols.DisplayLayout.Override.SelectedCellAppearance = Appearance16
        Appearance22.BorderColor = System.Drawing.Color.Transparent
        Appearance22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(85, Byte), Integer))
        Appearance22.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(1, 1, 1, 4)
        Appearance22.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.cbSymbols.DisplayLayout.Override.SelectedRowAppearance = Appearance22
        Appearance21.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 4, 2, 4)
        Appearance21.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook3.Appearance = Appearance21
        Appearance20.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(3, 2, 3, 2)
        ScrollBarLook3.AppearanceHorizontal = Appearance20
        Appearance19.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 3, 2, 3)
        Appearance19.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook3.AppearanceVertical = Appearance19
        Appearance18.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(0, 2, 0, 1)
        ScrollBarLook3.TrackAppearanceHorizontal = Appearance18
        Appearance17.ImageBackgroundStretchMargins = New Infragistics.Win.ImageBackgroundStretchMargins(2, 0, 1, 0)
        Appearance17.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        ScrollBarLook3.TrackAppearanceVertical = Appearance17
        Me.cbSymbols.DisplayLayout.ScrollBarLook = ScrollBarLook3
        Me.cbSymbols.DisplayMember = "Symbol"
        Me.cbSymbols.DropDownSearchMethod = Infragistics.Win.UltraWinGrid.DropDownSearchMethod.Binary
        Me.cbSymbols.EditAreaDisplayStyle = Infragistics.Win.UltraWinGrid.EditAreaDisplayStyle.DisplayTextAndPicture
        Me.cbSymbols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbSymbols.ItemMatchingMode = Infragistics.Win.ValueListItemMatchingMode.AllowPartialMatch
        Me.cbSymbols.Location = New System.Drawing.Point(94, 3)
        Me.cbSymbols.Name = "cbSymbols"
        Me.cbSymbols.Size = New System.Drawing.Size(107, 22)
        Me.cbSymbols.TabIndex = 1
        Me.cbSymbols.Text = "All Symbols"
        Me.cbSymbols.UseAppStyling = False
        Me.cbSymbols.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'lblSymbol
        '
        Appearance23.BackColor = System.Drawing.Color.Transparent
        Me.lblSymbol.Appearance = Appearance23
        Me.lblSymbol.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSymbol.Location = New System.Drawing.Point(3, 4)
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Size = New System.Drawing.Size(52, 20)
        Me.lblSymbol.TabIndex = 40
        Me.lblSymbol.Text = "Symbol:"
        Me.lblSymbol.UseAppStyling = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
    End Sub
End Class
End Namespace
