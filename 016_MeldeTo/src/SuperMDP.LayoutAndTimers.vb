' Configures the two order-book grids, UltraGrid1 for bids and UltraGrid2 for asks (going by the
' summary builders), and runs the background timers that keep the feed alive. Socket errors queue
' the failing Tcp in quDis2, and the 5-second TimerTask drains that queue by calling Connect; when
' nothing is queued it sends a heartbeat or a ResendRequest instead. TimerTask2 processes only the
' newest message stacked in mystrs, TimerTask3 calls ResetCells, and Timer2 starts a thread
' running getMDPFromAPI. RunTimer must run before these callbacks can fire, because it creates the
' Threading.Timer objects and their state objects. Closing is signalled through isCLosed, which
' TimerTask, TimerTask3 and TimerTaskH check first. Option Compare Text makes string comparisons
' in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Dart.Sockets
Imports RemotingEvents.Client
Imports Infragistics.Win
Imports Infragistics.Shared
Imports System.Threading

Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    Dim BidChtDT As New DataTable
    Dim OfferChtDt As New DataTable

    Dim FakeDT As New DataTable
    Private EmptyBidFlag As Boolean = False
    Private EmptyOfferFlag As Boolean = False

    Dim isStream As Boolean = False
    ''' <summary>
    ''' Bid and offer rows are held as BindingLists so that changes to them can reach a bound grid.
    ''' </summary>
    Private BidDT As New BindingList(Of MD)
    Private BidDT2 As New BindingList(Of MD)
    Private OfferDT As New BindingList(Of MO)
    Private OfferDT2 As New BindingList(Of MO)
    Dim MktDpthDs As New DataSet
    Private First_Time As Boolean = True
    Public IsInExtendedMode As Boolean = False
    ''' <summary>
    ''' Composite format for the price summaries: two decimals are always shown and up to five are
    ''' allowed, so 1234.5 shows as 1,234.50 and 1234.56789 as 1,234.56789.
    ''' </summary>
    Dim SummaryFormatString As String = "{0:#,##0.00###}"
    ''' <summary>
    ''' Used both as a number format and as the EditorCache key for the price editor in
    ''' UltraGrid1_InitializeRow.
    ''' </summary>
    Dim BidAskFormatString As String = "#,##0.00####"
    Private isTimerRun As Boolean = False
    Dim firstTime As Boolean = False
    Dim incall As Boolean = False
    Public MyordersReaded As Boolean = False

    ''' <summary>
    ''' An AlphaLevel of 1 out of 255 leaves anything drawn with this appearance almost invisible.
    ''' </summary>
    Dim transparent As New Appearance With {.AlphaLevel = 1}
    Dim canAPP As New Appearance
    Dim UpApp As New Appearance
    Dim downApp As New Appearance

    Dim cancelButton As New EditorButton("Cancel")
    Dim treeButton As New EditorButton("Down")
    Dim findButton As New EditorButton("Up")

    Dim cancelapp As Appearance = New Appearance With {.Image = My.Resources.vista_197}
    Dim findapp As Appearance = New Appearance With {.Image = My.Resources.Up}
    Dim treeapp As Appearance = New Appearance With {.Image = My.Resources.Down}
    ''' <summary>
    ''' Incoming message strings are pushed here; TimerTask2 keeps only the most recent one and
    ''' drops the rest.
    ''' </summary>
    Dim mystrs As New Stack
    Dim noOrderinBid As Boolean = False
    Dim noOrdersinAsk As Boolean = False
    Public isWorking As Boolean = False
    Dim inprocess As Boolean = False
    Dim bmax As Double = 0, amax As Double = 0
    Dim VolumeSum As Double = 0
    Dim IsDebugging As Boolean = False
    Private working As Boolean = False


    ''' <summary>
    ''' Holds the Tcp objects reported by Winsock1_Error1 until TimerTask picks them up. Every
    ''' access that changes the queue is done under SyncLock on the queue itself.
    ''' </summary>
    Private quDis2 As New Queue(Of Tcp)()
    Public isCLosed As Boolean = False

    Public TimerOn As Boolean = False
    Private StateObj As New StateObjClass()
    Private StateObj4 As New StateObjClass()

    Dim isWorkingInConnectCheck As Boolean = False
    ''' <summary>
    ''' Makes a click select the whole row and allows extended multi-row selection on both grids,
    ''' while column selection is turned off. Any failure is swallowed, so a grid that is not ready
    ''' yet is skipped silently.
    ''' </summary>
    Public Sub FixALL()
        Try
            Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            Me.UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            Me.UltraGrid1.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
            Me.UltraGrid1.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended

            Me.UltraGrid2.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
            Me.UltraGrid2.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Switches band 0 to column layout and gives every column label a height of 20 at its current
    ''' width, with a 1x1 minimum so labels can shrink that far when resized horizontally. Selection
    ''' rules match FixALL, and Fix4MultiSelect1 is called last, after the layout is set.
    ''' </summary>
    Private Sub UltraGrid1_InitializeLayout(sender As System.Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        Me.UltraGrid1.DisplayLayout.Bands(0).RowLayoutStyle =
            Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout

        Me.UltraGrid1.DisplayLayout.Bands(0).Override.AllowRowLayoutLabelSizing =
            Infragistics.Win.UltraWinGrid.RowLayoutSizing.Horizontal


        Dim column As Infragistics.Win.UltraWinGrid.UltraGridColumn

        For Each column In Me.UltraGrid1.DisplayLayout.Bands(0).Columns

            column.RowLayoutColumnInfo.MinimumLabelSize = New System.Drawing.Size(1, 1)

            Dim whc As Integer

            whc = 20

            column.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(column.Width, whc)
            column.RowLayoutColumnInfo.ActualLabelSize = New System.Drawing.Size(column.Width, whc)
        Next



        Dim layout As Infragistics.Win.UltraWinGrid.UltraGridLayout = e.Layout
        Dim override As Infragistics.Win.UltraWinGrid.UltraGridOverride = layout.Override


        layout.CaptionAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True


        UltraGrid1.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select

        e.Layout.Override.SelectTypeCol = SelectType.None
        e.Layout.Override.SelectTypeRow = SelectType.Extended

        Me.Fix4MultiSelect1()

    End Sub
    ''' <summary>
    ''' Gives the price cell its editor. A value of 99999 gets the "MKT" editor and any other value
    ''' gets the price-format editor. Val returns 0 for non-numeric text, so such cells take the
    ''' price editor.
    ''' </summary>
    Private Sub UltraGrid1_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs)

        ' Apply the editor
        Try

            If Val(e.Row.Cells(0).Value) = 99999 Then
                Dim key As String = "MKT"
                Dim editor As EmbeddableEditorBase = Me.EditorCache.GetEditor(key)
                e.Row.Cells(0).Editor = editor
            Else
                Dim key As String = BidAskFormatString
                Dim editor As EmbeddableEditorBase = Me.EditorCache.GetEditor(key)
                e.Row.Cells(0).Editor = editor
            End If
        Catch ex As Exception
        End Try
        ' The handler detaches itself after the first row it sees, so it acts on only one row per
        ' subscription.
        RemoveHandler Me.UltraGrid1.InitializeRow, AddressOf UltraGrid1_InitializeRow
    End Sub


    ''' <summary>
    ''' Sets the text direction and the captions of columns 0 to 2 on both grids for the chosen
    ''' language.
    ''' </summary>
    Private Sub ChangeLanguage(lang2 As String)
        Try
            ' Because of Option Compare Text, "AR" and "Ar" also take the Arabic branch. The
            ' Arabic branch leaves UltraLabel1's text and direction unchanged.
            If (lang2 = "ar") Then

                Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes

                Me.UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "السعر"
                Me.UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                Me.UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"

                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "السعر"
                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"
            Else
                Me.UltraLabel1.Text = "Bid                                          Offer"
                Me.UltraLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No

                Me.RightToLeft = System.Windows.Forms.RightToLeft.No

                Me.UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Price"
                Me.UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "qty"
                Me.UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Broker"

                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Price"
                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "qty"
                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Broker"
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does nothing while the control is hidden. Otherwise it first reinitializes with mysym and
    ''' myid when streaming is on but both grids are empty, then starts a new thread for
    ''' getMDPFromAPI on every tick.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        If Me.Visible = False Then
            Exit Sub
        End If
        If Me.UltraGrid1.Rows.Count = 0 And Me.UltraGrid2.Rows.Count = 0 And isStream Then
            Initlize(mysym, myid)
        End If

        Try
            Dim thrdsb As Thread = New Thread(New ThreadStart(AddressOf getMDPFromAPI))
            thrdsb.Start()

        Catch ex As Exception

        End Try

    End Sub
    Dim timesToCheckSymboldata As Integer = 0
    Dim StateObj2 As New StateObjClass()
    Dim StateObj3 As New StateObjClass()
    ''' <summary>
    ''' Marks the stream as down, turns the status label red and raises CnnectionIndicator with -1.
    ''' The two-second sleep blocks whichever thread raised the disconnect.
    ''' </summary>
    Private Sub Winsock1_onDisconnect()

        Try
            isStream = False
            Me.UltraLabel1.Appearance.BackColor = Color.Red
            RaiseEvent CnnectionIndicator(-1)
            Threading.Thread.Sleep(2000)


        Catch ex As Exception

        End Try

    End Sub
    Dim StateObjex As New StateObjClass()
    Dim ConncectedForThisTicker As Boolean = False

    ''' <summary>
    ''' Does the same status handling as a disconnect, then queues the sender so TimerTask's next
    ''' run calls Connect. Because the parameter is Object, the sender is converted to Tcp when it
    ''' is enqueued.
    ''' </summary>
    Private Sub Winsock1_Error1(ByVal sender As Object, ByVal e As Object)

        isStream = False
        Me.UltraLabel1.Appearance.BackColor = Color.Red
        RaiseEvent CnnectionIndicator(-1)

        SyncLock quDis2
            quDis2.Enqueue(sender)
        End SyncLock
    End Sub
    Public closedFormally As Boolean = False
    ''' <summary>
    ''' Tasks created through ConnectTasks run on the exclusive scheduler, so they run one at a
    ''' time.
    ''' </summary>
    Private pairForForConnect As New ConcurrentExclusiveSchedulerPair()
    Private ConnectTasks As New TaskFactory(pairForForConnect.ExclusiveScheduler)
    Private pairForForConnect1 As New ConcurrentExclusiveSchedulerPair()
    Private ConnectTasks1 As New TaskFactory(pairForForConnect.ExclusiveScheduler)
    Public DontTryToConnect As Boolean = False
    Private ImConnected As Boolean = False
    Private Volume1 As Double = 0
    Private GMouseDown1 As Boolean = False
    Private GMouseDown2 As Boolean = False
    Private StartingWithRow1 As Boolean = False
    Private Volume2 As Double = 0
    Private StartingWith1stRow2 As Boolean = False
    Private CalcVolume As Double = 0
    Private CalcAvgPrice As Double = 0
    Private CalcCount As Integer = 0



    ''' <summary>
    ''' Heartbeat callback. Once isCLosed is set, it drops the references to TimerItem and
    ''' TimerDelegate instead of sending; otherwise it sends an empty HeartBeat element terminated
    ''' by CR LF.
    ''' </summary>
    Public Sub TimerTaskH(StateObj As Object)

        If isCLosed Then
            TimerItem = Nothing
            TimerDelegate = Nothing
            Exit Sub
        End If


        SendData("<HeartBeat></HeartBeat>" & Chr(13) & Chr(10))
    End Sub
    Public Sub RunTimerH()

    End Sub
    Private Sub Winsock1_onDisconnect(sender As Object, e As EventArgs)


    End Sub
    ''' <summary>
    ''' While isWorking is set, the tick is skipped and the stacked messages wait. Otherwise only
    ''' the last pushed string is processed: after pushing A, B and C, Pop returns C and Clear
    ''' discards A and B.
    ''' </summary>
    Public Sub TimerTask2(ByVal StateObj As Object)

        Try
            If isWorking Then

            Else
                If mystrs.Count > 0 Then
                    Dim str As String = mystrs.Pop
                    mystrs.Clear()
                    ProcessMessage(str)

                End If
            End If
        Catch ex As Exception


        End Try

    End Sub
    ''' <summary>
    ''' Calls ResetCells from the timer's thread-pool thread, skipping the call when the control is
    ''' closed or hidden. Any exception is swallowed so the timer keeps running.
    ''' </summary>
    Public Sub TimerTask3(ByVal StateObj As Object)
        If isCLosed Then
            Exit Sub

        End If

        Try
            Try
                If Me.Visible = False Then

                    Exit Sub
                End If

                Me.ResetCells()

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Sub
    Dim tickis As Short = 0
    ''' <summary>
    ''' Connection watchdog, fired every 5 seconds by RunTimer. It skips its work when closed or
    ''' when GrpByOpt is 1.
    ''' </summary>
    Public Sub TimerTask(ByVal StateObj As Object)

        ' prevent reentrancy

        If isWorkingInConnectCheck Then
            Exit Sub
        End If
        ' The flag is set before the Try block and cleared in Finally, so every exit path inside
        ' the Try, including the Exit Sub lines, releases it for the next tick.
        isWorkingInConnectCheck = True

        Try
            If isCLosed Then
                Exit Sub

            End If
            If GrpByOpt = 1 Then
                Exit Sub
            End If


            ' Keep-alive traffic goes out only when no reconnect is pending. When tickis is a
            ' multiple of 10, including 0, the request is resent; any other value sends a
            ' heartbeat.
            If quDis2.Count = 0 Then
                If tickis Mod 10 = 0 Then
                    ResendRequest()
                Else
                    SendData("<HeartBeat></HeartBeat>" & Chr(13) & Chr(10))
                End If
                If tickis > 100000 Then
                    tickis = 0
                End If
            End If
            Dim Obj As Tcp = Nothing
            SyncLock quDis2
                ' Only one queued failure is handled per tick, so three queued errors lead to
                ' three Connect calls over three ticks.
                If quDis2.Count > 0 Then Obj = quDis2.Dequeue()
            End SyncLock
            If Obj IsNot Nothing Then

                Try

                Catch ex As Exception

                End Try

                Connect()
            End If
            ' UpdateTickerPrecision runs on every 16th pass: the counter goes 1 to 16, the call
            ' happens, then the counter resets to 0.
            timesToCheckSymboldata += 1
            If timesToCheckSymboldata > 15 Then
                timesToCheckSymboldata = 0
                UpdateTickerPrecision(mySelectedSymbol, mySelectedTickerID)
            End If
        Catch ex As Exception

        Finally
            isWorkingInConnectCheck = False
        End Try
    End Sub
    ''' <summary>
    ''' Creates the three Threading.Timer instances. TimerTask first runs after 5000 ms and then
    ''' every 5000 ms; TimerTask2 and TimerTask3 run every 2000 ms. Their callbacks run on
    ''' thread-pool threads, not the UI thread.
    ''' </summary>
    Public Sub RunTimer()

        StateObj.TimerCanceled = False
        StateObj.SomeValue = 1


        StateObj2 = New StateObjClass()
        StateObj2.TimerCanceled = False
        StateObj2.SomeValue = 1

        StateObj3 = New StateObjClass()
        StateObj3.TimerCanceled = False
        StateObj3.SomeValue = 1

        ' Assign the delegate to the timer
        TimerDelegate = New TimerCallback(AddressOf TimerTask)

        ' Each state object keeps a reference to its own timer, and TimerItem also holds the timer
        ' in a field.
        TimerItem = New Threading.Timer(TimerDelegate, StateObj, 5000, 5000)

        ' Also store a reference to the timer in the state object
        StateObj.TimerReference = TimerItem


        ' Assign the delegate to the timer
        TimerDelegate2 = New TimerCallback(AddressOf TimerTask2)

        TimerItem2 = New Threading.Timer(TimerDelegate2, StateObj2, 2000, 2000)

        ' Also store a reference to the timer in the state object
        StateObj2.TimerReference = TimerItem2

        ' Assign the delegate to the timer
        Dim TimerDelegate3 As New TimerCallback(AddressOf TimerTask3)

        TimerItem3 = New Threading.Timer(TimerDelegate3, StateObj3, 2000, 2000)

        ' Also store a reference to the timer in the state object
        StateObj3.TimerReference = TimerItem3


    End Sub
    Private Sub Winsock1_ConnectEvent(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Runs once after the 2-second delay. When called from the timer's pool thread, it re-posts
    ''' itself to the UI thread with BeginInvoke and returns.
    ''' </summary>
    Public Sub TimerTaskEx(StateObj As Object)


        Try
            If Me.InvokeRequired Then
                Me.BeginInvoke(New TimerCallback(AddressOf TimerTaskEx), StateObj)
                Exit Sub
            End If
            Try


                ' Change(-1, -1) disables the timer, so FixSizeOfWidth runs once per RunTimerex
                ' call rather than every 2 seconds.
                TimerItemex.Change(-1, -1)

                FixSizeOfWidth()

                Exit Sub
            Catch ex As Exception

            End Try
            Try
                If Me.UltraGrid2.Rows.Count > 1 Then
                    Me.UltraGrid2.DisplayLayout.Bands(0).Columns("Ask").RowLayoutColumnInfo.MinimumCellSize = New System.Drawing.Size(85, 20)
                    Me.UltraGrid2.DisplayLayout.Bands(0).Columns("Shares").MinWidth = 65
                    Me.UltraGrid2.DisplayLayout.Bands(0).Columns("Actions").MinWidth = 85
                    Me.UltraGrid2.DisplayLayout.Bands(0).Columns("Actions").Width = 85
                    TimerItemex.Change(-1, -1)
                End If
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Starts the one-shot width fix: TimerTaskEx fires after 2000 ms and stops the timer itself.
    ''' </summary>
    Public Sub RunTimerex()

        StateObjex.TimerCanceled = False
        StateObjex.SomeValue = 1

        ' Assign the delegate to the timer
        TimerDelegateex = New TimerCallback(AddressOf TimerTaskEx)

        TimerItemex = New Threading.Timer(TimerDelegateex, StateObjex, 2000, 2000)

        ' Also store a reference to the timer in the state object
        StateObjex.TimerReference = TimerItemex

    End Sub


    ''' <summary>
    ''' Adds a summary on the ask grid as a Sum and then switches it to Custom, so the shown value
    ''' comes from MyCustomSummarySettings. The Right alignment is later overwritten by Center, and
    ''' the value uses SummaryFormatString.
    ''' </summary>
    Private Sub BuildCurrencySummaryASK(name As String, col As UltraGridColumn)

        Try

            Dim summarysetting As Infragistics.Win.UltraWinGrid.SummarySettings = Me.UltraGrid2.DisplayLayout.Bands(0).Summaries.Add(SummaryType.Sum, col)
            summarysetting.SummaryType = SummaryType.Custom

            summarysetting.CustomSummaryCalculator = New MyCustomSummarySettings


            summarysetting.SummaryPositionColumn = col
            summarysetting.SummaryPosition = SummaryPosition.Right
            summarysetting.Appearance.FontData.Bold = DefaultableBoolean.True
            summarysetting.Appearance.ForeColor = Color.Black
            summarysetting.Appearance.TextHAlign = HAlign.Right
            summarysetting.DisplayFormat = SummaryFormatString
            summarysetting.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            summarysetting.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
            summarysetting.Appearance.BackColor = Color.White

            summarysetting.Appearance.BorderColor = Color.Black


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Adds a named Sum summary for the share column of the ask grid. The format shows thousands
    ''' separators and up to six decimals, so 1500 shows as 1,500 and 2.5 as 2.5. This method has no
    ''' Try block, so an error here reaches the caller.
    ''' </summary>
    Private Sub BuildCurrencySummaryshares(name As String, col As UltraGridColumn)

        Dim summarysetting As Infragistics.Win.UltraWinGrid.SummarySettings = Me.UltraGrid2.DisplayLayout.Bands(0).Summaries.Add(name, Infragistics.Win.UltraWinGrid.SummaryType.Sum, col)
        summarysetting.SummaryPositionColumn = col
        summarysetting.SummaryPosition = SummaryPosition.Right
        summarysetting.Appearance.FontData.Bold = DefaultableBoolean.True
        summarysetting.Appearance.ForeColor = Color.Black
        summarysetting.Appearance.TextHAlign = HAlign.Right

        summarysetting.DisplayFormat = "{0:#,#0.######}"
        summarysetting.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        summarysetting.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        summarysetting.Appearance.BackColor = Color.White
        ' This overwrites the position column set above, so the total is drawn under column 3, not
        ' under col.
        summarysetting.SummaryPositionColumn = Me.UltraGrid2.DisplayLayout.Bands(0).Columns(3)
        summarysetting.Appearance.BorderColor = Color.Black

    End Sub
    ''' <summary>
    ''' Bid-grid counterpart of BuildCurrencySummaryASK, adding the same custom summary and
    ''' appearance to UltraGrid1.
    ''' </summary>
    Private Sub BuildCurrencySummaryBID(name As String, col As UltraGridColumn)


        Try
            Dim summarysetting As Infragistics.Win.UltraWinGrid.SummarySettings = Me.UltraGrid1.DisplayLayout.Bands(0).Summaries.Add(SummaryType.Sum, col)

            summarysetting.SummaryType = SummaryType.Custom
            summarysetting.CustomSummaryCalculator = New MyCustomSummarySettings


            summarysetting.SummaryPositionColumn = col
            summarysetting.SummaryPosition = SummaryPosition.Right
            summarysetting.Appearance.FontData.Bold = DefaultableBoolean.True
            summarysetting.Appearance.ForeColor = Color.Black
            summarysetting.Appearance.TextHAlign = HAlign.Right
            summarysetting.DisplayFormat = SummaryFormatString
            summarysetting.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            summarysetting.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
            summarysetting.Appearance.BackColor = Color.White

            summarysetting.Appearance.BorderColor = Color.Black
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Bid-grid counterpart of BuildCurrencySummaryshares. Here too the total ends up under column
    ''' 3 of UltraGrid1.
    ''' </summary>
    Private Sub BuildCurrencySummaryshares1(name As String, col As UltraGridColumn)

        Dim summarysetting As Infragistics.Win.UltraWinGrid.SummarySettings = Me.UltraGrid1.DisplayLayout.Bands(0).Summaries.Add(name, Infragistics.Win.UltraWinGrid.SummaryType.Sum, col)
        summarysetting.SummaryPositionColumn = col
        summarysetting.SummaryPosition = SummaryPosition.Right
        summarysetting.Appearance.FontData.Bold = DefaultableBoolean.True
        summarysetting.Appearance.ForeColor = Color.Black
        summarysetting.Appearance.TextHAlign = HAlign.Right

        summarysetting.DisplayFormat = "{0:#,#0.######}"
        summarysetting.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        summarysetting.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        summarysetting.Appearance.BackColor = Color.White
        summarysetting.SummaryPositionColumn = Me.UltraGrid1.DisplayLayout.Bands(0).Columns(3)
        summarysetting.Appearance.BorderColor = Color.Black

    End Sub
    ''' <summary>
    ''' Applies to the ask grid the same column layout, 20-high labels and selection rules as
    ''' UltraGrid1_InitializeLayout, then finishes with Fix4MultiSelect2.
    ''' </summary>
    Private Sub UltraGrid2_InitializeLayout(sender As System.Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid2.InitializeLayout
        Me.UltraGrid2.DisplayLayout.Bands(0).RowLayoutStyle =
            Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout

        Me.UltraGrid2.DisplayLayout.Bands(0).Override.AllowRowLayoutLabelSizing =
            Infragistics.Win.UltraWinGrid.RowLayoutSizing.Horizontal

        Dim layout As Infragistics.Win.UltraWinGrid.UltraGridLayout = e.Layout
        Dim override As Infragistics.Win.UltraWinGrid.UltraGridOverride = layout.Override


        layout.CaptionAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

        Dim column As Infragistics.Win.UltraWinGrid.UltraGridColumn

        For Each column In Me.UltraGrid2.DisplayLayout.Bands(0).Columns

            column.RowLayoutColumnInfo.MinimumLabelSize = New System.Drawing.Size(1, 1)

            Dim whc As Integer

            whc = 20

            column.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(column.Width, whc)
            column.RowLayoutColumnInfo.ActualLabelSize = New System.Drawing.Size(column.Width, whc)
        Next


        UltraGrid2.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.Select

        e.Layout.Override.SelectTypeCol = SelectType.None
        e.Layout.Override.SelectTypeRow = SelectType.Extended

        Me.Fix4MultiSelect2()

    End Sub
End Class
