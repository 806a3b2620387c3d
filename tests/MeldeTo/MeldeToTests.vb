Imports System.IO
Imports Xunit

Public Class MeldeToTests
    ' Job: the ticker bar saves the markets it shows (HashToXML2 to a file) and reads them back as the
    ' same key/value table (XMLtoHashTable).
    <Fact>
    Public Sub TickerBarMarketsSavedAndReadBack()
        Dim file As String = Path.GetTempFileName()
        ' Master is a Friend module of MeldeTo, reached here by reflection.
        Dim master As Type = GetType(CYBENIX.TickerBarCybenix).Assembly.GetType("MeldeTo.Master")
        Dim ht As New Hashtable From {{"1", "DFM"}, {"2", "ADX"}}

        master.GetMethod("HashToXML2").Invoke(Nothing, New Object() {ht, file})
        Dim back As Hashtable = master.GetMethod("XMLtoHashTable").Invoke(Nothing, New Object() {System.IO.File.ReadAllText(file)})

        Assert.Equal(2, back.Count)
        Assert.Equal("ADX", back("2"))
    End Sub

    ' Job: the ticker bar lists the markets given to it and ticks the ones it is told are shown.
    <Fact>
    Public Sub TickerBarTicksTheShownMarket()
        Dim bar As New CYBENIX.TickerBarCybenix()
        Dim image As String = Path.GetTempFileName() & ".png"
        Using b As New System.Drawing.Bitmap(4, 4)
            b.Save(image)
        End Using
        bar.addmarket(1, image, "DFM")
        bar.addmarket(2, image, "ADX")

        bar.UpdateMkt(New Hashtable From {{"2", ""}}, True)

        ' The drop-down's data source is a Friend member of the control, reached by reflection.
        Dim source = GetType(CYBENIX.TickerBarCybenix).GetProperty("UltraDataSource1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(bar)
        Assert.Equal(2, source.Rows.Count)
        Assert.Equal(False, source.Rows(0)(1))
        Assert.Equal(True, source.Rows(1)(1))
    End Sub
End Class
