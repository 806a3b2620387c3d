' Option Compare Text makes every = and InStr string test in this file case-insensitive, including
' the status comparisons and the "Order" record check. The code keeps an Infragistics grouped
' order grid up to date: each parent row is one order and its child rows are that order's
' extensions. doActin is the entry point. It moves itself onto the grid's UI thread, locks the
' grid and its data source, and splits a text payload into |*| delimited records. It registers any
' ticker not yet in Master.MyTickers, then maps each order record's fields onto
' UpdateOrderStatusGrouped2 by field count. That method finds or creates the parent and child
' rows, writes localized status, side and expiry text, and recomputes the parent's totals,
' weighted average price, remaining quantity and order-size label from all children.
Option Compare Text
Imports System.Threading.Tasks
Imports Infragistics.Excel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport

Namespace CYBENIX
Public Class frmNewTestOrders

    ''' <summary>
    ''' Binds the grid directly to Master.AllOrders with on-demand loading, so rows are loaded as
    ''' the grid needs them rather than all when binding.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        iGridgrouped.DisplayLayout.LoadStyle = LoadStyle.LoadOnDemand
        iGridgrouped.DataSource = Master.AllOrders
        iGridgrouped.DataBind()


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Runs ReadOrderFromFile on a thread-pool task so the click handler returns at once; grid
        ' changes coming from another thread have to be marshalled to the UI thread, as doActin
        ' does with Invoke.
        Task.Factory.StartNew(Sub() Master.objMasterAPIConnection.ReadOrderFromFile())
    End Sub

    ''' <summary>
    ''' Suspends painting, layout and row synchronization together; each call has to be matched by
    ''' StopUpdate or the grid stays suspended.
    ''' </summary>
    Sub StartUpdate()
        Me.iGridgrouped.BeginUpdate()
        Me.iGridgrouped.SuspendLayout()
        Me.iGridgrouped.SuspendRowSynchronization()
    End Sub
    ''' <summary>
    ''' Resumes the three things StartUpdate suspended; it only makes sense after a StartUpdate
    ''' call.
    ''' </summary>
    Sub StopUpdate()
        Me.iGridgrouped.EndUpdate()
        Me.iGridgrouped.ResumeLayout()
        Me.iGridgrouped.ResumeRowSynchronization()

    End Sub
    ''' <summary>
    ''' Applies one order record to the grouped grid; doActin calls it on the UI thread with the
    ''' grid and data source locked. Flag parameters use "1" for set and "0" for clear, and any
    ''' other value, such as the "-1" doActin passes for suspended on short records, matches neither
    ''' test. alldata has to be the whole raw line, because ticker, custodian and description fields
    ''' are read from it by index.
    ''' </summary>
    Sub UpdateOrderStatusGrouped2(ByVal strDate As String, ByVal strCustomerID As String, ByVal strOrderID As String, ByVal strOrderExtension As String, ByVal strBuySell As String, ByVal strTickerID As String, ByVal strQty As String, ByVal strPrice As String, strMarketSymbol As String, ByVal strBrokerUser As String, ByVal strMarketOrderID As String, ByVal strMarketTicketID As String, ByVal strCompleted As String, ByVal strExpired As String, ByVal strRejected As String, ByVal strCancelled As String, ByVal strEditHistory As String, ByVal strCancellable As String, ByVal strResubmitable As String, ByVal strAutoManual As String, ByVal strFullName As String, ByVal subUserId As String, ByVal suspended As String, ByVal orginalQty As String, ByVal IDMASeesion As String, Optional Custodian As String = "", Optional currentTimeStamp As String = "", Optional ExpiryID As String = "", Optional alldata As String = "", Optional OrderIsClose As String = "1", Optional DaysToExpire As String = "0", Optional StopPrice As String = "0")
        ' gch is never changed and is read only in the add test further down.
        Dim gch As Boolean = True
        ' intExistFlag ends as the index of the order's parent row, or -1 when the order is
        ' neither found nor added.
        Dim intExistFlag As Integer
        Dim booAdd As Boolean
        Dim ChkActivated As Boolean
        Dim row As UltraDataRow
        Dim suborder As UltraDataRow
        Dim matchedSuborder As UltraDataRow
        Dim intKey1 As Integer
        Dim intKey2 As Integer
        ' childindex is the matched child's position under the parent, or -1 when no child carries
        ' the incoming extension.
        Dim childindex As Integer
        ' chkRowMove tells the Finally block to move the new grid row to the top and scroll it
        ' into view.
        Dim chkRowMove As Boolean = False
        Dim subOrderInserted As Boolean = False
        Dim completedOrderInserted As Boolean = False
        Dim cancelledOrderInserted As Boolean = False
        Dim strFirstChildStatus As String = ""
        Dim childFound As Boolean = False
        Dim boolClose As String = ""
        ' Indexes 6 and 9 below sit outside any Try. A line with fewer than 10 fields,
        ' including the default empty alldata, throws back to the caller before the grid is
        ' touched. Ticker fields past index 21 are read only when the line reaches index 42.
        Dim strSplitter() As String = (Split(alldata, "|*|", , CompareMethod.Text))
        ' tx only carries ticker fields from the raw line for the Description, ISIN and BloomBerg
        ' columns; it is not registered anywhere by this method.
        Dim tx As ZalriVio.Tickers = New ZalriVio.Tickers

        tx.TickerID = strSplitter(6)
        tx.MarketSymbol = strSplitter(9)
        tx.MarketID = GetMarketID(tx.MarketSymbol)
        ' The descriptive ticker fields need index 42, so 22 and 23 field records leave those tx
        ' properties at their defaults and the grid receives empty values for them.
        If UBound(strSplitter) >= 42 Then
            tx.Symbol = strSplitter(40)
            tx.SymbolAlias = strSplitter(41)
            tx.Description = strSplitter(33)
            tx.ArabicDescription = strSplitter(34)
            tx.ISIN = strSplitter(38)
            tx.Bloomberg = strSplitter(39)
            tx.ContractSize = Val(strSplitter(42))
        End If

        Try
            ' The original quantity is recorded only the first time an order ID arrives with a
            ' positive value and is never overwritten; shorter records pass "0" and are skipped.
            If Val(orginalQty) > 0 Then
                If Not Master.htOrginalQty.ContainsKey(strOrderID) Then
                    Master.htOrginalQty.Add(strOrderID, orginalQty)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        End Try


        Try
            ' Lang 0 selects English text and any other value Arabic; the same switch drives every
            ' status, side and open or closed label below, and the aggregation compares against
            ' both spellings.
            If Lang = 0 Then
                ' OrderIsClose defaults to "1", so records that do not carry it are shown as
                ' closed.
                If OrderIsClose.Trim = "1" Then
                    boolClose = "Closed"
                Else
                    boolClose = "Open"
                End If
            Else
                If OrderIsClose.Trim = "1" Then
                    boolClose = "مغلق"
                Else
                    boolClose = "مفتوح"
                End If
            End If
        Catch ex As Exception
        End Try


        Try
            ChkActivated = True
            ' Paired with EndUpdate and ResumeRowSynchronization in the Finally block, which also
            ' runs on the Return and Exit Sub paths below, so every exit from here resumes the
            ' grid.
            iGridgrouped.BeginUpdate()
            iGridgrouped.SuspendRowSynchronization()
            ' ChkActivated becomes False when any terminal flag is "1"; it is only one of the
            ' alternatives in the add test below.
            If strCompleted = "1" Then
                ChkActivated = False
            Else

            End If
            If strCancelled = "1" Then
                ChkActivated = False
            End If
            If strRejected = "1" Then
                ChkActivated = False
            End If
            If strExpired = "1" Then
                ChkActivated = False
            End If
            ' These text fields arrive URL-encoded and are decoded before the broker user is
            ' compared with UserName and before anything is shown.
            strBrokerUser = URLDecode(strBrokerUser)
            strMarketOrderID = URLDecode(strMarketOrderID)
            strMarketTicketID = URLDecode(strMarketTicketID)
            strFullName = URLDecode(strFullName)

            subUserId = URLDecode(subUserId)


            intExistFlag = 0

            ' Cancel, reject and expiry updates are forced onto extension 0, so they match the
            ' base child (OrderExt 0); if the order has no such child and the quantity is
            ' positive, a new child with extension 0 is created.
            If strCancelled = "1" Or strRejected = "1" Or strExpired = "1" Then
                strOrderExtension = "0"
            End If

            If strCompleted = "1" Then

            End If


            ' -1 means the order is not in the grid; after the search it holds the parent row's
            ' index, which is also used as an index into iGridgrouped.Rows.
            intExistFlag = -1

            childindex = -1
            Try

                ' The loop counts iGridgrouped.Rows but reads UltraDataGrouped.Rows, relying on
                ' the grid's top-level rows matching the data source rows one for one and in the
                ' same order. Order IDs are compared numerically with Val, so "0012" matches "12".
                For intKey1 = 0 To iGridgrouped.Rows.Count - 1

                    If Val(strOrderID) = Val(UltraDataGrouped.Rows(intKey1)(3)) Then

                        ' Band 0 of the parent holds the order's extensions; the matching child is
                        ' the first one whose OrderExt equals the incoming extension by value.
                        Dim suborders As UltraDataRowsCollection = UltraDataGrouped.Rows(intKey1).GetChildRows(0)
                        Dim subOrderExist As Boolean = False


                        Try
                            For chidindex = 0 To UltraDataGrouped.Rows(intKey1).GetChildRows(0).Count - 1

                                If Val(strOrderExtension) = Val(suborders(chidindex).Item("OrderExt")) Then


                                    childindex = chidindex
                                    matchedSuborder = suborders(chidindex)
                                    subOrderExist = True
                                    If strCancelled = "1" Then

                                        If Lang = 0 Then

                                            If matchedSuborder.Item("Status") <> "Cancelled" And (strCustomerID = mappedUserId Or strBrokerUser = UserName) Then

                                            End If
                                        Else
                                            If matchedSuborder.Item("Status") <> "ملغي" And (strCustomerID = mappedUserId Or strBrokerUser = UserName) Then

                                            End If
                                        End If


                                    End If

                                    If strRejected = "1" Then

                                        If Lang = 0 Then

                                            If matchedSuborder.Item("Status") <> "Rejected" And (strCustomerID = mappedUserId Or strBrokerUser = UserName) Then
                                            End If
                                        Else
                                            If matchedSuborder.Item("Status") <> "مرفوض" And (strCustomerID = mappedUserId Or strBrokerUser = UserName) Then
                                            End If
                                        End If
                                    End If

                                    ' A live update (no terminal flag and not suspended) on a
                                    ' matched child is remembered once per order ID in
                                    ' Master.hsActive. This happens only when the customer matches
                                    ' mappedUserId or the broker matches UserName, and the market
                                    ' order ID is longer than one character.
                                    If strRejected = "0" And strCancelled = "0" And strCompleted = "0" And strExpired = "0" And suspended = "0" Then
                                        If (strCustomerID = mappedUserId Or strBrokerUser = UserName) Then
                                            If strMarketOrderID.Length > 1 Then
                                                If Not Master.hsActive.ContainsKey(strOrderID) Then
                                                    Master.hsActive.Add(strOrderID, 1)
                                                End If
                                            End If
                                        End If
                                    End If


                                    Exit For

                                End If
                            Next
                        Catch ex As Exception

                            ' An error while scanning the children counts as no matching
                            ' extension; a positive quantity then adds a new child row.
                            Console.WriteLine(ex.ToString())
                            subOrderExist = False
                            childindex = -1
                        End Try
                        If subOrderExist = False Then
                            childindex = -1
                        End If

                        ' The first parent with a matching order ID wins, and later rows with the
                        ' same ID are never examined.
                        intExistFlag = UltraDataGrouped.Rows(intKey1).Index
                        row = UltraDataGrouped.Rows(intKey1)

                        Exit For
                    End If
                Next

            Catch ex As Exception
                Console.WriteLine(ex.ToString())
            End Try

            intKey1 = 1
            intKey2 = 1

            Dim intKey3, intkey4 As Integer
            intKey3 = 1
            intkey4 = 1
            If intExistFlag = -1 Then

                ' Because gch is True the bracketed part always holds, so an unknown order is
                ' added exactly when its quantity is positive. Zero or negative quantities for
                ' unknown orders end at the intExistFlag < 0 exit below.
                If Val(strQty) > 0 And (gch = True Or ChkActivated = True Or intKey1 = Val(strCompleted) Or intKey2 = Val(strCancelled) Or intKey3 = Val(strExpired) Or intkey4 = Val(strRejected)) Then
                    ' currentTimeStamp "0", the doActin default, appends the order at the bottom.
                    ' Any other value inserts it at the top and sets chkRowMove, so the Finally
                    ' block also moves the grid row to position 0 and scrolls it into view.
                    If currentTimeStamp = "0" Then
                        row = UltraDataGrouped.Rows.Add
                    Else
                        row = UltraDataGrouped.Rows.Insert(0)
                        chkRowMove = True
                    End If
                    booAdd = True
                    intExistFlag = row.Index
                    ' Sorting and SortOrders are raised whenever an order is added or its date
                    ' changes.
                    Sorting = True
                    SortOrders = True
                Else

                End If
            End If
            ' With no matching extension, a positive quantity adds a new child row and makes
            ' childindex 0; otherwise suborder stays Nothing.
            If childindex = -1 Then
                If Val(strQty) > 0 Then
                    suborder = row.GetChildRows(0).Add
                    booAdd = True
                    subOrderInserted = True
                    childindex = 0

                    If (strCustomerID = mappedUserId Or strBrokerUser = UserName) And objMasterAPIConnection.FirstCallOfManagerOrder = False And strCompleted = 1 Then

                    End If
                End If
            Else

                suborder = matchedSuborder

            End If
            ' A zero quantity on a known order deletes the matched extension and then only
            ' recomputes the parent's summary columns before leaving. booAdd is False on this
            ' path, because rows and children are added only for positive quantities.
            If intExistFlag >= 0 And Val(strQty) = 0 Then
                If childindex >= 0 Then
                    Try
                        If Not booAdd Then
                            row.GetChildRows(0).RemoveAt(childindex)
                        End If
                    Catch ex As Exception
                        Logger("Manage  Orders : Delete Order Row", Now, ex.ToString)
                    End Try
                End If


                Try

                    Dim suborders As UltraDataRowsCollection = row.GetChildRows(0)

                    Dim suborders2 As UltraDataRowsCollection = row.GetChildRows(0)
                    Dim strRowStatus As String

                    Try
                        ' Once the last extension is gone, the parent stays with no children and
                        ' the method returns; the Finally block still resumes the grid.
                        If suborders.Count = 0 Then
                            Return
                        End If

                        ' The parent status (column 17) starts as the first child's status, or the
                        ' second child's when the first has fewer than three characters, such as
                        ' an empty value.
                        strRowStatus = suborders(0).Item(3)

                        If Not IsDBNull(strRowStatus) Then

                            If Not IsNothing(suborders(0).Item(3)) Then
                                If Len(suborders(0).Item(3)) < 3 Then


                                    strRowStatus = suborders(1).Item(3)


                                End If

                            End If
                        End If
                    Catch ex As Exception
                        Logger("Igrouped ManageOrder,UpdateStatus2 :-: ", Now, ex.Message + " | " + ex.StackTrace)
                    End Try
                    row.SetCellValue(17, strRowStatus)

                    Dim firstChildQty As Integer = 0
                    Dim sumChildFilled As Integer = 0
                    Dim SumChildfullQty As Integer = 0
                    Dim avg As Double = 0
                    Dim orgSize As Integer = 0
                    ' pfill is cleared here and set back to "PF" whenever any child's status
                    ' differs from the parent status, which marks an order whose extensions are in
                    ' mixed states.
                    row("pfill") = Nothing

                    ' Every child adds its Quantity to the total, but only Completed children add
                    ' Filled; the OrderExt 0 child supplies the fallback status, the first-child
                    ' quantity and the parent price. The average weights price (column 2) by
                    ' column 9, which is set to the quantity when a child completes. For example,
                    ' children at 10 × 5 and 12 × 15 give (50 + 180) / 20 = 11.5.
                    For requestCount = 0 To suborders2.Count - 1

                        Try
                            If CInt(suborders2(requestCount).Item("OrderExt")) = 0 Then

                                strFirstChildStatus = suborders2(requestCount).Item("status")
                                childFound = True
                                firstChildQty = suborders2(requestCount).Item("Quantity")

                                Try
                                    row("price") = suborders2(requestCount).Item("price")
                                Catch ex As Exception

                                End Try

                            End If

                            If Not IsDBNull(suborders2(requestCount).Item("Status")) Then

                                If (suborders2(requestCount).Item("Status")) = "Completed" Or (suborders2(requestCount).Item("Status")) = "منجز" Then
                                    sumChildFilled = sumChildFilled + (suborders2(requestCount).Item("Filled"))
                                    SumChildfullQty = SumChildfullQty + (suborders2(requestCount).Item("Quantity"))
                                Else
                                    SumChildfullQty = SumChildfullQty + (suborders2(requestCount).Item("Quantity"))
                                End If


                                ' The comparison uses row(17) as it currently stands, so once a
                                ' differing child has switched it to the base child's status,
                                ' later children are compared against that new value.
                                If suborders2(requestCount).Item(3).ToString = row(17).ToString Then

                                ElseIf Lang = 0 Then

                                    row(17) = strFirstChildStatus
                                    row("pfill") = "PF"
                                Else
                                    row(17) = strFirstChildStatus
                                    row("pfill") = "PF"
                                End If


                                If IsNumeric(suborders2(requestCount).Item(2)) Then
                                    avg = avg + (Val(suborders2(requestCount).Item(2).ToString.Replace(",", "")) * Val(suborders2(requestCount).Item(9).ToString.Replace(",", "")))
                                    orgSize = orgSize + Val(suborders2(requestCount).Item(9).ToString.Replace(",", ""))
                                End If
                            End If
                        Catch ex As Exception
                            Logger("Manager  Order  Qty  calculation A  ", Now, ex.ToString)
                        End Try

                    Next


                    ' When there is no OrderExt 0 child, the OrderExt 1 child's status becomes the
                    ' parent status.
                    If Not childFound Then
                        For requestCount = 0 To suborders2.Count - 1
                            If CInt(suborders2(requestCount).Item("OrderExt")) = 1 Then
                                strFirstChildStatus = suborders2(requestCount).Item("status")
                                childFound = True

                                row(17) = strFirstChildStatus
                                Exit For
                            End If
                        Next
                    End If


                    If orgSize > 0 Then
                        avg = avg / orgSize
                    End If
                    row("avg") = avg

                    ' Remaining is the base child's quantity until something fills, then total
                    ' minus filled. A completed child of 100 with 40 filled plus an active child
                    ' of 60 gives qty 160, Filled 40 and Remaining 120.
                    If sumChildFilled = 0 Then
                        row("Remaining") = firstChildQty
                    Else
                        row("Remaining") = SumChildfullQty - sumChildFilled
                    End If

                    row("qty") = SumChildfullQty
                    row("Filled") = sumChildFilled
                    row("FullQty") = SumChildfullQty
                    row("IsClose") = boolClose
                    ' Completed orders show a zero price, which also makes their OrderSize "0.0".
                    If (row(17) = "Completed" Or row(17) = "منجز") Then
                        row("price") = 0
                    End If

                    Try

                        If IsNumeric(row("Price")) Then
                            Dim ordersize As Double = Val(row("Price").ToString.Replace(",", "")) * SumChildfullQty
                            Dim strsizeText As String

                            ' Sizes up to 1000 show one to three decimals, so 500 gives "500.0".
                            ' Larger sizes are divided by 1000, rounded by CInt and suffixed with
                            ' K, so a price of 25.5 × 160 = 4080 becomes "4K".
                            If ordersize <= 1000 Then
                                strsizeText = Format(ordersize, "##0.0##")
                            End If
                            If ordersize > 1000 Then
                                ordersize = ordersize / 1000
                                strsizeText = Format(CInt(ordersize), "###,###")
                                strsizeText = strsizeText + "K"
                            End If
                            row("OrderSize") = strsizeText
                        End If
                    Catch ex As Exception

                    End Try
                Catch ex As Exception
                    Logger("IGrouped Manage Order  (A) ", Now, ex.Message + " | " + ex.StackTrace)
                    Console.WriteLine(ex.ToString())
                End Try

                Try
                    If (strFirstChildStatus = "Completed") Or (strFirstChildStatus = "منجز") Then
                        Dim minOrignt As Integer = row.GetChildRows(0)(0).Item("orderExt")
                        suborder = row.GetChildRows(0)(0)
                        For childorders = 0 To row.GetChildRows(0).Count - 1
                            If minOrignt > row.GetChildRows(0)(childorders).Item("orderExt") Then
                                minOrignt = row.GetChildRows(0)(childorders).Item("orderExt")
                                suborder = row.GetChildRows(0)(0)
                            End If
                        Next
                    End If

                Catch ex As Exception

                End Try
                ' The zero-quantity path ends here, so date, side, status text and expiry keep
                ' their previous values.
                Exit Sub
            Else


                If intExistFlag > 0 Then


                    Dim txt As Boolean = False

                    If txt Then

                    End If

                End If
                ' Reached with -1 only when an unknown order had no positive quantity; nothing is
                ' written for it.
                If intExistFlag < 0 Then Exit Sub

            End If


            Try
                ' A changed date marks the orders for re-sorting, while Master.IdVsDate keeps only
                ' the first date seen for each order ID.
                If row(1) <> strDate Then
                    Sorting = True
                    SortOrders = True
                End If
                row(1) = strDate

            Catch ex As Exception
                Console.WriteLine(ex.ToString())
            End Try
            Try

                If Not Master.IdVsDate.ContainsKey(strOrderID) Then
                    Master.IdVsDate.Add(strOrderID, strDate)
                End If


            Catch ex As Exception
                Console.WriteLine(ex.ToString())
            End Try
            row(2) = strCustomerID

            row("Description") = tx.Description
            row("ISIN") = tx.ISIN
            row("BloomBerg") = tx.Bloomberg
            Try
                ' Field 43 of the raw line is the custodian name; shorter records raise an index
                ' error that the empty Catch swallows, leaving the column unchanged.
                row("CustodianName") = strSplitter(43)
            Catch ex As Exception

            End Try

            Try
                row(20) = Custodian

            Catch ex As Exception

            End Try

            Try
                ' Reading field 43 throws before the call on records shorter than 44 fields, so
                ' UpdateCustodians is only reached for full-length records.
                DataManager.UpdateCustodians(Custodian, strSplitter(43))
            Catch ex As Exception

            End Try

            Try

                ' Only the first full name seen for each trimmed customer ID is kept in
                ' UserIdVsUserName.
                If Not UserIdVsUserName.ContainsKey(Trim(strCustomerID)) Then
                    UserIdVsUserName.Add(Trim(strCustomerID), Trim(strFullName))
                End If
            Catch ex As Exception
                Logger("Grouped Manage Order  (B) ", Now, ex.StackTrace)
            End Try

            row(3) = strOrderID
            Try
                suborder(0) = strOrderExtension
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
            End Try



            If Lang = 0 Then
                ' Side code "1" is Buy, and every other value, including empty, is Sell; the raw
                ' code is also kept in column 13.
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




            Try
                ' The symbol comes from TIDVSSymbol. If that gives fewer than two characters, the
                ' symbol table is searched by TickerId instead and its column 1 is used, with
                ' single quotes doubled so the value cannot break the filter expression.
                row(5) = TIDVSSymbol(strTickerID)
            Catch ex As Exception

            End Try
            Try
                Dim strtemp As String = row(5)

                If Len(row(5)) < 2 Then

                    Dim drs() As System.Data.DataRow = ObjDsAll.DtSymbols.Select("TickerId = '" & strTickerID.Replace("'", "''") & "'")

                    If drs.Length > 0 Then
                        row(5) = drs(0)(1)
                    End If

                End If
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
            End Try

            Try
                suborder("MktTicket") = strMarketTicketID


            Catch ex As Exception
                Logger("Grouped Manage Order  (C) ", Now, ex.StackTrace)
            End Try
            Try
                ' The child stores the quantity as a number through Val, while the price and date
                ' go in as the received text.
                suborder(1) = Val(strQty)
                suborder(2) = strPrice
                suborder(10) = strDate
            Catch ex As Exception
                Logger("Igrouped , UpdateOrderStausGrouped2 ", Now, ex.Message + "|" + ex.StackTrace)
            End Try

            Try
                ' orginalQty is written to qty here, but the recomputation at the end replaces it
                ' with the children's total.
                row("qty") = orginalQty
                row(6) = strMarketSymbol
                row(7) = strBrokerUser
                row(8) = strMarketOrderID
                row(9) = strMarketTicketID
                ' Expiry codes 0 to 7 map to DAY, GTC, OPG, IOC, FOK, GTX, GTD and ATC. Any other
                ' non-empty code clears the column, and an empty code leaves it untouched. For
                ' GTD, DaysToExpire "3" sets ExpiryDate to today plus three days in "dd MMM yyyy"
                ' form.
                If ExpiryID <> "" Then
                    Dim strMarketID As String = GetMarketID(strMarketSymbol)

                    Select Case ExpiryID
                        Case "0"

                            row("Expiry") = "DAY"

                        Case "1"
                            row("Expiry") = "GTC"
                        Case "2"
                            row("Expiry") = "OPG"
                        Case "3"
                            row("Expiry") = "IOC"
                        Case "4"
                            row("Expiry") = "FOK"
                        Case "5"
                            'Expiry-GTX
                            row("Expiry") = "GTX"

                        Case "6"
                            'Expiry-GTD
                            row("Expiry") = "GTD"
                            If Val(DaysToExpire) > 0 Then
                                row("ExpiryDate") = Today.AddDays(Val(DaysToExpire)).ToString("dd MMM yyyy")
                            End If

                        Case "7"
                            'Expiry-ATC
                            row("Expiry") = "ATC"
                        Case Else
                            row("Expiry") = ""
                    End Select
                End If


            Catch ex As Exception
                Console.WriteLine(ex.ToString())

            End Try

            Try
                row("price") = strPrice
            Catch ex As Exception
                Logger("Igrouped , price issue :   ", Now, ex.StackTrace)

            End Try


            ' The status checks run in a fixed order and later ones overwrite earlier ones, so a
            ' record flagged both completed and cancelled ends up Cancelled. Column 16 becomes 2
            ' for finished or suspended orders and 1 for live ones.
            Try
                If Lang = 0 Then
                    ' Completion copies the quantity into child column 9, which is what the
                    ' average-price weighting reads.
                    If strCompleted = "1" Then
                        suborder(3) = "Completed"
                        suborder(9) = Val(strQty)
                        row(16) = 2
                        completedOrderInserted = True

                    End If
                    If strExpired = "1" Then
                        suborder(3) = "Expired"
                        row(16) = 2
                    End If
                    If strCancelled = "1" Then
                        suborder(3) = "Cancelled"
                        row(16) = 2
                        cancelledOrderInserted = True

                    End If

                    If strRejected = "1" Then
                        suborder(3) = "Rejected"
                        row(16) = 2
                    End If
                    ' A live order whose market order ID is longer than one character is Active,
                    ' otherwise Pending; the English branch also shows the first grid cell again,
                    ' using intExistFlag as the grid row index.
                    If strCompleted = "0" And strExpired = "0" And strCancelled = "0" And strRejected = "0" Then
                        If strMarketOrderID.Length > 1 Then
                            suborder(3) = "Active"
                            row(0) = False
                            iGridgrouped.Rows(intExistFlag).Cells(0).Hidden = False
                            row(16) = 1
                            row("price") = strPrice
                        Else
                            suborder(3) = "Pending"
                            row(0) = False
                            iGridgrouped.Rows(intExistFlag).Cells(0).Hidden = False
                            row(16) = 1
                            row("price") = strPrice
                        End If
                    End If

                    ' Suspended overrides the live label unless the order is cancelled, while the
                    ' Arabic branch below applies it without that cancel check.
                    If suspended = "1" And strCancelled = "0" Then
                        suborder(3) = "Suspended"
                        row(16) = 2
                        iGridgrouped.Rows(intExistFlag).Cells(0).Hidden = False
                    End If
                Else
                    If strCompleted = "1" Then
                        suborder(3) = "منجز"
                        row(16) = 2
                        suborder(9) = Val(strQty)
                    End If
                    If strExpired = "1" Then
                        suborder(3) = "انتهت مدته"
                        row(16) = 2
                    End If
                    If strCancelled = "1" Then
                        suborder(3) = "ملغى"
                        row(16) = 2
                    End If
                    If strRejected = "1" Then
                        suborder(3) = "مرفوض"
                        row(16) = 2
                    End If
                    If strCompleted = "0" And strExpired = "0" And strCancelled = "0" And strRejected = "0" Then
                        If strMarketOrderID.Length > 1 Then
                            suborder(3) = "فعّال"
                            row(0) = False
                            row(16) = 1
                        Else
                            suborder(3) = "قيد التنفيذ"
                            row(0) = False
                            row(16) = 1
                        End If

                    End If
                    If suspended = "1" Then
                        suborder(3) = "موقوف"
                        row(16) = 2
                        iGridgrouped.Rows(intExistFlag).Cells(0).Hidden = False
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
            End Try

            Select Case suborder(3)
                Case "Active", "فعّال", "قيد التنفيذ", "Pending"

                Case Else

            End Select

            ' Child columns 4 to 7 hold the cancellable, resubmitable, edit-history and rejected
            ' flags exactly as received, and suborder column 8 stores suspended as a number.
            Try
                row(10) = strAutoManual
                suborder(4) = strCancellable
                suborder(5) = strResubmitable
                suborder(6) = strEditHistory
                suborder(7) = strRejected


                row(13) = strBuySell
                row(14) = Trim(strFullName)
                row(15) = Trim(subUserId)


                row("IsClose") = boolClose
                row("StopPX") = StopPrice

                suborder(8) = Val(suspended)
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
            End Try


            ' The aggregation from the zero-quantity path runs again here, after this update's
            ' values are written, so the parent's qty, Filled, Remaining, avg and OrderSize
            ' include the child just changed. This pass also decides whether the row's first cell
            ' is visible.
            Try
                Dim avg As Double = 0
                Dim orgSize As Integer = 0
                Dim suborders2 As UltraDataRowsCollection = row.GetChildRows(0)
                Dim strRowStatus As String


                Try
                    strRowStatus = suborders2(0).Item(3)

                    If Len(suborders2(0).Item(3)) < 3 Then
                        strRowStatus = suborders2(1).Item(3)
                    End If

                Catch ex As Exception
                    Console.WriteLine(ex.ToString())
                End Try
                Try
                    row.SetCellValue(17, strRowStatus)
                Catch ex As Exception
                    Console.WriteLine(ex.ToString())
                End Try
                Try
                    Dim firstChildQty As Integer = 0
                    Dim sumChildFilled As Integer = 0
                    Dim SumChildfullQty As Integer = 0

                    row("pfill") = Nothing

                    For requestCount = 0 To suborders2.Count - 1

                        Try

                            If CInt(suborders2(requestCount).Item("OrderExt")) = 0 Then
                                strFirstChildStatus = suborders2(requestCount).Item("status")
                                childFound = True
                                firstChildQty = suborders2(requestCount).Item("Quantity")

                                Try
                                    row("price") = suborders2(requestCount).Item("price")
                                Catch ex As Exception

                                End Try
                            End If


                            If (suborders2(requestCount).Item("Status")) = "Completed" Or (suborders2(requestCount).Item("Status")) = "منجز" Then
                                sumChildFilled = sumChildFilled + (suborders2(requestCount).Item("Filled"))
                                SumChildfullQty = SumChildfullQty + (suborders2(requestCount).Item("Quantity"))

                            Else
                                SumChildfullQty = SumChildfullQty + (suborders2(requestCount).Item("Quantity"))
                            End If


                            If (suborders2(requestCount).Item(3)).ToString = row(17).ToString Then

                            ElseIf Lang = 0 Then

                                row(17) = strFirstChildStatus
                                row("pfill") = "PF"
                            Else
                                row(17) = strFirstChildStatus
                                row("pfill") = "PF"
                            End If

                            If IsNumeric(suborders2(requestCount).Item(2)) Then
                                avg = avg + (Val(suborders2(requestCount).Item(2).ToString.Replace(",", "")) * Val(suborders2(requestCount).Item(9).ToString.Replace(",", "")))
                                orgSize = orgSize + Val(suborders2(requestCount).Item(9).ToString.Replace(",", ""))
                            End If
                        Catch ex As Exception
                            Logger("Manager  Order  Qty  calculation B  ", Now, ex.ToString)
                        End Try
                    Next
                    If Not childFound Then
                        For requestCount = 0 To suborders2.Count - 1
                            If CInt(suborders2(requestCount).Item("OrderExt")) = 1 Then
                                strFirstChildStatus = suborders2(requestCount).Item("status")
                                childFound = True

                                row(17) = strFirstChildStatus
                                Exit For
                            End If
                        Next
                    End If


                    Try
                        If orgSize > 0 Then
                            avg = avg / orgSize

                        End If
                        row("avg") = avg
                    Catch ex As Exception
                        Console.WriteLine(ex.ToString())
                    End Try


                    Try
                        If sumChildFilled = 0 Then
                            row("Remaining") = firstChildQty
                        Else

                            row("Remaining") = SumChildfullQty - sumChildFilled

                        End If
                        row("qty") = SumChildfullQty
                        row("Filled") = sumChildFilled
                        row("FullQty") = SumChildfullQty

                        Try
                            If IsNumeric(row("Price")) Then
                                Dim ordersize As Double = Val(row("Price").ToString.Replace(",", "")) * SumChildfullQty
                                Dim strsizeText As String

                                If ordersize <= 1000 Then
                                    strsizeText = Format(ordersize, "##0.0##")
                                End If
                                If ordersize > 1000 Then
                                    ordersize = ordersize / 1000
                                    strsizeText = Format(CInt(ordersize), "###,###")
                                    strsizeText = strsizeText + "K"
                                End If
                                row("OrderSize") = strsizeText
                            End If
                        Catch ex As Exception
                            Console.WriteLine(ex.ToString())

                        End Try


                        If (row(17) = "Completed" Or row(17) = "منجز") Then
                            row("price") = 0
                        End If
                        Try
                            ' The row's first grid cell stays visible only while the parent status
                            ' is a live one (active, pending, partially filled or suspended, in
                            ' either language) and is hidden once the order is finished.
                            If row(17) IsNot Nothing Then
                                Select Case row(17)
                                    Case "Active", "Pending", "Partially Filled", "Suspended", "منجز جزئيا", "فعّال", "قيد التنفيذ", "موقوف"


                                        iGridgrouped.Rows(intExistFlag).Cells(0).Hidden = False
                                    Case Else


                                        iGridgrouped.Rows(intExistFlag).Cells(0).Hidden = True
                                End Select
                            End If


                        Catch ex As Exception

                        End Try
                    Catch ex As Exception
                        Console.WriteLine(ex.ToString())
                    End Try

                    Try

                        If subOrderInserted = True And completedOrderInserted = True Then


                            For requestCount = 0 To suborders2.Count - 1

                                If CInt(suborders2(requestCount).Item("OrderExt")) = 0 Then

                                    Exit For
                                End If
                            Next

                        End If


                    Catch ex As Exception
                        Console.WriteLine(ex.ToString())

                    End Try

                Catch ex As Exception
                    Logger("Grouped Manage Order  (E2) ", Now, ex.StackTrace)
                End Try
            Catch ex As Exception
                Logger("Grouped Manage Order  (E) ", Now, ex.StackTrace)
            End Try
        Catch ex As Exception
            ' An error escaping the update clears the API connection's timestamp before it is
            ' logged.
            objMasterAPIConnection.ClearTimeStamp()
            Logger("Manage Order ", Now, ex.ToString)
        Finally
            ' For orders inserted at the top, the grid row is also moved to position 0 of its
            ' collection and scrolled into view before drawing resumes.
            If chkRowMove Then
                Me.iGridgrouped.Rows(intExistFlag).ParentCollection.Move(Me.iGridgrouped.Rows(intExistFlag), 0)
                Me.iGridgrouped.ActiveRowScrollRegion.ScrollRowIntoView(Me.iGridgrouped.Rows(intExistFlag))
            End If
            Me.iGridgrouped.EndUpdate()
            Me.iGridgrouped.ResumeRowSynchronization()

        End Try
    End Sub


    ''' <summary>
    ''' Can be called from any thread: off the UI thread it re-invokes itself through Invoke with
    ''' the same three arguments and waits, so all grid work runs on the UI thread.
    ''' </summary>
    Sub doActin(ByVal data As Object, Optional ByVal Sort As Boolean = False, Optional currentTimeStamp As String = "0")
        If Me.iGridgrouped.InvokeRequired Then
            Me.iGridgrouped.Invoke(New GeneralDelegate6(AddressOf doActin), New Object() {data, Sort, currentTimeStamp})
        Else
            ' Both the grid and its data source stay locked for the whole batch, so other code
            ' that locks either one waits until every line has been applied.
            SyncLock iGridgrouped
                SyncLock UltraDataGrouped
                    Dim j As Integer

                    ' The payload is broken into lines, one record each, and blank lines are
                    ' skipped after Trim; fields within a line are separated by |*|.
                    Dim send() As String = data.Split(vbNewLine)
                    objMasterAPIConnection.Isorderapi2Activated = True
                    If objMasterAPIConnection.Isorderapi2Activated = True Then
                        For i = 0 To send.Length - 1

                            If Trim(send(i)) <> "" Then
                                Dim data1() = Split(send(i), "|*|", , CompareMethod.Text)
                                ' A TIMESTAMP record in a payload of fewer than three lines resets
                                ' the shared refreshed flag.
                                If data1(0) = "TIMESTAMP" Then
                                    If refreshed = True And send.Length < 3 Then
                                        refreshed = False

                                    End If
                                End If
                                ' Any record whose first field contains "Order", in any letter
                                ' case, is treated as an order update.
                                If InStr(data1(0), "Order", CompareMethod.Text) > 0 Then

                                    j = j + 1
                                    Try

                                        Try

                                            ' A ticker ID not yet in Master.MyTickers is built
                                            ' from the line's fields and passed to
                                            ' DataManager.UpdateTicker through
                                            ' UpdateTickersTask.StartNew. A line with fewer than
                                            ' 43 fields throws here, the error is written to the
                                            ' console, and the order is still processed below.
                                            Dim Tickers = From item In Master.MyTickers Where item.TickerID = data1(6) Select item

                                            Dim isAdded As Boolean = False
                                            For Each Tx As ZalriVio.Tickers In Tickers
                                                isAdded = True
                                            Next
                                            If isAdded = False Then
                                                Dim Tx As ZalriVio.Tickers = New ZalriVio.Tickers

                                                Tx.TickerID = data1(6)
                                                Tx.Symbol = data1(40)
                                                Tx.SymbolAlias = data1(41)
                                                Tx.Description = data1(33)
                                                Tx.ArabicDescription = data1(34)
                                                Tx.MarketSymbol = data1(9)
                                                Tx.MarketID = GetMarketID(Tx.MarketSymbol)
                                                Tx.ISIN = data1(38)
                                                Tx.Bloomberg = data1(39)
                                                Tx.ContractSize = Val(data1(42))

                                                DataManager.UpdateTickersTask.StartNew(Sub() DataManager.UpdateTicker(Tx))
                                            End If
                                        Catch ex As Exception
                                            Console.WriteLine(ex.ToString())
                                        End Try
                                    Catch ex As Exception
                                        Console.WriteLine(ex.ToString())
                                    End Try

                                    Try
                                        ' The field count picks the argument mapping. With 22
                                        ' fields, subUserId is "0"; with 23 fields, it comes from
                                        ' field 22. Both pass suspended "-1" and original quantity
                                        ' "0". Any other count needs at least 45 fields, taking
                                        ' suspension, custodian, expiry, close flag, days to
                                        ' expire and stop price from fixed positions; shorter
                                        ' lines fail with an index error that is logged, and that
                                        ' order is skipped. The full raw line is always passed as
                                        ' alldata.
                                        If UBound(data1) = 21 Then

                                            UpdateOrderStatusGrouped2(data1(1), data1(2), data1(3), data1(4), data1(5), data1(6), data1(7), data1(8), data1(9), data1(10), data1(11), data1(12), data1(13), data1(14), data1(15), data1(16), data1(17), data1(18), data1(19), data1(20), data1(21), "0", "-1", "0", "", "", currentTimeStamp, "", send(i))
                                        ElseIf UBound(data1) = 22 Then
                                            UpdateOrderStatusGrouped2(data1(1), data1(2), data1(3), data1(4), data1(5), data1(6), data1(7), data1(8), data1(9), data1(10), data1(11), data1(12), data1(13), data1(14), data1(15), data1(16), data1(17), data1(18), data1(19), data1(20), data1(21), data1(22), "-1", "0", "", "", currentTimeStamp, "", send(i))

                                        Else
                                            'enable in live
                                            UpdateOrderStatusGrouped2(data1(1), data1(2), data1(3), data1(4), data1(5), data1(6), data1(7), data1(8), data1(9), data1(10), data1(11), data1(12), data1(13), data1(14), data1(15), data1(16), data1(17), data1(18), data1(19), data1(20), data1(21), data1(22), data1(23), data1(30), data1(32), data1(24), currentTimeStamp, data1(25), send(i), data1(44), data1(27), data1(31))

                                        End If
                                    Catch ex As Exception
                                        Logger("Grouped manage Order ", Now, ex.ToString)


                                    End Try

                                End If
                            End If

                        Next

                    Else


                    End If
                    If Sort = True Then

                        Try
                        Catch ex As Exception
                        End Try
                    End If

                End SyncLock
            End SyncLock
        End If
    End Sub

    Private Sub UltraDataGrouped_CellDataRequested(sender As Object, e As CellDataRequestedEventArgs) Handles UltraDataGrouped.CellDataRequested

    End Sub
End Class
End Namespace
