Option Compare Text
Namespace CYBENIX
Partial Public Class frmConsol4
    ''' <summary>
    ''' A symbol picked in the symbol box becomes the console's ticker; the box's Leave then sets the
    ''' console up for it (as when the console opens with a symbol). Picks while modifying are ignored.
    ''' </summary>
    Private Sub cbSymbols_RowSelected(sender As Object, e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
        If IsClosed OrElse isModifying OrElse e.Row Is Nothing Then Exit Sub
        LookupTickerID = CStr(e.Row.Cells("TickerID").Value)
        SelectedTID = LookupTickerID
    End Sub
End Class
End Namespace
