Imports Xunit

Public Class EditWatchlistTests
    ' Job: the docked list's Edit My Watchlist (Master.showEditEvent) opens the editor in the main window, and its OK
    ' sends the server each added and removed ticker (editwatchlist -> AddToWeb / removeFromWeb), the loaded rows
    ' being held as SYM@MKT.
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
            ClientSession.Master.GetField("MyWebSymbols", ClientSession.Flags).SetValue(Nothing, "EMAAR@DFM,DIB@DFM,")
            ' Main windows of earlier tests in this domain stay subscribed; the program has one.
            ClientSession.Master.GetField("ShowEditWatchlistEvent", ClientSession.Flags).SetValue(Nothing, Nothing)
            Dim main As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, main)
            main.GetType().GetMethod("frmNewMaster3_LoadCustomLists", ClientSession.Flags).Invoke(main, New Object() {Nothing, EventArgs.Empty})

            ClientSession.Master.GetMethod("showEditEvent").Invoke(Nothing, Nothing)
            Dim editor As Object = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).Last(Function(f) f.GetType().Name = "frmEditWatchlist")
            Dim items = CType(ClientSession.Member(editor, "lstSymbols"), Windows.Forms.ListBox).Items
            items.Remove("DIB@DFM")
            items.Add("Aldar")
            CType(ClientSession.Member(editor, "cmdOK"), Windows.Forms.Button).PerformClick()

            Dim list As String = ClientSession.Master.GetMethod("GetSKPage").Invoke(Nothing, New Object() {"http://127.0.0.1:" & httpPort & "/api/MarketActiveTickerInformationAPI.php?marketId=0&type=xml", False, "", 0, "", "", "", 10000, False, False})
            Assert.Contains("<tickerId>203</tickerId>", list)
            Assert.DoesNotContain("<tickerId>102</tickerId>", list)
        Finally
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, frm)
            server.Kill()
        End Try
    End Sub
End Class
