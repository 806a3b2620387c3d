' Configures the watchlist's Infragistics grid (WlGrid) and fills it with data, working on band 0
' columns by fixed index and by key. FormatMyWatchlist sets visibility and alignment, then gives
' each row a direction image and up, down or no-change colours read from Master.WLtemplateDefault.
' FormatIndicesWatchlist instead reduces the grid to a small fixed set of columns.
' PopulateMarketDataSet2 rebuilds MyWatchlist from Master.MyTickers for one market, binds it and
' calls FormatAfterPop. Option Compare Text makes every string comparison in this file, including
' the " " and "0" checks, case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports ZalriVio

Namespace CYBENIX
    Partial Public Class LineWatchlist
        Inherits System.Windows.Forms.UserControl


#Region "Format Watchlist"

        Sub FormatMyWatchlist()
            Try

                Dim I As Integer
                For I = 0 To 18
                    ' Tag marks the columns to hide: here 0–18, then 24 and 34 to the last column.
                    ' A column whose Tag is still Nothing converts to False in the next loop and
                    ' stays visible.
                    CType(WlGrid.DisplayLayout.Bands(0).Columns(I), Infragistics.Win.UltraWinGrid.UltraGridColumn).Tag = True
                Next
                CType(WlGrid.DisplayLayout.Bands(0).Columns(24), Infragistics.Win.UltraWinGrid.UltraGridColumn).Tag = True
                For I = 34 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
                    CType(WlGrid.DisplayLayout.Bands(0).Columns(I), Infragistics.Win.UltraWinGrid.UltraGridColumn).Tag = True
                Next
                For Each ug In WlGrid.DisplayLayout.Bands(0).Columns
                    ug.Hidden = CType(CType(ug, Infragistics.Win.UltraWinGrid.UltraGridColumn).Tag, Boolean)
                Next

                For I = 4 To 18
                    WlGrid.DisplayLayout.Bands(0).Columns(I).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                Next
                I = 0
                WlGrid.DisplayLayout.Bands(0).Columns(24).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

                For Each ugr1 In WlGrid.Rows
                    If WatchlistDocked Then
                        ' A failure reading cell 3 only skips that row's tooltip. The rest of the
                        ' row is still formatted.
                        Try
                            ugr1.ToolTipText = ugr1.Cells(3).Value
                        Catch ex As Exception

                        End Try

                    End If

                    WlGrid.Rows(I).Cells(2).Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
                    ' A blank, Nothing or "0" change shows the equal image. Any other text goes by
                    ' its Val sign. A value such as "0.00" or "abc" has Val 0, matches neither
                    ' branch and keeps its old image.
                    If WlGrid.Rows(I).Cells(16).Value = " " Or IsNothing(WlGrid.Rows(I).Cells(16).Value) Or WlGrid.Rows(I).Cells(16).Value = "0" Then
                        WlGrid.Rows(I).Cells(2).Appearance.Image = ImageEqual
                    ElseIf Val(WlGrid.Rows(I).Cells(16).Value) < 0 Then
                        WlGrid.Rows(I).Cells(2).Appearance.Image = ImageDown
                    ElseIf Val(WlGrid.Rows(I).Cells(16).Value) > 0 Then
                        WlGrid.Rows(I).Cells(2).Appearance.Image = ImageUp
                    End If

                    WlGrid.Rows(I).Cells(0).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    ' The price in cell 11 is compared numerically with cell 4 through Val. For
                    ' example, "10.5" against "10" takes the up colour. Cells 13 and 16 are set
                    ' here too, but the two blocks below always recolour them by their own sign,
                    ' so only cell 11 keeps this result.
                    If Val(WlGrid.Rows(I).Cells(11).Value) < Val(WlGrid.Rows(I).Cells(4).Value) Then
                        WlGrid.Rows(I).Cells(11).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                        WlGrid.Rows(I).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                        WlGrid.Rows(I).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                    ElseIf Val(WlGrid.Rows(I).Cells(11).Value) > Val(WlGrid.Rows(I).Cells(4).Value) Then
                        WlGrid.Rows(I).Cells(11).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                        WlGrid.Rows(I).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                        WlGrid.Rows(I).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                    Else
                        WlGrid.Rows(I).Cells(11).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                        WlGrid.Rows(I).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                        WlGrid.Rows(I).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                    End If

                    ' Cell 16 is coloured by its own sign and is bold in every branch. For
                    ' example, "-0.25" takes the down colour.
                    If Val(WlGrid.Rows(I).Cells(16).Value) > 0 Then
                        WlGrid.Rows(I).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                        WlGrid.Rows(I).Cells(16).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    ElseIf Val(WlGrid.Rows(I).Cells(16).Value) < 0 Then
                        WlGrid.Rows(I).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                        WlGrid.Rows(I).Cells(16).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    Else
                        WlGrid.Rows(I).Cells(16).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                        WlGrid.Rows(I).Cells(16).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

                    End If

                    If Val(WlGrid.Rows(I).Cells(13).Value) > 0 Then
                        WlGrid.Rows(I).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                        WlGrid.Rows(I).Cells(13).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    ElseIf Val(WlGrid.Rows(I).Cells(13).Value) < 0 Then
                        WlGrid.Rows(I).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                        WlGrid.Rows(I).Cells(13).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    Else
                        WlGrid.Rows(I).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                        WlGrid.Rows(I).Cells(13).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    End If

                    I += 1
                Next
                ' Column 17 was already tagged hidden above. Setting it again here keeps it hidden
                ' whatever happened to it during the row loop.
                WlGrid.DisplayLayout.Bands(0).Columns(17).Hidden = True

                ' CustomizeAll runs only for an undocked watchlist. RedrawDirection runs in both
                ' cases.
                If Not WatchlistDocked Then CustomizeAll()
                RedrawDirection()
                WlGrid.DisplayLayout.Bands(0).Columns(16).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                ' The column is looked up by key, so a missing "SecurityType" column throws. The
                ' outer Catch swallows that, and nothing else is left to do at that point.
                WlGrid.DisplayLayout.Bands(0).Columns("SecurityType").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            Catch ex As Exception

            End Try



        End Sub
        Sub FormatIndicesWatchlist()
            ' The lock on Me and SuspendLayout cover the whole reconfiguration. The
            ' Application.DoEvents calls inside can process other messages on this thread while
            ' the lock is held, and because Monitor locks are re-entrant, a handler on the same
            ' thread is not blocked by it.
            SyncLock Me
                WlGrid.SuspendLayout()
                Dim I As Integer

                Try

                    Try
                        ' A failure in CustomizeAll is ignored so that the fixed indices layout
                        ' below is still applied.
                        CustomizeAll()
                    Catch ex As Exception

                    End Try

                    ' Every column is hidden first. Then only 1, 2, 11, 16 and 39 are shown, so
                    ' the result does not depend on any earlier layout.
                    For I = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
                        WlGrid.DisplayLayout.Bands(0).Columns(I).Hidden = True
                    Next

                    Application.DoEvents()
                    WlGrid.DisplayLayout.Bands(0).Columns(1).Hidden = False
                    WlGrid.DisplayLayout.Bands(0).Columns(2).Hidden = False
                    WlGrid.DisplayLayout.Bands(0).Columns(11).Hidden = False
                    WlGrid.DisplayLayout.Bands(0).Columns(16).Hidden = False
                    WlGrid.DisplayLayout.Bands(0).Columns(39).Hidden = False
                    WlGrid.Refresh()

                    ' Columns 22 and 23 get their alignment set but are then hidden right away.
                    WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    WlGrid.DisplayLayout.Bands(0).Columns(22).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle
                    WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    WlGrid.DisplayLayout.Bands(0).Columns(23).CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

                    WlGrid.DisplayLayout.Bands(0).Columns(23).Hidden = True
                    WlGrid.DisplayLayout.Bands(0).Columns(22).Hidden = True

                    RedrawDirection()

                    WlGrid.DisplayLayout.Bands(0).Columns(16).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

                    ' The image column 2 is moved to visible position 5 and set to width 15, while
                    ' ResizeAllColumns spreads the remaining width over the visible columns.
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
                    ' If any step above throws, the UI pumps messages, waits one second and pumps
                    ' again. It then repeats the same sequence once. A second failure is
                    ' swallowed, leaving the grid in whatever state it reached.
                    Try

                        Application.DoEvents()
                        System.Threading.Thread.Sleep(1000)
                        Application.DoEvents()
                        Try
                            CustomizeAll()
                        Catch ex1 As Exception

                        End Try

                        For I = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
                            WlGrid.DisplayLayout.Bands(0).Columns(I).Hidden = True
                        Next

                        Application.DoEvents()
                        WlGrid.DisplayLayout.Bands(0).Columns(1).Hidden = False
                        WlGrid.DisplayLayout.Bands(0).Columns(2).Hidden = False
                        WlGrid.DisplayLayout.Bands(0).Columns(11).Hidden = False
                        WlGrid.DisplayLayout.Bands(0).Columns(16).Hidden = False
                        WlGrid.DisplayLayout.Bands(0).Columns(39).Hidden = False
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

                    Catch ex1 As Exception

                    End Try

                End Try
                ' ResumeLayout runs whether or not either attempt succeeded. Show is called after
                ' the lock is released.
                WlGrid.ResumeLayout()
            End SyncLock
            WlGrid.Show()
        End Sub
        ''' <summary>
        ''' The position columns are looked up by key. When the watchlist is docked they are hidden,
        ''' and when it is not their visibility is left alone. For an indices list, column 39 is
        ''' moved to visible position 1.
        ''' </summary>
        Public Sub CusmizeNewColsForPostions()
            If WatchlistDocked Then
                WlGrid.DisplayLayout.Bands(0).Columns("Shares").Hidden = True
                WlGrid.DisplayLayout.Bands(0).Columns("Shares Value").Hidden = True
                WlGrid.DisplayLayout.Bands(0).Columns("Avg Cost").Hidden = True
                WlGrid.DisplayLayout.Bands(0).Columns("%Gain/Loss").Hidden = True
                WlGrid.DisplayLayout.Bands(0).Columns("Gain/Loss").Hidden = True
            Else
            End If


            If IsIndicesWL Then
                WlGrid.DisplayLayout.Bands(0).Columns(39).Header.VisiblePosition = 1
            End If

        End Sub

#End Region

        Sub implementOurSort()
            'We need to apply sort comparer for MS and PS
            Try
                ' Columns 4–18, the same range that FormatMyWatchlist right-aligns, each get their
                ' own NORVARELCompare instance as sort comparer. An exception stops the assignment
                ' at that column, and the columns after it keep their previous comparer.
                For i = 4 To 18
                    WlGrid.DisplayLayout.Bands(0).Columns(i).SortComparer = New NORVARELCompare
                Next
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Rebuilds the watchlist for one market. The list is cleared, refilled, bound and
        ''' formatted, in that order.
        ''' </summary>
        Sub PopulateMarketDataSet2(ByVal MarketName As String)


            Dim MyTickers As System.Collections.Generic.IEnumerable(Of Tickers)
            Dim ResultTickers As Object
            MyWatchlist.Clear()

            ' Spaces and CR-LF pairs are removed before the ID lookup. For example, "Main Market"
            ' + vbNewLine becomes "MainMarket".
            MarketName = MarketName.Replace(" ", "")
            MarketName = MarketName.Replace(vbNewLine, "")

            Dim eci As String = ModAll.GetMarketID(MarketName)

            MyTickers = Master.MyTickers.Where(Function(tick) tick.MarketID = eci)

            ' The query is deferred, so Master.MyTickers is enumerated during the For Each loop.
            ' Because ResultTickers is declared As Object, that loop is late-bound.
            ResultTickers = (From item In MyTickers Select item)

            For Each ticker As Tickers In ResultTickers

                ' Each matching ticker becomes a new Watchlist row that copies only the static
                ' fields: symbols, description, previous close, high, low, ID and limits.
                ' Direction starts empty, and any other field keeps its default until it is
                ' updated.
                Dim ItemX As New Watchlist
                ItemX.SymbolAlias = ticker.SymbolAlias
                ItemX.Symbol = ticker.Symbol
                ItemX.Description = ticker.Description
                ItemX.PClose = ticker.Close
                ItemX.High = ticker.High
                ItemX.Low = ticker.Low
                ItemX.TickerID = ticker.TickerID
                ItemX.Dirction = ""
                ItemX.LimitUP = ticker.LimitUP
                ItemX.LimitDown = ticker.LimitDown
                MyWatchlist.Add(ItemX)
            Next

            ' Binding happens only after the list is fully built, and FormatAfterPop then styles
            ' the newly bound rows.
            WlGrid.DataSource = MyWatchlist
            WlGrid.DataBind()

            FormatAfterPop()


        End Sub
    End Class
End Namespace
