' Maintains market quote feeds for the connection manager form. A text quote response is parsed
' line by line, each line is matched to tickers, and changed quotes are pushed through
' WatchlistDataHandler. A JSON message socket (RALMETEC) is driven through connect, authenticate,
' timer start and unsubscribe, and its watchlist callbacks are reformatted and re-raised as
' WatchlistData. Flags shared across these methods (Proccessing, startRefreshment,
' isRALMETECWorking, IDCavilable) stop re-entry and gate when the quote timer may start. Option
' Compare Text makes the = string tests below case-insensitive, so "lse" matches "LSE".
Option Compare Text

Imports System.Threading
Imports System.Net
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Imports System.Media
Imports ZallaRex
Imports ZalriVio

Namespace CYBENIX
    Partial Public Class FrmConnectionManager
        Inherits System.Windows.Forms.Form

#Region " Events "

#End Region

#Region " about RALMETEC"

        ''' <summary>
        ''' Parses a comma-separated quote response. Field 0 holds the symbol; the other fields used
        ''' are 1 open, 2 high, 3 low, 4 last, 5 volume, 8 close, 9 52-week low, 10 52-week high, 11
        ''' change, 12 bid and 13 ask. Each matching ticker is updated in place, and it is forwarded
        ''' only when its price or volume moved. Every exception is swallowed, per line and overall.
        ''' </summary>
        Private Sub myRe_DownloadDataCompleted(ByVal str As String)
            Dim symbol, symbolAlias, description, closePrice, highPrice, lowPrice, bidPrice, bidSize, askPrice, askSize, lastPrice, tradesCount, percentChange, volumeText, valueText, changeText, tickerIdText, avgPrice As String
            Dim data As Object
            Dim lines As String()
            Dim lineIndex, imgPos, divisor, lastLine As Integer
            Dim fields As String()
            Dim query As Object
            Try
                data = str
                ' The order matters: "N/A -" goes before "N/A" and before spaces are removed. If
                ' spaces went first, "N/A -" would become "N/A-" and leave a stray "-" once "N/A"
                ' was stripped.
                data = Replace(data, "N/A -", "")
                data = Replace(data, "N/A", "")
                data = Replace(data, " ", "")
                data = Replace(data, "<b>", "")
                data = Replace(data, "</b>", "")
                data = Replace(data, """", "")
                ' Dropping "+" leaves positive values unsigned, while negative values keep their
                ' "-".
                data = Replace(data, "+", "")
                lines = data.Split(vbCrLf)
                divisor = 1
                lastLine = lines.Length - 1
                For lineIndex = 0 To lastLine
                    Try
                        ' Clears any line feed left on the line after the split, so it cannot
                        ' cling to the last field.
                        lines(lineIndex) = lines(lineIndex).Replace(vbLf, "")
                        imgPos = InStr(1, lines(lineIndex), "<img")
                        ' Cuts out an image tag: the text before "<img" is joined to the text
                        ' after the first ">". Spaces are already gone, so "12,<imgsrc=x>34"
                        ' becomes "12,34".
                        If imgPos > 0 Then lines(lineIndex) = Strings.Left(lines(lineIndex), imgPos - 1) + Mid(lines(lineIndex), InStr(1, lines(lineIndex), ">") + 1)
                        ' Lines containing a colon are not treated as quote rows and are skipped.
                        If InStr(1, lines(lineIndex), ":") = 0 Then
                            fields = Split(lines(lineIndex), ",")
                            If Not UBound(fields) < 0 Then
                                ' Only the part of field 0 before the first dot is matched against
                                ' ticker symbols, so "VOD.L" matches a ticker whose Symbol is
                                ' "VOD".
                                Dim symParts As String() = cr0Split(fields)
                                query = From item In YahooSymbols Where item.Symbol = symParts(0) Select item
                                For Each dr As Tickers In query
                                    ' Reset for each ticker so that one ticker's LSE scaling never
                                    ' carries over to the next.
                                    divisor = 1
                                    ' LSE values are divided by 100, so a raw field of 12345 is
                                    ' stored as 123.45.
                                    If dr.MarketSymbol = "LSE" Then divisor = 100
                                    symbol = dr.Symbol
                                    symbolAlias = dr.SymbolAlias
                                    ' Val reads the leading number and yields 0 for non-numeric
                                    ' text. A row with fewer than 14 fields throws at index 12 or
                                    ' 13, and the per-line Catch abandons the rest of that row.
                                    bidPrice = Format(Val(fields(12)) / divisor, "")
                                    dr.Bid = bidPrice
                                    askPrice = Format(Val(fields(13)) / divisor, "")
                                    dr.Ask = askPrice
                                    changeText = Format(Val(fields(11)) / divisor, "")
                                    dr.Change = changeText
                                    highPrice = Format(Val(fields(2)) / divisor, "")
                                    dr.High = highPrice
                                    lowPrice = Format(Val(fields(3)) / divisor, "")
                                    dr.Low = lowPrice
                                    closePrice = Format(Val(fields(8)) / divisor, "")
                                    dr.Close = closePrice
                                    dr.Open = Format(Val(fields(1)) / divisor, "")
                                    ' Forwards the ticker only if the scaled last price, formatted
                                    ' the same way as the stored Price, differs, or if the feed
                                    ' volume exceeds the stored one. Example: stored Price "1.5"
                                    ' and an LSE field 4 of "150" scale to 1.5, so with unchanged
                                    ' volume nothing is sent.
                                    If Format(Val(fields(4)) / divisor, "") <> Format(Val(dr.Price), "") Or Val(fields(5)) > Val(dr.Volume) Then
                                        ' Trades counts the updates seen here; it is not read from
                                        ' the feed.
                                        dr.Trades = CStr(Val(dr.Trades) + 1)
                                        tradesCount = dr.Trades
                                        If Val(fields(5)) = 0 Then
                                            ' A zero feed volume is replaced by the seconds
                                            ' elapsed since midnight, rounded to a whole number by
                                            ' the "#" format.
                                            dr.Volume = Format(DateAndTime.Timer, "#")
                                        Else
                                            dr.Volume = Format(Val(fields(5)), "")
                                        End If
                                        volumeText = dr.Volume
                                        lastPrice = Format(Val(fields(4)) / divisor, "")
                                        dr.Price = lastPrice
                                        ' Value is volume times the high/low midpoint. Example:
                                        ' volume 1000, high 10 and low 8 give 1000 × 9 = 9000.
                                        valueText = Format(Val(volumeText) * ((Val(highPrice) + Val(lowPrice)) / 2), "")
                                        dr.Value = valueText
                                        ' If the feed reports no change but Close and Price
                                        ' differ, the change is recomputed as price minus close.
                                        ' Example: price 10.5 and close 10 give 0.5.
                                        If dr.Change = "0" And dr.Close <> dr.Price Then
                                            dr.Change = Format(Val(dr.Price) - Val(closePrice), "")
                                            changeText = dr.Change
                                        End If
                                        dr.High52 = Format(Val(fields(10)) / divisor, "")
                                        dr.Low52 = Format(Val(fields(9)) / divisor, "")
                                        bidSize = "0"
                                        askSize = "0"
                                        ' ModAll.mkt is shared state. It is set here so that both
                                        ' symbol strings and the handler call carry this ticker's
                                        ' market.
                                        ModAll.mkt = dr.MarketSymbol
                                        tickerIdText = CStr(dr.TickerID)
                                        ' Symbols are sent as "symbol@market", for example
                                        ' "VOD@LSE".
                                        symbol = symbol & "@" & ModAll.mkt
                                        symbolAlias = symbolAlias & "@" & ModAll.mkt
                                        ' description, percentChange and avgPrice are never
                                        ' assigned in this method, so they reach the handler as
                                        ' Nothing. Bid and ask sizes are always "0".
                                        WatchlistDataHandler(symbol, symbolAlias, description, closePrice, highPrice, lowPrice, bidPrice, bidSize, askPrice, askSize, lastPrice, tradesCount, percentChange, volumeText, valueText, changeText, CStr(CInt(tickerIdText)), avgPrice, ModAll.mkt, "0", "0", "0", "0", dr.Open, "", "", "", "", "", "")
                                        ' Lets the form process pending messages between tickers
                                        ' during a long response.
                                        Application.DoEvents()
                                    End If
                                Next
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
            ' Reached on every path because all exceptions above are swallowed, so the Proccessing
            ' flag is always released.
            Proccessing = False
        End Sub

        ''' <summary>
        ''' With no dot in field 0, the result is the whole field. An empty array throws, and the
        ''' caller's per-line Catch absorbs it.
        ''' </summary>
        Private Shared Function cr0Split(ByVal fields As String()) As String()
            Return fields(0).Split("."c)
        End Function

        ''' <summary>
        ''' Timer tick. The timer is disabled while HttpConnect and GetQuots run so that further
        ''' Elapsed events cannot start them concurrently. It is re-enabled before
        ''' HttpConnectForHTTP, so that call can overlap the next tick.
        ''' </summary>
        Private Sub MostActiveTickers_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles MostActiveTickers.Elapsed

            Try
                Master.FromWebTracker("begin MostActiveTickers_Elapsed", Master.StreamServer, Now.ToString("hh:mm:ss"), NORVARELExtream.PHPSK, Master.StreamPort)
                MostActiveTickers.Enabled = False
                HttpConnect()
                GetQuots()
                MostActiveTickers.Enabled = True
                HttpConnectForHTTP()
            Catch ex As Exception
                ' On failure the Proccessing flag is cleared and the timer re-enabled, so polling
                ' resumes on the next interval.
                Master.Logger("MostActiveTickers_Elapsed() ", Now, ex.ToString)
                Proccessing = False
                MostActiveTickers.Enabled = True
            End Try

        End Sub

        Private Sub frmConnectionManager_Load(ByVal sender As System.Object, e As EventArgs) Handles MyBase.Load

        End Sub
#End Region

#Region " Connections "

        ''' <summary>
        ''' A registration change forces every stream socket to reconnect. Any error leaves the
        ''' sockets as they are.
        ''' </summary>
        Private Sub Reg_RegChanged(sender As Object, e As EventArgs) Handles Reg.RegChanged
            Try
                refreshConnections()
            Catch ex As Exception
                Exit Sub
            End Try
        End Sub



        ''' <summary>
        ''' startRefreshment stops re-entry, which can happen because DoEvents runs inside the loop.
        ''' Each SocketTCP in arr is closed, given 500 ms, then reconnected to
        ''' StreamServer:StreamPort. Controls that are not SocketTCP fail the CType and are skipped
        ''' by the inner Catch.
        ''' </summary>
        Public Sub refreshConnections()
            If startRefreshment Then : Exit Sub : End If
            startRefreshment = True
            Try
                Try
                    For Each ctl As Object In arr.Controls
                        Try
                            Dim sct As SocketTCP = CType(ctl, SocketTCP)
                            sct.CloseWinsock()
                            System.Threading.Thread.Sleep(500) : Application.DoEvents()
                            sct.Connect(Master.StreamServer, Master.StreamPort)
                        Catch ex As Exception
                        End Try
                    Next

                Catch ex As Exception
                    Master.Logger("Socket 1  ", Now, ex.Message)
                End Try
            Catch ex As Exception
            End Try
            ' Always reached, because every exception inside is caught, so a later refresh is
            ' never locked out.
            startRefreshment = False
        End Sub

#End Region

#Region "RALMETEC "

        ''' <summary>
        ''' Each entry of symArray is quoted and separated by ", ", with a trailing space after the
        ''' last one. For example, "A" and "B" give ["A", "B" ]. An empty symArray sends an empty
        ''' list. The message ends with a carriage return.
        ''' </summary>
        Public Sub RemoveIDMarket()
            '{"msgType": "UNSUBSCRIBE", "msg": {"symbols": ["23.T", "24.T"]}}
            Try
                Dim symString As String = ""
                For i = 0 To symArray.Count - 1
                    If i = symArray.Count - 1 Then
                        symString &= """" & symArray(i) & """ "
                    Else
                        symString &= """" & symArray(i) & """, "
                    End If
                Next
                Dim strAr As String = "{""msgType"": ""UNSUBSCRIBE"", ""msg"": {""symbols"": ["
                strAr &= symString
                strAr &= "]}}" + vbCr
                objRALMETECSock.SendData(strAr)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Wired to the socket's PlayIcone event. The stored IDCavilable flag gates
        ''' AuthnticatedRALMETEC, and IDConnStatus passes the state on to listeners.
        ''' </summary>
        Public Sub RALMETECStatus(ByVal Status As Boolean)
            IDCavilable = Status
            RaiseEvent IDConnStatus(Status)
        End Sub

        ''' <summary>
        ''' Needs a non-empty server and a username of at least two characters; otherwise it returns
        ''' silently. Authentication follows in RALMETECConnected once the socket raises OnConnect.
        ''' </summary>
        Public Sub ConnectRALMETEC()

            Try

                If IDCserver = "" Then Exit Sub
                If IDCusername = "" Then Exit Sub
                If IDCusername.Length < 2 Then Exit Sub

                Try
                    ' Handlers are removed before being added, so calling ConnectRALMETEC again does
                    ' not deliver each event twice.
                    RemoveHandler objRALMETECSock.OnConnect, AddressOf RALMETECConnected
                    RemoveHandler objRALMETECSock.Authnticated, AddressOf AuthnticatedRALMETEC
                    RemoveHandler objRALMETECSock.RALMETECWatchlistData, AddressOf RALMETECWatchlistData
                    RemoveHandler objRALMETECSock.PlayIcone, AddressOf RALMETECStatus
                    RemoveHandler objRALMETECSock.Disc, AddressOf DiscRALMETEC
                Catch ex As Exception
                End Try

                AddHandler objRALMETECSock.OnConnect, AddressOf RALMETECConnected
                AddHandler objRALMETECSock.Authnticated, AddressOf AuthnticatedRALMETEC
                AddHandler objRALMETECSock.RALMETECWatchlistData, AddressOf RALMETECWatchlistData
                AddHandler objRALMETECSock.PlayIcone, AddressOf RALMETECStatus
                AddHandler objRALMETECSock.Disc, AddressOf DiscRALMETEC
                objRALMETECSock.MKT = "RALMETEC"
                Dim hostDns As System.Net.IPHostEntry = Nothing
                ' Resolves the host name and connects to the first address returned. A DNS
                ' failure, or a non-numeric RALMETECPort at CInt, is swallowed, leaving the socket
                ' unconnected.
                hostDns = System.Net.Dns.GetHostEntry(IDCserver)
                Dim ipAddr2 As IPAddress = IPAddress.Parse(hostDns.AddressList(0).ToString())
                objRALMETECSock.Connect(hostDns.AddressList(0).ToString(), CInt(RALMETECPort))
                ' Called after Connect with the application data folder.
                objRALMETECSock.Initializelog1(Master.MyDataPath)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' First reply to OnConnect. It marks the socket as connected and sends the AUTHENTICATE
        ''' message, terminated by CRLF, built from IDCusername and IDCpassword.
        ''' </summary>
        Public Sub RALMETECConnected(ObjRALMETEC As RALMETEC2)
            Try
                RALMETECConnected1 = True
                Dim Msg = "{""msgType"": ""AUTHENTICATE"", ""msg"": {""username"": """ + IDCusername + """, ""pwd"": """ + IDCpassword + """,""properties"": {""app_name"": ""DeskTop Reader"", ""app_version"": ""1.1""}}}" + vbCrLf
                objRALMETECSock.SendData(Msg)

            Catch ex As Exception
                Master.Logger("RALMETEC Connected ", Now, ex.ToString)

            End Try
        End Sub

        Public Sub unsubscribeRALMETEC()
            Try

                ' "*" asks to drop every subscription at once, unlike RemoveIDMarket, which lists
                ' symbols.
                Dim msg = "{""msgType"": ""UNSUBSCRIBE"", ""msg"": {""symbols"": [""*""]}}"
                objRALMETECSock.SendData(msg)
            Catch ex As Exception
            End Try

        End Sub

        Public Sub AuthnticatedRALMETEC(ByVal sender As RALMETEC2, ByVal state As Boolean)
            ' Starts the quote timer only once per pass, and only after RALMETECStatus has reported the
            ' feed as available.
            If isRALMETECWorking Then : Exit Sub : End If
            If Not IDCavilable Then : Exit Sub : End If
            isRALMETECWorking = True
            ' Hands the socket an empty mySymbols string and the RALMETECSymbols list before
            ' starting its timer. Finally clears the flag even if this throws.
            Try
                Dim mySymbols As String = ""
                objRALMETECSock.mySymbols = mySymbols
                objRALMETECSock.RALMETECSymbols = RALMETECSymbols
                objRALMETECSock.StartTimer()
            Catch
            Finally
                isRALMETECWorking = False
            End Try
        End Sub

        ''' <summary>
        ''' Formats a numeric string to pres decimals with group separators. Example: "1234.5" with
        ''' 2 gives "1,234.50" under en-US. Nothing, or text that CDbl rejects, yields "0".
        ''' </summary>
        Public Function Fixit(number As String, pres As Integer) As String
            Try
                If number IsNot Nothing Then
                    number = FormatNumber(CDbl(number), pres)
                Else
                    number = 0
                End If
                Return number
            Catch
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Receives one quote from the socket. A symbol of the form "ABC-7" is split into symbol
        ''' "ABC" and exchange id "7". Every matching ticker gets its values reformatted and
        ''' re-raised as WatchlistData.
        ''' </summary>
        Public Sub RALMETECWatchlistData(ByVal Symbol As String, ByVal Last As String, bid As String, offer As String, desc As String, pClose As String,
                                    High As String, Low As String, open As String, percent As String, mVolume As String, mValue As String, vChange As String,
                                    AvgPrice As String, mkt As String, bidVol As String, Askvol As String, Trades As String)
            Dim sym As String = Symbol
            Try
                Dim T As Tickers = Nothing
                Dim TickerID As String = ""
                Dim TickerAlias As String = ""
                Dim preciosof As Integer = 0
                Dim newsym As String() = Nothing
                Dim ExchId As String = ""
                ' IndexOf > 0 means a leading "-" is not treated as a separator.
                If sym.IndexOf("-") > 0 Then
                    newsym = sym.Split("-")
                    sym = newsym(0)
                    ExchId = newsym(1)
                End If

                ' And binds tighter than Or, so this reads as: symbol matches and market matches
                ' when there is no exchange id, or symbol matches and MarketID equals the id when
                ' there is one.
                For Each T In Master.MyTickers.Where(Function(Tck) Tck.Symbol = sym And ExchId = "" And Tck.MarketSymbol = mkt Or Tck.Symbol = sym And ExchId <> "" And Tck.MarketID = ExchId)
                    Try
                        ' The ticker's own Symbol replaces the incoming text, so its spelling is
                        ' used from here on.
                        sym = T.Symbol
                        TickerID = T.TickerID
                        TickerAlias = T.SymbolAlias
                        preciosof = T.Prescion
                        If TickerID Is Nothing Then
                            TickerID = "XXXXX"
                        End If
                        Try
                            ' Prices use the ticker's precision; for example, with precision 3,
                            ' "12.3456" becomes "12.346". Percent and change always use 2
                            ' decimals.
                            pClose = Fixit(pClose, preciosof)
                            High = Fixit(High, preciosof)
                            Low = Fixit(Low, preciosof)
                            bid = Fixit(bid, preciosof)
                            offer = Fixit(offer, preciosof)
                            Last = Fixit(Last, preciosof)
                            percent = Fixit(percent, 2)
                            vChange = Fixit(vChange, 2)
                            AvgPrice = Fixit(AvgPrice, preciosof)
                            open = Fixit(open, preciosof)
                        Catch
                        End Try
                        Try
                            ' Commas are removed first because Val stops at the first comma:
                            ' Val("1,200") is 1. Zero quantities become Nothing.
                            If Val(mVolume.Replace(",", "")) = 0 Then mVolume = Nothing
                            If Val(mValue.Replace(",", "")) = 0 Then mValue = Nothing
                            If Val(bidVol.Replace(",", "")) = 0 Then bidVol = Nothing
                            If Val(Askvol.Replace(",", "")) = 0 Then Askvol = Nothing
                            If Val(Trades.Replace(",", "")) = 0 Then Trades = Nothing
                            If Val(bid.Replace(",", "")) = 0 Then bid = Nothing
                            If Val(offer.Replace(",", "")) = 0 Then offer = Nothing
                            ' Makes sure Trades is a string before Replace. An empty or zero count
                            ' still ends as Nothing on the next line.
                            If IsNothing(Trades) Then Trades = ""
                            If Val(Trades.Replace(",", "")) = 0 Then Trades = Nothing
                        Catch ex As Exception
                        End Try

                        ' vChange goes through CDbl and TickerID through CInt. If either
                        ' conversion throws, the inner Catch skips only this ticker. Bid and ask
                        ' volume slots after mkt are sent as -1.
                        RaiseEvent WatchlistData(sym, TickerAlias, desc, pClose, High, Low, bid, bidVol, offer, Askvol, Last, Trades, percent, mVolume, mValue, CDbl(vChange), CInt(TickerID), CStr(Val(AvgPrice)), mkt, CStr(-1), CStr(-1), "", "", "", "", open, "", "", "", "", "", "")
                    Catch ex As Exception
                    End Try
                Next

            Catch ex As Exception
                Master.Logger("RALMETEC Data ", Now, ex.ToString)
            End Try
        End Sub

#End Region
        ''' <summary>
        ''' Tells each SocketTCP in arr that the application is closing, then disposes arr. The loop
        ''' counts down so that a control leaving arr.Controls does not shift indexes still to be
        ''' visited.
        ''' </summary>
        Private Sub FrmConnectionManager_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
            If Not arr Is Nothing Then
                Try
                    For index As Integer = arr.Controls.Count - 1 To 0 Step -1
                        If TypeOf arr.Controls(index) Is SocketTCP Then
                            DirectCast(arr.Controls(index), SocketTCP).AppIsClosing()
                        End If
                    Next
                Catch ex As Exception
                End Try
                Try
                    arr.Dispose()
                Catch ex As Exception
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Same notification as on disposal, but arr is left undisposed so the form can still
        ''' dispose it later.
        ''' </summary>
        Public Sub WinSock_AppClosing()
            If Not arr Is Nothing Then
                Try
                    For index As Integer = arr.Controls.Count - 1 To 0 Step -1
                        If TypeOf arr.Controls(index) Is SocketTCP Then
                            DirectCast(arr.Controls(index), SocketTCP).AppIsClosing()
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If
        End Sub

    End Class
End Namespace
