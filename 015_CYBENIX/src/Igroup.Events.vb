Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Namespace CYBENIX
Partial Public Class Igroup
    ''' <summary>The Action cells' cancel and cancel-sent icons (InitializeRow, ChangeCellIConToSent).</summary>
    Private Sub Igroup_Load(sender As Object, e As EventArgs) Handles Me.Load
        imgCancel = My.Resources.cmdCancel
        imgCancelSent = My.Resources.cmdCancel_1
    End Sub

    Private Sub iGridgrouped_AfterColPosChanged(sender As Object, e As AfterColPosChangedEventArgs) Handles iGridgrouped.AfterColPosChanged
        SaveLayOut()
    End Sub

    ''' <summary>The check column tells the hosting window whether any order is checked.</summary>
    Private Sub iGridgrouped_AfterCellUpdate(sender As Object, e As CellEventArgs) Handles iGridgrouped.AfterCellUpdate
        If e.Cell.Column.Index <> 0 OrElse e.Cell.Row.ParentRow IsNot Nothing Then Exit Sub
        RaiseEvent EnableBtn(iGridgrouped.Rows.Cast(Of UltraGridRow).Any(Function(r) Not r.IsFilteredOut AndAlso CStr(r.Cells(0).Value) = "True"))
    End Sub

    Private Sub iGridgrouped_AfterHeaderCheckStateChanged(sender As Object, e As AfterHeaderCheckStateChangedEventArgs) Handles iGridgrouped.AfterHeaderCheckStateChanged
        Dim state As CheckState = e.Column.GetHeaderCheckedState(e.Rows)
        RaiseEvent EnableBtn(state = CheckState.Checked Or state = CheckState.Indeterminate)
    End Sub

    ''' <summary>A row reached with the keyboard is the one the order shortcuts (Delete, M, H...) act on.</summary>
    Private Sub iGridgrouped_BeforeRowActivate(sender As Object, e As RowEventArgs) Handles iGridgrouped.BeforeRowActivate
        Selected_Row = e.Row
        Selected_Row_parent = If(e.Row.ParentRow, e.Row)
        ContextMenuStrip1.Tag = Selected_Row_parent.Cells("OrderID").Value
    End Sub

End Class
End Namespace
