' Polls a quote service over HTTP for every ticker in YahooSymbols, writes the parsed quotes into
' those ticker objects and passes them on to the watchlist handler. GetQuots builds one request
' for all symbols and starts an asynchronous download. The completion handler cleans the CSV text,
' splits it into lines and fields, matches each line's first field to a ticker, and updates that
' ticker. The Proccessing flag links the two: GetQuots sets it when a request starts and the
' handler clears it when done, so calls made in between are dropped.
Option Compare Text
Imports System.Net
Namespace CYBENIX
Public Class YahooCrawler
    Public ServerYahooIp As String = "http://quote.yahoo.com/d/quotes.csv"
    ''' <summary>
    ''' Tickers to request; the handler also looks up response lines in this list and updates these
    ''' same objects.
    ''' </summary>
    Public YahooSymbols As New List(Of ZalriVio.Tickers)
    WithEvents myRe As New WebClient
    Public Proccessing As Boolean = False
    Public Sub GetQuots()
        ' Ignore the call while an earlier download is still outstanding or being handled.
        If Proccessing = True Then Return
        If YahooSymbols.Count = 0 Then Return
        Proccessing = True
        Dim YahooSymb As String
        For Each w2 As ZalriVio.Tickers In YahooSymbols
            ' Symbols are joined with plus signs, e.g. A and B give "A+B+", which becomes the s
            ' parameter of the query.
            YahooSymb = YahooSymb + w2.Symbol + "+"
        Next
        Dim u As New Uri(ServerYahooIp + "?s=" + YahooSymb + "&f=sohgl1vb3b2pjkc1bac6")
        ' Returns at once; the results arrive in myRe_DownloadDataCompleted.
        myRe.DownloadDataAsync(u)
    End Sub

    Private Sub myRe_DownloadDataCompleted(ByVal sender As Object, ByVal e As System.Net.DownloadDataCompletedEventArgs) Handles myRe.DownloadDataCompleted
        Try
            Dim dat
            ' If the download failed, reading e.Result throws and the outer Catch skips straight
            ' to clearing the flag.
            dat = System.Text.Encoding.Default.GetString(e.Result)
            ' Markers, spaces, bold tags, quotes and plus signs are stripped so the fields parse
            ' as plain numbers; "N/A -" goes first so its dash is not left behind.
            dat = Replace(dat, "N/A -", "", , , CompareMethod.Text)
            dat = Replace(dat, "N/A", "", , , CompareMethod.Text)
            dat = Replace(dat, " ", "", , , CompareMethod.Text)
            dat = Replace(dat, "<b>", "", , , CompareMethod.Text)
            dat = Replace(dat, "</b>", "", , , CompareMethod.Text)
            dat = Replace(dat, Chr(34), "", , , CompareMethod.Text)
            dat = Replace(dat, "+", "", , , CompareMethod.Text)
            Dim AllItems() As String
            AllItems = dat.Split(vbCrLf)
            Dim newsym As String, newAlias As String, newBid As String, newAsk As String, newPrice As String, newChange As String, newTurn As String, newTrades As String, newVol As String, newValue As String
            Dim newHigh As String, newLow As String, newClose As String
            Dim newAverage As String, newyhy As String, newyhV As String, newpe As String
            Dim tickerID As String
            Dim tick As ZalriVio.Tickers
            Dim mul As Integer = 1
            For vv As Integer = 0 To AllItems.Length - 1
                Try
                    ' Cut an embedded image tag out of the line, up to the first > in the line.
                    Dim ImgLocation As Integer = InStr(1, AllItems(vv), "<img", CompareMethod.Text)
                    If ImgLocation > 0 Then
                        AllItems(vv) = Left(AllItems(vv), ImgLocation - 1) & Mid(AllItems(vv), (InStr(1, AllItems(vv), ">", CompareMethod.Text)) + 1)
                    End If
                    ' Lines containing a colon are skipped.
                    If (InStr(1, AllItems(vv), ":", CompareMethod.Text) = 0) Then
                        Dim MyStr() As String = Split(AllItems(vv), ",", , CompareMethod.Text)
                        If UBound(MyStr) < 0 Then Continue For
                        tick = Nothing
                        ' Matching on the first field ignores case; if several tickers share a
                        ' symbol, the last match wins.
                        Dim matches = From item As ZalriVio.Tickers In YahooSymbols Where item.Symbol.ToUpper = (MyStr(0)).ToUpper Select item
                        For Each match As ZalriVio.Tickers In matches
                            tick = match
                        Next
                        If tick Is Nothing Then Continue For
                        mul = 1
                        ' LSE values are divided by 100, e.g. a bid of 12345 becomes 123.45.
                        If tick.MarketSymbol = "LSE" Then mul = 100
                        newsym = tick.Symbol
                        newAlias = tick.SymbolAlias
                        newBid = Format(Val(MyStr(12)) / mul, "")
                        tick.Bid = newBid
                        newAsk = Format(Val(MyStr(13)) / mul, "")
                        tick.Ask = newAsk
                        newChange = Format(Val(MyStr(11)) / mul, "")
                        tick.Change = newChange
                        newHigh = Format(Val(MyStr(2)) / mul, "")
                        tick.High = newHigh
                        newLow = Format(Val(MyStr(3)) / mul, "")
                        tick.Low = newLow
                        newClose = Format(Val(MyStr(8)) / mul, "")
                        tick.Close = newClose
                        tick.Open = Format(Val(MyStr(1)) / mul, "")
                        ' Only a changed price or a larger volume counts as a new trade and
                        ' triggers the update and the notification below.
                        If (Format(Val(MyStr(4)) / mul, "") <> Format(Val(tick.Price), "") Or Val(MyStr(5)) > Val(tick.Volume)) Then
                            tick.Trades = Val(tick.Trades) + 1
                            newTrades = tick.Trades
                            If Val(MyStr(5)) = 0 Then
                                tick.Volume = Format(DateAndTime.Timer, "#")
                            Else
                                tick.Volume = Format(Val(MyStr(5)), "")
                            End If
                            newVol = tick.Volume
                            newPrice = Format(Val(MyStr(4)) / mul, "")
                            tick.Price = newPrice
                            ' Value is volume times the midpoint of high and low, e.g. 1000 × (12
                            ' + 10) / 2 = 11000.
                            newValue = Format(Val(newVol) * ((Val(newHigh) + Val(newLow)) / 2), "")
                            tick.Value = newValue
                            ' When the feed reports no change but the price differs from the
                            ' close, the change is derived, e.g. close 10 and price 10.5 give 0.5.
                            If tick.Change = "0" And tick.Close <> tick.Price Then
                                tick.Change = Format(Val(tick.Price) - Val(newClose), "")
                                newChange = tick.Change
                            End If
                            tick.High52 = Format(Val(MyStr(10)) / mul, "")
                            tick.Low52 = Format(Val(MyStr(9)) / mul, "")
                            newyhy = "0"
                            newyhV = "0"
                            mkt = tick.MarketSymbol
                            tickerID = tick.TickerID
                            ' Symbol and alias are sent as symbol@market.
                            newsym = newsym & "@" & mkt
                            newAlias = newAlias & "@" & mkt
                            Master.objfrmConnectionManager.WatchlistDataHandler(newsym, newAlias, newTurn, newClose, newHigh, newLow, newBid, newyhy,
                                                                                newAsk, newyhV, newPrice, newTrades, newAverage, newVol, newValue,
                                                                                newChange, CInt(tickerID), newpe, mkt, "0", "0", tick.Low52, tick.High52,
                                                                                tick.Open, "", "", "", "", "", "")
                            ' Lets the UI process pending messages between tickers.
                            Application.DoEvents()
                        End If
                    End If

                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try

        ' Cleared even after an error, so the next GetQuots call can start a new request.
        Proccessing = False
    End Sub
End Class
End Namespace
