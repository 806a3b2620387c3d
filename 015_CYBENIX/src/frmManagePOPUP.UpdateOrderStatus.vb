' Keeps one row of the order grid iGrid1 in step with an order-status update whose fields all
' arrive as strings. UpdateOrderStatus finds the row by order ID and extension in cells 3 and 4.
' If no row matches and the status checkboxes allow it, it adds one through UltraDataSource1. If
' the quantity is zero it deletes the row; otherwise it rewrites the row's cells with decoded,
' localized values. Along the way it caches customer names in UserIdVsUserName, resolves symbols
' through TIDVSSymbol or ObjDsAll.DtSymbols, and sets sorting when a row was added. Option Compare
' Text makes every string comparison here case-insensitive, including the Select Case on the
' status text.
Option Compare Text

Imports System.Data.OleDb
Imports System.Security.Permissions

Imports Infragistics.Win.UltraWinCalcManager
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTree
Imports Newtonsoft

Namespace CYBENIX
Partial Public Class frmManagePOPUP
    Inherits OwnTitleBar.Form1

#Region "Public Frames and Vars"
#End Region

#Region "public frames"

    ''' <summary>
    ''' Status flags are expected as "1" or "0". Any exception is caught by the outer Try and ends
    ''' the update silently, possibly after some cells have already been written.
    ''' </summary>
    Public Sub UpdateOrderStatus(ByVal strDate As String, ByVal strCustomerID As String, ByVal strOrderID As String, ByVal strOrderExtension As String, ByVal strBuySell As String, ByVal strTickerID As String, ByVal strQty As String, ByVal strPrice As String, ByVal strMarketSymbol As String, ByVal strBrokerUser As String, ByVal strMarketOrderID As String, ByVal strMarketTicketID As String, ByVal strCompleted As String, ByVal strExpired As String, ByVal strRejected As String, ByVal strCancelled As String, ByVal strEditHistory As String, ByVal strCancellable As String, ByVal strResubmitable As String, ByVal strAutoManual As String, ByVal strFullName As String, ByVal subUserId As String, ByVal suspended As String)

        Try

            Dim boolPending As Boolean
            Dim intIndex, intTickerArraySerial As Integer
            Dim boolNew As Boolean

            Dim boolRefresh As Boolean

            ' An order counts as pending only when none of the four terminal flags is "1". For
            ' example, completed "0" with cancelled "1" gives False.
            boolPending = True
            If strCompleted = "1" Then boolPending = False
            If strCancelled = "1" Then boolPending = False
            If strRejected = "1" Then boolPending = False
            If strExpired = "1" Then boolPending = False

            intTickerArraySerial = ModAll.GetTickerArraySerialFromTickerID(Val(strTickerID))

            ' These fields are decoded before they are written to cells. Decoding also comes
            ' before the strMarketOrderID.Length test below, so the encoded length never decides
            ' Active versus Pending.
            strBrokerUser = URLDecode(strBrokerUser)
            strMarketOrderID = URLDecode(strMarketOrderID)
            strMarketTicketID = URLDecode(strMarketTicketID)
            strFullName = URLDecode(strFullName)
            subUserId = URLDecode(subUserId)


            intIndex = 0
            ' Cancelled, rejected and expired updates are forced onto extension "0", so the lookup
            ' matches the base row. For example, order 500 with extension 2 and cancelled "1"
            ' matches the row whose cells 3 and 4 hold 500 and 0.
            If strCancelled = "1" Or strRejected = "1" Or strExpired = "1" Then
                strOrderExtension = "0"
            End If

            If strCompleted = "1" Then
                Dim ss As Integer = -1
                Try
                    For ii As Integer = 0 To iGrid1.Rows.Count() - 1
                        If Val(strOrderID) = Val(iGrid1.Rows(ii).Cells(3).Value) Then
                            ss = ii
                            Exit For
                        End If
                    Next
                Catch ar As Exception

                End Try

            End If

            ' A value of -1 means no match. Val compares numerically, so "0500" matches 500, and
            ' non-numeric text compares as 0.
            intIndex = -1
            For ii As Integer = 0 To iGrid1.Rows.Count() - 1
                If Val(strOrderID) = Val(iGrid1.Rows(ii).Cells(3).Value) And Val(strOrderExtension) = Val(iGrid1.Rows(ii).Cells(4).Value) Then
                    intIndex = ii
                    Exit For
                End If
            Next

            Dim intTempcompleted, intTempCancelled, intTempExpired, intTempRejected As Integer

            ' Unassigned Integer locals are 0, so each unchecked box leaves its flag at 0.
            If chkCompleted.Checked Then intTempcompleted = 1
            If chkCancelled.Checked Then intTempCancelled = 1
            If chkExpired.Checked Then intTempExpired = 1
            If chkRejected.Checked Then intTempRejected = 1

            ' A new row needs a positive quantity and at least one filter test that passes. A
            ' status test passes only when its box is checked and the incoming flag is 1.
            If intIndex = -1 Then

                ' New rows need a positive quantity and one passing filter test. A status test
                ' passes only when its box is checked and the incoming flag is 1.
                If Val(strQty) > 0 And (chkAllPending.Checked = True Or boolPending Or (intTempcompleted = 1 And Val(strCompleted) = 1) Or (intTempCancelled = 1 And Val(strCancelled) = 1) Or (intTempExpired = 1 And Val(strExpired) = 1) Or (intTempRejected = 1 And Val(strRejected) = 1)) Then


                    UltraDataSource1.Rows.Add()
                    boolNew = True
                    ' The row just added to the data source is taken to be the last grid row.
                    intIndex = iGrid1.Rows.Count - 1
                End If

            End If
            ' A zero quantity removes a matched row; Delete(False) skips the confirmation prompt.
            ' The method returns before any cell is written. When nothing matched and nothing was
            ' added, intIndex stays -1, the Rows(-1) access below throws, and the outer Catch ends
            ' the call.
            If intIndex >= 0 And Val(strQty) = 0 Then
                iGrid1.Rows(intIndex).Delete(False)
                Exit Sub
            End If

            If intIndex > 0 Then
                boolRefresh = False
                If boolPending And chkAllPending.Checked = False Then boolRefresh = True
                If strCompleted = "1" And chkCompleted.Checked = False Then boolRefresh = True
                If strCancelled = "1" And chkCancelled.Checked = False Then boolRefresh = True
                If strRejected = "1" And chkRejected.Checked = False Then boolRefresh = True
                If strExpired = "1" And chkExpired.Checked = False Then boolRefresh = True
                If boolRefresh = True Then
                End If
            End If


            iGrid1.Rows(intIndex).Cells(1).Value = strDate
            iGrid1.Rows(intIndex).Cells(2).Value = strCustomerID
            ' A name is stored only the first time a customer ID is seen, so later name changes
            ' are not cached. A non-numeric ID makes CInt throw; that exception is caught here, so
            ' the row update continues.
            Try
                If UserIdVsUserName.ContainsKey(CInt(strCustomerID)) = False Then
                    UserIdVsUserName.Add(CInt(strCustomerID), Trim(strFullName))
                End If
            Catch ex As Exception

            End Try


            iGrid1.Rows(intIndex).Cells(3).Value = strOrderID
            iGrid1.Rows(intIndex).Cells(4).Value = strOrderExtension
            ' Lang picks English or Arabic text. Any side code other than "1" is shown as a sell.
            If Lang = Charting.Language.en_US Then
                If strBuySell = "1" Then
                    iGrid1.Rows(intIndex).Cells(5).Value = "Buy"
                Else
                    iGrid1.Rows(intIndex).Cells(5).Value = "Sell"

                End If
            Else
                If strBuySell = "1" Then
                    iGrid1.Rows(intIndex).Cells(5).Value = "شراء"
                Else
                    iGrid1.Rows(intIndex).Cells(5).Value = "بيع"

                End If
            End If

            ' If the mapped symbol is shorter than two characters, the symbol table is queried by
            ' TickerId and the second column of the first hit is used instead.
            iGrid1.Rows(intIndex).Cells(6).Value = TIDVSSymbol.Item(strTickerID)
            If Len(iGrid1.Rows(intIndex).Cells(6).Value) < 2 Then
                Dim drs As DataRow()
                drs = ObjDsAll.DtSymbols.Select("TickerId = '" & strTickerID & "'")
                If drs.Length > 0 Then
                    iGrid1.Rows(intIndex).Cells(6).Value = drs(0).Item(1)
                End If

            End If
            ' Quantity is stored as a number via Val, while price is stored as the raw string.
            iGrid1.Rows(intIndex).Cells(7).Value = Val(strQty)
            iGrid1.Rows(intIndex).Cells(8).Value = strPrice
            iGrid1.Rows(intIndex).Cells(9).Value = strMarketSymbol
            iGrid1.Rows(intIndex).Cells(10).Value = strBrokerUser
            iGrid1.Rows(intIndex).Cells(11).Value = strMarketOrderID
            iGrid1.Rows(intIndex).Cells(12).Value = strMarketTicketID


            ' Cell 0 starts hidden and is shown again only for open orders. Cell 28 is 1 for open
            ' orders and 2 for finished ones.
            iGrid1.Rows(intIndex).Cells(0).Hidden = True
            ' The flag checks run in sequence, so when several flags are "1" the last one wins:
            ' rejected beats cancelled, cancelled beats expired, and expired beats completed. For
            ' example, completed "1" with cancelled "1" shows Cancelled.
            If Lang = Charting.Language.en_US Then
                If strCompleted = "1" Then
                    iGrid1.Rows(intIndex).Cells(13).Value = "Completed"
                    iGrid1.Rows(intIndex).Cells(28).Value = 2
                End If
                If strExpired = "1" Then
                    iGrid1.Rows(intIndex).Cells(13).Value = "Expired"
                    iGrid1.Rows(intIndex).Cells(28).Value = 2
                End If
                If strCancelled = "1" Then
                    iGrid1.Rows(intIndex).Cells(13).Value = "Cancelled"
                    iGrid1.Rows(intIndex).Cells(28).Value = 2
                End If
                If strRejected = "1" Then
                    iGrid1.Rows(intIndex).Cells(13).Value = "Rejected"
                    iGrid1.Rows(intIndex).Cells(28).Value = 2
                End If
                ' An order is open only when all four flags are exactly "0". A flag such as ""
                ' fails both this test and the "1" tests, leaving cell 13 as it was. A decoded
                ' market order ID of "7" gives Pending, while "77" gives Active.
                If strCompleted = "0" And strExpired = "0" And strCancelled = "0" And strRejected = "0" Then
                    If strMarketOrderID.Length > 1 Then
                        iGrid1.Rows(intIndex).Cells(13).Value = "Active"
                        iGrid1.Rows(intIndex).Cells(0).Hidden = False
                        iGrid1.Rows(intIndex).Cells(28).Value = 1
                    Else
                        iGrid1.Rows(intIndex).Cells(13).Value = "Pending"
                        iGrid1.Rows(intIndex).Cells(0).Hidden = False
                        iGrid1.Rows(intIndex).Cells(28).Value = 1
                    End If
                End If

                '-----------Condional Orders
                If suspended = "1" Then
                    ' Suspended overrides every status set above. It does not re-hide cell 0, so a
                    ' suspended open order keeps that cell visible.
                    iGrid1.Rows(intIndex).Cells(13).Value = "Suspended"
                    iGrid1.Rows(intIndex).Cells(28).Value = 2
                End If
                '-----------End on Condional Orders


            Else
                ' The Arabic branch follows the same order and precedence as the English one, so
                ' the last matching flag wins and suspended overrides all.
                If strCompleted = "1" Then
                    iGrid1.Rows(intIndex).Cells(13).Value = "منجز"
                    iGrid1.Rows(intIndex).Cells(28).Value = 2
                End If
                If strExpired = "1" Then
                    iGrid1.Rows(intIndex).Cells(13).Value = "انتهت مدته"
                    iGrid1.Rows(intIndex).Cells(28).Value = 2
                End If
                If strCancelled = "1" Then
                    iGrid1.Rows(intIndex).Cells(13).Value = "ملغى"
                    iGrid1.Rows(intIndex).Cells(28).Value = 2
                End If
                If strRejected = "1" Then
                    iGrid1.Rows(intIndex).Cells(13).Value = "مرفوض"
                    iGrid1.Rows(intIndex).Cells(28).Value = 2
                End If
                If strCompleted = "0" And strExpired = "0" And strCancelled = "0" And strRejected = "0" Then
                    If strMarketOrderID.Length > 1 Then
                        iGrid1.Rows(intIndex).Cells(13).Value = "فعّال"
                        iGrid1.Rows(intIndex).Cells(0).Hidden = False
                        iGrid1.Rows(intIndex).Cells(28).Value = 1
                    Else
                        iGrid1.Rows(intIndex).Cells(13).Value = "قيد التنفيذ"
                        iGrid1.Rows(intIndex).Cells(0).Hidden = False
                        iGrid1.Rows(intIndex).Cells(28).Value = 1
                    End If

                End If

                '-----------Condional Orders
                If suspended = "1" Then
                    iGrid1.Rows(intIndex).Cells(13).Value = "موقوف"
                    iGrid1.Rows(intIndex).Cells(28).Value = 2
                End If
                '-----------End on Condional Orders
            End If

            Select Case iGrid1.Rows(intIndex).Cells(13).Value
                Case "Active", "فعّال", "قيد التنفيذ"

                Case "Pending"

            End Select


            ' These cells store the raw inputs. Cell 21 keeps the side code alongside the
            ' localized text in cell 5, and cell 24 holds suspended as a number.
            iGrid1.Rows(intIndex).Cells(14).Value = strAutoManual
            iGrid1.Rows(intIndex).Cells(15).Value = strCancellable
            iGrid1.Rows(intIndex).Cells(16).Value = strResubmitable
            iGrid1.Rows(intIndex).Cells(19).Value = strEditHistory
            iGrid1.Rows(intIndex).Cells(20).Value = strRejected
            iGrid1.Rows(intIndex).Cells(21).Value = strBuySell
            iGrid1.Rows(intIndex).Cells(22).Value = Trim(strFullName)
            iGrid1.Rows(intIndex).Cells(23).Value = Trim(subUserId)
            iGrid1.Rows(intIndex).Cells(24).Value = Val(suspended)

            ' sorting is set only when this call added a row; updates to existing rows leave it
            ' unchanged.
            If boolNew = True Then sorting = True

        Catch ex As Exception


        End Try
    End Sub

#End Region
End Class
End Namespace
