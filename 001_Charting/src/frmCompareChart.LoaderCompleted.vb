' When the background loader finishes, the compare chart is rebuilt with one spline series per
' symbol. Each series plots the symbol's fractional change from a per-symbol reference value.
' Dates a symbol lacks are filled with its previous value, so every series covers all of
' GlobalDates. A second worker then computes the Pearson correlation of each symbol against the
' primary Symbol1, and its completion handler writes the coefficients into the legend. The steps
' share the form's NewSerieses, GlobalDates, Symbol1 and ChartColor, and the gap filling must
' finish before BKUpdateCalc starts, because its DoWork reads every series at every global date.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Charting.ChartMaster

Partial Public Class frmCompareChart
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region ' Declarations
    ''' <summary>
    ''' Either aborts with a message when the loader flagged a failed series, or replots all symbols
    ''' from NewSerieses and hands the filled data to the correlation worker.
    ''' </summary>
    Private Sub BKWorkerLoader_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BKWorkerLoader.RunWorkerCompleted
        Try
            ' The flag is cleared here so that the next load starts clean. The Return still passes
            ' through Finally, so the cursor, the primary label and the waiting indicator are
            ' reset on this path too.
            If SeriesFailedToUpdate Then
                MessageBox.Show("There is not enough data for one or more symbols to compare, The update process will abort.", "Compare Charts", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ResetButtonsToFalse(Nothing, Nothing)
                SeriesFailedToUpdate = False
                Return
            End If
            ' Each series colour is recorded before RemoveToUpdate runs, so a re-added series
            ' keeps its colour. The lookup further down reads ChartColor by series name, so every
            ' key of NewSerieses needs a matching key in SeriesList.
            ChartColor.Clear()
            For Each Key In SeriesList.Keys
                ChartColor.Add(Key, Chart1.Series(Key).Color)
                RemoveToUpdate(Key)
            Next
            Chart1.DataSource = Nothing

            Dim DateCount As Integer = GlobalDates.Count
            FirstToUpdate = True
            Dim NumberOfPoints As Integer = 0
            Dim SymbolPercentageFromFirstPoint As New Dictionary(Of String, Double)
            Dim NewSeriesesdates As New Dictionary(Of String, SortedList(Of DateTime, String))
            Dim NewSeriesesValues As New Dictionary(Of String, String)


            'prepare the data structures to store the new value ( if we got any new data for that date.
            For Each item In GlobalDates.Keys
                ' Only the first global date is visited (Exit For below). Each symbol gets an
                ' empty list of filled-in dates, and its raw value at that first date becomes the
                ' starting fill value. The indexer needs every symbol to hold that first date.
                For Each itemNewSeries As String In NewSerieses.Keys
                    Dim NewSeryesdates As New SortedList(Of DateTime, String)
                    NewSeriesesdates.Add(itemNewSeries, NewSeryesdates)
                    NewSeriesesValues.Add(itemNewSeries, NewSerieses(itemNewSeries)(item))
                Next
                Exit For
            Next

            ' The outer loop runs over dates and the inner loop over symbols, so each series gains
            ' exactly one point per global date, in the same order. This keeps the string X labels
            ' aligned across series.
            For Each itemGlobalDates In GlobalDates.Keys
                For Each itemNewSeries As String In NewSerieses.Keys
                    Dim SymbolDates As SortedList(Of DateTime, String) = NewSeriesesdates(itemNewSeries)
                    Dim t As New Series(itemNewSeries)
                    ' This branch adds the series when the chart has none of that name. After it
                    ' is added, the same symbol's later dates go to the Else branch.
                    If Chart1.Series.IndexOf(itemNewSeries) = -1 Then
                        Dim chrt As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series.Add(itemNewSeries)
                        chrt.ChartArea = Chart1.ChartAreas(0).Name
                        chrt.ChartType = SeriesChartType.Spline
                        chrt.BorderWidth = 2
                        chrt.Color = ChartColor(itemNewSeries)

                        Dim value As Double
                        ' Values are stored as strings and converted for the comparison and
                        ' arithmetic. The result is a fraction of the reference value: reference
                        ' 50 and raw 55 give (55-50)/50 = 0.1. A raw zero is plotted as 0.
                        If NewSerieses(itemNewSeries)(itemGlobalDates) <> 0 Then
                            value = (NewSerieses(itemNewSeries)(itemGlobalDates) - SymbolVSRefValue(itemNewSeries)) / SymbolVSRefValue(itemNewSeries)
                        Else
                            value = 0
                        End If

                        'we add either way : after the series zero if symbol doesn't have value for that date we add first value, if symbol has value we add the percentege difference from first value to the series zero
                        If SymbolPercentageFromFirstPoint.ContainsKey(itemNewSeries) Then SymbolPercentageFromFirstPoint.Remove(itemNewSeries)
                        ' Keeps the latest plotted value per symbol, so that a later date the
                        ' symbol lacks can repeat it.
                        SymbolPercentageFromFirstPoint.Add(itemNewSeries, value)

                        'prepare for adding new values (if any) to the other series
                        If Not NewSerieses(itemNewSeries).containskey(itemGlobalDates) Then SymbolDates.Add(itemGlobalDates, NewSerieses(itemNewSeries)(itemGlobalDates))
                        If NewSeriesesdates.ContainsKey(itemNewSeries) Then NewSeriesesdates(itemNewSeries) = SymbolDates Else NewSeriesesdates.Add(itemNewSeries, SymbolDates)

                        Dim formatted As String
                        ' Intraday resolutions label with date and time at a 45-degree angle.
                        ' Daily data over more than 180 days switches to month-and-year labels
                        ' with word wrap.
                        Select Case Me.Resolution
                            Case InnerPeriods._m1, InnerPeriods._m3, InnerPeriods._m5, InnerPeriods._m15, InnerPeriods._m30, InnerPeriods._H1
                                formatted = itemGlobalDates.ToString("dd/MM/yyyy H:mm")
                                Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45

                            Case InnerPeriods._D1
                                'check if there are more than 6 months, add wordwrap
                                If CDbl(Me.Period) > 180 Then
                                    Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45 Or DataVisualization.Charting.LabelAutoFitStyles.WordWrap
                                    ' The "y" standard format with the en-US culture gives a
                                    ' month-and-year pattern, which keeps long daily ranges
                                    ' readable.
                                    formatted = itemGlobalDates.ToString("y", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                                Else
                                    Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45
                                    formatted = itemGlobalDates.ToString("dd/MM/yyyy H:mm")
                                End If

                        End Select

                        chrt.Points.AddXY(formatted, value)
                    Else
                        Dim chrt As System.Windows.Forms.DataVisualization.Charting.Series = Chart1.Series(itemNewSeries)
                        'make the general calculation
                        Dim value As Double
                        ' When the symbol has this date, its fractional change is recomputed. When
                        ' it lacks the date, the last plotted value is repeated, so the line stays
                        ' flat across the gap.
                        If CType(NewSerieses(itemNewSeries), SortedList(Of DateTime, String)).ContainsKey(itemGlobalDates) Then
                            If NewSerieses(itemNewSeries)(itemGlobalDates) <> 0 Then
                                value = (NewSerieses(itemNewSeries)(itemGlobalDates) - SymbolVSRefValue(itemNewSeries)) / SymbolVSRefValue(itemNewSeries)
                            Else
                                value = 0
                            End If
                        Else
                            value = SymbolPercentageFromFirstPoint(itemNewSeries)
                        End If

                        'we add either way 
                        If SymbolPercentageFromFirstPoint.ContainsKey(itemNewSeries) Then SymbolPercentageFromFirstPoint.Remove(itemNewSeries)
                        SymbolPercentageFromFirstPoint.Add(itemNewSeries, value)

                        ' Forward-fills raw values. With raws 10 on d1, nothing on d2 and 12 on
                        ' d3, d2 is recorded as "10" in SymbolDates, while d3 replaces the carried
                        ' value with "12".
                        If Not NewSerieses(itemNewSeries).containskey(itemGlobalDates) Then SymbolDates.Add(itemGlobalDates, NewSeriesesValues(itemNewSeries)) Else NewSeriesesValues(itemNewSeries) = NewSerieses(itemNewSeries)(itemGlobalDates)

                        If NewSeriesesdates.ContainsKey(itemNewSeries) Then NewSeriesesdates(itemNewSeries) = SymbolDates Else NewSeriesesdates.Add(itemNewSeries, SymbolDates)

                        Dim formatted As String
                        Select Case Me.Resolution
                            Case InnerPeriods._m1, InnerPeriods._m3, InnerPeriods._m5, InnerPeriods._m15, InnerPeriods._m30, InnerPeriods._H1
                                formatted = itemGlobalDates.ToString("dd/MM/yyyy H:mm")
                                Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45

                            Case InnerPeriods._D1
                                'check if there are more than 6 months, add wordwrap
                                If CDbl(Me.Period) > 180 Then
                                    Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45 Or DataVisualization.Charting.LabelAutoFitStyles.WordWrap
                                    formatted = itemGlobalDates.ToString("y", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                                Else
                                    Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45
                                    formatted = itemGlobalDates.ToString("dd/MM/yyyy H:mm")
                                End If

                        End Select
                        chrt.Points.AddXY(formatted, value)
                    End If


                Next
                NumberOfPoints += NumberOfPoints
            Next

            'at this level we don't care about the itemGlobalDates, we added zero values where needed
            'so make sure that each other series has all the dates of the GlobalDates
            For Each itemNewSeries In NewSerieses.Keys
                ' Merges the filled-in dates back into NewSerieses. BKUpdateCalc_DoWork indexes
                ' every series at every global date and would throw on any date still missing.
                Dim SerieSDates = NewSeriesesdates(itemNewSeries)
                Dim SerieSLocal As SortedList(Of DateTime, String) = NewSerieses(itemNewSeries)
                For Each item In SerieSDates.Keys
                    If Not SerieSLocal.ContainsKey(item) Then
                        SerieSLocal.Add(item, SerieSDates(item))
                    End If
                Next
            Next
            ' ZoomReset(0) undoes every zoom level, so the rebuilt series are shown in full.
            Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset(0)
            Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset(0)
            ' The array has three slots. DoWork reads NewSerieses and GlobalDates from the form
            ' rather than from e.Argument.
            Dim args(2) As Object
            args(0) = DateCount
            args(1) = NewSerieses
            BKUpdateCalc.RunWorkerAsync(args)

        Catch ex As Exception
            Logger("COmpareChart", Now, "CompareCharts.UpdateSymbolData()- WorkerCompleted: " & ex.ToString)

        Finally
            ' Runs after a normal finish, the early Return and any logged exception alike.
            Cursor.Current = Cursors.Default
            SetPrimarySymbol()
            HideWaiting()
        End Try
    End Sub
    ''' <summary>
    ''' Marks the primary symbol's legend entry. It reposts itself with BeginInvoke when called off
    ''' the chart's thread.
    ''' </summary>
    Private Sub SetPrimarySymbol()
        If Chart1.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf SetPrimarySymbol))
            Return
        End If

        ' The correlation legends rewrite only the non-reference series, so this tag on Symbol1
        ' survives them.
        If Chart1.Series.IndexOf(Symbol1) <> -1 Then Chart1.Series(Symbol1).LegendText = Symbol1 & " [Primary]"
    End Sub
    ''' <summary>
    ''' Computes, per non-primary symbol, the Pearson correlation between its fractional-change
    ''' series and Symbol1's, over all GlobalDates. The result is returned as a name-to-coefficient
    ''' dictionary.
    ''' </summary>
    Private Sub BKUpdateCalc_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BKUpdateCalc.DoWork
        Try
            Dim sumX As New Dictionary(Of String, Double)
            Dim sumX2 As New Dictionary(Of String, Double)
            Dim sumY As New Dictionary(Of String, Double)
            Dim sumY2 As New Dictionary(Of String, Double)
            Dim sumXY As New Dictionary(Of String, Double)
            Dim SymbolVSRefValue As New Dictionary(Of String, Double)
            Dim refSymbol As String
            ' A symbol's reference value is its first non-zero entry in date order, since
            ' SortedList enumerates keys ascending. Val parses the string, and both branches stop
            ' at that first entry.
            For Each item In NewSerieses.Keys
                For Each key In NewSerieses(item).Keys
                    If NewSerieses(item)(key) <> 0 Then
                        If Not SymbolVSRefValue.ContainsKey(item) Then
                            SymbolVSRefValue.Add(CStr(item), Val(NewSerieses(item)(key)))
                            Exit For
                        Else
                            SymbolVSRefValue(CStr(item)) = Val(NewSerieses(item)(key))
                            Exit For
                        End If
                    End If
                Next
            Next

            ' Runs for the first date only. refSymbol is set only when Symbol1 is a key of
            ' NewSerieses; otherwise it stays Nothing, sumX.Add throws, the exception is logged
            ' and e.Result is left unset.
            For Each item In GlobalDates.Keys
                For Each itemNewSeries As String In NewSerieses.Keys
                    If itemNewSeries = Symbol1 Then
                        Dim SymbolDates As SortedList(Of DateTime, String) = NewSerieses(itemNewSeries)
                        refSymbol = itemNewSeries
                    End If
                    sumY.Add(itemNewSeries, 0)
                    sumY2.Add(itemNewSeries, 0)
                    sumXY.Add(itemNewSeries, 0)
                Next
                Exit For
            Next
            Dim VY As New Dictionary(Of String, Double)
            Dim sXY As New Dictionary(Of String, Double)
            Dim Correlation As New Dictionary(Of String, Double)
            Dim sumYNewSri As New Dictionary(Of String, Double)
            Dim sumY2NewSri As New Dictionary(Of String, Double)
            Dim sumXYNewSri As New Dictionary(Of String, Double)

            sumX.Add(refSymbol, 0)
            sumX2.Add(refSymbol, 0)
            ' X is the reference symbol's fractional change at each global date. Sums of X and X²
            ' feed its mean and variance.
            For Each itemGlobalDates In GlobalDates.Keys
                Dim Val As Double = (NewSerieses(refSymbol)(itemGlobalDates) - SymbolVSRefValue(refSymbol)) / SymbolVSRefValue(refSymbol)
                sumX(refSymbol) += Val
                sumX2(refSymbol) += Val * Val
            Next

            ' Y is each other symbol's fractional change on the same date. Sums of Y, Y² and X·Y
            ' are kept per symbol.
            For Each itemGlobalDates In GlobalDates.Keys
                For Each itemNewSeries As String In NewSerieses.Keys
                    If itemNewSeries <> refSymbol Then
                        Dim valComp As Double = (NewSerieses(itemNewSeries)(itemGlobalDates) - SymbolVSRefValue(itemNewSeries)) / SymbolVSRefValue(itemNewSeries)
                        Dim valRef As Double = (NewSerieses(refSymbol)(itemGlobalDates) - SymbolVSRefValue(refSymbol)) / SymbolVSRefValue(refSymbol)
                        sumY(itemNewSeries) += valComp
                        sumY2(itemNewSeries) += valComp * valComp
                        sumXY(itemNewSeries) += valRef * valComp
                    End If
                Next
            Next

            Dim avgX As Double = sumX(refSymbol) / GlobalDates.Count
            ' Population variance, taken as the mean of the squares minus the square of the mean.
            Dim VX As Double = sumX2(refSymbol) / GlobalDates.Count - avgX * avgX

            For Each itemNewSeries In NewSerieses.Keys
                If Not itemNewSeries = refSymbol Then
                    sumYNewSri.Add(itemNewSeries, sumY(itemNewSeries) / GlobalDates.Count)
                    sumY2NewSri.Add(itemNewSeries, sumY2(itemNewSeries) / GlobalDates.Count)
                    sumXYNewSri.Add(itemNewSeries, sumXY(itemNewSeries) / GlobalDates.Count)
                    VY.Add(itemNewSeries, sumY2NewSri(itemNewSeries) - sumYNewSri(itemNewSeries) * sumYNewSri(itemNewSeries))
                    sXY.Add(itemNewSeries, sumXYNewSri(itemNewSeries) - avgX * sumYNewSri(itemNewSeries))
                    ' With X = 0, 0.1, 0.2 and Y = 0, 0.2, 0.4: VX ≈ 0.00667, VY ≈ 0.02667 and sXY
                    ' ≈ 0.01333. So r = 0.01333 / √(0.000178) = 1. A constant series has zero
                    ' variance, and the Double division then yields NaN rather than throwing.
                    Correlation.Add(itemNewSeries, sXY(itemNewSeries) / Math.Sqrt(VX * VY(itemNewSeries)))
                End If
            Next
            ' The dictionary holds only the compared symbols, never refSymbol.
            e.Result = Correlation
        Catch ex As Exception
            Logger("COmpareChart", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes each coefficient into its series' legend and clears the Updating flag.
    ''' </summary>
    Private Sub BKUpdateCalc_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BKUpdateCalc.RunWorkerCompleted
        Try
            ' When called off the chart's thread, it reposts itself with the same arguments and
            ' does nothing else here.
            If Chart1.InvokeRequired Then
                Chart1.BeginInvoke(New WorkerDelegate(AddressOf BKUpdateCalc_RunWorkerCompleted), sender, e)
            Else
                Dim f As Dictionary(Of String, Double) = e.Result
                For Each item In f.Keys
                    ' Rounds to two places, so a coefficient of 0.8734 shows as "name (0.87)".
                    Chart1.Series(item).LegendText = item & " (" & Math.Round(f(item), 2) & ")"
                Next
            End If
        Catch ex As Exception
            Logger("COmpareChart", Now, "BKUpdateCalc_RunWorkerCompleted: " & ex.ToString)

        Finally
            ' Finally also runs on the reposting path, so Updating is cleared before the reposted
            ' call updates the legends.
            Cursor.Current = Cursors.Default
            Updating = False
        End Try
    End Sub
    Private Sub test()
        Dim tsk As New Task(Sub()

                            End Sub)

        tsk.ContinueWith(Sub(continuation)
                         End Sub)

        TaskScheduler.FromCurrentSynchronizationContext()

        tsk.Start()

    End Sub
    ''' <summary>
    ''' Thins the X axis to about twelve labels and grid lines when the first series has more than
    ''' twelve points. It runs synchronously on the chart's thread through Invoke.
    ''' </summary>
    Private Sub FixLabels()
        Try
            If Chart1.InvokeRequired Then
                Chart1.Invoke(New Action(AddressOf FixLabels))
                Return
            End If

            Dim POintsCount As Integer = Chart1.Series(0).Points.Count


            If POintsCount > 12 Then
                ' For 60 points the interval is 5, so every fifth category gets a label. Thirty
                ' points give a fractional interval of 2.5.
                Dim intrval As Double = POintsCount / 12
                Chart1.ChartAreas(0).AxisX.IntervalType = DateTimeIntervalType.Number
                Chart1.ChartAreas(0).AxisX.IntervalAutoMode = IntervalAutoMode.VariableCount

                ' Application.DoEvents processes pending window messages between the axis changes.
                Application.DoEvents()
                Chart1.ChartAreas(0).AxisX.LabelStyle.Enabled = True
                Chart1.ChartAreas(0).AxisX.LabelStyle.Interval = intrval

                Application.DoEvents()
                Chart1.ChartAreas(0).AxisX.MinorGrid.Enabled = True
                Chart1.ChartAreas(0).AxisX.MinorGrid.LineColor = Drawing.Color.LightGray
                Chart1.ChartAreas(0).AxisX.MinorGrid.Interval = intrval

                Application.DoEvents()
                Chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = True
                Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Drawing.Color.LightGray
                Chart1.ChartAreas(0).AxisX.MajorGrid.Interval = intrval

                Application.DoEvents()
                Chart1.ChartAreas(0).AxisX.Interval = intrval

                Application.DoEvents()
            End If
        Catch ex As Exception
            Logger("COmpareChart", Now, "FixLabels: " & ex.ToString)

        End Try
    End Sub


End Class
