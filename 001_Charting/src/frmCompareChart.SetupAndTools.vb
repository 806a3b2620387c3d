' Sets up a comparison chart whose first two series are preset in red and blue and drawn against
' percentage Y axes, and handles the toolbar and mouse actions on it. SetupChart must run first:
' it needs the chart's first two series and first chart area to exist, and it fills the UsedColors
' and AvailableColors pools. RemoveSymbol returns a removed series' color to AvailableColors. The
' crosshair toggle sets ShowCrossHair, which the mouse-move handler reads; while IsWorking is
' True, the readout label is not updated. Series are matched to combo-list entries by the name
' found between apostrophes in the entry's text.
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports ChartMaster
Partial Public Class frmCompareChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Styles both preset series and the axes, turns on cursor zooming and places the crosshair
    ''' label and loading spinner. If either preset series or the chart area is missing, the
    ''' exception is logged and the remaining steps are skipped.
    ''' </summary>
    Private Sub SetupChart()

        Try

            Chart1.Series.Item(0).LegendText = Symbol1
            Chart1.Series.Item(1).LegendText = Symbol2
            Chart1.Series.Item(0).Name = Symbol1
            Chart1.Series.Item(1).Name = Symbol2

            Chart1.Series.Item(0).BorderWidth = 2
            Chart1.Series.Item(1).BorderWidth = 2

            Chart1.Series.Item(0).Color = Color.Red
            Chart1.Series.Item(1).Color = Color.Blue

            ' Red and blue are taken by the two preset series, and the next three colors stay in
            ' the pool for later series.
            UsedColors.Add(Color.Red)
            UsedColors.Add(Color.Blue)

            AvailableColors.Add(Color.DarkMagenta)
            AvailableColors.Add(Color.LimeGreen)
            AvailableColors.Add(Color.Gold)

            Chart1.ChartAreas.Item(0).AxisY.TextOrientation = TextOrientation.Rotated270
            Chart1.ChartAreas.Item(0).AxisY.Title = "Percentage"
            Chart1.ChartAreas.Item(0).AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
            ' The "0 %" format multiplies by 100, so values are stored as fractions; 0.25 shows as
            ' "25 %".
            Chart1.ChartAreas.Item(0).AxisY.LabelStyle.Format = "0 %"

            Chart1.ChartAreas.Item(0).AxisY2.Enabled = AxisEnabled.True
            Chart1.ChartAreas.Item(0).AxisY2.TextOrientation = TextOrientation.Rotated270
            Chart1.ChartAreas.Item(0).AxisY2.Title = "Percentage"
            Chart1.ChartAreas.Item(0).AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
            Chart1.ChartAreas.Item(0).AxisY2.LabelStyle.Format = "0 %"

            'Vertical Auto Adaptive When Rotate
            Chart1.ChartAreas.Item(0).AxisX.IsLabelAutoFit = True
            Chart1.ChartAreas.Item(0).AxisX.LabelStyle.IsEndLabelVisible = True
            Chart1.ChartAreas.Item(0).AxisX.LabelAutoFitStyle = System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45 Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap

            'Y Lines

            Chart1.ChartAreas.Item(0).AxisY.MajorGrid.LineColor = System.Drawing.Color.DarkGray
            Chart1.ChartAreas.Item(0).AxisY.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
            Chart1.ChartAreas.Item(0).AxisY.LineColor = System.Drawing.Color.DarkGray

            Chart1.ChartAreas.Item(0).AxisY2.MajorGrid.LineColor = System.Drawing.Color.DarkGray
            Chart1.ChartAreas.Item(0).AxisY2.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
            Chart1.ChartAreas.Item(0).AxisY2.LineColor = System.Drawing.Color.DarkGray

            'Auto Interval
            Chart1.ChartAreas.Item(0).AxisX.Interval = 0.0#
            Chart1.ChartAreas.Item(0).AxisY.Interval = 0.0#
            Chart1.ChartAreas.Item(0).AxisY2.Interval = 0.0#

            Chart1.BorderSkin.BorderWidth = 2

            Chart1.ChartAreas.Item(0).CursorX.IsUserEnabled = True
            Chart1.ChartAreas.Item(0).CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas.Item(0).AxisX.ScaleView.Zoomable = True
            Chart1.ChartAreas.Item(0).CursorX.AutoScroll = True
            Chart1.ChartAreas.Item(0).CursorX.LineDashStyle = ChartDashStyle.Dash

            Chart1.ChartAreas.Item(0).CursorY.AutoScroll = True
            Chart1.ChartAreas.Item(0).CursorY.Interval = 0.0#
            Chart1.ChartAreas.Item(0).CursorY.LineDashStyle = ChartDashStyle.Dash

            Chart1.AntiAliasing = AntiAliasingStyles.All


            Chart1.ChartAreas.Item(0).AxisX.ScrollBar.ButtonStyle = System.Windows.Forms.DataVisualization.Charting.ScrollBarButtonStyles.None

            CrossHairLable.Width = 165
            CrossHairLable.Height = 37
            ' When lang is 0 the label sits 30 pixels below the chart top; otherwise it sits 66
            ' pixels below.
            If lang = 0 Then

                CrossHairLable.Location = New System.Drawing.Point(Chart1.Left + 10, Chart1.Top + 30)
            Else
                CrossHairLable.Location = New System.Drawing.Point(Chart1.Left + 10, Chart1.Top + 66)
            End If

            Application.DoEvents()

            Me.Controls.Add(CrossHairLable)

            CrossHairLable.BringToFront()
            ' 
            ' loadingCircle1
            ' 
            loadingCircle1.BackColor = System.Drawing.Color.Transparent
            loadingCircle1.Color = System.Drawing.Color.LimeGreen
            loadingCircle1.ForeColor = System.Drawing.SystemColors.HotTrack
            loadingCircle1.InnerCircleRadius = 10
            ' Integer division centers the 56-pixel spinner on the form; a form 800 wide gives x =
            ' 400 - 28 = 372.
            loadingCircle1.Location = New System.Drawing.Point(Width \ 2 - 28, Height \ 2 - 28)
            loadingCircle1.Name = "loadingCircle1"
            loadingCircle1.NumberSpoke = 17
            loadingCircle1.OuterCircleRadius = 25
            loadingCircle1.RotationSpeed = 95
            loadingCircle1.Size = New System.Drawing.Size(56, 56)
            loadingCircle1.SpokeThickness = 4
            loadingCircle1.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.MacOSX
            loadingCircle1.TabIndex = 14
            loadingCircle1.Text = "loadingCircle"

            Application.DoEvents()

            Me.Controls.Add(loadingCircle1)

            ShowWaiting()

        Catch ex As Exception
            ' Any failure is logged with a tag and the time, and the form keeps whatever setup was
            ' already done.
            Logger("COmpareChart", Now, ex.ToString())
        End Try


    End Sub


    ''' <summary>
    ''' Reads Checked before flipping it by hand, so each click toggles the state. Turning off
    ''' disables user cursor interaction on X and sets both cursor line widths to 0 to hide the
    ''' lines; turning on restores width 1.
    ''' </summary>
    Private Sub TLCrossHair_Click(sender As Object, e As System.EventArgs) Handles TLCrossHair.Click

        Try

            If TLCrossHair.Checked Then

                ShowCrossHair = False
                CrossHairLable.SendToBack()
                TLCrossHair.Checked = False
                Chart1.ChartAreas(0).CursorX.IsUserEnabled = False
                Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = False

                Chart1.ChartAreas.Item(0).CursorX.LineWidth = 0
                Chart1.ChartAreas.Item(0).CursorY.LineWidth = 0

            Else

                ShowCrossHair = True

                CrossHairLable.BringToFront()

                TLCrossHair.Checked = True

                Chart1.ChartAreas(0).CursorX.IsUserEnabled = True
                Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True

                Chart1.ChartAreas.Item(0).CursorX.LineWidth = 1
                Chart1.ChartAreas.Item(0).CursorY.LineWidth = 1


            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub TLResetZoom_Click(sender As Object, e As EventArgs) Handles TLResetZoom.Click


        ' ZoomReset(0) undoes every stored zoom level, returning each axis to its full view.
        Chart1.ChartAreas.Item(0).AxisX.ScaleView.ZoomReset(0)
        Chart1.ChartAreas.Item(0).AxisY.ScaleView.ZoomReset(0)

    End Sub


    ''' <summary>
    ''' Moves both cursors to the mouse pixel whenever the crosshair is on, even while IsWorking is
    ''' True; only the label update is skipped then.
    ''' </summary>
    Private Sub Chart1_MouseMove(sender As Object, e As MouseEventArgs) Handles Chart1.MouseMove

        Try

            If ShowCrossHair = False Then Exit Sub

            Dim p As New Point(e.X, e.Y)

            Chart1.ChartAreas(0).CursorX.SetCursorPixelPosition(p, True)
            Chart1.ChartAreas(0).CursorY.SetCursorPixelPosition(p, True)


            If IsWorking = True Then

                Exit Sub
            End If

            ' The X position is used as an index into GlobalDates, so X values are treated as
            ' point indices.
            Dim ax As Double = Chart1.ChartAreas(0).CursorX.Position
            Dim ay As Double = Chart1.ChartAreas(0).CursorY.Position

            ' An index at or past the date count leaves the label unchanged.
            If ax >= GlobalDates.Count Then

            Else
                ' The value is turned into a percent truncated to two decimals: ay = 0.123456
                ' gives 1234.56, truncated to 1234, then divided to 12.34 %.
                CrossHairLable.Text = " Date : " & GlobalDates.Keys.ElementAt(CInt(ax)).ToString & vbCrLf & " Value: " & (Math.Truncate(100 * (ay * 100)) / 100).ToString & " %"


            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Cbsymbols_EnterKey()

        Try

            ' The Enter key adds a symbol only when a row is selected in the combo.
            If IsNothing(ToolStripUltraCombo.cbSymbols.SelectedRow) Then
                Exit Sub
            End If

            AddSymbol_Click()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Deletes every series whose combo entry is unchecked, but only while the chart holds more
    ''' than two series.
    ''' </summary>
    Private Sub RemoveSymbol()

        Try

            If Chart1.Series.Count > 2 Then

                Dim ToRemove As New List(Of Object)

                'collect the unchecked items
                For Each SymbolCheckItem As CCBoxItem In ToolStripCheckComboList.Items

                    Dim Checkedd As Boolean = False

                    For Each SymbolCheck In ToolStripCheckComboList.CheckedItems

                        ' Split on the apostrophe, the second piece is the name; text such as Item
                        ' 'ABC' yields ABC. Text without an apostrophe throws, and the catch below
                        ' ends the whole method silently.
                        Dim currSymbol = SymbolCheck.ToString.Split("'"c)

                        If SymbolCheckItem.Name = currSymbol(1) Then

                            Checkedd = True
                            Exit For
                        End If

                    Next

                    If Checkedd = False Then

                        ToRemove.Add(SymbolCheckItem)

                    End If

                Next

                ' Removals happen only after collecting is finished, because removing combo items
                ' during the For Each over Items would break that enumeration.
                Try

                    For j As Int32 = 0 To ToRemove.Count - 1

                        For k = 0 To Chart1.Series.Count - 1
                            If Chart1.Series.Item(k).Name = ToRemove(j).Name Then

                                ' The color goes back to AvailableColors so a later series can
                                ' reuse it.
                                UsedColors.Remove(Chart1.Series.Item(k).Color)
                                AvailableColors.Add(Chart1.Series.Item(k).Color)
                                SeriesList.Remove(Chart1.Series.Item(k).Name)
                                TLCRemoveSeries.Items.Remove(Chart1.Series.Item(k).Name)

                                NewSerieses.Remove(ToRemove(j).Name)
                                Chart1.Series.Remove(Chart1.Series.Item(k))

                                ToolStripCheckComboList.Items.Remove(ToRemove(j))

                                NumberOfSeries -= 1
                                ' Leaving the inner loop right after Series.Remove avoids indexing
                                ' past the now shorter series collection.
                                Exit For
                            End If
                        Next

                    Next

                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Hides or shows a series in response to a check change, without deleting it. CurrentValue is
    ''' the state before the click, so Checked here means the user is unchecking.
    ''' </summary>
    Private Sub SymbolsToRemove_Check(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs)

        Try

            If e.CurrentValue = CheckState.Checked Then

                ' Unchecking is allowed only while more than two series exist and more than one
                ' item is checked; otherwise NewValue is forced back to Checked, so the last
                ' checked entry can never be cleared.
                If Chart1.Series.Count > 2 And ToolStripCheckComboList.CheckedItems.Count > 1 Then

                    Try
                        For j = 0 To Chart1.Series.Count - 1

                            Dim currSymbol = ToolStripCheckComboList.Items(e.Index).ToString.Split("'"c)

                            If Chart1.Series.Item(j).Name = currSymbol(1) Then

                                Chart1.Series(j).Enabled = False

                                Exit For
                            End If
                        Next

                    Catch ex As Exception

                    End Try

                Else

                    e.NewValue = CheckState.Checked
                End If

            Else
                ' Checking an entry re-enables the series with the matching name.
                Try

                    For j = 0 To Chart1.Series.Count - 1
                        Dim currSymbol = ToolStripCheckComboList.Items(e.Index).ToString.Split("'"c)
                        If Chart1.Series.Item(j).Name = currSymbol(1) Then
                            Chart1.Series(j).Enabled = True
                            Exit For
                        End If
                    Next


                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
