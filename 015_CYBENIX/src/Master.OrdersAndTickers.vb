Option Compare Text
Namespace CYBENIX
''' <summary>The state of an order of the order list (Orders.OrderState).</summary>
Public Enum OrderStates
    Pending = 0
    Filled = 1
    Cancelled = 2
End Enum

''' <summary>What FrmConnectionManager reports through its ServerStatus event.</summary>
Public Enum ServerStatusEnum
    NoConection = 0
    Connected = 1
    Streaming = 2
End Enum

Partial Module Master
    ''' <summary>True for an order type of the pre-open session ("PRE..."), which the market holds until the open.</summary>
    Public Function IsPreOrderType(ByVal OrderType As String) As Boolean
        If OrderType Is Nothing Then Return False
        Return OrderType.Trim.StartsWith("PRE")
    End Function

    ''' <summary>
    ''' Fills the look-up tables of the manage-orders filters: markets from MyMarkets, groups from
    ''' AllGroups and brokers from BrokerNameVsID. A table is filled while it is empty: the boxes of
    ''' the order windows already open are bound to it, and emptying it would raise their selection
    ''' handlers, which set the filters of those windows again.
    ''' </summary>
    Public Sub initilize_Ds_For_Manage_Order()
        Try
            With objTickerAllForManageOrder
                If .DtMKT.Rows.Count = 0 Then
                    For Each m In MyMarkets.ToList
                        .DtMKT.Rows.Add(CStr(m.MarketID), m.MarketSymbol, m.MarketSymbol)
                    Next
                End If
                If .Groups.Rows.Count = 0 Then
                    For Each g In AllGroups.ToList
                        .Groups.Rows.Add(g.Id, g.Name)
                    Next
                End If
                If .DtBrokers.Rows.Count = 0 Then
                    For Each b In BrokerNameVsID.ToList
                        .DtBrokers.Rows.Add(CStr(b.Value), b.Key)
                    Next
                End If
            End With
        Catch ex As Exception
            Logger("Master.initilize_Ds_For_Manage_Order", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>Opens the live chat of one symbol (frmchat on the server's chat page).</summary>
    Public Sub openChat(ByVal TickerID As String)
        Try
            If objChat Is Nothing OrElse objChat.IsDisposed Then objChat = New frmchat
            objChat.Show()
            objChat.Chat(TickerID)
            objChat.BringToFront()
        Catch ex As Exception
            Logger("Master.openChat", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>The price-quote line of one ticker as the server gives it (pricequoteapi.php), or Nothing.</summary>
    Public Function GetTickerWatchlist(ByVal TickerID As String) As String
        Try
            Return GetSKPageUzip(ServerPath.ToString() & "/api/pricequoteapi.php?tstamp=0&tickerId=2," & TickerID & "&marketIndexOnly=0", False, "", 0, "", "", "")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>A ticker's information from the server, added to the cached tickers; Nothing when the server has none.</summary>
    Public Function GetTickerInfo(ByVal TickerID As String) As ZalriVio.Tickers
        Dim t As ZalriVio.Tickers = DataManager.GetTickerInfoFromServer(TickerID)
        If t Is Nothing OrElse t.TickerID = 0 Then Return Nothing
        DataManager.UpdateTicker(t)
        Return t
    End Function
    ''' <summary>Rebuilds the consoles' symbol table (DtSymbols) from MyTickers, leaving out the "^" index symbols.</summary>
    Public Sub FillConsoleSymbols()
        Try
            SyncLock DtSymbols
                SyncLock MyTickers
                    If DtSymbols.Columns.Count < 6 Then
                        DtSymbols.Columns.Clear()
                        For Each c In {"Tid", "Symbol", "Market", "ISIN", "Description", "Bloomberg"}
                            DtSymbols.Columns.Add(c)
                        Next
                    End If
                    DtSymbols.Rows.Clear()
                    For Each itm As ZalriVio.Tickers In MyTickers
                        If itm.SymbolAlias IsNot Nothing AndAlso Not itm.SymbolAlias.StartsWith("^") Then
                            DtSymbols.Rows.Add(itm.TickerID, itm.SymbolAlias, itm.MarketSymbol, itm.ISIN, itm.Description, itm.Bloomberg)
                        End If
                    Next
                End SyncLock
            End SyncLock
        Catch ex As Exception
            Logger("Master.FillConsoleSymbols", Now, ex.ToString)
        End Try
    End Sub
End Module
End Namespace
