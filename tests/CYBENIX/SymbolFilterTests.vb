Imports System.Windows.Forms
Imports Xunit

Public Class SymbolFilterTests
    ' Job: the toolbar's filter box (ttfilter) shows, in the active watchlist, only the symbols that start with its text.
    <Fact>
    Public Sub FilterBoxFiltersTheActiveWatchlist()
        ClientSession.RunInCybenix(GetType(SymbolFilterTests), "FilterBoxFiltersTheActiveWatchlistBody")
    End Sub

    Private Shared Sub FilterBoxFiltersTheActiveWatchlistBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            Dim main As Form = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmNewMaster3"))
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, main)
            main.Show()
            main.GetType().GetMethod("openwatchlist").Invoke(main, New Object() {"DFM", "DFM", 2}) ' Watchlists > the market's item
            Dim grid As Object = ClientSession.Member(ClientSession.Member(main.ActiveMdiChild, "WatchList1"), "WlGrid")
            Dim until As DateTime = Now.AddSeconds(20)
            While grid.Rows.Count < 5 AndAlso Now < until
                ClientSession.Pump(0.2)
            End While
            CType(ClientSession.Member(main, "ttfilter"), ToolStripTextBox).Text = "D"
            Dim shown As New List(Of String)
            For Each r In grid.Rows
                If Not r.IsFilteredOut Then shown.Add(CStr(r.Cells("Symbol").Value))
            Next
            Assert.Equal({"DIB", "DU", "DFMGI"}, shown) ' of the stand-in's DFM tickers EMAAR, DIB, DU, ARAMEX, DFMGI
            main.ActiveMdiChild.Close() ' its timers stop with it
        Finally
            ClientSession.Master.GetField("frm", ClientSession.Flags).SetValue(Nothing, Nothing)
            server.Kill()
        End Try
    End Sub
End Class
