' Applies one order update to the orders grid iGrid1. It finds the order's row by order number and
' extension, adds a row through UltraDataSource1 when the order passes the status checkboxes, and
' deletes the row when the quantity is zero. Otherwise it rewrites the row's columns and a status
' label in the language set by Lang. Option Compare Text makes every string comparison in this
' file case-insensitive, including the status flag tests and the Select Case on labels.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Namespace CYBENIX
Partial Public Class frmManageOrdr2009
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every argument arrives as text. The status flags count only when they equal "1", and the
    ''' quantity, ID and extension strings are read with Val, so an empty or non-numeric value
    ''' becomes 0. Any exception abandons the update silently, and cells written before the failure
    ''' keep their new values.
    ''' </summary>
    Public Sub UpdateOrderStatus(ByVal strDate As String, ByVal strCustomerID As String, ByVal strOrderID As String, ByVal strOrderExtension As String, ByVal strBuySell As String, ByVal strTickerID As String, ByVal strQty As String, ByVal strPrice As String, ByVal strMarketSymbol As String, ByVal strBrokerUser As String, ByVal strMarketOrderID As String, ByVal strMarketTicketID As String, ByVal strCompleted As String _
    , ByVal strExpired As String, ByVal strRejected As String, ByVal strCancelled As String, ByVal strEditHistory As String, ByVal strCancellable As String, ByVal strResubmitable As String, ByVal strAutoManual As String, ByVal strFullName As String, ByVal subUserId As String, ByVal suspended As String)
        Try

            ' An order counts as unfilled only when none of the four terminal flags is "1". A
            ' suspended order can still be unfilled here.
            Dim blnUnfilledOrder As Boolean = True
            If strCompleted = "1" Then blnUnfilledOrder = False
            If strCancelled = "1" Then blnUnfilledOrder = False
            If strRejected = "1" Then blnUnfilledOrder = False
            If strExpired = "1" Then blnUnfilledOrder = False


            Dim intArrayPosition As Integer = GetTickerArraySerialFromTickerID(CInt(Val(strTickerID)))

            ' These fields come URL-encoded and are decoded before they are stored or
            ' length-tested. The Active/Pending choice below relies on the decoded market order
            ' ID.
            strBrokerUser = URLDecode(strBrokerUser)
            strMarketOrderID = URLDecode(strMarketOrderID)
            strMarketTicketID = URLDecode(strMarketTicketID)
            strFullName = URLDecode(strFullName)
            subUserId = URLDecode(subUserId)

            Dim intFoundRowIndex As Integer = 0

            ' Cancelled, rejected and expired updates are always filed under extension 0. For
            ' example, a cancel for order 500 with extension 3 looks up and rewrites the row for
            ' 500/0.
            If strCancelled = "1" Or strRejected = "1" Or strExpired = "1" Then strOrderExtension = "0"

            If strCompleted = "1" Then
                Dim intCurrentOrderPosition As Integer = -1
                Try
                    For i As Integer = 0 To iGrid1.Rows.Count - 1
                        If Val(strOrderID) = Val(iGrid1.Rows(i).Cells(3).Value) Then
                            intCurrentOrderPosition = i
                            Exit For
                        End If
                    Next
                Catch eX As Exception

                End Try
            End If

            ' The first row whose order number and extension both match numerically wins, so
            ' "0012" matches 12. The index stays -1 when no row matches.
            intFoundRowIndex = -1
            For i As Integer = 0 To iGrid1.Rows.Count - 1
                If Val(strOrderID) = Val(iGrid1.Rows(i).Cells(3).Value) And Val(strOrderExtension) = Val(iGrid1.Rows(i).Cells(4).Value) Then
                    intFoundRowIndex = i
                    Exit For
                End If
            Next

            ' Each checkbox becomes a 0/1 flag so it can be combined with the order's own flags in
            ' the filter below.
            Dim intCM, intCL, intEX, intRJ As Integer
            If chkCompleted.Checked = True Then intCM = 1
            If chkCancelled.Checked = True Then intCL = 1
            If chkExpired.Checked = True Then intEX = 1
            If chkRejected.Checked = True Then intRJ = 1

            Dim addNewRow As Boolean = False

            If intFoundRowIndex = -1 Then
                ' A new row needs a positive quantity and must pass the filters. A filter passes
                ' only when its checkbox is checked and the order is in that state.
                If Val(strQty) > 0 And ((chkAllPending.Checked And
                    blnUnfilledOrder) Or (intCM = 1 And Val(strCompleted) = 1) Or (intCL = 1 And Val(strCancelled) = 1) Or (intEX = 1 And Val(strExpired) = 1) Or (intRJ = 1 And Val(strRejected) = 1)) Then
                    ' The new data source row is taken to be the grid's last row, so its index is
                    ' Rows.Count - 1 after the add.
                    UltraDataSource1.Rows.Add()
                    addNewRow = True
                    intFoundRowIndex = iGrid1.Rows.Count - 1
                Else

                End If
            End If

            ' A quantity of zero removes an existing row without a confirmation prompt. A new row
            ' can never reach this point, because adding one needs a positive quantity.
            If intFoundRowIndex >= 0 And Val(strQty) = 0 Then
                iGrid1.Rows(intFoundRowIndex).Delete(False)
                Exit Sub
            End If

            If intFoundRowIndex > 0 Then
                Dim blnStripRow As Boolean = False
                If blnUnfilledOrder = True And chkAllPending.Checked = False Then blnStripRow = True
                If strCompleted = "1" And chkCompleted.Checked = False Then blnStripRow = True
                If strCancelled = "1" And chkCancelled.Checked = False Then blnStripRow = True
                If strRejected = "1" And chkRejected.Checked = False Then blnStripRow = True
                If strExpired = "1" And chkExpired.Checked = False Then blnStripRow = True
                If blnStripRow = True Then

                End If
            End If

            iGrid1.Rows(intFoundRowIndex).Cells(1).Value = (strDate)
            iGrid1.Rows(intFoundRowIndex).Cells(2).Value = (strCustomerID)
            Try
                ' The customer name is cached once per numeric customer ID, and later names for
                ' the same ID are ignored. A non-numeric ID fails here, but the inner Catch lets
                ' the rest of the row still be filled.
                If UserIdVsUserName.ContainsKey(CInt(strCustomerID)) = False Then UserIdVsUserName.Add(CInt(strCustomerID), Trim(strFullName))
            Catch eX As Exception

            End Try

            iGrid1.Rows(intFoundRowIndex).Cells(3).Value = (strOrderID)
            iGrid1.Rows(intFoundRowIndex).Cells(4).Value = (strOrderExtension)
            If Lang = Charting.Language.en_US Then
                ' Only "1" means buy. Every other value, including empty, is shown as sell.
                If strBuySell = "1" Then
                    iGrid1.Rows(intFoundRowIndex).Cells(5).Value = ("Buy")
                Else
                    iGrid1.Rows(intFoundRowIndex).Cells(5).Value = ("Sell")
                End If
            Else
                If strBuySell = "1" Then
                    iGrid1.Rows(intFoundRowIndex).Cells(5).Value = ("شراء")
                Else
                    iGrid1.Rows(intFoundRowIndex).Cells(5).Value = ("بيع")
                End If
            End If
            ' If the cached symbol is shorter than two characters, the symbol table is queried by
            ' TickerId and column 1 of the first match is used. With no match, the short value
            ' stays.
            iGrid1.Rows(intFoundRowIndex).Cells(6).Value = (TIDVSSymbol(CInt(strTickerID)))
            If Len((iGrid1.Rows(intFoundRowIndex).Cells(6).Value)) < 2 Then
                Dim drSymbol() As DataRow = ObjDsAll.DtSymbols.Select("TickerId = '" & strTickerID & "'")
                If drSymbol.Length > 0 Then
                    iGrid1.Rows(intFoundRowIndex).Cells(6).Value = (drSymbol(0).Item(1))
                End If
            End If
            ' The quantity is stored as a number, while the price stays as the text received.
            iGrid1.Rows(intFoundRowIndex).Cells(7).Value = (Val(strQty))
            iGrid1.Rows(intFoundRowIndex).Cells(8).Value = (strPrice)
            iGrid1.Rows(intFoundRowIndex).Cells(9).Value = (strMarketSymbol)
            iGrid1.Rows(intFoundRowIndex).Cells(10).Value = (strBrokerUser)
            iGrid1.Rows(intFoundRowIndex).Cells(11).Value = (strMarketOrderID)
            iGrid1.Rows(intFoundRowIndex).Cells(12).Value = (strMarketTicketID)
            ' Cell 0 starts hidden on every update, and only the open-order branches below show it
            ' again.
            iGrid1.Rows(intFoundRowIndex).Cells(0).Hidden = True

            ' The checks run in a fixed order, and a later match overwrites the label, so
            ' completed plus cancelled shows "Cancelled". Cell 28 holds 2 for closed or suspended
            ' orders and 1 for open ones.
            If Lang = Charting.Language.en_US Then
                If strCompleted = "1" Then
                    iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("Completed")
                    iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (2)
                End If

                If strExpired = "1" Then
                    iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("Expired")
                    iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (2)
                End If

                If strCancelled = "1" Then
                    iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("Cancelled")
                    iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (2)
                End If

                If strRejected = "1" Then
                    iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("Rejected")
                    iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (2)
                End If
                ' This needs every flag to be exactly "0". A flag that is empty or any other
                ' non-"1" value matches neither this nor the checks above, so the old label stays.
                If strCompleted = "0" And strExpired = "0" And strCancelled = "0" And strRejected = "0" Then
                    ' A decoded market order ID longer than one character marks the order as
                    ' accepted by the market. "" or "7" gives Pending, and "AB12" gives Active.
                    If strMarketOrderID.Length > 1 Then
                        iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("Active")
                        iGrid1.Rows(intFoundRowIndex).Cells(0).Hidden = False
                        iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (1)
                    Else
                        iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("Pending")
                        iGrid1.Rows(intFoundRowIndex).Cells(0).Hidden = False
                        iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (1)
                    End If


                End If
                ' Suspension overrides any earlier label and sets cell 28 to 2, but leaves cell 0
                ' visible if an open branch showed it.
                If suspended = "1" Then
                    iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("Suspended")
                    iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (2)
                End If
            Else

                ' This branch mirrors the English one for the other language, with the same order,
                ' overrides and cell 28 values.
                If strCompleted = "1" Then
                    iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("منجز")
                    iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (2)
                End If

                If strExpired = "1" Then
                    iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("انتهت مدته")
                    iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (2)
                End If

                If strCancelled = "1" Then
                    iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("ملغى")
                    iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (2)
                End If

                If strRejected = "1" Then
                    iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("مرفوض")
                    iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (2)
                End If
                If strCompleted = "0" And strExpired = "0" And strCancelled = "0" And strRejected = "0" Then
                    If strMarketOrderID.Length > 1 Then
                        iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("فعّال")
                        iGrid1.Rows(intFoundRowIndex).Cells(0).Hidden = False
                        iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (1)
                    Else
                        iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("قيد التنفيذ")
                        iGrid1.Rows(intFoundRowIndex).Cells(0).Hidden = False
                        iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (1)
                    End If
                End If
                If suspended = "1" Then
                    iGrid1.Rows(intFoundRowIndex).Cells(13).Value = ("موقوف")
                    iGrid1.Rows(intFoundRowIndex).Cells(28).Value = (2)
                End If

            End If

            Select Case (iGrid1.Rows(intFoundRowIndex).Cells(13).Value)
                Case "Active", "فعّال", "قيد التنفيذ", "Pending"

            End Select

            ' The raw flags are stored alongside the label. Cells 20 and 21 keep the original
            ' rejected and buy/sell codes, and cell 24 stores suspension as a number.
            iGrid1.Rows(intFoundRowIndex).Cells(14).Value = (strAutoManual)
            iGrid1.Rows(intFoundRowIndex).Cells(15).Value = (strCancellable)
            iGrid1.Rows(intFoundRowIndex).Cells(16).Value = (strResubmitable)
            iGrid1.Rows(intFoundRowIndex).Cells(19).Value = (strEditHistory)
            iGrid1.Rows(intFoundRowIndex).Cells(20).Value = (strRejected)
            iGrid1.Rows(intFoundRowIndex).Cells(21).Value = (strBuySell)
            iGrid1.Rows(intFoundRowIndex).Cells(22).Value = (Trim(strFullName))
            iGrid1.Rows(intFoundRowIndex).Cells(23).Value = (Trim(subUserId))
            iGrid1.Rows(intFoundRowIndex).Cells(24).Value = (Val(suspended))


            ' The form's Sorting flag is raised only after a row was added. In-place updates and
            ' deletions leave it unchanged.
            If addNewRow = True Then
                Sorting = True
            End If
        Catch xx As Exception

        End Try
    End Sub

End Class
End Namespace
