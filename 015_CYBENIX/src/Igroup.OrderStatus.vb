' Applies one order-status update to a grouped order grid. Each order is a parent row in
' UltraDataGrouped, matched by order ID in column 3, and each order extension is a child row
' matched by OrderExt. The update finds or creates both rows, writes order, ticker, custodian and
' expiry fields, and sets the child's status text from the completed, expired, cancelled, rejected
' and suspended flags in English or Arabic according to Master.Lang. It then recomputes the
' parent's totals, average price, remaining quantity and order size from every child row, and
' records first-seen values in shared tables. A zero quantity removes the matching child row
' instead, and grid painting stays suspended until the Finally block resumes it and moves the
' touched row to the top.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDataSource

Namespace CYBENIX
Partial Public Class Igroup
    Inherits UserControl

    ''' <summary>
    ''' Every status flag arrives as a "1"/"0" string, and quantities and prices arrive as text read
    ''' through Val. alldata is a "|*|"-delimited record whose fixed positions supply ticker and
    ''' custodian details. currentTimeStamp = "0" makes a new parent row append at the end; any
    ''' other value inserts it at the top.
    ''' </summary>
    Public Sub UpdateOrderStatusGrouped2(ByVal strDate As String, ByVal strCustomerID As String, ByVal strOrderID As String, ByVal strOrderExtension As String, ByVal strBuySell As String, ByVal strTickerID As String, ByVal strQty As String, ByVal strPrice As String, ByVal strMarketSymbol As String, ByVal strBrokerUser As String, ByVal strMarketOrderID As String, ByVal strMarketTicketID As String, ByVal strCompleted As String, ByVal strExpired As String, ByVal strRejected As String, ByVal strCancelled As String, ByVal strEditHistory As String, ByVal strCancellable As String, ByVal strResubmitable As String, ByVal strAutoManual As String, ByVal strFullName As String, ByVal subUserId As String, ByVal suspended As String, ByVal orginalQty As String, ByVal IDMASeesion As String, Optional ByVal Custodian As String = "", Optional currentTimeStamp As String = "", Optional ByVal ExpiryID As String = "", Optional ByVal alldata As String = "", Optional ByVal OrderIsClose As String = "1", Optional ByVal DaysToExpire As String = "0", Optional ByVal StopPrice As String = "0", Optional ByVal isBasket As String = "0", Optional ByVal isModified As String = "0", Optional BatchNo As String = "")
        ' trading starts True and is never cleared, so the new-row test further down depends only
        ' on the quantity being positive.
        Dim trading As Boolean = True
        Dim maintext As Integer
        Dim QtyChanged As Boolean
        Dim contract As Boolean
        Dim RowFound As Boolean
        Dim row As Infragistics.Win.UltraWinDataSource.UltraDataRow
        Dim foundChildRow As Infragistics.Win.UltraWinDataSource.UltraDataRow
        Dim childrow As Infragistics.Win.UltraWinDataSource.UltraDataRow
        Dim child As Integer
        Dim j As Integer
        Dim k As Integer
        Dim m As Integer
        Dim NeedToAddNewRow As Boolean = False
        Dim isDelete As Boolean = False
        Dim Closed As Boolean = False
        Dim Active As Boolean = False
        Dim ExistStatus As String = ""
        Dim StatusFound As Boolean = False
        Dim IsClose As String = ""
        Dim Basket As String = ""
        Dim modified As String = ""

        ' If alldata is empty, Split returns a single element, so every fixed index below throws.
        ' Each such read sits in its own Try, which leaves the related ticker or custodian field
        ' unset.
        Dim strSplit_Ar() As String = Split(alldata, "|*|")
        Dim objTickers As New ZalriVio.Tickers


        Try

            ' Positions 6, 9, 33, 34 and 38 to 42 of the split record fill the ticker object,
            ' which is used later only for the parent row's Description, ISIN and BloomBerg cells.
            objTickers.TickerID = strSplit_Ar(6)
            objTickers.MarketSymbol = strSplit_Ar(9)
            objTickers.MarketID = GetMarketID(objTickers.MarketSymbol)
            objTickers.Symbol = strSplit_Ar(40)
            objTickers.SymbolAlias = strSplit_Ar(41)
            objTickers.Description = strSplit_Ar(33)
            objTickers.ArabicDescription = strSplit_Ar(34)
            objTickers.ISIN = strSplit_Ar(38)
            objTickers.Bloomberg = strSplit_Ar(39)
            objTickers.ContractSize = Val(strSplit_Ar(42))
        Catch ex As Exception

        End Try

        Try
            ' Only the first positive original quantity seen for an order ID is kept. Later
            ' updates for the same order never replace it.
            If Val(orginalQty) > 0 Then
                If htOrginalQty.ContainsKey(strOrderID) = False Then
                    htOrginalQty.Add(strOrderID, orginalQty)
                End If

            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
        Try
            ' OrderIsClose defaults to "1", so an update that omits it is labelled as a close
            ' order. Trim lets values with surrounding spaces still match.
            If Master.Lang = Charting.Language.en_US Then
                If OrderIsClose.Trim = "1" Then
                    IsClose = "Close"
                Else
                    IsClose = "Open"
                End If
            Else
                If OrderIsClose.Trim = "1" Then
                    IsClose = "إغلاق"
                Else
                    IsClose = "جديد"
                End If
            End If
        Catch ex As Exception
        End Try

        Try

            If Master.Lang = Charting.Language.en_US Then
                ' isModified and isBasket count as set only when exactly "1". Any other value,
                ' including an empty string, gives the "No" label in the active language.
                If isModified = "1" Then
                    modified = "Yes"
                Else
                    modified = "No"
                End If
            Else
                If isModified = "1" Then
                    modified = "نعم"
                Else
                    modified = "لا"
                End If
            End If

            If Master.Lang = Charting.Language.en_US Then
                If isBasket = "1" Then
                    Basket = "Yes"
                Else
                    Basket = "No"
                End If
            Else
                If isBasket = "1" Then
                    Basket = "نعم"
                Else
                    Basket = "لا"
                End If
            End If

        Catch ex As Exception
        End Try
        Try
            ' FillesP maps each order ID to a table of extension to quantity for completed fills.
            ' The first quantity recorded for an extension is kept, and repeated completions of
            ' the same extension are ignored.
            If strCompleted = "1" Then
                If FillesP.ContainsKey(strOrderID) = False Then
                    Dim htExt As New Hashtable()
                    htExt.Add(strOrderExtension, strQty)
                    FillesP.Add(strOrderID, htExt)
                Else
                    Dim htExt As Hashtable = FillesP(strOrderID)
                    If htExt.ContainsKey(strOrderExtension) = False Then
                        htExt.Add(strOrderExtension, strQty)
                        FillesP(strOrderID) = htExt
                    End If

                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

        Try
            contract = True
            ' Painting and row synchronization stay suspended for the whole update. The Finally
            ' block at the end resumes both on every exit path, including the early Return
            ' statements.
            iGridgrouped.BeginUpdate()
            iGridgrouped.SuspendRowSynchronization()

            ' contract becomes False when any terminal flag is set, but it only feeds the new-row
            ' condition, which trading already makes true.
            If strCompleted = "1" Then
                contract = False
            End If
            If strCancelled = "1" Then
                contract = False
            End If
            If strRejected = "1" Then
                contract = False
            End If
            If strExpired = "1" Then
                contract = False
            End If
            ' Values are URL-decoded before use, so strBrokerUser can be compared with
            ' Master.UserName and the grid shows decoded text.
            strBrokerUser = URLDecode(strBrokerUser)
            strMarketOrderID = URLDecode(strMarketOrderID)
            strMarketTicketID = URLDecode(strMarketTicketID)
            strFullName = URLDecode(strFullName)
            subUserId = URLDecode(subUserId)

            maintext = 0

            ' Cancel, reject and expiry updates are always applied to extension 0, the base child
            ' row, whatever extension the message carried.
            If strCancelled = "1" Or strRejected = "1" Or strExpired = "1" Then
                strOrderExtension = "0"
            End If

            If strCompleted = "1" Then

            End If

            ' mappedUserId is forced to an empty string so the ownership comparisons below always
            ' have a string to compare against.
            If Master.mappedUserId Is Nothing Then
                Master.mappedUserId = ""
            End If
            ' -1 marks "no parent row found". childRowIndex uses the same sentinel for "no
            ' matching extension".
            maintext = -1
            Dim childRowIndex As Integer = -1

            Try

                For i = 0 To iGridgrouped.Rows.Count - 1
                    ' Order IDs are compared numerically through Val, so "00123" and "123" match
                    ' the same parent row.
                    If Val(strOrderID) = Val(UltraDataGrouped.Rows(i).Item(3)) Then

                        Dim trow As Infragistics.Win.UltraWinDataSource.UltraDataRowsCollection = UltraDataGrouped.Rows(i).GetChildRows(0)
                        Dim exist = False

                        Try
                            For k1 As Integer = 0 To UltraDataGrouped.Rows(i).GetChildRows(0).Count - 1
                                ' Extensions are also matched numerically, and the first child
                                ' whose OrderExt equals the update's extension wins. Exit For at
                                ' the end of this block stops the search there.
                                If Val(strOrderExtension) = Val(trow(k1).Item("OrderExt")) Then
                                    childRowIndex = k1
                                    foundChildRow = trow(k1)
                                    exist = True
                                    If strCancelled = "1" Then
                                        If Master.Lang = Charting.Language.en_US Then
                                            ' The cancel alert is raised only on a transition: the
                                            ' stored status is not yet Cancelled, and the order
                                            ' belongs to the mapped user or was placed by the
                                            ' logged-in broker user.
                                            If foundChildRow.Item("Status") <> "Cancelled" And (strCustomerID = Master.mappedUserId Or strBrokerUser = Master.UserName) Then
                                                NeedToDingCanceled = True
                                            End If
                                        Else
                                            If foundChildRow.Item("Status") <> "ملغى" And (strCustomerID = Master.mappedUserId Or strBrokerUser = Master.UserName) Then
                                                NeedToDingCanceled = True
                                            End If
                                        End If
                                    End If
                                    If strRejected = "1" Then
                                        If Master.Lang = Charting.Language.en_US Then
                                            If foundChildRow.Item("Status") <> "Rejected" And (strCustomerID = Master.mappedUserId Or strBrokerUser = Master.UserName) Then
                                                NeedToDingRejected = True
                                            End If
                                        Else
                                            If foundChildRow.Item("Status") <> "مرفوض" And (strCustomerID = Master.mappedUserId Or strBrokerUser = Master.UserName) Then
                                                NeedToDingRejected = True
                                            End If
                                        End If
                                    End If

                                    ' The active alert requires no terminal or suspended flag,
                                    ' ownership by the current user, and a market order ID longer
                                    ' than one character. hsActive ensures the alert fires only
                                    ' the first time an order is seen in that state.
                                    If (strRejected = "0" AndAlso strCancelled = "0" AndAlso strCompleted = "0" AndAlso strExpired = "0" AndAlso suspended = "0") And
                                      (strCustomerID = Master.mappedUserId Or strBrokerUser = Master.UserName) Then

                                        If strMarketOrderID.Length > 1 Then

                                            If Not hsActive.ContainsKey(strOrderID) Then
                                                hsActive.Add(strOrderID, 1)
                                                NeedToDingActive = True
                                            End If

                                        End If

                                    End If

                                    Exit For
                                End If
                            Next

                        Catch ex As Exception
                            ' If a child-row read fails, the order is treated as having no
                            ' matching extension, so a new child row may be added below.
                            Console.WriteLine(ex.ToString)
                            exist = False
                            childRowIndex = -1
                        End Try

                        If Not exist Then
                            childRowIndex = -1
                        End If
                        ' maintext keeps the parent's data index. The Finally block uses it to
                        ' move that grid row to the top.
                        maintext = UltraDataGrouped.Rows(i).Index
                        row = UltraDataGrouped.Rows(i)
                        Exit For
                    End If
                Next
            Catch ex As Exception
                Console.WriteLine(ex.ToString)

            End Try

            ' child, j, k and m are set to 1 so the comparisons below test each flag against "1".
            ' m is reused later as a loop counter.
            child = 1
            j = 1
            k = 1
            m = 1
            If maintext = -1 Then
                ' A parent row is created only for a positive quantity. A zero-quantity update for
                ' an unknown order therefore leaves maintext at -1 and returns further down
                ' without touching the grid.
                If Val(strQty) > 0 And (trading Or contract Or child = Val(strCompleted) Or j = Val(strCancelled) Or k = Val(strExpired) Or m = Val(strRejected)) Then
                    If currentTimeStamp = "0" Then
                        Try
                            handlercreated = False
                        Catch ex As Exception
                        End Try
                        ' With currentTimeStamp "0" the row is appended. Otherwise it is inserted
                        ' at position 0 and NeedToAddNewRow is set.
                        row = UltraDataGrouped.Rows.Add()
                    Else
                        If Not handlercreated Then
                        End If

                        row = UltraDataGrouped.Rows.Insert(0)
                        NeedToAddNewRow = True

                    End If
                    ' Creating a parent row sets QtyChanged and the sort flags, so the grid is
                    ' re-sorted to place the new order.
                    QtyChanged = True
                    maintext = row.Index
                    sorting = True
                    Master.SortOrders = True
                Else

                End If

            End If

            If childRowIndex = -1 Then
                ' A missing extension is added as a new child row only for a positive quantity.
                ' isDelete and QtyChanged mark that this call created the child row.
                If Val(strQty) > 0 Then
                    childrow = row.GetChildRows(0).Add()
                    QtyChanged = True
                    isDelete = True
                    childRowIndex = 0  ' this is child row 
                    ' The completed alert fires only for newly added child rows of the current
                    ' user's orders, and is suppressed while FirstCallOfManagerOrder is set on the
                    ' API connection.
                    If ((strCustomerID = Master.mappedUserId Or strBrokerUser = Master.UserName) And Not Master.objMasterAPIConnection.FirstCallOfManagerOrder) And strCompleted = 1 Then
                        NeedToDingComplted = True
                    End If

                End If
            Else
                childrow = foundChildRow
            End If

            ' Zero-quantity path: it removes the extension, recomputes the parent's aggregates
            ' from the remaining children, and returns without writing any other field.
            If maintext >= 0 And Val(strQty) = 0 Then

                If childRowIndex >= 0 Then
                    Try
                        ' Nothing above added a row when the quantity is zero, so QtyChanged is
                        ' still False here and the matched child row is removed.
                        If QtyChanged = False Then
                            row.GetChildRows(0).RemoveAt(childRowIndex)
                        End If
                    Catch ex As Exception
                        Master.Logger("Manage  Orders : Delete Order Row", Now, ex.ToString)
                    End Try
                End If

                Try
                    Dim child1 As Infragistics.Win.UltraWinDataSource.UltraDataRowsCollection = row.GetChildRows(0)
                    Dim child11 As Infragistics.Win.UltraWinDataSource.UltraDataRowsCollection = row.GetChildRows(0)
                    Dim strStatus As String
                    Try
                        ' When no child rows remain the method returns. The parent row stays in
                        ' the grid without children, and the Finally block still runs.
                        If child1.Count = 0 Then Return
                        strStatus = child1(0).Item(3)
                        If Not IsDBNull(strStatus) Then
                            If Not IsNothing(child1(0).Item(3)) Then
                                ' A first-child status shorter than three characters is treated as
                                ' unusable, and the second child's status is used instead. With
                                ' only one child, that read throws, and the first child's value is
                                ' kept.
                                If Len(child1(0).Item(3)) < 3 Then
                                    strStatus = child1(1).Item(3)
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        Master.Logger("Igrouped ManageOrder,UpdateStatus2 :-: ", Now, ex.Message & " | " & ex.StackTrace)
                    End Try


                    row.SetCellValue(17, strStatus)
                    Dim intTotal As Integer = 0
                    Dim IntFill As Integer = 0
                    Dim IntQty As Integer = 0
                    Dim DblSum As Double = 0
                    Dim IntTotalQty As Integer = 0

                    ' pfill is cleared and is set to "PF" only when some child's status differs
                    ' from the parent's status in column 17.
                    row.Item("pfill") = Nothing
                    For m = 0 To child11.Count - 1
                        Try
                            ' Extension 0 is the base order. Its status, quantity and price become
                            ' the parent's reference values, and intTotal is the remaining figure
                            ' used when nothing is filled.
                            If CInt(child11(m).Item("OrderExt")) = 0 Then
                                ExistStatus = child11(m).Item("status")
                                StatusFound = True
                                intTotal = child11(m).Item("Quantity")
                                Try
                                    row.Item("price") = child11(m).Item("price")

                                Catch ex As Exception

                                End Try

                            End If

                            If Not IsDBNull(child11(m).Item("Status")) Then
                                ' Quantity is summed over every child row, but Filled only over
                                ' completed ones. Example: base Active 500 plus completed
                                ' extension 200 filled 200 gives IntQty 700 and IntFill 200.
                                If child11(m).Item("Status") = "Completed" Or child11(m).Item("Status") = "منجز" Then
                                    IntFill += child11(m).Item("Filled")
                                    IntQty += child11(m).Item("Quantity")

                                Else

                                    IntQty += child11(m).Item("Quantity")

                                End If

                                ' A child whose status differs from column 17 means the order has
                                ' mixed states. Column 17 is reset to the base extension's status,
                                ' and the row is flagged "PF".
                                If child11(m).Item(3).ToString() = row.Item(17).ToString() Then
                                Else
                                    If Master.Lang = Charting.Language.en_US Then

                                        row.Item(17) = ExistStatus
                                        row.Item("pfill") = "PF"
                                    Else
                                        row.Item(17) = ExistStatus
                                        row.Item("pfill") = "PF"
                                    End If

                                End If

                                If IsNumeric(child11(m).Item(2)) Then
                                    ' Builds a quantity-weighted average from column 2 (price) and
                                    ' column 9 (quantity), removing thousands separators first.
                                    ' Example: 10 × 100 plus 12 × 50 gives 1600 over 150, an
                                    ' average of 10.67 at two decimals.
                                    DblSum = DblSum + Val(child11(m).Item(2).ToString.Replace(",", "")) * (Val(child11(m).Item(9).ToString.Replace(",", "")))
                                    IntTotalQty = IntTotalQty + (Val(child11(m).Item(9).ToString.Replace(",", "")))
                                End If

                            End If
                        Catch ex As Exception
                            Master.Logger("Manager  Order  Qty  calculation A  ", Now, ex.ToString)

                        End Try
                    Next

                    ' If there is no extension 0, the status of extension 1 is used for column 17
                    ' instead.
                    If Not StatusFound Then
                        For m = 0 To child11.Count - 1
                            If CInt(child11(m).Item("OrderExt")) = 1 Then
                                ExistStatus = child11(m).Item("status")
                                StatusFound = True
                                row.Item(17) = ExistStatus
                                Exit For

                            End If
                        Next

                    End If

                    ' The division is skipped when no weighted quantity was summed, so the average
                    ' shows 0 instead of failing.
                    If IntTotalQty > 0 Then
                        DblSum = DblSum / IntTotalQty
                    End If

                    Dim AvgPrecision As Integer = Master.AvgPrecision
                    row.Item("avg") = FormatNumber(CDec(DblSum), AvgPrecision)

                    ' With nothing filled, remaining is the base extension's quantity. Otherwise
                    ' it is all quantity minus filled, for example 700 − 200 = 500.
                    If IntFill = 0 Then
                        row.Item("Remaining") = intTotal
                    Else

                        row.Item("Remaining") = IntQty - IntFill
                    End If

                    row.Item("qty") = IntQty
                    row.Item("Filled") = IntFill

                    row.Item("FullQty") = IntQty
                    row.Item("IsClose") = IsClose
                    ' Listeners receive the order ID with the recomputed filled and remaining
                    ' figures.
                    RaiseEvent UpdateFillednRemining(strOrderID, IntFill, row.Item("Remaining"))

                    ' A completed parent's price is zeroed before the order size is computed, so
                    ' its size shows "0.0" on this path.
                    If row.Item(17) = "Completed" Or row.Item(17) = "منجز" Then
                        row.Item("price") = 0
                    End If

                    Try
                        Dim strValuePrice As String
                        If IsNumeric(row.Item("Price")) Then

                            ' Order size is price times total quantity. Values up to 1000 use up
                            ' to three decimals (2 × 300 gives "600.0"). Larger values are shown
                            ' in thousands: 25.5 × 200 = 5100, which becomes 5.1, rounds to 5, and
                            ' gives "5K".
                            Dim dblValue As Double = Val(row.Item("Price").ToString.Replace(",", "")) * (IntQty)
                            If dblValue <= 1000 Then
                                strValuePrice = Format(dblValue, "##0.0##")
                            End If

                            If dblValue > 1000 Then
                                dblValue = dblValue / 1000
                                strValuePrice = Format(CInt(dblValue), "###,###")
                                strValuePrice = strValuePrice & "K"
                            End If
                            row.Item("OrderSize") = strValuePrice


                        End If
                    Catch ex As Exception
                    End Try
                Catch ex As Exception


                    Master.Logger("IGrouped Manage Order  (A) ", Now, ex.Message & " | " & ex.StackTrace)
                    Console.WriteLine(ex.ToString)
                End Try


                Try
                    ' tempExt tracks the smallest OrderExt among the child rows. childrow is
                    ' assigned the first child row in every case.
                    If ExistStatus = "Completed" Or ExistStatus = "منجز" Then
                        Dim tempExt As Integer = row.GetChildRows(0)(0).Item("orderExt")
                        childrow = row.GetChildRows(0)(0)

                        For k1 As Integer = 0 To row.GetChildRows(0).Count - 1
                            If tempExt > row.GetChildRows(0)(k1).Item("orderExt") Then
                                tempExt = row.GetChildRows(0)(k1).Item("orderExt")
                                childrow = row.GetChildRows(0)(0)
                            End If
                        Next
                    End If
                Catch ex As Exception

                End Try

                Return
            End If

            If maintext > 0 Then
                RowFound = False
                If RowFound Then

                End If
            End If

            ' No parent row exists here, either because the search failed or because no row was
            ' created. Nothing is written.
            If maintext < 0 Then
                Return
            End If

            Try
                ' A changed date sets both sort flags so the grid reorders. Column 1 is then
                ' overwritten with the new date.
                If row(1) <> strDate Then
                    sorting = True
                    Master.SortOrders = True
                End If
                row(1) = strDate
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try

            Try

                ' The first date seen for each numeric order ID is kept. A non-numeric ID makes
                ' CInt throw, and the Catch skips the entry.
                If IdVsDate.ContainsKey(CInt(strOrderID)) = False Then
                    IdVsDate.Add(CInt(strOrderID), strDate)
                End If
            Catch ex As Exception
                Console.WriteLine(ex.ToString)

            End Try

            'ADDED ON 06/02/2008
            Try

                row(2) = strCustomerID
                row("Description") = objTickers.Description
                row("ISIN") = objTickers.ISIN
                row("BloomBerg") = objTickers.Bloomberg
                ' Position 43 of alldata holds the custodian name. It is also passed with the
                ' Custodian code to DataManager.UpdateCustodians below.
                row("CustodianName") = strSplit_Ar(43)


            Catch ex As Exception
            End Try
            Try
                row(20) = Custodian
                row("IDMA") = IDMASeesion
            Catch ex As Exception
            End Try
            Try
                row("Batch") = BatchNo

            Catch ex As Exception

            End Try

            Try
                DataManager.UpdateCustodians(Custodian, strSplit_Ar(43))
            Catch ex As Exception

            End Try

            Try
                Dim custodianRow As DataRow
                ' The custodian code is looked up in DtCustodians. CustodianName2 shows that row's
                ' MarketID, or an empty string when no row matches.
                custodianRow = Master.ObjDsAll.DtCustodians.Where(Function(custod) custod.Custodian = Custodian).FirstOrDefault
                If Not IsNothing(custodianRow) Then
                    row("CustodianName2") = custodianRow.Item("MarketID")
                Else
                    row("CustodianName2") = ""
                End If

            Catch ex As Exception

            End Try
            Try
                ' The first full name seen for each trimmed customer ID is kept.
                If Not UserIdVsUserName.ContainsKey(Trim(strCustomerID)) Then
                    UserIdVsUserName.Add(Trim(strCustomerID), Trim(strFullName))
                End If

            Catch ex As Exception
                Master.Logger("Grouped Manage Order  (B) ", Now, ex.ToString)

            End Try
            ' This write has no local Try. A failure here goes to the outer Catch, which clears
            ' the API connection's time stamp.
            row(3) = strOrderID
            'ADDED ON 06/02/2008
            Try

                ' childrow is always set at this point: either the matched extension or the row
                ' added above.
                childrow(0) = strOrderExtension


            Catch ex As Exception
                Console.WriteLine(ex.ToString)

            End Try

            If Master.Lang = Charting.Language.en_US Then
                If strBuySell = "1" Then
                    row(4) = "Buy"
                Else
                    row(4) = "Sell"
                End If
            Else
                If strBuySell = "1" Then
                    row(4) = "شراء"
                Else
                    row(4) = "بيع"
                End If
            End If
            'ADDED ON 06/02/2008
            Try

                ' The symbol comes from Master.TIDVSSymbol by numeric ticker ID. A missing or
                ' short result is handled by the lookup below.
                row(5) = Master.TIDVSSymbol(CInt(strTickerID))
            Catch ex As Exception

            End Try

            Try

                Dim strTickerSymbol As String
                strTickerSymbol = row(5)
                ' A symbol shorter than two characters falls back to the DtSymbols table, queried
                ' by TickerId with single quotes doubled for the filter. Column 1 of the first
                ' matching row is used.
                If Len(row.Item(5)) < 2 Then
                    Dim dr As DataRow
                    Dim drArray() As DataRow
                    drArray = Master.ObjDsAll.DtSymbols.Select("TickerId = '" & Replace(strTickerID, "'", "''") & "'")
                    If drArray.Length > 0 Then
                        dr = drArray(0)
                        row(5) = dr(1)
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try
            'ADDED ON 06/02/2008
            Try
                childrow("MktTicket") = strMarketTicketID
            Catch ex As Exception
                Master.Logger("Grouped Manage Order  (C) ", Now, ex.StackTrace)
            End Try

            Try
                ' Column 1 of the child row holds the extension's quantity, column 2 its price and
                ' column 10 its date.
                childrow(1) = Val(strQty)
                childrow(2) = strPrice
                childrow(10) = strDate
            Catch ex As Exception
                Master.Logger("Igrouped , UpdateOrderStausGrouped2 ", Now, ex.Message & "|" & ex.StackTrace)
            End Try

            Try
                ' The original quantity written here is overwritten by the summed child quantity
                ' in the aggregate step below.
                row("qty") = orginalQty
                row(6) = strMarketSymbol
                row(7) = strBrokerUser
                row(8) = strMarketOrderID
                row(9) = strMarketTicketID

                ' Expiry codes 0 and 2 to 7 map to fixed labels. Code 6 also derives an expiry
                ' date, code 100 gives GTT, and code 1 and unknown codes are looked up in DtExp,
                ' column 2. A failed lookup shows "xx" for code 1 and an empty string for any
                ' other code.
                If ExpiryID <> "" Then

                    Dim market As String = GetMarketID(strMarketSymbol)
                    Select Case ExpiryID
                        Case "0"
                            row("Expiry") = "DAY"
                        Case "1"
                            Try

                                Dim dr As DataRow = (From dr1 In Master.ObjDsAll.DtExp.Select("ExpiryId='" & Replace(ExpiryID, "'", "''") & "'")).FirstOrDefault
                                If Not IsNothing(dr) Then
                                    If Not IsNothing(dr(2)) Then
                                        row("Expiry") = dr(2)
                                    Else
                                        row("Expiry") = "xx"
                                    End If

                                Else
                                    row("Expiry") = "xx"
                                End If
                            Catch ex As Exception
                                row("Expiry") = "xx"
                            End Try

                        Case "2"
                            row("Expiry") = "OPG"
                        Case "3"
                            row("Expiry") = "IOC"
                        Case "4"
                            row("Expiry") = "FOK"
                        Case "5"
                            row("Expiry") = "GTX"
                        Case "6"
                            row("Expiry") = "GTD"

                            ' GTD expiry date is the row's Date plus DaysToExpire. A date falling
                            ' on a Thursday gets " (W)", the last day of a month gets " (M)", and
                            ' a date meeting both conditions gets both markers.
                            If Val(DaysToExpire) > 0 Then
                                Try
                                    Dim dtDate As Date = row("Date")
                                    row("ExpiryDate") = dtDate.AddDays(Val(DaysToExpire)).ToString("dd MMM yyyy")
                                    Try
                                        Dim cultur As New Globalization.CultureInfo("en-US")

                                        ' The date text is parsed back with en-US month names. If
                                        ' the current culture formats months differently, the
                                        ' parse throws and the inner Catch leaves the date without
                                        ' markers.
                                        Dim DateTimeLocal As DateTime = DateTime.ParseExact(row("ExpiryDate").ToString(), "dd MMM yyyy", cultur)

                                        If DateTimeLocal.DayOfWeek.ToString().ToUpper = "Thursday".ToUpper Then
                                            If Not row("ExpiryDate").ToString.Contains("(W)") Then
                                                row("ExpiryDate") = row("ExpiryDate").ToString & " (W)"
                                            End If
                                        End If
                                        If DateTimeLocal.Day = Date.DaysInMonth(DateTimeLocal.Year, DateTimeLocal.Month) Then
                                            If Not row("ExpiryDate").ToString.Contains("(M)") Then
                                                row("ExpiryDate") = row("ExpiryDate").ToString & " (M)"
                                            End If

                                        End If

                                    Catch ex As Exception
                                    End Try

                                Catch ex As Exception
                                    row("ExpiryDate") = ""
                                End Try
                            End If

                        Case "7"
                            row("Expiry") = "MOC"

                        Case "100"
                            row("Expiry") = "GTT"

                        Case Else

                            Try

                                Dim dr As DataRow = (From dr1 In Master.ObjDsAll.DtExp.Select("ExpiryId='" & Replace(ExpiryID, "'", "''") & "'")).FirstOrDefault
                                If Not IsNothing(dr) Then
                                    If Not IsNothing(dr(2)) Then
                                        row("Expiry") = dr(2)
                                    Else
                                        row("Expiry") = ""
                                    End If

                                Else
                                    row("Expiry") = ""
                                End If
                            Catch ex As Exception
                                row("Expiry") = ""
                            End Try
                    End Select

                End If

            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try

            Try

                ' The update's price is written here. In the aggregate step below it is replaced
                ' by extension 0's price, and by 0 once the order is completed.
                row("price") = strPrice

            Catch ex As Exception
                Master.Logger("Igrouped , price issue :   ", Now, ex.StackTrace)
            End Try

            Try

                ' In English each set flag overwrites the previous one, so the last flag set wins,
                ' in the order completed, expired, cancelled, rejected. Column 16 becomes 2 for a
                ' terminal state and 1 for a live one.
                If Master.Lang = Charting.Language.en_US Then
                    If strCompleted = "1" Then
                        childrow(3) = "Completed"
                        childrow(9) = Val(strQty)

                        row(16) = 2
                        Closed = True
                    End If
                    If strExpired = "1" Then
                        childrow(3) = "Expired"
                        row(16) = 2
                    End If
                    If strCancelled = "1" Then
                        childrow(3) = "Cancelled"
                        row(16) = 2
                        Active = True
                    End If
                    If strRejected = "1" Then
                        childrow(3) = "Rejected"
                        row(16) = 2
                    End If
                    ' With no terminal flag, a market order ID longer than one character means
                    ' Active. Otherwise the extension is Pending.
                    If strCompleted = "0" And
                      strExpired = "0" And
                      strCancelled = "0" And
                      strRejected = "0" Then

                        If strMarketOrderID.Length > 1 Then
                            childrow(3) = "Active"
                            row(0) = False
                            row(16) = 1
                            row("price") = strPrice

                        Else
                            childrow(3) = "Pending"
                            row(0) = False
                            row(16) = 1
                            row("price") = strPrice
                        End If

                    End If
                    ' In English, Suspended overrides the status unless the order is cancelled.
                    ' The Arabic branch below applies Suspended even to cancelled updates.
                    If suspended = "1" And strCancelled = "0" Then
                        childrow(3) = "Suspended"
                        row(16) = 2
                    End If
                Else
                    If strCompleted = "1" Then
                        childrow(3) = "منجز"
                        row(16) = 2
                        childrow(9) = Val(strQty)

                    End If
                    If strExpired = "1" Then
                        childrow(3) = "انتهت مدته"
                        row(16) = 2
                    End If
                    If strCancelled = "1" Then
                        childrow(3) = "ملغى"
                        row(16) = 2
                    End If
                    If strRejected = "1" Then
                        childrow(3) = "مرفوض"
                        row(16) = 2
                    End If
                    If strCompleted = "0" And
                      strExpired = "0" And
                      strCancelled = "0" And
                      strRejected = "0" Then

                        If strMarketOrderID.Length > 1 Then
                            childrow(3) = "فعّال"
                            row(0) = False
                            row(16) = 1
                        Else
                            childrow(3) = "قيد التنفيذ"
                            row(0) = False
                            row(16) = 1
                        End If
                    End If
                    If suspended = "1" Then
                        childrow(3) = "موقوف"
                        row(16) = 2
                    End If
                End If

            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try
            Dim strTempStatus As Object = childrow.Item(3)
            Select Case strTempStatus
                Case "Active", "فعّال", "قيد التنفيذ", "Pending"

            End Select



            Try

                ' Cancellable, resubmitable, edit history, rejected and suspended flags are stored
                ' per extension in the child row. The remaining fields are stored on the parent
                ' row.
                row(10) = strAutoManual
                childrow(4) = strCancellable
                childrow(5) = strResubmitable
                childrow(6) = strEditHistory
                childrow(7) = strRejected
                row(13) = strBuySell
                row(14) = Trim(strFullName)
                row(15) = Trim(subUserId)
                row("IsClose") = IsClose
                row("StopPX") = StopPrice
                childrow(8) = Val(suspended)
                row("isBasket") = Basket
                row("isModified") = modified

            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try

            Try

                ' The parent's aggregates are recomputed from all child rows, including the one
                ' just written. The logic matches the zero-quantity path, except that there is no
                ' DBNull check on status and no early return.
                Dim dblSum As Double = 0
                Dim intTotalQty As Integer = 0

                Dim child11 As Infragistics.Win.UltraWinDataSource.UltraDataRowsCollection = row.GetChildRows(0)
                Dim strStatus As String = ""

                Try

                    ' Same rule as before: a first-child status shorter than three characters is
                    ' replaced by the second child's status.
                    strStatus = child11(0).Item(3)
                    If Len(child11(0).Item(3)) < 3 Then
                        strStatus = child11(1).Item(3)
                    End If
                Catch ex As Exception
                    Console.WriteLine(ex.ToString)
                End Try
                Try
                    row.SetCellValue(17, strStatus)

                Catch ex As Exception
                    Console.WriteLine(ex.ToString)
                End Try

                Try
                    Dim intTotal As Integer = 0
                    Dim IntFill As Integer = 0
                    Dim IntQty As Integer = 0
                    row.Item("pfill") = Nothing
                    For m = 0 To child11.Count - 1
                        Try
                            If CInt(child11(m).Item("OrderExt")) = 0 Then
                                ExistStatus = child11(m).Item("status")
                                StatusFound = True
                                intTotal = child11(m).Item("Quantity")
                                Try
                                    row.Item("price") = child11(m).Item("price")

                                Catch ex As Exception

                                End Try

                            End If
                            ' Filled counts only completed extensions, while quantity counts every
                            ' extension, as in the zero-quantity path.
                            If child11(m).Item("Status") = "Completed" Or child11(m).Item("Status") = "منجز" Then
                                IntFill += child11(m).Item("Filled")
                                IntQty += child11(m).Item("Quantity")

                            Else

                                IntQty += child11(m).Item("Quantity")

                            End If
                            If child11(m).Item(3).ToString() = row.Item(17).ToString() Then
                            Else
                                If Master.Lang = Charting.Language.en_US Then
                                    row.Item(17) = ExistStatus
                                    row.Item("pfill") = "PF"

                                Else
                                    row.Item(17) = ExistStatus
                                    row.Item("pfill") = "PF"

                                End If

                            End If
                            If IsNumeric(child11(m).Item(2)) Then

                                ' The weighted average again uses column 2 (price) and column 9
                                ' (quantity). Column 9 is set to the update's quantity when an
                                ' extension completes.
                                dblSum = dblSum + Val(child11(m).Item(2).ToString.Replace(",", "")) * (Val(child11(m).Item(9).ToString.Replace(",", "")))
                                intTotalQty = intTotalQty + (Val(child11(m).Item(9).ToString.Replace(",", "")))

                            End If
                        Catch ex As Exception
                            Master.Logger("Manager  Order  Qty  calculation B  ", Now, ex.ToString)

                        End Try

                    Next

                    If Not StatusFound Then
                        For m = 0 To child11.Count - 1
                            If CInt(child11(m).Item("OrderExt")) = 1 Then
                                ExistStatus = child11(m).Item("status")
                                StatusFound = True
                                row.Item(17) = ExistStatus
                                Exit For

                            End If
                        Next
                    End If

                    Try
                        If intTotalQty > 0 Then
                            dblSum = dblSum / intTotalQty

                        End If
                        Dim AvgPrecision As Integer = Master.AvgPrecision
                        row.Item("avg") = FormatNumber(CDec(dblSum), AvgPrecision)
                    Catch ex As Exception
                        Console.WriteLine(ex.ToString)
                    End Try

                    Try
                        ' Remaining falls back to extension 0's quantity while nothing is filled.
                        ' Otherwise it is total minus filled.
                        If IntFill = 0 Then
                            row.Item("Remaining") = intTotal
                        Else

                            row.Item("Remaining") = IntQty - IntFill
                        End If

                        row.Item("qty") = IntQty
                        row.Item("Filled") = IntFill
                        row.Item("FullQty") = IntQty
                        RaiseEvent UpdateFillednRemining(strOrderID, IntFill, row.Item("Remaining"))

                        Try
                            Dim strValuePrice As String
                            If IsNumeric(row.Item("Price")) Then

                                ' The order size uses the same scaling as before. Here the price
                                ' zeroing for completed orders comes after the size is computed,
                                ' so the size is based on the last price written.
                                Dim dblValue As Double = Val(row.Item("Price").ToString.Replace(",", "")) * (IntQty)
                                If dblValue <= 1000 Then
                                    strValuePrice = Format(dblValue, "##0.0##")
                                End If

                                If dblValue > 1000 Then
                                    dblValue = dblValue / 1000
                                    strValuePrice = Format(CInt(dblValue), "###,###")
                                    strValuePrice = strValuePrice & "K"
                                End If
                                row.Item("OrderSize") = strValuePrice

                            End If
                        Catch ex As Exception
                            Console.WriteLine(ex.ToString)
                        End Try

                        If row.Item(17) = "Completed" Or row.Item(17) = "منجز" Then
                            row.Item("price") = 0
                        End If

                        Try
                            If row.Item(17) IsNot Nothing Then
                                Select Case row.Item(17)
                                    Case "Active", "Pending", "Partially Filled", "Suspended", "منجز جزئيا", "فعّال", "قيد التنفيذ", "موقوف"

                                    Case Else

                                End Select

                            End If


                        Catch ex As Exception

                        End Try


                    Catch ex As Exception
                        Console.WriteLine(ex.ToString)
                    End Try
                    Try
                        If isDelete And Closed Then
                            For m = 0 To child11.Count - 1
                                If CInt(child11(m).Item("OrderExt")) = 0 Then

                                    Exit For

                                End If

                            Next
                        End If
                    Catch ex As Exception
                        Console.WriteLine(ex.ToString)
                    End Try
                Catch ex As Exception
                    Master.Logger("Grouped Manage Order  (E2) ", Now, ex.StackTrace)
                End Try


            Catch ex As Exception
                Master.Logger("Grouped Manage Order  (E) ", Now, ex.StackTrace)
            End Try

        Catch ex As Exception
            ' Any unhandled failure clears the API connection's time stamp and logs the error
            ' before the Finally block runs.
            Master.objMasterAPIConnection.ClearTimeStamp()
            Master.Logger("Manage Order ", Now, ex.ToString)

        Finally

            ' maintext is a data-list index, so GetRowWithListIndex maps it to the grid row. That
            ' row is moved to position 0 of its collection, and the bounds check skips the move
            ' when no row was identified.
            If maintext >= 0 AndAlso maintext < iGridgrouped.Rows.Count Then
                Dim gridRow As UltraGridRow = iGridgrouped.Rows.GetRowWithListIndex(maintext)
                If gridRow IsNot Nothing Then
                    gridRow.ParentCollection.Move(gridRow, 0)
                End If
            End If


            ' This ends the BeginUpdate and SuspendRowSynchronization pair opened at the start of
            ' the update. It runs on every exit, including the early Return statements.
            iGridgrouped.EndUpdate()
            iGridgrouped.ResumeRowSynchronization()

        End Try
    End Sub

End Class
End Namespace
