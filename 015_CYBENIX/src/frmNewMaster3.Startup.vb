Option Compare Text

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Private ApproveWatcher As StockWatcher

    Private Sub frmNewMaster3_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Alerts raised anywhere through Master.ShowDesktopAlert show on this window.
        RemoveHandler Master.DesktopAlert, AddressOf ShowingDesktopAlert
        AddHandler Master.DesktopAlert, AddressOf ShowingDesktopAlert
        ' Stop loss and take profit of a position (UCZPositions' menu, through Master) open frmTPSL here.
        AddHandler Master.DoStopLoss4Positions, AddressOf DoSetStopLoss4PosCntrl
        AddHandler Master.DoTakeProfit4Positions, AddressOf DoSetTakeProfit4PosCntrl
        ' New system alerts (the SystemAlertsAPI poll) show as desktop alerts.
        RemoveHandler Master.SendAnnouncements, AddressOf RecieveAnnouncemets
        AddHandler Master.SendAnnouncements, AddressOf RecieveAnnouncemets
        ' This thread keeps the window's synchronization context. Under Mono a control made on a pool
        ' thread (as the pollers do) would otherwise leave that context on the pool thread, and a page
        ' that GetSKPage waits for on this thread would then time out behind that wait.
        WindowsFormsSynchronizationContext.AutoInstall = False
        ' The designer opens the window maximized, which only a window manager does (not Mono under
        ' a bare X server): it takes the monitor's working area itself.
        FixSizeForMonitor2()
        ' The orders polling (started from Shown) asks for the server's day before RunEverySecond first runs.
        ServerTime = Now.AddMinutes(Master.DiffTime)
    End Sub

    Private Sub frmNewMaster3_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        DelayedWork()
        CheckMyUpdates()
    End Sub

    ''' <summary>
    ''' The desktop alert options that frmAlertSettings saves: seconds in the registry, milliseconds
    ''' in Master.
    ''' </summary>
    Private Sub LoadAlertSettings()
        Master.Alert1AutoClose = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert1AutoClose", "False")
        Master.Alert2AutoClose = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert2AutoClose", "True")
        Master.Alert1AutoClose4Completed = GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert1AutoClose4Completed", "True")
        Master.Alert1ClosingDely = CInt(GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert1ClosingDely", "5")) * 1000
        Master.Alert2ClosingDely = CInt(GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert2ClosingDely", "5")) * 1000
        Master.Alert1ClosingDely4Completed = CInt(GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "Alert1ClosingDely4Completed", "6")) * 1000
        Master.SecondsToCheckForApporveOrdersAlert = CInt(GetSetting("NORVAREL" & Master.UserType & Master.IsOCLVersion, "Settings", "SecondsToCheckForApporveOrdersAlert", "60"))
        Master.StopShowingCompletedAlerts = GetSetting("CybenixTrader", "Options", "StopShowingCompletedAlerts", "False")
    End Sub

    ''' <summary>
    ''' Keeps ServerTime (local time moved by DiffTime minutes) current, once a second.
    ''' </summary>
    Private Sub RunEverySecond(ByVal state As Object)
        Try
            ServerTime = Now.AddMinutes(Master.DiffTime)
            ServerTimeVisted = True
        Catch ex As Exception
        End Try
        Try
            If RunEverySecondTimer IsNot Nothing Then RunEverySecondTimer.Change(1000, -1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Starts the orders, balances and announcements polling once per session.
    ''' </summary>
    Public Sub IntilizeMasterAPI()
        If Master.objMasterAPIConnection Is Nothing Then Master.objMasterAPIConnection = New MasterAPIConnection
        If Not Master.objMasterAPIConnection.MasterAPIConnIsInitialized Then Master.objMasterAPIConnection.Initialize()
    End Sub

    ''' <summary>
    ''' Runs off the UI thread before the workspace is restored: the subscribed markets' trading
    ''' status.
    ''' </summary>
    Private Sub LoadStartupData()
        Try
            Master.GetAllMktTradingStatus()
        Catch ex As Exception
            Master.Logger("LoadStartupData", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A client trades on his own account only.
    ''' </summary>
    Private Sub OtherAccountSettings()
        If Master.UserType = "client" Then
            TLAccountNo.Text = Master.tmpUserID.ToString
        End If
    End Sub

    ''' <summary>
    ''' The View templates menu, from the template files LoadSetupFiles listed at login.
    ''' </summary>
    Private Sub IntilizeDs()
        Try
            LoadSystemTemplates()
        Catch ex As Exception
            Master.Logger("IntilizeDs", Now, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Brokers are reminded of orders that wait for their approval (StockWatcher).
    ''' </summary>
    Public Sub checkapprove()
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf checkapprove))
            Exit Sub
        End If
        If ApproveWatcher Is Nothing Then
            ApproveWatcher = New StockWatcher("", Math.Max(1, Master.SecondsToCheckForApporveOrdersAlert \ 60), Me, Infragistics.Win.Misc.ScreenPosition.BottomRight, False)
        End If
        ApproveWatcher.Start()
    End Sub

End Class
End Namespace
