' Runs the market-depth control's background timers, socket recovery and grid setup. The
' constructor starts three thread-pool timers: one every 5 seconds reconnects sockets that the
' Winsock Close and Error handlers queued in quDis2, one every 2 seconds processes the newest
' string on mystrs, and one every 2 seconds calls ResetCells then Calculate. Timer2 ticks start a
' thread running getMDPFromAPI, and they call Initlize again when both grids are empty while
' isStream is set. RunTimerH and RunTimerex start optional timers: the first sends a heartbeat
' each second while the socket is connected, the second auto-sizes columns until UltraGrid2 has
' rows. The remaining handlers lay out both grids, switch captions between Arabic and English, add
' column summaries and turn editor-button clicks in UltraGrid1 into order modify or cancel
' actions.
Option Compare Text
Imports System.ComponentModel
Namespace CYBENIX
Partial Public Class SuperMDP
    Inherits UserControl

    Private BidChtDT As New DataTable
    Private OfferChtDt As New DataTable
    Private FakeDT As System.Data.DataTable = New System.Data.DataTable()

    Private EmptyBidFlag As Boolean = False
    Private EmptyOfferFlag As Boolean = False
    ''' <summary>
    ''' Cleared by the Close and Error handlers; Timer2_Tick re-initializes empty grids only while
    ''' it is True.
    ''' </summary>
    Private isStream As Boolean = False
    Private BidDT As New BindingList(Of MD)
    Private BidDT2 As New BindingList(Of MD)
    Private OfferDT As New BindingList(Of MO)
    Private OfferDT2 As New BindingList(Of MO)
    Dim MktDpthDs As New DataSet
    Private First_Time As Boolean = True
    Private firstTime As Boolean = False
    Public MyordersReaded As Boolean = False

    Private transparent As New Infragistics.Win.Appearance() With {
     .AlphaLevel = 1
    }
    Private canAPP, UpApp, downApp As New Infragistics.Win.Appearance
    ''' <summary>
    ''' These keys are the exact strings UltraGrid1_MouseClick matches in its Select Case, so
    ''' renaming a key breaks that dispatch.
    ''' </summary>
    Private cancelButton As New Infragistics.Win.UltraWinEditors.EditorButton("Cancel")
    Private treeButton As New Infragistics.Win.UltraWinEditors.EditorButton("Down")

    Private findButton As New Infragistics.Win.UltraWinEditors.EditorButton("Up")

    Private cancelapp As New Infragistics.Win.Appearance With {
             .Image = My.Resources.vista_197
        }
    Private findapp As New Infragistics.Win.Appearance With {
             .Image = My.Resources.Up
        }

    Private treeapp As New Infragistics.Win.Appearance With {
             .Image = My.Resources.down
        }

#Region "Properties"

    ''' <summary>
    ''' TimerTask2 pops only the most recently pushed string and clears the rest, so this stack acts
    ''' as a latest-value slot rather than a queue.
    ''' </summary>
    Private mystrs As New System.Collections.Stack

    Private noOrderinBid As Boolean = False
    Private noOrdersinAsk As Boolean = False
    ''' <summary>
    ''' While True, TimerTask2 leaves mystrs untouched, so pending strings wait for a later tick.
    ''' </summary>
    Public isWorking As Boolean = False
    Dim inprocess As Boolean = False


#End Region

    Dim working As Boolean = False

    ''' <summary>
    ''' RunTimer starts its timers right after the designer controls exist, so every callback can
    ''' assume the grids have been created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        RunTimer()
    End Sub

    ''' <summary>
    ''' Disables row selection, fixes each header to the column width and 20 pixels high, centres
    ''' cell text vertically and sets a 9.5 point summary font; any exception is swallowed so the
    ''' layout event never fails.
    ''' </summary>
    Private Sub UltraGrid1_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        Try
            e.Layout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
            Me.UltraGrid1.CreationFilter = New RemoveSortIndicatorCreationFilter

            Me.UltraGrid1.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
            Me.UltraGrid1.DisplayLayout.Bands(0).Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.Both

            Dim headerHeight As Integer = 20
            Dim myb As Infragistics.Win.UltraWinGrid.UltraGridLayout
            Dim myov As Infragistics.Win.UltraWinGrid.UltraGridOverride
            Dim col As Infragistics.Win.UltraWinGrid.UltraGridColumn
            For Each col In UltraGrid1.DisplayLayout.Bands(0).Columns

                ' A 1x1 minimum lets users shrink headers freely, since AllowRowLayoutLabelSizing
                ' is Both.
                col.RowLayoutColumnInfo.MinimumLabelSize = New System.Drawing.Size(1, 1)
                col.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(col.Width, headerHeight)
                col.RowLayoutColumnInfo.ActualLabelSize = New System.Drawing.Size(col.Width, headerHeight)

                col.CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

            Next


            myb = e.Layout
            myov = myb.Override
            myb.CaptionAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

            Me.UltraGrid1.DisplayLayout.Bands(0).Override.MinRowHeight = 20

            Me.UltraGrid1.DisplayLayout.Override.SummaryValueAppearance.FontData.SizeInPoints = 9.5
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Runs once: after auto-sizing the Bid column for the first row it unhooks itself, so later
    ''' rows skip the resize.
    ''' </summary>
    Private Sub UltraGrid1_InitializeRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid1.InitializeRow
        Try
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Bid").PerformAutoResize()

            ' If PerformAutoResize throws, this removal is skipped and the handler tries again on
            ' the next row.
            RemoveHandler UltraGrid1.InitializeRow, AddressOf Me.UltraGrid1_InitializeRow
        Catch ex As Exception

        End Try
    End Sub


    Private Sub ChangeLanguage(ByVal lang2 As String)

        Try
            ' Option Compare Text makes this comparison case-insensitive, so "AR" also selects
            ' Arabic; any other value, including Nothing, takes the English branch.
            If lang2 = "ar" Then
                Me.RightToLeft = Windows.Forms.RightToLeft.Yes

                Me.UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "السعر"
                Me.UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                Me.UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"

                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "السعر"
                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"


            Else
                ' Only the English branch sets this label's text and direction; the Arabic branch
                ' leaves the label as it was.
                Me.UltraLabel1.Text = "Bid                                          Offer"

                Me.UltraLabel1.RightToLeft = Windows.Forms.RightToLeft.No
                Me.RightToLeft = Windows.Forms.RightToLeft.No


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
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If Me.Visible = False Then Exit Sub
        ' When both grids are empty while streaming, the subscription is rebuilt from mysym and
        ' myid before the next fetch.
        If UltraGrid1.Rows.Count = 0 And UltraGrid2.Rows.Count = 0 And isStream Then
            Initlize(mysym, myid)
        End If
        ' Every tick starts a new thread, so if getMDPFromAPI runs longer than the interval,
        ' several fetches can run at once.
        Dim t As New Threading.Thread(AddressOf getMDPFromAPI)
        t.Start()
    End Sub

    Private Sub Winsock1_onDisconnect()

        isStream = False
        UltraLabel1.Appearance.BackColor = Drawing.Color.Red
        RaiseEvent CnnectionIndicator(-1)
        ' The sleep blocks the calling thread for 2 seconds before the socket is closed and
        ' reconnected to Master.StreamServer and Master.StreamPort.
        System.Threading.Thread.Sleep(2000)
        Winsock1.Close()
        Winsock1.Connect(Master.StreamServer, Master.StreamPort)

    End Sub
    Private Sub Winsock1_Error1(ByVal sender As System.Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles Winsock1.Error
        isStream = False
        UltraLabel1.Appearance.BackColor = Drawing.Color.Red
        RaiseEvent CnnectionIndicator(-1)
        Console.WriteLine(" MDP Close , Restablish")
        ' The queue is locked because TimerTask dequeues from it on a thread-pool thread.
        SyncLock quDis2
            quDis2.Enqueue(sender)
        End SyncLock

    End Sub


    Public TimerOn As Boolean = False
    Private TimerItemH As System.Threading.Timer

    Public Sub TimerTaskH(ByVal StateObj As Object)
        ' Heartbeats go out only on a connected socket; in any other state the tick does nothing.
        If Winsock1.CtlState = MSWinsockLib.StateConstants.sckConnected Then
            SendData("<HeartBeat></HeartBeat>" & vbCrLf)

        End If
    End Sub

    Public Sub RunTimerH()
        ' The TimerOn guard turns repeated calls into no-ops, so at most one heartbeat timer is
        ' created here.
        If TimerOn Then Return
        TimerOn = True
        Dim stateObj As New Master.StateObjClass
        stateObj.TimerCanceled = False
        stateObj.SomeValue = 1
        Dim timerDelegate As New System.Threading.TimerCallback(AddressOf TimerTaskH)
        ' The first heartbeat fires 1 second after start, then once per second.
        Dim timerItem As New System.Threading.Timer _
           (timerDelegate, stateObj, 1000, 1000)

        stateObj.TimerReference = timerItem
        ' Keeping the timer in a field keeps it reachable, so it is not collected while it should
        ' keep running.
        TimerItemH = timerItem

    End Sub
    Private Sub Winsock1_onDisconnect(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Winsock1.CloseEvent
        isStream = False
        UltraLabel1.Appearance.BackColor = Drawing.Color.Red
        RaiseEvent CnnectionIndicator(-1)
        Console.WriteLine(" MDP Close , Restablish")
        ' The handler does not reconnect the socket itself. It queues the socket for TimerTask,
        ' which closes it and reconnects it on the UI thread.
        SyncLock quDis2
            quDis2.Enqueue(sender)
        End SyncLock

    End Sub


    Dim ConncectedForThisTicker As Boolean = False
    ''' <summary>
    ''' Runs on a thread-pool thread every 2 seconds; all exceptions from ProcessMessage are
    ''' swallowed, so a bad message is dropped without stopping the timer.
    ''' </summary>
    Public Sub TimerTask2(ByVal StateObj As Object)
        Try

            If isWorking = False Then

                If mystrs.Count > 0 Then
                    ' If "A", "B" and "C" were pushed in that order, Pop returns "C" and Clear
                    ' discards "A" and "B", so only the newest message is processed.
                    Dim myStr As String = mystrs.Pop
                    mystrs.Clear()

                    ProcessMessage(myStr)

                End If

            End If
        Catch ex As Exception

        End Try

    End Sub
    Public Sub TimerTask3(ByVal StateObj As Object)
        Try
            Try

                ' A hidden control skips the refresh, so no work is done while it is not shown.
                If Me.Visible = False Then
                    Exit Sub
                End If
                ' ResetCells always runs before Calculate within a tick.
                ResetCells()

                Calculate()

            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try

    End Sub

    Dim quDis2 As New Queue(Of AxMSWinsockLib.AxWinsock)
    Private TimerItemR1, TimerItemR2, TimerItemR3 As System.Threading.Timer

    ''' <summary>
    ''' Reconnects the sockets that the Error and Close handlers queued. myCount is taken once at
    ''' entry, so sockets queued during the loop wait for the next tick. Each reconnect is posted to
    ''' the UI thread, followed by a 2 second sleep, so n queued sockets hold this callback for about
    ''' 2n seconds.
    ''' </summary>
    Public Sub TimerTask(ByVal StateObj As Object)
        Try


            ' With GrpByOpt equal to 1 the whole reconnect pass is skipped, and queued sockets
            ' stay queued until a tick where it differs.
            If GrpByOpt = 1 Then Exit Sub
            Dim myCount As Integer
            SyncLock quDis2
                ' On an empty queue this gives -1, so the loop body never runs.
                myCount = quDis2.Count - 1
            End SyncLock
            ' Thread-pool timers can start a new callback while a slow one still runs; three
            ' queued sockets take about 6 seconds against a 5 second period, and the locked
            ' Dequeue still hands each socket to only one call.
            For t As Integer = 0 To myCount

                Dim s As AxMSWinsockLib.AxWinsock = Nothing
                SyncLock quDis2
                    ' The count is checked again because another callback may have emptied the
                    ' queue, and Dequeue on an empty Queue throws.
                    If quDis2.Count > 0 Then s = quDis2.Dequeue
                End SyncLock
                If s IsNot Nothing Then
                    Try
                        ' Invoke waits until the UI thread has closed the socket; a failure there
                        ' is swallowed, so Connect is still attempted.
                        Me.Invoke(New MethodInvoker(AddressOf s.Close))

                    Catch ex As Exception
                    End Try
                    Console.WriteLine(" Reconnecting  market depth  ")
                    ' BeginInvoke returns at once, so the 2 second sleep is what spaces the
                    ' connect attempts.
                    Me.BeginInvoke(New MethodInvoker(AddressOf s.Connect))
                    Threading.Thread.Sleep(2000)

                End If

            Next
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' TimerTask first fires after 5 seconds, TimerTask2 and TimerTask3 after 2 seconds, and each
    ''' repeats at that same interval; the two 2-second callbacks can run at the same time on
    ''' separate pool threads.
    ''' </summary>
    Public Sub RunTimer()
        Dim stateObj As New Master.StateObjClass
        stateObj.TimerCanceled = False
        stateObj.SomeValue = 1

        Dim stateObj2 As New Master.StateObjClass
        stateObj2.TimerCanceled = False
        stateObj2.SomeValue = 1

        Dim stateObj3 As New Master.StateObjClass
        stateObj3.TimerCanceled = False
        stateObj3.SomeValue = 1

        Dim timerDelegate As New System.Threading.TimerCallback(AddressOf TimerTask)
        Dim timerItem As New System.Threading.Timer _
           (timerDelegate, stateObj, 5000, 5000)
        stateObj.TimerReference = timerItem

        Dim timerDelegate2 As New System.Threading.TimerCallback(AddressOf TimerTask2)
        Dim timerItem2 As New System.Threading.Timer _
          (timerDelegate2, stateObj, 2000, 2000)
        stateObj2.TimerReference = timerItem2

        Dim timerDelegate3 As New System.Threading.TimerCallback(AddressOf TimerTask3)
        Dim timerItem3 As New System.Threading.Timer _
         (timerDelegate3, stateObj3, 2000, 2000)
        stateObj3.TimerReference = timerItem3
        ' Holding all three timers in fields keeps them reachable for the life of the control.
        TimerItemR1 = timerItem
        TimerItemR2 = timerItem2
        TimerItemR3 = timerItem3
    End Sub

    Private Sub Winsock1_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Winsock1.ConnectEvent

    End Sub

#Region "Async Timer Task"

    Private StateObjex As New Master.StateObjClass
    ''' <summary>
    ''' Re-posts itself to the UI thread, where InvokeRequired is False, then auto-sizes the Bid and
    ''' Ask columns and stops its timer once UltraGrid2 has at least two rows.
    ''' </summary>
    Public Sub TimerTaskEx(ByVal StateObj As Object)

        Try
            If Me.InvokeRequired Then
                ' The same callback delegate is reused for BeginInvoke, passing StateObj through
                ' unchanged.
                Me.BeginInvoke(New System.Threading.TimerCallback(AddressOf TimerTaskEx), StateObj)
                Exit Sub
            End If


            Try
                ' The check is "> 1", so a grid with a single row is not resized.
                If (Me.UltraGrid1.Rows.Count > 1) Then
                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Bid").PerformAutoResize()

                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Bid").RowLayoutColumnInfo.MinimumCellSize = New System.Drawing.Size(50, 20)
                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Shares").RowLayoutColumnInfo.MinimumCellSize = New System.Drawing.Size(120, 20)


                End If


            Catch ex As Exception

            End Try


            Try
                If (Me.UltraGrid2.Rows.Count > 1) Then

                    Me.UltraGrid2.DisplayLayout.Bands(0).Columns("Ask").PerformAutoResize()
                    Me.UltraGrid2.DisplayLayout.Bands(0).Columns("Ask").RowLayoutColumnInfo.MinimumCellSize = New System.Drawing.Size(50, 20)


                    ' Change(-1, -1) disables the timer, but only after UltraGrid2 has two or more
                    ' rows; the state of UltraGrid1 never stops it.
                    TimerItemex.Change(-1, -1)
                End If


            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The timer first fires after 2 seconds and repeats every 2 seconds until TimerTaskEx disables
    ''' it.
    ''' </summary>
    Public Sub RunTimerex()
        'Make valid settings on StateObj
        StateObjex.TimerCanceled = False
        StateObjex.SomeValue = 1

        TimerDelegateex = New System.Threading.TimerCallback(AddressOf TimerTaskEx)
        'Create Timer
        TimerItemex = New System.Threading.Timer _
           (TimerDelegateex, StateObjex, 2000, 2000)
        StateObjex.TimerReference = TimerItemex

    End Sub

#End Region


#Region "Summary"

    ''' <summary>
    ''' Adds a summary under col on UltraGrid2, calculated by MyCustomSummarySettings and shown with
    ''' two or three decimals; exceptions are swallowed.
    ''' </summary>
    Private Sub BuildCurrencySummaryask(ByVal name As String, ByVal col As Infragistics.Win.UltraWinGrid.UltraGridColumn)
        Try


            Dim solitaryScoreSummary As Infragistics.Win.UltraWinGrid.SummarySettings = Me.UltraGrid2.DisplayLayout.Bands(0).Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, col)


            ' The summary is added as Sum and then switched to Custom, so MyCustomSummarySettings
            ' computes the shown value.
            solitaryScoreSummary.SummaryType = Infragistics.Win.UltraWinGrid.SummaryType.Custom
            solitaryScoreSummary.CustomSummaryCalculator = New MyCustomSummarySettings

            solitaryScoreSummary.SummaryPositionColumn = col
            solitaryScoreSummary.SummaryPosition = Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn

            solitaryScoreSummary.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            solitaryScoreSummary.Appearance.ForeColor = Color.Black
            solitaryScoreSummary.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            ' For example, 1234.5 shows as "1,234.50" and 1234.5678 as "1,234.568".
            solitaryScoreSummary.DisplayFormat = "{0:#,##0.00#}"
            ' This later assignment overrides the Right alignment set above, so the value is
            ' centred.
            solitaryScoreSummary.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            solitaryScoreSummary.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
            solitaryScoreSummary.Appearance.BackColor = Color.White
            solitaryScoreSummary.Appearance.BorderColor = Color.Black
        Catch
        End Try


    End Sub

    ''' <summary>
    ''' Adds a named Sum summary for col on UltraGrid2; unlike the ask variants it has no Try, so
    ''' exceptions reach the caller.
    ''' </summary>
    Private Sub BuildCurrencySummaryshares(ByVal name As String, ByVal col As Infragistics.Win.UltraWinGrid.UltraGridColumn)

        Dim solitaryScoreSummary As Infragistics.Win.UltraWinGrid.SummarySettings = Me.UltraGrid2.DisplayLayout.Bands(0).Summaries.Add(name, Infragistics.Win.UltraWinGrid.SummaryType.Sum, col)


        solitaryScoreSummary.SummaryPositionColumn = col
        solitaryScoreSummary.SummaryPosition = Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn

        solitaryScoreSummary.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        solitaryScoreSummary.Appearance.ForeColor = Color.Black


        solitaryScoreSummary.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        ' Whole numbers with thousands separators, for example 1234567 shows as "1,234,567".
        solitaryScoreSummary.DisplayFormat = "{0:#,##0}"
        solitaryScoreSummary.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        solitaryScoreSummary.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        solitaryScoreSummary.Appearance.BackColor = Color.White
        ' This overrides the position set above, so the summary is drawn under the fourth column,
        ' Columns(3), whatever col is.
        solitaryScoreSummary.SummaryPositionColumn = Me.UltraGrid2.DisplayLayout.Bands(0).Columns(3)

        solitaryScoreSummary.Appearance.BorderColor = Color.Black


    End Sub
    ''' <summary>
    ''' Same as BuildCurrencySummaryask, but on UltraGrid1.
    ''' </summary>
    Private Sub BuildCurrencySummaryask2(ByVal name As String, ByVal col As Infragistics.Win.UltraWinGrid.UltraGridColumn)
        Try


            Dim solitaryScoreSummary As Infragistics.Win.UltraWinGrid.SummarySettings = Me.UltraGrid1.DisplayLayout.Bands(0).Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, col)
            solitaryScoreSummary.SummaryType = Infragistics.Win.UltraWinGrid.SummaryType.Custom
            solitaryScoreSummary.CustomSummaryCalculator = New MyCustomSummarySettings

            solitaryScoreSummary.SummaryPositionColumn = col
            solitaryScoreSummary.SummaryPosition = Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn

            solitaryScoreSummary.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            solitaryScoreSummary.Appearance.ForeColor = Color.Black
            solitaryScoreSummary.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
            solitaryScoreSummary.DisplayFormat = "{0:#,##0.00#}"
            solitaryScoreSummary.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            solitaryScoreSummary.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
            solitaryScoreSummary.Appearance.BackColor = Color.White
            solitaryScoreSummary.Appearance.BorderColor = Color.Black
        Catch
        End Try

    End Sub


    ''' <summary>
    ''' Same as BuildCurrencySummaryshares, but on UltraGrid1, with the summary again placed under
    ''' Columns(3).
    ''' </summary>
    Private Sub BuildCurrencySummaryshares1(ByVal name As String, ByVal col As Infragistics.Win.UltraWinGrid.UltraGridColumn)

        Dim solitaryScoreSummary As Infragistics.Win.UltraWinGrid.SummarySettings = Me.UltraGrid1.DisplayLayout.Bands(0).Summaries.Add(name, Infragistics.Win.UltraWinGrid.SummaryType.Sum, col)


        solitaryScoreSummary.SummaryPositionColumn = col
        solitaryScoreSummary.SummaryPosition = Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn

        solitaryScoreSummary.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        solitaryScoreSummary.Appearance.ForeColor = Color.Black


        solitaryScoreSummary.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        solitaryScoreSummary.DisplayFormat = "{0:#,##0}"
        solitaryScoreSummary.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        solitaryScoreSummary.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
        solitaryScoreSummary.Appearance.BackColor = Color.White
        solitaryScoreSummary.SummaryPositionColumn = Me.UltraGrid1.DisplayLayout.Bands(0).Columns(3)

        solitaryScoreSummary.Appearance.BorderColor = Color.Black


    End Sub

#End Region

    ''' <summary>
    ''' Same layout as UltraGrid1_InitializeLayout, except the summary font is 10 points instead of
    ''' 9.5.
    ''' </summary>
    Private Sub UltraGrid2_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid2.InitializeLayout
        Try


            e.Layout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
            Me.UltraGrid2.CreationFilter = New RemoveSortIndicatorCreationFilter

            Me.UltraGrid2.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
            Me.UltraGrid2.DisplayLayout.Bands(0).Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.Both

            Dim headerHeight As Integer = 20
            Dim myb As Infragistics.Win.UltraWinGrid.UltraGridLayout
            Dim myov As Infragistics.Win.UltraWinGrid.UltraGridOverride
            Dim col As Infragistics.Win.UltraWinGrid.UltraGridColumn
            For Each col In UltraGrid2.DisplayLayout.Bands(0).Columns

                col.RowLayoutColumnInfo.MinimumLabelSize = New System.Drawing.Size(1, 1)
                col.RowLayoutColumnInfo.PreferredLabelSize = New System.Drawing.Size(col.Width, headerHeight)
                col.RowLayoutColumnInfo.ActualLabelSize = New System.Drawing.Size(col.Width, headerHeight)

                col.CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

            Next


            myb = e.Layout
            myov = myb.Override
            myb.CaptionAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

            Me.UltraGrid2.DisplayLayout.Bands(0).Override.MinRowHeight = 20

            Me.UltraGrid2.DisplayLayout.Override.SummaryValueAppearance.FontData.SizeInPoints = 10

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Maps a click on an Up, Down or Cancel editor button in UltraGrid1 to a price modification or
    ''' to the modify-all-orders dialog.
    ''' </summary>
    Private Sub UltraGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles UltraGrid1.MouseClick
        Try
            Dim thePoint As New Point(e.X, e.Y)
            Dim uie As Infragistics.Win.UIElement = CType(sender, Infragistics.Win.UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(thePoint)
            ' GetContext returns Nothing when the point is not on an editor button; the next line
            ' then throws and the Catch ends the click with no action.
            Dim editorButton As Infragistics.Win.UltraWinEditors.EditorButton = CType(uie.GetContext(GetType(Infragistics.Win.UltraWinEditors.EditorButton)), Infragistics.Win.UltraWinEditors.EditorButton)
            Dim Key As String = editorButton.Key
            Select Case Key
                Case "Up"

                    ' The Tag holds "rowIndex@orders": the part before "@" is the row and the part
                    ' after is passed on as the orders value.
                    Dim hhild As String = editorButton.Tag.ToString
                    Dim m1 As String() = hhild.Split(New Char() {"@"c})
                    Dim myrowindex As String = m1(0)
                    Dim myorders As String = m1(1)
                    ' With Tag "4@X", Up reads the price in cell 0 of row 3 and calls
                    ' CallModifyOrder with that price and "X"; on row 0 the index is -1, Rows(-1)
                    ' throws, and the click does nothing.
                    Dim newindex As Integer = CInt(myrowindex) - 1
                    Dim tempPrice As String = UltraGrid1.Rows(newindex).Cells(0).Value
                    CallModifyOrder(tempPrice, myorders)
                Case "Down"
                    Dim hhild As String = editorButton.Tag.ToString
                    Dim m1 As String() = hhild.Split(New Char() {"@"c})
                    Dim myrowindex As String = m1(0)
                    Dim myorders As String = m1(1)
                    ' With Tag "4@X", Down takes the price from row 5; on the last row the index
                    ' is past the end, and the Catch swallows the error.
                    Dim newindex As Integer = CInt(myrowindex) + 1
                    Dim tempPrice As String = UltraGrid1.Rows(newindex).Cells(0).Value
                    CallModifyOrder(tempPrice, myorders)

                Case "Cancel"
                    Dim hhild As String = editorButton.Tag.ToString
                    Dim m1 As String() = hhild.Split(New Char() {"@"c})
                    Dim myrowindex As String = m1(0)
                    Dim myorders As String = m1(1)
                    ' Cancel reads the price from the clicked row itself, with no offset.
                    Dim newindex As Integer = CInt(myrowindex)

                    Dim tempPrice As String = UltraGrid1.Rows(newindex).Cells(0).Value

                    ' The dialog is modal, so this handler blocks until it closes; it receives the
                    ' account, the orders string and the row's price.
                    Dim f = New frmModifyAllOrders(2)
                    f.TopMost = True
                    f.myaccount = myaccount
                    f.myorders = myorders
                    f.mynprice = tempPrice
                    f.ShowDialog()

            End Select
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
