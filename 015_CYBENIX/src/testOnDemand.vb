' Shows rows from objMasterAPIConnection.UltraDataGrouped in UltraGrid1 on demand. The button sets
' the local row count to match the source and binds the grid. The grid then asks for each cell
' value, which is read from the same row and column index in the source.
Option Compare Text

Namespace CYBENIX
Public Class testOnDemand

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        UltraDataGrouped.Rows.SetCount(objMasterAPIConnection.UltraDataGrouped.Rows.Count)
        UltraGrid1.DataSource = UltraDataGrouped
    End Sub

    Private Sub UltraDataSource1_CellDataRequested(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinDataSource.CellDataRequestedEventArgs) _
                                               Handles UltraDataGrouped.CellDataRequested
        ' Option Compare Text makes this key comparison case-insensitive.
        If e.Row.Band.Key = "Band 0" Then
            e.Data = objMasterAPIConnection.UltraDataGrouped.Rows(e.Row.Index).Item(e.Column.Index)
        End If
        ' Cell values are not kept between requests, so each display reads the source again.
        e.CacheData = False
    End Sub

    Private Sub UltraDataSource1_InitializeRowsCollection(sender As Object, e As Infragistics.Win.UltraWinDataSource.InitializeRowsCollectionEventArgs) Handles UltraDataGrouped.InitializeRowsCollection
        If "Band 0" Is e.Rows.Band.Key Then e.Rows.SetCount(1)

    End Sub

End Class
End Namespace
