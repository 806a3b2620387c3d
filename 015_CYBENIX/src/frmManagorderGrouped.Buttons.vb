' Event handlers for the grouped manage-orders form, covering its buttons, filter boxes, basket
' release and PDF export. Most handlers end in cmdRefresh_Click, doFilter or a call on Master. The
' grid IgroupMaster.iGridgrouped is the shared data: its checked, unfiltered rows pick the orders
' to release, and the export writes only the rows that the filters show. isShowing links the
' waiting ring to resizing, hiding the ring when a resize starts and showing it again when the
' resize ends. Option Compare Text makes string comparisons here, such as the isBasket test,
' ignore case.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.DocumentExport

Namespace CYBENIX
Partial Public Class frmManagorderGrouped
    Inherits System.Windows.Forms.Form

    Private Sub UltraButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton1.Click
        ' Runs the same refresh path as cmdRefresh, passing on the sender and args.
        cmdRefresh_Click(sender, e)
    End Sub

    ''' <summary>Shows the rejected orders and reloads them all.</summary>
    Private Sub BtnGetRejected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGetRejected.Click
        ' If the box was unchecked, this raises chkRejected_CheckedChanged, which stores MRejected
        ' and refilters before the reload starts.
        chkRejected.Checked = True
        cmdRefresh_Click(Nothing, Nothing)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer fires once per enabling, because its own tick hides the oval and disables it.
        OvalShape1.Visible = False
        Timer1.Enabled = False
    End Sub

    Private Sub frmManagorderGrouped_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        If isShowing Then loadingCircle1.Hide()
    End Sub

    Private Sub frmManagorderGrouped_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        If isShowing Then ShowWaiting()
    End Sub

    Private Sub IgroupMaster_EnableBtn(ByVal ok As Boolean) Handles IgroupMaster.EnableBtn
        ' The three buttons that act on checked rows follow the grid's EnableBtn flag together.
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

    Private Sub checkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkScroll.CheckedChanged
        ForceScroll = checkScroll.Checked
    End Sub

    Private Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocus
        Try
            cbSymbols.Textbox.SelectAll()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cbSymbols_KeyDown(sender As Object, e As KeyEventArgs) Handles cbSymbols.KeyDown
        ' Enter applies the symbol filter as a row selection would; that handler ignores its args,
        ' so Nothing is passed.
        If e.KeyCode.Equals(Keys.Enter) Then cbSymbols_RowSelected(sender, Nothing)
    End Sub
#End Region

#Region "Basket"
    Private Sub btnMngBasket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMngBasket.Click
        Dim DLG As New DlgBasketOptions
        ' The back request comes before the modal dialog and the front request after it closes, so
        ' the two bracket the dialog.
        Master.BroadCastBackRequest()
        DLG.ShowDialog()
        Master.BroadCastFrontRequiest()
    End Sub

    ''' <summary>Sends the checked basket orders that the filters show to the market.</summary>
    Private Sub BtnReleaseBasketOrders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReleaseBasketOrders.Click
        Dim ids As New List(Of String)
        For Each r As UltraGridRow In IgroupMaster.iGridgrouped.Rows
            ' Both spellings of yes are accepted for isBasket; a row also needs a true check cell
            ' and must pass the filters.
            If CBool(r.Cells(0).Value) AndAlso Not r.IsFilteredOut AndAlso (CStr(r.Cells("isBasket").Value) = "Yes" Or CStr(r.Cells("isBasket").Value) = "نعم") Then ids.Add(CStr(r.Cells("orderId").Value))
        Next
        ' With nothing checked, Master is not called.
        If ids.Count = 0 Then Exit Sub
        ' The ids go out in grid order with no trailing comma, for example "12,15".
        Master.ReleaseBasketOrders(String.Join(",", ids))
        ' Unchecking the header clears the selection, so released rows are not sent twice.
        IgroupMaster.iGridgrouped.DisplayLayout.Bands(0).Columns(0).SetHeaderCheckedState(IgroupMaster.iGridgrouped.Rows, False)
    End Sub
#End Region

    ''' <summary>Writes the orders that the filters show to a PDF file, as the Excel picture does to a workbook.</summary>
    Private Sub PicExportPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicExportPdf.Click
        Try
            SaveFileDialog1.FileName = "ManageOrders-" & Now.ToString("yyyy-MM-dd-HH-mm") & ".pdf"
            ' Cancelling the dialog aborts the export, and any export error is dropped by the
            ' empty Catch.
            If SaveFileDialog1.ShowDialog(Me) = DialogResult.Cancel Then Exit Sub
            UltraGridDocumentExporter1.Export(IgroupMaster.iGridgrouped, SaveFileDialog1.FileName, GridExportFileFormat.PDF)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UltraButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton2.Click
        HideCompleted()
    End Sub
End Class
End Namespace
