' Applies one order update, received as string fields, to the order grid and handles a few grid
' events. The update decodes the URL-encoded fields, finds the row by order ID and extension, and
' adds a row if none matches and the filter checkboxes allow it. It deletes the row when the
' quantity is zero, and otherwise writes every column, including a status label in English or
' Arabic chosen by Lang. Option Compare Text makes the "=" and Select Case string tests below
' case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class frmManagePOPUP
    Inherits OwnTitleBar.Form1

    ''' <summary>
    ''' Flags such as strCompleted, strCancelled or suspended count as set only when they equal "1".
    ''' A grid row matches when cell 3 equals the order ID and cell 4 equals the extension, both
    ''' compared through Val, so a non-numeric value compares as 0.
    ''' </summary>
    Public Sub UpdateOrderStatus2(ByVal strDate As String, ByVal strCustomerID As String, ByVal strOrderID As String, ByVal strOrderExtension As String, ByVal strBuySell As String, ByVal strTickerID As String, ByVal strQty As String, ByVal strPrice As String, ByVal strMarketSymbol As String, ByVal strBrokerUser As String, ByVal strMarketOrderID As String, ByVal strMarketTicketID As String,
                                          ByVal strCompleted As String, ByVal strExpired As String, ByVal strRejected As String, ByVal strCancelled As String, ByVal strEditHistory As String, ByVal strCancellable As String, ByVal strResubmitable As String, ByVal strAutoManual As String, ByVal strFullName As String, ByVal subUserId As String, ByVal suspended As String, ByVal orginalQty As String)

        Try
            Dim x As Integer
            Dim nTickerArraySerial As Integer
            ' The order counts as open only while none of the four terminal flags is "1"; any one
            ' of them clears nOpen.
            Dim nOpen As Boolean = True 'Completed=0
            Dim LOrd As Boolean
            If strCompleted = "1" Then nOpen = False
            If strCancelled = "1" Then nOpen = False
            If strRejected = "1" Then nOpen = False
            If strExpired = "1" Then nOpen = False
            nTickerArraySerial = GetTickerArraySerialFromTickerID(Val(strTickerID))

            ' Broker, market IDs and names arrive URL-encoded and are decoded before they are
            ' stored or tested. The market order ID length test further down depends on the
            ' decoded text.
            strBrokerUser = URLDecode(strBrokerUser)

            strMarketOrderID = URLDecode(strMarketOrderID)
            strMarketTicketID = URLDecode(strMarketTicketID)
            strFullName = URLDecode(strFullName)
            subUserId = URLDecode(subUserId)
            Dim ix As Integer = 0
            ' Cancelled, rejected or expired updates are redirected to extension 0. For example,
            ' order 500 with extension 3 arriving as cancelled updates the row holding 500/0, not
            ' 500/3.
            If strCancelled = "1" Or strRejected = "1" Or strExpired = "1" Then strOrderExtension = "0"

            If strCompleted = "1" Then
                Dim oid As Integer = -1
                Try
                    For x = 0 To iGrid1.Rows.Count - 1
                        If Val(strOrderID) = Val(iGrid1.Rows(x).Cells(3).Value) Then
                            oid = x
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If
            ' Linear search from the top; the first row whose order ID and extension both match
            ' wins, and ix stays -1 when nothing matches.
            ix = -1
            For x = 0 To iGrid1.Rows.Count - 1
                If Val(strOrderID) = Val(iGrid1.Rows(x).Cells(3).Value) And Val(strOrderExtension) = Val(iGrid1.Rows(x).Cells(4).Value) Then
                    ix = x
                    Exit For
                End If
            Next
            Dim chkdCmpleted As Integer
            Dim chkdCancelled As Integer
            Dim chkdExpired As Integer
            Dim chkdRejected As Integer

            ' Checkbox states become 0/1 so they can be paired with the numeric flag values in the
            ' insert test below.
            If chkCompleted.Checked Then chkdCmpleted = 1
            If chkCancelled.Checked Then chkdCancelled = 1
            If chkExpired.Checked Then chkdExpired = 1
            If chkRejected.Checked Then chkdRejected = 1

            If ix = -1 Then
                ' A new row is added only for a positive quantity and when it would be visible
                ' under the filters. That means All Pending is checked, the order is open, or the
                ' checkbox for its terminal state is checked. For example, a completed order with
                ' Completed and All Pending both unchecked gets no row.
                If Val(strQty) > 0 And (chkAllPending.Checked = True Or nOpen = True Or
                   (chkdCmpleted = 1 And Val(strCompleted) = 1) Or
                   (chkdCancelled = 1 And Val(strCancelled) = 1) Or
                   (chkdExpired = 1 And Val(strExpired) = 1) Or
                   (chkdRejected = 1 And Val(strRejected) = 1)) Then
                    UltraDataSource1.Rows.Add()
                    LOrd = True
                    ' The row added to UltraDataSource1 is taken to be the last grid row, so the
                    ' new row is filled in through that index.
                    ix = iGrid1.Rows.Count - 1
                Else
                End If
            End If

            ' Zero quantity removes an existing row; Delete(False) skips the confirmation prompt,
            ' and the method returns before any cell is written.
            If ix >= 0 And (Val(strQty) = 0) Then
                iGrid1.Rows(ix).Delete(False)
                Return
            End If
            If ix > 0 Then
                Dim bHide As Boolean = False

                If nOpen = True And chkAllPending.Checked = False Then bHide = True
                If strCompleted = "1" And chkCompleted.Checked = False Then bHide = True
                If strCancelled = "1" And chkCancelled.Checked = False Then bHide = True
                If strRejected = "1" And chkRejected.Checked = False Then bHide = True
                If strExpired = "1" And chkExpired.Checked = False Then bHide = True

                If bHide = True Then
                End If
            End If

            ' If no row was found or added, ix is still -1 here, so this indexing throws and the
            ' outer Catch ends the update without writing anything.
            iGrid1.Rows(ix).Cells(1).Value = strDate
            iGrid1.Rows(ix).Cells(2).Value = strCustomerID
            ' The name is cached per customer ID only on first sight, so later name changes are
            ' not picked up. A non-numeric customer ID makes CInt throw, and that error is
            ' swallowed here without stopping the row update.
            Try
                If Not UserIdVsUserName.ContainsKey(CInt(strCustomerID)) Then
                    UserIdVsUserName.Add(CInt(strCustomerID), Trim(strFullName))
                End If
            Catch ex As Exception

            End Try
            iGrid1.Rows(ix).Cells(3).Value = strOrderID
            iGrid1.Rows(ix).Cells(4).Value = strOrderExtension
            ' Lang 0 selects English labels and any other value Arabic; cell 21 still keeps the
            ' raw buy/sell flag.
            If Lang = 0 Then
                If strBuySell = "1" Then iGrid1.Rows(ix).Cells(5).Value = "Buy" Else iGrid1.Rows(ix).Cells(5).Value = "Sell"
            Else
                If strBuySell = "1" Then iGrid1.Rows(ix).Cells(5).Value = "شراء" Else iGrid1.Rows(ix).Cells(5).Value = "بيع"
            End If
            ' When the lookup yields fewer than 2 characters, the symbol is read instead from the
            ' second column of the first DtSymbols row with a matching TickerId.
            iGrid1.Rows(ix).Cells(6).Value = TIDVSSymbol(CInt(strTickerID))
            If Len(iGrid1.Rows(ix).Cells(6).Value) < 2 Then
                Dim drr As DataRow()
                drr = ObjDsAll.DtSymbols.Select("TickerId = '" & strTickerID & "'")
                If drr.Length > 0 Then iGrid1.Rows(ix).Cells(6).Value = drr(0)(1)
            End If
            ' Quantity is stored as a number through Val, while fullQty keeps the original
            ' quantity string unchanged.
            iGrid1.Rows(ix).Cells(7).Value = Val(strQty)
            iGrid1.Rows(ix).Cells("fullQty").Value = orginalQty
            iGrid1.Rows(ix).Cells(8).Value = strPrice
            iGrid1.Rows(ix).Cells(9).Value = strMarketSymbol
            iGrid1.Rows(ix).Cells(10).Value = strBrokerUser 'BrokerID Broker ID
            iGrid1.Rows(ix).Cells(11).Value = strMarketOrderID 'BrokerOrderID Broker order ID
            iGrid1.Rows(ix).Cells(12).Value = strMarketTicketID 'BrokerTicketID BROKER ticket ID

            ' Cell 0 starts hidden and is shown only in the open-order branches below.
            iGrid1.Rows(ix).Cells(0).Hidden = True

            ' Checks run in sequence, so a later match overwrites an earlier one: rejected beats
            ' cancelled, cancelled beats expired, and expired beats completed. Suspended overrides
            ' all of them. Cell 28 gets 1 for open orders and 2 otherwise. For example, completed
            ' "1" with suspended "1" ends as "Suspended" with 2.
            If Lang = 0 Then
                If strCompleted = "1" Then
                    iGrid1.Rows(ix).Cells(13).Value = "Completed"
                    iGrid1.Rows(ix).Cells(28).Value = 2
                End If
                If strExpired = "1" Then
                    iGrid1.Rows(ix).Cells(13).Value = "Expired"
                    iGrid1.Rows(ix).Cells(28).Value = 2
                End If
                If strCancelled = "1" Then
                    iGrid1.Rows(ix).Cells(13).Value = "Cancelled"
                    iGrid1.Rows(ix).Cells(28).Value = 2
                End If

                If strRejected = "1" Then
                    iGrid1.Rows(ix).Cells(13).Value = "Rejected"
                    iGrid1.Rows(ix).Cells(28).Value = 2
                End If
                ' This branch needs all four flags to be exactly "0"; a blank flag leaves cell 13
                ' at its previous value. A decoded market order ID longer than one character means
                ' the market has accepted the order (Active); otherwise it is Pending.
                If strCompleted = "0" And strExpired = "0" And strCancelled = "0" And strRejected = "0" Then
                    If strMarketOrderID.Length > 1 Then
                        iGrid1.Rows(ix).Cells(13).Value = "Active"
                        iGrid1.Rows(ix).Cells(0).Hidden = False
                        iGrid1.Rows(ix).Cells(28).Value = 1
                    Else
                        iGrid1.Rows(ix).Cells(13).Value = "Pending"
                        iGrid1.Rows(ix).Cells(0).Hidden = False
                        iGrid1.Rows(ix).Cells(28).Value = 1
                    End If
                End If

                If suspended = "1" Then
                    iGrid1.Rows(ix).Cells(13).Value = "Suspended"
                    iGrid1.Rows(ix).Cells(28).Value = 2
                End If
            Else
                ' The Arabic branch mirrors the English one with the same order of precedence and
                ' the same cell 28 values.
                If strCompleted = "1" Then
                    iGrid1.Rows(ix).Cells(13).Value = "منجز"
                    iGrid1.Rows(ix).Cells(28).Value = 2
                End If

                If strExpired = "1" Then
                    iGrid1.Rows(ix).Cells(13).Value = "انتهت مدته"
                    iGrid1.Rows(ix).Cells(28).Value = 2
                End If

                If strCancelled = "1" Then
                    iGrid1.Rows(ix).Cells(13).Value = "ملغى"
                    iGrid1.Rows(ix).Cells(28).Value = 2
                End If

                If strRejected = "1" Then
                    iGrid1.Rows(ix).Cells(13).Value = "مرفوض"
                    iGrid1.Rows(ix).Cells(28).Value = 2
                End If
                If strCompleted = "0" And strExpired = "0" And strCancelled = "0" And strRejected = "0" Then
                    If strMarketOrderID.Length > 1 Then
                        iGrid1.Rows(ix).Cells(13).Value = "فعّال"
                        iGrid1.Rows(ix).Cells(0).Hidden = False
                        iGrid1.Rows(ix).Cells(28).Value = 1
                    Else
                        iGrid1.Rows(ix).Cells(13).Value = "قيد التنفيذ"
                        iGrid1.Rows(ix).Cells(0).Hidden = False
                        iGrid1.Rows(ix).Cells(28).Value = 1
                    End If
                End If

                If suspended = "1" Then
                    iGrid1.Rows(ix).Cells(13).Value = "موقوف"
                    iGrid1.Rows(ix).Cells(28).Value = 2
                End If
            End If

            Select Case iGrid1.Rows(ix).Cells(13).Value
                Case "Active", "فعّال", "قيد التنفيذ", "Pending"
                Case Else
            End Select


            ' The remaining fields are copied as received, apart from trimming the names and
            ' storing suspended numerically.
            iGrid1.Rows(ix).Cells(14).Value = strAutoManual
            iGrid1.Rows(ix).Cells(15).Value = strCancellable
            iGrid1.Rows(ix).Cells(16).Value = strResubmitable
            iGrid1.Rows(ix).Cells(19).Value = strEditHistory
            iGrid1.Rows(ix).Cells(20).Value = strRejected
            iGrid1.Rows(ix).Cells(21).Value = strBuySell
            iGrid1.Rows(ix).Cells(22).Value = Trim(strFullName)
            iGrid1.Rows(ix).Cells(23).Value = Trim(subUserId)
            iGrid1.Rows(ix).Cells(24).Value = Val(suspended)

            ' sorting is raised only when this call added a row, not when it updated an existing
            ' one.
            If LOrd Then
                sorting = True
            End If

            Exit Sub

        Catch ex As Exception

        End Try

    End Sub
#Region "Events"

    Private Sub iGrid1_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles iGrid1.AfterCellUpdate

    End Sub

    Private Sub iGrid1_BeforeCellActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableCellEventArgs) Handles iGrid1.BeforeCellActivate
    End Sub

    Private Sub iGrid1_AfterColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterColPosChangedEventArgs) Handles iGrid1.AfterColPosChanged

    End Sub

    Private Sub iGrid1_AfterGroupPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterGroupPosChangedEventArgs) Handles iGrid1.AfterGroupPosChanged
    End Sub

    Private Sub iGrid1_AfterSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BandEventArgs) Handles iGrid1.AfterSortChange
    End Sub

    ''' <summary>
    ''' Cancelling suppresses the grid's own error display for every error type, not only data
    ''' errors.
    ''' </summary>
    Private Sub iGrid1_Error(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ErrorEventArgs) Handles iGrid1.Error
        e.Cancel = True
        If e.ErrorType = Infragistics.Win.UltraWinGrid.ErrorType.Data Then
        End If
    End Sub

    Private Sub iGrid1_InitializeGroupByRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeGroupByRowEventArgs) Handles iGrid1.InitializeGroupByRow
    End Sub

    ''' <summary>
    ''' The form closes on Escape only when a row reference exists and exactly one grid row is
    ''' selected.
    ''' </summary>
    Private Sub iGrid1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles iGrid1.KeyPress
        Try
            If Selected_Row Is Nothing Then Return
        Catch ex As Exception

        End Try

        If iGrid1.Selected.Rows.Count = 1 Then
            If e.KeyChar = ChrW(Keys.Escape) Then
                Try
                    Me.Close()
                Catch ex As Exception

                End Try

            End If
        End If

    End Sub

#End Region
End Class
End Namespace
