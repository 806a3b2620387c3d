' Creates streaming TCP socket controls, registers them by Name in arr.Controls, and sends each
' one an XML WatchListStreamRequest, or an order request, once it authenticates. addSMarket and
' addIndices build a socket, attach its event handlers and call Connect. The socket's Authnticated
' event then reaches Authnticated or Authnticated2, which attach the data handlers and send a
' request chosen by the socket's Name. AuthnticatedRefresh and AuthnticatedRefresh2 resend
' requests on sockets that already exist, and updatelist and addSMarket call AuthnticatedRefresh.
' The methods share Master.HtPlayingSymbol, HtPortfolioSymbols and the flySym field, which each
' symbol-list builder overwrites, and under Option Compare Text every = and <> on strings here
' ignores case.
Option Compare Text

#Region "Imports"

Imports System.Runtime.InteropServices
Imports RemotingEvents

Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinGrid

Imports Infragistics.Win

Imports System.Xml.Serialization

#End Region

Namespace CYBENIX
    Partial Public Class FrmConnectionManager
        Inherits Form

#Region "Connection Manager"

#Region " Connect to Sockets "

        ''' <summary>
        ''' Counts the requested symbols as playing. If a socket named ALL already exists, it bumps
        ''' that socket's count and refreshes the My Web Watchlist socket; otherwise it creates and
        ''' connects a new ALL socket.
        ''' </summary>
        Public Sub addSMarket(ByVal mkt As String, ByVal mySymbols As String)
            Try

                ' If the conversion throws, the message box is shown and the original mySymbols
                ' string is used unchanged.
                mySymbols = DirctSymbolsToitsConnector(mySymbols)
            Catch ex As Exception
                MsgBox(ex.Message)

            End Try
            ' The RALMETEC feed is connected on first use and re-authenticated on later calls, before
            ' any stream socket work.
            If NeedRALMETECToConnect Then
                If Not RALMETECConnected1 Then
                    Call ConnectRALMETEC()
                Else
                    Call AuthnticatedRALMETEC(objRALMETECSock, True)
                End If

            End If
            Dim market2 As String
            market2 = mkt.ToString
            market2 = market2.ToUpper()
            market2 = market2.Trim()

            ' market2 ends as "ALL" whatever mkt holds, so every call of this method shares one
            ' socket named ALL.
            market2 = "ALL"
            Dim objClientSock As ZallaRex.SocketTCP

#Region "Check For Symbols Already Playing "
            Try

                Dim symbol As String
                Dim symbolsArr As String()
                ' The list must end with a comma: "A,B," splits into {"A","B",""}, and the loop up
                ' to Length - 2 visits only indexes 0 and 1, skipping the empty last piece.
                symbolsArr = mySymbols.Split(CChar(","))

                For index = 0 To CInt(symbolsArr.Length - 2)

                    ' A failure on one symbol is ignored, so the remaining symbols are still
                    ' counted.
                    Try
                        ' Both tables act as per-symbol reference counts: the first request adds
                        ' the symbol with count 1, and each later request adds 1.
                        If Not Master.HtPlayingSymbol.ContainsKey(symbolsArr(index)) Then
                            Master.HtPlayingSymbol.Add(symbolsArr(index), 1)
                            Master.ConnectedSym.Add(symbolsArr(index), 1)
                        Else
                            Master.HtPlayingSymbol(symbolsArr(index)) += 1
                            Master.ConnectedSym(symbolsArr(index)) += 1
                        End If

                    Catch ex As Exception

                    End Try
                Next
                Try
                    Master.HttpTimeStamp = "0"
                Catch ex As Exception
                End Try

            Catch ex As Exception

            End Try
#End Region
            Try
                Try
                    For Each ctl As Object In arr.Controls
                        ' Because of Option Compare Text this name test ignores case.
                        If CStr(Trim(ctl.name)).ToString = market2 Then

                            ' Height2 counts the addSMarket calls sharing this socket: it is set
                            ' to 1 at creation and raised by 1 on each reuse.
                            ctl.Height2 += 1


                            ' The ALL socket's own symbols are not resent. Instead the My Web
                            ' Watchlist request is refreshed so that getflysym can include newly
                            ' playing symbols whose market has no socket.
                            For Each ctl2 As Object In arr.Controls
                                If CStr(Trim(ctl2.name)).ToString = "My Web Watchlist" Then
                                    Dim objClientSock2 As ZallaRex.SocketTCP
                                    objClientSock2 = ctl2
                                    Try
                                        Call AuthnticatedRefresh(objClientSock2, True)
                                    Catch ex As Exception

                                    End Try
                                    Exit For
                                End If
                            Next
                            ' Leaving here keeps a second ALL socket from being created.
                            Exit Sub
                        End If
                    Next
                Catch ex As Exception
                    Master.Logger("Socket 1  ", Now, ex.Message)
                End Try
                Try

                    ' A new ALL socket gets iscustome = True and the symbol list, so Authnticated
                    ' later sends a symbol-based request built from sender.symbols.
                    objClientSock = New ZallaRex.SocketTCP()
                    Master.IsRealTimeWatchlist = True
                    objClientSock.IsRealTimeWatchlist = True
                    objClientSock.iscustome = True
                    objClientSock.symbols = mySymbols
                    objClientSock.MKT = market2
                    objClientSock.Name = market2
                    objClientSock.Height2 = 1
                    ' Adding the socket to arr.Controls is what registers it: IsMktConected,
                    ' ChanageBehav and the refresh searches all find sockets by walking this
                    ' collection.
                    arr.Controls.Add(objClientSock)


                    ' Handlers are attached before Connect is called, so events raised by the
                    ' connection attempt reach them.
                    AddHandler objClientSock.OnConnect, New ZallaRex.SocketTCP.OnConnectEventHandler(AddressOf sock_OnConnect)
                    AddHandler objClientSock.OnSendComplete, New ZallaRex.SocketTCP.OnSendCompleteEventHandler(AddressOf Done)
                    AddHandler objClientSock.Authnticated, New ZallaRex.SocketTCP.AuthnticatedEventHandler(AddressOf Authnticated)
                    AddHandler objClientSock.AuthnticatedRefresh, New ZallaRex.SocketTCP.AuthnticatedRefreshEventHandler(AddressOf AuthnticatedRefresh)
                    AddHandler objClientSock.connected, New ZallaRex.SocketTCP.connectedEventHandler(AddressOf con)
                    AddHandler objClientSock.OnClose, New ZallaRex.SocketTCP.OnCloseEventHandler(AddressOf sock_OnClose)
                    AddHandler objClientSock.OnError, New ZallaRex.SocketTCP.OnErrorEventHandler(AddressOf onError)

                    objClientSock.Connect(CStr(Master.StreamServer), Master.StreamPort)
                Catch ex As Exception
                    Master.Logger("Socket ", Now, ex.Source & ControlChars.NewLine & ex.StackTrace)
                End Try
            Catch ex As Exception
                Master.Logger("Connection Manager ", Now, ex.Message + vbCrLf + ex.InnerException.StackTrace)
                Exit Sub
            End Try
        End Sub
        ''' <summary>
        ''' Creates the Indices socket. It uses the "2" variants of the connect and authentication
        ''' handlers, and it has no Try, so any exception reaches the caller.
        ''' </summary>
        Public Sub addIndices()
            Dim objClientSock As ZallaRex.SocketTCP

            objClientSock = New ZallaRex.SocketTCP()
            objClientSock.IsRealTimeWatchlist = True
            objClientSock.MKT = "Indices"
            objClientSock.Name = "Indices"
            objClientSock.Height2 = 1
            arr.Controls.Add(objClientSock)


            ' Authnticated2 and AuthnticatedRefresh2 take their symbol list from the socket's own
            ' getflysym rather than the form's.
            AddHandler objClientSock.OnConnect, AddressOf sock_OnConnect2
            AddHandler objClientSock.OnSendComplete, New ZallaRex.SocketTCP.OnSendCompleteEventHandler(AddressOf Done)
            AddHandler objClientSock.Authnticated, AddressOf Authnticated2
            AddHandler objClientSock.AuthnticatedRefresh, AddressOf AuthnticatedRefresh2
            AddHandler objClientSock.connected, New ZallaRex.SocketTCP.connectedEventHandler(AddressOf con)
            AddHandler objClientSock.OnClose, New ZallaRex.SocketTCP.OnCloseEventHandler(AddressOf sock_OnClose)
            AddHandler objClientSock.OnError, New ZallaRex.SocketTCP.OnErrorEventHandler(AddressOf onError)

            objClientSock.Connect(CStr(Master.StreamServer), Master.StreamPort)

        End Sub

        ''' <summary>
        ''' Copies Master.IsRealTimeWatchlist onto every socket. The loop casts each control to
        ''' SocketTCP, so arr.Controls is expected to hold only sockets, and the function returns no
        ''' value.
        ''' </summary>
        Public Function ChanageBehav()
            For Each objClientSock As ZallaRex.SocketTCP In arr.Controls


                objClientSock.IsRealTimeWatchlist = Master.IsRealTimeWatchlist
            Next
        End Function

        ''' <summary>
        ''' True only when the symbol maps to a market in Master.SymbolsVsMarket and a control with
        ''' that market's name exists in arr.Controls. An unknown symbol, a Nothing market or any
        ''' exception gives False.
        ''' </summary>
        Public Function IsMktConected(Symb As String) As Boolean
            Try
                ' The dictionary lookup uses the upper-cased, trimmed symbol, so keys are expected
                ' to be stored in that form.
                If Master.SymbolsVsMarket.ContainsKey(Symb.ToUpper().Trim()) Then

                    Dim MAI As String = Master.SymbolsVsMarket(Symb.ToUpper().Trim())
                    Dim Currentmarket As String
                    If MAI Is Nothing Then
                        Return False
                    End If
                    Currentmarket = MAI.ToString
                    Currentmarket = Currentmarket.ToUpper()
                    Currentmarket = Currentmarket.Trim()

                    For Each ctl As Object In arr.Controls
                        If CStr(Trim(ctl.name)).ToString = Currentmarket Then
                            Return True
                        End If
                    Next

                End If
                Return False

            Catch ex As Exception
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Builds a " , "-separated list of playing symbols whose market has no socket yet. It
        ''' overwrites the shared flySym field and returns "" when no symbol qualifies, which
        ''' callers treat as "send nothing".
        ''' </summary>
        Public Function getflysym() As String
            flySym = ""
            For Each ky In Master.HtPlayingSymbol.Keys
                If IsMktConected(ky.ToString) = False Then
                    Dim check1 As Integer
                    ' Case-insensitive test for the whole entry in the text built so far.
                    check1 = InStr(" " & flySym, " " & ky.ToString & " , ", CompareMethod.Text)
                    ' Example: with flySym = "AB , CD , " and key "cd", the search for " cd , " in
                    ' " AB , CD , " succeeds, so the key is skipped. The leading space keeps "AB"
                    ' from matching inside "XAB , ".
                    If check1 <= 0 Then
                        flySym += ky.ToString & " , "
                    Else
                    End If
                End If
            Next
            ' The result keeps its trailing separator, e.g. "AB , CD , ", and is sent as-is in the
            ' symbol attribute.
            Return flySym.Replace(", ,", ",")
        End Function

        ''' <summary>
        ''' Lists every portfolio symbol in the same " , " format as getflysym, with no market
        ''' filter, overwriting flySym.
        ''' </summary>
        Public Function getPortsym() As String
            flySym = ""
            For Each ky In HtPortfolioSymbols.Keys
                flySym += ky.ToString & " , "
            Next

            Return flySym.Replace(", ,", ",")
        End Function



        ''' <summary>
        ''' Rebuilds the portfolio ticker table and symbol set from obj2 and colOfSymbols, then
        ''' refreshes the Chart socket so it resubscribes or closes.
        ''' </summary>
        Public Sub updatelist(ByVal colOfSymbols As String, ByVal obj2 As Object)

            Try
                ' If obj2 is not a portfolio, the cast throws and control jumps to the outer
                ' Catch, skipping the rebuild, though the Chart refresh below still runs.
                Dim portport = CType(obj2, frmNewMaster3.portfolio)

                Try
                    colOfSymbols = DirctSymbolsToitsConnector(colOfSymbols)
                Catch ex As Exception
                End Try
                If NeedRALMETECToConnect Then

                    If Not RALMETECConnected1 Then
                        Call ConnectRALMETEC()
                    Else
                        Call AuthnticatedRALMETEC(objRALMETECSock, True)
                    End If

                End If
                ' A Nothing list leaves the whole method, Chart refresh included.
                If IsNothing(colOfSymbols) Then
                    Exit Sub
                End If

                Dim symbolsArr = colOfSymbols.Split(","c)
                Dim ports As Integer


                ' Both tables are cleared first, so symbols absent from the new list stop being
                ' streamed.
                HtPortfolioSymbols.Clear()
                Call Master.portHash.Clear()
                If symbolsArr.Length = 0 Then Exit Sub
                ' portHash gets one entry per distinct tickerId in the portfolio rows, with
                ' duplicate ids added once.
                For x = 0 To portport.dt.Rows.Count - 1


                    If Not Master.portHash.ContainsKey(CInt(portport.dt.Rows(x)("tickerId"))) Then
                        Call Master.portHash.Add(CInt(portport.dt.Rows(x)("tickerId")), 1)
                    End If
                Next


                ' As in addSMarket, the last split piece is skipped, so the list is expected to
                ' end with a comma.
                For ports = 0 To CInt(symbolsArr.Length - 2)

                    If Not HtPortfolioSymbols.ContainsKey(symbolsArr(ports)) Then
                        HtPortfolioSymbols.Add(symbolsArr(ports), 1)
                    End If
                Next


                Master.HttpTimeStamp = "0"
            Catch ex As Exception

            End Try

            Try
                ' Only an existing Chart socket is refreshed; if none exists, none is created
                ' here.
                For Each ctl As Object In arr.Controls
                    Try
                        If ctl.Name = "Chart" Then
                            Dim objClientSock3 As ZallaRex.SocketTCP
                            objClientSock3 = ctl
                            Try
                                AuthnticatedRefresh(objClientSock3, True)
                            Catch ex As Exception
                            End Try
                            Exit Sub
                        End If

                    Catch ex As Exception

                    End Try
                Next
            Catch ex As Exception
                Master.Logger("Socket 1  ", Now, ex.Message)
            End Try
        End Sub


        ''' <summary>
        ''' Runs when a socket authenticates: it attaches the data and message handlers to that
        ''' socket, then sends the request that matches its Name. Each request ends with a carriage
        ''' return.
        ''' </summary>
        Public Sub Authnticated(ByVal sender As ZallaRex.SocketTCP, ByVal state As Boolean)

            AddHandler sender.WatchlistData, New ZallaRex.SocketTCP.WatchlistDataEventHandler(AddressOf WatchlistDataHandler)
            AddHandler sender.watchlistMsg, New ZallaRex.SocketTCP.watchlistMsgEventHandler(AddressOf watchlistMsgHandler)

            AddHandler sender.PlayIcone, New ZallaRex.SocketTCP.PlayIconeEventHandler(AddressOf PlayImage)
            AddHandler sender.RawDataFromSocket, New ZallaRex.SocketTCP.RawDataFromSocketEventHandler(AddressOf Master.RawDataFromSocketFunc)
            Dim market2 As String
            market2 = "My Web Watchlist"
            market2 = market2.ToUpper()

            ' The My Web Watchlist socket streams only playing symbols whose market has no socket
            ' of its own.
            If sender.Name = "My Web Watchlist" Then
                flySym = getflysym()
                If flySym = "" Then Exit Sub

                Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & flySym & """/>"

                sender.SendData(CObj(sendStr & vbCr))

            ElseIf sender.Name = "Chart" Then
                ' aef makes PlayImage(True) run only on the first Chart authentication handled
                ' here.
                If Not aef Then
                    PlayImage(True)
                    aef = True
                End If

                flySym = getPortsym()

                ' An empty portfolio closes the Chart socket instead of sending an empty request.
                If Me.HtPortfolioSymbols.Count = 0 Then
                    sender.CloseWinsock()
                    Exit Sub
                End If

                If flySym = "" Then Exit Sub
                Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & flySym & """/>"

                sender.SendData(CObj(sendStr & vbCr))
            ElseIf sender.Name = "Order" Then
                ' The Order socket gets a fixed order request with no symbols.
                Dim sendStr As String = "<orderrequest>"
                sender.SendData(CObj(sendStr & vbCr))
            ElseIf sender.Name = "INDICES" Then
                ' Under Option Compare Text this branch also matches the socket named "Indices".
                flySym = Master.IndicesAtMkt


                Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & flySym & """/>"
                sender.SendData(CObj(sendStr & vbCr))
            Else
                ' Custom sockets from addSMarket resend the symbol list stored on them when they
                ' were created.
                If sender.iscustome Then
                    Dim sendStr1 As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & sender.symbols & """/>"

                    sender.SendData(CObj(sendStr1 & vbCr))
                Else
                    ' Any other socket asks for a whole market by passing its own Name as the
                    ' market attribute.
                    If sender.Name <> market2 Then
                        Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" market= """ & sender.Name & """/>"
                        sender.SendData(CObj(sendStr & vbCr))
                    Else
                        Exit Sub
                    End If
                    ' Refresh is reset only after a market request has been sent.
                    Refresh = False
                End If
            End If

        End Sub
        ''' <summary>
        ''' aef and aeg each guard a single PlayImage(True) call for the Chart socket, in
        ''' Authnticated and AuthnticatedRefresh respectively.
        ''' </summary>
        Private aef As Boolean
        Private aeg As Boolean
        ''' <summary>
        ''' Resends the Name-based request on a socket that is already authenticated, without
        ''' attaching handlers again. addSMarket and updatelist call it directly after the symbol
        ''' tables change.
        ''' </summary>
        Public Sub AuthnticatedRefresh(ByVal sender As ZallaRex.SocketTCP, ByVal state As Boolean)

            Dim market2 As String
            market2 = "My Web Watchlist"
            market2 = market2.ToUpper()

            If sender.Name = "My Web Watchlist" Then
                flySym = getflysym()
                If flySym = "" Then Exit Sub

                Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & flySym & """/>"
                sender.SendData(CObj(sendStr & vbCr))

            ElseIf sender.Name = "Order" Then
                Dim sendStr As String = "<orderrequest>"
                sender.SendData(CObj(sendStr & vbCr))

            ElseIf sender.Name = "Chart" Then
                If Not aeg Then
                    PlayImage(True)
                    aeg = True
                End If

                flySym = getPortsym()

                If Me.HtPortfolioSymbols.Count = 0 Then
                    sender.CloseWinsock()
                    Exit Sub
                End If


                If flySym = "" Then Exit Sub
                Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & flySym & """/>"


                sender.SendData(CObj(sendStr & vbCr))

            ElseIf sender.Name = "Indices" Then

                flySym = Master.IndicesAtMkt

                Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & flySym & """/>"
                sender.SendData(CObj(sendStr & vbCr))
            Else
                If sender.iscustome Then
                    Dim sendStr1 As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & sender.symbols & """/>"
                    sender.SendData(CObj(sendStr1 & vbCr))
                Else
                    If sender.Name <> market2 Then
                        Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" market= """ & sender.Name & """/>"

                        sender.SendData(CObj(sendStr & vbCr))

                    Else
                        Exit Sub
                    End If
                    Refresh = False
                End If

            End If

        End Sub
        ''' <summary>
        ''' Guards a single PlayImage(True) call for the Chart branch of AuthnticatedRefresh2.
        ''' </summary>
        Private aei As Boolean
        ''' <summary>
        ''' Authentication handler for the Indices socket: it attaches the same data handlers as
        ''' Authnticated, then sends the symbol list produced by the socket's getflysym.
        ''' </summary>
        Public Sub Authnticated2(ByVal sender As ZallaRex.SocketTCP, ByVal state As Boolean)

            AddHandler sender.WatchlistData, New ZallaRex.SocketTCP.WatchlistDataEventHandler(AddressOf WatchlistDataHandler)
            AddHandler sender.watchlistMsg, New ZallaRex.SocketTCP.watchlistMsgEventHandler(AddressOf watchlistMsgHandler)

            AddHandler sender.PlayIcone, New ZallaRex.SocketTCP.PlayIconeEventHandler(AddressOf PlayImage)
            AddHandler sender.RawDataFromSocket, New ZallaRex.SocketTCP.RawDataFromSocketEventHandler(AddressOf Master.RawDataFromSocketFunc)

            Dim market2 As String
            market2 = "My Web Watchlist"
            market2 = market2.ToUpper()
            Try
                ' An empty list sends nothing, and any exception from the socket is ignored.
                flySym = sender.getflysym()
                If flySym = "" Then Exit Sub
                Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & flySym & """/>"


                sender.SendData(CObj(sendStr & vbCr))

            Catch ex As Exception
            End Try

        End Sub

        ''' <summary>
        ''' Resends the Indices socket's own symbol list. Both outcomes of the Try leave the method,
        ''' so the Name-based code below runs only when getflysym or SendData throws.
        ''' </summary>
        Public Sub AuthnticatedRefresh2(ByVal sender As ZallaRex.SocketTCP, ByVal state As Boolean)
            Dim market2 As String
            market2 = "My Web Watchlist"
            market2 = market2.ToUpper()
            Try
                flySym = sender.getflysym()
                If flySym = "" Then Exit Sub
                Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & flySym & """/>"


                sender.SendData(CObj(sendStr & vbCr))
                Exit Sub

            Catch ex As Exception

            End Try
            ' Fallback that mirrors AuthnticatedRefresh: the Chart socket resends portfolio
            ' symbols or closes when the portfolio is empty.
            If sender.Name = "Chart" Then
                If Not aei Then
                    PlayImage(True)
                    aei = True
                End If

                flySym = getPortsym()

                If Me.HtPortfolioSymbols.Count = 0 Then
                    sender.CloseWinsock()
                    Exit Sub
                End If


                If flySym = "" Then Exit Sub
                Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & flySym & """/>"


                sender.SendData(CObj(sendStr & vbCr))

            Else
                ' The Indices socket falls back to Master.IndicesAtMkt when its own list could not
                ' be sent.
                If sender.Name = "Indices" Then

                    flySym = Master.IndicesAtMkt

                    Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & flySym & """/>"
                    sender.SendData(CObj(sendStr & vbCr))
                Else
                    ' Custom sockets resend their stored symbols; other sockets request a whole
                    ' market by Name.
                    If sender.iscustome Then
                        Dim sendStr1 As String = "<WatchListStreamRequest LangID=""1"" symbol= """ & sender.symbols & """/>"
                        sender.SendData(CObj(sendStr1 & vbCr))
                    Else
                        If sender.Name <> market2 Then
                            Dim sendStr As String = "<WatchListStreamRequest LangID=""1"" market= """ & sender.Name & """/>"

                            sender.SendData(CObj(sendStr & vbCr))

                        Else
                            Exit Sub
                        End If
                        Refresh = False
                    End If
                End If

            End If
        End Sub

#End Region

#End Region

    End Class
End Namespace
