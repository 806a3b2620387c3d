' Handles the watchlist's context menu and some grid behaviour, mostly by passing the current
' ticker on to Master. Research and contract items read Cticker at click time, while the broadcast
' colour items read PublicDiff's last selected symbol and ticker, so the two groups can act on
' different tickers. The alert and conditional-order items build an AddTrigger dialog from cell 17
' of Selected_Row. The grouping items and Remove Grouping share the IsGroup flag and the grid's
' sorted-column list. Option Compare Text makes every string "=" here case-insensitive, including
' the column-key checks and the "" or "0" user-id tests.
Option Compare Text
Imports System.Threading
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Drawing.Color

Namespace CYBENIX

    Partial Public Class LineWatchlist
        Inherits System.Windows.Forms.UserControl


#Region "Events"

#End Region

#Region "Varibales Sections"



        ''' <summary>
        ''' Holds one watchlist row's values, all as strings except TickerId, so any arithmetic
        ''' needs parsing first.
        ''' </summary>
        Public Class RowData
            Public symbol As String
            Public SymbolAlias As String
            Public desc As String
            Public pClose As String
            Public High As String
            Public Low As String
            Public Bid As String
            Public BidVol As String
            Public Offer As String
            Public OfferVol As String
            Public cPrice As String
            Public Trades As String
            Public Percent As String
            Public mVolume As String
            Public mValue As String
            Public vChange As String
            Public TickerId As Integer
            Public AvgPrice As String
            Public Shares As String
            Public avgCost As String
            Public l52 As String
            Public h52 As String
            Public open As String
            Public limitup As String
            Public limitdown As String
            Public DCH As String
            Public DCL As String
            Public IndicativeOpenPrice As String
            Public IndicativeOpenVolume As String
            Public IndicativeClosePrice As String
            Public IndicativeCloseVolume As String

            Public Extra1 As String
            Public Extra2 As String
            Public Extra3 As String
            Public Extra4 As String
            Public Extra5 As String
            Public Extra6 As String

        End Class
#End Region



#Region "Grid Set-up"

        ''' <summary>
        ''' Each research handler passes Cticker's TickerID and SymbolName to a Master opener, so it
        ''' acts on whatever ticker Cticker holds when the item is clicked.
        ''' </summary>
        Private Sub CompanyProfileToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CompanyProfileToolStripMenuItem1.Click
            Master.OpenCompanyProfile(Cticker.TickerID, Cticker.SymbolName)
        End Sub

        Private Sub ResearchTechnicalInsightToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResearchTechnicalInsightToolStripMenuItem.Click
            Master.OpenTechInsigt(Cticker.TickerID, Cticker.SymbolName)
        End Sub

        Private Sub ResearchValueAnalyzerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResearchValueAnalyzerToolStripMenuItem.Click
            Master.OpenValueAnlyaser(Cticker.TickerID, Cticker.SymbolName)
        End Sub

        Private Sub IndependantResearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IndependantResearchToolStripMenuItem.Click
            Master.OpenIndependantResearch(Cticker.TickerID, Cticker.SymbolName)
        End Sub

        Private Sub CompanyFinancialsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompanyFinancialsToolStripMenuItem.Click
            Master.OpenCompanyFinancials(Cticker.TickerID, Cticker.SymbolName)
        End Sub

        Private Sub CreditRiskToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreditRiskToolStripMenuItem.Click
            Master.OpenCriditRisk(Cticker.TickerID, Cticker.SymbolName)
        End Sub

        Private Sub BusinessRiskToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BusinessRiskToolStripMenuItem.Click
            Master.OpenBusinessRisk(Cticker.TickerID, Cticker.SymbolName)
        End Sub

        Private Sub ShariaaRatingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShariaaRatingToolStripMenuItem.Click
            Master.OpenShariaaRating(Cticker.TickerID, Cticker.SymbolName)
        End Sub

        ''' <summary>
        ''' Sends a LightSteelBlue broadcast for PublicDiff's last selected symbol and ticker. CInt
        ''' is outside any Try, so a ticker value that can't convert raises from the click.
        ''' </summary>
        Private Sub YellowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YellowToolStripMenuItem.Click
            Master.StartBroadCastmsg(LightSteelBlue, PublicDiff.LastSelectedSymbol, CInt(PublicDiff.LastSelectedTicker), -1)
        End Sub

        Private Sub ToolStripMenuItem6_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click


        End Sub

        Private Sub RedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RedToolStripMenuItem.Click
            ' Same broadcast call as the other colour items; only the colour argument differs.
            Master.StartBroadCastmsg(Red, PublicDiff.LastSelectedSymbol, CInt(PublicDiff.LastSelectedTicker), -1)
        End Sub

        Private Sub GreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GreenToolStripMenuItem.Click
            Master.StartBroadCastmsg(Color.YellowGreen, PublicDiff.LastSelectedSymbol, CInt(PublicDiff.LastSelectedTicker), -1)
        End Sub

        Private Sub OrangeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrangeToolStripMenuItem.Click
            Master.StartBroadCastmsg(System.Drawing.Color.Orange, PublicDiff.LastSelectedSymbol, CInt(PublicDiff.LastSelectedTicker), -1)
        End Sub

        Private Sub tlContract_Click(sender As Object, e As EventArgs) Handles tlContract.Click
            ' Unlike the research items, this passes SymbolAlias rather than SymbolName.
            Master.openContractSpecs(Cticker.TickerID, Cticker.SymbolAlias)
        End Sub

        ''' <summary>
        ''' Market depth: stores the state flag, then copies Cticker's quote fields into
        ''' Master.LastCalledTickerRow before raising MarketDepthEvent, so handlers of the event
        ''' already see the filled row.
        ''' </summary>
        Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
            ' SaveSetting stores this under the current user's VB and VBA program settings, in
            ' CybenixTrader\Depth\State.
            SaveSetting("CybenixTrader", "Depth", "State", "1")

            ' Doesn't copy the fields that the next event doesn't carry; the event itself passes
            ' only symbol name and ticker id.
            With Cticker
                Master.LastCalledTickerRow.Tid = .TickerID
                Master.LastCalledTickerRow.Last = .last
                Master.LastCalledTickerRow.ask = .ask
                Master.LastCalledTickerRow.bid = .bid
                Master.LastCalledTickerRow.ch = .ch
                Master.LastCalledTickerRow.per = .per
                Master.LastCalledTickerRow.vol = .vol
                Master.LastCalledTickerRow.Trades = .trades
                RaiseEvent MarketDepthEvent(.SymbolName, .TickerID)
            End With

        End Sub

        ''' <summary>
        ''' Opens AddTrigger preset for a buy limit order on the selected row's ticker. Every
        ''' exception is caught and discarded: a failure before Show leaves no dialog, and a failure
        ''' after it leaves the dialog open without focus set.
        ''' </summary>
        Private Sub NewConditionalOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewConditionalOrderToolStripMenuItem.Click

            Try
                Dim dialog As New AddTrigger
                dialog.Called = True
                dialog.txtUName.Text = Master.mappedUserId
                ' An id of "" or "0" counts as no mapped user, so the name box is left empty for
                ' the user to fill.
                If Master.mappedUserId = "" Or Master.mappedUserId = "0" Then
                    dialog.txtUName.Text = ""
                End If
                ' Runs the dialog's leave logic directly, with Nothing arguments, so it processes
                ' the prefilled name as if the box had lost focus.
                dialog.txtUName_Leave(Nothing, Nothing)
                dialog.txtEmail.Text = Master.MappedEmail
                dialog.RBOrder.Checked = True

                ' The ticker id comes from column index 17 of Selected_Row. A missing row or a
                ' value that CType can't turn into Integer throws and ends the handler silently.
                Dim TID As Integer = CType(Selected_Row.Cells(17).Value, Integer)
                dialog.tickerId = CStr(TID)
                dialog.Symbol = ModAll.TickerSymbol(TID)
                dialog.cbSymbols.Text = ModAll.TickerSymbol(TID)
                dialog.Mkt = Master.TidVsMKT(TID)
                ' Shows symbol and market joined by "@"; for symbol "ABC" on market "X" the label
                ' reads "ABC@X".
                dialog.lblSymbolDisc.Text = ModAll.TickerSymbol(TID) & "@" & dialog.Mkt

                dialog.RBLimit.Checked = True
                ' SelectedIndex 0 throws if either combo has no items, which the Catch below
                ' absorbs before Show.
                dialog.CBOCondition.SelectedIndex = 0
                dialog.CBOperator.SelectedIndex = 0
                dialog.RBBuy.Checked = True


                ' Show is modeless and returns at once, so focus is set while the dialog is
                ' visible; Focus on a control of a form not yet shown has no effect.
                dialog.Show()


                ' With no user name the cursor goes to the name box; otherwise it goes straight to
                ' the amount box.
                If (dialog.txtUName.Text = "" Or dialog.txtUName.Text = "0") Then
                    dialog.txtUName.Focus()
                Else
                    dialog.txtOpAmount.Focus()
                End If

            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Same setup as the conditional order but with Alert checked. The dialog's
        ''' RBAlert_CheckedChanged is run directly, and no order type or side is preset.
        ''' </summary>
        Private Sub NewAlertToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewAlertToolStripMenuItem.Click
            Try
                Dim dialog As New AddTrigger
                dialog.Called = True
                dialog.txtUName.Text = Master.mappedUserId
                If Master.mappedUserId = "" Or Master.mappedUserId = "0" Then
                    dialog.txtUName.Text = ""
                End If
                dialog.txtUName_Leave(Nothing, Nothing)
                dialog.txtEmail.Text = Master.MappedEmail
                dialog.RBAlert.Checked = True
                dialog.RBAlert_CheckedChanged(Nothing, Nothing)

                Dim TID As Integer = CType(Selected_Row.Cells(17).Value, Integer)
                dialog.tickerId = CStr(TID)
                dialog.Symbol = ModAll.TickerSymbol(TID)
                dialog.cbSymbols.Text = ModAll.TickerSymbol(TID)
                dialog.Mkt = Master.TidVsMKT(TID)
                dialog.lblSymbolDisc.Text = ModAll.TickerSymbol(TID) & "@" & dialog.Mkt

                dialog.CBOCondition.SelectedIndex = 0
                dialog.CBOperator.SelectedIndex = 0

                dialog.Show()

                If dialog.txtUName.Text = "" Or dialog.txtUName.Text = "0" Then
                    dialog.txtUName.Focus()
                Else
                    dialog.txtOpAmount.Focus()
                End If

            Catch ex As Exception

            End Try
        End Sub

        Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
            ' Only raises PopupMe; subscribers decide what popping out means.
            RaiseEvent PopupMe()
        End Sub

        Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles showHideMKT.Click


        End Sub

        Private Sub ToolStripMenuItem9_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
            RestWatchlistLayout()
        End Sub

        ''' <summary>
        ''' Replaces special Bid and Ask values with the text "MKT": a Bid of 99999 or any negative
        ''' Ask. Each cell gets an editor taken from EditorCache under the key "MKT" or "d". Commas
        ''' are stripped before Val, so "99,999" gives 99999 and becomes MKT.
        ''' </summary>
        Private Sub WlGrid_AfterCellUpdate(sender As Object, e As CellEventArgs) Handles WlGrid.AfterCellUpdate

            If e.Cell.Column.Key = "Bid" Then
                ' Val reads only the leading number, so "99999.00" still equals 99999, and text
                ' such as "MKT" reads as 0 and takes the "d" editor.
                Dim d As String = e.Cell.Value.Replace(",", "")

                If Val(d) = 99999 Then
                    ' The False argument keeps this replacement out of the grid's undo history.
                    e.Cell.SetValue("MKT", False)

                    Dim value As String = "MKT"
                    Dim editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(value)
                    e.Cell.Editor = editor

                Else
                    Dim value As String = "d"
                    Dim editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(value)
                    e.Cell.Editor = editor
                End If
            End If

            If e.Cell.Column.Key = "Ask" Then
                Dim c As String = e.Cell.Value.Replace(",", "")
                ' Any value below zero, for example "-1", is shown as MKT.
                If Val(c) < 0 Then

                    e.Cell.SetValue("MKT", False)

                    Dim value As String = "MKT"
                    Dim editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(value)
                    e.Cell.Editor = editor

                Else
                    Dim value As String = "d"
                    Dim editor As Infragistics.Win.EmbeddableEditorBase = EditorCache.GetEditor(value)
                    e.Cell.Editor = editor
                End If
            End If

        End Sub

        ''' <summary>
        ''' Groups the grid by the Sector column, descending False and groupBy True, with the
        ''' group-by box hidden and every group expanded. The "[value]." mask shows only the group
        ''' value and a period on each group row. If the column is missing, the exception is
        ''' swallowed after the layout has already been switched.
        ''' </summary>
        Private Sub SectorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SectorToolStripMenuItem.Click
            Try
                IsGroup = True
                WlGrid.DisplayLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy
                WlGrid.DisplayLayout.GroupByBox.Hidden = True
                WlGrid.DisplayLayout.Bands(0).RowLayoutStyle = RowLayoutStyle.GroupLayout
                ' Add appends to the sorted columns, so choosing Security Type after Sector keeps
                ' both groupings until Remove Grouping clears the list.
                WlGrid.DisplayLayout.Bands(0).SortedColumns.Add(WlGrid.DisplayLayout.Bands(0).Columns("Sector"), False, True)
                WlGrid.Rows.ExpandAll(True)
                WlGrid.DisplayLayout.Override.GroupByRowDescriptionMask = "[value]."

            Catch ex As Exception
            End Try
        End Sub

        Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
            ' Builds the page address from Master.ServerPath and a fixed query string; the cast of
            ' sender holds because only this item is handled here.
            Dim starting As String = Master.ServerPath.ToString + "/Component/market_summary.php?marketId=2&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
            Dim title As String = CType(sender, ToolStripMenuItem).Text
            Master.openWebPage(starting, title)
        End Sub


        Private Sub SwitchBinkingClolorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SwitchBinkingClolorsToolStripMenuItem.Click
            ' Flips the shared blinking-mode flag on Master; anything reading it sees the change
            ' from the next read on.
            Master.IsSwitchBlinkingModeON = Not Master.IsSwitchBlinkingModeON
        End Sub

        Private Sub SecurityTypeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SecurityTypeToolStripMenuItem.Click
            Try
                IsGroup = True
                WlGrid.DisplayLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy
                WlGrid.DisplayLayout.GroupByBox.Hidden = True
                WlGrid.DisplayLayout.Bands(0).RowLayoutStyle = RowLayoutStyle.GroupLayout
                WlGrid.DisplayLayout.Bands(0).SortedColumns.Add(WlGrid.DisplayLayout.Bands(0).Columns("SecurityType"), False, True)
                WlGrid.Rows.ExpandAll(True)
                WlGrid.DisplayLayout.Override.GroupByRowDescriptionMask = "[value]."

            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Clearing SortedColumns removes grouping and column sorting together. The view style
        ''' stays OutlookGroupBy and the row layout style is left as grouping set it.
        ''' </summary>
        Private Sub RemoveGroupingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveGroupingToolStripMenuItem.Click
            IsGroup = False
            WlGrid.DisplayLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy
            WlGrid.DisplayLayout.GroupByBox.Hidden = True
            WlGrid.DisplayLayout.Bands(0).SortedColumns.Clear()
        End Sub


#End Region

#Region "WatchList"

        ''' <summary>
        ''' Raised when a child control is removed from this control's Controls collection. It then
        ''' unhooks the four handlers from Master and its connection manager, so those events stop
        ''' calling into this control; removing a handler that isn't attached does nothing.
        ''' </summary>
        Private Sub LineWatchlist_ControlRemoved(sender As Object, e As ControlEventArgs) Handles Me.ControlRemoved
            RemoveHandler Master.RefilctTemplateToAllWL, AddressOf ReflictTemplate
            RemoveHandler Master.GetNewSavedTemplates, AddressOf GetNewlySaved
            RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
            RemoveHandler Master.objfrmConnectionManager.connectionStatus, AddressOf Checkstat
        End Sub

#End Region

    End Class

End Namespace
