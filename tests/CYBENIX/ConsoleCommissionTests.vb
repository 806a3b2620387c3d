Imports Xunit

Public Class ConsoleCommissionTests
    ' Job: the advanced console (frmConsol4) shows the commission that the server computes for the
    ' typed order (DoComm, CalculateCommissionAPI), with the client's holdings listed beside it.
    <Fact>
    Public Sub ConsoleShowsTheServersCommission()
        ' A domain of its own: the main window that the console reads stays out of the other tests' way.
        TestDomain.Run(TestDomain.Create("CYBENIX-console", "CYBENIX.exe.config"), GetType(ConsoleCommissionTests), "ConsoleShowsTheServersCommissionBody")
    End Sub

    Private Shared Sub ConsoleShowsTheServersCommissionBody()
        Dim httpPort As Integer
        Dim server = ClientSession.StartServer(httpPort)
        Try
            ClientSession.WaitLoginEnd(ClientSession.SignIn(httpPort))
            ' What the login makes next, not shown (under Mono a main window shown in a second domain, as
            ' ExecutionsPaneTests shows one, stops the first one's).
            For Each kv In {"objfrmConnectionManager=FrmConnectionManager", "objMasterAPIConnection=MasterAPIConnection", "frm=frmNewMaster3"}
                ClientSession.Master.GetField(kv.Split("="c)(0), ClientSession.Flags).SetValue(Nothing, Activator.CreateInstance(ClientSession.App.GetType("CYBENIX." & kv.Split("="c)(1))))
            Next
            ' The advanced console, its symbol chosen in the symbol box.
            Dim frm As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmConsol4"))
            frm.Show()
            ClientSession.Pump(5)
            ClientSession.Member(ClientSession.Member(frm, "cbSymbols"), "UltraTextEditor1").Text = "EMAAR"
            ClientSession.Pump(2)
            ClientSession.Member(frm, "cbSymbols").SearchForID("101")
            ClientSession.Pump(3)
            frm.thrdFilling() ' its quote row, as FillAndConnectWL fills it once the box is left
            ClientSession.Pump(3)
            Assert.True(ClientSession.Member(frm, "Holding").Rows.Count > 0) ' the client's holdings beside it
            ClientSession.Member(frm, "txtUName").Text = "1001"
            ClientSession.Member(frm, "txtqty").Text = "1000"
            ClientSession.Member(frm, "txtPrice").Text = "8.00"
            ' Typing them asks the server (DoComm on its own thread): 0.15 % of 8,000, at least 10.
            Dim until As DateTime = Now.AddSeconds(10)
            While ClientSession.Member(frm, "lblCom").Text = "" AndAlso Now < until
                ClientSession.Pump(0.2)
            End While
            Assert.Equal("12.00", ClientSession.Member(frm, "lblCom").Text)
            ' On the orders tab, his orders as the orders pane lists them (the connection's poll)
            ClientSession.Master.GetField("objMasterAPIConnection", ClientSession.Flags).GetValue(Nothing).CheckOrders()
            ClientSession.Pump(3)
            Assert.True(ClientSession.Member(ClientSession.Member(frm, "IgroupConsol2"), "iGridgrouped").Rows.Count > 0)
            ClientSession.Master.GetField("LoadingSetting", ClientSession.Flags).SetValue(Nothing, False) ' as the main window's settings load ends
            frm.doCheckBalances("1001", True) ' his balances, as the console's refresh asks them
            ' (the console's own timer may be asking them already: then this returns at once, and its answer
            ' fills the grid once the form's thread takes it)
            Dim balances As Object = ClientSession.Member(frm, "UltraGrid2")
            until = Now.AddSeconds(10)
            While (balances.Rows.Count = 0 OrElse balances.Rows.Item(0).Cells.Item("CurrencySymbol").Text = "") AndAlso Now < until
                ClientSession.Pump(0.2)
            End While
            Assert.Equal("AED", balances.Rows.Item(0).Cells.Item("CurrencySymbol").Value.ToString) ' filled into his balances grid
            frm.Close()
        Finally
            server.Kill()
        End Try
    End Sub

    ' Job: the advanced console lists the holdings of a balances reply in a shorter position layout (fewer than 20
    ' columns, which ApplyBalanceReply's first branches fill), every row of it.
    <Fact>
    Public Sub ConsoleListsTheHoldingsOfAShortPositionLayout()
        ClientSession.RunInCybenix(GetType(ConsoleCommissionTests), "ConsoleListsTheHoldingsOfAShortPositionLayoutBody")
    End Sub

    Private Shared Sub ConsoleListsTheHoldingsOfAShortPositionLayoutBody()
        Dim frm As Object = Activator.CreateInstance(ClientSession.App.GetType("CYBENIX.frmConsol4"))
        ClientSession.Member(frm, "txtUName").Text = "1001"
        Dim apply = frm.GetType().GetMethod("ApplyBalanceReply", ClientSession.Flags)
        Dim reply As ValueType = Activator.CreateInstance(apply.GetParameters()(0).ParameterType)
        Dim row = "<position><symbol>{0}</symbol><marketSymbol>DFM</marketSymbol><currencySymbol>AED</currencySymbol><quantity>100</quantity><lastPrice>8</lastPrice>" &
            "<lastDelta>0</lastDelta><deltaPercent>0</deltaPercent><totalMarketValue>800</totalMarketValue><averageCost>7</averageCost><securityType>Equity</securityType>" &
            "<CustodianID>1</CustodianID><subUserId>0</subUserId><priceDecimal>2</priceDecimal><isin>X</isin><contractSize>1</contractSize><tickerId>{1}</tickerId></position>"
        reply.GetType().GetField("UserId").SetValue(reply, "1001")
        reply.GetType().GetField("Portfoilio").SetValue(reply, "<Portfolio><Positions>" & String.Format(row, "EMAAR", 101) & String.Format(row, "DIB", 102) & "</Positions></Portfolio>")
        apply.Invoke(frm, {reply, True, ""})
        Dim shown As Integer = ClientSession.Member(frm, "ConsolePositionsList").Count ' the holdings grid's rows
        CType(frm, Windows.Forms.Form).Dispose()
        Assert.Equal(2, shown)
    End Sub
End Class
