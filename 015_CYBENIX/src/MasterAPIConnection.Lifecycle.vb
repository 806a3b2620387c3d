' Keeps the connection object's shared state and its start and stop sequence. The constructor runs
' InitializeComponent. Initialize resets the timestamp, wires the order views and runs one sync on
' the calling thread. It then starts one-shot timers whose first delays come from fixed values and
' from StartingAt. ApplicationGoingOut later stops and releases five timers. The rest are helpers
' that are called with server replies: sub-user lookup with a per-id cache, a recursive folder
' copy used to restore reference data, and parsers for "OL|" order text and "|"-separated balance
' text. Option Compare Text makes every plain string "=" in this file case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinSchedule
Imports Microsoft.Office.Interop
Imports System.Collections.Generic
Imports System.Threading
Imports Newtonsoft.Json
Imports System.Threading.Tasks
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Shared.Serialization
Imports ZalriVio
Namespace CYBENIX
Partial Public Class MasterAPIConnection
    Implements IDisposable

    Public PortfoTimeToLive As String = "30"
    Public LiveTimeOfBalnce As String = "30"
    ''' <summary>
    ''' Handle, Name and InvokeRequired are plain fields with fixed values, set here and not tied to
    ''' any window.
    ''' </summary>
    Public Handle As IntPtr = New IntPtr(850)
    Public Name As String = "MasterAPI"
    Public InvokeRequired As Boolean = False
    Public dsqty As New DsOrderQty
    Public checkDone As Boolean = False
    Private BalancesURLHash As New Hashtable
    Private CashDT As New DataTable
    Private hshUserNames As New Hashtable
    ''' <summary>
    ''' hshDs maps a trimmed user id to the raw sub-user reply text and is written only by
    ''' ReadSubUser.
    ''' </summary>
    Private hshDs As New Hashtable
    Public showing As Boolean = False
    Public ClientNameFirstTime As Boolean = True
    Private lasttimeUSerchanged As DateTime = Now
    Private CurrentShowMyOrdersAndCustomersCSV As String = ""
    Public IsTStampZeroCall As Boolean = False
    Public CustomerIdsToForceTimestampZero As New List(Of String)
    Public ForceRefreshToFilterOnCustomer As Boolean = False
    Public NewCustomersToGetTstampZero As New List(Of String)
    Public CurrentListOfCustomersToFilter As New List(Of String)
    Public TempListOfCustomersToFilter As New Dictionary(Of String, Integer)
    Private CustomerIDsDidNotGetActualTStampZeroCall As New List(Of String)
    Private IsRefreshing As Boolean = False
    Private visted As Boolean = False
    Public OrderList As New ComponentModel.BindingList(Of ZalriVio.Orders)
    Private oktogo As Boolean = False
    Private changed As Boolean = False
    Private CancelledTrades As New List(Of String)
    Private OrderQtyHashTable As New Hashtable
    Public isRefreshingOrders As Boolean = False
    Private OrdersAddedToOrderList As New Dictionary(Of String, Integer)
    Public CallingForManageOrder As Boolean = False
    Public Isorderapi2Activated As Boolean = False
    Private startedone As Boolean = False

    Public firstcallDone As Boolean = False

    Dim orderFileid As Integer = 1

    Dim dumpi As Integer = 0
    Dim Ordersize As Integer = 0
    Private IsStillProcessingAPIData As Boolean = False
    Private IsStuckCount As Integer = 0
    Private TimeDiffForOrderList As Long = 0
    Public SecondsToWaitForOrderListAbsence As Integer = 5
    Private RunDebug As Boolean = True

    Public SetUcZmyOrdersOnce As Boolean = False

    Public oldTime As Double = DateAndTime.Timer

    Private QtyFormatDictionary As New Dictionary(Of String, String)

    Private PriceFormatDictionary As New Dictionary(Of String, String)
    ''' <summary>
    ''' Each ConcurrentExclusiveSchedulerPair below feeds a TaskFactory on its ExclusiveScheduler,
    ''' so tasks started through one factory run one at a time. Tasks on the three separate
    ''' factories can still overlap with each other.
    ''' </summary>
    Private autoEvent As New AutoResetEvent(False)
    Private pairForCalling As New ConcurrentExclusiveSchedulerPair
    Private ManageOrderTasksForCalling As New TaskFactory(pairForCalling.ExclusiveScheduler)
    Private pairForCallingBalnce As New ConcurrentExclusiveSchedulerPair
    Private CheckBalncesTasksForCalling As New TaskFactory(pairForCallingBalnce.ExclusiveScheduler)
    Public excutingBalancecs As Boolean = False
    Private stopme As Boolean = False
    Public HandlerAddedToManageOrder As Boolean = False
    Public FirstCallOfManagerOrder As Boolean = True
    Private pair As New ConcurrentExclusiveSchedulerPair
    Private ManageOrderTasks As New TaskFactory(pair.ExclusiveScheduler)
    Private NeedToDingComplted As Boolean = False
    Private NeedToDingCanceled As Boolean = False
    Private NeedToDingRejected As Boolean = False
    Private NeedToDingActive As Boolean = False
    Public TEST_MKH_ON As Boolean = False
    Private dtPort1 As New DsObjects.DtNewPortfDataTable
    Private dtCash1 As New DsObjects.DtCashNewDataTable
    Private LastTriggersList As New List(Of ZalriVio.Triggers)
    ''' <summary>
    ''' StartingAt is the first delay in ms for the one-minute and ten-second timers. Initialize
    ''' sets it to 0 afterwards, so a second Initialize fires those timers at once.
    ''' </summary>
    Private StartingAt As Integer = 1000
    Public ForceStopTimerForManageOrder As Boolean = False
    Public MasterAPIConnIsInitialized As Boolean = False
    Public DoActionOrderIdsAndExt As New List(Of String)
    Public UpdateStatusOrderIdsAndExt As New List(Of String)

    ''' <summary>
    ''' Each timer is parked with Change(Infinite, Infinite) before Dispose so no new callback gets
    ''' scheduled. It is then set to Nothing so the null checks make a repeat call do nothing. Each
    ''' timer has its own Try, so a failure on one still lets the others be stopped.
    ''' </summary>
    Public Sub ApplicationGoingOut()
        Try
            If KeepAliveTimer IsNot Nothing Then
                KeepAliveTimer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
                KeepAliveTimer.Dispose()
                KeepAliveTimer = Nothing

            End If
        Catch ex As Exception
        End Try
        Try
            If OneMinuteTimer IsNot Nothing Then
                OneMinuteTimer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
                OneMinuteTimer.Dispose()
                OneMinuteTimer = Nothing

            End If
        Catch ex As Exception
        End Try
        Try
            If TenSecondTimer IsNot Nothing Then
                TenSecondTimer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
                TenSecondTimer.Dispose()
                TenSecondTimer = Nothing

            End If
        Catch ex As Exception
        End Try
        Try
            If FiveSecondTimer IsNot Nothing Then
                FiveSecondTimer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
                FiveSecondTimer.Dispose()
                FiveSecondTimer = Nothing

            End If
        Catch ex As Exception
        End Try

        Try
            If OrdersAPIWatchDogTimer IsNot Nothing Then
                OrdersAPIWatchDogTimer.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
                OrdersAPIWatchDogTimer.Dispose()
                OrdersAPIWatchDogTimer = Nothing

            End If
        Catch ex As Exception
        End Try

    End Sub

    Public Sub New()
        InitializeComponent()
        IsHandleCreated = True
    End Sub

    Public Sub Initialize()
        Try

            ' TimeStamp is reset before the first sync below, and its value is included in the log
            ' text if any step here throws.
            Master.TimeStamp = "0"

            If Master.Testing_New_Grouped_Orders_2 Then

            End If

            Master.frm.UcZmyOrders1.addHandlers()
            ' The owner key names the logged-in user as broker and "*" for investor, symbol and
            ' session before it is handed to DefineMyKey.
            Dim T As New clsOwners
            T.BrokerName = Master.UserName
            T.InvestorID = "*"
            T.Symbol = "*"
            T.IDMASession = "*"

            Master.frm.UcZmyOrders1.DefineMyKey(T)
            Master.AllOrdersDataList.addHandlers()


            ' The first sync runs synchronously here, so it finishes before any timer below is
            ' created.
            DoSencyWithoutTask(Nothing)

            ' The period is Infinite, so each timer fires once after its due time (1500 ms here,
            ' StartingAt ms for the next two) unless it is re-armed with Change.
            FiveSecondTimer = New System.Threading.Timer(AddressOf DofiveSecondsTasks, Nothing, 1500, Threading.Timeout.Infinite)


            OneMinuteTimer = New System.Threading.Timer(AddressOf DoOneMinTasks, Nothing, StartingAt, Threading.Timeout.Infinite)
            TenSecondTimer = New System.Threading.Timer(AddressOf DoTenSecondTasks, Nothing, StartingAt, Threading.Timeout.Infinite)
            StartingAt = 0

            ' The flag is set only when every step above succeeded; on an exception it keeps its
            ' old value and only the log entry is written.
            MasterAPIConnIsInitialized = True


        Catch ex As Exception
            Master.Logger("MasterAPIConnection.Initialize()" & "TimeStamp=" & Master.TimeStamp, Now, ex.ToString)

        End Try
    End Sub

    Private Sub CheckIfOrdersAPIIsRunning()

        Try


        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' KeepAliveTimer must already exist; it then fires after 1000 ms and every newTime ms after
    ''' that.
    ''' </summary>
    Public Sub ChangeOderTimer(newTime As Integer)
        KeepAliveTimer.Change(1000, newTime)

    End Sub

    ''' <summary>
    ''' Sub-user text is cached in hshDs per trimmed id, so only the first call for an id, or a call
    ''' with force set, goes to the server, with a 5000 ms timeout.
    ''' </summary>
    Public Sub ReadSubUser(id As String, Optional force As Boolean = False)
        Master.LastSubCheckTime = Now


        Dim uas As String

        If force OrElse hshDs.ContainsKey(Trim(id)) = False Then
            uas = Master.GetSKPage(Master.ServerPath & "/api/SubUsersAPI.php?userId=" & Trim(id), False, "", 0, "", "", "", 5000, True, True)
        Else
            uas = hshDs.Item(Trim(id))
        End If

        ' The cache is written back after every call, so a forced call replaces the stored text
        ' for that id.
        If hshDs.ContainsKey(Trim(id)) = False Then
            hshDs.Add(Trim(id), uas)
        Else
            hshDs.Item(Trim(id)) = uas
        End If
        Try


            ' The same text is mirrored into ModAll.UserIdVsUserSubNames, and any error there is
            ' swallowed so parsing still runs.
            If ModAll.UserIdVsUserSubNames.ContainsKey(Trim(id)) = False Then
                ModAll.UserIdVsUserSubNames.Add(Trim(id), uas)
            Else
                ModAll.UserIdVsUserSubNames(Trim(id)) = uas
            End If
        Catch ex As Exception

        End Try
        ' The reply is split into CRLF lines and each line into comma fields. A line with three or
        ' more fields adds a row from the untrimmed id and the first three fields, e.g.
        ' "7,Ann,Desk" gives (id, "7", "Ann", "Desk"). Shorter lines are skipped. Rows are added
        ' on every call, whether the text came from the cache or the server.
        Dim sp() As String = uas.Split(New String() {vbCrLf}, StringSplitOptions.None)
        If sp.Length > 0 Then
            For i As Integer = 0 To sp.Length - 1
                Try
                    Dim Sp1() As String = sp(i).Split(",")
                    If Sp1.Length > 2 Then
                        Master.objSubUsers.DtSubUser.AddDtSubUserRow(id, Sp1(0), Sp1(1), Sp1(2))
                    End If
                Catch ex As Exception

                End Try
            Next

        End If

    End Sub
    ''' <summary>
    ''' The source must exist and the destination's parent must exist; the destination itself is
    ''' created if needed. With Overwrite False, files that already exist are kept. Each nested
    ''' call's parent is the folder just created, so its parent check passes.
    ''' </summary>
    Sub CopyDirectory(SourcePath As String,
                      DestPath As String,
                      Optional Overwrite As Boolean = False)


        Dim SourceDir As IO.DirectoryInfo = New IO.DirectoryInfo(SourcePath)


        Dim DestDir As IO.DirectoryInfo = New IO.DirectoryInfo(DestPath)


        If SourceDir.Exists Then

            If Not DestDir.Parent.Exists Then
                Throw (New IO.DirectoryNotFoundException _
                          ("Destination directory does not exist: " &
                          DestDir.Parent.FullName))
            End If

            If Not DestDir.Exists Then DestDir.Create()


            For Each File As IO.FileInfo In SourceDir.GetFiles


                If Overwrite Then
                    File.CopyTo(
                              IO.Path.Combine(DestDir.FullName, File.Name), True)
                Else
                    If Not IO.File.Exists(
                       IO.Path.Combine(DestDir.FullName, File.Name)) Then _
                       File.CopyTo(
                       IO.Path.Combine(DestDir.FullName, File.Name), False)
                End If

            Next


            For Each Directory As IO.DirectoryInfo In SourceDir.GetDirectories
                CopyDirectory(Directory.FullName,
                              IO.Path.Combine(DestDir.FullName, Directory.Name), Overwrite)
            Next

        Else
            Throw (New IO.DirectoryNotFoundException _
                ("Source directory does not exist: " & SourceDir.FullName))
        End If

    End Sub
    ''' <summary>
    ''' For the one server name checked here, reference data and its time.stamp are restored from
    ''' the cybenix.ref folder. For any other server, the time.stamp under DataPath is deleted, and
    ''' an error such as a missing file is ignored; the main window then fetches the reference data
    ''' again (ReloadAll, as process does on a "Start" message).
    ''' </summary>
    Public Sub ReloadData()
        ' Because of Option Compare Text, this server-name match ignores case.
        If Master.ServerIP = "www.tradingserver.example" Then


            ' The reference folder is copied over the folder named after the server, then its
            ' time.stamp replaces the one at the SetFolder root.
            CopyDirectory(Master.SetFolder & "cybenix.ref", Master.SetFolder & Master.ServerIP, True)
            System.IO.File.Copy(Master.SetFolder & "cybenix.ref\time.stamp", Master.SetFolder & "time.stamp", True)
        Else
            Try
                ' Delete errors, such as no time.stamp being there, are ignored so ReloadAll still
                ' runs.
                Kill(Master.SetFolder & Master.DataPath & "time.stamp")
            Catch ex As Exception

            End Try
            Master.frm.ReloadAll()

        End If

    End Sub
    ''' <summary>
    ''' Every "}" and every "OL|" is removed wherever it occurs, not only at the start, e.g.
    ''' "OL|abc}" becomes "abc". Any error from OrderResults is swallowed.
    ''' </summary>
    Sub DoOL(ByVal str As String)
        Try
            Dim str1 As String = str.Replace("}", "")
            str1 = str1.Replace("OL|", "")
            OrderResults(str1, False, "0", "No")

        Catch ex As Exception

        End Try
    End Sub

    Sub logout()
        RaiseEvent ForceOUTofSession()
    End Sub

    ''' <summary>
    ''' The text is split on "|", and field 2 then field 1 go to BulidBalance in that order, e.g.
    ''' "BL|x|y" calls BulidBalance("y", "x"). A reply with fewer than three fields throws inside
    ''' the Try and is dropped without applying anything.
    ''' </summary>
    Sub doBL(ByVal strin As String, Optional ByVal forec As Boolean = True)

        Try


            Dim spe() As String = strin.Split("|")

            ' CompareMethod.Binary makes this LOGOUT check case-sensitive despite Option Compare
            ' Text. After the event is raised, parsing still goes on.
            If InStr(strin, "LOGOUT", CompareMethod.Binary) > 0 Then
                RaiseEvent ForceOUTofSession()
            End If
            ' This notice text is removed before the second split so its characters cannot land in
            ' the balance fields.
            strin = strin.Replace("<br />" & vbLf & "<b>Notice</b>:  Undefined variable: userId in <b>C:\inetpub\brokerage_app\wwwroot\API\UserBalancesPortfolioAPI3.php</b> on line <b>88</b><br />", "")
            spe = strin.Split("|")

            ApplyBalanceReply(BulidBalance(spe(2), spe(1)), forec)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Column 0 gets the row index and other columns get "row, column", e.g. row 3 column 2 gives
    ''' "3, 2". CacheData False makes the grid ask again on every read.
    ''' </summary>
    Private Sub dsCbForConsol_CellDataRequested(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinDataSource.CellDataRequestedEventArgs) Handles dsCbForConsol.CellDataRequested


        If e.Column.Index = 0 Then

            e.Data = e.Row.Index
        Else
            e.Data = e.Row.Index & ", " & e.Column.Index
        End If

        e.CacheData = False
    End Sub

#Region "forListview"

    Public GroupedOrdersList As ComponentModel.BindingList(Of GroupedOrders) = New ComponentModel.BindingList(Of GroupedOrders)


    Public FullQtyDictioanry As New Dictionary(Of String, Double)

    Dim CancelledRowCase As New List(Of String)


    Dim Inrecursion As Boolean = False


    Dim CompletedGotNotified As New List(Of String)
    Dim CancelledGotNotified As New List(Of String)
    Dim RejectedGotNotified As New List(Of String)
    Dim ActiveGotNotified As New List(Of String)

#End Region

    Private controls1 As New Hashtable
    Private htmsgs As New Hashtable
    Private activeht As New Hashtable

End Class
End Namespace
