' Parses a market-depth message into bid and offer tables for a grid form, keeping running totals,
' then groups bar rows by price into paired bid/offer levels. Calls from other threads are sent to
' the UI thread with Invoke, and the work runs under a lock on UltraGrid2. The first message fills
' BidDT/OfferDT and calls Calculate, then clears First_Time. Later messages refill BidDT2/OfferDT2
' and call CompareAndFormat. The shared fields First_Time, the totals, Col1–Col3 and the i/j/k
' cursors hold state between these steps and between calls. Option Compare Text makes each InStr
' search and string "=" test here ignore case.
Option Compare Text
' DoProcessinThread and the empty-side flags, merged from 015's copy of MDP (ProcessMessage and Calculate use them).
Partial Public Class MDP
    Dim EmptyBidFlag As Boolean = False
    Dim EmptyOfferFlag As Boolean = False
    ''' <summary>
    ''' Takes one whole depth message, with optional Symbol= and Market= attributes followed by a
    ''' &lt;Buy&gt; section and then a &lt;Sell&gt; section of DepthData entries. Returns nothing;
    ''' results land in the form's tables and shared fields.
    ''' </summary>
    Public Sub DoProcessinThread(ByVal strProcess As String)
        ' This Try has an empty Catch, so any failure, including one thrown by Invoke, ends the
        ' call silently.
        Try
            ' A hidden form is never updated; the message is dropped, not queued.
            If Not Me.Visible Then Exit Sub
            If UltraGrid1.InvokeRequired Then
                ' Invoke blocks until the UI thread has re-run this method with the same string;
                ' that call passes the Visible check again and takes the Else branch.
                UltraGrid1.Invoke(New Definitions.GeneralDelegate2(AddressOf DoProcessinThread), New Object() {strProcess})
            Else
                Try
                    Dim BidBars As New DSFullQ.BarColDataTable
                    Dim OfferBars As New DSFullQ.BarColDataTable
                    Console.WriteLine(strProcess)
                    ' The lock covers parsing, table updates and level grouping, so two messages
                    ' cannot interleave their writes to the shared cursors and totals. An Exit Sub
                    ' inside still releases it.
                    SyncLock UltraGrid2
                        Dim rowIdx As Integer
                        ' First_Time picks the path: the first message fills BidDT/OfferDT, and
                        ' later ones fill BidDT2/OfferDT2.
                        If First_Time Then
                            BidDT.Clear()
                            OfferDT.Clear()
                            Try
                                ' An early Exit Sub here or at a missing <Buy> or <Sell> skips
                                ' setting First_Time to False, so the next message takes this path
                                ' again.
                                If strProcess = "" Then Exit Sub
                                i = InStr(1, strProcess, "Symbol=")
                                If i > 0 Then
                                    j = InStr(i + 8, strProcess, """")
                                    ' "Symbol=" is 7 characters and the opening quote is one more,
                                    ' so the value starts at i+8. Example: Symbol="ABC" at i=1
                                    ' gives a start of 9, a closing quote at j=12, and length
                                    ' 12-1-8=3, so the result is ABC.
                                    Symbol = Mid(strProcess, i + 8, j - i - 8)
                                End If
                                i = InStr(1, strProcess, "Market=")
                                If i > 0 Then
                                    j = InStr(i + 8, strProcess, """")
                                    strMarketSymbol = Mid(strProcess, i + 8, j - i - 8)
                                End If
                                i = InStr(1, strProcess, "<Buy>")
                                If i = 0 Then Exit Sub
                                ' Cutting the text at <Buy> makes every later position relative to
                                ' the buy section. i then marks the closing tag that bounds the
                                ' bid loop.
                                strProcess = Mid(strProcess, i)
                                i = InStr(1, strProcess, "</Buy>")
                                j = 1
                                RowIndexB = 0
                                ' Each pass finds the next DepthData before </Buy>. j = k moves
                                ' the search to that entry's col3= so the next InStr finds the
                                ' following entry. The loop stops when none remain (j=0) or the
                                ' match lies past </Buy>.
                                Do
                                    j = InStr(j, strProcess, "DepthData")
                                    If j > 0 And j < i Then
                                        RowIndexB += 1
                                        k = InStr(j, strProcess, "col1=")
                                        ' "col1=" plus its quote is 6 characters, so the value
                                        ' runs from k+6 up to the next quote.
                                        Col1 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                        k = InStr(j, strProcess, "col2=")
                                        ' "#,0" rounds the quantity to a whole number with group
                                        ' separators, e.g. 12345.6 becomes "12,346". Code below
                                        ' strips the commas again wherever a number is needed.
                                        Col2 = Format(Val(Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)), "#,0")
                                        TotalB += Val(Col2)
                                        TotalVB += Val(Col2) * Val(Col1)
                                        k = InStr(j, strProcess, "col3=")
                                        Col3 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                        BidDT.Rows.Add()
                                        ' Bid bars use the first two columns, price and quantity
                                        ' in thousands, e.g. "12,346" becomes 12.346. The ask
                                        ' columns stay 0.
                                        BidBars.AddBarColRow(Val(Col1), Val(Col2.Replace(",", "")) / 1000, 0, 0)
                                        Dim precision As Integer = Definitions.TickerIdVsPrecision(CInt(tickerId))
                                        BidDT.Rows(BidDT.Rows.Count - 1)(0) = FormatNumber(Val(Col1), precision)
                                        BidDT.Rows(BidDT.Rows.Count - 1)(1) = Col2
                                        ' Column 3 keeps the quantity as a plain number, e.g.
                                        ' "12,346" becomes 12346, while column 1 keeps the
                                        ' formatted text.
                                        BidDT.Rows(BidDT.Rows.Count - 1)(3) = Val(Col2.Replace(",", ""))
                                        ' A col3 value that parses to zero or is not numeric is
                                        ' stored as its raw text; otherwise its numeric value is
                                        ' stored. IIf evaluates both branches.
                                        BidDT.Rows(BidDT.Rows.Count - 1)(2) = IIf(Val(Col3) = 0, Col3, Val(Col3))
                                        j = k
                                    End If
                                Loop Until j = 0 Or j > i

                                ' The sell section is searched from the start of the
                                ' already-trimmed string, so <Sell> must come after <Buy>.
                                i = InStr(1, strProcess, "<Sell>")
                                If i = 0 Then Exit Sub
                                strProcess = Mid(strProcess, i)
                                i = InStr(1, strProcess, "</Sell>")
                                j = 1
                                RowIndexS = 0
                                Do
                                    j = InStr(j, strProcess, "DepthData")
                                    If j > 0 And j < i Then
                                        RowIndexS += 1
                                        k = InStr(j, strProcess, "col1=")
                                        Col1 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                        k = InStr(j, strProcess, "col2=")
                                        Col2 = Format(Val(Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)), "#,0")
                                        TotalS += Val(StripCommas(Col2))
                                        TotalVS += Val(StripCommas(Col2)) * Val(StripCommas(Col1))
                                        k = InStr(j, strProcess, "col3=")
                                        Col3 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                        OfferDT.Rows.Add()
                                        Dim precision As Integer = Definitions.TickerIdVsPrecision(CInt(tickerId))
                                        ' Offer bars put price and quantity in thousands in the
                                        ' last two columns and zeros in the bid columns, mirroring
                                        ' the bid layout.
                                        OfferBars.AddBarColRow(0, 0, Val(Col1), Val(Col2.Replace(",", "")) / 1000)
                                        OfferDT.Rows(OfferDT.Rows.Count - 1)(0) = FormatNumber(Val(Col1), precision)
                                        OfferDT.Rows(OfferDT.Rows.Count - 1)(1) = Col2
                                        OfferDT.Rows(OfferDT.Rows.Count - 1)(3) = Val(Col2.Replace(",", ""))
                                        OfferDT.Rows(OfferDT.Rows.Count - 1)(2) = IIf(Val(Col3) = 0, Col3, Val(Col3))
                                        j = k
                                    End If
                                Loop Until j = 0 Or j > i

                                ' i becomes the larger side's entry count plus one, e.g. 5 bids
                                ' and 7 offers give 8.
                                i = RowIndexB
                                If RowIndexS > i Then i = RowIndexS
                                i += 1
                                ' Reached only when both sections parsed without an exception.
                                First_Time = False
                            Catch ex As Exception
                                Console.WriteLine(ex.ToString)
                            End Try
                            ' Calculate runs after the inner Catch as well, so it still runs when
                            ' parsing threw partway. It is skipped only by an early Exit Sub.
                            Calculate()
                        Else
                            ' Only the second-stage tables are cleared, so BidDT/OfferDT keep the
                            ' rows from the first message while BidDT2/OfferDT2 are rebuilt on
                            ' each call.
                            BidDT2.Rows.Clear()
                            OfferDT2.Rows.Clear()
                            If strProcess = "" Then Exit Sub
                            i = InStr(1, strProcess, "Symbol=")
                            If i > 0 Then
                                j = InStr(i + 8, strProcess, """")
                                Symbol = Mid(strProcess, i + 8, j - i - 8)
                            End If
                            i = InStr(1, strProcess, "Market=")
                            If i > 0 Then
                                j = InStr(i + 8, strProcess, """")
                                strMarketSymbol = Mid(strProcess, i + 8, j - i - 8)
                            End If
                            i = InStr(1, strProcess, "<Buy>")
                            If i = 0 Then Exit Sub
                            strProcess = Mid(strProcess, i)
                            i = InStr(1, strProcess, "</Buy>")
                            j = 1
                            RowIndexB = 0
                            Do
                                j = InStr(j, strProcess, "DepthData")
                                If j > 0 And j < i Then
                                    RowIndexB += 1
                                    k = InStr(j, strProcess, "col1=")
                                    Col1 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                    k = InStr(j, strProcess, "col2=")
                                    Col2 = Format(Val(Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)), "#,0")
                                    TotalB += Val(Col2)
                                    TotalVB += Val(Col2) * Val(Col1)
                                    k = InStr(j, strProcess, "col3=")
                                    Col3 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                    ' On this path only the sell loop adds bar rows, so BidBars
                                    ' stays empty and the bid grouping below adds no levels.
                                    BidDT2.Rows.Add()
                                    Dim precision As Integer = Definitions.TickerIdVsPrecision(CInt(tickerId))
                                    BidDT2.Rows(BidDT2.Rows.Count - 1)(0) = FormatNumber(Val(Col1), precision)
                                    BidDT2.Rows(BidDT2.Rows.Count - 1)(1) = Col2
                                    BidDT2.Rows(BidDT2.Rows.Count - 1)(3) = Val(Col2.Replace(",", ""))
                                    BidDT2.Rows(BidDT2.Rows.Count - 1)(2) = IIf(Val(Col3) = 0, Col3, Val(Col3))
                                    j = k
                                End If
                            Loop Until j = 0 Or j > i

                            i = InStr(1, strProcess, "<Sell>")
                            If i = 0 Then Exit Sub
                            strProcess = Mid(strProcess, i)
                            i = InStr(1, strProcess, "</Sell>")
                            j = 1
                            RowIndexS = 0
                            Do
                                j = InStr(j, strProcess, "DepthData")
                                If j > 0 And j < i Then
                                    RowIndexS += 1
                                    k = InStr(j, strProcess, "col1=")
                                    Col1 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                    k = InStr(j, strProcess, "col2=")
                                    Col2 = Format(Val(Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)), "#,0")
                                    TotalS += Val(StripCommas(Col2))
                                    TotalVS += Val(StripCommas(Col2)) * Val(StripCommas(Col1))
                                    k = InStr(j, strProcess, "col3=")
                                    Col3 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """") - k - 6)
                                    OfferDT2.Rows.Add()
                                    OfferBars.AddBarColRow(0, 0, Val(Col1), Val(Col2.Replace(",", "")) / 1000)
                                    Dim precision As Integer = Definitions.TickerIdVsPrecision(CInt(tickerId))
                                    OfferDT2.Rows(OfferDT2.Rows.Count - 1)(0) = FormatNumber(Val(Col1), precision)
                                    OfferDT2.Rows(OfferDT2.Rows.Count - 1)(1) = Col2
                                    OfferDT2.Rows(OfferDT2.Rows.Count - 1)(3) = Val(Col2.Replace(",", ""))
                                    OfferDT2.Rows(OfferDT2.Rows.Count - 1)(2) = IIf(Val(Col3) = 0, Col3, Val(Col3))
                                    j = k
                                End If
                            Loop Until j = 0 Or j > i

                            i = RowIndexB
                            If RowIndexS > i Then i = RowIndexS
                            i += 1
                            ' CompareAndFormat runs once both second-stage tables hold this
                            ' message's rows.
                            CompareAndFormat()
                        End If

                        Dim combined As New DSFullQ.BarColDataTable
                        Dim bidLevels As New DSFullQ.BarColDataTable
                        ' Groups bid bars by price in order of first appearance. Example: prices
                        ' 10.5, 10.5, 10.4 with quantities 2, 3, 1 give levels (10.5, 5) and
                        ' (10.4, 1).
                        For i = 0 To BidBars.Rows.Count - 1
                            Try
                                Dim levelTotal As Double = 0
                                Dim found As Boolean = False
                                For levelIdx As Integer = 0 To bidLevels.Rows.Count - 1
                                    ' A price already present in bidLevels was summed when it
                                    ' first appeared, so it is skipped.
                                    If Val(BidBars.Rows(i)(0)) = Val(bidLevels.Rows(levelIdx)(0)) Then
                                        found = True
                                        Exit For
                                    End If
                                Next
                                If Not found Then
                                    For rowIdx = 0 To BidBars.Rows.Count - 1
                                        ' Sums column 1 of every bar row at this price. Unlike the
                                        ' check above, this compares the raw cell values rather
                                        ' than Val results.
                                        If BidBars.Rows(i)(0) = BidBars.Rows(rowIdx)(0) Then levelTotal += Val(BidBars.Rows(rowIdx)(1).ToString().Replace(",", ""))
                                    Next
                                    Dim precision As Integer = Definitions.TickerIdVsPrecision(CInt(tickerId))
                                    ' The summed quantity, not the price, is rounded to the
                                    ' ticker's precision.
                                    bidLevels.AddBarColRow(CDbl(BidBars.Rows(i)(0)), Math.Round(levelTotal, precision), 0, 0)
                                End If
                            Catch ex As Exception
                                Console.WriteLine(ex.ToString)
                            End Try
                        Next

                        Dim offerLevels As New DSFullQ.BarColDataTable
                        ' Groups offer bars by price in the same way, using the ask columns 2 and
                        ' 3.
                        For i = 0 To OfferBars.Rows.Count - 1
                            Try
                                Dim levelTotal As Double = 0
                                Dim found As Boolean = False
                                For levelIdx As Integer = 0 To offerLevels.Rows.Count - 1
                                    If OfferBars.Rows(i)(2) = offerLevels.Rows(levelIdx)(2) Then
                                        found = True
                                        Exit For
                                    End If
                                Next
                                If Not found Then
                                    For rowIdx = 0 To OfferBars.Rows.Count - 1
                                        If OfferBars.Rows(i)(2) = OfferBars.Rows(rowIdx)(2) Then levelTotal += Val(OfferBars.Rows(rowIdx)(3).ToString().Replace(",", ""))
                                    Next
                                    Dim precision As Integer = Definitions.TickerIdVsPrecision(CInt(tickerId))
                                    ' On the offer side the price is rounded and the summed
                                    ' quantity is stored as is.
                                    offerLevels.AddBarColRow(0, 0, Math.Round(OfferBars.Rows(i)(2), precision), levelTotal)
                                End If
                            Catch ex As Exception
                                Console.WriteLine(ex.ToString)
                            End Try
                        Next

                        ' The first branch runs when bidLevels has at least offerLevels.Count-1
                        ' rows. Example: 3 bid levels and 4 offer levels give 3 < 3, which is
                        ' false, so this branch runs.
                        If Not (bidLevels.Rows.Count < offerLevels.Rows.Count - 1) Then
                            ' Pairs level i of each side by index. An index past the end of either
                            ' table throws inside the Try, and the empty Catch drops that row.
                            For i = 0 To offerLevels.Rows.Count - 1
                                Try
                                    Dim precision As Integer = Definitions.TickerIdVsPrecision(CInt(tickerId))
                                    ' FormatNumber followed by CDbl rounds the price to the
                                    ' ticker's precision, e.g. 10.456 at precision 2 becomes
                                    ' 10.46.
                                    Dim bidPrice As String = FormatNumber(Val(bidLevels.Rows(i)(0)), precision)
                                    Dim askPrice As String = FormatNumber(Val(offerLevels.Rows(i)(2)), precision)
                                    combined.AddBarColRow(CDbl(bidPrice), CDbl(bidLevels.Rows(i)(1)), CDbl(askPrice), CDbl(offerLevels.Rows(i)(3)))
                                Catch ex As Exception
                                End Try
                            Next
                            ' Extra bid levels are paired with the last offer level, repeated.
                            ' Example: 5 bids and 3 offers add rows for bids 3 and 4, each paired
                            ' with offer 2.
                            If bidLevels.Rows.Count > offerLevels.Rows.Count - 1 Then
                                For i = offerLevels.Rows.Count To bidLevels.Rows.Count - 1
                                    Try
                                        Dim precision As Integer = Definitions.TickerIdVsPrecision(CInt(tickerId))
                                        Dim bidPrice As String = FormatNumber(Val(bidLevels.Rows(i)(0)), precision)
                                        Dim askPrice As String = FormatNumber(Val(offerLevels.Rows(offerLevels.Rows.Count - 1)(2)), precision)
                                        combined.AddBarColRow(CDbl(bidPrice), CDbl(bidLevels.Rows(i)(1)), CDbl(askPrice), CDbl(offerLevels.Rows(offerLevels.Rows.Count - 1)(3)))
                                    Catch ex As Exception
                                    End Try
                                Next
                            End If
                        Else
                            ' Here offers outnumber bids by at least two, so indexing by bid count
                            ' stays within both tables.
                            For i = 0 To bidLevels.Rows.Count - 1
                                Try
                                    combined.AddBarColRow(CDbl(bidLevels.Rows(i)(0)), CDbl(bidLevels.Rows(i)(1)), CDbl(offerLevels.Rows(i)(2)), CDbl(offerLevels.Rows(i)(3)))
                                Catch ex As Exception
                                End Try
                            Next
                            If offerLevels.Rows.Count > bidLevels.Rows.Count - 1 Then
                                ' Pairs the last bid level with offer levels from index
                                ' bidLevels.Count-1 up to offerLevels.Count. An index past the
                                ' offer table throws, and the empty Catch drops that row.
                                For i = bidLevels.Rows.Count - 1 To offerLevels.Rows.Count
                                    Try
                                        Dim precision As Integer = Definitions.TickerIdVsPrecision(CInt(tickerId))
                                        Dim bidPrice As String = FormatNumber(Val(bidLevels.Rows(bidLevels.Rows.Count - 1)(0)), precision)
                                        Dim askPrice As String = FormatNumber(Val(offerLevels.Rows(i)(2)), precision)
                                        combined.AddBarColRow(CDbl(bidPrice), CDbl(bidLevels.Rows(bidLevels.Rows.Count - 1)(1)), CDbl(askPrice), CDbl(offerLevels.Rows(i)(3)))
                                    Catch ex As Exception
                                    End Try
                                Next
                            End If
                        End If
                    End SyncLock
                Catch ex As Exception
                    ' Errors while parsing or grouping are logged to the console and the call
                    ' ends. Rows added before the error stay in the tables.
                    Console.WriteLine(ex.ToString)
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
