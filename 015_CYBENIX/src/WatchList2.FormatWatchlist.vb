' Formats an Infragistics UltraGrid watchlist and fills it from one market's tickers.
' PopulateMarketDataSet2 copies matching entries of Master.MyTickers into MyWatchlist, binds that
' list to WlGrid and then calls FormatAfterPop. FormatMyWatchlist and FormatIndicesWatchlist find
' most columns by index, so they depend on the bound column order staying fixed. Both call
' RedrawDirection, and both may call CustomizeAll. Row colours come from Master.WLtemplateDefault.
' implementOurSort and CusmizeNewColsForPostions find columns by key instead. Option Compare Text
' makes the string comparisons in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports ZalriVio

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl


#Region "Populate"

    ''' <summary>
    ''' Sets column alignment, then visits every row to set a direction image in cell 2 and colours
    ''' in cells 11, 13 and 16, all read from their numeric text. One Try with an empty Catch wraps
    ''' everything, so the first exception quietly skips the remaining rows and the settings after
    ''' the loop.
    ''' </summary>
    Sub FormatMyWatchlist()
        Try
            Dim iLoop As Integer
            ' Columns 4 to 18 inclusive are right-aligned, and column 24 below as well. These are
            ' positions, not keys.
            For iLoop = 4 To 18
                WlGrid.DisplayLayout.Bands(0).Columns(iLoop).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            Next
            ' iLoop is reused as a row counter that moves in step with U, so WlGrid.Rows(iLoop) is
            ' the row U. It must be reset here because the For loop above leaves it at 19.
            iLoop = 0
            WlGrid.DisplayLayout.Bands(0).Columns(24).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
            Dim U As Infragistics.Win.UltraWinGrid.UltraGridRow
            For Each U In WlGrid.Rows
                ' The tooltip from cell 3 is set only when docked. A failed read is ignored, so it
                ' doesn't stop the formatting of this row.
                If (Me.WatchlistDocked = True) Then
                    Try
                        U.ToolTipText = U.Cells.Item(3).Value
                    Catch ex As Exception

                    End Try

                End If
                WlGrid.Rows(iLoop).Cells(2).Appearance.ImageHAlign = Infragistics.Win.HAlign.Center


                ' Blank, Nothing or the exact text "0" gives ImageEqual; otherwise Val decides, so
                ' "-1.5" gives ImageDown and "2" gives ImageUp. Text such as "0.00", or text Val
                ' can't parse, passes none of the tests and leaves the existing image in place.
                If WlGrid.Rows(iLoop).Cells(16).Value = " " Or IsNothing(WlGrid.Rows(iLoop).Cells(16).Value) Or WlGrid.Rows(iLoop).Cells(16).Value = "0" Then
                    WlGrid.Rows(iLoop).Cells(2).Appearance.Image = ImageEqual
                ElseIf Val(WlGrid.Rows(iLoop).Cells(16).Value) < 0 Then
                    WlGrid.Rows(iLoop).Cells(2).Appearance.Image = ImageDown
                ElseIf Val(WlGrid.Rows(iLoop).Cells(16).Value) > 0 Then
                    WlGrid.Rows(iLoop).Cells(2).Appearance.Image = ImageUp
                End If

                ' Column 0 is bold on every row.
                WlGrid.Rows(iLoop).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True


                ' The sign checks below run after this block and set the final colour of cells 13
                ' and 16. The lasting effect of this comparison is the colour of cell 11.
                If Val(WlGrid.Rows(iLoop).Cells(11).Value) < Val(WlGrid.Rows(iLoop).Cells(4).Value) Then
                    WlGrid.Rows(iLoop).Cells(11).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                    WlGrid.Rows(iLoop).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                    WlGrid.Rows(iLoop).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                ElseIf Val(WlGrid.Rows(iLoop).Cells(11).Value) > Val(WlGrid.Rows(iLoop).Cells(4).Value) Then
                    ' Example: cell 11 "10.5" against cell 4 "10.0" compares 10.5 > 10, so this
                    ' up-colour branch runs. Unparseable text counts as 0 on either side.
                    WlGrid.Rows(iLoop).Cells(11).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                    WlGrid.Rows(iLoop).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                    WlGrid.Rows(iLoop).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                Else
                    WlGrid.Rows(iLoop).Cells(11).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                    WlGrid.Rows(iLoop).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                    WlGrid.Rows(iLoop).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                End If



                ' Cell 16 is recoloured by its own sign and is bold in all three cases. This
                ' replaces the colour that the cell 11 / cell 4 comparison gave it.
                If Val(WlGrid.Rows(iLoop).Cells(16).Value) > 0 Then
                    WlGrid.Rows(iLoop).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                    WlGrid.Rows(iLoop).Cells(16).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                ElseIf Val(WlGrid.Rows(iLoop).Cells(16).Value) < 0 Then
                    WlGrid.Rows(iLoop).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                    WlGrid.Rows(iLoop).Cells(16).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                Else
                    WlGrid.Rows(iLoop).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                    WlGrid.Rows(iLoop).Cells(16).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                End If

                ' Cell 13 follows the same rule: up colour when positive, down colour when
                ' negative, otherwise the no-change colour, and always bold.
                If Val(WlGrid.Rows(iLoop).Cells(13).Value) > 0 Then
                    WlGrid.Rows(iLoop).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                    WlGrid.Rows(iLoop).Cells(13).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                ElseIf Val(WlGrid.Rows(iLoop).Cells(13).Value) < 0 Then
                    WlGrid.Rows(iLoop).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                    WlGrid.Rows(iLoop).Cells(13).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                Else
                    WlGrid.Rows(iLoop).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                    WlGrid.Rows(iLoop).Cells(13).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                End If
                ' The manual increment keeps iLoop on the row U is visiting.
                iLoop = iLoop + 1
            Next
            ' Column 17 is hidden again on every pass.
            WlGrid.DisplayLayout.Bands(0).Columns(17).Hidden = True
            ' CustomizeAll runs only when undocked. It runs before RedrawDirection and the two
            ' centre alignments, so those settings come after anything CustomizeAll changes.
            If WatchlistDocked = False Then
                CustomizeAll()
            End If
            RedrawDirection()
            WlGrid.DisplayLayout.Bands(0).Columns(16).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            WlGrid.DisplayLayout.Bands(0).Columns("SecurityType").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Turns the grid into the indices view: hides all columns, shows five again, sets alignment on
    ''' several more, sizes column 2 and turns on the caption. If any step throws, it pumps
    ''' messages, sleeps one second, pumps again, and then runs the whole sequence once more. A
    ''' second failure is ignored.
    ''' </summary>
    Sub FormatIndicesWatchlist()

        ' SyncLock Me keeps callers on different threads apart. Monitor locks are re-entrant, so
        ' code that DoEvents runs on this same thread can enter the block again.
        SyncLock Me
            ' ResumeLayout after the Try is reached on both the success and the failure path,
            ' because every exception is caught.
            WlGrid.SuspendLayout()

            Dim iLoop As Integer

            Try

                Try
                    CustomizeAll()
                Catch ex As Exception

                End Try


                ' Hiding everything first means only columns 1, 2, 11, 16 and 39 are shown again
                ' at this point.
                For iLoop = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
                    WlGrid.DisplayLayout.Bands(0).Columns(iLoop).Hidden = True
                Next
                System.Windows.Forms.Application.DoEvents()


                WlGrid.DisplayLayout.Bands(0).Columns(1).Hidden = False 'Symbol
                WlGrid.DisplayLayout.Bands(0).Columns(2).Hidden = False 'Description
                WlGrid.DisplayLayout.Bands(0).Columns(11).Hidden = False 'Last
                WlGrid.DisplayLayout.Bands(0).Columns(16).Hidden = False 'Change
                WlGrid.DisplayLayout.Bands(0).Columns(39).Hidden = False 'Change%
                WlGrid.Refresh()
                ' Columns 22 and 23 get right/middle alignment and are then hidden. The alignment
                ' shows only if something later unhides them.
                WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                WlGrid.DisplayLayout.Bands(0).Columns(23).Hidden = True

                WlGrid.DisplayLayout.Bands(0).Columns(22).Hidden = True
                RedrawDirection()
                WlGrid.DisplayLayout.Bands(0).Columns(16).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                ' Column 2 moves to visible position 5 and sizes to its visible rows, and the grid
                ' auto-fits all columns to its width. The width of 15 set below is therefore not
                ' necessarily the width that ends up on screen.
                WlGrid.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 5
                WlGrid.DisplayLayout.Bands(0).Columns(2).AutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.VisibleRows
                WlGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

                WlGrid.DisplayLayout.Bands(0).Columns(2).Width = 15

                WlGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.True
                WlGrid.DisplayLayout.Bands(0).Columns(40).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                WlGrid.DisplayLayout.Bands(0).Columns(40).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                WlGrid.DisplayLayout.Bands(0).Columns(41).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                WlGrid.DisplayLayout.Bands(0).Columns(41).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                WlGrid.Refresh()
            Catch ex As Exception
                ' The retry pumps messages, blocks this thread for one second, pumps again, and
                ' then repeats the exact steps above. Any change to those steps has to be copied
                ' here too.
                Try
                    Application.DoEvents()
                    Threading.Thread.Sleep(1000)
                    Application.DoEvents()
                    Try
                        CustomizeAll()
                    Catch ex2 As Exception

                    End Try


                    For iLoop = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
                        WlGrid.DisplayLayout.Bands(0).Columns(iLoop).Hidden = True
                    Next
                    System.Windows.Forms.Application.DoEvents()


                    WlGrid.DisplayLayout.Bands(0).Columns(1).Hidden = False 'Symbol
                    WlGrid.DisplayLayout.Bands(0).Columns(2).Hidden = False 'Description
                    WlGrid.DisplayLayout.Bands(0).Columns(11).Hidden = False 'Last
                    WlGrid.DisplayLayout.Bands(0).Columns(16).Hidden = False 'Change
                    WlGrid.DisplayLayout.Bands(0).Columns(39).Hidden = False 'Change%
                    WlGrid.Refresh()
                    WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                    WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                    WlGrid.DisplayLayout.Bands(0).Columns(23).Hidden = True

                    WlGrid.DisplayLayout.Bands(0).Columns(22).Hidden = True
                    RedrawDirection()
                    WlGrid.DisplayLayout.Bands(0).Columns(16).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                    WlGrid.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 5
                    WlGrid.DisplayLayout.Bands(0).Columns(2).AutoSizeMode = Infragistics.Win.UltraWinGrid.ColumnAutoSizeMode.VisibleRows
                    WlGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

                    WlGrid.DisplayLayout.Bands(0).Columns(2).Width = 15

                    WlGrid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.True
                    WlGrid.DisplayLayout.Bands(0).Columns(40).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    WlGrid.DisplayLayout.Bands(0).Columns(40).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                    WlGrid.DisplayLayout.Bands(0).Columns(41).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    WlGrid.DisplayLayout.Bands(0).Columns(41).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                    WlGrid.Refresh()
                Catch ex2 As Exception

                End Try
            End Try
            WlGrid.ResumeLayout()
        End SyncLock


        ' Show runs outside the lock, after layout has resumed.
        Me.WlGrid.Show()
    End Sub


    ''' <summary>
    ''' When docked, the five position columns are hidden by key. For an indices watchlist, column
    ''' 39 moves to visible position 1. Nothing here catches exceptions, so a failure goes to the
    ''' caller.
    ''' </summary>
    Sub CusmizeNewColsForPostions()
        If (Me.WatchlistDocked = True) Then
            WlGrid.DisplayLayout.Bands(0).Columns("Shares").Hidden = True
            WlGrid.DisplayLayout.Bands(0).Columns("Shares Value").Hidden = True
            WlGrid.DisplayLayout.Bands(0).Columns("Avg Cost").Hidden = True
            WlGrid.DisplayLayout.Bands(0).Columns("%Gain/Loss").Hidden = True
            WlGrid.DisplayLayout.Bands(0).Columns("Gain/Loss").Hidden = True
        End If
        If IsIndicesWL Then
            WlGrid.DisplayLayout.Bands(0).Columns(39).Header.VisiblePosition = 1
        End If
    End Sub

    ''' <summary>
    ''' Each price column gets its own NORVARELCompare. These columns hold text, and the default sort
    ''' would order them as strings.
    ''' </summary>
    Sub implementOurSort()
        ' One Try covers every assignment. If one key lookup throws, the columns listed after it
        ' keep their earlier comparer and the error is dropped.
        Try


            WlGrid.DisplayLayout.Bands(0).Columns("pclose").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("high").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("low").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("bid").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("bidvolume").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("ask").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("askvolume").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("last").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("trades").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("percent").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("volume").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("value").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("change").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("avgPrice").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("high52").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("low52").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("open").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("limitup").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("limitdown").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("DCH").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("DCL").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("IMP").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("IMV").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("ICP").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("ICV").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("contractsize").SortComparer = New NORVARELCompare
            WlGrid.DisplayLayout.Bands(0).Columns("InitiMargin").SortComparer = New NORVARELCompare
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds MyWatchlist from each ticker whose MarketID matches the named market, binds it to
    ''' the grid and then formats it. A Nothing MarketName throws at the first Replace, and the
    ''' exception goes to the caller.
    ''' </summary>
    Public Sub PopulateMarketDataSet2(ByVal MarketName As String)
        MyWatchlist.Clear()
        ' Spaces are removed first, then CR+LF pairs, before the ID lookup: " A B" followed by
        ' vbNewLine becomes "AB". A lone CR or LF stays in the name.
        MarketName = MarketName.Replace(" ", "")
        MarketName = MarketName.Replace(vbNewLine, "")
        Dim exj As Integer = ModAll.GetMarketID(MarketName)


        ' The query is deferred and runs when the For Each enumerates it. If no ticker matches,
        ' MyWatchlist stays empty and an empty list is bound.
        Dim q = From tickers In Master.MyTickers
      Where tickers.MarketID = exj
      Select tickers

        Dim y As ZalriVio.Watchlist
        For Each d As ZalriVio.Tickers In q
            ' Each ticker gets a new Watchlist. The ticker's Close goes into PClose, and Dirction
            ' starts as an empty string. Fields not set here keep the Watchlist type's defaults.
            y = New ZalriVio.Watchlist
            y.SymbolAlias = d.SymbolAlias
            y.Symbol = d.Symbol
            y.Description = d.Description
            y.PClose = d.Close
            y.High = d.High
            y.Low = d.Low
            y.TickerID = d.TickerID
            y.Dirction = ""
            y.LimitUP = d.LimitUP
            y.LimitDown = d.LimitDown
            y.Market = d.MarketSymbol
            MyWatchlist.Add(y)
        Next

        ' Binding happens only after the list is filled, so FormatAfterPop works on the new rows.
        WlGrid.DataSource = MyWatchlist
        WlGrid.DataBind()
        FormatAfterPop()

    End Sub



#End Region


End Class
End Namespace
