' Handles the watch list grid's events: it tints cells when quoted values change, copies the
' chosen row into Cticker, opens an order console from bid or ask cells, and drives the grid's
' sort indicator. Several handlers share form state. Cticker and
' LastSelectedSymbol/LastSelectedTicker hold the current row. SI and Sort_Index hold the sort
' direction and column. ClickFlag, XX and HeadersDone gate click and column-move handling. Sorting
' runs in two steps: WlGrid_Click flips SI, and the next SortWL call (from Sort_Timer_Tick)
' applies it. Option Compare Text makes string tests such as Master.UserType = "client"
' case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Threading
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl


#Region "Setting Color"

    ''' <summary>
    ''' Restores a cell's background after a change highlight. Columns 7 to 10 are the bid and ask
    ''' group, and they take their colors from the default template when it gives bid and ask their
    ''' own colors. Otherwise they copy column 1's color. Every other column copies column 0's
    ''' color. Because r and c are Object, the comparisons are late bound, and any failure, such as
    ''' a bad row index, is silently ignored.
    ''' </summary>
    Private Sub ResetBC(ByVal r As Object, ByVal c As Object)
        Try
            ' Uses Or, not OrElse, so all four comparisons are always evaluated.
            If c = 9 Or c = 10 Or c = 7 Or c = 8 Then
                If Master.WLtemplateDefault.IsBidAskHaveDiffrentColor = True Then
                    Select Case c
                        Case 7
                            WlGrid.Rows.Item(r).Cells.Item(c).Appearance.BackColor = Master.WLtemplateDefault.PBidBackColor
                        Case 8
                            WlGrid.Rows.Item(r).Cells.Item(c).Appearance.BackColor = Master.WLtemplateDefault.PBidVolBackColor
                        Case 9
                            WlGrid.Rows.Item(r).Cells.Item(c).Appearance.BackColor = Master.WLtemplateDefault.PAskBackColor
                        Case 10
                            WlGrid.Rows.Item(r).Cells.Item(c).Appearance.BackColor = Master.WLtemplateDefault.PAskVolBackColor
                    End Select
                Else
                    WlGrid.Rows.Item(r).Cells.Item(c).Appearance.BackColor = WlGrid.Rows.Item(r).Cells.Item(1).Appearance.BackColor
                End If
            Else
                WlGrid.Rows.Item(r).Cells.Item(c).Appearance.BackColor = WlGrid.Rows.Item(r).Cells.Item(0).Appearance.BackColor
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub ResetBC2(ByVal r As Object, ByVal c As Object)

    End Sub

#End Region

#Region "Clear Headers"

    ''' <summary>
    ''' Removes the header image from columns 0 through 18 and drops every sort column. If the band
    ''' has fewer than 19 columns, the loop throws, the catch swallows it, and SortedColumns is left
    ''' as it was.
    ''' </summary>
    Private Sub ClearHeaders(ByVal InDec As Boolean)
        Try
            For i As Integer = 0 To 18
                Me.WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Appearance.Image = Nothing
            Next
            Me.WlGrid.DisplayLayout.Bands(0).SortedColumns.Clear()

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Set underline Colume"


    ''' <summary>
    ''' Runs in two independent passes. The first pass colors the updated cell. The second sets its
    ''' boldness and blanks out zero values. The second Try still runs when the first one fails.
    ''' </summary>
    Private Sub WlGrid_AfterCellUpdate2(sender As Object, e As CellEventArgs)
        Try
            Select Case e.Cell.Column.Index
                ' Columns 5 and 6 are always tinted light yellow, whether or not the value rose or
                ' fell.
                Case 5, 6
                    e.Cell.Appearance.BackColor = Color.LightYellow
                    SetValue(e.Cell.Row.Index, e.Cell.Column.Index)
                ' Columns 7 to 11 are compared numerically against the cell's original value.
                ' Null, empty and single-space values all count as 0. Val reads only the leading
                ' number, so "12.5" becomes 12.5.
                Case 7, 8, 9, 10, 11
                    Dim newValue, oldvalue As Object
                    If Not IsDBNull(e.Cell.Value) Then
                        If e.Cell.Value = "" Or e.Cell.Value = " " Then
                            newValue = 0
                        Else
                            If IsDBNull(e.Cell.Value) Then
                                newValue = 0
                            Else
                                newValue = Val(e.Cell.Value)
                            End If
                        End If
                    Else
                        newValue = 0
                    End If

                    If Not IsDBNull(e.Cell.OriginalValue) Then
                        If e.Cell.OriginalValue = "" Or e.Cell.OriginalValue = " " Then
                            oldvalue = 0
                        Else
                            If IsDBNull(e.Cell.OriginalValue) Then
                                oldvalue = 0
                            Else
                                oldvalue = Val(e.Cell.OriginalValue)
                            End If
                        End If
                    Else
                        oldvalue = 0
                    End If

                    ' With an original value of "10" and a new value of "10.5", oldvalue 10 is
                    ' less than 10.5, so the cell turns light green. Going from "10" back to "9"
                    ' gives light red. An equal value leaves the color untouched and skips
                    ' SetValue.
                    If oldvalue < newValue Then
                        e.Cell.Appearance.BackColor = Color.LightGreen
                        SetValue(e.Cell.Row.Index, e.Cell.Column.Index)
                    ElseIf oldvalue > newValue Then
                        e.Cell.Appearance.BackColor = Color.FromArgb(255, 192, 192)
                        SetValue(e.Cell.Row.Index, e.Cell.Column.Index)
                    Else

                    End If

            End Select
        Catch ex As Exception

        End Try


        ' Column 11 is shown bold while the listed columns are forced non-bold, and any value that
        ' parses to 0 is replaced with DBNull so the cell displays empty.
        Try
            Select Case e.Cell.Column.Index
                Case 11
                    e.Cell.Appearance.FontData.Bold = DefaultableBoolean.True
                    If Not IsDBNull(e.Cell.Value) Then
                        If Val(e.Cell.Value) = 0 Then
                            e.Cell.Value = DBNull.Value
                        End If
                    End If
                Case 4, 5, 6, 7, 8, 9, 10, 12, 13, 14, 15, 16, 18  ' bold needs to be false
                    e.Cell.Appearance.FontData.Bold = DefaultableBoolean.False
                    If Not IsDBNull(e.Cell.Value) Then
                        If Val(e.Cell.Value) = 0 Then
                            e.Cell.Value = DBNull.Value
                        End If
                    End If
            End Select
        Catch ex As Exception

        End Try


    End Sub

#End Region


    ''' <summary>
    ''' Refreshes Cticker from the first selected row whenever the user arrows up or down. The
    ''' column map is fixed: 0 alias, 1 name, 7 bid, 9 ask, 11 last, 12 trades, 13 per, 14 vol, 16
    ''' ch, 17 ticker ID. Reordering the grid's underlying columns would break this mapping and the
    ''' same one in the double-click handler.
    ''' </summary>
    Private Sub WlGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WlGrid.KeyUp

        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then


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

                ' These keep the last chosen symbol and ticker ID apart from Cticker, and
                ' WlGrid_AfterRowActivate also writes them.
                LastSelectedSymbol = Cticker.SymbolAlias
                LastSelectedTicker = Cticker.TickerID
            End If
        End If


        ' Enter raises BuyEvent with whatever Cticker holds at that moment. That is the last row
        ' filled by an arrow key or double-click, not necessarily the highlighted row.
        If e.KeyCode = Keys.Enter Then
            If Master.DontLaunchBuyConsoleAfterHittingEnterOnWatchList = False Then
                RaiseEvent BuyEvent(Cticker.SymbolAlias, Cticker.TickerID)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hit-tests the double-click point and acts only when it lands on the bid cell (column 7) or
    ''' the ask cell (column 9). Each opens a new frmConsol3 prefilled from that row. The pointer is
    ''' stored in screen coordinates from Cursor.Position, unlike the client-relative point used for
    ''' the hit test.
    ''' </summary>
    Private Sub WlGrid_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles WlGrid.MouseDoubleClick

        Try

            Mouse_Down = True
            Dim point As New System.Drawing.Point(e.X, e.Y)

            lastMouseDownPoint = New System.Drawing.Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)

            ' We use ElementFromPoint to determine which part of the 
            ' grid the mouse is pointing at. This returns a generic 
            ' UIElement although there are more specific derivatives used within
            ' different areas of the UltraGrid:

            Dim Element As UIElement = DirectCast(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(point)

            ' GetContext returns Nothing when the point is on a header, scrollbar or empty area,
            ' which leads to the early exit below.
            Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = DirectCast(Element.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell)), Infragistics.Win.UltraWinGrid.UltraGridCell)

            If cell Is Nothing Then Exit Sub

            Select Case cell.Column.Index

                ' A bid double-click opens the console in sell mode, priced at the row's bid.
                Case 7
                    ' The selection is cleared first, so the double-clicked row is the only selected
                    ' row and the window is filled from it.
                    WlGrid.Selected.Rows.Clear()
                    cell.Row.Selected = True
                    ' The row is taken from the same UI element as the cell, so it is the row
                    ' under the pointer.
                    Selected_Row = DirectCast(Element.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridRow)), Infragistics.Win.UltraWinGrid.UltraGridRow)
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

                        LastSelectedSymbol = Cticker.SymbolAlias
                        LastSelectedTicker = Cticker.TickerID

                        Dim mfrmConsol3 As New frmConsol3
                        mfrmConsol3.SelectedTID = Cticker.TickerID
                        mfrmConsol3.CalledSymbol = Cticker.SymbolAlias
                        mfrmConsol3.CalledSymid = Cticker.TickerID
                        mfrmConsol3.cbSymbols.Text = Cticker.SymbolAlias
                        mfrmConsol3.txtPrice.Text = Cticker.bid
                        mfrmConsol3.Show()
                        ' The mode is set only after Show, so the form is already visible when it
                        ' switches to selling.
                        mfrmConsol3.setSellMode()
                        Try
                            ' For client users, the symbol box's leave handler is run directly
                            ' with Nothing arguments so the form loads the symbol before focus
                            ' moves to quantity. A failure here is ignored and the console stays
                            ' open.
                            If Master.UserType = "client" Then
                                mfrmConsol3.cbSymbols_Leave(Nothing, Nothing)
                                mfrmConsol3.txtqty.Focus()
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                ' The ask cell mirrors the bid case but opens the console in buy mode, priced at
                ' the row's ask.
                Case 9


                    WlGrid.Selected.Rows.Clear()
                    cell.Row.Selected = True
                    Selected_Row = DirectCast(Element.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridRow)), Infragistics.Win.UltraWinGrid.UltraGridRow)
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
                        LastSelectedSymbol = Cticker.SymbolAlias
                        LastSelectedTicker = Cticker.TickerID

                        Dim mfrmConsol3 As New frmConsol3
                        mfrmConsol3.SelectedTID = Cticker.TickerID
                        mfrmConsol3.CalledSymbol = Cticker.SymbolAlias
                        mfrmConsol3.CalledSymid = Cticker.TickerID
                        mfrmConsol3.cbSymbols.Text = Cticker.SymbolAlias
                        mfrmConsol3.txtPrice.Text = Cticker.ask
                        mfrmConsol3.Show()
                        mfrmConsol3.setBuyMode()
                        Try
                            If Master.UserType = "client" Then
                                mfrmConsol3.cbSymbols_Leave(Nothing, Nothing)
                                mfrmConsol3.txtqty.Focus()
                            End If
                        Catch ex As Exception

                        End Try
                    End If
            End Select
        Catch ex As Exception

        End Try

    End Sub

#Region "Dynamic Sorting"

    ''' <summary>
    ''' Saves the layout after a column move, but only once headers are built and the watch list is
    ''' not docked. This keeps setup-time column moves from being written out.
    ''' </summary>
    Private Sub WlGrid_AfterColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterColPosChangedEventArgs) Handles WlGrid.AfterColPosChanged

        If HeadersDone = True And WatchlistDocked = False Then

            SaveWlSettings()

        End If
    End Sub
    ''' <summary>
    ''' Copies from Cticker instead of the newly active row, so the stored symbol is whatever
    ''' Cticker last held.
    ''' </summary>
    Private Sub WlGrid_AfterRowActivate(sender As Object, e As EventArgs) Handles WlGrid.AfterRowActivate

        With Cticker
            LastSelectedSymbol = .SymbolAlias
            LastSelectedTicker = .TickerID
        End With

    End Sub

    Private Sub WlGrid_AfterSortChange(sender As Object, e As Infragistics.Win.UltraWinGrid.BandEventArgs) Handles WlGrid.AfterSortChange
        Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Starts ClearMe on a new thread. ClearMe immediately marshals itself back to the grid's UI
    ''' thread, so the row painting itself never runs off that thread.
    ''' </summary>
    Private Sub RecolorGrid_Threaded()
        ClearThread = New Thread(New ThreadStart(AddressOf ClearMe))
        ClearThread.Start()
    End Sub


    Private Sub ClearMe()
        Try
            If WlGrid.InvokeRequired Then

                ' Invoke blocks the worker thread until the UI thread has finished re-running
                ' ClearMe.
                WlGrid.Invoke(New GeneralDelegate(AddressOf ClearMe))

            Else
                For i As Integer = 0 To WlGrid.Rows.Count - 1


                    ' Stripes rows by index: row 0 lavender, row 1 white, row 2 lavender, and so
                    ' on. These per-row colors sit on top of the band colors set in Reset_Cells.
                    If i Mod 2 = 0 Then
                        WlGrid.Rows(i).Appearance.BackColor = System.Drawing.Color.Lavender
                    Else
                        WlGrid.Rows(i).Appearance.BackColor = System.Drawing.Color.White
                    End If
                Next
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Applies the template's row and alternate-row background colors at band level, so they cover
    ''' every row not given its own appearance.
    ''' </summary>
    Private Sub Reset_Cells()

        Try
            WlGrid.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            WlGrid.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
        Catch ex As Exception
            Exit Sub

        End Try


    End Sub


    ''' <summary>
    ''' Counts timer ticks up to 300. Starting from 0, the first 300 ticks only increment the
    ''' counter, and the 301st tick unchecks ChkDynamic. SortWL still runs on every tick, including
    ''' that one.
    ''' </summary>
    Private Sub Sort_Timer_Tick(sender As System.Object, e As System.EventArgs)

        If SortingTimerPeriod < 300 Then
            SortingTimerPeriod += +1
        Else

            ChkDynamic.Checked = False
        End If

        SortWL()

    End Sub
    ''' <summary>
    ''' Moves the sort indicator to column Sort_Index, ascending when SI is True and descending
    ''' otherwise. Only the ascending branch also sets the DataTable view's Sort to that column's
    ''' name.
    ''' </summary>
    Private Sub SortWL()
        Try

            ' With no sorted column there is no indicator to reset.
            If Me.WlGrid.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
                Me.WlGrid.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator = SortIndicator.None
            End If
            If Me.WlGrid.DisplayLayout.Bands(0).SortedColumns.Count = 2 Then

                Me.WlGrid.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator = SortIndicator.None

            End If

            If SI = True Then
                Me.WlGrid.DisplayLayout.Bands(0).Columns(Sort_Index).SortIndicator = SortIndicator.Ascending
                Me.WLDT.DefaultView.Sort = Me.WLDT.Columns(Sort_Index).ColumnName
            Else
                Me.WlGrid.DisplayLayout.Bands(0).Columns(Sort_Index).SortIndicator = SortIndicator.Descending
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Cancels every cell activation, so clicking selects a row without ever making a single cell
    ''' active.
    ''' </summary>
    Private Sub WlGrid_BeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles WlGrid.BeforeCellActivate

        e.Cancel = True

    End Sub

#Region "Mark XX True if triggered by mouse"

    ''' <summary>
    ''' XX is raised only after headers are built, marking a user-initiated column move.
    ''' WlGrid_Click resets it to False.
    ''' </summary>
    Private Sub WlGrid_BeforeColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeColPosChangedEventArgs) Handles WlGrid.BeforeColPosChanged

        If HeadersDone = True Then

            XX = True

        End If

    End Sub
#End Region

#End Region

#Region "Mark SortOn True if triggered by mouse click"

    Private Sub WlGrid_BeforeSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeSortChangeEventArgs) Handles WlGrid.BeforeSortChange

    End Sub


    ''' <summary>
    ''' Flips the sort direction SI on each click while ClickFlag is set. For example, SI True
    ''' becomes False, and the next SortWL call shows a descending indicator. While dynamic sorting
    ''' is checked and Sort_Index is above 3, the click is refused with a message and SI and XX are
    ''' left unchanged.
    ''' </summary>
    Private Sub WlGrid_Click(sender As Object, e As EventArgs) Handles WlGrid.Click

        If ChkDynamic.Checked = True And ClickFlag = True And Sort_Index > 3 Then
            ' The flag is raised before MsgBox so other code can tell a message is being shown
            ' while the modal box is open.
            MSGDisplayed = True
            MsgBox("Cannot apply changes while dynamic sorting is enabled..." & vbNewLine & "Disable the dynamic sorting option then apply needed changes", MsgBoxStyle.Information, "NorteTo")
            Return
        End If

        XX = False
        If ClickFlag = True Then

            If SI = True Then
                SI = False
            Else

                SI = True
            End If

        End If


    End Sub

    Private Sub WlGrid_DoubleClick(sender As Object, e As EventArgs) Handles WlGrid.DoubleClick

    End Sub

#End Region


End Class
End Namespace
