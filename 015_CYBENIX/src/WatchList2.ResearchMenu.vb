' Handlers for the watchlist's context menus and grid events. Research items take the current
' ticker (Cticker) and pass its ID and alias to a Master.Open* method. For SecurityID 6 or 8 they
' first switch to the underlying ticker found in MyTickers. Colour items broadcast the last
' selected symbol. Grouping items regroup WlGrid by one column and set IsGroup. Copy items put a
' Selected_Row cell on the clipboard, and the order and alert items prefill an AddTrigger form
' from Selected_Row. Option Compare Text makes string = and <> case-insensitive here, for example
' column keys and market symbols.
Option Compare Text

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' The local named SymbolAlias starts as Cticker.TickerID and tickerID starts as
    ''' Cticker.SymbolAlias. So the Open* call gets the ticker ID first and the alias second, the
    ''' same order OpenIndependantResearch gets without the locals.
    ''' </summary>
    Private Sub GPRVAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPRVAnalysisToolStripMenuItem.Click
        Dim SymbolAlias As String = Cticker.TickerID
        Dim tickerID As String = Cticker.SymbolAlias
        ' FirstOrDefault returns Nothing when MyTickers has no row with this TickerID. In that
        ' case the Cticker values above are passed unchanged.
        Dim t As ZalriVio.Tickers = (From r As ZalriVio.Tickers In MyTickers Where r.TickerID = Cticker.TickerID).FirstOrDefault
        If Not t Is Nothing Then
            ' Only SecurityID 6 or 8 is redirected to its underlying ticker; every other security
            ' type opens on itself.
            If t.SecurityID = 6 Or t.SecurityID = 8 Then
                If Not t.UnderlyingTickerId Is Nothing And Not t.UnderlyingSymbol Is Nothing Then
                    ' Both underlying fields must be usable before either is replaced, so the pair
                    ' is never half-switched. Val gives 0 for non-numeric text, so "ABC" keeps the
                    ' original ticker while "1234" switches.
                    If Val(t.UnderlyingTickerId) <> 0 And t.UnderlyingSymbol <> "" Then
                        SymbolAlias = t.UnderlyingTickerId
                        tickerID = t.UnderlyingSymbol
                    End If

                End If
            End If

        End If
        ' The values here are either both from Cticker or both from the underlying ticker.
        Master.OpenGPRV(SymbolAlias, tickerID)

    End Sub

    ''' <summary>
    ''' Resolves the ticker the same way as the GPRV handler, then opens the company profile.
    ''' </summary>
    Private Sub CompanyProfileToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompanyProfileToolStripMenuItem1.Click
        Dim SymbolAlias As String = Cticker.TickerID
        Dim tickerID As String = Cticker.SymbolAlias
        Dim t As ZalriVio.Tickers = (From r As ZalriVio.Tickers In MyTickers Where r.TickerID = Cticker.TickerID).FirstOrDefault
        If Not t Is Nothing Then
            If t.SecurityID = 6 Or t.SecurityID = 8 Then
                If Not t.UnderlyingTickerId Is Nothing And Not t.UnderlyingSymbol Is Nothing Then
                    If Val(t.UnderlyingTickerId) <> 0 And t.UnderlyingSymbol <> "" Then
                        SymbolAlias = t.UnderlyingTickerId
                        tickerID = t.UnderlyingSymbol
                    End If

                End If
            End If

        End If
        Master.OpenCompanyProfile(SymbolAlias, tickerID)

    End Sub

    ''' <summary>
    ''' Same underlying-ticker resolution, sent to Master.OpenTechInsigt.
    ''' </summary>
    Private Sub ResearchTechnicalInsightToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResearchTechnicalInsightToolStripMenuItem.Click
        Dim SymbolAlias As String = Cticker.TickerID
        Dim tickerID As String = Cticker.SymbolAlias
        Dim t As ZalriVio.Tickers = (From r As ZalriVio.Tickers In MyTickers Where r.TickerID = Cticker.TickerID).FirstOrDefault
        If Not t Is Nothing Then
            If t.SecurityID = 6 Or t.SecurityID = 8 Then
                If Not t.UnderlyingTickerId Is Nothing And Not t.UnderlyingSymbol Is Nothing Then
                    If Val(t.UnderlyingTickerId) <> 0 And t.UnderlyingSymbol <> "" Then
                        SymbolAlias = t.UnderlyingTickerId
                        tickerID = t.UnderlyingSymbol
                    End If

                End If
            End If
        End If
        Master.OpenTechInsigt(SymbolAlias, tickerID)

    End Sub

    ''' <summary>
    ''' Same underlying-ticker resolution, sent to Master.OpenValueAnlyaser.
    ''' </summary>
    Private Sub ResearchValueAnalyzerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResearchValueAnalyzerToolStripMenuItem.Click
        Dim SymbolAlias As String = Cticker.TickerID
        Dim tickerID As String = Cticker.SymbolAlias
        Dim t As ZalriVio.Tickers = (From r As ZalriVio.Tickers In MyTickers Where r.TickerID = Cticker.TickerID).FirstOrDefault
        If Not t Is Nothing Then
            If t.SecurityID = 6 Or t.SecurityID = 8 Then
                If Not t.UnderlyingTickerId Is Nothing And Not t.UnderlyingSymbol Is Nothing Then
                    If Val(t.UnderlyingTickerId) <> 0 And t.UnderlyingSymbol <> "" Then
                        SymbolAlias = t.UnderlyingTickerId
                        tickerID = t.UnderlyingSymbol
                    End If

                End If
            End If

        End If
        Master.OpenValueAnlyaser(SymbolAlias, tickerID)

    End Sub

    ''' <summary>
    ''' Unlike the other research items, this one never switches to the underlying ticker and always
    ''' sends Cticker's own ID and alias.
    ''' </summary>
    Private Sub IndependantResearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndependantResearchToolStripMenuItem.Click
        Master.OpenIndependantResearch(Cticker.TickerID, Cticker.SymbolAlias)

    End Sub

    ''' <summary>
    ''' Same underlying-ticker resolution, sent to Master.OpenCompanyFinancials.
    ''' </summary>
    Private Sub CompanyFinancialsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompanyFinancialsToolStripMenuItem.Click
        Dim SymbolAlias As String = Cticker.TickerID
        Dim tickerID As String = Cticker.SymbolAlias
        Dim t As ZalriVio.Tickers = (From r As ZalriVio.Tickers In MyTickers Where r.TickerID = Cticker.TickerID).FirstOrDefault
        If Not t Is Nothing Then
            If t.SecurityID = 6 Or t.SecurityID = 8 Then
                If Not t.UnderlyingTickerId Is Nothing And Not t.UnderlyingSymbol Is Nothing Then
                    If Val(t.UnderlyingTickerId) <> 0 And t.UnderlyingSymbol <> "" Then
                        SymbolAlias = t.UnderlyingTickerId
                        tickerID = t.UnderlyingSymbol
                    End If

                End If
            End If

        End If

        Master.OpenCompanyFinancials(SymbolAlias, tickerID)

    End Sub

    ''' <summary>
    ''' Same underlying-ticker resolution, sent to Master.OpenCriditRisk.
    ''' </summary>
    Private Sub CreditRiskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditRiskToolStripMenuItem.Click
        Dim SymbolAlias As String = Cticker.TickerID
        Dim tickerID As String = Cticker.SymbolAlias
        Dim t As ZalriVio.Tickers = (From r As ZalriVio.Tickers In MyTickers Where r.TickerID = Cticker.TickerID).FirstOrDefault
        If Not t Is Nothing Then
            If t.SecurityID = 6 Or t.SecurityID = 8 Then
                If Not t.UnderlyingTickerId Is Nothing And Not t.UnderlyingSymbol Is Nothing Then
                    If Val(t.UnderlyingTickerId) <> 0 And t.UnderlyingSymbol <> "" Then
                        SymbolAlias = t.UnderlyingTickerId
                        tickerID = t.UnderlyingSymbol
                    End If

                End If
            End If

        End If

        Master.OpenCriditRisk(SymbolAlias, tickerID)

    End Sub

    ''' <summary>
    ''' Same underlying-ticker resolution, sent to Master.OpenBusinessRisk.
    ''' </summary>
    Private Sub BusinessRiskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BusinessRiskToolStripMenuItem.Click
        Dim SymbolAlias As String = Cticker.TickerID
        Dim tickerID As String = Cticker.SymbolAlias
        Dim t As ZalriVio.Tickers = (From r As ZalriVio.Tickers In MyTickers Where r.TickerID = Cticker.TickerID).FirstOrDefault
        If Not t Is Nothing Then
            If t.SecurityID = 6 Or t.SecurityID = 8 Then
                If Not t.UnderlyingTickerId Is Nothing And Not t.UnderlyingSymbol Is Nothing Then
                    If Val(t.UnderlyingTickerId) <> 0 And t.UnderlyingSymbol <> "" Then
                        SymbolAlias = t.UnderlyingTickerId
                        tickerID = t.UnderlyingSymbol
                    End If

                End If
            End If

        End If

        Master.OpenBusinessRisk(SymbolAlias, tickerID)

    End Sub

    ''' <summary>
    ''' Same underlying-ticker resolution, sent to Master.OpenShariaaRating.
    ''' </summary>
    Private Sub ShariaaRatingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShariaaRatingToolStripMenuItem.Click
        Dim SymbolAlias As String = Cticker.TickerID
        Dim tickerID As String = Cticker.SymbolAlias
        Dim t As ZalriVio.Tickers = (From r As ZalriVio.Tickers In MyTickers Where r.TickerID = Cticker.TickerID).FirstOrDefault
        If Not t Is Nothing Then
            If t.SecurityID = 6 Or t.SecurityID = 8 Then
                If Not t.UnderlyingTickerId Is Nothing And Not t.UnderlyingSymbol Is Nothing Then
                    If Val(t.UnderlyingTickerId) <> 0 And t.UnderlyingSymbol <> "" Then
                        SymbolAlias = t.UnderlyingTickerId
                        tickerID = t.UnderlyingSymbol
                    End If

                End If
            End If

        End If

        Master.OpenShariaaRating(SymbolAlias, tickerID)


    End Sub


    ''' <summary>
    ''' The colour handlers differ only in the Color they pass; this one passes LightSteelBlue. They
    ''' use LastSelectedSymbol and LastSelectedTicker, not Cticker, so they act on whichever row was
    ''' last selected.
    ''' </summary>
    Private Sub YellowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YellowToolStripMenuItem.Click
        Master.StartBroadCastmsg(Drawing.Color.LightSteelBlue, LastSelectedSymbol, LastSelectedTicker, -1)

    End Sub

    Private Sub ToolStripMenuItem6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click

    End Sub

    Private Sub RedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedToolStripMenuItem.Click
        Master.StartBroadCastmsg(Drawing.Color.Red, LastSelectedSymbol, LastSelectedTicker, -1)

    End Sub

    Private Sub GreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GreenToolStripMenuItem.Click
        Master.StartBroadCastmsg(Drawing.Color.YellowGreen, LastSelectedSymbol, LastSelectedTicker, -1)

    End Sub

    Private Sub OrangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrangeToolStripMenuItem.Click
        Master.StartBroadCastmsg(Drawing.Color.Orange, LastSelectedSymbol, LastSelectedTicker, -1)
    End Sub

    ''' <summary>
    ''' Contract specs open for Cticker itself, with no switch to an underlying ticker.
    ''' </summary>
    Private Sub tlContract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlContract.Click
        Master.openContractSpecs(Cticker.TickerID, Cticker.SymbolAlias)
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        ' Stores "1" under the CybenixTrader/Depth/State key in the VB application settings store
        ' before the depth view is requested.
        SaveSetting("CybenixTrader", "Depth", "State", "1")
        With Cticker
            ' The quote fields are copied into Master.LastCalledTickerRow before the event is
            ' raised, so any handler of MarketDepthEvent that reads that row sees this ticker's
            ' current values.
            Master.LastCalledTickerRow.Tid = .TickerID
            Master.LastCalledTickerRow.Last = .last
            Master.LastCalledTickerRow.ask = .ask
            Master.LastCalledTickerRow.bid = .bid
            Master.LastCalledTickerRow.ch = .ch
            Master.LastCalledTickerRow.per = .per
            Master.LastCalledTickerRow.vol = .vol
            Master.LastCalledTickerRow.Trades = .trades

            ' The event is raised with the alias first and the ID second, the reverse of the
            ' Master.Open* calls above.
            RaiseEvent MarketDepthEvent(.SymbolAlias, .TickerID)
        End With

    End Sub

    ''' <summary>
    ''' Prefills an AddTrigger form as a limit buy order for the selected row. Any exception is
    ''' swallowed, so a failure leaves the form unshown with no message.
    ''' </summary>
    Private Sub NewConditionalOrderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewConditionalOrderToolStripMenuItem.Click
        Try


            Dim frm As New AddTrigger
            Dim tid As Integer
            frm.Called = True
            frm.txtUName.Text = mappedUserId

            ' A mapped user ID of "" or "0" counts as no user, and the name box is left blank.
            If (mappedUserId = "" Or mappedUserId = "0") Then
                frm.txtUName.Text = ""
            End If

            ' The form's Leave handler is called directly so its logic runs on the prefilled name,
            ' as if the user had tabbed out of the box.
            frm.txtUName_Leave(Nothing, Nothing)
            frm.txtEmail.Text = MappedEmail
            frm.RBOrder.Checked = True
            ' The ticker ID comes from cell index 17 of Selected_Row. If no row is selected this
            ' throws, the Catch swallows it, and the form is never shown.
            tid = Selected_Row.Cells(17).Value
            frm.tickerId = tid
            frm.Symbol = TickerSymbol(tid)
            frm.cbSymbols.Text = TickerSymbol(tid)
            frm.Mkt = TidVsMKT(tid)
            ' The label joins symbol and market with "@", for example symbol ABC on market XYZ
            ' gives "ABC@XYZ".
            frm.lblSymbolDisc.Text = TickerSymbol(tid) & "@" & frm.Mkt
            frm.RBLimit.Checked = True
            frm.CBOCondition.SelectedIndex = 0
            frm.CBOperator.SelectedIndex = 0
            frm.RBBuy.Checked = True


            ' Focus is set after Show because a control can only take focus on a visible form. A
            ' missing user name sends the cursor to the name box; otherwise it goes to the amount
            ' box.
            frm.Show()
            If frm.txtUName.Text = "" OrElse frm.txtUName.Text = "0" Then
                frm.txtUName.Focus()
            Else
                frm.txtOpAmount.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same setup as the conditional-order handler, but in alert mode. It does not set the limit or
    ''' buy options.
    ''' </summary>
    Private Sub NewAlertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewAlertToolStripMenuItem.Click
        Try


            Dim frm As New AddTrigger
            Dim tid As Integer
            frm.Called = True
            frm.txtUName.Text = mappedUserId

            If (mappedUserId = "" Or mappedUserId = "0") Then
                frm.txtUName.Text = ""
            End If

            frm.txtUName_Leave(Nothing, Nothing)
            frm.txtEmail.Text = MappedEmail
            frm.RBAlert.Checked = True
            ' The alert option's CheckedChanged handler is called explicitly, so its mode changes
            ' are applied before the symbol and condition fields are filled.
            frm.RBAlert_CheckedChanged(Nothing, Nothing)
            tid = Selected_Row.Cells(17).Value
            frm.tickerId = tid
            frm.Symbol = TickerSymbol(tid)
            frm.cbSymbols.Text = TickerSymbol(tid)
            frm.Mkt = TidVsMKT(tid)
            frm.lblSymbolDisc.Text = TickerSymbol(tid) & "@" & frm.Mkt
            frm.CBOCondition.SelectedIndex = 0
            frm.CBOperator.SelectedIndex = 0
            frm.Show()
            If frm.txtUName.Text = "" OrElse frm.txtUName.Text = 0 Then
                frm.txtUName.Focus()
            Else
                frm.txtOpAmount.Focus()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        RaiseEvent PopupMe()

    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RestWatchlistLayout()
    End Sub


    ''' <summary>
    ''' After a Bid or Ask cell changes, its editor is picked from EditorCache by key: "MKT" for a
    ''' market value, "d" otherwise. UpdateGridCellValue is raised with "MKT" in the market case.
    ''' </summary>
    Private Sub WlGrid_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles WlGrid.AfterCellUpdate
        If e.Cell.Column.Key = "Bid" Then
            ' Commas are removed first because Val stops at the first comma. "99,999" would give
            ' 99, but after removal it gives 99999.
            Dim tmp As String = e.Cell.Value.Replace(",", "")
            ' Only a Bid of exactly 99999 is shown as MKT; "99,999" does too once the commas are
            ' gone, while 99998 keeps the "d" editor.
            If Val(tmp) = 99999 Then
                RaiseEvent UpdateGridCellValue(e.Cell, "MKT")
                Dim TmpStr As String = "MKT"
                Dim Editor As Infragistics.Win.EmbeddableEditorBase
                Editor = EditorCache.GetEditor(TmpStr)
                e.Cell.Editor = Editor
            Else
                Dim TmpStr As String = "d"
                Dim Editor As Infragistics.Win.EmbeddableEditorBase
                Editor = EditorCache.GetEditor(TmpStr)
                e.Cell.Editor = Editor
            End If
        End If
        If e.Cell.Column.Key = "Ask" Then
            Dim tmp As String = e.Cell.Value.Replace(",", "")
            ' For Ask the MKT case is any negative value, for example "-1" gives MKT and "12.5"
            ' gives "d".
            If Val(tmp) < 0 Then
                RaiseEvent UpdateGridCellValue(e.Cell, "MKT")
                Dim TmpStr As String = "MKT"
                Dim Editor As Infragistics.Win.EmbeddableEditorBase
                Editor = EditorCache.GetEditor(TmpStr)
                e.Cell.Editor = Editor
            Else
                Dim TmpStr As String = "d"
                Dim Editor As Infragistics.Win.EmbeddableEditorBase
                Editor = EditorCache.GetEditor(TmpStr)
                e.Cell.Editor = Editor
            End If
        End If

    End Sub

    ''' <summary>
    ''' Switches the grid to group-by view on the Sector column. The group-by box is hidden, so
    ''' grouping comes only from these menu items.
    ''' </summary>
    Private Sub SectorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SectorToolStripMenuItem.Click
        Try
            IsGroup = True
            WlGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
            WlGrid.DisplayLayout.GroupByBox.Hidden = True
            WlGrid.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.GroupLayout
            ' The arguments are the column, descending False and groupBy True, so rows are grouped
            ' and sorted ascending by Sector. SortedColumns is not cleared first; only
            ' RemoveGrouping clears it.
            WlGrid.DisplayLayout.Bands(0).SortedColumns.Add(WlGrid.DisplayLayout.Bands(0).Columns("Sector"), False, True)
            ' ExpandAll(True) expands every group level, so all rows stay visible after grouping.
            WlGrid.Rows.ExpandAll(True)
            ' The group header shows only the group's value followed by a period, for example
            ' "Banks.".
            WlGrid.DisplayLayout.Override.GroupByRowDescriptionMask = "[value]."
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same grouping steps as the Sector item, grouping on UnderlyingSymbol.
    ''' </summary>
    Private Sub UnderlyingSymbolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnderlyingSymbolToolStripMenuItem.Click
        Try
            IsGroup = True
            WlGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
            WlGrid.DisplayLayout.GroupByBox.Hidden = True
            WlGrid.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.GroupLayout
            WlGrid.DisplayLayout.Bands(0).SortedColumns.Add(WlGrid.DisplayLayout.Bands(0).Columns("UnderlyingSymbol"), False, True)
            WlGrid.Rows.ExpandAll(True)
            WlGrid.DisplayLayout.Override.GroupByRowDescriptionMask = "[value]."
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same grouping steps as the Sector item, grouping on CurrencySymbol.
    ''' </summary>
    Private Sub CurrencyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrencyToolStripMenuItem.Click
        Try
            IsGroup = True
            WlGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
            WlGrid.DisplayLayout.GroupByBox.Hidden = True
            WlGrid.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.GroupLayout
            WlGrid.DisplayLayout.Bands(0).SortedColumns.Add(WlGrid.DisplayLayout.Bands(0).Columns("CurrencySymbol"), False, True)
            WlGrid.Rows.ExpandAll(True)
            WlGrid.DisplayLayout.Override.GroupByRowDescriptionMask = "[value]."
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        ' Builds an absolute URL from Master.ServerPath and the market ID that GetMarketID returns
        ' for MarketName. The query flags turn off header, menu, breadcrumbs and spacing.
        Dim url As String = Master.ServerPath.ToString() & "/Component/market_summary.php?marketId=" & GetMarketID(MarketName) & "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"

        ' The window title is the clicked item's own text, which works because sender is the
        ' ToolStripMenuItem that raised Click.
        Dim title = CType(sender, ToolStripMenuItem).Text

        Master.openWebPage(url, title)

    End Sub

    ''' <summary>
    ''' Flips Master.IsSwitchBlinkingModeON on each call. It has no Handles clause, so it runs only
    ''' if attached with AddHandler.
    ''' </summary>
    Private Sub SwitchBinkingClolorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Master.IsSwitchBlinkingModeON = Not Master.IsSwitchBlinkingModeON
    End Sub

    ''' <summary>
    ''' Same grouping steps as the Sector item, grouping on SecurityType.
    ''' </summary>
    Private Sub SecurityTypeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecurityTypeToolStripMenuItem.Click
        Try
            IsGroup = True
            WlGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
            WlGrid.DisplayLayout.GroupByBox.Hidden = True
            WlGrid.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.GroupLayout
            WlGrid.DisplayLayout.Bands(0).SortedColumns.Add(WlGrid.DisplayLayout.Bands(0).Columns("SecurityType"), False, True)
            WlGrid.Rows.ExpandAll(True)
            WlGrid.DisplayLayout.Override.GroupByRowDescriptionMask = "[value]."

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clearing SortedColumns removes both the grouping and the sort. The view style and the
    ''' GroupLayout row style set by the grouping items are left in place.
    ''' </summary>
    Private Sub RemoveGroupingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveGroupingToolStripMenuItem.Click
        IsGroup = False
        WlGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        WlGrid.DisplayLayout.GroupByBox.Hidden = True
        WlGrid.DisplayLayout.Bands(0).SortedColumns.Clear()
    End Sub

    Private Sub ShowFuturesContractsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowFuturesContractsToolStripMenuItem.Click
        If IsNothing(Selected_Row) = False Then
            ' Val turns an empty or non-numeric TickerID into 0, and such a row opens nothing.
            If Val(Selected_Row.Cells("TickerID").Value) = 0 Then Exit Sub
            Dim contentURL As String
            Dim tid As String = Selected_Row.Cells("TickerID").Value
            Dim Title As String = "Show Futures Contracts - " & Selected_Row.Cells("SymbolAlias").Value.ToString

            ' Unlike the market summary link, this is a relative path under /component.
            contentURL = "/component/futures_contracts.php?tickerId=" & tid & "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&displayFooter=0&tradeLinkOnly=1&fromDesktop=1"
            Master.Open_WEB_ContentPage(contentURL, Title, -1, -1, CInt(950), CInt(350), 0)
        End If


    End Sub

    ''' <summary>
    ''' Refills the ticker list with the symbols of the market named in CboMkts. The first symbol is
    ''' selected when there is at least one.
    ''' </summary>
    Private Sub CboMkts_DropDownClosed(sender As Object, e As EventArgs) Handles CboMkts.DropDownClosed
        CboTickers.Items.Clear()
        Dim m As Integer
        Dim s As Integer
        Dim ID As Integer
        ' Both loops start at index 1, so element 0 of arrMarkets and of arrSymbols is never
        ' checked. The first market whose MarketSymbol matches wins.
        For m = 1 To arrMarkets.Length - 1
            If CboMkts.Text = arrMarkets(m).MarketSymbol Then
                ID = arrMarkets(m).MarketID
                Exit For
            End If

        Next
        ' If no market matched, ID stays 0 and only symbols whose MarketID is 0 are listed.
        For s = 1 To arrSymbols.Length - 1
            If ID = arrSymbols(s).MarketID Then
                CboTickers.Items.Add(arrSymbols(s).Symbol)
            End If

        Next

        ' Without this check, an empty list would make SelectedIndex = 0 throw.
        If CboTickers.Items.Count > 0 Then
            CboTickers.SelectedIndex = 0

        End If


    End Sub

    ''' <summary>
    ''' Copies the selected row's symbol alias. Clipboard.SetText throws on an empty string, for
    ''' example a DBNull cell, and the Catch leaves the clipboard as it was.
    ''' </summary>
    Private Sub SymbolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SymbolToolStripMenuItem.Click
        Try
            If IsNothing(Selected_Row) = False Then
                Clipboard.SetText(Selected_Row.Cells("SymbolAlias").Value.ToString)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies the Bloomberg cell. An empty value fails inside the Try, and the clipboard is left
    ''' unchanged.
    ''' </summary>
    Private Sub BloombergToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloombergToolStripMenuItem.Click
        Try
            If IsNothing(Selected_Row) = False Then
                Clipboard.SetText(Selected_Row.Cells("Bloomberg").Value.ToString)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies the Description cell, with the same empty-value behaviour as the other copy items.
    ''' </summary>
    Private Sub DescriptionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DescriptionToolStripMenuItem.Click
        Try
            If IsNothing(Selected_Row) = False Then
                Clipboard.SetText(Selected_Row.Cells("Description").Value.ToString)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies the ISIN cell, with the same empty-value behaviour as the other copy items.
    ''' </summary>
    Private Sub ISINToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ISINToolStripMenuItem.Click
        Try
            If IsNothing(Selected_Row) = False Then
                Clipboard.SetText(Selected_Row.Cells("ISIN").Value.ToString)
            End If
        Catch ex As Exception

        End Try

    End Sub


    Private Sub CustomWatchlistToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CustomWatchlistToolStripMenuItem.Click

    End Sub

    Private Sub WlGrid_BeforeCustomRowFilterDialog(sender As Object, e As Infragistics.Win.UltraWinGrid.BeforeCustomRowFilterDialogEventArgs) Handles WlGrid.BeforeCustomRowFilterDialog

    End Sub
End Class
End Namespace
