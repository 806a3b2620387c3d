' Keeps the in-memory order table and the grouped grid rows in step with order updates, and
' fetches user balances. Updates arrive from the server, from files, or as pipe-delimited socket
' messages. UpdateOrderStatus merges one order record into DtManageOrders: it adds, rewrites or
' deletes the row depending on the order's state flags and the chk filter switches, and writes
' English or Arabic labels according to Lang. LoadOrdersFromFile feeds each line to OrderResults,
' then either finishes first-load grid setup or, on later loads, raises refresh events only when
' an "Order" line arrived. OrderFromSOLVOVIAProcess routes OS messages to ChangeOrderStatus and
' NEWS messages to PublishNews. Option Compare Text makes the file's string = and Select Case
' comparisons case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Threading
Imports Infragistics.Win.UltraWinDataSource
Imports System.IO
Imports System.Net
Imports System.Xml.Serialization
Imports Infragistics.Win.UltraWinGrid
Imports System.Net.Sockets
Imports System.Xml
Imports System.Data.OleDb

Namespace CYBENIX
Partial Public Class MasterAPIConnection


    Public Sub UpdateOrderStatus(ByVal strDate As String, ByVal strCustomerID As String, ByVal strOrderID As String,
            ByVal strOrderExtension As String, ByVal strBuySell As String, ByVal strTickerID As String,
            ByVal strQty As String, ByVal strPrice As String, ByVal strMarketSymbol As String,
            ByVal strBrokerUser As String, ByVal strMarketOrderID As String, ByVal strMarketTicketID As String,
            ByVal strCompleted As String, ByVal strExpired As String, ByVal strRejected As String,
            ByVal strCancelled As String, ByVal strEditHistory As String, ByVal strCancellable As String,
            ByVal strResubmitable As String, ByVal strAutoManual As String, ByVal strFullName As String, ByVal subUserId As String)

        ' NewRowFlag is declared outside the Try so the Catch can tell whether this call appended
        ' the last row.
        Dim NewRowFlag As Boolean
        Try
            ' changed is a Static local, so it keeps its value across calls and is separate from
            ' the changed that LoadOrdersFromFile resets. It starts False and becomes True at the
            ' first write. Until then, the id search and the no-match exit below are skipped, and
            ' NewRowIndex stays at 0 or at the appended row.
            Static changed As Boolean
            Dim NewRowIndex As Integer
            Dim CheckNotActiveOrder As Boolean
            ' CheckNotActiveOrder stays True only when none of the four terminal flags is "1",
            ' meaning the order still counts as pending for the filters.
            CheckNotActiveOrder = True
            If strCompleted = "1" Then CheckNotActiveOrder = False
            If strCancelled = "1" Then CheckNotActiveOrder = False
            If strRejected = "1" Then CheckNotActiveOrder = False
            If strExpired = "1" Then CheckNotActiveOrder = False

            ' Only these five fields are URL-decoded. The other fields are used as received.
            strBrokerUser = URLDecode(strBrokerUser)
            strMarketOrderID = URLDecode(strMarketOrderID)
            strMarketTicketID = URLDecode(strMarketTicketID)
            strFullName = URLDecode(strFullName)
            subUserId = URLDecode(subUserId)

            ' The stored key joins id and extension, so "123" and "2" give "123-2".
            ' ChangeOrderStatus later matches rows on the "123-" prefix.
            strOrderID = strOrderID & "-" & strOrderExtension
            NewRowIndex = 0
            Dim drr As DataRow() = ObjDsAll.DtManageOrders.Select("Orderid = '" + strOrderID + "'")
            If drr.Length = 0 Then
                ' A row is added only for a positive quantity whose state passes an enabled
                ' filter. For example, strCompleted "1" with chkCompleted False adds nothing. Once
                ' changed is True, that call then reaches the no-match exit below.
                If (Val(strQty) > 0) And
                   ((chkAllPending = True And CheckNotActiveOrder = True) Or (chkCompleted = True And Val(strCompleted) = 1) Or (chkCancelled = True And Val(strCancelled) = 1) Or (chkExpired = True And Val(strExpired) = 1) Or (chkRejected = True And Val(strRejected) = 1)) Then
                    ' Rows.Add with no values appends a row of defaults, which the writes below
                    ' fill column by column.
                    ObjDsAll.DtManageOrders.Rows.Add()
                    NewRowFlag = True
                    NewRowIndex = ObjDsAll.DtManageOrders.Rows.Count - 1
                End If
            End If

            ' A zero quantity removes the first existing match and stops. With no match, nothing
            ' was appended, so nothing is removed.
            If (drr.Length > 0) And (Val(strQty) = 0) Then
                drr(0).Delete()
                Exit Sub
            End If

            If drr.Length > 0 Then
                Dim DeleteRowFlag As Boolean
                DeleteRowFlag = False
                ' An existing row is dropped when its new state falls under a disabled filter. For
                ' example, a pending row that arrives with strCompleted "1" while chkCompleted is
                ' False is deleted.
                If CheckNotActiveOrder = True And chkAllPending = False Then DeleteRowFlag = True
                If Val(strCompleted) = 1 And chkCompleted = False Then DeleteRowFlag = True
                If Val(strCancelled) = 1 And chkCancelled = False Then DeleteRowFlag = True
                If Val(strRejected) = 1 And chkRejected = False Then DeleteRowFlag = True
                If Val(strExpired) = 1 And chkExpired = False Then DeleteRowFlag = True
                If DeleteRowFlag = True Then
                    drr(0).Delete()
                    Exit Sub
                End If
            End If


            ' The index is rebuilt by a linear scan of column 2 rather than reused from drr,
            ' because drr holds row objects and the writes below address rows by position.
            If NewRowFlag = False And changed = True Then
                For Each irr As DataRow In ObjDsAll.DtManageOrders.Rows
                    ' The comparison ignores case. The index ends at the first row whose id
                    ' equals strOrderID, or at Rows.Count if none does.
                    If irr(2).ToString = strOrderID Then
                        Exit For
                    End If

                    NewRowIndex += 1
                Next
            End If

            ' Once a row has been written, an index at Rows.Count with no row added ends the
            ' call without writing anything.
            If (NewRowFlag = False) And (NewRowIndex = ObjDsAll.DtManageOrders.Rows.Count) And (changed = True) Then
                Exit Sub
            End If
            ' changed is set before any column is written, so an exception in the writes still
            ' leaves it True.
            changed = True
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(0) = strDate
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(1) = strCustomerID
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(2) = strOrderID
            ' Lang 0 selects English labels; any other value selects the Arabic labels. A side
            ' code of "1" means buy, and anything else is written as sell.
            If Lang = 0 Then
                If strBuySell = "1" Then
                    ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(3) = "Buy"
                Else
                    ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(3) = "Sell"
                End If

            Else
                If strBuySell = "1" Then
                    ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(3) = "شراء"
                Else
                    ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(3) = "بيع"
                End If
            End If

            ' Column 4 takes the symbol's column-1 value from DtSymbols. An unknown ticker leaves
            ' drr1 empty, the indexing throws, and the Catch removes a row appended in this call.
            Dim drr1 As DataRow() = ObjDsAll.DtSymbols.Select("TickerId = '" + strTickerID + "'")
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(4) = drr1(0).Item(1)
            ' Format "#,###" groups thousands, so "12500" becomes "12,500". A non-numeric quantity
            ' gives Val 0.
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(5) = Format(Val(strQty), "#,###")
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(6) = strPrice
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(7) = strMarketSymbol
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(8) = strBrokerUser
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(9) = strMarketOrderID
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(10) = strMarketTicketID
            If Lang = 0 Then
                ' The four terminal checks run in order, so when several flags are "1" the last
                ' match wins; Cancelled overrides Completed.
                If strCompleted = "1" Then
                    ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(11) = "Completed"
                End If
                If strExpired = "1" Then
                    ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(11) = "Expired"
                End If
                If strRejected = "1" Then
                    ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(11) = "Rejected"
                End If
                If strCancelled = "1" Then
                    ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(11) = "Cancelled"
                End If
                ' With all flags "0", a non-empty market order id not starting with "zt-co-"
                ' (compared in lower case) gives Active, so "ZT-CO-55" and "" both give Pending.
                ' If a flag is neither "0" nor "1", no branch writes column 11 and it keeps its
                ' earlier value.
                If (strCompleted = "0") And (strExpired = "0") And (strCancelled = "0") And (strRejected = "0") Then
                    If (strMarketOrderID <> "") And (strMarketOrderID.ToLower.StartsWith("zt-co-") = False) Then
                        ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(11) = "Active"
                    Else
                        ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(11) = "Pending"
                    End If
                End If
            Else
                ' Same precedence and Active/Pending rule as the English branch, with the Arabic
                ' labels.
                If strCompleted = "1" Then
                    ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(11) = "منجز"
                End If
                If strExpired = "1" Then
                    ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(11) = "انتهت مدته"
                End If
                If strRejected = "1" Then
                    ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(11) = "مرفوض"
                End If
                If strCancelled = "1" Then
                    ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(11) = "ملغى"
                End If
                If (strCompleted = "0") And (strExpired = "0") And (strCancelled = "0") And (strRejected = "0") Then
                    If (strMarketOrderID <> "") And (strMarketOrderID.ToLower.StartsWith("zt-co-") = False) Then
                        ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(11) = "فعّال"
                    Else
                        ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(11) = "قيد التنفيذ"
                    End If
                End If
            End If

            ' Columns 15 and 16 are not written by this method and keep whatever they held.
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(12) = strAutoManual
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(13) = strCancellable
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(14) = strResubmitable
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(17) = strEditHistory
            ' Columns 18 and 19 keep the raw rejected flag and side code alongside the display
            ' labels in columns 11 and 3.
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(18) = strRejected
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(19) = strBuySell
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(20) = Trim(strFullName)
            ObjDsAll.DtManageOrders.Rows.Item(NewRowIndex).Item(21) = Trim(subUserId)

        Catch ex As Exception
            ' This removes the last row only when it was appended above in this call, which undoes
            ' that row when a later step threw.
            If NewRowFlag = True Then ObjDsAll.DtManageOrders.Rows(ObjDsAll.DtManageOrders.Rows.Count - 1).Delete()
        End Try

    End Sub


    ''' <summary>
    ''' The body is empty, so calling it has no effect.
    ''' </summary>
    Public Sub DoCheckOrderApi()
    End Sub

    ''' <summary>
    ''' Aborts the request object created by InitilizeOrderURL; if none has been created, the call
    ''' throws. The URL hash is cleared so later order calls start with an empty table.
    ''' </summary>
    Public Sub AborTOrder()
        objOrderRequest.Abort()
        OrdersURLHash.Clear()
    End Sub

    ''' <summary>
    ''' New Uri throws on a malformed or Nothing URL before the request is stored. Failures while
    ''' adding headers are swallowed, and the request is kept either way.
    ''' </summary>
    Public Sub InitilizeOrderURL(ByVal URL As String)
        Dim ur As Uri = New Uri(URL)
        objOrderRequest = WebRequest.Create(ur)
        Try
            ' The session cookie value comes from NORVARELExtream.PHPSK at the moment of this
            ' call.
            objOrderRequest.Headers.Add(HttpRequestHeader.Cookie, "PHPSESSID=" & NORVARELExtream.PHPSK)
            objOrderRequest.Headers.Add(HttpRequestHeader.AcceptEncoding, "gzip")
            objOrderRequest.Headers.Add("AcceptLanguage", "en-gb")
        Catch ex As Exception
        End Try

    End Sub

#Region "#FromSOLVOVIA"

    ''' <summary>
    ''' The loop runs 10001 times regardless of file length. Past the end, ReadLine returns Nothing,
    ''' which is still passed on. Each line's exception is swallowed so one bad line does not stop
    ''' the rest.
    ''' </summary>
    Public Sub ReadOrderFromFile()
        Using sw As StreamReader = New StreamReader("orders100k.txt")
            For k As Integer = 0 To 10000
                Try
                    Dim str As String = sw.ReadLine()
                    OrderResults(str, False, "0", "No")
                Catch ex As Exception
                End Try
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Expected layout is "OS|order|status|name|userid", for example "OS|123|ACTIVE|u|77". Messages
    ''' with no "|" or only one field are ignored, and any exception here is swallowed.
    ''' </summary>
    Public Sub OrderFromSOLVOVIAProcess(ByVal str As String)
        Try
            If str.Contains("|") Then
                Dim sp As String() = (str.Split(New Char() {"|"c}))
                If sp.Length > 1 Then
                    If (sp(0).ToUpper = "OS") Then
                        If sp.Length > 4 Then
                            ' The user id is the last field, so null characters and CR-LF pairs
                            ' are stripped from it before comparison.
                            Dim reem As String = sp(4).Replace(vbNullChar, "")
                            reem = reem.Replace(vbNewLine, "")
                            ' The message is skipped only when both the user id and the name
                            ' differ; a match on either one is enough to apply it.
                            If reem.Trim <> mappedUserId And sp(3).Trim <> UserName Then
                                Exit Sub
                            End If

                            ' An OS message with fewer than five fields never reaches this call.
                            ChangeOrderStatus(sp(1), sp(2))
                        End If

                    ElseIf (sp(0).ToUpper = "NEWS") Then
                        PublishNews(str)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Needs at least four fields. Field 0 is the tag the caller matched, field 1 goes to the
    ''' declared message, and field 3 is shown in both places. Fewer fields throw, which the
    ''' caller's Catch swallows.
    ''' </summary>
    Public Sub PublishNews(ByVal Str As String)
        Str = Str.Replace(vbNullChar, "")
        Str = Str.Replace(vbNewLine, "")
        Dim strsp As String() = Str.Split("|")
        Master.ShowDesktopAlert(strsp(0), strsp(3), "Info")
        Master.DeclareMsg(strsp(1), "", strsp(3), Color.Yellow)


    End Sub

    ''' <summary>
    ''' Under Option Compare Text the Case labels match any letter case, so "canceled" and
    ''' "CANCELLED" both become "Cancelled" and set the cancel ding. An unrecognised status is
    ''' written as received, minus nulls and CR-LF.
    ''' </summary>
    Public Sub ChangeOrderStatus(Orderid As String, Status As String)
        Dim dlt As String = Orderid
        Status = Status.Replace(vbNullChar, "")
        Status = Status.Replace(vbNewLine, "")
        Select Case Status
            Case "ACTIVE"
                Status = "Active"
                NeedToDingActive = True
            Case "CANCELED"
                Status = "Cancelled"
                NeedToDingCanceled = True
            Case "CANCELLED"
                Status = "Cancelled"
                NeedToDingCanceled = True
            Case "COMPLETED"
                Status = "Completed"
                NeedToDingComplted = True
            Case "REJECTED"
                Status = "Rejected"
                NeedToDingRejected = True
        End Select

        Try
            ' The lock is taken on the UltraDataGrouped object itself. Rows are matched on the
            ' whole id or the id plus "-", so "123" updates "123-1" and "123-2" but not "1234-1".
            ' ToArray takes a snapshot before any cell is assigned.
            SyncLock UltraDataGrouped
                Dim rows As Infragistics.Win.UltraWinDataSource.UltraDataRow() =
                    UltraDataGrouped.Rows.Cast(Of Object).[Select](Function(p) CType(p, Infragistics.Win.UltraWinDataSource.UltraDataRow)) _
                     .Where(Function(row) (row("OrderId").ToString = dlt OrElse row("OrderId").ToString.StartsWith(dlt & "-"))) _
                     .ToArray()

                For Each rrow In rows
                    rrow("Status") = Status
                Next
            End SyncLock
        Catch ex As Exception
        End Try


        ' Runs even when the lock block threw, so any ding flags set above are still processed.
        Me.checkDings1()

    End Sub

#End Region

    Public Sub ClearUltraDataGroupedRows()
        UltraDataGrouped.Rows.Clear()
    End Sub
    ''' <summary>
    ''' The body is empty, so calling it has no effect.
    ''' </summary>
    Private Sub AssureCallOfZeroTstamp(ByVal URL As String)
    End Sub


    Public Sub LoadOrdersFromFile(ByVal filename As String)
        ' The reader is opened outside the Try, so a missing file throws to the caller before the
        ' update event starts.
        Dim objectReader As New StreamReader(filename)
        Master.StartUpdateManagerOrderEvent()

        ' This changed is not the Static local inside UpdateOrderStatus. It only records whether
        ' this load saw an order line after the first load.
        changed = False
        Dim str As String
        Dim UpdateServerTimeStamp As String = "0"
        Try
            While objectReader.Peek() >= 0
                str = objectReader.ReadLine()
                OrderResults(str, False, UpdateServerTimeStamp, "No")
                ' InStr is 1-based, so = 1 means the line begins with "Order" in any letter case.
                ' Such lines count only after the first load has finished.
                If InStr(str, "Order", CompareMethod.Text) = 1 And Me.firstcallDone = True Then
                    changed = True
                End If
            End While
        Catch e As Exception
            Console.WriteLine(e.ToString())
        End Try

        ' The first completed load runs the one-time grid setup and sets firstcallDone, so later
        ' loads take the refresh branch instead.
        If Me.firstcallDone = False Then
            Me.firstcallDone = True
            Me.FirstCallOfManagerOrder = False
            RaiseEvent NewOrders(Nothing)
            frm.Igroup2.doafterreadingorders()
            frm.Igroup1.doafterreadingorders()
            frm.Igroup1.addHandlers()

            If Me.startedone = False Then
                Me.startedone = True
            End If
            oktogo = True

        Else
            If changed = True Then
                RaiseEvent NewOrders(Nothing)
                RaiseEvent SortManegOrder()
                RaiseEvent RefreshFiltersOnManageOrderGrids()
                Me.checkDings1()
            End If

        End If
        ' These resume and recalculation calls run after either branch. They are skipped only if
        ' something above throws outside the read loop's Try.
        frm.Igroup2.ClearData()
        frm.Igroup2.iGridgrouped.ResumeLayout()
        frm.Igroup2.iGridgrouped.ResumeRowSynchronization()
        frm.Igroup1.iGridgrouped.ResumeRowSynchronization()
        frm.Igroup1.iGridgrouped.ResumeLayout()
        frm.Igroup1.UltraCalcManagerGrouped.ReCalc()
        Master.StopUpdateManageOrderEvent1()
        objectReader.Close()

    End Sub


    Public Sub CheckOrders(Optional ByVal IsRefreshing As String = "No")
        Dim usernamesp As String
        Try
            ' While CallingForManageOrder is set, the call returns at once without fetching
            ' anything.
            If CallingForManageOrder = True Then
                Console.WriteLine("Exit Orders  coz  of  calling ")
                Return
            End If

            Dim _tmpstr2 As Object

            Try
                ' If building the URL throws, usernamesp stays Nothing. InitilizeOrderURL then
                ' throws, and the outer Catch clears the hash.
                usernamesp = CallURLOrderApi2()
            Catch ex As Exception
            End Try

            InitilizeOrderURL(usernamesp)
            _tmpstr2 = GetSKPageObjForOrders(usernamesp, False, "", 0, "", "", "", IsRefreshing)

            If IsStillProcessingAPIData = True Then

                IsStuckCount = 0
                IsStillProcessingAPIData = False
                Try
                    ' Takes the value of the seventh query parameter. For
                    ' "p?a=1&b=2&c=3&d=4&e=5&f=6&g=0&h=9", splitting on "=" puts "0&h" at index 7,
                    ' which yields "0" and forces a fresh first call.
                    Dim ts As String() = usernamesp.Split("=")
                    Dim ts1 As String = ts(7)
                    Dim ts2 As String() = ts1.Split("&")
                    If Val(ts2(0)) = 0 Then
                        TimeStamp = "0"
                        FirstCallOfManagerOrder = True
                    End If
                Catch ex As Exception
                End Try


                OrdersURLHash.Clear()
                Try
                    Logger(Name, Now(), "IsStillProcessingAPIData = True, HashTable Cleared")
                Catch ex As Exception
                End Try

            End If
        Catch ex As Exception
            Console.WriteLine("Order Calling   ")
            OrdersURLHash.Clear()
        Finally
        End Try
    End Sub


    Public Sub CallGetTriggers()
        ' GetTriggers runs on a new thread that is never joined, so this returns at once.
        Dim t As New Thread(AddressOf GetTriggers)
        t.Start()
    End Sub

    Public Sub doallchecks(ByVal userid As String, Optional force As Boolean = False)

        ' For client users, the first user id seen becomes mappedOrignalId. For other user types,
        ' it must already be set to this id or the call exits.
        If UserType = "client" Then
            If mappedOrignalId = "" Then mappedOrignalId = userid

        End If

        If mappedOrignalId <> userid Then
            Exit Sub
        End If

        doCheckBalnces(userid, force)


    End Sub

#Region "#PortFolio"
    ''' <summary>
    ''' Name and sub-user caches are keyed by the trimmed id and filled on a miss, while x.UserId
    ''' keeps the id as passed. If ReadSubUser leaves no entry for the id, the dictionary lookup
    ''' throws.
    ''' </summary>
    Public Function BulidBalance(ByVal tmpstr As String, ByVal userid As String) As userData
        Dim x As New userData()
        x.UserId = userid
        If UserIdVsUserName.ContainsKey(Trim(userid)) = True Then
            x.Username = UserIdVsUserName(Trim(userid))
        Else
            UserIdVsUserName.Add(Trim(userid), getUserName(userid, False))
            x.Username = UserIdVsUserName(Trim(userid))
        End If
        If UserIdVsUserSubNames.ContainsKey(Trim(userid)) = True Then
            x.subUsers = UserIdVsUserSubNames(Trim(userid))
        Else
            ReadSubUser(userid, False)
            x.subUsers = UserIdVsUserSubNames(Trim(userid))
        End If

        x.subUsers = UserIdVsUserSubNames(Trim(userid))
        x.Portfoilio = tmpstr
        Return x

    End Function

    Public Sub doCheckBalncesOnly(ByVal userid As String, Optional force As Boolean = False)
        ' Nothing is fetched while settings are loading.
        If Master.LoadingSetting = True Then
            Exit Sub
        End If
        Dim usdr As New userData
        Try
            usdr.UserId = userid
            ' These lookups throw for an id not yet cached, and the Catch ends the call silently.
            usdr.Username = UserIdVsUserName(Trim(userid))
            usdr.subUsers = UserIdVsUserSubNames(Trim(userid))
            Dim IDLink As String = Master.ServerPath & "/api/UserBalancesAPI.php?outputType=xml&userId=" & userid
            Master.OrderPlaced = False
            Dim _tmpstr2 As String = Master.GetSKPage(IDLink, False, "", 0, "", "", "", 10000, False, False)

            ' A numeric or very short response is treated as having no balance data, and the call
            ' exits without calling doBL.
            If IsNumeric(_tmpstr2) Then
                Exit Sub
            End If
            If _tmpstr2.Length < 10 Then
                Exit Sub
            End If


            ' The response is wrapped as "OL|userid|payload" before it is handed to doBL.
            doBL("OL|" & userid & "|" & _tmpstr2, True)

            Exit Sub
        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
End Namespace
