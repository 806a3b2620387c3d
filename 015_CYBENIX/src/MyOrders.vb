' Turns a delimited order feed into a bindable collection of parent orders, each holding child
' rows keyed by an order extension number. doActinForNewManageOrders splits the payload into lines
' and fields on "|*|", registers any ticker not yet in Master.MyTickers, and passes each order row
' to UpdateOrderStatusGrouped3 with arguments chosen by the row's field count.
' UpdateOrderStatusGrouped3 finds or creates the parent through GetOrder, then finds, creates or
' removes the child and sets its status and details. It then recomputes the parent's totals,
' average price, size and status from all its children. Shared state lives on Master (lookup
' tables, sort flags, language, user identity) and is read and written throughout. Option Compare
' Text makes string = comparisons, Select Case on strings and InStr here case-insensitive.
Option Compare Text

Imports System.Collections.ObjectModel
Imports System.ComponentModel


Namespace CYBENIX
''' <summary>
''' Deriving from ObservableCollection means adding a parent order notifies bound views. The class
''' also declares its own PropertyChanged event, which is raised with the name "Parent" after a row
''' is applied.
''' </summary>
Public Class MyOrders
    Inherits ObservableCollection(Of ParentOrder)
    Implements System.ComponentModel.INotifyPropertyChanged


    ''' <summary>
    ''' Processes one payload, one line per row. currentTimeStamp is passed down with every order
    ''' row, and which parameter receives it depends on the row's field count. A row that fails is
    ''' logged with its raw text, and the loop carries on with the next line.
    ''' </summary>
    Public Sub doActinForNewManageOrders(ByVal data As String, Optional ByVal Sort As Boolean = False, Optional ByVal currentTimeStamp As String = "0")
        Dim aryLine() As String = data.Split(vbCrLf)
        Dim cPos As Integer
        ' The flag is assigned just before it is tested, so the order loop below runs on every
        ' call.
        Master.objMasterAPIConnection.Isorderapi2Activated = True
        Dim LineCnt, cnt As Integer
        Dim Field() As String
        If (Master.objMasterAPIConnection.Isorderapi2Activated = True) Then



            For cnt = 0 To aryLine.Length - 1

                ' Lines that are blank after trimming are skipped, including an empty piece after
                ' a trailing line break.
                If (Not (Trim(aryLine(cnt)) = "")) Then

                    ' Field(0) is the row kind. Every other index is positional, so each index
                    ' used below depends on the sender's column order.
                    Field = Split(aryLine(cnt), "|*|")

                    ' The TIMESTAMP match ignores case. A refresh counts as finished when the
                    ' payload carrying the timestamp has fewer than three lines, and
                    ' Master.refreshed is then cleared.
                    If Field(0) = "TIMESTAMP" Then
                        If (Master.refreshed = True And aryLine.Length < 3) Then
                            Master.refreshed = False
                        End If
                    End If

                    ' Any row whose kind contains "Order" anywhere, in any case, is handled as an
                    ' order row.
                    If InStr(Field(0), "Order") > 0 Then

                        LineCnt = LineCnt + 1

                        Try
                            Try
                                Dim t As ZalriVio.Tickers
                                ' The lookup needs Field(6) to convert with CInt. A non-numeric id
                                ' throws into the catch below, so no ticker is registered, but the
                                ' order update still runs.
                                Dim myScripts = (From item In Master.MyTickers
                                             Where item.TickerID = CInt(Field(6))
                                             Select item)
                                Dim EntryStatus As Boolean = False
                                ' The loop only checks whether the query yields anything.
                                ' EntryStatus stays False when the ticker is unknown.
                                For Each cItem In myScripts
                                    EntryStatus = True
                                Next
                                If EntryStatus = False Then
                                    ' New tickers are built from fixed columns of the same row: 6
                                    ' id, 40 symbol, 41 alias, 33 and 34 descriptions, 9 market
                                    ' symbol, 38 ISIN, 39 Bloomberg code and 42 contract size. A
                                    ' shorter row throws at the first missing column, and no
                                    ' ticker is registered.
                                    t = New ZalriVio.Tickers
                                    t.TickerID = Field(6)
                                    t.Symbol = Field(40)
                                    t.SymbolAlias = Field(41)
                                    t.Description = Field(33)
                                    t.ArabicDescription = Field(34)
                                    t.MarketSymbol = Field(9)
                                    t.MarketID = GetMarketID(t.MarketSymbol)

                                    t.ISIN = Field(38)
                                    t.Bloomberg = Field(39)
                                    ' Val reads the leading number and gives 0 for non-numeric or
                                    ' empty text, so a bad contract size becomes 0 instead of
                                    ' raising an error.
                                    t.ContractSize = Val(Field(42))

                                    ' Columns 49, 50 and 54 are optional. Each sits in its own
                                    ' Try, so a row that stops before them still registers the
                                    ' ticker without those values.
                                    Try
                                        t.initialMargin = Field(49)
                                    Catch ex As Exception

                                    End Try

                                    Try
                                        t.SecurityID = Field(50)
                                    Catch ex As Exception

                                    End Try

                                    Try
                                        t.HasFutures = Field(54)
                                    Catch ex As Exception

                                    End Try
                                    ' A ticker is stored only when it was absent from
                                    ' Master.MyTickers, so an already known ticker is not
                                    ' refreshed from later rows.
                                    DataManager.UpdateTicker(t)
                                End If
                            Catch ex As Exception
                                ' Ticker registration failures are printed and never stop the
                                ' order update that follows.
                                Console.WriteLine(ex.ToString)
                            End Try
                        Catch ex As Exception
                            Console.WriteLine(ex.ToString)
                        End Try

                        Try
                            ' The row's shape picks the call. UBound 21 means 22 fields: columns 1
                            ' to 21 fill strDate through strFullName, and the constants fill the
                            ' following positions in order. So subUserId gets "0", suspended "-1"
                            ' and orginalQty "0". With suspended "-1", such rows never enter
                            ' Master.hsActive and never read as suspended; with orginalQty "0",
                            ' they never enter the original-quantity table.
                            If (UBound(Field) = 21) Then
                                UpdateOrderStatusGrouped3(Field(1), Field(2), Field(3), Field(4), Field(5), Field(6), _
                                Field(7), Field(8), Field(9), Field(10), Field(11), Field(12), Field(13), Field(14), Field(15), Field(16), Field(17), Field(18), Field(19), Field(20), Field(21), "0", "-1", "0", "", currentTimeStamp, "", "", aryLine(cnt))
                            ElseIf (UBound(Field) = 22) Then
                                ' 23 fields: same as above, except that column 22 supplies
                                ' subUserId.
                                UpdateOrderStatusGrouped3(Field(1), Field(2), Field(3), Field(4), Field(5), Field(6), _
                                Field(7), Field(8), Field(9), Field(10), Field(11), Field(12), Field(13), Field(14), Field(15), Field(16), Field(17), Field(18), Field(19), Field(20), Field(21), Field(22), "-1", "0", "", currentTimeStamp, "", "", aryLine(cnt))


                            ElseIf (Field.Length = 32) Then
                                ' Exactly 32 fields: column 23 is suspended, 30 the original
                                ' quantity, 24 the custodian, 25 the expiry code and 27 the days
                                ' to expiry. The order is passed as closed ("1"), and the stop
                                ' price keeps its default "0".
                                UpdateOrderStatusGrouped3(Field(1), Field(2), Field(3), Field(4), Field(5), Field(6), _
                                Field(7), Field(8), Field(9), Field(10), Field(11), Field(12), Field(13), Field(14), Field(15), Field(16), Field(17), Field(18), Field(19), Field(20), Field(21), Field(22), Field(23), Field(30), "", Field(24), currentTimeStamp, Field(25), aryLine(cnt), "1", Field(27))
                            Else
                                ' Any other count, normally the full row, also passes column 32 as
                                ' IDMASeesion, 44 as the open/closed flag and 31 as the stop
                                ' price. A row with fewer than 45 fields throws here and is logged
                                ' below.
                                UpdateOrderStatusGrouped3(Field(1), Field(2), Field(3), Field(4), Field(5), Field(6), _
                                                      Field(7), Field(8), Field(9), Field(10), Field(11), Field(12), Field(13), Field(14), Field(15), Field(16), Field(17), Field(18), Field(19), Field(20), Field(21), Field(22), Field(23), Field(30), Field(32), Field(24), currentTimeStamp, Field(25), aryLine(cnt), Field(44), Field(27), Field(31))

                            End If

                        Catch ex As Exception
                            ' The raw line is appended after the marker |Data With Err| so the
                            ' failing row can be found in the log.
                            Master.Logger("Grouped manage Order ", Now, ex.ToString() & vbCrLf & "|Data With Err|" & aryLine(cnt))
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
    End Sub
    ''' <summary>
    ''' Returns the first parent whose OrderID equals id. When none matches, it returns a fresh
    ''' ParentOrder that is not in the collection. UpdateOrderStatusGrouped3 tells the two cases
    ''' apart by checking that instance's OrderID, and adds the new parent itself.
    ''' </summary>
    Public Function GetOrder(ByVal id As String) As ParentOrder
        Dim orders = (From items In Me
                  Where items.OrderID = id
                  Select items)
        For Each found As ParentOrder In orders
            Return found
        Next
        Return New ParentOrder
    End Function
    ''' <summary>
    ''' Applies one order row. All values arrive as strings: flags are compared as text against "1"
    ''' and "0", while quantities and ids go through Val. The steps are: record the original
    ''' quantity, resolve the parent and child, then either remove a zero-quantity child and
    ''' re-aggregate, or fill in parent and child details, set the child status and re-aggregate.
    ''' Most steps catch their own exceptions, so a bad column skips only its own assignment.
    ''' </summary>
    Public Sub UpdateOrderStatusGrouped3(ByVal strDate As String, ByVal strCustomerID As String, ByVal strOrderID As String, ByVal strOrderExtension As String, ByVal strBuySell As String, ByVal strTickerID As String, ByVal strQty As String, ByVal strPrice As String, ByVal strMarketSymbol As String, ByVal strBrokerUser As String, ByVal strMarketOrderID As String, ByVal strMarketTicketID As String, ByVal strCompleted As String, ByVal strExpired As String, ByVal strRejected As String, ByVal strCancelled As String, ByVal strEditHistory As String, ByVal strCancellable As String, ByVal strResubmitable As String, ByVal strAutoManual As String, ByVal strFullName As String, ByVal subUserId As String, ByVal suspended As String, ByVal orginalQty As String, ByVal IDMASeesion As String, Optional ByVal Custodian As String = "", Optional ByVal currentTimeStamp As String = "", Optional ByVal ExpiryID As String = "", Optional ByVal alldata As String = "", Optional ByVal OrderIsClose As String = "1", Optional ByVal DaysToExpire As String = "0", Optional ByVal StopPrice As String = "0")
        ' isQty starts True and is not changed in this method, so the creation test further down
        ' passes whenever the quantity is positive.
        Dim isQty As Boolean = True
        Dim s As Boolean
        Dim u As Boolean
        Dim IsOrdItemFilled As Boolean
        Dim intIndex, bIndex, bIndexC, sIndex, sIndexC, IsFilledIndex, seachIndex As Integer
        Dim QtyRemainingMatch As Boolean = False
        Dim SearchFlag As String = ""
        Dim CreateNEw As Boolean = False
        Dim IsChildNew As Boolean = False
        Dim AllReadyAddedfirstChildOrder As Boolean = False
        Dim WaitAllData As Boolean = False
        Dim LastFilledOrderStatus As String = ""
        Dim LastChildStatus As Boolean = False
        Dim OrderIsCloseValue As String = ""
        ' alldata is the raw feed line, split again so that columns beyond the named parameters
        ' can be read (descriptions, ISIN, custodian name). When alldata is empty, index 6 throws
        ' and mTicker keeps its defaults; assignments made before a failing index stay.
        Dim mTickerData() As String = Split(alldata, "|*|")
        Dim mTicker As New ZalriVio.Tickers
        Dim mCustodianID As Integer
        Try
            mTicker.TickerID = mTickerData(6)
            mTicker.MarketSymbol = mTickerData(9)
            mTicker.MarketID = GetMarketID(mTicker.MarketSymbol)
            mTicker.Symbol = mTickerData(40)
            mTicker.SymbolAlias = mTickerData(41)
            mTicker.Description = mTickerData(33)
            mTicker.ArabicDescription = mTickerData(34)

            mTicker.ISIN = mTickerData(38)
            mTicker.Bloomberg = mTickerData(39)
            mTicker.ContractSize = Val(mTickerData(42))

        Catch ex As Exception

        End Try
        Try

            ' Only the first positive original quantity seen for an order id is kept. Later rows
            ' never overwrite it, and values such as "0", "-1" or blank never enter the table.
            If Val(orginalQty) > 0 Then
                If Not Master.htOrginalQty.ContainsKey(strOrderID) Then
                    Master.htOrginalQty.Add(strOrderID, orginalQty)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
        Try
            ' Master.Lang 0 gives the English label, and any other value the Arabic one. Only "1"
            ' (after trimming) means closed; every other value, including blank, reads as open.
            If Master.Lang = 0 Then
                If OrderIsClose.Trim = "1" Then
                    OrderIsCloseValue = "Closed"
                Else
                    OrderIsCloseValue = "Open"
                End If

            Else
                If OrderIsClose.Trim = "1" Then
                    OrderIsCloseValue = "مغلق"
                Else
                    OrderIsCloseValue = "مفتوح"
                End If
            End If


        Catch ex As Exception

        End Try
        Try
            Dim ParentOrder As ParentOrder
            Dim firstChild As OrderChild
            Dim item As OrderChild
            Dim ParentOrderChild As BindingList(Of OrderChild)
            Dim ParentRow As DataRow
            Try

                ' LastChildStatus stays True only while none of the four terminal flags is "1".
                LastChildStatus = True
                If strCompleted = "1" Then LastChildStatus = False
                If strCancelled = "1" Then LastChildStatus = False
                If strRejected = "1" Then LastChildStatus = False
                If strExpired = "1" Then LastChildStatus = False


                ' These columns arrive URL-encoded and are decoded first, so the later length
                ' checks on strMarketOrderID see the decoded text.
                strBrokerUser = ModAll.URLDecode(strBrokerUser)
                strMarketOrderID = ModAll.URLDecode(strMarketOrderID)
                strMarketTicketID = ModAll.URLDecode(strMarketTicketID)
                strFullName = ModAll.URLDecode(strFullName)
                subUserId = ModAll.URLDecode(subUserId)


                Dim keydata As String
                intIndex = 0
                ' Cancelled, rejected and expired rows are always applied to the child with
                ' extension 0, whatever extension the row carried.
                If strCancelled = "1" Or strRejected = "1" Or strExpired = "1" Then strOrderExtension = "0"
                If strCompleted = "1" Then
                End If
                ' -1 in intIndex means no existing parent has been found; -1 in seachIndex means
                ' no matching child has been found.
                intIndex = -1
                seachIndex = -1

                Try
                    ParentOrder = GetOrder(strOrderID)
                    If IsNothing(ParentOrder.OrderID) Then
                        ' A miss returns an unattached parent with no id. Putting -1000 there
                        ' makes the Val comparison below fail, so intIndex stays -1 and the parent
                        ' is treated as new.
                        ParentOrder.OrderID = -1000
                    End If


                    ' The comparison uses Val, so "00123" and "123" refer to the same order.
                    If Val(strOrderID) = Val(ParentOrder.OrderID) Then
                        Dim Found As Boolean = False
                        ParentOrderChild = ParentOrder.Childs
                        Try
                            ' Children are matched on numeric extension. The first match becomes
                            ' firstChild, and its position becomes seachIndex.
                            For cc = 0 To ParentOrderChild.Count - 1

                                If Val(strOrderExtension) = Val(ParentOrderChild(cc).OrderExt) Then
                                    seachIndex = cc
                                    firstChild = ParentOrderChild(cc)
                                    Found = True
                                    If strCancelled = "1" Then


                                        If Master.Lang = 0 Then
                                            If firstChild.Status <> "Cancelled" And (strCustomerID = Master.mappedUserId Or strBrokerUser = Master.UserName) Then
                                            End If
                                        Else
                                            If firstChild.Status <> "ملغي" And (strCustomerID = Master.mappedUserId Or strBrokerUser = Master.UserName) Then
                                            End If
                                        End If
                                    End If
                                    If strRejected = "1" Then
                                        If Master.Lang = 0 Then
                                            If firstChild.Status <> "Rejected" And (strCustomerID = Master.mappedUserId Or strBrokerUser = Master.UserName) Then

                                            End If
                                        Else
                                            If firstChild.Status <> "مرفوض" And (strCustomerID = Master.mappedUserId Or strBrokerUser = Master.UserName) Then

                                            End If
                                        End If

                                    End If
                                    ' A fully live row (no terminal flag, suspended "0") qualifies
                                    ' when it belongs to the logged-in user, by customer id or
                                    ' broker user name, and its market order id is longer than one
                                    ' character. Such an order is added once to Master.hsActive.
                                    If strRejected = "0" And strCancelled = "0" And strCompleted = "0" And strExpired = "0" And suspended = "0" Then
                                        If strCustomerID = Master.mappedUserId Or strBrokerUser = Master.UserName Then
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
                            Console.WriteLine(ex.ToString)
                            ' An exception while scanning resets the search, so the row is handled
                            ' as a new child.
                            Found = False
                            seachIndex = -1
                        End Try

                        If Found = False Then
                            seachIndex = -1
                        End If
                        ' intIndex 1 marks an existing parent. It stays -1 when GetOrder found
                        ' nothing.
                        intIndex = 1
                    End If
                Catch ex As Exception
                    Console.WriteLine(ex.ToString)
                End Try

                ' All four are set to 1 and are read only in the Or-chain of the creation test.
                bIndex = 1
                bIndexC = 1
                sIndexC = 1
                IsFilledIndex = 1

                If intIndex = -1 Then
                    ' Because isQty is True, a new parent is added whenever strQty is positive. A
                    ' zero or blank quantity for an unknown order leaves intIndex at -1, and the
                    ' method returns further down without changing the collection.
                    If Val(strQty) > 0 And (isQty = True Or LastChildStatus = True Or bIndexC = Val(strCompleted) Or sIndexC = Val(strCancelled) Or IsFilledIndex = Val(strExpired) Or bIndex = Val(strRejected)) Then
                        ' Both branches add the parent. A timestamp other than "0" additionally
                        ' sets AllReadyAddedfirstChildOrder.
                        If currentTimeStamp = "0" Then
                            Me.Add(ParentOrder)
                        Else
                            Me.Add(ParentOrder)
                            AllReadyAddedfirstChildOrder = True
                        End If
                        CreateNEw = True
                        intIndex = 1
                        ' New parents raise both sort flags so the view re-sorts.
                        Definitions.Sorting = True
                        Master.SortOrders = True
                    Else

                    End If
                End If

                ' A fresh child is prepared here. It is attached only when no child matched and
                ' the quantity is positive; otherwise item is replaced by the matched child.
                item = New OrderChild

                If seachIndex = -1 Then

                    If Val(strQty) > 0 Then

                        ' The new child joins Childs before its fields are filled in below.
                        ' CreateNEw and IsChildNew record that something was created.
                        ParentOrder.Childs.Add(item)
                        CreateNEw = True

                        IsChildNew = True
                        seachIndex = 0

                        If (strCustomerID = Master.mappedUserId Or strBrokerUser = Master.UserName) And Not (Master.objMasterAPIConnection.FirstCallOfManagerOrder) And strCompleted = 1 Then
                        End If
                    End If
                Else
                    ' A matched child is updated in place.
                    item = firstChild
                End If

                ' A zero quantity on a known parent withdraws the child: the matched child is
                ' removed, the parent is recomputed from what is left, and the method returns.
                ' CreateNEw can only become True with a positive quantity, so here it is False,
                ' and removal runs whenever a child matched.
                If intIndex >= 0 And Val(strQty) = 0 Then
                    If seachIndex >= 0 Then
                        Try
                            If Not CreateNEw Then
                                ParentOrder.Childs.RemoveAt(seachIndex)
                            End If

                        Catch ex As Exception
                            Master.Logger("Manage  Orders : Delete Order Row", Now, ex.ToString)
                        End Try
                    End If
                    Try

                        ParentOrderChild = ParentOrder.Childs

                        Dim PF As String
                        Dim Status As String
                        Try
                            If ParentOrderChild.Count = 0 Then
                                ' When the last child has been removed, the method returns at
                                ' once, and the parent keeps its previous totals and stays in the
                                ' collection.
                                Return
                            End If
                            ' The starting status is the first child's, or the second child's when
                            ' the first has fewer than three characters. With a single such child,
                            ' that index throws, the error is logged and the first child's status
                            ' stays.
                            Status = ParentOrderChild(0).Status
                            If Not IsDBNull(Status) Then
                                If Not IsNothing(ParentOrderChild(0).Status) Then
                                    If Len(ParentOrderChild(0).Status) < 3 Then
                                        Status = ParentOrderChild(1).Status
                                    End If
                                End If

                            End If
                        Catch ex As Exception
                            Master.Logger("Igrouped ManageOrder,UpdateStatus2 :-: ", Now, ex.Message & " | " & ex.StackTrace)
                        End Try

                        ' The parent status is set before the loop so each child can be compared
                        ' against it.
                        ParentOrder.Status = Status

                        Dim Remaining As Long
                        Dim Filled As Long
                        Dim Qty As Long
                        Dim Avgvalue As Double = 0
                        Dim FilledOrderCount As Integer = 0
                        Dim i As Integer
                        ' PFill is cleared before each pass and set back to "PF" only when the
                        ' children's statuses disagree.
                        ParentOrder.PFill = Nothing

                        ' Aggregation pass. Qty sums every child's quantity, and Filled sums
                        ' Filled for children whose status is Completed in either language. The
                        ' extension-0 child supplies SearchFlag, Remaining and the parent price.
                        ' SearchFlag holds the last extension-0 status met so far and is empty
                        ' before one is seen; whenever a child's status differs from the parent's,
                        ' the parent takes SearchFlag.
                        For i = 0 To ParentOrderChild.Count - 1
                            Try
                                If ParentOrderChild(i).OrderExt = 0 Then
                                    SearchFlag = ParentOrderChild(i).Status
                                    WaitAllData = True

                                    Remaining = ParentOrderChild(i).Quantity
                                    Try
                                        ParentOrder.Price = ParentOrderChild(i).Price
                                    Catch ex As Exception

                                    End Try

                                End If


                                If Not IsNothing(ParentOrderChild(i).Status) Then
                                    If ParentOrderChild(i).Status = "Completed" Or ParentOrderChild(i).Status = "منجز" Then
                                        Filled = Filled + ParentOrderChild(i).Filled
                                        Qty = Qty + ParentOrderChild(i).Quantity
                                    Else
                                        Qty = Qty + ParentOrderChild(i).Quantity
                                    End If
                                    If ParentOrderChild(i).Status = ParentOrder.Status Then

                                    Else
                                        If Master.Lang = 0 Then
                                            ParentOrder.Status = SearchFlag
                                            ParentOrder.PFill = "PF"
                                        Else

                                            ParentOrder.Status = SearchFlag
                                            ParentOrder.PFill = "PF"
                                        End If


                                    End If
                                    If IsNumeric(ParentOrderChild(i).Price) Then
                                        ' The average price is weighted by filled quantity.
                                        ' Children at 10 with 100 filled and at 12 with 50 filled
                                        ' give (1000 + 600) / 150 = 10.667. Commas are stripped
                                        ' because Val stops at the first comma, so "1,000" would
                                        ' read as 1.
                                        Avgvalue = Avgvalue + (Val(ParentOrderChild(i).Price.ToString.Replace(",", "")) * Val(ParentOrderChild(i).Filled.ToString.Replace(",", "")))
                                        FilledOrderCount = FilledOrderCount + (Val(ParentOrderChild(i).Filled.ToString.Replace(",", "")))
                                    End If
                                End If

                            Catch ex As Exception
                                Master.Logger("Manager  Order  Qty  calculation A  ", Now, ex.ToString)
                            End Try

                        Next
                        ' Without an extension-0 child, the first child with extension 1 sets the
                        ' parent status.
                        If WaitAllData = False Then
                            For i = 0 To ParentOrderChild.Count - 1
                                If ParentOrderChild(i).OrderExt = 1 Then
                                    SearchFlag = ParentOrderChild(i).Status
                                    WaitAllData = True
                                    ParentOrder.Status = SearchFlag
                                    Exit For
                                End If
                            Next
                        End If
                        ' With nothing filled, the divisor is 0, so the average is left at 0.
                        If FilledOrderCount > 0 Then
                            Avgvalue = Avgvalue / FilledOrderCount

                        End If

                        ParentOrder.Avg = Avgvalue
                        ' With no completed fill, Remaining is the extension-0 child's quantity;
                        ' otherwise it is total minus filled. For example, 100 completed plus 50
                        ' active gives Qty 150, Filled 100 and Remaining 50.
                        If Filled = 0 Then
                            ParentOrder.Remaining = Remaining
                        Else
                            ParentOrder.Remaining = Qty - Filled
                        End If
                        ParentOrder.Qty = Qty
                        ParentOrder.Filled = Filled
                        ParentOrder.FullQty = Qty
                        ParentOrder.IsClose = OrderIsCloseValue

                        ' Completed parents show a zero price. This runs before the size step, so
                        ' their size is formatted from 0 as "0.0".
                        If ParentOrder.Status = "Completed" Or ParentOrder.Status = "منجز" Then
                            ParentOrder.Price = 0

                        End If
                        Try
                            ' Size is price times Qty. Up to 1000 it shows with one to three
                            ' decimals, e.g. 12.5 × 40 gives "500.0". Above 1000 it is divided by
                            ' 1000, rounded to a whole number by CInt, grouped and suffixed with
                            ' K: 21000 gives "21K" and 1,234,567 gives "1,235K".
                            If IsNumeric(ParentOrder.Price) Then
                                Dim d As Double = (Val(ParentOrder.Price.ToString.Replace(",", "")) * Qty)
                                Dim ratingsSizeInTwo As String
                                If d <= 1000 Then
                                    ratingsSizeInTwo = Format(d, "##0.0##")
                                End If

                                If (d > 1000) Then
                                    d = d / 1000
                                    ratingsSizeInTwo = Format(CInt(d), "###,###")
                                    ratingsSizeInTwo = ratingsSizeInTwo & "K"
                                End If
                                ParentOrder.OrderSize = ratingsSizeInTwo
                            End If
                        Catch ex As Exception

                        End Try
                    Catch ex As Exception
                        Master.Logger("IGrouped Manage Order  (A) ", Now, ex.Message & " | " & ex.StackTrace)
                        Console.WriteLine(ex.ToString)
                    End Try
                    Try
                        If SearchFlag = "Completed" Or SearchFlag = "منجز" Then
                            Dim OrdStart As Integer = ParentOrder.Childs(0).OrderExt
                            item = ParentOrder.Childs(0)
                            For index = 0 To ParentOrder.Childs.Count - 1
                                If OrdStart > ParentOrder.Childs(index).OrderExt Then
                                    OrdStart = ParentOrder.Childs(index).OrderExt
                                    item = ParentOrder.Childs(0)
                                End If
                            Next
                        End If
                    Catch ex As Exception

                    End Try

                    Return
                End If
                If intIndex > 0 Then
                    Dim IsChecked As Boolean = False
                    If IsChecked Then

                    End If


                End If
                ' An unknown order with no positive quantity has nothing to update.
                If intIndex < 0 Then
                    Return
                End If
                Try
                    ' A changed order date triggers a re-sort before the new date is stored.
                    If ParentOrder.OrderDate <> strDate Then
                        Definitions.Sorting = True
                        Master.SortOrders = True
                    End If
                    ParentOrder.OrderDate = strDate

                Catch ex As Exception
                    Console.WriteLine(ex.ToString)

                End Try
                Try
                    ' The first date seen for each order id is kept.
                    If Not (Master.IdVsDate.ContainsKey(strOrderID)) Then
                        Master.IdVsDate.Add(strOrderID, strDate)
                    End If

                Catch ex As Exception
                    Console.WriteLine(ex.ToString)

                End Try


                Try
                    ' Descriptive values come from mTicker and from column 43 of the raw line.
                    ' When the raw line is short, only the custodian name assignment fails; the
                    ' earlier assignments remain.
                    ParentOrder.InvNum = strCustomerID
                    ParentOrder.Description = mTicker.Description
                    ParentOrder.ISIN = mTicker.ISIN
                    ParentOrder.BloomBerg = mTicker.Bloomberg
                    ParentOrder.CustodianName = mTickerData(43)

                Catch ex As Exception

                End Try
                Try

                    ParentOrder.Custodian = Custodian

                Catch ex As Exception

                End Try
                Try

                    ' The custodian id and name from column 43 are handed on together. A short raw
                    ' line makes this call fail silently.
                    DataManager.UpdateCustodians(Custodian, mTickerData(43))
                Catch ex As Exception

                End Try
                Try
                    ' The first full name seen for a trimmed customer id is kept.
                    If Not UserIdVsUserName.ContainsKey(Trim(strCustomerID)) Then
                        UserIdVsUserName.Add(Trim(strCustomerID), Trim(strFullName))
                    End If
                Catch ex As Exception
                    Master.Logger("Grouped Manage Order  (B) ", Now, ex.StackTrace)
                End Try

                ' On a new parent, this replaces the -1000 placeholder with the real id.
                ParentOrder.OrderID = strOrderID
                Try
                    ' A matched child gets its extension rewritten; a new child gets it set for
                    ' the first time. Terminal rows always write 0 here.
                    item.OrderExt = strOrderExtension
                Catch ex As Exception
                    Console.WriteLine(ex.ToString)
                End Try


                If Master.Lang = 0 Then
                    ' Only "1" is a buy; every other value, including blank, is shown as a sell.
                    If strBuySell = "1" Then
                        ParentOrder.Type = "Buy"
                    Else
                        ParentOrder.Type = "Sell"
                    End If
                Else
                    If strBuySell = "1" Then
                        ParentOrder.Type = "شراء"
                    Else
                        ParentOrder.Type = "بيع"
                    End If
                End If
                Try
                    ' The symbol comes from Master.TIDVSSymbol, keyed by the ticker id string.
                    ' When that lookup fails or yields fewer than two characters, the second
                    ' column of the symbols table row with that TickerId is used instead.
                    ParentOrder.Symbol = Master.TIDVSSymbol(strTickerID)
                Catch ex As Exception

                End Try
                Try
                    Dim Symbolc = ParentOrder.Symbol
                    If Len(ParentOrder.Symbol) < 2 Then
                        Dim rr() As DataRow = Master.ObjDsAll.DtSymbols.Select("TickerId = '" & strTickerID & "'")
                        If rr.Length > 0 Then
                            ParentOrder.Symbol = rr(0).Item(1)
                        End If
                    End If
                Catch ex As Exception
                    Console.WriteLine(ex.ToString)

                End Try

                Try
                    item.MktTicket = strMarketTicketID
                Catch ex As Exception
                    Master.Logger("Grouped Manage Order  (C) ", Now, ex.StackTrace)
                End Try
                Try
                    ' Quantity is stored as a number via Val; price and date are stored as the raw
                    ' strings.
                    item.Quantity = Val(strQty)
                    item.Price = strPrice
                    item.OrderDate = strDate

                Catch ex As Exception
                    Master.Logger("Igrouped , UpdateOrderStausGrouped2 ", Now, ex.Message & "|" & ex.StackTrace)
                End Try
                Try
                    ' This Qty is provisional: the aggregation further down overwrites it with the
                    ' children's total.
                    ParentOrder.Qty = orginalQty
                    ParentOrder.MKT = strMarketSymbol
                    ParentOrder.Origin = strBrokerUser
                    ParentOrder.MKTOrdID = strMarketOrderID
                    ParentOrder.MKTTicket = strMarketTicketID
                    ' Expiry codes map to time-in-force labels. Only code 6 (GTD) with a positive
                    ' DaysToExpire sets ExpiryDate, counted from today: 3 gives the date three
                    ' days ahead, written as dd MMM yyyy. An unknown code clears Expiry, and an
                    ' empty ExpiryID leaves it unchanged.
                    If ExpiryID <> "" Then
                        Dim MId As String = GetMarketID(strMarketSymbol)
                        Select Case ExpiryID
                            Case "0"
                                ParentOrder.Expiry = "DAY"
                            Case "1"
                                ParentOrder.Expiry = "GTC"
                            Case "2"
                                ParentOrder.Expiry = "OPG"
                            Case "3"
                                ParentOrder.Expiry = "IOC"
                            Case "4"
                                ParentOrder.Expiry = "FOK"
                            Case "5"
                                ParentOrder.Expiry = "GTX"
                            Case "6"
                                ParentOrder.Expiry = "GTD"
                                If Val(DaysToExpire) > 0 Then
                                    ParentOrder.ExpiryDate = Today.AddDays(Val(DaysToExpire)).ToString("dd MMM yyyy")
                                End If

                            Case "7"
                                ParentOrder.Expiry = "ATC"
                            Case "100"
                                ParentOrder.Expiry = "GTT"

                            Case Else
                                ParentOrder.Expiry = ""
                        End Select
                    End If

                Catch ex As Exception
                    Console.WriteLine(ex.ToString)

                End Try

                Try
                    ParentOrder.Price = strPrice
                Catch ex As Exception
                    Master.Logger("Igrouped , price issue :   ", Now, ex.StackTrace)
                End Try

                ' The flags are tested in the order completed, expired, cancelled, rejected, so
                ' when several are "1" the last one tested wins, and suspended is applied after
                ' them. wait becomes 2 for ended or suspended orders and 1 for live ones. A live
                ' order counts as Active when its decoded market order id is longer than one
                ' character, otherwise as Pending. Completed sets the child's Filled to its whole
                ' quantity.
                Try

                    If Master.Lang = 0 Then
                        If strCompleted = "1" Then

                            item.Status = "Completed"
                            item.Filled = Val(strQty)
                            ParentOrder.wait = 2
                            s = True
                        End If
                        If strExpired = "1" Then
                            item.Status = "Expired"
                            ParentOrder.wait = 2
                        End If
                        If strCancelled = "1" Then

                            item.Status = "Cancelled"
                            ParentOrder.wait = 2
                            u = True
                        End If

                        If strRejected = "1" Then
                            item.Status = "Rejected"
                            ParentOrder.wait = 2
                        End If
                        If strCompleted = "0" And strExpired = "0" And strCancelled = "0" And strRejected = "0" Then

                            If strMarketOrderID.Length > 1 Then
                                item.Status = "Active"
                                ParentOrder.Chk = False
                                ParentOrder.wait = 1
                                ParentOrder.Price = strPrice
                            Else

                                item.Status = "Pending"
                                ParentOrder.Chk = False
                                ParentOrder.wait = 1
                                ParentOrder.Price = strPrice

                            End If
                        End If
                        ' In this branch, a suspended row that is also cancelled stays Cancelled;
                        ' the other language branch marks it suspended regardless.
                        If (suspended = "1") And strCancelled = "0" Then
                            item.Status = "Suspended"
                            ParentOrder.wait = 2
                            ParentOrder.Chk = False
                        End If


                    Else
                        ' Same rules with Arabic labels. The live branches here don't reassign the
                        ' parent price, which was already set from strPrice above.
                        If strCompleted = "1" Then

                            item.Status = "منجز"
                            ParentOrder.wait = 2
                            item.Filled = Val(strQty)
                        End If
                        If strExpired = "1" Then
                            item.Status = "انتهت مدته"
                            ParentOrder.wait = 2
                        End If
                        If strCancelled = "1" Then

                            item.Status = "ملغى"
                            ParentOrder.wait = 2
                        End If

                        If strRejected = "1" Then
                            item.Status = "مرفوض"
                            ParentOrder.wait = 2
                        End If
                        If strCompleted = "0" And strExpired = "0" And strCancelled = "0" And strRejected = "0" Then

                            If strMarketOrderID.Length > 1 Then
                                item.Status = "فعّال"
                                ParentOrder.Chk = False
                                ParentOrder.wait = 1

                            Else

                                item.Status = "قيد التنفيذ"
                                ParentOrder.Chk = False
                                ParentOrder.wait = 1

                            End If
                        End If
                        If (suspended = "1") Then

                            item.Status = "موقوف"
                            ParentOrder.wait = 2
                        End If
                    End If

                Catch ex As Exception
                    Console.WriteLine(ex.ToString)
                End Try
                Select Case item.Status

                    Case "Active", "فعّال", "قيد التنفيذ", "Pending"
                    Case Else

                End Select
                Try
                    ' The remaining row values are copied as received. Suspended goes through Val,
                    ' so non-numeric text becomes 0.
                    ParentOrder.OrderType = strAutoManual
                    item.Cancellable = strCancellable
                    item.Resumittable = strResubmitable
                    item.EditHistory = strEditHistory
                    item.Rejected = strRejected
                    ParentOrder.Buysell = strBuySell
                    ParentOrder.FullName = Trim(strFullName)
                    ParentOrder.SubUserID = Trim(subUserId)
                    ParentOrder.IsClose = OrderIsCloseValue
                    ParentOrder.StopPx = StopPrice
                    item.Suspended = Val(suspended)
                Catch ex As Exception
                    Console.WriteLine(ex.ToString)
                End Try

                ' Second aggregation, with the same rules as the removal path but now including
                ' the child just updated. Its results (status, totals, average, size and Chk) are
                ' what the parent finally shows.
                Try
                    Dim Avgvalue As Double = 0
                    Dim FilledOrderCount As Integer = 0
                    Dim i As Integer
                    ParentOrderChild = ParentOrder.Childs
                    Dim Status As String
                    Try
                        Status = ParentOrderChild(0).Status
                        If Len(ParentOrderChild(0).Status) < 3 Then
                            Status = ParentOrderChild(1).Status
                        End If

                    Catch ex As Exception
                        Console.WriteLine(ex.ToString)
                    End Try

                    Try
                        ParentOrder.Status = Status

                    Catch ex As Exception
                        Console.WriteLine(ex.ToString)
                    End Try
                    Try
                        Dim Remaining As Integer = 0
                        Dim Filled As Integer = 0
                        Dim Qty As Integer = 0
                        ParentOrder.PFill = Nothing
                        For i = 0 To ParentOrderChild.Count - 1
                            Try
                                If ParentOrderChild(i).OrderExt = 0 Then
                                    SearchFlag = ParentOrderChild(i).Status
                                    WaitAllData = True
                                    Remaining = ParentOrderChild(i).Quantity
                                    Try
                                        ParentOrder.Price = ParentOrderChild(i).Price
                                    Catch ex As Exception

                                    End Try

                                End If
                                If ParentOrderChild(i).Status = "Completed" Or ParentOrderChild(i).Status = "منجز" Then
                                    Filled = Filled + ParentOrderChild(i).Filled
                                    Qty = Qty + ParentOrderChild(i).Quantity
                                Else
                                    Qty = Qty + ParentOrderChild(i).Quantity
                                End If
                                If ParentOrderChild(i).Status = ParentOrder.Status Then

                                Else
                                    If Master.Lang = 0 Then
                                        ParentOrder.Status = SearchFlag
                                        ParentOrder.PFill = "PF"
                                    Else

                                        ParentOrder.Status = SearchFlag
                                        ParentOrder.PFill = "PF"

                                    End If


                                End If
                                If IsNumeric(ParentOrderChild(i).Price) Then
                                    Avgvalue = Avgvalue + (Val(ParentOrderChild(i).Price.ToString.Replace(",", "")) * Val(ParentOrderChild(i).Filled.ToString.Replace(",", "")))
                                    FilledOrderCount = FilledOrderCount + (Val(ParentOrderChild(i).Filled.ToString.Replace(",", "")))
                                End If
                            Catch ex As Exception
                                Master.Logger("Manager  Order  Qty  calculation B  ", Now, ex.ToString)
                            End Try
                        Next
                        If WaitAllData = False Then
                            For i = 0 To ParentOrderChild.Count - 1
                                If ParentOrderChild(i).OrderExt = 1 Then
                                    SearchFlag = ParentOrderChild(i).Status
                                    WaitAllData = True
                                    ParentOrder.Status = SearchFlag
                                    Exit For
                                End If
                            Next
                        End If
                        Try
                            If FilledOrderCount > 0 Then
                                Avgvalue = Avgvalue / FilledOrderCount
                            End If
                            ParentOrder.Avg = Avgvalue
                        Catch ex As Exception
                            Console.WriteLine(ex.ToString)
                        End Try

                        Try
                            If Filled = 0 Then
                                ParentOrder.Remaining = Remaining
                            Else
                                ParentOrder.Remaining = Qty - Filled
                            End If
                            ParentOrder.Qty = Qty
                            ParentOrder.Filled = Filled
                            ParentOrder.FullQty = Qty
                            Try
                                If IsNumeric(ParentOrder.Price) Then
                                    Dim d As Double = (Val(ParentOrder.Price.ToString.Replace(",", "")) * Qty)
                                    Dim ratingsSizeInTwo As String
                                    If d <= 1000 Then
                                        ratingsSizeInTwo = Format(d, "##0.0##")
                                    End If

                                    If (d > 1000) Then
                                        d = d / 1000
                                        ratingsSizeInTwo = Format(CInt(d), "###,###")
                                        ratingsSizeInTwo = ratingsSizeInTwo & "K"
                                    End If
                                    ParentOrder.OrderSize = ratingsSizeInTwo
                                End If

                            Catch ex As Exception
                                Console.WriteLine(ex.ToString)
                            End Try
                            ' Here the zero price comes after the size step, so the size still
                            ' uses the price taken from the extension-0 child.
                            If ParentOrder.Status = "Completed" Or ParentOrder.Status = "منجز" Then
                                ParentOrder.Price = 0
                            End If
                            Try
                                ' Chk ends True only for live, partially filled or suspended
                                ' statuses in either language, overriding the False set while the
                                ' child status was assigned.
                                If Not ParentOrder.Status Is Nothing Then
                                    Select Case ParentOrder.Status
                                        Case "Active", "Pending", "Partially Filled", "Suspended", "منجز جزئيا", "فعّال", "قيد التنفيذ", "موقوف"
                                            ParentOrder.Chk = True
                                        Case Else
                                            ParentOrder.Chk = False
                                    End Select
                                End If
                            Catch ex As Exception

                            End Try
                        Catch ex As Exception

                            Console.WriteLine(ex.ToString)
                        End Try


                        Try
                            If IsChildNew And s Then
                                For i = 0 To ParentOrderChild.Count - 1
                                    If ParentOrderChild(i).OrderExt = 0 Then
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
                ' Raised only when the row was applied in full; the early returns for zero
                ' quantities leave without it.
                RaisePropertyChanged("Parent")


            Catch ex As Exception
                ' An exception that escapes every inner handler clears the API connection's stored
                ' timestamp before it is logged.
                Master.objMasterAPIConnection.ClearTimeStamp()
                Master.Logger("Manage Order ", Now, ex.ToString)
            End Try
        Finally
            If AllReadyAddedfirstChildOrder Then

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Declared here to satisfy INotifyPropertyChanged; RaisePropertyChanged raises it.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Raises PropertyChanged with this collection as sender and the given name unchanged.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

End Class
End Namespace
