' Loads one market's symbol list into the watchlist grid and sets up the grid's columns
' afterwards. PopulateMarketDataSet3 resolves the market ID, fetches the active-ticker XML from
' the server and hands the text to ProcessWatchlistData. ProcessWatchlistData builds one Watchlist
' row per distinct symbol alias on the grid's UI thread. Those rows go into
' WatchlistBindingSource, the same list that AddToWLGridDataSource locks and appends to.
' ContinueLoadingWLAsync then applies the layout, and getBestdata reads the first rows of WLDT.
' Option Compare Text makes every string comparison written with = or <> in this file
' case-insensitive.
Option Compare Text
Imports SuperSocket.SocketBase
Imports ZalriVio
Imports System.IO
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraMessageBox
Imports System.ComponentModel
Imports Infragistics.Documents.Excel
Imports System.Xml
Imports Infragistics.Win
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports System.Collections.Concurrent

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

    '////////////////////////////////////////////////////////////////////////////////////////////
    '///////////////////////////////////////////////////////////////////////////////////////////
    Private Sub PopulateMarketDataSet3(ByVal MarketName As String)
        ' Seeds the VB random generator, then empties the bound list so a failed or early-exited
        ' load leaves the grid empty rather than showing the previous market.
        Randomize()
        WatchlistBindingSource.Clear()
        ' Spaces and CR+LF pairs are stripped so the name matches the cache file name. A lone CR
        ' or LF is not removed.
        MarketName = MarketName.Replace(" ", "")
        MarketName = MarketName.Replace(vbCrLf, "")

        'step 1
        'send api to get symbol of this market 
        Dim MarketID As String = GetMarketID(MarketName)
        ' For brokers, a market ID that Val reads as 0 stops the load here, after the grid has
        ' already been cleared. An empty or non-numeric ID reads as 0.
        If UserType = "broker" Then
            If Val(MarketID) = 0 Then
                Exit Sub
            End If
        End If
        subscribeMktToGetTradingSetting(MarketID)
        Dim resp As String
        Try

            resp = "-1"
            Dim read As Object

            'reading from cache
            Try
                ' A cached copy is read once and deleted so it is not reused; read or delete
                ' errors are ignored. The server response fetched next is what the rest of the
                ' method uses.
                If File.Exists("WLMKTS\" & MarketName & ".mkt") Then
                    resp = File.ReadAllText("WLMKTS\" & MarketName & ".mkt")
                    File.Delete("WLMKTS\" & MarketName & ".mkt")
                Else
                End If
            Catch ex2 As Exception

            End Try
            resp = GetSKPage(ServerPath.ToString() & "/api/MarketActiveTickerInformationAPI.php?marketId=" & MarketID & "&type=xml", False, "", 0, "", "", "", 25000, False, False)
            ' A response under 120 characters loads the symbols from the xml feed instead.
            If resp.Length < 120 Then
                PopulateMarketDataSet2(MarketName)
                Exit Sub
            End If
            ' Turns every ampersand that does not begin a named or numeric entity into the word
            ' "and", so DataSet.ReadXml does not reject the text. For example, "A & B" becomes "A
            ' and B", while "&amp;" and "&#38;" stay unchanged.
            resp = System.Text.RegularExpressions.Regex.Replace(resp, "&(?!(amp|lt|gt|quot|apos|#[0-9]+|#x[0-9a-fA-F]+);)", "and")

            read = resp
            If IsNothing(read) Then
                read = "-1"
            End If

            'Save to Database
            LoadTickersFromWatchlistData(CStr(read))
            ' The full XML text goes to LoadTickersFromWatchlistData before the rows are built.
            ' The sort and the progress-bar editor for CMAP are applied only after
            ' ProcessWatchlistData has filled the list.
            If read <> "-1" Then
                ProcessWatchlistData(read)
                implementOurSort()
                WlGrid.DisplayLayout.Bands(0).Columns("CMAP").EditorComponent = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
            Else
                'load the symbols from xml feed response 
                PopulateMarketDataSet2(MarketName)

            End If

        Catch ex As Exception
            ' Errors are logged and not rethrown. The grid keeps whatever rows were added before
            ' the failure.
            Logger("WL MAin Loader  : ", Now(), ex.ToString)

        End Try
    End Sub
    Private Sub LoadMyWebWatchlist()
        Try
        Catch ex As Exception
            Logger(Me.Name & " LoadMyWebWatchlist() ", Now(), ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Off the UI thread, the call is re-posted with BeginInvoke and returns at once, so the rows
    ''' may not exist yet when the caller continues. Rows come from the first table of the parsed
    ''' XML, in document order.
    ''' </summary>
    Private Sub ProcessWatchlistData(ByVal objstr As Object)
        If WlGrid.InvokeRequired Then
            WlGrid.BeginInvoke(New Action(Of Object)(AddressOf ProcessWatchlistData), objstr)
        Else
            ' Keys are the trimmed symbol aliases already added in this call. Hashtable compares
            ' them case-sensitively whatever Option Compare says, so "abc" and "ABC" both get
            ' rows.
            Dim htSym As New Hashtable
            Dim readMKT As New DataSet
            Dim strReaderQuotes As New StringReader(CStr(objstr))
            readMKT.ReadXml(strReaderQuotes)
            Dim mktsSymbols() As DataRow = readMKT.Tables(0).Select
            Dim j As Integer
            For j = 0 To readMKT.Tables(0).Rows.Count - 1
                Try
                    If Not htSym.ContainsKey(Trim(mktsSymbols(j).Item("symbolAlias"))) = True Then
                        ' A row with a null symbol is skipped and its alias is not marked, so a
                        ' later row with the same alias can still be added.
                        If Not IsDBNull(mktsSymbols(j).Item("symbol")) Then


                            Dim DataSetMT As New Watchlist


                            DataSetMT.Symbol = mktsSymbols(j).Item("symbol")
                            DataSetMT.SymbolAlias = mktsSymbols(j).Item("symbolAlias")
                            ' Lang 1 takes the Arabic name for the description. Commas are removed
                            ' in both languages.
                            If Lang = 1 Then
                                DataSetMT.Description = mktsSymbols(j).Item("arabicName").ToString.Replace(",", "")
                            Else
                                DataSetMT.Description = mktsSymbols(j).Item("description").ToString.Replace(",", "")
                            End If
                            Dim secId As String = mktsSymbols(j).Item("securityId").ToString
                            ' A non-empty securityId is looked up in DtSecurity_Types by
                            ' Sec_Type_id, with the value placed inside quotes in the filter text.
                            If secId <> "" Then
                                ' If no security type matches, the type is left blank.
                                Dim dr() = ObjDsAll.DtSecurity_Types.Select("Sec_Type_id = '" & secId & "'")
                                DataSetMT.SecurityType = If(dr.Length > 0, dr(0).Item("Sec_Type_Desc").ToString, "")
                            Else
                                DataSetMT.SecurityType = ""
                            End If
                            ' Price and volume fields start at zero until live quotes arrive.
                            DataSetMT.PClose = 0
                            DataSetMT.High = 0
                            DataSetMT.Low = 0
                            DataSetMT.Bid = 0
                            DataSetMT.BidVolume = 0
                            DataSetMT.Ask = 0
                            DataSetMT.AskVolume = 0
                            DataSetMT.Last = 0
                            DataSetMT.Trades = 0
                            DataSetMT.Percent = 0
                            DataSetMT.Volume = 0
                            DataSetMT.Value = 0
                            DataSetMT.Change = 0

                            DataSetMT.TickerID = mktsSymbols(j).Item("tickerId").ToString.Replace(",", "")
                            ' If the MarketSymbol column is absent, Market keeps its default, and
                            ' the alias@market key built below uses that value.
                            Try
                                DataSetMT.Market = mktsSymbols(j).Item("MarketSymbol")

                            Catch ex As Exception

                            End Try
                            Try
                                ' The ticker table is keyed by Val of the ticker ID, so "0123" and
                                ' "123" give the same key 123. An existing key is left as it is.
                                If WLTickers.ContainsKey(Val(DataSetMT.TickerID)) Then
                                Else
                                    WLTickers.Add(Val(DataSetMT.TickerID), 1)
                                End If
                            Catch ex As Exception

                            End Try
                            Try
                                ' The key joins alias and market with "@", for example "ABC" and
                                ' "MKT" give "ABC@MKT". Duplicates are not added again.
                                If WLSymbolAtMkt.Contains(DataSetMT.SymbolAlias + "@" + DataSetMT.Market) Then
                                Else
                                    WLSymbolAtMkt.Add(DataSetMT.SymbolAlias + "@" + DataSetMT.Market)
                                End If
                            Catch ex As Exception

                            End Try

                            DataSetMT.AvgPrice = 0
                            DataSetMT.High52 = 0
                            DataSetMT.Low52 = 0
                            DataSetMT.Open = 0
                            DataSetMT.LimitUP = 0
                            DataSetMT.LimitDown = 0
                            ' ISIN and BloombergSymbol are read outside any inner Try. If either
                            ' column is missing, the outer handler logs the error and the whole
                            ' row is dropped.
                            DataSetMT.ISIN = mktsSymbols(j).Item("ISIN")
                            DataSetMT.BloomBerg = mktsSymbols(j).Item("BloombergSymbol")
                            DataSetMT.CMAP = 0
                            ' Sector, status and all bond fields share one Try. The first missing
                            ' column skips every assignment after it in this block; for example, a
                            ' missing BondIssueDate leaves all bond fields unset but keeps sector
                            ' and status.
                            Try
                                If Lang = 0 Then
                                    DataSetMT.Sector = mktsSymbols(j).Item("SectorNameEN")
                                Else
                                    DataSetMT.Sector = mktsSymbols(j).Item("SectorNameAR")

                                End If


                                ' Only a value that Val reads as 1 marks the symbol suspended. Any
                                ' other value, including empty text, gives "Active".
                                If Val(mktsSymbols(j).Item("TradingSuspended")) = 1 Then
                                    DataSetMT.Status = "Suspended"
                                Else
                                    DataSetMT.Status = "Active"
                                End If
                                DataSetMT.Bond_Issue_Date = mktsSymbols(j).Item("BondIssueDate")
                                DataSetMT.Bond_Mutu_Date = mktsSymbols(j).Item("BondMatureDate")
                                DataSetMT.Bond_Dist_Rate = mktsSymbols(j).Item("BondDistributionPercent")
                                DataSetMT.Bond_Distributions = mktsSymbols(j).Item("BondDistributionsPerYear")
                                DataSetMT.Next_Distribution = mktsSymbols(j).Item("BondNextDistributionDate")
                                DataSetMT.Last_Distribution = mktsSymbols(j).Item("BondLastDistributionDate")
                            Catch ex As Exception

                            End Try

                            Try
                                ' The "#,###" format turns 10000 into "10,000" and 0 into an empty
                                ' string. A missing initialMargin column is swallowed together
                                ' with ContractSize.
                                DataSetMT.ContractSize = Format(Val(mktsSymbols(j).Item("ContractSize")), "#,###")
                                DataSetMT.InitiMargin = mktsSymbols(j).Item("initialMargin")
                            Catch ex As Exception

                            End Try
                            Try
                                DataSetMT.SecurityCode = mktsSymbols(j).Item("SecurityCode")
                            Catch ex As Exception

                            End Try
                            Try
                                DataSetMT.Note = mktsSymbols(j).Item("Note")

                            Catch ex As Exception

                            End Try
                            Try
                                DataSetMT.UnderlyingSymbol = mktsSymbols(j).Item("underlyingSymbol")
                            Catch ex As Exception

                            End Try
                            Try
                                DataSetMT.UnderlyingTickerID = mktsSymbols(j).Item("underlyingTickerId")
                            Catch ex As Exception

                            End Try
                            Try
                                DataSetMT.CurrencySymbol = mktsSymbols(j).Item("currencySymbol")
                            Catch ex As Exception

                            End Try
                            Try
                                DataSetMT.DescLocal = mktsSymbols(j).Item("arabicName")
                            Catch ex As Exception

                            End Try
                            ' Each indicative price or volume field is stored twice, under its
                            ' short and its long property name.
                            Try
                                DataSetMT.IMP = mktsSymbols(j).Item("IndicativeMatchingPrice")
                                DataSetMT.IndicativeMatchingPrice = mktsSymbols(j).Item("IndicativeMatchingPrice")
                            Catch ex As Exception

                            End Try
                            Try
                                DataSetMT.IMV = mktsSymbols(j).Item("IndicativeMatchingVolume")
                                DataSetMT.IndicativeMatchingVolume = mktsSymbols(j).Item("IndicativeMatchingVolume")
                            Catch ex As Exception

                            End Try
                            Try
                                DataSetMT.ICP = mktsSymbols(j).Item("IndicativeClosingPrice")
                                DataSetMT.IndicativeClosingPrice = mktsSymbols(j).Item("IndicativeClosingPrice")
                            Catch ex As Exception

                            End Try
                            Try
                                DataSetMT.ICV = mktsSymbols(j).Item("IndicativeClosingVolume")
                                DataSetMT.IndicativeClosingVolume = mktsSymbols(j).Item("IndicativeClosingVolume")
                            Catch ex As Exception

                            End Try
                            ' Locks the same object as AddToWLGridDataSource, so appends from both
                            ' methods do not interleave.
                            SyncLock WatchlistBindingSource
                                WatchlistBindingSource.Add(DataSetMT)
                            End SyncLock
                            ' The alias is marked only once its row has been added.
                            htSym.Add(Trim(mktsSymbols(j).Item("symbolAlias")), "1")


                        End If
                    End If

                Catch ex As Exception
                    Logger("WL Loader : ", Now(), ex.ToString)
                End Try
            Next

        End If

    End Sub

    ''' <summary>
    ''' Unlike ProcessWatchlistData, this uses the blocking Invoke, so the calling thread waits
    ''' until the row is in the list.
    ''' </summary>
    Private Sub AddToWLGridDataSource(ByVal Row As Watchlist)
        If Me.WlGrid.InvokeRequired Then
            Me.WlGrid.Invoke(New Action(Of Watchlist)(AddressOf AddToWLGridDataSource), Row)
            Exit Sub
        End If
        SyncLock WatchlistBindingSource
            WatchlistBindingSource.Add(Row)
        End SyncLock

    End Sub

    ''' <summary>
    ''' Runs entirely on the calling thread and returns an already-completed task with an empty
    ''' string. The Finally sets the result even on the early return and when an exception is
    ''' swallowed.
    ''' </summary>
    Private Function ContinueLoadingWLAsync() As Task(Of String)
        Dim resultHolder = New TaskCompletionSource(Of String)()
        Try

            ' Ticker filling, handlers, scrolling and check drawing run before any column layout.
            ' Hiding the extra columns depends on whether the watchlist is docked.
            FillWLTickers()

            addHandlers()
            FixScrolling()
            If ChkZeroValues.Checked = True Then
                ClearEmptyFields()
            End If
            HideExtraColumns(WatchlistDocked)
            drawchecks()

            Me.WlGrid.DisplayLayout.UseFixedHeaders = False

            If WatchlistDocked = True Then
                ' Columns are addressed by position, so these indexes depend on the Watchlist
                ' property order bound to band 0.
                Me.WlGrid.DisplayLayout.Bands(0).Columns(7).Header.VisiblePosition = 3
                Me.WlGrid.DisplayLayout.Bands(0).Columns(9).Header.VisiblePosition = 4
                Me.WlGrid.DisplayLayout.Bands(0).Columns(2).Hidden = False
                Me.WlGrid.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
            End If


            ' Both flags are set before the market check below, so they are true even when the
            ' template step is skipped.
            DockedWatchlistLoadedLoaded = True
            HeadersDone = True
            ' With Option Compare Text this name comparison ignores case. A normal market missing
            ' from MktsVsMKTFullName returns here, before the template and the rest of the
            ' formatting are applied.
            If MarketName <> "My Web Watchlist" And IsIndicesWL = False Then
                If MktsVsMKTFullName.ContainsKey(MarketName) = False Then
                    Return resultHolder.Task
                End If
            End If
            implementWLTemplate()
            ' The indices layout moves column 39 to the front as an image column with no caption,
            ' and hides both the grid caption and the column headers.
            If IsIndicesWL = True Then
                Me.WlGrid.DisplayLayout.Bands(0).Columns(39).Header.VisiblePosition = 1
                Me.WlGrid.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 2
                Me.WlGrid.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 3
                Me.WlGrid.DisplayLayout.Bands(0).Columns(11).Header.VisiblePosition = 4
                Me.WlGrid.DisplayLayout.Bands(0).Columns(16).Header.VisiblePosition = 5

                Me.WlGrid.DisplayLayout.Bands(0).Columns(2).AutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.VisibleRows
                Me.WlGrid.DisplayLayout.Bands(0).Columns(39).AutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.VisibleRows
                Me.WlGrid.DisplayLayout.Bands(0).Columns(39).CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
                Me.WlGrid.DisplayLayout.Bands(0).Columns(39).CellAppearance.ImageVAlign = Infragistics.Win.VAlign.Middle
                Me.WlGrid.DisplayLayout.Bands(0).Columns(39).Header.Caption = ""
                Me.WlGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False
                Me.WlGrid.DisplayLayout.Bands(0).ColHeadersVisible = False
            End If
            If WatchlistDocked = False Then

                Me.WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                Me.WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

                Me.WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                Me.WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

            End If
            ' The % in the format multiplies by 100, so 0.01234 is shown as "1.234 % ".
            Me.WlGrid.DisplayLayout.Bands(0).Columns(13).Format = "##0.000 % "
            ' Lang 1 centres the text of columns 0, 1 and 3.
            If Lang = 1 Then
                Me.WlGrid.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                Me.WlGrid.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                Me.WlGrid.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            End If
            ' Headers come back for every non-indices list. The indices branch above keeps them
            ' hidden.
            If IsIndicesWL = False Then Me.WlGrid.DisplayLayout.Bands(0).ColHeadersVisible = True

            AppliedTemplate = "0"
            Me.WlGrid.DisplayLayout.Override.ActiveAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
            Me.WlGrid.DisplayLayout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.True

            Me.WlGrid.DisplayLayout.UseFixedHeaders = False
        Catch ex As Exception

        Finally
            resultHolder.TrySetResult(String.Empty)
        End Try
        Return resultHolder.Task
    End Function
    ''' <summary>
    ''' With more than three rows, column 0 of the first four rows is returned after sorting WLDT
    ''' ascending by Trades, and count is 4.
    ''' </summary>
    Public Function getBestdata() As BestData
        Dim X As New BestData
        If WLDT.Rows.Count > 3 Then

            Try
                Dim dv5 As New DataView
                dv5.Table = WLDT
                dv5.Sort = "Trades"
                X.count = 4
                X.a = dv5(0)(0)
                X.b = dv5(1)(0)
                X.c = dv5(2)(0)
                X.d = dv5(3)(0)
            Catch ex As Exception
            End Try
        Else
            Try
                ' With fewer than four rows, reading the first missing row throws and the
                ' exception is swallowed. For example, two rows give count 2 with a and b set,
                ' while c and d keep their defaults; zero rows leave a to d unset.
                X.count = WLDT.Rows.Count
                X.a = WLDT.Rows(0)(0)
                X.b = WLDT.Rows(1)(0)
                X.c = WLDT.Rows(2)(0)
                X.d = WLDT.Rows(3)(0)
            Catch ex As Exception
            End Try
        End If
        Return X
    End Function

End Class
End Namespace
