' Fetches account balances from the server, hands order results to the analysis routine and plays
' sounds for order state changes. doCheckBalnces throttles per instance, keeps one request per URL
' in flight through BalancesURLHash, and stores each accepted reply in Master.hsCache. The
' OrderResults variants share one path: skip on a reply of -1 or on a missing window handle,
' otherwise analyze, then set youCanBindtoManageOrder and clear callingForMOTab. With Option
' Compare Text, string tests here ignore case, so a UserType of "Broker" matches "broker".
Option Compare Text

Imports System.Threading
Imports System.Text
Imports ZalriVio

Namespace CYBENIX
    Partial Public Class MasterAPIConnection : Implements IDisposable


        ''' <summary>
        ''' Skips entirely while settings load or after disposal; otherwise it refreshes one user's
        ''' balances at most once per throttle window unless force is set.
        ''' </summary>
        Public Sub doCheckBalnces(ByVal userid As String, Optional ByVal force As Boolean = False)
            Dim startUNKNOWNType As Boolean
            If Master.LoadingSetting Then
                Return
            End If
            If Me.IsDisposed Then Return

            ' Window is 2500 ms, or 1200 ms for brokers; with a last stamp at 10:00:00.000, an
            ' unforced non-broker call at 10:00:02.000 does nothing and one at 10:00:02.600 runs.
            Dim TimeOutPeriod As Integer = 2500
            If Master.UserType = "broker" Then
                TimeOutPeriod = 1200
            End If

            If Now > BalancsTimeStamp.AddMilliseconds(TimeOutPeriod) Or force Then
                excutingBalancecs = True
                Try
                    Master.BalanceCheckIsExecuting = True

                    ' The first handle that asks for a user id is recorded; a request from any
                    ' other handle for that id sets startUNKNOWNType, which is passed to
                    ' GetSKPage.
                    If Master.MyCachedIDs.ContainsKey(userid) Then
                        If CType(Master.MyCachedIDs.Item(userid), IntPtr) = Handle Then
                            startUNKNOWNType = False
                        Else
                            startUNKNOWNType = True
                        End If
                    Else
                        Master.MyCachedIDs.Add(userid, Handle)
                        startUNKNOWNType = False
                    End If

                    Dim user As userData
                    user.UserId = userid
                    ' Lookups use the trimmed id, while the URL below uses it untrimmed; this
                    ' throws if the id has no entry in these maps.
                    user.Username = UserIdVsUserName.Item(Trim(userid))
                    user.subUsers = UserIdVsUserSubNames.Item(Trim(userid))

                    Dim result As String

                    Dim URLb As String
                    URLb = ServerPath & "/api/UserBalancesPortfolioAPI3.php?outputType=xml&userId=" & userid

                    Master.OrderPlaced = False


                    ' The URL doubles as an in-flight marker; a second call for the same user
                    ' while one is running returns at once, and every exit path below clears the
                    ' set.
                    If Me.BalancesURLHash.ContainsKey(URLb) Then
                        Return
                    Else
                        Me.BalancesURLHash.Add(URLb, 1)
                        ' An unforced call runs GetTriggers before the fetch; a forced call runs
                        ' it after the first doBL and then repeats doBL with the same reply.
                        If force = True Then
                            result = Master.GetSKPage(URLb, False, "", 0, "", "", "", 15000, startUNKNOWNType, False)
                        Else
                            GetTriggers()
                            result = Master.GetSKPage(URLb, False, "", 0, "", "", "", 15000, startUNKNOWNType, False)
                        End If

                        ' Returns inside the Try skip the flag and timestamp resets at the end of
                        ' the method.
                        If result Is Nothing Then
                            BalancesURLHash.Clear()
                            Return
                        End If

                        If IsNumeric(result) Then
                            'Something is wrong with the network reply; the last cached reply is kept
                            BalancesURLHash.Clear()
                            Return
                        End If


                        ' Replies shorter than ten characters are treated like numeric ones, as
                        ' error codes rather than data.
                        If result.Length < 10 Then
                            'Something is wrong with the network reply; the last cached reply is kept
                            BalancesURLHash.Clear()
                            Return
                        End If

                        doBL("OL|" & userid & "|" & result, True)

                        If force Then
                            GetTriggers()
                            doBL("OL|" & userid & "|" & result, True)
                        End If


                        ' The cache is keyed by the trimmed id, so " 42" and "42" share one entry.
                        If Master.hsCache.ContainsKey(Trim(userid)) = True Then
                            Master.hsCache.Item(Trim(userid)) = result
                        Else
                            Master.hsCache.Add(Trim(userid), result)
                        End If
                        BalancesURLHash.Clear()
                    End If
                Catch ex As Exception
                    BalancesURLHash.Clear()
                End Try
                excutingBalancecs = False
                BalanceCheckIsExecuting = False
                LastBalanceCheckTime = Now
                BalancsTimeStamp = Now
            End If
        End Sub

        ''' <summary>
        ''' Reads the whole file as one reply, analyzes it as not refreshing, then raises OrderData;
        ''' only the event is guarded against exceptions.
        ''' </summary>
        Public Sub procOrder()
            Dim line As String = System.IO.File.ReadAllText("c:\file.txt")

            AnalyzeResultsNORVAREL(line, "No", False)
            Try

                RaiseEvent OrderData(line, False, "0")

            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Each pending flag plays either its default wave file, when the configured sound is "0",
        ''' or the configured sound, and is then cleared.
        ''' </summary>
        Public Sub checkDings1()
            If TestTracingSoundAndManualFill = True Then

                Dim sb As StringBuilder = New StringBuilder()
                sb.Append(" Completed: ").Append(NeedToDingComplted)
                sb.Append(" Cancelled: ").Append(NeedToDingCanceled)
                sb.Append(" Active: ").Append(NeedToDingActive)
                sb.Append(" Rejected: ").Append(NeedToDingRejected).Append(vbCrLf)
                sb.Append(" FirstCallOfManagerOrder: ").Append(FirstCallOfManagerOrder).Append(vbCrLf)

                ' With tracing on, the current flag values and the caller's stack trace are logged
                ' before any sound plays.
                log.Info(Now.ToString("T") & sb.ToString() & " : CheckDings1== " & System.Environment.StackTrace() & vbCrLf & "================" & vbCrLf)
            End If
            ' Flags are handled in the order completed, cancelled, rejected, active; an exception
            ' stops the rest and leaves their flags set for the next call.
            Try
                Dim waveFile As String
                If NeedToDingComplted Then
                    System.Console.WriteLine("Complated Order Sound Issued")
                    If Master.CompletedOrderSound = "0" Then
                        waveFile = "Completed.wav"
                        sndPlaySound(waveFile, 1)
                    Else
                        sndPlaySound(Master.CompletedOrderSound, 1)
                    End If

                    NeedToDingComplted = False
                End If
                If NeedToDingCanceled Then

                    If Master.CanceledOrderSound = "0" Then
                        waveFile = "Cancel.wav"
                        sndPlaySound(waveFile, 1)
                    Else

                        sndPlaySound(Master.CanceledOrderSound, 1)
                    End If


                    NeedToDingCanceled = False
                End If
                If NeedToDingRejected Then

                    If Master.RejectedOrderSound = "0" Then
                        waveFile = "Rejected.wav"
                        sndPlaySound(waveFile, 1)
                    Else

                        sndPlaySound(Master.RejectedOrderSound, 1)
                    End If

                    NeedToDingRejected = False
                End If

                If NeedToDingActive Then
                    If Master.ActivatedOrderSound = "0" Then
                        ' Unlike the other defaults, this file is looked up in a Sounds subfolder.
                        waveFile = "Sounds\AlertLimit.wav"
                        sndPlaySound(waveFile, 1)
                    Else
                        sndPlaySound(Master.ActivatedOrderSound, 1)
                    End If
                    NeedToDingActive = False
                End If
            Catch ex As Exception
            End Try

        End Sub


        ''' <summary>
        ''' Blocks the calling thread for three minutes.
        ''' </summary>
        Public Sub GetLost()

            System.Threading.Thread.Sleep(180000)


        End Sub
        ''' <summary>
        ''' Synchronous form of OrderResultsAsync; the -1 and missing-handle checks only decide
        ''' whether AnalyzeResultsNORVAREL runs, and analysis exceptions are logged, not raised.
        ''' </summary>
        Public Function OrderResultsAsync2(ar As String, Optional ByVal forcesort As Boolean = False, Optional ByVal currentTimeStamp As String = "0", Optional ByVal IsRefreshing As String = "No") As String


            Dim result As String

            Try

                result = ""

                Dim shouldCallAnalyzResults As Boolean = True
                If Val(ar) = -1 Then
                    result = "-1"
                    shouldCallAnalyzResults = False
                End If
                ' With TEST_MKH_ON set, every call waits three minutes before the handle check.
                If TEST_MKH_ON Then
                    GetLost()
                End If


                If Not Me.IsHandleCreated Then
                    result = "-1"
                    shouldCallAnalyzResults = False
                End If
                If (Me.IsHandleCreated) Then


                    Try
                        If shouldCallAnalyzResults Then AnalyzeResultsNORVAREL(ar, IsRefreshing, False)
                    Catch ex As Exception

                        Master.Logger("Orders Master API ", Now, ex.Message & ex.StackTrace)
                    End Try

                End If

                youCanBindtoManageOrder = True
                callingForMOTab = False
                result = "OK"

                Return result
            Catch ex As Exception
                Master.Logger("OrderResultsAsync(1)  ", Now, ex.ToString)
                Return ("-1")
            End Try


        End Function
        ''' <summary>
        ''' Runs the same steps as OrderResultsAsync2 on a task-pool task and completes the returned
        ''' task with the value set at the end of that task.
        ''' </summary>
        Public Function OrderResultsAsync(ByVal ar As Object, Optional ByVal forcesort As Boolean = False, Optional ByVal currentTimeStamp As String = "0", Optional ByVal IsRefreshing As String = "No") As Task(Of String)
            Dim vr As TaskCompletionSource(Of String)
            vr = New TaskCompletionSource(Of String)
            Try

                ' Declared outside the lambda, so the task reads and writes this captured
                ' variable.
                Dim shouldCallAnalyzResults As Boolean = True
                Task.Factory.StartNew(
                Sub()
                    Dim result As String
                    result = ""

                    If Val(ar) = -1 Then
                        result = "-1"
                        shouldCallAnalyzResults = False
                    End If
                    If TEST_MKH_ON Then
                        GetLost()
                    End If


                    If Not Me.IsHandleCreated Then
                        result = "-1"
                        shouldCallAnalyzResults = False
                    End If
                    If (Me.IsHandleCreated) Then


                        Try
                            If shouldCallAnalyzResults Then AnalyzeResultsNORVAREL(ar, IsRefreshing, False)
                        Catch ex As Exception

                            Master.Logger("Orders Master API ", Now, ex.Message & ex.StackTrace)
                        End Try

                    End If

                    youCanBindtoManageOrder = True
                    callingForMOTab = False
                    result = "OK"
                    ' The task completes only here; until then awaiting callers wait, including
                    ' the three-minute pause when TEST_MKH_ON is set.
                    vr.SetResult(result)
                End Sub)
                Return vr.Task
            Catch ex As Exception
                Master.Logger("OrderResultsAsync(1)  ", Now, ex.ToString)
                ' The task is completed here only if starting the work throws, so a caller always
                ' gets a finished or running task.
                vr.SetResult("-1")
                Return vr.Task
            End Try

        End Function



        ''' <summary>
        ''' Unlike the other variants, returns early on -1 or a missing handle, so the two flags at
        ''' the end stay unchanged in those cases.
        ''' </summary>
        Public Sub OrderResults(ar As Object, Optional ByVal forcesort As Boolean = False, Optional ByVal currentTimeStamp As String = "0", Optional ByVal IsRefreshing As String = "No")

            ' Val reads the leading number of the reply's text, so "-1" and "-1 error" both stop
            ' here.
            If Val(ar) = -1 Then
                Return
            End If


            If Not Me.IsHandleCreated Then
                Return

            End If


            If (Me.IsHandleCreated) Then
                Try
                    AnalyzeResultsNORVAREL(ar, IsRefreshing, False)
                Catch ex As Exception

                    Master.Logger("Orders Master API ", Now, ex.Message & ex.StackTrace)
                End Try

            End If

            youCanBindtoManageOrder = True
            callingForMOTab = False


        End Sub

        ''' <summary>
        ''' Igroup2 is processed before Igroup1.
        ''' </summary>
        Public Sub CallSortForIgroup()
            Master.frm.Igroup2.doafterreadingorders()
            Master.frm.Igroup1.doafterreadingorders()
        End Sub
        ''' <summary>
        ''' Raises the name, cash and portfolio events in that order from the stored fullname,
        ''' dtCash1 and dtPort1 values.
        ''' </summary>
        Public Sub DoRaiseinThread()
            RaiseEvent NameReady(fullname)
            RaiseEvent Cashready(fullname.UserId, fullname.Username, dtCash1)
            RaiseEvent PortfolioReady(fullname.UserId, dtPort1)
        End Sub
        ''' <summary>
        ''' Handlers run on this new thread, not on the caller's, and the caller does not wait for
        ''' them.
        ''' </summary>
        Public Sub ForcRaiseConsolData()
            Dim MYThread As Thread
            MYThread = New Thread(AddressOf DoRaiseinThread)
            MYThread.Start()

        End Sub


        ''' <summary>
        ''' Replaces the stored triggers while holding a lock on the list itself, so code that locks
        ''' the same list sees either the old or the new contents; a failure after Clear leaves it
        ''' empty or partly filled, and the exception is swallowed.
        ''' </summary>
        Public Sub CatchTriggersData(ByVal TList As System.ComponentModel.BindingList(Of Triggers))
            Try
                SyncLock LastTriggersList
                    LastTriggersList.Clear()
                    LastTriggersList.AddRange(TList)
                End SyncLock
            Catch ex As Exception

            End Try

        End Sub
    End Class

End Namespace
