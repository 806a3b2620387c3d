' Handles mouse selection in the watchlist grid, the column show/hide commands, loading market
' tickers into WLDT, and the toggle that blanks or restores zero values. NewLoading fills WLDT
' rows with display values in columns 0–18 and extra copies in 19–33. The fixed cell indexes used
' elsewhere here, such as the ticker fields read on click and the 4–18 ranges in the zero-value
' routines, assume that layout. Show and hide keep the two combo boxes as mirror lists, save the
' hidden flag through SetClass or SetClassMkt depending on the market, and then call drawchecks.
' ShowEmptyFields undoes ClearEmptyFields because Val reads the single-space blank as 0. Option
' Compare Text makes string equality, Like and Select Case comparisons in this file
' case-insensitive.
Option Compare Text

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports MeldeTo

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Hit-tests the click point to find the grid row, stores it in Selected_Row, and copies that
    ''' row's quote values into Cticker and PublicDiff. Any exception, including one from a click
    ''' that lands on no row, is swallowed.
    ''' </summary>
    Private Sub WlGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles WlGrid.MouseDown
        '--------------------------------------------
        ' Left-mouse-button pressed
        '--------------------------------------------
        Try
            ' The flag is set before anything that can throw, so it stays True even if the hit
            ' test below fails.
            Mouse_Down = True
            Dim MyUIElement As UIElement = Nothing
            ' e.X and e.Y are relative to the grid, which is what ElementFromPoint expects; the
            ' drag point saved next uses screen coordinates from Cursor.Position instead.
            Dim MyPoint As Drawing.Point = New Drawing.Point(e.X, e.Y)
            ' save drag point
            lastMouseDownPoint = New Drawing.Point(Cursor.Position.X, Cursor.Position.Y)

            ' Determine visible elements
            MyUIElement = CType(CType(sender, UltraGrid).DisplayLayout.UIElement, UIElement).ElementFromPoint(MyPoint)
            ' Select clicked cell, row and column
            Dim MyCell As UltraGridCell = CType(MyUIElement.GetContext(GetType(UltraGridCell)), UltraGridCell)
            ' GetContext searches from the element under the point for an enclosing row and gives
            ' Nothing when the point is on a header or on empty area.
            Selected_Row = CType(MyUIElement.GetContext(GetType(UltraGridRow)), UltraGridRow)
            Selected_Row.Activated = True
            'Fix Delete Symbol
            If Selected_Row IsNot Nothing Then
                ' These fixed cell indexes assume the WLDT column layout built in NewLoading: 0
                ' alias, 1 full symbol, 7 bid, 9 ask, 11 last, 12 trades, 13 percent, 14 volume,
                ' 16 change, 17 TickerID. Values come from the row just clicked.
                Cticker.SymbolName = Selected_Row.Cells(1).Value
                Cticker.SymbolAlias = Selected_Row.Cells(0).Value
                Cticker.TickerID = Selected_Row.Cells(17).Value
                Cticker.ask = Selected_Row.Cells(9).Value
                Cticker.bid = Selected_Row.Cells(7).Value
                Cticker.trades = Selected_Row.Cells(12).Value
                Cticker.vol = Selected_Row.Cells(14).Value
                Cticker.last = Selected_Row.Cells(11).Value
                Cticker.ch = Selected_Row.Cells(16).Value
                Cticker.per = Selected_Row.Cells(13).Value
                ' PublicDiff gets the alias from cell 0, not the full symbol from cell 1.
                PublicDiff.LastSelectedSymbol = Cticker.SymbolAlias
                PublicDiff.LastSelectedTicker = Cticker.TickerID
            End If

            ' By clicking left-mouse-button in context menu
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Try
                    If Not Selected_Row Is Nothing Then
                    Else

                    End If
                Catch ex As Exception

                End Try
            End If
        Catch ey As Exception

        End Try
    End Sub
    Private Sub WlGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles WlGrid.MouseUp
        '--------------------------------------------
        ' left-mouse-button released
        '--------------------------------------------


    End Sub
    Private Sub WlGrid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles WlGrid.MouseMove
    End Sub
    ''' <summary>
    ''' Maps an Arabic column caption to its WLDT column index 0–18, in the order NewLoading fills a
    ''' row; the single-space caption is the blank column 2, and TickerID keeps its English caption.
    ''' A caption that is not listed falls through, and the function returns Integer's default, 0,
    ''' which is the alias column.
    ''' </summary>
    Private Function GetItemIndexArabic(ItemName As String) As Integer
        Select Case ItemName
            Case "محدد الرمز"
                Return 0
            Case "الرمز"
                Return 1
            Case " "
                Return 2
            Case "الاسم"
                Return 3
            Case "الاغلاق السابق"
                Return 4
            Case "الأعلى"
                Return 5
            Case "الأقل"
                Return 6
            Case "العرض"
                Return 7
            Case "حجم العرض"
                Return 8
            Case "الطلب"
                Return 9
            Case "حجم الطلب"
                Return 10
            Case "السعر"
                Return 11
            Case "التداولات"
                Return 12
            Case "النسبة"
                Return 13
            Case "حجم التداول"
                Return 14
            Case "القيمة"
                Return 15
            Case "التغيير"
                Return 16
            Case "TickerID"
                Return 17
            Case "متوسط السعر"
                Return 18
        End Select
    End Function
    ''' <summary>
    ''' Moves the caption chosen in CboShow over to CboHide, clears its hidden flag in the saved
    ''' settings and in the grid, then moves its header so it does not share a visible position with
    ''' another column.
    ''' </summary>
    Public Sub CmdOkShow_Click(sender As Object, e As EventArgs) Handles CmdOkShow.Click
        Try
            ' Setting WlLang to 0 here makes the GetItemIndex branch below the one that runs.
            WlLang = 0  'Watchlist Show/Hide Column language

            'Only English accepted
            If CboShow.Text = "" Then Exit Sub
            Dim x As Integer
            If WlLang = 0 Then
                CboHide.Items.Add(CboShow.Text)
                ' FOREX and *FX* markets keep their column settings in SetClassMkt, and the others
                ' in SetClass. *FX* is a Like pattern: any name containing FX.
                If MarketName <> "FOREX" And Not MarketName Like "*FX*" Then
                    SetClass.SetHidden(GetItemIndex(CboShow.Text), False)
                Else
                    SetClassMkt.SetHidden(GetItemIndex(CboShow.Text), False)
                End If
                WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(CboShow.Text)).Hidden = False
                'shift 

                For x = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
                    If WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(CboShow.Text)).Header.VisiblePosition = WlGrid.DisplayLayout.Bands(0).Columns(x).Header.VisiblePosition Then
                        If WlGrid.DisplayLayout.Bands(0).Columns(x).Key <> WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(CboShow.Text)).Key Then
                            WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(CboShow.Text)).Header.VisiblePosition += 1
                        End If
                    End If
                Next
                ' The caption leaves CboShow only after the grid is updated; both combos then show
                ' their first remaining item, so the next click works on a caption that is still
                ' listed.
                CboShow.Items.Remove(CboShow.Text)
                If CboShow.Items.Count <> 0 Then CboShow.Text = CboShow.Items(0).ToString
                If CboHide.Items.Count <> 0 Then CboHide.Text = CboHide.Items(0).ToString

            ElseIf WlLang = 1 Then 'Arabic watchlist hide/show columns
                CboHide.Items.Add(CboShow.Text)
                If MarketName <> "FOREX" And Not MarketName Like "*FX*" Then
                    SetClass.SetHidden(GetItemIndexArabic(CboShow.Text), False)
                Else
                    SetClassMkt.SetHidden(GetItemIndexArabic(CboShow.Text), False)
                End If
                WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndexArabic(CboShow.Text)).Hidden = False
                Dim y As Integer
                For y = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
                    If WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndexArabic(CboShow.Text)).Header.VisiblePosition = WlGrid.DisplayLayout.Bands(0).Columns(y).Header.VisiblePosition Then
                        If WlGrid.DisplayLayout.Bands(0).Columns(y).Key <> WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(CboShow.Text)).Key Then
                            WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndexArabic(CboShow.Text)).Header.VisiblePosition += 1
                        End If
                    End If
                Next
                CboShow.Items.Remove(CboShow.Text)
                If CboShow.Items.Count <> 0 Then CboShow.Text = CboShow.Items(0).ToString
                If CboHide.Items.Count <> 0 Then CboHide.Text = CboHide.Items(0).ToString
            End If


            ' Runs after either branch, so it sees the new hidden state; an exception earlier in
            ' the Try skips it.
            Call drawchecks()
        Catch ey As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Copies each ticker of the current market from DtTickers into a new WLDT row, once per full
    ''' symbol. Display columns 0–18 take the source text. Columns 4–16 also get a numeric copy at
    ''' their index plus 15, so 4 goes to 19 and 16 goes to 31. Column 17 gets a raw copy at 32, and
    ''' column 18 gets one at 33.
    ''' </summary>
    Public Sub NewLoading()
        ' Returns with WLDT unchanged for the web watchlist, which is not loaded by market prefix.
        If Me.MarketName = "My Web Watchlist" Then Exit Sub
        Dim loRows() As DataRow
        Dim intI As Integer

        ' A prefix match on the trimmed, upper-cased market name: "abc" gives MktSym like 'ABC%'.
        ' Apostrophes are doubled so a name that contains one does not break the filter
        ' expression.
        loRows = Master.objAllTicker.DtTickers.Select("MktSym like '" & Trim(MarketName.ToUpper).Replace("'", "''") & "%'")
        For intI = 0 To loRows.Length() - 1
            Try
                ' WLHash holds each trimmed full symbol already added, so calling this again only
                ' adds tickers that are not yet in the table.
                If Not WLHash.ContainsKey(Trim(loRows(intI)(19).ToString)) Then


                    ' Source rows with a null column 0, which feeds TickerID, are skipped and not
                    ' recorded in WLHash.
                    If IsDBNull(loRows(intI)(0)) = False Then
                        'Process the Bid Hash table
                        WLDT.Rows.Add()
                        ' The key is added right after the row so that the Catch can remove both
                        ' together.
                        WLHash.Add(Trim(loRows(intI)(19).ToString), "1")

                        'ShortSymbol
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(0) = loRows(intI)(2)
                        'Full Symbol
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(1) = loRows(intI)(19)

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(2) = " "

                        ' Master.Lang 1 takes the name from source column 20 instead of 3; commas
                        ' are stripped in both cases.
                        If Master.Lang = 1 Then
                            WLDT.Rows(WLDT.Rows.Count - 1).Item(3) = loRows(intI)(20).ToString.Replace(",", "")
                        Else
                            WLDT.Rows(WLDT.Rows.Count - 1).Item(3) = loRows(intI)(3).ToString.Replace(",", "")
                        End If

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(4) = loRows(intI)(10)
                        ' Val stops at the first non-numeric character and gives 0 for empty text,
                        ' so these numeric copies do not throw.
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(19) = Val(RemoveCommas(loRows(intI)(10).ToString))

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(5) = loRows(intI)(12)
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(20) = Val(RemoveCommas(loRows(intI)(12).ToString))

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(6) = loRows(intI)(13)
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(21) = Val(RemoveCommas(loRows(intI)(13).ToString))

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(7) = loRows(intI)(7)
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(22) = Val(RemoveCommas(loRows(intI)(7).ToString))

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(8) = loRows(intI)(14)
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(23) = Val(RemoveCommas(loRows(intI)(14).ToString))

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(9) = loRows(intI)(8)
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(24) = Val(RemoveCommas(loRows(intI)(8).ToString))

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(10) = loRows(intI)(15)
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(25) = Val(RemoveCommas(loRows(intI)(15).ToString))

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(11) = loRows(intI)(4)
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(26) = Val(RemoveCommas(loRows(intI)(4).ToString))

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(12) = loRows(intI)(16)
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(27) = Val(RemoveCommas(loRows(intI)(16).ToString))

                        ' CDbl, unlike Val, throws on empty or non-numeric text; that lands in the
                        ' Catch and the whole ticker is discarded. The same applies at 30 and 31.
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(28) = CDbl(RemoveCommas(loRows(intI)(18).ToString))

                        ' The numeric copy at 28 is taken before this reformatting.
                        ' Single-character text such as "5" becomes "5.00", and a two-character
                        ' negative such as "-3" becomes "-3.00"; longer text is kept as it is. The
                        ' formatted text is also written back into the source DataRow.
                        If loRows(intI)(18).ToString.Length = 1 Then
                            loRows(intI)(18) = Format(Val(loRows(intI)(18)), "##0.00")
                        ElseIf InStr(loRows(intI)(18).ToString, "-") > 0 And loRows(intI)(18).ToString.Length = 2 Then
                            loRows(intI)(18) = Format(Val(loRows(intI)(18)), "##0.00")
                        End If
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(13) = loRows(intI)(18)

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(14) = loRows(intI)(5)
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(29) = Val(RemoveCommas(loRows(intI)(5).ToString))

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(15) = loRows(intI)(17)
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(30) = CDbl(RemoveCommas(loRows(intI)(17).ToString))

                        WLDT.Rows(WLDT.Rows.Count - 1).Item(31) = CDbl(RemoveCommas(loRows(intI)(9).ToString))
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(16) = loRows(intI)(9)

                        ' The displayed TickerID has commas stripped, while column 32 keeps the
                        ' source value unchanged.
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(17) = loRows(intI)(0).ToString.Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(32) = loRows(intI)(0)

                        ' Column 18 and its copy at 33 start at 0 for every new row.
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(18) = 0
                        WLDT.Rows(WLDT.Rows.Count - 1).Item(33) = 0

                    End If


                End If
            Catch ex As Exception
                'remove last item from table
                WLDT.Rows.RemoveAt(WLDT.Rows.Count - 1)
                ' Together with the RemoveAt above, this drops the last WLDT row and the symbol's
                ' key, so a ticker that fails partway leaves no half-filled row and is tried again
                ' on a later call.
                WLHash.Remove(Trim(loRows(intI)(19).ToString))

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Mirrors CmdOkShow_Click. It moves the CboHide caption into CboShow, sets the hidden flag in
    ''' the saved settings and in the grid, and calls drawchecks; header positions are not changed
    ''' when a column is hidden.
    ''' </summary>
    Public Sub CmdOkHide_Click(sender As Object, e As EventArgs) Handles CmdOkHide.Click
        Try
            WlLang = 0  'Watchlist Show/Hide Column language
            If CboHide.Text = "" Then Exit Sub
            If WlLang = 0 Then
                CboShow.Items.Add(CboHide.Text)
                ' Same routing as for showing: FOREX, or any name containing FX in any letter
                ' case, saves through SetClassMkt.
                If MarketName <> "FOREX" And Not MarketName Like "*FX*" Then
                    SetClass.SetHidden(GetItemIndex(CboHide.Text), True)
                Else
                    SetClassMkt.SetHidden(GetItemIndex(CboHide.Text), True)
                End If

                WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(CboHide.Text)).Hidden = True
                ' The caption is removed only after the grid column is hidden, and then both
                ' combos reset to their first item.
                CboHide.Items.Remove(CboHide.Text)
                If CboHide.Items.Count <> 0 Then CboHide.Text = CboHide.Items(0).ToString
                If CboShow.Items.Count <> 0 Then CboShow.Text = CboShow.Items(0).ToString
            ElseIf WlLang = 1 Then 'Arabic watchlist hide/show columns
                CboShow.Items.Add(CboHide.Text)
                If MarketName <> "FOREX" And Not MarketName Like "*FX*" Then
                    SetClass.SetHidden(GetItemIndexArabic(CboHide.Text), False)
                Else
                    SetClassMkt.SetHidden(GetItemIndexArabic(CboHide.Text), False)
                End If
                WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndexArabic(CboHide.Text)).Hidden = True
                CboHide.Items.Remove(CboHide.Text)
                If CboHide.Items.Count <> 0 Then CboHide.Text = CboHide.Items(0).ToString
                If CboShow.Items.Count <> 0 Then CboShow.Text = CboShow.Items(0).ToString
            End If

            Call drawchecks()

        Catch ey As Exception

        End Try


    End Sub
    ''' <summary>
    ''' When checked, zero cells are blanked through ClearEmptyFields, with a warning only if it
    ''' reports failure. When unchecked, Customized is cleared and zeros are written back with the
    ''' market's decimal places.
    ''' </summary>
    Private Sub ChkZeroValues_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkZeroValues.CheckedChanged
        If ChkZeroValues.Checked Then
            If ClearEmptyFields() = False Then
                MsgBox("Could not check values.", MsgBoxStyle.Exclamation, "NorteTo")
            End If
        Else
            Customized = False
            ShowEmptyFields()
        End If
    End Sub
    ''' <summary>
    ''' Rewrites each zero-valued cell in columns 4–18 as a zero string with the decimal count found
    ''' in Master.MKTVsPersc: below 3 gives "0.00", 3 gives "0.000", 4 "0.0000" and 5 "0.00000".
    ''' Counts above 5, and markets missing from the map, leave the cells unchanged. Because Val
    ''' reads " " as 0, cells blanked by ClearEmptyFields are restored as well.
    ''' </summary>
    Private Sub ShowEmptyFields()
        Try
            Dim i As Integer, j As Integer
            If Me.MarketName = "My Web Watchlist" Then   'ww

                For i = 0 To Me.WlGrid.Rows.Count - 1

                    ' Each web watchlist row finds its own market from the full symbol in cell 1
                    ' and uses that market's decimal count; an exception on any row ends the whole
                    ' pass.
                    Dim symbol As String = Master.SymbolsVsMarket.Item(Trim(Me.WlGrid.Rows(i).Cells(1).Value.ToString))

                    If Master.MKTVsPersc.ContainsKey(Trim(symbol)) Then
                        Select Case Master.MKTVsPersc.Item(Trim(symbol))
                            Case Is < 3
                                For j = 4 To 18
                                    If Val(Me.WlGrid.Rows(i).Cells(j).Value) = 0 Then
                                        Me.WlGrid.Rows(i).Cells(j).Value = "0.00"
                                    End If
                                Next
                            Case 3
                                For j = 4 To 18
                                    If Val(Me.WlGrid.Rows(i).Cells(j).Value) = 0 Then
                                        Me.WlGrid.Rows(i).Cells(j).Value = "0.000"
                                    End If
                                Next
                            Case 4
                                For j = 4 To 18
                                    If Val(Me.WlGrid.Rows(i).Cells(j).Value) = 0 Then
                                        Me.WlGrid.Rows(i).Cells(j).Value = "0.0000"
                                    End If
                                Next
                            Case 5
                                For j = 4 To 18

                                    If Val(Me.WlGrid.Rows(i).Cells(j).Value) = 0 Then
                                        Me.WlGrid.Rows(i).Cells(j).Value = "0.00000"
                                    End If
                                Next
                        End Select
                    End If
                Next


            Else


                ' Any other watchlist uses one decimal count, looked up by MarketName, for every
                ' row and column.
                If Master.MKTVsPersc.ContainsKey(Trim(Me.MarketName)) Then
                    Select Case Master.MKTVsPersc.Item(Trim(Me.MarketName))
                        Case Is < 3
                            For j = 4 To 18
                                For i = 0 To Me.WlGrid.Rows.Count - 1
                                    If Val(Me.WlGrid.Rows(i).Cells(j).Value) = 0 Then
                                        Me.WlGrid.Rows(i).Cells(j).Value = "0.00"
                                    End If
                                Next
                            Next
                        Case 3
                            For j = 4 To 18
                                For i = 0 To Me.WlGrid.Rows.Count - 1
                                    If Val(Me.WlGrid.Rows(i).Cells(j).Value) = 0 Then
                                        Me.WlGrid.Rows(i).Cells(j).Value = "0.000"
                                    End If
                                Next
                            Next
                        Case 4
                            For j = 4 To 18
                                For i = 0 To Me.WlGrid.Rows.Count - 1
                                    If Val(Me.WlGrid.Rows(i).Cells(j).Value) = 0 Then
                                        Me.WlGrid.Rows(i).Cells(j).Value = "0.0000"
                                    End If
                                Next
                            Next
                        Case 5
                            For j = 4 To 18
                                For i = 0 To Me.WlGrid.Rows.Count - 1
                                    If Val(Me.WlGrid.Rows(i).Cells(j).Value) = 0 Then
                                        Me.WlGrid.Rows(i).Cells(j).Value = "0.00000"
                                    End If
                                Next
                            Next
                    End Select
                End If

            End If







        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Replaces zero values with a single space in columns 4–6 and 10–18, while columns 7 to 9 keep
    ''' their zeros. Returns True when the pass completes. On an exception it returns False, and
    ''' cells already changed stay changed.
    ''' </summary>
    Private Function ClearEmptyFields() As Boolean
        Try
            Dim i As Integer, j As Integer
            For i = 0 To Me.WlGrid.Rows.Count - 1
                For j = 4 To 18
                    If j < 7 Then
                        If Val(Me.WlGrid.Rows(i).Cells(j).Value) = 0 Then
                            Me.WlGrid.Rows(i).Cells(j).Value = " "
                        End If
                    End If
                    If j > 9 Then
                        If Val(Me.WlGrid.Rows(i).Cells(j).Value) = 0 Then
                            Me.WlGrid.Rows(i).Cells(j).Value = " "
                        End If
                    End If
                Next
            Next
            ' Assigning to the function name sets the return value without leaving the Try.
            ClearEmptyFields = True
        Catch ex As Exception
            ClearEmptyFields = False
        End Try
    End Function
End Class
End Namespace
