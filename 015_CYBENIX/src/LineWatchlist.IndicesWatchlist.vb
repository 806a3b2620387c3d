' Fills and formats the indices watchlist grid of a LineWatchlist control.
' PopulateIndicesWatchlistDataSet takes its table from the first source that has one for the
' current MarketName: an open watchlist form (an MDI child tagged "WL" when docked, otherwise
' Master.frm), then a same-named table in the Master.objWlSnap snapshot. Failing both, it builds a
' fresh 42-column table from Master.objAllTicker's "Indices" table. Tables copied from a form get
' FormatMyWatchlist, the others get FormatIndicesWatchlist, and flag icons come through the shared
' LoadIcon cache. Updating reloads the control on the UI thread, and FormatMyDockedWatchlist hides
' and aligns columns and sets direction arrows and colours for each row.
Option Compare Text

Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Documents.Excel
Imports winHorzantalTogle
Imports System.ServiceModel
Imports System.Collections.Generic

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Replaces WLDT and rebinds WlGrid. Each of the first three branches returns as soon as it
    ''' binds a table, so only the last path reaches the Try whose Finally formats the grid even
    ''' after an error.
    ''' </summary>
    Private Sub PopulateIndicesWatchlistDataSet()

        Dim ival As Integer

        If WatchlistDocked Then

            ' Finds the main MDI form by its name among the open forms. Only children tagged "WL"
            ' are cast to FrmNewWatchlist, and the first whose watchlist has the same MarketName
            ' supplies the data.
            Dim MDIFormDocked = CType(My.Application.OpenForms(frmNewMaster3.Name), frmNewMaster3)
            Dim childrens = MDIFormDocked.MdiChildren
            For Each frm As Form In childrens
                If frm.Tag = "WL" Then
                    Dim objfrmNewWatchlist = CType(frm, FrmNewWatchlist)
                    If objfrmNewWatchlist.WatchList1.MarketName = MarketName Then
                        ' UpdateData commits pending edits in the other grid to its table before
                        ' the copy, so the copy includes values still being edited there.
                        objfrmNewWatchlist.WatchList1.WlGrid.UpdateData()
                        WLDT = objfrmNewWatchlist.WatchList1.WLDT.Clone
                        ' Copy gives this control its own table with both structure and rows, so
                        ' later changes here do not touch the other watchlist's table.
                        WLDT = objfrmNewWatchlist.WatchList1.WLDT.Copy
                        WlGrid.DataSource = WLDT
                        FormatMyWatchlist()
                        Return
                    End If
                End If
            Next
        Else
            ' When not docked, the watchlist on Master.frm is the only form that is checked.
            If Master.frm.WatchList1.MarketName = MarketName Then
                Master.frm.WatchList1.WlGrid.UpdateData()
                WLDT = Master.frm.WatchList1.WLDT.Clone
                WLDT = Master.frm.WatchList1.WLDT.Copy
                WlGrid.DataSource = WLDT
                FormatMyWatchlist()
                Return
            End If
        End If

        ' Snapshot tables are matched by TableName against MarketName, and Option Compare Text
        ' makes this string comparison ignore case.
        For ival = 0 To Master.objWlSnap.Tables.Count - 1
            If Master.objWlSnap.Tables(ival).TableName = MarketName Then
                WLDT = Master.objWlSnap.Tables(MarketName).Clone
                WLDT = Master.objWlSnap.Tables(MarketName).Copy
                WlGrid.DataSource = WLDT
                Dim IconIndex As Short
                ' Icons are set by position: grid row IconIndex gets the flag of Indices row
                ' IconIndex, so this relies on the snapshot rows being in the same order as the
                ' Indices table. Cell 39 is the "Flag" column in the layout built below.
                For IconIndex = 0 To Master.objAllTicker.Tables("Indices").Rows.Count - 1

                    Dim TickerID As String = Master.objAllTicker.Tables("Indices").Rows(IconIndex)("MktSym")
                    ' Image.FromFile throws for a missing file; such a row is left without an
                    ' icon.
                    Try
                        WlGrid.Rows(IconIndex).Cells(39).Appearance.Image = LoadIcon(Application.StartupPath & "\img\" & TickerID & ".png")
                    Catch ex As Exception
                    End Try
                Next
                FormatIndicesWatchlist()
                Return
            End If
        Next
        Dim i As Integer
        Try
            ' The layout has 42 columns at fixed positions 0 to 41, and the code below and
            ' FormatMyDockedWatchlist address them by index, so adding or reordering a column
            ' shifts every index. Columns 19 to 33 repeat columns 4 to 18 in padded or numeric
            ' form.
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
            ' Unique constraint: assigning a TickerID that another row already holds throws a
            ' ConstraintException.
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
            ' Percent2 and Change2 are Double, so the padded strings assigned to them are
            ' converted to numbers when they are set.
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


            ' Waits until the Indices table is marked ready. Application.DoEvents processes
            ' pending window messages on each pass, so other event handlers, including ones on
            ' this control, can run before the loop ends. The loop does not end until the flag is
            ' set.
            While Master.IndciesTableReady = False
                Application.DoEvents()
            End While

            For i = 0 To Master.objAllTicker.Tables("Indices").Rows.Count - 1
                Try

                    ' The row is added before any cell is filled. If a later assignment throws,
                    ' the row stays in place partly filled and WLDT row i still matches Indices
                    ' row i, which the icon loop below depends on.
                    WLDT.Rows.Add()
                    WLDT.Rows(i)(0) = Master.objAllTicker.Tables("Indices").Rows(i)(2)
                    WLDT.Rows(i)(1) = Master.objAllTicker.Tables("Indices").Rows(i)(19)
                    WLDT.Rows(i)(2) = " "
                    ' Language 1 takes the description from source column 20 instead of 3; commas
                    ' are stripped in both cases.
                    If Master.Lang = 1 Then
                        WLDT.Rows(i)(3) = Master.objAllTicker.Tables("Indices").Rows(i)(20).ToString().Replace(",", "")
                    Else
                        WLDT.Rows(i)(3) = Master.objAllTicker.Tables("Indices").Rows(i)(3).ToString().Replace(",", "")
                    End If

                    WLDT.Rows(i)(4) = Master.objAllTicker.Tables("Indices").Rows(i)(10)
                    ' Padded copy: "0000000.0000" gives fixed-width text, so 1234.5 becomes
                    ' "0001234.5000". For non-negative values below 10,000,000, text order then
                    ' matches numeric order. The same pattern repeats for the other "2" columns.
                    WLDT.Rows(i)(19) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(10))), "0000000.0000")

                    WLDT.Rows(i)(5) = Master.objAllTicker.Tables("Indices").Rows(i)(12)

                    WLDT.Rows(i)(20) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(12))), "0000000.0000")
                    WLDT.Rows(i)(6) = Master.objAllTicker.Tables("Indices").Rows(i)(13)

                    WLDT.Rows(i)(21) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(13))), "0000000.0000")
                    WLDT.Rows(i)(7) = Master.objAllTicker.Tables("Indices").Rows(i)(7)

                    WLDT.Rows(i)(22) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(7))), "0000000.0000")
                    WLDT.Rows(i)(8) = Master.objAllTicker.Tables("Indices").Rows(i)(14)

                    WLDT.Rows(i)(23) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(14))), "0000000.0000")
                    WLDT.Rows(i)(9) = Master.objAllTicker.Tables("Indices").Rows(i)(8)

                    WLDT.Rows(i)(24) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(8))), "0000000.0000")
                    WLDT.Rows(i)(10) = Master.objAllTicker.Tables("Indices").Rows(i)(15)

                    WLDT.Rows(i)(25) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(15))), "0000000.0000")
                    WLDT.Rows(i)(11) = Master.objAllTicker.Tables("Indices").Rows(i)(4)

                    WLDT.Rows(i)(26) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(4))), "0000000.0000")
                    WLDT.Rows(i)(12) = Master.objAllTicker.Tables("Indices").Rows(i)(16)

                    WLDT.Rows(i)(27) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(16))), "0000000.0000")
                    WLDT.Rows(i)(28) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(18))), "0000000.0000")

                    ' Short percent strings are widened to two decimals and written back into the
                    ' shared Indices table itself. For example, "5" becomes "5.00" and "-3"
                    ' becomes "-3.00"; longer strings are left as they are.
                    If Master.objAllTicker.Tables("Indices").Rows(i)(18).Length = 1 Then
                        Master.objAllTicker.Tables("Indices").Rows(i)(18) = Format(Val(Master.objAllTicker.Tables("Indices").Rows(i)(18)), "##0.00")
                    ElseIf InStr(Master.objAllTicker.Tables("Indices").Rows(i)(18), "-") > 0 And Master.objAllTicker.Tables("Indices").Rows(i)(18).Length = 2 Then
                        Master.objAllTicker.Tables("Indices").Rows(i)(18) = Format(Val(Master.objAllTicker.Tables("Indices").Rows(i)(18)), "##0.00")
                    End If
                    WLDT.Rows(i)(13) = Master.objAllTicker.Tables("Indices").Rows(i)(18)
                    WLDT.Rows(i)(14) = Master.objAllTicker.Tables("Indices").Rows(i)(5)

                    ' Volume and value are padded to 14 integer digits instead of 7, so their
                    ' wider range stays fixed-width.
                    WLDT.Rows(i)(29) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(5))), "00000000000000.0000")
                    WLDT.Rows(i)(15) = Master.objAllTicker.Tables("Indices").Rows(i)(17)
                    WLDT.Rows(i)(30) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(17))), "00000000000000.0000")
                    WLDT.Rows(i)(16) = Master.objAllTicker.Tables("Indices").Rows(i)(9)
                    WLDT.Rows(i)(31) = Format(Val(RemoveCommas(Master.objAllTicker.Tables("Indices").Rows(i)(9))), "0000000.0000")
                    ' Column 17 carries the unique constraint, so a duplicate ticker throws here
                    ' and leaves columns 32, 18, 33, 40 and 41 of that row unset.
                    WLDT.Rows(i)(17) = Master.objAllTicker.Tables("Indices").Rows(i)(0)
                    WLDT.Rows(i)(32) = Master.objAllTicker.Tables("Indices").Rows(i)(0)

                    WLDT.Rows(i)(18) = 0


                    WLDT.Rows(i)(33) = 0


                    ' Whole thousands with a "K" suffix: a volume of "1,234,567" gives 1234567 /
                    ' 1000 = 1234.567, which is floored to "1234 K".
                    WLDT.Rows(i)(40) = (Math.Floor(Val(WLDT.Rows(i)(14).ToString().Replace(",", "")) / 1000).ToString() + " K")

                    WLDT.Rows(i)(41) = (Math.Floor(Val(WLDT.Rows(i)(15).ToString().Replace(",", "")) / 1000).ToString() + " K")
                Catch ex As Exception

                End Try
            Next

            ' The table is bound only after all rows are filled, and the icons are set afterwards
            ' because grid rows exist only once the table is bound.
            WlGrid.DataSource = WLDT


            Dim IconIndex As Integer
            For IconIndex = 0 To Master.objAllTicker.Tables("Indices").Rows.Count - 1

                Try
                    Dim TickerID As String = Master.objAllTicker.Tables("Indices").Rows(IconIndex)("MktSym")
                    WlGrid.Rows(IconIndex).Cells(39).Appearance.Image = LoadIcon(Application.StartupPath & "\img\" & TickerID & ".png")
                Catch ex As Exception
                End Try

            Next
        Catch ex As Exception
            ' On an error outside the per-row handlers, the partly built table is still bound and
            ' the message is shown; Finally then formats the grid in either case.
            WlGrid.DataSource = WLDT
            MessageBox.Show(ex.Message)
        Finally
            FormatIndicesWatchlist()
        End Try
    End Sub

    ''' <summary>
    ''' Shared across all LineWatchlist instances and keyed by full path, so each icon file is read
    ''' once and the same Image object goes to every cell that shows it.
    ''' </summary>
    Private Shared ReadOnly IconCache As New Dictionary(Of String, Image)

    ''' <summary>
    ''' Image.FromFile keeps the file open for the image's lifetime, so the image is copied into a
    ''' new Bitmap and the source is disposed, which releases the file. A missing or unreadable file
    ''' throws before anything is cached, so the next call tries that file again.
    ''' </summary>
    Friend Shared Function LoadIcon(ByVal path As String) As Image
        Dim img As Image = Nothing
        If Not IconCache.TryGetValue(path, img) Then
            Using src As Image = Image.FromFile(path)
                img = New Bitmap(src)
            End Using
            IconCache(path) = img
        End If
        Return img
    End Function

    ''' <summary>
    ''' Invoke runs this same method on the control's UI thread and blocks the caller until it
    ''' finishes. FullyLoaded is False while LoadWL runs, which marks the control as mid-reload.
    ''' </summary>
    Public Sub Updating()
        If Me.InvokeRequired Then
            Invoke(New GeneralDelegate(AddressOf Updating))
        Else
            FullyLoaded = False
            LoadWL(DockedWatchlistLoadedLoaded)
            FullyLoaded = True

        End If
    End Sub

    Public Sub FormatMyDockedWatchlist()
        Try
            Dim i As Integer
            ' Columns above index 18 (the padded copies and the portfolio and K columns) are
            ' hidden, and columns 4 to 18 hold numbers and are right-aligned.
            For Each C As UltraGridColumn In WlGrid.DisplayLayout.Bands(0).Columns
                If C.Index > 18 Then C.Hidden = True
            Next
            For i = 4 To 18
                WlGrid.DisplayLayout.Bands(0).Columns(i).CellAppearance.TextHAlign = HAlign.Right
            Next
            i = 0
            Dim row As UltraGridRow
            For Each row In WlGrid.Rows
                ' Each row has its own catch, and i is advanced outside it, so a failing row does
                ' not shift the index for the rows after it.
                Try
                If WatchlistDocked Then
                    row.ToolTipText = row.Cells(3).Value

                End If
                WlGrid.Rows(i).Cells(2).Appearance.ImageHAlign = HAlign.Center
                ' Column 2 gets a direction arrow from the sign of column 16 (+/-). A blank,
                ' Nothing or "0" value shows ImageEqual, a negative value shows ImageDown and a
                ' positive value shows ImageUp.
                If WlGrid.Rows(i).Cells(16).Value = " " Or IsNothing(WlGrid.Rows(i).Cells(16).Value) Or WlGrid.Rows(i).Cells(16).Value = "0" Then
                    WlGrid.Rows(i).Cells(2).Appearance.Image = ImageEqual
                Else
                    If Val((WlGrid.Rows(i).Cells(16).Value < 0)) <> 0 Then
                        WlGrid.Rows(i).Cells(2).Appearance.Image = ImageDown
                    Else
                        If Val((WlGrid.Rows(i).Cells(16).Value > 0)) <> 0 Then
                            WlGrid.Rows(i).Cells(2).Appearance.Image = ImageUp
                        End If
                    End If
                End If
                WlGrid.Rows(i).Cells(0).Appearance.FontData.Bold = True
                ' Colours columns 13 and 16 by the last price (11) against the previous close (4):
                ' red below, green above and blue when equal.
                If Val(WlGrid.Rows(i).Cells(11).Value) < Val(WlGrid.Rows(i).Cells(4).Value) Then
                    WlGrid.Rows(i).Cells(13).Appearance.ForeColor = Color.Red
                    WlGrid.Rows(i).Cells(16).Appearance.ForeColor = Color.Red
                Else
                    If Val(WlGrid.Rows(i).Cells(11).Value) > Val(WlGrid.Rows(i).Cells(4).Value) Then
                        WlGrid.Rows(i).Cells(13).Appearance.ForeColor = Color.Green
                        WlGrid.Rows(i).Cells(16).Appearance.ForeColor = Color.Green
                    Else
                        WlGrid.Rows(i).Cells(13).Appearance.ForeColor = Color.Blue
                        WlGrid.Rows(i).Cells(16).Appearance.ForeColor = Color.Blue
                    End If
                End If

                ' These blocks set the colour each of columns 16 and 13 finally shows, taken from
                ' that cell's own sign: green above zero, red below and blue at zero, bold in
                ' every case.
                If Val(WlGrid.Rows(i).Cells(16).Value) > 0 Then
                    WlGrid.Rows(i).Cells(16).Appearance.ForeColor = Color.Green
                    WlGrid.Rows(i).Cells(16).Appearance.FontData.Bold = True
                ElseIf Val(WlGrid.Rows(i).Cells(16).Value) < 0 Then
                    WlGrid.Rows(i).Cells(16).Appearance.ForeColor = Color.Red
                    WlGrid.Rows(i).Cells(16).Appearance.FontData.Bold = True
                Else
                    WlGrid.Rows(i).Cells(16).Appearance.ForeColor = Color.Blue
                    WlGrid.Rows(i).Cells(16).Appearance.FontData.Bold = True
                End If

                If Val(WlGrid.Rows(i).Cells(13).Value) > 0 Then
                    WlGrid.Rows(i).Cells(13).Appearance.ForeColor = Color.Green
                    WlGrid.Rows(i).Cells(13).Appearance.FontData.Bold = True
                ElseIf Val(WlGrid.Rows(i).Cells(13).Value) < 0 Then
                    WlGrid.Rows(i).Cells(13).Appearance.ForeColor = Color.Red
                    WlGrid.Rows(i).Cells(13).Appearance.FontData.Bold = True
                Else
                    WlGrid.Rows(i).Cells(13).Appearance.ForeColor = Color.Blue
                    WlGrid.Rows(i).Cells(13).Appearance.FontData.Bold = True
                End If

                Catch ex As Exception
                End Try
                i = i + 1
            Next
            ' Column 17 (TickerID) falls inside the visible range 0 to 18, so it is hidden on its
            ' own.
            WlGrid.DisplayLayout.Bands(0).Columns(17).Hidden = True

            ' CustomizeAll runs only for an undocked watchlist, while RedrawDirection runs in both
            ' cases.
            If Not WatchlistDocked Then
                CustomizeAll()
            End If

            RedrawDirection()
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
