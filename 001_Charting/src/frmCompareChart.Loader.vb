' Fetches a price series for every symbol in SeriesList from the chart data API on the
' BKWorkerLoader background worker. It parses each response into a date-to-value list in
' NewSerieses and pads the lists onto a shared timeline for the comparison chart. The worker
' argument carries the bar resolution and the toolbar button whose Tag picks the day span, and
' both become query parameters. The first series fetched resets the shared date sets DatesG and
' GlobalDates, every stored series adds its timestamps to GlobalDates, and SymbolVSRefValue
' receives each symbol's earliest nonzero value. Failure is reported only through
' SeriesFailedToUpdate, which is cleared at the start of a run and set on an empty response, too
' few rows, a series with no parsed rows, a series under two points, or an unhandled exception.
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars

Imports MRG
Imports MRG.CONTROLS.UI
Imports Tools.CtrlTypeConversion

Imports Infragistics.Win
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Math
Imports ModulusFE
Imports ModulusFE.StockChartX

Partial Public Class frmCompareChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' e.Argument must be an array whose first element converts to InnerPeriods and whose second is
    ''' the clicked ToolStripButton; anything else fails the conversions and lands in the outer
    ''' Catch.
    ''' </summary>
    Private Sub BKWorkerLoader_DoWork(sender As Object, e As DoWorkEventArgs) Handles BKWorkerLoader.DoWork
        Try
            ' Shown before the Updating guard, so it appears even for a run that returns at once;
            ' within this handler it is hidden only in the outer Catch.
            ShowWaiting()
            Dim stDateNum As String
            Dim stResolution As String
            Dim args(2)

            args = e.Argument
            Dim re As InnerPeriods
            Dim currentSeriesObj As ToolStripButton

            re = args(0)
            currentSeriesObj = args(1)

            Cursor.Current = Cursors.WaitCursor

            ' Prevents overlapping loads: while Updating is True a new run returns without
            ' fetching anything; this handler sets the flag but does not clear it.
            If (Updating = True) Then Exit Sub

            Updating = True
            SeriesFailedToUpdate = False

            ' Maps the button Tag to the days query value; a Tag outside these eight leaves
            ' stDateNum as Nothing, and the later stDateNum.ToString throws into the outer Catch,
            ' flagging failure.
            Select Case currentSeriesObj.Tag
                Case "2 Years"
                    stDateNum = (730).ToString
                Case "1 Year"
                    stDateNum = "365"
                Case "6 Months"
                    stDateNum = (180).ToString
                Case "3 Months"
                    ' Three months is taken as 90 days.
                    stDateNum = (3 * 30).ToString
                Case "30 Day"
                    stDateNum = "30"
                Case "5 Days"
                    stDateNum = "5"
                Case "2 Days"
                    stDateNum = "2"
                Case "1 Day"
                    stDateNum = "1"
            End Select
            ' Maps the period to the resolution code sent to the API; an unlisted value leaves
            ' stResolution as Nothing, which concatenates as an empty string in the URL.
            Select Case re
                Case InnerPeriods._D1
                    stResolution = "D1"
                Case InnerPeriods._H4
                    stResolution = "H4"
                Case InnerPeriods._1H
                    stResolution = "H1"
                Case InnerPeriods._30M
                    stResolution = "M30"
                Case InnerPeriods._15M
                    stResolution = "M15"
                Case InnerPeriods._M5
                    stResolution = "M5"
                Case InnerPeriods._1M
                    stResolution = "M1"
            End Select

            ' NewSerieses is rebuilt from scratch each run and keyed by symbol, so a symbol no
            ' longer in SeriesList does not linger from an earlier run.
            NewSerieses.Clear()

            ' Marks the first series of this loop, whose pass clears DatesG and GlobalDates so
            ' timestamps from an earlier run do not mix in.
            FirstToUpdate = True
            For Each Serie As String In SeriesList.Keys
                Dim ID As String
                Dim stQuote As String
                Dim stSeriesName As String
                ' Both branches set the same ID and quote, so Symbol1 gets no special handling
                ' here.
                Select Case Serie
                    Case Symbol1
                        ID = SeriesList(Serie)
                        stQuote = Serie
                    Case Else
                        ID = SeriesList(Serie)
                        stQuote = Serie
                End Select

                Dim ChartColor_Obj As Object = ChartColor(Serie)
                Dim ChartColor_Color As System.Drawing.Color
                If ChartColor_Obj Is Nothing Then
                    Dim tmp As System.Drawing.Color = New System.Drawing.Color
                    ChartColor_Color = tmp
                Else : ChartColor_Color = CType(ChartColor_Obj, System.Drawing.Color)

                End If
                stSeriesName = stDateNum.ToString
                Dim Chartdates As New SortedList(Of DateTime, String)
                Dim strChartdata As String = ""
                ' Requests up to 2500 bars for this ticker ID over the chosen day span and
                ' resolution, returned as text; stSeriesName holds the day count.
                strChartdata = ChartMaster.GetSKPage(ChartMaster.TheServerPath & "/api/ChartDataAPI2.php?ticker_id=" & ID & "&days=" & stSeriesName & "&resolution=" & stResolution & "&limit=2500", False, "", 0, "", "", "")
                ' An empty response ends the whole run at once, leaving already parsed series in
                ' NewSerieses and skipping reference values and alignment.
                If strChartdata.Length = 0 Then
                    SeriesFailedToUpdate = True
                    Exit Sub
                End If

                If FirstToUpdate Then
                    DatesG.Clear()
                    GlobalDates.Clear()
                    Select Case re
                        Case InnerPeriods._1M, InnerPeriods._M5, InnerPeriods._15M, InnerPeriods._30M, InnerPeriods._H4, InnerPeriods._1H
                            ' Rows are split on carriage returns and fields on commas; a response
                            ' with fewer than three rows counts as a failed update.
                            Dim AllLines = strChartdata.Split({Chr(13)}).ToList
                            If AllLines.Count < 3 Then
                                SeriesFailedToUpdate = True
                                Exit Sub
                            End If

                            For k As Integer = 0 To AllLines.Count - 1
                                Dim LineDatas = AllLines.Item(k).Split({","c})
                                ' Rows with fewer than six fields are skipped; field 0 is the
                                ' timestamp and field 4 is the value stored for the chart.
                                If LineDatas.Length >= 6 Then
                                    Try
                                        ' Intraday timestamps are parsed by hand as
                                        ' year-month-day, a space, then
                                        ' hour:minute:second.millisecond; a seconds part without a
                                        ' dot makes stSinfo(1) out of range, and that row is
                                        ' dropped with a message box.
                                        Dim stDTinfo = LineDatas(0).Split({" "c})

                                        Dim stDinfo = stDTinfo(0).Split({"-"c})
                                        Dim stTinfo = stDTinfo(1).Split({":"c})
                                        Dim stSinfo = stTinfo(2).Split({"."c})
                                        Dim mDate1 As DateTime = New DateTime(CInt(stDinfo(0)), CInt(stDinfo(1)), CInt(stDinfo(2)), CInt(stTinfo(0)), CInt(stTinfo(1)), CInt(stSinfo(0)), CInt(stSinfo(1)))
                                        ' Chartdates is a SortedList, so rows end up in ascending
                                        ' time order whatever order the API sends; a repeated
                                        ' timestamp throws on Add, which here shows a message box
                                        ' and skips only that row.
                                        Chartdates.Add(mDate1, LineDatas(4))
                                        ' GlobalDates collects the union of timestamps across all
                                        ' series; a date already present is skipped, not re-added.
                                        If Not GlobalDates.ContainsKey(mDate1) Then
                                            GlobalDates.Add(mDate1, "")
                                        End If
                                    Catch ex As Exception
                                        MsgBox(ex.ToString)
                                    End Try
                                End If
                            Next

                        Case InnerPeriods._D1
                            ' Same row checks as the intraday branch, but any row that fails to
                            ' parse is dropped silently.
                            Dim AllLines = strChartdata.Split({Chr(13)}).ToList
                            If AllLines.Count < 3 Then
                                SeriesFailedToUpdate = True
                                Exit Sub
                            End If

                            For k As Integer = 0 To AllLines.Count - 1
                                Dim LineDatas = AllLines.Item(k).Split({","c})
                                If LineDatas.Length >= 6 Then
                                    Try
                                        ' Daily timestamps are dot-separated year.month.day; the
                                        ' string parts convert implicitly to Integer in the
                                        ' DateTime constructor, giving midnight of that day.
                                        Dim stDTinfo = LineDatas(0).Split({"."c})
                                        Dim mDate1 As DateTime = New DateTime(stDTinfo(0), stDTinfo(1), stDTinfo(2))
                                        ' DatesG is filled only at daily resolution; at intraday
                                        ' resolution it stays empty after the clear above.
                                        DatesG.Add(mDate1)
                                        Chartdates.Add(mDate1, LineDatas(4))
                                        If Not GlobalDates.ContainsKey(mDate1) Then
                                            GlobalDates.Add(mDate1, "")
                                        End If
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                    End Select

                Else
                    ' Later series parse the same way without clearing the shared date sets,
                    ' except that at intraday resolution a malformed timestamp is not caught per
                    ' row and ends the whole run through the outer Catch, while a duplicate
                    ' timestamp is skipped silently.
                    Select Case re
                        Case InnerPeriods._1M, InnerPeriods._M5, InnerPeriods._15M, InnerPeriods._30M, InnerPeriods._H4, InnerPeriods._1H
                            Dim AllLines = strChartdata.Split({Chr(13)}).ToList
                            If AllLines.Count < 3 Then
                                SeriesFailedToUpdate = True
                                Exit Sub
                            End If

                            For k As Integer = 0 To AllLines.Count - 1
                                Dim LineDatas = AllLines.Item(k).Split({","c})
                                If LineDatas.Length >= 6 Then
                                    Dim stDTinfo = LineDatas(0).Split({" "c})

                                    Dim stDinfo = stDTinfo(0).Split({"-"c})
                                    Dim stTinfo = stDTinfo(1).Split({":"c})
                                    Dim stSinfo = stTinfo(2).Split({"."c})
                                    Dim mDate1 As DateTime = New DateTime(CInt(stDinfo(0)), CInt(stDinfo(1)), CInt(stDinfo(2)), CInt(stTinfo(0)), CInt(stTinfo(1)), CInt(stSinfo(0)), CInt(stSinfo(1)))
                                    If Not GlobalDates.ContainsKey(mDate1) Then
                                        GlobalDates.Add(mDate1, "")
                                    End If
                                    Try
                                        Chartdates.Add(mDate1, LineDatas(4))
                                    Catch ex As Exception

                                    End Try

                                End If
                            Next
                        ' Daily parsing for later series matches the first series; since nothing
                        ' is cleared here, DatesG accumulates dates from every daily series in the
                        ' run.
                        Case InnerPeriods._D1
                            Dim AllLines = strChartdata.Split({Chr(13)}).ToList
                            If AllLines.Count < 3 Then
                                SeriesFailedToUpdate = True
                                Exit Sub
                            End If
                            For k As Integer = 0 To AllLines.Count - 1
                                Dim LineDatas = AllLines.Item(k).Split({","c})
                                If LineDatas.Length >= 6 Then
                                    Try
                                        Dim stDTinfo = LineDatas(0).Split({"."c})
                                        Dim mDate1 As DateTime = New DateTime(stDTinfo(0), stDTinfo(1), stDTinfo(2))
                                        DatesG.Add(mDate1)
                                        Chartdates.Add(mDate1, LineDatas(4))
                                        If Not GlobalDates.ContainsKey(mDate1) Then
                                            GlobalDates.Add(mDate1, "")
                                        End If
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                    End Select
                End If

                ' A series that parsed no rows flags failure and ends the run, and no reference
                ' values are computed.
                If Chartdates.Count = 0 Then SeriesFailedToUpdate = True : Exit Sub
                NewSerieses.Add(stQuote, Chartdates)
                ' Cleared only after a series is stored, so every later series adds to, rather
                ' than resets, DatesG and GlobalDates.
                FirstToUpdate = False
            Next

            ' Reference value per symbol: the earliest entry whose value is not zero, compared
            ' numerically through late-bound conversion, so a non-numeric value throws into the
            ' outer Catch; for values 0, 0, 101.5 the reference becomes 101.5.
            For Each skey In NewSerieses.Keys
                For Each key2 In NewSerieses(skey).Keys
                    If NewSerieses(skey)(key2) <> 0 Then
                        ' Entries from earlier runs stay in SymbolVSRefValue and are overwritten
                        ' only for symbols fetched now.
                        If Not SymbolVSRefValue.ContainsKey(CStr(skey)) Then
                            SymbolVSRefValue.Add(CStr(skey), Val(NewSerieses(skey)(key2)))
                        Else
                            SymbolVSRefValue(CStr(skey)) = Val(NewSerieses(skey)(key2))

                        End If
                        ' Stops at the first nonzero entry, so later values never replace the
                        ' reference; a series of all zeros gets no entry.
                        Exit For
                    End If
                Next
            Next

            Dim MissingDates As New List(Of DateTime)

            ' Gives each symbol a fixed position so the alignment below can address series by
            ' index 0 to 4.
            Dim keyindex As New List(Of String)
            For Each MySerie In NewSerieses.Keys
                keyindex.Add(MySerie)
            Next

            ' Alignment runs only for two to five series; with one or more than five, CountSAP
            ' matches no Case and gaps are left as they are.
            Dim CountSAP As Integer = NewSerieses.Count
            Dim SomeDate As DateTime
            ' SomeDate starts at the first key GlobalDates yields and afterwards trails one step
            ' behind the loop, holding the previous timestamp.
            For Each Serie1 In GlobalDates.Keys
                SomeDate = Serie1
                Exit For
            Next

            ' Pads only leading gaps: the walk stops at the first timestamp every series has, so
            ' dates after it are never padded. Example with series A and B over t1, t2, t3, A
            ' having all and B only t3: t1 gives B a 0, t2 copies B's t1 value and gets 0, and t3
            ' ends the loop.
            For Each Serie1 In GlobalDates.Keys
                Select Case CountSAP
                    Case 2
                        ' Any exception in the two-series case, such as a previous date the series
                        ' lacks, is swallowed and skips only that date.
                        Try
                            If (NewSerieses(keyindex(1)).containskey(Serie1) And NewSerieses(keyindex(0)).containskey(Serie1)) Then
                                Exit For
                            Else
                                ' Pads only when exactly one of the two series has the date; a
                                ' date neither has is left alone. On the first date the pad is 0,
                                ' later it copies the series' previous value, and the integer 0 is
                                ' stored as the string "0".
                                If (Not NewSerieses(keyindex(1)).containskey(Serie1)) And (NewSerieses(keyindex(0)).containskey(Serie1)) Then
                                    If Serie1 = SomeDate Then
                                        NewSerieses(keyindex(1)).Add(Serie1, 0)
                                    Else
                                        NewSerieses(keyindex(1)).Add(Serie1, NewSerieses(keyindex(1))(SomeDate))
                                    End If
                                Else
                                    If (NewSerieses(keyindex(1)).containskey(Serie1)) And (Not NewSerieses(keyindex(0)).containskey(Serie1)) Then
                                        If Serie1 = SomeDate Then
                                            NewSerieses(keyindex(0)).Add(Serie1, 0)
                                        Else
                                            NewSerieses(keyindex(0)).Add(Serie1, NewSerieses(keyindex(0))(SomeDate))
                                        End If
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    ' Three to five series follow a different rule from the two-series case: each
                    ' series missing the date is checked in index order 1, 2, 0, and this path has
                    ' no local Try, so a failure here ends the run through the outer Catch.
                    Case 3
                        If (NewSerieses(keyindex(0)).containskey(Serie1) And NewSerieses(keyindex(1)).containskey(Serie1)) And NewSerieses(keyindex(2)).containskey(Serie1) Then
                            Exit For
                        Else
                            If Not NewSerieses(keyindex(1)).containskey(Serie1) Then
                                ' If the series has the previous date it copies that value only
                                ' when it is nonzero, so a zero predecessor leaves this date
                                ' missing; if it lacks the previous date, including on the first
                                ' date where SomeDate equals the current one, it gets 0.
                                If NewSerieses(keyindex(1)).containsKey(SomeDate) Then
                                    If NewSerieses(keyindex(1))(SomeDate) <> 0 Then
                                        ' Example: series 1 holding 12.5 at the previous date gets
                                        ' 12.5 here; holding 0 there it gets nothing, and at the
                                        ' next missing date it lacks the previous one and so
                                        ' receives 0.
                                        NewSerieses(keyindex(1)).Add(Serie1, NewSerieses(keyindex(1))(SomeDate))
                                    End If
                                Else
                                    NewSerieses(keyindex(1)).Add(Serie1, 0)
                                End If
                            End If
                            If Not NewSerieses(keyindex(2)).containskey(Serie1) Then
                                If NewSerieses(keyindex(2)).containsKey(SomeDate) Then
                                    If NewSerieses(keyindex(2))(SomeDate) <> 0 Then
                                        NewSerieses(keyindex(2)).Add(Serie1, NewSerieses(keyindex(2))(SomeDate))
                                    End If
                                Else
                                    NewSerieses(keyindex(2)).Add(Serie1, 0)
                                End If
                            End If
                            If Not NewSerieses(keyindex(0)).containskey(Serie1) Then
                                If NewSerieses(keyindex(0)).containsKey(SomeDate) Then
                                    If NewSerieses(keyindex(0))(SomeDate) <> 0 Then
                                        NewSerieses(keyindex(0)).Add(Serie1, NewSerieses(keyindex(0))(SomeDate))
                                    End If
                                Else
                                    NewSerieses(keyindex(0)).Add(Serie1, 0)
                                End If
                            End If
                        End If
                    ' Same rule as three series, with index 3 checked after 1, 2 and 0.
                    Case 4
                        If (NewSerieses(keyindex(0)).containskey(Serie1) And NewSerieses(keyindex(1)).containskey(Serie1)) And NewSerieses(keyindex(2)).containskey(Serie1) And NewSerieses(keyindex(3)).containskey(Serie1) Then
                            Exit For
                        Else
                            If Not NewSerieses(keyindex(1)).containskey(Serie1) Then
                                If NewSerieses(keyindex(1)).containsKey(SomeDate) Then
                                    If NewSerieses(keyindex(1))(SomeDate) <> 0 Then
                                        NewSerieses(keyindex(1)).Add(Serie1, NewSerieses(keyindex(1))(SomeDate))
                                    End If
                                Else
                                    NewSerieses(keyindex(1)).Add(Serie1, 0)
                                End If
                            End If
                            If Not NewSerieses(keyindex(2)).containskey(Serie1) Then
                                If NewSerieses(keyindex(2)).containsKey(SomeDate) Then
                                    If NewSerieses(keyindex(2))(SomeDate) <> 0 Then
                                        NewSerieses(keyindex(2)).Add(Serie1, NewSerieses(keyindex(2))(SomeDate))
                                    End If
                                Else
                                    NewSerieses(keyindex(2)).Add(Serie1, 0)
                                End If
                            End If
                            If Not NewSerieses(keyindex(0)).containskey(Serie1) Then
                                If NewSerieses(keyindex(0)).containsKey(SomeDate) Then
                                    If NewSerieses(keyindex(0))(SomeDate) <> 0 Then
                                        NewSerieses(keyindex(0)).Add(Serie1, NewSerieses(keyindex(0))(SomeDate))
                                    End If
                                Else
                                    NewSerieses(keyindex(0)).Add(Serie1, 0)
                                End If
                            End If
                            If Not NewSerieses(keyindex(3)).containskey(Serie1) Then
                                If NewSerieses(keyindex(3)).containsKey(SomeDate) Then
                                    If NewSerieses(keyindex(3))(SomeDate) <> 0 Then
                                        NewSerieses(keyindex(3)).Add(Serie1, NewSerieses(keyindex(3))(SomeDate))
                                    End If
                                Else
                                    NewSerieses(keyindex(3)).Add(Serie1, 0)
                                End If
                            End If
                        End If
                    ' Same rule again for five series, with index 4 checked last.
                    Case 5
                        If (NewSerieses(keyindex(0)).containskey(Serie1) And NewSerieses(keyindex(1)).containskey(Serie1)) And NewSerieses(keyindex(2)).containskey(Serie1) And NewSerieses(keyindex(3)).containskey(Serie1) And NewSerieses(keyindex(4)).containskey(Serie1) Then
                            Exit For
                        Else
                            If Not NewSerieses(keyindex(1)).containskey(Serie1) Then
                                If NewSerieses(keyindex(1)).containsKey(SomeDate) Then
                                    If NewSerieses(keyindex(1))(SomeDate) <> 0 Then
                                        NewSerieses(keyindex(1)).Add(Serie1, NewSerieses(keyindex(1))(SomeDate))
                                    End If
                                Else
                                    NewSerieses(keyindex(1)).Add(Serie1, 0)
                                End If
                            End If
                            If Not NewSerieses(keyindex(2)).containskey(Serie1) Then
                                If NewSerieses(keyindex(2)).containsKey(SomeDate) Then
                                    If NewSerieses(keyindex(2))(SomeDate) <> 0 Then
                                        NewSerieses(keyindex(2)).Add(Serie1, NewSerieses(keyindex(2))(SomeDate))
                                    End If
                                Else
                                    NewSerieses(keyindex(2)).Add(Serie1, 0)
                                End If
                            End If
                            If Not NewSerieses(keyindex(0)).containskey(Serie1) Then
                                If NewSerieses(keyindex(0)).containsKey(SomeDate) Then
                                    If NewSerieses(keyindex(0))(SomeDate) <> 0 Then
                                        NewSerieses(keyindex(0)).Add(Serie1, NewSerieses(keyindex(0))(SomeDate))
                                    End If
                                Else
                                    NewSerieses(keyindex(0)).Add(Serie1, 0)
                                End If
                            End If
                            If Not NewSerieses(keyindex(3)).containskey(Serie1) Then
                                If NewSerieses(keyindex(3)).containsKey(SomeDate) Then
                                    If NewSerieses(keyindex(3))(SomeDate) <> 0 Then
                                        NewSerieses(keyindex(3)).Add(Serie1, NewSerieses(keyindex(3))(SomeDate))
                                    End If
                                Else
                                    NewSerieses(keyindex(3)).Add(Serie1, 0)
                                End If
                            End If
                            If Not NewSerieses(keyindex(4)).containskey(Serie1) Then
                                If NewSerieses(keyindex(4)).containsKey(SomeDate) Then
                                    If NewSerieses(keyindex(4))(SomeDate) <> 0 Then
                                        NewSerieses(keyindex(4)).Add(Serie1, NewSerieses(keyindex(4))(SomeDate))
                                    End If
                                Else
                                    NewSerieses(keyindex(4)).Add(Serie1, 0)
                                End If
                            End If

                        End If
                End Select
                ' Updated after every date so the next iteration treats this date as the previous
                ' one.
                SomeDate = Serie1
            Next

            For k2 As Integer = 0 To MissingDates.Count - 1
                GlobalDates.Remove(MissingDates(k2))
                For Each SerieK In NewSerieses.Keys
                    Dim SomeSortedList As SortedList(Of DateTime, String)
                    SomeSortedList = NewSerieses(SerieK)
                    If SomeSortedList.ContainsKey(MissingDates(k2)) Then
                        SomeSortedList.Remove(MissingDates(k2))
                    End If
                Next
            Next

            ' Every series needs at least two points after padding; one short series marks the
            ' whole run as failed.
            Dim RetVal = True
            For Each Serie2 In NewSerieses.Keys
                If NewSerieses(Serie2).count < 2 Then RetVal = False : Exit For
            Next

            If RetVal = False Then SeriesFailedToUpdate = True
        Catch ex As Exception
            ' Any unhandled error, including malformed later-series timestamps and failed lookups
            ' during alignment, flags failure, shows the full exception text and hides the waiting
            ' indicator.
            SeriesFailedToUpdate = True
            MsgBox(ex.ToString)
            HideWaiting()
        End Try

    End Sub

End Class
