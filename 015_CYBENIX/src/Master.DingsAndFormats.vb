' Part of module Master: plays alert sounds for multi-orders, asks the server for the customers
' behind them, publishes the current orders into one memory-mapped file per symbol, sends basket
' orders to market, reacts to CodeWrapping messages from frmclient, and supplies number-format and
' rounding helpers. CheckForMultiOrdersChanges finds new cancel requests and new parent orders,
' then calls MakeSoundIfNeeded, which raises CheckForMultiOrdersDings so that PlayMultiOrdersDings
' plays one sound per flag. Option Compare Text makes every string comparison here
' case-insensitive, including "CXL Req", "NONE", "GETALLORDERS", the "CUIDMDP" prefix and the
' ticker lookups inside lambdas.
Option Compare Text

Imports System.ComponentModel
Imports System.IO
Imports System.IO.MemoryMappedFiles
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Threading


Namespace CYBENIX
Partial Module Master

    ''' <summary>
    ''' Subscribes PlayMultiOrdersDings only on the first call, guarded by SoundHanderAdded. The
    ''' first call of all raises nothing, because FirstRun is still True then. The cancel and modify
    ''' flags are read from the module fields, and only the new-parent flag comes from the argument.
    ''' </summary>
    Private Sub MakeSoundIfNeeded(HasNewParentOrderToAlert As Boolean)
        If Not SoundHanderAdded Then
            SoundHanderAdded = True
            ' Removing before adding keeps the handler attached at most once, so one raised event
            ' never plays a sound twice.
            RemoveHandler CheckForMultiOrdersDings, AddressOf PlayMultiOrdersDings
            AddHandler CheckForMultiOrdersDings, AddressOf PlayMultiOrdersDings
        End If
        If FirstRun = False Then
            RaiseEvent CheckForMultiOrdersDings(MultiOrdersHasNewCancelRequest, HasNewParentOrderToAlert, MultiOrdersHasNewModifyRequest)
        End If

        FirstRun = False

    End Sub

    ''' <summary>
    ''' Collects the order IDs whose value is 0, joins them with commas and marks each one as 1
    ''' before posting, so a later call will not request them again, even if this post fails. For
    ''' example, keys A→0, B→1 and C→0 send "A,C". Each returned ID is added to
    ''' ListOfMultiOrdersCustomers unless the list already holds it or
    ''' CurrentListOfCustomersToFilter contains it.
    ''' </summary>
    Public Sub GetMultiOrdersCustomers()
        Try

            Dim fields As New Dictionary(Of String, String)

            Dim OrdersIDs As String = ""
            Dim FieldColon As String = ""

            Dim OrderIDList As New List(Of String)
            If MultiOrdersIDsWithMultiCustomers.Count > 0 Then
                For Each o As String In MultiOrdersIDsWithMultiCustomers.Keys
                    If MultiOrdersIDsWithMultiCustomers(o) = 0 Then
                        OrdersIDs = OrdersIDs & FieldColon & o
                        FieldColon = ","
                        OrderIDList.Add(o)
                    End If
                Next
            End If

            ' The marking runs in its own loop after the enumeration of Keys has finished.
            For Each o As String In OrderIDList
                If MultiOrdersIDsWithMultiCustomers.ContainsKey(o) Then MultiOrdersIDsWithMultiCustomers(o) = 1
            Next

            If OrdersIDs.Length > 0 Then
                fields.Add("orders", OrdersIDs)
                ' The post and the adds run under a lock on the list itself, so other code that
                ' locks ListOfMultiOrdersCustomers waits until the reply has been merged.
                SyncLock ListOfMultiOrdersCustomers

                    Dim DaResult As String = PostSKPage(ServerPath.ToString & "/API/GetCustomerIDsFromConcealedMultiOrdersAPI.php", fields)

                    If DaResult IsNot Nothing Then
                        Dim IDsList As String() = DaResult.Split(",")
                        For Each id As String In IDsList
                            If Not ListOfMultiOrdersCustomers.Contains(id) Then
                                If Not objMasterAPIConnection.CurrentListOfCustomersToFilter.Contains(id) Then ListOfMultiOrdersCustomers.Add(id)
                            End If
                        Next
                    End If
                End SyncLock
            End If
            ' The flag is set whenever the list holds anything, even if this call added nothing.
            If ListOfMultiOrdersCustomers.Count > 0 Then
                UpdateMultiOrderCustomerOrders = True
            End If
        Catch ex As Exception
            Logger("GetMultiOrdersCustomers() ", Now, ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Compares a copy of MultiOrdersListDS with MultiOrdersWithCXLReq and OldMultiOrders to decide
    ''' which alerts to raise. An order counts as a new parent order only if it is missing from
    ''' OldMultiOrders, is not locked ("NONE"), was not placed by tmpUserID and has never been
    ''' recorded in AllParentOrdersID. Because every ID is then recorded there, each order can
    ''' trigger that alert at most once. Both comparison sets are emptied at the end of each pass.
    ''' </summary>
    Private Sub CheckForMultiOrdersChanges()

        Try
            Dim MultiOrdersList = (From item In MultiOrdersListDS
                        Select item).ToList

            Dim HasNewCancelRequest As Boolean = False
            Dim HasNewParentOrder As Boolean = False

            For Each o As CYBENIX.MultiOrders In MultiOrdersList
                ' Not short-circuiting: And evaluates both sides on every order.
                If Not MultiOrdersWithCXLReq.Contains(o.ID) And o.CXLReq = "CXL Req" Then
                    HasNewCancelRequest = True
                End If
                If Not OldMultiOrders.Contains(o.ID) Then
                    ' AllParentOrdersID is checked here before the add below, so an order seen for
                    ' the first time still qualifies in this pass.
                    If o.LockedBy.ToUpper = "NONE" And o.BrokerID <> tmpUserID.ToString And Not AllParentOrdersID.ContainsKey(o.ID) Then HasNewParentOrder = True
                End If
                ' Any failure while recording the ID is swallowed so that the loop goes on.
                Try
                    If Not AllParentOrdersID.ContainsKey(o.ID) Then
                        AllParentOrdersID.Add(o.ID, o.ID)
                    End If
                Catch ex As Exception

                End Try
            Next
            ' Handed over through a module field, because MakeSoundIfNeeded raises the event with
            ' MultiOrdersHasNewCancelRequest and not with a parameter.
            MultiOrdersHasNewCancelRequest = HasNewCancelRequest
            MakeSoundIfNeeded(HasNewParentOrder)
            MultiOrdersWithCXLReq.Clear()
            OldMultiOrders.Clear()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each true flag plays its own sound in turn, so one call can play up to three. Errors are
    ''' swallowed, so a failed sound never reaches the code that raised the event.
    ''' </summary>
    Private Sub PlayMultiOrdersDings(ByVal HasNewCancelRequest As Boolean, ByVal HasNewParentOrder As Boolean, ByVal HasNewMadifyRequest As Boolean)
        Try
            If HasNewCancelRequest Then
                playSounds.PlaySound2("Sounds\cancel_parent_order.wav", 0, 1)
            End If
            If HasNewParentOrder Then
                playSounds.PlaySound2("Sounds\new_parent_order.wav", 0, 1)
            End If
            If HasNewMadifyRequest Then
                playSounds.PlaySound2("Sounds\Modify_Parent_Order_Request.wav", 0, 1)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Publishes the current orders into one memory-mapped file per symbol, named
    ''' "Local\&lt;symbol&gt;", holding that symbol's orders as the serialized bytes of a List(Of
    ''' ZalriVio.Orders).
    ''' </summary>
    Public Sub createMemoryOrdersFiles()

        ' Returns at once while an earlier call has not yet cleared the flag.
        If createInProgress Then Exit Sub

        createInProgress = True

        ' Publishes at most once every 10 seconds. For example, with ordertime at 12:00:00 and Now
        ' at 12:00:07, the difference is 7, so the call clears the guard and leaves.
        If DateDiff(DateInterval.Second, ordertime, Now, FirstDayOfWeek.Friday, FirstWeekOfYear.System) < 10 Then
            createInProgress = False
            Exit Sub
        End If
        ordertime = Now
        Try

            ' Takes a copy of OrderList, so that the grouping works on a snapshot.
            Dim t As New List(Of ZalriVio.Orders)
            t.AddRange(objMasterAPIConnection.OrderList)

            ' Typed As Object, so ii.OrdersFiles below is resolved by late binding at run time.
            Dim gq2 As Object = (From items In t
                            Group By Symbol = items.Symbol
                               Into OrdersFiles = Group)

            For Each ii In gq2


                Dim ord As New List(Of ZalriVio.Orders)
                For Each iiii As ZalriVio.Orders In ii.OrdersFiles
                    ord.Add(iiii)
                Next

                Console.WriteLine(ord.Count)
                ' Guards ord(0), which names the symbol and the file.
                If ord.Count > 0 Then

                    Dim t2 As Byte() = ObjectToByteArray(ord)

                    Dim f As New BinaryFormatter
                    Dim mmfs As New MemoryMappedFileSecurity
                    ' Grants the current Windows user full control of the mapping.
                    mmfs.AddAccessRule(New AccessRule(Of MemoryMappedFileRights)(WindowsIdentity.GetCurrent().User, MemoryMappedFileRights.FullControl, AccessControlType.Allow))

                    ' The new mapping is opened while the old handle is still alive, so the name
                    ' "Local\<symbol>" never stops existing between disposing the old one and
                    ' opening the new one. The capacity is fixed at 2036288 bytes; if a serialized
                    ' list is larger, WriteArray throws, and the outer Catch swallows the error
                    ' and skips the symbols that remain.
                    If FileOrders.ContainsKey(ord(0).Symbol) Then
                        Dim OldFileOrder As MemoryMappedFile = FileOrders(ord(0).Symbol)
                        FileOrders(ord(0).Symbol) = MemoryMappedFile.CreateOrOpen("Local\" & ord(0).Symbol, 2036288, MemoryMappedFileAccess.ReadWriteExecute, MemoryMappedFileOptions.None, mmfs, HandleInheritability.Inheritable)
                        OldFileOrder.Dispose()
                    Else
                        ' CreateNew throws if the name already exists in this session, and the
                        ' outer Catch then skips the remaining symbols.
                        FileOrders.Add(ord(0).Symbol, MemoryMappedFile.CreateNew("Local\" & ord(0).Symbol, 2036288, MemoryMappedFileAccess.ReadWriteExecute, MemoryMappedFileOptions.None, mmfs, HandleInheritability.Inheritable))
                    End If

                    Dim mmfs0 As MemoryMappedFileSecurity = FileOrders(ord(0).Symbol).GetAccessControl()
                    Using ma As MemoryMappedViewAccessor = FileOrders(ord(0).Symbol).CreateViewAccessor()
                        ' No length is written, and any bytes past t2.Length keep what an earlier,
                        ' longer write left behind.
                        ma.WriteArray(0, t2, 0, t2.Length)
                    End Using

                End If
            Next

        Catch ex As Exception
        End Try
        ' Reached even after a swallowed exception, so a failed publish does not block later
        ' calls.
        createInProgress = False


    End Sub
    ''' <summary>
    ''' Posts the order IDs with action "sendToMarket" on a thread-pool task, and the returned task
    ''' completes with the server's reply string.
    ''' </summary>
    Public Function ReleaseBasketOrders(OrderIds As String) As Task(Of String)

        Dim fields As New Dictionary(Of String, String)

        fields.Add("orderIds", OrderIds)
        fields.Add("action", "sendToMarket")
        Dim tcs As New TaskCompletionSource(Of String)()
        Task.Factory.StartNew(Sub()
                                  tcs.SetResult(PostSKPage(ServerPath.ToString & "/API/ReleaseBasketOrdersAPI.php", fields))
                              End Sub)

        Return tcs.Task

    End Function
    ''' <summary>
    ''' Handles three kinds of messages. "CUIDMDP|id" starts userchanged on a new thread with the
    ''' second field. "GETALLORDERS" returns at once. Otherwise, unless isme is set, an
    ''' "@"-separated broadcast "r@g@b@x@y@senderId" is passed on with its colour; for example,
    ''' "255@0@0@a@b@7" with myid 3 sends red together with a, b and 7.
    ''' </summary>
    Private Sub frmclient_CodeWrapping(name As String) Handles frmclient.CodeWrapping

        Try
            If Strings.Left(name, 7) = "CUIDMDP" Then
                Console.WriteLine(name)
                Dim ss2() As String = name.Split("|")
                Dim t2 As New Thread(New ParameterizedThreadStart(AddressOf userchanged))
                ' A message with no "|" throws on ss2(1), and the Catch drops it.
                t2.Start(ss2(1))
            End If
        Catch ex As Exception

        End Try


        If name = "GETALLORDERS" Then
            Try
            Catch ex As Exception
            End Try
            ' Returns before isme is reset, so the flag stays set for the next message.
            Return
        End If


        If Not isme Then
            Try

                Dim ss() As String = name.Split("@")
                ' A message with three to five fields throws on the higher indexes, and the Catch
                ' drops it.
                If ss.Length > 2 Then
                    ' Ignores broadcasts that carry this client's own id, again without resetting
                    ' isme.
                    If CInt(ss(5)) = myid Then Return
                    ' The alpha is 0, and the RGB strings are converted implicitly; text that is
                    ' not a number throws and is dropped.
                    Dim mycolor As Color = Color.FromArgb(0, ss(0), ss(1), ss(2))
                    startBroadCastintintirnally(mycolor, ss(3), ss(4), ss(5))
                End If
            Catch ex As Exception

            End Try
        End If

        ' isme suppresses only the first message that reaches this point after it was set.
        isme = False

    End Sub

    ''' <summary>
    ''' Returns 10^Num as a scale factor for 0 to 12, for example 3 → 1000. Any other value matches
    ''' no Case and returns the Long default of 0.
    ''' </summary>
    Public Function DecimalsToRound(Num As Integer) As Long

        Try
            Select Case Num
                Case 0
                    Return 1
                Case 1
                    Return 10
                Case 2
                    Return 100
                Case 3
                    Return 1000
                Case 4
                    Return 10000
                Case 5
                    Return 100000
                Case 6
                    Return 1000000
                Case 7
                    Return 10000000
                Case 8
                    Return 100000000
                Case 9
                    Return 1000000000
                Case 10
                    Return 10000000000
                Case 11
                    Return 100000000000
                Case 12
                    Return 1000000000000
            End Select
        Catch ex As Exception
            Return 1
        End Try

    End Function
    ''' <summary>
    ''' Returns the TickerID of the first ticker whose symbol and market symbol both match, or 0 if
    ''' there is none or an error occurs.
    ''' </summary>
    Public Function GetTickerIDFromMyTickers(Symbol As String, MarketSymbol As String) As Integer
        Try
            Dim myMatch As ZalriVio.Tickers = MyTickers.Where(Function(t) t.Symbol = Symbol And t.MarketSymbol = MarketSymbol).FirstOrDefault

            If IsNothing(myMatch) = False Then
                Return myMatch.TickerID
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Maps ticker → SecurityID → the DtSecurity_Types row whose Sec_Type_id matches, and returns
    ''' that row's column 1 as the decimal count. An unknown ticker looks up Sec_Type_id 0, and a
    ''' missing row gives 0.
    ''' </summary>
    Public Function GetQtyDecimal(TickerID As Integer) As Integer
        Try
            Dim myMatch As ZalriVio.Tickers = MyTickers.Where(Function(t) t.TickerID = TickerID).FirstOrDefault
            Dim SecurityID As Integer
            If IsNothing(myMatch) = False Then
                SecurityID = myMatch.SecurityID
            Else
                SecurityID = 0
            End If
            Dim DtSecurityRow = ObjDsAll.DtSecurity_Types.Select("Sec_Type_id='" & SecurityID.ToString & "'").FirstOrDefault
            If IsNothing(DtSecurityRow) = False Then
                Return DtSecurityRow(1)
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the quantity format registered for the ticker's security type. The fallback "#,#"
    ''' shows grouped whole numbers, and with it a value of 0 formats as an empty string.
    ''' </summary>
    Public Function GetQtyDecimalFormatString(TickID As Integer) As String
        Try
            Dim myMatch As ZalriVio.Tickers = MyTickers.Where(Function(t) t.TickerID = TickID).FirstOrDefault
            If IsNothing(myMatch) = False Then
                Dim SecType As Integer = myMatch.SecurityID
                If SecurityTypeVSQtyFormtString.ContainsKey(SecType) Then
                    Return SecurityTypeVSQtyFormtString(SecType)
                Else
                    Return "#,#"
                End If
            Else
                Return "#,#"
            End If
        Catch ex As Exception
            Return "#,#"
        End Try
    End Function


    ''' <summary>
    ''' For 2 to 15 decimals, the pattern keeps one fixed decimal and makes the rest optional; for
    ''' example, 3 → "#,#0.0##" formats 1.5 as "1.5" and 1.23456 as "1.235". A count outside 0 to 18
    ''' gives "#,#0".
    ''' </summary>
    Public Function FormatSmartly(Decimals As Integer) As String
        Dim RDec As String = "#,#0"
        Select Case Decimals
            Case 0
                RDec = "#,#0"
            Case 1
                RDec = "#,0.0"
            Case 2
                RDec = "#,#0.0#"
            Case 3
                RDec = "#,#0.0##"
            Case 4
                RDec = "#,#0.0###"
            Case 5
                RDec = "#,#0.0####"
            Case 6
                RDec = "#,#0.0#####"
            Case 7
                RDec = "#,#0.0######"
            Case 8
                RDec = "#,#0.0#######"
            Case 9
                RDec = "#,#0.0########"
            Case 10
                RDec = "#,#0.0#########"
            Case 11
                RDec = "#,#0.0##########"
            Case 12
                RDec = "#,#0.0###########"
            Case 13
                RDec = "#,#0.0############"
            Case 14
                RDec = "#,#0.0#############"
            Case 15
                RDec = "#,#0.0##############"
            Case 16
                RDec = "#,#0.0################"
            Case 17
                RDec = "#,#0.0#################"
            Case 18
                RDec = "#,#0.0##################"
        End Select
        Return RDec
    End Function
    ''' <summary>
    ''' Every decimal is optional, so trailing zeros and even the decimal point disappear; for
    ''' example, 2 → "#,#0.##" formats 2.0 as "2" and 1.256 as "1.26".
    ''' </summary>
    Public Function FormatSmartly2(Decimals As Integer) As String
        Dim RDec As String = "#,#0"
        Select Case Decimals
            Case 0
                RDec = "#,#0"
            Case 1
                RDec = "#,0.#"
            Case 2
                RDec = "#,#0.##"
            Case 3
                RDec = "#,#0.###"
            Case 4
                RDec = "#,#0.####"
            Case 5
                RDec = "#,#0.#####"
            Case 6
                RDec = "#,#0.######"
            Case 7
                RDec = "#,#0.#######"
            Case 8
                RDec = "#,#0.########"
            Case 9
                RDec = "#,#0.#########"
            Case 10
                RDec = "#,#0.##########"
            Case 11
                RDec = "#,#0.###########"
            Case 12
                RDec = "#,#0.############"
            Case 13
                RDec = "#,#0.#############"
            Case 14
                RDec = "#,#0.##############"
            Case 15
                RDec = "#,#0.###############"
            Case 16
                RDec = "#,#0.#################"
            Case 17
                RDec = "#,#0.##################"
            Case 18
                RDec = "#,#0.###################"
        End Select
        Return RDec
    End Function

    ''' <summary>
    ''' BidAskFormat always shows exactly the given number of decimals, while the summary format
    ''' shows at least two and makes the rest optional. For example, with precision 3, 1.5 becomes
    ''' "1.500" for bid/ask and "1.50" in the summary. As a side effect, the call also overwrites
    ''' the module's MainBidAskFormatString. A precision of 0 or less, or above 16, takes the
    ''' 18-decimal Case Else.
    ''' </summary>
    Public Function FixSummaryFormat(precision As Integer) As StringsFormats
        Dim r As StringsFormats
        Try
            Select Case precision
                Case 1
                    r.BidAskFormat = "#,##0.0"
                    r.SummaryFormatStringFormat = "{0:#,##0.00}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 2
                    r.BidAskFormat = "#,##0.00"
                    r.SummaryFormatStringFormat = "{0:#,##0.00#}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 3
                    r.BidAskFormat = "#,##0.000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00##}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 4
                    r.BidAskFormat = "#,##0.0000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00###}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 5
                    r.BidAskFormat = "#,##0.00000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00####}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 6
                    r.BidAskFormat = "#,##0.000000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00#####}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 7
                    r.BidAskFormat = "#,##0.0000000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00######}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 8
                    r.BidAskFormat = "#,##0.00000000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00#######}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 9
                    r.BidAskFormat = "#,##0.000000000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00########}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 10
                    r.BidAskFormat = "#,##0.0000000000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00#########}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 11
                    r.BidAskFormat = "#,##0.00000000000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00#########}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 12
                    r.BidAskFormat = "#,##0.000000000000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00###########}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 13
                    r.BidAskFormat = "#,##0.0000000000000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00############}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 14
                    r.BidAskFormat = "#,##0.00000000000000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00#############}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 15
                    r.BidAskFormat = "#,##0.000000000000000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00##############}"
                    MainBidAskFormatString = r.BidAskFormat
                Case 16
                    r.BidAskFormat = "#,##0.0000000000000000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00###############}"
                    MainBidAskFormatString = r.BidAskFormat
                Case Else
                    r.BidAskFormat = "#,##0.000000000000000000"
                    r.SummaryFormatStringFormat = "{0:#,##0.00#################}"
                    MainBidAskFormatString = r.BidAskFormat

            End Select

        Catch ex As Exception
            r.BidAskFormat = "#,##0.00######"
            r.SummaryFormatStringFormat = "{0:#,##0.00#######}"
            MainBidAskFormatString = r.BidAskFormat
        End Try
        Return r


    End Function
    ''' <summary>
    ''' Drops digits beyond the given precision instead of rounding: 1.239 with 2 becomes 123.9 →
    ''' 123 → 1.23, and -1.239 becomes -1.23, because Truncate moves toward zero. A precision above
    ''' 28 makes CDec overflow, since 10^29 exceeds the Decimal range.
    ''' </summary>
    Public Function TruncateDecimal(ByVal value As Decimal, ByVal precision As Integer) As Decimal
        Dim [step] As Decimal = CDec(Math.Pow(10, precision))
        Dim tmp As Decimal = Math.Truncate([step] * value)
        Return tmp / [step]
    End Function
End Module
End Namespace
