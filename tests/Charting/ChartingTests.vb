Imports System.IO
Imports Xunit

Public Class ChartingTests
    ' Job: a chart template is saved as XML under SetFolder\Templates and read back into the same
    ' key/value table (ChartMaster.TemplateToXML, XMLtoHashTable).
    <Fact>
    Public Sub TemplateSavedAndLoadedKeepsItsSettings()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "charting" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder & "Templates")
        ' ChartMaster is a Friend module of the chart library, reached here by reflection.
        Dim master As Type = GetType(Charting.frmOptions).Assembly.GetType("Charting.ChartMaster")
        master.GetField("SetFolder").SetValue(Nothing, folder)
        Dim ht As New Hashtable From {{"BackGround", "#FFFFFFFF"}, {"UPColor", "#FF008000"}, {"GridX", True}}

        master.GetMethod("TemplateToXML").Invoke(Nothing, New Object() {ht, "Blue.SKTmp"})
        Dim back As Hashtable = master.GetMethod("XMLtoHashTable").Invoke(Nothing, New Object() {File.ReadAllText(folder & "Templates\Blue.SKTmp")})

        Assert.Equal(3, back.Count)
        Assert.Equal("#FF008000", back("UPColor"))
        Assert.Equal("True", back("GridX"))
    End Sub

    ' Job: a template that cannot be written (here its settings folder is missing) is reported to
    ' the saving form, which then shows the error instead of "Saved".
    <Fact>
    Public Sub TemplateThatCannotBeWrittenReportsTheFailure()
        Dim master As Type = GetType(Charting.ToolUltraCombo).Assembly.GetType("Charting.ChartMaster")
        Dim before As Object = master.GetField("SetFolder").GetValue(Nothing)
        master.GetField("SetFolder").SetValue(Nothing, Path.Combine(Path.GetTempPath(), "charting" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar)
        Try
            Assert.Throws(Of Reflection.TargetInvocationException)(Function() master.GetMethod("TemplateToXML").Invoke(Nothing, New Object() {New Hashtable From {{"GridX", True}}, "Blue.SKTmp"}))
        Finally
            master.GetField("SetFolder").SetValue(Nothing, before)
        End Try
    End Sub

    ' Job: the chart data window exports its bars as ";"-separated lines under a fixed header.
    <Fact>
    Public Sub ChartDataExportWritesHeaderAndBars()
        Dim file As String = Path.GetTempFileName()
        Dim frm As New Charting.frmViewChartData()
        frm.dsch.chartData.AddchartDataRow(New DateTime(2020, 1, 2), 1.5, 2, 1, 1.75, 300)

        frm.ExportCSV(frm.dsch.chartData, file)

        Dim lines As String() = IO.File.ReadAllLines(file)
        Assert.Equal("Date ; Open  ; High ; Low ; Close ; Volume ", lines(0))
        Assert.EndsWith(";1.5;2;1;1.75;300", lines(1))
        frm.Dispose()
    End Sub

    ' Job: chart data comes through ChartMaster.GetSKPage, which answers "-1" for a reply it cannot
    ' read. A reply marked gzip whose body does not decompress is such a reply.
    <Fact>
    Public Sub ChartPageThatFailsToDecompressGivesMinusOne()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim server = Threading.Tasks.Task.Run(Sub()
                                                  Dim ctx = listener.GetContext()
                                                  Dim raw = Text.Encoding.ASCII.GetBytes("2020.01.02,1,2,1,1.5,300")
                                                  ctx.Response.AddHeader("Content-Encoding", "gzip")
                                                  ctx.Response.OutputStream.Write(raw, 0, raw.Length)
                                                  ctx.Response.Close()
                                              End Sub)
        Try
            Dim master As Type = GetType(Charting.ToolUltraCombo).Assembly.GetType("Charting.ChartMaster")
            Dim page As Object = master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & port & "/api/ChartDataAPI2.php", False, "", 0, "", "", ""})
            Assert.Equal("-1", page)
        Finally
            server.Wait(5000)
            listener.Stop()
        End Try
    End Sub

    ' Job: the symbol box of the compare chart lists the symbols that start with what was typed
    ' before the caret; an empty box lists them from the first.
    <Fact>
    Public Sub EmptySymbolBoxListsSymbols()
        Dim master As Type = GetType(Charting.ToolUltraCombo).Assembly.GetType("Charting.ChartMaster")
        Dim symbols As New DataTable
        symbols.Columns.Add("Tid")
        symbols.Columns.Add("Symbol")
        symbols.Columns.Add("Market")
        symbols.Rows.Add("1", "ARBK", "ASE")
        symbols.Rows.Add("2", "JOEP", "ASE")
        master.GetField("DtSymbols").SetValue(Nothing, symbols)
        Dim box As New Charting.ToolUltraCombo()
        ' cbSymbols is a Friend field of the control, reached here through its Controls.
        Dim combo As Object = box.Controls("cbSymbols")
        combo.Text = ""

        box.LoadItems(Nothing)

        Assert.Equal(2, CType(combo.DataSource, DataTable).Rows.Count)
        box.Dispose()
    End Sub

    ' Job: a symbol taken off the compare chart through its remove box stays off when another
    ' symbol is added (frmCompareChart: TLCRemoveSeries_Leave, then the new symbol's rebuild).
    <Fact>
    Public Sub SymbolRemovedFromCompareChartStaysOffWhenAnotherIsAdded()
        Dim frm As New Charting.frmCompareChart("A", "1", Path.GetTempPath())
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim field = Function(name As String) GetType(Charting.frmCompareChart).GetField(name, flags).GetValue(frm)
        Dim chart As Object = field("_Chart1")
        Dim prices As Hashtable = field("NewSerieses")
        chart.Series.Clear()
        For Each sym In {"A", "B", "C", "D"}
            prices(sym) = New SortedList(Of Date, String) From {{#1/2/2020#, "10"}, {#1/3/2020#, "11"}}
            field("SymbolVSRefValue")(sym) = 10.0
            If sym = "D" Then Continue For
            chart.Series.Add(sym)
            field("SeriesList")(sym) = sym
        Next
        field("GlobalDates").Add(#1/2/2020#, "")
        field("GlobalDates").Add(#1/3/2020#, "")
        field("_TLCRemoveSeries").Text = "C"

        GetType(Charting.frmCompareChart).GetMethod("TLCRemoveSeries_Leave", flags).Invoke(frm, {Nothing, EventArgs.Empty})
        GetType(Charting.frmCompareChart).GetMethod("BKWorkerGetNewChart_RunWorkerCompleted", flags).Invoke(frm, {Nothing, New ComponentModel.RunWorkerCompletedEventArgs(New Object() {"D", 10.0, "4"}, Nothing, False)})

        Assert.Equal(-1, chart.Series.IndexOf("C"))
        Assert.NotEqual(-1, chart.Series.IndexOf("D"))
        frm.Dispose()
    End Sub
End Class
