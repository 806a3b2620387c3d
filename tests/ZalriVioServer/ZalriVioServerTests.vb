' 004_ZalriVioServer: loads its lists from the data path, and reloads them when a client sends
' "ReLoadALLX" through the remoting server on port 15000 (RemotingEvents.Client.Form1).
Public Class ZalriVioServerTests
    ''' <summary>
    ''' Overwrites Tickers.Cybenix in dir with count tickers numbered from 1; count 2 gives IDs 1
    ''' and 2 with symbols SYM1 and SYM2.
    ''' </summary>
    Private Shared Sub WriteTickers(dir As String, count As Integer)
        Dim list = Enumerable.Range(1, count).Select(Function(i) New ZalriVio.Tickers With {.TickerID = i, .Symbol = "SYM" & i}).ToList()
        ZalriVio.Serializer.SerializeTickers(IO.Path.Combine(dir, "Tickers.Cybenix"), list)
    End Sub

    <Xunit.Fact>
    Public Sub LoadsTheDataPath_AndReloadsWhenAClientAsks()
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "zalrivio" & Guid.NewGuid().ToString("N"))).FullName
        WriteTickers(dir, 2)
        ZalriVio.Serializer.SerializeMarkets(IO.Path.Combine(dir, "mkts.cybenix"), New List(Of ZalriVio.Markets) From {New ZalriVio.Markets With {.MarketID = 7}})
        Using server As New ZalriVioServer.ZalriVioServer With {.isOuterExe = True}
            server.LoadAll(dir, 15000)
            ' The parent check would end this process: no CYBENIX runs here.
            server.ParantCheckTimer.Stop()
            Xunit.Assert.Equal({"SYM1", "SYM2"}, server.MyTickers.Select(Function(t) t.Symbol))
            Xunit.Assert.Equal(7, server.MyMarkets.Single().MarketID)
            Xunit.Assert.Empty(server.MySymbolsList)

            ' Three tickers are written before the reload request; the count moving from 2 to 3 is
            ' the only sign the loop below waits for.
            WriteTickers(dir, 3)
            Dim client As New RemotingEvents.Client.Form1 With {.MyserverPort = 15000}
            client.Connect()
            client.SendData("ReLoadALLX")
            ' The reload arrives asynchronously through remoting, so the loop polls every 100 ms
            ' for up to ten seconds; the assert after the loop fails if the reload never happened.
            Dim until = Now.AddSeconds(10)
            While server.MyTickers.Count <> 3 AndAlso Now < until
                Threading.Thread.Sleep(100)
            End While
            client.Close()
            ' ToList snapshots OpenForms first, since closing a form removes it from that
            ' collection while it is being enumerated.
            For Each remotingServer In Windows.Forms.Application.OpenForms.OfType(Of RemotingEvents.Server.frm_Main)().ToList()
                remotingServer.Close()
            Next
            Xunit.Assert.Equal(3, server.MyTickers.Count)
        End Using
    End Sub
End Class
