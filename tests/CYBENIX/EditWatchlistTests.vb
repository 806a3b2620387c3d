Imports Xunit

Public Class EditWatchlistTests
    ' Job: the docked list's Edit My Watchlist (Master.showEditEvent) opens the editor in the main window, and its OK
    ' sends the server each added and removed ticker (editwatchlist -> AddToWeb / removeFromWeb), the loaded rows
    ' being held as SYM@MKT. The editor takes SYMBOL or SYMBOL@MARKET, asks the server for a ticker no list has loaded,
    ' hands on its alias (what GetTickerID reads) and refuses a symbol that no market has.
    <Fact>
    Public Sub EditMyWatchlistChangesTheServerList()
        ClientSession.RunInCybenix(GetType(EditWatchlistTests), "EditMyWatchlistChangesTheServerListBody")
    End Sub

    Private Shared Sub EditMyWatchlistChangesTheServerListBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Dim frm As Object = ClientSession.Master.GetField("frm", ClientSession.Flags).GetValue(Nothing)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim webList = Function() CStr(ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/MarketActiveTickerInformationAPI.php?marketId=0&type=xml", False, "", 0, "", "", "", 10000, False, False}))
            ' The docked list's load makes its tickers known (PopulateMarketDataSet3 -> LoadTickersFromWatchlistData).
            ClientSession.App.GetType("CYBENIX.DataManager").GetMethod("LoadTickersFromWatchlistData").Invoke(Nothing, New Object() {webList()})
            ClientSession.Master.GetField("MyWebSymbols", ClientSession.Flags).SetValue(Nothing, "EMAAR@DFM,AAPL@NASDAQ,")
            ' Main windows of earlier tests in this domain stay subscribed; the program has one.
            ClientSession.Master.GetField("ShowEditWatchlistEvent", ClientSession.Flags).SetValue(Nothing, Nothing)
            Dim main As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, main)
            main.GetType().GetMethod("frmNewMaster3_LoadCustomLists", ClientSession.Flags).Invoke(main, New Object() {Nothing, EventArgs.Empty})

            ClientSession.Master.GetMethod("showEditEvent").Invoke(Nothing, Nothing)
            Dim editor As Object = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Last(Function(f) f.GetType().Name = "frmEditWatchlist")
            Dim list As Windows.Forms.ListBox = ClientSession.Member(editor, "lstSymbols")
            ' The refusal's message box is answered, as the user would.
            ClientSession.AnsweringYes(Sub()
                                           For Each typed In {"ADCB@ADX", "XYZQ", "Aldar"}
                                               ClientSession.Member(editor, "txtSymbol").Text = typed
                                               CType(ClientSession.Member(editor, "cmdAdd"), Windows.Forms.Button).PerformClick()
                                               ClientSession.Pump(1)
                                           Next
                                       End Sub)
            Assert.Equal({"EMAAR@DFM", "AAPL@NASDAQ", "ADCB", "Aldar"}, list.Items.Cast(Of String))
            list.SelectedItem = "AAPL@NASDAQ"
            CType(ClientSession.Member(editor, "cmdRemove"), Windows.Forms.Button).PerformClick()
            CType(ClientSession.Member(editor, "cmdOK"), Windows.Forms.Button).PerformClick()

            Dim serverList As String = webList()
            Assert.Contains("<tickerId>202</tickerId>", serverList)
            Assert.Contains("<tickerId>203</tickerId>", serverList)
            Assert.DoesNotContain("<tickerId>301</tickerId>", serverList)
        Finally
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, frm)
            server.Kill()
        End Try
    End Sub
End Class
