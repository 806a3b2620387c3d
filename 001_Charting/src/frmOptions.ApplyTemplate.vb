' Applies a saved chart template (ChTemplate) to this form's _stockChartX chart: colours, grids,
' panel title bars, series strokes and price style. implementMyTemplateX first removes every
' indicator and line study and restyles the chart. It then loads the template's companion .scg
' layout into a hidden second frmOptions and recreates each indicator from it on this chart, and
' finally records the template in currntTempalte. implementMyTemplate2 applies similar styling
' without clearing anything and then loads a fixed Defx.obj file into this chart. ChangeStyle
' switches the open/high/low/close series between bar, line and candle types; panels and series
' are found by names built from the current Symbol plus a suffix such as ".Close" or ".volume".
Imports System.Windows.Media
Imports ModulusFE
Imports System.Windows.Forms
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports ModulusFE.Indicators
Imports ModulusFE.LineStudies
Imports MRG
Imports System.Windows

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the chart to the given template; filename is the template's file name, from which the
    ''' matching .scg indicator layout is derived. A Nothing template returns before anything
    ''' changes, and any other exception is reported in a message box, leaving the chart partly
    ''' styled.
    ''' </summary>
    Public Sub implementMyTemplateX(temp As ChTemplate, ByVal filename As String)
        Try
            If temp Is Nothing Then Exit Sub
            Try

                ' Indicators are copied into a separate list before removal so that RemoveSeries
                ' never changes the collection while it is being indexed; an exception stops the
                ' removal and is swallowed, so the styling below still runs.
                Dim mylist As New List(Of Indicators.Indicator)
                For X As Integer = 0 To _stockChartX.IndicatorsCollection.Count - 1
                    mylist.Add(_stockChartX.IndicatorsCollection(X))
                Next

                For X As Integer = 0 To mylist.Count - 1
                    _stockChartX.RemoveSeries(mylist(X))
                Next

            Catch ex As Exception

            End Try

            Try

                ' Same copy-then-remove pass for line studies, using RemoveObject; it has its own
                ' Try so a failure here does not skip styling.
                Dim mylist As New List(Of LineStudy)
                For X As Integer = 0 To _stockChartX.LineStudiesCollection.Count - 1
                    mylist.Add(_stockChartX.LineStudiesCollection(X))
                Next

                For X As Integer = 0 To mylist.Count - 1
                    _stockChartX.RemoveObject(mylist(X))
                Next

            Catch ex As Exception

            End Try

            _stockChartX.Background = temp.Background

            _stockChartX.FontForeground = temp.FontForeground
            _stockChartX.FontWeight = FontWeights.Bold

            _stockChartX.GridStroke = temp.GridStroke

            _stockChartX.CrossHairsStroke = temp.GridStroke

            _stockChartX.XGrid = temp.GridX
            _stockChartX.YGrid = temp.GridY
            ' Panel index 1 is sized to a quarter of the form height, so an 800-pixel-high form
            ' gives it 200.
            _stockChartX.SetPanelHeight(1, Me.Height / 4)
            ' The price panel is located through its close series, so with Symbol "ABC" the lookup
            ' name is "ABC.Close". Its minimize, maximize and close title-bar buttons are turned
            ' off.
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").Background = temp.Background

            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").Foreground = temp.Foreground
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").YAxesBackground = temp.Background
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").MinimizeBox = False
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").MaximizeBox = False
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").CloseBox = False
            _stockChartX.DisplayTitles = True

            ' The volume panel, found through "ABC.volume" for Symbol "ABC", gets the same
            ' background and title-bar button treatment as the price panel.
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").Background = temp.Background
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").YAxesBackground = temp.Background

            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").MinimizeBox = False
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").MaximizeBox = False
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").CloseBox = False

            _stockChartX.CalendarBackground = temp.Background


            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Open").TitleBarBackground = temp.TitleBarColor

            ' Volume is stroked at thickness 3 and the close series at 2, set a few lines below.
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").StrokeThickness = 3
            _stockChartX.CandleDownOutlineColor = temp.CandleDownOutlineColor
            _stockChartX.CandleUpOutlineColor = temp.CandleUpOutlineColor
            _stockChartX.UpColor = temp.UpColor
            _stockChartX.DownColor = temp.DownColor

            _stockChartX.FontForeground = temp.FontForeground

            _stockChartX.Foreground = temp.Foreground
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".close").StrokeThickness = 2
            _stockChartX.BorderBrush = Brushes.Black

            _stockChartX.VolumeDivisor = 1
            _stockChartX.VolumePostfixLetter = ""
            ' Each channel is 255 minus the average of the foreground and background channels, so
            ' R 200 and R 40 give 255 - 120 = 135. If a step throws, the channels already computed
            ' keep their values and the rest stay 0.
            Dim r, g, b As Byte
            Try
                r = CByte(255 - (temp.Foreground.Color.R + temp.Background.Color.R) / 2)
                g = CByte(255 - (temp.Foreground.Color.G + temp.Background.Color.G) / 2)
                b = CByte(255 - (temp.Foreground.Color.B + temp.Background.Color.B) / 2)
            Catch ex As Exception

            End Try

            Dim clr As Color = Color.FromArgb(Byte.MaxValue, r, g, b)
            ' Both the volume and close series take the template's title text colour as their
            ' stroke.
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").StrokeColor = temp.TitleTextColor.Color

            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".Close").StrokeColor = temp.TitleTextColor.Color

            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").BorderBrush = temp.FontForeground
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").UpColor = temp.UpColor
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").DownColor = temp.DownColor
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Open").Background = temp.Background
            _stockChartX.ThreeDStyle = temp.ThreeD

            Dim ss = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume")
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".open").TitleBarBackground = temp.TitleBarColor


            ' Every existing panel gets the template background behind its Y axis; with no panels
            ' the loop does nothing.
            For a As Integer = 0 To _stockChartX.PanelsCount - 1
                _stockChartX.GetPanelByIndex(a).YAxesBackground = temp.Background
            Next

            _stockChartX.FontForeground = temp.FontForeground

            ' Hidden, unlike Collapsed in WPF, keeps the volume panel's layout space while not
            ' drawing it.
            If temp.VolVisable Then
                _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Volume").Visibility = System.Windows.Visibility.Visible
            Else
                _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Volume").Visibility = System.Windows.Visibility.Hidden

            End If


            ' DoEvents lets pending Windows Forms messages run. The grow-then-shrink by one pixel
            ' forces a resize pass while leaving the final form size unchanged.
            System.Windows.Forms.Application.DoEvents()

            Me.Size = New System.Drawing.Size(Me.Width + 1, Me.Height + 1)

            Me.Size = New System.Drawing.Size(Me.Width - 1, Me.Height - 1)

            ' A second frmOptions is shown with zero size, no border and an off-screen position,
            ' then hidden. Its chart is only a scratch target for loading the template's layout
            ' without disturbing this chart, and it is disposed once its indicators have been
            ' copied.
            Dim frmOp As New frmOptions
            frmOp.Size = New System.Drawing.Size(0, 0)
            frmOp.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frmOp.Location = New System.Drawing.Point(7000, 7000)
            frmOp.loadedFrom = True
            frmOp.Show()
            frmOp.Visible = False

            ' The template's price style is applied before indicators are added, so the new
            ' indicators are built over the restyled price series.
            ChangeStyle(temp.Mystyle)
            _stockChartX.InfoPanelPosition = InfoPanelPositionEnum.TopLeft
            ' For filename "Dark.SKTmp" this loads SetFolder & "Templates\Dark.scg"; Replace is
            ' case-sensitive and removes every ".SKTmp" occurrence.
            frmOp._stockChartX.LoadFile(ChartMaster.SetFolder & "Templates\" & filename.Replace(".SKTmp", "") & ".scg", StockChartX.SerializationTypeEnum.Xml)
            For Each indi In frmOp._stockChartX.IndicatorsCollection
                ' ii counts indicators of this type already on this chart, and a nonzero count is
                ' appended to the name to keep names apart, so with one already present FullName
                ' "X" becomes "X1".
                Dim ii As Integer = _stockChartX.GetIndicatorCountByType(indi.IndicatorType)

                Dim s1 As String = indi.FullName & IIf(ii > 0, ii.ToString, "")
                Dim myPanel As ChartPanel
                ' Overlay indicators share panel 0 with the price series, others get a new panel;
                ' if AddChartPanel returns Nothing the indicator falls back to panel 0.
                myPanel = If(_stockChartX.IsOverlayIndicator(indi.IndicatorType) = True, _stockChartX.GetPanelByIndex(0), _stockChartX.AddChartPanel)
                If myPanel Is Nothing Then myPanel = _stockChartX.GetPanelByIndex(0)
                myPanel.Background = temp.Background
                myPanel.YAxesBackground = temp.Background
                myPanel.Foreground = temp.FontForeground
                Dim ind As Indicator = _stockChartX.AddIndicator(indi.IndicatorType, s1, myPanel, False)

                ' Parameter 0 is always rebound to this chart's close series rather than the one
                ' stored in the file. Parameters 1 to 5 are copied one at a time, so an indicator
                ' with fewer parameters only skips the ones that throw.
                ind.SetParameterValue(0, _stockChartX.Symbol & ".CLOSE")
                For K As Integer = 1 To 5
                    Try
                        ind.SetParameterValue(K, indi.GetParameterValue(K))
                    Catch ex As Exception

                    End Try

                Next
                ' The indicator is cast to Series to reach its stroke, giving every recreated
                ' indicator the template's line-study colour at thickness 2.
                CType(ind, Series).StrokeColor = temp.LineStudyColor.Color
                CType(ind, Series).StrokeThickness = 2

            Next
            frmOp.Dispose()

            ' This final pass also covers panels created for the new indicators, giving them the
            ' template's background, foreground, title bar and disabled buttons.
            For i As Integer = 0 To _stockChartX.PanelsCount - 1
                _stockChartX.GetPanelByIndex(i).Background = temp.Background
                _stockChartX.GetPanelByIndex(i).Foreground = temp.Foreground
                _stockChartX.GetPanelByIndex(i).YAxesBackground = temp.Background
                _stockChartX.GetPanelByIndex(i).MinimizeBox = False
                _stockChartX.GetPanelByIndex(i).MaximizeBox = False
                _stockChartX.GetPanelByIndex(i).CloseBox = False
                _stockChartX.GetPanelByIndex(i).TitleBarBackground = temp.TitleBarColor
            Next


            ' Last FontForeground assignment in the method, so the template's Foreground wins over
            ' the FontForeground set earlier.
            _stockChartX.FontForeground = temp.Foreground

            ' Kept as the current template once styling and indicators are in place.
            currntTempalte = temp
            _stockChartX.Update(True)

            System.Windows.Forms.Application.DoEvents()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies template styling without removing existing indicators or line studies. Unlike
    ''' implementMyTemplateX, the volume and close strokes take the template's Foreground colour,
    ''' volume visibility and price style are not touched, and Defx.obj is loaded into this chart
    ''' itself. Errors are shown in a message box.
    ''' </summary>
    Public Sub implementMyTemplate2(ByVal temp As ChTemplate)
        Try
            _stockChartX.Background = temp.Background

            _stockChartX.FontForeground = temp.FontForeground
            _stockChartX.FontWeight = FontWeights.Bold

            _stockChartX.GridStroke = temp.GridStroke

            _stockChartX.CrossHairsStroke = temp.GridStroke

            _stockChartX.XGrid = temp.GridX
            _stockChartX.YGrid = temp.GridY
            _stockChartX.SetPanelHeight(1, Me.Height / 4)


            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").Background = temp.Background

            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").Foreground = temp.Foreground
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").YAxesBackground = temp.Background
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").MinimizeBox = False
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").MaximizeBox = False
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Close").CloseBox = False
            _stockChartX.DisplayTitles = True

            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").Background = temp.Background
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").YAxesBackground = temp.Background

            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").MinimizeBox = False
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").MaximizeBox = False
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").CloseBox = False


            ' Here the per-panel pass runs before the series styling rather than after it.
            For i As Integer = 0 To _stockChartX.PanelsCount - 1
                _stockChartX.GetPanelByIndex(i).Background = temp.Background
                _stockChartX.GetPanelByIndex(i).Foreground = temp.Foreground
                _stockChartX.GetPanelByIndex(i).YAxesBackground = temp.Background
                _stockChartX.GetPanelByIndex(i).MinimizeBox = False
                _stockChartX.GetPanelByIndex(i).MaximizeBox = False
                _stockChartX.GetPanelByIndex(i).CloseBox = False
                _stockChartX.GetPanelByIndex(i).TitleBarBackground = temp.TitleBarColor
            Next


            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Open").TitleBarBackground = temp.TitleBarColor

            ' Both series strokes take the template's Foreground colour here, where
            ' implementMyTemplateX uses TitleTextColor.
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").StrokeColor = temp.Foreground.Color

            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".Close").StrokeColor = temp.Foreground.Color
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").StrokeThickness = 3
            _stockChartX.CandleDownOutlineColor = temp.CandleDownOutlineColor
            _stockChartX.CandleUpOutlineColor = temp.CandleUpOutlineColor
            _stockChartX.UpColor = temp.UpColor
            _stockChartX.DownColor = temp.DownColor

            _stockChartX.FontForeground = temp.FontForeground

            _stockChartX.Foreground = temp.Foreground
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".close").StrokeThickness = 2
            _stockChartX.BorderBrush = Brushes.Black

            _stockChartX.VolumeDivisor = 1
            _stockChartX.VolumePostfixLetter = ""
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".volume").BorderBrush = temp.FontForeground
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").UpColor = temp.UpColor
            _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume").DownColor = temp.DownColor
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".Open").Background = temp.Background
            _stockChartX.ThreeDStyle = temp.ThreeD

            Dim ss = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".volume")
            _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol & ".open").TitleBarBackground = temp.TitleBarColor

            For i As Integer = 0 To _stockChartX.PanelsCount - 1
                _stockChartX.GetPanelByIndex(i).YAxesBackground = temp.Background
            Next

            _stockChartX.FontForeground = temp.FontForeground

            System.Windows.Forms.Application.DoEvents()

            ' Same one-pixel grow and shrink as in implementMyTemplateX, forcing a resize pass
            ' without changing the final size.
            Me.Size = New System.Drawing.Size(Me.Width + 1, Me.Height + 1)

            Me.Size = New System.Drawing.Size(Me.Width - 1, Me.Height - 1)

            _stockChartX.InfoPanelPosition = InfoPanelPositionEnum.TopLeft

            ' Defx.obj is read as Xml from the Templates folder under ChartMaster.SetFolder after
            ' the styling above. Update and RecalculateIndicators follow so the redraw and
            ' indicator values reflect what was loaded.
            _stockChartX.LoadFile(ChartMaster.SetFolder & "Templates\Defx.obj", StockChartX.SerializationTypeEnum.Xml)
            _stockChartX.Update(True)
            _stockChartX.RecalculateIndicators()
            System.Windows.Forms.Application.DoEvents()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Full chart redraw with any exception swallowed; each ChangeStyle case calls it after
    ''' changing series types.
    ''' </summary>
    Public Sub UpdateIt()
        Try


            _stockChartX.Update(True)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Id 1 selects HLC bars, 2 a line chart and 3 candlesticks, applied to all four price series.
    ''' myStyle and priceStyle record Id even when it matches no case, in which case no series
    ''' changes but the layout pass still runs.
    ''' </summary>
    Public Sub ChangeStyle(ByVal Id As Integer)
        myStyle = Id
        Try

            priceStyle = Id
            Select Case Id
                Case 1
                    Dim steTyp As ModulusFE.SeriesTypeEnum = SeriesTypeEnum.HLC_Bar
                    ' Series are looked up with lower-case suffixes; if any lookup returns
                    ' Nothing, the assignment throws, the Catch swallows it and the layout pass
                    ' below is skipped.
                    Dim ssO As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".open")
                    Dim ssH As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".high")
                    Dim ssL As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".low")
                    Dim ssc As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".close")

                    ssO.SeriesType = steTyp
                    ssH.SeriesType = steTyp
                    ssL.SeriesType = steTyp
                    ssc.SeriesType = steTyp
                    UpdateIt()

                Case 2
                    Dim steTyp As ModulusFE.SeriesTypeEnum = SeriesTypeEnum.Line_Chart
                    Dim ssO As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".open")
                    Dim ssH As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".high")
                    Dim ssL As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".low")
                    Dim ssc As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".close")

                    ssO.SeriesType = steTyp
                    ssH.SeriesType = steTyp
                    ssL.SeriesType = steTyp
                    ssc.SeriesType = steTyp
                    UpdateIt()
                Case 3
                    Dim steTyp As ModulusFE.SeriesTypeEnum = SeriesTypeEnum.Candle_Stick
                    Dim ssO As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".open")
                    Dim ssH As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".high")
                    Dim ssL As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".low")
                    Dim ssc As ModulusFE.Series = _stockChartX.GetSeriesByName(_stockChartX.Symbol & ".close")

                    ssO.SeriesType = steTyp
                    ssH.SeriesType = steTyp
                    ssL.SeriesType = steTyp
                    ssc.SeriesType = steTyp
                    UpdateIt()
            End Select


            ' UpdateLayout forces a synchronous WPF layout pass, and DoEvents lets the form
            ' process the resulting repaint before returning.
            _stockChartX.UpdateLayout()
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub
End Class
