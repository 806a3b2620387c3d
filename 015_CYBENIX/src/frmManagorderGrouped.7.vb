Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.DocumentExport

Namespace CYBENIX
Partial Public Class frmManagorderGrouped
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads every order from the server (as the main window's refresh does); the waiting circle
    ''' shows until MasterAPIConnection raises HideManageOrdersWaitting.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click, UltraButton1.Click
        cmdRefresh.Enabled = False
        ShowWaiting()
        Master.objMasterAPIConnection.ForceRefreshingOrdersOnFilterForCustomer()
    End Sub

    ''' <summary>Shows the rejected orders and reloads them all.</summary>
    Private Sub BtnGetRejected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGetRejected.Click
        chkRejected.Checked = True
        cmdRefresh_Click(Nothing, Nothing)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        OvalShape1.Visible = False
        Timer1.Enabled = False
    End Sub

    Private Sub frmManagorderGrouped_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        If isShowing Then loadingCircle1.Hide()
    End Sub

    Private Sub frmManagorderGrouped_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        If isShowing Then ShowWaiting()
    End Sub

    Private Sub IgroupMaster_InSort() Handles IgroupMaster.InSort
        inSort = True
    End Sub

    Private Sub IgroupMaster_DoneSort() Handles IgroupMaster.DoneSort
        inSort = False
    End Sub

    Private Sub IgroupMaster_EnableBtn(ByVal ok As Boolean) Handles IgroupMaster.EnableBtn
        cmdCancelAll.Enabled = ok
        btnModifySelected.Enabled = ok
        cmdTopdf.Enabled = ok
    End Sub

#Region "Filters"
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The custodians' names (the box is bound before its DisplayMember is set); doFilter drops
        ' the filter for "All".
        If ComboBox1.SelectedItem Is Nothing Then Exit Sub
        NeeddCust = True
        SelectedCust = CType(ComboBox1.SelectedItem, ZalriVio.Custodians).CustodianName
        doFilter()
    End Sub

    Private Sub txtInvestorNumber_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvestorNumber.Leave
        txtInvestorNumber_ValueChanged(sender, e)
    End Sub

    ''' <summary>Picks a client in the search window, as the historical orders filter does.</summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim objSearch As New frmSearch
        objSearch.StartPosition = FormStartPosition.CenterScreen
        If objSearch.ShowDialog = DialogResult.OK Then
            txtInvestorNumber.Text = Master.lastselectedUserID
        End If
    End Sub

    Private Sub checkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkScroll.CheckedChanged
        ForceScroll = checkScroll.Checked
    End Sub

    Private Sub chkIsBasket_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsBasket.CheckedChanged
        MBasket = chkIsBasket.Checked
        doFilter()
    End Sub

    Private Sub chkIsModified_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsModified.CheckedChanged
        MModified = chkIsModified.Checked
        doFilter()
    End Sub

    Private Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocus
        Try
            cbSymbols.Textbox.SelectAll()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cbSymbols_KeyDown(sender As Object, e As KeyEventArgs) Handles cbSymbols.KeyDown
        If e.KeyCode.Equals(Keys.Enter) Then cbSymbols_RowSelected(sender, Nothing)
    End Sub

    Private Sub cbSymbols_Leave(sender As Object, e As EventArgs) Handles cbSymbols.Leave
        ' Text matching no symbol of the box's list (Master.DtSymbols) falls back to "All Symbols".
        Dim Drow() As DataRow = Master.DtSymbols.Select("Symbol = '" & Trim(cbSymbols.Text).Replace("'", "''") & "'")
        If Drow.Length = 0 Then
            cbSymbols.Text = "All Symbols"
            LBLMKT.Text = ""
            NeedSpSymbol = False
            doFilter()
        End If
    End Sub

    Private Sub cbSymbols_RowSelected(ByVal sender As Object, ByVal e As RowSelectedEventArgs) Handles cbSymbols.RowSelected
        Try
            If cbSymbols.Text = "All Symbols" Or cbSymbols.Text.Length = 0 Then
                cbSymbols.Text = "All Symbols"
                NeedSpSymbol = False
                LBLMKT.Text = ""
            Else
                NeedSpSymbol = True
                MSymbol = cbSymbols.Text
                LBLMKT.Text = cbSymbols.SelectedRow.GetCellValue("Market").ToString
            End If
        Catch ex As Exception
        End Try
        doFilter()
    End Sub
#End Region

#Region "Basket"
    Private Sub btnMngBasket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMngBasket.Click
        Dim DLG As New DlgBasketOptions
        Master.BroadCastBackRequest()
        DLG.ShowDialog()
        Master.BroadCastFrontRequiest()
    End Sub

    ''' <summary>Sends the checked basket orders that the filters show to the market.</summary>
    Private Sub BtnReleaseBasketOrders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReleaseBasketOrders.Click
        Dim ids As New List(Of String)
        For Each r As UltraGridRow In IgroupMaster.iGridgrouped.Rows
            If CBool(r.Cells(0).Value) AndAlso Not r.IsFilteredOut AndAlso (CStr(r.Cells("isBasket").Value) = "Yes" Or CStr(r.Cells("isBasket").Value) = "نعم") Then ids.Add(CStr(r.Cells("orderId").Value))
        Next
        If ids.Count = 0 Then Exit Sub
        Master.ReleaseBasketOrders(String.Join(",", ids))
        IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns(0).SetHeaderCheckedState(IgroupMaster.iGridgrouped.Rows, False)
    End Sub
#End Region

#Region "Export"
    ''' <summary>Writes the orders that the filters show to an Excel file, as the parent orders window does.</summary>
    Private Sub PicExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicExportExcel.Click
        Try
            SaveFileDialog1.Filter = "Excel (*.xlsx)|*.xlsx"
            SaveFileDialog1.FileName = "ManageOrders-" & Now.ToString("yyyy-MM-dd-HH-mm")
            If SaveFileDialog1.ShowDialog(Me) = DialogResult.Cancel Then Exit Sub
            frm.UltraGridExcelExporter1.Export(IgroupMaster.iGridgrouped, SaveFileDialog1.FileName)
            Process.Start(SaveFileDialog1.FileName)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PicExportPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicExportPdf.Click
        Try
            SaveFileDialog1.Filter = "PDF (*.pdf)|*.pdf"
            SaveFileDialog1.FileName = "ManageOrders-" & Now.ToString("yyyy-MM-dd-HH-mm")
            If SaveFileDialog1.ShowDialog(Me) = DialogResult.Cancel Then Exit Sub
            UltraGridDocumentExporter1.Export(IgroupMaster.iGridgrouped, SaveFileDialog1.FileName, GridExportFileFormat.PDF)
            Process.Start(SaveFileDialog1.FileName)
        Catch ex As Exception
        End Try
    End Sub
#End Region

    Private Sub UltraButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton2.Click
        HideCompleted()
    End Sub
End Class
End Namespace
