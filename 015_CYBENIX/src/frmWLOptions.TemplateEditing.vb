Namespace CYBENIX
Partial Class frmWLOptions
    Public Sub New()
        ' The colour labels' BackColorChanged handlers write into the template from InitializeComponent on.
        CurrentTemplate = New WLTemplates
        InitializeComponent()
        ' The template's table (WLTemplateToHash) and the fixed template names (Load).
        HshWLTemplate = New Hashtable
        FixedFileNames = New Hashtable
    End Sub

    ''' <summary>Bid/ask in their own colours: the box's state goes into the template and the demo grid is repainted.</summary>
    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.Click, CheckBox1.CheckedChanged
        CurrentTemplate.IsBidAskHaveDiffrentColor = CheckBox1.Checked
        ApplyTemplateToDemo()
    End Sub

    ''' <summary>Blinking mode: the box's state goes into the template and the demo grid is repainted.</summary>
    Private Sub ChkSwitchBlinking_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkSwitchBlinking.CheckedChanged
        If CurrentTemplate Is Nothing Then Exit Sub
        CurrentTemplate.IsSwitchBlinkingModeON = ChkSwitchBlinking.Checked
        ApplyTemplateToDemo()
    End Sub

    ''' <summary>
    ''' A colour label's Click, as lblRowBackground's: the colour picked in the dialog goes into the
    ''' label and from there into its part of the template (ColorLabel_BackColorChanged).
    ''' </summary>
    Private Sub ColorLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblRowForeColor.Click, lblRowAlternativeBackground.Click, lblRowNoChangeForeColor.Click,
            lblBlinkingUpBackColor.Click, lblBlinkingDownBackColor.Click, lblBlinkingUpForeColor.Click, lblBlinkingDownForeColor.Click,
            lblBidBackColor.Click, lblBidVolBackColor.Click, lblAskBackColor.Click, lblAskVolBackColor.Click, lblHighLowBackColor.Click,
            lblAreaBehindGrid.Click, lblAreaBehindGrid2.Click, UltraLabel1.Click, UltraLabel2.Click
        Try
            Dim tmpColor As Drawing.Color = sender.Appearance.BackColor
            Dim dlgColor As New Charting.ClrDlg
            dlgColor.SenderLable = sender
            sender.Appearance.BackColor = dlgColor.ShowDialog(sender.Appearance.BackColor)
            ColorLabel_BackColorChanged(sender, e)
            If tmpColor.ToArgb <> DirectCast(sender.Appearance.BackColor, Drawing.Color).ToArgb Then Changed = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Each colour label sets its own part of the template; the demo grid is repainted.</summary>
    Private Sub ColorLabel_BackColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lblRowAlternativeBackground.BackColorChanged, lblRowNoChangeForeColor.BackColorChanged,
            lblBlinkingUpBackColor.BackColorChanged, lblBlinkingDownBackColor.BackColorChanged, lblBlinkingUpForeColor.BackColorChanged, lblBlinkingDownForeColor.BackColorChanged,
            lblBidBackColor.BackColorChanged, lblBidVolBackColor.BackColorChanged, lblAskBackColor.BackColorChanged, lblAskVolBackColor.BackColorChanged, lblHighLowBackColor.BackColorChanged,
            lblAreaBehindGrid.BackColorChanged, lblAreaBehindGrid2.BackColorChanged
        If CurrentTemplate Is Nothing Then Exit Sub
        Dim clr As Drawing.Color = sender.Appearance.BackColor
        With CurrentTemplate
            Select Case CType(sender, Control).Name
                Case "lblRowForeColor" : lblRowForeColor_BackColorChanged(sender, e) : Exit Sub
                Case "lblRowAlternativeBackground" : .PRowAlternativeBackground = clr
                Case "lblRowNoChangeForeColor" : .PRowNoChangeForeColor = clr
                Case "lblBlinkingUpBackColor" : .PBlinkingUpBackColor = clr
                Case "lblBlinkingDownBackColor" : .PBlinkingDownBackColor = clr
                Case "lblBlinkingUpForeColor" : .PBlinkingUpForeColor = clr
                Case "lblBlinkingDownForeColor" : .PBlinkingDownForeColor = clr
                Case "lblBidBackColor" : .PBidBackColor = clr
                Case "lblBidVolBackColor" : .PBidVolBackColor = clr
                Case "lblAskBackColor" : .PAskBackColor = clr
                Case "lblAskVolBackColor" : .PAskVolBackColor = clr
                Case "lblHighLowBackColor" : .PHighLowBackColor = clr
                Case "lblAreaBehindGrid" : .AreaBehindGrid = clr
                Case "lblAreaBehindGrid2" : .AreaBehindGrid2 = clr
                Case "UltraLabel1" : .PValueBackColor = clr
                Case "UltraLabel2" : .PVolumeBackColor = clr
            End Select
        End With
        ApplyTemplateToDemo()
    End Sub

    ''' <summary>The colour labels' menu: Copy keeps the label's colour, Paste gives it to another label.</summary>
    Private Sub ToolItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolItem1.Click
        CopiedObject = MnuCopyPaste.SourceControl
        CopiedColor = CopiedObject.Appearance.BackColor
        MnuCopyPaste.Items(1).Enabled = True
    End Sub

    Private Sub ToolItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolItem2.Click
        Dim target As Infragistics.Win.Misc.UltraLabel = MnuCopyPaste.SourceControl
        target.Appearance.BackColor = CopiedColor
        ColorLabel_BackColorChanged(target, e)
        Changed = True
    End Sub

    ''' <summary>The font name (ComboBox2) and size (ComboBox3) go into the template as picked or typed.</summary>
    Private Sub ComboBox2_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox2.Enter
        OldFontName = ComboBox2.Text
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox2.LostFocus
        If CurrentTemplate Is Nothing OrElse ComboBox2.Text = "" OrElse ComboBox2.Text = CurrentTemplate.PWLFontName Then Exit Sub
        CurrentTemplate.PWLFontName = ComboBox2.Text
        If Not loading Then Changed = True
        ApplyTemplateToDemo()
    End Sub

    Private Sub ComboBox3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboBox3.KeyPress
        ' A point size: digits only.
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox3.SelectedIndexChanged, ComboBox3.LostFocus
        If CurrentTemplate Is Nothing OrElse Val(ComboBox3.Text) <= 0 OrElse Val(ComboBox3.Text) = CurrentTemplate.PWLFontSize Then Exit Sub
        CurrentTemplate.PWLFontSize = Val(ComboBox3.Text)
        If Not loading Then Changed = True
        ApplyTemplateToDemo()
    End Sub

    ''' <summary>The grid's border style, by its name in Master.WLTemplatesStyles.</summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        If CurrentTemplate Is Nothing OrElse Not Master.WLTemplatesStyles.ContainsKey(ComboBox4.Text) Then Exit Sub
        CurrentTemplate.BorderStyle = Master.WLTemplatesStyles(ComboBox4.Text)
        If Not loading Then Changed = True
        ApplyTemplateToDemo()
    End Sub

    ''' <summary>The background image, by its name in Master.WLImageNames (the template keeps the file name).</summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox6.SelectedIndexChanged, ComboBox6.Leave
        If CurrentTemplate Is Nothing OrElse Not Master.WLImageNames.ContainsKey(ComboBox6.Text) Then Exit Sub
        If CurrentTemplate.ImageName = Master.WLImageNames(ComboBox6.Text) Then Exit Sub
        CurrentTemplate.ImageName = Master.WLImageNames(ComboBox6.Text)
        If Not loading Then Changed = True
        ApplyTemplateToDemo()
    End Sub

    ''' <summary>The window style kept with the template (NewStyle tells btnClose it changed).</summary>
    Private Sub coStyleLibraryFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles coStyleLibraryFiles.SelectedIndexChanged
        If CurrentTemplate Is Nothing Then Exit Sub
        CurrentTemplate.SystemStyle = coStyleLibraryFiles.Text
        NewStyle = coStyleLibraryFiles.Text
        If Not loading Then Changed = True
    End Sub

    ''' <summary>The menu theme kept with the template.</summary>
    Private Sub CboMenuTheam_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CboMenuTheam.SelectedIndexChanged, CboMenuTheam.TextChanged, CboMenuTheam.Leave
        If CurrentTemplate Is Nothing OrElse CboMenuTheam.Text = "" OrElse CboMenuTheam.Text = CurrentTemplate.MenuTheme Then Exit Sub
        CurrentTemplate.MenuTheme = CboMenuTheam.Text
        If Not loading Then Changed = True
    End Sub

    ''' <summary>Deletes the user template named in ComboBox1 (the fixed ones stay) and lists the rest.</summary>
    Private Sub BtnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDelete.Click
        Dim name As String = ComboBox1.Text.Trim
        If name = "" OrElse Not IO.File.Exists(Master.SetFolder & "WLTemplates\" & name & ".WLX") Then Exit Sub
        If MessageBox.Show("Delete the template " & name & " ?", "Template", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        IO.File.Delete(Master.SetFolder & "WLTemplates\" & name & ".WLX")
        ComboBox1.Text = ""
        ReFillTemplates()
        GetNewTemplates()
    End Sub

    ''' <summary>The demo grid only shows the template: its cells are not edited.</summary>
    Private Sub WlDemoGrid_BeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles WlDemoGrid.BeforeCellActivate
        e.Cancel = True
    End Sub
End Class
End Namespace
