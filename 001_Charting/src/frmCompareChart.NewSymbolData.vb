' Adds a symbol to the comparison chart and removes symbols from it. GetNewSymbolData passes the
' symbol, period, resolution and a caller object to the BKWorkerGetNewChart background worker.
' When that worker completes, the handler deletes every plotted series and redraws all symbols in
' NewSerieses across the shared GlobalDates timeline, plotting each one's change from its
' reference value in SymbolVSRefValue. It then registers the new symbol's colour, list entries and
' name, and starts BKUpdateCalc. The form-level collections SeriesList, NewSerieses, ChartColor,
' UsedColors and AvailableColors have to stay in step, because the redraw reads every symbol from
' them and the remove handler takes a symbol out of several of them at once.
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Globalization

Partial Public Class frmCompareChart
    Inherits System.Windows.Forms.Form


#Region "Variables Declaration"
    'All variables/Defination

#End Region


    'Adds new symbol by initializing a thread/Worker.
    Public Sub GetNewSymbolData(ByVal NewTicID As String, ByVal period As String, ByVal resolution As InnerPeriods, MasterP As Object)
        ' The worker receives a five-slot array holding the symbol, period, resolution, the
        ' caller's object and an empty last slot; the completion handler reads the symbol, a
        ' reference value and a company name from e.Result at indexes 0, 1 and 2.
        Try
            ShowWaiting()
            BKWorkerGetNewChart.RunWorkerAsync(New Object() {NewTicID, period, resolution, MasterP, Nothing})
        Catch ex As Exception
            ' RunWorkerAsync throws while the worker is still busy; this catch only restores the
            ' cursor and clears Updating, with no message, so a second add during a load is
            ' dropped quietly.
            Cursor.Current = Cursors.Default
            Updating = False
        End Try
    End Sub
  
    Private Sub BKWorkerGetNewChart_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BKWorkerGetNewChart.RunWorkerCompleted
        Try
            ' Re-enters itself on the chart's thread through Invoke, since every step below
            ' touches chart and toolbar controls.
            If Chart1.InvokeRequired Then
                Dim d As New WorkerDone(AddressOf BKWorkerGetNewChart_RunWorkerCompleted)
                Chart1.Invoke(d, New Object() {sender, e})
            Else
                Dim arg As Object = e.Result
                Dim TicID As String = arg(0)
                Dim SerializedPrices As SortedList(Of Date, String) = NewSerieses.Item(TicID)
                Dim RefernceValue As Double = arg(1)
                Dim SymbolCompanyName As String = arg(2).ToString

                ' Remembers the colour of every listed symbol and then deletes its series, so old
                ' and new series are all rebuilt below from NewSerieses on the same timeline with
                ' their colours kept; the new symbol takes SColor.
                ChartColor.Clear()
                For Each SymbolKey As String In SeriesList.Keys()
                    ChartColor.Add(SymbolKey, Chart1.Series(SymbolKey).Color)
                    RemoveToUpdate(SymbolKey)
                Next

                ChartColor.Add(TicID, SColor)

                Chart1.DataSource = Nothing
                Dim PriceCount As Integer = GlobalDates.Count
                FirstToUpdate = True
                Dim Increament As Integer = 0
                'if both are not 1st point/value then take N/1st N
                Dim SymbolVsFirstValue = New Dictionary(Of String, Double)()
                Dim dicts As Dictionary(Of String, SortedList(Of Date, String)) = New Dictionary(Of String, SortedList(Of Date, String))()
                Dim SSeh As Dictionary(Of String, String) = New Dictionary(Of String, String)()

                'Preparing Initial Empty Values
                For Each k As Date In GlobalDates.Keys
                    For Each Sym As String In NewSerieses.Keys
                        Dim newList = New SortedList(Of Date, String)()
                        dicts.Add(Sym, newList)
                        SSeh.Add(Sym, NewSerieses.Item(Sym)(k))
                    Next
                    Exit For
                Next

                'FillingPoints
                For Each Timestamp As Date In GlobalDates.Keys
                    For Each Sym As String In NewSerieses.Keys
                        Dim NewPoints As SortedList(Of Date, String) = dicts.Item(Sym)
                        Dim s As New Series(Sym)


                        ' A missing series means this is the symbol's first date in the loop,
                        ' because all series were removed above; it is created as a 2-pixel spline
                        ' in its remembered colour.
                        If Chart1.Series.IndexOf(Sym) = -1 Then
                            s = Chart1.Series.Add(Sym)
                            s.ChartArea = Chart1.ChartAreas(0).Name
                            s.ChartType = SeriesChartType.Spline
                            s.BorderWidth = 2
                            s.Color = ChartColor.Item(Sym)
                            Dim UpdatedPriceRecieved As Double
                            ' The plotted value is a fraction, not a percentage: a price of 110
                            ' against a reference of 100 gives (110 - 100) / 100 = 0.1, and a zero
                            ' price is plotted as 0.
                            If NewSerieses.Item(Sym)(Timestamp) <> 0 Then
                                UpdatedPriceRecieved = ((NewSerieses.Item(Sym)(Timestamp) - SymbolVSRefValue.Item(Sym)) / SymbolVSRefValue.Item(Sym))
                            Else
                                UpdatedPriceRecieved = 0D
                            End If

                            ' SymbolVsFirstValue holds the last value plotted for each symbol,
                            ' which the branch below reuses for dates on which the symbol has no
                            ' price.
                            If SymbolVsFirstValue.ContainsKey(Sym) Then
                                SymbolVsFirstValue.Remove(Sym)
                            End If

                            SymbolVsFirstValue.Add(Sym, UpdatedPriceRecieved)
                            If Not NewSerieses.Item(Sym).containskey(Timestamp) Then
                                NewPoints.Add(Timestamp, NewSerieses.Item(Sym)(Timestamp))
                            End If

                            If dicts.ContainsKey(Sym) Then
                                dicts.Item(Sym) = NewPoints
                            Else
                                dicts.Add(Sym, NewPoints)
                            End If

                            Dim TimestampInString As String

                            ' Resolution and Period are read from the form here. Intraday
                            ' resolutions label points with date and time; daily data with Period
                            ' above 180 uses the en-US month-name-and-year pattern with word wrap.
                            Select Case Resolution

                                Case InnerPeriods._SEC1,
                                     InnerPeriods._MIN1,
                                     InnerPeriods._MIN5,
                                     InnerPeriods._MIN15,
                                     InnerPeriods._MIN30,
                                     InnerPeriods._H1
                                    Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = LabelAutoFitStyles.LabelsAngleStep45
                                    TimestampInString = Timestamp.ToString("dd/MM/yyyy H:mm")
                                Case InnerPeriods._D1
                                    If Period > 180 Then
                                        Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = LabelAutoFitStyles.LabelsAngleStep45 Or LabelAutoFitStyles.WordWrap
                                        TimestampInString = Timestamp.ToString("y", CultureInfo.GetCultureInfo("en-US"))
                                    Else
                                        Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = LabelAutoFitStyles.LabelsAngleStep45
                                        TimestampInString = Timestamp.ToString("dd/MM/yyyy H:mm")
                                    End If
                            End Select

                            ' The X value is a string, so the chart spaces points by their order
                            ' rather than by the time between them.
                            s.Points.AddXY(TimestampInString, UpdatedPriceRecieved)
                        Else
                            s = Chart1.Series.Item(Sym)
                            Dim UpdatedPriceRecieved As Double
                            ' Dates missing from this symbol repeat its previous plotted value:
                            ' with dates d1, d2, d3, prices 100 at d1 and 120 at d3, and a
                            ' reference of 100, the points are 0, 0, 0.2.
                            If CType(NewSerieses.Item(Sym), SortedList(Of Date, String)).ContainsKey(Timestamp) Then
                                If NewSerieses.Item(Sym)(Timestamp) <> 0 Then
                                    UpdatedPriceRecieved = ((NewSerieses.Item(Sym)(Timestamp) - SymbolVSRefValue.Item(Sym)) / SymbolVSRefValue.Item(Sym))
                                Else
                                    UpdatedPriceRecieved = 0D
                                End If
                            Else
                                UpdatedPriceRecieved = SymbolVsFirstValue.Item(Sym)
                            End If

                            If SymbolVsFirstValue.ContainsKey(Sym) Then
                                SymbolVsFirstValue.Remove(Sym)
                            End If
                            SymbolVsFirstValue.Add(Sym, UpdatedPriceRecieved)
                            ' The raw price is carried forward the same way: a missing date stores
                            ' the last known price string from SSeh in the gap list, and a present
                            ' date updates SSeh to that price.
                            If Not NewSerieses.Item(Sym).containskey(Timestamp) Then
                                NewPoints.Add(Timestamp, SSeh.Item(Sym))
                            Else
                                SSeh.Item(Sym) = NewSerieses.Item(Sym)(Timestamp)
                            End If


                            If dicts.ContainsKey(Sym) Then
                                dicts.Item(Sym) = NewPoints
                            Else
                                dicts.Add(Sym, NewPoints)
                            End If

                            Dim TimestampInString As String

                            Select Case Resolution

                                Case InnerPeriods._SEC1,
                                     InnerPeriods._MIN1,
                                     InnerPeriods._MIN5,
                                     InnerPeriods._MIN15,
                                     InnerPeriods._MIN30,
                                     InnerPeriods._H1
                                    Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = LabelAutoFitStyles.LabelsAngleStep45
                                    TimestampInString = Timestamp.ToString("dd/MM/yyyy H:mm")
                                Case InnerPeriods._D1
                                    If Period > 180 Then
                                        Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = LabelAutoFitStyles.LabelsAngleStep45 Or LabelAutoFitStyles.WordWrap
                                        TimestampInString = Timestamp.ToString("y", CultureInfo.GetCultureInfo("en-US"))
                                    Else
                                        Chart1.ChartAreas(0).AxisX.LabelAutoFitStyle = LabelAutoFitStyles.LabelsAngleStep45
                                        TimestampInString = Timestamp.ToString("dd/MM/yyyy H:mm")
                                    End If
                            End Select
                            s.Points.AddXY(TimestampInString, UpdatedPriceRecieved)

                        End If
                    Next

                    Increament = Increament + Increament
                Next

                ' Copies the filled-in gap prices back into NewSerieses, adding only dates the
                ' symbol lacked, so that afterwards each symbol holds a price for every
                ' GlobalDates date.
                For Each SymbolKey In NewSerieses.Keys
                    Dim OldPoints As SortedList(Of Date, String) = dicts.Item(SymbolKey)
                    Dim NewPoints As SortedList(Of Date, String) = NewSerieses.Item(SymbolKey)

                    For Each ts As Date In OldPoints.Keys
                        If Not NewPoints.ContainsKey(ts) Then
                            NewPoints.Add(ts, OldPoints.Item(ts))
                        End If
                    Next
                Next

                ' The colour leaves the free pool only after drawing succeeded; an exception
                ' earlier leaves SColor available.
                UsedColors.Add(SColor)
                AvailableColors.Remove(SColor)

                ' The check-combo item is created with the index it will occupy, which is the
                ' count before adding, and that same index is then used to tick it.
                TLCRemoveSeries.Items.Add(TicID)
                Dim I As Integer = ToolStripCheckComboList.Items.Count
                Dim Cbox As New CCBoxItem(TicID, I)
                ToolStripCheckComboList.Items().Add(Cbox)
                ToolStripCheckComboList.SetItemCheckState(I, CheckState.Checked)
                ' With the symbol now in SeriesList, the next redraw reads its colour back from
                ' its chart series like the others.
                SeriesList.Add(TicID, SymbolCompanyName)

                Dim NewSeriesInfo As Object() = New Object() {TicID, Nothing, Nothing}
                NewSeriesInfo(1) = SerializedPrices
                ' Starts the follow-up calculation worker once the chart and lists include the new
                ' symbol.
                BKUpdateCalc.RunWorkerAsync()
            End If
        Catch ex As Exception
            ' A worker that left no result (a symbol with no data, already reported) gets no box here.
            If e.Result IsNot Nothing Then MsgBox("CompareCharts.BKWorkerGetNewChart_RunWorkerCompleted(): " + ex.ToString)
        Finally
            ' Runs whether or not the redraw succeeded, so the waiting indicator shown by
            ' GetNewSymbolData is cleared either way.
            HideWaiting()
        End Try
    End Sub

    Private Sub CorrectError(ByVal DataErr As Boolean, ByVal Symbolx As String)

        Try

            ' Only a reported data error removes the symbol's series, and any failure is
            ' swallowed; Exit For stops the scan once the collection has shrunk, so the loop never
            ' reads past its new end.
            If DataErr = True Then
                Try

                        For i As Integer = 0 To Chart1.Series.Count - 1
                            If Chart1.Series(i).Name = Symbolx Then
                                Chart1.Series.Remove(Chart1.Series(Symbolx))
                                Exit For
                            End If
                        Next

                    Catch ex As Exception

                    End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TLCRemoveSeries_Leave(sender As Object, e As EventArgs) Handles TLCRemoveSeries.Leave
        'Removes series when user selects from comobobox
        Try
            ' Removal only happens while more than two series are shown, so this handler never
            ' leaves fewer than two.
            If Chart1.Series.Count > 2 Then
                Try
                    For i As Integer = 0 To Chart1.Series.Count - 1

                        ' The colour goes back to the free pool and the name leaves SeriesList,
                        ' NewSerieses and the removal list before the series itself is deleted,
                        ' because those steps read it through Chart1.Series(i).
                        If Chart1.Series(i).Name = TLCRemoveSeries.Text Then
                            UsedColors.Remove(Chart1.Series(i).Color)
                            AvailableColors.Add(Chart1.Series(i).Color)
                            SeriesList.Remove(Chart1.Series(i).Name)
                            NewSerieses.Remove(Chart1.Series(i).Name)
                            TLCRemoveSeries.Items.Remove(TLCRemoveSeries.Text)
                            Chart1.Series.Remove(Chart1.Series(i))
                            NumberOfSeries -= 1
                            Exit For
                        End If
                    Next
                Catch ex As Exception

                End Try
            End If
            ' The picked name is cleared on every leave, whether or not a series matched.
            TLCRemoveSeries.Text = ""
        Catch ex As Exception
        End Try
    End Sub

    Public Sub RemoveToUpdate(ByVal SymbolX As String)
        ' Looking up a name that has no series fails, and the empty Catch makes that a no-op, so
        ' the redraw can pass any listed symbol.
        Try
            Chart1.Series.Remove(Chart1.Series(SymbolX))
        Catch ex As Exception
        End Try
    End Sub


#Region "BackgroundLoader_Stuff"

    Public Sub UpdateSymbolData(ByVal resolution As InnerPeriods, MasterP As ToolStripButton)

        ' The loader worker gets the resolution, the caller's button and an empty third slot; if
        ' the worker is still busy, RunWorkerAsync throws, and the catch shows the error and
        ' resets the cursor and Updating.
        Try
            BKWorkerLoader.RunWorkerAsync(New Object() {resolution, MasterP, Nothing})
        Catch ex As Exception
            MsgBox("CompareCharts.UpdateSymbolData(): " + ex.ToString)
            Cursor.Current = Cursors.Default
            Updating = False
        End Try
    End Sub

#End Region


End Class
