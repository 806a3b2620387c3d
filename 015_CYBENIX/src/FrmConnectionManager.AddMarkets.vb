' Manages the form's market and symbol subscriptions with reference counts: each add raises a
' count, and each disconnect lowers it or drops the entry when it is the last holder. addMarkets
' and addMarket look up an existing SocketTCP by name in the arr2 or arr container. If one is
' found, they raise its Height2 count and re-authenticate it; otherwise they create one, register
' it, wire its events and connect it to StreamServer. The two methods use separate containers and
' separate handler sets. DisconnectYahooandID releases symbols from the Yahoo, RALMETEC and HTTP
' tables and closes the RALMETEC socket once no RALMETEC symbols remain. Option Compare Text makes
' every string comparison with = here case-insensitive, including the LINQ alias filters and the
' control-name matches.
Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports ZalriVio
Imports ZallaRex
Imports CYBENIX.ModAll
Imports System.Data.OleDb
Imports System.IO
Imports System.Collections.Generic
Imports System.IO.Ports
Imports System.Diagnostics
Imports System.Collections
Imports System.Windows.Forms
Imports System.String
Imports System.Object
Imports AxInterop.MSWinsockLib
Imports Telerik.WinControls
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Namespace CYBENIX
Partial Public Class FrmConnectionManager
    Inherits System.Windows.Forms.Form

#Region "Propreties"
    ''' <summary>
    ''' addMarket sets this to True once a non-watchlist market passes its market-name check.
    ''' </summary>
    Private aee As Boolean
#End Region
#Region "Disconnect"
    ''' <summary>
    ''' Takes a comma-separated symbol list and strips spaces from each entry. Each entry is then
    ''' released in three independent Try blocks, so a failure in one table does not stop the other
    ''' tables or the remaining entries.
    ''' </summary>
    Public Sub DisconnectYahooandID(ByVal str As String)
        Dim symArr() As String = str.Split(","c)
        For i = 0 To symArr.Length - 1
            Try

                symArr(i) = symArr(i).Replace(" ", "")

                ' ToList materializes the matches because the loop may remove items from
                ' YahooSymbols during enumeration. A ticker whose YahooTable count is 3 drops to 2
                ' and stays subscribed; at count 1, both its table entry and the ticker are
                ' removed.
                For Each itemx As Tickers In (From t As Tickers In YahooSymbols Where t.SymbolAlias = symArr(i)).ToList()
                    If YahooTable(itemx.TickerID) = 1 Then


                        YahooTable.Remove(itemx.TickerID)
                        YahooSymbols.Remove(itemx)

                    Else
                        YahooTable(itemx.TickerID) = YahooTable(itemx.TickerID) - 1


                    End If
                Next
            Catch ex As Exception

            End Try
            ' This is a separate Try so the RALMETEC release still runs when the Yahoo release throws.
            Try
                symArr(i) = symArr(i).Replace(" ", "")

                For Each itemx As Tickers In (From t As Tickers In RALMETECSymbols Where t.SymbolAlias = symArr(i)).ToList()

                    If RALMETECTable(itemx.TickerID) = 1 Then


                        RALMETECTable.Remove(itemx.TickerID)
                        RALMETECSymbols.Remove(itemx)
                        ' Each removed RALMETEC ticker is recorded as alias-IDCMKT in symArray,
                        ' which is cleared at the end of the call.
                        symArray.Add(itemx.SymbolAlias + "-" + itemx.IDCMKT)

                    Else
                        RALMETECTable(itemx.TickerID) = RALMETECTable(itemx.TickerID) - 1

                    End If
                Next
            Catch ex As Exception
            End Try

            Try
                ' The HTTP count is keyed by the entry converted to Integer. CInt throws for a
                ' non-numeric alias such as "ABC", and the Catch then skips this step for that
                ' entry. Otherwise the count is decremented and the key is removed once it falls
                ' below 1.
                If HtHTTPConnection.ContainsKey(CInt(symArr(i))) Then
                    HtHTTPConnection(CInt((symArr(i)))) = HtHTTPConnection(CInt((symArr(i)))) - 1
                    If HtHTTPConnection(CInt((symArr(i)))) < 1 Then
                        HtHTTPConnection.Remove(CInt((symArr(i))))
                    End If
                End If
            Catch ex As Exception
            End Try

        Next
        ' With no RALMETEC symbols left, the feed socket is closed. closedFormally is set before
        ' CloseWinsock so the flag is already in place when the close happens.
        If RALMETECSymbols.Count = 0 Then
            objRALMETECSock.closedFormally = True
            objRALMETECSock.CloseWinsock()
        End If

        Try
            ' Hands the socket object the RALMETECSymbols collection as it stands after all
            ' removals.
            objRALMETECSock.RALMETECSymbols = RALMETECSymbols
        Catch ex As Exception
        End Try

        ' Emptying symArray keeps entries from this call out of the next one.
        symArray.Clear()

    End Sub
    ''' <summary>
    ''' Releases only the Yahoo counts and leaves RALMETEC and HTTP counts untouched.
    ''' </summary>
    Public Sub DisconnectYahooandID2(ByVal str As String)
        Dim symArr() As String = str.Split(","c)
        For i = 0 To symArr.Length - 1
            Try

                symArr(i) = symArr(i).Replace(" ", "")

                ' Same counting rule as DisconnectYahooandID: ToList allows removal inside the
                ' loop, and a count of 1 means this is the last holder of the ticker.
                For Each itemx As Tickers In (From t As Tickers In YahooSymbols Where t.SymbolAlias = symArr(i)).ToList()
                    If YahooTable(itemx.TickerID) = 1 Then


                        YahooTable.Remove(itemx.TickerID)
                        YahooSymbols.Remove(itemx)

                    Else
                        YahooTable(itemx.TickerID) = YahooTable(itemx.TickerID) - 1


                    End If
                Next
            Catch ex As Exception

            End Try


        Next

    End Sub
#End Region
#Region "Refresh"
    ''' <summary>
    ''' Finds the arr2 control whose trimmed name matches the trimmed market name, raises its
    ''' Height2 count and calls AuthnticatedRefresh2 on it. Refresh errors are swallowed, and other
    ''' errors are logged.
    ''' </summary>
    Public Sub RefreshSymbolsInMKT(ByVal mkt As String)
        Dim mktID As String = mkt.ToString
        mktID = mktID.ToUpper
        mktID = mktID.Trim
        Dim mktIDMyWeb As String = "My Web Watchlist"
        mktIDMyWeb = mktIDMyWeb.ToUpper
        Try
            For Each item In arr2.Controls
                If Strings.Trim(item.name).ToString = mktID Then
                    item.Height2 = item.Height2 + 1
                    ' The inner scan takes the first control with the same name, which is the one
                    ' the outer loop found. After it, both loops exit, so only one socket is
                    ' refreshed.
                    For Each item2 In arr2.Controls
                        If Strings.Trim(item2.name).ToString = mktID Then
                            Dim sock1 As SocketTCP = item2
                            Try
                                AuthnticatedRefresh2(sock1, True)
                            Catch ex As Exception

                            End Try
                            Exit For
                        End If
                    Next
                    Exit For

                End If


            Next

        Catch ex As Exception
            Logger("Socket 1  ", Now, ex.Message)
        End Try
    End Sub
#End Region
#Region "ADD"
    Public Sub addMarkets(ByVal mkt As String, ByVal Symbols As String, ByVal ids As String)
        ' Because of Option Compare Text, "my web watchlist" in any casing also replaces the
        ' passed symbols with MyWebSymbols.
        If mkt = "My Web Watchlist" Then Symbols = MyWebSymbols
        Try
            ' If DirctSymbolsToitsConnector throws, Symbols keeps its previous value.
            Symbols = DirctSymbolsToitsConnector(Symbols)
        Catch ex As Exception
        End Try
        ' The RALMETEC link is handled before the Nothing check, so it connects or re-authenticates
        ' even when there are no symbols.
        If NeedRALMETECToConnect Then
            If Not RALMETECConnected1 Then
                ConnectRALMETEC()
            Else
                AuthnticatedRALMETEC(objRALMETECSock, True)
            End If

        End If
        If IsNothing(Symbols) Then Exit Sub
        Dim mktID As String = mkt.ToString
        mktID = mktID.ToUpper
        mktID = mktID.Trim
        Dim mktIDMyWeb As String = "My Web Watchlist"
        mktIDMyWeb = mktIDMyWeb.ToUpper
        If mktID = mktIDMyWeb Then
            ConnectMyWatchlist()
        Else
            Try
                If MyWebSymbols IsNot Nothing Then
                    Dim arr() As String = MyWebSymbols.Split(","c)
                    ' The loop stops at Length - 2, skipping the last element: "A,B," splits into
                    ' "A", "B" and "", and only A and B are counted. Each counted symbol starts at
                    ' 1 in both HtPlayingSymbol and ConnectedSym or goes up by 1 in both.
                    For i = 0 To arr.Length - 2
                        Try
                            If HtPlayingSymbol.ContainsKey(arr(i)) = False Then
                                HtPlayingSymbol.Add(arr(i), 1)
                                ConnectedSym.Add(arr(i), 1)

                            Else
                                HtPlayingSymbol(arr(i)) = HtPlayingSymbol(arr(i)) + 1
                                ConnectedSym(arr(i)) = ConnectedSym(arr(i)) + 1
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                End If
                Master.HttpTimeStamp = "0"
            Catch ex As Exception
            End Try
            ' An empty market name leaves the watchlist counts updated but opens no socket.
            If mktID = "" Then
                Exit Sub

            End If
            Try

                Try
                    ' A match means this market already has a stream. Its Height2 count goes up,
                    ' SymbolStr is replaced with the new list and its hash table is rebuilt before
                    ' AuthnticatedRefresh2. Exit Sub then skips creating a second socket.
                    For Each item In arr2.Controls
                        If Strings.Trim(item.name).ToString = mktID Then
                            item.Height2 = item.Height2 + 1
                            For Each item2 In arr2.Controls
                                If Strings.Trim(item2.name).ToString = mktID Then
                                    Dim sock1 As SocketTCP = item2
                                    Try
                                        sock1.SymbolStr = Symbols
                                        sock1.BulidHashTable()
                                        AuthnticatedRefresh2(sock1, True)
                                    Catch ex As Exception
                                    End Try
                                    Exit For
                                End If
                            Next
                            Exit Sub

                        End If


                    Next
                Catch ex As Exception
                    Logger("Socket 1  ", Now, ex.Message)
                End Try
                Try

                    ' ConnectedMkts records the market only once, keyed by GetMarketID. The socket
                    ' starts with Height2 = 1 and is added to arr2.Controls so later calls find it
                    ' by name. Its symbols and hash table are set before the handlers are wired
                    ' and Connect is called.
                    Dim sock As New SocketTCP
                    If Not ConnectedMkts.ContainsKey(GetMarketID(mkt)) Then

                        ConnectedMkts.Add(GetMarketID(mkt), mkt)

                    End If
                    IsRealTimeWatchlist = True
                    sock.IsRealTimeWatchlist = True
                    sock.MKT = mktID
                    sock.Name = mktID
                    sock.Height2 = 1
                    Me.arr2.Controls.Add(sock)
                    sock.SymbolStr = Symbols
                    sock.BulidHashTable()

                    ' Sockets in arr2 use the handlers with a 2 suffix; addMarket wires the
                    ' unsuffixed ones for sockets in arr.
                    AddHandler sock.OnConnect, AddressOf sock_OnConnect2 'When Stream Connects
                    AddHandler sock.OnSendComplete, AddressOf Done
                    AddHandler sock.Disc, AddressOf Disc2
                    AddHandler sock.StreamConnected, AddressOf SreamState
                    AddHandler sock.Authnticated2, AddressOf Authnticated2
                    AddHandler sock.AuthnticatedRefresh2, AddressOf AuthnticatedRefresh2
                    AddHandler sock.connected, AddressOf con
                    AddHandler sock.OnClose, AddressOf sock_OnClose
                    AddHandler sock.OnError, AddressOf onError
                    sock.Connect(StreamServer, StreamPort)
                Catch ex As Exception
                    Logger("Socket ", Now, ex.Source & vbNewLine & ex.StackTrace)
                End Try
            Catch ex As Exception
                Logger("Connection Manager ", Now, ex.Message & vbNewLine & ex.InnerException.StackTrace)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Market-only variant that takes no symbol list. Apart from INDICES and My Web Watchlist, the
    ''' name must be a key of MktsVsMKTFullName, or the call returns without doing anything.
    ''' </summary>
    Public Sub addMarket(ByVal mkt As String)
        Dim mktID As String = mkt.ToString
        mktID = mktID.ToUpper
        mktID = mktID.Trim
        Dim mktIDMyWeb As String = "My Web Watchlist"
        mktIDMyWeb = mktIDMyWeb.ToUpper
        If mktID <> "INDICES" Then
            If mktID <> mktIDMyWeb Then
                If Not MktsVsMKTFullName.ContainsKey(mktID) Then Exit Sub
            End If

        End If
        If mktID = mktIDMyWeb Then
            ConnectMyWatchlist()
        Else
            Try
                If Not aee Then
                    aee = True
                End If

            Catch ex As Exception

            End Try
            Try
                Try
                    ' An existing socket in arr gets its Height2 raised and AuthnticatedRefresh
                    ' called with its SymbolStr untouched, then Exit Sub prevents a duplicate.
                    For Each item In arr.Controls
                        If Strings.Trim(item.name).ToString = mktID Then
                            item.Height2 = item.Height2 + 1
                            For Each item2 In arr.Controls
                                If Strings.Trim(item2.name).ToString = mktID Then
                                    Dim sock1 As SocketTCP = item2
                                    Try
                                        AuthnticatedRefresh(sock1, True)
                                    Catch ex As Exception

                                    End Try
                                    Exit For
                                End If
                            Next
                            Exit Sub

                        End If


                    Next

                Catch ex As Exception
                    Logger("Socket 1  ", Now, ex.Message)
                End Try


                Try

                    ' Unlike addMarkets, the new socket gets no SymbolStr or hash table before it
                    ' connects.
                    Dim sock As New SocketTCP
                    If Not ConnectedMkts.ContainsKey(GetMarketID(mkt)) Then

                        ConnectedMkts.Add(GetMarketID(mkt), mkt)

                    End If
                    IsRealTimeWatchlist = True
                    sock.IsRealTimeWatchlist = True
                    sock.MKT = mktID
                    sock.Name = mktID
                    sock.Height2 = 1
                    Me.arr.Controls.Add(sock)

                    AddHandler sock.OnConnect, AddressOf sock_OnConnect 'When Stream Connects
                    AddHandler sock.OnSendComplete, AddressOf Done
                    AddHandler sock.Disc, AddressOf Disc
                    AddHandler sock.StreamConnected, AddressOf SreamState
                    AddHandler sock.Authnticated, AddressOf Authnticated
                    AddHandler sock.AuthnticatedRefresh, AddressOf AuthnticatedRefresh
                    AddHandler sock.connected, AddressOf con
                    AddHandler sock.OnClose, AddressOf sock_OnClose
                    AddHandler sock.OnError, AddressOf onError
                    sock.Connect(StreamServer, StreamPort)


                Catch ex As Exception
                    Logger("Socket ", Now, ex.Source & vbNewLine & ex.StackTrace)
                End Try
            Catch ex As Exception
                Logger("Connection Manager ", Now, ex.Message & vbNewLine & ex.InnerException.StackTrace)
            End Try
        End If
    End Sub
#End Region
End Class
End Namespace
