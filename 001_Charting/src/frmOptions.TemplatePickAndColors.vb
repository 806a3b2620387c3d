Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the template picked in ComboBox1: ComboBox2 holds its file at the same index, read
    ''' and applied the way Shown applies the first one.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            If ComboBox1.SelectedIndex < 0 OrElse ComboBox1.SelectedIndex >= ComboBox2.Items.Count Then Exit Sub
            Dim filename As String = ComboBox2.Items(ComboBox1.SelectedIndex)
            hs = XMLtoHashTable(IO.File.ReadAllText(filename))
            currntTempalte = XmlToTemplate(hs)
            myFilename = filename
            myTextName = ComboBox1.Text
            implementMyTemplateold(currntTempalte, filename, False)
            LoadColors()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Enter on a typed template name picks that template when the list holds it.</summary>
    Private Sub ComboBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim i As Integer = ComboBox1.FindStringExact(ComboBox1.Text.Trim)
        If i >= 0 Then ComboBox1.SelectedIndex = i
    End Sub

    ''' <summary>Enter is taken by KeyUp, so the box gets no key press for it.</summary>
    Private Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    ''' <summary>The template name becomes its file name (SaveFile), so characters a file name cannot hold are not typed.</summary>
    Private Sub ComboBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBox1.KeyPress
        If Not Char.IsControl(e.KeyChar) AndAlso IO.Path.GetInvalidFileNameChars.Contains(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>Shows or hides the volume panel.</summary>
    Private Sub CheckBox1_CheckedChanged_1(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Try
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").Visibility = If(CheckBox1.Checked, System.Windows.Visibility.Visible, System.Windows.Visibility.Hidden)
            _stockChartX.Update(True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Picks a colour for a swatch label and returns it as a WPF colour.</summary>
    Private Function PickColor(ByVal lbl As Infragistics.Win.Misc.UltraLabel) As System.Windows.Media.Color
        Dim dlg As New ClrDlg
        dlg.SenderLable = lbl
        lbl.Appearance.BackColor = dlg.ShowDialog(lbl.Appearance.BackColor)
        Dim c As System.Drawing.Color = lbl.Appearance.BackColor
        Return System.Windows.Media.Color.FromArgb(c.A, c.R, c.G, c.B)
    End Function

    Private Sub lblUPColor_Click(sender As Object, e As EventArgs) Handles lblUPColor.Click
        _stockChartX.UpColor = PickColor(lblUPColor)
        _stockChartX.Update(True)
    End Sub

    Private Sub lblDownColor_Click(sender As Object, e As EventArgs) Handles lblDownColor.Click
        _stockChartX.DownColor = PickColor(lblDownColor)
        _stockChartX.Update(True)
    End Sub

    ''' <summary>One outline colour serves both candle directions, as LoadColors shows it.</summary>
    Private Sub lblCandelOutLine_Click(sender As Object, e As EventArgs) Handles lblCandelOutLine.Click
        Dim c As System.Windows.Media.Color = PickColor(lblCandelOutLine)
        _stockChartX.CandleDownOutlineColor = c
        _stockChartX.CandleUpOutlineColor = c
        _stockChartX.Update(True)
    End Sub

    ''' <summary>The line study colour is the stroke of the indicators; it also goes into the template.</summary>
    Private Sub lblLineStudyColor_Click(sender As Object, e As EventArgs) Handles lblLineStudyColor.Click
        Dim c As System.Windows.Media.Color = PickColor(lblLineStudyColor)
        For Each ind As ModulusFE.Indicators.Indicator In _stockChartX.IndicatorsCollection
            ind.StrokeColor = c
        Next
        If currntTempalte IsNot Nothing Then currntTempalte.LineStudyColor = New System.Windows.Media.SolidColorBrush(c)
        _stockChartX.Update(True)
    End Sub

    Private Sub lblTitleBackColor_Click(sender As Object, e As EventArgs) Handles lblTitleBackColor.Click
        Dim brush As New System.Windows.Media.SolidColorBrush(PickColor(lblTitleBackColor))
        For i As Integer = 0 To _stockChartX.PanelsCount - 1
            _stockChartX.GetPanelByIndex(i).TitleBarBackground = brush
        Next
        _stockChartX.Update(True)
    End Sub
End Class
