' Builds the query URL for the orders list API and keeps the per-customer filter state that
' decides which customers' orders it asks for. CallURLOrderApi2_Filtered sets the thread culture
' and adds the date range from server time. It then chooses either a timestamp-zero call, when
' customers are queued for a full reload, or an incremental call using a stored timestamp. Last it
' adds the customer ID CSV. GetListOfCustomersFilterOn finds customers shown in open trade windows
' and queues unseen ones for a timestamp-zero call on a later build.
' ForceRefreshingOrdersOnFilterForCustomer clears the shared lists and timestamps, then reruns the
' manage-orders refresh.
Option Compare Text

Imports System.Globalization
Imports System.Text
Imports System.Windows.Forms
Imports Newtonsoft.Json

Namespace CYBENIX
Partial Public Class MasterAPIConnection
    Implements IDisposable

    Public Function CallURLOrderApi2_Filtered() As String

        ' Any statement that raises an error is skipped and execution continues, so the URL is
        ' still returned, built from whatever steps succeeded.
        On Error Resume Next

        ' Replaces the current thread's culture. All later formatting and parsing on this thread,
        ' during and after this call, use dd/MM/yyyy dates and four number decimals.
        Dim oCI = New CultureInfo("en-GB", False)
        Dim myDTFI As CultureInfo = CType(oCI.Clone(), CultureInfo)
        myDTFI.DateTimeFormat.AMDesignator = "a.m."
        myDTFI.DateTimeFormat.DateSeparator = "/"
        myDTFI.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        myDTFI.NumberFormat.CurrencySymbol = "$"
        myDTFI.NumberFormat.NumberDecimalDigits = 4
        System.Threading.Thread.CurrentThread.CurrentCulture = myDTFI

        Dim mytext As New StringBuilder
        mytext.Append(Master.ServerPath).Append("/API/OrdersListAPI2.php?")

        ' Start and end are both the server time, so the request covers a single day. Day, month
        ' and year are appended as unpadded integers.
        Dim FirstDate = Master.frm.ServerTime
        Master.FirstDate = FirstDate

        Dim EndDate = Master.FirstDate
        Master.EndDate = EndDate


        Dim DatesParts
        DatesParts = Split(Master.FirstDate, "/")

        mytext.Append("startDay=").Append(Master.FirstDate.Day) _
            .Append("&")
        mytext.Append("startMonth=").Append(Master.FirstDate.Month) _
            .Append("&")
        mytext.Append("startYear=").Append(Master.FirstDate.Year) _
            .Append("&")


        DatesParts = Split(Master.EndDate, "/")

        mytext.Append("endDay=").Append(Master.EndDate.Day) _
            .Append("&")
        mytext.Append("endMonth=").Append(Master.EndDate.Month) _
            .Append("&")
        mytext.Append("endYear=").Append(Master.EndDate.Year) _
            .Append("&")

        '==========================================Filter Stuff==========================================================

        If CustomerIdsToForceTimestampZero.Count > 0 Then 'Get a list of clients that we need to get a TStamp=0 for a fresh chart.

            ' Each queued ID not already pending is added once and gets a counter of 2 in
            ' TempListOfCustomersToFilter. Duplicates are skipped. Setting the flag forces the
            ' timestamp-zero branch below.
            For Each t In CustomerIdsToForceTimestampZero

                If Not NewCustomersToGetTstampZero.Contains(t) Then
                    NewCustomersToGetTstampZero.Add(t)
                    If Not TempListOfCustomersToFilter.ContainsKey(t) Then TempListOfCustomersToFilter.Add(t, 2)
                End If
            Next
            ForceRefreshToFilterOnCustomer = True
        End If

        ' The timestamp-zero branch runs when new customers are pending with the flag set, or when
        ' a multi-order customer update is pending with a non-empty list.
        If (ForceRefreshToFilterOnCustomer And NewCustomersToGetTstampZero.Count > 0) Or (Master.UpdateMultiOrderCustomerOrders And Master.ListOfMultiOrdersCustomers.Count > 0) Then     'Refresh call with TStamp=0 - only for new customers added to the list, to get their full data refresh.
            If ForceRefreshToFilterOnCustomer And NewCustomersToGetTstampZero.Count > 0 Then     'This call is forced for new customers added into the list to reset their data on the chart.
                ' Drops only the newest queued timestamp, the last element. The multi-order case
                ' below clears the whole queue.
                If Master.timesArray.Count >= 1 Then Master.timesArray.RemoveAt(Master.timesArray.Count - 1)
                mytext.Append("timeStamp=0&")
                IsTStampZeroCall = True
                firstcallDone = False
            End If

            If Master.UpdateMultiOrderCustomerOrders And Master.ListOfMultiOrdersCustomers.Count > 0 Then
                Master.timesArray.Clear()
                mytext.Append("timeStamp=0&")
                IsTStampZeroCall = True
                firstcallDone = False
            End If

        Else     'Normal refresh call with no TStamp=0
            ' An incremental call uses Master.TimeStamp while fewer than three timestamps are
            ' queued. Otherwise it takes the oldest one and removes it. Example: with t1, t2, t3
            ' queued, this call sends t1 and leaves t2, t3, so the next call has two and falls
            ' back to Master.TimeStamp.
            If Master.timesArray.Count < 3 Then
                mytext.Append("timeStamp=").Append(Master.TimeStamp).Append("&")
            Else
                mytext.Append("timeStamp=").Append(Master.timesArray.Item(0)).Append("&")
                Master.timesArray.RemoveAt(0)
            End If
            IsTStampZeroCall = False
        End If

        ' Every status flag is sent as true, so these parameters exclude no order status.
        mytext.Append("rejected=true").Append("&")
        mytext.Append("cancelled=true").Append("&")
        mytext.Append("expired=true").Append("&")
        mytext.Append("completed=true").Append("&")
        mytext.Append("allPending=true")

        mytext.Append("&allSuspended=true")

        Dim ShowMyOrdersAndCustomersCSV As String = ""


        ' Same test as above; nothing between them changes these flags, so the same branch is
        ' taken.
        If (ForceRefreshToFilterOnCustomer And NewCustomersToGetTstampZero.Count > 0) Or (Master.UpdateMultiOrderCustomerOrders And Master.ListOfMultiOrdersCustomers.Count > 0) Then     'Refresh call with TStamp=0 - only for new customers added to the list, to get their full data refresh.
            If ForceRefreshToFilterOnCustomer And NewCustomersToGetTstampZero.Count > 0 Then     'This call is forced for new customers added into the list to reset their data on the chart.

                ' temp starts empty and becomes a comma after the first ID, so the CSV has no
                ' leading comma. For example, new customers A and B give "A,B".
                Dim temp As String = ""
                For Each x In NewCustomersToGetTstampZero
                    If Not CurrentListOfCustomersToFilter.Contains(x) Then CurrentListOfCustomersToFilter.Add(x)
                    ' Records each customer that is included in a timestamp-zero request.
                    If Not CustomerIDsDidNotGetActualTStampZeroCall.Contains(x) And IsTStampZeroCall Then CustomerIDsDidNotGetActualTStampZeroCall.Add(x)
                    ShowMyOrdersAndCustomersCSV &= temp & x
                    temp = ","
                Next


                ' Iterates a copy of the keys because the loop changes dictionary values, which
                ' can invalidate an enumerator over the live dictionary.
                For Each x In TempListOfCustomersToFilter.Keys.ToList()

                    ' A counter of 2 drops to 1, marking that the customer has now been part of
                    ' one timestamp-zero request.
                    If TempListOfCustomersToFilter.Item(x) = 2 Then TempListOfCustomersToFilter.Item(x) -= 1

                    ' Also appends pending keys that are in neither the new list nor the current
                    ' filter list.
                    If Not NewCustomersToGetTstampZero.Contains(x) And Not CurrentListOfCustomersToFilter.Contains(x) Then
                        If Not CustomerIDsDidNotGetActualTStampZeroCall.Contains(x) And IsTStampZeroCall Then CustomerIDsDidNotGetActualTStampZeroCall.Add(x)
                        ShowMyOrdersAndCustomersCSV &= temp & x
                        temp = ","
                    End If
                Next

                ' Clearing the queue and flag stops the next build from forcing another
                ' timestamp-zero call for the same customers.
                ForceRefreshToFilterOnCustomer = False
                CustomerIdsToForceTimestampZero.Clear()
                NewCustomersToGetTstampZero.Clear()
            End If


            If Master.UpdateMultiOrderCustomerOrders And Master.ListOfMultiOrdersCustomers.Count > 0 Then

                ' Locks the list itself while reading and clearing it. Code that fills it is only
                ' excluded if it locks the same object.
                SyncLock Master.ListOfMultiOrdersCustomers
                    Dim temp As String
                    ' Continues an existing CSV with a comma, or starts a new one without one.
                    If ShowMyOrdersAndCustomersCSV.Length > 0 Then
                        temp = ","
                    Else
                        temp = ""
                    End If

                    For Each x In Master.ListOfMultiOrdersCustomers

                        If Not CurrentListOfCustomersToFilter.Contains(x) Then CurrentListOfCustomersToFilter.Add(x)
                        If Not CustomerIDsDidNotGetActualTStampZeroCall.Contains(x) And IsTStampZeroCall Then CustomerIDsDidNotGetActualTStampZeroCall.Add(x)
                        ShowMyOrdersAndCustomersCSV &= temp & x
                        temp = ","
                    Next
                    ' Clearing the flag and list makes the multi-order reload happen once per
                    ' request.
                    Master.UpdateMultiOrderCustomerOrders = False
                    Master.ListOfMultiOrdersCustomers.Clear()
                End SyncLock

            End If

        Else
            ' An incremental call filters on the current list. Customers newly queued by this scan
            ' are only reloaded on a later build.
            Dim tempList As List(Of String) = GetListOfCustomersFilterOn()
            ShowMyOrdersAndCustomersCSV = String.Join(",", tempList)
        End If


        '==========================================END Filter Stuff==========================================================


        RemoveUnNeeded()

        ' "0" is sent when no customer is selected, so the parameter is never empty.
        If ShowMyOrdersAndCustomersCSV = "" Then ShowMyOrdersAndCustomersCSV = "0"
        mytext.Append("&ShowMyOrdersAndCustomersCSV=").Append(ShowMyOrdersAndCustomersCSV)
        ' Keeps the exact CSV sent, for use by other code.
        CurrentShowMyOrdersAndCustomersCSV = ShowMyOrdersAndCustomersCSV

        Return mytext.ToString

    End Function


    ''' <summary>
    ''' Collects keys whose counter is 0 first, then removes them, because removing entries while
    ''' enumerating Keys throws.
    ''' </summary>
    Private Sub RemoveUnNeeded()
        Dim tempList As New List(Of String)
        For Each x In TempListOfCustomersToFilter.Keys
            If TempListOfCustomersToFilter.Item(x) = 0 Then tempList.Add(x)
        Next
        For Each x In tempList
            If TempListOfCustomersToFilter.ContainsKey(x) Then TempListOfCustomersToFilter.Remove(x)
        Next
    End Sub

    Public Sub ForceRefreshingOrdersOnFilterForCustomer()
        ' A call made while a refresh is running returns at once. The Finally block clears the
        ' flag only for the call that set it.
        If IsRefreshing Then Exit Sub
        Try



            IsRefreshing = True


            ' CallFilterToClearEvent(1) and (0) bracket the reset. With TimeStamp "0" and empty
            ' queues, DoRefreshManageOrders starts from a full reload.
            ForceStopTimerForManageOrder = True
            FirstCallOfManagerOrder = True
            Master.CallFilterToClearEvent(1)
            Master.TimeStamp = "0"
            Master.timesArray.Clear()
            NewCustomersToGetTstampZero.Clear()
            TempListOfCustomersToFilter.Clear()
            CurrentListOfCustomersToFilter.Clear()
            Master.MultiOrdersIDsWithMultiCustomers.Clear()
            CustomerIDsDidNotGetActualTStampZeroCall.Clear()
            ForceRefreshToFilterOnCustomer = False
            Master.refreshed = True
            Master.callingForMOTab = True
            DoActionOrderIdsAndExt.Clear()
            UpdateStatusOrderIdsAndExt.Clear()
            Master.OrdersURLHash.Clear()
            CancelledTrades.Clear()
            Master.TestMassNumberofOrders = False
            DoRefreshManageOrders()

            Master.CallFilterToClearEvent(0)
            ForceStopTimerForManageOrder = False

        Catch ex As Exception

            Master.Logger("MasterAPIConnection.ForceRefreshingOrdersOnFilterForCustomer()", Now, ex.ToString)


        Finally
            ' Runs whether or not the refresh threw, so later calls are not blocked by
            ' IsRefreshing.
            FirstCallOfManagerOrder = False
            IsRefreshing = False

        End Try
    End Sub


    ''' <summary>
    ''' Checks open frmConsol4 and frmNewMaster3 windows for a selected customer. IDs that are empty
    ''' or "0" are ignored. Any ID not already filtered or pending is queued with counter 2 and the
    ''' flag set. Exceptions are swallowed.
    ''' </summary>
    Private Function GetListOfCustomersFilterOn() As List(Of String)
        Dim temp As String = ""
        Try
            Dim openFormList As New List(Of Form)
            Dim myfrm As Form
            ' Copies OpenForms into a separate list first, so forms opening or closing do not
            ' affect the loop below.
            For Each myfrm In My.Application.OpenForms 'Make a list of all the open forms so that we can check each one if it has an editing customer window open.'
                openFormList.Add(myfrm)
            Next

            For Each fm In openFormList 'Run through all the active open forms that are open'
                If fm.GetType Is GetType(frmConsol4) Then 'We found a copy of our trade window'

                    Dim f As frmConsol4
                    f = CType(fm, frmConsol4)

                    Dim Temp131stlist As String = f.selectedUser
                    If Temp131stlist <> "" And Temp131stlist <> "0" Then
                        If Not CurrentListOfCustomersToFilter.Contains(Temp131stlist) Then
                            If Not NewCustomersToGetTstampZero.Contains(Temp131stlist) Then
                                ForceRefreshToFilterOnCustomer = True
                                NewCustomersToGetTstampZero.Add(Temp131stlist)
                                If Not TempListOfCustomersToFilter.ContainsKey(Temp131stlist) Then TempListOfCustomersToFilter.Add(Temp131stlist, 2)
                            End If
                        End If
                    End If

                End If

                If fm.GetType Is GetType(frmNewMaster3) Then 'We found a copy of our trade window'
                    Dim f As frmNewMaster3
                    f = CType(fm, frmNewMaster3)
                    Dim Temp131stlist As String = f.TLAccountNo.Text
                    If Temp131stlist <> "" And Temp131stlist <> "0" Then
                        If Not CurrentListOfCustomersToFilter.Contains(Temp131stlist) Then
                            If Not NewCustomersToGetTstampZero.Contains(Temp131stlist) Then
                                ForceRefreshToFilterOnCustomer = True
                                NewCustomersToGetTstampZero.Add(Temp131stlist)
                                If Not TempListOfCustomersToFilter.ContainsKey(Temp131stlist) Then TempListOfCustomersToFilter.Add(Temp131stlist, 2)
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        ' Returns the shared CurrentListOfCustomersToFilter object, not a copy, even after an
        ' exception.
        Return CurrentListOfCustomersToFilter
    End Function


End Class
End Namespace
