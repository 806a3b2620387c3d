' Stand-in for the trading back end that the client signs in to and trades with (it can't be had).
' Start: mono TradingServer.exe <httpPort> <feedPort> [seed file]. It listens on 127.0.0.1 only: HTTP
' (XML-RPC login, /api pages, web pages) on the first port, the streaming feed on the second, and serves
' the data of seed.txt (beside the program unless another file is named), held and changed in memory.

    Public Module Program
        Public Sub Main(args As String())
            If args.Length < 2 Then
                Console.WriteLine("usage: mono TradingServer.exe <httpPort> <feedPort> [seed file]")
                Environment.Exit(2)
            End If
            Dim seed = If(args.Length > 2, args(2), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "seed.txt"))
            Dim store As New Store
            store.Load(seed)
            Dim feed As New Feed(store, CInt(args(1)))
            Dim api As New Api(store, feed)
            feed.Api = api
            feed.Start()
            Call New Http(store, api, CInt(args(0)), CInt(args(1))).Start()
            Console.WriteLine("TradingServer: http://127.0.0.1:" & args(0) & "/  feed 127.0.0.1:" & args(1) & "  (" & store.Users.Count & " users, " & store.Tickers.Count & " tickers from " & seed & ")")
            Thread.Sleep(Timeout.Infinite)
        End Sub
    End Module

