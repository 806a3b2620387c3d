Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource

Namespace CYBENIX
Partial Public Class frmManageOrdr2009
    Inherits System.Windows.Forms.Form

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        OvalShape1.Visible = False
        Timer1.Enabled = False
    End Sub

    ''' <summary>An on-demand row reads the order of the same position in the order list, by the column's name.</summary>
    Private Sub UltraDataSource1_CellDataRequested(ByVal sender As Object, ByVal e As CellDataRequestedEventArgs) Handles UltraDataSource1.CellDataRequested
        Try
            e.Data = CallByName(Master.objMasterAPIConnection.OrderList(e.Row.Index), e.Column.Key, CallType.Get)
        Catch ex As Exception
        End Try
        e.CacheData = False
    End Sub

#Region "Filters"
    Private Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocus
        Try
            cbSymbols.Textbox.SelectAll()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cbSymbols_KeyDown(sender As Object, e As KeyEventArgs) Handles cbSymbols.KeyDown
        If e.KeyCode.Equals(Keys.Enter) Then cbSymbols_RowSelected(sender, Nothing)
    End Sub

    Private Sub cboGroupID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGroupID.SelectedIndexChanged
        NeedSpGroup = cboGroupID.SelectedIndex > 0
        MGroupId = cboGroupID.Text
        doFilter()
    End Sub
#End Region

#Region "Grid"
    ''' <summary>Column moves, grouping and sorting are kept in the layout file that Shown and FormClosing use.</summary>
    Private Sub iGrid1_LayoutChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iGrid1.AfterColPosChanged, iGrid1.AfterGroupPosChanged, iGrid1.AfterSortChange
        Try
            Me.iGrid1.DisplayLayout.Save("mgm.norvarel")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub iGrid1_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles iGrid1.Resize
        Try
            iGrid1.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, PerformAutoSizeType.VisibleRows, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub iGrid1_AfterHeaderCheckStateChanged(ByVal sender As Object, ByVal e As AfterHeaderCheckStateChangedEventArgs) Handles iGrid1.AfterHeaderCheckStateChanged
        ' Cancel-all is usable while any row is checked.
        Dim state As CheckState = e.Column.GetHeaderCheckedState(iGrid1.Rows)
        cmdCancelAll.Enabled = (state = CheckState.Indeterminate Or state = CheckState.Checked)
    End Sub

    Private Sub iGrid1_BeforeCellActivate(ByVal sender As Object, ByVal e As CancelableCellEventArgs) Handles iGrid1.BeforeCellActivate
        Selected_Row = e.Cell.Row
    End Sub

    Private Sub iGrid1_CellChange(sender As Object, e As CellEventArgs) Handles iGrid1.CellChange
        CellIsUpdating = True
        If UseMktPrice = True Then
            e.Cell.Value = "Mkt"
        End If
    End Sub

    ''' <summary>An edit that ends, is cancelled or leaves the row template lets the updates through again.</summary>
    Private Sub iGrid1_EditEnded(ByVal sender As Object, ByVal e As EventArgs) Handles iGrid1.AfterCellUpdate, iGrid1.BeforeCellCancelUpdate, iGrid1.AfterRowEditTemplateClosed
        CellIsUpdating = False
    End Sub

    Private Sub iGrid1_BeforeCellUpdate(ByVal sender As System.Object, ByVal e As BeforeCellUpdateEventArgs) Handles iGrid1.BeforeCellUpdate
        ' Column 5 holds the side and column 16 the status.
        Select Case e.Cell.Column.Index
            Case 5, 16
                e.Cell.Appearance.ForeColor = WLtemplateDefault.PRowForeColor
        End Select
    End Sub

    Private Sub iGrid1_Error(ByVal sender As Object, ByVal e As ErrorEventArgs) Handles iGrid1.Error
        ' The grid shows no dialog of its own; the error goes to the log.
        e.Cancel = True
        Master.Logger(Me.Name & ".iGrid1", Now, e.ErrorText)
    End Sub

    Private Sub iGrid1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles iGrid1.KeyPress
        ' Escape closes the window while one order is selected.
        If Selected_Row Is Nothing Then Return
        If iGrid1.Selected.Rows.Count = 1 AndAlso e.KeyChar = ChrW(Keys.Escape) Then Me.Close()
    End Sub

    ''' <summary>Opens the order's own window, as the orders pane's popup item does.</summary>
    Private Sub tlpop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlpop.Click, iGrid1.MouseDoubleClick
        Try
            Dim mfrmManagePOPUP = New frmManagePOPUP(CInt(iGrid1.Selected.Rows(0).Cells("OrderID").Value))
            mfrmManagePOPUP.StartPosition = FormStartPosition.CenterScreen
            mfrmManagePOPUP.Show()
        Catch ex As Exception
        End Try
    End Sub
#End Region
End Class
End Namespace
