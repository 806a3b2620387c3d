' Pushes live quote updates into the watch list grid. UpdateGridInfo finds the WLDT row whose
' column 17 matches the incoming ticker, then sends each nonzero field that changed to
' FormatCellByTickerID and stores a zero-padded copy fifteen columns further right.
' FormatCellByTickerID colours the cell by the direction of change, and SetValue records the time,
' row and column in queue Q; the other SetValue overload queues whole cells on Q2. GetRowIndex
' finds a grid row by ticker, and PriceColor and ChangeColor set fore colours from the Master
' template. Option Compare Text makes the string comparisons in this file ignore case.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Handles one update: Data is assigned to a RowObject, so any other type throws and the outer
    ''' Catch swallows it. A field whose Val is 0, including empty or non-numeric text, is skipped,
    ''' so a zero never overwrites a shown value. The grid writes go to row R_I, while the lookup
    ''' and the old values use WLDT row ind.
    ''' </summary>
    Private Sub UpdateGridInfo(ByVal Data As Object)
        Try
            Dim MyRowObj As New RowObject
            MyRowObj = Data
            Dim UpdateVals As New Master.UpdateValues
            Dim ind As Integer

            With UpdateVals
                ' Linear scan on column 17. A cell whose comparison throws InvalidCastException,
                ' for example a DBNull, is skipped and the search goes on. When nothing matches,
                ' ind ends equal to Rows.Count.
                For ind = 0 To WLDT.Rows.Count - 1
                    Try
                        If MyRowObj.TickerID = WLDT.Rows(ind)(17) Then
                            Exit For
                        End If
                    Catch ex As InvalidCastException
                    End Try
                Next

                ' No row has this ticker, so the update is dropped without touching the grid.
                If ind = WLDT.Rows.Count Then Exit Sub
                Try
                    ' Concurrent UpdateGridInfo calls for the same DataRow run one at a time. An
                    ' IndexOutOfRangeException from any column index below abandons the remaining
                    ' fields.
                    SyncLock WLDT.Rows(ind)
                        ' Each line follows the same pattern: a zero value jumps to the next
                        ' label; otherwise a changed value is formatted and a fixed-width copy
                        ' goes to column index plus 15 (4 becomes 19). Example: "1,234.5" loses
                        ' its comma and is written as "0001234.5000".
                        If Val(MyRowObj.pClose) = 0 Then GoTo Tur Else If WLDT.Rows(ind)(4) <> MyRowObj.pClose Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(4), MyRowObj.pClose, 4, ind) : WlGrid.Rows(R_I).Cells(19).Value = Format(Val(RemoveCommas(MyRowObj.pClose)), "0000000.0000")
Tur:                    If Val(MyRowObj.High) = 0 Then GoTo Tur2 Else If WLDT.Rows(ind)(5) <> MyRowObj.High Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(5), MyRowObj.High, 5, ind) : WlGrid.Rows(R_I).Cells(20).Value = Format(Val(RemoveCommas(MyRowObj.High)), "0000000.0000")
Tur2:                   If Val(MyRowObj.Low) = 0 Then GoTo Tur3 Else If WLDT.Rows(ind)(6) <> MyRowObj.Low Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(6), MyRowObj.Low, 6, ind) : WlGrid.Rows(R_I).Cells(21).Value = Format(Val(RemoveCommas(MyRowObj.Low)), "0000000.0000")
Tur3:                   If Val(MyRowObj.Bid) = 0 Then GoTo Tur4 Else If WLDT.Rows(ind)(7) <> MyRowObj.Bid Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(7), MyRowObj.Bid, 7, ind) : WlGrid.Rows(R_I).Cells(22).Value = Format(Val(RemoveCommas(MyRowObj.Bid)), "0000000.0000")
Tur4:                   If Val(MyRowObj.BidVol) = 0 Then GoTo Tur5 Else If WLDT.Rows(ind)(8) <> MyRowObj.BidVol Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(8), MyRowObj.BidVol, 8, ind) : WlGrid.Rows(R_I).Cells(23).Value = Format(Val(RemoveCommas(MyRowObj.BidVol)), "0000000.0000")
Tur5:                   If Val(MyRowObj.Offer) = 0 Then GoTo Tur6 Else If WLDT.Rows(ind)(9) <> MyRowObj.Offer Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(9), MyRowObj.Offer, 9, ind) : WlGrid.Rows(R_I).Cells(24).Value = Format(Val(RemoveCommas(MyRowObj.Offer)), "0000000.0000")
Tur6:                   If Val(MyRowObj.OfferVol) = 0 Then GoTo Tur7 Else If WLDT.Rows(ind)(10) <> MyRowObj.OfferVol Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(10), MyRowObj.OfferVol, 10, ind) : WlGrid.Rows(R_I).Cells(25).Value = Format(Val(RemoveCommas(MyRowObj.OfferVol)), "0000000.0000")
Tur7:                   If Val(MyRowObj.cPrice) = 0 Then GoTo Tur8 Else If WLDT.Rows(ind)(11) <> MyRowObj.cPrice Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(11), MyRowObj.cPrice, 11, ind) : WlGrid.Rows(R_I).Cells(26).Value = Format(Val(RemoveCommas(MyRowObj.cPrice)), "0000000.0000")
Tur8:                   If Val(MyRowObj.Trades) = 0 Then GoTo Tur9 Else If WLDT.Rows(ind)(12) <> MyRowObj.Trades Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(12), MyRowObj.Trades, 12, ind) : WlGrid.Rows(R_I).Cells(27).Value = Format(Val(RemoveCommas(MyRowObj.Trades)), "0000000.0000")
Tur9:                   If Val(MyRowObj.percent) = 0 Then GoTo Tur10 Else If WLDT.Rows(ind)(13) <> MyRowObj.percent Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(13), MyRowObj.percent, 13, ind) : WlGrid.Rows(R_I).Cells(28).Value = Format(Val(RemoveCommas(MyRowObj.percent)), "0000000.0000")
' Volume and value copies get a 14-digit integer part, so 1,500,000 becomes "00000001500000.0000".
Tur10:                  If Val(MyRowObj.mVolume) = 0 Then GoTo Tur11 Else If WLDT.Rows(ind)(14) <> MyRowObj.mVolume Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(14), MyRowObj.mVolume, 14, ind) : WlGrid.Rows(R_I).Cells(29).Value = Format(Val(RemoveCommas(MyRowObj.mVolume)), "00000000000000.0000")
' mValue bypasses FormatCellByTickerID: grid row ind, column 15 is set directly, with no colour
' and nothing queued.
Tur11:                  If Val(MyRowObj.mValue) = 0 Then GoTo Tur12 Else If WLDT.Rows(ind)(15) <> MyRowObj.mValue Then WlGrid.Rows(ind).Cells(15).Value = MyRowObj.mValue : WlGrid.Rows(R_I).Cells(30).Value = Format(Val(RemoveCommas(MyRowObj.mValue)), "00000000000000.0000")
Tur12:                  If Val(MyRowObj.vChange) = 0 Then GoTo Tur13 Else If WLDT.Rows(ind)(16) <> MyRowObj.vChange Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(16), MyRowObj.vChange, 16, ind) : WlGrid.Rows(R_I).Cells(31).Value = Format(Val(RemoveCommas(MyRowObj.vChange)), "0000000.0000")
                        ' This line sits before the Tur13 label, so a zero vChange jumps past this
                        ' ticker check.
                        If WLDT.Rows(ind)(17) <> MyRowObj.TickerID Then : WLDT.Rows(ind)(17) = MyRowObj.TickerID : End If
' AvgPrice (column 18) is formatted but gets no padded copy.
Tur13:                  If Val(MyRowObj.AvgPrice) = 0 Then GoTo Tur14 Else If WLDT.Rows(ind)(18) <> MyRowObj.AvgPrice Then FormatCellByTickerID(MyRowObj.TickerID, WLDT.Rows(ind)(18), MyRowObj.AvgPrice, 18, ind)
Tur14:
                    End SyncLock
                Catch ex As IndexOutOfRangeException
                End Try
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Values pass through here before Val, because Val stops at the first comma: Val("1,234")
    ''' gives 1.
    ''' </summary>
    Function RemoveCommas(ByVal strIn As String) As String
        Return Master.NoCommas(strIn)

    End Function


    ''' <summary>
    ''' A negative TID searches only visible rows with a non-empty column 17 and matches by absolute
    ''' value. Otherwise every row, hidden ones included, is compared by Val. No match or any
    ''' exception gives -1.
    ''' </summary>
    Private Function GetRowIndex(ByVal TID As String) As Integer
        If Val(TID) < 0 Then
            Try
                Dim iRow As Integer
                For iRow = 0 To WlGrid.Rows.Count - 1
                    If Not WlGrid.Rows(iRow).Hidden Then
                        If WlGrid.Rows(iRow).Cells(17).Value.ToString.Length <> 0 Then
                            ' Example: TID "-42" matches a visible row whose column 17 holds 42 or
                            ' -42.
                            If Math.Abs(Val(TID)) = Math.Abs(Val(WlGrid.Rows(iRow).Cells(17).Value)) Then
                                Return iRow
                            End If
                        End If

                    End If
                Next
                Return -1
            Catch Exp As Exception
                Return -1
            End Try
        Else
            Try
                Dim iRow As Integer
                For iRow = 0 To WlGrid.Rows.Count - 1
                    ' Val of empty text is 0, so TID "0" can match the first row whose column 17
                    ' is empty.
                    Dim v As Double = Val(WlGrid.Rows(iRow).Cells(17).Value)
                    If Val(TID) = v Then
                        Return iRow
                    End If
                Next
                Return -1
            Catch Exp As Exception
                Return -1
            End Try
        End If
    End Function

    Sub DO_dynamic()
    End Sub

    ''' <summary>
    ''' Old and new values are compared as numbers after their commas are removed. Example: old
    ''' "1,200" and new "1,250" give 1200 &lt; 1250, so the cell turns light green and is queued.
    ''' </summary>
    Private Sub FormatCellByTickerID(ByVal TICKID As Integer, ByVal Oldvalue As String, ByVal NewValue As String, ByVal CI As Integer, ind As Integer)
        Dim P1 As Double = Val(Oldvalue.Replace(",", ""))
        Dim P2 As Double = Val(NewValue.Replace(",", ""))

        Select Case CI
            ' High and low are always written, highlighted light yellow and bold, whatever the
            ' direction of change.
            Case 5, 6
                WlGrid.Rows(R_I).Cells(CI).SetValue(NewValue, False)
                WlGrid.Rows(R_I).Cells(CI).Appearance.BackColor = Color.LightYellow
                WlGrid.Rows(R_I).Cells(CI).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                SetValue(R_I, CI)
                Exit Sub

            ' The change column follows the same rule as the default path below.
            Case 16
                If P1 < P2 Then
                    WlGrid.Rows(R_I).Cells(CI).SetValue(NewValue, False)
                    WlGrid.Rows(R_I).Cells(CI).Appearance.BackColor = Color.LightGreen
                ElseIf P1 > P2 Then
                    WlGrid.Rows(R_I).Cells(CI).SetValue(NewValue, False)
                    WlGrid.Rows(R_I).Cells(CI).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                End If
                SetValue(R_I, CI)
                Exit Sub

            ' Trades: only the value is set, with no colour and no queue entry.
            Case 12
                WlGrid.Rows(R_I).Cells(CI).SetValue(NewValue, False)
                Exit Sub
        End Select

        ' Default path: green on a rise, pink (255,192,192) on a fall. Equal numbers leave both
        ' value and colour as they are, yet the cell is still queued.
        If P1 < P2 Then
            WlGrid.Rows(R_I).Cells(CI).SetValue(NewValue, False)
            WlGrid.Rows(R_I).Cells(CI).Appearance.BackColor = Color.LightGreen
        ElseIf P1 > P2 Then
            WlGrid.Rows(R_I).Cells(CI).SetValue(NewValue, False)
            WlGrid.Rows(R_I).Cells(CI).Appearance.BackColor = Color.FromArgb(255, 192, 192)
        End If
        SetValue(R_I, CI)
    End Sub

    ''' <summary>
    ''' Entries are text "time,row,column", where Timer is seconds since midnight. Commas in the
    ''' time become dots so that, under a decimal-comma culture, the entry still splits into three
    ''' fields: 3600,25 becomes "3600.25,7,4".
    ''' </summary>
    Public Sub SetValue(ByVal r_id As Integer, ByVal c_id As Integer)
        Try
            Dim strValue As String
            strValue = DateAndTime.Timer.ToString().Replace(",", ".") & "," & r_id & "," & c_id
            Q.Enqueue(strValue)
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Wraps the cell in a NewQ and enqueues it on Q2; any failure is swallowed.
    ''' </summary>
    Public Sub SetValue(ByVal cell As UltraGridCell)
        Try
            Dim N As New NewQ
            N.Cell = cell
            Q2.Enqueue(N)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' CellIndex is a row index. Commas are removed before the compare, so "1,250" against "1,200"
    ''' compares 1250 with 1200 rather than 1 with 1. Every outcome sets bold; only the colour
    ''' differs.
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
    ''' Colours by the sign of Value and never recolours column 11. Value is compared late-bound, so
    ''' non-numeric text throws and the Catch leaves the cell unchanged.
    ''' </summary>
    Private Sub ChangeColor(ByVal CellIndex As Integer, ByVal ColumnIndex As Integer, ByVal Value As Object)
        Try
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
        ' Returns at once, so a call leaves the cell's image as it is.
        Exit Sub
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
