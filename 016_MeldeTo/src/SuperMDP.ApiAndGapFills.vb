' Loads a single depth snapshot over HTTP, adds the user's own orders to the sell book as extra
' rows, sets the sort comparers of both grids, and joins the quote feed for the selected ticker.
' getMDPFromAPI turns the server's CSV reply into a MarketDepthMessage text and passes it to
' ProcessMessage. doGapfills2 merges Master.myorder into OfferDT2 through DoGapSellSide2 and then
' sortAsk2. doFillFromWatchlist reads one watchlist snapshot and then subscribes WatchlistData and
' adds the symbol to the connection manager. Option Compare Text makes the string = tests in this
' file case-insensitive, including those inside the LINQ query.
Option Compare Text

' Members of SuperMDP that only 015's copy held (015_CYBENIX/src/SuperMDP.ColumnsAndSocket.vb and SuperMDP.GridBook.vb).
Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    Sub getMDPFromAPI()
        ' The first call only sets firstTime. Every later call returns at once while isStream is
        ' True.
        If firstTime Then
            If isStream Then
                Exit Sub
            End If
        End If
        firstTime = True
        ' A ticker id that Val reads as zero or negative sends no request.
        If Val(tickerId) <= 0 Then Exit Sub
        UltraLabel1.Appearance.BackColor = Color.Orange
        Dim document As String
        Dim key As String
        RaiseEvent CnnectionIndicator(0)


        document = ServerPath & "/api/marketdepthapi.php?tickerId=" & tickerId & "&type=csv&byOrder=" & GrpByOpt
        ' A reply of "-2" from GetSKPage ends the call before any parsing, so nothing reaches
        ' ProcessMessage.
        key = GetSKPage(document, False, "", 0, "", "", "", 10000)
        If key = "-2" Then
            Exit Sub
        End If
        Try


            Dim data As String
            If GrpByOpt = 0 Then
                data = "<MarketDepthMessage Type=""MBO"" Symbol=""" & DepthSymbol & """ " & "Market=""" & vbNewLine
                data &= "<Buy>" & vbNewLine

                ' Splitting on vbCr leaves any line feed at the start of the next piece. Only rows
                ' 2 through Length-2 are read, so the first two pieces and the last one are never
                ' depth rows; with six pieces (0 to 5), rows 2, 3 and 4 are used.
                Dim res = key.Split(vbCr)

                If res.Length > 2 Then
                    Dim row As Integer
                    Dim isSell As Boolean = False
                    Dim line As String()
                    For row = 2 To res.Length - 2
                        line = res(row).Split(",")
                        ' The first row whose first field contains "sell", in any case, closes Buy
                        ' and opens Sell. isSell stops later sell rows from opening it again, so
                        ' every row before that one counts as a buy.
                        If InStr(line(0).ToLower, "sell", CompareMethod.Text) > 0 And Not isSell Then
                            data &= "</Buy>" & vbNewLine
                            data &= "<Sell>" & vbNewLine
                            isSell = True
                        End If
                        ' Fields 1, 2 and 3 of each row become col1, col2 and col3. A row with
                        ' fewer than four fields throws, and the Catch ends the parse without
                        ' calling ProcessMessage.
                        data &= "<DepthData col1=""" & line(1) & """ col2=""" & line(2) & """ col3=""" & line(3) & """/>" & vbNewLine
                    Next
                End If


                data &= "</Sell>" & vbNewLine
                data &= "</MarketDepthMessage>"

                ProcessMessage(data)
            Else
                data = "<MarketDepthMessage Type=""MBP"" Symbol=""" & DepthSymbol & """ " & "Market=""" & vbNewLine
                data &= "<Buy>" & vbNewLine

                Dim res = key.Split(vbCr)

                If res.Length > 2 Then
                    Dim row As Integer
                    Dim isSell As Boolean = False
                    Dim line As String()
                    For row = 2 To res.Length - 2
                        line = res(row).Split(",")
                        If InStr(line(0).ToLower, "sell", CompareMethod.Text) > 0 And Not isSell Then
                            data &= "</Buy>" & vbNewLine
                            data &= "<Sell>" & vbNewLine
                            isSell = True
                        End If
                        ' Here only fields 1 and 2 are read and col3 is left empty, so each row
                        ' needs just three fields.
                        data &= "<DepthData col1=""" & line(1) & """ col2=""" & line(2) & """ col3=""" & "" & """/>" & vbNewLine
                    Next
                End If

                data &= "</Sell>" & vbNewLine
                data &= "</MarketDepthMessage>"

                ProcessMessage(data)
                working = False
            End If

        Catch ex As Exception
            working = False
        End Try
        ' working is cleared on every path that reaches the parse, whether ProcessMessage succeeds
        ' or throws.
        working = False
    End Sub

    Public Sub DoGapSellSide2()
        Try
            Dim Tosort
            If Master.Lang = 0 Then
                ' Own sell orders of mysymbol that are Active or Pending, belong to the mapped
                ' user and sub user, and have a numeric price are grouped by price with their
                ' Remaining summed. Two orders at 10.5 with 100 and 50 remaining give key0 10.5
                ' and Total 150.
                Tosort = From items In Master.myorder Where items.Symbol = mysymbol And (items.Status = "Active" Or items.Status = "Pending") And items.Type = "Sell" And items.InvNum = Master.mappedUserId And items.SubUserID = Master.mappedsubId And IsNumeric(items.Price) Group By key0 = items.Price Into Group Order By key0 Select key0, Total = Group.Sum(Function(x) Val(x.Remaining))
            Else
                ' Any Lang other than 0 matches the Arabic status and type words instead of the
                ' English ones.
                Tosort = From items In Master.myorder Where items.Symbol = mysymbol And (items.Status = "فعّال" Or items.Status = "قيد التنفيذ") And items.Type = "بيع" And items.InvNum = Master.mappedUserId And items.SubUserID = Master.mappedsubId And IsNumeric(items.Price) Group By key0 = items.Price Into Group Order By key0 Select key0, Total = Group.Sum(Function(x) Val(x.Remaining))
            End If
            For Each X In Tosort
                Try
                    Dim i As Integer
                    Dim flagerror As Boolean = False
                    ' A price already present as an Ask in OfferDT2 is left alone, so that market
                    ' row keeps its own quantities.
                    For i = 0 To OfferDT2.Count - 1
                        If OfferDT2.Item(i).Ask = X.key0 Then
                            flagerror = True
                        End If
                    Next
                    If flagerror = False Then
                        ' A price missing from the book gets a row with QTY 0, "--" shares and the
                        ' own total in MyQTY, so own orders appear at levels the market depth does
                        ' not list.
                        Dim M0c As New MO()
                        M0c.Ask = X.key0
                        M0c.QTY = 0
                        M0c.Shares = "--"
                        M0c.Broker = 0
                        M0c.MyQTY = X.total
                        OfferDT2.Add(M0c)
                    End If
                Catch ex As Exception
                    ' Each price has its own Try, so one failing group does not stop the others.
                    Console.WriteLine(ex.ToString)
                End Try
            Next
            ' The added rows go to the end of OfferDT2, so sortAsk2 reorders it afterwards.
            sortAsk2()
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

    Public Sub doGapfills2()
        inprocess = True
        Try
            ' Gap rows are added only outside by-order mode (GrpByOpt 1), only when own orders are
            ' loaded, and only when the first band's column at index 4 is shown.
            If Not GrpByOpt = 1 Then
                If IsNothing(Master.myorder) Then Exit Sub
                If UltraGrid1.DisplayLayout.Bands(0).Columns(4).Hidden = True Then Exit Sub
                DoGapSellSide2()
                DogapBuySide2()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Sub implementOurSort()
        Try
            ' An exception, such as a grid that has no band yet, stops the loops and leaves the
            ' remaining columns with their earlier comparers.
            For AA = 0 To UltraGrid1.DisplayLayout.Bands(0).Columns.Count - 1
                ' Every column of both grids gets its own NORVARELCompare instance.
                UltraGrid1.DisplayLayout.Bands(0).Columns(AA).SortComparer = New NORVARELCompare
            Next
            For AA = 0 To UltraGrid2.DisplayLayout.Bands(0).Columns.Count - 1
                UltraGrid2.DisplayLayout.Bands(0).Columns(AA).SortComparer = New NORVARELCompare
            Next
        Catch ex As Exception
        End Try

    End Sub

    Private Sub doFillFromWatchlist()
        Try
            ' ConncectedForThisTicker lets the rest run only once, so WatchlistData is never added
            ' as a handler a second time, which would handle each update twice.
            If ConncectedForThisTicker Then
                Exit Sub
            End If
            ConncectedForThisTicker = True
            Dim Wltxt = Definitions.objfrmConnectionManager.GetTickerWatchlistforMDP(Definitions.SelectedTickerId)

            Dim P_Close As String
            Dim SymbolName As String
            Dim Bid_ As String
            Dim Offer_ As String
            Dim Last As String
            Dim NoOfTrades As String
            Dim OfferVol_ As String
            Dim BidVol_ As String

            Dim quantity As String
            Dim Mkt As String
            Dim OriginalSymbol As String
            Dim pLast As String
            Dim AvgPrice As String
            Dim WaveLine52_Max As String
            Dim WaveLine52_Min As String
            Dim WaveLine52_Last As String
            Dim WaveLine52_High As String

            Dim structSymbol() As String = Wltxt.Split(vbCr)
            ' The third piece of the reply (index 2) holds the ticker's row. Its comma fields are
            ' read only when there are more than 15, and field 0 is the ticker id used as the key
            ' into the Definitions maps.
            Dim tmpStr() As String = structSymbol(2).Split(",")
            If tmpStr.Length > 15 Then
                Try
                    Dim precision = Definitions.TickerIdVsPrecision(tmpStr(0))
                    SymbolName = Definitions.TIDVSSymbol(tmpStr(0)) + "@" + Definitions.TidVsMKT(tmpStr(0))
                    OriginalSymbol = SymbolName
                    P_Close = FormatNumber(Val(tmpStr(5)), precision)
                    Offer_ = FormatNumber(Val(tmpStr(3)), precision)
                    Bid_ = FormatNumber(Val(tmpStr(4)), precision)
                    BidVol_ = FormatNumber(Val(tmpStr(7)), precision)
                    OfferVol_ = FormatNumber(Val(tmpStr(8)), 0)
                    Last = FormatNumber(Val(tmpStr(9)), precision)
                    NoOfTrades = FormatNumber(Val(tmpStr(10)), 0)
                    pLast = FormatNumber(Val(tmpStr(1)), precision)
                    quantity = CInt(tmpStr(11)).ToString
                    Mkt = tmpStr(15)
                    AvgPrice = Val(tmpStr(12)).ToString
                    AvgPrice = FormatNumber(CInt(tmpStr(12)), 0)
                    WaveLine52_Max = FormatNumber(tmpStr(13), 0)
                    WaveLine52_Min = FormatNumber(Val(tmpStr(6)), precision)
                    WaveLine52_Last = tmpStr(0)
                    WaveLine52_High = FormatNumber(Val(tmpStr(14)), precision)
                    Dim sym As String = Definitions.TidVsMKT(tmpStr(0))
                    Dim BidVolume = tmpStr(17)
                    Dim OfferVolume = tmpStr(16)
                    Dim dayLow2 As String = FormatNumber(Val(tmpStr(2)), precision)
                    Dim dhigh2 As String
                    Dim Dlow2 As String
                    Try
                        ' Fields 18 and 19 are read only from longer rows. If they are absent, the
                        ' inner Try leaves dhigh2 and Dlow2 unset.
                        If tmpStr.Length > 17 Then
                            dhigh2 = FormatNumber(Val(tmpStr(18)), precision)
                            Dlow2 = FormatNumber(Val(tmpStr(19)), precision)
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        BidVolume = tmpStr(17)
                        OfferVolume = tmpStr(16)
                    Catch ex As Exception

                    End Try

                    If BidVol_ Is Nothing And Last Is Nothing And pLast Is Nothing Then
                        Exit Sub
                    End If
                Catch ex As Exception

                End Try
            End If
            ' Errors while parsing the snapshot are caught inside the If, so the subscription
            ' below still runs.
            AddHandler Definitions.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
            Dim sMkt As String = Definitions.TidVsMKT(Definitions.SelectedTickerId)
            Console.WriteLine("NewFullQuote:: insilize(): Not Connected ..Connecting .. Adding " & Definitions.SelectedSymbol + "@" + sMkt)
            ' The symbol@market pair takes its market from TidVsMKT for
            ' Definitions.SelectedTickerId; the same pair is sent to the connection manager before
            ' MostActiveTickers is enabled.
            Definitions.objfrmConnectionManager.AddFlySymbol(Definitions.SelectedSymbol + "@" + sMkt)
            Definitions.objfrmConnectionManager.MostActiveTickers.Enabled = True
        Catch ex As Exception

        End Try
    End Sub
End Class
