' Keeps a market watchlist grid and its column layout in step with user actions. A mouse press
' copies the clicked row's cells, by fixed index, into Cticker and PublicDiff. The show and hide
' buttons move a column caption between the CboShow and CboHide lists, save the hidden flag
' through SetClass or SetClassMkt, and set the grid column's Hidden property. NewLoading fills
' WLDT from the ticker table for the current market and uses WLHash to skip symbols already
' present, so the table and the hash must change together. Option Compare Text makes every string
' comparison and Select Case here case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports System.Windows.Interop
Imports System.Windows.Forms.ComboBox
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl
#Region "--Fields--"
#End Region 'Fields

    ''' <summary>
    ''' Reads values from WlGrid.Selected.Rows(0), the first selected row, and not from the row
    ''' under the pointer, so with several rows selected the copied values may come from a different
    ''' row.
    ''' </summary>
    Private Sub WatchList2_MouseDown(sender As Object, e As MouseEventArgs)
        Dim lastLeftMouseDownPoint As New Point(e.X, e.Y)
        lastMouseDownPoint = New Point(Cursor.Position.X, Cursor.Position.Y)
        ' e.X and e.Y are relative to the grid, which ElementFromPoint needs, while
        ' lastMouseDownPoint keeps the screen position from Cursor.Position.
        Dim element As UIElement = DirectCast(DirectCast(sender, UltraGrid).DisplayLayout.UIElement, UIElement).ElementFromPoint(lastLeftMouseDownPoint)
        Dim cell As UltraGridCell = DirectCast(element.GetContext(GetType(UltraGridCell)), UltraGridCell)
        ' Flips the clicked row's selection, so a second click on the same row deselects it before
        ' the Selected collection is read.
        cell.Row.Selected = Not cell.Row.Selected
        Selected_Row = DirectCast(element.GetContext(GetType(UltraGridRow)), UltraGridRow)
        Selected_Row.Activated = True
        ' The indices follow the column layout that NewLoading writes: 1 is the symbol name, 0 the
        ' alias and 17 the ticker ID text.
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
    End Sub


    ''' <summary>
    ''' Sets Mouse_Down and loads Cticker from the clicked row. Any exception, such as a press over
    ''' an area with no row, ends the handler silently through the outer Catch.
    ''' </summary>
    Private Sub WlGrid_MouseDown(sender As Object, e As MouseEventArgs) Handles WlGrid.MouseDown
        Try
            Mouse_Down = True
            Dim lastLeftMouseDownPoint As New Point(e.X, e.Y)
            ' The screen point is saved for the other handlers of this class, which read
            ' lastMouseDownPoint.
            lastMouseDownPoint = New Point(Cursor.Position.X, Cursor.Position.Y)

            Dim element As UIElement = DirectCast(DirectCast(sender, UltraGrid).DisplayLayout.UIElement, UIElement).ElementFromPoint(lastLeftMouseDownPoint)
            Dim cell As UltraGridCell = DirectCast(element.GetContext(GetType(UltraGridCell)), UltraGridCell)
            Selected_Row = DirectCast(element.GetContext(GetType(UltraGridRow)), UltraGridRow)
            ' GetContext returns Nothing when the point is not inside a row, so this line throws
            ' before the null test below and the Catch ends the handler.
            Selected_Row.Activated = True
            ' Values come from the row just clicked.
            If Selected_Row IsNot Nothing Then
                ' These are the same cell indices as in WatchList2_MouseDown, taken from
                ' Selected_Row directly, so the values always belong to the row that was clicked.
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
                PublicDiff.LastSelectedSymbol = Cticker.SymbolName
                PublicDiff.LastSelectedTicker = Cticker.TickerID
            End If
            If e.Button = MouseButtons.Left Then

                Try

                    If Selected_Row IsNot Nothing Then
                    End If
                Catch ex As Exception

                End Try

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WlGrid_MouseUp(sender As Object, e As MouseEventArgs) Handles WlGrid.MouseUp
    End Sub

    Private Sub WlGrid_MouseMove(sender As Object, e As MouseEventArgs) Handles WlGrid.MouseMove
    End Sub

    ''' <summary>
    ''' Maps an Arabic column caption to its column index from 0 to 18, in the order NewLoading
    ''' fills WLDT. A caption that matches no case falls out of the Select, and the function returns
    ''' the Integer default 0, the same index as the first column.
    ''' </summary>
    Private Function GetItemIndexArabic(ItemName As String) As Integer

        Select Case ItemName
            Case "محدد الرمز"
                Return 0
            Case "الرمز"
                Return 1
            ' A single-space caption is column 2, the one NewLoading fills with " ".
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
    ''' Moves the caption in CboShow to CboHide, saves the column as visible, unhides it in band 0
    ''' and then refreshes the checks with drawchecks. Any exception is discarded, which can leave
    ''' the combo boxes and the grid out of step.
    ''' </summary>
    Sub CmdOkShow_Click(sender As Object, e As EventArgs) Handles CmdOkShow.Click
        Try
            WlLang = 0
            If CboShow.Text = "" Then
                Exit Sub
            End If
            If WlLang = 0 Then
                ' CboShow lists the hidden columns and CboHide the visible ones, so the caption is
                ' added to CboHide before it is removed from CboShow.
                Dim y = CboHide.Items.Add(CboShow.Text)
                ' Under Option Compare Text this test is case-insensitive, and "*FX*" is matched
                ' with Like, so any name containing FX counts. FOREX markets save hidden state through SetClassMkt
                ' and all others through SetClass.
                If MarketName <> "FOREX" And Not MarketName Like "*FX*" Then
                    SetClass.SetHidden(GetItemIndex(CboShow.Text), False)
                Else
                    SetClassMkt.SetHidden(GetItemIndex(CboShow.Text), False)
                End If
                ' The column is looked up by the index GetItemIndex returns for the caption, so
                ' the caption text must match the one that function expects.
                WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(CboShow.Text)).Hidden = False
                ' Moves the revealed column one place right each time another column shares its
                ' VisiblePosition. For example, if the revealed column and column 5 are both at
                ' position 3, it moves to 4, and later passes compare against the new value.
                For I = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
                    If WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(CboShow.Text)).Header.VisiblePosition = WlGrid.DisplayLayout.Bands(0).Columns(I).Header.VisiblePosition Then
                        If WlGrid.DisplayLayout.Bands(0).Columns(I).Key <> WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(CboShow.Text)).Key Then
                            WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(CboShow.Text)).Header.VisiblePosition += 1
                        End If
                    End If
                Next
                ' After the removal, each combo box shows its first item again, or keeps its text
                ' when it is empty.
                CboShow.Items.Remove(CboShow.Text)
                If CboShow.Items.Count <> 0 Then
                    CboShow.Text = CboShow.Items(0)
                End If
                If CboHide.Items.Count <> 0 Then
                    CboHide.Text = CboHide.Items(0)
                End If


            ElseIf WlLang = 1 Then 'for arabic

                Dim x = CboHide.Items.Add(CboShow.Text)
                If MarketName <> "FOREX" And Not MarketName Like "*FX*" Then
                    SetClass.SetHidden(GetItemIndexArabic(CboShow.Text), False)
                Else
                    SetClassMkt.SetHidden(GetItemIndexArabic(CboShow.Text), False)
                End If
                WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndexArabic(CboShow.Text)).Hidden = False
                For I = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
                    If WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndexArabic(CboShow.Text)).Header.VisiblePosition = WlGrid.DisplayLayout.Bands(0).Columns(I).Header.VisiblePosition Then

                        If WlGrid.DisplayLayout.Bands(0).Columns(I).Key <> WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(CboShow.Text)).Key Then
                            WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndexArabic(CboShow.Text)).Header.VisiblePosition += 1
                        End If
                    End If
                Next

                CboShow.Items.Remove(CboShow.Text)
                If CboShow.Items.Count <> 0 Then
                    CboShow.Text = CboShow.Items(0)
                End If
                If CboHide.Items.Count <> 0 Then
                    CboHide.Text = CboHide.Items(0)
                End If
            End If
            ' Runs only when neither branch has thrown, because an exception jumps straight to the
            ' Catch.
            drawchecks()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Appends one WLDT row for each ticker whose MktSym starts with the market name, and skips the
    ''' web watchlist. The display columns 0 to 18 keep the source text, and columns 19 to 33 keep
    ''' numeric copies for sorting and comparison.
    ''' </summary>
    Public Sub NewLoading()
        If MarketName = "My Web Watchlist" Then Return
        Dim AllTickers() As DataRow
        ' Single quotes in the market name are doubled so the DataTable filter expression stays
        ' well-formed. For example, a name with one quote becomes a literal with two.
        AllTickers = objAllTicker.DtTickers.Select("MktSym like '" & Trim(MarketName.ToUpper).Replace("'", "''") & "%'")

        For J = 0 To AllTickers.Length - 1
            Dim RowCountBefore As Integer = WLDT.Rows.Count
            Try
                ' WLHash is keyed by the trimmed symbol in source column 19, so a symbol already
                ' in WLDT is never added twice.
                If Not WLHash.ContainsKey(Trim(AllTickers(J)(19))) Then
                    ' Rows whose source column 0, the ticker ID, is DBNull are skipped before any
                    ' row is created.
                    If Not IsDBNull(AllTickers(J)(0)) Then
                        WLDT.Rows.Add()
                        WLHash.Add(Trim(AllTickers(J)(19)), "1")
                        '-----------Adding symbols  Alias
                        WLDT.Rows(WLDT.Rows.Count - 1)(0) = AllTickers(J)(2)
                        '-----------Adding the symbol names
                        WLDT.Rows(WLDT.Rows.Count - 1)(1) = AllTickers(J)(19)
                        WLDT.Rows(WLDT.Rows.Count - 1)(2) = " "
                        If Lang = 1 Then
                            WLDT.Rows(WLDT.Rows.Count - 1)(3) = AllTickers(J)(20).ToString().Replace(",", "")
                        Else
                            WLDT.Rows(WLDT.Rows.Count - 1)(3) = AllTickers(J)(3).ToString().Replace(",", "")
                        End If
                        WLDT.Rows(WLDT.Rows.Count - 1)(4) = AllTickers(J)(10) '------------Previous closing value
                        ' Val stops at the first character it cannot read and returns 0 for text
                        ' with no number, so a blank price gives 0 in the numeric column.
                        WLDT.Rows(WLDT.Rows.Count - 1)(19) = Val(RemoveCommas(AllTickers(J)(10)))
                        WLDT.Rows(WLDT.Rows.Count - 1)(5) = AllTickers(J)(12) '-----------High value
                        WLDT.Rows(WLDT.Rows.Count - 1)(20) = Val(RemoveCommas(AllTickers(J)(12)))
                        WLDT.Rows(WLDT.Rows.Count - 1)(6) = AllTickers(J)(13) '-------------Low Value
                        WLDT.Rows(WLDT.Rows.Count - 1)(21) = Val(RemoveCommas(AllTickers(J)(13)))
                        WLDT.Rows(WLDT.Rows.Count - 1)(7) = AllTickers(J)(7) '-------------Ask value
                        WLDT.Rows(WLDT.Rows.Count - 1)(22) = Val(RemoveCommas(AllTickers(J)(7)))
                        WLDT.Rows(WLDT.Rows.Count - 1)(8) = AllTickers(J)(14)
                        WLDT.Rows(WLDT.Rows.Count - 1)(23) = Val(RemoveCommas(AllTickers(J)(14)))
                        WLDT.Rows(WLDT.Rows.Count - 1)(9) = AllTickers(J)(8) '--------------Bid value
                        WLDT.Rows(WLDT.Rows.Count - 1)(24) = Val(RemoveCommas(AllTickers(J)(8)))
                        WLDT.Rows(WLDT.Rows.Count - 1)(10) = AllTickers(J)(15) '--------------Bid Volume
                        WLDT.Rows(WLDT.Rows.Count - 1)(25) = Val(RemoveCommas(AllTickers(J)(15)))
                        WLDT.Rows(WLDT.Rows.Count - 1)(11) = AllTickers(J)(4) '-------------------Last value
                        WLDT.Rows(WLDT.Rows.Count - 1)(26) = Val(RemoveCommas(AllTickers(J)(4)))
                        WLDT.Rows(WLDT.Rows.Count - 1)(12) = AllTickers(J)(16) '------------------No. of trades
                        WLDT.Rows(WLDT.Rows.Count - 1)(27) = Val(RemoveCommas(AllTickers(J)(16)))
                        ' CDbl, unlike Val, throws on text that is not numeric, so a bad
                        ' percentage value sends the row to the Catch below.
                        WLDT.Rows(WLDT.Rows.Count - 1)(28) = CDbl(RemoveCommas(AllTickers(J)(18)))
                        ' Short whole percentages get two decimals: "5" becomes "5.00" and "-3"
                        ' becomes "-3.00". The numeric column 28 was already set from the raw
                        ' value.
                        If AllTickers(J)(18).Length = 1 Then
                            AllTickers(J)(18) = Strings.Format(Val(AllTickers(J)(18)), "##0.00")
                        ElseIf InStr(AllTickers(J)(18), "-") > 0 And AllTickers(J)(18).Length = 2 Then
                            AllTickers(J)(18) = Strings.Format(Val(AllTickers(J)(18)), "##0.00")
                        End If
                        WLDT.Rows(WLDT.Rows.Count - 1)(13) = AllTickers(J)(18) '-----------------percentage change
                        WLDT.Rows(WLDT.Rows.Count - 1)(14) = AllTickers(J)(5) '----------------- total shares traded
                        WLDT.Rows(WLDT.Rows.Count - 1)(29) = Val(RemoveCommas(AllTickers(J)(5)))
                        WLDT.Rows(WLDT.Rows.Count - 1)(15) = AllTickers(J)(17) '-----------------Total value of shares
                        WLDT.Rows(WLDT.Rows.Count - 1)(30) = CDbl(RemoveCommas(AllTickers(J)(17)))
                        WLDT.Rows(WLDT.Rows.Count - 1)(31) = CDbl(RemoveCommas(AllTickers(J)(9)))
                        WLDT.Rows(WLDT.Rows.Count - 1)(16) = AllTickers(J)(9)
                        ' Column 17 keeps the ticker ID as comma-free text, which the mouse
                        ' handlers read from cell 17, and column 32 keeps the raw value.
                        WLDT.Rows(WLDT.Rows.Count - 1)(17) = AllTickers(J)(0).ToString().Replace(",", "")
                        WLDT.Rows(WLDT.Rows.Count - 1)(32) = AllTickers(J)(0)
                        WLDT.Rows(WLDT.Rows.Count - 1)(18) = 0
                        WLDT.Rows(WLDT.Rows.Count - 1)(33) = 0
                    End If
                End If
            Catch ex As Exception
                ' Undoes a partly filled row: the row added in this pass and its hash key are both
                ' removed, so WLDT and WLHash stay matched and the next ticker can still be
                ' loaded.
                If WLDT.Rows.Count > RowCountBefore Then
                    WLDT.Rows.RemoveAt(WLDT.Rows.Count - 1)
                    WLHash.Remove(Trim(AllTickers(J)(19)))
                End If
            End Try
        Next

    End Sub

    ''' <summary>
    ''' The reverse of CmdOkShow_Click: moves the caption from CboHide to CboShow, saves the column
    ''' as hidden, hides the grid column and then calls drawchecks. Any exception is discarded.
    ''' </summary>
    Sub CmdOkHide_Click(sender As Object, e As EventArgs) Handles CmdOkHide.Click
        Try
            WlLang = 0
            If CboHide.Text = "" Then
                Exit Sub
            End If
            If WlLang = 0 Then
                CboShow.Items.Add(CboHide.Text)
                If MarketName <> "FOREX" And Not MarketName Like "*FX*" Then
                    SetClass.SetHidden(GetItemIndex(CboHide.Text), True)
                Else
                    SetClassMkt.SetHidden(GetItemIndex(CboHide.Text), True)
                End If
                ' Hiding needs no position change, because a hidden column keeps its
                ' VisiblePosition for when it is shown again.
                WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndex(CboHide.Text)).Hidden = True
                CboHide.Items.Remove(CboHide.Text)
                If CboHide.Items.Count <> 0 Then
                    CboHide.Text = CboHide.Items(0)
                End If
                If CboShow.Items.Count <> 0 Then
                    CboShow.Text = CboShow.Items(0)
                End If
            ElseIf WlLang = 1 Then 'for arabic
                CboShow.Items.Add(CboHide.Text)
                If MarketName <> "FOREX" And Not MarketName Like "*FX*" Then
                    SetClass.SetHidden(GetItemIndexArabic(CboHide.Text), False)
                Else
                    SetClassMkt.SetHidden(GetItemIndexArabic(CboHide.Text), False)
                End If
                WlGrid.DisplayLayout.Bands(0).Columns(GetItemIndexArabic(CboHide.Text)).Hidden = True
                CboHide.Items.Remove(CboHide.Text)
                If CboHide.Items.Count <> 0 Then
                    CboHide.Text = CboHide.Items(0)
                End If
                If CboShow.Items.Count <> 0 Then
                    CboShow.Text = CboShow.Items(0)
                End If
            End If
            drawchecks()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checking the box calls ClearEmptyFields and reports a False result in a message box.
    ''' Clearing the box sets Customized to False before ShowEmptyFields runs.
    ''' </summary>
    Private Sub ChkZeroValues_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZeroValues.CheckedChanged
        If ChkZeroValues.Checked Then
            If ClearEmptyFields() = False Then
                MsgBox("Could not check values.", MsgBoxStyle.Exclamation, "NorteTo")
            End If
        Else
            Customized = False
            ShowEmptyFields()
        End If
    End Sub
End Class
End Namespace
