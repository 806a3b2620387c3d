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
End Class
