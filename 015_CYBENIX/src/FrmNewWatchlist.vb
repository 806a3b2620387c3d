' Hosts a WatchList1 grid for one market, the indices list, a web watchlist or a custom watchlist,
' and shows a market open/close countdown in the window title. The constructor stores its
' arguments. The watchlist is then configured and the market timetable fetched, either at once
' when loading from file or later in Shown, which also starts a polling timer that hides the
' loading spinner once quotes arrive. MarketCloseOpenTime fills Days, OpenTime, CloseTime,
' DaysTillOpen and OpenStatus. CheckTimerCall fires 5 s after loading and enables the 1 s timer
' tm, whose ticks run RunTimer; RunTimer counts TimerIs down through DoAllTimerCalculations and
' falls back to ReCalCulateMKTTiming at zero, while the other handlers turn WatchList1 events into
' order consoles, charts, depth windows and server add/remove requests.
Option Compare Text
Imports System.Threading
Imports System.Timers
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabbedMdi

Namespace CYBENIX
''' <summary>
''' Doubles as a floating window: WatchList1 raises PopupMe to detach it from the MDI parent, and
''' closing a detached window docks it back instead of closing it. Option Compare Text makes the =
''' comparisons and Select Case string matches in this class case-insensitive.
''' </summary>
Public Class FrmNewWatchlist

    ''' <summary>
    ''' Scratch field overwritten by the Buy, Sell and Chart handlers; after a Buy it holds the
    ''' ticker ID, after a Sell or a Chart the symbol name.
    ''' </summary>
    Public symb As String
    ''' <summary>
    ''' MyMktSymbol is set to the form's market name in LoadWatchlistAfterLoading. MyMKTID comes
    ''' from the matching MyMarkets entry and is 0 when the form isn't a market or nothing matched;
    ''' RunTimer passes it to getMktTradingStatus.
    ''' </summary>
    Public MyMktSymbol, MyMKTID As String
    Public myDefaultMarketID As String
    ''' <summary>
    ''' Opening and closing times of today or of the next trading day, parsed from HH:mm:ss, so
    ''' their date part is the day they were parsed.
    ''' </summary>
    Public OpenTime, CloseTime As DateTime
    ''' <summary>
    ''' Days from today to the next trading day when today is closed; 0 when today trades.
    ''' </summary>
    Public DaysTillOpen As Integer
    ''' <summary>
    ''' -1 means not a market or not yet known, 0 means closed today and 1 means today is a trading
    ''' day; it selects the branch taken in ReCalCulateMKTTiming.
    ''' </summary>
    Public OpenStatus As Integer = -1
    Public HourLeft, MinLeft, SecLeft As Integer
    ''' <summary>
    ''' Market name passed to Start_MDP and used to skip the timetable for the web watchlist.
    ''' </summary>
    Dim mkt As String
    ''' <summary>
    ''' Timetable keyed by upper-case English day name such as MONDAY; each value is that day's
    ''' comma-split record, read at index 1 for the open flag and at 2 and 3 for the times.
    ''' </summary>
    Public Days As New Hashtable
    ''' <summary>
    ''' True once MarketCloseOpenTime has finished a timetable pass, even a failed one.
    ''' </summary>
    Public FinishedCalcTime As Boolean = False
    ''' <summary>
    ''' Acts as a 5 s one-shot, because CheckTimer disables it on its first Elapsed.
    ''' </summary>
    Private CheckTimerCall As New Timers.Timer(5000)
    Private myTitleText As String

    ''' <summary>
    ''' Polls CheckLoading after Shown; it is set to Nothing once loading is judged done, which the
    ''' callback reads as the signal to stop.
    ''' </summary>
    Private CheckLoadingTimer As System.Threading.Timer
    ''' <summary>
    ''' Number of CheckLoading polls so far; above 8 the wait ends, and it is reset to 0 when that
    ''' happens.
    ''' </summary>
    Private TimesCheckForWaitingLoader As Integer = 0
    Public mytype As Integer
    ''' <summary>
    ''' Countdown timer, 1 s and initially off; CheckTimer enables it. No SynchronizingObject is
    ''' set, so Elapsed runs on pool threads, which is why title and icon updates are marshalled to
    ''' the UI thread.
    ''' </summary>
    Private WithEvents tm As New System.Timers.Timer With {
        .Interval = 1000,
        .Enabled = False
    }
    ''' <summary>
    ''' Tick counter used by RunTimer to retry MarketCloseOpenTime.
    ''' </summary>
    Private Counter1 As Short = 0
    ''' <summary>
    ''' Set while DoAllTimerCalculations is being awaited.
    ''' </summary>
    Private IsWorkingInTiming As Boolean = False
    ''' <summary>
    ''' Phrase shown before the countdown: "Opens in", "Closes in", their Arabic forms, or "Market"
    ''' for a non-market. FormClosing and RunTimer compare against these exact strings.
    ''' </summary>
    Private OCMsg As String = ""
    ''' <summary>
    ''' Countdown text as HH:MM:SS, or "Custom" for a non-market; it starts at zeros, so the first
    ''' tick triggers a recalculation.
    ''' </summary>
    Private TimerIs As String = "00:00:00"
    ''' <summary>
    ''' Re-entry flag for RunTimer.
    ''' </summary>
    Public IsTimerWorking As Boolean = False

    ''' <summary>
    ''' Working copies for ReCalCulateMKTTiming, which may replace the times with another day's.
    ''' </summary>
    Private OpenTimex, CloseTimex As DateTime
    Private DaysTillOpenx As Integer
    Private Daysx As Hashtable

    Public _MktName As String

    '0 My web-others-market
    '1 my web watchlist
    '2 Market
    '3 custom

    Public _WLType As Integer
    ''' <summary>
    ''' Constructor arguments kept for the deferred setup in Shown and for MarketCloseOpenTime.
    ''' </summary>
    Public _Ismkt As Boolean
    Public _loadingfromFile As Boolean
    Public _LangID As Integer
    Public _loadformscratch As Boolean

    ''' <summary>
    ''' Runs the same WatchList1 configuration as IntilizeWatchlistAfterLoading on a task started
    ''' through Task.Factory. The returned task is completed by the TaskCompletionSource with "Done"
    ''' once LoadWL has returned.
    ''' </summary>
    Private Function JustWork(ByVal Ismkt As Boolean, ByVal UName As String, ByVal PW As String, ByVal Typ As String, ByVal Srvr As String, ByVal prt As String, ByVal MktName As String, ByVal Symbols As String, ByVal LangID As Integer,
                              ByVal WLType As Integer,
                              Optional loadformscratch As Boolean = False, Optional ByVal loadingfromFile As Boolean = False) As Task(Of String)


        Dim tcs As New TaskCompletionSource(Of String)()
        Task.Factory.StartNew(Function()
                                  If Not Lang = 1 Then
                                      Me.Text = MktsVsMKTFullName(MktName)
                                  Else
                                      Me.Text = MKtsVsMKTFullArName(MktName)
                                  End If

                                  mytype = WLType
                                  Me.Tag = "WL"
                                  WatchList1.PnlMain.Visible = True
                                  If Ismkt Then
                                      ' The indices list skips LoadWL only when loadformscratch is
                                      ' True; FullyLoaded is raised to True afterwards either way.
                                      If MktName = "Indecies" Then
                                          With WatchList1
                                              .isLoadingFromFiles = loadingfromFile
                                              .IsMarket = True
                                              .IsIndicesWL = True
                                              .MarketName = MktName
                                              .WatchlistDocked = False
                                              .WlLang = LangID
                                              .FullyLoaded = False
                                              If Not loadformscratch Then .LoadWL(False)
                                              .FullyLoaded = True
                                          End With
                                      Else
                                          With WatchList1
                                              Select Case WLType
                                                  Case 0
                                                      If MktName = "My Web Watchlist" Then
                                                          .isWebWatchlist = True
                                                      End If

                                                      If MyCuWL.ContainsKey(MktName) Then
                                                          .isCustomeWatchlist = True
                                                      End If

                                                      If Not .isWebWatchlist And Not .isCustomeWatchlist Then
                                                          .IsMarket = True
                                                      End If

                                                      Exit Select
                                                  Case 1
                                                      .isWebWatchlist = True
                                                      Exit Select
                                                  Case 2
                                                      .IsMarket = True
                                                      Exit Select
                                                  Case 3
                                                      .isCustomeWatchlist = True
                                                      Exit Select
                                              End Select

                                              .MarketName = MktName
                                              .WatchlistDocked = False
                                              .WlLang = LangID
                                              .FullyLoaded = False
                                              .LoadWL(False)
                                              .FullyLoaded = True
                                          End With
                                      End If
                                  Else
                                      ' Ismkt False means a web watchlist, whatever WLType says.
                                      With WatchList1
                                          .IsMarket = False
                                          .isWebWatchlist = True
                                          .MarketName = MktName
                                          .WatchlistDocked = False
                                          .FullyLoaded = False
                                          .LoadWL(False)
                                          .FullyLoaded = True
                                      End With
                                  End If

                                  tcs.SetResult("Done")
                                  Return Nothing
                              End Function)

        Return tcs.Task
    End Function

    ''' <summary>
    ''' Awaits JustWork; as an Async Sub it can't be awaited by its caller, which gets control back
    ''' at the first Await.
    ''' </summary>
    Private Async Sub LoadAsync(ByVal Ismkt As Boolean, ByVal UName As String, ByVal PW As String, ByVal Typ As String, ByVal Srvr As String, ByVal prt As String, ByVal MktName As String, ByVal Symbols As String, ByVal LangID As Integer,
                                ByVal WLType As Integer, Optional loadformscratch As Boolean = False, Optional ByVal loadingfromFile As Boolean = False)
        Dim result As String = Await JustWork(Ismkt, UName, PW, Typ, Srvr, prt, MktName, Symbols, LangID, WLType, loadformscratch, loadingfromFile)
    End Sub

    ''' <summary>
    ''' Stores the arguments so the watchlist can be set up later from Shown; SetUpToolBarLoading
    ''' shows the spinner before anything loads.
    ''' </summary>
    Public Sub New(ByVal Ismkt As Boolean, ByVal UName As String, ByVal PW As String, ByVal Typ As String, ByVal Srvr As String, ByVal prt As String, ByVal MktName As String, ByVal Symbols As String, ByVal LangID As Integer,
                   ByVal WLType As Integer, Optional loadformscratch As Boolean = False, Optional ByVal loadingfromFile As Boolean = False)
        InitializeComponent()
        SetUpToolBarLoading()
        _MktName = MktName
        mkt = MktName
        _WLType = WLType
        _Ismkt = Ismkt
        _loadingfromFile = loadingfromFile
        _LangID = LangID
        _loadformscratch = loadformscratch
        ' From-file loads are configured inside the constructor, timetable first and grid second.
        ' Other loads wait for Shown and run the two calls in the reverse order, once the handle
        ' exists.
        If _loadingfromFile Then
            LoadWatchlistAfterLoading()

            IntilizeWatchlistAfterLoading()


        End If

        ' WatchList1 can bring the spinner back at any time through ShowWaiting; CheckLoading and
        ' FormClosing hide it.
        AddHandler WatchList1.ShowWaiting, AddressOf ShowStatusBarLoading


        WatchList1.CboMkts.Visible = False
    End Sub

    ''' <summary>
    ''' A full quote uses the form's own market name, while depth and pre-trades look the market up
    ''' per ticker in TidVsMKT.
    ''' </summary>
    Private Sub WatchList1_FullQouteRequest(ByVal SymbolName As String, ByVal Tid As String) Handles WatchList1.FullQouteRequest
        Start_MDP(Tid, SymbolName, mkt, 3)
    End Sub
    ''' <summary>
    ''' For each symbol, resolves its ticker ID, drops the symbol from the shared MyWebSymbols list
    ''' and sends the mode=-1 request for that ticker.
    ''' </summary>
    Private Sub WatchList1_RemoveFromWatchlist(ByVal SymbolName As ArrayList) Handles WatchList1.RemoveFromWatchlist
        Dim TID2 As Object, i As Integer = 0
        For i = 0 To SymbolName.Count - 1
            TID2 = GetTickerID(SymbolName(i), "0", "")

            Dim URL3 As String = ServerPath & "/api/MarketWatchActionAPI.php?mode=-1&showstatus=2&tickerId=" & TID2
            Dim u() As String = URL3.Split("=")
            Dim SymbolNme As String = SymbolName(i)

            ' Only the symbol's own entry (alone or with its market) is taken out.
            Dim padded As String = System.Text.RegularExpressions.Regex.Replace("," & MyWebSymbols & ",", "(?<=,)" & System.Text.RegularExpressions.Regex.Escape(SymbolNme) & "(@[^,]*)?(?=,)", "")
            ' The list is wrapped in commas so the lookarounds can match the first and last
            ' entries too. Example: MyWebSymbols "AAA,BBB@X,CCC" with symbol "BBB" gives
            ' ",AAA,,CCC," after the replace, and stripping the outer commas leaves "AAA,,CCC".
            ' "BBBX" would not match, since only @ or a comma may follow the name. Regex matching
            ' is case-sensitive, because Option Compare Text doesn't reach it. An empty list
            ' becomes ",," and comes back as "".
            MyWebSymbols = padded.Substring(1, padded.Length - 2)

            Dim result As Object = GetSKPage(URL3, False, "", 0, "", "", "", 10000, False, False)
        Next

    End Sub


    ''' <summary>
    ''' Counterpart of the removal: each symbol is appended to MyWebSymbols in plain form, without
    ''' an @ suffix, and a mode=1 request is sent for its ticker ID.
    ''' </summary>
    Private Sub WatchList1_AddToWatchList(ByVal SymbolName As ArrayList) Handles WatchList1.AddToWatchList
        Dim TID2 As Object, i As Integer = 0
        For i = 0 To SymbolName.Count - 1
            MyWebSymbols += "," & SymbolName(i)
            TID2 = GetTickerID(SymbolName(i), "0", "")

            Dim URL3 As String = ServerPath & "/api/MarketWatchActionAPI.php?mode=1&showstatus=2&tickerId=" & TID2

            Dim result As String = GetSKPage(URL3, False, "", 0, "", "", "", 10000, False, False)
        Next
    End Sub
    ''' <summary>
    ''' Chooses one of three order consoles from the main form's options: frmConsol3 when
    ''' TLConsoleTypeOptions is checked, otherwise frmConsol5 when tlWorkStation is checked and
    ''' frmConsol4 when it isn't. Each path returns without opening a window in the stream edition,
    ''' and otherwise passes the ticker ID and symbol to the console and tags it "Called".
    ''' </summary>
    Private Sub WatchList1_BuyEvent(ByVal SymbolName As String, ByVal TickerID As String) Handles WatchList1.BuyEvent
        If frm.TLConsoleTypeOptions.Checked Then

            If IsStreamEdtion Then Exit Sub

            symb = SymbolName
            symb = TickerID
            Dim form As New frmConsol3()
            If Lang = 0 Then
                form.Text = "BUY"
            Else
                form.Text = "شراء"
            End If
            ' frmConsol3 is switched to buy through its two toggles, with the chosen one in bold;
            ' frmConsol4 and frmConsol5 get no mode call here, whereas the Sell handler calls
            ' setSellMode.
            form.SwitchToBuy.Checked = True
            form.SwitchToBuy.Font = New System.Drawing.Font("Tahoma", 8.25, FontStyle.Bold)
            form.SwitchToSell.Font = New System.Drawing.Font("Tahoma", 8.25, FontStyle.Regular)
            form.SwitchToSell.Checked = False
            symb = TIDVSSymbol(CInt(symb))
            symb = TickerID
            form.Tag = "Called"

            form.CalledSymid = TickerID
            form.CalledSymbol = SymbolName

            ' Unless depth is shown with the console, the console is pinned 10 px from the left
            ' and centred vertically. Example: a 1040 px working area and a 400 px form give (1040
            ' - 400) / 2 = 320.
            If Not frm.tlShowDepthWithConsole.Checked Then
                Dim myh As Double = My.Computer.Screen.WorkingArea.Height
                myh = myh - form.Height
                myh = myh / 2
                form.StartPosition = FormStartPosition.Manual
                form.Location = New Point(10, myh)
            End If


            form.Show()

        Else


            If Not frm.tlWorkStation.Checked Then

                If IsStreamEdtion Then Exit Sub

                symb = SymbolName
                symb = TickerID
                Dim form As New frmConsol4
                If Lang = 0 Then
                    form.Text = "BUY"
                Else
                    form.Text = "شراء"
                End If
                If TIDVSSymbol.ContainsKey(CInt(symb)) Then
                    symb = TIDVSSymbol(CInt(symb))
                    symb = TickerID
                End If

                form.Tag = "Called"
                ' With customer selection on, the console receives the current portfolio table and
                ' cash data from the main form. Any exception while copying them is ignored, and
                ' the console opens without them.
                If frm.tlSelectCustomerinConsole.Checked Then
                    form.CalledWithUserID = True
                    Try
                        If Not IsNothing(frm.UczPositions1.Port4NewConsole) Then form.TempDTPort = frm.UczPositions1.Port4NewConsole.dt
                        If Not IsNothing(frm.UczCashCntrl1.Cash4NewConsole) Then form.TempCashData = frm.UczCashCntrl1.Cash4NewConsole
                    Catch ex As Exception

                    End Try
                End If

                form.CalledSymid = TickerID
                form.CalledSymbol = SymbolName

                If Not frm.tlShowDepthWithConsole.Checked Then
                    Dim myh As Double = My.Computer.Screen.WorkingArea.Height
                    myh = myh - form.Height
                    myh = myh / 2
                    form.StartPosition = FormStartPosition.Manual
                    form.Location = New Point(10, myh)
                End If


                form.Show()
            Else
                If IsStreamEdtion Then Exit Sub

                symb = SymbolName
                symb = TickerID
                Dim form As New frmConsol5
                If Lang = 0 Then
                    form.Text = "BUY"
                Else
                    form.Text = "شراء"
                End If
                symb = TIDVSSymbol(CInt(symb))
                symb = TickerID
                form.Tag = "Called"
                If frm.tlSelectCustomerinConsole.Checked Then
                    form.CalledWithUserID = True
                    Try
                        If Not IsNothing(frm.UczPositions1.Port4NewConsole) Then form.TempDTPort = frm.UczPositions1.Port4NewConsole.dt
                        If Not IsNothing(frm.UczCashCntrl1.Cash4NewConsole) Then form.TempCashData = frm.UczCashCntrl1.Cash4NewConsole
                    Catch ex As Exception

                    End Try
                End If


                form.CalledSymid = (TickerID)
                form.CalledSymbol = SymbolName

                If Not frm.tlShowDepthWithConsole.Checked Then
                    Dim myh As Double = My.Computer.Screen.WorkingArea.Height
                    myh = myh - form.Height
                    myh = myh / 2
                    form.StartPosition = FormStartPosition.Manual
                    form.Location = New Point(10, myh)
                End If

                form.Show()

            End If


        End If

    End Sub

    ''' <summary>
    ''' Looks up the main window by form name in OpenForms and has it draw the chart; symb keeps the
    ''' symbol name.
    ''' </summary>
    Private Sub WatchList1_ChartEvent(ByVal SymbolName As String, ByVal TickerID As String) Handles WatchList1.ChartEvent
        symb = SymbolName
        Dim myform As frmNewMaster3 = My.Application.OpenForms(frmNewMaster3.Name)
        myform.CallChart(TickerID, symb)

    End Sub
    ''' <summary>
    ''' Opens the server's watchlist management page in a separate FrmOutofMDI browser window,
    ''' choosing the clients or the brokers page from UserType.
    ''' </summary>
    Private Sub WatchList1_EditWatchList() Handles WatchList1.EditWatchList

        Dim FrmMain As New FrmOutofMDI

        If UserType = "client" Then
            FrmMain.webBrowser1.Navigate(ServerPath & "/clients/manage_watchlist.php?&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0")
        Else
            FrmMain.webBrowser1.Navigate(ServerPath & "/brokers/manage_watchlist.php?&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0")
        End If

        FrmMain.Text = "Manage Watchlist"

        FrmMain.StartPosition = FormStartPosition.CenterScreen

        FrmMain.Show()
    End Sub

    ''' <summary>
    ''' IIf evaluates both branches, so TidVsMKT(TickerID).ToString runs even when the test picks
    ''' the empty string.
    ''' </summary>
    Private Sub WatchList1_MarketDepthEvent(ByVal SymbolName As String, ByVal TickerID As String) Handles WatchList1.MarketDepthEvent

        Dim mktid As String = (IIf(TidVsMKT(TickerID).ToString Is Nothing, "", TidVsMKT(TickerID).ToString)).ToString()
        Start_MDP(TickerID, SymbolName, mktid, 1)

    End Sub
    ''' <summary>
    ''' Same market lookup as the depth handler; Start_MDP receives 2 here, as it does from the
    ''' time-and-sale menu item.
    ''' </summary>
    Private Sub WatchList1_PreTradesEvent(ByVal SymbolName As String, ByVal TickerID As String) Handles WatchList1.PreTradesEvent

        Dim mktid As String = (IIf(TidVsMKT(TickerID).ToString Is Nothing, "", TidVsMKT(TickerID).ToString)).ToString()
        Start_MDP(TickerID, SymbolName, mktid, 2)

    End Sub
    ''' <summary>
    ''' For id 0, the Arabic labels set by RenameColumns are overwritten by RenameEngColumns, which
    ''' runs last, and FillHide_Show acts only when the global Lang is 1. Any other id translates
    ''' the two column combo boxes to Arabic and leaves the button and checkbox labels as they are.
    ''' </summary>
    Public Sub chLang(ByVal id As Integer)
        WatchList1.ChanLang(id)

        If id = 0 Then

            RenameColumns()
            FillHide_Show()
            RenameEngColumns()
        Else
            Fill_Arabic_Show()
            Fill_arabic_Hide()


        End If


    End Sub
    ''' <summary>
    ''' Does nothing unless the global Lang is 1, whatever id chLang received.
    ''' </summary>
    Private Sub FillHide_Show()
        If Lang = 1 Then
            Fill_arabic_Hide()
            Fill_Arabic_Show()
        End If
    End Sub
    ''' <summary>
    ''' Arabic captions for the option buttons and checkboxes; RenameEngColumns sets the same nine
    ''' controls back to English.
    ''' </summary>
    Private Sub RenameColumns()
        ChkBoxView.Text = "طريقة عرض مختلفة"
        Button1.Text = "إضافة"
        Button2.Text = "العمق"
        CmdRefresh.Text = "تحديــث"
        ChkZeroCells.Text = "إخفاء الحقول ذات القيم الصفرية"
        ChkSort.Text = "تفعيل الفرز التلقائي للحقول"
        CheckLight.Text = "شاشة تداول خفيفة"
        CheckHide.Text = "إخفاء الحقول الفارغة"
        CmdReset.Text = "مسح"
    End Sub
    Private Sub RenameEngColumns()
        ChkBoxView.Text = "Box View"
        Button1.Text = "Add"
        Button2.Text = "Depth"
        CmdRefresh.Text = "Refresh"
        ChkZeroCells.Text = "Show blank cells for zero values"
        ChkSort.Text = "Enable Dynamic Sorting"
        CheckLight.Text = "Show Ligh List"
        CheckHide.Text = "Hide Empty Columns"
        CmdReset.Text = "Reset"
    End Sub
    ''' <summary>
    ''' Replaces, in place, each English column name in CboHide with its Arabic label. Items not
    ''' listed, and items already in Arabic, are left untouched, so a second call changes nothing.
    ''' </summary>
    Private Sub Fill_arabic_Hide()

        ' Marshals to the UI thread with a blocking Invoke and reruns itself there, since the
        ' combo's items may only be changed on the thread that owns it.
        If CboHide.InvokeRequired Then
            CboHide.Invoke(New GeneralDelegate(AddressOf Fill_arabic_Hide))
            Return
        End If
        Dim i As Integer
        For i = 0 To CboHide.Items.Count - 1
            ' Option Compare Text makes these Select Case matches case-insensitive, so "bid" would
            ' match "BID" as well.
            Select Case CboHide.Items(i).ToString()

                Case "Symbol"
                    CboHide.Items(i) = "الرمز"
                Case "Symbol.Alias"
                    CboHide.Items(i) = "الاسم"
                Case "Description"
                    CboHide.Items(i) = "الوصف"
                Case "Direction"
                    CboHide.Items(i) = "الحالة"
                Case "P.Close"
                    CboHide.Items(i) = "الاغلاق السابق"
                Case "High"
                    CboHide.Items(i) = "الأعلى"
                Case "Low"
                    CboHide.Items(i) = "الأقل"
                Case "BID"
                    CboHide.Items(i) = "الطلب"
                Case "BID.Vol"
                    CboHide.Items(i) = "حجم الطلب"
                Case "Offer"
                    CboHide.Items(i) = "العرض"
                Case "Offer.Vol"
                    CboHide.Items(i) = "حجم العرض"
                Case "Price"
                    CboHide.Items(i) = "السعر"
                Case "Trades"
                    CboHide.Items(i) = "التداولات"
                Case "Percent"
                    CboHide.Items(i) = "النسبة"
                Case "Vol.Share"
                    CboHide.Items(i) = "حجم التداول"
                Case "Value"
                    CboHide.Items(i) = "القيمة"
                Case "Change"
                    CboHide.Items(i) = "التغيير"

                Case "Avg.Price"
                    CboHide.Items(i) = "متوسط السعر"
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Same mapping as Fill_arabic_Hide, applied to CboShow.
    ''' </summary>
    Private Sub Fill_Arabic_Show()

        If CboShow.InvokeRequired Then
            CboShow.Invoke(New GeneralDelegate(AddressOf Fill_Arabic_Show))
            Return
        End If
        Dim i As Integer
        For i = 0 To CboShow.Items.Count - 1
            Select Case CboShow.Items(i).ToString()

                Case "Symbol"
                    CboShow.Items(i) = "الرمز"
                Case "Symbol.Alias"
                    CboShow.Items(i) = "الاسم"
                Case "Description"
                    CboShow.Items(i) = "الوصف"
                Case "Direction"
                    CboShow.Items(i) = "الحالة"
                Case "P.Close"
                    CboShow.Items(i) = "الاغلاق السابق"
                Case "High"
                    CboShow.Items(i) = "الأعلى"
                Case "Low"
                    CboShow.Items(i) = "الأقل"
                Case "BID"
                    CboShow.Items(i) = "الطلب"
                Case "BID.Vol"
                    CboShow.Items(i) = "حجم الطلب"
                Case "Offer"
                    CboShow.Items(i) = "العرض"
                Case "Offer.Vol"
                    CboShow.Items(i) = "حجم العرض"
                Case "Price"
                    CboShow.Items(i) = "السعر"
                Case "Trades"
                    CboShow.Items(i) = "التداولات"
                Case "Percent"
                    CboShow.Items(i) = "النسبة"
                Case "Vol.Share"
                    CboShow.Items(i) = "حجم التداول"
                Case "Value"
                    CboShow.Items(i) = "القيمة"
                Case "Change"
                    CboShow.Items(i) = "التغيير"

                Case "Avg.Price"
                    CboShow.Items(i) = "متوسط السعر"
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Same three-way console choice as the Buy handler. Here the ticker ID goes through CInt
    ''' before the stream-edition check, so a non-numeric ID raises an exception before any window
    ''' appears; symb is left holding the symbol name.
    ''' </summary>
    Private Sub WatchList1_SellEvent(ByVal SymbolName As String, ByVal TickerID As String) Handles WatchList1.SellEvent
        If frm.TLConsoleTypeOptions.Checked Then

            symb = SymbolName
            symb = TickerID
            Dim Mytik As Int32 = CInt(symb)
            If IsStreamEdtion Then Exit Sub

            Dim form As New frmConsol3()
            If Lang = 0 Then
                form.Text = "SELL"
            Else
                form.Text = "بيع"
            End If
            symb = SymbolName

            form.Tag = "Called"

            form.CalledSymid = Mytik
            form.SwitchToSell.Checked = True
            form.SwitchToSell.Font = New System.Drawing.Font("Tahoma", 8.25, FontStyle.Bold)
            form.SwitchToBuy.Font = New Font("Tahoma", 8.25, FontStyle.Regular)
            form.SwitchToBuy.Checked = False
            If Not frm.tlShowDepthWithConsole.Checked Then
                Dim myh As Double = My.Computer.Screen.WorkingArea.Height
                myh = myh - form.Height
                myh = myh / 2
                form.StartPosition = FormStartPosition.Manual
                form.Location = New Point(10, myh)
            End If
            form.Show()
            ' Sell mode is applied after Show, on a console already on screen.
            form.setSellMode()
        Else
            If Not frm.tlWorkStation.Checked Then

                symb = SymbolName
                symb = TickerID

                Dim Mytik As Int32 = CInt(symb)
                If IsStreamEdtion Then Exit Sub
                Dim form As New frmConsol4()
                If Lang = 0 Then
                    form.Text = "SELL"
                Else
                    form.Text = "بيع"
                End If
                symb = SymbolName

                form.Tag = "Called"

                form.CalledSymid = Mytik
                If frm.tlSelectCustomerinConsole.Checked Then
                    form.CalledWithUserID = True
                    Try
                        If Not IsNothing(frm.UczPositions1.Port4NewConsole) Then form.TempDTPort = frm.UczPositions1.Port4NewConsole.dt
                        If Not IsNothing(frm.UczCashCntrl1.Cash4NewConsole) Then form.TempCashData = frm.UczCashCntrl1.Cash4NewConsole
                    Catch ex As Exception

                    End Try
                End If

                If Not frm.tlShowDepthWithConsole.Checked Then
                    Dim myh As Double = My.Computer.Screen.WorkingArea.Height
                    myh = myh - form.Height
                    myh = myh / 2
                    form.StartPosition = FormStartPosition.Manual
                    form.Location = New Point(10, myh)
                End If

                form.Show()
                form.setSellMode()
            Else
                symb = SymbolName
                symb = TickerID

                Dim Mytik As Int32 = CInt(symb)
                If IsStreamEdtion Then Exit Sub
                Dim form As New frmConsol5()
                If Lang = 0 Then
                    form.Text = "SELL"
                Else
                    form.Text = "بيع"
                End If
                symb = SymbolName

                form.Tag = "Called"

                form.CalledSymid = Mytik
                If frm.tlSelectCustomerinConsole.Checked Then
                    form.CalledWithUserID = True
                    Try
                        If Not IsNothing(frm.UczPositions1.Port4NewConsole) Then form.TempDTPort = frm.UczPositions1.Port4NewConsole.dt
                        If Not IsNothing(frm.UczCashCntrl1.Cash4NewConsole) Then form.TempCashData = frm.UczCashCntrl1.Cash4NewConsole
                    Catch ex As Exception

                    End Try
                End If

                If Not frm.tlShowDepthWithConsole.Checked Then
                    Dim myh As Double = My.Computer.Screen.WorkingArea.Height
                    myh = myh - form.Height
                    myh = myh / 2
                    form.StartPosition = FormStartPosition.Manual
                    form.Location = New Point(10, myh)
                End If

                form.Show()
                form.setSellMode()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Closing a floating window only re-docks it: the close is cancelled, the window becomes an
    ''' MDI child of the main form again, its tab icon is reset from OCMsg and the spinner is
    ''' hidden. Closing a docked window shuts down WatchList1, its MostActiveTickers timer and tm,
    ''' and removes this watchlist's table from objWlSnap.
    ''' </summary>
    Public Sub FrmNewWatchlist_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim Bnd As Infragistics.Win.UltraWinGrid.UltraGridBand = WatchList1.WlGrid.DisplayLayout.Bands(0)
        ' Filters are cleared on both paths, so a re-docked window comes back unfiltered.
        Bnd.ColumnFilters.LogicalOperator = Infragistics.Win.UltraWinGrid.FilterLogicalOperator.Or
        Bnd.ColumnFilters.ClearAllFilters()
        If Me.IsMdiChild = False Then
            ' The window is restored to Normal and the message queue is pumped before MdiParent is
            ' set.
            Me.WindowState = FormWindowState.Normal
            Application.DoEvents()
            Me.MdiParent = frm
            ' These strings must match OCMsg exactly as ReCalCulateMKTTiming sets it, including
            ' the trailing space in the Arabic closes-in text. "Opens in" means the market is
            ' shut, hence the red icon.
            If OCMsg = "Opens in" Or OCMsg = "السوق يفتح بعد" Then
                ChangeMyIcon("Close")
            ElseIf OCMsg = "Closes in" Or OCMsg = "السوق يغلق بعد " Then
                ChangeMyIcon("Open")
            End If
            HideStatusBarLoading()
            e.Cancel = True
            Exit Sub
        End If
        WatchList1.CloseWatchlistFrom()
        WatchList1.MostActiveTickers.Enabled = False
        tm.Dispose()

        ' Exit For follows the Remove, so the loop never reads on through a collection that has
        ' just shrunk; custom watchlists keep their table.
        For j As Integer = 0 To objWlSnap.Tables.Count - 1
            If objWlSnap.Tables(j).TableName = WatchList1.MarketName Then
                If WatchList1.isCustomeWatchlist = False Then
                    objWlSnap.Tables.Remove(WatchList1.MarketName)
                    Dim NewTable As New DataTable(WatchList1.MarketName)
                    WatchList1.WlGrid.UpdateData()
                    NewTable = WatchList1.WLDT.Clone
                    NewTable = WatchList1.WLDT.Copy()
                    NewTable.TableName = WatchList1.MarketName
                End If
                Exit For
            End If


        Next

    End Sub
    ''' <summary>
    ''' Opens the generic frmConsol in buy mode from the context menu; unlike the watchlist events,
    ''' it passes no symbol, and exceptions are swallowed.
    ''' </summary>
    Private Sub BuyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuyToolStripMenuItem.Click
        Dim form As New frmConsol()
        Try
            form.Text = "Buy"


            form.Show()
            form.setBuyMode()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sell counterpart of the menu item above, without the Try.
    ''' </summary>
    Private Sub SellToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SellToolStripMenuItem.Click

        Dim form As New frmConsol()

        form.Text = "Sell"


        form.Show()
        form.setSellMode()

    End Sub
    ''' <summary>
    ''' Handler of CheckTimerCall. Disabling it first makes the 5 s timer fire only once; then the 1
    ''' s countdown timer tm is started for a form whose setup set Tag to "WL".
    ''' </summary>
    Public Sub CheckTimer()
        Try
            CheckTimerCall.Enabled = False


            If Me.Tag = "WL" Then
                setThreadTimerState(True)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Styles the status-bar spinner and shows it; RotationSpeed is set twice, so 80 is the value
    ''' that stays.
    ''' </summary>
    Private Sub SetUpToolBarLoading()
        LoadingCircleToolStripMenuItem1.LoadingCircleControl.BackColor = Color.Transparent
        LoadingCircleToolStripMenuItem1.LoadingCircleControl.Color = Color.LimeGreen
        LoadingCircleToolStripMenuItem1.LoadingCircleControl.ForeColor = SystemColors.HotTrack
        LoadingCircleToolStripMenuItem1.LoadingCircleControl.RotationSpeed = 75
        LoadingCircleToolStripMenuItem1.LoadingCircleControl.NumberSpoke = 9

        LoadingCircleToolStripMenuItem1.LoadingCircleControl.SpokeThickness = 4
        LoadingCircleToolStripMenuItem1.LoadingCircleControl.InnerCircleRadius = 6
        LoadingCircleToolStripMenuItem1.LoadingCircleControl.OuterCircleRadius = 7
        LoadingCircleToolStripMenuItem1.LoadingCircleControl.RotationSpeed = 80
        ShowStatusBarLoading()
    End Sub
    ''' <summary>
    ''' Also serves as WatchList1's ShowWaiting handler; it touches the controls directly, without
    ''' marshalling.
    ''' </summary>
    Private Sub ShowStatusBarLoading()

        StatusStrip1.Visible = True
        LoadingCircleToolStripMenuItem1.LoadingCircleControl.Active = True


    End Sub
    ''' <summary>
    ''' Can be called from any thread: it returns if the status strip or the spinner item is
    ''' Nothing, and otherwise reposts itself with a non-blocking BeginInvoke.
    ''' </summary>
    Public Sub HideStatusBarLoading()
        Try

            If IsNothing(StatusStrip1) Or IsNothing(LoadingCircleToolStripMenuItem1) Then Exit Sub
            If Me.InvokeRequired Then
                Me.BeginInvoke(New Action(AddressOf HideStatusBarLoading))
                Return
            End If
            StatusStrip1.Visible = False
            LoadingCircleToolStripMenuItem1.LoadingCircleControl.Active = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmNewWatchlist_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub FrmNewWatchlist_MaximumSizeChanged(sender As Object, e As EventArgs) Handles Me.MaximumSizeChanged


    End Sub

    ''' <summary>
    ''' A docked window isn't allowed to stay maximized: it's put back to Normal, and the main
    ''' form's switch-to-window-view command runs instead.
    ''' </summary>
    Private Sub FrmNewWatchlist_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Not IsMdiChild Then Exit Sub
        If Me.WindowState = FormWindowState.Maximized Then
            WindowState = FormWindowState.Normal
            frm.SwitchToWindowViewToolStripMenuItem_Click(Nothing, Nothing)

        End If
    End Sub

    Private Sub FrmNewWatchlist_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        If Me.WindowState = FormWindowState.Maximized Then

        End If

    End Sub

    ''' <summary>
    ''' Setup for non-file loads runs here, after the handle exists, with DoEvents around it so the
    ''' form paints while the grid is being filled.
    ''' </summary>
    Private Sub FrmNewWatchlist_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not _loadingfromFile Then Application.DoEvents()
        If Not _loadingfromFile Then IntilizeWatchlistAfterLoading()
        If Not _loadingfromFile Then LoadWatchlistAfterLoading()
        If Not _loadingfromFile Then Application.DoEvents()

        WatchList1.Dock = DockStyle.Fill
        ' The leading space plus the title set during setup form the fixed part; RunTimer appends
        ' the countdown to it and restores it when the countdown stops.
        myTitleText = " " & Me.Text
        Application.DoEvents()
        ' The timer is made stopped and started once it is in CheckLoadingTimer, which its callback
        ' reads: due time 0 and period -1 make a one-shot that fires at once, and each callback
        ' rearms it for 2000 ms later. The counter is raised before CheckLoading runs, so the
        ' ninth call, about 16 s after Shown, sees a count over 8 and stops waiting.
        CheckLoadingTimer = New System.Threading.Timer(Sub()
                                                           Try
                                                               ' Master.isClosed ends the polling once the
                                                               ' application is shutting down.
                                                               If Master.isClosed Then Exit Sub
                                                               If CheckLoadingTimer Is Nothing Then Exit Sub
                                                               TimesCheckForWaitingLoader += 1
                                                               ' Invoke waits for CheckLoading to finish on the UI
                                                               ' thread, so the Nothing check that follows sees
                                                               ' whether this pass ended the polling; if it did,
                                                               ' the timer isn't rearmed.
                                                               Me.Invoke(New Action(AddressOf CheckLoading))
                                                               If CheckLoadingTimer Is Nothing Then Exit Sub
                                                               CheckLoadingTimer.Change(2000, -1)
                                                           Catch ex As Exception

                                                           End Try
                                                       End Sub, Nothing, -1, -1)
        CheckLoadingTimer.Change(0, -1)

    End Sub

    ''' <summary>
    ''' Polled by CheckLoadingTimer, on the UI thread, until quotes arrive or the count runs out. It
    ''' then sorts by Symbol, hides the spinner and starts the cash map timer.
    ''' </summary>
    Private Sub CheckLoading()
        Try
            If WatchList1.WlGrid.Rows IsNot Nothing Then
                For r As Integer = 0 To WatchList1.WlGrid.Rows.Count - 1
                    Dim WatchWhereigrid As Infragistics.Win.UltraWinGrid.UltraGridRow = WatchList1.WlGrid.Rows(r)

                    ' Val runs on the Last cell with commas removed: "1,234.50" gives 1234.5,
                    ' which counts as a quote, while blank or "0" gives 0. From the ninth callback
                    ' on, the count alone ends the wait even if no row has a price.
                    If Val(WatchWhereigrid.Cells("Last").Value.ToString.Replace(",", "")) > 0 Or TimesCheckForWaitingLoader > 8 Then
                        ' The first qualifying row sets CheckLoadingTimer to Nothing, so every
                        ' later row exits here and the wrap-up runs once per load.
                        If CheckLoadingTimer Is Nothing Then Exit Sub
                        CheckLoadingTimer.Change(-1, -1)
                        WatchList1.WlGrid.DisplayLayout.Bands(0).Columns("Symbol").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending
                        HideStatusBarLoading()
                        TimesCheckForWaitingLoader = 0
                        WatchList1.StartCashMapTimer()
                        CheckLoadingTimer = Nothing
                    End If
                Next
            End If
            ' An empty grid never enters the loop above, so this branch gives up on the same ninth
            ' callback.
            If (WatchList1.WlGrid.Rows Is Nothing OrElse WatchList1.WlGrid.Rows.Count = 0) And TimesCheckForWaitingLoader > 8 Then
                CheckLoadingTimer.Change(-1, -1)
                HideStatusBarLoading()
                TimesCheckForWaitingLoader = 0
                WatchList1.StartCashMapTimer()
                CheckLoadingTimer = Nothing
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' These three checkboxes mirror their state onto the matching WatchList1 checkboxes.
    ''' </summary>
    Private Sub ChkSort_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSort.CheckedChanged
        WatchList1.ChkDynamic.Checked = ChkSort.Checked
    End Sub

    Private Sub CheckHide_CheckedChanged(sender As Object, e As EventArgs) Handles CheckHide.CheckedChanged
        WatchList1.ChkHideEmpty.Checked = CheckHide.Checked
    End Sub

    Private Sub ChkZeroCells_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZeroCells.CheckedChanged
        WatchList1.ChkZeroValues.Checked = ChkZeroCells.Checked

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

    End Sub

    ''' <summary>
    ''' When the window becomes maximized, the main form's tabbed MDI manager is switched back on;
    ''' the local frm here is found through OpenForms rather than taken from the shared frm.
    ''' </summary>
    Private Sub FrmNewWatchlist_StyleChanged(sender As Object, e As EventArgs) Handles Me.StyleChanged
        If Me.WindowState = FormWindowState.Maximized Then

            Dim frm As frmNewMaster3 = My.Application.OpenForms(frmNewMaster3.Name)
            frm.UltraTabbedMdiManager1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Hides the popup menu and re-docks the window; the tabbed MDI manager is off while MdiParent
    ''' changes and on again afterwards.
    ''' </summary>
    Private Sub GoBackToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GoBackToolStripMenuItem.Click

        MenuStrip1.Visible = False
        frm.UltraTabbedMdiManager1.Enabled = False

        Me.MdiParent = frm
        frm.UltraTabbedMdiManager1.Enabled = True
    End Sub

    ''' <summary>
    ''' Uses WatchList1.Cticker, the ticker currently selected in the grid, with mode 1 for depth;
    ''' the time-and-sale item below passes 2.
    ''' </summary>
    Private Sub MarketDepthToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketDepthToolStripMenuItem.Click

        Start_MDP(WatchList1.Cticker.TickerID, WatchList1.Cticker.SymbolName, mkt, 1)


    End Sub

    Private Sub TimeAndSaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TimeAndSaleToolStripMenuItem.Click

        Start_MDP(WatchList1.Cticker.TickerID, WatchList1.Cticker.SymbolName, mkt, 2)


    End Sub

    ''' <summary>
    ''' Super depth passes -1 as the Start_MDP mode.
    ''' </summary>
    Private Sub WatchList1_SuperMarketDepthEvent(SymbolName As String, TickerID As String) Handles WatchList1.SuperMarketDepthEvent
        Start_MDP(TickerID, SymbolName, mkt, -1)
    End Sub

    ''' <summary>
    ''' Detaching from the MDI parent makes this a floating window; FormClosing and the Go Back menu
    ''' item bring it back.
    ''' </summary>
    Private Sub WatchList1_PopupMe() Handles WatchList1.PopupMe
        Me.MdiParent = Nothing
    End Sub


    ''' <summary>
    ''' Called by CheckTimer with True; tm's Elapsed then drives RunTimer every second.
    ''' </summary>
    Public Sub setThreadTimerState(ByVal state As Boolean)
        tm.Enabled = state
    End Sub
    ''' <summary>
    ''' Elapsed fires on a thread-pool thread, and the Task that RunTimer returns isn't awaited, so
    ''' overlapping ticks are held off by RunTimer's own flags.
    ''' </summary>
    Private Sub Tm_Tick(sender As Object, e As EventArgs) Handles tm.Elapsed
        RunTimer()
    End Sub

    Private Delegate Sub DelForTime2(ByVal mktid As String)
    Private Delegate Sub DelForTime3(ByVal sender As Object, ByVal e As MdiTabEventArgs)
    Private Delegate Sub GeneralDel()
    Private Delegate Sub delfortime(ByVal sender As Object, ByVal e As MdiTabEventArgs)

    ''' <summary>
    ''' Title updates from timer threads are reposted to the UI thread with BeginInvoke, which
    ''' doesn't wait; a Nothing title is ignored.
    ''' </summary>
    Private Sub SetTheTitle(ByVal Title As String)
        If Title Is Nothing Then Exit Sub

        If Me.InvokeRequired Then

            Me.BeginInvoke(New Action(Of String)(AddressOf SetTheTitle), Title)
            Exit Sub
        End If

        Me.Text = Title

    End Sub
    ''' <summary>
    ''' Advances the HH:MM:SS countdown in TimerIs by one second on a background task and completes
    ''' the returned task with the new text. When the count reaches 00:00:00, it asks
    ''' ReCalCulateMKTTiming, which runs later on the UI thread, for a fresh value from the clock.
    ''' </summary>
    Private Function DoAllTimerCalculations() As Task(Of String)

        Dim tcs As New TaskCompletionSource(Of String)()
        Task.Factory.StartNew(Function()
                                  Try
                                      ' Tag is set to "WL" during setup; any other tag stops tm
                                      ' and restores the plain title.
                                      If Me.Tag <> "WL" Then
                                          tm.Stop()
                                          tm.Enabled = False
                                          Me.Text = myTitleText


                                          tcs.SetResult("")
                                          Return ""
                                      End If

                                      Dim sr() As String

                                      ' Example: "01:00:00" has zero seconds and zero minutes, so
                                      ' the hours become "0" and the other two parts "59"; padding
                                      ' then gives "00:59:59". "12:34:05" only loses a second and
                                      ' becomes "12:34:04". Text such as "Custom" fails IsNumeric
                                      ' and is left as it is.
                                      sr = TimerIs.Split(":")
                                      If sr.Length > 2 Then

                                          If IsNumeric(sr(2)) Then

                                              If sr(2) = 0 Then
                                                  If sr(1) = 0 Then
                                                      If sr(0) = 0 Then

                                                          ReCalCulateMKTTiming()

                                                      Else
                                                          sr(0) -= 1
                                                          sr(1) = 59
                                                          sr(2) = 59
                                                      End If
                                                  Else
                                                      sr(1) -= 1
                                                      sr(2) = 59
                                                  End If
                                              Else
                                                  sr(2) -= 1
                                              End If
                                              ' The arithmetic yields strings such as "4" or "0";
                                              ' a single digit gets a leading zero, while an
                                              ' untouched "00" already has two characters and is
                                              ' kept.
                                              If CInt(sr(0)) < 10 And CInt(sr(0)) >= 0 And sr(0).Length = 1 Then
                                                  sr(0) = "0" & sr(0)
                                              End If
                                              If CInt(sr(1)) < 10 And CInt(sr(1)) >= 0 And sr(1).Length = 1 Then
                                                  sr(1) = "0" & sr(1)
                                              End If
                                              If CInt(sr(2)) < 10 And CInt(sr(2)) >= 0 And sr(2).Length = 1 Then
                                                  sr(2) = "0" & sr(2)
                                              End If

                                              TimerIs = sr(0) & ":" & sr(1) & ":" & sr(2)
                                          End If
                                      End If
                                      ' A market still showing "Custom" or a finished count is
                                      ' recalculated only after MarketCloseOpenTime has filled in
                                      ' the times.
                                      If WatchList1.IsMarket And (TimerIs.ToUpper = "CUSTOM" Or TimerIs = "00:00:00") And FinishedCalcTime Then
                                          ReCalCulateMKTTiming()
                                      End If
                                      ' After the app was minimized, the countdown is rebuilt from
                                      ' the clock once the window is seen in Normal or Maximized
                                      ' state, and the shared flag is cleared.
                                      If CybenixBeenMinimized Then
                                          If WindowState = FormWindowState.Maximized Or WindowState = FormWindowState.Normal Then
                                              CybenixBeenMinimized = False
                                              ReCalCulateMKTTiming()
                                          End If
                                      End If
                                      tcs.SetResult(TimerIs)

                                  Catch ex As Exception

                                      ' On any exception the title shows zeros for this tick;
                                      ' TimerIs itself is not changed here.
                                      tcs.SetResult("00:00:00")
                                  End Try
                                  Return Nothing

                              End Function)
        Return tcs.Task
    End Function
    ''' <summary>
    ''' "Close" sets the red circle and "Open" the green one, then the main form refreshes the tab's
    ''' icon; any other state does nothing, and failures are ignored.
    ''' </summary>
    Private Sub ChangeMyIcon(ByVal State As String)
        Select Case State

            Case "Close"

                Try
                    Me.Icon = My.Resources.red_Circle_icon

                    frm.RefreshTabFormIcon(Me)
                    Exit Select
                Catch ex As Exception
                End Try

            Case "Open"

                Try
                    Me.Icon = My.Resources.green_circle_icon

                    frm.RefreshTabFormIcon(Me)
                    Exit Select
                Catch ex As Exception
                End Try


        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds OCMsg and TimerIs from the clock and from the values set by MarketCloseOpenTime,
    ''' and sets the icon. OpenStatus 0 counts to the next trading day's opening. OpenStatus 1
    ''' counts to today's opening, or to today's close, or, once both have passed, to the opening of
    ''' the next day whose flag isn't 0; -1 marks a non-market.
    ''' </summary>
    Private Sub ReCalCulateMKTTiming()

        Dim lTotalTimeDiff As Long
        Dim secondsLeft As Integer
        Dim minutesLeft As Integer
        Dim h As Integer
        Dim hoursLeft As Integer
        Dim timeLeftLong As Long


        Try

            ' Reposts itself to the UI thread because it changes the icon; when called from
            ' DoAllTimerCalculations, this means TimerIs is updated only after the current tick
            ' has finished.
            If Me.InvokeRequired Then
                Me.BeginInvoke(New GeneralDel(AddressOf ReCalCulateMKTTiming))
                Exit Sub
            End If

            ' Working copies: the after-close branch overwrites OpenTimex and CloseTimex with
            ' another day's times without touching OpenTime and CloseTime. Daysx is the same
            ' Hashtable as Days, not a copy.
            DaysTillOpenx = DaysTillOpen
            OpenTimex = OpenTime
            CloseTimex = CloseTime
            Daysx = Days
            If MyMktSymbol = "ADX" Then
                h = 0
            End If

            If OpenStatus = 0 Then
                If Not Lang = 1 Then
                    OCMsg = "Opens in"
                Else
                    OCMsg = "السوق يفتح بعد"
                End If

                ChangeMyIcon("Close")

                ' DiffTime minutes are added to the local clock before measuring. Example: 3725 s
                ' gives 3725 Mod 60 = 5 s and 62 min in total, then 62 Mod 60 = 2 min and 62 \ 60
                ' = 1 h, so TimerIs becomes "01:02:05". Hours aren't limited to two digits, so a
                ' two-day wait shows 48 hours or more.
                lTotalTimeDiff = DateDiff(DateInterval.Second, Now.AddMinutes(DiffTime), OpenTimex.AddDays(DaysTillOpenx))

                secondsLeft = lTotalTimeDiff Mod 60
                timeLeftLong = lTotalTimeDiff \ 60
                minutesLeft = timeLeftLong Mod 60
                hoursLeft = timeLeftLong \ 60


                If hoursLeft < 10 Then
                    TimerIs = "0" & hoursLeft & ":"
                Else
                    TimerIs = hoursLeft & ":"
                End If
                If minutesLeft < 10 Then
                    TimerIs = TimerIs & "0" & minutesLeft & ":"
                Else
                    TimerIs = TimerIs & minutesLeft & ":"
                End If
                If secondsLeft < 10 Then
                    TimerIs = TimerIs & "0" & secondsLeft
                Else
                    TimerIs = TimerIs & secondsLeft
                End If

            ElseIf OpenStatus = 1 Then
                ' VB's Mod keeps the sign of the dividend, so a time already passed gives negative
                ' parts: -30 s yields 0 h, 0 min and -30 s, which the test below catches.
                lTotalTimeDiff = DateDiff(DateInterval.Second, Now.AddMinutes(DiffTime), OpenTimex)
                Dim sOpen As Integer = lTotalTimeDiff Mod 60
                timeLeftLong = lTotalTimeDiff \ 60
                Dim mOpen As Integer = timeLeftLong Mod 60
                Dim hOpen As Integer = timeLeftLong \ 60


                lTotalTimeDiff = DateDiff(DateInterval.Second, Now.AddMinutes(DiffTime), CloseTimex)
                Dim sClose As Integer = lTotalTimeDiff Mod 60
                timeLeftLong = lTotalTimeDiff \ 60
                Dim mClose As Integer = timeLeftLong Mod 60
                Dim hClose As Integer = timeLeftLong \ 60


                ' The open time has passed. If the close time has passed too, the countdown moves
                ' to the next trading day; otherwise it counts to today's close.
                If hOpen < 0 Or mOpen < 0 Or sOpen < 0 Then
                    If hClose < 0 Or mClose < 0 Or sClose < 0 Then


                        Dim today As String = Now.ToString("dddd", New System.Globalization.CultureInfo("en-US")).ToUpper
                        Dim oi As Integer = 1
                        Dim DayInfo As String() = Daysx(today)

                        Dim vdd As String = (Date.Today).AddDays(oi).ToString("dddd", New System.Globalization.CultureInfo("en-US")).ToUpper
                        ' Walks forward from tomorrow while a day's flag in field 1 is 0, at most
                        ' once per table entry. Example: after Thursday's close, with Friday and
                        ' Saturday flagged 0 and Sunday open, oi ends at 3. A weekday missing from
                        ' the table gives Nothing and the indexing raises an exception, which the
                        ' outer Catch swallows, leaving TimerIs unchanged.
                        For i As Integer = 0 To Daysx.Count - 1
                            If Daysx(vdd)(1) = 0 Then
                                oi = oi + 1
                                vdd = (Date.Today).AddDays(oi).ToString("dddd", New System.Globalization.CultureInfo("en-US")).ToUpper
                            Else
                                Exit For
                            End If
                        Next

                        ' ParseExact with only a time of day yields today's date at that time, so
                        ' AddDays(oi) below lands on the trading day found.
                        Me.OpenTimex = System.DateTime.ParseExact(Daysx((Date.Today).AddDays(oi).ToString("dddd", New System.Globalization.CultureInfo("en-US")).ToUpper)(2), "HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                        Me.CloseTimex = System.DateTime.ParseExact(Daysx((Date.Today).AddDays(oi).ToString("dddd", New System.Globalization.CultureInfo("en-US")).ToUpper)(3), "HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)


                        If Not Lang = 1 Then
                            OCMsg = "Opens in"
                        Else
                            OCMsg = "السوق يفتح بعد"
                        End If



                        ChangeMyIcon("Close")

                        Dim sOpen2 As Integer
                        Dim mOpen2 As Integer
                        Dim hOpen2 As Integer
                        Dim OpensInTimer As String
                        lTotalTimeDiff = DateDiff(DateInterval.Second, Now.AddMinutes(DiffTime), OpenTimex.AddDays(oi))
                        sOpen2 = lTotalTimeDiff Mod 60
                        timeLeftLong = lTotalTimeDiff \ 60
                        mOpen2 = timeLeftLong Mod 60
                        hOpen2 = timeLeftLong \ 60
                        If hOpen2 < 10 Then
                            OpensInTimer = "0" & hOpen2 & ":"
                        Else
                            OpensInTimer = hOpen2 & ":"
                        End If
                        If mOpen2 < 10 Then
                            OpensInTimer = OpensInTimer & "0" & mOpen2 & ":"
                        Else
                            OpensInTimer = OpensInTimer & mOpen2 & ":"
                        End If
                        If sOpen2 < 10 Then
                            OpensInTimer = OpensInTimer & "0" & sOpen2
                        Else
                            OpensInTimer = OpensInTimer & sOpen2
                        End If
                        TimerIs = OpensInTimer

                    Else
                        If Not Lang = 1 Then
                            OCMsg = "Closes in"
                        Else
                            OCMsg = "السوق يغلق بعد "
                        End If

                        ChangeMyIcon("Open")

                        Dim sClose2 As Integer
                        Dim mClose2 As Integer
                        Dim hClose2 As Integer
                        lTotalTimeDiff = DateDiff(DateInterval.Second, Now.AddMinutes(DiffTime), CloseTimex)
                        sClose2 = lTotalTimeDiff Mod 60
                        timeLeftLong = lTotalTimeDiff \ 60
                        mClose2 = timeLeftLong Mod 60
                        hClose2 = timeLeftLong \ 60
                        If hClose2 < 10 Then
                            TimerIs = "0" & hClose2 & ":"
                        Else
                            TimerIs = hClose2 & ":"
                        End If
                        If mClose2 < 10 Then
                            TimerIs = TimerIs & "0" & mClose2 & ":"
                        Else
                            TimerIs = TimerIs & mClose2 & ":"
                        End If
                        If sClose2 < 10 Then
                            TimerIs = TimerIs & "0" & sClose2
                        Else
                            TimerIs = TimerIs & sClose2
                        End If
                    End If
                Else
                    ' Neither time has passed yet: the market opens later today.
                    If Not Lang = 1 Then
                        OCMsg = "Opens in"
                    Else
                        OCMsg = "السوق يفتح بعد"
                    End If
                    ChangeMyIcon("Close")


                    Dim sOpen2 As Integer
                    Dim mOpen2 As Integer
                    Dim hOpen2 As Integer
                    lTotalTimeDiff = DateDiff(DateInterval.Second, Now.AddMinutes(DiffTime), OpenTimex)
                    sOpen2 = lTotalTimeDiff Mod 60
                    timeLeftLong = lTotalTimeDiff \ 60
                    mOpen2 = timeLeftLong Mod 60
                    hOpen2 = timeLeftLong \ 60
                    If hOpen2 < 10 Then
                        TimerIs = "0" & hOpen2 & ":"
                    Else
                        TimerIs = hOpen2 & ":"
                    End If
                    If mOpen2 < 10 Then
                        TimerIs = TimerIs & "0" & mOpen2 & ":"
                    Else
                        TimerIs = TimerIs & mOpen2 & ":"
                    End If
                    If sOpen2 < 10 Then
                        TimerIs = TimerIs & "0" & sOpen2
                    Else
                        TimerIs = TimerIs & sOpen2
                    End If
                End If
            ElseIf OpenStatus = -1 Then
                'Is not an market
                OCMsg = "Market"
                TimerIs = "Custom"
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Resolves the market ID from MyMarkets, downloads the market's timetable and works out
    ''' whether today is a trading day. Despite Async it contains no Await, so it runs start to
    ''' finish on the calling thread: a pool task from LoadWatchlistAfterLoading, or tm's thread
    ''' from RunTimer.
    ''' </summary>
    Public Async Sub MarketCloseOpenTime()

        Dim defhour As Integer
        Dim MyOpenDayIs As String

        Try
            Dim MyMarket As String = _MktName
            ' Cleared here and set again only in the inner Finally. The two early exits for
            ' non-markets leave it False, so RunTimer keeps calling this method until OCMsg
            ' becomes "Market".
            FinishedCalcTime = False


            For Each myMarketx In MyMarkets
                If myMarketx.MarketSymbol = MyMarket Then
                    MyMKTID = myMarketx.MarketID
                    myDefaultMarketID = myMarketx.MarketID
                    Exit For
                End If
            Next
            If Not _Ismkt Then
                OpenStatus = -1
                MyMKTID = 0
                Exit Sub
            End If
            ' A market without an ID, or with ID 0, has no timetable to fetch and stays at
            ' OpenStatus -1.
            If (MyMKTID Is Nothing) Or CDbl(MyMKTID) = 0 Then
                MyMKTID = 0
                OpenStatus = -1
                Exit Sub

            End If


            Try


                Dim myx As String = GetSKPage(Master.ServerPath.ToString() & "/API/MarketTimeAPI.php?marketId=" & MyMKTID & "&type=csv", False, "", 0, "", "", "", 10000, False, False)

                ' The response holds one record per day, separated by "|". Each record is a comma
                ' list: field 0 the day name, field 1 a flag where 0 means closed, field 2 the
                ' opening time and field 3 the closing time, both as HH:mm:ss.
                Dim myxlines() As String = myx.Split("|")


                For i = 0 To myxlines.Count - 1
                    Dim mylines() As String = myxlines(i).Split(",")
                    ' Records whose first field has fewer than two characters, such as an empty
                    ' tail after a trailing "|", are skipped; Hashtable.Add raises an exception
                    ' for a day name already in Days.
                    If mylines(0).ToString.Length > 1 Then
                        Days.Add(mylines(0).ToString.ToUpper(), mylines)
                        ' Today's name is taken in en-US, as the other lookups take theirs. Option
                        ' Compare Text makes the comparison case-insensitive.
                        If Now.ToString("dddd", New System.Globalization.CultureInfo("en-US")).ToUpper = mylines(0).ToString.ToUpper Then
                            MyOpenDayIs = mylines(0).ToString.ToUpper
                        End If


                    End If
                Next


                defhour = 1

                Dim cxv As String()
                ' If today has no record, MyOpenDayIs stays Nothing, the lookup yields Nothing and
                ' the next line raises an exception into the inner Catch.
                cxv = Days(MyOpenDayIs)

                ' Today is flagged 0, so the code looks ahead for the first day with a nonzero
                ' flag. Example: on a Friday with Saturday also 0 and Sunday open, defhour goes
                ' from 1 to 2 and DaysTillOpen becomes 2, so ReCalCulateMKTTiming counts to
                ' Sunday's opening.
                If CDbl(cxv(1)) = 0 Then
                    OpenStatus = 0
                    For i As Integer = 0 To Days.Count - 1

                        If Days((Date.Today).AddDays(defhour).ToString("dddd", New System.Globalization.CultureInfo("en-US")).ToUpper)(1) = 0 Then
                            defhour = defhour + 1
                        Else
                            Exit For
                        End If
                    Next
                    Dim MyOpenDayIs2 As String
                    MyOpenDayIs2 = (Date.Today).AddDays(defhour).ToString("dddd", New System.Globalization.CultureInfo("en-US")).ToUpper
                    Dim OpenTime2 As String = Days(MyOpenDayIs2)(2)
                    Dim OTime As Date = System.DateTime.ParseExact(OpenTime2, "HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                    OpenTime2 = OTime
                    OpenTime = OpenTime2

                    Dim CloseTime2 As String = Days(MyOpenDayIs2)(3)
                    Dim ClTime As Date = System.DateTime.ParseExact(CloseTime2, "HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                    CloseTime2 = ClTime
                    CloseTime = CloseTime2

                    DaysTillOpen = defhour

                Else
                    ' Today is a trading day: its own open and close times are used and
                    ' DaysTillOpen is 0, and ReCalCulateMKTTiming decides from the clock whether
                    ' that means before, during or after the session.
                    OpenStatus = 1
                    OpenTime = System.DateTime.ParseExact(Days((Date.Today).ToString("dddd", New System.Globalization.CultureInfo("en-US")).ToUpper)(2), "HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                    CloseTime = System.DateTime.ParseExact(Days((Date.Today).ToString("dddd", New System.Globalization.CultureInfo("en-US")).ToUpper)(3), "HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                    DaysTillOpen = 0

                End If

            Catch ex As Exception

            Finally
                FinishedCalcTime = True

            End Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets the localized title, starts the timetable download on a pool task without waiting for
    ''' it (skipped for "My Web Watchlist"), and arms CheckTimerCall so the countdown starts 5 s
    ''' later.
    ''' </summary>
    Public Async Sub LoadWatchlistAfterLoading()

        If mkt <> "My Web Watchlist" Then
            If Not Lang = 1 Then
                SetTheTitle(MktsVsMKTFullName(_MktName))
            Else
                SetTheTitle(MKtsVsMKTFullArName(_MktName))
            End If
            Dim aa As Object = Task.Run(Sub() MarketCloseOpenTime())
            MyMktSymbol = _MktName
        End If

        WatchList1.DisableExtraSettings()
        ' Each call adds another Elapsed handler; the constructor and Shown each call this only
        ' for one value of _loadingfromFile, so a form gets the handler once.
        AddHandler CheckTimerCall.Elapsed, AddressOf CheckTimer
        CheckTimerCall.Enabled = True

    End Sub
    ''' <summary>
    ''' Configures WatchList1 from the stored constructor arguments and loads the grid with LoadWL,
    ''' with FullyLoaded set to False before and to True after. The Tag "WL" set here is what
    ''' CheckTimer and DoAllTimerCalculations test for.
    ''' </summary>
    Public Async Sub IntilizeWatchlistAfterLoading()
        Try
            If Not Lang = 1 Then
                SetTheTitle(MktsVsMKTFullName(_MktName))
            Else
                SetTheTitle(MKtsVsMKTFullArName(_MktName))
            End If
        Catch ex As Exception

        End Try


        mytype = _WLType
        Me.Tag = "WL"
        WatchList1.PnlMain.Visible = True
        If _Ismkt Then
            If _MktName = "Indecies" Then
                With WatchList1
                    .isLoadingFromFiles = _loadingfromFile
                    .IsMarket = True
                    .IsIndicesWL = True
                    .MarketName = _MktName
                    .MKTName = _MktName
                    .WatchlistDocked = False
                    .WlLang = _LangID
                    .FullyLoaded = False
                    If Not _loadformscratch Then .LoadWL(False)
                    .FullyLoaded = True
                End With
            Else


                With WatchList1
                    ' WLType follows the code table above the fields. For 0 the kind is inferred:
                    ' the fixed web watchlist name, then a key in MyCuWL, and a market only when
                    ' neither matched.
                    Select Case _WLType
                        Case 0
                            If _MktName = "My Web Watchlist" Then
                                .isWebWatchlist = True
                            End If

                            If MyCuWL.ContainsKey(_MktName) Then
                                .isCustomeWatchlist = True
                            End If

                            If Not .isWebWatchlist And Not .isCustomeWatchlist Then
                                .IsMarket = True
                            End If

                            Exit Select
                        Case 1
                            .isWebWatchlist = True
                            Exit Select
                        Case 2
                            .IsMarket = True
                            Exit Select
                        Case 3
                            .isCustomeWatchlist = True
                            Exit Select
                    End Select

                    .MarketName = _MktName
                    .MKTName = _MktName
                    .WatchlistDocked = False
                    .WlLang = _LangID
                    .FullyLoaded = False
                    .LoadWL(False)
                    .FullyLoaded = True
                End With
            End If


        Else
            ' Any non-market name is loaded as a web watchlist, whatever _WLType says.
            With WatchList1
                .IsMarket = False
                .isWebWatchlist = True
                .MarketName = _MktName
                .MKTName = _MktName
                .WatchlistDocked = False
                .FullyLoaded = False
                .LoadWL(False)
                .FullyLoaded = True
            End With
        End If

    End Sub

    ''' <summary>
    ''' One countdown step per tick of tm. It stops everything for non-markets and retries the
    ''' timetable while it isn't finished. It then awaits DoAllTimerCalculations and writes "title ~
    ''' message : HH:MM:SS" to the window, with the trading status in brackets when
    ''' ShowTradingSetting is on.
    ''' </summary>
    Public Async Function RunTimer() As Task
        Try
            ' Guards against overlapping ticks, since Elapsed may fire again on another thread
            ' while a previous call is still awaiting.
            If IsTimerWorking = True Then Exit Function
            IsTimerWorking = True

            ' OCMsg becomes "Market" once ReCalCulateMKTTiming has seen OpenStatus -1; the
            ' countdown then stops and the title loses its suffix.
            If OCMsg.ToString.ToUpper = "MARKET" Then
                tm.Stop()
                tm.Enabled = False
                SetTheTitle(myTitleText)
                Exit Function
            Else


                If Not FinishedCalcTime Then
                    ' Counter1 throttles retries: the first unfinished tick only counts, and from
                    ' then on each tick calls MarketCloseOpenTime, which runs synchronously on
                    ' this thread.
                    If Counter1 >= 1 Then
                        MarketCloseOpenTime()
                        Counter1 = 0
                    End If

                    Counter1 += 1
                End If
            End If

            If IsWorkingInTiming Then Exit Function
            IsWorkingInTiming = True

            Dim mymktx As String = Await DoAllTimerCalculations()
            If ShowTradingSetting Then
                Me.SetTheTitle(Me.myTitleText & " ~ " & OCMsg & " : " & mymktx & "  [" & getMktTradingStatus(CInt(MyMKTID)) & "]")
            Else
                Me.SetTheTitle(Me.myTitleText & " ~ " & OCMsg & " : " & mymktx)
            End If

            IsTimerWorking = False

            IsWorkingInTiming = False
        Catch ex As Exception

        End Try
    End Function
End Class
End Namespace
