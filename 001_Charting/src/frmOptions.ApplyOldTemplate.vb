' Applies a saved ChTemplate to the hosted StockChartX chart: gradient backgrounds, fonts, grid,
' candle and volume colours, panel chrome and the visual style passed to ChangeStyle.
' implementMyTemplateold does more when loadFromFile is set and the template did not come from a
' temp copy. It clears the chart's indicators and line studies, loads a matching .scg file into a
' hidden frmOptions, and rebuilds each indicator from it on the visible chart. It then restores
' panel heights from fractions kept in hs, gives the close panel the remaining height, and ends by
' reapplying brushes and recalculating indicators. Many steps sit in Try blocks with empty Catch,
' so a failing step is skipped and the rest still run.
Imports ModulusFE
Imports System.Drawing.Color
Imports Charting.Form1
Imports System.Windows.Media
Imports Infragistics.Win.UltraWinGrid
Imports System.Threading

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shorter variant that only restyles the existing chart and panels; it does not touch
    ''' indicators or line studies, and it does not restore panel heights.
    ''' </summary>
    Public Sub implementMyTemplate_Old(ByVal temp As ChTemplate, ByVal filename As String, ByVal LoadedFromTemp As Boolean)

        ' With an angle of 90 degrees the WPF gradient runs vertically, from Background at the top
        ' to _Background2 at the bottom, and the same brush is shared by the chart and every
        ' panel.
        Dim mybrush As New LinearGradientBrush(temp.Background.Color, temp._Background2.Color, 90.0)

        Dim panelZero As ModulusFE.ChartPanel = _stockChartX.GetPanelByIndex(0)
        Dim volPanel As ModulusFE.ChartPanel = _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume")
        Dim VolumeSeries As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume")
        Dim CloseSeries As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".close")

        _stockChartX.Background = mybrush
        _stockChartX.CalendarBackground = mybrush
        _stockChartX.Foreground = System.Windows.Media.Brushes.Red

        ' Writes TitleTextColor into the passed template's FontForeground and Foreground, so the
        ' caller's ChTemplate object is changed as well as the chart.
        temp.FontForeground = temp.TitleTextColor
        temp.Foreground = temp.TitleTextColor
        _stockChartX.FontForeground = temp.FontForeground
        _stockChartX.FontWeight = System.Windows.FontWeights.Bold


        _stockChartX.GridStroke = temp.GridColor

        panelZero.Background = mybrush
        panelZero.Foreground = temp.Foreground
        panelZero.YAxesBackground = mybrush

        volPanel.Background = mybrush
        volPanel.YAxesBackground = mybrush

        ' Every panel, including ones added for indicators, gets the same background, foreground
        ' and Y-axis background, which overlaps the panelZero and volume assignments above.
        Dim z As Integer
        For z = 0 To _stockChartX.PanelsCount - 1
            _stockChartX.GetPanelByIndex(z).Background = mybrush
            _stockChartX.GetPanelByIndex(z).Foreground = temp.Foreground
            _stockChartX.GetPanelByIndex(z).YAxesBackground = mybrush
        Next

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Open").TitleBarBackground = temp.TitleBarColor

        VolumeSeries.StrokeThickness = 3
        _stockChartX.CandleDownOutlineColor = temp.CandleUpOutlineColor
        _stockChartX.CandleUpOutlineColor = _stockChartX.CandleDownOutlineColor
        _stockChartX.FontForeground = temp.FontForeground
        _stockChartX.Foreground = temp.Foreground
        VolumeSeries.StrokeColor = temp.TitleTextColor.Color
        CloseSeries.StrokeColor = temp.TitleTextColor.Color

        ' Enhanced colouring is switched on so the UpColor and DownColor set next are used for the
        ' volume series.
        VolumeSeries.UseEnhancedColoring = True
        CloseSeries.UseEnhancedColoring = True

        VolumeSeries.UpColor = temp.UpColor
        VolumeSeries.DownColor = temp.DownColor

        ' Growing the form by one pixel and shrinking it back raises resize handling twice while
        ' leaving the final size unchanged; it is done both before and after ChangeStyle.
        Me.Size = New System.Drawing.Size(Me.Width + 1, Me.Height + 1)
        Me.Size = New System.Drawing.Size(Me.Width - 1, Me.Height - 1)

        ChangeStyle(temp.Mystyle)

        Me.Size = New System.Drawing.Size(Me.Width + 1, Me.Height + 1)
        Me.Size = New System.Drawing.Size(Me.Width - 1, Me.Height - 1)
    End Sub

    ''' <summary>
    ''' Full template apply: optional rebuild from a saved .scg file, restyling, panel-height
    ''' restore, then a Finally block that always resets crosshairs, the info panel and indicator
    ''' values.
    ''' </summary>
    Public Sub implementMyTemplateold(ByVal temp As ChTemplate, ByVal filename As String, ByVal LoadedFromTemp As Boolean)

        Dim mybrush As New LinearGradientBrush(temp.Background.Color, temp._Background2.Color, 90.0)

        Try
            ' The clearing and rebuilding below run only when loadFromFile is set and, inside
            ' that, only when LoadedFromTemp is False.
            If loadFromFile Then
                Try
                    If LoadedFromTemp = False Then
                        ' Indicators are first copied into a separate list, because removing them
                        ' while indexing the live collection would shift the remaining items and
                        ' skip some. Each removal has its own Try, so one failure does not stop
                        ' the rest.
                        Dim IndList As New List(Of ModulusFE.Indicators.Indicator)
                        Dim z2 As Integer
                        For z2 = 0 To _stockChartX.IndicatorsCollection.Count - 1
                            IndList.Add(_stockChartX.IndicatorsCollection(z2))
                        Next

                        For z2 = 0 To IndList.Count - 1
                            Try
                                _stockChartX.RemoveSeries(IndList(z2))
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                Catch ex As Exception

                End Try
                'remove all lines
                Try
                    If LoadedFromTemp = False Then
                        ' Line studies are snapshotted the same way before removal. Here a single
                        ' Try covers the whole loop, so the first failed RemoveObject stops the
                        ' remaining removals.
                        Dim ls As New List(Of ModulusFE.LineStudies.LineStudy)

                        Dim j As Integer
                        For j = 0 To _stockChartX.LineStudiesCollection.Count - 1
                            ls.Add(_stockChartX.LineStudiesCollection(j))
                        Next

                        For j = 0 To ls.Count - 1
                            _stockChartX.RemoveObject(ls(j))
                        Next
                    End If

                Catch ex As Exception

                End Try


            End If

            ' chkPos mirrors the template's ShowPosLine flag; a failure here is ignored so styling
            ' continues.
            Try
                chkPos.Checked = temp.ShowPosLine

            Catch ex As Exception

            End Try

            _stockChartX.YGridStepType = YGridStepType.ePoints


            _stockChartX.Background = mybrush
            _stockChartX.CalendarBackground = mybrush
            _stockChartX.FontForeground = temp.FontForeground
            _stockChartX.FontWeight = System.Windows.FontWeights.Bold

            _stockChartX.GridStroke = temp.GridColor
            _stockChartX.CrossHairsStroke = System.Windows.Media.Brushes.Black
            _stockChartX.XGrid = temp.GridX
            _stockChartX.YGrid = temp.GridY

            ' The close-series panel is the main price panel; its minimise, maximise and close
            ' buttons are hidden, while the volume panel below keeps all three.
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").Background = mybrush
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").Foreground = temp.Foreground
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").YAxesBackground = mybrush

            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").MinimizeBox = False
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").MaximizeBox = False
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").CloseBox = False

            _stockChartX.DisplayTitles = True

            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").Background = mybrush
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").YAxesBackground = mybrush
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").MinimizeBox = True
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").MaximizeBox = True
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").CloseBox = True

            ' Get open 'panel' And make that the title bar Background
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Open").TitleBarBackground = temp.TitleBarColor

            ' The volume series is drawn thicker (3) than the close series (2, set further down).
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").StrokeThickness = 3

            _stockChartX.CandleDownOutlineColor = temp.CandleDownOutlineColor
            _stockChartX.CandleUpOutlineColor = temp.CandleUpOutlineColor

            _stockChartX.UpColor = temp.UpColor
            _stockChartX.DownColor = temp.DownColor

            _stockChartX.FontForeground = temp.FontForeground
            _stockChartX.Foreground = temp.Foreground

            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".close").StrokeThickness = 2

            _stockChartX.BorderBrush = System.Windows.Media.Brushes.Black

            ' A divisor of 1 with an empty postfix shows volume as raw numbers, without scaling to
            ' thousands or millions.
            _stockChartX.VolumeDivisor = 1
            _stockChartX.VolumePostfixLetter = ""
            Dim r, s, g As Byte
            Try
                ' Each channel is 255 minus the average of the foreground and background channels.
                ' For example, R values of 100 and 60 give 255 - 160/2 = 175. The Byte addition
                ' throws when the sum exceeds 255; the empty Catch then leaves that channel and
                ' any later ones at 0.
                r = 255 - CType(temp.Foreground.Color.R + temp.Background.Color.R, Byte) / 2
                g = 255 - CType(temp.Foreground.Color.G + temp.Background.Color.G, Byte) / 2
                s = 255 - CType(temp.Foreground.Color.B + temp.Background.Color.B, Byte) / 2
            Catch ex As Exception

            End Try


            Dim newzero As System.Windows.Media.Color = System.Windows.Media.Color.FromArgb(255, r, g, s)
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").StrokeColor = temp.TitleTextColor.Color
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".Close").StrokeColor = temp.TitleTextColor.Color


            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").UseEnhancedColoring = True
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".Close").UseEnhancedColoring = True


            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").BorderBrush = System.Windows.Media.Brushes.Black
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").UpColor = temp.UpColor
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").DownColor = temp.DownColor

            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Open").Background = mybrush

            ' UpdateIt runs after the panel and series colours are set, and before Y-axis
            ' backgrounds are reapplied to every panel.
            UpdateIt()
            Dim zv3 As Integer
            For zv3 = 0 To _stockChartX.PanelsCount - 1
                _stockChartX.GetPanelByIndex(zv3).YAxesBackground = mybrush
            Next
            _stockChartX.FontForeground = temp.FontForeground

            ' A hidden volume panel keeps its layout slot, because Hidden is used rather than
            ' Collapsed; the height restore below then skips the volume panel.
            If temp.VolVisable Then
                _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Volume").Visibility = System.Windows.Visibility.Visible
            Else
                _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Volume").Visibility = System.Windows.Visibility.Hidden
            End If
            ' Pumps pending window messages so the chart applies the changes before the size nudge
            ' and ChangeStyle.
            Application.DoEvents()


            Me.Size = New System.Drawing.Size(Me.Width + 1, Me.Height + 1)
            Me.Size = New System.Drawing.Size(Me.Width - 1, Me.Height - 1)
            ChangeStyle(temp.Mystyle)


            ' Second loadFromFile branch: rebuilds indicators from a saved chart file, using a
            ' throwaway form so the visible chart is not overwritten.
            If loadFromFile Then
                ' The helper form is zero-sized, borderless and placed at 7000,7000, then shown
                ' and hidden, so it can host a chart that loads a file without appearing. It is
                ' closed and disposed after the rebuild loop.
                Dim frmtempstockchart As New frmOptions
                frmtempstockchart.loadedFrom = True
                frmtempstockchart.Size = New System.Drawing.Size(0, 0)
                frmtempstockchart.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                frmtempstockchart.Location = New System.Drawing.Point(7000, 7000)
                frmtempstockchart.Show()
                frmtempstockchart.Visible = False


                If LoadedFromTemp = False Then

                    ' The template path is mapped to its chart file by dropping ".SKTmp" and
                    ' appending ".scg", e.g. "layout.SKTmp" becomes "layout.scg".
                    Dim filenamex As String = filename.Replace(".SKTmp", "") & ".scg"
                    frmtempstockchart._stockChartX.LoadFile(filenamex, ModulusFE.StockChartX.SerializationTypeEnum.eSCG)

                    Dim z2 As Integer


                    ' Pushing onto a stack and popping means indicators are added in reverse of
                    ' the loaded collection's order. The loop bound is taken once, before any pop,
                    ' so every pushed item is popped.
                    Dim stk As New Stack(Of ModulusFE.Indicators.Indicator)
                    For Each newtempind As ModulusFE.Indicators.Indicator In frmtempstockchart._stockChartX.IndicatorsCollection
                        stk.Push(newtempind)
                    Next


                    For z2 = 0 To stk.Count - 1
                        Dim indx1 As ModulusFE.Indicators.Indicator = stk.Pop

                        Dim cnt As Integer = _stockChartX.GetIndicatorCountByType(indx1.IndicatorType)
                        ' The instance name is the loaded indicator's FullName, plus the count of
                        ' same-type indicators already on the chart when that count is above zero;
                        ' with two existing, the suffix is "2".
                        Dim InstanceName As String = indx1.FullName & IIf(cnt > 0, cnt.ToString, "")
                        Dim zvp53 As ModulusFE.ChartPanel
                        ' Overlay indicators go on panel 0 with the price; others get a new panel.
                        ' If AddChartPanel returns Nothing, panel 0 is used instead.
                        If _stockChartX.IsOverlayIndicator(indx1.IndicatorType) = True Then
                            zvp53 = _stockChartX.GetPanelByIndex(0)
                        Else
                            zvp53 = _stockChartX.AddChartPanel
                        End If
                        If zvp53 Is Nothing Then
                            zvp53 = _stockChartX.GetPanelByIndex(0)
                        End If
                        zvp53.Background = mybrush
                        zvp53.YAxesBackground = mybrush
                        zvp53.UseAliasedEdgeMode = False
                        zvp53.Foreground = temp.FontForeground

                        Dim ind4 As ModulusFE.Indicators.Indicator = _stockChartX.AddIndicator(indx1.IndicatorType, InstanceName, zvp53, False)
                        Dim pp As New IndicatorProperty
                        Dim pp2 As New IndicatorProperty
                        ' ChartMaster.IndGrid is looked up by the indicator type's name. Without
                        ' an entry, the new indicator is pointed at Symbol & ".CLOSE", given the
                        ' template line-study colour and thickness 2, and its parameter dialog is
                        ' opened for the user.
                        pp2 = ChartMaster.IndGrid(ind4.IndicatorType.ToString)
                        If pp2 Is Nothing Then
                            ind4.SetParameterValue(0, _stockChartX.Symbol & ".CLOSE")
                            ind4.StrokeColor = currntTempalte.LineStudyColor.Color
                            ind4.StrokeThickness = 2

                            ind4.ShowParametersDialog()
                        Else
                            pp.Name = pp2.Name
                            pp.hasLines = pp2.hasLines
                            pp.haspanel = pp2.haspanel
                            pp.Line1 = pp2.Line1
                            pp.Line2 = pp2.Line2
                            pp.Line3 = pp2.Line3
                            pp.Line4 = pp2.Line4
                            ' Parameters are copied by index for as many entries as the grid's
                            ' property list holds. The first GetParameterValue or
                            ' SetParameterValue that throws ends the copying for that indicator.
                            pp.Properties = pp2.Properties.Clone
                            Try
                                Dim i As Integer
                                For i = 0 To pp.Properties.Count - 1
                                    Dim lx As Object = indx1.GetParameterValue(i)
                                    ' A parameter saved against the placeholder symbol "Test" is
                                    ' rebound to the current symbol and upper-cased; with symbol
                                    ' "ABC", "Test.close" becomes "ABC.CLOSE".
                                    lx = lx.ToString.Replace("Test", _stockChartX.Symbol).ToUpper
                                    ind4.SetParameterValue(i, lx)
                                Next

                            Catch ex As Exception

                            End Try

                            Try
                                ind4.StrokeColor = indx1.StrokeColor
                                ind4.StrokeThickness = indx1.StrokeThickness
                            Catch ex As Exception

                            End Try

                            Try
                                ind4.StrokeColor = indx1.StrokeColor
                                ind4.StrokeThickness = indx1.StrokeThickness
                            Catch ex As Exception

                            End Try

                        End If
                        Try
                            ' Reference lines are drawn on the indicator's panel only when the
                            ' grid entry's Line1 is positive. With no grid entry pp2 is Nothing,
                            ' the access throws, and the Catch skips the lines.
                            If pp2.Line1 > 0D Then
                                drawLines(zvp53.Index, CInt(pp.Line1), pp.Line2, pp.Line3, pp.Line4)
                            End If

                        Catch ex As Exception

                        End Try

                        UpdateIt()
                        UpdateIt()

                    Next
                End If

                ' The helper form is released once all indicators from the file have been added to
                ' the visible chart.
                frmtempstockchart.Close()
                frmtempstockchart.Dispose()

            End If
        Catch ex As Exception

        End Try

        ' totalpanel is the sum of every panel's PaintableHeight, measured after the indicator
        ' panels exist; hs values are fractions of this total.
        Dim panelhappy As Integer
        Dim totalpanel As Double
        For panelhappy = 0 To _stockChartX.PanelsCount - 1
            totalpanel = totalpanel + _stockChartX.GetPanelByIndex(panelhappy).PaintableHeight
        Next
        Dim totvol As Double = totalpanel


        Try

            ' Heights are restored only when the template records panels and the volume panel is
            ' visible. totvol starts as the full height and is reduced by each restored panel,
            ' leaving the rest for the close panel.
            If temp.panelcount > 0 Then
                If _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").Visibility = System.Windows.Visibility.Visible Then
                    If hs.ContainsKey(".volume") Then
                        Dim o1 As Integer = _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").Index
                        Dim p2 As Double = CDbl(hs(".volume"))
                        ' The panel is collapsed to 0 and the chart updated before the real height
                        ' is set, so the new height is applied from an empty slot.
                        _stockChartX.SetPanelHeight(o1, 0)
                        Thread.Sleep(100)
                        _stockChartX.Update(True)

                        Me.Size = New System.Drawing.Size(Me.Width + 1, Me.Height + 1)
                        Me.Size = New System.Drawing.Size(Me.Width - 1, Me.Height - 1)


                        ' Worked example: totalpanel 600 and fraction 0.2 give a volume panel of
                        ' 0.2 * 600 - 20 = 100, while totvol drops by the full 120.
                        _stockChartX.SetPanelHeight(o1, p2 * totalpanel - 20)
                        _stockChartX.Update(True)
                        Thread.Sleep(100)
                        Console.WriteLine(_stockChartX.GetPanelByIndex(o1).Title & " = " & p2)
                        totvol = totvol - CDbl(p2 * totalpanel)
                    End If
                End If
            End If
            ' Me.DoEvents is the wrapper below, which pumps the message queue after the volume
            ' resize.
            Me.DoEvents()
        Catch ex As Exception

        End Try


        Try
            Try

                ' Restoring other panels runs only when the chart has more than two panels, i.e.
                ' more than the price and volume panels.
                If _stockChartX.PanelsCount > 2 Then

                    Dim z3 As Integer
                    For z3 = 0 To _stockChartX.PanelsCount - 1
                        ' The hs key is the text between ">" and "=" in a panel title, trimmed; a
                        ' title of "x>RSI = 50" gives "RSI". A title with no ">" makes the index
                        ' fail, and the outer Catch ends this whole loop.
                        Dim t3() As String = _stockChartX.GetPanelByIndex(z3).Title.Split(">")(1).Split("=")
                        t3(0) = Trim(t3(0))
                        If hs.ContainsKey(t3(0)) Then
                            Dim zv4 As Integer
                            For zv4 = 0 To _stockChartX.PanelsCount - 1

                                ' Only the first panel whose title contains the key is resized,
                                ' then the inner loop exits; the same collapse, update and resize
                                ' pattern as the volume panel is used, with a 20-pixel margin.
                                If InStr(_stockChartX.GetPanelByIndex(zv4).Title, t3(0)) > 0 Then
                                    Try
                                        Dim vy1 As Double = CDbl(hs.Item(t3(0)))
                                        _stockChartX.SetPanelHeight(zv4, 0)

                                        _stockChartX.Update(True)
                                        Me.DoEvents()
                                        _stockChartX.SetPanelHeight(zv4, vy1 * totalpanel - 20)
                                        totvol = totvol - vy1 * totalpanel
                                        _stockChartX.Update(True)
                                        Me.DoEvents()
                                    Catch ex As Exception

                                    End Try
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try
            _stockChartX.Update(True)
            ' The close panel receives whatever height the restored panels left in totvol, and
            ' only when hs has a ".close" entry.
            If hs.ContainsKey(".close") Then
                Dim p1 As Integer = CInt(hs(".close"))

                Dim p3 As Integer = _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".close").Index
                Try
                    _stockChartX.SetPanelHeight(p3, totvol)
                Catch ex As Exception

                End Try

                Thread.Sleep(100)
                _stockChartX.Update(True)
            End If
            Dim z As Integer

            ' Final pass over every panel: brush, foreground, title-bar colour and non-aliased
            ' edges, so panels added during the rebuild match the template.
            For z = 0 To _stockChartX.PanelsCount - 1
                Console.WriteLine(_stockChartX.GetPanelByIndex(z).ActualHeight & " : " & _stockChartX.GetPanelByIndex(z).Title)
                _stockChartX.GetPanelByIndex(z).Background = mybrush
                _stockChartX.GetPanelByIndex(z).Foreground = temp.Foreground
                _stockChartX.IsChartScrollerVisible = False
                _stockChartX.GetPanelByIndex(z).UseAliasedEdgeMode = False
                _stockChartX.GetPanelByIndex(z).YAxesBackground = mybrush
                Dim t As System.Windows.Media.Brush = temp.TitleBarColor
                _stockChartX.GetPanelByIndex(z).TitleBarBackground = t
            Next

            ' Chart-wide font colour, scroller and 3D style are applied after the panels, followed
            ' by an update and the activation event.
            _stockChartX.FontForeground = temp.Foreground
            _stockChartX.IsChartScrollerVisible = False
            _stockChartX.ThreeDStyle = temp.ThreeD
            _stockChartX.Update(True)

            RaiseEvent frmNewMaster_MdiChildActivate()

        Catch ex As Exception
            ' If any step since the panel-height block fails, the chart is still updated, laid out
            ' and the activation event raised, so the window does not stay in a half-refreshed
            ' state.
            _stockChartX.Update(True)
            Application.DoEvents()
            RaiseEvent frmNewMaster_MdiChildActivate()
            _stockChartX.UpdateLayout()
            Application.DoEvents()
        Finally
            ' Always runs: releases stylus and mouse capture, recalculates every indicator, makes
            ' the info panel dynamic, turns crosshairs off, and nudges the form size with message
            ' pumping between steps.
            Me._stockChartX.OverridesDefaultStyle = True

            _stockChartX.ReleaseStylusCapture()
            _stockChartX.RecalculateIndicators()
            _stockChartX.ReleaseMouseCapture()

            _stockChartX.InfoPanelPosition = InfoPanelPositionEnum.eDynamic
            _stockChartX.CrossHairs = False
            Me.Size = New System.Drawing.Size(Me.Width + 1, Me.Height + 1)
            Application.DoEvents()
            Me.Size = New System.Drawing.Size(Me.Width - 1, Me.Height - 1)
            Application.DoEvents()
        End Try

    End Sub

    ''' <summary>
    ''' Instance wrapper around Application.DoEvents, used as Me.DoEvents above to process pending
    ''' window messages on the UI thread.
    ''' </summary>
    Public Sub DoEvents()

        Application.DoEvents()

    End Sub

End Class
