' Builds and styles a preview stock chart inside the options form. LoadCH is the entry path: it
' adds a price panel and a volume panel for the symbol "Test", then calls FillChart to append
' ticks from OptionsChartData.txt or from generated values, redraws, applies the white theme and
' fills CbIndicators from the indicator parameter list. The theme methods look up panels and
' series by names built from the symbol, so they depend on LoadCH having added those series first.
' The ShowDialog overload stores a template name and file name in form fields before the form
' opens.
Imports ModulusFE
Imports System.Windows.Media

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the partial class attach to the chart's events through
    ''' Handles clauses.
    ''' </summary>
    Public WithEvents _stockChartX As ModulusFE.StockChartX

    Public Event frmNewMaster_MdiChildActivate As frmNewMaster_MdiChildActivateEventHandler

    Sub SaveCustomeColor()

    End Sub
    ''' <summary>
    ''' Sets the fields and combo text before the base ShowDialog runs, so they are already in place
    ''' when the form's load handlers fire. If anything throws, the error text is shown and the
    ''' function ends without a Return, so the caller gets the default DialogResult, None.
    ''' </summary>
    Public Overloads Function ShowDialog(Templatename As String,
                                       fileName As String) As DialogResult

        Try
            myFilename = fileName
            myTextName = Templatename
            ComboBox1.Text = Templatename
            Return ShowDialog()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function
    Public Sub FillChart()
        Try
            ' The relative path is resolved against the process's current working directory, not
            ' the executable's folder.
            If System.IO.File.Exists("OptionsChartData.txt") = False Then

                ' Seeds the VB random generator from the system timer, so the generated sample
                ' differs on each run.
                Randomize()

                ' Three fixed groups of four ticks, one day apart (yesterday, today, tomorrow).
                ' Only the fourth tick of each group carries volume: 10, 20 and 30.
                _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(-1), 1, 0)
                _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(-1), 1.5, 0)
                _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(-1), 1.4, 0)
                _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(-1), 0.8, 10)

                _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(0), 1, 0)
                _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(0), 0.7, 0)
                _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(0), 3.2, 0)
                _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(0), 2.9, 20)

                _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(1), 2, 0)
                _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(1), 0.5, 0)
                _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(1), 3.5, 0)
                _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(1), 0.7, 30)

                ' Runs 51 times (i = 0 to 50), appending four ticks dated Now plus i days. Rnd
                ' with a positive argument returns the next value in [0, 1), so the first price
                ' falls in [0, 2) and the volume in [0, 30). Days 0 and 1 repeat the dates of the
                ' fixed groups above, so those dates get extra ticks.
                For i = 0 To 50

                    _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(i), 2 * Rnd(2), 0)
                    _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(i), 1.5 * Rnd(2), 0)
                    _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(i), 3.5 * Rnd(2), 0)
                    _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(i), 1.7 * Rnd(2), 30 * Rnd(3))

                Next i
            Else
                ' Each line of the file becomes one day, offset from today by its line index.
                Dim tmp() As String = System.IO.File.ReadAllText("OptionsChartData.txt").Split(vbCrLf)
                For i = 0 To tmp.Length - 1
                    ' Fields 1 to 4 are four prices, and field 5 is a volume repeated on all four
                    ' ticks. Field 0 is not read. For example, the line "a,1.2,1.5,1.1,1.4,300" at
                    ' index 2 appends ticks 1.2, 1.5, 1.1 and 1.4, each dated Now plus 2 days with
                    ' volume 300.
                    Dim ms() As String = tmp(i).Split(",")

                    ' The string fields are converted to numbers implicitly. A line with fewer
                    ' than six fields or a non-numeric value throws, and the empty Catch swallows
                    ' it, so loading stops at that line and keeps the ticks already appended.
                    _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(i), ms(1), ms(5))
                    _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(i), ms(2), ms(5))
                    _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(i), ms(3), ms(5))
                    _stockChartX.AppendTickValue(_stockChartX.Symbol, Now.AddDays(i), ms(4), ms(5))

                Next

            End If
        Catch ex As Exception

        End Try

    End Sub


    Public Sub LoadCH()
        Try


            ' The theme methods look up series by names built from this symbol, such as
            ' "Test.Close", so the symbol has to be set before any series is added.
            _stockChartX.Symbol = "Test"

            Dim chartPanel1 As ChartPanel = _stockChartX.AddChartPanel(ChartPanel.PositionType.Top)
            _stockChartX.AddOHLCSeries(_stockChartX.Symbol, chartPanel1.Index)

            _stockChartX.AddChartPanel(ChartPanel.PositionType.Bottom)
            ' Places the volume series on panel index 1, which takes the bottom panel just added
            ' to be the panel at index 1.
            _stockChartX.AddVolumeSeries(_stockChartX.Symbol, 1)
            _stockChartX.TickCompressionType = TickCompressionEnum.TickCount

            ' Ticks are appended first, then Update(True) redraws the chart with them.
            FillChart()
            _stockChartX.Update(True)
        Catch ex As Exception

        End Try
        ' Each stage has its own Try, so a failure in data loading or theming does not stop the
        ' later stages from running.
        Try
            LoadDefulteChartWhilteTheam()
        Catch ex As Exception

        End Try

        Try

            ' When "MACD Histogram" is found, a combined text entry is added just before the
            ' indicator itself. Both MACD parameter objects are kept on ChartMaster, and every
            ' indicator object is added to the combo, so the list mixes strings and parameter
            ' objects.
            For Each s As StockChartX_IndicatorsParameters.IndicatorParameters In StockChartX_IndicatorsParameters.Indicators
                If s.IndicatorRealName = "MACD Histogram" Then
                    ChartMaster.MACDindicator1 = s
                    CbIndicators.Items.Add("MACD + MACD Histogram")
                End If
                If s.IndicatorRealName = "MACD" Then
                    ChartMaster.MACDindicator2 = s
                End If

                CbIndicators.Items.Add(s)
            Next
            ' Throws when the combo is empty, and the empty Catch swallows that.
            CbIndicators.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' There is no Try here, so a failed panel or series lookup propagates to the caller and leaves
    ''' the remaining settings unapplied.
    ''' </summary>
    Public Sub LoadDefulteChartWhilteTheam()

        _stockChartX.Background = Brushes.White

        _stockChartX.FontForeground = System.Windows.Media.Brushes.Black
        _stockChartX.FontWeight = System.Windows.FontWeights.Bold
        _stockChartX.GridStroke = Brushes.LightGray
        _stockChartX.CrossHairsStroke = System.Windows.Media.Brushes.Black

        ' Sizes panel 1 (volume) to a quarter of the form height. For example, a form 600 pixels
        ' high gives a 150-pixel panel.
        _stockChartX.SetPanelHeight(1, (Me.Height / 4))

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Close").Background = Brushes.White
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Close").Foreground = Brushes.Black

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Close").YAxesBackground = Brushes.White

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Close").MinimizeBox = False
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Close").MaximizeBox = False
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Close").CloseBox = False

        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".Close").StrokeColor = Colors.Green
        _stockChartX.DisplayTitles = True

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".volume").Background = Brushes.White

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".volume").YAxesBackground = Brushes.White
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".volume").MinimizeBox = False
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".volume").MaximizeBox = False
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".volume").CloseBox = False
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Open").TitleBarBackground = Brushes.White

        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".volume").StrokeThickness = 3
        _stockChartX.CandleDownOutlineColor = Colors.Black
        _stockChartX.CandleUpOutlineColor = Colors.Black
        _stockChartX.UpColor = Colors.Green
        _stockChartX.DownColor = Colors.Red

        ' Assigns FontForeground a second time; this later value is the one that stays.
        _stockChartX.FontForeground = Brushes.Black

        _stockChartX.Foreground = Brushes.White
        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".close").StrokeThickness = 2
        _stockChartX.BorderBrush = Brushes.Black

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".volume").BorderBrush = Brushes.Black
        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".volume").StrokeColor = Colors.Red
        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".volume").UpColor = Colors.Green

        _stockChartX.GetPanelByIndex(0).TitleBarBackground = New SolidColorBrush(Colors.Black)
        _stockChartX.GetPanelByIndex(1).TitleBarBackground = New SolidColorBrush(System.Windows.Media.Colors.Black)

        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".volume").DownColor = Colors.Red

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Open").Background = Brushes.White
        _stockChartX.ThreeDStyle = False


        ' Sets the same red volume stroke a second time; the final value is red.
        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".volume").StrokeColor = Colors.Red

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".open").TitleBarBackground = Brushes.White


        ' Covers every panel the chart currently has, not only the two added in LoadCH.
        For i = 0 To _stockChartX.PanelsCount - 1
            _stockChartX.GetPanelByIndex(i).YAxesBackground = Brushes.White
        Next

        ' Pending messages are processed first, then the form grows by one pixel and shrinks back.
        ' This triggers a resize pass so the chart lays itself out again, and the form ends at its
        ' original size.
        System.Windows.Forms.Application.DoEvents()
        Me.Size = New Size(Me.Width + 1, Me.Height + 1)
        Me.Size = New Size(Me.Width - 1, Me.Height - 1)

        _stockChartX.InfoPanelPosition = ModulusFE.InfoPanelPositionEnum.TopRight
        UpdateIt()
    End Sub
    ''' <summary>
    ''' Repeats the white theme with two differences in the final result: the Close panel foreground
    ''' is yellow, and the volume stroke ends white. The red FontForeground set first is later
    ''' replaced by black.
    ''' </summary>
    Public Sub LoadDefulteChartWhilteTheam2()

        _stockChartX.Background = Brushes.White

        _stockChartX.FontForeground = System.Windows.Media.Brushes.Red
        _stockChartX.FontWeight = System.Windows.FontWeights.Bold
        _stockChartX.GridStroke = Brushes.LightGray
        _stockChartX.CrossHairsStroke = System.Windows.Media.Brushes.Black

        _stockChartX.SetPanelHeight(1, (Me.Height / 4))

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Close").Background = Brushes.White
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Close").Foreground = Brushes.Yellow

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Close").YAxesBackground = Brushes.White

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Close").MinimizeBox = False
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Close").MaximizeBox = False
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Close").CloseBox = False

        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".Close").StrokeColor = Colors.Green
        _stockChartX.DisplayTitles = True

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".volume").Background = Brushes.White

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".volume").YAxesBackground = Brushes.White
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".volume").MinimizeBox = False
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".volume").MaximizeBox = False
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".volume").CloseBox = False
        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Open").TitleBarBackground = Brushes.White

        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".volume").StrokeThickness = 3
        _stockChartX.CandleDownOutlineColor = Colors.Black
        _stockChartX.CandleUpOutlineColor = Colors.Black
        _stockChartX.UpColor = Colors.Green
        _stockChartX.DownColor = Colors.Red

        _stockChartX.FontForeground = Brushes.Black

        _stockChartX.Foreground = Brushes.White
        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".close").StrokeThickness = 2
        _stockChartX.BorderBrush = Brushes.Black

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".volume").BorderBrush = Brushes.Black
        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".volume").StrokeColor = Colors.Red
        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".volume").UpColor = Colors.Green

        _stockChartX.GetPanelByIndex(0).TitleBarBackground = New SolidColorBrush(Colors.Black)
        _stockChartX.GetPanelByIndex(1).TitleBarBackground = New SolidColorBrush(System.Windows.Media.Colors.Black)

        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".volume").DownColor = Colors.Red

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".Open").Background = Brushes.White
        _stockChartX.ThreeDStyle = False


        ' Overrides the red volume stroke set above, so the volume series ends white.
        _stockChartX.GetSeriesByName(_stockChartX.Symbol + ".volume").StrokeColor = Colors.White

        _stockChartX.GetPanelBySeriesName(_stockChartX.Symbol + ".open").TitleBarBackground = Brushes.White


        For i = 0 To _stockChartX.PanelsCount - 1
            _stockChartX.GetPanelByIndex(i).YAxesBackground = Brushes.White
        Next

        System.Windows.Forms.Application.DoEvents()
        Me.Size = New Size(Me.Width + 1, Me.Height + 1)
        Me.Size = New Size(Me.Width - 1, Me.Height - 1)

        _stockChartX.InfoPanelPosition = ModulusFE.InfoPanelPositionEnum.TopRight
        UpdateIt()
    End Sub


End Class
