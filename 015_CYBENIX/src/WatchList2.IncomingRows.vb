' Takes quote updates for one ticker as strings and applies them to this watchlist's data on the
' control's UI thread. ProcessComingRows is the entry point for background callers: it drops
' updates until the control is ready, bundles all fields into a RowData and posts ActionProcessRow
' with BeginInvoke. ActionProcessRow2 merges a RowData into every MyWatchlist entry sharing its
' TickerId, changing a field only when the incoming value is usable and differs.
' UpdateTickerSuspenedStatusHandler separately finds a grid row by its TickerID cell and writes a
' new status into it, moving itself onto the grid's thread first. Option Compare Text makes every
' string "=" and "<>" here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits UserControl

    Public Sub ProcessComingRows(ByVal Symbol As String,
                                 ByVal SymbolAlias As String,
                                 ByVal Desc As String,
                                 ByVal pClose As String,
                                 ByVal High As String,
                                 ByVal Low As String,
                                 ByVal Bid As String,
                                 ByVal BidVol As String,
                                 ByVal Offer As String,
                                 ByVal OfferVol As String,
                                 ByVal cPrice As String,
                                 ByVal Trades As String,
                                 ByVal Percent As String,
                                 ByVal mVolume As String,
                                 ByVal mValue As String,
                                 ByVal vChange As String,
                                 ByVal TickerID As Integer,
                                 ByVal AvgPrice As String,
                                 ByVal shares As String,
                                 ByVal avgcost As String,
                                 ByVal l52 As String,
                                 ByVal h52 As String,
                                 ByVal open As String,
                                 ByVal max As String,
                                 ByVal min As String,
                                 ByVal DCH As String,
                                 ByVal DCL As String,
                                 ByVal IndicativeOpenPrice As String,
                                 ByVal IndicativeOpenVolume As String,
                                 ByVal IndicativeClosePrice As String,
                                 ByVal IndicativeCloseVolume As String)
        ' Each guard silently drops the update: BeginInvoke needs a created window handle, and
        ' FullyLoaded keeps updates out before the watchlist is populated.
        If Master.isClosed Then Return
        If Not Me.IsHandleCreated Then Return
        If Not FullyLoaded Then Return
        Try
            ' The call is asynchronous, so this method returns before the row is processed. The
            ' max and min arguments land in limitup and limitdown.
            Me.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), New RowData With {.avgCost = avgcost, .AvgPrice = AvgPrice, .Bid = Bid, .BidVol = BidVol, .cPrice = cPrice, .desc = Desc, .High = High, .Low = Low, .mValue = mValue, .mVolume = mVolume, .Offer = Offer, .OfferVol = OfferVol, .pClose = pClose, .Percent = Percent, .Shares = shares, .symbol = Symbol, .SymbolAlias = SymbolAlias, .TickerId = TickerID, .Trades = Trades, .vChange = vChange, .l52 = l52, .h52 = h52, .open = open, .limitup = max, .limitdown = min, .DCH = DCH, .DCL = DCL, .IndicativeOpenPrice = IndicativeOpenPrice, .IndicativeOpenVolume = IndicativeOpenVolume, .IndicativeClosePrice = IndicativeClosePrice, .IndicativeCloseVolume = IndicativeCloseVolume})

        Catch ex As Exception
            ' Only failures in posting the call reach here; exceptions thrown later inside
            ' ActionProcessRow surface on the UI thread instead.
            Console.WriteLine(ex.ToString())
        End Try


    End Sub

    ''' <summary>
    ''' Runs on the UI thread with a RowData shaped as ProcessComingRows builds it. Any exception is
    ''' swallowed, so a bad field stops the rest of that update without notice.
    ''' </summary>
    Public Sub ActionProcessRow2(ByVal rw As RowData)
        Try
            If WlGrid.Rows Is Nothing Then
                Return
            End If

            ' A TickerId not registered in WLTickers is ignored entirely.
            If WLTickers.ContainsKey(rw.TickerId) Then

                ' Several watchlist entries may share one TickerId, and each receives the same
                ' update.
                For Each item In MyWatchlist.Where(Function(it) it.TickerId = rw.TickerId).Select(Function(it) it)

                    ' Alias and description only fill blanks; an existing value is never
                    ' overwritten. The alias is filled from the incoming symbol.
                    If item.SymbolAlias = "" AndAlso rw.symbol <> "" Then
                        item.SymbolAlias = rw.symbol
                    End If

                    If item.Description = "" AndAlso rw.desc <> "" Then
                        item.Description = rw.desc
                    End If

                    ' Val reads only the leading number and returns 0 for blank or non-numeric
                    ' text, so an empty or zero close never replaces the stored one.
                    If Val(rw.pClose) > 0 Then
                        If item.PClose <> rw.pClose Then
                            item.PClose = rw.pClose
                        End If
                    End If

                    If (rw.High IsNot Nothing) Then
                        ' Commas are stripped because Val stops at them: Val("1,234.5") gives 1,
                        ' but after Replace it gives 1234.5. The comparison is numeric, so "12.50"
                        ' against a stored "12.5" counts as unchanged.
                        If Val(rw.High.ToString.Replace(",", "")) > 0 Then
                            If Not (Val(rw.High.ToString.Replace(",", "")) = Val(item.High.ToString.Replace(",", ""))) Then
                                Try
                                    item.High = rw.High

                                Catch ex As Exception

                                End Try

                            End If
                        End If
                    End If

                    If (rw.Low IsNot Nothing) Then
                        If Val(rw.Low.ToString.Replace(",", "")) > 0 Then
                            If Not (Val(item.Low.ToString.Replace(",", "")) = Val(rw.Low.ToString.Replace(",", ""))) Then
                                item.Low = rw.Low
                            End If
                        End If
                    End If

                    If (rw.Bid IsNot Nothing) Then

                        ' With ChkZeroValues checked, a zero, blank or non-numeric bid shows as a
                        ' single space. With it unchecked, such a bid keeps the previous value.
                        ' Both sides of And are always evaluated.
                        If (ChkZeroValues.Checked And Val(rw.Bid) = 0) Then
                            item.Bid = " "

                        Else

                            ' This comparison is textual, unlike High and Low, so "12.50" replaces
                            ' a stored "12.5".
                            If Not item.Bid = rw.Bid And Val(rw.Bid) > 0 Then
                                item.Bid = rw.Bid
                            End If
                        End If

                    End If

                    ' Bid volume, ask and ask volume follow the same rule as the bid.
                    If (rw.BidVol IsNot Nothing) Then
                        If (ChkZeroValues.Checked And Val(rw.BidVol) = 0) Then
                            item.BidVolume = " "

                        Else
                            If Not item.BidVolume = rw.BidVol And Val(rw.BidVol) > 0 Then
                                item.BidVolume = rw.BidVol
                            End If
                        End If


                    End If

                    If (rw.Offer IsNot Nothing) Then
                        If (ChkZeroValues.Checked And Val(rw.Offer) = 0) Then
                            item.Ask = " "

                        Else
                            If Not item.Ask = rw.Offer And Val(rw.Offer) > 0 Then
                                item.Ask = rw.Offer
                            End If
                        End If

                    End If

                    If (rw.OfferVol IsNot Nothing) Then

                        If (ChkZeroValues.Checked And Val(rw.OfferVol) = 0) Then
                            item.AskVolume = " "

                        Else
                            If Not item.AskVolume = rw.OfferVol And Val(rw.OfferVol) > 0 Then
                                item.AskVolume = rw.OfferVol
                            End If
                        End If

                    End If
                Next

            Else
                Return
            End If

            Select Case R_I
                Case -1
                    Return
                Case Else

            End Select

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Updates the "status" cell for one ticker. The "My Web Watchlist" market is skipped, and that
    ''' name match ignores case.
    ''' </summary>
    Public Sub UpdateTickerSuspenedStatusHandler(ByVal TickerID As String, Status As String)
        If Master.isClosed Then Return
        If TickerID Is Nothing Then Return
        If Status Is Nothing Then Return

        If MarketName = "My Web Watchlist" Then Return

        If WlGrid Is Nothing Then Return

        If WlGrid.InvokeRequired Then
            ' The queued call re-enters this method on the grid's thread, repeats the guards, then
            ' proceeds because InvokeRequired is false.
            WlGrid.BeginInvoke(New Action(Of String, String)(AddressOf UpdateTickerSuspenedStatusHandler), TickerID, Status)
            Return
        End If

        Dim rowFound As UltraGridRow

        Try

            ' Lookups run in this order: top-level rows when ungrouped, then all rows under group
            ' headers, then filtered-in rows, then an index loop. Each has its own Try, so a
            ' failed DirectCast on a non-string cell value falls through to the next.
            If Not IsGroup Then

                Try
                    rowFound = WlGrid.Rows.FirstOrDefault(Function(row) (DirectCast(row.Cells("TickerID").Value, String) = TickerID))
                Catch ex As Exception
                End Try
            End If

            If rowFound Is Nothing Then
                Try
                    rowFound = WlGrid.Rows.GetAllNonGroupByRows.FirstOrDefault(Function(row) (DirectCast(row.Cells("TickerID").Value, String) = TickerID))
                Catch ex As Exception

                End Try
            End If

            If rowFound Is Nothing Then
                Try
                    rowFound = WlGrid.Rows.GetFilteredInNonGroupByRows.FirstOrDefault(Function(row) (DirectCast(row.Cells("TickerID").Value, String) = TickerID))
                Catch ex As Exception

                End Try
            End If

            If rowFound Is Nothing Then
                ' Unlike the earlier lookups, this loop compares without a cast and keeps the last
                ' matching row rather than the first.
                For index = 0 To WlGrid.Rows.Count - 1
                    If WlGrid.Rows(index).Cells("TickerID").Value = TickerID Then
                        rowFound = WlGrid.Rows(index)
                    End If
                Next
            End If

            If rowFound Is Nothing Then Return

            ' The cell is written only when its text differs from Status, ignoring case, or when
            ' it holds no value.
            If Not IsNothing(rowFound.Cells("status").Value) Then
                If Not rowFound.Cells("status").Value.ToString() = Status Then
                    rowFound.Cells("status").SetValue(Status, False)
                End If
            Else
                rowFound.Cells("status").SetValue(Status, False)
            End If

        Catch ex As Exception
            ' Failures are logged with the current time and do not propagate to the caller.
            Master.Logger("UpdateTickerSuspenedStatusHandler() ", Now, ex.ToString())
        End Try

    End Sub
End Class
End Namespace
