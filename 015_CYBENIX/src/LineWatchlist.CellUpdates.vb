' Keeps the watchlist's symbol list in step with its grid and applies incoming quote updates to
' grid cells. Adding appends symbols to the comma-separated MyWebSymbols, refreshes and recolours
' the grid, then raises AddToWatchList. Removing deletes the grid row, strips the symbol from
' MyWebSymbols and decrements its count in MyWebSymbolsHash, dropping its ticker from WLTickers at
' the last reference. For a quote update, UpdateGridInfo finds the WLDT row by ticker ID and hands
' each changed field to FormatCellByTickerID, which writes and colours the cell and queues a
' timestamped row/column record on Q. Option Compare Text makes plain string "=" comparisons
' case-insensitive.
Option Compare Text

Imports System.Runtime.Remoting.Lifetime
Imports System.Threading
Imports Infragistics.Win.UltraWinGrid
Imports CYBENIX.Master
Imports CYBENIX.ModAll
Imports CYBENIX.ModGrid
Imports CYBENIX.ModWATCHLIST

Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits System.Windows.Forms.UserControl

    Public Sub RefreshWl2()
        If objfrmConnectionManager.InvokeRequired = True Then
            ' The call is marshalled to RefreshWl, not to this method, so a call from another
            ' thread never clears TidVsSymbol1 here.
            objfrmConnectionManager.Invoke(New GeneralDelegate(AddressOf RefreshWl))
        Else
            Try
                ' TidVsSymbol1 is emptied before the market refresh; an exception from either step
                ' is swallowed, which can leave the map empty.
                TidVsSymbol1.Clear()
                objfrmConnectionManager.RefreshMKT(MarketName)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Public Sub AddSymbolToWatchlist(ByVal Symbol As ArrayList)
        Dim i As Integer
        For i = 0 To Symbol.Count - 1
            ' This test is case-sensitive despite Option Compare Text. It matches whole
            ' comma-separated entries (the symbol alone or with its market), so only a symbol
            ' already listed is skipped.
            If Not System.Text.RegularExpressions.Regex.IsMatch("," & MyWebSymbols & ",", "," & System.Text.RegularExpressions.Regex.Escape(Symbol(i).ToString()) & "(@[^,]*)?,") Then
                ' When MyWebSymbols starts empty this yields a leading comma, e.g. ",ABC"; empty
                ' entries do no harm because every test wraps the list in commas first.
                MyWebSymbols = MyWebSymbols + "," + Symbol(i).ToString()
            End If
        Next
        Try
            ' The refresh runs even when every symbol was already listed, and its errors are
            ' ignored so that recolouring and the event still happen.
            RefreshWl()
        Catch ex As Exception

        End Try

        RecolorGrid_Threaded()
        If Symbol.Count > 0 Then
            ' The event carries the full argument list, including symbols skipped above as
            ' duplicates.
            RaiseEvent AddToWatchList(Symbol)
        End If
    End Sub


    Public Sub RemoveSymbolFromWatchlist(ByVal symbol1 As ArrayList)

        Dim i, j As Integer, TS As String
        For j = 0 To symbol1.Count - 1
            ' Each symbol is handled in its own Try, so a failure on one symbol still lets the
            ' rest be removed.
            TS = Trim(symbol1(j))


            Try

                For i = 0 To WlGrid.Rows.Count - 1
                    SyncLock WlGrid.Rows(i)
                        ' Grid column 1 holds the symbol; under Option Compare Text this match is
                        ' case-insensitive, unlike the regex on MyWebSymbols below.
                        If Trim(WlGrid.Rows(i).Cells(1).Value) = TS Then
                            ' Delete(False) removes the row without a confirmation prompt; the
                            ' Exit For below stops the scan before the shifted row indexes are
                            ' read.
                            WlGrid.Rows(i).Delete(False)
                            ' Lookarounds leave the commas unconsumed, so adjacent matches are all
                            ' replaced: for "ABC,XYZ@M1,DEF" and TS "XYZ", ",ABC,XYZ@M1,DEF,"
                            ' becomes ",ABC, ,DEF,".
                            Dim padded As String = System.Text.RegularExpressions.Regex.Replace("," & MyWebSymbols & ",", "(?<=,)" & System.Text.RegularExpressions.Regex.Escape(TS) & "(@[^,]*)?(?=,)", " ")
                            ' Stripping the two padding commas gives "ABC, ,DEF"; the removed
                            ' entry stays as a blank placeholder.
                            MyWebSymbols = padded.Substring(1, padded.Length - 2)

                            ' MyWebSymbolsHash works as a reference count: a count of 3 is stored
                            ' back as 2, and only a count of 1 or less drops the entry and its
                            ' ticker from WLTickers.
                            If MyWebSymbolsHash.ContainsKey(TS) Then
                                Dim qty As Integer = Val(MyWebSymbolsHash(TS))
                                If qty > 1 Then
                                    qty = qty - 1
                                    MyWebSymbolsHash.Remove(TS)


                                    MyWebSymbolsHash.Add(TS, qty)
                                Else
                                    MyWebSymbolsHash.Remove(TS)
                                    WLTickers.Remove(ModAll.GetTickerID(TS, "1", mkt))
                                End If
                            End If
                            ' Only the first matching grid row is removed for each symbol in the
                            ' argument list.
                            Exit For
                        End If
                    End SyncLock


                Next
            Catch ex As Exception

            End Try
        Next


        Try

        Catch ex As Exception

        End Try


        If WatchlistDocked Then
            RecolorDockedWatchlist()
        Else
            RecolorRegularWatchlist()
        End If
    End Sub
    ''' <summary>
    ''' Data must be a RowObject; any failure, including a bad cast, is swallowed and the update is
    ''' dropped.
    ''' </summary>
    Private Sub UpdateGridInfo(ByVal Data As Object)
        Dim a As Integer
        Try
            Dim Row As RowObject
            Row = New RowObject
            Row = Data

            Dim obj As UpdateValues
            obj = New UpdateValues
            Dim i As Integer
            ' The search matches the ticker ID against WLDT column 17; rows whose value cannot be
            ' compared raise InvalidCastException and are skipped.
            For i = 0 To WLDT.Rows.Count - 1
                Try
                    If Row.TickerID = WLDT.Rows(i).Item(17) Then Exit For
                Catch ex As InvalidCastException

                End Try
            Next
            ' If no row matched, the For loop leaves i equal to Rows.Count, so an update for an
            ' unknown ticker changes nothing.
            If i <> WLDT.Rows.Count Then
                Try

                    SyncLock (WLDT.Rows(i))
                        ' Val turns empty or non-numeric text into 0, so a field that is blank or
                        ' zero never overwrites the cell; a genuine zero is never shown.
                        If Val(Row.pClose) = 0 Then
                        ElseIf WLDT.Rows(i).Item(4) <> Row.pClose Then

                            FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(4), Row.pClose, 4, i)

                            ' Each changed field at WLDT column c also gets a zero-padded copy in
                            ' grid column c+15; for example, 12.5 becomes "0000012.5000", so for
                            ' non-negative values text order matches numeric order.
                            WlGrid.Rows(R_I).Cells(19).Value = Format(Val(RemoveCommas(Row.pClose)), "0000000.0000")

                        End If
                        a = 2
                        If Val(Row.High) = 0 Then
                        ElseIf WLDT.Rows(i).Item(5) <> Row.High Then

                            FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(5), Row.High, 5, i)

                            WlGrid.Rows(R_I).Cells(20).Value = Format(Val(RemoveCommas(Row.High)), "0000000.0000")

                        End If
                        a = 3
                        If Val(Row.Low) = 0 Then
                        ElseIf WLDT.Rows(i).Item(6) <> Row.Low Then

                            FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(6), Row.Low, 6, i)

                            WlGrid.Rows(R_I).Cells(21).Value = Format(Val(RemoveCommas(Row.Low)), "0000000.0000")

                        End If
                        a = 4
                        If Val(Row.Bid) = 0 Then
                        ElseIf WLDT.Rows(i).Item(7) <> Row.Bid Then

                            FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(7), Row.Bid, 7, i)

                            WlGrid.Rows(R_I).Cells(22).Value = Format(Val(RemoveCommas(Row.Bid)), "0000000.0000")

                        End If
                        a = 5
                        If Val(Row.BidVol) = 0 Then
                        ElseIf WLDT.Rows(i).Item(8) <> Row.BidVol Then


                            FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(8), Row.BidVol, 8, i)

                            WlGrid.Rows(R_I).Cells(23).Value = Format(Val(RemoveCommas(Row.BidVol)), "0000000.0000")

                        End If
                        a = 6
                        If Val(Row.Offer) = 0 Then
                        ElseIf WLDT.Rows(i).Item(9) <> Row.Offer Then


                            FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(9), Row.Offer, 9, i)

                            WlGrid.Rows(R_I).Cells(24).Value = Format(Val(RemoveCommas(Row.Offer)), "0000000.0000")

                        End If
                        a = 7
                        If Val(Row.OfferVol) = 0 Then
                        ElseIf WLDT.Rows(i).Item(10) <> Row.OfferVol Then


                            FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(10), Row.OfferVol, 10, i)

                            WlGrid.Rows(R_I).Cells(25).Value = Format(Val(RemoveCommas(Row.OfferVol)), "0000000.0000")

                        End If
                        a = 8
                        If Val(Row.cPrice) = 0 Then
                        ElseIf WLDT.Rows(i).Item(11) <> Row.cPrice Then


                            FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(11), Row.cPrice, 11, i)

                            WlGrid.Rows(R_I).Cells(26).Value = Format(Val(RemoveCommas(Row.cPrice)), "0000000.0000")

                        End If
                        a = 9
                        If Val(Row.Trades) = 0 Then
                        ElseIf WLDT.Rows(i).Item(12) <> Row.Trades Then


                            FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(12), Row.Trades, 12, i)

                            WlGrid.Rows(R_I).Cells(27).Value = Format(Val(RemoveCommas(Row.Trades)), "0000000.0000")

                        End If
                        a = 10
                        If Val(Row.percent) = 0 Then
                        ElseIf WLDT.Rows(i).Item(13) <> Row.percent Then


                            FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(13), Row.percent, 13, i)

                            WlGrid.Rows(R_I).Cells(28).Value = Format(Val(RemoveCommas(Row.percent)), "0000000.0000")

                        End If
                        a = 11
                        If Val(Row.mVolume) = 0 Then
                        ElseIf WLDT.Rows(i).Item(14) <> Row.mVolume Then


                            FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(14), Row.mVolume, 14, i)

                            ' Volume and value use a wider pattern, since they can exceed the
                            ' seven integer digits used by the price columns.
                            WlGrid.Rows(R_I).Cells(29).Value = Format(Val(RemoveCommas(Row.mVolume)), "00000000000000.0000")

                        End If
                        a = 12
                        If Val(Row.mValue) = 0 Then
                        ElseIf WLDT.Rows(i).Item(15) <> Row.mValue Then

                            ' Value is written straight into column 15, with no highlight and no
                            ' queue record.
                            WlGrid.Rows(i).Cells(15).Value = Row.mValue


                            WlGrid.Rows(R_I).Cells(30).Value = Format(Val(RemoveCommas(Row.mValue)), "00000000000000.0000")

                        End If
                        a = 13
                        If Val(Row.vChange) = 0 Then
                        Else
                            If WLDT.Rows(i).Item(16) <> Row.vChange Then

                                FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(16), Row.vChange, 16, i)


                                WlGrid.Rows(R_I).Cells(31).Value = Format(Val(RemoveCommas(Row.vChange)), "0000000.0000")

                            End If

                            ' The ticker ID in column 17 is only re-synced when vChange is
                            ' nonzero.
                            If WLDT.Rows(i).Item(17) <> Row.TickerID Then WLDT.Rows(i).Item(17) = Row.TickerID
                        End If
                        a = 14
                        ' AvgPrice is highlighted through FormatCellByTickerID but gets no padded
                        ' copy.
                        If Val(Row.AvgPrice) = 0 Then
                        ElseIf WLDT.Rows(i).Item(18) <> Row.AvgPrice Then


                            FormatCellByTickerID(Row.TickerID, WLDT.Rows(i).Item(18), Row.AvgPrice, 18, i)

                        End If
                        a = 15
                    End SyncLock
                Catch ex As System.IndexOutOfRangeException
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the input one character at a time and skips commas, e.g. "1,234.50" gives "1234.50";
    ''' for empty input the loop never runs and the result is left unassigned.
    ''' </summary>
    Public Function RemoveCommas(ByVal strIn As String) As String
        On Error Resume Next

        Dim intPosition As Integer
        For intPosition = 1 To Len(strIn)

            If Mid(strIn, intPosition, 1) <> "," Then RemoveCommas = RemoveCommas + Mid(strIn, intPosition, 1)
        Next


    End Function
    Private Function GetRowIndex(ByVal TID As String) As Integer
        ' A negative ID is matched by absolute value against visible rows only, so "-125" finds a
        ' row holding 125 or -125.
        If Val(TID) < 0 Then
            Try
                Dim i As Integer
                For i = 0 To WlGrid.Rows.Count - 1
                    If WlGrid.Rows(i).Hidden Then Continue For
                    ' A row whose column 17 value is Nothing throws here, and the Catch ends the
                    ' whole search with -1.
                    If WlGrid.Rows(i).Cells(17).Value.ToString.Length = 0 Then Continue For
                    If Math.Abs(Val(TID)) = Math.Abs(Val(WlGrid.Rows(i).Cells(17).Value)) Then
                        GetRowIndex = i
                        Exit Function
                    End If
                Next


                GetRowIndex = -1
            Catch ex As Exception
                GetRowIndex = -1
            End Try
        Else
            ' A non-negative ID is compared numerically with every row, hidden ones included; -1
            ' means no match or an error.
            Try
                Dim i As Integer
                For i = 0 To WlGrid.Rows.Count - 1
                    Dim s1 As Double
                    s1 = Val(WlGrid.Rows(i).Cells(17).Value)
                    If Val(TID) = s1 Then
                        GetRowIndex = i
                        Exit Function
                    End If
                Next


                GetRowIndex = -1
            Catch ex As Exception
                GetRowIndex = -1
            End Try

        End If
    End Function


    Public Sub DO_dynamic()

    End Sub

    ''' <summary>
    ''' TICKID and ind are not used; every write goes to grid row R_I at column CI, and old and new
    ''' values are compared as numbers after removing commas.
    ''' </summary>
    Private Sub FormatCellByTickerID(ByVal TICKID As Integer, ByVal Oldvalue As String, ByVal NewValue As String, ByVal CI As Integer, ByVal ind As Integer)
        Dim OldVal As Double = 0, NewVal As Double = 0
        OldVal = Val(Oldvalue.Replace(",", ""))
        NewVal = Val(NewValue.Replace(",", ""))


        Select Case CI
            ' A rise turns the cell light green and a fall pink; equal numbers such as "1,000" and
            ' "1000.0" leave the cell untouched, yet a queue record is still added.
            Case 16
                If OldVal < NewVal Then
                    WlGrid.Rows(R_I).Cells(CI).SetValue(NewValue, False)
                    WlGrid.Rows(R_I).Cells(CI).Appearance.BackColor = Color.LightGreen
                ElseIf OldVal > NewVal Then
                    WlGrid.Rows(R_I).Cells(CI).SetValue(NewValue, False)
                    WlGrid.Rows(R_I).Cells(CI).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                End If
                SetValue(R_I, CI)
            ' Trades are written with no colour and no queue record.
            Case 12
                WlGrid.Rows(R_I).Cells(CI).SetValue(NewValue, False)
            ' High and low are always written and marked yellow and bold, whatever the direction
            ' of the change.
            Case 5, 6
                WlGrid.Rows(R_I).Cells(CI).SetValue(NewValue, False)
                WlGrid.Rows(R_I).Cells(CI).Appearance.BackColor = Color.LightYellow
                WlGrid.Rows(R_I).Cells(CI).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                SetValue(R_I, CI)
            Case Else
                If OldVal < NewVal Then
                    WlGrid.Rows(R_I).Cells(CI).SetValue(NewValue, False)
                    WlGrid.Rows(R_I).Cells(CI).Appearance.BackColor = Color.LightGreen
                ElseIf OldVal > NewVal Then
                    WlGrid.Rows(R_I).Cells(CI).SetValue(NewValue, False)
                    WlGrid.Rows(R_I).Cells(CI).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                End If
                SetValue(R_I, CI)
        End Select

    End Sub

    Public Sub SetValue(r_id As Integer, c_id As Integer)
        Try
            ' The record is "seconds since midnight,row,column"; commas in the timer are turned
            ' into dots so that a comma decimal separator cannot split the first field, e.g.
            ' "45296.25,3,16".
            Dim NQ As String = DateAndTime.Timer.ToString.Replace(",", ".") & "," & r_id & "," & c_id
            Q.Enqueue(NQ)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Queues the cell itself, wrapped in a NewQ, on Q2 rather than on Q.
    ''' </summary>
    Public Sub SetValue(ByVal cell As Infragistics.Win.UltraWinGrid.UltraGridCell)
        Try
            Dim nq As NewQ
            nq = New NewQ
            nq.Cell = cell
            Q2.Enqueue(nq)
            Exit Sub
        Catch ex As Exception

        End Try
    End Sub

    Public Sub ProcessDataForFirstTime(ByVal Symbol As String, ByVal SymbolAlias As String, ByVal Desc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String, ByVal TickerID As String, ByVal AvgPrice As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String)

    End Sub

    ''' <summary>
    ''' Sets the font colour from the template by comparing price with the previous close after
    ''' removing commas; all three outcomes also make the font bold.
    ''' </summary>
    Private Sub PriceColor(ByVal CellIndex As Integer, ByVal ColumnIndex As Integer, ByVal Price As Object, ByVal Pclose As Object)
        Try

            Price = Price.ToString.Replace(",", "")
            Pclose = Pclose.ToString.Replace(",", "")
            If Val(Price) > Val(Pclose) Then
                WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            ElseIf Val(Price) < Val(Pclose) Then
                WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            ElseIf Val(Price) = Val(Pclose) Then
                WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Colours by the sign of Value; a value that cannot be compared with 0 throws, the exception
    ''' is swallowed, and the cell keeps its colour.
    ''' </summary>
    Private Sub ChangeColor(ByVal CellIndex As Integer, ByVal ColumnIndex As Integer, ByVal Value As Object)

        Try
            ' Column 11 is never coloured by this method.
            If ColumnIndex = 11 Then Exit Sub
            If Value > 0 Then
                WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingUpForeColor
                WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            ElseIf Value < 0 Then
                WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.ForeColor = Master.WLtemplateDefault.PBlinkingDownForeColor
                WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            Else
                WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.ForeColor = Master.WLtemplateDefault.PRowNoChangeForeColor
                WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DrawFirstDirections(ByVal CellIndex As Integer, ByVal ColumnIndex As Integer, ByVal CurPrice As Object, ByVal Close_Price As Object)
        Return
        On Error Resume Next
        CurPrice = CurPrice.ToString.Replace(",", "")
        Close_Price = Close_Price.ToString.Replace(",", "")
        If Val(CurPrice) < Val(Close_Price) Then
            WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.Image = ImageDown
        ElseIf Val(CurPrice) > Val(Close_Price) Then
            WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.Image = ImageUp
        Else
            WlGrid.Rows(CellIndex).Cells(ColumnIndex).Appearance.Image = ImageEqual
        End If

    End Sub
End Class
End Namespace
