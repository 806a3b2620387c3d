' Fetches per-ticker market-making limits as one CSV line from the server API, stores them in form
' fields and the single balance row, and copies the price limits into the ticker grid. The bid and
' ask grids keep their SortKey and Status columns in step with each cell edit, then re-sum the
' order values into the totals boxes. Mouse clicks toggle row selection and the Cancel flag.
' txtMinSpread accepts only digits and one point, and switches the input layout to English. The
' spread buttons turn a bid and a percentage spread into a suggested price. Each non-empty method
' returns at once when isClosed is true. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio
Imports RemotingEvents.Client

Imports Telerik.WinControls
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.UI
Namespace CYBENIX
Partial Public Class frmMarketMakingAlgo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expected field order in the CSV reply: ticker id, minimum order value, currency id, currency
    ''' symbol, minor-currency flag, minor ratio, tick decimals, max price, min price, max short,
    ''' max long, max spread, then the optional presence, trade-value and count fields. Every
    ''' failure is swallowed, so a bad reply leaves the earlier values in place.
    ''' </summary>
    Private Sub GetMarketMakingInfo()
        Try
            If isClosed = True Then Exit Sub
            ' A Nothing reply skips all parsing and the limit update.
            Dim tempstring As String = GetSKPage(ServerPath.ToString & "/API/MarketMakingInfoAPI.php?outputType=csv&tickerId=" & myTickerID, False, "", 0, "", "", "", 10000, False, False)
            If tempstring IsNot Nothing Then
                Dim tempsplit As String() = tempstring.Split(",")
                ' Fields are applied only when the reply echoes the requested ticker id. Any other
                ' reply still reaches the limit update below, which then uses whatever MinPrice
                ' and MaxPrice already held.
                If tempsplit(0).Trim = myTickerID Then
                    MarketMinimumOrderValue = Val(tempsplit(1))
                    myCurrencyID = tempsplit(2)
                    SelectedCurrencySymbol = tempsplit(3)
                    ' The string field is converted implicitly for the comparison with 1. Any
                    ' other value counts as not minor.
                    IsMinorCurrency = IIf(tempsplit(4) = 1, True, False)
                    MinorToNormalRatio = tempsplit(5)
                    ThisTickPriceDecimal = Val(tempsplit(6))
                    ' Turns the decimal count into the tick size. For example, 2 decimals gives
                    ' 10^2 = 100, and 1/100 = 0.01.
                    TickerTick = 10 ^ ThisTickPriceDecimal
                    TickerTick = 1 / TickerTick

                    MaxPrice = Val(tempsplit(7))
                    MinPrice = Val(tempsplit(8))
                    ' If the reply stops before field 11, the index error jumps to the outer
                    ' Catch. That skips the balance-row update but still calls MyStatusInfo.
                    Try
                        MaxSHORTHoldings = Val(tempsplit(9))
                        MaxLONGHoldings = Val(tempsplit(10))
                        MaxOrdersSpread = Val(tempsplit(11))

                        ' The presence and trade-value fields are optional. If they are missing,
                        ' their previous values remain and the balance row is still filled.
                        Try
                            DailyPresence = Val(tempsplit(12))
                            MonthlyPresence = Val(tempsplit(13))
                            DailyTradeValuePercent = Val(tempsplit(14))
                            MonthTradeValuePercent = Val(tempsplit(15))
                            TickerisActive = Val(tempsplit(15))
                            ViolationID = Val(tempsplit(16))
                            NoofBuys = Val(tempsplit(17))
                            NoOfSells = Val(tempsplit(18))
                        Catch ex As Exception
                        End Try

                        ' The balance row is written only when exactly one row exists. With zero
                        ' or several rows, the limits stay in the fields only.
                        If myBalances.Count = 1 Then
                            myBalances(0).MaxQtyLong = FormatSmartly2(NoCommas(MaxLONGHoldings.ToString), 3)
                            myBalances(0).MaxQtyShort = FormatSmartly2(NoCommas(MaxSHORTHoldings.ToString), 3)
                            myBalances(0).MaxSpread = MaxOrdersSpread.ToString
                            myBalances(0).MarketMinOrderValue = FormatSmartly2(NoCommas(MarketMinimumOrderValue.ToString), 0)
                            Try
                                myBalances(0).DailyPresence = FormatSmartly2(NoCommas(DailyPresence.ToString), 0) & "%"
                                myBalances(0).MonthlyPresence = FormatSmartly2(NoCommas(MonthlyPresence.ToString), 0) & "%"

                                ' A zero percentage is shown as a blank cell rather than "0%".
                                If DailyTradeValuePercent = 0 Then
                                    myBalances(0).DailyTradeValuePercent = ""
                                Else
                                    myBalances(0).DailyTradeValuePercent = FormatSmartly2(NoCommas(DailyTradeValuePercent.ToString), 2) & "%"
                                End If

                                If MonthTradeValuePercent = 0 Then
                                    myBalances(0).MonthTradeValuePercent = ""
                                Else
                                    myBalances(0).MonthTradeValuePercent = FormatSmartly2(NoCommas(MonthTradeValuePercent.ToString), 2) & "%"
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    Catch ex As Exception
                    End Try

                    MyStatusInfo(myTickerID)
                End If

                ' Non-positive limits leave the grid's limitdown and limitUp cells unchanged.
                Try
                    If Val(MinPrice) > 0 Then
                        TickerRow21.UltraGrid1.Rows(0).Cells("limitdown").Value = MinPrice
                    End If

                    If Val(MaxPrice) > 0 Then
                        TickerRow21.UltraGrid1.Rows(0).Cells("limitUp").Value = MaxPrice
                    End If
                Catch ex As Exception
                End Try
            Else
            End If
        Catch ex As Exception


        End Try


    End Sub
    Private Sub BtnSuggest1_Click(sender As Object, e As EventArgs) Handles BtnSuggest1.Click
        If isClosed = True Then Exit Sub
        Dim LastPrice As Double = 0
        Dim _theBid As Double = 0
        Dim _theAsk As Double = 0
        Dim _requiredSpread As Double = 0
        Dim _maxSpread As Double = 0
        Dim _calculatedTop As Double

        Dim _tempPriceHolder As Double = 0
        Dim _tick As Double = 0
        Dim _targetBid As Double = 0
        Dim _targetSuggestedBidIfCase As Double = 0

        Dim _MyTickerRow As Tickers

        _MyTickerRow = MyTickers.Where(Function(r) r.TickerID = CInt(myTickerID)).FirstOrDefault
        If _MyTickerRow Is Nothing Then Exit Sub


        ' This is the same tick size as TickerTick. For example, 3 decimals gives 0.001.
        _tick = (1 / 10 ^ ThisTickPriceDecimal)
        ' Val after NoCommas reads "1,234.5" as 1234.5, and a blank or non-numeric cell gives 0.
        LastPrice = Val(NoCommas(TickerRow21.UltraGrid1.Rows(0).Cells("cPrice").Value.ToString))

        _theBid = Val(NoCommas(TickerRow21.UltraGrid1.Rows(0).Cells("Bid").Value.ToString))
        _theAsk = Val(NoCommas(TickerRow21.UltraGrid1.Rows(0).Cells("Offer").Value.ToString))

        _requiredSpread = Val(txtMinSpread.Text)

        _maxSpread = Val(MaxOrdersSpread)


        ' At least one of the bid or the last price must be non-zero. An ask alone is not enough.
        If _theBid = 0 And LastPrice = 0 Then
            MsgBox("No prices to calculate values!")
            Exit Sub
        End If


        If _theBid > 0 Then

            _tempPriceHolder = _theBid - _tick

        End If

        ' The grids are re-sorted and reset before the target bid is worked out.
        SortGrid(False, False)
        ResetGrid()
        ' This is the inverse of the ask formula in BtnClacAskFromSpread_Click, but here the
        ' spread is taken straight from txtMinSpread without dividing by 100.
        _targetBid = _theBid * (_requiredSpread - 2) / (-1 * _requiredSpread - 2)
        Dim bidCount As Integer = BidSide.Count

        ' Each row with a live order id and a positive price overwrites _targetBid with that price
        ' minus one tick, so the last such row in BidSide wins.
        For i As Integer = 0 To bidCount - 1
            If Val(BidSide(i).OrderID) > 0 And Val(BidSide(i).Price) > 0 Then
                _targetBid = Val(BidSide(i).Price) - _tick

            ElseIf Val(BidSide(i).OrderID) = 0 Then

            End If
        Next

    End Sub

    ''' <summary>
    ''' Reacts only to edits in the price, volume, order-id and Cancel columns. The bid total is
    ''' recalculated after every update, whatever the column.
    ''' </summary>
    Private Sub iGridBid_AfterCellUpdate(sender As Object, e As CellEventArgs) Handles iGridBid.AfterCellUpdate
        If isClosed = True Then Exit Sub
        Try
            If e.Cell.Column.Key = "Cancel" Or e.Cell.Column.Key = "NewPrice" Or e.Cell.Column.Key = "Price" Or e.Cell.Column.Key = "Volume" Or e.Cell.Column.Key = "NewVolume" Or e.Cell.Column.Key = "OrderID" Then
                Dim myRow As UltraGridRow = e.Cell.Row
                ' A row counts as an amendment when it is flagged Cancel, has a live order id, and
                ' has both a positive new price and a positive new volume. Such a row sorts by its
                ' new price, and any other row sorts by its original Price. The SortKey column
                ' uses the comparer set in the Load handler.
                If CBool(myRow.Cells("Cancel").Value) And Val(myRow.Cells("OrderID").Value) > 0 And (Val(NoCommas(myRow.Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(myRow.Cells("NewVolume").Value.ToString)) > 0) Then
                    myRow.Cells("SortKey").Value = NoCommas(myRow.Cells("NewPrice").Value.ToString)
                Else
                    myRow.Cells("SortKey").Value = NoCommas(myRow.Cells("Price").Value.ToString)
                End If

                Try
                    ' Because And binds tighter than Or in VB, this reads as (flagged, live order,
                    ' and new price or new volume zero) Or (all four price and volume cells zero).
                    ' Either case marks the row "---".
                    If CBool(myRow.Cells("Cancel").Value) And _
Val(NoCommas(myRow.Cells("OrderID").Value.ToString)) > 0 And _
((Val(NoCommas(myRow.Cells("NewPrice").Value.ToString)) = 0 Or Val(NoCommas(myRow.Cells("NewVolume").Value.ToString)) = 0)) Or _
(Val(NoCommas(myRow.Cells("NewPrice").Value.ToString)) = 0 And Val(NoCommas(myRow.Cells("NewVolume").Value.ToString)) = 0 And _
Val(NoCommas(myRow.Cells("Price").Value.ToString)) = 0 And Val(NoCommas(myRow.Cells("Volume").Value.ToString)) = 0) Then
                        myRow.Cells("Status").Value = "---"
                    End If
                Catch ex As Exception
                End Try
            End If
            ' Runs even when the edited column is not in the list above.
            CalculateBidValue()


        Catch ex As Exception
            Logger("after cell update() ", Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the bid handler for the ask grid. It applies the same SortKey and Status rules, then
    ''' recalculates the ask total.
    ''' </summary>
    Private Sub iGridAsk_AfterCellUpdate(sender As Object, e As CellEventArgs) Handles iGridAsk.AfterCellUpdate
        If isClosed = True Then Exit Sub

        Try
            If e.Cell.Column.Key = "Cancel" Or e.Cell.Column.Key = "NewPrice" Or e.Cell.Column.Key = "Price" Or e.Cell.Column.Key = "Volume" Or e.Cell.Column.Key = "NewVolume" Or e.Cell.Column.Key = "OrderID" Then
                Dim myRow As UltraGridRow = e.Cell.Row
                If CBool(myRow.Cells("Cancel").Value) And Val(myRow.Cells("OrderID").Value) > 0 And (Val(NoCommas(myRow.Cells("NewPrice").Value.ToString)) > 0 And Val(NoCommas(myRow.Cells("NewVolume").Value.ToString)) > 0) Then
                    myRow.Cells("SortKey").Value = NoCommas(myRow.Cells("NewPrice").Value.ToString)
                Else
                    myRow.Cells("SortKey").Value = NoCommas(myRow.Cells("Price").Value.ToString)
                End If
                Try
                    ' Same precedence as the bid side: a flagged live order missing its new price
                    ' or volume, or a row with all four price and volume cells zero, gets "---".
                    If CBool(myRow.Cells("Cancel").Value) And _
Val(myRow.Cells("OrderID").Value) > 0 And
((Val(NoCommas(myRow.Cells("NewPrice").Value.ToString)) = 0 Or Val(NoCommas(myRow.Cells("NewVolume").Value.ToString)) = 0)) Or
(Val(NoCommas(myRow.Cells("NewPrice").Value.ToString)) = 0 And Val(NoCommas(myRow.Cells("NewVolume").Value.ToString)) = 0 _
And Val(NoCommas(myRow.Cells("Price").Value.ToString)) = 0 And Val(NoCommas(myRow.Cells("Volume").Value.ToString)) = 0) Then
                        myRow.Cells("Status").Value = "---"
                    End If
                Catch ex As Exception
                End Try
            End If
            CalculateAskValue()


        Catch ex As Exception
            Logger("after cell update() ", Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Rows flagged Cancel contribute NewValue in place of Value, so the total reflects the book
    ''' after the pending changes. For example, Value 1,000 unflagged plus a flagged row with
    ''' NewValue 300 gives 1,300. A flagged row with a blank NewValue adds 0.
    ''' </summary>
    Private Sub CalculateBidValue()
        If isClosed = True Then Exit Sub
        Try
            Dim myValue As Double = 0
            For i As Integer = 0 To iGridBid.Rows.Count - 1
                With iGridBid
                    If Not CBool(.Rows(i).Cells("Cancel").Value) Then
                        myValue += Val(NoCommas(.Rows(i).Cells("Value").Value.ToString))
                    Else
                        myValue += Val(NoCommas(.Rows(i).Cells("NewValue").Value.ToString))
                    End If
                End With
            Next
            ' The total is formatted to BalancePriceDecimal, then ColorOrderValues recolours it
            ' against the other totals.
            txtBidOrderValue.Text = FormatSmartly2(myValue.ToString, BalancePriceDecimal)
            ColorOrderValues()
        Catch ex As Exception
            Logger("calculate bid value() ", Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same summing rule as CalculateBidValue, applied to the ask grid.
    ''' </summary>
    Private Sub CalculateAskValue()
        If isClosed = True Then Exit Sub
        Try
            Dim myValue As Double = 0
            For i As Integer = 0 To iGridAsk.Rows.Count - 1
                With iGridAsk
                    If Not CBool(.Rows(i).Cells("Cancel").Value) Then
                        myValue += Val(NoCommas(.Rows(i).Cells("Value").Value.ToString))
                    Else
                        myValue += Val(NoCommas(.Rows(i).Cells("NewValue").Value.ToString))
                    End If
                End With
            Next
            txtAskOrderValue.Text = FormatSmartly2(myValue.ToString, BalancePriceDecimal)
            ColorOrderValues()
        Catch ex As Exception
            Logger("calculate ask value() ", Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Hit-tests the element under the pointer. Clicks on a scroll arrow are ignored so that
    ''' scrolling does not toggle rows.
    ''' </summary>
    Private Sub iGridBid_MouseClick(sender As Object, e As MouseEventArgs) Handles iGridBid.MouseClick
        If isClosed = True Then Exit Sub
        Try
            Dim point As System.Drawing.Point
            point = New System.Drawing.Point(e.X, e.Y)

            Dim _uie As Infragistics.Win.UIElement = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(point)
            If _uie.GetType.ToString = "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Then
            Else
                Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = CType(_uie.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell)), Infragistics.Win.UltraWinGrid.UltraGridCell)

                If Not cell Is Nothing Then
                    ' Any cell click flips the row's selection, so a second click on the same row
                    ' deselects it.
                    cell.Row.Selected = Not cell.Row.Selected

                    ' A click in the Cancel column also flips that flag and highlights the cell
                    ' while it is set. The flag is what CalculateBidValue and the SortKey rule
                    ' read.
                    If cell.Column.Key.ToString = "Cancel" Then
                        cell.Value = Not cell.Value
                        If cell.Value = True Then
                            cell.Appearance.BackColor = SystemColors.Highlight
                        Else
                            cell.Appearance.BackColor = Color.White
                        End If
                    End If
                End If
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same hit-test and toggle behaviour as the bid grid click handler.
    ''' </summary>
    Private Sub iGridAsk_MouseClick(sender As Object, e As MouseEventArgs) Handles iGridAsk.MouseClick
        If isClosed = True Then Exit Sub
        Try
            Dim point As System.Drawing.Point
            point = New System.Drawing.Point(e.X, e.Y)
            Dim _uie As Infragistics.Win.UIElement = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(point)
            If _uie.GetType.ToString = "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Then
            Else

                Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = CType(_uie.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell)), Infragistics.Win.UltraWinGrid.UltraGridCell)

                If Not cell Is Nothing Then
                    cell.Row.Selected = Not cell.Row.Selected

                    ' Flips the ask row's Cancel flag and highlights it while the flag is set.
                    If cell.Column.Key.ToString = "Cancel" Then
                        cell.Value = Not cell.Value
                        If cell.Value = True Then
                            cell.Appearance.BackColor = SystemColors.Highlight
                        Else
                            cell.Appearance.BackColor = Color.White
                        End If
                    End If
                End If
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtMinOrderValue_Enter(sender As Object, e As EventArgs)
    End Sub
    Private Sub txtMinOrderValue_Leave(sender As Object, e As EventArgs)
    End Sub
    Private Sub txtMinOrderValue_MouseClick(sender As Object, e As MouseEventArgs)
    End Sub
    Private Sub txtMinOrderValue_KeyPress(sender As Object, e As KeyPressEventArgs)

    End Sub
    Private Sub txtMaxShort_KeyPress(sender As Object, e As KeyPressEventArgs)
    End Sub
    Private Sub txtMaxShort_Enter(sender As Object, e As EventArgs)
    End Sub
    Private Sub txtMaxShort_Leave(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Both grids sort SortKey with NORVARELComparej.
    ''' </summary>
    Private Sub frmMarketMakingAlgo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If isClosed = True Then Exit Sub
        ' If a SortKey column is missing, the error is swallowed and that grid keeps its default
        ' sorting.
        Try
            iGridBid.DisplayLayout.Bands(0).Columns("SortKey").SortComparer = New NORVARELComparej
            iGridAsk.DisplayLayout.Bands(0).Columns("SortKey").SortComparer = New NORVARELComparej
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtMaxLong_MouseClick(sender As Object, e As MouseEventArgs)
    End Sub
    Private Sub txtMaxLong_Enter(sender As Object, e As EventArgs)
    End Sub
    Private Sub txtMaxSpread_MouseClick(sender As Object, e As MouseEventArgs)
    End Sub
    Private Sub txtMinSpread_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMinSpread.KeyPress
        If isClosed = True Then Exit Sub
        Dim _Asc As Integer = Asc(e.KeyChar)
        ' Backspace (code 8) is always let through so that the user can delete.
        If _Asc = 8 Then Exit Sub

        ' Marks any key other than a digit or point as handled. It does not exit, so a point still
        ' goes through the check below.
        If Not Chr(_Asc) = "." And (UCase(Chr(_Asc)) > "9" Or UCase(Chr(_Asc)) < "0") Then
            e.Handled = True
        End If
        'this part handls  the change of the "." to "0." wheh  user presses "." otherwise 0. will not appear
        If InStr(1, txtMinSpread.Text, ".") > 0 And Chr(_Asc) = "." Then
            If Val(txtMinSpread.Text) <> 0 Then
                'to ignore the key press
                e.Handled = True
                Exit Sub
            Else
                'to ignore the key press , but to display "0." in the click format
                e.Handled = True
                txtMinSpread.Text = "0."
                txtMinSpread.Select(txtMinSpread.Text.Length, 0)
                Exit Sub

            End If
        End If
    End Sub
    Private Sub txtMaxShort_MouseClick(sender As Object, e As MouseEventArgs)
    End Sub
    Private Sub txtMaxLong_Leave(sender As Object, e As EventArgs)
    End Sub
    Private Sub txtMaxTradedToday_Leave(sender As Object, e As EventArgs)

    End Sub
    Private Sub txtMaxTradedToday_MouseClick(sender As Object, e As MouseEventArgs)

    End Sub
    Private Sub txtMaxTradedToday_Enter(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Commas are stripped and the whole text is selected, so typing replaces the value.
    ''' </summary>
    Private Sub txtMinSpread_Enter(sender As Object, e As EventArgs) Handles txtMinSpread.Enter
        If isClosed = True Then Exit Sub
        If txtMinSpread.Text.Length > 0 Then
            txtMinSpread.Text = NoCommas(txtMinSpread.Text)
            txtMinSpread.SelectionStart = 0
            txtMinSpread.SelectionLength = txtMinSpread.Text.Length
        End If

        txtMinSpread.RightToLeft = RightToLeft.No
        txtMinSpread.ImeMode = Windows.Forms.ImeMode.On

        'Auto set the language to english
        Dim cultures As String() = New String() {"English", "US"}
        Dim foundLanguage As Boolean = False


        For x As Integer = 0 To cultures.Length - 1
            For Each lang As InputLanguage In InputLanguage.InstalledInputLanguages
                If lang.LayoutName.IndexOf(cultures(x)) >= 0 Then
                    InputLanguage.CurrentInputLanguage = lang
                    foundLanguage = True
                    Exit For
                End If
            Next

            If foundLanguage = True Then
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' Repeats the Enter logic, so clicking inside an already focused box selects the whole text
    ''' again and reasserts the layout.
    ''' </summary>
    Private Sub txtMinSpread_MouseClick(sender As Object, e As MouseEventArgs) Handles txtMinSpread.MouseClick
        If isClosed = True Then Exit Sub
        If txtMinSpread.Text.Length > 0 Then
            txtMinSpread.Text = NoCommas(txtMinSpread.Text)
            txtMinSpread.SelectionStart = 0
            txtMinSpread.SelectionLength = txtMinSpread.Text.Length
        End If

        txtMinSpread.RightToLeft = RightToLeft.No
        txtMinSpread.ImeMode = Windows.Forms.ImeMode.On
        'Auto set the language to english
        Dim cultures As String() = New String() {"English", "US"}
        Dim foundLanguage As Boolean = False
        For x As Integer = 0 To cultures.Length - 1
            For Each lang As InputLanguage In InputLanguage.InstalledInputLanguages
                If lang.LayoutName.IndexOf(cultures(x)) >= 0 Then
                    InputLanguage.CurrentInputLanguage = lang
                    foundLanguage = True
                    Exit For
                End If
            Next

            If foundLanguage = True Then
                Exit For
            End If
        Next

    End Sub

    Private Sub BtnClacAskFromSpread_Click(sender As Object, e As EventArgs) Handles BtnClacAskFromSpread.Click
        If isClosed = True Then Exit Sub
        Dim _Ask As Double = 0
        Dim _Spread As Double = 0
        Dim _adjustedLastPrice As Double = 0

        ' Both the suggested bid and the spread must be positive. Otherwise the user is prompted
        ' and nothing is changed.
        If (Val(NoCommas(txtSuggestBid.Text)) > 0) And (Val(NoCommas(txtMinSpread.Text)) > 0) Then

            ' txtMinSpread holds a percentage, so for example 2 becomes 0.02.
            _Spread = (Val(NoCommas(txtMinSpread.Text)) / 100)

            ' For example, a bid of 100 and spread 0.02 give 100 × (−2.02 / −1.98) ≈ 102.0202.
            _Ask = (Val(NoCommas(txtSuggestBid.Text))) * ((-1 * _Spread - 2) / (_Spread - 2))

            ' Floors onto the tick grid. With 2 decimals, 102.0202 × 100 = 10202.02, which floors
            ' to 10202 and becomes 102.02, so the ask is always rounded down, never up.
            _adjustedLastPrice = Math.Floor((_Ask * 10 ^ ThisTickPriceDecimal))

            txtSuggestedPrice.Text = FormatSmartly2((_adjustedLastPrice / (10 ^ ThisTickPriceDecimal)).ToString, ThisTickPriceDecimal)


        Else

            MsgBox("Please fill the suggested Bid and Min Spread to calculate a suggested Ask price.")

        End If


    End Sub
End Class
End Namespace
