' Fetches the order list over HTTP, decodes the body according to its Content-Encoding (gzip,
' deflate or none), and hands each line to the order-processing routines before raising grid and
' publish events. Master.OrdersURLHash serves as an in-flight guard: a call registers its URL
' before requesting and removes it on every completion path, and while any entry exists new calls
' return at once. The firstcallDone flag splits the first load from later updates, and
' DoRefreshManageOrders clears it so the next response is handled as a first load again. Option
' Compare Text makes every string "=" and "<>" here case-insensitive, including the header and
' IsRefreshing checks.
Option Compare Text

Imports Newtonsoft.Json
Imports System.Net
Imports System.IO.Compression
Imports System.ServiceModel
Imports System.Threading
Imports Infragistics.Win.UltraWinDataSource

Namespace CYBENIX
Partial Public Class MasterAPIConnection
    Implements IDisposable
#Region "manage orders"
 
    ''' <summary>
    ''' Contains no Await, so it runs synchronously on the caller's thread; any exception is shown
    ''' in a message box instead of being propagated.
    ''' </summary>
    Public Async Sub DoRefreshManageOrders()
        Try

            ' Clearing the flag sends the next response through the first-load branches, which
            ' fire NewOrders unconditionally rather than only when an "Order" line arrives.
            firstcallDone = False


            DoSencyWithoutTask("Refreshing")


        Catch ex As Exception
            MsgBox("DoRefreshManageOrders() " & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the last line processed on success, "-1" on a handled failure and "-2" on HTTP 403;
    ''' an early exit because another call is in flight returns Nothing.
    ''' </summary>
    Public Async Function GetSKPageObjForOrders(ByVal URL As String, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = 0, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "", Optional ByVal IsRefreshing As String = "No") As Task(Of Object)
        Dim objwebresponse As WebResponse
        Dim objGzipResponse As UncompressedGzipResponse

        Try
            Dim myObj As Object
            Dim stmp As String = "0"
            ' A non-empty hash means a request is still running, so this call gives up; the stale
            ' check only frees the guard for the next call, and this call exits regardless.
            If Master.OrdersURLHash.Count > 0 Then


                Try
                    ' Whole seconds since the last processed order list.
                    TimeDiffForOrderList = DateDiff(DateInterval.Second, LastOrderProcessTime, Now)
                    ' OrderTimeLive is in milliseconds; for example, with 5000 and a wait of 10
                    ' the guard is cleared once more than 15 seconds have passed.
                    If TimeDiffForOrderList > (Master.OrderTimeLive / 1000) + SecondsToWaitForOrderListAbsence Then
                        Logger(Name & " LongTimeNoOrderListCall ", Now, "IsProcessingAPIData = True, C= " & CType(IsStuckCount, String) & " URL= " & URL)
                        Master.OrdersURLHash.Clear()
                        TimeDiffForOrderList = 0
                    End If

                    Logger(Name, Now, "IsProcessingAPIData = True, C= " & CType(IsStuckCount, String) & " URL= " & URL)

                Catch ex As Exception

                End Try


                Exit Function
            End If
            IsStuckCount = 0
            If Master.OrdersURLHash.ContainsKey(URL) Then
                Console.WriteLine("exsiting order  function")

                Exit Function
            Else
                ' From here each completion path removes this URL, or the outer catch clears all
                ' entries; a leftover entry would block every later call until the stale timeout.
                Master.OrdersURLHash.Add(URL, 1)
            End If

            objOrderRequest.Method = "GET"
            ' 29000 ms, so a stalled server fails after 29 seconds and reaches the outer catch.
            objOrderRequest.Timeout = 29000
            ' Captured once so every line of this response is processed against the same
            ' timestamp, even if Master.TimeStamp changes while reading.
            stmp = Master.TimeStamp
            Try
                ' Failures here are ignored so that bookkeeping cannot stop the request.
                Master.OrderCall(Master.TimeStamp, URL, Now)
            Catch ex As Exception
            End Try
            Try
                ' Uses the system proxy with the current user's credentials; if setup throws, the
                ' request goes out without it.
                Dim proxy1 As System.Net.IWebProxy
                proxy1 = System.Net.WebRequest.GetSystemWebProxy
                proxy1.Credentials = System.Net.CredentialCache.DefaultCredentials
                objOrderRequest.Proxy = proxy1
                objOrderRequest.PreAuthenticate = True
            Catch ex As Exception
            End Try
            ' A blocking call despite the Async signature; HTTP error statuses surface as
            ' WebException and are mapped in the outer catch.
            objwebresponse = objOrderRequest.GetResponse


            ' Only text/html with UTF-8, with or without a trailing semicolon, is decoded as
            ' UTF-8; anything else, e.g. "application/json; charset=utf-8", is read with code page
            ' 1256 and logged.
            If (objwebresponse.ContentType.ToLower = "text/html; charset=utf-8;".ToLower) Or (objwebresponse.ContentType.ToLower = "text/html; charset=utf-8".ToLower) Then
                myencod = System.Text.Encoding.UTF8
            Else
                myencod = System.Text.Encoding.GetEncoding(1256)
                Logger("MasterAPIConn.GetSKPagePbjForOrders().ContentType <> UTF-8", Now, "ContentType= " & objwebresponse.ContentType & "|" & URL)
            End If
            If objwebresponse.Headers("Content-Encoding") = "gzip" Then
                Try
                    objGzipResponse = New UncompressedGzipResponse(objwebresponse)
                    Using myStreamReader As New IO.StreamReader(objGzipResponse.GetResponseStream, myencod)
                        ' Becomes True only on a later call when a processed line begins with
                        ' "Order"; it decides whether the update events fire below.
                        changed = False
                        ' Later calls split the body on CR, strip LF and run each line on the
                        ' thread pool; each task is awaited before myObj is reassigned, so the
                        ' lambda sees the current line and lines stay in order.
                        If firstcallDone Then
                            Try
                                Dim myOrdersArray() As String
                                Dim objOrder As String


                                objOrder = myStreamReader.ReadToEnd
                                myOrdersArray = objOrder.Split(Chr(13))
                                If myOrdersArray.Length < 50 Then
                                    For Each myobjorder1 As String In myOrdersArray
                                        myObj = myobjorder1
                                        myObj = myObj.ToString.Replace(vbLf, "")
                                        Dim Starttaskfor As Date = Now
                                        Await Task.Factory.StartNew(Sub() OrderResultsAsync2(myObj, False, stmp, IsRefreshing))
                                        Dim StopTaskFor As Date = Now
                                        Dim diff As TimeSpan = StopTaskFor.Subtract(Starttaskfor)
                                        Console.WriteLine(diff.Days & " days, " & diff.Hours & " hours, " & diff.Minutes & " minutes, " & diff.Seconds & " seconds , " & diff.Milliseconds & " Mill")

                                        ' InStr returns 1 only when the text starts with "Order",
                                        ' compared without case.
                                        If InStr(myObj, "Order", CompareMethod.Text) = 1 And firstcallDone Then
                                            changed = True
                                        End If
                                    Next


                                    If IsRefreshing = "Refreshing" Then
                                        CallHideManageOrdersWaitting()
                                    End If
                                Else
                                    For Each myobjorder1 As String In myOrdersArray
                                        myObj = myobjorder1
                                        myObj = myObj.ToString.Replace(vbLf, "")
                                        Await Task.Factory.StartNew(Sub() OrderResultsAsync2(myObj, False, stmp, IsRefreshing))

                                    Next


                                    If IsRefreshing = "Refreshing" Then
                                        CallHideManageOrdersWaitting()
                                    End If
                                    If InStr(objOrder, "Order", CompareMethod.Text) = 1 And firstcallDone Then
                                        changed = True
                                    End If
                                End If

                            Catch EX As Exception
                                ' Errors are logged and swallowed, so the event step below still
                                ' runs with whatever changed holds.
                                Logger("GetSKPageObjForOrders(1) ", Now, EX.ToString)
                            End Try
                        Else
                            ' First load processes each CR-split line synchronously; changed
                            ' cannot become True here because firstcallDone is False in this
                            ' branch.
                            Dim myOrdersArray() As String
                            Dim objOrder As String


                            objOrder = myStreamReader.ReadToEnd
                            myOrdersArray = objOrder.Split(Chr(13))
                            System.Console.WriteLine("Start Processing Orders :" & Now.ToLongTimeString)
                            For Each myobjorder1 As String In myOrdersArray
                                myObj = myobjorder1
                                Dim Starttaskfor As Date = Now
                                OrderResults(myObj, False, stmp, IsRefreshing)
                                Dim StopTaskFor As Date = Now
                                Dim diff As TimeSpan = StopTaskFor.Subtract(Starttaskfor)
                                Console.WriteLine(diff.Days & " days, " & diff.Hours & " hours, " & diff.Minutes & " minutes, " & diff.Seconds & " seconds , " & diff.Milliseconds & " Mill")
                                If InStr(myObj, "Order", CompareMethod.Text) = 1 And firstcallDone Then
                                    changed = True
                                End If
                            Next
                            System.Console.WriteLine("End Processing Orders :" & Now.ToLongTimeString)
                            If IsRefreshing = "Refreshing" Then
                                CallHideManageOrdersWaitting()
                            End If


                            If isRefreshingOrders = True Then
                                isRefreshingOrders = False
                            End If


                        End If
                        ' After the first load, NewOrders always fires and the order list is
                        ' published; FirstCallOfManagerOrder is cleared only if TimeStamp is not
                        ' "0".
                        If Not firstcallDone Then
                            firstcallDone = True
                            If TimeStamp <> "0" Then
                                FirstCallOfManagerOrder = False
                            End If

                            RaiseEvent NewOrders(Nothing)
                            Master.PublishOrders(OrderList)
                            If Not startedone Then
                                startedone = True
                            End If
                            oktogo = True

                        Else

                            ' Later calls publish, re-sort and refresh filters only when an
                            ' "Order" line arrived, so empty updates cost no grid work.
                            If changed Then
                                RaiseEvent NewOrders(Nothing)
                                Master.PublishOrders(OrderList)
                                RaiseEvent SortManegOrder()
                                RaiseEvent RefreshFiltersOnManageOrderGrids()
                                checkDings1()
                            End If
                        End If
                        StopUpdateManageOrderEvent1()
                        myStreamReader.Close()
                    End Using
                    Master.OrdersURLHash.Remove(URL)
                Catch ex As Exception
                    ' On failure the timestamp resets to "0" and FirstCallOfManagerOrder is set
                    ' again; both grid groups get layout and row sync resumed and totals
                    ' recalculated so they are not left frozen.
                    Master.TimeStamp = "0"
                    FirstCallOfManagerOrder = True
                    Master.OrdersURLHash.Remove(URL)
                    frm.Igroup2.iGridgrouped.ResumeLayout()
                    frm.Igroup2.iGridgrouped.ResumeRowSynchronization()
                    frm.Igroup1.iGridgrouped.ResumeRowSynchronization()
                    frm.Igroup1.iGridgrouped.ResumeLayout()
                    frm.Igroup1.UltraCalcManagerGrouped.ReCalc()
                    StopUpdateManageOrderEvent1()
                    Console.WriteLine(ex.ToString)
                    Logger("GetSKPageObjForOrders(2) ", Now, ex.ToString)
                    Return "-1"
                End Try
            Else
                ' This path's local catch only resumes the grids and rethrows. The outer handler
                ' then clears the whole URL hash and returns "-1".
                If objwebresponse.Headers("Content-Encoding") = "deflate" Then

                    ' Deflate and plain bodies are read with ReadLine, which handles CRLF itself,
                    ' and every line goes through OrderResults with IsRefreshing forced to "No".
                    Dim zStream As System.IO.Compression.DeflateStream
                    zStream = New System.IO.Compression.DeflateStream(objwebresponse.GetResponseStream, System.IO.Compression.CompressionMode.Decompress)
                    Using myzStreamReader As New System.IO.StreamReader(zStream, myencod)
                        StartUpdateManagerOrderEvent()
                        changed = False
                        Try
                        ' Peek returns -1 at end of stream.
                        While Not myzStreamReader.Peek < 0

                            myObj = myzStreamReader.ReadLine
                            OrderResults(myObj, False, stmp, "No")
                            If InStr(myObj, "Order", CompareMethod.Text) = 1 And firstcallDone Then
                                changed = True
                            End If
                        End While
                        ' Unlike the gzip path, first load here runs doafterreadingorders on both
                        ' groups and attaches Igroup1's handlers instead of publishing the list.
                        If Not firstcallDone Then
                            firstcallDone = True
                            If TimeStamp <> "0" Then
                                FirstCallOfManagerOrder = False


                            End If
                            RaiseEvent NewOrders(Nothing)
                            frm.Igroup2.doafterreadingorders()
                            frm.Igroup1.doafterreadingorders()
                            frm.Igroup1.addHandlers()
                            If Not startedone Then
                                startedone = True
                            End If

                            oktogo = True
                        Else
                            If changed Then
                                RaiseEvent NewOrders(Nothing)
                                RaiseEvent SortManegOrder()
                                RaiseEvent RefreshFiltersOnManageOrderGrids()
                                checkDings1()
                            End If
                        End If
                        ' Resumes the grids that this path's updates affected, then ends the
                        ' update event begun above.
                        frm.Igroup2.iGridgrouped.ResumeLayout()
                        frm.Igroup2.iGridgrouped.ResumeRowSynchronization()
                        frm.Igroup1.iGridgrouped.ResumeRowSynchronization()
                        frm.Igroup1.iGridgrouped.ResumeLayout()
                        frm.Igroup1.UltraCalcManagerGrouped.ReCalc()
                        StopUpdateManageOrderEvent1()
                        Master.OrdersURLHash.Remove(URL)
                        myzStreamReader.Close()
                        Catch ex As Exception
                            frm.Igroup2.iGridgrouped.ResumeLayout()
                            frm.Igroup2.iGridgrouped.ResumeRowSynchronization()
                            frm.Igroup1.iGridgrouped.ResumeRowSynchronization()
                            frm.Igroup1.iGridgrouped.ResumeLayout()
                            frm.Igroup1.UltraCalcManagerGrouped.ReCalc()
                            StopUpdateManageOrderEvent1()
                            Throw
                        End Try

                    End Using
                Else

                    ' Same processing as the deflate path, but failures are handled here: logged,
                    ' timestamp reset to "0", grids resumed and "-1" returned.
                    Try
                        Using myStreamReader1 As New IO.StreamReader(objwebresponse.GetResponseStream, myencod)
                            StartUpdateManagerOrderEvent()
                            changed = False
                            ' Peek returns -1 at end of stream, so an empty body skips the loop
                            ' and only the event step runs.
                            While Not myStreamReader1.Peek < 0

                                myObj = myStreamReader1.ReadLine
                                OrderResults(myObj, False, stmp, "No")
                                If InStr(myObj, "Order", CompareMethod.Text) = 1 And firstcallDone Then
                                    changed = True
                                End If
                            End While
                            If Not firstcallDone Then
                                firstcallDone = True
                                If TimeStamp <> "0" Then
                                    FirstCallOfManagerOrder = False
                                End If
                                RaiseEvent NewOrders(Nothing)
                                frm.Igroup2.doafterreadingorders()
                                frm.Igroup1.doafterreadingorders()
                                frm.Igroup1.addHandlers()
                                If Not startedone Then
                                    startedone = True
                                End If

                                oktogo = True
                            Else

                                If changed Then
                                    RaiseEvent NewOrders(Nothing)
                                    RaiseEvent SortManegOrder()
                                    RaiseEvent RefreshFiltersOnManageOrderGrids()
                                    checkDings1()
                                End If
                            End If

                            frm.Igroup2.iGridgrouped.ResumeLayout()
                            frm.Igroup2.iGridgrouped.ResumeRowSynchronization()
                            frm.Igroup1.iGridgrouped.ResumeRowSynchronization()
                            frm.Igroup1.iGridgrouped.ResumeLayout()
                            frm.Igroup1.UltraCalcManagerGrouped.ReCalc()
                            StopUpdateManageOrderEvent1()
                            myStreamReader1.Close()
                        End Using
                        Master.OrdersURLHash.Remove(URL)

                    Catch ex As Exception
                        Logger("GetSKPageObjForOrders(3) ", Now, ex.ToString)
                        Master.TimeStamp = "0"
                        Master.OrdersURLHash.Remove(URL)
                        FirstCallOfManagerOrder = True
                        frm.Igroup2.iGridgrouped.ResumeLayout()
                        frm.Igroup2.iGridgrouped.ResumeRowSynchronization()
                        frm.Igroup1.iGridgrouped.ResumeRowSynchronization()
                        frm.Igroup1.iGridgrouped.ResumeLayout()
                        frm.Igroup1.UltraCalcManagerGrouped.ReCalc()
                        StopUpdateManageOrderEvent1()
                        Return "-1"

                    End Try
                End If
            End If
            ' Reached only after a successful gzip, deflate or plain pass; the result is the last
            ' line read, which is an empty string when a gzip body ends with a CR.
            Master.OrdersURLHash.Remove(URL)
            Return myObj
        Catch ex As Exception
            ' Clears every in-flight URL, not just this one, so a failed call cannot leave the
            ' guard blocking later calls.
            Master.OrdersURLHash.Clear()
            Logger("MasterAPIConn. GetSKPageforOrders ,  TimeStamp=" & Master.TimeStamp, Now, "Error In Manage Order Caller  :" & ex.ToString)
            ' Cleared so the caller can start another order request.
            CallingForManageOrder = False
            Console.WriteLine(ex.ToString)
            ' Only a 403 status returns "-2". Every other error, including other HTTP statuses,
            ' returns "-1".
            If TryCast(TryCast(ex, WebException)?.Response, HttpWebResponse)?.StatusCode = HttpStatusCode.Forbidden Then

                Return "-2"
            Else

                Return "-1"
            End If
        End Try
    End Function


#End Region
   
End Class
End Namespace
