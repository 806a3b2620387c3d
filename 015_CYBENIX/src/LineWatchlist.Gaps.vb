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
End Class
End Namespace
