Public Class QuoteDownloadTests
    ' Job: the quote download (YahooCrawler) writes each answer line onto the ticker that the line's symbol names;
    ' lines end in CR+LF, and a line for a symbol not asked for changes no ticker.
    <Xunit.Fact>
    Public Sub EachQuoteLineGoesToItsOwnTicker()
        ClientSession.RunInCybenix(GetType(QuoteDownloadTests), "EachQuoteLineGoesToItsOwnTickerBody")
    End Sub

    Private Shared Sub EachQuoteLineGoesToItsOwnTickerBody()
        Dim crawler As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.YahooCrawler"))
        Dim aaa As New ZalriVio.Tickers With {.Symbol = "AAA", .Price = "10"}
        Dim bbb As New ZalriVio.Tickers With {.Symbol = "BBB", .Price = "10"}
        crawler.YahooSymbols.Add(aaa)
        crawler.YahooSymbols.Add(bbb)
        ' Fields s,o,h,g,l1,v,b3,b2,p,j,k,c1,b,a,c6: the bid is the 13th; the price stays 10, so nothing is pushed.
        Dim answer As String = "AAA,1,12,9,10,0,0,0,9,8,13,1,11,12,0" & vbCrLf &
                               "ZZZ,1,12,9,10,0,0,0,9,8,13,1,77,78,0" & vbCrLf &
                               "BBB,1,12,9,10,0,0,0,9,8,13,1,22,23,0" & vbCrLf
        Dim args = GetType(Net.DownloadDataCompletedEventArgs).GetConstructors(ClientSession.Flags)(0).Invoke(
            New Object() {Text.Encoding.Default.GetBytes(answer), Nothing, False, Nothing})
        crawler.GetType().GetMethod("myRe_DownloadDataCompleted", ClientSession.Flags).Invoke(crawler, New Object() {Nothing, args})
        Xunit.Assert.Equal("11", aaa.Bid)
        Xunit.Assert.Equal("22", bbb.Bid)
    End Sub
End Class
