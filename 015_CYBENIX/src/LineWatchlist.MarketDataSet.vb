' Fills this control's watchlist for one market, either as the DataTable WLDT bound to WlGrid or
' as ZalriVio.Watchlist objects in WatchlistBindingSource, and reads up to four leading values
' back out of WLDT. PopulateMarketDataSet tries sources in order: the table of an open watchlist
' showing the same market, then a cached table in Master.objWlSnap, then ticker XML from a local
' .mkt file or the server API. PopulateMarketDataSet3 goes straight to the file or server and
' builds objects instead of rows. Both pass the XML to DataManager.LoadTickersFromWatchlistData,
' fall back to PopulateMarketDataSet2 on the "-1" no-data marker, and finish with FormatAfterPop.
' Option Compare Text makes every = and <> string test here case-insensitive.
Option Compare Text

Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Imports System.Data
Imports Infragistics.Win
Imports CookComputing.XmlRpc
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Builds WLDT for the market and binds it to WlGrid, stopping at the first source that yields
    ''' a table.
    ''' </summary>
    Private Sub PopulateMarketDataSet(ByVal MarketName As String)
        ' Seeds Rnd, which supplies the CMAP value given to each new row further down.
        Randomize()

        ' Spaces and line breaks are removed so the name can match form titles, snapshot table
        ' names and .mkt file names; for example "Main Market" becomes "MainMarket".
        MarketName = MarketName.Replace(" ", "")
        MarketName = MarketName.Replace(vbCrLf, "")
        Dim MarketID As String
        MarketID = ModAll.GetMarketID(MarketName)

        Dim i As Integer
        Dim j As Integer

        ' When docked, each watchlist is its own MDI child titled with its market name; otherwise
        ' only the main form's single watchlist is checked.
        If WatchlistDocked = True Then
            For Each ChildForm As Form In Master.frm.MdiChildren
                If ChildForm.Text = MarketName Then
                    Dim frmd As FrmNewWatchlist = ChildForm
                    ' UpdateData commits pending grid edits into the other watchlist's table
                    ' before it is copied.
                    frmd.WatchList1.WlGrid.UpdateData()
                    WLDT = frmd.WatchList1.WLDT.Clone
                    ' WLDT ends up as the Copy, which carries both schema and rows, so later
                    ' changes here do not touch the other form's table.
                    WLDT = frmd.WatchList1.WLDT.Copy
                    WlGrid.DataSource = WLDT
                    Me.FormatAfterPop()
                    Exit Sub
                End If
            Next ChildForm
        Else
            If Master.frm.WatchList1.MarketName = MarketName Then
                Master.frm.WatchList1.WlGrid.UpdateData()
                WLDT = Master.frm.WatchList1.WLDT.Clone
                WLDT = Master.frm.WatchList1.WLDT.Copy
                WlGrid.DataSource = WLDT
                Me.FormatAfterPop()
                Exit Sub
            End If
        End If

        ' A cached snapshot table is used only if it has rows; an empty match stays bound and the
        ' method goes on to load XML.
        For i = 0 To Master.objWlSnap.Tables.Count - 1
            If Master.objWlSnap.Tables(i).TableName = MarketName Then
                WLDT = Master.objWlSnap.Tables(MarketName).Clone
                WLDT = Master.objWlSnap.Tables(MarketName).Copy
                WlGrid.DataSource = WLDT
                If WLDT.Rows.Count > 0 Then
                    FormatAfterPop()
                    Exit Sub
                End If
            End If
        Next
        Try
            Dim tickersxml As String
            tickersxml = "-1"
            ' The path is relative to the working directory. The file is read once and deleted, so
            ' the next call for this market goes to the server.
            Dim fileExists = File.Exists("WLMKTS\" & MarketName & ".mkt")
            If (fileExists = True) Then
                tickersxml = File.ReadAllText("WLMKTS\" & MarketName & ".mkt")
                File.Delete("WLMKTS\" & MarketName & ".mkt")
            Else
                ' The market ID from ModAll.GetMarketID is passed as the marketId query parameter,
                ' asking for XML.
                tickersxml = Master.GetSKPage(Master.ServerPath.ToString & "/api/MarketActiveTickerInformationAPI.php?marketId=" & MarketID & "&type=xml", False, "", 0, "", "", "", 5000, False, False)
            End If


            ' A Nothing reply becomes the "-1" marker, the same value tickersxml held before any
            ' load.
            Dim objectV As Object = tickersxml
            If (objectV Is Nothing) Then
                objectV = "-1"
            End If

            ' DataManager receives the data even when it is only the "-1" marker.
            DataManager.LoadTickersFromWatchlistData(objectV)


            If objectV <> "-1" Then
                WlGrid.DataSource = Nothing
                WLDT = New DataTable(MarketName)
                ' Rows are filled by column index below, so this column order is relied on. Symbol
                ' and TickerID are unique, so a repeated value makes the assignment throw and the
                ' row is rolled back in the Catch.
                WLDT.Columns.Add("Symbol ID")
                WLDT.Columns.Add("Symbol").Unique = True
                WLDT.Columns.Add("Direction")
                WLDT.Columns.Add("Description")
                WLDT.Columns.Add("P.Close")
                WLDT.Columns.Add("High")
                WLDT.Columns.Add("Low")
                WLDT.Columns.Add("Bid")
                WLDT.Columns.Add("Bid Vol")
                WLDT.Columns.Add("Ask")
                WLDT.Columns.Add("Ask Vol")
                WLDT.Columns.Add("Last")
                WLDT.Columns.Add("Trades")
                WLDT.Columns.Add("%")
                WLDT.Columns.Add("Volume")
                WLDT.Columns.Add("Value")
                WLDT.Columns.Add("+/-")
                WLDT.Columns.Add("TickerID").Unique = True
                WLDT.Columns.Add("Avg.Price")
                WLDT.Columns.Add("52 High")
                WLDT.Columns.Add("52 Low")
                WLDT.Columns.Add("Open")
                WLDT.Columns.Add("Limit Up")
                WLDT.Columns.Add("Limit Down")
                WLDT.Columns.Add("ISIN")
                WLDT.Columns.Add("Bloomberg")
                WLDT.Columns.Add("DCH")
                WLDT.Columns.Add("DCL")
                WLDT.Columns.Add("IMP")
                WLDT.Columns.Add("IMV")
                WLDT.Columns.Add("ICP")
                WLDT.Columns.Add("ICV")
                ' CMAP is typed Integer, so the random Single stored into it is converted to a
                ' whole number.
                WLDT.Columns.Add("CMAP", GetType(Integer))


                Dim TickersHash As New Hashtable
                Dim ds As New DataSet
                Dim stringReader As StringReader = New StringReader(objectV)
                ds.ReadXml(stringReader)
                ' Fields are read by position: 0 is the symbol ID, 19 the symbol, 20 the ticker
                ' ID, and 21 or 1 the description, so this depends on the element order of the
                ' XML.
                Dim results As Data.DataRow() = ds.Tables(0).Select()

                For j = 0 To ds.Tables(0).Rows.Count - 1
                    ' Records the count so a row added and then left half-filled by an exception
                    ' can be removed.
                    Dim rowsBefore As Integer = WLDT.Rows.Count

                    Try
                        ' TickersHash skips repeated trimmed symbols. The key is added right after
                        ' the row, so a symbol whose row fails still blocks later copies of it.
                        If TickersHash.ContainsKey(Trim(results(j)(19))) = False Then
                            ' Records with an empty first field are skipped.
                            If Not IsDBNull(results(j)(0)) Then

                                WLDT.Rows.Add()
                                TickersHash.Add(Trim(results(j)(19)), "1")
                                WLDT.Rows(WLDT.Rows.Count - 1)(0) = results(j)(0)
                                WLDT.Rows(WLDT.Rows.Count - 1)(1) = results(j)(19)
                                WLDT.Rows(WLDT.Rows.Count - 1)(2) = " "
                                ' Lang 1 takes the description from position 21, other languages
                                ' from position 1; commas are stripped from both.
                                If Master.Lang = 1 Then
                                    WLDT.Rows(WLDT.Rows.Count - 1)(3) = results(j)(21).ToString.Replace(",", "")
                                Else
                                    WLDT.Rows(WLDT.Rows.Count - 1)(3) = results(j)(1).ToString.Replace(",", "")
                                End If

                                WLDT.Rows(WLDT.Rows.Count - 1)(4) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(5) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(6) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(7) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(8) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(9) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(10) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(11) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(12) = 0
                                ' Normalises position 18 in the source row: a one-character value
                                ' such as "5", or a two-character value containing "-" such as
                                ' "-3", becomes 0, while "-12" is kept.
                                If (results(j)(18).Length = 1) Then
                                    results(j)(18) = 0
                                ElseIf (InStr(results(j)(18), "-") > 0 And results(j)(18).Length = 2) Then
                                    results(j)(18) = 0
                                End If
                                WLDT.Rows(WLDT.Rows.Count - 1)(13) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(14) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(15) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(16) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(17) = results(j)(20).ToString.Replace(",", "")
                                WLDT.Rows(WLDT.Rows.Count - 1)(18) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(19) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(20) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(21) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(22) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)(23) = 0
                                WLDT.Rows(WLDT.Rows.Count - 1)("ISIN") = results(j)("ISIN")
                                WLDT.Rows(WLDT.Rows.Count - 1)("Bloomberg") = results(j)("BloombergSymbol")
                                ' Rnd returns a value in [0, 1), so CMAP falls between 10 and 100;
                                ' for example Rnd 0.5 gives 10 + 45 = 55.
                                WLDT.Rows(WLDT.Rows.Count - 1)("CMAP") = 10.0F + (Rnd() * 90.0F)
                            End If
                        End If
                    Catch ex As Exception
                        ' Removes only the row this iteration added, leaving earlier rows intact.
                        If WLDT.Rows.Count > rowsBefore Then
                            WLDT.Rows.RemoveAt(WLDT.Rows.Count - 1)
                        End If
                    End Try
                Next
            Else

                ' No ticker data was found, so loading is handed to PopulateMarketDataSet2.
                PopulateMarketDataSet2(MarketName)
                Exit Sub
            End If
            ' The grid was unbound before the rebuild and is rebound here to the finished table.
            WlGrid.DataSource = WLDT
            FormatAfterPop()

        Catch do_ As Exception
            ' Any error outside the per-row handler ends loading and is logged; FormatAfterPop is
            ' skipped.
            Master.Logger("WL MAin Loader  : ", Now, do_.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Fills WatchlistBindingSource with one ZalriVio.Watchlist per ticker, always reading from the
    ''' .mkt file or the server, with fields read by name.
    ''' </summary>
    Private Sub PopulateMarketDataSet3(ByVal MarketName As String)
        Randomize()
        ' The list is emptied first, so every exit below, including the early ones, leaves no
        ' stale tickers.
        Me.WatchlistBindingSource.Clear()

        MarketName = MarketName.Replace(" ", "")
        MarketName = MarketName.Replace(vbCrLf, "")
        Dim MarketID As String
        MarketID = ModAll.GetMarketID(MarketName)

        Dim i As Integer
        Try
            Dim tickersxml As String
            tickersxml = "-1"
            Dim fileExists = File.Exists("WLMKTS\" & MarketName & ".mkt")
            If (fileExists = True) Then
                tickersxml = File.ReadAllText("WLMKTS\" & MarketName & ".mkt")
                File.Delete("WLMKTS\" & MarketName & ".mkt")
            Else
                tickersxml = Master.GetSKPage(Master.ServerPath.ToString & "/api/MarketActiveTickerInformationAPI.php?marketId=" & MarketID & "&type=xml", False, "", 0, "", "", "", 7000, False, False)
                ' A short server reply ends the method with the list empty, without the fallback
                ' or FormatAfterPop. Replies of "-1" end here too, being only two characters long.
                If tickersxml.Length < 120 Then

                    Exit Sub
                End If
            End If
            ' A bare & (one that starts no entity) is not legal XML text and would make ReadXml throw.
            tickersxml = System.Text.RegularExpressions.Regex.Replace(tickersxml, "&(?!(amp|lt|gt|quot|apos|#[0-9]+|#x[0-9a-fA-F]+);)", "and")
            Dim objectV As Object

            objectV = tickersxml
            If (objectV Is Nothing) Then
                objectV = "-1"
            End If
            DataManager.LoadTickersFromWatchlistData(objectV)
            ' Because short server replies exit earlier, this fallback is reached when the .mkt
            ' file's text is "-1".
            If objectV <> "-1" Then

                Dim TickersHash As New Hashtable
                Dim ds As New DataSet
                Dim stringReader As StringReader = New StringReader(objectV)
                ds.ReadXml(stringReader)
                Dim results As Data.DataRow() = ds.Tables(0).Select()

                For i = 0 To ds.Tables(0).Rows.Count - 1

                    Try
                        ' Repeats are detected by trimmed symbolAlias, while the row must have a
                        ' symbol.
                        If TickersHash.ContainsKey(Trim(results(i)("symbolAlias"))) = False Then
                            If Not IsDBNull(results(i)("symbol")) Then

                                Dim t As New ZalriVio.Watchlist
                                TickersHash.Add(Trim(results(i)("symbolAlias")), "1")
                                t.Symbol = results(i)("symbol")
                                t.SymbolAlias = results(i)("symbolAlias")
                                If Master.Lang = 1 Then
                                    t.Description = results(i)("arabicName").ToString.Replace(",", "")
                                Else
                                    t.Description = results(i)("description").ToString.Replace(",", "")
                                End If

                                Dim securityType As String = results(i)("securityId").ToString

                                If Not IsNothing(securityType) Then
                                    Dim drs() As Data.DataRow
                                    ' Single quotes are doubled for the DataTable filter
                                    ' expression. If no security type matches, drs(0) throws and
                                    ' the row-level Catch logs it and skips the ticker.
                                    drs = Master.ObjDsAll.DtSecurity_Types.Select("Sec_Type_id = '" & securityType.Replace("'", "''") & "'")
                                    t.SecurityType = drs(0)("Sec_Type_Desc").ToString
                                Else
                                    t.SecurityType = ""
                                End If

                                t.PClose = 0
                                t.High = 0
                                t.Low = 0
                                t.Bid = 0
                                t.BidVolume = 0
                                t.Ask = 0
                                t.AskVolume = 0
                                t.Last = 0
                                t.Trades = 0
                                t.Percent = 0
                                t.Volume = 0
                                t.Value = 0
                                t.Change = 0
                                t.TickerID = results(i)("tickerId").ToString.Replace(",", "")
                                t.AvgPrice = 0
                                t.High52 = 0
                                t.Low52 = 0
                                t.Open = 0
                                t.LimitUP = 0
                                t.LimitDown = 0
                                t.ISIN = results(i)("ISIN")
                                t.BloomBerg = results(i)("BloombergSymbol")
                                t.CMAP = 0

                                ' These fields are optional. A missing column or DBNull throws and
                                ' is ignored, so fields set before the failure keep their values
                                ' and the rest keep their defaults.
                                Try
                                    If Master.Lang = 0 Then
                                        t.Sector = results(i)("SectorNameEN")
                                    Else
                                        t.Sector = results(i)("SectorNameAR")

                                    End If

                                    ' TradingSuspended is compared as text, so only "1" marks a
                                    ' ticker as Suspended.
                                    If results(i)("TradingSuspended") = "1" Then
                                        t.Status = "Suspended"
                                    Else
                                        t.Status = "Active"
                                    End If
                                    t.Bond_Issue_Date = results(i)("BondIssueDate")
                                    t.Bond_Mutu_Date = results(i)("BondMatureDate")
                                    t.Bond_Dist_Rate = results(i)("BondDistributionPercent")
                                    t.Bond_Distributions = results(i)("BondDistributionsPerYear")
                                    t.Next_Distribution = results(i)("BondNextDistributionDate")
                                    t.Last_Distribution = results(i)("BondLastDistributionDate")
                                Catch ex As Exception
                                End Try
                                Try
                                    ' Val reads the leading number and "#,###" adds thousands
                                    ' separators; "1000" gives "1,000", while 0 gives an empty
                                    ' string.
                                    t.ContractSize = Format(Val(results(i)("ContractSize")), "#,###")
                                    t.InitiMargin = results(i)("initialMargin")
                                Catch ex As Exception
                                End Try
                                ' The object is added only after every field step, so a failure
                                ' earlier leaves nothing partly added.
                                WatchlistBindingSource.Add(t)

                            End If
                        End If
                    Catch ex As Exception
                        ' Per-ticker failures are logged and the loop continues with the next
                        ' record.
                        Master.Logger("WL Loader : ", Now, ex.ToString)
                    End Try

                Next
            Else
                PopulateMarketDataSet2(MarketName)
                Exit Sub
            End If
            FormatAfterPop()

        Catch do_ As Exception
            Master.Logger("WL MAin Loader  : ", Now, do_.ToString)


        End Try
    End Sub

    ''' <summary>
    ''' Fills a BestData with WLDT's row count, capped at 4, and the first-column values of its
    ''' first rows.
    ''' </summary>
    Public Function getBestdata() As BestData
        Dim r As BestData
        If WLDT.Rows.Count > 3 Then
            Try
                Dim DataView As New DataView
                DataView.Table = WLDT
                ' The values below are read through DataView.Table.Rows, that is by index 0 to 3
                ' of WLDT itself.
                DataView.Sort = "Trades" 'column name to sort

                r.count = 4
                r.a = DataView.Table.Rows(0)(0)
                r.b = DataView.Table.Rows(1)(0)
                r.c = DataView.Table.Rows(2)(0)
                r.d = DataView.Table.Rows(3)(0)

            Catch ex As Exception
            End Try

        Else
            Try
                ' With fewer than four rows, count is the real row count and reading the first
                ' missing row throws; with 2 rows, count is 2, a and b are set, and c and d keep
                ' their defaults.
                r.count = WLDT.Rows.Count
                r.a = WLDT.Rows(0)(0)
                r.b = WLDT.Rows(1)(0)
                r.c = WLDT.Rows(2)(0)
                r.d = WLDT.Rows(3)(0)


            Catch ex As Exception
            End Try

        End If
        ' Errors in either branch are swallowed, so the caller gets whatever fields were set
        ' before the exception.
        Return r
    End Function

End Class
End Namespace
