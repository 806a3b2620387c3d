' Saves the trading window's state when the application exits and rebuilds windows from saved
' state. GoingOut is the exit path: it stores the language, the active MDI child's title and the
' pane captions, then calls SaveLastSettings, which saves grid layouts, clears the Settings folder
' and writes one hash per watchlist or chart window through HashToXML. After that it may save the
' dock layout and writes the language file. CreateWl, CreateWlFrom and loadChFromSetting do the
' reverse, turning saved values back into windows. showanmi and hideAnmi share the animReady event
' and the test window, and RestDefualteLayout calls them around loading a default dock layout.
' Option Compare Text makes string comparisons here case-insensitive, including the Tag, UserType
' and "My Web Watchlist" checks.
Option Compare Text
Imports System.ServiceModel
Imports System.Threading
Imports System.IO
Imports System.Diagnostics
Imports System.Runtime.InteropServices
Imports Infragistics.Excel
Imports Infragistics.Win.UltraWinGrid.ExcelExport

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

#Region "Going OUT&Mets"

    ''' <summary>
    ''' Each step has its own Try, so a failed step is skipped and the rest of the shutdown still
    ''' runs. Any error outside those inner blocks is logged by the outer Catch, and the steps after
    ''' it do not run.
    ''' </summary>
    Public Sub GoingOut()
        Try

            Try
                Dim dc As Integer
                ' Gets a device context for the main window handle and releases it at once. Any
                ' failure is ignored.
                Dim vhwnd As IntPtr = System.Diagnostics.Process.GetCurrentProcess.MainWindowHandle
                Dim pnt As Integer = vhwnd.ToInt32
                dc = GetWindowDC(pnt)
                Master.ReleaseDC(pnt, dc)
            Catch ex As Exception ' user32 is Windows only
            End Try
            Master.CallShoworderToggel(False, Nothing)
            ' The language is stored under an application name that includes UserType and
            ' IsOCLVersion, so each user type and version keeps its own value.
            SaveSetting("NORVAREL" & Master.UserType & IsOCLVersion, "Settings", "WASAR", CStr(Lang))

            SaveLastMiniWL()
            Try
                ' When no MDI child is active, ActiveMdiChild is Nothing, the write throws inside
                ' this Try, and the last-open title is not recorded.
                Dim lastOpenFile As New StreamWriter(Master.SetFolder & "LastOpen")
                lastOpenFile.WriteLine(Me.ActiveMdiChild.Text)
                lastOpenFile.Close()
            Catch ex As Exception

            End Try

            Try
                ' These captions are reset to fixed English text before the optional SaveAsBinary
                ' below writes the dock layout.
                CType(UltraDockManager1.ControlPanes("Panel2"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "Positions "
                CType(UltraDockManager1.ControlPanes("Balances"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "Cash Summary"
                CType(UltraDockManager1.ControlPanes("Excuations"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "Executions"
                CType(UltraDockManager1.ControlPanes("orders1"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "Orders"
                CType(UltraDockManager1.ControlPanes("myBOrders"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "Broker Orders"
            Catch ex As Exception

            End Try
            SaveLastSettings()


            ' The layout is written only when newServer is False and Options > Layout (SaveLayoutOption)
            ' allows it: "1" always saves, "2" never, "0" (or no choice yet) asks. Arabic and English
            ' layouts go to separate files, each with the matching CNBC pane title.
            Dim layoutOption As String = GetSetting("NORVAREL", "Setting", "AlwaysSaveLayout", "0")
            ' A "0" prompts the user. Yes becomes "1" and No becomes "2", but the answer is kept
            ' only in this local variable, so it affects only this exit.
            If newServer = False And layoutOption = "0" Then
                layoutOption = If(MessageBox.Show(If(Lang = 1, "هل تريد حفظ تصميم الشاشة؟", "Do you want to save the window layout?"), LayoutToolStripMenuItem.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes, "1", "2")
            End If
            If newServer = False And layoutOption = "1" Then
                If Lang = 1 Then
                    CType(UltraDockManager1.ControlPanes("CNBC"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "الأخبار اليومية"
                    UltraDockManager1.SaveAsBinary(SetFolder & "interfaceAR.EX1.norvarel")
                Else

                    CType(UltraDockManager1.ControlPanes("CNBC"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "Daily News"
                    UltraDockManager1.SaveAsBinary(SetFolder & "interfaceEN.EX2.norvarel")
                End If
            End If
            ' The language file is written on every exit, even when newServer is True or the
            ' layout is not saved.
            Dim fileLang As New StreamWriter(SetFolder & "Set.NORVAREL")
            fileLang.WriteLine(Lang.ToString)
            fileLang.Close()
            Dim mynewforntab As New System.Diagnostics.Process

            Try

                ' OpenForms.Item looks the form up by its Name, so this closes a profile-check
                ' window only if one is open.
                Dim f As Form = Application.OpenForms.Item("frmCheckProfile")
                If f IsNot Nothing Then
                    f.Close()
                End If
            Catch ex As Exception

            End Try

        Catch eX As Exception
            Logger("Main Going OUt ", Now, eX.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The request runs on a thread-pool task and the caller does not wait for it. The endpoint
    ''' depends on UserType: "broker" uses the broker logout page and every other value uses the
    ''' user page. Errors are swallowed inside the task, so a failed logout never reaches the UI.
    ''' </summary>
    Private Sub LogoutFromServer()
        Dim t As System.Action
        t = Sub()
                Try
                    If UserType = "broker" Then
                        Dim pageAddress As String = ServerPath.ToString & "/API/logoutBroker.php"
                        GetSKPage(pageAddress, False, "", 0, "", "", "", 10000, False, False)
                    Else
                        Dim pageAddress As String = ServerPath.ToString & "/API/logoutUser.php"
                        GetSKPage(pageAddress, False, "", 0, "", "", "", 10000, False, False)
                    End If
                Catch ex As Exception

                End Try
            End Sub
        Task.Run(t)
    End Sub

    Private Sub CloseWebBrowser()
        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For each open multi-orders window, the parent layout is saved before its inner page layout.
    ''' One Try wraps the whole loop, so an error stops the save for every window after the failing
    ''' one.
    ''' </summary>
    Private Sub SaveMultiOrdersLayout()
        Try
            For Each frm As Form In Application.OpenForms
                If TypeOf frm Is frmMultiOrders2 Then
                    Dim f As frmMultiOrders2 = CType(frm, frmMultiOrders2)
                    f.SaveParentLayOut()
                    f.IgroupMultiOrderPage.SaveLayOut()
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves the group and position grid layouts, then the view mode. The view is "1" when the
    ''' tabbed MDI manager is enabled and "0" otherwise. It then creates the Settings folder if
    ''' needed and deletes its files before any window state below is saved. Full-quote windows and
    ''' host charts save themselves. Watchlists and charts are stored as small hashes through
    ''' HashToXML.
    ''' </summary>
    Public Sub SaveLastSettings()
        Try

            Igroup1.SaveLayOut()
            Igroup2.SaveLayOut()
            IgroupComp.SaveLayOut()

        Catch ex As Exception

        End Try

        Try
            UczPositions1.SaveLayOut()
        Catch ex As Exception

        End Try

        If UltraTabbedMdiManager1.Enabled = True Then
            SaveSetting("NORVAREL" & Master.UserType & IsOCLVersion, "Settings", "View", "1")
        Else
            SaveSetting("NORVAREL" & Master.UserType & IsOCLVersion, "Settings", "View", "0")
        End If
        Try
            Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(Master.SetFolder & "Settings")
            If di.Exists = False Then
                di.Create()
            End If

        Catch ex As Exception

        End Try
        Try
            ' The folder is emptied before the per-window hashes are written in this method.
            ' Without this, a file from a window closed since the last run could remain.
            Kill(Master.SetFolder & "Settings\*.*")
        Catch ex As Exception
        End Try
        ' SendEndAll runs between clearing the Settings folder and the loops that save each open
        ' window.
        Master.SendEndAll()
        Try
            For Each f As frmFullQutes In Application.OpenForms.OfType(Of frmFullQutes)
                If f.GetType Is GetType(frmFullQutes) Then
                    Dim r As frmFullQutes
                    r = DirectCast(f, frmFullQutes)
                    r.saveMyForm()
                End If
            Next
        Catch ex As Exception

        End Try

        Try
            For Each f As frmHostChart In Application.OpenForms.OfType(Of frmHostChart)
                Dim r As frmHostChart = CType(f, frmHostChart)
                r.savemysettings()
            Next
        Catch ex As Exception

        End Try
        Try
            ' Floating watchlists are handled here because MdiChildren, used below, does not
            ' include them. They are saved with ISOUT "1", and MDI children are saved with ISOUT
            ' "0".
            For Each f As FrmNewWatchlist In Application.OpenForms.OfType(Of FrmNewWatchlist)
                If f.Tag = "WL" Then
                    Dim r As FrmNewWatchlist = f
                    If r.IsMdiChild = False Then
                        Dim hash As New Hashtable
                        hash.Add("Market", r.WatchList1.MarketName)
                        hash.Add("X", r.Location.X)
                        hash.Add("Y", r.Location.Y)
                        hash.Add("W", r.Width)
                        hash.Add("H", r.Height)
                        hash.Add("ISOUT", "1")
                        hash.Add("RMTOpen", r.WatchList1.IsDockedMarketTradesOpen)
                        ' The file name is built from the trimmed market name only. Two watchlists
                        ' on the same market write the same file, and the one saved last is kept.
                        Master.HashToXML(hash, Trim(r.WatchList1.MarketName) & ".WL")
                        r.WatchList1.SaveSettings()
                    End If
                End If
            Next

        Catch ex As Exception

        End Try


        Try
            Dim hash As New Hashtable
            Dim marketwatch As Form
            ' Each child has its own Try, so one window that fails to save does not stop the
            ' others. Children whose Tag is not "Chart" or "WL" are skipped.
            For Each marketwatch In MdiChildren()
                Try

                    Select Case CType(marketwatch, Form).Tag
                        Case "Chart"

                            SaveChartSettings(marketwatch)

                        Case "WL"

                            Dim Watchlist As FrmNewWatchlist = marketwatch

                            hash = New Hashtable
                            hash.Add("Market", Watchlist.WatchList1.MarketName)
                            hash.Add("X", Watchlist.Location.X)
                            hash.Add("Y", Watchlist.Location.Y)
                            hash.Add("W", Watchlist.Width)
                            hash.Add("H", Watchlist.Height)
                            hash.Add("ISOUT", "0")
                            hash.Add("RMTOpen", Watchlist.WatchList1.IsDockedMarketTradesOpen)

                            Master.HashToXML(hash, Trim(Watchlist.WatchList1.MarketName) & ".WL")
                            Watchlist.WatchList1.SaveSettings()
                    End Select
                Catch ex As Exception

                End Try
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves one chart window (SaveLastSettings' "Chart" case). A method of its own: where WPF is
    ''' missing (Mono) the chart's StockChartX type cannot load, so only this call fails and the
    ''' rest of the layout is still saved.
    ''' </summary>
    Private Sub SaveChartSettings(ByVal marketwatch As Form)
        ' The file name joins the chart symbol and the window handle, so two open charts on the
        ' same symbol get different files. MyFile is set before SaveFile1 runs and is also stored
        ' under "File", so loadChFromSetting can restore it.
        Dim hash As Hashtable
        Dim frmc As Charting.frmMainChartWpf = marketwatch

        hash = New Hashtable
        hash.Add("Symbol", frmc.symb)
        hash.Add("MasterPeriod", Val(frmc.MyMasterPeriod))
        hash.Add("MinorPeriod", Val(frmc.MyMinorPeriod))
        hash.Add("X", frmc.Location.X)
        hash.Add("Y", frmc.Location.Y)
        hash.Add("W", frmc.Width)
        hash.Add("H", frmc.Height)
        hash.Add("TID", frmc.tickId)
        ' "Recoreds" is stored only when MyMasterPeriod is -1. loadChFromSetting checks for this
        ' key.
        If frmc.MyMasterPeriod = -1 Then
            hash.Add("Recoreds", frmc._stockChartX.VisibleRecordCount)
        End If
        Dim fileName As String = frmc._stockChartX.Symbol & frmc.Handle.ToString
        frmc.MyFile = fileName
        hash.Add("File", fileName)
        frmc.SaveFile1()

        Master.HashToXML(hash, Trim(frmc.MyFile) & ".CHR")
    End Sub



#End Region

#Region "load Symbol From file"
    ''' <summary>
    ''' Only the size, id and symbol are applied, and the x and y arguments are not used. DoEvents
    ''' processes pending messages, so the new chart is shown before the caller continues.
    ''' </summary>
    Sub CreateChart(ByVal x As Integer, y As Integer, Height As Integer, Weadth As Integer, id As String, symbol As String)

        Dim frm As New Charting.frmMainChartWpf
        frm.MdiParent = Me
        frm.SID = id
        frm.SName = symbol
        frm.Height = Height
        frm.Width = Weadth

        frm.loaded = True
        frm.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns without creating anything if a tab for the market's full name already exists. The
    ''' English or Arabic name map is chosen by Lang. If the market is missing from the map, the
    ''' outer Catch ends the call silently.
    ''' </summary>
    Sub CreateWlFrom(ByVal MKT As String, X As Integer, y As Integer, hieght As Integer, width As Integer)

        Try

            If Lang <> 1 Then
                If FindTab(Master.MktsVsMKTFullName(MKT)) Then
                    Return
                End If
            Else
                If FindTab(Master.MKtsVsMKTFullArName(MKT)) Then
                    Return
                End If
            End If
            Dim issub As Boolean

            If MKT.Trim = "My Web Watchlist" Then
                issub = False
            Else
                issub = True
            End If


            ' The last constructor argument here is False. CreateWl passes loadingfromFile in that
            ' position instead.
            Dim WatchListform As New FrmNewWatchlist(issub, UserName, pass, UserType, StreamServer, StreamPort, MKT, "", "1", 0, False, False)

            WatchListform.MdiParent = Me
            UltraTabbedMdiManager1.BeginUpdate()

            WatchListform.Show()
            WatchListform.Width = width
            WatchListform.Height = hieght

            WatchListform.Location = New Point(X, y)
            UltraTabbedMdiManager1.EndUpdate()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles the watchlist Filter event with a character code. Code 8 (backspace) removes the
    ''' last character and does nothing when the text is empty. Code 27 (escape) clears the filter.
    ''' Any other code is appended only if it is a letter or digit.
    ''' </summary>
    Sub Myfiter(id As Integer)

        If id = 8 Then
            If ttfilter.Text.Length > 0 Then
                ttfilter.Text = ttfilter.Text.Remove(ttfilter.Text.Length - 1, 1)
            Else
            End If
        ElseIf id = 27 Then
            ttfilter.Clear()

        Else
            If Char.IsLetterOrDigit(Chr(id)) Then
                ttfilter.Text = ttfilter.Text & Chr(id)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The duplicate-tab check is wrapped in its own Try, so a market missing from the name map
    ''' still gets a watchlist. This differs from CreateWlFrom. When isout is False, the window
    ''' becomes an MDI child and X, y, width and hieght are ignored. When isout is True, the form
    ''' floats at the given size and position.
    ''' </summary>
    Sub CreateWl(ByVal MKT As String, X As Integer, y As Integer, hieght As Integer, width As Integer, Optional loadingfromFile As Boolean = False, Optional isout As Boolean = False, Optional IsDockedMarketTradesOpen As Boolean = False)

        Try

            Try

                If Lang <> 1 Then
                    If FindTab(Master.MktsVsMKTFullName(MKT)) Then
                        Return
                    End If
                Else
                    If FindTab(Master.MKtsVsMKTFullArName(MKT)) Then
                        Return
                    End If
                End If

            Catch ex As Exception

            End Try
            Dim issub As Boolean

            If MKT.Trim = "My Web Watchlist" Then
                issub = False
            Else
                issub = True

            End If

            Dim WatchListform As New FrmNewWatchlist(issub, UserName, pass, UserType, StreamServer, StreamPort, MKT, "", "1", 0, False, loadingfromFile)
            WatchListform.WatchList1.IsDockedMarketTradesOpen = IsDockedMarketTradesOpen
            AddHandler WatchListform.WatchList1.Filter, AddressOf Myfiter

            If isout = False Then
                WatchListform.MdiParent = Me
            Else
                ' The size and a manual start position are set before Show so the form opens in
                ' place. They are applied again after Show below.
                WatchListform.Size = New Size(width, hieght)
                WatchListform.StartPosition = FormStartPosition.Manual
                WatchListform.Location = New Point(X, y)
            End If

            If isout = True Then

                WatchListform.Show()
                WatchListform.StartPosition = FormStartPosition.Manual
                WatchListform.Width = width
                WatchListform.Height = hieght

                WatchListform.Location = New Point(X, y)
            Else

                ' BeginUpdate and EndUpdate around Show let the tabbed MDI manager add the new tab
                ' in one update.
                UltraTabbedMdiManager1.BeginUpdate()

                WatchListform.Show()

                UltraTabbedMdiManager1.EndUpdate()

            End If

        Catch ex As Exception
            Logger("WLHolder.CreateWL()", Now, ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Expects a ChObj that carries the chart form and the hash written by SaveChartSettings. For
    ''' MasterPeriod -1 with "Recoreds" 120, the chart shows 120 visible records. If that key is
    ''' missing, MyMasterPeriod becomes 365, while OLDmasterPeriod still receives the stored -1. The
    ''' market is looked up from the stored TID, and "FXCOM" sets isFix.
    ''' </summary>
    Public Sub loadChFromSetting(obj As Object)
        Try

            Dim CH As ChObj
            CH = obj
            Dim frmc As Charting.frmMainChartWpf = CH.frmc
            Dim ht As Hashtable = CH.ht

            frmc.SName = ht.Item("Symbol")
            frmc.symb = ht.Item("Symbol")
            frmc.SID = ht.Item("TID")

            Dim mkt As String = TidVsMKT(CInt(frmc.SID))
            If mkt = "FXCOM" Then
                frmc.isFix = True
            End If
            frmc.MyMasterPeriod = ht.Item("MasterPeriod")
            If frmc.MyMasterPeriod = -1 Then
                If ht.ContainsKey("Recoreds") Then
                    frmc.MyVisableRecords = ht.Item("Recoreds")
                Else
                    frmc.MyMasterPeriod = 365

                End If
            End If
            frmc.MyMinorPeriod = ht.Item("MinorPeriod")
            frmc.OLDmasterPeriod = ht.Item("MasterPeriod")
            frmc.OLDMinorPeriod = ht.Item("MinorPeriod")
            frmc.loaddedfromFile = True
            frmc.isAutoScroll = True
            frmc._stockChartX.Symbol = ht.Item("Symbol")
            ' Hashes without a "File" entry leave MyFile unchanged and loading continues.
            Try
                Dim filename As String = ht.Item("File")
                frmc.MyFile = filename
            Catch ex As Exception

            End Try
            frmc.LoadFile1(ht.Item("TID"), ht.Item("Symbol"))
            ' Real-time X labels are turned on only for minor periods below 6. For example, 5
            ' enables them and 15 disables them.
            If frmc.MyMinorPeriod < 6 Then
                frmc._stockChartX.RealTimeXLabels = True
            Else

                frmc._stockChartX.RealTimeXLabels = False
            End If
            frmc._stockChartX.UpdateLayout()
            frmc.showordersG = showorderinchart
        Catch ex As Exception

        End Try

    End Sub

#End Region


    ''' <summary>
    ''' The event starts signalled, so hideAnmi does not block if showanmi was never called.
    ''' showanmi resets it, and the animation thread sets it again once the window is shown or its
    ''' startup fails.
    ''' </summary>
    Private animReady As New ManualResetEvent(True)

    ''' <summary>
    ''' Blocks until the animation thread has shown its window or given up, then closes that window
    ''' on its own thread. If startup failed, test may not hold a working window, so callers wrap
    ''' this call in Try.
    ''' </summary>
    Public Sub hideAnmi()
        animReady.WaitOne()
        CloseWindowSafe(test)


    End Sub
    Public Sub showanmi()
        ' The WPF busy window needs an STA thread with its own Dispatcher loop. As a background
        ' thread it does not keep the process alive on exit.
        ' Without WPF (not Windows) the window's assembly fails to load (its type, on a later call)
        ' and no busy window shows.
        Dim animThread As New Thread(Sub()
                                         Try
                                             ThreadStartingPoint()
                                         Catch ex As IO.FileNotFoundException
                                         Catch ex As TypeLoadException
                                         Finally
                                             ' Setting the event in Finally releases a waiting
                                             ' hideAnmi even when the window could not be created.
                                             animReady.Set()
                                         End Try
                                     End Sub)
        animThread.SetApartmentState(ApartmentState.STA)
        animThread.IsBackground = True
        animReady.Reset()
        animThread.Start()

    End Sub

    ''' <summary>
    ''' Creates the busy window on this thread and shows it topmost. It then signals animReady and
    ''' runs the Dispatcher loop, which blocks until the window's Closed handler requests shutdown.
    ''' EnableModelessKeyboardInterop lets the WPF window receive keyboard input next to the
    ''' WinForms forms.
    ''' </summary>
    Private Sub ThreadStartingPoint()
        Try
            test = New WindowsProgressRingSample.MainWindow()
            AddHandler CType(test, WindowsProgressRingSample.MainWindow).Closed, Sub(sender, args) System.Windows.Threading.Dispatcher.CurrentDispatcher.BeginInvokeShutdown(System.Windows.Threading.DispatcherPriority.Background)

            System.Windows.Forms.Integration.ElementHost.EnableModelessKeyboardInterop(test)
            test.Topmost = True

            test.Show()
            animReady.Set()
            System.Windows.Threading.Dispatcher.Run()
        Catch e As System.Threading.ThreadAbortException
            test.Close()

        End Try

    End Sub

    ''' <summary>
    ''' A WPF window may only be closed from the thread that owns its Dispatcher. Other threads
    ''' therefore use Dispatcher.Invoke, which waits until the close has run.
    ''' </summary>
    Private Sub CloseWindowSafe(w As WindowsProgressRingSample.MainWindow)
        If w.Dispatcher.CheckAccess() Then
            w.Close()
        Else
            w.Dispatcher.Invoke(System.Windows.Threading.DispatcherPriority.Normal, New ThreadStart(AddressOf w.Close))

        End If

    End Sub

    ''' <summary>
    ''' Cancelling the template dialog changes nothing. For Arabic, the Arabic default layout is
    ''' always loaded. For English, OK loads the first English default, and any other non-Cancel
    ''' result closes the broker-orders pane, loads the second default and adjusts sizes with
    ''' FixSizeForMonitor2. The busy window is shown before loading and hidden at the end.
    ''' </summary>
    Sub RestDefualteLayout()
        Dim a As New DlgTemplate
        Dim result As DialogResult = a.ShowDialog
        If result = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Try
            showanmi()

        Catch ex As Exception

        End Try

        Try
            If Lang = "1" Then
                UltraDockManager1.LoadFromBinary(SetFolder & "interfaceDefAR.EX1.norvarel")

            Else
                If result = Windows.Forms.DialogResult.OK Then
                    UltraDockManager1.LoadFromBinary(SetFolder & "interfaceDefEN.EX1.norvarel")
                Else
                    Try
                        CType(UltraDockManager1.ControlPanes("myBOrders"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True
                    Catch ex As Exception

                    End Try
                    UltraDockManager1.LoadFromBinary(SetFolder & "interfaceDefEN2.EX1.norvarel")
                    Application.DoEvents()
                    FixSizeForMonitor2()

                End If
            End If

            If Lang = 0 Then
                CType(UltraDockManager1.ControlPanes("CNBC"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "Daily News"
            Else
                CType(UltraDockManager1.ControlPanes("CNBC"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "الأخبار اليومية"

            End If

        Catch ex As Exception

        End Try


        ' This block is outside any Try, so a missing pane throws to the caller and the final
        ' hideAnmi is not reached.
        If UserType = "client" Then

            CType(UltraDockManager1.ControlPanes("myorders"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True
            CType(UltraDockManager1.ControlPanes("NetPos"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True
            CType(UltraDockManager1.ControlPanes("myBOrders"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True
        Else
            CType(UltraDockManager1.ControlPanes("news"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = False
            ' The news pane's dock area is kept at least 65 pixels tall with its width unchanged.
            ' For example, a height of 40 becomes 65 and a height of 80 is left as it is.
            If CType(CType(UltraDockManager1.ControlPanes("news"), Infragistics.Win.UltraWinDock.DockablePaneBase).DockAreaPane, Infragistics.Win.UltraWinDock.DockablePaneBase).Size.Height < 65 Then
                CType(CType(UltraDockManager1.ControlPanes("news"), Infragistics.Win.UltraWinDock.DockablePaneBase).DockAreaPane, Infragistics.Win.UltraWinDock.DockablePaneBase).Size = New Size(CType(CType(UltraDockManager1.ControlPanes("news"), Infragistics.Win.UltraWinDock.DockablePaneBase).DockAreaPane, Infragistics.Win.UltraWinDock.DockablePaneBase).Size.Width, 65)
            End If
        End If
        Try
            ' The broker-orders pane is closed after every reset, whatever the user type.
            CType(UltraDockManager1.ControlPanes("myBOrders"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True
        Catch ex As Exception

        End Try

        If IsZenratraHub Then
            CType(UltraDockManager1.ControlPanes("CNBC"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True
            CnbcTv.Visible = False
        End If

        ' checkWindows runs after all pane changes and before the busy window is hidden.
        checkWindows()
        Try
            hideAnmi()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens DFM and ADX watchlists only for markets present in the name map. The zero sizes have
    ''' no effect because CreateWl ignores geometry for MDI children.
    ''' </summary>
    Sub loadEmaar()


        Dim k As Boolean = False
        If MktsVsMKTFullName.ContainsKey("DFM") Then
            CreateWl("DFM", 0, 0, 0, 0, loadingfromFile:=True)
            k = True
        End If

        If MktsVsMKTFullName.ContainsKey("ADX") Then
            CreateWl("ADX", 0, 0, 0, 0, loadingfromFile:=True)
            k = True
        End If

    End Sub
    ''' <summary>
    ''' Opens a chart through CallChart for one fixed id and symbol pair.
    ''' </summary>
    Sub LoadGold()
        CallChart("11162", "GOLD")
    End Sub
    Sub LoadHr()
        Dim a As Object = "11449"
        CallChart(a, "HRHO")
    End Sub

End Class
End Namespace
