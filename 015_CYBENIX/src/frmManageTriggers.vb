' Shows the user's conditional orders (triggers) in a bound grid that is refreshed from the server
' every few seconds, and lets the user filter, check and delete them. The Shown handler starts a
' one-shot timer. Its callback runs GetTriggersData on a long-running task and then re-arms
' itself, so a new fetch begins only after the previous one ends. GetTriggersData parses the
' server's text rows and either builds TriggersList and binds it, on the first usable response, or
' merges later rows into it on the grid thread through OnGridThread. The check-box, text-box and
' combo handlers set the Filter* flags and call doFilter, which rebuilds every column filter of
' the grid from scratch and updates the row-count label through the SetCount event. The delete
' actions post serial numbers to the server and set the timer to 50 ms, so the grid reflects the
' result soon afterwards.
Option Compare Text

Imports System.ComponentModel
Imports System.Threading
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports MRG.Controls.UI
Imports ZalriVio

Namespace CYBENIX
Public Class frmManageTriggers

    ''' <summary>
    ''' Spinner created in code. The Load handler adds it to Controls, and ShowWaiting and
    ''' HideWaiting switch it on and off.
    ''' </summary>
    Private loadingCircle1 As New LoadingCircle
    ''' <summary>
    ''' Replaced and bound only by CatchTriggersData; the periodic refresh binds TriggersList
    ''' instead.
    ''' </summary>
    Public AllTriggersDS As New BindingList(Of Triggers)
    ''' <summary>
    ''' Set by ShowWaiting and cleared by HideWaiting; the resize handlers act only while it is
    ''' True.
    ''' </summary>
    Public isShowing As Boolean = False

    ''' <summary>
    ''' One-shot timer: it is created and re-armed with period Timeout.Infinite, so each firing is
    ''' scheduled explicitly, by the callback after a fetch or by a delete action.
    ''' </summary>
    Private FiveSecondTimer As Threading.Timer = Nothing
    ''' <summary>
    ''' Set at the start of GetTriggersData and cleared in its Finally block; while it is True, a
    ''' timer firing skips the fetch and only re-arms.
    ''' </summary>
    Private IsBusyGettingTriggers As Boolean = False
    ''' <summary>
    ''' True until the first response longer than 20 characters. It selects the build-and-bind
    ''' branch over the merge branch of GetTriggersData.
    ''' </summary>
    Dim GetTriggersFirstCall As Boolean = True
    ''' <summary>
    ''' Sent as the tstamp query parameter. It starts at "0" and is replaced by the second "|*|"
    ''' field of a response header line that contains "TimeStamp".
    ''' </summary>
    Dim Tstamp As String = "0"
    ''' <summary>
    ''' Grid data source after PopulateData. Every add, edit and removal takes SyncLock
    ''' TriggersList, and after the first bind these run on the grid thread.
    ''' </summary>
    Private TriggersList As New BindingList(Of Triggers)
    ''' <summary>
    ''' Trimmed serial numbers already added to TriggersList; in the merge branch they decide
    ''' between adding a new trigger and editing an existing one.
    ''' </summary>
    Public ExistingTriggersSerials As New List(Of String)
    ''' <summary>
    ''' Caches format strings keyed by the raw ticker-id field. The quantity cache and the price
    ''' cache are each filled on a ticker's first row and are not cleared afterwards, so each format
    ''' is computed once per form instance.
    ''' </summary>
    Dim QtyFormatDictionary As New Dictionary(Of String, String)
    Dim PriceFormatDictionary As New Dictionary(Of String, String)
    ''' <summary>
    ''' Serials reported with a status other than "0" or "1" in the current response. The list is
    ''' cleared per response and emptied from TriggersList after the merge.
    ''' </summary>
    Dim ToRemoveTrigIDs As New List(Of String)

    Private StopAutoScroll As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Row last clicked in the grid; the single-trigger delete reads its cells.
    ''' </summary>
    Public Selected_Row As UltraGridRow
    ''' <summary>
    ''' Re-entry guard for Force_Logout.
    ''' </summary>
    Public InLogout As Boolean = False

#Region "Show Hide Waiting"

    ''' <summary>
    ''' isLoading is set to True first, so that doFilter does nothing until the Shown handler has
    ''' finished the grid setup.
    ''' </summary>
    Private Sub frmManageTriggers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        isLoading = True
        Me.loadingCircle1.BackColor = Color.Transparent
        Me.loadingCircle1.Color = Color.LimeGreen
        Me.loadingCircle1.ForeColor = SystemColors.HotTrack
        Me.loadingCircle1.InnerCircleRadius = 3
        ' Places the spinner 28 px up and left of the form's centre, for example at (372, 272) on
        ' an 800×600 form.
        Me.loadingCircle1.Location = New Point(Me.Width \ 2 - 28, Me.Height \ 2 - 28)
        Me.loadingCircle1.Name = "loadingCircle1"
        Me.loadingCircle1.NumberSpoke = 10
        Me.loadingCircle1.OuterCircleRadius = 9
        Me.loadingCircle1.RotationSpeed = 70
        Me.loadingCircle1.Size = New Size(19, 19)
        Me.loadingCircle1.SpokeThickness = 2
        Me.loadingCircle1.StylePreset = LoadingCircle.StylePresets.MacOSX
        Me.loadingCircle1.TabIndex = 14
        Me.loadingCircle1.Text = "loadingCircle"


        Application.DoEvents()

        Me.Controls.Add(loadingCircle1)
        ' Binds the symbol picker to Master.DtSymbols with row synchronisation and layout
        ' suspended, and hides the picker's first column.
        SyncLock Me.cbSymbols
            Me.cbSymbols.BeginUpdate()
            Me.cbSymbols.SuspendLayout()
            Me.cbSymbols.SuspendRowSynchronization()
            Me.cbSymbols.DataSource = Master.DtSymbols
            Me.cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
            Me.cbSymbols.ResumeRowSynchronization()
            Me.cbSymbols.ResumeLayout()
            Me.cbSymbols.EndUpdate()
            ' "All Symbols" is the text that the symbol handlers treat as "no symbol filter".
            Me.cbSymbols.Text = "All Symbols"
        End SyncLock
    End Sub

    ''' <summary>
    ''' Re-posts itself to the UI thread with BeginInvoke, which returns without waiting. On the UI
    ''' thread it shows the spinner and re-applies its look; any exception is discarded.
    ''' </summary>
    Private Sub ShowWaiting()
        Try
            If (Me.loadingCircle1.InvokeRequired) Then
                Me.loadingCircle1.BeginInvoke(New Action(AddressOf ShowWaiting))
            Else
                isShowing = True
                Me.loadingCircle1.Active = True
                Me.loadingCircle1.BringToFront()
                Me.loadingCircle1.Show()
                Me.loadingCircle1.BackColor = Color.Transparent
                Me.loadingCircle1.InnerCircleRadius = 3
                ' Recomputed from the current form size because the resize handlers call this
                ' method to recentre the spinner.
                Me.loadingCircle1.Location = New Point(Me.Width \ 2 - 28, Me.Height \ 2 - 28)

                Me.loadingCircle1.NumberSpoke = 10
                Me.loadingCircle1.OuterCircleRadius = 9
                Me.loadingCircle1.RotationSpeed = 70

                Me.loadingCircle1.SpokeThickness = 2
                Application.DoEvents()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same marshalling pattern as ShowWaiting; it also clears isShowing.
    ''' </summary>
    Private Sub HideWaiting()
        Try
            If (Me.loadingCircle1.InvokeRequired) Then
                Me.loadingCircle1.BeginInvoke(New Action(AddressOf HideWaiting))
            Else
                isShowing = False
                Me.loadingCircle1.Active = False
                Me.loadingCircle1.SendToBack()
                Me.loadingCircle1.Hide()
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Applies the theme before the grid setup below. The handler is removed before it is added, so
    ''' Master.ReflictTemplateToTabs holds a single subscription even if Shown is raised again.
    ''' </summary>
    Private Sub frmManageTriggers_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ReflictTemplateView()
        RemoveHandler Master.ReflictTemplateToTabs, AddressOf ReflictTemplateView
        AddHandler Master.ReflictTemplateToTabs, AddressOf ReflictTemplateView
        ' First firing 500 ms after creation. The Async Sub awaits GetTriggersData before
        ' re-arming, so timer-driven fetches do not overlap.
        FiveSecondTimer = New System.Threading.Timer(
                              Async Sub()
                                  Try
                                      ' Exit Try only skips the fetch; control still reaches the
                                      ' re-arm block below.
                                      If IsBusyGettingTriggers Then Exit Try
                                      ' LongRunning gives the blocking HTTP call and the
                                      ' synchronous Invoke calls in GetTriggersData their own
                                      ' thread instead of a pool thread.
                                      Await Task.Factory.StartNew(Sub() GetTriggersData(), TaskCreationOptions.LongRunning)
                                  Catch ex As Exception
                                      Master.Logger("GetTriggersData Call X-SecondTimer", Now, ex.ToString)
                                  End Try
                                  Try
                                      ' The 5000 ms delay counts from the end of a fetch. A fetch
                                      ' that takes 2 s therefore starts the next one about 7 s
                                      ' after its own start. Change on a timer disposed during
                                      ' closing throws, and the exception is swallowed here.
                                      If FiveSecondTimer IsNot Nothing Then FiveSecondTimer.Change(5000, Timeout.Infinite)
                                  Catch ex As Exception
                                  End Try
                              End Sub,
                              Nothing, 500, System.Threading.Timeout.Infinite)

        ' Caches the symbol picker's Market column and its filter; FilterCbSymbolsWithMarket uses
        ' both and needs them set.
        MktCol = Me.cbSymbols.DisplayLayout.Bands(0).Columns("Market")
        ColFilter = MktCol.Band.ColumnFilters(MktCol)

        Try
            ' "All Markets" is the text that FilterCbSymbolsWithMarket and doFilter treat as "no
            ' market filter".
            combMarket.DataSource = Master.MyMarketsForManageOrder
            combMarket.DisplayMember = "MarketSymbol"
            combMarket.Text = "All Markets"
        Catch ex As Exception

        End Try

        For Each ctrl As Control In Panel1.Controls
            ctrl.Enabled = True
        Next

        ' Starts the grid unfiltered; the first doFilter call builds the filters from the
        ' controls.
        igridTriggersManage.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()

        Try
            ' Quantity, ExpiryDate and CreationDate sort with NORVARELCompareigruop and
            ' NORVARELCompareigruopDate instead of the grid's default ordering. A missing column
            ' only skips its comparer.
            igridTriggersManage.DisplayLayout.Bands(0).Columns("Quantity").SortComparer = New NORVARELCompareigruop
        Catch ex As Exception
        End Try

        Try
            igridTriggersManage.DisplayLayout.Bands(0).Columns("ExpiryDate").SortComparer = New NORVARELCompareigruopDate
            igridTriggersManage.DisplayLayout.Bands(0).Columns("CreationDate").SortComparer = New NORVARELCompareigruopDate
        Catch ex As Exception
        End Try
        ' From here on, doFilter responds to the filter controls.
        isLoading = False
    End Sub

#Region "Getting Data"

    ''' <summary>
    ''' Raised by a Triggers object through CallTriggerStatusChanged when the merge moves a trigger
    ''' from "Active" to "Done". It hides that row's Chk cell, and the bulk delete skips rows whose
    ''' Chk is hidden.
    ''' </summary>
    Public Sub TriggerStatusChangedHandler(TSerialNo As String)


        Try
            ' Linear scan of the grid rows by serial; FirstOrDefault yields Nothing when the
            ' trigger has no row yet, and then nothing is changed.
            Dim r As UltraGridRow = (From rs As UltraGridRow In igridTriggersManage.Rows Where rs.Cells("SerialNumber").Value.ToString = TSerialNo).FirstOrDefault
            If Not IsNothing(r) Then

                r.Cells("Chk").Hidden = True
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs on a worker task. The first usable response builds TriggersList and binds it to the
    ''' grid. Later responses add serials not seen before, update existing triggers in place and
    ''' remove those reported deleted.
    ''' </summary>
    Private Sub GetTriggersData()

        ' Set before the request so that a timer firing during the fetch is skipped. The Finally
        ' block clears it on every exit path, including Exit Sub.
        IsBusyGettingTriggers = True
        Dim TriggersString As String = String.Empty
        Dim NeedsBind As Boolean = False

        ' The response is read as text lines whose fields are separated by "|*|", despite the csv
        ' output type in the URL.
        Dim url As String = Master.ServerPath.ToString + "/api/TriggersListAPI.php?tstamp=" + Me.Tstamp + "&outputType=csv"
        Try
            ' A failed request is swallowed, which leaves TriggersString empty. The length test
            ' below then skips all parsing, and only the Finally block runs.
            TriggersString = Master.GetSKPage(url, False, "", 0, "", "", "", 10000, False, False)
        Catch ex As Exception

        End Try

        Try

            ' Exit Sub inside the Try still runs the Finally block.
            If IsNothing(TriggersString) Then Exit Sub


            ' A response of 20 characters or fewer changes nothing, not even Tstamp.
            If TriggersString.Length > 20 Then

                Dim LOrders() As String
                LOrders = TriggersString.Split(vbCrLf)

                If LOrders(0).Contains("TimeStamp") Then
                    Dim TimeStampArray() As String
                    TimeStampArray = Split(LOrders(0), "|*|")
                    Tstamp = TimeStampArray(1)
                End If

                ' Cleared per response, so removals queued by an earlier response are not
                ' replayed.
                ToRemoveTrigIDs.Clear()

                ' The list is not bound yet, so rows are added directly on this worker thread and
                ' the grid is bound once at the end.
                If GetTriggersFirstCall Then
                    GetTriggersFirstCall = False
                    NeedsBind = True
                    'first time populate all triggers in binding list
                    For o As Integer = 1 To LOrders.Length - 1
                        ' A new Triggers object per row, subscribed so that its status change can
                        ' hide the row's check box.
                        Dim x As New Triggers
                        RemoveHandler x.TriggerStatusChanged, AddressOf TriggerStatusChangedHandler
                        AddHandler x.TriggerStatusChanged, AddressOf TriggerStatusChangedHandler
                        Dim arrayO() As String = Split(LOrders(o), "|*|")
                        ' Rows with fewer than 17 fields, such as a blank trailing line, are
                        ' skipped.
                        If arrayO.Length < 17 Then Continue For
                        ' Field layout: 1 serial, 2 investor, 3 ticker id, 4 condition, 5
                        ' operator, 6 limit amount, 7 trigger type, 8 side, 9 quantity, 11 expiry,
                        ' 13 creation, 14 operand amount, 15 status, 16 custodian, 17 order id, 19
                        ' notes. Fields 10, 12 and 18 are not read.
                        Dim tik As Tickers = (From Rt As Tickers In Master.MyTickers Where Rt.TickerID = CInt(arrayO(3))).FirstOrDefault
                        Dim cursymbol As String = ""
                        Dim curmkt As String = ""
                        ' Fallback formats used when a lookup below throws. For example, 1234.5
                        ' formats as "1,234.5".
                        Dim TickerDecimalsd As Integer = 0
                        Dim cTickerQtyDecFormatStr As String = "#,#0.###"
                        Dim cTickerPriceDecFormatStr As String = "#,#0.###"
                        Try
                            ' A ticker missing from Master.MyTickers is fetched with
                            ' DataManager.GetTickerInfoFromServer and stored with
                            ' DataManager.UpdateTicker. Its symbol and market are then read from
                            ' Master.TIDVSSymbol and Master.TidVsMKT, keyed by the integer id.
                            If IsNothing(tik) Then

                                Dim ntik As New Tickers
                                ntik = DataManager.GetTickerInfoFromServer(arrayO(3))
                                DataManager.UpdateTicker(ntik)

                                cursymbol = Master.TIDVSSymbol(CInt(arrayO(3).Trim)).ToString
                                curmkt = Master.TidVsMKT(CInt(arrayO(3).Trim)).ToString

                                ' On a cache miss the quantity format comes from
                                ' Master.GetQtyDecimalFormatString, and the price format from the
                                ' ticker's precision through Master.FormatSmartly2.
                                If Not Me.QtyFormatDictionary.ContainsKey(arrayO(3)) Then
                                    cTickerQtyDecFormatStr = Master.GetQtyDecimalFormatString(CInt(arrayO(3)))
                                    Me.QtyFormatDictionary.Add(arrayO(3), cTickerQtyDecFormatStr)
                                Else
                                    cTickerQtyDecFormatStr = Me.QtyFormatDictionary(arrayO(3))
                                End If

                                If Not Me.PriceFormatDictionary.ContainsKey(arrayO(3)) Then
                                    TickerDecimalsd = Master.TickerIdVsPrecision(CInt(arrayO(3)))
                                    cTickerPriceDecFormatStr = Master.FormatSmartly2(TickerDecimalsd)
                                    Me.PriceFormatDictionary.Add(arrayO(3), cTickerPriceDecFormatStr)
                                Else
                                    cTickerPriceDecFormatStr = Me.PriceFormatDictionary(arrayO(3))
                                End If

                            Else
                                cursymbol = tik.SymbolAlias
                                curmkt = tik.MarketSymbol

                                If Not Me.QtyFormatDictionary.ContainsKey(arrayO(3)) Then
                                    cTickerQtyDecFormatStr = Master.GetQtyDecimalFormatString(CInt(arrayO(3)))
                                    Me.QtyFormatDictionary.Add(arrayO(3), cTickerQtyDecFormatStr)
                                Else
                                    cTickerQtyDecFormatStr = Me.QtyFormatDictionary(arrayO(3))
                                End If

                                If Not Me.PriceFormatDictionary.ContainsKey(arrayO(3)) Then
                                    TickerDecimalsd = Master.TickerIdVsPrecision(CInt(arrayO(3)))
                                    cTickerPriceDecFormatStr = Master.FormatSmartly2(TickerDecimalsd)
                                    Me.PriceFormatDictionary.Add(arrayO(3), cTickerPriceDecFormatStr)
                                Else
                                    cTickerPriceDecFormatStr = Me.PriceFormatDictionary(arrayO(3))
                                End If
                            End If

                        Catch ex As Exception

                        End Try

                        ' Only the serial is trimmed; it is the key used by the merge, the removal
                        ' and the grid lookups.
                        x.SerialNumber = arrayO(1).Trim
                        x.InvestorId = arrayO(2)
                        x.TickerId = arrayO(3)
                        x.Symbol = cursymbol
                        x.Market = curmkt

                        x.Condition = arrayO(4)
                        x.OperatorOfTrigger = arrayO(5)
                        ' CDec parses with the current culture and then Format applies the
                        ' ticker's pattern. A non-numeric field throws here and ends the whole
                        ' parse in the outer Catch.
                        x.LimitAmount = Format(CDec(arrayO(6)), cTickerPriceDecFormatStr)
                        x.TriggerType = arrayO(7)
                        ' Side code "1" gives "Buy" and "-1" gives "Sell"; any other code leaves
                        ' TradeType unset.
                        If arrayO(8) = "1" Then
                            x.TradeType = "Buy"
                        ElseIf arrayO(8) = "-1" Then
                            x.TradeType = "Sell"
                        End If
                        x.Quantity = Format(CDec(arrayO(9)), cTickerQtyDecFormatStr)
                        x.ExpiryDate = arrayO(11)

                        x.CreationDate = arrayO(13)

                        x.OpAmount = Format(CDec(arrayO(14)), cTickerPriceDecFormatStr)
                        ' Status "1" gives "Done" and "0" gives "Active"; here any other status
                        ' leaves Done unset, whereas the merge branch queues such rows for
                        ' removal.
                        If arrayO(15) = "1" Then
                            x.Done = "Done"
                        ElseIf arrayO(15) = "0" Then
                            x.Done = "Active"
                        End If
                        x.CustodianId = arrayO(16)
                        x.OrderId = arrayO(17)
                        x.Notes = arrayO(19)
                        Dim d As String = ""
                        ' An unknown operator leaves d empty. For example, Condition "Last",
                        ' operator GT and OpAmount "10.5" give "Last  Greater than  10.5".
                        Select Case x.OperatorOfTrigger
                            Case "GT"
                                d = "  Greater than  "
                            Case "LT"
                                d = "  Less than  "
                            Case "GTE"
                                d = "  Greater than or equal to  "
                            Case "LTE"
                                d = "  Less than or equal to  "
                        End Select
                        x.TriggerDetails = x.Condition + d + x.OpAmount

                        SyncLock TriggersList
                            TriggersList.Add(x)
                        End SyncLock

                        ' Records the serial so that later responses edit this trigger instead of
                        ' adding it again.
                        If Not ExistingTriggersSerials.Contains(arrayO(1).Trim) Then ExistingTriggersSerials.Add(arrayO(1).Trim)

                    Next

                    ' Binding happens after every row is parsed; the Finally block's StopUpdate
                    ' resumes the grid.
                    StartUpdate()
                    PopulateData()
                Else
                    ' Merge branch: TriggersList is bound, so every list change below goes through
                    ' OnGridThread.
                    StartUpdate()
                    For o As Integer = 1 To LOrders.Length - 1
                        Dim x As New Triggers
                        RemoveHandler x.TriggerStatusChanged, AddressOf TriggerStatusChangedHandler
                        AddHandler x.TriggerStatusChanged, AddressOf TriggerStatusChangedHandler
                        Dim arrayO() As String = Split(LOrders(o), "|*|")
                        If arrayO.Length < 17 Then Continue For
                        Dim tik As Tickers = (From Rt As Tickers In Master.MyTickers Where Rt.TickerID = CInt(arrayO(3))).FirstOrDefault
                        Dim cursymbol As String = ""
                        Dim curmkt As String = ""
                        Dim TickerDecimalsd As Integer = 0
                        Dim cTickerQtyDecFormatStr As String = "#,#0.###"
                        Dim cTickerPriceDecFormatStr As String = "#,#0.###"
                        Try
                            If IsNothing(tik) Then

                                Dim ntik As New Tickers
                                ntik = DataManager.GetTickerInfoFromServer(arrayO(3))
                                DataManager.UpdateTicker(ntik)

                                cursymbol = Master.TIDVSSymbol(CInt(arrayO(3).Trim)).ToString
                                curmkt = Master.TidVsMKT(CInt(arrayO(3).Trim)).ToString

                                If Not Me.QtyFormatDictionary.ContainsKey(arrayO(3)) Then
                                    cTickerQtyDecFormatStr = Master.GetQtyDecimalFormatString(CInt(arrayO(3)))
                                    Me.QtyFormatDictionary.Add(arrayO(3), cTickerQtyDecFormatStr)
                                Else
                                    cTickerQtyDecFormatStr = Me.QtyFormatDictionary(arrayO(3))
                                End If

                                If Not Me.PriceFormatDictionary.ContainsKey(arrayO(3)) Then
                                    TickerDecimalsd = Master.TickerIdVsPrecision(CInt(arrayO(3)))
                                    cTickerPriceDecFormatStr = Master.FormatSmartly2(TickerDecimalsd)
                                    Me.PriceFormatDictionary.Add(arrayO(3), cTickerPriceDecFormatStr)
                                Else
                                    cTickerPriceDecFormatStr = Me.PriceFormatDictionary(arrayO(3))
                                End If

                            Else
                                cursymbol = tik.SymbolAlias
                                curmkt = tik.MarketSymbol

                                If Not Me.QtyFormatDictionary.ContainsKey(arrayO(3)) Then
                                    cTickerQtyDecFormatStr = Master.GetQtyDecimalFormatString(CInt(arrayO(3)))
                                    Me.QtyFormatDictionary.Add(arrayO(3), cTickerQtyDecFormatStr)
                                Else
                                    cTickerQtyDecFormatStr = Me.QtyFormatDictionary(arrayO(3))
                                End If

                                If Not Me.PriceFormatDictionary.ContainsKey(arrayO(3)) Then
                                    TickerDecimalsd = Master.TickerIdVsPrecision(CInt(arrayO(3)))
                                    cTickerPriceDecFormatStr = Master.FormatSmartly2(TickerDecimalsd)
                                    Me.PriceFormatDictionary.Add(arrayO(3), cTickerPriceDecFormatStr)
                                Else
                                    cTickerPriceDecFormatStr = Me.PriceFormatDictionary(arrayO(3))
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                        ' Unseen serial: the trigger is built as in the first call and added on
                        ' the grid thread.
                        If Not ExistingTriggersSerials.Contains(arrayO(1).Trim) Then
                            x.SerialNumber = arrayO(1).Trim
                            x.InvestorId = arrayO(2)
                            x.TickerId = arrayO(3)
                            x.Symbol = cursymbol
                            x.Market = curmkt

                            x.Condition = arrayO(4)
                            x.OperatorOfTrigger = arrayO(5)
                            x.LimitAmount = Format(CDec(arrayO(6)), cTickerPriceDecFormatStr)
                            x.TriggerType = arrayO(7)
                            If arrayO(8) = "1" Then
                                x.TradeType = "Buy"
                            ElseIf arrayO(8) = "-1" Then
                                x.TradeType = "Sell"
                            End If
                            x.Quantity = Format(CDec(arrayO(9)), cTickerQtyDecFormatStr)
                            x.ExpiryDate = arrayO(11)

                            x.CreationDate = arrayO(13)

                            x.OpAmount = Format(CDec(arrayO(14)), cTickerPriceDecFormatStr)
                            If arrayO(15) = "1" Then
                                x.Done = "Done"
                            ElseIf arrayO(15) = "0" Then
                                x.Done = "Active"
                            End If
                            x.CustodianId = arrayO(16)
                            x.OrderId = arrayO(17)
                            x.Notes = arrayO(19)
                            Dim d As String = ""
                            Select Case x.OperatorOfTrigger
                                Case "GT"
                                    d = "  Greater than  "
                                Case "LT"
                                    d = "  Less than  "
                                Case "GTE"
                                    d = "  Greater than or equal to  "
                                Case "LTE"
                                    d = "  Less than or equal to  "
                            End Select
                            x.TriggerDetails = x.Condition + d + x.OpAmount

                            ' Invoke waits for the add to finish, so the serial is recorded only
                            ' after the trigger is in the list.
                            OnGridThread(Sub()
                                             SyncLock TriggersList
                                                 TriggersList.Add(x)
                                             End SyncLock
                                         End Sub)
                            ExistingTriggersSerials.Add(arrayO(1).Trim)
                        Else
                            ' Known serial: the trigger is edited in place on the grid thread,
                            ' while this worker waits.
                            OnGridThread(Sub()
                            SyncLock TriggersList
                                ' Nothing is found when the serial is recorded but the trigger is
                                ' no longer in the list; the row is then ignored.
                                Dim xmodify As Triggers = (From r As Triggers In TriggersList Where r.SerialNumber.Trim = arrayO(1).Trim).FirstOrDefault
                                If Not IsNothing(xmodify) Then
                                    xmodify.Condition = arrayO(4)
                                    xmodify.OperatorOfTrigger = arrayO(5)
                                    xmodify.LimitAmount = Format(CDec(arrayO(6)), cTickerPriceDecFormatStr)
                                    xmodify.TriggerType = arrayO(7)
                                    If arrayO(8) = "1" Then
                                        xmodify.TradeType = "Buy"
                                    ElseIf arrayO(8) = "-1" Then
                                        xmodify.TradeType = "Sell"
                                    End If
                                    xmodify.Quantity = Format(CDec(arrayO(9)), cTickerQtyDecFormatStr)
                                    xmodify.ExpiryDate = arrayO(11)

                                    xmodify.CreationDate = arrayO(13)

                                    xmodify.OpAmount = Format(CDec(arrayO(14)), cTickerPriceDecFormatStr)
                                    If arrayO(15) = "1" Then
                                        ' The status changed event fires only on the move from
                                        ' "Active" to "Done". Done is set right after, so a
                                        ' repeated "1" does not fire it again.
                                        If xmodify.Done = "Active" Then xmodify.CallTriggerStatusChanged(xmodify.SerialNumber)
                                        xmodify.Done = "Done"
                                    ElseIf arrayO(15) = "0" Then
                                        xmodify.Done = "Active"
                                    Else
                                        ' Any other status is a deleted trigger: it leaves the list
                                        ' after this response.
                                        ToRemoveTrigIDs.Add(arrayO(1).Trim)
                                    End If
                                    xmodify.CustodianId = arrayO(16)
                                    xmodify.OrderId = arrayO(17)
                                    xmodify.Notes = arrayO(19)
                                    Dim d As String = ""
                                    Select Case xmodify.OperatorOfTrigger
                                        Case "GT"
                                            d = "  Greater than  "
                                        Case "LT"
                                            d = "  Less than  "
                                        Case "GTE"
                                            d = "  Greater than or equal to  "
                                        Case "LTE"
                                            d = "  Less than or equal to  "
                                    End Select
                                    xmodify.TriggerDetails = xmodify.Condition + d + xmodify.OpAmount

                                End If
                            End SyncLock
                                         End Sub)
                        End If
                    Next
                    ' Removals run after all rows have been merged, so that the in-place lookups
                    ' above still find every trigger.
                    OnGridThread(Sub()
                    SyncLock TriggersList
                        For Each serial As String In ToRemoveTrigIDs
                            TriggersList.Remove((From r As Triggers In TriggersList Where r.SerialNumber.Trim = serial).First)
                        Next
                    End SyncLock
                                 End Sub)

                    Try
                        ' Repaints the grid once after the merge instead of per change.
                        OnGridThread(AddressOf igridTriggersManage.Refresh)
                    Catch ex As Exception
                        Master.Logger("GetTriggersData()  1 ", Now, ex.ToString)
                    End Try


                End If
            End If

        Catch ex As Exception
            ' Any exception ends the parsing of the remaining rows. On the first call, the rows
            ' parsed so far are still bound; GetTriggersFirstCall is already False, so the next
            ' response is merged.
            Master.Logger("GetTriggersData() 2 ", Now, ex.ToString)
            If NeedsBind Then
                StartUpdate()
                PopulateData()
            End If
        Finally
            ' Runs on every exit: it refreshes the count label, resumes the grid and frees the
            ' timer for the next fetch.
            DoCountGrid()
            StopUpdate()
            IsBusyGettingTriggers = False
        End Try
    End Sub

    ''' <summary>
    ''' Marshals synchronously to the grid thread, then binds under the list lock so that no add
    ''' interleaves with the binding.
    ''' </summary>
    Private Sub PopulateData()
        If igridTriggersManage.InvokeRequired Then
            igridTriggersManage.Invoke(New Action(AddressOf PopulateData))
            Exit Sub
        End If

        Try

            SyncLock TriggersList
                StartUpdate()
                Me.igridTriggersManage.DataSource = Me.TriggersList
                Me.igridTriggersManage.DataBind()
                StopUpdate()
            End SyncLock
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs a change of the bound TriggersList (or a grid call) on the grid's thread, so the list's
    ''' change events reach the grid there.
    ''' </summary>
    Private Sub OnGridThread(a As Action)
        ' Invoke blocks the calling worker until the action has finished, so later steps see its
        ' effect.
        If igridTriggersManage.InvokeRequired Then igridTriggersManage.Invoke(a) Else a()
    End Sub

    ''' <summary>
    ''' Paired with StopUpdate around batches of grid changes; failures are discarded so that a
    ''' disposed grid does not break the caller.
    ''' </summary>
    Private Sub StartUpdate()
        Try
            Me.igridTriggersManage.SuspendLayout()
            Me.igridTriggersManage.SuspendRowSynchronization()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub StopUpdate()
        Try
            Me.igridTriggersManage.ResumeRowSynchronization()
            Me.igridTriggersManage.ResumeLayout()
        Catch ex As Exception
        End Try
    End Sub

    Private Event SetFileName(fname As String)


    ''' <summary>
    ''' Binds a list passed in, replacing AllTriggersDS. It re-posts itself with the list as
    ''' argument when called off the grid thread.
    ''' </summary>
    Private Sub CatchTriggersData(TList As BindingList(Of Triggers))

        If Me.igridTriggersManage.InvokeRequired Then Me.igridTriggersManage.Invoke(New Action(Of BindingList(Of Triggers))(AddressOf CatchTriggersData), TList) : Exit Sub

        Try
            SyncLock Me.AllTriggersDS
                Me.AllTriggersDS = TList
                Me.igridTriggersManage.DataSource = Me.AllTriggersDS
                Me.igridTriggersManage.DataBind()
            End SyncLock
        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "Grid UltraGrid1"


    Private Sub UltraGrid1_ClickCell(sender As Object, e As ClickCellEventArgs) Handles igridTriggersManage.ClickCell

    End Sub

    ''' <summary>
    ''' A visible, checked Chk cell turns the row's text yellow. Unchecking restores the template
    ''' colour and re-applies the whole theme.
    ''' </summary>
    Private Sub UltraGrid1_AfterCellUpdate(sender As Object, e As CellEventArgs) Handles igridTriggersManage.AfterCellUpdate
        Dim x As UltraGridRow = e.Cell.Row
        If e.Cell.Column.Key.ToLower = "chk" Then
            If CBool(e.Cell.Value) And e.Cell.Hidden = False Then
                e.Cell.Row.Appearance.ForeColor = Color.Yellow
            Else
                e.Cell.Row.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                ReflictTemplateView()
            End If
        End If
        ' Any update to a finished row hides its Chk cell and applies style value 27, as the other
        ' Done handlers do, so it cannot be checked for deletion.
        If x.Cells("Done").Value.ToString = "Done" Then
            x.Cells("Chk").Hidden = True
            x.Cells("Chk").Style = CType(27, ColumnStyle)
            x.Cells("Chk").Refresh()
            igridTriggersManage.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' When Done is about to become "Done", Chk is flipped twice, which leaves its value as it was,
    ''' and the cell is then hidden before the new value lands.
    ''' </summary>
    Private Sub igridTriggersManage_BeforeCellUpdate(sender As Object, e As BeforeCellUpdateEventArgs) Handles igridTriggersManage.BeforeCellUpdate
        Dim x As UltraGridRow = e.Cell.Row
        If e.Cell.Column.Key.ToLower = "done" Then
            If e.NewValue.ToString = "Done" Then
                StartUpdate()
                x.Cells("Chk").Value = Not CBool(x.Cells("Chk").Value)
                x.Cells("Chk").Value = Not CBool(x.Cells("Chk").Value)
                x.Cells("Chk").Style = CType(27, ColumnStyle)
                x.Cells("Chk").Hidden = True
                x.Cells("Chk").Refresh()
                igridTriggersManage.Invalidate()
                igridTriggersManage.Refresh()
                StopUpdate()
                igridTriggersManage.Invalidate()
                igridTriggersManage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats the Done styling after a whole-row commit.
    ''' </summary>
    Private Sub igridTriggersManage_AfterRowUpdate(sender As Object, e As RowEventArgs) Handles igridTriggersManage.AfterRowUpdate
        Dim x As UltraGridRow = e.Row
        If x.Cells("Done").Value.ToString = "Done" Then
            StartUpdate()
            x.Cells("Chk").Hidden = True
            x.Cells("Chk").Style = CType(27, ColumnStyle)
            x.Cells("Chk").Refresh()
            StopUpdate()
            igridTriggersManage.Refresh()
            igridTriggersManage.Invalidate()
        End If
    End Sub

#End Region

#Region "Visual Themes"
    ''' <summary>
    ''' Applies Master.WLtemplateDefault fonts and colours to the grid, panel and labels. It runs on
    ''' Shown, on Master.ReflictTemplateToTabs and when a Chk cell is unchecked.
    ''' </summary>
    Public Sub ReflictTemplateView()
        Try
            LoadLayout()

            With igridTriggersManage
                ' Later settings override earlier ones: selected and active appearances end up
                ' disabled by the two last lines of this block.
                .DisplayLayout.Override.SelectedAppearancesEnabled = DefaultableBoolean.True
                .DisplayLayout.Override.HotTrackRowCellAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                .DisplayLayout.Override.HotTrackRowCellAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                .DisplayLayout.Override.HotTrackRowCellAppearance.BackGradientStyle = CType(11, Infragistics.Win.GradientStyle)
                .DisplayLayout.Override.ResetHotTrackCellAppearance()
                .DisplayLayout.Override.ResetHotTrackRowAppearance()
                .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
                .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()

                .DisplayLayout.Override.ResetActiveRowAppearance()
                .DisplayLayout.Override.ResetActiveCellAppearance()

                .DisplayLayout.Override.ResetSelectedRowAppearance()
                .DisplayLayout.Override.ResetSelectedCellAppearance()
                .DisplayLayout.Override.ResetSelectedAppearancesEnabled()

                .DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                .DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                .DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                .DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground

                .DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground

                .DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Solid
                .DisplayLayout.Bands(0).Override.BorderStyleCell = CType(Master.WLtemplateDefault.BorderStyle, Infragistics.Win.UIElementBorderStyle)
                .DisplayLayout.Override.AllowRowLayoutCellSizing = CType(2, RowLayoutSizing)

                .DisplayLayout.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
                .DisplayLayout.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2

                .DisplayLayout.SelectionOverlayBorderColor = System.Drawing.SystemColors.Highlight

                .DisplayLayout.Override.SelectedAppearancesEnabled = DefaultableBoolean.False
                .DisplayLayout.Override.ActiveAppearancesEnabled = DefaultableBoolean.False
            End With

            igridTriggersManage.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
            igridTriggersManage.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.SortMulti

            Me.Panel1.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground


            ' A single Appearance object is shared by every label and check box below, so a change
            ' to it affects them all.
            Dim aLabelAppearance As New Appearance
            aLabelAppearance.BackColor = Color.Transparent
            aLabelAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor

            Me.lblOrderRef.Appearance = aLabelAppearance
            Me.UltraLabel4.Appearance = aLabelAppearance
            Me.UltraLabel5.Appearance = aLabelAppearance
            Me.UltraLabel6.Appearance = aLabelAppearance
            Me.UltraLabel7.Appearance = aLabelAppearance

            Me.chkBuy.Appearance = aLabelAppearance
            Me.chkSell.Appearance = aLabelAppearance
            Me.chkDone.Appearance = aLabelAppearance
            Me.ChkActive.Appearance = aLabelAppearance

            Me.lblcount.Appearance = aLabelAppearance
            Me.lblRwCount.Appearance = aLabelAppearance

            ' Extended selection lets Shift-select mark several rows, which AfterSelectChange then
            ' checks.
            igridTriggersManage.DisplayLayout.Override.SelectTypeRow = SelectType.Extended



        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' While the spinner is on, the end of a resize and each size change call ShowWaiting again,
    ''' which recentres it.
    ''' </summary>
    Private Sub frmManageTriggers_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        If isShowing Then ShowWaiting()
    End Sub

    ''' <summary>
    ''' Hides the spinner when a drag-resize starts.
    ''' </summary>
    Private Sub frmManageTriggers_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        If isShowing Then HideWaiting()
    End Sub

    Private Sub frmManageTriggers_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If isShowing Then ShowWaiting()
    End Sub

    ''' <summary>
    ''' Stops and disposes the timer and detaches the theme handler. A callback already running hits
    ''' a disposed timer at its re-arm, where the exception is swallowed.
    ''' </summary>
    Private Sub frmManageTriggers_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FiveSecondTimer.Change(Timeout.Infinite, Timeout.Infinite)
        FiveSecondTimer.Dispose()
        RemoveHandler Master.ReflictTemplateToTabs, AddressOf ReflictTemplateView
    End Sub

    ''' <summary>
    ''' Opens the column chooser for this grid modally and saves the layout when it closes. Like the
    ''' other modal prompts here, it is wrapped in Master.BroadCastBackRequest and
    ''' Master.BroadCastFrontRequiest.
    ''' </summary>
    Private Sub ShowHideColumnsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowHideColumnsToolStripMenuItem.Click

        Master.BroadCastBackRequest()
        Dim RS As New dlgColumnCh
        RS.colCh.SourceGrid = Me.igridTriggersManage
        RS.ShowDialog()
        SaveLayout()
        Master.BroadCastFrontRequiest()
    End Sub

    Private Sub LoadLayout()

    End Sub

    ''' <summary>
    ''' The layout file name depends on Master.Lang: 0 selects ManageTriggers.01.xml, anything else
    ''' ManageTriggersAR.01.xml, both under Master.MyDataPath.
    ''' </summary>
    Private Sub SaveLayout()

        If Master.Lang = 0 Then
            igridTriggersManage.DisplayLayout.Save(Master.MyDataPath & "ManageTriggers.01.xml", CType(-1, PropertyCategories))
        Else
            igridTriggersManage.DisplayLayout.Save(Master.MyDataPath & "ManageTriggersAR.01.xml", CType(-1, PropertyCategories))
        End If
    End Sub

    ''' <summary>
    ''' A right click selects the row under the cursor and opens the context menu with that row's
    ''' serial in its Tag. A left click on a Chk cell toggles it. A click outside any cell throws,
    ''' and the exception is discarded.
    ''' </summary>
    Private Sub igridTriggersManage_MouseClick(sender As Object, e As MouseEventArgs) Handles igridTriggersManage.MouseClick
        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then


                igridTriggersManage.Selected.Rows.Clear()


                Dim mousePosition As New Drawing.Point(e.X, e.Y)
                Dim uiElement As Infragistics.Win.UIElement
                uiElement = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(mousePosition)
                Dim cell As UltraGridCell = CType(uiElement.GetContext(GetType(UltraGridCell)), UltraGridCell)

                cell.Row.Selected = Not cell.Row.Selected

                Selected_Row = CType(uiElement.GetContext(GetType(UltraGridRow)), UltraGridRow)
                Selected_Row.Activated = True

                ContextMenuStrip1.Tag = Selected_Row.Cells("SerialNumber").Value.ToString
                ContextMenuStrip1.Show(Windows.Forms.Cursor.Position.X, Windows.Forms.Cursor.Position.Y)

            ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
                igridTriggersManage.Selected.Rows.Clear()
                Dim mousePosition As New Drawing.Point(e.X, e.Y)

                Dim uiElement As Infragistics.Win.UIElement
                uiElement = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(mousePosition)
                Dim cell As UltraGridCell = CType(uiElement.GetContext(GetType(UltraGridCell)), UltraGridCell)


                Try
                    ' Skips scroll-arrow elements, matched by type name, so that scrolling does
                    ' not toggle a check box.
                    If uiElement.GetType.ToString <> "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Then
                        Dim vCell As UltraGridCell = CType(uiElement.GetContext(GetType(UltraGridCell)), UltraGridCell)


                        If vCell.Column.Key.ToString.ToLower = "chk" Then
                            vCell.Value = Not CBool(vCell.Value)
                        End If

                    End If
                Catch ex As Exception
                End Try

                cell.Row.Selected = Not cell.Row.Selected

                Selected_Row = CType(uiElement.GetContext(GetType(UltraGridRow)), UltraGridRow)

                ' Selected_Row ends as the first selected row; when no row is selected this
                ' throws, and the Catch discards the exception.
                Selected_Row = igridTriggersManage.Selected.Rows(0)

            End If


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' InLogout blocks a second logout while the message box is open. After the message,
    ''' ModAll.restrating is set and the main form's logout handler is called.
    ''' </summary>
    Sub Force_Logout()
        If InLogout Then Exit Sub
        InLogout = True
        Master.BroadCastBackRequest()
        MessageBox.Show("You failed to provide correct credentials!, you are logged out from this session.", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
        ModAll.restrating = True
        Master.frm.LogoutToolStripMenuItem_Click(Nothing, Nothing)
        InLogout = False
    End Sub

    ''' <summary>
    ''' The credential prompt appears only when Master.AskForCredentialsToCancelAllOrders is True,
    ''' the user is a broker and the checked, unfiltered active rows equal all active rows. For
    ''' example, 5 of 5 prompts and 4 of 5 does not, and 0 = 0 also prompts.
    ''' </summary>
    Private Sub DeleteAllSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAllSelectedToolStripMenuItem.Click
        Try
            If Master.AskForCredentialsToCancelAllOrders Then

                ' Column index 22 is read as a Boolean flag; ls2 also counts active rows hidden by
                ' filters, so any filtered-out active row avoids the prompt.
                Dim ls As List(Of UltraGridRow) = (From r As UltraGridRow In Me.igridTriggersManage.Rows.AsParallel Where (CBool(r.Cells(22).Value)) And (CStr(r.Cells("Done").Value) <> "Done") And (Not r.IsFilteredOut)).ToList
                Dim ls2 As List(Of UltraGridRow) = (From r As UltraGridRow In Me.igridTriggersManage.Rows.AsParallel Where (CStr(r.Cells("Done").Value) <> "Done")).ToList

                If ls.Count = ls2.Count Then
                    If Master.UserType = "broker" Then
                        Dim ckc As New FrmCheckCredentials
                        Dim rs As DialogResult = ckc.ShowDialog()
                        ' Cancel counts a failed attempt; at the fifth consecutive failure
                        ' Force_Logout runs. OK resets the counter; any other result aborts.
                        If rs = Windows.Forms.DialogResult.Cancel Then

                            MessageBox.Show("Sorry! you are not allowed to continue unless you provide correct Credentials !")
                            Master.NumberOfTrialsToCancelAllConditionalOrders += 1
                            If Master.NumberOfTrialsToCancelAllConditionalOrders >= 5 Then Force_Logout()
                            Exit Sub
                        ElseIf rs = Windows.Forms.DialogResult.OK Then
                            MessageBox.Show("Thank you, correct Credentials")
                            Master.NumberOfTrialsToCancelAllConditionalOrders = 0
                        Else
                            MsgBox("Error")
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' A failure in the credential block is logged, and execution continues to the
            ' selection step.
            Master.Logger(Me.Name, Now, ex.ToString)

        End Try
        Dim iq As Integer = 0
        Dim SelectedOrdersCount As Integer = 0
        Dim OrdersIdentities As String = ""
        Try


            Master.BroadCastBackRequest()
            Dim SSplit As String = ""
            ' Collects serials from rows whose Chk is visible, checked and not filtered out, so
            ' rows already done are skipped. For example, two such rows 101 and 105 produce
            ' "101,105".
            For iq = 0 To igridTriggersManage.Rows.Count - 1
                If Not igridTriggersManage.Rows(iq).Cells("Chk").Hidden And CBool(igridTriggersManage.Rows(iq).Cells("Chk").Value) And Not igridTriggersManage.Rows(iq).IsFilteredOut Then
                    OrdersIdentities = OrdersIdentities + SSplit + igridTriggersManage.Rows(iq).Cells("SerialNumber").Value.ToString
                    SSplit = ","
                    SelectedOrdersCount = SelectedOrdersCount + 1
                End If
            Next

            If SelectedOrdersCount = 0 Then
                MessageBox.Show(Me, "Please select at least one conditional order to delete!", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                If MessageBox.Show(Me, "Are you sure you want to delete all selected conditional orders?", "Delete Selected?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If


            ' Posts the comma-separated list as the form field "serial"; success is any
            ' case-insensitive "success" in the reply.
            Dim url As String = Master.ServerPath.ToString() + "/api/DeleteTriggerAPI.php"
            Dim temp As New Dictionary(Of String, String)
            temp.Add("serial", OrdersIdentities)
            Dim pageout As String = Master.PostSKPage(url, temp)

            Dim i As Integer = InStr(1, pageout, "success", CompareMethod.Text)

            If i > 0 Then
                MessageBox.Show("Triggers Delete Request Was Sent Successfully", "Success", MessageBoxButtons.OK)
            Else
                MessageBox.Show("Process Failed!", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
            Try
                ' 50 ms brings the next fetch forward. If a fetch is still running, that firing
                ' skips and re-arms for 5 s.
                FiveSecondTimer.Change(50, Timeout.Infinite)
            Catch ex As Exception
            End Try

        Catch ex As Exception
            Master.Logger("Manage triggers delete all", Now, ex.ToString)
        Finally
            ' Runs on every exit, including the Exit Sub paths: it resets the Chk column's header
            ' check state and calls BroadCastFrontRequiest.
            igridTriggersManage.DisplayLayout.Bands(0).Columns("Chk").SetHeaderCheckedState(igridTriggersManage.Rows, False)
            Master.BroadCastFrontRequiest()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes one trigger through a GET request with the serial as a query parameter, after a
    ''' confirmation that shows, for example, "101 : Buy ABC@XYZ where Last  Greater than  10.5".
    ''' </summary>
    Private Sub DeleteConditioanlOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteConditioanlOrderToolStripMenuItem.Click
        SyncLock igridTriggersManage

            Master.BroadCastBackRequest()
            Try

                If ContextMenuStrip1.Tag.ToString Is Nothing Then
                    Selected_Row = igridTriggersManage.ActiveRow
                End If

                ' With no row selected, nothing is sent; the Finally block still calls
                ' BroadCastFrontRequiest.
                If IsNothing(Selected_Row) Then
                    Exit Sub
                End If

                Dim SerialNo As String = Selected_Row.Cells("SerialNumber").Value.ToString()
                Dim Symbol As String = Selected_Row.Cells("Symbol").Value.ToString()
                Dim Market As String = Selected_Row.Cells("Market").Value.ToString()
                Dim TradeType As String = Selected_Row.Cells("TradeType").Value.ToString()
                Dim TriggerDetails As String = Selected_Row.Cells("TriggerDetails").Value.ToString()
                Dim ID2 As String = SerialNo + " : " + TradeType + " " + Symbol + "@" + Market + " where " + TriggerDetails




                If MessageBox.Show("Are you sure you want to delete trigger number " + ID2 + " ?", "Delete?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If


                Dim t2 As String = Master.ServerPath.ToString() + "/api/DeleteTriggerAPI.php?serial=" + SerialNo.Trim

                Dim temp As String = Master.GetSKPage(t2, False, "", 0, "", "", "", 5000, False, False)

                ' Success detection matches the bulk delete: a case-insensitive "success" anywhere
                ' in the reply.
                Dim i As Integer = InStr(1, temp, "success", CompareMethod.Text)

                If i > 0 Then


                    MessageBox.Show("Trigger Deleted Successfully", "Success", MessageBoxButtons.OK)

                Else
                    MessageBox.Show("Process Failed!", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If

                Try
                    FiveSecondTimer.Change(50, Timeout.Infinite)
                Catch ex As Exception
                End Try

            Catch ex As Exception
            Finally
                Master.BroadCastFrontRequiest()
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Hides Chk on rows that are "Done" when created or re-initialised, so triggers loaded as done
    ''' cannot be checked.
    ''' </summary>
    Private Sub igridTriggersManage_InitializeRow(sender As Object, e As InitializeRowEventArgs) Handles igridTriggersManage.InitializeRow
        Dim x As String = e.Row.Cells("Done").Value.ToString
        If x = "Done" Then
            StartUpdate()
            e.Row.Cells("Chk").Hidden = True
            StopUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Opens AddTrigger for the given ticker with order, limit, buy and the first condition and
    ''' operator preselected. The investor name is cleared when the investor box is empty or Val
    ''' gives 0, for example for "" or "0". Focus goes to the name if it is still empty, otherwise
    ''' to the amount.
    ''' </summary>
    Public Sub NewConditionalOrder(TickerID As String, Symbol As String)
        Try
            Dim MyTrigger As New AddTrigger
            MyTrigger.Called = True
            If txtInvestorNumber.Text = "" Or txtInvestorNumber.Text = "0" Or Val(txtInvestorNumber.Text) = 0 Then
                MyTrigger.txtUName.Text = ""
            End If
            MyTrigger.txtUName_Leave(Nothing, Nothing)

            MyTrigger.txtEmail.Text = Master.MappedEmail
            MyTrigger.RBOrder.Checked = True
            MyTrigger.tickerId = TickerID
            MyTrigger.Symbol = ModAll.TickerSymbol(CInt(TickerID))
            MyTrigger.cbSymbols.Text = ModAll.TickerSymbol(CInt(TickerID))
            MyTrigger.Mkt = Master.TidVsMKT.Item(CInt(TickerID))
            MyTrigger.lblSymbolDisc.Text = ModAll.TickerSymbol(CInt(TickerID)) + "@" + MyTrigger.Mkt
            MyTrigger.RBLimit.Checked = True
            MyTrigger.CBOCondition.SelectedIndex = 0
            MyTrigger.CBOperator.SelectedIndex = 0
            MyTrigger.RBBuy.Checked = True
            MyTrigger.Show()
            If MyTrigger.txtUName.Text = "" Or Val(MyTrigger.txtUName.Text) = 0 Then
                MyTrigger.txtUName.Focus()
            Else
                MyTrigger.txtOpAmount.Focus()
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Opens an empty AddTrigger and copies the investor box into it after showing it. With an
    ''' investor set, txtUName_Leave is run and focus moves to the symbol picker.
    ''' </summary>
    Public Sub NewConditionalOrderEmpty()
        Try
            Dim MyTrigger As New AddTrigger

            MyTrigger.Show()
            MyTrigger.txtUName.Text = txtInvestorNumber.Text
            If txtInvestorNumber.Text = "" Or txtInvestorNumber.Text = "0" Then
                MyTrigger.txtUName.Text = ""
            Else
                MyTrigger.txtUName_Leave(Nothing, Nothing)
                MyTrigger.cbSymbols.Focus()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same path as the context-menu bulk delete; the handler does not read its arguments.
    ''' </summary>
    Private Sub cmdCancelAll_Click(sender As Object, e As EventArgs) Handles cmdCancelAll.Click
        DeleteAllSelectedToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub BtnNewTrigger_Click(sender As Object, e As EventArgs) Handles BtnNewTrigger.Click
        NewConditionalOrderEmpty()
    End Sub

    Private Sub BtnMassTriggers_Click(sender As Object, e As EventArgs) Handles BtnMassTriggers.Click
        Try
            Dim a As New frmMassPlacingTriggers
            a.Show()
        Catch ex As Exception

        End Try
    End Sub

#Region "Checkboxes"

    ''' <summary>
    ''' Rebuilds every filter from the current controls and flags on the grid thread, so repeated
    ''' calls give the same result. It does nothing while loading. A failure clears all filters, and
    ''' the row count is refreshed after the rebuild.
    ''' </summary>
    Public Sub doFilter()
        If igridTriggersManage.IsDisposed Then Exit Sub
        If igridTriggersManage.InvokeRequired Then
            igridTriggersManage.Invoke(New Definitions.GeneralDelegate(AddressOf doFilter))
            Exit Sub
        End If

        If isLoading Then Exit Sub
        If igridTriggersManage.DisplayLayout Is Nothing Then Exit Sub

        SyncLock igridTriggersManage
            Try
                isFiltering = True

                igridTriggersManage.SuspendLayout()
                igridTriggersManage.SuspendRowSynchronization()

                With igridTriggersManage.DisplayLayout.Bands(0)
                    ' Clears every column's conditions first, so the Add calls below do not
                    ' accumulate across calls.
                    .ColumnFilters.ClearAllFilters()


                    'Apply the filter to columns Investor Id
                    Try
                        ' Driven by the text length; the condition uses operator value 10 with the
                        ' typed investor number.
                        If Me.txtInvestorNumber.TextLength > 0 Then

                            .Columns("InvestorId").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                            .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                            .Columns("InvestorId").FilterClearButtonVisible = DefaultableBoolean.False
                            .ColumnFilters("InvestorId").FilterConditions.Clear()

                            .ColumnFilters("InvestorId").FilterConditions.Add(CType(10, FilterComparisionOperator), Me.txtInvestorNumber.Text)

                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        If Me.txtOrderID.TextLength > 0 Then

                            .Columns("OrderId").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                            .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                            .Columns("OrderId").FilterClearButtonVisible = DefaultableBoolean.False
                            .ColumnFilters("OrderId").FilterConditions.Clear()

                            .ColumnFilters("OrderId").FilterConditions.Add(CType(10, FilterComparisionOperator), Me.txtOrderID.Text)

                        End If
                    Catch ex As Exception

                    End Try

                    'Apply the filter to Done column

                    Try
                        .Columns("Done").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                        .Override.RowFilterMode = RowFilterMode.AllRowsInBand

                        .ColumnFilters("Done").FilterConditions.Clear()
                        ' Done's conditions are joined with And. Unchecking Active adds one
                        ' condition with operator value 8 and unchecking Done adds another, but
                        ' only when Master.Lang is 0.
                        .ColumnFilters("Done").LogicalOperator = FilterLogicalOperator.And
                        If Not Me.FilterActive Then
                            If Master.Lang = 0 Then
                                .ColumnFilters("Done").FilterConditions.Add(CType(8, FilterComparisionOperator), "Active")
                            End If
                        End If

                    Catch ex As Exception

                    End Try

                    Try
                        If Not Me.FilterDone Then
                            If Master.Lang = 0 Then
                                .ColumnFilters("Done").FilterConditions.Add(CType(8, FilterComparisionOperator), "Done")
                            End If
                        End If
                    Catch ex As Exception

                    End Try

                    ' TradeType's conditions were already cleared by ClearAllFilters above. The
                    ' compared string depends on Master.Lang: the English word when it is 0,
                    ' otherwise the string given in the Else branch.
                    Try
                        If Not Me.FilterBuy Then
                            If Master.Lang = 0 Then
                                .ColumnFilters("TradeType").FilterConditions.Add(CType(8, FilterComparisionOperator), "Buy")
                            Else
                                .ColumnFilters("TradeType").FilterConditions.Add(CType(8, FilterComparisionOperator), "شراء")
                            End If

                        End If
                        If Not Me.FilterSell Then
                            If Master.Lang = 0 Then
                                .ColumnFilters("TradeType").FilterConditions.Add(CType(8, FilterComparisionOperator), "Sell")
                            Else
                                .ColumnFilters("TradeType").FilterConditions.Add(CType(8, FilterComparisionOperator), "بيع")
                            End If
                        End If

                    Catch ex As Exception

                    End Try

                    Try
                        .Columns("Market").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

                        .ColumnFilters("Market").FilterConditions.Clear()
                        ' The market condition is added only when FilterMarket is set and the text
                        ' does not contain "All", matched case-sensitively.
                        If FilterMarket Then
                            If Me.combMarket.Text.IndexOf("All") < 0 Then
                                .ColumnFilters("Market").FilterConditions.Add(CType(6, FilterComparisionOperator), Me.combMarket.Text)
                            End If
                        End If
                    Catch ex As Exception

                    End Try

                    'apply The filter to Columns Symbol And MArket
                    .Columns("Symbol").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                    .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                    .ColumnFilters("Symbol").FilterConditions.Clear()

                    ' Uses the picker's text as typed or selected, with operator value 6.
                    If FilterSymbol Then
                        .ColumnFilters("Symbol").FilterConditions.Add(CType(6, FilterComparisionOperator), Me.cbSymbols.Text)

                    End If

                    'apply the filter to ID column 
                    Try
                        .Columns("SerialNumber").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                        .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                        .ColumnFilters("SerialNumber").FilterConditions.Clear()

                        ' Val decides: "0", "" or "abc" give no filter, while "12" filters on the
                        ' text "12".
                        If Val(Me.txtTriggerID.Text) > 0 Then
                            .ColumnFilters("SerialNumber").FilterConditions.Add(CType(10, FilterComparisionOperator), Me.txtTriggerID.Text)

                        End If
                    Catch ex As Exception

                    End Try


                End With
            Catch ex As Exception
                Master.Logger("Grouped Manage  Order :Filter ", Now, ex.ToString)
                With igridTriggersManage.DisplayLayout.Bands(0)
                    .ColumnFilters.ClearAllFilters()

                End With
            Finally
                ' Resumes the grid and clears isFiltering even after a failure; DoCountGrid runs
                ' after this.
                igridTriggersManage.ResumeLayout()
                igridTriggersManage.ResumeRowSynchronization()
                isFiltering = False
            End Try
            DoCountGrid()
        End SyncLock
    End Sub

    Private Event SetCount(Count As String)

    ''' <summary>
    ''' Posts to the UI thread with BeginInvoke, so the counting caller does not wait for the label
    ''' update.
    ''' </summary>
    Private Sub SetCountHandler(count As String) Handles Me.SetCount
        If Me.lblRwCount.InvokeRequired Then
            Me.BeginInvoke(New Action(Of String)(AddressOf SetCountHandler), count)
            Exit Sub
        End If
        Me.lblRwCount.Text = count
    End Sub
    ''' <summary>
    ''' Counts rows that pass the filters and publishes the count through SetCount. Format "#,#"
    ''' turns 1234 into "1,234", and a count of 0 into an empty string.
    ''' </summary>
    Private Sub DoCountGrid()
        If igridTriggersManage.IsDisposed Then Exit Sub


        If igridTriggersManage.InvokeRequired Then
            igridTriggersManage.Invoke(New Action(AddressOf DoCountGrid))
            Exit Sub
        End If
        Try
            Dim c As Integer = 0

            c = igridTriggersManage.Rows.FilteredInRowCount

            RaiseEvent SetCount(Format(c, "#,#"))
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each status or side check box stores its state and re-runs doFilter; a False flag adds that
    ''' value's exclusion condition.
    ''' </summary>
    Private Sub ChkActive_CheckedChanged(sender As Object, e As EventArgs) Handles ChkActive.CheckedChanged
        FilterActive = ChkActive.Checked
        doFilter()
    End Sub
    ''' <summary>
    ''' All four start as True, so the grid first shows active and done triggers on both sides;
    ''' symbol and market filters start off.
    ''' </summary>
    Private FilterActive As Boolean = True
    Private FilterDone As Boolean = True
    Private FilterBuy As Boolean = True
    Private FilterSell As Boolean = True
    Private FilterSymbol As Boolean = False
    Private FilterTriggerID As String = ""
    Private FilterMarket As Boolean = False
    Private FilterInvistorID As Boolean = False
    Private FilterOrderID As Boolean = False

    Private Sub chkSell_CheckedChanged(sender As Object, e As EventArgs) Handles chkSell.CheckedChanged
        FilterSell = chkSell.Checked
        doFilter()
    End Sub

    Private Sub chkBuy_CheckedChanged(sender As Object, e As EventArgs) Handles chkBuy.CheckedChanged
        FilterBuy = chkBuy.Checked
        doFilter()
    End Sub


    Private Sub chkDone_CheckedChanged(sender As Object, e As EventArgs) Handles chkDone.CheckedChanged
        FilterDone = chkDone.Checked
        doFilter()
    End Sub


#End Region

#Region "UI-Fiters-Handler"

    ''' <summary>
    ''' isFiltering is True only while doFilter is rebuilding; isLoading stays True from
    ''' construction until the end of the Shown handler.
    ''' </summary>
    Private isFiltering As Boolean = False
    Private isLoading As Boolean = True

    ''' <summary>
    ''' An empty or single-space picker reverts to "All Symbols" and drops the symbol filter.
    ''' </summary>
    Private Sub cbSymbols_Leave(sender As Object, e As EventArgs) Handles cbSymbols.Leave
        If cbSymbols.Text.Length = 0 Or cbSymbols.Text = " " Then
            cbSymbols.Text = "All Symbols"
            FilterSymbol = False
            doFilter()
        End If
    End Sub

    ''' <summary>
    ''' Handles RowSelected: picking "All Symbols" turns the symbol filter off, any other row turns
    ''' it on.
    ''' </summary>
    Private Sub cbSymbols_SelectedIndexChanged(sender As Object, e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
        If cbSymbols.Text = "All Symbols" Then
            FilterSymbol = False
        Else
            FilterSymbol = True
        End If
        doFilter()
    End Sub


    ''' <summary>
    ''' Re-filters on every edit; doFilter reads the box's text directly.
    ''' </summary>
    Private Sub txtInvestorNumber_ValueChanged(sender As Object, e As EventArgs) Handles txtInvestorNumber.ValueChanged
        If txtInvestorNumber.Text = "" Then
            FilterInvistorID = False
        Else
            FilterInvistorID = True
        End If
        doFilter()
    End Sub

    Private Sub txtTriggerID_ValueChanged(sender As Object, e As EventArgs) Handles txtTriggerID.ValueChanged
        FilterTriggerID = txtTriggerID.Text
        doFilter()
    End Sub


    ''' <summary>
    ''' Allows digits, "m" and "M", Backspace, Tab and Ctrl+V, which arrives as character 22 with
    ''' Control down. Any other key is suppressed, though pasted text itself is not checked.
    ''' </summary>
    Private Sub txtInvestorNumber_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvestorNumber.KeyPress
        Dim allowedChars As String = "0123456789mM"
        If e.KeyChar = ControlChars.Back Then Exit Sub
        If e.KeyChar = ControlChars.Tab Then Exit Sub
        If e.KeyChar = ChrW(22) And IsControlPressed Then Exit Sub
        If allowedChars.IndexOf(e.KeyChar) = -1 Then e.Handled = True
    End Sub


    ''' <summary>
    ''' Tracks the Control key from KeyDown and KeyUp for the paste check in KeyPress.
    ''' </summary>
    Private IsControlPressed As Boolean = False
    Private Sub txtInvestorNumber_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtInvestorNumber.KeyDown
        IsControlPressed = e.Control
    End Sub

    Private Sub txtInvestorNumber_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtInvestorNumber.KeyUp
        IsControlPressed = e.Control
    End Sub

#End Region

#Region "Market and symbols"
    ''' <summary>
    ''' Set in the Shown handler; they point at the symbol picker's Market column and its filter.
    ''' </summary>
    Dim MktCol As UltraGridColumn
    Dim ColFilter As ColumnFilter
    ''' <summary>
    ''' Enter applies the market to both the symbol picker and the grid.
    ''' </summary>
    Private Sub combMarket_KeyDown(sender As Object, e As KeyEventArgs) Handles combMarket.KeyDown
        Try


            If e.KeyCode.Equals(Keys.Enter) Then

                FilterCbSymbolsWithMarket()
                doFilter()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Narrows the symbol picker to the chosen market. Empty text is reset to "All Markets", and
    ''' "All Markets" clears the narrowing. Other text is upper-cased, so a typed "xyz" filters on
    ''' "XYZ" when no list item is selected, and FilterMarket is set for doFilter.
    ''' </summary>
    Private Sub FilterCbSymbolsWithMarket()

        ' Re-posts itself to the picker's thread and waits.
        If cbSymbols.InvokeRequired Then cbSymbols.Invoke(New Action(AddressOf FilterCbSymbolsWithMarket)) : Exit Sub

        cbSymbols.SuspendLayout()
        cbSymbols.SuspendRowSynchronization()
        If combMarket.Text.Length = 0 Then

            combMarket.Text = "All Markets"
            FilterMarket = False
            cbSymbols.DisplayLayout.Bands(0).ColumnFilters("Market").FilterConditions.Clear()
            MktCol.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            cbSymbols.DisplayLayout.Bands(0).Override.RowFilterMode = RowFilterMode.AllRowsInBand
            ColFilter.ClearFilterConditions()
        ElseIf combMarket.Text = "All Markets" Then
            FilterMarket = False
            cbSymbols.DisplayLayout.Bands(0).ColumnFilters("Market").FilterConditions.Clear()
            MktCol.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            cbSymbols.DisplayLayout.Bands(0).Override.RowFilterMode = RowFilterMode.AllRowsInBand
            ColFilter.ClearFilterConditions()
        Else
            combMarket.Text = combMarket.Text.ToUpper
            FilterMarket = True
            With cbSymbols.DisplayLayout.Bands(0)
                MktCol.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                .ColumnFilters("Market").FilterConditions.Clear()
                ColFilter.ClearFilterConditions()

                ' The condition uses the selected list item's MarketSymbol, or the typed text when
                ' no item is selected.
                ColFilter.FilterConditions.Add(CType(6, FilterComparisionOperator), If(combMarket.SelectedItem Is Nothing, combMarket.Text, combMarket.SelectedItem.MarketSymbol.ToString))

            End With
        End If

        cbSymbols.ResumeRowSynchronization()
        cbSymbols.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Leaving the market combo applies the market to the symbol picker and the grid, like Enter
    ''' and a selection change.
    ''' </summary>
    Private Sub combMarket_Leave(sender As Object, e As EventArgs) Handles combMarket.Leave
        Try

            FilterCbSymbolsWithMarket()
            doFilter()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub combMarket_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combMarket.SelectedIndexChanged
        Try

            FilterCbSymbolsWithMarket()
            doFilter()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Selects the picker's whole text on focus, so typing replaces the current symbol;
    ''' TextRenderingMode value 2 is set first.
    ''' </summary>
    Private Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocus
        Try
            cbSymbols.TextRenderingMode = 2

            cbSymbols.Textbox.SelectAll()
        Catch ex As Exception

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' On OK, the investor chosen in the search dialog fills the box and the value-changed handler
    ''' is called directly to re-filter.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Dim dd As New frmSearch
        dd.StartPosition = FormStartPosition.CenterScreen
        If dd.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtInvestorNumber.Text = Master.lastselectedUserID
            txtInvestorNumber_ValueChanged(txtInvestorNumber, Nothing)
        End If
    End Sub


    ''' <summary>
    ''' Enter commits a typed symbol: blank text restores "All Symbols", any other text enables the
    ''' symbol filter.
    ''' </summary>
    Private Sub cbSymbols_KeyDown(sender As Object, e As KeyEventArgs) Handles cbSymbols.KeyDown
        If e.KeyCode.Equals(Keys.Enter) Then
            If cbSymbols.Text.Length = 0 Or cbSymbols.Text = " " Then
                cbSymbols.Text = "All Symbols"
                FilterSymbol = False
            Else
                FilterSymbol = True
            End If
            doFilter()
        End If
    End Sub

    Private Sub txtOrderID_ValueChanged(sender As Object, e As EventArgs) Handles txtOrderID.ValueChanged
        If txtOrderID.Text = "" Then
            FilterOrderID = False
        Else
            FilterOrderID = True
        End If
        doFilter()
    End Sub

    ''' <summary>
    ''' Toggles between a tab inside Master.frm and a free window; the button text names the next
    ''' action.
    ''' </summary>
    Private Sub btnSetAsTab_Click(sender As Object, e As EventArgs) Handles btnSetAsTab.Click
        If Me.MdiParent Is Nothing Then
            Me.MdiParent = Master.frm
            Me.btnSetAsTab.Text = "Popup"
        Else
            Me.MdiParent = Nothing
            Me.btnSetAsTab.Text = "Set As Tab"
        End If
    End Sub

    Private Sub igridTriggersManage_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles igridTriggersManage.InitializeLayout
        e.Layout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
    End Sub

    ''' <summary>
    ''' With Shift held, every selected row gets its Chk set. Rows whose Chk is hidden are still
    ''' skipped by the bulk delete.
    ''' </summary>
    Private Sub igridTriggersManage_AfterSelectChange(sender As Object, e As AfterSelectChangeEventArgs) Handles igridTriggersManage.AfterSelectChange
        If My.Computer.Keyboard.ShiftKeyDown Then

            For iq As Integer = 0 To igridTriggersManage.Selected.Rows.Count - 1
                igridTriggersManage.Selected.Rows(iq).Cells("Chk").Value = True
            Next
        End If
    End Sub


End Class
End Namespace
