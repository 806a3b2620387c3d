Namespace CYBENIX
Partial Public Class WatchList2
    ''' <summary>
    ''' Indices of the watchlist table's columns (WLDT, laid out in WatchList2.IndicesWatchlist.vb) that the
    ''' appearance restore routines read by position.
    ''' </summary>
    Public Enum Columns
        SYMBOL_ALIAS = 1
        high = 5
        change_prc = 13
        vol = 14
        change = 16
    End Enum

    ''' <summary>As LineWatchlist.RedrawDirection, which the restore routines call after their pass: it draws nothing.</summary>
    Private Sub RedrawDirection()
    End Sub
End Class
End Namespace
