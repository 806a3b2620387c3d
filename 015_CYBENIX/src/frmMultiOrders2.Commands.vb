' Backs a window that lists parent orders in iGridMultiOrders2 and their child orders in a grouped
' grid. Most menu commands work on Selected_Row. Lock changes are drawn on the row at once, posted
' to the server, and then ResetTimer restarts the poll and starts an immediate fetch. DoFiltier
' and SortGrid re-invoke themselves on the grid's thread. The refresh button sets entry 1 of
' IsShowingPreRefreshTrigger before it requests the reload, and Timer2_Tick clears that entry once
' isShowing is False.
Option Compare Text

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Partial Public Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry 1 is True while a child-orders refresh started by the refresh button is still
    ''' showing its waiting circle; WaitForRefresh polls it.
    ''' </summary>
    Private IsShowingPreRefreshTrigger As New Dictionary(Of UInteger, Boolean) From {{1UI, False}}

    ''' <summary>
    ''' The three data tables get their columns before the Load, Shown and Resize handlers are
    ''' attached, so the tables exist by the time any of those events fire.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' A column added by name alone has type String, so values added later are stored as text;
        ' for example, an ID of 0 becomes "0".
        MyMultiOrdersSymbols = New System.Data.DataTable
        MyMultiOrdersSymbols.Columns.Add("ID")
        MyMultiOrdersSymbols.Columns.Add("Symbol")
        MyMultiOrdersSymbols.Columns.Add("Market")
        MySecurityTypes = New System.Data.DataTable
        MySecurityTypes.Columns.Add("ID")
        MySecurityTypes.Columns.Add("SecurityType")
        MyLockedByUsers = New System.Data.DataTable
        MyLockedByUsers.Columns.Add("LockedBy")
        Algo10DataFields = New List(Of JsonAPIsClasses.DatumAlgoFields)
        MyOrderIds = New Dictionary(Of String, String)
        LockingUsers = New List(Of String)
        ManagedOrderLayOut = New System.IO.MemoryStream
        ManagedOrderLayOutChild = New System.IO.MemoryStream
        loadingCircle1 = New MRG.Controls.UI.LoadingCircle
        AddHandler Me.Load, AddressOf frmMultiOrders2_Load
        AddHandler Me.Shown, AddressOf frmMultiOrders2_Shown
        AddHandler Me.Resize, AddressOf frmMultiOrders2_Resize
        AddHandler Me.ResizeBegin, AddressOf frmMultiOrders2_ResizeBegin
        AddHandler Me.ResizeEnd, AddressOf frmMultiOrders2_ResizeEnd
    End Sub

    Private Sub StartGridUpdate()
        StartUpdate()
    End Sub

    Private Sub EndGridUpdate()
        StopUpdate()
    End Sub

    ''' <summary>
    ''' Flips the window between a tab of the main window and a free window, and saves the choice.
    ''' </summary>
    Private Sub SetMeAsTab()
        ' IsTab holds the state before the flip. The menu text is set to offer the opposite action
        ' of the state being entered.
        If IsTab Then
            Me.MdiParent = Nothing
            SetAsTabToolStripMenuItem.Text = "Set As Tab"
        Else
            Me.MdiParent = Master.frm
            SetAsTabToolStripMenuItem.Text = "Popup"
        End If
        ' The flag is toggled only after MdiParent changes, then saved as "True" or "False" so the
        ' choice persists between sessions.
        IsTab = Not IsTab
        SaveSetting("CybenixTrader", "Broker", "MultiOrdersIsTab", IsTab.ToString)
    End Sub

    Private Sub SetAsTabToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetAsTabToolStripMenuItem.Click
        SetMeAsTab()
    End Sub

    ''' <summary>
    ''' Copies fonts and colors from Master.WLtemplateDefault onto band 0 of the parent grid. Row
    ''' borders are always off, while cell borders follow the template. Any exception is swallowed,
    ''' so a template that fails midway stays partly applied.
    ''' </summary>
    Public Sub ReflictTemplateView()
        Try
            With iGridMultiOrders2.DisplayLayout
                .Bands(0).Override.RowAppearance.FontData.Name = Master.WLtemplateDefault.PWLFontName
                .Bands(0).Override.RowAppearance.FontData.SizeInPoints = Master.WLtemplateDefault.PWLFontSize
                .Bands(0).Override.RowAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                .Bands(0).Override.RowAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                .Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
                .Bands(0).Override.BorderStyleRow = UIElementBorderStyle.None
                .Bands(0).Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle
                .Bands(0).Override.HeaderAppearance.ForeColor = Master.WLtemplateDefault.PRowForeColor
                .Bands(0).Override.HeaderAppearance.BackColor = Master.WLtemplateDefault.PRowBackground
                .Bands(0).Override.HeaderAppearance.BackColor2 = Master.WLtemplateDefault.PRowBackground
                .Appearance.BackColor = Master.WLtemplateDefault.AreaBehindGrid
                .Appearance.BackColor2 = Master.WLtemplateDefault.AreaBehindGrid2
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows in the child grid only the orders of the parent whose IDMA session is given ("" shows
    ''' none).
    ''' </summary>
    Private Sub DoFiltier(ByVal IDMASession As String)
        ' Or evaluates both operands. The checks run before marshalling, so a form without a
        ' handle or a disposed grid is never invoked.
        If Not Me.IsHandleCreated Or IgroupMultiOrderPage.iGridgrouped.IsDisposed Then Exit Sub
        If IgroupMultiOrderPage.iGridgrouped.InvokeRequired Then
            ' Invoke blocks the caller until the same session has been applied on the grid's
            ' thread.
            IgroupMultiOrderPage.iGridgrouped.Invoke(New Action(Of String)(AddressOf DoFiltier), IDMASession)
            Exit Sub
        End If
        Dim band As UltraGridBand = IgroupMultiOrderPage.iGridgrouped.DisplayLayout.Bands(0)
        Try
            band.Columns("IDMA").AllowRowFiltering = DefaultableBoolean.True
            band.Override.RowFilterMode = RowFilterMode.AllRowsInBand
            ' Clearing first means each call replaces the previous IDMA condition instead of
            ' adding to it.
            band.ColumnFilters("IDMA").FilterConditions.Clear()
            If IDMASession = "" Then
                ' An empty session still adds a condition instead of leaving the column
                ' unfiltered, so clearing the selection does not reveal every child order.
                band.ColumnFilters("IDMA").FilterConditions.Add(FilterComparisionOperator.Like, 0)
            Else
                band.ColumnFilters("IDMA").FilterConditions.Add(FilterComparisionOperator.Like, IDMASession)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Narrows the child grid to the child order typed in txtChildID (no filter when it is empty).
    ''' </summary>
    Private Sub DoFiltierChildOrder(ByVal ChildID As String)
        ' An empty ChildID falls back to the trimmed text box only while FChildID is set.
        ' Otherwise the OrderID filter is just cleared. There is no InvokeRequired check here, so
        ' it has to be called on the UI thread.
        If ChildID = "" And FChildID Then ChildID = txtChildID.Text.Trim
        Try
            Dim band As UltraGridBand = IgroupMultiOrderPage.iGridgrouped.DisplayLayout.Bands(0)
            band.Columns("OrderID").AllowRowFiltering = DefaultableBoolean.True
            band.ColumnFilters("OrderID").FilterConditions.Clear()
            If ChildID <> "" Then band.ColumnFilters("OrderID").FilterConditions.Add(FilterComparisionOperator.Like, ChildID)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Puts the newest parent orders on top.
    ''' </summary>
    Private Sub SortGrid()
        If iGridMultiOrders2.InvokeRequired Then
            iGridMultiOrders2.Invoke(New Action(AddressOf SortGrid))
            Exit Sub
        End If
        Try
            With iGridMultiOrders2.DisplayLayout.Bands(0)
                ' Setting the indicator makes CreationDate a sorted column, and RefreshSort(False)
                ' re-sorts the existing rows without regrouping them.
                .Columns("CreationDate").SortIndicator = SortIndicator.Descending
                .SortedColumns.RefreshSort(False)
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restarts the 4 s poll and fetches the parent orders now, so a change just sent shows at once.
    ''' </summary>
    Private Sub ResetTimer()
        ' Stop then Start restarts the interval, so the next tick comes a full interval after this
        ' immediate fetch instead of right behind it.
        Master.MultiOrdersTimerGetData.Stop()
        Master.MultiOrdersTimerGetData.Start()
        ' Runs on a thread-pool thread, so the calling UI handler does not wait for the server.
        Task.Run(New Action(AddressOf Master.UpdateMultiOrders))
    End Sub

    ''' <summary>
    ''' Ends the refresh wait once HideWaiting has run.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs)
        ' isShowing turns False only after HideWaiting has run; until then the trigger stays True.
        If Not isShowing Then IsShowingPreRefreshTrigger.Item(1UI) = False
    End Sub

    ''' <summary>
    ''' Marks Selected_Row as locked before posting, so the row shows the change at once. A failure
    ''' while drawing is swallowed, and the post and the timer reset still run.
    ''' </summary>
    Private Sub LockidOrder(ByVal id As String)
        Dim pPArams As New Dictionary(Of String, String)
        pPArams.Add("id", id)
        pPArams.Add("action", "addLock")
        Try
            ShowAsLocked(Selected_Row, True)
        Catch ex As System.Exception
        End Try
        ' The same endpoint serves locking. The "action" value addLock selects it.
        PostSKPage(ServerPath.ToString() & "/API/MultiClientOrderUnlockAPI.php", pPArams)
        ResetTimer()
    End Sub

    Private Sub LockOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LockOrderToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        LockidOrder(Selected_Row.Cells("ID").Value.ToString)
    End Sub

    Private Sub UnlockToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnlockToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        UnlockIt(Selected_Row.Cells("ID").Value.ToString)
    End Sub

    ''' <summary>
    ''' Shows the lock change on the row before the next poll brings the server's state.
    ''' </summary>
    Private Sub ShowAsLocked(ByVal row As UltraGridRow, ByVal Locked As Boolean)
        ' The Tag keeps "L" or "U" next to the image. Unlocking resets the broker ID to "0" and
        ' the name to "NONE".
        If Locked Then
            row.Cells("Locked").Appearance.Image = My.Resources.lock
            row.Cells("Locked").Tag = "L"
            row.Cells("LockedByBrokerID").Value = Master.tmpUserID.ToString
            row.Cells("LockedBy").Value = Master.UserName
        Else
            row.Cells("Locked").Appearance.Image = My.Resources.unlock
            row.Cells("Locked").Tag = "U"
            row.Cells("LockedByBrokerID").Value = "0"
            row.Cells("LockedBy").Value = "NONE"
        End If
    End Sub

    ''' <summary>
    ''' Opens the cancel dialog on the active and pending children of the selected parent.
    ''' </summary>
    Private Sub CancelOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelOrderToolStripMenuItem.Click, CancelMultiChildToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        ' Spaces are removed and the prefix added so the ID matches IDMASession; for example, ID
        ' "12 34" becomes "ZT_MULTI_1234".
        Dim ID As String = "ZT_MULTI_" + Selected_Row.Cells("ID").Value.ToString.Replace(" ", "")
        Dim orders As String = ""
        For Each tmpOrder In From item In Master.objMasterAPIConnection.OrderList Where item.IDMASession = ID
            ' Status texts are accepted in both English and Arabic.
            If tmpOrder.Status = "Active" Or tmpOrder.Status = "Pending" Or tmpOrder.Status = "فعّال" Or tmpOrder.Status = "قيد التنفيذ" Then
                ' Each ID is put in front, so orders 5 then 9 give "9,5," with a trailing comma.
                orders = tmpOrder.OrderID & "," & orders
            End If
        Next
        Dim frm As New frmDeletePendingOrders
        frm.Orders = orders
        frm.IsMultiOrder = True
        frm.MultiOrderID = Selected_Row.Cells("ID").Value.ToString
        frm.Show()
    End Sub

    ''' <summary>
    ''' Opens the parent order console on the selected parent.
    ''' </summary>
    Private Sub NewAlgorithmToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewAlgorithmToolStripMenuItem.Click, NewChildOrderToolStripMenuItem.Click, ModifyOrderToolStripMenuItem.Click, ModifyMultiChildToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        ' One handler serves four menu items, and all of them open the console on the selected
        ' parent's ID.
        Open_WEB_ContentPage("/brokers/multi_parent_order_console.php?concealedOrderId=" & Selected_Row.Cells("ID").Value.ToString, "New Algorithm", -1, -1, 1265, 500, 0)
    End Sub

    ''' <summary>
    ''' Shows the selected parent's notes.
    ''' </summary>
    Private Sub NotesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotesToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        Dim notes As New frmDisplayNotes
        ' ToString turns a DBNull note into an empty string, so the dialog opens blank instead of
        ' failing.
        notes.txtText.Text = Selected_Row.Cells("Notes").Value.ToString
        notes.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Market Making Trade Station: opens the market making window on the selected parent and its symbol.
    ''' </summary>
    Private Sub NewMarketMakingAlgoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewMarketMakingAlgoToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        Dim station As New frmMarketMakingAlgo
        station.MultiOrderID = Selected_Row.Cells("ID").Value.ToString
        station.Show()
        ' The station is shown before ConnectASymbol, so the symbol is connected on a window that
        ' is already visible.
        station.ConnectASymbol(Selected_Row.Cells("TickerID").Value.ToString, Selected_Row.Cells("Symbol").Value.ToString, Selected_Row.Cells("MarketSymbol").Value.ToString,
                               Selected_Row.Cells("UserID").Value.ToString, Selected_Row.Cells("Currency").Value.ToString)
    End Sub

    Private Sub btnNewMultiOrder_Click(sender As Object, e As EventArgs) Handles btnNewMultiOrder.Click
        Open_WEB_ContentPage("/brokers/multi_parent_order_console.php", "New Parent Order", -1, -1, 1265, 500, 0)
    End Sub

    ''' <summary>
    ''' Child Orders: reloads the orders; HideWaiting ends the wait when they are in.
    ''' </summary>
    Private Sub UltraButton1_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        ' The button stays disabled when this handler ends, because nothing in it re-enables it.
        BtnRefresh.Enabled = False
        ' The trigger is set before ShowWaiting and the refresh request, so anything polling it
        ' sees True from the start.
        IsShowingPreRefreshTrigger.Item(1UI) = True
        ShowWaiting()
        Master.objMasterAPIConnection.DoRefreshManageOrders()
    End Sub
End Class
End Namespace
