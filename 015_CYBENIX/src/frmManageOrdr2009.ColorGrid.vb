' Post-processes the order grid rows: the status and side cells are coloured, and the first cell
' is revealed only for pending or active orders. When Master.Lang is 0, each row's full quantity
' is fetched through objMasterAPIConnection and quantities are derived into cells 26 and 27.
' Otherwise, the status text for pending orders is rewritten from cell 12, and the SubUserID
' column is revealed when a row carries a positive value. Row failures are collected and shown
' once at the end. Option Compare Text makes every = string test here case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinTree
Imports CYBENIX.Common
Imports Infragistics.Win.UltraWinToolbars
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports MRG.Controls.UI
Imports MRG.Controls.UI.LoadOnDemand
Imports CYBENIXLibrary
Imports BaseControlLibrary
Imports CybenixMessage

Namespace CYBENIX
Partial Public Class frmManageOrdr2009
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets each row's side and status colours and shows the cancel cell only for live orders. A
    ''' failure on one row is reported after the loop, and the remaining rows are still updated.
    ''' </summary>
    Private Sub ColorGrid()
        Dim i As Integer
        ' Each failing row overwrites this, so only the last row error is reported, in a single
        ' message box.
        Dim rowError As Exception = Nothing
        Try

            ' Lang 0 uses the English status strings; any other value uses the Arabic branch,
            ' which runs none of the quantity calls.
            If Master.Lang = 0 Then
                For i = 0 To iGrid1.Rows.Count - 1
                    Try
                    If (iGrid1.Rows(i).Cells(5).Value = "Buy") = True Then
                        iGrid1.Rows(i).Cells(5).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                    Else
                        iGrid1.Rows(i).Cells(5).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                    End If
                    ' Hidden first on every pass, so a row that stopped being live since the last
                    ' call loses its visible first cell.
                    iGrid1.Rows(i).Cells(0).Hidden = True
                    If (iGrid1.Rows(i).Cells(13).Value = "Completed") = True Then
                        iGrid1.Rows(i).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                    End If
                    If (iGrid1.Rows(i).Cells(13).Value = "Expired") = True Then
                        iGrid1.Rows(i).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                    End If
                    If (iGrid1.Rows(i).Cells(13).Value = "Cancelled") = True Then
                        iGrid1.Rows(i).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                    End If
                    If (iGrid1.Rows(i).Cells(13).Value = "Rejected") = True Then
                        iGrid1.Rows(i).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowForeColor

                    End If
                    ' VB Or does not short-circuit, so both comparisons run; "ACTIVE" or "pending"
                    ' also match under text comparison.
                    If (iGrid1.Rows(i).Cells(13).Value = "Pending") = True Or (iGrid1.Rows(i).Cells(13).Value = "Active") = True Then

                        iGrid1.Rows(i).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                        iGrid1.Rows(i).Cells(0).Hidden = False
                    End If

                    ' One API call per row, and a second one when the full quantity comes back as
                    ' zero.
                    Dim FullQty = CInt(objMasterAPIConnection.getorderFullQty(CInt(iGrid1.Rows(i).Cells("orderId").Value)))

                    ' The zero case falls back to getorderFilledQty, passing the order id and the
                    ' value in cell 4.
                    If FullQty = 0 Then FullQty = CInt(objMasterAPIConnection.getorderFilledQty(CInt(iGrid1.Rows(i).Cells("orderId").Value), CInt(iGrid1.Rows(i).Cells(4).Value)))
                    iGrid1.Rows(i).Cells("fullQty").Value = Math.Abs(FullQty)
                    If iGrid1.Rows(i).Cells(13).Value = "Completed" Or iGrid1.Rows(i).Cells(13).Value = "مكتمل" Then
                        iGrid1.Rows(i).Cells(26).Value = Math.Abs(iGrid1.Rows(i).Cells(7).Value)
                    Else
                        ' FullQty 1000 with 400 in cell 7 gives 600 in cell 26; a completed row
                        ' would instead get 400, cell 7 alone.
                        iGrid1.Rows(i).Cells(26).Value = Math.Abs(FullQty - iGrid1.Rows(i).Cells(7).Value)
                    End If

                    ' Cell 27 is filled only when cell 4 is zero and is otherwise left as it was.
                    If CInt(iGrid1.Rows(i).Cells(4).Value) = 0 Then
                        iGrid1.Rows(i).Cells(27).Value = Math.Abs(iGrid1.Rows(i).Cells(7).Value)
                    End If

                    Catch rowEx As Exception
                        ' Catching inside the loop lets the remaining rows still be processed
                        ' after one fails.
                        rowError = rowEx
                    End Try
                Next

            Else

                For i = 0 To iGrid1.Rows.Count - 1
                    Try
                    If (iGrid1.Rows(i).Cells(5).Value = "شراء") = True Then
                        iGrid1.Rows(i).Cells(5).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                    Else
                        iGrid1.Rows(i).Cells(5).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                    End If
                    iGrid1.Rows(i).Cells(0).Hidden = True
                    If (iGrid1.Rows(i).Cells(13).Value = "منجز") = True Then
                        iGrid1.Rows(i).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                    End If
                    If (iGrid1.Rows(i).Cells(13).Value = "انتهت مدته") = True Then
                        iGrid1.Rows(i).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                    End If
                    If (iGrid1.Rows(i).Cells(13).Value = "ملغى") = True Then
                        iGrid1.Rows(i).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                    End If
                    If (iGrid1.Rows(i).Cells(13).Value = "مرفوض") = True Then
                        iGrid1.Rows(i).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowForeColor

                    End If
                    ' A non-empty cell 12 switches the status text and both outcomes reveal the
                    ' first cell; a Nothing value in cell 12 makes ToString throw and lands in the
                    ' row catch.
                    If (iGrid1.Rows(i).Cells(13).Value = "قيد التنفيذ") = True Then
                        If iGrid1.Rows(i).Cells(12).Value.ToString.Length > 0 Then
                            iGrid1.Rows(i).Cells(13).Value = "فعّال"
                            iGrid1.Rows(i).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                            iGrid1.Rows(i).Cells(0).Hidden = False
                        Else
                            iGrid1.Rows(i).Cells(13).Value = "قيد التنفيذ"
                            iGrid1.Rows(i).Cells(13).Appearance.ForeColor = WLtemplateDefault.PRowForeColor
                            iGrid1.Rows(i).Cells(0).Hidden = False

                        End If

                    End If
                    ' Val yields 0 for empty or non-numeric text, so such rows leave the column
                    ' alone; once shown, it is not hidden again here.
                    If Val(iGrid1.Rows(i).Cells("SubUserID").Value) > 0 Then
                        iGrid1.DisplayLayout.Bands(0).Columns("SubUserID").Hidden = False
                    End If

                    Catch rowEx As Exception
                        rowError = rowEx
                    End Try
                Next

            End If

            ' Raised after both loops, once, even when several rows failed.
            If rowError IsNot Nothing Then System.Windows.Forms.MessageBox.Show(rowError.Message)

        Catch ex As Exception
            ' Covers failures outside the per-row blocks, such as reading Master.Lang or the row
            ' count.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub

End Class
End Namespace
