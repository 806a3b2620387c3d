' Restores the main window's saved workspace after login. It adjusts the positions grid columns,
' then reads the Settings folder and reopens each saved watchlist (.wl), chart (.chr) and .fqt
' file as a live window. It finishes by starting the master API connection, wiring its events and
' shaping the menus by user type. The Await calls on Thread.Sleep tasks space out window creation
' while the UI message loop keeps running, and each resume happens back on the UI thread. Progress
' is shared through Master flags such as loadedFirstTime, loadingSettingDone and LoadingSetting.
' Option Compare Text makes string tests such as UserType = "broker" or ISOUT = "1"
' case-insensitive.
Option Compare Text

Imports RemotingEvents.Client
Imports System.IO
Imports System.Net.Sockets
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Threading
Imports Infragistics.Documents.Excel
Imports ZalriVio

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Async Sub, so a caller gets control back at the first Await and the restore then carries on
    ''' by itself. The trailing Try blocks after the outer End If run only when neither Exit Sub
    ''' below is taken.
    ''' </summary>
    Public Async Sub loadSettings()
        If Me.InvokeRequired Then
            ' Re-runs this method on the UI thread and ends the off-thread call, so none of the
            ' code below runs on the calling thread.
            Me.Invoke(New Definitions.GeneralDelegate1(AddressOf loadSettings))
            Exit Sub
        Else
            Try
                Try
                    ' A failed connect is ignored so that the saved layout still loads without a
                    ' connection.
                    Master.frmclient.Connect()
                Catch ex As Exception

                End Try
                ' Becomes True only when a first load after an update finds no saved settings. It
                ' then makes the chart restore below jump straight to label a1.
                Dim needtoshow As Boolean = False
                Try
                    Try
                        Try
                            ' The grid's own saved layout is loaded first so the column overrides
                            ' below win over it. If that load throws, the overrides are still
                            ' applied.
                            UczPositions1.loadSetting()
                        Catch ex As Exception

                        End Try
                        ' Paired with ResumeLayout in the Finally, so layout resumes even if a
                        ' missing column key throws partway through the list.
                        UczPositions1.SuspendLayout()
                        ' TP, TPQTY, SL and SLQTY are hidden and also left out of the column
                        ' chooser, so the user cannot bring them back. TakeProfit and StopLoss
                        ' stay available in the chooser.
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("TP").Hidden = True
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("TPQTY").Hidden = True
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("SL").Hidden = True
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("SLQTY").Hidden = True
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("TP").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("TPQTY").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("SL").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("SLQTY").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("TakeProfit").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.False
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("StopLoss").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.False
                        ' ID, Symbol, Custodian and Desc keep their current visibility but are
                        ' removed from the chooser, so the user cannot toggle them there.
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("ID").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("Symbol").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("Custodian").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
                        Me.UczPositions1.UltraGrid2.DisplayLayout.Bands(0).Columns("Desc").ExcludeFromColumnChooser = Infragistics.Win.UltraWinGrid.ExcludeFromColumnChooser.True
                    Catch ex As Exception

                    Finally
                        UczPositions1.ResumeLayout()
                    End Try

                    ' Only a new version takes this branch. On its first load the settings are
                    ' checked, and on any later load the method leaves at Exit Sub, which skips
                    ' all file restore but still runs the outer Finally.
                    If Master.isNewVersion Then
                        If Master.loadedFirstTime Then

                            'Check any settings there
                            Dim searchResults As Collections.ObjectModel.ReadOnlyCollection(Of String) =
                                My.Computer.FileSystem.FindInFiles(Master.SetFolder & "Settings", "<", True,
                                                                   FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                            ' FindInFiles lists files under Settings, in all subfolders, whose
                            ' text contains "<". A count of 0 means no stored settings, so the
                            ' defaults from loadEmaar are used and needtoshow is set.
                            If searchResults.Count = 0 Then
                                needtoshow = True
                                loadEmaar()
                            End If

                            ' Cleared so the next load of this version takes the Exit Sub path.
                            ' loadedFromupdate records that this load came through the update
                            ' branch.
                            Master.loadedFirstTime = False
                            Master.loadedFromupdate = True
                        Else
                            Exit Sub
                        End If

                    End If
                Catch

                End Try

                Try
                    Try
                        Try
                            ' GetFiles reads only the top level of Settings, unlike the recursive
                            ' search above.
                            Dim files = System.IO.Directory.GetFiles(Path.Combine(Master.SetFolder, "Settings"))
                            ' The extension is lower-cased before comparing, so "Main.WL" and
                            ' "main.wl" both match.
                            Dim listOfwlFiles = files.Where(Function(file) Path.GetExtension(file).ToLower = ".wl").ToList()
                            If listOfwlFiles.Count > 0 Then

                                Dim item As String
                                Dim sr As StreamReader
                                Dim strxml As String
                                For Each item In listOfwlFiles
                                    Try

                                        ' Waits 2 seconds before each watchlist without blocking
                                        ' the UI. Three .wl files therefore take at least 6
                                        ' seconds.
                                        Await Task.Factory.StartNew(Sub() Threading.Thread.Sleep(2000))
                                        sr = New StreamReader(item)
                                        strxml = sr.ReadToEnd
                                        sr.Close()
                                        ' The saved XML becomes a key/value table read below
                                        ' through Market, X, Y, H, W, ISOUT and RMTOpen.
                                        Dim hx As Hashtable = Master.XMLtoHashTable(strxml)
                                        Dim IsDone As Boolean = False
                                        Dim AutoFill As Boolean = False
                                        ' A file whose Market key is not in MktsVsMKTFullName is
                                        ' skipped without creating a window.
                                        If Master.MktsVsMKTFullName.ContainsKey(hx.Item("Market")) Then
                                            Dim ClientMkts = From itemx In Master.MyMarkets Where itemx.MarketName = hx.Item("Market") Select itemx
                                            ' One watchlist is created for each client market of
                                            ' that name whose DataSource is empty.
                                            For Each obj As Markets In ClientMkts
                                                Dim IsOutMarket As Boolean = False
                                                If hx.ContainsKey("ISOUT") Then

                                                    ' ISOUT marks an out-market watchlist only when it
                                                    ' equals "1". A missing key or any other value
                                                    ' leaves it False.
                                                    If hx.Item("ISOUT") = "1" Then
                                                        IsOutMarket = True
                                                    End If
                                                End If
                                                If hx.ContainsKey("RMTOpen") Then
                                                    ' RMTOpen is converted implicitly to Boolean. A
                                                    ' value that cannot convert throws, and the per-file
                                                    ' Catch then skips that file.
                                                    AutoFill = hx.Item("RMTOpen")
                                                End If
                                                If obj.DataSource = "" Then
                                                    IsDone = True
                                                    CreateWl(hx.Item("Market"), hx.Item("X"), hx.Item("Y"), hx.Item("H"),
                                                             hx.Item("W"), True, IsOutMarket, AutoFill)
                                                End If

                                            Next
                                            ' If no client market with an empty DataSource
                                            ' matched, including when none matched at all, one
                                            ' watchlist is still created with the same stored
                                            ' geometry.
                                            If Not IsDone Then
                                                Dim IsOutMarket As Boolean = False
                                                If hx.ContainsKey("ISOUT") Then

                                                    If hx.Item("ISOUT") = "1" Then
                                                        IsOutMarket = True
                                                    End If
                                                End If
                                                If hx.ContainsKey("RMTOpen") Then
                                                    AutoFill = hx.Item("RMTOpen")
                                                End If
                                                CreateWl(hx.Item("Market"), hx.Item("X"), hx.Item("Y"), hx.Item("H"), hx.Item("W"), True,
                                                         IsOutMarket, AutoFill)
                                            End If
                                        End If
                                    Catch ex As Exception

                                    End Try
                                Next
                            End If
                        Catch ex As Exception
                            ' Only failures outside the per-file Try reach this log, such as a
                            ' missing Settings folder. Errors for single files are dropped
                            ' silently.
                            Master.Logger("Loading Watchlists from loadSettings() ", Now, ex.ToString)
                        End Try

                        Try
                            ' On a first run with default settings, restoring charts is skipped by
                            ' jumping to the end of this Try.
                            If needtoshow Then
                                GoTo a1
                            End If
                            Dim files = System.IO.Directory.GetFiles(Path.Combine(Master.SetFolder, "Settings"))
                            Dim listOfchrFiles = files.Where(Function(file) Path.GetExtension(file).ToLower = ".chr").ToList()
                            If listOfchrFiles.Count > 0 Then
                                'serilzed another file
                                Dim frmmaind As String
                                Try
                                    ' The current ticker list is written to
                                    ' DataPath\Tickers.Cybenix once, and only when at least one
                                    ' chart file exists, before any chart opens.
                                    frmmaind = Master.SetFolder & Master.DataPath & "\Tickers.Cybenix"
                                    Serializer.SerializeTickers(frmmaind, Master.MyTickers.ToList)
                                Catch ex As Exception
                                End Try

                                Dim item As String
                                Dim sr As StreamReader
                                Dim strxml As String
                                For Each item In listOfchrFiles
                                    Try

                                        ' Waits 1.5 seconds between charts so each window can
                                        ' finish building before the next.
                                        Await Task.Factory.StartNew(Sub() Thread.Sleep(1500))
                                        sr = New StreamReader(item)
                                        strxml = sr.ReadToEnd
                                        sr.Close()
                                        Dim Hs As Hashtable = Master.XMLtoHashTable(strxml)

                                        ' Pip precision is looked up by the saved Symbol. A symbol
                                        ' with no entry throws, and that chart is skipped by the
                                        ' per-file Catch.
                                        Dim Pip As Integer = Master.SymbolVsPersicesion.Item(Hs.Item("Symbol").ToString)

                                        Dim dowacNO As String

                                        ' Brokers use the account number typed in TLAccountNo, and
                                        ' every other user type uses tmpUserID.
                                        If Master.UserType = "broker" Then
                                            dowacNO = TLAccountNo.Text
                                        Else
                                            dowacNO = Master.tmpUserID
                                        End If


                                        Dim tickitID As String = Master.TickNameVsTickId(Hs.Item("Symbol").ToString).ToString
                                        If tickitID Is Nothing Then
                                            GoTo later
                                        End If
                                        Dim IsRALMETEC As Boolean
                                        ' The RALMETEC flag comes from the connection manager by
                                        ' the saved TID and is passed into the chart constructor.
                                        If Master.objfrmConnectionManager.IsSymbolRALMETEC(Hs.Item("TID")) Then
                                            IsRALMETEC = True
                                        Else
                                            IsRALMETEC = False
                                        End If
                                        ' The chart's market is resolved from the saved TID
                                        ' through TidVsMKT, not from the file's market text.
                                        Dim frm = New Charting.frmMainChartWpf(Master.Lang, Master.TidVsMKT(Hs.Item("TID")), Hs.Item("Symbol"), Hs.Item("TID"), Master.DiffTime, Master.SetFolder, Master.ServerPath, NORVARELExtream.PHPSK, SortOrder.Ascending, Pip, Master.UserType, Master.IndGrid, ServerTime, dowacNO, Master.showorderinchart, Master.isLogedToCybenix, IsRALMETEC)

                                        ' Each chart gets its own host window and becomes an MDI
                                        ' child of it further down.
                                        Dim Chartholder As New frmHostChart
                                        Chartholder.SetData(Master.Lang, Master.ServerPath, NORVARELExtream.PHPSK, Master.UserType, Master.SetFolder, Master.DiffTime, Master.mappedUserId, Master.MyTickers.ToList, Master.MyMarkets)
                                        ' A size under 100 is treated as unusable and replaced by
                                        ' a default. For example W=50, H=600 gives a 940 x 600
                                        ' window.
                                        If Hs.Item("W") < 100 Then
                                            Hs.Item("W") = 940
                                        End If
                                        If Hs.Item("H") < 100 Then
                                            Hs.Item("H") = 513
                                        End If

                                        Chartholder.Size = New Size(Hs.Item("W"), Hs.Item("H"))
                                        ' The saved position is used only when both X and Y are
                                        ' positive. X=0, Y=200 centres the window on screen
                                        ' instead.
                                        If Hs.Item("X") > 0 And Hs.Item("Y") > 0 Then

                                            Chartholder.Location = (New Point(Hs.Item("X"), Hs.Item("Y")))
                                        Else
                                            Chartholder.StartPosition = FormStartPosition.CenterScreen
                                        End If

                                        Dim chcolor As Color
                                        Try
                                            ' The colour is read from the stored ARGB integer,
                                            ' falling back to black.
                                            chcolor = Color.FromArgb(Hs.Item("color"))
                                        Catch
                                            Try
                                                chcolor = Color.FromArgb(Hs.Item("color"))
                                            Catch
                                                chcolor = Color.Black
                                            End Try

                                        End Try


                                        frm.MdiParent = Chartholder '' set the parent of the chart to form host.


                                        'add my handlers
                                        addDefHandlersTochart(frm)
                                        ' Replacement requests from this chart are sent to its own
                                        ' host's KillChildFormByHandler rather than the main
                                        ' form's. Removing a handler that was never added does
                                        ' nothing.
                                        RemoveHandler frm.ReplaceMeOrJustAdd, AddressOf KillChildFormByHandler
                                        AddHandler frm.ReplaceMeOrJustAdd, AddressOf Chartholder.KillChildFormByHandler


                                        ' A stored colour of exactly ARGB 255/240/240/240 leaves
                                        ' the toolbar colour unchanged, and any other value is
                                        ' applied.
                                        If chcolor.A = 255 And chcolor.R = 240 And chcolor.G = 240 And chcolor.B = 240 Then

                                        Else
                                            Chartholder.ToolStrip1.BackColor = chcolor
                                        End If
                                        Chartholder.txtcol = Hs.Item("colorname").ToString
                                        frm.IDEActive = True
                                        frm.showordersG = Master.showorderinchart
                                        ' The host is shown first and DoEvents lets it process its
                                        ' messages before the chart appears inside it.
                                        Chartholder.Show()
                                        Application.DoEvents()
                                        frm.Show()

                                        ' ChObj pairs the live chart with the table it was
                                        ' restored from, which loadChFromSetting reads to reapply
                                        ' the chart's saved state.
                                        Dim objChartData As New ChObj
                                        objChartData.frmc = frm


                                        objChartData.ht = Hs

                                        Try
                                            ' For Lang 0 a symbol ABC on market XYZ is titled
                                            ' "ABC@XYZ (chart)", and other languages use an Arabic
                                            ' suffix. The host takes the same title, and a failed
                                            ' title is ignored.
                                            If Master.Lang = 0 Then
                                                frm.Text = Hs.Item("Symbol").ToString & "@" & Master.TidVsMKT(Hs.Item("TID")) & " (chart)"
                                                Chartholder.Text = frm.Text
                                            Else
                                                frm.Text = Hs.Item("Symbol").ToString & "@" & Master.TidVsMKT(Hs.Item("TID")) & " - رسم بياني -"
                                                Chartholder.Text = frm.Text
                                            End If
                                        Catch ex As Exception
                                        End Try


                                        Dim dowacNO1 As String

                                        If Master.UserType = "broker" Then
                                            dowacNO1 = TLAccountNo.Text
                                        Else
                                            dowacNO1 = Master.tmpUserID.ToString
                                        End If

                                        ' Saved chart settings are applied only after both windows
                                        ' are shown. The host's activation handler is then called
                                        ' directly so it reflects the new child.
                                        loadChFromSetting(objChartData)
                                        Chartholder.frmHostChart_MdiChildActivate(Nothing, Nothing)

' Jump target that skips the rest of this chart. The Catch below drops any error for this file
' only, so the loop continues with the next one.
later:
                                    Catch ex As Exception

                                    End Try
                                Next
                            End If

a1:
                        Catch ex As Exception
                            Master.Logger("Master Load Setting  ", Now, ex.Message)
                        End Try

                        'load fqt
                        Try
                            Dim files2 = System.IO.Directory.GetFiles(Path.Combine(Master.SetFolder, "Settings"))
                            Dim listOffqtFiles = files2.Where(Function(file) Path.GetExtension(file).ToLower = ".fqt").ToList()
                            If listOffqtFiles.Count > 0 Then
                                Dim item As String
                                Dim strxml As String
                                For Each item In listOffqtFiles
                                    Try

                                        ' Waits 1.5 seconds before each .fqt file without blocking
                                        ' the UI.
                                        Await Task.Factory.StartNew(Sub() Threading.Thread.Sleep(1500))
                                        strxml = File.ReadAllText(item)
                                        Dim dx As Hashtable = Master.XMLtoHashTable(strxml)
                                        Dim fqtTickerID As String = dx.Item("tickerid").ToString
                                        Dim Sym As String = dx.Item("symbol").ToString

                                        ' Despite its name, the flag becomes True when a ticker
                                        ' with the saved tickerid already exists in MyTickers.
                                        Dim IsNotFound As Boolean = False
                                        Dim TickerItem = From item1 In Master.MyTickers Where item1.TICKERID = fqtTickerID Select item1
                                        For Each tckfound As Tickers In TickerItem
                                            IsNotFound = True
                                        Next
                                        ' If the ticker is unknown, the watchlist XML for the
                                        ' saved MKT market is requested by market ID.
                                        ' Start_MDP_from_File then runs in either case.
                                        If IsNotFound = False Then
                                            ' The market name is the one that the window saved (MKT).
                                            Dim mktname As String = dx.Item("MKT").ToString
                                            Dim mktID As String = GetMarketID(mktname).ToString
                                            DataManager.GetTickerWatchlistXML(mktID)
                                        End If
                                        Master.Start_MDP_from_File(item)
                                    Catch ex As Exception

                                    End Try
                                Next
                            End If
                        Catch ex As Exception
                            Master.Logger("Load Settings ( Load WL,Fqt,... files) ", Now, ex.ToString)
                        End Try


                    Catch ex As Exception
                        Master.Logger("Master Load Setting  ", Now, ex.Message)
                    End Try

                    Try
                        ' Only the first line of LastOpen is read. After trimming it is passed to
                        ' FindTab to reselect the last open tab.
                        hideAnmi()

                        If IO.File.Exists(Master.SetFolder & "LastOpen") Then
                            Using sr As New StreamReader(Master.SetFolder & "LastOpen")
                                Dim str As String = sr.ReadLine
                                FindTab(Trim(str))
                            End Using
                        End If

                    Catch ex As Exception
                        Master.Logger("Master Load Setting  ", Now, ex.Message)
                    End Try

                    ' Not reached when the Exit Sub for later loads of a new version is taken, so
                    ' this flag stays unset on that path.
                    Master.loadingSettingDone = True

                Catch ex As Exception
                    Master.Logger("Master Load Setting  ", Now, ex.ToString)
                End Try

            Catch ex As Exception
                Master.Logger("MasterfrmLoad Settings ", Now,
                              "Big Execption in  Load Settings :  " & ex.ToString)
            Finally
                Try
                    ' Runs after a normal finish, after either early Exit Sub from inside this
                    ' Try, and after a caught error.
                    WatchList1.addHandlers()

                    ' "Emaar@DFM" is always added as a fly symbol, whether or not settings were
                    ' restored.
                    Master.objfrmConnectionManager.AddFlySymbol("Emaar@DFM")
                    frmNewMaster_MdiChildActivate(Nothing, Nothing)
                Catch ex As Exception
                    Master.Logger("MainForm.loadSettings() before IntilizeMasterAPI() ", Now, ex.ToString)
                End Try

                Try
                    ' The API object must exist before its events can be wired.
                    IntilizeMasterAPI()
                    Try
                        ' PortfolioReady and NameReady are removed before they are added, so
                        ' repeated runs leave one subscription each.
                        RemoveHandler Master.objMasterAPIConnection.PortfolioReady, AddressOf UczPositions1.GetPositions
                        AddHandler Master.objMasterAPIConnection.PortfolioReady, AddressOf UczPositions1.GetPositions
                        RemoveHandler Master.objMasterAPIConnection.NameReady, AddressOf catchname
                        AddHandler Master.objMasterAPIConnection.NameReady, AddressOf catchname
                        AddHandler Master.objMasterAPIConnection.NewOrders, AddressOf DoExecutions
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                    Master.Logger("MainForm.loadSettings() Calling of IntilizeMasterAPI() ", Now, ex.ToString)
                End Try

                Master.getIgroupedLayOut(Igroup1)
                Master.getIgroupedLayOut(Igroup2)
                Master.getIgroupedLayOut(IgroupComp)
                ' BeginInvoke queues startAll and then UpdateMenu2 on the UI thread. They run only
                ' once this method returns to the message loop.
                BeginInvoke(New Action(AddressOf startAll))
                BeginInvoke(New Action(AddressOf UpdateMenu2))

                ' Clients request their own user info through the API connection set up above.
                If Master.UserType = "client" Then
                    Master.objMasterAPIConnection.GetUserInfo(Master.tmpUserID, False)
                End If
                If Master.UserType = "broker" Then
                    If Master.IsZenratraHub Then
                        TLMenApproveOrders.Visible = False
                    Else
                        ' The approval check defaults to on ("1") when no value is stored under
                        ' CybenixTrader/Approve/State. checkapprove then runs on a thread-pool
                        ' thread.
                        Dim IsApprove As String = GetSetting("CybenixTrader", "Approve", "State", "1")

                        If IsApprove = "1" Then
                            Task.Run(Sub() checkapprove())
                        End If
                    End If

                Else
                    ' Every user type other than broker, clients included, loses the
                    ' order-approval menu and the multi-client option.
                    TLMenApproveOrders.Visible = False
                    OptionGetMultiClientsOnSelectingARowToolStripMenuItem.Visible = False
                End If


                Try
                    FillConsoleSymbols()

                Catch ex As Exception

                End Try

                ' Set in the Finally so loading always counts as finished, even when the restore
                ' failed or stopped early.
                loadingDone = True
                Master.LoadingSetting = False

            End Try
        End If


        ' Runs only when neither Exit Sub above was taken. It starts the net-position grid for
        ' brokers, and any error is ignored.
        Try
            If Master.UserType = "broker" Then
                NetPosGrid1.Start()
            End If
        Catch ex As Exception
        End Try


        Try
            If Master.IsTradingDisabled Then
                ' When trading is disabled, DisableExtraSettings is applied after the rest of the
                ' loading.
                DisableExtraSettings()
            End If
        Catch ex As Exception
        End Try

        Try
            ' On a hub, the trading, conditional-order, alert, report, help and messaging menus
            ' and their separators are hidden. The two broker options are also forced off, with
            ' their checkmarks kept in step.
            If Master.IsZenratraHub Then
                GroupTradeConsoleToolStripMenuItem.Visible = False
                GroupTradeConsoleSellToolStripMenuItem.Visible = False
                ToolStripMenuItem13.Visible = False
                MassPlacingConditionalOrdersToolStripMenuItem.Visible = False
                ToolStripSeparator10.Visible = False
                NewConditionalOrderToolStripMenuItem.Visible = False
                NewAlertToolStripMenuItem1.Visible = False
                ManageConditionalOrdersToolStripMenuItem.Visible = False
                ToolStripMenuItem2.Visible = False
                ToolStripMenuItem14.Visible = False
                ToolStripMenuItem6.Visible = False
                tlmultiOrderPage.Visible = False
                OrderInstr.Visible = False
                IvestorStripMenuItem4.Visible = False
                RepItemStrip.Visible = False
                HelpToolStripMenuItem1.Visible = False
                MassPlacingOrdersToolStripMenuItem15.Visible = False
                HistoricalOrdersBrokers.Visible = False
                ToolStripSeparator17.Visible = False
                ToolStripSeparator16.Visible = False
                ToolStripSeparator15.Visible = False
                ToolStripSeparator1.Visible = False
                ToolStripSeparator17.Visible = False
                ToolStripSeparator20.Visible = False
                EmailSMSSystemToolStripMenuItem.Visible = False

                Master.ShowOnlyMyOrdersAndCustomers = False
                ShowMyOrdersAndCustomerToolStripMenuItem.Checked = Master.ShowOnlyMyOrdersAndCustomers
                Master.OptionGetMultiClientsOnSelectRow = False
                OptionGetMultiClientsOnSelectingARowToolStripMenuItem.Checked = Master.OptionGetMultiClientsOnSelectRow

            End If

        Catch ex As Exception
        End Try

    End Sub

End Class
End Namespace
