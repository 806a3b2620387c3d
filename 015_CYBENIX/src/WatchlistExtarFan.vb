Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Namespace CYBENIX
''' <summary>
''' Writes one quote update into the row of a watchlist grid whose TickerID cell (17) holds the
''' ticker, on the grid's thread. The grid has the watchlists' WLDT layout: 1 Symbol, 3 Description,
''' 4 P.Close, 5 High, 6 Low, 7 Bid, 8 Bid Vol, 9 Ask, 10 Ask Vol, 11 Last, 12 Trades, 13 %,
''' 14 Volume, 15 Value, 16 +/-, 18 Avg.Price. A value that is missing is not written; as in
''' WatchList2.ActionProcessRow, a price is written only when positive, and Symbol and Description
''' only while their cell is empty.
''' </summary>
Public Module WatchlistExtarFan
    Public Sub Update_WatchlistRowData1(ByVal Symbol As String, ByVal SymbolAlias As String, ByVal Desc As String, ByVal pClose As String,
                                        ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String,
                                        ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String,
                                        ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String,
                                        ByVal TickerID As String, ByVal AvgPrice As String, ByVal mkt As String, ByVal shares As String,
                                        ByVal avgcost As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String,
                                        ByVal max As String, ByVal min As String, ByVal DCH As String, ByVal DCL As String,
                                        ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String,
                                        ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String, ByVal grid As UltraGrid)
        If grid Is Nothing OrElse grid.IsDisposed OrElse Not grid.IsHandleCreated Then Return
        If grid.InvokeRequired Then
            grid.BeginInvoke(Sub() Update_WatchlistRowData1(Symbol, SymbolAlias, Desc, pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades,
                                                            Percent, mVolume, mValue, vChange, TickerID, AvgPrice, mkt, shares, avgcost, l52, h52, open,
                                                            max, min, DCH, DCL, IndicativeOpenPrice, IndicativeOpenVolume, IndicativeClosePrice, IndicativeCloseVolume, grid))
            Return
        End If
        Dim row As UltraGridRow = Nothing
        For Each r As UltraGridRow In grid.Rows.GetAllNonGroupByRows()
            If Val(r.Cells(17).Value & "") = Val(TickerID) Then row = r : Exit For
        Next
        If row Is Nothing Then Return
        If Symbol <> "" AndAlso row.Cells(1).Value & "" = "" Then row.Cells(1).SetValue(Symbol, False)
        If Desc <> "" AndAlso row.Cells(3).Value & "" = "" Then row.Cells(3).SetValue(Desc, False)
        SetPrice(row, 4, pClose)
        SetPrice(row, 5, High)
        SetPrice(row, 6, Low)
        SetPrice(row, 7, Bid)
        SetText(row, 8, BidVol)
        SetPrice(row, 9, Offer)
        SetText(row, 10, OfferVol)
        SetPrice(row, 11, cPrice)
        SetText(row, 12, Trades)
        SetText(row, 13, Percent)
        SetText(row, 14, mVolume)
        SetText(row, 15, mValue)
        SetText(row, 16, vChange)
        If row.Cells.Count > 18 Then SetPrice(row, 18, AvgPrice)
    End Sub

    Private Sub SetPrice(ByVal row As UltraGridRow, ByVal index As Integer, ByVal value As String)
        If value Is Nothing OrElse Val(value.Replace(",", "")) <= 0 Then Return
        SetText(row, index, value)
    End Sub

    Private Sub SetText(ByVal row As UltraGridRow, ByVal index As Integer, ByVal value As String)
        If value Is Nothing OrElse value = "" Then Return
        If row.Cells(index).Value & "" <> value Then row.Cells(index).SetValue(value, False)
    End Sub
End Module
End Namespace
