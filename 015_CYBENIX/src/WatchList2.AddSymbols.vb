' Formats the Infragistics watchlist grid after it is filled, adds symbols to the "My Web
' Watchlist", and keeps per-ticker messages for this list's market. The add path runs CmdAdd_Click
' to frm.WatchList1.AddSymbols, which fans out to AddSymbols2 on the main list and on each MDI
' child tagged "WL". AddSymbols2 adds the rows, counts repeats in MyWebSymbolsHash, registers
' streaming symbols and ticker IDs, and then rebuilds and redraws the grid once for the whole
' batch. The working flag blocks re-entry while a batch runs, and EditingWL is cleared at the end
' so the edit menu works again. Option Compare Text makes plain string comparisons here
' case-insensitive, such as MarketName and Tag, unless a call passes CompareMethod.Binary.
Option Compare Text

Imports System.Threading.Thread
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing.Drawing2D
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
Imports ZalriVio

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl


        ''' <summary>
        ''' Restyles every row after a populate and must run after the grid has rows. If any step in
        ''' the first Try throws, such as a missing column 22, the rest of that block is skipped,
        ''' including the Escape removal, the sort and the CMAP progress-bar editor.
        ''' </summary>
        Public Sub FormatAfterPop()
            Try
                WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

                Try

                    Dim intMappingIndex As Integer
                    ' The loop walks backwards, so removing a mapping never shifts an index it has
                    ' not yet visited.
                    For intMappingIndex = WlGrid.KeyActionMappings.Count - 1 To 0 Step -1

                        ' Remove the key mappings of the Escape key.
                        If WlGrid.KeyActionMappings(intMappingIndex).KeyCode = Keys.Escape Then
                            WlGrid.KeyActionMappings.Remove(intMappingIndex)
                        End If
                    Next intMappingIndex



                Catch ex As Exception

                End Try

            implementOurSort()


                WlGrid.DisplayLayout.Bands(0).Columns("CMAP").EditorComponent = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar

                ' The default view is sorted by the name of WLDT's second column.
                If WLDT IsNot Nothing Then WLDT.DefaultView.Sort = WLDT.Columns(1).ColumnName
            Catch ex As Exception
            End Try

            Try
                ' A missing column stops the loop at that index, and the columns after it keep
                ' their alignment.
                For i = 4 To 18
                    WlGrid.DisplayLayout.Bands(0).Columns(i).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                Next
            Catch ex As Exception
            End Try

            ' Html collects, as key and value, the index of each row whose Symbol contains "^".
            ' The binary compare is exact. Those rows are hidden further down, but only when
            ' docked.
            Dim Html As New Hashtable
            ' cnt follows the For Each order and is raised outside the inner Try, so a failing row
            ' does not throw later rows off their index.
            Dim cnt As Integer = 0
            For Each z As UltraGridRow In WlGrid.Rows
                Try
                    If InStr(z.Cells("Symbol").Value, "^", CompareMethod.Binary) > 0 Then
                        Html.Add(cnt, cnt)
                    End If

                    WlGrid.Rows(cnt).Cells(2).Appearance.ImageHAlign = Infragistics.Win.HAlign.Center

                    WlGrid.Rows(cnt).Cells("SecurityType").Appearance.TextHAlign = Infragistics.Win.HAlign.Center

                    ' The arrow image comes from column 16: blank, Nothing or "0" gives
                    ' ImageEqual. Otherwise the sign of Val decides, so "-0.25" gives ImageDown.
                    ' Text that Val reads as 0, such as "abc", matches no branch and keeps its old
                    ' image.
                    If WlGrid.Rows(cnt).Cells(16).Value = " " Or IsNothing(WlGrid.Rows(cnt).Cells(16).Value) Or WlGrid.Rows(cnt).Cells(16).Value = "0" Then
                        WlGrid.Rows(cnt).Cells(2).Appearance.Image = ImageEqual
                    ElseIf Val(WlGrid.Rows(cnt).Cells(16).Value) < 0 Then
                        WlGrid.Rows(cnt).Cells(2).Appearance.Image = ImageDown
                    ElseIf Val(WlGrid.Rows(cnt).Cells(16).Value) > 0 Then
                        WlGrid.Rows(cnt).Cells(2).Appearance.Image = ImageUp
                    End If

                    If z.Hidden = False Then
                    End If

                    WlGrid.Rows(cnt).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    WlGrid.Rows(cnt).Cells(7).Appearance.BackColor = WLtemplateDefault.PBidBackColor
                    WlGrid.Rows(cnt).Cells(8).Appearance.BackColor = WLtemplateDefault.PBidVolBackColor
                    WlGrid.Rows(cnt).Cells(9).Appearance.BackColor = WLtemplateDefault.PAskBackColor
                    WlGrid.Rows(cnt).Cells(10).Appearance.BackColor = WLtemplateDefault.PAskVolBackColor
                    ' Column 13's sign colours columns 13 and 16, and a zero value also colours
                    ' column 11. The two blocks below then recolour each column by its own sign
                    ' and make it bold. With 13 = 1.5 and 16 = -0.3, column 16 ends up with the
                    ' down colour.
                    If Val(WlGrid.Rows(cnt).Cells(13).Value) < 0 Then
                        WlGrid.Rows(cnt).Cells(13).Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor
                        WlGrid.Rows(cnt).Cells(16).Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor
                    ElseIf Val(WlGrid.Rows(cnt).Cells(13).Value) > 0 Then
                        WlGrid.Rows(cnt).Cells(13).Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor
                        WlGrid.Rows(cnt).Cells(16).Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor
                    Else
                        WlGrid.Rows(cnt).Cells(11).Appearance.ForeColor = WLtemplateDefault.PRowNoChangeForeColor
                        WlGrid.Rows(cnt).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowNoChangeForeColor
                        WlGrid.Rows(cnt).Cells(16).Appearance.ForeColor = WLtemplateDefault.PRowNoChangeForeColor
                    End If
                    If Val(WlGrid.Rows(cnt).Cells(16).Value) > 0 Then
                        WlGrid.Rows(cnt).Cells(16).Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor
                        WlGrid.Rows(cnt).Cells(16).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    ElseIf Val(WlGrid.Rows(cnt).Cells(16).Value) < 0 Then
                        WlGrid.Rows(cnt).Cells(16).Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor
                        WlGrid.Rows(cnt).Cells(16).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    Else
                        WlGrid.Rows(cnt).Cells(16).Appearance.ForeColor = WLtemplateDefault.PRowNoChangeForeColor
                        WlGrid.Rows(cnt).Cells(16).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    End If
                    If Val(WlGrid.Rows(cnt).Cells(13).Value) > 0 Then
                        WlGrid.Rows(cnt).Cells(13).Appearance.ForeColor = WLtemplateDefault.PBlinkingUpForeColor
                        WlGrid.Rows(cnt).Cells(13).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    ElseIf Val(WlGrid.Rows(cnt).Cells(13).Value) < 0 Then
                        WlGrid.Rows(cnt).Cells(13).Appearance.ForeColor = WLtemplateDefault.PBlinkingDownForeColor
                        WlGrid.Rows(cnt).Cells(13).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    Else
                        WlGrid.Rows(cnt).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowNoChangeForeColor
                        WlGrid.Rows(cnt).Cells(13).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    End If

                Catch ex As Exception
                End Try
                cnt += 1
            Next

            ' Each hide has its own Try, so one bad index does not stop the rest. Html(i) equals
            ' i.
            If WatchlistDocked = True Then
                For Each i As Integer In Html.Keys
                    Try
                        WlGrid.Rows(CInt(Html(i))).Hidden = True
                    Catch ex As Exception

                    End Try

                Next
            End If
            ' Commits any pending cell edits to the bound data source before customization and
            ' redraw.
            WlGrid.UpdateData()



            Try
            Catch ex As Exception
            End Try
        If Not WatchlistDocked Then CustomizeAll()

            ' Column 17 is hidden last, after any customization applied above.
            WlGrid.DisplayLayout.Bands(0).Columns(17).Hidden = True
            RedrawDirection()
        End Sub
        Private Sub EditMyWatchlistToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditMyWatchlistToolStripMenuItem.Click
            ' EditingWL blocks a second edit request until AddSymbols2 clears it.
            If Not EditingWL Then
                RaiseEvent EditWatchList()
            End If
        End Sub
        Private Sub CmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
            Try

                ' Commas wrap the list, so only whole entries match. With MyWebSymbols
                ' "ABC,XYZ@M", typing "xyz" exits through the second test, ",XYZ@".
                ' CompareMethod.Text ignores case.
                If InStr("," & MyWebSymbols & ",", "," & Trim(CboTickers.Text) & ",", CompareMethod.Text) > 0 Or InStr("," & MyWebSymbols, "," & Trim(CboTickers.Text) & "@", CompareMethod.Text) > 0 Then Exit Sub
                ' C2 is the removal list and stays empty, because this button only adds.
                Dim C1 As New ArrayList
                Dim C2 As New ArrayList
                C1.Add(CboTickers.Text)
                MyWebSymbols &= "," & CboTickers.Text
                ' AddSymbols gives the symbol to the main window's list and to every "WL" window.
                frm.WatchList1.AddSymbols(C1, C2)
                ' Runs after the local add. Any exception on this path is swallowed and the click
                ' does nothing more.
                frm.AddToWeb(C1)

            Catch ex As Exception

            End Try
        End Sub
        Private Sub CboMkts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub
        Private Sub RecallTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub
         Private Sub DisplayConnectionStatus(ByVal Status As Boolean)
            If Status = True Then
                ' Lang 1 selects the non-English caption. Every other value uses English.
                If Lang = 1 Then
                    Me.Text = "ِشاشة تداول   متصل"
                Else
                    Me.Text = "Watchlist   Connected"
                End If
            Else
                If Lang = 1 Then
                    Me.Text = "شاشة تداول   غير متصل"
                Else
                    Me.Text = "Watchlist   Disconnected"
                End If
            End If
        End Sub
    Private Sub CmDepth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmDepth.Click
        Dim ID As String
        ID = ModAll.GetTickerID(CboTickers.Text, "0", "")
        ' A negative ID stops the request. Any other value, including zero, raises
        ' MarketDepthEvent with the ticker text.
        If Val(ID) < 0 Then
            Exit Sub
        End If
        RaiseEvent MarketDepthEvent(CboTickers.Text, ID)
    End Sub
        ''' <summary>
        ''' Copies one ticker from objAllTicker.DtTickers into WLDT when WLDT has no row for the
        ''' symbol. Returns True whether or not a row was added. Returns False for index 0 or for
        ''' any exception, such as a bad row index.
        ''' </summary>
        Private Function GetRowDetails(ByVal SymbolName As String) As Boolean
            Try
                Dim Index As Integer
                ' dtr holds one row, so the loop below runs once.
                Dim dtr(0) As DataRow
                Index = AliasVsIndex.Item(Trim(SymbolName))
                If Index = 0 Then Return False
                dtr(0) = objAllTicker.DtTickers.Rows(Index)
                If Index > 0 Then
                    Dim i As Integer
                    For i = 0 To dtr.Length - 1
                        ' Single quotes are doubled for the filter syntax, so O'NEIL is searched
                        ' as 'O''NEIL'.
                        Dim DR() As DataRow = WLDT.Select("Symbol = '" & Replace(SymbolName, "'", "''") & "'")
                        If DR.Length = 0 Then
                            WLDT.Rows.Add()
                            ' WLDT column 0 takes ticker column 2, column 1 takes ticker column
                            ' 19, and column 2 starts blank.
                            WLDT.Rows(WLDT.Rows.Count - 1).Item(0) = dtr(i).Item(2)
                            WLDT.Rows(WLDT.Rows.Count - 1).Item(1) = dtr(i).Item(19)
                            WLDT.Rows(WLDT.Rows.Count - 1).Item(2) = " "
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(3) = dtr(i).Item(3).ToString.Replace(",", "")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(4) = dtr(i).Item(10).ToString.Replace(",", "")
                            ' Each numeric column 4–16 keeps the text without commas. Columns
                            ' 19–31 hold a fixed-width copy, so 1234.5 becomes "0001234.5000", and
                            ' such strings compare in numeric order for non-negative values.
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(19) = Format(Val(RemoveCommas(dtr(i).Item(10))), "0000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(5) = dtr(i).Item(12).ToString.Replace(",", "")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(20) = Format(Val(RemoveCommas(dtr(i).Item(12))), "0000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(6) = dtr(i).Item(13).ToString.Replace(",", "")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(21) = Format(Val(RemoveCommas(dtr(i).Item(13))), "0000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(7) = dtr(i).Item(7).ToString.Replace(",", "")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(22) = Format(Val(RemoveCommas(dtr(i).Item(7))), "0000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(8) = dtr(i).Item(14).ToString.Replace(",", "")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(23) = Format(Val(RemoveCommas(dtr(i).Item(14))), "0000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(9) = dtr(i).Item(8).ToString.Replace(",", "")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(24) = Format(Val(RemoveCommas(dtr(i).Item(8))), "0000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(10) = dtr(i).Item(15).ToString.Replace(",", "")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(25) = Format(Val(RemoveCommas(dtr(i).Item(15))), "0000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(11) = dtr(i).Item(4).ToString.Replace(",", "")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(26) = Format(Val(RemoveCommas(dtr(i).Item(4))), "0000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(12) = dtr(i).Item(16).ToString.Replace(",", "")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(27) = Format(Val(RemoveCommas(dtr(i).Item(16))), "0000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(13) = dtr(i).Item(18).ToString.Replace(",", "")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(28) = Format(Val(RemoveCommas(dtr(i).Item(18))), "0000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(14) = dtr(i).Item(5).ToString.Replace(",", "")
                            ' Columns 29 and 30 use fourteen integer digits instead of seven.
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(29) = Format(Val(RemoveCommas(dtr(i).Item(5))), "00000000000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(15) = dtr(i).Item(17).ToString.Replace(",", "")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(30) = Format(Val(RemoveCommas(dtr(i).Item(17))), "00000000000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(16) = dtr(i).Item(9).ToString.Replace(",", "")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(31) = Format(Val(RemoveCommas(dtr(i).Item(9))), "0000000.0000")
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(17) = dtr(i).Item(0).ToString.Replace(",", "")
                            ' Column 32 keeps ticker column 0 unformatted. Columns 18 and 33 start
                            ' at zero.
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(32) = dtr(i).Item(0)
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(18) = 0
                            WLDT.Rows((WLDT.Rows.Count - 1)).Item(33) = 0
                        End If
                    Next
                    Return True
                End If
            Catch

                Return False
            End Try
        End Function
        Public Sub AddSymbols(ByVal itemsAdd As ArrayList, ByVal itemsRemoved As ArrayList)
            ' The working flag is checked only on this instance. Each target list checks its own
            ' flag again in AddSymbols2.
            If working = True Then Exit Sub
            frm.WatchList1.AddSymbols2(itemsAdd, itemsRemoved)

            For Each MdiChild As System.Windows.Forms.Form In frm.MdiChildren
                ' Option Compare Text makes a Tag of "wl" match here as well.
                If MdiChild.Tag = "WL" Then
                    Dim MyTable As FrmNewWatchlist = MdiChild
                    MyTable.WatchList1.AddSymbols2(itemsAdd, itemsRemoved)
                End If
            Next


        End Sub
        Public Sub AddSymbols2(ByVal itemsAdd As ArrayList, ByVal itemsRemoved As ArrayList)
            If working = True Then Exit Sub

            ' Only the web watchlist takes edits. The compare ignores case.
            If MarketName <> "My Web Watchlist" Then Exit Sub
            Dim DisabledSymbols As New ArrayList
            Dim EnabledSymbols As New ArrayList
            ' The server-side add happens before working is set and outside the Try.
            AddSymbolToWatchlist(itemsAdd)
            working = True
            Try
            If itemsAdd.Count > 0 Then
                Dim i As Integer
                For i = 0 To itemsAdd.Count - 1
                    Dim j As String = itemsAdd(i).ToString
                    GetRowDetails(Trim(j))
                    EnabledSymbols.Add(j)
                    ' MyWebSymbolsHash counts how many times each symbol was added. The first add
                    ' stores 1 and registers streaming and the ticker ID. A second add of "ABC"
                    ' raises its count to 2.
                    If Master.MyWebSymbolsHash.ContainsKey(j) = False Then
                        MyWebSymbolsHash.Add(j, 1)
                        ' The web list's symbols stream as the connection manager's fly symbols
                        ' (ConnectMyWatchlist reads MyWebSymbolsHash only when the list loads).
                        ' AddFlySymbol looks a bare symbol's market up upper-cased, while SymbolsVsMarket knows
                        ' the alias as it is: it gets ALIAS@MARKET. A symbol with no known market throws; the
                        ' edit goes on.
                        Try
                            objfrmConnectionManager.AddFlySymbol(If(InStr(j, "@") > 0, j, j & "@" & Master.SymbolsVsMarket(j)))
                        Catch ex As Exception
                        End Try
                        ' The ticker ID is registered only the first time a symbol is seen; the list's load
                        ' (ProcessWatchlistData) registered its rows' IDs, which MyWebSymbolsHash knows as SYM@MKT.
                        Dim tid As Integer = frmEditWatchlist.TickerIdOf(j)
                        ' A ticker ID is registered only once, even if several symbols map to it.
                        If Not WLTickers.ContainsKey(tid) Then WLTickers.Add(tid, 1)
                    Else
                        ' The old entry is replaced with its count plus one.
                        Dim DupCnt As Integer = MyWebSymbolsHash.Item(j)
                        MyWebSymbolsHash.Remove(j)
                        MyWebSymbolsHash.Add(j, DupCnt + 1)
                    End If
                Next

                ' Formatting and refresh run once after the whole batch, not once per symbol.
                ' GetRowDetails reads the older ticker tables, which nothing fills; the rows come
                ' from the server's web watchlist, which AddSymbolToWatchlist has just added to.
                PopulateWatchlistDataSet()
                ' Formatting follows the dataset rebuild, so it styles the new rows.
                FormatMyDockedWatchlist()
                RefreshWl()
            End If
            ' Removals run after the additions, and their errors are swallowed.
            If itemsRemoved.Count > 0 Then
                Try
                    RemoveSymbolFromWatchlist(itemsRemoved)
                Catch ex As Exception

                End Try

            End If

            Finally
                ' Finally resets working even when an addition throws, so later edits are not
                ' blocked.
                working = False
            End Try
            ' Reached only when the batch finishes without an exception escaping, and then the
            ' edit menu can start another edit.
            EditingWL = False


        End Sub
        ''' <summary>
        ''' Sends one mode=1 request per symbol, in list order, using the ID from GetTickerID. The
        ''' returned text is not used.
        ''' </summary>
        Public Sub AddToWeb(ByVal symb As ArrayList)
            Dim i As Integer
            For i = 0 To symb.Count - 1
                Dim tickerid As Integer = ModAll.GetTickerID(symb(i), "0", "")
                Dim Url As String = ServerPath.ToString & "/api/MarketWatchActionAPI.php?mode=1&tickerId=" & tickerid
                Dim sk As String = GetSKPage(Url, False, "", 0, "", "", "", 10000, False, False)
            Next
        End Sub
        ''' <summary>
        ''' Same pattern as AddToWeb, with mode=-1 and showstatus=2. Each symbol gets its own
        ''' request.
        ''' </summary>
        Public Sub removeFromWeb(ByVal symb As ArrayList)
            Dim i As Integer
            For i = 0 To symb.Count - 1
                Dim tickerid As Integer = ModAll.GetTickerID(symb(i), "0", "")
                Dim Url As String = ServerPath.ToString & "/api/MarketWatchActionAPI.php?mode=-1&showstatus=2&tickerId=" & tickerid
                Dim sk As String = GetHTMLPage(Url, False, "", 0, "", "", "")
            Next
        End Sub
        Private Sub Winsock1_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Builds an Authentication element. Each """" yields one literal quote around the user
            ' name, password and user type.
            SendData("<Authentication UserName=" & """" & Master.UserName & """" & " Password=" & """" & PublicDiff.pass & """" & " UserType=" & """" & UserType & """" & " />")
        End Sub
        Public Sub SendData(ByVal strMessage As String)
        End Sub
        Public Sub ExtraWL(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal shares As String, ByVal avgcost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String,
                ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
            ' Exits only when all five fields are Nothing. If any one is set, the update goes
            ' through.
            If Bid Is Nothing And Offer Is Nothing And BidVol Is Nothing And OfferVol Is Nothing And pClose Is Nothing Then
                Exit Sub
            End If
            ' Arguments follow WatchlistData's order, with l52, h52 and open ahead of max and min.
            ' The row is tagged with this list's MarketName, not mkt, and vChange is passed as a
            ' Decimal.
            WatchlistData(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, CDec(Val(vChange)), TickerID, AvgPrice, MarketName, shares, avgcost, l52, h52, open, max, min, DCH, DCL, IndicativeOpenPrice, IndicativeOpenVolume, IndicativeClosePrice, IndicativeCloseVolume)
        End Sub
    Public Sub WatchlistMsgHnadler(ByVal tickerid As String, ByVal Msg As String, ByVal Mkt As String)
        ' On Error Resume Next lets a failed store end the call without an exception.
        On Error Resume Next
        ' Messages for other markets are dropped. The compare ignores case.
        If Mkt <> MarketName Then
            Exit Sub
        End If

        If tickerid = "" Then 'If the request of rules
        Else
            ' Keeps only the latest message per ticker. A second message for ticker "12" replaces
            ' the first.
            If WLHash.ContainsKey(tickerid) = True Then
                WLHash(tickerid) = Msg
            Else
                WLHash.Add(tickerid, Msg)
            End If
        End If
    End Sub
End Class
End Namespace
