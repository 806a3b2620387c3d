' Handles the chart form's period toolbar and its right-click menu. Each period button handler
' stores itself in SelectedMasterPeriod and passes it, with SelectedMinorPeriod, to
' ResetButtonsToFalse. It then turns the minor button's Tag into an InnerPeriods value and queues
' UpdateSymbolData with both values. The menu handlers save or copy the rendered Chart1 image,
' open the context menu, and apply a dark theme whose name is written to settings.
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class frmCompareChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The six period handlers follow the same steps and differ only in the button they store. A
    ''' new outer period needs a copy of this handler, and a new inner Tag needs an extra Case in
    ''' every copy.
    ''' </summary>
    Private Sub TPeriod1Y_Click(sender As Object, e As EventArgs) Handles TPeriod1Y.Click
        Dim s As InnerPeriods
        Try
            ' sender is typed Object, so Checked is resolved late-bound at run time. A click on
            ' the button that is already checked returns at once and loads nothing.
            If sender.Checked Then Exit Sub
            SelectedMasterPeriod = TPeriod1Y
            ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
            ' The minor button's Tag picks the enum member. For example, a Tag of "M15" gives
            ' InnerPeriods._15M, and "H1" gives InnerPeriods._1H.
            Select Case SelectedMinorPeriod.Tag
                Case "D1"
                    s = InnerPeriods._D1
                Case "H4"
                    s = InnerPeriods._H4
                Case "H1"
                    s = InnerPeriods._1H
                Case "M30"
                    s = InnerPeriods._30M
                Case "M15"
                    s = InnerPeriods._15M
                Case "M5"
                    s = InnerPeriods._M5
                Case "M1"
                    s = InnerPeriods._1M
            End Select
            ' BeginInvoke posts the call to the form's message queue, so UpdateSymbolData runs
            ' after this click handler has returned. The period value and the button are captured
            ' now.
            Me.BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), s, SelectedMasterPeriod)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TPeriod2Y_Click(sender As Object, e As EventArgs) Handles TPeriod2Y.Click
        Dim s As InnerPeriods
        Try
            If sender.Checked Then Exit Sub
            SelectedMasterPeriod = TPeriod2Y
            ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
            Select Case SelectedMinorPeriod.Tag
                Case "D1"
                    s = InnerPeriods._D1
                Case "H4"
                    s = InnerPeriods._H4
                Case "H1"
                    s = InnerPeriods._1H
                Case "M30"
                    s = InnerPeriods._30M
                Case "M15"
                    s = InnerPeriods._15M
                Case "M5"
                    s = InnerPeriods._M5
                Case "M1"
                    s = InnerPeriods._1M
            End Select
            Me.BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), s, SelectedMasterPeriod)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TPeriod30D_Click(sender As Object, e As EventArgs) Handles TPeriod30D.Click
        Dim s As InnerPeriods
        Try
            If sender.Checked Then Exit Sub
            SelectedMasterPeriod = TPeriod30D
            ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
            Select Case SelectedMinorPeriod.Tag
                Case "D1"
                    s = InnerPeriods._D1
                Case "H4"
                    s = InnerPeriods._H4
                Case "H1"
                    s = InnerPeriods._1H
                Case "M30"
                    s = InnerPeriods._30M
                Case "M15"
                    s = InnerPeriods._15M
                Case "M5"
                    s = InnerPeriods._M5
                Case "M1"
                    s = InnerPeriods._1M
            End Select
            Me.BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), s, SelectedMasterPeriod)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TPeriod5D_Click(sender As Object, e As EventArgs) Handles TPeriod5D.Click
        Dim s As InnerPeriods
        Try
            If sender.Checked Then Exit Sub
            SelectedMasterPeriod = TPeriod5D
            ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
            Select Case SelectedMinorPeriod.Tag
                Case "D1"
                    s = InnerPeriods._D1
                Case "H4"
                    s = InnerPeriods._H4
                Case "H1"
                    s = InnerPeriods._1H
                Case "M30"
                    s = InnerPeriods._30M
                Case "M15"
                    s = InnerPeriods._15M
                Case "M5"
                    s = InnerPeriods._M5
                Case "M1"
                    s = InnerPeriods._1M
            End Select
            Me.BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), s, SelectedMasterPeriod)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TPeriod2D_Click(sender As Object, e As EventArgs) Handles TPeriod2D.Click
        Dim s As InnerPeriods
        Try
            If sender.Checked Then Exit Sub
            SelectedMasterPeriod = TPeriod2D
            ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
            Select Case SelectedMinorPeriod.Tag
                Case "D1"
                    s = InnerPeriods._D1
                Case "H4"
                    s = InnerPeriods._H4
                Case "H1"
                    s = InnerPeriods._1H
                Case "M30"
                    s = InnerPeriods._30M
                Case "M15"
                    s = InnerPeriods._15M
                Case "M5"
                    s = InnerPeriods._M5
                Case "M1"
                    s = InnerPeriods._1M
            End Select
            Me.BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), s, SelectedMasterPeriod)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TPeriod1D_Click(sender As Object, e As EventArgs) Handles TPeriod1D.Click
        Dim s As InnerPeriods
        Try
            If sender.Checked Then Exit Sub
            SelectedMasterPeriod = TPeriod1D
            ResetButtonsToFalse(SelectedMinorPeriod, SelectedMasterPeriod)
            Select Case SelectedMinorPeriod.Tag
                Case "D1"
                    s = InnerPeriods._D1
                Case "H4"
                    s = InnerPeriods._H4
                Case "H1"
                    s = InnerPeriods._1H
                Case "M30"
                    s = InnerPeriods._30M
                Case "M15"
                    s = InnerPeriods._15M
                Case "M5"
                    s = InnerPeriods._M5
                Case "M1"
                    s = InnerPeriods._1M
            End Select
            Me.BeginInvoke(New Action(Of InnerPeriods, ToolStripButton)(AddressOf UpdateSymbolData), s, SelectedMasterPeriod)
        Catch ex As Exception
            ' Unlike the other period handlers, this one shows a failure in a message box, and
            ' ex.ToString includes the stack trace.
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub SaveAsImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsImageToolStripMenuItem.Click
        Dim sFD As New SaveFileDialog
        Try
            ' The filter holds six description|pattern pairs. FilterIndex counts from 1, so 2
            ' preselects JPEG.
            sFD.Filter = "Bitmap (*.bmp)|*.bmp|JPEG (*.jpg)|*.jpg|EMF (*.emf)|*.emf|PNG (*.png)|*.png|GIF (*.gif)|*.gif|TIFF (*.tif)|*.tif"
            sFD.FilterIndex = 2

            ' RestoreDirectory puts the process's current directory back after the dialog closes.
            sFD.RestoreDirectory = True
            If sFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The format comes from the end of the chosen file name, not from the filter
                ' index. Select Case True takes the first branch that matches, so "chart.tif"
                ' gives Tiff. EndsWith is case-sensitive, so a name such as "CHART.JPG" matches no
                ' branch and keeps the Png default.
                Dim cIF As ChartImageFormat = ChartImageFormat.Png
                Select Case True
                    Case sFD.FileName.EndsWith("bmp")
                        cIF = ChartImageFormat.Bmp
                    Case sFD.FileName.EndsWith("jpg")
                        cIF = ChartImageFormat.Jpeg
                    Case sFD.FileName.EndsWith("emf")
                        cIF = ChartImageFormat.Emf
                    Case sFD.FileName.EndsWith("gif")
                        cIF = ChartImageFormat.Gif
                    Case sFD.FileName.EndsWith("png")
                        cIF = ChartImageFormat.Png
                    Case sFD.FileName.EndsWith("tif")
                        cIF = ChartImageFormat.Tiff
                End Select
                ' Any save failure, such as a locked or read-only path, is reported to the user
                ' in a message.
                Chart1.SaveImage(sFD.FileName, cIF)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        ' The chart is rendered as BMP into a memory stream, and a Bitmap built from that stream
        ' goes on the clipboard. This handler has no Try block, so a failure here is not caught
        ' locally.
        Dim ms As New IO.MemoryStream
        Chart1.SaveImage(ms, Drawing.Imaging.ImageFormat.Bmp)
        Clipboard.SetDataObject(New Bitmap(ms))
    End Sub

    Private Sub Chart1_MouseClick(sender As Object, e As MouseEventArgs) Handles Chart1.MouseClick
        Try
            ' Only the right button opens the menu. Cursor.Position is in screen coordinates,
            ' which is what Show(x, y) expects, so the menu appears at the pointer.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Chart1.ContextMenuStrip = Cmenu
                Cmenu.Show(Cursor.Position.X, Cursor.Position.Y)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the first entry of AvailableColors. If that read throws, the exception is swallowed
    ''' and the function returns the default Color value, Color.Empty.
    ''' </summary>
    Private Function GetColor() As Drawing.Color
        Try
            GetColor = AvailableColors(0)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Unchecks all three theme items and then checks the one passed in, so one theme item is left
    ''' checked. The parameter is untyped, so its checked property is set late-bound.
    ''' </summary>
    Private Sub ResetThemesCheck(sender)
        BlackToolStripMenuItem.Checked = False
        WhiteToolStripMenuItem.Checked = False
        GrayToolStripMenuItem.Checked = False
        sender.checked = True
    End Sub

    ''' <summary>
    ''' Styles the first chart area, its axes and scroll bar, the first legend, and the chart
    ''' background. If ChartAreas(0) or Legends(0) does not exist, an exception ends the handler
    ''' early, skipping the saved setting and the check mark.
    ''' </summary>
    Private Sub BlackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlackToolStripMenuItem.Click
        Try
            Chart1.ChartAreas(0).BackColor = Color.Black
            Chart1.ChartAreas(0).BackSecondaryColor = Color.Black
            Chart1.ChartAreas(0).BackGradientStyle = GradientStyle.HorizontalCenter
            Chart1.ChartAreas(0).BorderColor = Color.Gray
            Chart1.ChartAreas(0).BorderDashStyle = ChartDashStyle.Solid
            Chart1.ChartAreas(0).BorderWidth = 1
            Chart1.ChartAreas(0).ShadowOffset = 0
            ' These grid colours are overwritten further down, to DarkGray for X and LightGray for
            ' Y, because the later assignment is the one that takes effect.
            Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Black
            Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Black
            Chart1.BackColor = Color.Black
            ' With GradientStyle.Center, the background blends from black to the near-black (10,
            ' 10, 10) secondary colour.
            Chart1.BackSecondaryColor = Color.FromArgb(10, 10, 10)
            Chart1.BackGradientStyle = GradientStyle.Center
            Chart1.ForeColor = Color.White
            Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.White
            Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.White
            Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisX.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisX2.LineColor = Color.DarkGray

            ' The right-hand Y axis (AxisY2) gets the same label, grid, tick and line colours as
            ' AxisY, so both value scales match on the dark background.
            Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.White
            Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.LightGray
            Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.LightGray
            Chart1.ChartAreas(0).AxisY.LineColor = Color.LightGray
            Chart1.ChartAreas(0).AxisY2.LabelStyle.ForeColor = Color.White
            Chart1.ChartAreas(0).AxisY2.MajorGrid.LineColor = Color.LightGray
            Chart1.ChartAreas(0).AxisY2.MajorTickMark.LineColor = Color.LightGray
            Chart1.ChartAreas(0).AxisY2.LineColor = Color.LightGray
            Chart1.Legends(0).ForeColor = Color.White
            Chart1.Legends(0).BackColor = Color.Black
            Chart1.Legends(0).BorderColor = Color.DarkGray
            Chart1.Legends(0).ShadowOffset = 0
            Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisY2.TitleForeColor = Color.DarkGray
            ' Colouring the X scroll bar keeps it in the dark style when the axis is zoomed and
            ' the scroll bar is shown.
            Chart1.ChartAreas(0).AxisX.ScrollBar.BackColor = Color.Black
            Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisX.ScrollBar.LineColor = Color.DarkGray
            ' This is stored through the VB registry settings under the "NORVAREL" application, and
            ' only after every style line above has succeeded.
            SaveSetting("NORVAREL", "CompareChart", "Theme", "Black")
            ' The Black item is checked only when every step above has run without an exception,
            ' so the menu shows the theme that was actually applied.
            ResetThemesCheck(BlackToolStripMenuItem)
        Catch ex As Exception

        End Try
    End Sub

End Class
