' Handles the mouse, keyboard, sort and column-move events of the watchlist grid WlGrid. Clicks
' and double-clicks read the selected row's cells by fixed index into the shared Cticker object,
' then copy its symbol and ticker into PublicDiff, which AfterRowActivate and the context menu
' also use. Double-clicking a bid or ask cell opens a frmConsol3 order form in sell or buy mode. A
' right-click rebuilds and shows MenStrp with items shown or hidden by market, user type and
' ticker. A left-click broadcasts the selection. Click toggles the SI and Sort_Index sort state,
' which SortWL applies on each timer tick, and most handlers swallow every exception.
Option Compare Text
Option Strict Off
Imports System.Threading
Imports Microsoft.VisualBasic.CallType
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Math
Imports ZalriVio

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl


#Region "LW mouse event"


    ''' <summary>
    ''' Double-click opens an order form only for cells in column 7 or 9, the cells copied to
    ''' Cticker.bid and Cticker.ask. Any other cell, or a point outside every cell, does nothing. p
    ''' is in grid client coordinates, while lastMouseDownPoint is stored in screen coordinates from
    ''' Cursor.Position. Any exception, such as a Nothing element, ends the handler silently in the
    ''' outer Catch.
    ''' </summary>
    Private Sub WlGrid_MouseDoubleClick(ByVal sender As Object, _
             ByVal e As System.Windows.Forms.MouseEventArgs) _
             Handles WlGrid.MouseDoubleClick
        Try
            Mouse_Down = True
            Dim p As New Point(e.X, e.Y)
            lastMouseDownPoint = New Point(Cursor.Position.X, Cursor.Position.Y)
            Dim elem As Infragistics.Win.UIElement = CType(sender, Infragistics.Win.UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(p)
            ' GetContext returns Nothing when the hit element is not inside a cell, as on a
            ' header, so the handler returns before touching uCell.Row.
            Dim uCell As UltraGridCell = CType(elem.GetContext(GetType(UltraGridCell)), UltraGridCell)
            If uCell Is Nothing Then
                Return
            End If
            ' Column 7 holds the bid, so double-clicking it starts a sell order priced at the bid.
            ' Double-clicking the ask column 9 below starts a buy order priced at the ask.
            If uCell.Column.Index = 7 Then

                ' The selection is cleared first, so the double-clicked row is the only selected
                ' row and Selected.Rows(0) is that row.
                WlGrid.Selected.Rows.Clear()
                uCell.Row.Selected = True
                ' If activating the row raises AfterRowActivate, that handler copies Cticker's
                ' earlier values into PublicDiff. The two PublicDiff assignments after the cell
                ' reads then overwrite them with this row's values.
                Selected_Row = CType(elem.GetContext(GetType(UltraGridRow)), UltraGridRow)
                Selected_Row.Activated = True
                If WlGrid.Selected.Rows.Count > 0 Then
                    ' Cell positions are fixed: 1 name, 0 alias, 17 ticker id, 9 ask, 7 bid, 12
                    ' trades, 14 volume, 11 last, 16 change and 13 percent. With Option Strict
                    ' Off, each Object value is converted implicitly to the field's type. A value
                    ' that cannot convert throws, leaving Cticker only partly updated.
                    Cticker.SymbolName = WlGrid.Selected.Rows(0).Cells(1).Value
                    Cticker.SymbolAlias = WlGrid.Selected.Rows(0).Cells(0).Value
                    Cticker.TickerID = WlGrid.Selected.Rows(0).Cells(17).Value
                    Cticker.ask = WlGrid.Selected.Rows(0).Cells(9).Value
                    Cticker.bid = WlGrid.Selected.Rows(0).Cells(7).Value
                    Cticker.trades = WlGrid.Selected.Rows(0).Cells(12).Value
                    Cticker.vol = WlGrid.Selected.Rows(0).Cells(14).Value
                    Cticker.last = WlGrid.Selected.Rows(0).Cells(11).Value
                    Cticker.ch = WlGrid.Selected.Rows(0).Cells(16).Value
                    Cticker.per = WlGrid.Selected.Rows(0).Cells(13).Value
                    PublicDiff.LastSelectedSymbol = Cticker.SymbolName
                    PublicDiff.LastSelectedTicker = Cticker.TickerID
                    ' A new form is created on every double-click, so several order forms can be
                    ' open at once. Its fields are filled before Show, and the sell mode is
                    ' applied after it.
                    Dim sFrm As New frmConsol3
                    sFrm.SelectedTID = Cticker.TickerID
                    sFrm.CalledSymbol = Cticker.SymbolName
                    sFrm.CalledSymid = Cticker.TickerID
                    sFrm.cbSymbols.Text = Cticker.SymbolName
                    sFrm.txtPrice.Text = Cticker.bid
                    sFrm.Show()
                    sFrm.setSellMode()
                    Try
                        ' Option Compare Text makes this comparison case-insensitive. For client
                        ' users, the symbol combo's Leave logic is run directly with Nothing
                        ' arguments and focus moves to quantity. Any error there is ignored, so
                        ' the form stays open.
                        If UserType = "client" Then
                            sFrm.cbSymbols_Leave(Nothing, Nothing)
                            sFrm.txtqty.Focus()
                        End If
                    Catch ex As Exception
                    End Try
                End If
            ElseIf uCell.Column.Index = 9 Then
                ' Mirrors the column 7 branch with the same cell reads. The only differences are
                ' that the form's price comes from the ask and the form is put in buy mode.
                WlGrid.Selected.Rows.Clear()
                uCell.Row.Selected = True
                Selected_Row = CType(elem.GetContext(GetType(UltraGridRow)), UltraGridRow)
                Selected_Row.Activated = True
                If WlGrid.Selected.Rows.Count > 0 Then
                    Cticker.SymbolName = WlGrid.Selected.Rows(0).Cells(1).Value
                    Cticker.SymbolAlias = WlGrid.Selected.Rows(0).Cells(0).Value
                    Cticker.TickerID = WlGrid.Selected.Rows(0).Cells(17).Value
                    Cticker.ask = WlGrid.Selected.Rows(0).Cells(9).Value
                    Cticker.bid = WlGrid.Selected.Rows(0).Cells(7).Value
                    Cticker.trades = WlGrid.Selected.Rows(0).Cells(12).Value
                    Cticker.vol = WlGrid.Selected.Rows(0).Cells(14).Value
                    Cticker.last = WlGrid.Selected.Rows(0).Cells(11).Value
                    Cticker.ch = WlGrid.Selected.Rows(0).Cells(16).Value
                    Cticker.per = WlGrid.Selected.Rows(0).Cells(13).Value
                    PublicDiff.LastSelectedSymbol = Cticker.SymbolName
                    PublicDiff.LastSelectedTicker = Cticker.TickerID

                    Dim bFrm As New frmConsol3
                    bFrm.SelectedTID = Cticker.TickerID
                    bFrm.CalledSymbol = Cticker.SymbolName
                    bFrm.CalledSymid = Cticker.TickerID
                    bFrm.cbSymbols.Text = Cticker.SymbolName
                    bFrm.txtPrice.Text = Cticker.ask
                    bFrm.Show()
                    bFrm.setBuyMode()
                    Try
                        If UserType = "client" Then
                            bFrm.cbSymbols_Leave(Nothing, Nothing)
                            bFrm.txtqty.Focus()
                        End If
                    Catch ex As Exception
                    End Try

                End If

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Column order is saved only after the headers are built and only while the watchlist is not
    ''' docked. A move in the docked grid is therefore not persisted.
    ''' </summary>
    Private Sub WlGrid_AfterColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterColPosChangedEventArgs) Handles WlGrid.AfterColPosChanged
        If (HeadersDone And (WatchlistDocked = False)) Then
            SaveWlSettings()
        End If
    End Sub
    ''' <summary>
    ''' Copies whatever Cticker holds at activation time. That can still be the previously clicked
    ''' row, because the click handlers refresh Cticker after activating.
    ''' </summary>
    Private Sub WlGrid_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles WlGrid.AfterRowActivate
        With Cticker
            PublicDiff.LastSelectedSymbol = .SymbolName
            PublicDiff.LastSelectedTicker = .TickerID
        End With
    End Sub
    Private Sub WlGrid_AfterSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BandEventArgs) Handles WlGrid.AfterSortChange

    End Sub

    ''' <summary>
    ''' Runs ClearMe on a new thread, replacing the ClearThread reference on every call. ClearMe
    ''' marshals itself back to the UI thread before touching the grid.
    ''' </summary>
    Private Sub RecolorGrid_Threaded()

        ClearThread = New System.Threading.Thread(AddressOf ClearMe)
        ClearThread.Start()
    End Sub

    ''' <summary>
    ''' When called off the UI thread, it re-invokes itself through Invoke and waits, and the
    ''' UI-thread run takes the Else branch. Rows are colored by their index in Rows: 0, 2 and 4 get
    ''' Lavender, and 1, 3 and 5 get White.
    ''' </summary>
    Private Sub ClearMe()
        Try
            If WlGrid.InvokeRequired Then
                WlGrid.Invoke(New GeneralDelegate(AddressOf ClearMe))
            Else
                Dim i As Integer
                For i = 0 To WlGrid.Rows.Count - 1
                    If (i Mod 2 = 0) Then
                        WlGrid.Rows(i).Appearance.BackColor = Color.Lavender
                    Else
                        WlGrid.Rows(i).Appearance.BackColor = Color.White
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Reset_Cells()
        Try
            ' Sets the band-level row and alternate-row back colors from Master's default
            ' template. If the template cannot be read, the grid keeps its colors.
            WlGrid.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            WlGrid.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Counts ticks in SortingTimerPeriod up to 300. From a start of 0, ticks 1 to 300 only
    ''' increment it, and every later tick unchecks ChkDynamic. SortWL runs on every tick either
    ''' way.
    ''' </summary>
    Private Sub Sort_Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        If SortingTimerPeriod < 300 Then
            SortingTimerPeriod += 1
        Else
            ChkDynamic.Checked = False
        End If
        SortWL()
    End Sub
    ''' <summary>
    ''' Clears the indicator of the first sorted column, then marks column Sort_Index ascending or
    ''' descending by SI. Only the ascending case also sorts WLDT's default view, using the WLDT
    ''' column at the same index, so grid and table column orders must match.
    ''' </summary>
    Private Sub SortWL()
        Try
            ' With no sorted column there is no indicator to reset.
            If WlGrid.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
                WlGrid.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None
            End If
            If WlGrid.DisplayLayout.Bands(0).SortedColumns.Count = 2 Then
                WlGrid.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None
            End If
            If SI Then
                WlGrid.DisplayLayout.Bands(0).Columns(Sort_Index).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
                ' A DataView sort string with only a column name sorts ascending.
                WLDT.DefaultView.Sort = WLDT.Columns(Sort_Index).ColumnName
            Else
                WlGrid.DisplayLayout.Bands(0).Columns(Sort_Index).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Descending
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Cancelling every activation keeps any cell from becoming active. Rows are still selected and
    ''' activated from code in the mouse handlers.
    ''' </summary>
    Private Sub WlGrid_BeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles WlGrid.BeforeCellActivate
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' XX marks that a column move began after the headers were built. Click resets it to False.
    ''' </summary>
    Private Sub WlGrid_BeforeColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeColPosChangedEventArgs) Handles WlGrid.BeforeColPosChanged
        If HeadersDone Then
            XX = True
        End If
    End Sub
    Private Sub WlGrid_BeforeSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeSortChangeEventArgs) Handles WlGrid.BeforeSortChange

    End Sub

    ''' <summary>
    ''' When dynamic sorting is on, ClickFlag is set and Sort_Index is above 3, the sort direction
    ''' is left unchanged and a notice is shown. Otherwise each flagged click flips SI, so True
    ''' becomes False and the next SortWL marks the column descending.
    ''' </summary>
    Private Sub WlGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WlGrid.Click
        If (ChkDynamic.Checked And (ClickFlag And Sort_Index > 3)) Then
            MSGDisplayed = True
            MsgBox("Cannot apply changes while dynamic sorting is enabled..." & vbCrLf & "Disable the dynamic sorting option then apply needed changes", MsgBoxStyle.Information, "NorteTo")
        Else
            XX = False
            If ClickFlag Then
                If SI Then SI = False Else SI = True
            End If
        End If
    End Sub

    Private Sub WlGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles WlGrid.DoubleClick

    End Sub
    ''' <summary>
    ''' Delete never removes rows. On "My Web Watchlist" it shows a notice and returns without
    ''' raising Filter. On any other market the notice is followed by Filter with the Delete key
    ''' code. Every other key raises Filter with its key code.
    ''' </summary>
    Private Sub WlGrid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WlGrid.KeyDown
        If e.KeyCode = Keys.Delete Then
            If MarketName = "My Web Watchlist" Then
                MsgBox("Cannot delete row(s) from here, from 'Tools -> Manage Watchlist' you can Add/Remove tickers.", MsgBoxStyle.Exclamation, "CybenixTrader")
                Exit Sub
            Else
                MsgBox("Cannot delete row(s) from a market watch list", MsgBoxStyle.Exclamation, "CybenixTrader")
            End If
        End If
        RaiseEvent Filter(e.KeyCode)
    End Sub
    Private Sub WlGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles WlGrid.MouseClick
        If WlGrid.Rows.Count = 0 Then Exit Sub

        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Clearing the selection and then toggling the clicked row leaves that row as the
                ' only selected one, so Selected.Rows(0) below is it. A click outside a cell gives
                ' a Nothing uCell, which throws, and no menu appears.
                WlGrid.Selected.Rows.Clear()
                Dim p As New Point(e.X, e.Y)
                Dim elem As Infragistics.Win.UIElement = CType(sender, Infragistics.Win.UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(p)
                Dim uCell As UltraGridCell = CType(elem.GetContext(GetType(UltraGridCell)), UltraGridCell)
                uCell.Row.Selected = Not uCell.Row.Selected
                Selected_Row = CType(elem.GetContext(GetType(UltraGridRow)), UltraGridRow)
                ' The menu is attached only while it is shown from here at the cursor, then
                ' detached. The grid therefore has no menu of its own between right-clicks.
                WlGrid.ContextMenuStrip = Me.MenStrp
                Cticker.SymbolName = WlGrid.Selected.Rows(0).Cells(1).Value
                Cticker.SymbolAlias = WlGrid.Selected.Rows(0).Cells(0).Value
                Cticker.TickerID = WlGrid.Selected.Rows(0).Cells(17).Value
                Cticker.ask = WlGrid.Selected.Rows(0).Cells(9).Value
                Cticker.bid = WlGrid.Selected.Rows(0).Cells(7).Value
                Cticker.trades = WlGrid.Selected.Rows(0).Cells(12).Value
                Cticker.vol = WlGrid.Selected.Rows(0).Cells(14).Value
                Cticker.last = WlGrid.Selected.Rows(0).Cells(11).Value
                Cticker.ch = WlGrid.Selected.Rows(0).Cells(16).Value
                Cticker.per = WlGrid.Selected.Rows(0).Cells(13).Value
                PublicDiff.LastSelectedSymbol = Cticker.SymbolName
                PublicDiff.LastSelectedTicker = Cticker.TickerID
                If Lang = 1 Then
                    MenStrp.RightToLeft = Windows.Forms.RightToLeft.Yes
                End If
                If MarketName = "My Web Watchlist" Then
                    AddToMyWatchlist.Visible = False
                    Me.ToolStripSeparator3.Visible = False
                End If
                If isCustomeWatchlist Then
                    Me.ToolStripMenuItem4.Visible = False
                End If

                Me.SymName.Text = Cticker.SymbolName

                ' Late-bound through sender under Option Strict Off. Selected rows are drawn with
                ' the selected-cell appearance.
                sender.DisplayLayout.Override.SelectedRowAppearance = sender.DisplayLayout.Override.SelectedCellAppearance

                MenStrp.Show(Cursor.Position.X, Cursor.Position.Y)
                WlGrid.ContextMenuStrip = Nothing
                Cticker.SymbolName = WlGrid.Selected.Rows(0).Cells(1).Value
                Cticker.SymbolAlias = WlGrid.Selected.Rows(0).Cells(0).Value
                Cticker.TickerID = WlGrid.Selected.Rows(0).Cells(17).Value

                Cticker.SymbolName = WlGrid.Selected.Rows(0).Cells(1).Value
                Cticker.SymbolAlias = WlGrid.Selected.Rows(0).Cells(0).Value
                Cticker.TickerID = WlGrid.Selected.Rows(0).Cells(17).Value
                Cticker.ask = WlGrid.Selected.Rows(0).Cells(9).Value
                Cticker.bid = WlGrid.Selected.Rows(0).Cells(7).Value
                Cticker.trades = WlGrid.Selected.Rows(0).Cells(12).Value
                Cticker.vol = WlGrid.Selected.Rows(0).Cells(14).Value
                Cticker.last = WlGrid.Selected.Rows(0).Cells(11).Value
                Cticker.ch = WlGrid.Selected.Rows(0).Cells(16).Value
                Cticker.per = WlGrid.Selected.Rows(0).Cells(13).Value
                Try
                    ' The contract item is shown when a matching ticker has ContractSize other
                    ' than 1. With several matches, the last one decides. With no match, or if
                    ' CInt fails, the item keeps its previous visibility.
                    Dim tt = From itemey In MyTickers Where itemey.TickerID = CInt(Cticker.TickerID) Select itemey
                    For Each i As Tickers In tt
                        Try
                            If i.ContractSize <> 1 Then
                                tlContract.Visible = True
                            Else
                                tlContract.Visible = False
                            End If
                        Catch ex As Exception

                        End Try
                    Next

                Catch ex As Exception

                End Try
                ' InStr returns a position starting at 1, so any "^" in the symbol name hides the
                ' market item.
                If InStr(Cticker.SymbolName, "^", CompareMethod.Text) > 0 Then
                    MktOpt.Visible = False
                Else
                    MktOpt.Visible = True
                End If
                ' For a broker on a negative ticker id, buy and sell are hidden. Otherwise they
                ' are shown only when trading is enabled. When trading is disabled, they keep
                ' whatever visibility the last right-click left.
                If Cticker.TickerID < 0 And UserType = "broker" Then
                    BuyOpt.Visible = False
                    SellOpt.Visible = False
                Else
                    If IsTradingDisabled = False Then
                        BuyOpt.Visible = True
                        SellOpt.Visible = True

                        If MarketName = "Indices" Then
                            BuyOpt.Visible = False
                            SellOpt.Visible = False
                            MktOpt.Visible = False
                            PreviousTradesOpt.Visible = False
                            Me.ToolStripMenuItem2.Visible = False
                            ResearchValueAnalyzerToolStripMenuItem.Visible = False
                            ToolStripSeparator4.Visible = False
                            Me.ShowPercentToolStripMenuItem.Visible = True
                            Me.ShowChangeToolStripMenuItem.Visible = True
                            ShowColumnChooserToolStripMenuItem3.Visible = False
                        ElseIf Master.IndicesSymbols.ContainsKey(Cticker.TickerID) = True Then
                            BuyOpt.Visible = False
                            SellOpt.Visible = False
                            MktOpt.Visible = False
                            PreviousTradesOpt.Visible = False
                            Me.ToolStripMenuItem2.Visible = False
                            ResearchValueAnalyzerToolStripMenuItem.Visible = False
                            ToolStripSeparator4.Visible = False
                            ToolStripSeparator3.Visible = False
                            Me.ShowPercentToolStripMenuItem.Visible = True
                            Me.ShowChangeToolStripMenuItem.Visible = True
                            ShowColumnChooserToolStripMenuItem3.Visible = True
                            ShowChangeToolStripMenuItem.Visible = False
                            ShowPercentToolStripMenuItem.Visible = False
                        Else
                            ' The menu items are reused between right-clicks, so an ordinary
                            ' ticker must restore the items that an earlier index click hid.
                            ToolStripSeparator3.Visible = True
                            ShowColumnChooserToolStripMenuItem3.Visible = True
                            ToolStripMenuItem2.Visible = True
                        End If
                    End If
                End If
                ' Applied last so that a docked watchlist never offers the column chooser,
                ' whatever the market branches set.
                If WatchlistDocked Then
                    ToolStripSeparator3.Visible = False
                    ShowColumnChooserToolStripMenuItem3.Visible = False
                End If

            ElseIf e.Button = Windows.Forms.MouseButtons.Left Then


                Dim p As New Point(e.X, e.Y)

                Dim UcSbar = CType(sender, Infragistics.Win.UltraWinGrid.UltraGrid)
                Dim elem As Infragistics.Win.UIElement = UcSbar.DisplayLayout.UIElement.ElementFromPoint(p)
                ' Clicks on a scrollbar arrow, matched by the element's type name, are ignored.
                ' Any other left-click reads Selected.Rows(0); if no row is selected, that throws
                ' and is swallowed.
                If elem.GetType.ToString <> "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Then
                    Dim uCell As UltraGridCell = CType(elem.GetContext(GetType(UltraGridCell)), UltraGridCell)

                    Cticker.SymbolName = WlGrid.Selected.Rows(0).Cells(1).Value
                    Cticker.SymbolAlias = WlGrid.Selected.Rows(0).Cells(0).Value
                    Cticker.TickerID = WlGrid.Selected.Rows(0).Cells(17).Value

                    Cticker.SymbolName = WlGrid.Selected.Rows(0).Cells(1).Value
                    Cticker.SymbolAlias = WlGrid.Selected.Rows(0).Cells(0).Value
                    Cticker.TickerID = WlGrid.Selected.Rows(0).Cells(17).Value
                    Cticker.ask = WlGrid.Selected.Rows(0).Cells(9).Value
                    Cticker.bid = WlGrid.Selected.Rows(0).Cells(7).Value
                    Cticker.trades = WlGrid.Selected.Rows(0).Cells(12).Value
                    Cticker.vol = WlGrid.Selected.Rows(0).Cells(14).Value
                    Cticker.last = WlGrid.Selected.Rows(0).Cells(11).Value
                    Cticker.ch = WlGrid.Selected.Rows(0).Cells(16).Value
                    Cticker.per = WlGrid.Selected.Rows(0).Cells(13).Value
                    PublicDiff.LastSelectedSymbol = Cticker.SymbolName
                    PublicDiff.LastSelectedTicker = Cticker.TickerID
                    ' Comparing with Nothing is true for the type's default value. The selection
                    ' is therefore broadcast with myColor and -1 only when mycolorindex holds a
                    ' non-default value.
                    If Not mycolorindex = Nothing Then
                        Master.StartBroadCastmsg(myColor, PublicDiff.LastSelectedSymbol, PublicDiff.LastSelectedTicker, -1)

                    End If


                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
End Namespace
