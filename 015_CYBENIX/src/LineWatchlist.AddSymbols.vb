' Manages the "My Web Watchlist" side of the watchlist control: adding symbols from the market and
' ticker combo boxes, copying each symbol's ticker details into the WLDT table, styling grid cells
' by the sign of their change values, and telling the server about added or removed tickers. A
' symbol added through CmdAdd goes to frm.WatchList1.AddSymbols. That call fans out to AddSymbols2
' on the main watchlist and on every MDI child tagged "WL". AddSymbols2 acts only where MarketName
' is "My Web Watchlist": it fills rows through GetRowDetails, updates the per-symbol counts in
' MyWebSymbolsHash, then reformats and refreshes. The shared working flag makes calls that arrive
' during that pass return at once. With Option Compare Text, plain string comparisons here, such
' as the MarketName checks, ignore case.
Option Compare Text

Imports Infragistics
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Restyles WlGrid from the current cell values. The arrow image in cell 2 follows the sign of
    ''' cell 16, and the colours of cells 13 and 16 come from WLtemplateDefault according to their
    ''' signs. For example, if cell 16 holds "-0.5", Val gives -0.5, so the row gets ImageDown and
    ''' cell 16 gets the down fore colour in bold.
    ''' </summary>
    Public Sub FormatAfterPop()
        Dim x As Integer
        Try
            WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextHAlign = HAlign.Right
            WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextVAlign = VAlign.Middle
            WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextHAlign = HAlign.Right
            WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextVAlign = VAlign.Middle

            Dim i As Integer
            Try
                ' Walks backwards so that removing index i does not shift the mappings still to be
                ' checked. Every mapping bound to Escape is removed, so Escape no longer runs the
                ' grid's built-in key action.
                For i = WlGrid.KeyActionMappings.Count - 1 To 0 Step -1
                    If WlGrid.KeyActionMappings(i).KeyCode = Keys.Escape Then
                        WlGrid.KeyActionMappings.Remove(i)
                    End If
                Next
            Catch ex As Exception
            End Try

            implementOurSort()

            Dim aa As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
            aa = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar

            ' Giving CMAP a progress bar as its editor component makes those cells draw as
            ' progress bars instead of plain text.
            WlGrid.DisplayLayout.Bands(0).Columns("CMAP").EditorComponent = aa

            ' Sorts the table's default view by the name of column 1, in ascending order because
            ' no direction is given.
            WLDT.DefaultView.Sort = WLDT.Columns(1).ColumnName
        Catch ex As Exception
        End Try

        ' Sits outside the Try above, so columns 4 to 18 inclusive are right-aligned even if the
        ' earlier setup threw.
        For x = 4 To 18
            WlGrid.DisplayLayout.Bands(0).Columns(x).CellAppearance.TextHAlign = HAlign.Right
        Next
        Dim KeysToBeHidden As Hashtable
        Dim RowFound As UltraGridRow
        KeysToBeHidden = New Hashtable

        Dim cnt As Integer
        cnt = 0
        ' cnt tracks the position of RowFound so that WlGrid.Rows(cnt) is the same row. Each row
        ' has its own Try, so a failure skips only the rest of that row's styling, and cnt still
        ' advances after the Try.
        For Each RowFound In WlGrid.Rows
            Try

                ' Uses a binary, case-sensitive search for "^". The row index is only recorded
                ' here; hiding waits until after the loop and happens only when the watchlist is
                ' docked.
                If InStr(RowFound.Cells("Symbol").Value, "^", CompareMethod.Binary) > 0 Then
                    KeysToBeHidden.Add(cnt, cnt)
                End If
                WlGrid.Rows(cnt).Cells(2).Appearance.ImageHAlign = HAlign.Center
                WlGrid.Rows(cnt).Cells("SecurityType").Appearance.TextHAlign = HAlign.Center
                ' A blank, Nothing or "0" value in cell 16 shows ImageEqual, and other values are
                ' judged by the sign of Val. Text with no leading number, such as "n/a", gives Val
                ' 0, matches neither signed branch and leaves the image as it was.
                If WlGrid.Rows(cnt).Cells(16).Value = " " Or IsNothing(WlGrid.Rows(cnt).Cells(16).Value) Or WlGrid.Rows(cnt).Cells(16).Value = "0" Then

                    WlGrid.Rows(cnt).Cells(2).Appearance.Image = ImageEqual

                ElseIf Val(WlGrid.Rows(cnt).Cells(16).Value) < 0 Then

                    WlGrid.Rows(cnt).Cells(2).Appearance.Image = ImageDown
                ElseIf Val(WlGrid.Rows(cnt).Cells(16).Value) > 0 Then

                    WlGrid.Rows(cnt).Cells(2).Appearance.Image = ImageUp
                End If

                If RowFound.Hidden <> True Then
                End If
                WlGrid.Rows(cnt).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True

                WlGrid.Rows(cnt).Cells(7).Appearance.BackColor = Master.WLtemplateDefault.PBidBackColor
                WlGrid.Rows(cnt).Cells(8).Appearance.BackColor = Master.WLtemplateDefault.PBidVolBackColor
                WlGrid.Rows(cnt).Cells(9).Appearance.BackColor = Master.WLtemplateDefault.PAskBackColor
                WlGrid.Rows(cnt).Cells(10).Appearance.BackColor = Master.WLtemplateDefault.PAskVolBackColor

                ' The sign of cell 13 first sets the colours of both 13 and 16. The two blocks
                ' below then override each cell by its own sign and make it bold. So if cell 13 is
                ' "1.2" and cell 16 is "-0.3", cell 16 ends up with the down colour.
                If Val(WlGrid.Rows(cnt).Cells(13).Value) < 0 Then
                    WlGrid.Rows(cnt).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                    WlGrid.Rows(cnt).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                ElseIf Val(WlGrid.Rows(cnt).Cells(13).Value) > 0 Then
                    WlGrid.Rows(cnt).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                    WlGrid.Rows(cnt).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                Else
                    ' Cell 11 is recoloured only in this branch, when Val of cell 13 is zero.
                    WlGrid.Rows(cnt).Cells(11).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                    WlGrid.Rows(cnt).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                    WlGrid.Rows(cnt).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                End If

                If Val(WlGrid.Rows(cnt).Cells(16).Value) > 0 Then
                    WlGrid.Rows(cnt).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                    WlGrid.Rows(cnt).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                ElseIf Val(WlGrid.Rows(cnt).Cells(16).Value) < 0 Then
                    WlGrid.Rows(cnt).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                    WlGrid.Rows(cnt).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                Else
                    WlGrid.Rows(cnt).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                    WlGrid.Rows(cnt).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                End If

                If Val(WlGrid.Rows(cnt).Cells(13).Value) > 0 Then
                    WlGrid.Rows(cnt).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                    WlGrid.Rows(cnt).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                ElseIf Val(WlGrid.Rows(cnt).Cells(13).Value) < 0 Then
                    WlGrid.Rows(cnt).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                    WlGrid.Rows(cnt).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                Else
                    WlGrid.Rows(cnt).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                    WlGrid.Rows(cnt).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                End If
            Catch ex As Exception
            End Try
            cnt = cnt + 1
        Next
        ' Rows containing "^" are hidden only in the docked layout. Indexes that no longer exist
        ' are skipped by the inner Try.
        If WatchlistDocked = True Then
            Dim k As Integer
            For Each k In KeysToBeHidden.Keys
                Try
                    WlGrid.Rows(KeysToBeHidden(k)).Hidden = True
                Catch ex As Exception
                End Try
            Next
        End If


        ' Commits any pending cell edits to the grid's data source before the layout is customised
        ' further.
        WlGrid.UpdateData()

        Try
        Catch ex As Exception
        End Try
        ' CustomizeAll runs only for the undocked watchlist.
        If Not WatchlistDocked Then
            CustomizeAll()
        End If

        ' Column 17 is hidden after CustomizeAll has run, so this is the last value assigned to it
        ' in this method.
        WlGrid.DisplayLayout.Bands(0).Columns(17).Hidden = True
        RedrawDirection()
    End Sub

    ''' <summary>
    ''' Raises EditWatchList only when no edit is in progress. AddSymbols2 clears EditingWL when it
    ''' finishes.
    ''' </summary>
    Private Sub EditMyWatchlistToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditMyWatchlistToolStripMenuItem.Click
        If Not EditingWL Then
            RaiseEvent EditWatchList()
        End If
    End Sub

    Private Sub CmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        Try
            ' The check is a case-insensitive search of the comma-joined list for the whole symbol,
            ' bare or as SYMBOL@MARKET, so "AB" does not count as present when ",ABC" is listed. The
            ' symbol is then appended to that list
            ' before any watchlist or server call runs, so it stays recorded even if a later step
            ' fails.
            If InStr("," & MyWebSymbols & ",", "," & Trim(CboTickers.Text) & ",", CompareMethod.Text) > 0 Or InStr("," & MyWebSymbols, "," & Trim(CboTickers.Text) & "@", CompareMethod.Text) > 0 Then
                Exit Sub
            End If


            ' i2ems stays empty, so the fan-out below removes nothing.
            Dim items As New ArrayList()
            Dim i2ems As New ArrayList

            items.Add(CboTickers.Text)

            'Add the symbol also to webwatch
            MyWebSymbols = MyWebSymbols & "," & CboTickers.Text
            ' AddSymbols forwards to the main watchlist and to every watchlist child.
            frm.WatchList1.AddSymbols(items, i2ems)
            ' Posts the new ticker to the server only after the local watchlists have been
            ' updated. Any exception in this handler is swallowed.
            frm.AddToWeb(items)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resolves the MarketID of the selected market symbol, then lists every symbol with that
    ''' MarketID. Both loops start at index 1, so element 0 of arrMarkets and arrSymbols is never
    ''' considered. If no market matches, MarketCode stays 0 and symbols with MarketID 0 are listed.
    ''' The first ticker is selected whenever the list is not empty.
    ''' </summary>
    Private Sub CboMkts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboMkts.SelectedIndexChanged

        CboTickers.Items.Clear()
        Dim i, j, MarketCode As Integer

        For i = 1 To arrMarkets.Length - 1
            If CboMkts.Text = arrMarkets(i).MarketSymbol Then
                MarketCode = arrMarkets(i).MarketID
                Exit For
            End If
        Next
        For j = 1 To arrSymbols.Length - 1
            If MarketCode = arrSymbols(j).MarketID Then
                CboTickers.Items.Add(arrSymbols(j).Symbol)
            End If
        Next
        If CboTickers.Items.Count > 0 Then CboTickers.SelectedIndex = 0
    End Sub

    Private Sub RecallTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Sets the caption from the connection state. Lang = 1 picks the alternative-language
    ''' captions, and any other value gives English.
    ''' </summary>
    Private Sub DisplayConnectionStatus(ByVal Status As Boolean)

        If Status Then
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


    Private Sub CmDepth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmDepth.Click
        Dim SelectedTickerId As String

        ' Resolves the ticker id with "0" and an empty market. A negative result means the ticker
        ' was not resolved, so no depth event is raised.
        SelectedTickerId = GetTickerID(CboTickers.Text, "0", "")
        If Val(SelectedTickerId) < 0 Then Exit Sub
        RaiseEvent MarketDepthEvent(CboTickers.Text, SelectedTickerId)
    End Sub

    ''' <summary>
    ''' Copies one symbol's ticker data from objAllTicker.DtTickers into a new WLDT row.
    ''' AliasVsIndex gives the row index, and 0 returns False. A negative index fails at the Rows
    ''' lookup and is caught, so it also returns False. When WLDT already has a row for the symbol,
    ''' nothing is added but the result is still True.
    ''' </summary>
    Private Function GetRowDetails(ByVal SymbolName As String) As Boolean

        Try

            Dim rowsFound(0) As DataRow
            Dim dindex As Integer

            dindex = AliasVsIndex(Trim(SymbolName))
            If dindex = 0 Then
                Return False
            End If
            rowsFound(0) = objAllTicker.DtTickers.Rows(dindex)

            If dindex > 0 Then
                Dim i As Integer
                Dim rws() As DataRow
                For i = 0 To rowsFound.Length - 1
                    ' Single quotes are doubled to escape them in the Select filter, so O'K
                    ' becomes 'O''K'.
                    rws = WLDT.Select("Symbol = '" + SymbolName.Replace("'", "''") + "'")
                    If rws.Length = 0 Then

                        ' Adds a row with default values, then fills it through the last-row
                        ' index.
                        WLDT.Rows.Add(New Object() {})
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(0) = rowsFound(i).Item(2)
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(1) = rowsFound(i).Item(19)
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(2) = " "

                        ' Columns 3 to 17 hold the source text with thousands commas removed.
                        ' Columns 19 to 31 hold the same numbers in a fixed zero-padded form so
                        ' that non-negative values compare as text in numeric order. For example,
                        ' "1,234.5" goes through RemoveCommas to 1234.5, then Format gives
                        ' "0001234.5000".
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(3) = rowsFound(i).Item(3).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(4) = rowsFound(i).Item(10).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(19) = Format(Val(RemoveCommas(rowsFound(i).Item(10).ToString)), "0000000.0000")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(5) = rowsFound(i).Item(12).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(20) = Format(Val(RemoveCommas(rowsFound(i).Item(12).ToString)), "0000000.0000")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(6) = rowsFound(i).Item(13).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(21) = Format(Val(RemoveCommas(rowsFound(i).Item(13).ToString)), "0000000.0000")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(7) = rowsFound(i).Item(7).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(22) = Format(Val(RemoveCommas(rowsFound(i).Item(7).ToString)), "0000000.0000")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(8) = rowsFound(i).Item(14).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(23) = Format(Val(RemoveCommas(rowsFound(i).Item(14).ToString)), "0000000.0000")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(9) = rowsFound(i).Item(8).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(24) = Format(Val(RemoveCommas(rowsFound(i).Item(8).ToString)), "0000000.0000")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(10) = rowsFound(i).Item(15).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(25) = Format(Val(RemoveCommas(rowsFound(i).Item(15).ToString)), "0000000.0000")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(11) = rowsFound(i).Item(4).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(26) = Format(Val(RemoveCommas(rowsFound(i).Item(4).ToString)), "0000000.0000")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(12) = rowsFound(i).Item(16).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(27) = Format(Val(RemoveCommas(rowsFound(i).Item(16).ToString)), "0000000.0000")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(13) = rowsFound(i).Item(18).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(28) = Format(Val(RemoveCommas(rowsFound(i).Item(18).ToString)), "0000000.0000")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(14) = rowsFound(i).Item(5).ToString.Replace(",", "")
                        ' Columns 29 and 30 use fourteen integer digits instead of seven, leaving
                        ' room for larger values.
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(29) = Format(Val(RemoveCommas(rowsFound(i).Item(5).ToString)), "00000000000000.0000")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(15) = rowsFound(i).Item(17).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(30) = Format(Val(RemoveCommas(rowsFound(i).Item(17).ToString)), "00000000000000.0000")

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(16) = rowsFound(i).Item(9).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(31) = Format(Val(RemoveCommas(rowsFound(i).Item(9).ToString)), "0000000.0000")

                        ' Source column 0 goes to column 17 with commas stripped and to column 32
                        ' unchanged.
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(17) = rowsFound(i).Item(0).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(32) = rowsFound(i).Item(0)

                        ' Columns 18 and 33 start at zero for a new row.
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(18) = 0
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(33) = 0

                    End If
                Next
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns at once if this instance is mid-update. Otherwise it forwards to the main form's
    ''' watchlist and to each MDI child tagged "WL". Each AddSymbols2 applies its own working and
    ''' MarketName checks, so only "My Web Watchlist" instances change.
    ''' </summary>
    Public Sub AddSymbols(ByVal itemsAdd As ArrayList, ByVal itemsRemoved As ArrayList)
        If working = True Then Exit Sub
        frm.WatchList1.AddSymbols2(itemsAdd, itemsRemoved)

        For Each Fo As Form In frm.MdiChildren
            If Fo.Tag = "WL" Then
                Dim WL As FrmNewWatchlist = Fo
                WL.WatchList1.AddSymbols2(itemsAdd, itemsRemoved)
            End If
        Next



    End Sub

    ''' <summary>
    ''' Reference-counts web symbols in MyWebSymbolsHash, and the ticker id goes into WLTickers only
    ''' on a symbol's first addition. For example, adding "ABC" twice stores 1 and registers the
    ''' ticker, then removes the entry and stores it again as 2. Removals run after additions, and
    ''' working and EditingWL are reset at the end.
    ''' </summary>
    Public Sub AddSymbols2(ByVal itemsAdd As ArrayList, ByVal itemsRemoved As ArrayList)
        If working = True Then Exit Sub
        If MarketName <> "My Web Watchlist" Then Exit Sub

        Dim symb2Pass As New ArrayList
        Dim symb2Pass2 As New ArrayList
        Dim i As Integer

        AddSymbolToWatchlist(itemsAdd)
        ' Set after AddSymbolToWatchlist, so calls that arrive during the loop, formatting and
        ' refresh exit at once.
        working = True

        If itemsAdd.Count > 0 Then
            For i = 0 To itemsAdd.Count - 1
                Dim s As String
                s = itemsAdd.Item(i)

                ' The Boolean result is ignored, so the symbol is still counted even when no row
                ' could be built.
                GetRowDetails(Trim(s))

                symb2Pass.Add(s)
                If Not MyWebSymbolsHash.ContainsKey(s) Then
                    MyWebSymbolsHash.Add(s, 1)
                    WLTickers.Add(GetTickerID(s, "1", mkt), 1)
                Else
                    Dim cc As Integer
                    cc = MyWebSymbolsHash.Item(s)
                    MyWebSymbolsHash.Remove(s)
                    MyWebSymbolsHash.Add(s, cc + 1)
                End If
            Next

            ' Formatting and refresh run once for the whole batch, not once per symbol.
            FormatMyDockedWatchlist()

            RefreshWl()

        End If

        ' Failures while removing symbols are ignored, so working and EditingWL are still reset
        ' below.
        If itemsRemoved.Count > 0 Then
            Try
                RemoveSymbolFromWatchlist(itemsRemoved)
            Catch ex As Exception
            End Try

        End If
        working = False
        EditingWL = False
    End Sub

    ''' <summary>
    ''' Sends one mode=1 request to the server's market-watch API for each symbol, one after
    ''' another, using the ticker id resolved with "0" and an empty market. The 10000 argument is
    ''' passed through to GetSKPage.
    ''' </summary>
    Public Sub AddToWeb(ByVal symb As ArrayList)
        Dim i, ticid As Integer
        Dim str As String
        Dim sent As String

        For i = 0 To symb.Count - 1
            ticid = GetTickerID(symb(i), "0", "")
            str = ServerPath.ToString & "/api/MarketWatchActionAPI.php?mode=1" & "&tickerId=" & CStr(ticid)
            sent = GetSKPage(str, False, "", 0, "", "", "", 10000, False, False)

        Next i
    End Sub

    ''' <summary>
    ''' Mirrors AddToWeb with mode=-1 and showstatus=2 in the query, sending each request through
    ''' GetHTMLPage instead.
    ''' </summary>
    Public Sub removeFromWeb(ByVal symb As ArrayList)
        Dim i, ticid As Integer
        Dim str As String
        Dim sent As String

        For i = 0 To symb.Count - 1
            ticid = GetTickerID(symb(i), "0", "")
            str = ServerPath.ToString & "/api/MarketWatchActionAPI.php?mode=-1&showstatus=2&tickerId=" & CStr(ticid)
            sent = GetHTMLPage(str, False, "", 0, "", "", "")
        Next i
    End Sub

    Private Sub Winsock1_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Builds an Authentication element whose attribute values are wrapped in double quotes
        ' through Chr(34), and hands it to SendData.
        SendData("<" & "Authentication UserName=" & Chr(34) & UserName & Chr(34) & " Password=" & Chr(34) & pass & Chr(34) & " UserType=" & Chr(34) & Master.UserType & Chr(34) & " />")
    End Sub

    Public Sub SendData(ByVal strMessage As String)
    End Sub

    ''' <summary>
    ''' Skips the update only when all five of Bid, Offer, BidVol, OfferVol and pClose are Nothing.
    ''' Otherwise it passes the values to WatchlistData with this control's MarketName instead of
    ''' the mkt parameter, and reorders the 52-week, open and max/min arguments to WatchlistData's
    ''' order.
    ''' </summary>
    Public Sub ExtraWL(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal shares As String, ByVal avgcost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
        If Bid Is Nothing And Offer Is Nothing And BidVol Is Nothing And OfferVol Is Nothing And pClose Is Nothing Then
            Exit Sub
        End If

        WatchlistData(strSymbol, strSymbolAlias, strDesc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue, vChange, TickerID, AvgPrice, MarketName, shares, avgcost, l52, h52, open, max, min, DCH, DCL, IndicativeOpenPrice, IndicativeOpenVolume, IndicativeClosePrice, IndicativeCloseVolume)

    End Sub

    ''' <summary>
    ''' Keeps only the latest message for each ticker id in WLHash, and only for messages whose
    ''' market matches MarketName, ignoring case. An empty ticker id is ignored. On Error Resume
    ''' Next carries execution on past any failing statement.
    ''' </summary>
    Public Sub WatchlistMsgHnadler(ByVal tickerid As String, ByVal Msg As String, ByVal Mkt As String)
        On Error Resume Next
        If Mkt <> MarketName Then
            Exit Sub
        Else
            If tickerid = "" Then
            Else
                If WLHash.ContainsKey(tickerid) Then
                    WLHash.Item(tickerid) = Msg.Clone
                Else
                    WLHash.Add(tickerid, Msg.Clone)
                End If
            End If
        End If
    End Sub
End Class
End Namespace
