' Drives feed readers against a loopback TCP listener that pushes one canned payload. Each test
' attaches a handler to the reader's watchlist event and connects to the listener's port. It then
' waits up to five seconds for the handler to signal a ManualResetEventSlim and compares the
' captured arguments. The handler stores its strings before signalling, so the test thread sees
' them once Wait returns. Finally blocks close the reader and then stop the listener whether or
' not an assertion fails.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Xunit
Imports ZallaRex

Public Class FeedSocketTests
    ''' <summary>Opens a loopback listener that sends text to the first client and keeps the link open.</summary>
    Private Shared Function Serve(text As String, ByRef listener As TcpListener) As Integer
        ' Port 0 lets the system choose a free port, which is read back at the end of the
        ' function, so tests never contend for a fixed port.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        ' The accept is asynchronous, so Serve returns before the reader connects.
        ' BeginAcceptTcpClient is called once, so only the first client is served, and its
        ' TcpClient is never closed after the write.
        l.BeginAcceptTcpClient(Sub(ar)
                                   Dim c = l.EndAcceptTcpClient(ar)
                                   Dim bytes = Encoding.ASCII.GetBytes(text)
                                   c.GetStream().Write(bytes, 0, bytes.Length)
                               End Sub, Nothing)
        ' Handed back ByRef so the caller can stop the listener in its Finally block.
        listener = l
        Return CType(l.LocalEndpoint, IPEndPoint).Port
    End Function

    ''' <summary>
    ''' Pipe-separated and CRLF-terminated, with 29 fields. Counting the leading Q as field 0, the
    ''' SocketTCP test expects the symbol from 1, ticker ID 1234 from 2, market DFM from 3, last
    ''' price 10.5 from 11, average 10.4 from 17, max 11.5 from 18, min 9.5 from 20, and 8 and 12
    ''' from 21 and 22; the x in field 19 appears in none of them.
    ''' </summary>
    Private Const QuoteLine As String = "Q|EMAAR@DFM|1234|DFM|10|11|9|10.1|100|10.2|200|10.5|7|1.5|1000|10500|0.5|10.4|11.5|x|9.5|8|12|1|2|3|4|5|6" & vbCrLf

    <Fact>
    Public Sub SocketTCPTurnsAQuoteLineIntoWatchlistData()
        Dim listener As TcpListener = Nothing
        Dim port = Serve(QuoteLine, listener)
        Dim sock As New SocketTCP With {.MKT = "DFM"}
        Dim got As String() = Nothing
        Dim done As New ManualResetEventSlim
        AddHandler sock.WatchlistData, Sub(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, mkt, max, min, l52, h52, open, DCH, DCL, iop, iov, icp, icv)
                                           got = {strSymbol, cPrice, TickerID, AvgPrice, mkt, max, min, l52, h52}
                                           done.Set()
                                       End Sub
        Try
            sock.Connect1("127.0.0.1", port)
            ' Wait returns False after five seconds without an event, so a reader that never
            ' parses the line fails the test instead of hanging it.
            Assert.True(done.Wait(5000))
            Assert.Equal({"EMAAR@DFM", "10.5", "1234", "10.4", "DFM", "11.5", "9.5", "8", "12"}, got)
        Finally
            sock.AppIsClosing()
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub MDReadsThroughTcpModelAndRaisesWatchlistData()
        Dim listener As TcpListener = Nothing
        Dim port = Serve(QuoteLine, listener)
        Dim depth As New MD With {.MKT = "DFM"}
        Dim got As String() = Nothing
        Dim done As New ManualResetEventSlim
        AddHandler depth.WatchlistData, Sub(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, mkt, max, min, l52, h52, open)
                                            got = {strSymbol, strDesc, cPrice}
                                            done.Set()
                                        End Sub
        Try
            depth.Connect("127.0.0.1", port)
            Assert.True(done.Wait(5000))
            ' MD reads the same line differently from SocketTCP: strDesc gets 1234 from field 2
            ' and cPrice gets 200 from field 10, where SocketTCP's cPrice was 10.5 from field 11.
            Assert.Equal({"EMAAR@DFM", "1234", "200"}, got)
        Finally
            depth.closedFormally = True
            depth.CloseWinsock()
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub MDReadsQuoteLinesThatShareAChunkWithTheAuthenticationReply()
        Dim listener As TcpListener = Nothing
        ' The authentication reply and the quote line go out in one write, so the reader has to
        ' keep parsing after the reply within the same received text; the expected values match
        ' the previous test.
        Dim port = Serve("<AuthenticationReply Value=""1""/>" & vbCrLf & QuoteLine, listener)
        Dim depth As New MD With {.MKT = "DFM"}
        Dim got As String() = Nothing
        Dim done As New ManualResetEventSlim
        AddHandler depth.WatchlistData, Sub(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, mkt, max, min, l52, h52, open)
                                            got = {strSymbol, strDesc, cPrice}
                                            done.Set()
                                        End Sub
        Try
            depth.Connect("127.0.0.1", port)
            Assert.True(done.Wait(5000))
            Assert.Equal({"EMAAR@DFM", "1234", "200"}, got)
        Finally
            depth.closedFormally = True
            depth.CloseWinsock()
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub RALMETEC2TurnsAJsonUpdateIntoRALMETECWatchlistData()
        ' One UPDATE for AAPL-NASDAQ. The expected vChange 0.5 equals LAST 10.5 minus PREV 10,
        ' AvgPrice 10 equals PREV, and Mkt NASDAQ is the text after the hyphen in the symbol.
        Dim update = "{""msgType"":""UPDATE"",""key"":0,""msg"":{""symbols"":[{""symbol"":""AAPL-NASDAQ"",""code"":200,""fields"":" &
            "{""OPEN"":""9.5"",""HIGH"":""11"",""LOW"":""9"",""LAST"":""10.5"",""PREV"":""10"",""VOLUME"":""1000"",""BID"":""10.4"",""BID_SIZE"":""5"",""ASK"":""10.6"",""ASK_SIZE"":""7""}}]}}" & vbCrLf
        Dim listener As TcpListener = Nothing
        Dim port = Serve(update, listener)
        Dim feed As New RALMETEC2
        Dim got As String() = Nothing
        Dim done As New ManualResetEventSlim
        AddHandler feed.RALMETECWatchlistData, Sub(Symbol, Last, bid, offer, desc, pClose, High, Low, open, percent, mVolume, mValue, vChange, AvgPrice, Mkt, bidVol, Askvol, Trades)
                                                   got = {Symbol, Last, bid, offer, vChange, AvgPrice, Mkt}
                                                   done.Set()
                                               End Sub
        Try
            feed.Connect1("127.0.0.1", port)
            Assert.True(done.Wait(5000))
            Assert.Equal({"AAPL-NASDAQ", "10.5", "10.4", "10.6", "0.5", "10", "NASDAQ"}, got)
        Finally
            feed.CloseWinsock()
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub RALMETEC2RaisesAnUpdateForASymbolWithoutMarketSuffix()
        Dim update = "{""msgType"":""UPDATE"",""key"":0,""msg"":{""symbols"":[{""symbol"":""AAPL"",""code"":200,""fields"":" &
            "{""OPEN"":""9.5"",""HIGH"":""11"",""LOW"":""9"",""LAST"":""10.5"",""PREV"":""10"",""VOLUME"":""1000"",""BID"":""10.4"",""BID_SIZE"":""5"",""ASK"":""10.6"",""ASK_SIZE"":""7""}}]}}" & vbCrLf
        Dim listener As TcpListener = Nothing
        Dim port = Serve(update, listener)
        Dim feed As New RALMETEC2
        Dim got As String() = Nothing
        Dim done As New ManualResetEventSlim
        AddHandler feed.RALMETECWatchlistData, Sub(Symbol, Last, bid, offer, desc, pClose, High, Low, open, percent, mVolume, mValue, vChange, AvgPrice, Mkt, bidVol, Askvol, Trades)
                                                   got = {Symbol, Last, Mkt}
                                                   done.Set()
                                               End Sub
        Try
            feed.Connect1("127.0.0.1", port)
            Assert.True(done.Wait(5000))
            ' With no hyphen in the symbol the event is still raised, carrying the whole symbol
            ' and an empty market.
            Assert.Equal({"AAPL", "10.5", ""}, got)
        Finally
            feed.CloseWinsock()
            listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub RALMETECReadsAnUpdateThatFollowsAnotherMessageInTheSameChunk()
        ' A HEARTBEAT line precedes the UPDATE in the same write, and the handler only fires if
        ' the reader goes on to the second line. This test uses RALMETEC and its Connect rather
        ' than RALMETEC2 and Connect1.
        Dim update = "{""msgType"":""HEARTBEAT"",""key"":0}" & vbCrLf &
            "{""msgType"":""UPDATE"",""key"":0,""msg"":{""symbols"":[{""symbol"":""AAPL-NASDAQ"",""code"":200,""fields"":" &
            "{""OPEN"":""9.5"",""HIGH"":""11"",""LOW"":""9"",""LAST"":""10.5"",""PREV"":""10"",""VOLUME"":""1000"",""BID"":""10.4"",""BID_SIZE"":""5"",""ASK"":""10.6"",""ASK_SIZE"":""7""}}]}}" & vbCrLf
        Dim listener As TcpListener = Nothing
        Dim port = Serve(update, listener)
        Dim feed As New RALMETEC
        Dim got As String() = Nothing
        Dim done As New ManualResetEventSlim
        AddHandler feed.RALMETECWatchlistData, Sub(Symbol, Last, bid, offer, desc, pClose, High, Low, open, percent, mVolume, mValue, vChange, AvgPrice, Mkt, bidVol, Askvol, Trades)
                                                   got = {Symbol, Last}
                                                   done.Set()
                                               End Sub
        Try
            feed.Connect("127.0.0.1", port)
            Assert.True(done.Wait(5000))
            Assert.Equal({"AAPL-NASDAQ", "10.5"}, got)
        Finally
            feed.CloseWinsock()
            listener.Stop()
        End Try
    End Sub
End Class
