' Fills and styles the indices watchlist grid of WatchList2. PopulateIndicesWatchlistDataSet takes
' its rows from the first source that matches MarketName. It first looks for an open watchlist
' showing the same market: an MDI child of frmNewMaster3 when docked, otherwise Master.frm.
' Failing that, it uses a table of that name in Master.objWlSnap, and as a last resort it builds a
' fresh 42-column table from the "Indices" table of Master.objAllTicker. Each path binds WLDT to
' WlGrid and then calls a formatting routine; Updating reloads the control on the UI thread, and
' FormatMyDockedWatchlist hides helper columns and sets arrows and colours. Option Compare Text
' makes string equality tests here, such as tags, table names and market names, ignore case.
Option Compare Text
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Infragistics.Win
Namespace CYBENIX
Partial Public Class WatchList2
    Inherits UserControl

    Private Sub PopulateIndicesWatchlistDataSet()
        Dim i As Integer
        ' Requires frmNewMaster3 to be open when docked, and every MDI child to have a Tag, since
        ' both are dereferenced without checks.
        If WatchlistDocked Then
            Dim MasterChildForm As frmNewMaster3 = My.Application.OpenForms(frmNewMaster3.Name)
            For Each childForm As Form In MasterChildForm.MdiChildren
                If childForm.Tag.ToString = "WL" Then
                    Dim WatchlistForm As FrmNewWatchlist = childForm
                    If WatchlistForm.WatchList1.MarketName = MarketName Then
                        With WatchlistForm.WatchList1.WlGrid
                            ' Commits pending cell edits in the other watchlist's grid to its
                            ' table so the copy below carries them.
                            .UpdateData()
                        End With
                        WLDT = WatchlistForm.WatchList1.WLDT.Clone
                        ' Copy gives this control its own table with schema and data, so later
                        ' changes to WLDT do not reach the other watchlist's table.
                        WLDT = WatchlistForm.WatchList1.WLDT.Copy
                        WlGrid.DataSource = WLDT
                        FormatMyWatchlist()
                        Exit Sub
                    End If
                End If
            Next
        Else
            ' When undocked, only the watchlist on Master.frm is considered as a source to copy.
            If Master.frm.WatchList1.MarketName = MarketName Then
                With Master.frm.WatchList1.WlGrid
                    .UpdateData()
                End With
                WLDT = Master.frm.WatchList1.WLDT.Clone
                WLDT = Master.frm.WatchList1.WLDT.Copy
                WlGrid.DataSource = WLDT
                FormatMyWatchlist()
                Exit Sub
            End If
        End If

        ' Reached only when no open watchlist shows this market; scans the snapshot set for a
        ' table named after the market.
        For i = 0 To Master.objWlSnap.Tables.Count - 1
            If Master.objWlSnap.Tables(i).TableName = MarketName Then
                WLDT = Master.objWlSnap.Tables(MarketName).Clone
                WLDT = Master.objWlSnap.Tables(MarketName).Copy
                WlGrid.DataSource = WLDT
                ' Icons go into column 39 by position: grid row ix is taken to match row ix of the
                ' Indices table, and a missing file or row is swallowed so the loop carries on.
                For ix = 0 To Master.objAllTicker.Tables("Indices").Rows.Count - 1
                    Dim iii As String = Master.objAllTicker.Tables("Indices").Rows(ix).Item("MktSym").ToString
                    Try
                        WlGrid.Rows(ix).Cells(39).Appearance.Image = LineWatchlist.LoadIcon(Application.StartupPath & "\img\" & iii & ".png")
                    Catch ex As Exception
                    End Try
                Next
                FormatIndicesWatchlist()
                Exit Sub
            End If
        Next
        Try
            ' Columns 0 to 18 are shown, 19 to 33 repeat several of them as fixed-width text, 34
            ' to 38 are left empty here, 39 carries only an icon, and 40 and 41 hold volume and
            ' value in thousands.
            WLDT = New DataTable
            WLDT.Columns.Add("Symbol ID")
            WLDT.Columns.Add("Symbol")
            WLDT.Columns.Add(" ")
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
            ' TickerID must be unique; a duplicate ticker makes its assignment throw, and the
            ' per-row Catch then skips that row's remaining cells.
            WLDT.Columns.Add("TickerID").Unique = True
            WLDT.Columns.Add("Avg.Price")
            WLDT.Columns.Add("P.Close2")
            WLDT.Columns.Add("High2")
            WLDT.Columns.Add("Low2")
            WLDT.Columns.Add("BID2")
            WLDT.Columns.Add("Bid Vol2.")
            WLDT.Columns.Add("Offer2")
            WLDT.Columns.Add("Offer Vol2.")
            WLDT.Columns.Add("Price2")
            WLDT.Columns.Add("Trades2")
            WLDT.Columns.Add("Percent2", GetType(Double))
            WLDT.Columns.Add("Vol.Share2")
            WLDT.Columns.Add("Value2")
            WLDT.Columns.Add("Change2", GetType(Double))
            WLDT.Columns.Add("TickerID2")
            WLDT.Columns.Add("Avg.Price2")
            WLDT.Columns.Add("Shares")
            WLDT.Columns.Add("Shares Value")
            WLDT.Columns.Add("Avg Cost")
            WLDT.Columns.Add("%Gain/Loss")
            WLDT.Columns.Add("Gain/Loss")
            WLDT.Columns.Add("Flag")
            WLDT.Columns.Add("VolumeK")
            WLDT.Columns.Add("ValueK")

            WLDT.TableName = "WL"
            ' Busy-waits while pumping UI messages until Master marks the indices table ready;
            ' there is no timeout, so the call blocks until the flag turns True.
            While Master.IndciesTableReady = False
                Application.DoEvents()
            End While
            ' Row i of WLDT mirrors row i of the Indices table, with source columns 2, 19, 10, 4,
            ' 18, 9 and 0 feeding Symbol ID, Symbol, P.Close, Last, %, +/- and TickerID. A row
            ' that throws keeps the cells set before the failure.
            For i = 0 To Master.objAllTicker.Tables("Indices").Rows.Count - 1
                Try
                    WLDT.Rows.Add()
                    WLDT.Rows(i)(0) = Master.objAllTicker.Tables("Indices").Rows(i)(2)
                    WLDT.Rows(i)(1) = Master.objAllTicker.Tables("Indices").Rows(i)(19)
                    WLDT.Rows(i)(2) = " "
                    ' Lang 1 takes the description from source column 20 and any other value from
                    ' column 3; commas are stripped either way.
                    If Master.Lang = 1 Then
                        WLDT.Rows(i)(3) = Master.objAllTicker.Tables("Indices").Rows(i)(20).ToString.Replace(",", "")
                    Else
                        WLDT.Rows(i)(3) = Master.objAllTicker.Tables("Indices").Rows(i)(3).ToString.Replace(",", "")
                    End If

                    WLDT.Rows(i)(4) = Master.objAllTicker.Tables("Indices").Rows(i)(10)
                    ' Shadow columns hold the value as fixed-width text. For example, "1,234.5"
                    ' becomes 1234.5 and then "0001234.5000", so text order matches numeric order
                    ' for non-negative values up to seven integer digits.
                    WLDT.Rows(i).Item(19) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(10))), "0000000.0000")
                    WLDT.Rows(i)(5) = Master.objAllTicker.Tables("Indices").Rows(i)(12)
                    WLDT.Rows(i).Item(20) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(12))), "0000000.0000")
                    WLDT.Rows(i)(6) = Master.objAllTicker.Tables("Indices").Rows(i)(13)
                    WLDT.Rows(i).Item(21) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(13))), "0000000.0000")
                    WLDT.Rows(i)(7) = Master.objAllTicker.Tables("Indices").Rows(i)(7)
                    WLDT.Rows(i).Item(22) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(7))), "0000000.0000")
                    WLDT.Rows(i)(8) = Master.objAllTicker.Tables("Indices").Rows(i)(14)
                    WLDT.Rows(i).Item(23) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(14))), "0000000.0000")
                    WLDT.Rows(i)(9) = Master.objAllTicker.Tables("Indices").Rows(i)(8)
                    WLDT.Rows(i).Item(24) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(8))), "0000000.0000")
                    WLDT.Rows(i)(10) = Master.objAllTicker.Tables("Indices").Rows(i)(15)
                    WLDT.Rows(i).Item(25) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(15))), "0000000.0000")
                    WLDT.Rows(i)(11) = Master.objAllTicker.Tables("Indices").Rows(i)(4)
                    WLDT.Rows(i).Item(26) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(4))), "0000000.0000")
                    WLDT.Rows(i)(12) = Master.objAllTicker.Tables("Indices").Rows(i)(16)
                    WLDT.Rows(i).Item(27) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(16))), "0000000.0000")
                    ' Percent2 is computed from the raw percent before the normalisation below,
                    ' and because it is a Double column it stores the number rather than the
                    ' padded text.
                    WLDT.Rows(i).Item(28) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(18))), "0000000.0000")

                    ' Normalises short percent text in the shared Indices table itself: "5"
                    ' becomes "5.00" and "-3" becomes "-3.00", while longer values are left
                    ' unchanged.
                    If Master.objAllTicker.Tables("Indices").Rows(i)(18).Length = 1 Then
                        Master.objAllTicker.Tables("Indices").Rows(i)(18) = Format(Val(Master.objAllTicker.Tables("Indices").Rows(i)(18)), "##0.00")
                    ElseIf InStr(Master.objAllTicker.Tables("Indices").Rows(i)(18), "-") > 0 And Master.objAllTicker.Tables("Indices").Rows(i)(18).Length = 2 Then
                        Master.objAllTicker.Tables("Indices").Rows(i)(18) = Format(Val(Master.objAllTicker.Tables("Indices").Rows(i)(18)), "##0.00")
                    End If

                    WLDT.Rows(i)(13) = Master.objAllTicker.Tables("Indices").Rows(i)(18)
                    WLDT.Rows(i)(14) = Master.objAllTicker.Tables("Indices").Rows(i)(5)
                    ' Volume and value shadows are padded to fourteen integer digits instead of
                    ' seven.
                    WLDT.Rows(i).Item(29) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(5))), "00000000000000.0000")
                    WLDT.Rows(i)(15) = Master.objAllTicker.Tables("Indices").Rows(i)(17)
                    WLDT.Rows(i).Item(30) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(17))), "00000000000000.0000")
                    WLDT.Rows(i)(16) = Master.objAllTicker.Tables("Indices").Rows(i)(9)
                    WLDT.Rows(i).Item(31) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(9))), "0000000.0000")
                    WLDT.Rows(i)(17) = Master.objAllTicker.Tables("Indices").Rows(i)(0)
                    WLDT.Rows(i).Item(32) = Master.objAllTicker.Tables("Indices").Rows(i)(0)
                    ' Avg.Price and its shadow start at 0 for every row.
                    WLDT.Rows(i)(18) = 0
                    WLDT.Rows(i).Item(33) = 0
                    ' Thousands rounded down with a K suffix: volume "1,234,567" gives 1234.567,
                    ' which is floored to "1234 K", and blank text gives "0 K".
                    WLDT.Rows(i).Item(40) = Math.Floor(Val(WLDT.Rows(i).Item(14).ToString.Replace(",", "")) / 1000).ToString & " K"
                    WLDT.Rows(i).Item(41) = Math.Floor(Val(WLDT.Rows(i).Item(15).ToString.Replace(",", "")) / 1000).ToString & " K"
                Catch ex As Exception

                End Try
            Next
            WlGrid.DataSource = WLDT
            For ix = 0 To Master.objAllTicker.Tables("Indices").Rows.Count - 1
                Try
                    Dim iii As String = Master.objAllTicker.Tables("Indices").Rows(ix).Item("MktSym").ToString
                    WlGrid.Rows(ix).Cells(39).Appearance.Image = LineWatchlist.LoadIcon(Application.StartupPath & "\img\" & iii & ".png")
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
            ' On a failure outside the per-row handlers, the partly built table is still bound
            ' before the message is shown.
            WlGrid.DataSource = WLDT
            MessageBox.Show(ex.Message)
        Finally
            ' Runs on success and failure alike, so the fresh-table path always ends with
            ' formatting applied.
            FormatIndicesWatchlist()
        End Try
    End Sub
    Sub Updating()
        ' Calls from other threads are re-sent to the UI thread through Invoke, which waits for
        ' that run to finish before Exit Sub.
        If InvokeRequired Then
            Invoke(New GeneralDelegate(AddressOf Updating))
            Exit Sub
        End If
        ' FullyLoaded is False only while LoadWL runs; if LoadWL throws, the flag stays False.
        FullyLoaded = False
        LoadWL(DockedWatchlistLoadedLoaded)
        FullyLoaded = True
    End Sub
    Sub FormatMyDockedWatchlist()
        Try
            Dim iRow As Integer
            For Each Column As UltraGridColumn In WlGrid.DisplayLayout.Bands(0).Columns
                ' Columns past 18 are the shadow, holding, flag and thousands columns, so only
                ' columns 0 to 18 stay visible.
                If Column.Index > 18 Then
                    Column.Hidden = True
                End If
            Next

            ' Centres the columns from P.Close through Avg.Price.
            For iRow = 4 To 18
                WlGrid.DisplayLayout.Bands(0).Columns(iRow).CellAppearance.TextHAlign = HAlign.Center
            Next
            iRow = 0
            For Each Row As UltraGridRow In WlGrid.Rows
                Try
                ' The row tooltip shows the description only when docked.
                If WatchlistDocked Then Row.ToolTipText = Row.Cells(3).Value
                WlGrid.Rows(iRow).Cells(2).Appearance.ImageHAlign = HAlign.Right
                ' A blank, Nothing or "0" change shows the equal image, and so does a zero
                ' written another way, such as "0.00".
                If (WlGrid.Rows(iRow).Cells(16).Value = " ") Or IsNothing(WlGrid.Rows(iRow).Cells(16).Value) Or WlGrid.Rows(iRow).Cells(16).Value = "0" Then
                    WlGrid.Rows(iRow).Cells(2).Appearance.Image = ImageEqual
                ElseIf Val(WlGrid.Rows(iRow).Cells(16).Value) < 0 Then
                    WlGrid.Rows(iRow).Cells(2).Appearance.Image = ImageDown
                ElseIf Val(WlGrid.Rows(iRow).Cells(16).Value) > 0 Then
                    WlGrid.Rows(iRow).Cells(2).Appearance.Image = ImageUp
                Else
                    WlGrid.Rows(iRow).Cells(2).Appearance.Image = ImageEqual
                End If
                WlGrid.Rows(iRow).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                ' Compares Last with P.Close to colour the % and +/- cells.
                If Val(WlGrid.Rows(iRow).Cells(11).Value) < Val(WlGrid.Rows(iRow).Cells(4).Value) Then
                    WlGrid.Rows(iRow).Cells(13).Appearance.ForeColor = Color.Red
                    WlGrid.Rows(iRow).Cells(16).Appearance.ForeColor = Color.Red
                ElseIf Val(WlGrid.Rows(iRow).Cells(11).Value) > Val(WlGrid.Rows(iRow).Cells(4).Value) Then
                    WlGrid.Rows(iRow).Cells(13).Appearance.ForeColor = Color.Green
                    WlGrid.Rows(iRow).Cells(16).Appearance.ForeColor = Color.Green
                Else
                    WlGrid.Rows(iRow).Cells(13).Appearance.ForeColor = Color.Blue
                    WlGrid.Rows(iRow).Cells(16).Appearance.ForeColor = Color.Blue
                End If
                ' The sign of +/- sets its colour and makes it bold: -1.5 gives red, 2 gives
                ' green, and 0, blank or non-numeric text gives blue.
                If Val(WlGrid.Rows(iRow).Cells(16).Value) > 0 Then
                    WlGrid.Rows(iRow).Cells(16).Appearance.ForeColor = Color.Green
                    WlGrid.Rows(iRow).Cells(16).Appearance.FontData.Bold = 1
                ElseIf Val(WlGrid.Rows(iRow).Cells(16).Value) < 0 Then
                    WlGrid.Rows(iRow).Cells(16).Appearance.ForeColor = Color.Red
                    WlGrid.Rows(iRow).Cells(16).Appearance.FontData.Bold = 1
                Else
                    WlGrid.Rows(iRow).Cells(16).Appearance.ForeColor = Color.Blue
                    WlGrid.Rows(iRow).Cells(16).Appearance.FontData.Bold = 1
                End If
                ' The same sign rule applies to the % column.
                If Val(WlGrid.Rows(iRow).Cells(13).Value) > 0 Then
                    WlGrid.Rows(iRow).Cells(13).Appearance.ForeColor = Color.Green
                    WlGrid.Rows(iRow).Cells(13).Appearance.FontData.Bold = 1
                ElseIf Val(WlGrid.Rows(iRow).Cells(13).Value) < 0 Then
                    WlGrid.Rows(iRow).Cells(13).Appearance.ForeColor = Color.Red
                    WlGrid.Rows(iRow).Cells(13).Appearance.FontData.Bold = 1
                Else
                    WlGrid.Rows(iRow).Cells(13).Appearance.ForeColor = Color.Blue
                    WlGrid.Rows(iRow).Cells(13).Appearance.FontData.Bold = 1
                End If
                Catch ex As Exception
                End Try
                ' Advanced outside the Try so iRow stays in step with the For Each row even when a
                ' row throws.
                iRow += 1
            Next
            ' Hides TickerID, which the loop over columns above left visible as index 17.
            WlGrid.DisplayLayout.Bands(0).Columns(17).Hidden = True
            ' CustomizeAll runs only for an undocked watchlist, while RedrawDirection runs in both
            ' cases.
            If Not WatchlistDocked Then CustomizeAll()
            RedrawDirection()
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
