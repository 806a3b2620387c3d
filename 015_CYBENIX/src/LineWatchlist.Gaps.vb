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
End Class
End Namespace
