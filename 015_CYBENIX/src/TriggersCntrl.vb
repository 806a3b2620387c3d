' Shows the user's conditional orders or price alerts in an Infragistics grid and keeps a live
' last price next to each one. Master raises list events, and either CatchTriggersData or
' CatchAlertsData rebinds them into the grid, depending on the instance name the control carries.
' Those methods also subscribe and unsubscribe per-ticker price feeds so the feed follows the
' tickers on screen. Watchlist ticks arrive through ExtraWL and are marshalled to the UI thread,
' where ActionProcessRow writes them into the Last column, colours rises and falls, and queues
' each coloured cell in Q. A self-rearming one-second timer drives thrdTimer, which every second
' tick clears colours older than 0.75 s. Option Compare Text makes the file's string comparisons,
' such as the instance-name checks, ignore case.
Option Compare Text
Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio

Namespace CYBENIX
''' <summary>
''' One class serves two placed instances. "TriggersCntrl1" reacts only to order lists and
''' "TriggALRTCntrl" reacts only to alert lists. Each instance has its own caches, so fields such as
''' OrderTickers and TOrderLast describe only that instance's grid.
''' </summary>
Public Class TriggersCntrl
    ''' <summary>
    ''' Delegate types used with Control.Invoke to re-enter CatchTriggersData and CatchAlertsData on
    ''' the grid's UI thread when Master raises its events from another thread.
    ''' </summary>
    Private Delegate Sub dlgTO(ByVal TList As BindingList(Of Triggers))
    Private Delegate Sub dlgTA(ByVal TList As BindingList(Of Triggers))
    ''' <summary>
    ''' One-shot timer created in Load. RunEverySec re-arms it after each tick, so ticks never
    ''' overlap and the one-second gap counts from the end of the previous tick.
    ''' </summary>
    Private RunEverySecTimer As Threading.Timer = Nothing

    ''' <summary>
    ''' Filled by CatchAlertsData with the ticker ids of the last alert list, keyed and valued by
    ''' the same id.
    ''' </summary>
    Dim AlertTickers As New Hashtable
    ''' <summary>
    ''' Ticker ids present in the most recently bound list. ActionProcessRow drops any price update
    ''' whose ticker is not a key here.
    ''' </summary>
    Dim OrderTickers As New Hashtable
    ''' <summary>
    ''' Cache of ticker id to last shown price string. It survives grid rebinds, so a rebound row
    ''' can show a price before the next tick arrives. It also acts as the record of which tickers
    ''' were subscribed, for the unsubscribe step.
    ''' </summary>
    Dim TOrderLast As New Hashtable
    Dim TAlertLast As New Hashtable
    ''' <summary>
    ''' Flat copy of one watchlist update. ExtraWL fills it and ActionProcessRow consumes it on the
    ''' UI thread. Only cPrice and TickerId are read afterwards.
    ''' </summary>
    Public Structure RowData
        Public symbol As String
        Public SymbolAlias As String
        Public desc As String
        Public pClose As String
        Public High As String
        Public Low As String
        Public Bid As String
        Public BidVol As String
        Public Offer As String
        Public OfferVol As String
        Public cPrice As String
        Public Trades As String
        Public Percent As String
        Public mVolume As String
        Public mValue As String
        Public vChange As String
        Public TickerId As String
        Public AvgPrice As String
        Public Shares As String
        Public avgCost As String
    End Structure
    ''' <summary>
    ''' Ticker ids from the current rebind that have no cached price and so need a feed
    ''' subscription. The field is shared between calls and is emptied at the end of each rebind.
    ''' </summary>
    Dim ToAddList As New List(Of Integer)

    Public Delegate Sub AfterCellUpdate(sender As Object, e As CellEventArgs)

    ''' <summary>
    ''' Detaches the Master and connection-manager handlers so those long-lived publishers stop
    ''' calling into a disposed control.
    ''' </summary>
    Private Sub TriggersCntrl_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
        RemoveHandler Master.TriggersOrdrsData, AddressOf CatchTriggersData
        RemoveHandler Master.TriggersAlrtsData, AddressOf CatchAlertsData
        RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
    End Sub
    ''' <summary>
    ''' Pushes an empty list through both handlers; only the one matching this instance's name acts.
    ''' In the orders instance this also unsubscribes every cached ticker, because none of them is
    ''' in the empty list. The alerts handler skips its subscription block when the grid ends up
    ''' with no rows.
    ''' </summary>
    Public Sub ClearAcc()
        Dim tbinding As New BindingList(Of Triggers)
        CatchAlertsData(tbinding)
        CatchTriggersData(tbinding)
    End Sub
    ''' <summary>
    ''' Wires the control to Master on load, hides columns the alert view does not use, starts the
    ''' refresh timer and formats several columns. Each formatting block has its own Try, so a
    ''' missing column skips only that block.
    ''' </summary>
    Private Sub Ultragrid1_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.DesignMode Then
            Exit Sub
        End If
        ' Applies the colour and font template before the handlers are attached, so the first
        ' bound list is already styled.
        ReflictTemplateView()
        Try
            ' Removing before adding keeps exactly one subscription per event even if Load runs
            ' more than once for the same control.
            RemoveHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
            RemoveHandler Master.TriggersOrdrsData, AddressOf CatchTriggersData
            RemoveHandler Master.TriggersAlrtsData, AddressOf CatchAlertsData
            RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
            AddHandler Master.ReflictTemplateToMO, AddressOf ReflictTemplateView
            AddHandler Master.TriggersOrdrsData, AddressOf CatchTriggersData
            AddHandler Master.TriggersAlrtsData, AddressOf CatchAlertsData
            AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
            ' The alerts instance hides the order-only columns. The name is compared without
            ' regard to case because of Option Compare Text.
            If Me.Name = "TriggALRTCntrl" Then
                TriggersGrid.DisplayLayout.Bands(0).Columns("LimitAmount").Hidden = True
                TriggersGrid.DisplayLayout.Bands(0).Columns("Quantity").Hidden = True
                TriggersGrid.DisplayLayout.Bands(0).Columns("CustodianId").Hidden = True
                TriggersGrid.DisplayLayout.Bands(0).Columns("TradeType").Hidden = True
            End If
            ' Wrapped on its own so a list type without a SubUserID column does not abort the rest
            ' of Load.
            Try
                TriggersGrid.DisplayLayout.Bands(0).Columns("SubUserID").Hidden = True
            Catch ex As Exception

            End Try
            ' First tick 1.1 s after load, with period Infinite. RunEverySec turns this into a
            ' repeating one-second cycle.
            RunEverySecTimer = New Threading.Timer(New Threading.TimerCallback(AddressOf RunEverySec), Nothing, 1100, System.Threading.Timeout.Infinite)

            EditTriggerToolStripMenuItem.Visible = False
        Catch ex As Exception

        End Try
        ' The check-box column is pinned to the first visible position and kept narrow, with a
        ' blank header caption because the header shows a check box instead.
        Try
            TriggersGrid.DisplayLayout.Bands(0).Columns("chk").MinWidth = 23
            TriggersGrid.DisplayLayout.Bands(0).Columns("chk").Width = 25
            TriggersGrid.DisplayLayout.Bands(0).Columns("chk").CellAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            TriggersGrid.DisplayLayout.Bands(0).Columns("chk").Header.Caption = ""
            TriggersGrid.DisplayLayout.Bands(0).Columns("chk").Header.VisiblePosition = 0
            TriggersGrid.DisplayLayout.Bands(0).Columns("chk").Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        Catch ex As Exception
        End Try
        Try
            TriggersGrid.DisplayLayout.Bands(0).Columns("CreationDate").Hidden = True
            TriggersGrid.DisplayLayout.Bands(0).Columns("CreationDate").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            TriggersGrid.DisplayLayout.Bands(0).Columns("CreationDate").CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

            TriggersGrid.DisplayLayout.Bands(0).Columns("CreationDate").Header.Caption = "Creation Date"
            TriggersGrid.DisplayLayout.Bands(0).Columns("CreationDate").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
            TriggersGrid.DisplayLayout.Bands(0).Columns("CreationDate").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            TriggersGrid.DisplayLayout.Bands(0).Columns("CreationDate").Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

            TriggersGrid.DisplayLayout.Bands(0).Columns("Notes").Hidden = True
            TriggersGrid.DisplayLayout.Bands(0).Columns("Notes").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            TriggersGrid.DisplayLayout.Bands(0).Columns("Notes").CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

            TriggersGrid.DisplayLayout.Bands(0).Columns("Notes").Header.Caption = "Notes"
            TriggersGrid.DisplayLayout.Bands(0).Columns("Notes").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
            TriggersGrid.DisplayLayout.Bands(0).Columns("Notes").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            TriggersGrid.DisplayLayout.Bands(0).Columns("Notes").Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

        Catch ex As Exception
        End Try

        Try
            TriggersGrid.DisplayLayout.Bands(0).Columns("OrderId").Hidden = True
            TriggersGrid.DisplayLayout.Bands(0).Columns("OrderId").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            TriggersGrid.DisplayLayout.Bands(0).Columns("OrderId").CellAppearance.TextVAlign = Infragistics.Win.VAlign.Middle

            TriggersGrid.DisplayLayout.Bands(0).Columns("OrderId").Header.Caption = "Ref. OrderID"
            TriggersGrid.DisplayLayout.Bands(0).Columns("OrderId").Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Middle
            TriggersGrid.DisplayLayout.Bands(0).Columns("OrderId").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            TriggersGrid.DisplayLayout.Bands(0).Columns("OrderId").Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Rebinds the orders grid to a fresh list while keeping what the user sees. It captures the
    ''' selection, scroll position, ticked serials and current Last prices, binds the new list, and
    ''' puts those back. It also reconciles price-feed subscriptions with the tickers now listed.
    ''' </summary>
    Public Sub CatchTriggersData(ByVal TList As BindingList(Of Triggers))
        If TriggersGrid.IsDisposed Then Exit Sub
        ' Master raises the same event for every instance; only the orders instance acts on it.
        If Me.Name = "TriggersCntrl1" Then
            ' Invoke blocks the calling thread until the UI thread has run the rebind, so the
            ' caller's list is not swapped out mid-bind.
            If Me.TriggersGrid.InvokeRequired Then
                Me.TriggersGrid.Invoke(New dlgTO(AddressOf CatchTriggersData), New Object() {TList})
            Else
                Try
                    Dim selectedindex As Integer = 0
                    If TriggersGrid.Selected.Rows.Count > 0 Then
                        selectedindex = TriggersGrid.Selected.Rows(0).Index
                    End If
                    ' Held as Object and compared late-bound against the new row count below.
                    Dim rowscrollIndex As Object = TriggersGrid.ActiveRowScrollRegion.ScrollPosition

                    ' Tick marks live only in grid cells, so they are saved by SerialNumber and
                    ' reapplied after the rebind replaces every row.
                    Dim AllCheckedSerials As New List(Of String)
                    Try
                        For Each rw As UltraGridRow In TriggersGrid.Rows
                            If CBool(rw.Cells("Chk").Value) = True Then
                                AllCheckedSerials.Add(rw.Cells("SerialNumber").Value.ToString)
                            End If

                        Next
                    Catch ex As Exception

                    End Try
                    ' Delete handlers lock the same grid object, so a rebind and a delete prompt
                    ' cannot interleave on it.
                    SyncLock TriggersGrid
                        TriggersGrid.BeginUpdate()
                        TriggersGrid.SuspendLayout()
                        TriggersGrid.SuspendRowSynchronization()
                        Try
                        Dim I As Integer = 0
                        ' Snapshots each row's non-blank Last into TOrderLast by ticker id.
                        ' Removing and re-adding replaces the old value. When several rows share a
                        ' ticker, the last one wins.
                        If TriggersGrid.Rows.Count > 0 Then
                            For I = 0 To TriggersGrid.Rows.Count - 1
                                Dim tickerid As Integer = CInt(TriggersGrid.Rows.Item(I).Cells("TickerID").Value)
                                Dim StrLast As String = TriggersGrid.Rows.Item(I).Cells("Last").Value
                                If Not IsNothing(StrLast) AndAlso StrLast <> "" AndAlso StrLast <> " " Then
                                    If TOrderLast.ContainsKey(tickerid) Then
                                        TOrderLast.Remove(tickerid)
                                        TOrderLast.Add(tickerid, StrLast)
                                    Else
                                        TOrderLast.Add(tickerid, StrLast)
                                    End If
                                End If
                            Next
                        End If
                        ' Setting DataSource discards the old rows, which is why everything shown
                        ' to the user was captured first.
                        TriggersGrid.DataSource = TList
                        ' For each new row, the cached price is copied in; a ticker with no cache
                        ' entry is queued for subscription. ExistingList collects the distinct
                        ' tickers of the new list for the unsubscribe pass.
                        If TList IsNot Nothing Then
                            I = 0
                            Dim ExistingList As New List(Of Integer)
                            While I <= TriggersGrid.Rows.Count - 1

                                Dim tickerid As Integer = CInt(TriggersGrid.Rows.Item(I).Cells("TickerID").Value)
                                If Not ExistingList.Contains(tickerid) Then
                                    ExistingList.Add(tickerid)
                                End If
                                If TOrderLast.ContainsKey(tickerid) Then
                                    TriggersGrid.Rows.Item(I).Cells("Last").Value = TOrderLast(tickerid)
                                Else
                                    If Not ToAddList.Contains(tickerid) Then
                                        ToAddList.Add(tickerid)
                                    End If
                                End If

                                I = I + 1
                            End While
                            ' Rebuilt from the full list under lock, one key per distinct ticker.
                            ' The Contains test stops Hashtable.Add from throwing when two
                            ' triggers share a ticker.
                            SyncLock OrderTickers
                                OrderTickers.Clear()
                                For Each tr As Triggers In TList
                                    If Not OrderTickers.Contains(tr.TickerId) Then
                                        OrderTickers.Add(tr.TickerId, tr.TickerId)
                                    End If
                                Next
                            End SyncLock
                            ' Subscribes each uncached ticker as "symbol@market" through the
                            ' connection manager. Each call is followed by a one-second pause with
                            ' message pumping, so three new tickers hold this rebind for about
                            ' three seconds.
                            For Each a As Integer In ToAddList
                                Master.objfrmConnectionManager.AddFlySymbol(Master.TIDVSSymbol(a) & "@" & Master.TidVsMKT(a))
                                Thread.Sleep(1000)
                                Application.DoEvents()
                            Next
                            If ToAddList.Count > 0 Then
                                Dim strf As String = ","
                                Dim strn As String = ""
                                For Each a As Integer In ExistingList
                                    strn = strn & strf & a.ToString
                                    strf = ","
                                Next
                            End If
                            ' Tickers cached but absent from the new list are unsubscribed. Their
                            ' ids are collected first because removing Hashtable keys while
                            ' enumerating Keys would throw.
                            Dim ToRemoveList As New List(Of Integer)
                            For Each a As Integer In TOrderLast.Keys

                                If Not ExistingList.Contains(a) Then
                                    Master.objfrmConnectionManager.RemoveFlySymbol(Master.TIDVSSymbol(a) & "@" & Master.TidVsMKT(a))
                                    ToRemoveList.Add(a)
                                End If
                            Next
                            For Each ta As Integer In ToRemoveList
                                If TOrderLast.ContainsKey(ta) Then
                                    TOrderLast.Remove(ta)
                                End If
                            Next
                            ToRemoveList.Clear()
                            ToAddList.Clear()
                            ExistingList.Clear()
                        End If
                        ' Reticks rows whose serial was ticked before the rebind. Each change
                        ' raises AfterCellUpdate, which reapplies the ticked-row colours.
                        Try
                            For Each rw As UltraGridRow In TriggersGrid.Rows
                                If AllCheckedSerials.Contains(rw.Cells("SerialNumber").Value.ToString) Then
                                    rw.Cells("Chk").Value = True
                                End If

                            Next
                        Catch ex As Exception

                        End Try

                        ' Re-applies scroll settings after binding.
                        FixScrolling()

                        ' The old selection index is reused only if it still exists. For example,
                        ' index 5 with three new rows selects nothing.
                        If TriggersGrid.Rows.Count > 0 And selectedindex <= TriggersGrid.Rows.Count - 1 Then
                            TriggersGrid.Rows(selectedindex).Selected = True
                            TriggersGrid.Rows(selectedindex).Activated = True
                        End If
                        If (TriggersGrid.Rows.Count > 0) And (rowscrollIndex <= TriggersGrid.Rows.Count - 1) Then
                            TriggersGrid.ActiveRowScrollRegion.ScrollPosition = rowscrollIndex
                        End If
                        Finally
                        TriggersGrid.ResumeLayout()
                        TriggersGrid.ResumeRowSynchronization()
                        TriggersGrid.EndUpdate()
                        End Try
                    End SyncLock

                Catch ex As Exception

                End Try
            End If
        End If
    End Sub
    Private Sub AddToFlyingSymbols(ByVal ToAddList As List(Of Integer))
    End Sub
    ''' <summary>
    ''' Alert counterpart of CatchTriggersData, acting only in the "TriggALRTCntrl" instance. It
    ''' follows the same capture, rebind, restore and subscribe sequence, but it does not preserve
    ''' tick marks. It resumes painting before restoring the selection and records the alert ticker
    ''' ids in AlertTickers.
    ''' </summary>
    Public Sub CatchAlertsData(ByVal TList As BindingList(Of Triggers))
        If TriggersGrid.IsDisposed Then Exit Sub
        ' Only the alerts instance handles this event; the orders instance ignores it.
        If Me.Name = "TriggALRTCntrl" Then
            If Me.TriggersGrid.InvokeRequired Then
                Me.TriggersGrid.Invoke(New dlgTA(AddressOf CatchAlertsData), New Object() {TList})
            Else
                Try
                    Dim selectedindex As Integer = 0
                    If TriggersGrid.Selected.Rows.Count > 0 Then
                        selectedindex = TriggersGrid.Selected.Rows(0).Index
                    End If
                    Dim rowscrollIndex As Object = TriggersGrid.ActiveRowScrollRegion.ScrollPosition
                    SyncLock TriggersGrid
                        TriggersGrid.BeginUpdate()
                        TriggersGrid.SuspendLayout()
                        TriggersGrid.SuspendRowSynchronization()
                        Dim I As Integer = 0
                        If TriggersGrid.Rows.Count > 0 Then
                            For I = 0 To TriggersGrid.Rows.Count - 1
                                Dim tickerid As Integer = CInt(TriggersGrid.Rows.Item(I).Cells("TickerID").Value)
                                Dim StrLast As String = TriggersGrid.Rows.Item(I).Cells("Last").Value
                                If StrLast <> "" Or StrLast <> " " Or Not IsNothing(StrLast) Then
                                    If TOrderLast.ContainsKey(tickerid) Then
                                        TOrderLast.Remove(tickerid)
                                        TOrderLast.Add(tickerid, StrLast)
                                    Else
                                        TOrderLast.Add(tickerid, StrLast)
                                    End If
                                End If
                            Next
                        End If
                        ' Rebinding discards the old rows; Last values were cached just above.
                        TriggersGrid.DataSource = TList
                        ' This block runs only when the new list produced rows. With an empty list
                        ' the cache and subscriptions are left as they were.
                        If TriggersGrid.Rows.Count > 0 Then
                            I = 0
                            Dim ExistingList As New List(Of Integer)
                            Try
                                ' OrderTickers is filled from the alert list here, since
                                ' ActionProcessRow uses it as the filter in whichever instance it
                                ' runs.
                                SyncLock OrderTickers
                                    OrderTickers.Clear()
                                    For Each tr As Triggers In TList
                                        If Not OrderTickers.Contains(tr.TickerId) Then
                                            OrderTickers.Add(tr.TickerId, tr.TickerId)
                                        End If
                                    Next
                                End SyncLock


                            Catch ex As Exception

                            End Try

                            While I <= TriggersGrid.Rows.Count - 1

                                Dim tickerid As Integer = CInt(TriggersGrid.Rows.Item(I).Cells("TickerID").Value)
                                If Not ExistingList.Contains(tickerid) Then
                                    ExistingList.Add(tickerid)
                                End If
                                If TOrderLast.ContainsKey(tickerid) Then
                                    TriggersGrid.Rows.Item(I).Cells("Last").Value = TOrderLast(tickerid)
                                Else
                                    If Not ToAddList.Contains(tickerid) Then
                                        ToAddList.Add(tickerid)
                                    End If
                                End If

                                I = I + 1
                            End While
                            ' One subscription per uncached ticker, each followed by a one-second
                            ' pause that keeps the UI responsive through DoEvents.
                            For Each a As Integer In ToAddList
                                Master.objfrmConnectionManager.AddFlySymbol(Master.TIDVSSymbol(a) & "@" & Master.TidVsMKT(a))
                                Thread.Sleep(1000)
                                Application.DoEvents()
                            Next
                            Dim strf As String = ","
                            Dim strn As String = ""
                            If ToAddList.Count > 0 Then
                                For Each a As Integer In ExistingList
                                    strn = strn & strf & a.ToString
                                    strf = ","
                                Next
                            End If
                            ' Ids are collected in Listr and deleted after enumeration, because
                            ' the Hashtable cannot change while its Keys are being enumerated.
                            Dim Listr As New List(Of Integer)
                            For Each a As Integer In TOrderLast.Keys

                                If Not ExistingList.Contains(a) Then
                                    Master.objfrmConnectionManager.RemoveFlySymbol(Master.TIDVSSymbol(a) & "@" & Master.TidVsMKT(a))
                                    Listr.Add(a)
                                End If

                            Next
                            For Each ta As Integer In Listr
                                If TOrderLast.ContainsKey(ta) Then
                                    TOrderLast.Remove(ta)
                                End If
                            Next
                            Listr.Clear()
                            ToAddList.Clear()
                            ExistingList.Clear()

                        End If


                        ' Unlike the orders path, painting resumes before the selection is
                        ' restored, and there is no Finally around it.
                        FixScrolling()
                        TriggersGrid.ResumeLayout()
                        TriggersGrid.ResumeRowSynchronization()
                        TriggersGrid.EndUpdate()
                        If TriggersGrid.Rows.Count > 0 And selectedindex <= TriggersGrid.Rows.Count - 1 Then
                            TriggersGrid.Rows(selectedindex).Selected = True
                            TriggersGrid.Rows(selectedindex).Activated = True
                        End If
                        If (TriggersGrid.Rows.Count > 0) And (rowscrollIndex <= TriggersGrid.Rows.Count - 1) Then
                            TriggersGrid.ActiveRowScrollRegion.ScrollPosition = rowscrollIndex
                        End If
                    End SyncLock
                    ' Records the ids of the alert list just bound.
                    SyncLock AlertTickers
                        AlertTickers.Clear()
                        For Each tr As Triggers In TList
                            AlertTickers.Add(tr.TickerId, tr.TickerId)
                        Next
                    End SyncLock
                Catch ex As Exception

                End Try
            End If

        End If
    End Sub
    ''' <summary>
    ''' Handler for the connection manager's WatchlistData event, which can be raised on a non-UI
    ''' thread. It copies the fields that matter into a RowData and queues ActionProcessRow on the
    ''' UI thread; the remaining parameters are ignored.
    ''' </summary>
    Public Sub ExtraWL(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, _
                       ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, _
                       ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal shares As String, ByVal avgcost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
        ' A Structure, so the value handed to BeginInvoke is a copy, independent of later calls.
        Dim row As RowData = Nothing
        row.avgCost = avgcost
        row.AvgPrice = AvgPrice
        row.Bid = Bid
        row.BidVol = BidVol
        row.cPrice = cPrice
        row.desc = strDesc
        row.High = High
        row.Low = Low
        row.mValue = mValue
        row.mVolume = mVolume
        row.Offer = Offer
        row.OfferVol = OfferVol
        row.pClose = pClose
        row.Percent = Percent
        row.Shares = shares
        row.symbol = strSymbol
        row.SymbolAlias = strSymbolAlias
        row.TickerId = CStr(TickerID)
        row.Trades = Trades
        row.vChange = CStr(vChange)

        Try
            ' BeginInvoke returns at once, so the feed thread is not held up by grid work. It
            ' throws if the control's handle is gone, which the empty Catch absorbs.
            Me.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), New Object() {row})
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies one price update on the UI thread. Every row with the same ticker gets the new Last.
    ''' If the old Last is present, the cell is coloured up or down and queued so Reset_All_Tick can
    ''' clear the colour later.
    ''' </summary>
    Public Sub ActionProcessRow(Rw As RowData)
        Try
            ' Updates for tickers not in the current list are dropped before the grid is scanned.
            If OrderTickers.Contains(Rw.TickerId) = False Then
                Exit Sub
            End If
            Dim i As Int32 = 0
            i = 0
            While i <= TriggersGrid.Rows.Count - 1
                ' Several triggers can share a ticker, so the scan continues past the first match.
                If TriggersGrid.Rows.Item(i).Cells("TickerId").Value = Rw.TickerId Then
                    Dim row As UltraGridRow = TriggersGrid.Rows.Item(i)
                    If (row.Cells("Last").Value IsNot Nothing) Then

                        ' Thousands separators are stripped before Val. For example, old
                        ' "1,234.50" against new "1,240" gives 1234.5 < 1240, so the cell takes
                        ' the up colour. Equal prices change nothing and queue nothing.
                        If Val(Rw.cPrice.ToString.Replace(",", "")) > Val((row.Cells("Last").Value).ToString.Replace(",", "")) Then
                            row.Cells("Last").Appearance.BackColor = Master.WLtemplateDefault.PBlinkingUpBackColor
                            SetValue(i, row.Cells("Last").Column.Index)
                        ElseIf Val(Rw.cPrice.ToString.Replace(",", "")) < Val((row.Cells("Last").Value).ToString.Replace(",", "")) Then
                            row.Cells("Last").Appearance.BackColor = Master.WLtemplateDefault.PBlinkingDownBackColor
                            SetValue(i, row.Cells("Last").Column.Index)
                        End If

                    End If
                    ' Writes the new price unless it is empty or a single space; a non-blank "0"
                    ' is still written.
                    If (Val(Rw.cPrice) <> 0 Or (Rw.cPrice <> "" And Rw.cPrice <> " ")) Then
                        row.Cells("Last").Value = Rw.cPrice
                    End If
                    row = Nothing
                End If
                i = i + 1
            End While

        Catch ex As Exception
            Master.Logger("Process  Row  in  Triggers Control ", DateAndTime.Now, ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Queues a "seconds,row,column" record for a coloured cell. Seconds come from
    ''' DateAndTime.Timer, counted since midnight.
    ''' </summary>
    Public Sub SetValue(ByVal r_id As Integer, ByVal c_id As Integer)
        On Error Resume Next
        ' Commas in the time are turned into points so a decimal-comma culture cannot add a
        ' separator. For example, 45012,5 at row 3, column 7 becomes "45012.5,3,7", which Val
        ' later reads back as 45012.5.
        Dim S As String = DateAndTime.Timer.ToString.Replace(",", ".") & "," & Format(r_id, "") & "," & Format(c_id, "")
        Q.Enqueue(S)
    End Sub
    ''' <summary>
    ''' Colour-flash queue, written by SetValue and drained by Reset_All_Tick, both on the UI
    ''' thread.
    ''' </summary>
    Public Q As New clsQueue
    ''' <summary>
    ''' Starts a separate periodic one-second Threading.Timer whose callback is TimerTask. The timer
    ''' is kept reachable through the state object's TimerReference.
    ''' </summary>
    Public Sub RunTimer()
        Dim stateObj As New Master.StateObjClass
        stateObj.TimerCanceled = False
        stateObj.SomeValue = 1
        Dim TimerItem As New Threading.TimerCallback(AddressOf TimerTask)
        Dim t As New Threading.Timer(TimerItem, stateObj, 1000, 1000)
        stateObj.TimerReference = t
    End Sub

    ' The follow is invoked when the timer expires ...
    Public Sub TimerTask(ByVal StateObj As Object)
        ' Each tick runs thrdTimer on a new thread.
        Dim ObjThread As New Thread(AddressOf thrdTimer)
        ObjThread.Start()
    End Sub
    ''' <summary>
    ''' Shared tick body for both timers. On every even count, roughly every two seconds on the
    ''' RunEverySec path, it queues the colour reset on the UI thread and trims the working set.
    ''' </summary>
    Public Sub thrdTimer()
        incremantal += 1
        If incremantal Mod 2 = 0 Then
            ' The grid and the queue belong to the UI thread, so the flash reset runs there.
            Try
                ' BeginInvoke throws once the handle is gone; the Catch ignores it.
                Me.BeginInvoke(New MethodInvoker(AddressOf Reset_All_Tick))
            Catch ex As Exception

            End Try
            Try
                ' Passing -1 for both the minimum and the maximum asks Windows to trim the
                ' process's working set as far as it can.
                SetProcessWorkingSetSize(Process.GetCurrentProcess().Handle, -1, -1)
            Catch ex As Exception ' kernel32 is Windows only
            End Try
        End If
        ' Wraps the counter back to 0 after 100000. Parity restarts from there.
        If incremantal > 100000 Then incremantal = 0
    End Sub
    ''' <summary>
    ''' Tick counter shared by RunEverySec and the RunTimer path.
    ''' </summary>
    Dim incremantal As Long = 0

    Private Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal procHandle As IntPtr, ByVal min As IntPtr, ByVal max As IntPtr) As Boolean

    ''' <summary>
    ''' Clears expired colours from the front of Q. It reads entries with Peek and stops at the
    ''' first one younger than 0.75 s, so it assumes entries stay in the order SetValue queued them.
    ''' </summary>
    Private Sub Reset_All_Tick()
        Dim i As Integer
        Try

            ' The count is read once, so entries queued during DoEvents in the loop wait for the
            ' next pass.
            If Q.Count() = 0 Then Exit Sub
            Dim length = Q.Count()
            Dim S, d As String
            Dim h As Double
            Dim pBegin As Integer
            Dim r_id, c_id As Integer

            ' Runs at most as many times as the queue held at the start.
            For i = 1 To length

                ' Pumps messages between entries, so queued ActionProcessRow calls can run in the
                ' middle of this loop.
                Application.DoEvents()
                S = Q.Peek
                d = S

                ' Splits "45012.5,3,7" into h = 45012.5, then d = "3,7", giving r_id = 3 and c_id
                ' = 7.
                pBegin = InStr(1, S, ",")
                h = Val(Strings.Left(S, pBegin - 1))

                d = Mid(d, pBegin + 1)
                pBegin = InStr(1, d, ",")

                r_id = CInt(Strings.Left(d, pBegin - 1))
                c_id = CInt(Mid(d, pBegin + 1))

                ' An entry queued at 45012.5 and checked at 45013.4 is 0.9 s old, above 0.75, so
                ' it is removed. Combined with the two-second tick, a colour shows for between
                ' 0.75 s and about 2.75 s.
                If DateAndTime.Timer - h > 0.75 Then
                    Q.Dequeue()
                    ' After the appearance reset, the back colour is copied from the row's second
                    ' cell so the flashed cell matches its row.
                    TriggersGrid.Rows(r_id).Cells(c_id).Appearance.Reset()
                    TriggersGrid.Rows(r_id).Cells(c_id).Appearance.BackColor = TriggersGrid.Rows(r_id).Cells(1).Appearance.BackColor
                Else
                    Exit For
                End If
            Next


        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Scroll settings for the grid: immediate scrolling, both bars, arrows at the top-left and
    ''' 100-pixel horizontal steps. Reapplied after every rebind.
    ''' </summary>
    Private Sub FixScrolling()
        With Me.TriggersGrid
            .DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
            .DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
            .DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.Both
            .DisplayLayout.ColumnScrollbarSmallChange = 100
            .DisplayLayout.UseScrollWindow = False
            .DisplayLayout.ScrollBarLook.ScrollBarArrowStyle = Infragistics.Win.UltraWinScrollBar.ScrollBarArrowStyle.BothAtLeftTop
        End With
    End Sub

    ''' <summary>
    ''' Copies the shared template's fonts and colours onto the grid. It turns off the selected and
    ''' active row appearances and shows a header check box that ticks or clears every row. Runs on
    ''' load and whenever Master raises ReflictTemplateToMO.
    ''' </summary>
    Public Sub ReflictTemplateView()
        Try
            TriggersGrid.DisplayLayout.Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
            TriggersGrid.DisplayLayout.Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            TriggersGrid.DisplayLayout.Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            TriggersGrid.DisplayLayout.Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground

            TriggersGrid.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
            TriggersGrid.DisplayLayout.Bands(0).Override.BorderStyleRow = UIElementBorderStyle.None
            TriggersGrid.DisplayLayout.Bands(0).Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle
            TriggersGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            TriggersGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            TriggersGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.BackColor2 = Master.WLtemplateDefault.PRowBackground
            TriggersGrid.DisplayLayout.Override.AllowRowLayoutCellSizing = RowLayoutSizing.Both
            TriggersGrid.DisplayLayout.Bands(0).Override.HeaderAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
            TriggersGrid.DisplayLayout.Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
            TriggersGrid.DisplayLayout.Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2

            TriggersGrid.DisplayLayout.Override.HotTrackRowCellAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
            TriggersGrid.DisplayLayout.Override.HotTrackRowCellAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            TriggersGrid.DisplayLayout.Override.HotTrackRowCellAppearance.BackGradientStyle = GradientStyle.ForwardDiagonal

            With Me.TriggersGrid
                .DisplayLayout.Override.ResetHotTrackCellAppearance()
                .DisplayLayout.Override.ResetHotTrackRowAppearance()
                .DisplayLayout.Override.ResetHotTrackRowSelectorAppearance()
                .DisplayLayout.Override.ResetActiveRowAppearance()
                .DisplayLayout.Override.ResetActiveCellAppearance()
                .DisplayLayout.Override.ResetSelectedRowAppearance()
                .DisplayLayout.Override.ResetSelectedCellAppearance()
                .DisplayLayout.Override.ResetSelectedAppearancesEnabled()
                .DisplayLayout.SelectionOverlayBorderColor = SystemColors.Highlight
                ' With selected and active appearances off, row colours come only from the
                ' template and the ticked-row colouring in AfterCellUpdate.
                .DisplayLayout.Override.SelectedAppearancesEnabled = DefaultableBoolean.False
                .DisplayLayout.Override.ActiveAppearancesEnabled = DefaultableBoolean.False
                ' HeaderCheckBoxSynchronization.RowsCollection ties the header box to all rows, so
                ' clicking it sets Chk on each row. Each change raises AfterCellUpdate.
                .DisplayLayout.Bands(0).Columns("Chk").Header.CheckBoxVisibility = HeaderCheckBoxVisibility.Always
                .DisplayLayout.Bands(0).Columns("Chk").Header.CheckBoxSynchronization = HeaderCheckBoxSynchronization.RowsCollection
                .DisplayLayout.Bands(0).Columns("Chk").Hidden = False
                .DisplayLayout.Bands(0).Columns("Chk").Header.VisiblePosition = 0
            End With
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Sets Arabic header captions in Times New Roman 10 pt and Arabic menu texts. Headers are
    ''' addressed by column position, so they depend on the band's column order. A single Try covers
    ''' all of it, so an exception at any step leaves everything after it unchanged.
    ''' </summary>
    Public Sub ChangeLang()
        Try
            With TriggersGrid
                ' Position 1 is skipped and keeps its existing caption.
                .DisplayLayout.Bands(0).Columns(0).Header.Caption = "الرقم"
                .DisplayLayout.Bands(0).Columns(0).Header.Appearance.FontData.Name = "Times New Roman"
                .DisplayLayout.Bands(0).Columns(0).Header.Appearance.FontData.SizeInPoints = 10

                .DisplayLayout.Bands(0).Columns(2).Header.Caption = "الرمز"
                .DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.Name = "Times New Roman"
                .DisplayLayout.Bands(0).Columns(2).Header.Appearance.FontData.SizeInPoints = 10

                .DisplayLayout.Bands(0).Columns(3).Header.Caption = "السوق"
                .DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.Name = "Times New Roman"
                .DisplayLayout.Bands(0).Columns(3).Header.Appearance.FontData.SizeInPoints = 10

                .DisplayLayout.Bands(0).Columns(4).Header.Caption = "النوع"
                .DisplayLayout.Bands(0).Columns(4).Header.Appearance.FontData.Name = "Times New Roman"
                .DisplayLayout.Bands(0).Columns(4).Header.Appearance.FontData.SizeInPoints = 10

                .DisplayLayout.Bands(0).Columns(5).Header.Caption = "سعر التنفيذ"
                .DisplayLayout.Bands(0).Columns(5).Header.Appearance.FontData.Name = "Times New Roman"
                .DisplayLayout.Bands(0).Columns(5).Header.Appearance.FontData.SizeInPoints = 10

                .DisplayLayout.Bands(0).Columns(6).Header.Caption = "الكمية"
                .DisplayLayout.Bands(0).Columns(6).Header.Appearance.FontData.Name = "Times New Roman"
                .DisplayLayout.Bands(0).Columns(6).Header.Appearance.FontData.SizeInPoints = 10

                .DisplayLayout.Bands(0).Columns(7).Header.Caption = "الشرط"
                .DisplayLayout.Bands(0).Columns(7).Header.Appearance.FontData.Name = "Times New Roman"
                .DisplayLayout.Bands(0).Columns(7).Header.Appearance.FontData.SizeInPoints = 10

                .DisplayLayout.Bands(0).Columns(8).Header.Caption = "أمين الحفظ"
                .DisplayLayout.Bands(0).Columns(8).Header.Appearance.FontData.Name = "Times New Roman"
                .DisplayLayout.Bands(0).Columns(8).Header.Appearance.FontData.SizeInPoints = 10

                .DisplayLayout.Bands(0).Columns(9).Header.Caption = "الحالة"
                .DisplayLayout.Bands(0).Columns(9).Header.Appearance.FontData.Name = "Times New Roman"
                .DisplayLayout.Bands(0).Columns(9).Header.Appearance.FontData.SizeInPoints = 10

                .DisplayLayout.Bands(0).Columns(10).Header.Caption = "تاريخ الانتهاء"
                .DisplayLayout.Bands(0).Columns(10).Header.Appearance.FontData.Name = "Times New Roman"
                .DisplayLayout.Bands(0).Columns(10).Header.Appearance.FontData.SizeInPoints = 10

                .DisplayLayout.Bands(0).Columns("Last").Header.Caption = "السعر الحالي"
                .DisplayLayout.Bands(0).Columns("Last").Header.Appearance.FontData.Name = "Times New Roman"
                .DisplayLayout.Bands(0).Columns("Last").Header.Appearance.FontData.SizeInPoints = 10

            End With

            ' Menu items get a bold 10 pt font to fit the Arabic texts set below.
            EditTriggerToolStripMenuItem.Font = New Font("Times New Roman", 10, FontStyle.Bold)
            DeleteTriggerToolStripMenuItem.Font = New Font("Times New Roman", 10, FontStyle.Bold)
            MarketDepthToolStripMenuItem.Font = New Font("Times New Roman", 10, FontStyle.Bold)
            FullQToolStripMenuItem.Font = New Font("Times New Roman", 10, FontStyle.Bold)
            TimeSalesToolStripMenuItem.Font = New Font("Times New Roman", 10, FontStyle.Bold)


            EditTriggerToolStripMenuItem.Text = "تعديل"
            DeleteTriggerToolStripMenuItem.Text = "حذف"
            MarketDepthToolStripMenuItem.Text = "عمق السوق"
            FullQToolStripMenuItem.Text = "شاشة أسعار شاملة"
            TimeSalesToolStripMenuItem.Text = "التوقيت و التداولات"

        Catch ex As Exception

        End Try


    End Sub
    Public Sub DoFiltier(ByVal TriggerType As String)

        Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Row targeted by the context menu. Mouse clicks set it; the menu handlers read it and fall
    ''' back to the menu Tag or the active row.
    ''' </summary>
    Dim Selected_Row As UltraGridRow
    ''' <summary>
    ''' Opens the AddTrigger form in modify mode, filled from the target row's cells by position.
    ''' These positions are read: 0 serial, 1 ticker id, 4 side, 5 price or "MKT", 6 quantity, 8
    ''' custodian, 10 expiry, 15 operator code, 16 operator amount and 17 type.
    ''' </summary>
    Private Sub EditTriggerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditTriggerToolStripMenuItem.Click
        Try
            ' Falls back to the row whose serial equals the serial stored in the menu Tag.
            If IsNothing(Selected_Row) Then
                Selected_Row = (From r In TriggersGrid.Rows Where r.Cells(0).Value.ToString = TriggerMenuStrip1.Tag.ToString).FirstOrDefault
            End If
            If IsNothing(Selected_Row) Then Exit Sub
            Dim AddFrm As New AddTrigger
            AddFrm.Called = True
            AddFrm.txtUName.Text = mappedUserId
            If mappedUserId = "" Or mappedUserId = "0" Then
                AddFrm.txtUName.Text = ""
            End If
            AddFrm.IsModifying = True
            AddFrm.Serial = Selected_Row.Cells(0).Value
            AddFrm.txtUName_Leave(Nothing, Nothing)
            AddFrm.txtEmail.Text = MappedEmail

            ' Symbol, market and the "symbol@market" label all come from the ticker id in cell 1.
            Dim TickerId As Integer = Selected_Row.Cells(1).Value
            AddFrm.tickerId = TickerId
            AddFrm.Symbol = TickerSymbol(TickerId)
            AddFrm.cbSymbols.Text = TickerSymbol(TickerId)
            AddFrm.Mkt = TidVsMKT(TickerId)
            AddFrm.lblSymbolDisc.Text = (TickerSymbol(TickerId) & "@" & AddFrm.Mkt)
            AddFrm.CBOCondition.SelectedIndex = 0


            ' "ORDR" marks an order; any other value opens the form as an alert and runs its alert
            ' setup.
            If Selected_Row.Cells(17).Value = "ORDR" Then

                AddFrm.RBOrder.Checked = True
            Else
                AddFrm.RBAlert.Checked = True
                AddFrm.RBAlert_CheckedChanged(Nothing, Nothing)
            End If

            ' Operator codes map to combo positions: GT 0, LT 1, GTE 2, LTE 3. An unknown code
            ' leaves the combo's current selection.
            Select Case Selected_Row.Cells(15).Value
                Case "GT"
                    AddFrm.CBOperator.SelectedIndex = 0
                Case "LT"
                    AddFrm.CBOperator.SelectedIndex = 1
                Case "GTE"
                    AddFrm.CBOperator.SelectedIndex = 2
                Case "LTE"
                    AddFrm.CBOperator.SelectedIndex = 3
            End Select
            AddFrm.txtOpAmount.Text = CStr(Selected_Row.Cells(16).Value)


            ' The side cell holds the caption for the current language, so the sell text compared
            ' against depends on Lang. Anything else is treated as Buy.
            If Lang = 0 Then
                If Selected_Row.Cells(4).Value = "Sell" Then
                    AddFrm.RBSell.Checked = True
                Else
                    AddFrm.RBBuy.Checked = True
                End If
            Else
                If Selected_Row.Cells(4).Value = "بيع" Then
                    AddFrm.RBSell.Checked = True
                Else
                    AddFrm.RBBuy.Checked = True
                End If
            End If


            AddFrm.txtQty.Text = CStr(Selected_Row.Cells(6).Value)
            ' A custodian is filled in only when cell 8 reads as a positive number.
            If (Val(Selected_Row.Cells(8).Value) > 0.0) Then
                AddFrm.CboCustodian.Text = Selected_Row.Cells(8).Value
                AddFrm.CustID = Selected_Row.Cells(8).Value
            End If
            ' "MKT" selects a market-price order and disables the price box; any other value is
            ' used as the limit price.
            If Selected_Row.Cells(5).Value = "MKT" Then
                AddFrm.RBMktVal.Checked = True
                AddFrm.txtprice.Enabled = False
            Else
                AddFrm.RBLimit.Checked = True
                AddFrm.txtprice.Text = Selected_Row.Cells(5).Value
            End If

            AddFrm.txtUName.Enabled = False
            AddFrm.cbSymbols.Enabled = False
            ' Expiry text must be in "dd MMM yyyy" form with invariant month names, for example
            ' "05 Mar 2025"; otherwise ParseExact throws and the form is not shown.
            Dim ExpiryDate As Date = Date.ParseExact(Selected_Row.Cells(10).Value, "dd MMM yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim Diff As Long = DateDiff(DateInterval.Day, Today, ExpiryDate)
            ' Days left pick the expiry option. Up to 1 gives 0, 2–7 gives 1, 8–30 gives 2, 31–90
            ' gives 3, 91–180 gives 4, and beyond gives 5. For example, 10 days left gives option
            ' 2.
            If Diff <= 1 Then
                AddFrm.CBOTriggExp.SelectedIndex = 0
            ElseIf Diff > 1 And Diff <= 7 Then
                AddFrm.CBOTriggExp.SelectedIndex = 1
            ElseIf Diff > 7 And Diff <= 30 Then
                AddFrm.CBOTriggExp.SelectedIndex = 2
            ElseIf Diff > 30 And Diff <= 90 Then
                AddFrm.CBOTriggExp.SelectedIndex = 3
            ElseIf Diff > 90 And Diff <= 180 Then
                AddFrm.CBOTriggExp.SelectedIndex = 4
            Else
                AddFrm.CBOTriggExp.SelectedIndex = 5
            End If
            AddFrm.Show()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Deletes the single target trigger after a confirmation prompt, reports the server's reply,
    ''' then reloads triggers on a new thread.
    ''' </summary>
    Private Sub DeleteTriggerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteTriggerToolStripMenuItem.Click

        ' Holding the grid lock keeps a rebind from replacing rows while the prompt is open.
        SyncLock TriggersGrid
            frm.Activate()
            BroadCastBackRequest()
            Try
                Try
                    ' With no Tag from a right-click, the active row is the target.
                    If TriggerMenuStrip1.Tag Is Nothing Then
                        Selected_Row = TriggersGrid.ActiveRow
                    End If
                    ' A row whose serial cell is empty is replaced by the row matching the Tag's
                    ' serial.
                    If IsNothing(Selected_Row.Cells(0).Value) Then
                        Selected_Row = (From r In TriggersGrid.Rows Where r.Cells(0).Value.ToString = TriggerMenuStrip1.Tag.ToString).FirstOrDefault
                    End If

                    If IsNothing(Selected_Row) Then Exit Sub
                    Dim cSerial As String = Selected_Row.Cells(0).Value.ToString
                    Dim cSymbol As String = Selected_Row.Cells(2).Value.ToString
                    Dim cmkt As String = Selected_Row.Cells(3).Value.ToString
                    Dim cTradeType As String = Selected_Row.Cells(4).Value.ToString

                    Dim cCondition As String = Selected_Row.Cells(7).Value.ToString
                    Dim cTrigger As String = cSerial & " : " & cTradeType & " " & cSymbol & "@" & cmkt & " where " & cCondition
                    If MessageBox.Show("Are you sure you want to delete trigger number " & cTrigger & " ?", "Delete?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                    ' Sends the trimmed serial and the mapped user id as query parameters to the
                    ' delete endpoint under ServerPath.
                    Dim st As String = ServerPath.ToString & "/api/DeleteTriggerAPI.php?serial=" & Selected_Row.Cells(0).Value.ToString.Trim & "&userid=" & mappedUserId
                    Dim result As String = GetSKPage(st, False, "", 0, "", "", "", 5000, False, False)

                    ' Any reply containing "success", in any letter case, counts as success;
                    ' anything else, including an empty reply, reports failure.
                    Dim i As Integer = InStr(1, result, "success", vbTextCompare)
                    If i > 0 Then
                        MessageBox.Show("Trigger Deleted Successfully", "Success", MessageBoxButtons.OK)
                    Else
                        MessageBox.Show("Process Failed!", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    ' The reload runs whatever the outcome and on a new thread, so the grid lock
                    ' held here is not needed while it fetches.
                    Try
                        Dim fThread As New Thread(AddressOf objMasterAPIConnection.GetTriggers)
                        fThread.Start()
                    Catch ex As Exception

                    End Try
                Catch ex As Exception
                End Try
            Finally
                ' Runs on every exit, including the user answering No, so each
                ' BroadCastBackRequest is matched by BroadCastFrontRequiest.
                BroadCastFrontRequiest()
            End Try
        End SyncLock

    End Sub


    ''' <summary>
    ''' The prompt text comes from the row whose serial equals Serial, so it names the trigger that
    ''' the request deletes.
    ''' </summary>
    Public Sub DeleteTriggerFromPositions(ByVal Serial As String)
        ' Same flow as the menu delete, but the target comes from the caller's serial instead of
        ' the grid selection.
        SyncLock TriggersGrid
            frm.Activate()
            BroadCastBackRequest()
            Try
                Try
                    ' Serials are compared after trimming both sides.
                    Dim sRow As UltraGridRow = (From r In TriggersGrid.Rows Where r.Cells(0).Value.ToString.Trim = Serial.Trim).FirstOrDefault
                    Dim cTrigger As String = Serial
                    ' If no row matches, the prompt shows only the serial, and the request is
                    ' still sent.
                    If Not IsNothing(sRow) Then
                        Dim cSerial As String = sRow.Cells(0).Value.ToString
                        Dim cSymbol As String = sRow.Cells(2).Value.ToString
                        Dim cmkt As String = sRow.Cells(3).Value.ToString
                        Dim cTradeType As String = sRow.Cells(4).Value.ToString

                        Dim cCondition As String = sRow.Cells(7).Value.ToString
                        cTrigger = cSerial & ": " & cTradeType & " " & cSymbol & "@" & cmkt & " where " & cCondition
                    End If
                    If MessageBox.Show("Are you sure you want to delete trigger number " & cTrigger & " ?", "Delete?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If

                    ' The serial is sent as passed, without trimming.
                    Dim st As String = ServerPath.ToString & "/api/DeleteTriggerAPI.php?serial=" & Serial & "&userid=" & mappedUserId
                    Dim result As String = GetSKPage(st, False, "", 0, "", "", "", 5000, False, False)

                    Dim i As Integer = InStr(1, result, "success", vbTextCompare)
                    If i > 0 Then
                        MessageBox.Show("Trigger Deleted Successfully", "Success", MessageBoxButtons.OK)
                    Else
                        MessageBox.Show("Process Failed!", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Try
                        Dim fThread1 As New Thread(AddressOf objMasterAPIConnection.GetTriggers)
                        fThread1.Start()
                    Catch ex As Exception

                    End Try
                Catch ex As Exception
                End Try
            Finally
                BroadCastFrontRequiest()
            End Try
        End SyncLock
    End Sub
    ''' <summary>
    ''' Drives selection, tick marks and context menus from mouse clicks instead of the grid's own
    ''' handling.
    ''' </summary>
    Private Sub TriggersGrid_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TriggersGrid.MouseClick
        ' On an empty grid any click opens the add menu.
        If TriggersGrid.Rows.Count = 0 Then
            AddTriggersMenu.Show(System.Windows.Forms.Cursor.Position)
            Exit Sub
        End If

        Try

            ' A right-click clears the selection, then toggles the clicked row on, so the row is
            ' selected when the menu items read Selected.Rows(0).
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                TriggersGrid.Selected.Rows.Clear()
                Dim location As New Point(e.X, e.Y)
                ' Hit-tests the click point. A click outside any cell, such as on a header or
                ' empty space, shows the add menu instead.
                Dim element As UIElement = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(location)
                Dim cell As UltraGridCell = CType(element.GetContext(GetType(UltraGridCell)), UltraGridCell)
                If cell Is Nothing Then
                    AddTriggersMenu.Show(System.Windows.Forms.Cursor.Position)
                    Exit Sub
                Else
                    cell.Row.Selected = Not cell.Row.Selected
                    Selected_Row = element.GetContext(GetType(UltraGridRow))
                    ' The menu is attached only while it is shown and detached straight after, so
                    ' the grid never opens it on its own.
                    TriggersGrid.ContextMenuStrip = TriggerMenuStrip1
                    TriggerMenuStrip1.Tag = Selected_Row.Cells("SerialNumber").Value
                    If Lang = 1 Then
                        TriggerMenuStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
                    End If
                    sender.DisplayLayout.Override.SelectedRowAppearance = sender.DisplayLayout.Override.SelectedCellAppearance

                    TriggerMenuStrip1.Show(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
                    TriggersGrid.ContextMenuStrip = Nothing
                End If

            ElseIf e.Button = System.Windows.Forms.MouseButtons.Left Then
                TriggersGrid.Selected.Rows.Clear()
                Dim location As New Point(e.X, e.Y)
                Dim element As UIElement = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(location)
                Dim cell As UltraGridCell = CType(element.GetContext(GetType(UltraGridCell)), UltraGridCell)
                If cell Is Nothing Then
                    Exit Sub
                End If
                Try
                    ' Clicks on a scroll arrow do not toggle the check box.
                    If CStr(element.GetType.ToString) <> "Infragistics.Win.UltraWinScrollBar.ScrollArrowUIElement" Then
                        Dim c As UltraGridCell = element.GetContext(GetType(UltraGridCell))
                        If (c.Column.Key.ToString.ToLower = "chk") Then
                            c.Value = Not CBool(c.Value)
                        End If
                    End If
                Catch ex As Exception

                End Try

                ' After the selection was cleared, this toggle always selects the clicked row.
                cell.Row.Selected = Not cell.Row.Selected
                Selected_Row = element.GetContext(GetType(UltraGridRow))
                ' If no row ended up selected, this throws, and the Catch leaves Selected_Row set
                ' to the clicked row.
                Selected_Row = TriggersGrid.Selected.Rows(0)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies Arabic captions at construction when Lang is 1. In the designer this step is
    ''' skipped.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Me.DesignMode Then
            Exit Sub
        End If
        ' Runs before Load, so the column positions ChangeLang uses come from the designer's band
        ' layout.
        If Lang = 1 Then
            ChangeLang()
        End If
    End Sub

    ''' <summary>
    ''' Opens market depth for the first selected row's ticker and symbol. The market argument comes
    ''' from mkt, not from the row.
    ''' </summary>
    Private Sub MarketDepthToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MarketDepthToolStripMenuItem.Click
        Dim strtickerid As String
        Dim Symbol As String
        ' Throws if no row is selected; the right-click path always selects one before the menu
        ' opens.
        strtickerid = TriggersGrid.Selected.Rows(0).Cells("TickerId").Value.ToString
        Symbol = TriggersGrid.Selected.Rows(0).Cells("Symbol").Value.ToString
        Start_MDP(CInt(strtickerid), Symbol, mkt, MDPID.MarketDepth)
    End Sub
    Private Sub TimeSalesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TimeSalesToolStripMenuItem.Click
        Dim strtickerid As String
        Dim Symbol As String
        strtickerid = TriggersGrid.Selected.Rows(0).Cells("TickerId").Value.ToString
        Symbol = TriggersGrid.Selected.Rows(0).Cells("Symbol").Value.ToString
        Start_MDP(CInt(strtickerid), Symbol, mkt, MDPID.TimeAndSales)
    End Sub
    Private Sub FullQToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FullQToolStripMenuItem.Click
        Dim strtickerid As String
        Dim Symbol As String
        strtickerid = TriggersGrid.Selected.Rows(0).Cells("TickerId").Value.ToString
        Symbol = TriggersGrid.Selected.Rows(0).Cells("Symbol").Value.ToString
        Start_MDP(CInt(strtickerid), Symbol, mkt, MDPID.FullQuote)
    End Sub

    ''' <summary>
    ''' Opens a blank AddTrigger form. It fills in the mapped user id and runs the form's user
    ''' lookup, unless the id is empty or "0".
    ''' </summary>
    Private Sub NewConditionlOrderToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewConditionlOrderToolStripMenuItem.Click
        Try
            Dim AddFrm As New AddTrigger

            ' The form is shown first, and its fields are filled while it is already visible.
            AddFrm.Show()
            AddFrm.txtUName.Text = mappedUserId
            ' A user id of "" or "0" leaves the name empty and skips the lookup and symbol focus.
            If mappedUserId = "" Or mappedUserId = "0" Then
                AddFrm.txtUName.Text = ""
            Else
                AddFrm.txtUName_Leave(Nothing, Nothing)
                AddFrm.cbSymbols.Focus()
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Same as the new-order item, but the form is switched to alert mode and its alert setup runs
    ''' first.
    ''' </summary>
    Private Sub NewAlertToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewAlertToolStripMenuItem.Click
        Try
            Dim AddFrm As New AddTrigger

            AddFrm.Show()
            AddFrm.RBAlert.Checked = True
            AddFrm.RBAlert_CheckedChanged(Nothing, Nothing)

            AddFrm.txtUName.Text = mappedUserId
            If mappedUserId = "" Or mappedUserId = "0" Then
                AddFrm.txtUName.Text = ""
            Else
                AddFrm.txtUName_Leave(Nothing, Nothing)
                AddFrm.cbSymbols.Focus()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same action reached from the empty-grid add menu.
    ''' </summary>
    Private Sub NewConditionlOrderToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles NewConditionlOrderToolStripMenuItem1.Click
        NewConditionlOrderToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub NewAlertToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles NewAlertToolStripMenuItem1.Click
        NewAlertToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Deletes every ticked, visible trigger in a single request whose serial list is comma-joined;
    ''' for example, ticked rows 12 and 15 send "12,15".
    ''' </summary>
    Private Sub DeleteAllSelectedToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteAllSelectedToolStripMenuItem.Click
        Dim i As Integer = 0
        Dim Counter As Integer = 0
        Dim AllSerialsStr As String = ""
        Try
            Try
                frm.Activate()
                BroadCastBackRequest()
                Dim f As String = ""
                For i = 0 To TriggersGrid.Rows.Count - 1
                    ' Rows that are filtered out or have a hidden check cell are left out even
                    ' when ticked.
                    If (TriggersGrid.Rows.Item(i).Cells("Chk").Hidden = False) And CBool(TriggersGrid.Rows.Item(i).Cells("Chk").Value) = True And TriggersGrid.Rows.Item(i).IsFilteredOut = False Then
                        AllSerialsStr = AllSerialsStr & f & TriggersGrid.Rows.Item(i).Cells("SerialNumber").Value.ToString
                        f = ","
                        Counter = Counter + 1
                    End If
                Next
                If Counter = 0 Then

                    MessageBox.Show(Me, "Please select at least one conditional order to delete!", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If MessageBox.Show(Me, "Are you sure you want to delete all selected conditional orders?", "Delete Selected?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                ' Uses a longer wait argument (9000) than single deletes, since the request may
                ' carry several serials.
                Dim st As String = ServerPath & "/api/DeleteTriggerAPI.php?serial=" & AllSerialsStr & "&userid=" & mappedUserId
                Dim result As String = GetSKPage(st, False, "", 0, "", "", "", 9000, False, False)
                ' Any reply containing "success", in any letter case, is treated as accepted.
                i = InStr(1, result, "success", vbTextCompare)
                If i > 0 Then
                    MessageBox.Show("Triggers Delete Request Was Sent Successfully", "Success", MessageBoxButtons.OK)
                Else
                    MessageBox.Show("Process Failed!", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If
                ' Reloads the trigger list on a new thread whatever the reply was.
                Try
                    Dim fThread1 As New Thread(AddressOf objMasterAPIConnection.GetTriggers)
                    fThread1.Start()
                Catch ex As Exception

                End Try
            Catch ex As Exception
                Logger("TriggersCntrl delete all", DateAndTime.Now, ex.ToString)
            End Try
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Colours a whole row black with yellow text while its Chk cell is ticked, and back to the
    ''' template colours when cleared. This also runs when ticks are restored after a rebind.
    ''' </summary>
    Private Sub TriggersGrid_AfterCellUpdate(sender As Object, e As CellEventArgs) Handles TriggersGrid.AfterCellUpdate
        If (e.Cell.Column.Key.ToLower = "chk") Then
            If CBool(e.Cell.Value) = True Then
                e.Cell.Row.Appearance.BackColor = Color.Black
                e.Cell.Row.Appearance.ForeColor = Color.Yellow
            Else
                e.Cell.Row.Appearance.BackColor = Master.WLtemplateDefault.PRowBackground
                e.Cell.Row.Appearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
            End If

        End If

    End Sub

    ''' <summary>
    ''' Timer callback on a thread-pool thread. It pauses the timer, runs one tick and re-arms a
    ''' single one-second wait. Once the control is disposed it returns without re-arming, which
    ''' ends the cycle.
    ''' </summary>
    Private Sub RunEverySec()
        If Me.IsDisposed Then Exit Sub
        Try
            If Not IsNothing(RunEverySecTimer) Then
                ' Change(-1, -1) suspends the timer so a slow tick cannot overlap the next one.
                RunEverySecTimer.Change(-1, -1)
            End If
        Catch ex As Exception

        End Try
        ' Runs the shared tick directly on the timer thread; the UI work inside it goes through
        ' BeginInvoke.
        thrdTimer()
        Try
            If (RunEverySecTimer IsNot Nothing) Then
                ' Re-armed as a one-shot each time, so the next tick comes one second after this
                ' one finishes.
                RunEverySecTimer.Change(1000, -1)
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
