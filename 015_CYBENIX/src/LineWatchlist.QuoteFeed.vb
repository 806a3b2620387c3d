Option Compare Text
Namespace CYBENIX
Partial Public Class LineWatchlist
    ''' <summary>
    ''' As WatchList2.RefreshWl: runs on objfrmConnectionManager's thread; Insymbols and TidVsSymbol1
    ''' are emptied first so that RefreshMKT can rebuild them for this market.
    ''' </summary>
    Public Sub RefreshWl()
        If objfrmConnectionManager.InvokeRequired Then
            objfrmConnectionManager.Invoke(New Definitions.GeneralDelegate(AddressOf RefreshWl))
        Else
            Try
                Insymbols.Clear()
                TidVsSymbol1.Clear()
                objfrmConnectionManager.RefreshMKT(MarketName)
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>As WatchList2's: the one-shot cash-map timer fetches the cash map of this list's tickers.</summary>
    Private Sub OneMinuteTimerCallback(ByVal state As Object)
        GetTickersCashMap(listOfTickers)
    End Sub

    ''' <summary>As WatchList2's: every 2 s puts the rows' template colours back (Reset_Cells) on the grid's thread.</summary>
    Private Sub RestCellsTimerCallback(ByVal state As Object)
        If WlGrid.IsHandleCreated Then WlGrid.BeginInvoke(Sub() Reset_Cells())
    End Sub
    ''' <summary>
    ''' As WatchList2.GetTickersCashMap: posts the ticker list to tickercashmapapi.php and shows each
    ''' ticker's buy share of its volume (percent) in its row's CMAP cell (ticker id in cell 17).
    ''' </summary>
    Public Sub GetTickersCashMap(ByVal TickerList As String)
        If isCashWorking Then Return
        isCashWorking = True
        Try
            Dim retMessage As String = PostSKPage(ServerPath.ToString() & "/api/tickercashmapapi.php?", New Dictionary(Of String, String) From {{"tickerId", TickerList}})
            If retMessage <> "" Then
                Dim ds As New DataSet
                ds.ReadXml(New IO.StringReader(retMessage))
                For Each dr As DataRow In ds.Tables(0).Rows
                    Dim buy As Double = Val(dr("BuyVolume").ToString.Replace(",", ""))
                    Dim total As Double = buy + Val(dr("SellVolume").ToString.Replace(",", ""))
                    If total <= 0 Then Continue For
                    Dim tid As Double = Val(dr("TickerID").ToString)
                    Dim pct As Integer = CInt(buy / total * 100)
                    WlGrid.BeginInvoke(Sub()
                                           For Each r As Infragistics.Win.UltraWinGrid.UltraGridRow In WlGrid.Rows
                                               If Val(r.Cells(17).Value) = tid Then r.Cells("CMAP").SetValue(pct, False)
                                           Next
                                       End Sub)
                Next
            End If
        Catch ex As Exception
        End Try
        isCashWorking = False
    End Sub
    ''' <summary>
    ''' As WatchList2.ProcessComingRows: drops quotes after shutdown, before the handle exists or before
    ''' loading ends, and posts the rest as one RowData to ActionProcessRow on the UI thread.
    ''' </summary>
    Public Sub ProcessComingRows(ByVal Symbol As String, ByVal SymbolAlias As String, ByVal Desc As String, ByVal pClose As String,
                                 ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String,
                                 ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String,
                                 ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As String,
                                 ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal shares As String, ByVal avgcost As String,
                                 ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal max As String, ByVal min As String,
                                 ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String,
                                 ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
        If Master.isClosed Then Return
        If Not Me.IsHandleCreated Then Return
        If Not FullyLoaded Then Return
        Try
            Me.BeginInvoke(ActRow, New RowData With {.avgCost = avgcost, .AvgPrice = AvgPrice, .Bid = Bid, .BidVol = BidVol, .cPrice = cPrice, .desc = Desc, .High = High, .Low = Low, .mValue = mValue, .mVolume = mVolume, .Offer = Offer, .OfferVol = OfferVol, .pClose = pClose, .Percent = Percent, .Shares = shares, .symbol = Symbol, .SymbolAlias = SymbolAlias, .TickerId = TickerID, .Trades = Trades, .vChange = vChange, .l52 = l52, .h52 = h52, .open = open, .limitup = max, .limitdown = min, .DCH = DCH, .DCL = DCL, .IndicativeOpenPrice = IndicativeOpenPrice, .IndicativeOpenVolume = IndicativeOpenVolume, .IndicativeClosePrice = IndicativeClosePrice, .IndicativeCloseVolume = IndicativeCloseVolume})
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>Writes one RowData into this list's grid through the same piece as WatchlistData (WatchlistExtarFan).</summary>
    Public Sub ActionProcessRow(ByVal Rw As RowData)
        WatchlistExtarFan.Update_WatchlistRowData1(Rw.symbol, Rw.SymbolAlias, Rw.desc, Rw.pClose, Rw.High, Rw.Low, Rw.Bid, Rw.BidVol, Rw.Offer, Rw.OfferVol,
                                                   Rw.cPrice, Rw.Trades, Rw.Percent, Rw.mVolume, Rw.mValue, Rw.vChange, Rw.TickerId.ToString, Rw.AvgPrice,
                                                   MarketName, Rw.Shares, Rw.avgCost, Rw.l52, Rw.h52, Rw.open, Rw.limitup, Rw.limitdown, Rw.DCH, Rw.DCL,
                                                   Rw.IndicativeOpenPrice, Rw.IndicativeOpenVolume, Rw.IndicativeClosePrice, Rw.IndicativeCloseVolume, WlGrid)
    End Sub

    ''' <summary>As AddTrigger.ApplyLocale: sets the thread's culture and applies this control's localized resources to it and each child control.</summary>
    Private Sub ApplyLocale(ByVal locale_name As String)
        Dim new_culture As New System.Globalization.CultureInfo(locale_name)
        Dim component_resource_manager As New System.ComponentModel.ComponentResourceManager(Me.GetType())
        System.Threading.Thread.CurrentThread.CurrentUICulture = new_culture
        System.Threading.Thread.CurrentThread.CurrentCulture = new_culture
        component_resource_manager.ApplyResources(Me, "$this", new_culture)
        For Each ctl As System.Windows.Forms.Control In Me.Controls
            ApplyLocaleToControl(ctl, component_resource_manager, new_culture)
        Next ctl
    End Sub
End Class
End Namespace
