' Downloads price rows for one symbol on a background worker, parses them into a date-keyed series
' and lines that series up with the other compared series before returning a small result array.
' The code reads and changes form-level state directly: GlobalDates is the set of dates seen so
' far, TempGDates maps each newly seen date to the date before it, and NewSerieses holds one
' sorted series per symbol, stored under SelectedSymbol. It also updates SymbolVSRefValue and the
' HasNewDates, SeriesFailedToUpdate and NumberOfSeries values. Control runs in this order:
' download, parse by resolution, store the series, record its first value, fill gaps across
' series, drop dates missing from every series, then set e.Result. These collections are written
' from the worker thread and are only settled once the work ends.
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports ModulusFE.StockChartX
Imports Indicators
Imports StockChartXCoreLib
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary
Partial Public Class frmCompareChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every exception is swallowed by the outer handler, so a failure at any step ends the work
    ''' with e.Result left as Nothing and with some shared collections possibly half-updated.
    ''' </summary>
    Private Sub BKWorkerGetNewChart_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BKWorkerGetNewChart.DoWork
        Try
            ' e.Argument is read as an indexed sequence: symbol id, a period id, an InnerPeriods
            ' value and an object whose Tag names the lookback span.
            Dim symbolid As String = e.Argument(0)
            Dim periodid As String = e.Argument(1)
            Dim innerperiod As InnerPeriods = e.Argument(2)
            Dim period As String
            Dim days As String
            Dim PrevTime As DateTime
            Dim BlankT As DateTime

            ' Maps the lookback label to a day count. days is a String, so numeric values are
            ' converted. A Tag that matches no case leaves days as Nothing, and the query then
            ' carries an empty days value.
            Select Case e.Argument(3).Tag
                Case "2 Years"
                    days = 730
                Case "1 Year"
                    days = "365"
                Case "6 Months"
                    days = 180
                Case "3 Months"
                    days = 90
                Case "30 Day" : days = "30"
                Case "5 Days" : days = "5"
                Case "2 Days" : days = "2"
                Case "1 Day" : days = "1"
            End Select

            ' Maps the resolution to the code sent in the query. An unmatched value leaves period
            ' as Nothing in the same way.
            Select Case innerperiod
                Case InnerPeriods._D1
                    period = "D1"
                Case InnerPeriods._H4
                    period = "H4"
                Case InnerPeriods._1H
                    period = "H1"
                Case InnerPeriods._30M
                    period = "M30"
                Case InnerPeriods._15M
                    period = "M15"
                Case InnerPeriods._M5
                    period = "M5"
                Case InnerPeriods._1M
                    period = "M1"
            End Select


            ' Requests at most 2500 rows for the symbol, span and resolution.
            Dim data As String = ChartMaster.GetSKPage(ChartMaster.TheServerPath & "/api/ChartDataAPI2.php" & Chr(63) & "ticker_id=" & symbolid & "&days=" & days & "&resolution=" & period & "&limit=2500", False, "", 0, "", "", "")

            ' An empty response undoes the selection instead of adding a series. NumberOfSeries is
            ' decremented and no result is set.
            If data.Length = 0 Then
                ' The combo box belongs to the UI thread, so its text is cleared through Invoke
                ' rather than from the worker thread.
                Me.Invoke(New MethodInvoker(Sub() ToolStripUltraCombo.cbSymbols.Text = ""))
                Dim ex As KeyEventArgs = New KeyEventArgs(Keys.OemMinus)
                TryFixSymbols(ex)
                System.Windows.Forms.MessageBox.Show("Symbol: " & SelectedSymbol & " has no data.", "Compare Chart", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                NumberOfSeries -= 1
                Exit Sub
            End If

            ' These are reset before the line-count check, so even a failed parse leaves
            ' HasNewDates False and TempGDates empty.
            HasNewDates = False
            Dim ds As New SortedList(Of DateTime, String)
            TempGDates.Clear()

            Select Case innerperiod
                Case InnerPeriods._D1
                    ' Daily rows are parsed here, and the response is split into lines.
                    Dim dataLines As List(Of String) = data.Split(Chr(13)).ToList

                    ' A response with fewer than three lines marks the update as failed and leaves
                    ' NewSerieses unchanged.
                    If dataLines.Count < 3 Then
                        SeriesFailedToUpdate = True
                        Exit Sub
                    End If

                    For iD As Integer = 0 To dataLines.Count - 1
                        Dim oneLine() As String = dataLines(iD).Split(",")

                        ' Only lines with at least six comma-separated fields are used. Field 0
                        ' holds the date and field 4 is the value stored.
                        If oneLine.Length >= 6 Then
                            Try
                                ' The daily date is expected as year.month.day. A malformed line
                                ' throws inside the inner Try and is skipped.
                                Dim dateItems() As String = oneLine(0).Split(".")

                                Dim adate As New DateTime(CInt(dateItems(0)), CInt(dateItems(1)), CInt(dateItems(2)))
                                ' Add throws on a repeated date. The rest of that line is then
                                ' skipped, including the GlobalDates update and PrevTime, so the
                                ' first row for a date wins.
                                ds.Add(adate, oneLine(4))

                                ' A date not yet in GlobalDates is new to the chart. TempGDates
                                ' records which date preceded it in this response.
                                If GlobalDates.ContainsKey(adate) = False Then
                                    GlobalDates.Add(adate, "")

                                    ' In the daily path only the first new date maps to itself,
                                    ' even if older dates came before it. For example, with rows
                                    ' Jan 1, Jan 2, Jan 3 where only Jan 3 is new, the entry is
                                    ' Jan 3 → Jan 3.
                                    If TempGDates.Count = 0 Then
                                        TempGDates.Add(adate, adate)
                                    Else
                                        TempGDates.Add(adate, PrevTime)
                                    End If

                                    HasNewDates = True
                                End If

                                ' PrevTime advances on every parsed line, not only on new dates.
                                PrevTime = adate
                            Catch ex As Exception
                            End Try
                        End If
                    Next
                Case InnerPeriods._H4, InnerPeriods._1H, InnerPeriods._30M, InnerPeriods._15M, InnerPeriods._M5, InnerPeriods._1M
                    ' Intraday rows follow the same failure rule as daily rows.
                    Dim dataLines As List(Of String) = data.Split(Chr(13)).ToList

                    If dataLines.Count < 3 Then
                        SeriesFailedToUpdate = True
                        Exit Sub
                    End If

                    For iD As Integer = 0 To dataLines.Count - 1
                        Dim oneLine() As String = dataLines(iD).Split(",")

                        ' Field 0 is expected as "year-month-day hour:minute:second.fraction". The
                        ' seconds must contain a '.' part. Here there is no inner Try, so a
                        ' malformed line throws to the outer handler and ends the whole run.
                        If oneLine.Length >= 6 Then
                            Dim datePart() As String = oneLine(0).Split(" ")
                            Dim dateSubParts() As String = datePart(0).Split("-")
                            Dim timeSubParts() As String = datePart(1).Split(":")
                            Dim millipart() As String = timeSubParts(2).Split(".")

                            ' The fraction after the '.' is passed as the millisecond argument.
                            Dim adate As New DateTime(CInt(dateSubParts(0)), CInt(dateSubParts(1)), CInt(dateSubParts(2)), CInt(timeSubParts(0)), CInt(timeSubParts(1)), CInt(millipart(0)), CInt(millipart(1)))

                            ' Unlike the daily path, GlobalDates and TempGDates are updated before
                            ' the value is added. A repeated timestamp is therefore still
                            ' registered once.
                            If GlobalDates.ContainsKey(adate) = False Then
                                GlobalDates.Add(adate, "")

                                ' Here a new date maps to itself only while no earlier line has
                                ' been parsed. In the Jan 1, Jan 2, Jan 3 example, Jan 3 maps to
                                ' Jan 2.
                                If PrevTime = BlankT Then
                                    TempGDates.Add(adate, adate)
                                Else
                                    TempGDates.Add(adate, PrevTime)
                                End If

                                HasNewDates = True
                            End If

                            ' A repeated timestamp keeps its first value, and the duplicate is
                            ' ignored.
                            Try
                                ds.Add(adate, oneLine(4))
                            Catch ex As Exception
                            End Try

                            PrevTime = adate
                        End If
                    Next
            End Select

            Dim gooddate As New List(Of DateTime)
            Dim baddate As New List(Of DateTime)

            ' The parsed series replaces any earlier series under SelectedSymbol, not under
            ' symbolid.
            If NewSerieses.ContainsKey(SelectedSymbol) Then
                NewSerieses.Remove(SelectedSymbol)
                NewSerieses.Add(SelectedSymbol, ds)
            Else
                NewSerieses.Add(SelectedSymbol, ds)
            End If

            Dim ttt As DateTime
            Dim fFirstValue As Double

            ' SortedList enumerates in ascending date order, so this reads only the earliest row.
            ' If ds is empty, fFirstValue stays 0 and SymbolVSRefValue is not touched.
            For Each ttt In ds.Keys
                ' The stored String is converted implicitly to Double here, and with Val for the
                ' reference value.
                fFirstValue = ds(ttt)

                If SymbolVSRefValue.ContainsKey(SelectedSymbol) = True Then
                    SymbolVSRefValue(SelectedSymbol) = Val(ds(ttt))
                Else
                    SymbolVSRefValue.Add(SelectedSymbol, Val(ds(ttt)))
                End If

                Exit For
            Next

            Dim absentDates As New List(Of DateTime)
            ' Snapshots the symbol keys so each series can be addressed by position in the
            ' collection's enumeration order.
            Dim thekeys As New List(Of String)

            For Each f In NewSerieses.Keys
                thekeys.Add(f)
            Next

            Dim bigggggger As DateTime

            ' Starts the "previous date" cursor at the first key GlobalDates enumerates. On the
            ' first pass it therefore equals d, and a series missing d gets 0 instead of a carried
            ' value.
            For Each bigggggger In GlobalDates.Keys
                Exit For
            Next

            ' Walks GlobalDates and fills missing dates in each series. Exit For leaves this whole
            ' loop at the first date present in every series, so only dates before it are filled.
            ' With one series, or more than five, no case matches and nothing is filled.
            For Each d In GlobalDates.Keys
                Select Case NewSerieses.Count
                    Case 2
                        ' For two series, each line below handles one of four presence patterns
                        ' for d.
                        If NewSerieses(thekeys(1)).containskey(d) And NewSerieses(thekeys(0)).containskey(d) Then
                            Exit For
                        ElseIf Not NewSerieses(thekeys(1)).containskey(d) And NewSerieses(thekeys(0)).containskey(d) Then
                            If NewSerieses(thekeys(1)).ContainsKey(bigggggger) AndAlso NewSerieses(thekeys(1))(bigggggger) <> 0 Then
                                NewSerieses(thekeys(1)).Add(d, NewSerieses(thekeys(1))(bigggggger))
                            Else
                                NewSerieses(thekeys(1)).Add(d, 0)
                            End If
                        ElseIf NewSerieses(thekeys(1)).containskey(d) And Not (NewSerieses(thekeys(0)).containskey(d)) Then
                            If NewSerieses(thekeys(0)).ContainsKey(bigggggger) AndAlso NewSerieses(thekeys(0))(bigggggger) <> 0 Then
                                NewSerieses(thekeys(0)).Add(d, NewSerieses(thekeys(0))(bigggggger))
                            Else
                                NewSerieses(thekeys(0)).Add(d, 0)
                            End If
                        Else
                            ' A date in neither series is queued for removal from GlobalDates and
                            ' from every series. This happens only in the two-series case.
                            absentDates.Add(d)
                        End If
                    Case 3
                        ' With three or more series, each one missing d is filled on its own. If
                        ' the previous date holds 0, nothing is added, unlike the two-series case,
                        ' which adds 0.
                        If (NewSerieses(thekeys(0)).containskey(d) And NewSerieses(thekeys(1)).containskey(d) And NewSerieses(thekeys(2)).containskey(d)) Then
                            Exit For
                        Else
                            If Not NewSerieses(thekeys(1)).containskey(d) Then
                                ' A series with no value at the previous date gets 0. A date
                                ' missing from all series is filled rather than removed.
                                If NewSerieses(thekeys(1)).containsKey(bigggggger) Then
                                    If (NewSerieses(thekeys(1))(bigggggger) <> 0) Then
                                        NewSerieses(thekeys(1)).Add(d, NewSerieses(thekeys(1))(bigggggger))
                                    End If
                                Else
                                    NewSerieses(thekeys(1)).Add(d, 0)
                                End If

                            End If

                            If (Not NewSerieses(thekeys(2)).containskey(d)) Then
                                If NewSerieses(thekeys(2)).containsKey(bigggggger) Then
                                    If (NewSerieses(thekeys(2))(bigggggger) <> 0) Then
                                        NewSerieses(thekeys(2)).Add(d, NewSerieses(thekeys(2))(bigggggger))
                                    End If
                                Else
                                    NewSerieses(thekeys(2)).Add(d, 0)
                                End If
                            End If

                            If (Not NewSerieses(thekeys(0)).containskey(d)) Then
                                If NewSerieses(thekeys(0)).containsKey(bigggggger) Then
                                    If (NewSerieses(thekeys(0))(bigggggger) <> 0) Then
                                        NewSerieses(thekeys(0)).Add(d, NewSerieses(thekeys(0))(bigggggger))
                                    End If
                                Else
                                    NewSerieses(thekeys(0)).Add(d, 0)
                                End If
                            End If
                        End If
                    ' Four series follow the same per-series rule as three.
                    Case 4
                        If (NewSerieses(thekeys(0)).containskey(d) And NewSerieses(thekeys(1)).containskey(d) And NewSerieses(thekeys(2)).containskey(d) And NewSerieses(thekeys(3)).containskey(d)) Then
                            Exit For
                        Else
                            If (Not NewSerieses(thekeys(1)).containskey(d)) Then
                                If (NewSerieses(thekeys(1)).containsKey(bigggggger)) Then
                                    If (NewSerieses(thekeys(1))(bigggggger) <> 0) Then
                                        NewSerieses(thekeys(1)).Add(d, NewSerieses(thekeys(1))(bigggggger))
                                    End If
                                Else
                                    NewSerieses(thekeys(1)).Add(d, 0)
                                End If
                            End If

                            If (Not NewSerieses(thekeys(2)).containskey(d)) Then
                                If (NewSerieses(thekeys(2)).containsKey(bigggggger)) Then
                                    If (NewSerieses(thekeys(2))(bigggggger) <> 0) Then
                                        NewSerieses(thekeys(2)).Add(d, NewSerieses(thekeys(2))(bigggggger))
                                    End If
                                Else
                                    NewSerieses(thekeys(2)).Add(d, 0)
                                End If
                            End If

                            If (Not NewSerieses(thekeys(0)).containskey(d)) Then
                                If (NewSerieses(thekeys(0)).containsKey(bigggggger)) Then
                                    If (NewSerieses(thekeys(0))(bigggggger) <> 0) Then
                                        NewSerieses(thekeys(0)).Add(d, NewSerieses(thekeys(0))(bigggggger))
                                    End If
                                Else
                                    NewSerieses(thekeys(0)).Add(d, 0)
                                End If
                            End If

                            If (Not NewSerieses(thekeys(3)).containskey(d)) Then
                                If (NewSerieses(thekeys(3)).containsKey(bigggggger)) Then
                                    If (NewSerieses(thekeys(3))(bigggggger) <> 0) Then
                                        NewSerieses(thekeys(3)).Add(d, NewSerieses(thekeys(3))(bigggggger))
                                    End If
                                Else
                                    NewSerieses(thekeys(3)).Add(d, 0)
                                End If
                            End If
                        End If
                    ' Five series follow the same per-series rule.
                    Case 5
                        If (NewSerieses(thekeys(0)).containskey(d) And NewSerieses(thekeys(1)).containskey(d) And NewSerieses(thekeys(2)).containskey(d) And NewSerieses(thekeys(3)).containskey(d) And NewSerieses(thekeys(4)).containskey(d)) Then
                            Exit For
                        Else
                            If (Not NewSerieses(thekeys(1)).containskey(d)) Then
                                If (NewSerieses(thekeys(1)).containsKey(bigggggger)) Then
                                    If (NewSerieses(thekeys(1))(bigggggger) <> 0) Then
                                        NewSerieses(thekeys(1)).Add(d, NewSerieses(thekeys(1))(bigggggger))
                                    End If
                                Else
                                    NewSerieses(thekeys(1)).Add(d, 0)
                                End If
                            End If

                            If (Not NewSerieses(thekeys(2)).containskey(d)) Then
                                If (NewSerieses(thekeys(2)).containsKey(bigggggger)) Then
                                    If (NewSerieses(thekeys(2))(bigggggger) <> 0) Then
                                        NewSerieses(thekeys(2)).Add(d, NewSerieses(thekeys(2))(bigggggger))
                                    End If
                                Else
                                    NewSerieses(thekeys(2)).Add(d, 0)
                                End If
                            End If

                            If (Not NewSerieses(thekeys(0)).containskey(d)) Then
                                If (NewSerieses(thekeys(0)).containsKey(bigggggger)) Then
                                    If (NewSerieses(thekeys(0))(bigggggger) <> 0) Then
                                        NewSerieses(thekeys(0)).Add(d, NewSerieses(thekeys(0))(bigggggger))
                                    End If
                                Else
                                    NewSerieses(thekeys(0)).Add(d, 0)
                                End If
                            End If

                            If (Not NewSerieses(thekeys(3)).containskey(d)) Then
                                If (NewSerieses(thekeys(3)).containsKey(bigggggger)) Then
                                    If (NewSerieses(thekeys(3))(bigggggger) <> 0) Then
                                        NewSerieses(thekeys(3)).Add(d, NewSerieses(thekeys(3))(bigggggger))
                                    End If
                                Else
                                    NewSerieses(thekeys(3)).Add(d, 0)
                                End If
                            End If

                            If (Not NewSerieses(thekeys(4)).containskey(d)) Then
                                If (NewSerieses(thekeys(4)).containsKey(bigggggger)) Then
                                    If (NewSerieses(thekeys(4))(bigggggger) <> 0) Then
                                        NewSerieses(thekeys(4)).Add(d, NewSerieses(thekeys(4))(bigggggger))
                                    End If
                                Else
                                    NewSerieses(thekeys(4)).Add(d, 0)
                                End If
                            End If
                        End If
                End Select

                ' Moves the cursor so the next date carries values from this one.
                bigggggger = d
            Next

            ' Removal runs after the walk so GlobalDates is not changed while it is being
            ' enumerated.
            For i As Integer = 0 To absentDates.Count - 1
                GlobalDates.Remove(absentDates(i))

                For Each k In NewSerieses.Keys
                    Dim thisSerie As SortedList(Of DateTime, String)
                    thisSerie = NewSerieses(k)

                    If thisSerie.ContainsKey(absentDates(i)) Then
                        thisSerie.Remove(absentDates(i))
                    End If
                Next
            Next

            ' The array has four slots, and the last one is left as Nothing.
            Dim workerOutputs(3) As Object
            workerOutputs(0) = SelectedSymbol
            workerOutputs(1) = fFirstValue
            workerOutputs(2) = (symbolid)
            ' BackgroundWorker delivers e.Result to its completion handler: the symbol name, its
            ' first value and the symbol id.
            e.Result = workerOutputs
        Catch ex As Exception
        End Try
    End Sub

End Class
