' Colours the order grid iGrid1 row by row, using the side in cell 5 and the status in cell 13,
' and shows cell 0 only for open orders. With Master.Lang 0, it also asks
' Master.objMasterAPIConnection for each order's quantity and fills fullQty and columns 26 and 27
' from it. In the other language it may rewrite one Arabic status text and can reveal the
' SubUserID column. Option Compare Text makes every = string test below case-insensitive, so "buy"
' matches "Buy".
Option Compare Text

Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Enumerations

Imports CYBENIX.CybenixMasterBL
Imports CYBENIX.CstmMsgAlert
Imports CYBENIX.ApplicationTypes
Imports System.ServiceModel
Imports CYBENIX.CybenixMasterBL.ServiceInterface
Imports System.Data.Common
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports Microsoft.VisualBasic.FileIO
Imports Telerik.WinControls
Imports System.Linq
Imports CookComputing.XmlRpc
Imports NAudio.Wave


Namespace CYBENIX
Partial Public Class frmManagePOPUP
    Inherits OwnTitleBar.Form1

#Region "Coloring"

    ''' <summary>
    ''' Walks every row, choosing English or Arabic cell texts by Master.Lang (0 selects English).
    ''' An exception in a row skips the rest of that row only; later rows are still processed and no message is shown.
    ''' </summary>
    Private Sub ColorGrid()
        ' This outer handler catches failures that happen outside the per-row handlers, such as
        ' reading Master.Lang or the row count, and the method then returns without any message.
        Try
            Dim j As Integer

            If Master.Lang = 0 Then
                For j = 0 To iGrid1.Rows.Count - 1
                    Try

                    If iGrid1.Rows(j).Cells(5).Value = "Buy" Then
                        iGrid1.Rows(j).Cells(5).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    Else
                        iGrid1.Rows(j).Cells(5).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    End If

                    ' Cell 0 starts hidden on every row and is shown again further down only for
                    ' Pending or Active orders, so rows in any other state keep it hidden.
                    iGrid1.Rows(j).Cells(0).Hidden = True
                    If iGrid1.Rows(j).Cells(13).Value = "Completed" Then
                        iGrid1.Rows(j).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    End If

                    If iGrid1.Rows(j).Cells(13).Value = "Expired" Then
                        iGrid1.Rows(j).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    End If

                    If iGrid1.Rows(j).Cells(13).Value = "Cancelled" Then
                        iGrid1.Rows(j).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    End If
                    If iGrid1.Rows(j).Cells(13).Value = "Rejected" Then
                        iGrid1.Rows(j).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    End If

                    If iGrid1.Rows(j).Cells(13).Value = "Pending" Or iGrid1.Rows(j).Cells(13).Value = "Active" Then
                        iGrid1.Rows(j).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                        iGrid1.Rows(j).Cells(0).Hidden = False
                    End If
                    ' CInt throws on a non-numeric orderId, and the row's catch then skips the
                    ' rest of that row, so fullQty, 26 and 27 keep their earlier values.
                    Dim orderFullQty As Integer = Master.objMasterAPIConnection.getorderFullQty(CInt(iGrid1.Rows(j).Cells("orderId").Value))

                    ' A zero result makes the code ask getorderFilledQty instead, passing the
                    ' order id and the value in cell 4.
                    If orderFullQty = 0 Then
                        orderFullQty = Master.objMasterAPIConnection.getorderFilledQty(CInt(iGrid1.Rows(j).Cells("orderId").Value), CInt(iGrid1.Rows(j).Cells(4).Value))

                    End If
                    ' Only the size is stored, so -50 is shown as 50.
                    iGrid1.Rows(j).Cells("fullQty").Value = Math.Abs(orderFullQty)
                    ' The Arabic text is tested here as well, so a completed row matches in this
                    ' English pass whichever text it carries.
                    If iGrid1.Rows(j).Cells(13).Value = "Completed" Or iGrid1.Rows(j).Cells(13).Value = "مكتمل" Then
                        iGrid1.Rows(j).Cells(26).Value = Math.Abs(iGrid1.Rows(j).Cells(7).Value)

                    Else
                        ' This uses the signed orderFullQty, not the absolute value stored in
                        ' fullQty. For example, 100 with cell 7 at 30 gives 70, while -100 with
                        ' cell 7 at 30 gives 130.
                        iGrid1.Rows(j).Cells(26).Value = Math.Abs(orderFullQty - iGrid1.Rows(j).Cells(7).Value)
                    End If

                    ' Column 27 is set only when cell 4 is zero. On other rows it keeps whatever
                    ' value it had before.
                    If CInt(iGrid1.Rows(j).Cells(4).Value) = 0 Then
                        iGrid1.Rows(j).Cells(27).Value = Math.Abs(iGrid1.Rows(j).Cells(7).Value)
                    End If
                    Catch rowEx As Exception
                    End Try
                Next

            Else

                ' This branch makes no API calls and leaves fullQty, 26 and 27 untouched.
                For j = 0 To iGrid1.Rows.Count - 1
                    Try

                    If iGrid1.Rows(j).Cells(5).Value = "شراء" Then
                        iGrid1.Rows(j).Cells(5).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    Else
                        iGrid1.Rows(j).Cells(5).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    End If

                    iGrid1.Rows(j).Cells(0).Hidden = True
                    If iGrid1.Rows(j).Cells(13).Value = "منجز" Then
                        iGrid1.Rows(j).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    End If

                    If iGrid1.Rows(j).Cells(13).Value = "انتهت مدته" Then
                        iGrid1.Rows(j).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    End If

                    If iGrid1.Rows(j).Cells(13).Value = "ملغى" Then
                        iGrid1.Rows(j).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    End If
                    If iGrid1.Rows(j).Cells(13).Value = "مرفوض" Then
                        iGrid1.Rows(j).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                    End If

                    If iGrid1.Rows(j).Cells(13).Value = "قيد التنفيذ" Then
                        ' A Nothing in cell 12 makes ToString throw, which skips the rest of the
                        ' row. A non-empty cell 12 swaps in a different Arabic status text, while
                        ' an empty one writes back the same text. In both cases cell 0 is shown.
                        If iGrid1.Rows(j).Cells(12).Value.ToString.Length > 0 Then
                            iGrid1.Rows(j).Cells(13).Value = "فعّال"
                            iGrid1.Rows(j).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                            iGrid1.Rows(j).Cells(0).Hidden = False
                        Else
                            iGrid1.Rows(j).Cells(13).Value = "قيد التنفيذ"
                            iGrid1.Rows(j).Cells(13).Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                            iGrid1.Rows(j).Cells(0).Hidden = False
                        End If
                    End If

                    ' Val gives 0 for text that is not a number, so only a positive numeric ID
                    ' reveals the column. Once shown, the column is never hidden again here, even
                    ' on rows without an ID.
                    If Val(iGrid1.Rows(j).Cells("SubUserID").Value) > 0 Then
                        iGrid1.DisplayLayout.Bands(0).Columns("SubUserID").Hidden = False
                    End If

                    Catch rowEx As Exception
                    End Try

                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region
End Class
End Namespace
