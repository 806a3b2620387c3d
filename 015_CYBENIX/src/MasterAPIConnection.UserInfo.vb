' Resolves user names from the server API or local caches, raises name and cash events for a user,
' tracks per-user connection counts and builds the order-list request URL. The name lookups share
' one language rule: the first name is used when Lang is "0", otherwise the second name is used if
' it is longer than two characters. getUserName2 and TryToGetDatafromCach both clear and refill
' the shared objDtCustodian table. ClearTimeStamp resets the timestamp state that CallURLOrderApi2
' reads. Option Compare Text makes string comparisons in this file case-insensitive, such as the
' UserType = "Broker" test.
Option Compare Text

Imports System.Globalization
Imports System.Text
Imports System.Threading
Imports ZalriVio

Namespace CYBENIX
Partial Public Class MasterAPIConnection
    Implements IDisposable

    ''' <summary>
    ''' Runs GetUserNameAPI on a task and then blocks on Result, so the caller still waits for the
    ''' name. An exception inside the task reaches the caller wrapped in an AggregateException.
    ''' </summary>
    Public Function getUserName(ByVal id As String, Optional ByVal force As Boolean = False) As String
        Dim UserTask As Object = Task(Of String).Factory.StartNew(Function() GetUserNameAPI(id, force))
        Return UserTask.Result
    End Function

    ''' <summary>
    ''' Expects a comma-separated reply with the first name first and the second name second. For
    ''' example, with Lang "1", the reply "John,Jean" returns "Jean", but "John,-" returns "John"
    ''' because "-" is only one character long.
    ''' </summary>
    Public Function getUserName0(ByVal id As String) As String
        Dim S As String
        Dim st As String
        S = ServerPath & "/API/UserNameAPI.php?" & "userId=" & id
        st = GetSKPage(S, False, "", 0, "", "", "", 10000, False, False)
        Dim ss() As String = st.Split(",")
        If Lang = "0" Then
            Return ss(0)
        Else
            If Len(ss(1)) > 2 Then
                Return ss(1)
            Else
                Return ss(0)
            End If
        End If
    End Function

    ''' <summary>
    ''' Asks for XML output. The reply's "custodian" table refills objDtCustodian, with id appended
    ''' to each row, and the first row of the "user" table supplies the two names.
    ''' </summary>
    Public Function getUserName2(ByVal id As String) As String
        Dim URL As String = ServerPath & "/API/UserNameAPI.php?" & "userId=" & id & "&outputType=xml"
        Dim st As String = GetSKPage(URL, False, "", 0, "", "", "", 10000, False, False)
        Dim sr As New System.IO.StringReader(st)
        Dim newDS As New DataSet
        newDS.ReadXml(sr)
        ' Clearing first means objDtCustodian holds only the custodians of the user looked up
        ' last.
        objDtCustodian.Clear()
        If newDS.Tables.Contains("custodian") Then
            For i As Integer = 0 To newDS.Tables("custodian").Rows.Count - 1
                With newDS.Tables("custodian")
                    objDtCustodian.AddDtCustodianRow(.Rows(i)(0), .Rows(i)(1), .Rows(i)(2), .Rows(i)(3), .Rows(i)(4), id)
                End With
            Next
        End If
        Dim ss() As String = {newDS.Tables("user").Rows(0).Item(0).ToString(), newDS.Tables("user").Rows(0).Item(1).ToString()}
        If Lang = "0" Then
            Return ss(0)
        Else
            If Len(ss(1)) > 2 Then
                Return ss(1)
            Else
                Return ss(0)
            End If
        End If
    End Function

    ''' <summary>
    ''' Looks for the name in the cached XML in hshUserNames first, then in UserIdVsUserName. If
    ''' neither holds the trimmed id, it returns without raising any event.
    ''' </summary>
    Public Sub TryToGetDatafromCach(ByVal id As String)
        Try
            Dim s As String
            Dim st As String
            If hshUserNames.ContainsKey(Trim(id)) Then
                st = hshUserNames(Trim(id))
                Dim sr As New System.IO.StringReader(st)
                Dim newDS As New DataSet
                Console.Write(sr.ToString)
                newDS.ReadXml(sr)
                If Lang = "0" Then
                    s = newDS.Tables("user").Rows(0).Item(0)
                Else
                    If Len(newDS.Tables("user").Rows(0).Item(1)) > 2 Then
                        s = newDS.Tables("user").Rows(0).Item(1)
                    Else
                        s = newDS.Tables("user").Rows(0).Item(0)
                    End If
                End If
            ElseIf UserIdVsUserName.ContainsKey(Trim(id)) Then
                s = UserIdVsUserName(Trim(id))
            Else
                Exit Sub
            End If
            Try
                ' The lock serializes other code that also locks objDtCustodian while the table is
                ' cleared and refilled from TriggersShared.Ds. An error here is swallowed, so the
                ' name events below still fire.
                SyncLock objDtCustodian
                    Try
                        objDtCustodian.Clear()
                        If TriggersShared.Ds.Tables.Contains("custodian") Then
                            For i As Int32 = 0 To TriggersShared.Ds.Tables("custodian").Rows.Count - 1
                                With TriggersShared.Ds.Tables("custodian")
                                    objDtCustodian.AddDtCustodianRow(.Rows(i)(0), .Rows(i)(1), .Rows(i)(2), .Rows(i)(3), .Rows(i)(4), id)

                                End With

                            Next
                            objDtCustodian.Columns(1).Caption = ("ID")
                            objDtCustodian.Columns(4).Caption = ("Name")
                            objDtCustodian.Columns(3).Caption = ("Name")

                            ' Hidden columns are left out of the table's XML output. Lang 0 hides
                            ' column 4 and keeps column 3; any other value hides column 3 and
                            ' keeps column 4.
                            objDtCustodian.Columns(0).ColumnMapping = MappingType.Hidden
                            objDtCustodian.Columns(2).ColumnMapping = MappingType.Hidden
                            objDtCustodian.Columns(5).ColumnMapping = MappingType.Hidden
                            If Lang = 0 Then
                                objDtCustodian.Columns(4).ColumnMapping = MappingType.Hidden
                            Else

                                objDtCustodian.Columns(3).ColumnMapping = MappingType.Hidden
                            End If


                        End If

                    Catch ee As Exception

                    End Try
                End SyncLock
            Catch e As Exception

            End Try

            ' Storing the resolved name means a later call for the same id, if it misses
            ' hshUserNames, can still find the name in UserIdVsUserName.
            If Not UserIdVsUserName.ContainsKey(Trim(id)) Then
                UserIdVsUserName.Add(Trim(id), s)

            End If
            Dim ds As String
            ' Prefers the sub-user list in UserIdVsUserSubNames and falls back to hshDs for the
            ' same trimmed id.
            If ModAll.UserIdVsUserSubNames.ContainsKey(Trim(id)) Then

                ds = UserIdVsUserSubNames(Trim(id))
            Else
                ds = hshDs(Trim(id))

            End If

            Dim caShDs As userData
            caShDs.UserId = id
            caShDs.subUsers = ds
            caShDs.Portfoilio = ""
            caShDs.Balnce = ""
            caShDs.Username = s

            ' NameReady fires first, then Cashready with a new, empty cash table. Portfolio and
            ' balance are sent as empty strings.
            RaiseEvent NameReady(caShDs)
            RaiseEvent Cashready(caShDs.UserId, caShDs.Username, New DsObjects.DtCashNewDataTable)

            ' Pumps pending window messages so that UI handlers of these events can repaint before
            ' the call returns.
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Starts GetUserInfoAPI on a background task and returns at once, without waiting for the
    ''' result.
    ''' </summary>
    Public Sub GetUserInfo(ByVal UserId As Object, Optional ByVal Force As Boolean = False)

        Dim UserInfoTask As Object = Task.Factory.StartNew(Sub() GetUserInfoAPI(UserId))


    End Sub

#Region "Check For no of Connections for user "
    ''' <summary>
    ''' For each user row with a positive NoOfConnections, whose entry in Master.UserActive is also
    ''' positive, the user's checks are run and TimeToLiveBP is reset to "0". A failing row is
    ''' skipped and the loop moves on to the next row.
    ''' </summary>
    Public Sub checkBalnces()
        Try

            For Each dr As DataRow In Master.ObjDsAll.dtUserName.Rows
                Try
                    If Val(dr.Item("NoOfConnections")) > 0 Then
                        If Val(Master.UserActive(Trim(dr(0).ToString))) > 0 Then
                            doUpdatUser(dr(0))
                            dr("TimeToLiveBP") = "0"
                        End If
                    End If

                Catch ex As Exception

                Finally
                    ' Runs for every row, including failed ones, so oldTime ends up as the timer
                    ' value after the last row.
                    oldTime = DateAndTime.Timer
                End Try
            Next

        Catch ex As Exception
            Master.Logger("Check balance's ", Now, ex.ToString())
        End Try
    End Sub
#End Region
    Public Sub discUser(Userid As String)
        Try
            Dim dr() As DataRow

            ' The id is placed in the filter without quotes, so it is compared as a number. With
            ' no matching row, dr(0) throws, and the error is swallowed.
            dr = Master.ObjDsAll.dtUserName.Select("UserId = " & Userid)
            ' A stored count of "3" becomes "2". The count is not kept from going below zero.
            dr(0)("NoOfConnections") = CStr(Val(dr(0)("NoOfConnections")) - 1)
        Catch ex As Exception

        End Try
    End Sub
#Region "Chek connaction for user"
    Sub doUpdatUser(ByVal userid As Object)

        doallchecks(userid, False)

    End Sub
#End Region

    ''' <summary>
    ''' With timesArray emptied, the next CallURLOrderApi2 sends TimeStamp, which is now "0".
    ''' </summary>
    Public Sub ClearTimeStamp()
        timesArray.Clear()
        TimeStamp = "0"
        FirstCallOfManagerOrder = True
    End Sub

    Public Function CallURLOrderApi2() As String
        ' Brokers limited to their own orders and customers get the filtered URL builder instead.
        ' After the On Error line, any failing statement is skipped.
        If UserType = "Broker" AndAlso ShowOnlyMyOrdersAndCustomers = True Then
            Return CallURLOrderApi2_Filtered()
        End If
        On Error Resume Next

        Dim culFromRegion As CultureInfo
        culFromRegion = New CultureInfo("en-GB", False)
        ' The modified copy becomes the current thread's culture, so later dates on this thread
        ' are formatted and parsed as dd/MM/yyyy.
        Dim cloned As CultureInfo = DirectCast(culFromRegion.Clone(), CultureInfo)
        cloned.DateTimeFormat().AMDesignator = "a.m."
        cloned.DateTimeFormat().DateSeparator = "/"
        cloned.DateTimeFormat().ShortDatePattern = "dd/MM/yyyy"
        cloned.NumberFormat().CurrencySymbol = "$"
        cloned.NumberFormat().NumberDecimalDigits = 4

        Thread.CurrentThread.CurrentCulture = cloned

        Dim strURL As New StringBuilder
        strURL.Append(ServerPath).Append("/API/OrdersListAPI2.php?")
        ' Start and end both default to the server date, so the URL normally asks for a single
        ' day.
        FirstDate = frm.ServerTime
        EndDate = FirstDate

        Dim dateArr() As String = Split(FirstDate, "/")
        If LoadHugeNumberOFRowsInManageOrders Then
            ' Counts back from the local clock. For example, with NumberOfDaysToLoadHugeData = 30,
            ' the start date is 30 days before today.
            Dim newstartdate2 As Date = Now.AddDays(NumberOfDaysToLoadHugeData * -1)

            strURL.Append("startDay=").Append(newstartdate2.Day).Append("&")
            strURL.Append("startMonth=").Append(newstartdate2.Month).Append("&")
            strURL.Append("startYear=").Append(newstartdate2.Year).Append("&")
        Else
            strURL.Append("startDay=").Append(FirstDate.Day).Append("&")
            strURL.Append("startMonth=").Append(FirstDate.Month).Append("&")
            strURL.Append("startYear=").Append(FirstDate.Year).Append("&")
        End If
        dateArr = Split(EndDate, "/")

        strURL.Append("endDay=").Append(EndDate.Day).Append("&")
        strURL.Append("endMonth=").Append(EndDate.Month).Append("&")
        strURL.Append("endYear=").Append(EndDate.Year).Append("&")

        ' Queued timestamps are used only once at least three are waiting. For example, with three
        ' queued, the oldest is sent and removed, leaving two, so the next call falls back to
        ' TimeStamp.
        If timesArray.Count < 3 Then
            strURL.Append("timeStamp=").Append(TimeStamp).Append("&")
        Else
            strURL.Append("timeStamp=").Append(timesArray.Item(0)).Append("&")
            timesArray.RemoveAt(0)
        End If

        ' Requests every order status: rejected, cancelled, expired, completed, pending and
        ' suspended.
        strURL.Append("rejected=true").Append("&")
        strURL.Append("cancelled=true").Append("&")
        strURL.Append("expired=true").Append("&")
        strURL.Append("completed=true").Append("&")
        strURL.Append("allPending=true")
        strURL.Append("&allSuspended=true")

        Return (strURL.ToString())
    End Function

End Class
End Namespace
