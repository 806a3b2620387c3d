Option Compare Text
Imports System.Threading

Namespace CYBENIX
Partial Public Class MasterAPIConnection
    Implements IDisposable

    ''' <summary>
    ''' The user's name from UserNameAPI (table user: englishName, arabicName). The reply is kept in
    ''' hshUserNames, so only the first call for an id, or a forced one, goes to the server.
    ''' </summary>
    Public Function GetUserNameAPI(ByVal id As String, Optional ByVal force As Boolean = False) As String
        Try
            Dim st As String
            If hshUserNames.ContainsKey(Trim(id)) And Not force Then
                st = hshUserNames(Trim(id))
            Else
                st = GetSKPage(ServerPath & "/API/UserNameAPI.php?userId=" & Trim(id) & "&outputType=xml", False, "", 0, "", "", "", 10000, False, False)
                hshUserNames(Trim(id)) = st
            End If
            Dim newDS As New DataSet
            newDS.ReadXml(New System.IO.StringReader(st))
            TriggersShared.Ds = newDS
            If Lang = 0 Then Return newDS.Tables("user").Rows(0).Item(0).ToString
            If Len(newDS.Tables("user").Rows(0).Item(1)) > 2 Then Return newDS.Tables("user").Rows(0).Item(1).ToString
            Return newDS.Tables("user").Rows(0).Item(0).ToString
        Catch ex As Exception
            Master.Logger("MasterAPIConnection.GetUserNameAPI", Now, ex.Message)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Name and sub-accounts first (NameReady), then the balances and positions of the user.
    ''' </summary>
    Public Sub GetUserInfoAPI(ByVal UserId As Object)
        Try
            Dim id As String = Trim(UserId.ToString)
            If Not UserIdVsUserName.ContainsKey(id) Then UserIdVsUserName.Add(id, getUserName(id, False))
            ReadSubUser(id, False)
            Dim u As userData
            u.UserId = id
            u.Username = UserIdVsUserName(id)
            u.subUsers = UserIdVsUserSubNames(id)
            u.Portfoilio = ""
            u.Balnce = ""
            RaiseEvent NameReady(u)
            doallchecks(id, True)
        Catch ex As Exception
            Master.Logger("MasterAPIConnection.GetUserInfoAPI", Now, ex.ToString)
        End Try
    End Sub

#Region "Timers"
    ''' <summary>
    ''' One orders call, run on the caller's thread. "Refreshing" hides the waiting indicator.
    ''' </summary>
    Public Sub DoSencyWithoutTask(ByVal state As Object)
        If state Is Nothing Then
            CheckOrders("No")
        Else
            CheckOrders(state.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Orders every five seconds. Each timer is one-shot and is re-armed when its work is done, so
    ''' runs never overlap.
    ''' </summary>
    Private Sub DofiveSecondsTasks(ByVal state As Object)
        Try
            If Not ForceStopTimerForManageOrder Then CheckOrders("No")
        Catch ex As Exception
            Master.Logger("MasterAPIConnection.DofiveSecondsTasks", Now, ex.ToString)
        End Try
        Try
            If FiveSecondTimer IsNot Nothing Then FiveSecondTimer.Change(5000, Timeout.Infinite)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Balances and positions every ten seconds: the client's own, or those of the broker's
    ''' connected customers.
    ''' </summary>
    Private Sub DoTenSecondTasks(ByVal state As Object)
        Try
            If Master.UserType = "client" Then
                If Master.tmpUserID > 0 Then doallchecks(Master.tmpUserID.ToString, False)
            Else
                checkBalnces()
            End If
        Catch ex As Exception
            Master.Logger("MasterAPIConnection.DoTenSecondTasks", Now, ex.ToString)
        End Try
        Try
            If TenSecondTimer IsNot Nothing Then TenSecondTimer.Change(10000, Timeout.Infinite)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' System announcements every minute.
    ''' </summary>
    Private Sub DoOneMinTasks(ByVal state As Object)
        Try
            GetAnnouncements()
        Catch ex As Exception
            Master.Logger("MasterAPIConnection.DoOneMinTasks", Now, ex.ToString)
        End Try
        Try
            If OneMinuteTimer IsNot Nothing Then OneMinuteTimer.Change(60000, Timeout.Infinite)
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
End Namespace
