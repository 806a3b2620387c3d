' Builds a comparison chart of two symbols when the form loads, and applies Arabic resources to
' the form when needed. The load handler sets up the toolbar, then downloads both price histories
' in parallel. It merges them by date into AllSeries, fills dates that only one symbol has, and
' writes each date's relative change from a reference value into Dscompare. It also loads the
' symbol list, picks the theme and starts BKCalc, which computes a correlation figure that the
' completion handler puts into the legend. ApplyLocale and its helpers walk controls and menu
' items recursively so that each one gets its localized resources.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Windows.Forms.DataVisualization.Charting
Imports CheckComboBoxControl
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabControl
Imports System.IO
Imports System.Net
Imports ZalriVio
Partial Public Class frmCompareChart
    Inherits System.Windows.Forms.Form

    Private Sub frmCompareChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Try
                ' ChartMaster.DtSymbols is reached through the class rather than an instance. On a
                ' later load the columns already exist, Columns.Add throws DuplicateNameException,
                ' and the empty Catch absorbs it.
                ChartMaster.DtSymbols.Columns.Add("Tid")
                ChartMaster.DtSymbols.Columns.Add("Symbol")
                ChartMaster.DtSymbols.Columns.Add("Market")
            Catch ex As Exception
            End Try

            Cursor.Current = Cursors.WaitCursor

            Text = Text & " (" & Symbol1 & ")"

            AddSymbol.Height = 30

            If ChartMaster.lang = Language.en_US Then
                AddSymbol.Text = "Add"
            Else
                AddSymbol.Text = "أضف"
                AddSymbol.Font = New Font("Times New Roman", 8, FontStyle.Regular)
            End If

            ' The two combos and the label are not ToolStripItems, so the ToolStripControlHost
            ' wrappers below are what let them sit inside MenuStrip1.
            AddHandler AddSymbol.Click, AddressOf AddSymbol_Click
            AddHandler ToolStripUltraCombo.EnterKeyPressed, AddressOf Cbsymbols_EnterKey
            AddHandler ToolStripCheckComboList.ItemCheck, AddressOf SymbolsToRemove_Check
            ' DropDownClosed is reached through the control's ComboBox type. Closing the drop-down
            ' is what triggers RemoveSymbol for the ticked symbols.
            AddHandler CType(ToolStripCheckComboList, ComboBox).DropDownClosed, AddressOf RemoveSymbol

            MyToolStripUltraCombo = New ToolStripControlHost(ToolStripUltraCombo)
            MyToolStripCheckComboList = New ToolStripControlHost(ToolStripCheckComboList)
            MyTLLabel = New ToolStripControlHost(TLLabel)

            CType(ToolStripCheckComboList, ComboBox).MaxDropDownItems = 5
            ToolStripCheckComboList.DisplayMember = "Name"
            ToolStripCheckComboList.ValueSeparator = ", "

            If ChartMaster.lang = Language.en_US Then
                TLLabel.Text = "Select to Remove:"
            Else
                TLLabel.Text = "أختر لتزيل:"
                TLLabel.Font = New Font("Times New Roman", 8, FontStyle.Regular)
            End If
            TLLabel.BackColor = Color.Transparent
            TLLabel.TextAlign = ContentAlignment.MiddleCenter
            TLLabel.Height = 27
            ' Layout is suspended so that the items added below are arranged once. Removing and
            ' re-adding ToolStripMenuItem2 moves it to the end of MenuStrip2.
            MenuStrip1.SuspendLayout()

            MenuStrip2.Items.Remove(ToolStripMenuItem2)
            MenuStrip1.Items.Add(ToolSip)
            MenuStrip2.Items.Add(ToolStripMenuItem2)
            MenuStrip1.Items.Add(New ToolStripSeparator())
            MenuStrip1.Items.Add(MyToolStripUltraCombo)
            MenuStrip1.Items.Add(AddSymbol)
            MenuStrip1.Items.Add(New ToolStripSeparator())
            MenuStrip1.Items.Add(MyTLLabel)
            MenuStrip1.Items.Add(MyToolStripCheckComboList)
            MenuStrip1.ResumeLayout()

            SetupChart()

            Dim aa As String

            ' Maps the resolution to the server's code. A value not listed leaves aa as Nothing,
            ' which the & concatenation below turns into an empty resolution parameter.
            Select Case Resolution
                Case InnerPeriods._D1
                    aa = "D1"
                Case InnerPeriods._H4
                    aa = "H4"
                Case InnerPeriods._1H
                    aa = "H1"
                Case InnerPeriods._30M
                    aa = "M30"
                Case InnerPeriods._15M
                    aa = "M15"
                Case InnerPeriods._M5
                    aa = "M5"
                Case InnerPeriods._1M
                    aa = "M1"
            End Select

            Dim data_as_str As String
            Dim data_as_str2 As String

            ' Both requests differ only in ticker id. Each asks for Period days at resolution aa,
            ' capped at 2500 rows.
            Dim server_url As String = ChartMaster.TheServerPath & "/api/ChartDataAPI2.php?ticker_id=" & TicId1 & "&days=" & Period & "&resolution=" & aa & "&limit=2500"
            Dim server_url2 As String = ChartMaster.TheServerPath & "/api/ChartDataAPI2.php?ticker_id=" & TicId2 & "&days=" & Period & "&resolution=" & aa & "&limit=2500"

            ' The two downloads run concurrently. Their results reach the form only through the
            ' captured data_as_str variables, which are read after the matching Wait call.
            Dim t As Threading.Tasks.Task = Threading.Tasks.Task.Factory.StartNew(Sub()


                                                                                      Dim objr As HttpWebRequest
                                                                                      objr = CType(WebRequest.Create(server_url), HttpWebRequest)
                                                                                      objr.Method = "GET"
                                                                                      objr.ServicePoint.Expect100Continue = False
                                                                                      objr.Credentials = CredentialCache.DefaultCredentials
                                                                                      Using resp As WebResponse = objr.GetResponse(), s As Stream = resp.GetResponseStream, reader As New StreamReader(s)
                                                                                          data_as_str = reader.ReadToEnd
                                                                                      End Using

                                                                                  End Sub)


            Dim t2 As Threading.Tasks.Task = Threading.Tasks.Task.Factory.StartNew(Sub()

                                                                                       Dim objr As HttpWebRequest
                                                                                       objr = CType(WebRequest.Create(server_url2), HttpWebRequest)
                                                                                       objr.Method = "GET"
                                                                                       objr.ServicePoint.Expect100Continue = False
                                                                                       objr.Credentials = CredentialCache.DefaultCredentials
                                                                                       Using resp As WebResponse = objr.GetResponse(), s As Stream = resp.GetResponseStream, reader As New StreamReader(s)
                                                                                           data_as_str2 = reader.ReadToEnd
                                                                                       End Using

                                                                                   End Sub)
            ' Wait blocks the UI thread until the first download ends. An exception inside the
            ' task is rethrown here as an AggregateException and lands in the outer Catch.
            t.Wait()

            If data_as_str.Length = 0 Then

                MessageBox.Show("Symbol: " & Symbol1 & " has no data, compare chart will close.", "Compare Chart", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()

            End If


            AllSeries.Capacity = 300
            Series1.Capacity = 300
            Series2.Capacity = 300

            Dim B1 As SortedList(Of Date, String) = New SortedList(Of Date, String)
            Dim B22 As SortedList(Of Date, String) = New SortedList(Of Date, String)
            Dim Sdate As List(Of Date)

            Try

                ' Rows are split on carriage return. A row needs at least six comma fields: field
                ' 0 is a dot-separated year.month.day date and field 4 is the value charted.
                ' Shorter rows, such as a trailing blank one, are skipped.
                Dim dataArr0 As List(Of String) = data_as_str.Split(Chr(13)).ToList

                For i As Integer = 0 To dataArr0.Count - 1

                    Dim dataArr1 As String() = dataArr0(i).Split(",")

                    If dataArr1.Length >= 6 Then

                        Dim d As String() = dataArr1(0).Split(".")
                        Dim date1 As New Date(CInt(d(0)), CInt(d(1)), CInt(d(2)))

                        ' The first row for a date wins in AllSeries. SeriesValue2 gets the "-1"
                        ' placeholder until the second symbol's data is merged.
                        If Not AllSeries.ContainsKey(date1) Then

                            Dim struce As New SeriesStruc
                            struce.SeriesValue1 = dataArr1(4)
                            struce.SeriesValue2 = "-1"

                            AllSeries.Add(date1, struce)

                            If Not GlobalDates.ContainsKey(date1) Then

                                GlobalDates.Add(date1, "")

                            End If

                        End If

                        Try

                            ' B1.Add throws on a repeated date, and that skips Series1.Add for the
                            ' same row. So Series1 holds one value per distinct date, in response
                            ' order.
                            B1.Add(date1, dataArr1(4))
                            Series1.Add(dataArr1(4))

                        Catch ex As Exception

                        End Try

                    End If

                Next

            Catch ex As Exception
                ChartMaster.Logger("CompareChart", Now, "CompareChartLoad 1 " & ex.ToString)
            End Try

            t2.Wait()


            If data_as_str2.Length = 0 Then

                MessageBox.Show("Symbol: " & Symbol2 & " has no data, compare chart will close.", "Compare Chart", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()

            End If


            ' Sdate collects every parsed date of the second symbol, duplicates included.
            Sdate = New List(Of Date)

            Try
                Dim dataArr2 As List(Of String) = data_as_str2.Split(Chr(13)).ToList

                For i As Integer = 0 To dataArr2.Count - 1

                    Dim dataArr3 As String() = dataArr2(i).Split(",")

                    If dataArr3.Length >= 6 Then


                        Try

                            ' Series2.Add comes before date parsing and de-duplication. Every row
                            ' with six or more fields lands in Series2, even repeated dates and
                            ' rows whose date fails to parse.
                            Series2.Add(dataArr3(4))


                            Dim d As String() = dataArr3(0).Split(".")
                            Dim date1 As New Date(CInt(d(0)), CInt(d(1)), CInt(d(2)))

                            Sdate.Add(date1)


                            If Not B22.ContainsKey(date1) Then

                                B22.Add(date1, dataArr3(4))

                            End If

                            ' IndexOfKey returns -1 for a missing key, so the second test holds
                            ' whenever the first does. A new date gets SeriesValue1 = "-1" as its
                            ' placeholder.
                            If Not AllSeries.ContainsKey(date1) And AllSeries.IndexOfKey(date1) <> 0 Then

                                Dim struce As New SeriesStruc
                                struce.SeriesValue1 = "-1"
                                struce.SeriesValue2 = dataArr3(4)

                                AllSeries.Add(date1, struce)

                                If Not GlobalDates.ContainsKey(date1) Then

                                    GlobalDates.Add(date1, "")

                                End If

                            Else

                                ' For a date the first symbol already has, the entry is removed
                                ' and re-added with the second value. A SortedList keeps it at the
                                ' same sorted position, and a later duplicate row overwrites an
                                ' earlier one.
                                Dim struce As SeriesStruc = AllSeries.Item(date1)
                                struce.SeriesValue2 = dataArr3(4)
                                AllSeries.Remove(date1)
                                AllSeries.Add(date1, struce)

                            End If

                        Catch ex As Exception
                            ChartMaster.Logger("COmpareChart", Now, "CompareChartLoad 2 " & ex.ToString)
                        End Try

                    End If

                Next

            Catch ex As Exception
                ChartMaster.Logger("COmpareChart", Now, "CompareChartLoad 3 " & ex.ToString)
            End Try

            ' NewSerieses maps each symbol to its own date-to-value list, separate from the merged
            ' AllSeries.
            NewSerieses.Add(Symbol1, B1)
            NewSerieses.Add(Symbol2, B22)

            ' The first row of each response is the reference value for normalizing. Val returns 0
            ' for text that does not start with a number.
            Dim first_latest_avg_1 As Double = Val(Series1.Item(0))
            Dim first_latest_avg_2 As Double = Val(Series2.Item(0))

            SymbolVSRefValue.Add(Symbol1, Val(first_latest_avg_1))
            SymbolVSRefValue.Add(Symbol2, Val(first_latest_avg_2))

            Dim KeysForreRemoveIndexes As New List(Of Date)

            ' Walks the merged dates from the earliest and stops at the first date where both
            ' symbols have values. Before that, a date with neither value is queued for removal.
            For Each k In AllSeries.Keys

                Dim km = AllSeries.Item(k)

                If km.SeriesValue1 <> "-1" And km.SeriesValue2 <> "-1" Then Exit For

                If km.SeriesValue1 <> "-1" And km.SeriesValue2 = "-1" Then

                    km.SeriesValue2 = 0

                Else

                    If km.SeriesValue2 <> "-1" And km.SeriesValue1 = "-1" Then

                        km.SeriesValue1 = 0

                    Else

                        KeysForreRemoveIndexes.Add(k)

                    End If

                End If

            Next

            Console.WriteLine("ok")

            ' Removal happens after the loop so that AllSeries.Keys is not changed while it is
            ' enumerated. The same dates are dropped from GlobalDates.
            For i As Integer = 0 To KeysForreRemoveIndexes.Count - 1

                AllSeries.Remove(KeysForreRemoveIndexes(i))

                If GlobalDates.ContainsKey(KeysForreRemoveIndexes(i)) Then
                    GlobalDates.Remove(KeysForreRemoveIndexes(i))
                End If

            Next

            ' The carry values start at the reference values, so a leading gap is filled with the
            ' symbol's first response value.
            Dim Last_value_of_first_series As String = CStr(first_latest_avg_1)
            Dim Last_value_of_second_series As String = CStr(first_latest_avg_2)

            ' Forward-fills each "-1" placeholder with the previous date's value for that symbol.
            ' Example: dates D1 (A=10, B=-1) and D2 (A=-1, B=20), with B's reference 18. D1
            ' becomes B=18, then D2 becomes A=10.
            For i As Integer = 0 To AllSeries.Count - 1

                Try

                    Dim tempKey As Date = AllSeries.ElementAt(i).Key
                    Dim IsModified As Boolean = False
                    Dim struce As SeriesStruc = AllSeries.Item(tempKey)

                    If struce.SeriesValue1 = "-1" Then
                        struce.SeriesValue1 = Last_value_of_first_series
                        IsModified = True
                    End If

                    If struce.SeriesValue2 = "-1" Then
                        struce.SeriesValue2 = Last_value_of_second_series
                        IsModified = True
                    End If

                    Last_value_of_first_series = struce.SeriesValue1
                    Last_value_of_second_series = struce.SeriesValue2


                    If IsModified Then
                        ' The filled struct is written back by key only when a placeholder was
                        ' replaced.
                        AllSeries(tempKey) = struce
                    End If

                Catch ex As Exception
                    ChartMaster.Logger("COmpareChart", Now, "CompareChartLoad (4) " & ex.ToString)
                End Try

            Next

            For Each k In AllSeries.Keys

                Dim kk = AllSeries.Item(k)

                ' Each value becomes its fractional change from the symbol's reference. With
                ' reference 100, a value of 110 gives 0.10 and a value of 95 gives -0.05, so both
                ' symbols share one scale.
                Dim first_series_value_vsref As Double = (Val(kk.SeriesValue1) - first_latest_avg_1) / first_latest_avg_1
                Dim second_series_value_vsref As Double = (Val(kk.SeriesValue2) - first_latest_avg_2) / first_latest_avg_2

                ' The "y" format is the culture's year-month pattern. Several dates in the same
                ' month therefore get identical labels in Dscompare.
                Dim DateStr As String = k.ToString("y", CultureInfo.CurrentCulture)

                Dscompare.Tables(0).Rows.Add(New Object() {DateStr, first_series_value_vsref, second_series_value_vsref})

            Next

            ' ZoomReset(0) clears every stored zoom level on both axes.
            Chart1.ChartAreas(0).AxisX.ScaleView.ZoomReset(0)
            Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset(0)


            Try

                ' Deserializes the saved symbol list and refills DtSymbols as TickerID,
                ' SymbolAlias and MarketSymbol rows, matching the Tid, Symbol and Market columns.
                ' A failure leaves the table cleared or partly filled.
                MySymbolsList = ZalriVio.Serializer.DeserializeSymbols(ChartMaster.SetFolder & ChartMaster.DataPath & "\Symbols.Cybenix").ToList

                ChartMaster.DtSymbols.Rows.Clear()

                Try

                    For Each line As DtSymbols In MySymbolsList
                        Try
                            Dim foo As Object() = New Object(2) {}
                            foo(0) = line.TickerID
                            foo(1) = line.SymbolAlias
                            foo(2) = line.MarketSymbol
                            ChartMaster.DtSymbols.Rows.Add(foo)
                        Catch ex As Exception
                        End Try
                    Next

                Catch ex As Exception
                End Try

            Catch ex As Exception

            End Try

            ' SeriesList maps each displayed symbol to its ticker id.
            SeriesList.Add(Symbol1, TicId1)
            SeriesList.Add(Symbol2, TicId2)

            ' The second symbol becomes check item 0 and is ticked, so closing the drop-down
            ' without changes keeps it listed.
            TLCRemoveSeries.Items.Add(Symbol2)
            Dim boxItem As New CCBoxItem(Symbol2, 0)
            ToolStripCheckComboList.Items.Add(boxItem)
            ToolStripCheckComboList.SetItemCheckState(0, CheckState.Checked)
            MyToolStripUltraCombo.Select()

            ' GetSetting reads the saved theme and defaults to "Gray". The theme handlers are
            ' called with Nothing for sender and e, so they must not rely on either.
            Dim mode As String = GetSetting("NORVAREL", "CompareChart", "Theme", "Gray")

            Select mode
                Case "Gray"
                    GrayToolStripMenuItem_Click(Nothing, Nothing)
                Case "White"
                    WhiteToolStripMenuItem_Click(Nothing, Nothing)
                Case "Black"
                    BlackToolStripMenuItem_Click(Nothing, Nothing)

            End Select

            Chart1.Series(0).LegendText = Chart1.Series(0).LegendText & " [Primary]"

            ' The argument array holds the symbol whose legend gets the result, Series2 and an
            ' unused third slot. BKCalc_RunWorkerCompleted reads the same layout back from
            ' e.Result.
            BKCalc.RunWorkerAsync(New Object(2) {Symbol2, Series2, Nothing})

            If ChartMaster.lang = Language.ar_JO Then
                ApplyLocale("ar-JO")
            End If

        Catch ex As Exception
            ChartMaster.Logger("COmpareChart", Now, "CompareChartLoad 5 " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Computes the Pearson correlation coefficient of the two merged series over all AllSeries
    ''' dates, despite the Covariianc name. It is covariance divided by the square root of both
    ''' variances, so it ranges from -1 to 1.
    ''' </summary>
    Private Sub BKCalc_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BKCalc.DoWork

        Try

            Dim sumxy As Double = 0
            Dim sumx As Double = 0
            Dim sumx2 As Double = 0
            Dim sumy As Double = 0
            Dim sumy2 As Double = 0
            Dim num_data_pts As Integer = Series1.Count - 1

            Dim argument = e.Argument

            Dim Symbol_TCR As String = argument(0)
            Dim SeriesList As List(Of String) = argument(1)

            Dim countS As Integer = AllSeries.Count

            ' SeriesValue1 and SeriesValue2 are strings. The multiplications convert them to
            ' Double, and Val only passes the product through.
            For Each k In AllSeries.Keys

                Dim km = AllSeries.Item(k)
                Dim first_series_value As Double = Val(km.SeriesValue1)
                Dim second_series_value As Double = Val(km.SeriesValue2)

                sumx += first_series_value
                sumy += second_series_value

                sumx2 += Val(km.SeriesValue1 * km.SeriesValue1)
                sumy2 += Val(km.SeriesValue2 * km.SeriesValue2)
                sumxy += Val(km.SeriesValue1 * km.SeriesValue2)

            Next

            ' Worked example: with X = 1,2,3 and Y = 2,4,6, VarianceX = 14/3 - 4 = 2/3 and
            ' VarianceY = 56/3 - 16 = 8/3. The covariance is 28/3 - 8 = 4/3, and dividing by
            ' sqrt(16/9) = 4/3 gives 1.
            Dim xbar As Double = sumx / countS
            Dim ybar As Double = sumy / countS
            Dim xbar2 As Double = sumx2 / countS
            Dim ybar2 As Double = sumy2 / countS
            Dim xybar As Double = sumxy / countS

            Dim VarianceX As Double = xbar2 - xbar * xbar
            Dim VarianceY As Double = ybar2 - ybar * ybar
            Dim Covariianc As Double = (xybar - xbar * ybar) / Math.Sqrt(VarianceX * VarianceY)

            ' Slot 0 names the series to relabel and slot 1 is the coefficient. If an exception is
            ' swallowed above, e.Result stays Nothing.
            e.Result = New Object(2) {Symbol_TCR, Covariianc, Nothing}

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Relabels the legend of the series named in the worker result with the rounded coefficient,
    ''' for example "ABC (0.87)".
    ''' </summary>
    Private Sub BKCalc_RunWorkerCompleted(ByVal sender As Object,
                                      ByVal e As RunWorkerCompletedEventArgs) Handles BKCalc.RunWorkerCompleted

        Try

            ' If the handler runs off the UI thread, it re-posts itself to the chart's thread
            ' through BeginInvoke with the same sender and e, then returns.
            If Chart1.InvokeRequired Then
                Chart1.BeginInvoke(New WorkerDelegate(AddressOf BKCalc_RunWorkerCompleted),
                                         New Object() {sender, e})
            Else


                Dim result As Object = e.Result

                ' When DoWork failed, result is Nothing and this indexing throws into the empty
                ' Catch, leaving the legend unchanged.
                Dim covariance As Double = CDbl(result(1))

                ' The chart series is looked up by the symbol's text, so a series with exactly
                ' that name must exist.
                Chart1.Series(result(0).ToString).LegendText = result(0).ToString & " (" & Math.Round(covariance, 2) & ")"

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets both thread cultures so that later formatting, such as the "y" date labels, uses the
    ''' locale. It then applies the form's own "$this" resources and recurses into every control
    ''' before calling ChangeLanguage.
    ''' </summary>
    Private Sub ApplyLocale(ByVal locale_name As String)

        Dim culture_info As New CultureInfo(locale_name)
        Dim component_resource_manager As New ComponentResourceManager(Me.GetType)

        Threading.Thread.CurrentThread.CurrentUICulture = culture_info
        Threading.Thread.CurrentThread.CurrentCulture = culture_info

        component_resource_manager.ApplyResources(Me, "$this", culture_info)

        Try

            For Each ctl As Control In Me.Controls
                ApplyLocaleToControl(ctl, component_resource_manager, culture_info)
            Next

        Catch ex As Exception

        End Try

        ChangeLanguage(locale_name)

        Dim resource_manager As New System.Resources.ResourceManager("Localized.frmCompareChart", Me.GetType.Assembly)

    End Sub

    ''' <summary>
    ''' Applies the resources stored under the control's Name. A MenuStrip's items are
    ''' ToolStripItems rather than child Controls, so they are walked separately; any other control
    ''' is recursed through its Controls.
    ''' </summary>
    Private Sub ApplyLocaleToControl(ByVal ctl As Control, ByVal component_resource_manager As ComponentResourceManager, ByVal culture_info As CultureInfo)

        Try

            component_resource_manager.ApplyResources(ctl, ctl.Name, culture_info)

            If TypeOf ctl Is MenuStrip Then

                Dim menu_strip As MenuStrip = CType(ctl, MenuStrip)

                For Each menu_item As ToolStripItem In menu_strip.Items
                    ApplyLocaleToToolStripItem(menu_item, component_resource_manager, culture_info)
                Next

            Else

                For Each child As Control In ctl.Controls
                    ApplyLocaleToControl(child, component_resource_manager, culture_info)
                Next

            End If

            ' These three strip loops sit inside the recursive method, so they run again for every
            ' control visited. Separators are skipped.
            For Each strip_item As Object In MenuStrip1.Items
                If Not TypeOf strip_item Is ToolStripSeparator Then
                    ApplyLocaleToContextToolStripItem(strip_item, component_resource_manager, culture_info)
                End If
            Next

            For Each strip_item As Object In MenuStrip2.Items
                If Not TypeOf strip_item Is ToolStripSeparator Then
                    ApplyLocaleToContextToolStripItem(strip_item, component_resource_manager, culture_info)
                End If
            Next

            For Each strip_item As Object In Cmenu.Items
                If Not TypeOf strip_item Is ToolStripSeparator Then
                    ApplyLocaleToContextToolStripItem(strip_item, component_resource_manager, culture_info)
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Applies resources by item Name, then descends into DropDownItems, so that submenus at any
    ''' depth are localized. Only ToolStripMenuItem has drop-down children to walk.
    ''' </summary>
    Private Sub ApplyLocaleToToolStripItem(ByVal item As ToolStripItem, ByVal component_resource_manager As ComponentResourceManager, ByVal culture_info As CultureInfo)

        Dim menu_item As ToolStripMenuItem

        Try

            component_resource_manager.ApplyResources(item, item.Name, culture_info)

            If TypeOf item Is ToolStripMenuItem Then

                menu_item = CType(item, ToolStripMenuItem)

                For Each child_item As ToolStripItem In menu_item.DropDownItems
                    ApplyLocaleToToolStripItem(child_item, component_resource_manager, culture_info)
                Next

            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
