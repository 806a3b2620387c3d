' Builds the main trading window's state after load: it picks menu items by user type and server,
' adds custom watchlists from a settings file, restores a saved docking layout per interface
' language and fixes pane sizing and docking rules. It also handles the language switch (persisted
' to a file, then an app restart), style-library selection, menu items that open server web pages
' or Master dialogs, and a minimize flag. Most steps sit in their own empty Try blocks, so one
' failing step does not stop the next. Option Compare Text makes every string "=" here
' case-insensitive, so a UserType of "Broker" matches "broker".
Option Compare Text
Namespace CYBENIX
Partial Public Class frmNewMaster3 : Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the load-time setup in a fixed order: menu visibility, watchlist menu rebuild, docking
    ''' layout restore, MDI window list, hub-only pane changes, and finally LoadDesktopSettings.
    ''' LoadDesktopSettings therefore runs after every layout and visibility change made above it.
    ''' </summary>
    Private Sub DoSomeStuffFromLoad()
        Try


            If Master.UserType = "broker" Then
                OpenCybenixWebApp.Visible = True
            Else
                OpenCybenixWebApp.Visible = False
            End If
            Try
                ' Set inside the same Try as the server check, so a throw here also skips the
                ' markets-settings visibility and AllowDrop.
                stand2.isWatchlist = True
                If Master.ServerIP = "www.zagtrader.example" Then
                    MarketsSettingsToolStripMenuItem.Visible = True
                Else
                    MarketsSettingsToolStripMenuItem.Visible = False
                End If

                Me.AllowDrop = True
            Catch ex As Exception

            End Try


            Try
                ' The combo is cleared before the file is read, so its contents come only from the
                ' file entries added below and never repeat on a second call.
                WatchList1.CboWl.BeginUpdate()
                WatchList1.CboWl.Items.Clear()
                WatchList1.CboWl.EndUpdate()
            Catch ex As Exception

            End Try

            Try
                Dim i As Integer
                ' ReadAllText throws if all.WL is missing; the empty Catch then leaves the
                ' watchlist menu and combo with no custom entries.
                Dim MyReader1 As String = System.IO.File.ReadAllText(Master.SetFolder & "WLCustome\all.WL")
                Dim StrX() As String = MyReader1.Split(vbNewLine)
                For i = 0 To StrX.Length - 1
                    Dim WLName As String = StrX(i) 'wl name
                    ' If the split breaks only on carriage returns, each later line still starts
                    ' with a line feed. Removing it keeps names such as "Gulf" from being stored
                    ' as a line feed followed by "Gulf".
                    WLName = WLName.Replace(vbLf, "")

                    ' Blank lines, including the empty piece after a trailing newline, are
                    ' skipped, so "A\r\n\r\nB\r\n" yields two watchlists.
                    If Len(WLName) > 0 Then 'Does the WL file name contain data?
                        Dim obj As New ToolStripMenuItem(WLName)
                        ' The same name goes into MyCuWL, both market-name maps, the combo and the
                        ' menu item's Tag. A throw on any Add, such as on a repeated name, exits
                        ' the whole loop through the outer Catch, so later names in the file are
                        ' not added.
                        Master.MyCuWL.Add(WLName, 1)
                        obj.Tag = WLName
                        ' Every custom item shares CustomXWatchlist as its handler, and that
                        ' handler can tell items apart only by Tag, which holds the name.
                        AddHandler obj.Click, AddressOf CustomXWatchlist
                        WatchList1.CboWl.BeginUpdate()
                        WatchList1.AddMarketToMenu(WLName, WLName)
                        Master.MktsVsMKTFullName.Add(WLName, WLName)
                        Master.MKtsVsMKTFullArName.Add(WLName, WLName)
                        WatchList1.CboWl.EndUpdate()
                        MyWaToolStripMenuItem.DropDownItems.Add(obj)
                    End If

                Next
            Catch ex As Exception

            End Try

            Try
                ' Master.Lang nonzero selects the Arabic layout file and captions. Zero selects
                ' the English file.
                If Master.Lang Then 'Arabic
                    Try
                        ' The saved Arabic layout is loaded before any pane settings, so the
                        ' settings below override what the file restored. A load failure is
                        ' logged, but the settings still run against the designer layout.
                        Me.UltraDockManager1.LoadFromBinary(Master.SetFolder & "interfaceAR.EX1.norvarel")
                        DirectCast(Me.UltraDockManager1.ControlPanes("CNBC"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "الأخبار اليومية"
                    Catch ex As Exception
                        Master.Logger("Main Form ", Now, ex.ToString)
                    End Try
                    ' Unlike the English branch, this branch also makes dock area 2 resizable and
                    ' locks control panes 1 to 4, not 1 to 3, against dragging and floating.
                    DirectCast(Me.UltraDockManager1.DockAreas(2), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowResize = Infragistics.Win.DefaultableBoolean.True
                    DirectCast(Me.UltraDockManager1.ControlPanes("nav"), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowResize = Infragistics.Win.DefaultableBoolean.True
                    DirectCast(Me.UltraDockManager1.ControlPanes("watchlist"), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowResize = Infragistics.Win.DefaultableBoolean.True

                    DirectCast(Me.UltraDockManager1.ControlPanes("cnbc"), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowResize = Infragistics.Win.DefaultableBoolean.True

                    ' Panes are addressed by position here but by key elsewhere, so reordering
                    ' panes in the designer changes which panes are locked.
                    DirectCast(Me.UltraDockManager1.ControlPanes(1), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowDragging = Infragistics.Win.DefaultableBoolean.False
                    DirectCast(Me.UltraDockManager1.ControlPanes(2), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowDragging = Infragistics.Win.DefaultableBoolean.False
                    DirectCast(Me.UltraDockManager1.ControlPanes(3), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowDragging = Infragistics.Win.DefaultableBoolean.False
                    DirectCast(Me.UltraDockManager1.ControlPanes(4), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowDragging = Infragistics.Win.DefaultableBoolean.False


                    DirectCast(Me.UltraDockManager1.ControlPanes(1), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.False
                    DirectCast(Me.UltraDockManager1.ControlPanes(2), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.False
                    DirectCast(Me.UltraDockManager1.ControlPanes(3), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.False
                    DirectCast(Me.UltraDockManager1.ControlPanes(4), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.False


                    DirectCast(Me.UltraDockManager1.ControlPanes(3), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "مؤشرات الأسواق"

                    DirectCast(Me.UltraDockManager1.ControlPanes("cnbc"), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowClose = Infragistics.Win.DefaultableBoolean.True
                Else

                    Try
                        Dim s As New System.IO.FileInfo(Master.SetFolder & "interfaceEN.EX2.norvarel")
                        ' The English layout is applied only when the file is over 5000 bytes. A
                        ' 4,000-byte file is skipped and the designer layout stays, but myBOrders
                        ' is still closed and the news pane is still renamed. A missing file makes
                        ' the Length call throw, which skips the rename as well.
                        If s.Length > 5000 Then

                            Me.UltraDockManager1.LoadFromBinary(Master.SetFolder & "interfaceEN.EX2.norvarel")
                            ' For clients the loaded layout may have saved the order and
                            ' net-position panes open, so they are closed again after loading.
                            If Master.UserType = "client" Then
                                DirectCast(Me.UltraDockManager1.ControlPanes("myorders"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True
                                DirectCast(Me.UltraDockManager1.ControlPanes("NetPos"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True
                            End If
                            Try
                                ' Pane captions are reset after loading, so captions stored in the
                                ' layout file are replaced by these.
                                DirectCast(Me.UltraDockManager1.ControlPanes("Panel2"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "Positions "
                                DirectCast(Me.UltraDockManager1.ControlPanes("Balances"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "Cash Summary"
                                DirectCast(Me.UltraDockManager1.ControlPanes("Excuations"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "Executions"
                                DirectCast(Me.UltraDockManager1.ControlPanes("orders1"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "Orders"
                            Catch ex As Exception

                            End Try
                            UczPositions1.Dock = DockStyle.Fill
                        End If
                        Try
                            ' Contains is checked first because older layout files may lack this
                            ' pane.
                            If Me.UltraDockManager1.ControlPanes.Contains("myBOrders") Then DirectCast(Me.UltraDockManager1.ControlPanes("myBOrders"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True

                        Catch ex As Exception

                        End Try

                        DirectCast(Me.UltraDockManager1.ControlPanes("CNBC"), Infragistics.Win.UltraWinDock.DockablePaneBase).Text = "Daily News"
                    Catch ex As Exception

                    End Try
                    ' These run even when the layout file was skipped or failed, so the sizing and
                    ' locking rules hold for either layout.
                    DirectCast(Me.UltraDockManager1.ControlPanes("nav"), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowResize = Infragistics.Win.DefaultableBoolean.True
                    DirectCast(Me.UltraDockManager1.ControlPanes("watchlist"), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowResize = Infragistics.Win.DefaultableBoolean.True

                    DirectCast(Me.UltraDockManager1.ControlPanes("cnbc"), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowResize = Infragistics.Win.DefaultableBoolean.True

                    DirectCast(Me.UltraDockManager1.ControlPanes(1), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowDragging = Infragistics.Win.DefaultableBoolean.False
                    DirectCast(Me.UltraDockManager1.ControlPanes(2), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowDragging = Infragistics.Win.DefaultableBoolean.False
                    DirectCast(Me.UltraDockManager1.ControlPanes(3), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowDragging = Infragistics.Win.DefaultableBoolean.False


                    DirectCast(Me.UltraDockManager1.ControlPanes(1), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.False
                    DirectCast(Me.UltraDockManager1.ControlPanes(2), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.False
                    DirectCast(Me.UltraDockManager1.ControlPanes(3), Infragistics.Win.UltraWinDock.DockablePaneBase).Settings.AllowFloating = Infragistics.Win.DefaultableBoolean.False
                End If

            Catch ex As Exception

            End Try

            ' Hands the MDI child window list to this menu item, which WinForms then fills with
            ' the open child forms.
            MnuMain.MdiWindowListItem = ToolStripMenuItem22

        Catch ex As Exception
            ' Only failures outside the inner Try blocks reach here, such as a missing pane key in
            ' the English branch's settings.
            Master.Logger("Main App ", Now, ex.Message & vbNewLine & ex.StackTrace)
        End Try

        ' This block is outside the Try, so an exception here goes back to the caller and
        ' LoadDesktopSettings does not run.
        If Master.IsZenratraHub = True Then
            DirectCast(UltraDockManager1.ControlPanes("cnbc"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True


            ' The check mark is set only when the news pane is neither closed nor hidden. Or
            ' evaluates both sides, so the pane key must exist for either outcome.
            If DirectCast(Me.UltraDockManager1.ControlPanes("news"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True Or UltraDockManager1.ControlPanes("news").IsVisible = False Then
                MarketsNewsBarToolStripMenuItem.Checked = False
            Else
                MarketsNewsBarToolStripMenuItem.Checked = True
            End If
            tlShowWhatsNew.Visible = False
            CnbcTv.Visible = False
        End If
        LoadDesktopSettings()

    End Sub


    ''' <summary>
    ''' Shows or hides menu items and panes by user type. Brokers and clients each set their own
    ''' list, and any other user type keeps the designer defaults.
    ''' </summary>
    Private Sub ShowHideControlsOnMainWindow()
        If Master.UserType = "broker" Then

            tlmultiOrderPage.Visible = True
            ConsolidatedStatementOfAccountToolStripMenuItem.Visible = True
            miMyAcclount.Visible = False
            TLConsoleTypeOptions.Visible = True
            tlShowNIN.Visible = True
            DontAutoFillSymbolToolStripMenuItem.Visible = True
            VideoStreamToolStripMenuItem.Visible = False
            PrefToolStrip.Visible = False
            TLAccs.Visible = False
            TLAccountNo.Visible = True
            TLSearchUsers.Visible = True
            Tlhead.Visible = True
            TLlblNAme.Visible = True
            TlAccountName.Visible = False
            AccountLookupToolStripMenuItem.Visible = False
            TransfersToolStripMenuItem.Visible = False
            ManageGroupsToolStripMenuItem.Visible = True
            InvestorProfileToolStripMenuItem.Visible = True
            InvestorLookupToolStripMenuItem.Visible = True
            AssetSummaryToolStripMenuItem.Visible = True
            SharesReservationToolStripMenuItem.Visible = True
            TechnicalScreenerToolStripMenuItem.Visible = True
            FundamentalScreenerToolStripMenuItem.Visible = True
            RepItemStrip.Visible = True
            SystemServicesToolStripMenuItem.Visible = True
            IvestorStripMenuItem4.Visible = True
            ManageGroupsToolStripMenuItem.Visible = True
        ElseIf Master.UserType = "client" Then
            ConsolidatedStatementOfAccountToolStripMenuItem.Visible = False 'in order to show it to the brokers
            HistoricalOrdersClientsToolStripMenuItem1.Visible = True
            TLConsoleTypeOptions.Visible = True
            MassPlacingOrdersToolStripMenuItem15.Visible = False
            ToolStripSeparator10.Visible = False


            NoCustomer2.Visible = False
            ChangePwdToolStripMenuItem.Visible = False
            CurrencyExchangeToolStripMenuItem2.Visible = True
            ToolStripMenuItem6.Visible = False
            HistoricalOrdersBrokers.Visible = False
            OrderInstr.Visible = False
            CustomerTradingPerformanceToolStripMenuItem.Visible = False
            MyOrderstOOLsTRIP.Visible = False
            NetPositionsToolstrip.Visible = False
            tlAutoRunApprove.Visible = False
            ' These closes have no Contains check, unlike the load path.
            DirectCast(UltraDockManager1.ControlPanes("myorders"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True
            DirectCast(UltraDockManager1.ControlPanes("NetPos"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True
            DirectCast(UltraDockManager1.ControlPanes("myBOrders"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = True


            DontAutoFillSymbolToolStripMenuItem.Visible = True
            tlShowNIN.Visible = False
            ' Clearing the shortcuts means clients cannot open these reports from the keyboard,
            ' even where the menu items stay visible.
            HistoricalOrdersReportToolStripMenuItem.ShortcutKeys = Nothing
            CustomerGainLossToolStripMenuItem.ShortcutKeys = Nothing
            ShowConsoleHistoricalOrdersTabToolStripMenuItem.Visible = False
            ToolStripMenuItem2.Visible = False
            TlAccountName.Visible = False
            GroupTradeConsoleToolStripMenuItem.Visible = False
            ToolStripSeparator15.Visible = False
            ToolStripSeparator17.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Lists only *.isl files directly inside the directory and adds FileInfo objects, not names,
    ''' so the selection handler can cast the selected item back. A Nothing directory adds nothing.
    ''' </summary>
    Private Sub LoadComboWithStyleLibraryFiles(ByVal comboBox As System.Windows.Forms.ComboBox, ByVal fromDirectory As System.IO.DirectoryInfo)
        If fromDirectory Is Nothing Then Return
        Dim styleFiles() As System.IO.FileInfo = fromDirectory.GetFiles("*.isl")

        For Each file As System.IO.FileInfo In styleFiles
            comboBox.Items.Add(file)
        Next 'file
    End Sub
    Private Sub coStyleLibraryFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' TryCast gives Nothing when the selection is empty or not a FileInfo. The watcher is
        ' still told, but no style is loaded in that case.
        Dim file As System.IO.FileInfo = TryCast(DirectCast(sender, System.Windows.Forms.ComboBox).SelectedItem, System.IO.FileInfo)
        Master.StyleLibraryWatcher.UpdateStatus(file)

        SetControlsEnabledStatus()

        If file Is Nothing Then Return
        ' Loads the style library from the file's full path through Infragistics AppStyling,
        ' restyling the application's Infragistics controls.
        Infragistics.Win.AppStyling.StyleManager.Load(file.FullName)

    End Sub
    Private Sub SetControlsEnabledStatus()

    End Sub

    ''' <summary>
    ''' Both branches build the same four-column message table and bind it to IGMesg. The Arabic
    ''' branch also applies the ar-JO locale afterward. A throw anywhere is swallowed, so the Fill
    ''' calls can be skipped and leave the form partly set up.
    ''' </summary>
    Public Sub New(ByVal ar As String)


        Try
            If Master.Lang = 0 Then
                InitializeComponent()
                ' Number is typed Integer and has an empty expression, so it is a plain stored
                ' column. The other three take the default String type.
                DtMsgs.Columns.Add("Number", GetType(Integer), "")
                DtMsgs.Columns.Add("Time")
                DtMsgs.Columns.Add("Category")
                DtMsgs.Columns.Add("Message")
                ' The grid is bound only after the columns exist, so it sees the full schema when
                ' binding.
                IGMesg.DataSource = DtMsgs
            Else
                InitializeComponent()
                DtMsgs.Columns.Add("Number", GetType(Integer), "")
                DtMsgs.Columns.Add("Time")
                DtMsgs.Columns.Add("Category")
                DtMsgs.Columns.Add("Message")
                IGMesg.DataSource = DtMsgs
                ApplyLocale("ar-JO")
            End If
            Master.FillWLFonts()
            Master.FillWLBorderStyles()
            Master.FillWLImageNames()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Asks for confirmation in the current language, stores the other language's code, then shuts
    ''' the application down. The new interface language only appears after a restart.
    ''' </summary>
    Private Sub btnChangLang_Click(sender As Object, e As EventArgs) Handles btnChangLang.Click
        Try



            ' The prompt is in the current language, and a No answer returns before any state or
            ' file is changed.
            If Master.Lang = 0 Then
                'every after that you must go back because there is problem
                If MessageBox.Show("Are you sure you want to change interface language to ""Arabic"" ?", "Change Language", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then Exit Sub
            Else
                'every after that you must go back because there is problem
                If MessageBox.Show("هل أنت متأكد أنك ترغب بتغيير لغة الواجهة إلى الإنجليزية ؟", "تغيير اللغة", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then Exit Sub
            End If

            '++++++define that we are going to toggle languages -- to save all desktop settings.
            LangugeToggling = True
            ' The stored digit is always the opposite of the current Master.Lang: "1" when
            ' switching from English, "0" when switching from Arabic. The file is deleted when
            ' present and then recreated with that one character.
            If Master.Lang = 0 Then
                If System.IO.File.Exists(Master.MyDataPath & "Language_setting.txt") Then
                    System.IO.File.Delete(Master.MyDataPath & "Language_setting.txt")
                    Dim MyFileStream As New System.IO.FileStream(Master.MyDataPath & "Language_setting.txt", IO.FileMode.Create)
                    Dim myStreamWriter As New System.IO.StreamWriter(MyFileStream)
                    myStreamWriter.Write("1") 'Writes 1 represents Arabic
                    myStreamWriter.Close()
                    MyFileStream.Close()
                Else
                    Dim MyFileStream As New System.IO.FileStream(Master.MyDataPath & "Language_setting.txt", IO.FileMode.Create)
                    Dim myStreamWriter As New System.IO.StreamWriter(MyFileStream)
                    myStreamWriter.Write("1") 'Writes 1 represents Arabic
                    myStreamWriter.Close()
                    MyFileStream.Close()
                End If
            Else
                If System.IO.File.Exists(Master.MyDataPath & "Language_setting.txt") Then
                    System.IO.File.Delete(Master.MyDataPath & "Language_setting.txt")
                    Dim MyFileStream As New System.IO.FileStream(Master.MyDataPath & "Language_setting.txt", IO.FileMode.Create)
                    Dim myStreamWriter As New System.IO.StreamWriter(MyFileStream)
                    myStreamWriter.Write("0") 'Writes 0 represents English
                    myStreamWriter.Close()
                    MyFileStream.Close()
                Else
                    Dim MyFileStream As New System.IO.FileStream(Master.MyDataPath & "Language_setting.txt", IO.FileMode.Create)
                    Dim myStreamWriter As New System.IO.StreamWriter(MyFileStream)
                    myStreamWriter.Write("0") 'Writes 0 represents English
                    myStreamWriter.Close()
                    MyFileStream.Close()
                End If
            End If

            'hide waiting Window is it has been opened
            If Updating Then MsgBox("Waiting Until Finish Updating Data From Server....")
            ' The loop spins until Updating is cleared elsewhere. The message box appears once,
            ' before the wait starts.
            While Updating
            End While
            ' Both restrating and the earlier LangugeToggling are set before GoingOut, so shutdown
            ' code can tell a language restart from a normal exit.
            restrating = True
            GoingOut()
            Application.Exit()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Brokers get no response from this item. Clients get the balances page with a caption in the
    ''' current language.
    ''' </summary>
    Private Sub TlAccValue_Click(sender As Object, e As EventArgs) Handles TlAccValue.Click
        If Master.UserType = "broker" Then Exit Sub
        Dim mycaption As String = "", url2 As String
        If Master.Lang = 0 Then
            mycaption = "Account Balances"
        Else
            mycaption = "الميزانية"
        End If
        ' The query sets displayMenu, displayHeader, displaySpace and displayBreadCrumbs to 0 for
        ' the embedded page, matching the other page URLs in this file.
        url2 = "/Pages/balances.php?displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0"
        Master.Open_WEB_ContentPage(url2, mycaption, -1, -1, 600, 300, 0)
    End Sub

    ''' <summary>
    ''' Clients get the clients path. Every other user type, not only brokers, gets the brokers
    ''' path.
    ''' </summary>
    Private Sub ManageTriggersToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim mycaption As String = "", url2 As String
        If Master.Lang = 0 Then
            mycaption = "Manage Triggers/Alerts"
        Else
            mycaption = "إدارة التنبيهات"
        End If
        If Master.UserType = "client" Then
            url2 = "/clients/manage_triggers.php?displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0"
        Else
            url2 = "/brokers/manage_triggers.php?displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0"
        End If

        Master.Open_WEB_ContentPage(url2, mycaption, -1, -1, 768, 585, 0)
    End Sub

    Private Sub GeneralSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeneralSettingsToolStripMenuItem.Click
        Master.openGenral()
    End Sub

    Private Sub PersonalProfileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersonalProfileToolStripMenuItem.Click
        Master.openProfile()
    End Sub

    Private Sub TradingSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TradingSettingsToolStripMenuItem.Click
        Master.openTradingSetting()
    End Sub

    Private Sub JournalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles JournalToolStripMenuItem.Click
        Master.openGroup()
    End Sub

    Private Sub SubAccountsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubAccountsToolStripMenuItem.Click
        Master.openSub()
    End Sub

    ''' <summary>
    ''' This caption stays English even when the interface is Arabic.
    ''' </summary>
    Private Sub ChangePasswordToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ChangePasswordToolStripMenuItem1.Click
        Dim mycaption As String = "", url2 As String
        mycaption = "Change Password"
        url2 = "/Pages/change_password.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Master.Open_WEB_ContentPage(url2, mycaption, -1, -1, 600, 350, 0)
    End Sub

    Private Sub TlAccountName_Click(sender As Object, e As EventArgs) Handles TlAccountName.Click
        Master.openGenral()
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets each step run even if an earlier one fails. The order is: back
    ''' request, notice, front request, then reload.
    ''' </summary>
    Private Sub SyncronizeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SyncronizeToolStripMenuItem.Click

        On Error Resume Next
        BroadCastBackRequest()

        ' The notice title is the white-label company name on the hub and a fixed product name
        ' otherwise. Only the title differs.
        If Master.IsZenratraHub Then
            If Master.Lang = 0 Then
                MsgBox("Synchronization proccess has been launched in a background proccess, any new markets or symbols will appear automatically", vbInformation, Master.WhiteCompanyName)
            Else
                MsgBox("عملية التزامن قيد التنفيذ، أي أسواق أو رموز جديدة سوف تظهر تلقائيا", vbInformation, Master.WhiteCompanyName)
            End If
        Else
            If Master.Lang = 0 Then
                MsgBox("Synchronization proccess has been launched in a background proccess, any new markets or symbols will appear automatically", vbInformation, "CybenixTrader")
            Else
                MsgBox("عملية التزامن قيد التنفيذ، أي أسواق أو رموز جديدة سوف تظهر تلقائيا", vbInformation, "CybenixTrader")
            End If
        End If


        BroadCastFrontRequiest()
        ' The reload is triggered last, after both broadcasts and after the user has closed the
        ' notice.
        objMasterAPIConnection.ReloadData()

    End Sub

    Private Sub TechnicalAnalysisAndEventsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TechnicalAnalysisAndEventsToolStripMenuItem.Click
        ' The caption comes from the clicked item's own text through a late-bound call, so the
        ' window title follows the menu label and its language.
        Dim txtCaption As String = sender.text, mynewPage As String
        If Master.UserType = "client" Then
            ' The researchPage parameter chooses the page, and the clients or brokers prefix
            ' follows the user type. The two other research handlers differ only in that value.
            mynewPage = "/clients/research_holder.php?researchPage=education_menu&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&framed=1"
        Else
            mynewPage = "/brokers/research_holder.php?researchPage=education_menu&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&framed=1"
        End If

        'will keep this function to redirect to value investing on first come first serve basis beneath 
        Master.Open_WEB_ContentPage(mynewPage, txtCaption, -1, -1, -1, -1, 0)
    End Sub

    Private Sub IntroductionToValueInvestingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IntroductionToValueInvestingToolStripMenuItem.Click
        Dim txtCaption As String = sender.text, mynewPage As String
        If Master.UserType = "client" Then
            mynewPage = "/clients/research_holder.php?researchPage=va_education_value_investing&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&framed=1"
        Else
            mynewPage = "/brokers/research_holder.php?researchPage=va_education_value_investing&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&framed=1"
        End If

        'will keep this function to redirect to value investing on first come first serve basis beneath 
        Master.Open_WEB_ContentPage(mynewPage, txtCaption, -1, -1, -1, -1, 0)
    End Sub

    Private Sub UnderstandingFairValueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnderstandingFairValueToolStripMenuItem.Click
        Dim txtCaption As String = sender.text, mynewPage As String
        If Master.UserType = "client" Then
            mynewPage = "/clients/research_holder.php?researchPage=va_education_fair_value&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&framed=1"
        Else
            mynewPage = "/brokers/research_holder.php?researchPage=va_education_fair_value&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0&framed=1"
        End If

        'will keep this function to redirect to value investing on first come first serve basis beneath 
        Master.Open_WEB_ContentPage(mynewPage, txtCaption, -1, -1, -1, -1, 0)
    End Sub

    Private Sub ManageSubscriptionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManageSubscriptionsToolStripMenuItem.Click
        Master.OpenManageSubscriptions()
    End Sub


    ''' <summary>
    ''' Only minimizing does anything. CybenixBeenMinimized is set to True here and is not reset in
    ''' this handler when the window is restored.
    ''' </summary>
    Private Sub frmNewMaster3_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If WindowState = FormWindowState.Normal Or WindowState = FormWindowState.Maximized Then
        ElseIf WindowState = FormWindowState.Minimized Then
            Master.CybenixBeenMinimized = True
        End If

    End Sub






End Class
End Namespace
