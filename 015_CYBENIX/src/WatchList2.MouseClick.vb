' Handles keyboard and mouse input on the watchlist grid. A right click selects the row under the
' pointer, copies its cells into the shared Cticker and PublicDiff, rebuilds which MenStrp items
' are visible and then shows that menu. A left click refreshes the same shared state and may
' broadcast the selection through Master. Each custom-watchlist submenu entry built on right click
' routes to AddToCustomWatchlist, which needs Selected_Row from an earlier right click or mouse
' down and takes the entry's text as the target list name. Option Compare Text makes every =
' string comparison in this file case-insensitive, including market names, form names, tags and
' list names.
Option Compare Text

Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Imports System.Math
Imports System.Data.SqlClient
Imports ZalriVio
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinGrid.ExcelExport

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Delete never removes rows. For "My Web Watchlist" it warns and returns early, so Filter is
    ''' not raised. For any other market it warns and still raises Filter with Keys.Delete, as it
    ''' does for every other key.
    ''' </summary>
    Private Sub WlGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles WlGrid.KeyDown
        If e.KeyCode = Keys.Delete Then
            If MarketName = "My Web Watchlist" Then
                MsgBox("Cannot delete row(s) from here, from 'Tools -> Manage Watchlist' you can Add/Remove tickers.", MsgBoxStyle.Exclamation, "CybenixTrader")
                Return
            Else
                MsgBox("Cannot delete row(s) from a market watch list", MsgBoxStyle.Exclamation, "CybenixTrader")
            End If
        End If
        RaiseEvent Filter(e.KeyCode)
    End Sub

    Private Sub WlGrid_MouseClick(sender As Object, e As MouseEventArgs) Handles WlGrid.MouseClick
        ' An empty grid exits before hit-testing, because everything below reads Selected.Rows(0).
        If WlGrid.Rows.Count = 0 Then Return

        Try
            If e.Button = MouseButtons.Right Then
                ' Clearing first means the toggle below always selects: after Clear the row is
                ' unselected, so Not gives True, and Selected.Rows(0) is then that row. A pointer
                ' outside any cell, such as a header or empty area, gives Nothing from GetContext,
                ' the dereference throws, and the outer empty Catch ends the handler with no menu
                ' shown.
                WlGrid.Selected.Rows.Clear()
                Dim mousePos As Point = New Point(e.X, e.Y)
                Dim selectedElem As UIElement = DirectCast(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(mousePos)
                Dim cell As UltraGridCell = DirectCast(selectedElem.GetContext(GetType(UltraGridCell)), UltraGridCell)
                cell.Row.Selected = Not cell.Row.Selected

                Selected_Row = DirectCast(selectedElem.GetContext(GetType(UltraGridRow)), UltraGridRow)

                WlGrid.ContextMenuStrip = MenStrp

                ' Cells are read by position: 0 alias, 1 name, 7 bid, 9 ask, 11 last, 12 trades,
                ' 13 per, 14 vol, 16 ch and 17 ticker ID. The left-click and mouse-down handlers
                ' use the same positions, so reordering grid columns changes what all three store
                ' in Cticker.
                Cticker.SymbolName = CType(WlGrid.Selected.Rows(0).Cells(1).Value, String)
                Cticker.SymbolAlias = CType(WlGrid.Selected.Rows(0).Cells(0).Value, String)
                Cticker.TickerID = CType(WlGrid.Selected.Rows(0).Cells(17).Value, String)
                Cticker.ask = CType(WlGrid.Selected.Rows(0).Cells(9).Value, String)
                Cticker.bid = CType(WlGrid.Selected.Rows(0).Cells(7).Value, String)
                Cticker.trades = CType(WlGrid.Selected.Rows(0).Cells(12).Value, String)
                Cticker.vol = CType(WlGrid.Selected.Rows(0).Cells(14).Value, String)
                Cticker.last = CType(WlGrid.Selected.Rows(0).Cells(11).Value, String)
                Cticker.ch = CType(WlGrid.Selected.Rows(0).Cells(16).Value, String)
                Cticker.per = CType(WlGrid.Selected.Rows(0).Cells(13).Value, String)
                PublicDiff.LastSelectedSymbol = Cticker.SymbolAlias
                PublicDiff.LastSelectedTicker = Cticker.TickerID

                ' Paired with ResumeLayout near the end. An exception between the two skips
                ' ResumeLayout and the Show call.
                MenStrp.SuspendLayout()
                ' Right-to-left is only ever set to Yes here and is never reset to No.
                If Master.Lang = 1 Then
                    MenStrp.RightToLeft = RightToLeft.Yes
                End If
                If Master.Lang = 0 Then
                    ToolStripMenuItem4.Text = "Market Heat Map   ( " & MarketName & " )"
                Else
                    ToolStripMenuItem4.Text = "خارطة السوق الحرارية   ( " & MarketName & " )"
                End If
                ' RemoveOpt ends hidden in both branches.
                If MarketName = "My Web Watchlist" Then
                    AddToMyWatchlist.Visible = False
                    ToolStripSeparator3.Visible = False
                    EditMyWatchlistToolStripMenuItem.Visible = True
                    RemoveOpt.Visible = False
                Else
                    EditMyWatchlistToolStripMenuItem.Visible = False
                    RemoveOpt.Visible = False
                End If

                If isCustomeWatchlist Then

                    ToolStripMenuItem4.Visible = False
                    RemoveFromWatchlistToolStripMenuItem.Visible = True
                End If

                ' When IsMarket is True, the hidden state chosen here for frmNewMaster3 is
                ' overwritten with True further down.
                If Me.ParentForm.Name = "frmNewMaster3" Then
                    DockedMKTTradesToolStripMenuItem.Visible = False
                Else
                    DockedMKTTradesToolStripMenuItem.Visible = True
                End If
                Try
                    If (IsMarket = True) Then

                        If Master.ListOfCustomWLs IsNot Nothing Then
                            If Master.ListOfCustomWLs.Count > 0 Then
                                CustomWatchlistToolStripMenuItem.Visible = True
                                ToolStripSeparator10.Visible = True
                                CustomWatchlistToolStripMenuItem.Text = "Add To Custom WL"
                                ' Clearing first keeps entries from earlier openings from
                                ' accumulating. Line feeds are stripped from each name, and the
                                ' resulting menu text is what AddToCustomWatchlist uses as the
                                ' list name.
                                CustomWatchlistToolStripMenuItem.DropDownItems.Clear()
                                For Each item As String In Master.ListOfCustomWLs
                                    Dim menuItem = New ToolStripMenuItem(item.Replace(vbLf, ""))
                                    menuItem.DisplayStyle = ToolStripItemDisplayStyle.Text
                                    menuItem.Height = CustomWatchlistToolStripMenuItem.Height
                                    menuItem.BackColor = CustomWatchlistToolStripMenuItem.BackColor
                                    menuItem.ForeColor = CustomWatchlistToolStripMenuItem.ForeColor
                                    AddHandler menuItem.Click, AddressOf AddToCustomWatchlist
                                    CustomWatchlistToolStripMenuItem.DropDownItems.Add(menuItem)

                                Next

                            Else
                                CustomWatchlistToolStripMenuItem.Visible = False
                                ToolStripSeparator10.Visible = False
                            End If
                        Else
                            CustomWatchlistToolStripMenuItem.Visible = False
                            ToolStripSeparator10.Visible = False
                        End If
                        DockedMKTTradesToolStripMenuItem.Visible = True
                        PopupToolStripMenuItem.Visible = True

                    Else
                        ' When the list is neither a market nor custom, these items are not
                        ' touched, so they keep whatever the previous opening set. Item visibility
                        ' is not reset at the start of this handler.
                        If isCustomeWatchlist = True Then
                            PopupToolStripMenuItem.Visible = False
                            CustomWatchlistToolStripMenuItem.Visible = False
                            ToolStripSeparator10.Visible = False

                        End If
                    End If
                Catch ex As Exception

                End Try
                SymName.Text = Cticker.SymbolAlias


                ' sender is late-bound here, so selected rows take on the selected-cell
                ' appearance.
                sender.DisplayLayout.Override.SelectedRowAppearance = sender.DisplayLayout.Override.SelectedCellAppearance

                ShowFuturesContractsToolStripMenuItem.Visible = True
                ' The menu is opened explicitly at the cursor further down, rather than through
                ' the grid's ContextMenuStrip property.
                WlGrid.ContextMenuStrip = Nothing

                Cticker.SymbolName = CType(WlGrid.Selected.Rows(0).Cells(1).Value, String)
                Cticker.SymbolAlias = CType(WlGrid.Selected.Rows(0).Cells(0).Value, String)
                Cticker.TickerID = CType(WlGrid.Selected.Rows(0).Cells(17).Value, String)

                Cticker.SymbolName = CType(WlGrid.Selected.Rows(0).Cells(1).Value, String)
                Cticker.SymbolAlias = CType(WlGrid.Selected.Rows(0).Cells(0).Value, String)
                Cticker.TickerID = CType(WlGrid.Selected.Rows(0).Cells(17).Value, String)
                Cticker.ask = CType(WlGrid.Selected.Rows(0).Cells(9).Value, String)
                Cticker.bid = CType(WlGrid.Selected.Rows(0).Cells(7).Value, String)
                Cticker.trades = CType(WlGrid.Selected.Rows(0).Cells(12).Value, String)
                Cticker.vol = CType(WlGrid.Selected.Rows(0).Cells(14).Value, String)
                Cticker.last = CType(WlGrid.Selected.Rows(0).Cells(11).Value, String)
                Cticker.ch = CType(WlGrid.Selected.Rows(0).Cells(16).Value, String)
                Cticker.per = CType(WlGrid.Selected.Rows(0).Cells(13).Value, String)

                Try

                    ' CInt throws for a non-numeric TickerID. The empty Catch then leaves
                    ' tlContract as the last opening set it. With ContractSize 100 it shows, and
                    ' with 1 it hides. If several tickers share the ID, the last match decides.
                    Dim Query2 = From item In Master.MyTickers Where item.TickerID = CInt(Cticker.TickerID) Select item
                    For Each row As Tickers In Query2


                        Try
                            If (row.ContractSize <> 1) Then
                                tlContract.Visible = True
                            Else
                                tlContract.Visible = False
                            End If


                        Catch ex As Exception

                        End Try

                    Next
                Catch ex As Exception

                End Try




                ' And evaluates both sides, and CDbl throws on a non-numeric ID, which ends the
                ' handler. When IsTradingDisabled is set, neither branch touches Buy and Sell, but
                ' the tradeShown check further down still hides them.
                If CDbl(Cticker.TickerID) < 0 And Master.UserType = "broker" Then
                    BuyOpt.Visible = False
                    SellOpt.Visible = False
                Else
                    If Not Master.IsTradingDisabled Then
                        BuyOpt.Visible = True
                        SellOpt.Visible = True
                        If MarketName = "Indices" Then
                            BuyOpt.Visible = False
                            SellOpt.Visible = False
                            MktOpt.Visible = False
                            PreviousTradesOpt.Visible = False
                            ToolStripMenuItem2.Visible = False
                            ResearchValueAnalyzerToolStripMenuItem.Visible = False
                            ToolStripSeparator4.Visible = False
                            ShowPercentToolStripMenuItem.Visible = True
                            ShowChangeToolStripMenuItem.Visible = True
                            ShowColumnChooserToolStripMenuItem3.Visible = False

                        ElseIf Master.IndicesSymbols.ContainsKey(CInt(Cticker.TickerID)) Then
                            BuyOpt.Visible = False
                            SellOpt.Visible = False
                            MktOpt.Visible = False
                            PreviousTradesOpt.Visible = False
                            ToolStripMenuItem2.Visible = False
                            ResearchValueAnalyzerToolStripMenuItem.Visible = False
                            ToolStripSeparator4.Visible = False
                            ToolStripSeparator3.Visible = False
                            ShowPercentToolStripMenuItem.Visible = True
                            ShowChangeToolStripMenuItem.Visible = True
                            ShowColumnChooserToolStripMenuItem3.Visible = True
                            ShowChangeToolStripMenuItem.Visible = False
                            ShowPercentToolStripMenuItem.Visible = False
                        Else
                            ToolStripSeparator3.Visible = True
                            ShowColumnChooserToolStripMenuItem3.Visible = True
                            ToolStripMenuItem2.Visible = True

                        End If
                    End If
                End If

                If IsIndicesWL = True Then
                    ShowVolumeValueToolStripMenuItem1.Visible = True
                Else
                    ShowVolumeValueToolStripMenuItem1.Visible = False
                End If
                ' Runs after the market checks, so docking overrides the column chooser and
                ' separator settings chosen above. The alias check below can override the column
                ' chooser again.
                If WatchlistDocked Then
                    ToolStripSeparator3.Visible = False
                    ShowColumnChooserToolStripMenuItem3.Visible = False
                    ShowHighLowToolStripMenuItem.Visible = True
                Else
                    ShowHighLowToolStripMenuItem.Visible = False
                    ToolStripSeparator3.Visible = True
                    ShowColumnChooserToolStripMenuItem3.Visible = True

                End If

                Try
                    ' Cells("status") throws if the grid has no such column. The empty Catch then
                    ' leaves Market and Previous Trades as they were.
                    If WlGrid.Selected.Rows(0).Cells("status").Value Is Nothing Then
                        MktOpt.Visible = False
                        PreviousTradesOpt.Visible = False
                    Else
                        PreviousTradesOpt.Visible = True
                        MktOpt.Visible = True
                    End If
                Catch ex As Exception

                End Try

                ' Order matters here: these two blocks run last. A "^" in the name or the alias
                ' hides trading; otherwise Buy, Sell and Market keep what the broker,
                ' trading-disabled, Indices and status checks above decided.
                Dim tradeShown As Boolean = BuyOpt.Available AndAlso Not Master.IsTradingDisabled
                ' Available is read instead of Visible. The Visible getter reports False while
                ' MenStrp is not on screen, so reading it would hide Buy, Sell and Market on every
                ' opening. Example: in an "Indices" market, Buy was hidden above, so tradeShown is
                ' False and Buy stays hidden.
                Dim mktShown As Boolean = MktOpt.Available
                If InStr(Cticker.SymbolName, "^", CompareMethod.Text) > 0 Then
                    MktOpt.Visible = False
                    BuyOpt.Visible = False
                    SellOpt.Visible = False
                Else
                    MktOpt.Visible = mktShown
                    BuyOpt.Visible = tradeShown
                    SellOpt.Visible = tradeShown
                End If
                ' Contains is ordinal, unaffected by Option Compare Text. A Nothing alias throws
                ' here and skips the menu. For any alias without "^", the Else branch forces the
                ' five non-trading items visible, overriding earlier hiding. For example,
                ' ToolStripMenuItem2, hidden for an IndicesSymbols ticker, is shown again.
                If Cticker.SymbolAlias.Contains("^") Then
                    BuyOpt.Visible = False
                    SellOpt.Visible = False
                    MktOpt.Visible = False

                    ToolStripMenuItem7.Visible = False
                    PreviousTradesOpt.Visible = False
                    ToolStripMenuItem2.Visible = False
                    ResearchValueAnalyzerToolStripMenuItem.Visible = False
                    ToolStripSeparator4.Visible = False
                    ShowColumnChooserToolStripMenuItem3.Visible = False
                Else
                    BuyOpt.Visible = tradeShown
                    SellOpt.Visible = tradeShown
                    MktOpt.Visible = mktShown
                    ToolStripMenuItem7.Visible = True
                    PreviousTradesOpt.Visible = True
                    ToolStripMenuItem2.Visible = True
                    ResearchValueAnalyzerToolStripMenuItem.Visible = True
                    ToolStripSeparator4.Visible = True
                    ShowColumnChooserToolStripMenuItem3.Visible = True
                End If
                MenStrp.ResumeLayout()


                ' Cursor.Position is in screen coordinates, which is what ContextMenuStrip.Show(x,
                ' y) takes.
                MenStrp.Show(Cursor.Position.X, Cursor.Position.Y)
            ElseIf e.Button = MouseButtons.Left Then
                Dim mousePos As Point = New Point(e.X, e.Y)
                Dim selectedElem As UIElement = DirectCast(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(mousePos)
                ' Comparing the element's type name skips clicks on scrollbar arrows, so scrolling
                ' neither updates Cticker nor broadcasts. Selected.Rows(0) here is the grid's own
                ' selection, already updated by the click. ToString on a Nothing cell throws and
                ' is swallowed by the outer Catch.
                If selectedElem.GetType().ToString() <> "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Then
                    Dim cell As UltraGridCell = DirectCast(selectedElem.GetContext(GetType(UltraGridCell)), UltraGridCell)

                    Cticker.SymbolName = WlGrid.Selected.Rows(0).Cells(1).Value.ToString()
                    Cticker.SymbolAlias = WlGrid.Selected.Rows(0).Cells(0).Value.ToString()
                    Cticker.TickerID = WlGrid.Selected.Rows(0).Cells(17).Value.ToString()

                    Cticker.SymbolName = WlGrid.Selected.Rows(0).Cells(1).Value.ToString()
                    Cticker.SymbolAlias = WlGrid.Selected.Rows(0).Cells(0).Value.ToString()
                    Cticker.TickerID = WlGrid.Selected.Rows(0).Cells(17).Value.ToString()
                    Cticker.ask = WlGrid.Selected.Rows(0).Cells(9).Value.ToString()
                    Cticker.bid = WlGrid.Selected.Rows(0).Cells(7).Value.ToString()
                    Cticker.trades = WlGrid.Selected.Rows(0).Cells(12).Value.ToString()
                    Cticker.vol = WlGrid.Selected.Rows(0).Cells(14).Value.ToString()
                    Cticker.last = WlGrid.Selected.Rows(0).Cells(11).Value.ToString()
                    Cticker.ch = WlGrid.Selected.Rows(0).Cells(16).Value.ToString()
                    Cticker.per = WlGrid.Selected.Rows(0).Cells(13).Value.ToString()

                    PublicDiff.LastSelectedSymbol = Cticker.SymbolAlias
                    PublicDiff.LastSelectedTicker = Cticker.TickerID

                    ' A mycolorindex of 0 means no broadcast. Otherwise myColor, the alias and the
                    ' ticker ID as an integer are passed along with -1.
                    If (mycolorindex <> 0) Then
                        Master.StartBroadCastmsg(myColor, PublicDiff.LastSelectedSymbol, CInt(PublicDiff.LastSelectedTicker), -1)
                    End If

                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Click handler for the custom-watchlist submenu entries; sender.Text is the target list name.
    ''' It returns when no row has been chosen yet by a right click or mouse down. The alias and ID
    ''' are taken from Cticker as it stood at that click.
    ''' </summary>
    Private Sub AddToCustomWatchlist(sender As Object, e As System.EventArgs)
        Try
            If Selected_Row Is Nothing Then
                Return
            End If
            ' Holds the target grid's layout while the symbol is added, so it can be restored
            ' afterwards.
            Dim RowsCollection = New MemoryStream
            Dim MYSymbolalias As String = Cticker.SymbolAlias
            Dim tickerID As String = Cticker.TickerID
            Dim CustomWLFrom = New frmCustomeWatchlist
            ' sender is late-bound. Its text is loaded, given the ticker ID and saved back under
            ' the same name.
            CustomWLFrom.loadfrmText(sender.Text)
            CustomWLFrom.AddRowbyId(Cticker.TickerID)

            CustomWLFrom.savwWL(sender.Text)
            Try
                Dim NewMaster As FrmNewWatchlist = Nothing
                Dim FoundNewMaster As Boolean = False
                ' Looks for the first open MDI child tagged "WL" (case-insensitive) that shows the
                ' same list. If none is open, only the frmCustomeWatchlist calls above take
                ' effect.
                For Each frm As Form In Master.frm.MdiChildren
                    If frm.Tag = "WL" Then
                        Dim _FrmNewWatchlist As FrmNewWatchlist = DirectCast(frm, FrmNewWatchlist)
                        If _FrmNewWatchlist.WatchList1.MKTName = sender.Text.Replace(vbLf, "") Then
                            NewMaster = DirectCast(frm, FrmNewWatchlist)
                            FoundNewMaster = True
                            Exit For
                        End If
                    End If
                Next
                If FoundNewMaster Then
                    ' Save leaves the stream positioned at its end. Rewinding to 0 before Load is
                    ' needed so the saved layout is read back, reapplying the column arrangement
                    ' after the row is added.
                    NewMaster.WatchList1.WlGrid.DisplayLayout.Save(RowsCollection)
                    NewMaster.WatchList1.ADDSymbolsToWatchlist(MYSymbolalias, CInt(tickerID))
                    RowsCollection.Position = 0
                    NewMaster.WatchList1.WlGrid.DisplayLayout.Load(RowsCollection)

                End If
            Catch ex As Exception
                ' Failures in the search or the layout round-trip are shown in full, as are those
                ' from the outer block.
                MsgBox(ex.ToString)
            End Try

        Catch ex As Exception

            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Hit-tests in grid client coordinates from e, but stores lastMouseDownPoint in screen
    ''' coordinates from Cursor.Position. There is no Try here, so pressing outside a cell throws to
    ''' the caller.
    ''' </summary>
    Private Sub WatchList2_MouseDown(sender As Object, e As MouseEventArgs)
        Dim mousePos As Point = New Point(e.X, e.Y)
        lastMouseDownPoint = New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
        Dim selectedElem As UIElement = DirectCast(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(mousePos)
        Dim cell As UltraGridCell = DirectCast(selectedElem.GetContext(GetType(UltraGridCell)), UltraGridCell)
        ' This sets rather than toggles the selection, so the pressed row stays selected before
        ' Selected.Rows(0) is read.
        cell.Row.Selected = True
        Selected_Row = DirectCast(selectedElem.GetContext(GetType(UltraGridRow)), UltraGridRow)
        ' Making the pressed row the active row as well as the selected one keeps the grid's
        ' active and selected rows on the same ticker that Cticker and PublicDiff now describe.
        Selected_Row.Activated = True
        Cticker.SymbolName = CType(WlGrid.Selected.Rows(0).Cells(1).Value, String)
        Cticker.SymbolAlias = CType(WlGrid.Selected.Rows(0).Cells(0).Value, String)
        Cticker.TickerID = CType(WlGrid.Selected.Rows(0).Cells(17).Value, String)
        Cticker.ask = CType(WlGrid.Selected.Rows(0).Cells(9).Value, String)
        Cticker.bid = CType(WlGrid.Selected.Rows(0).Cells(7).Value, String)
        Cticker.trades = CType(WlGrid.Selected.Rows(0).Cells(12).Value, String)
        Cticker.vol = CType(WlGrid.Selected.Rows(0).Cells(14).Value, String)
        Cticker.last = CType(WlGrid.Selected.Rows(0).Cells(11).Value, String)
        Cticker.ch = CType(WlGrid.Selected.Rows(0).Cells(16).Value, String)
        Cticker.per = CType(WlGrid.Selected.Rows(0).Cells(13).Value, String)
        PublicDiff.LastSelectedSymbol = Cticker.SymbolAlias
        PublicDiff.LastSelectedTicker = Cticker.TickerID

    End Sub
End Class
End Namespace
