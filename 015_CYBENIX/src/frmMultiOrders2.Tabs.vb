' Drives the order list's preset filter tabs, its filter check boxes, the row context menu and a
' busy indicator beside the refresh button. Each tab handler restyles the tabs from the sender's
' Tag and sets every status, side and lock flag together with its check box. It then clears the
' symbol, ISIN, BBG, parent, child, client-reference and security-type filters and calls
' DoParentFilter. A box clicked by hand switches to the Custom tab, and any Checked change copies
' all boxes back into the flags and filters again. Show and hide of the indicator move themselves
' onto the UI thread.
Imports Infragistics.Win.UltraWinGrid
Imports MRG.Controls.UI
Imports log4net
Imports textBoxwitholder
Imports Infragistics.Documents.Excel
Imports Infragistics.Win
Imports System.Threading
Imports CybenixSharedObjects
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports System.Threading.Tasks
Imports Newtonsoft.Json
Imports CybenixWebAPI
Imports System.ServiceModel
Imports RemotingInterfaces
Imports Websockets
Imports System.Web.Script.Serialization

Namespace CYBENIX
Partial Public Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All tab: turns on every status, side and lock box. ChkSentToOtherSystem and
    ''' FSentToOtherSystem are not set by this or any other tab handler in this file, so they keep
    ''' the user's last choice.
    ''' </summary>
    Private Sub BtnTabAll_Click(sender As Object, e As EventArgs) Handles BtnTabAll.Click
        ResetButtonTabsAppearence(sender.tag)
        ' Each Checked assignment that actually changes a box raises chkFilters_CheckedChanged,
        ' which re-reads all boxes and calls DoParentFilter. So the flag written just before each
        ' box ends up equal to it anyway. Going from Open to All, for example, Executed, Cancelled
        ' and Expired flip, giving three filter passes before the one on the last line.
        FCXLReq = True
        chkCXLReq.Checked = True
        FPFill = True
        ChkpFilled.Checked = True
        FBuy = True
        chkBuy.Checked = True
        FSell = True
        chkSell.Checked = True
        FExecuted = True
        chkExecuted.Checked = True
        FCancelled = True
        chkCancelled.Checked = True
        FOpen = True
        chkOpen.Checked = True
        FLockedByMe = True
        chkLockedByMe.Checked = True
        FlockedByOthers = True
        chkLockedByOthers.Checked = True
        FUnLocked = True
        chkUnLocked.Checked = True
        FExpired = True
        ChkExpired.Checked = True
        ' Text filters are switched off and their inputs reset to the default texts, so the tab
        ' shows every order in its chosen states.
        FSymbol = False
        cbSymbols.Text = "All Symbols"
        FISIN = False
        txtISIN.Text = ""
        FBBG = False
        txtBBG.Text = ""
        FParentID = False
        txtParentID.Text = ""
        FClientRef = False
        txtClientRef.Text = ""
        FSecurityType = False
        CBSecurityType.Text = "All"
        FChildID = False
        txtChildID.Text = ""
        ' Runs after every flag is final; passes triggered midway by box changes saw only partly
        ' updated flags.
        DoParentFilter()
    End Sub
    ''' <summary>
    ''' Open tab: hides executed, cancelled and expired orders but keeps partial fills and cancel
    ''' requests; all lock states stay on.
    ''' </summary>
    Private Sub btnTabOpen_Click(sender As Object, e As EventArgs) Handles btnTabOpen.Click
        ResetButtonTabsAppearence(sender.tag)
        FCXLReq = True
        chkCXLReq.Checked = True
        FPFill = True
        ChkpFilled.Checked = True
        FBuy = True
        chkBuy.Checked = True
        FSell = True
        chkSell.Checked = True
        FExecuted = False
        chkExecuted.Checked = False
        FCancelled = False
        chkCancelled.Checked = False
        FOpen = True
        chkOpen.Checked = True
        FLockedByMe = True
        chkLockedByMe.Checked = True
        FlockedByOthers = True
        chkLockedByOthers.Checked = True
        FUnLocked = True
        chkUnLocked.Checked = True
        FExpired = False
        ChkExpired.Checked = False
        FSymbol = False
        cbSymbols.Text = "All Symbols"
        FISIN = False
        txtISIN.Text = ""
        FBBG = False
        txtBBG.Text = ""
        FParentID = False
        txtParentID.Text = ""
        FClientRef = False
        txtClientRef.Text = ""
        FSecurityType = False
        CBSecurityType.Text = "All"
        FChildID = False
        txtChildID.Text = ""
        DoParentFilter()
    End Sub
    ''' <summary>
    ''' Unlocked tab: all statuses and sides stay on, and only the lock boxes narrow the list,
    ''' leaving just the unlocked state.
    ''' </summary>
    Private Sub BtnTabUnlocked_Click(sender As Object, e As EventArgs) Handles BtnTabUnlocked.Click
        ResetButtonTabsAppearence(sender.tag)
        FCXLReq = True
        chkCXLReq.Checked = True
        FPFill = True
        ChkpFilled.Checked = True
        FBuy = True
        chkBuy.Checked = True
        FSell = True
        chkSell.Checked = True
        FExecuted = True
        chkExecuted.Checked = True
        FCancelled = True
        chkCancelled.Checked = True
        FOpen = True
        chkOpen.Checked = True
        FLockedByMe = False
        chkLockedByMe.Checked = False
        FlockedByOthers = False
        chkLockedByOthers.Checked = False
        FUnLocked = True
        chkUnLocked.Checked = True
        FExpired = True
        ChkExpired.Checked = True
        FSymbol = False
        cbSymbols.Text = "All Symbols"
        FISIN = False
        txtISIN.Text = ""
        FBBG = False
        txtBBG.Text = ""
        FParentID = False
        txtParentID.Text = ""
        FClientRef = False
        txtClientRef.Text = ""
        FSecurityType = False
        CBSecurityType.Text = "All"
        FChildID = False
        txtChildID.Text = ""
        DoParentFilter()
    End Sub
    ''' <summary>
    ''' Executed tab: keeps executed orders and drops open, cancelled and expired ones; partial
    ''' fills, cancel requests and all lock states stay on.
    ''' </summary>
    Private Sub BtnTabExecuted_Click(sender As Object, e As EventArgs) Handles BtnTabExecuted.Click
        ResetButtonTabsAppearence(sender.tag)
        FCXLReq = True
        chkCXLReq.Checked = True
        FPFill = True
        ChkpFilled.Checked = True
        FBuy = True
        chkBuy.Checked = True
        FSell = True
        chkSell.Checked = True
        FExecuted = True
        chkExecuted.Checked = True
        FCancelled = False
        chkCancelled.Checked = False
        FOpen = False
        chkOpen.Checked = False
        FLockedByMe = True
        chkLockedByMe.Checked = True
        FlockedByOthers = True
        chkLockedByOthers.Checked = True
        FUnLocked = True
        chkUnLocked.Checked = True
        FExpired = False
        ChkExpired.Checked = False
        FSymbol = False
        cbSymbols.Text = "All Symbols"
        FISIN = False
        txtISIN.Text = ""
        FBBG = False
        txtBBG.Text = ""
        FParentID = False
        txtParentID.Text = ""
        FClientRef = False
        txtClientRef.Text = ""
        FSecurityType = False
        CBSecurityType.Text = "All"
        FChildID = False
        txtChildID.Text = ""
        DoParentFilter()
    End Sub
    ''' <summary>
    ''' Same box settings as the All tab, plus FPExecutedTab = True; the other handlers in this file
    ''' leave that flag alone.
    ''' </summary>
    Private Sub BtnTabPF_Click(sender As Object, e As EventArgs) Handles BtnTabPF.Click
        ResetButtonTabsAppearence(sender.tag)
        FPExecutedTab = True
        FCXLReq = True
        chkCXLReq.Checked = True
        FPFill = True
        ChkpFilled.Checked = True
        FBuy = True
        chkBuy.Checked = True
        FSell = True
        chkSell.Checked = True
        FExecuted = True
        chkExecuted.Checked = True
        FCancelled = True
        chkCancelled.Checked = True
        FOpen = True
        chkOpen.Checked = True
        FLockedByMe = True
        chkLockedByMe.Checked = True
        FlockedByOthers = True
        chkLockedByOthers.Checked = True
        FUnLocked = True
        chkUnLocked.Checked = True
        FExpired = True
        ChkExpired.Checked = True
        FSymbol = False
        cbSymbols.Text = "All Symbols"
        FISIN = False
        txtISIN.Text = ""
        FBBG = False
        txtBBG.Text = ""
        FParentID = False
        txtParentID.Text = ""
        FClientRef = False
        txtClientRef.Text = ""
        FSecurityType = False
        CBSecurityType.Text = "All"
        FChildID = False
        txtChildID.Text = ""
        DoParentFilter()
    End Sub
    ''' <summary>
    ''' Entry point for anything that leaves the preset combinations. Checked is set before the
    ''' click handler runs so that the panel expansion it causes does not call back in here, because
    ''' ExpandedStateChanged only re-enters while BtnTabCustom is unchecked.
    ''' </summary>
    Private Sub SelectCustomTab()
        BtnTabCustom.Checked = True 'select customTab('Custom')
        BtnTabCustom.CheckState = CheckState.Checked
        ' sender is Nothing here, which is why BtnTabCustom_Click passes the literal "Custom"
        ' instead of reading sender.tag.
        BtnTabCustom_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Custom changes no flags; it only restyles the tabs and opens the filter panel, so the
    ''' current box settings stay in force.
    ''' </summary>
    Private Sub BtnTabCustom_Click(sender As Object, e As EventArgs) Handles BtnTabCustom.Click
        ResetButtonTabsAppearence("Custom")
        UltraExpandableGroupBox1.Expanded = True
    End Sub
    Private Sub UltraExpandableGroupBox1_ExpandedStateChanged(sender As Object, e As EventArgs) Handles UltraExpandableGroupBox1.ExpandedStateChanged
        ' Expanding the panel by hand counts as choosing Custom; collapsing it leaves the selected
        ' tab unchanged.
        If (UltraExpandableGroupBox1.Expanded = True) And (BtnTabCustom.Checked = False) Then
            SelectCustomTab()
        End If
    End Sub
    ''' <summary>
    ''' Cancelled tab: drops executed and open orders but keeps cancelled and expired ones, with all
    ''' sides and lock states.
    ''' </summary>
    Private Sub BtnTabCancelled_Click(sender As Object, e As EventArgs) Handles BtnTabCancelled.Click
        ResetButtonTabsAppearence(sender.tag)
        FCXLReq = True
        chkCXLReq.Checked = True
        FPFill = True
        ChkpFilled.Checked = True
        FBuy = True
        chkBuy.Checked = True
        FSell = True
        chkSell.Checked = True
        FExecuted = False
        chkExecuted.Checked = False
        FCancelled = True
        chkCancelled.Checked = True
        FOpen = False
        chkOpen.Checked = False
        FLockedByMe = True
        chkLockedByMe.Checked = True
        FlockedByOthers = True
        chkLockedByOthers.Checked = True
        FUnLocked = True
        chkUnLocked.Checked = True
        FExpired = True
        ChkExpired.Checked = True
        FSymbol = False
        cbSymbols.Text = "All Symbols"
        FISIN = False
        txtISIN.Text = ""
        FBBG = False
        txtBBG.Text = ""
        FParentID = False
        txtParentID.Text = ""
        FClientRef = False
        txtClientRef.Text = ""
        FSecurityType = False
        CBSecurityType.Text = "All"
        FChildID = False
        txtChildID.Text = ""
        DoParentFilter()
    End Sub
    ''' <summary>
    ''' With no Handles clause, nothing in this file attaches this handler; its settings are
    ''' identical to the Cancelled tab.
    ''' </summary>
    Private Sub BtnTabNew_CheckedChanged(sender As Object, e As EventArgs)
        ResetButtonTabsAppearence(sender.tag)
        FCXLReq = True
        chkCXLReq.Checked = True
        FPFill = True
        ChkpFilled.Checked = True
        FBuy = True
        chkBuy.Checked = True
        FSell = True
        chkSell.Checked = True
        FExecuted = False
        chkExecuted.Checked = False
        FCancelled = True
        chkCancelled.Checked = True
        FOpen = False
        chkOpen.Checked = False
        FLockedByMe = True
        chkLockedByMe.Checked = True
        FlockedByOthers = True
        chkLockedByOthers.Checked = True
        FUnLocked = True
        chkUnLocked.Checked = True
        FExpired = True
        ChkExpired.Checked = True
        FSymbol = False
        cbSymbols.Text = "All Symbols"
        FISIN = False
        txtISIN.Text = ""
        FBBG = False
        txtBBG.Text = ""
        FParentID = False
        txtParentID.Text = ""
        FClientRef = False
        txtClientRef.Text = ""
        FSecurityType = False
        CBSecurityType.Text = "All"
        FChildID = False
        txtChildID.Text = ""
        DoParentFilter()
    End Sub

    ''' <summary>
    ''' Despite its name this handles the tab's Click. The lock boxes keep only orders locked by me,
    ''' while every status stays on.
    ''' </summary>
    Private Sub BtnTabLockedByMe_CheckedChanged(sender As Object, e As EventArgs) Handles BtnTabLockedByMe.Click
        ResetButtonTabsAppearence(sender.tag)
        FCXLReq = True
        chkCXLReq.Checked = True
        FPFill = True
        ChkpFilled.Checked = True
        FBuy = True
        chkBuy.Checked = True
        FSell = True
        chkSell.Checked = True
        FExecuted = True
        chkExecuted.Checked = True
        FCancelled = True
        chkCancelled.Checked = True
        FOpen = True
        chkOpen.Checked = True
        FLockedByMe = True
        chkLockedByMe.Checked = True
        FlockedByOthers = False
        chkLockedByOthers.Checked = False
        FUnLocked = False
        chkUnLocked.Checked = False
        FExpired = True
        ChkExpired.Checked = True
        FSymbol = False
        cbSymbols.Text = "All Symbols"
        FISIN = False
        txtISIN.Text = ""
        FBBG = False
        txtBBG.Text = ""
        FParentID = False
        txtParentID.Text = ""
        FClientRef = False
        txtClientRef.Text = ""
        FSecurityType = False
        CBSecurityType.Text = "All"
        FChildID = False
        txtChildID.Text = ""
        DoParentFilter()
    End Sub

    ''' <summary>
    ''' A box clicked directly moves the tab selection to Custom; the filtering itself follows from
    ''' chkFilters_CheckedChanged.
    ''' </summary>
    Private Sub chkBuy_Click(sender As Object, e As EventArgs) Handles chkBuy.Click
        SelectCustomTab()
    End Sub

    Private Sub chkCancelled_Click(sender As Object, e As EventArgs) Handles chkCancelled.Click
        SelectCustomTab()
    End Sub

    Private Sub chkCXLReq_Click(sender As Object, e As EventArgs) Handles chkCXLReq.Click
        SelectCustomTab()
    End Sub

    Private Sub chkExecuted_Click(sender As Object, e As EventArgs) Handles chkExecuted.Click
        SelectCustomTab()
    End Sub

    Private Sub chkLockedByMe_Click(sender As Object, e As EventArgs) Handles chkLockedByMe.Click
        SelectCustomTab()
    End Sub

    Private Sub chkLockedByOthers_Click(sender As Object, e As EventArgs) Handles chkLockedByOthers.Click
        SelectCustomTab()
    End Sub

    Private Sub chkUnLocked_Click(sender As Object, e As EventArgs) Handles chkUnLocked.Click
        SelectCustomTab()
    End Sub

    Private Sub chkOpen_Click(sender As Object, e As EventArgs) Handles chkOpen.Click
        SelectCustomTab()
    End Sub

    Private Sub ChkpFilled_Click(sender As Object, e As EventArgs) Handles ChkpFilled.Click
        SelectCustomTab()
    End Sub

    Private Sub chkSell_Click(sender As Object, e As EventArgs) Handles chkSell.Click
        SelectCustomTab()
    End Sub
    ''' <summary>
    ''' No Handles clause, so nothing in this file attaches it to an event.
    ''' </summary>
    Private Sub chkNew_Click(sender As Object, e As EventArgs)
        SelectCustomTab()
    End Sub
    ''' <summary>
    ''' No tab handler sets this box, so a click on it is the only way shown here to change it, and
    ''' that click also selects Custom.
    ''' </summary>
    Private Sub ChkSentToOtherSystem_Click(sender As Object, e As EventArgs) Handles ChkSentToOtherSystem.Click
        SelectCustomTab()
    End Sub

    Private Sub ChkExpired_Click(sender As Object, e As EventArgs) Handles ChkExpired.Click
        SelectCustomTab()
    End Sub

    ''' <summary>
    ''' A status, side, lock or sent box changed (by hand or by a tab): its flag follows it and the list is filtered again.
    ''' </summary>
    Private Sub chkFilters_CheckedChanged(sender As Object, e As EventArgs) Handles chkBuy.CheckedChanged, chkSell.CheckedChanged, chkCXLReq.CheckedChanged, chkExecuted.CheckedChanged, chkOpen.CheckedChanged, chkCancelled.CheckedChanged, ChkpFilled.CheckedChanged, chkLockedByMe.CheckedChanged, chkLockedByOthers.CheckedChanged, chkUnLocked.CheckedChanged, ChkExpired.CheckedChanged, ChkSentToOtherSystem.CheckedChanged
        ' All twelve flags are re-read from their boxes, not just the sender's. The outcome
        ' therefore does not depend on which box raised the event or in what order a tab handler
        ' flips them. FSentToOtherSystem is assigned only here.
        FBuy = chkBuy.Checked
        FSell = chkSell.Checked
        FCXLReq = chkCXLReq.Checked
        FExecuted = chkExecuted.Checked
        FOpen = chkOpen.Checked
        FCancelled = chkCancelled.Checked
        FPFill = ChkpFilled.Checked
        FLockedByMe = chkLockedByMe.Checked
        FlockedByOthers = chkLockedByOthers.Checked
        FUnLocked = chkUnLocked.Checked
        FExpired = ChkExpired.Checked
        FSentToOtherSystem = ChkSentToOtherSystem.Checked
        DoParentFilter()
    End Sub

    Private Sub CopyISINToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyISINToolStripMenuItem.Click
        ' The copy items need a selected row and do nothing without one; the cell is copied as its
        ' ToString text.
        If IsNothing(Selected_Row) Then Exit Sub
        Clipboard.SetText(Selected_Row.Cells("ISIN").Value.ToString)
    End Sub

    Private Sub CopyBBGToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyBBGToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        Clipboard.SetText(Selected_Row.Cells("BBG").Value.ToString)
    End Sub

    Private Sub CopySymbolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopySymbolToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        Clipboard.SetText(Selected_Row.Cells("Symbol").Value.ToString)
    End Sub

    Private Sub CopyTargetPriceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyTargetPriceToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        Clipboard.SetText(Selected_Row.Cells("Price").Value.ToString)
    End Sub

    Private Sub CopyTotalQtyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyTotalQtyToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        Clipboard.SetText(Selected_Row.Cells("Total").Value.ToString)
    End Sub

#Region " Waiting Circle "

    ''' <summary>
    ''' Configures loadingCircle1 and places it 10 px right of and 5 px below BtnRefresh's location.
    ''' It adds the circle to the form and subscribes HideWaiting to Master.HideManageOrdersWaitting
    ''' so Master can stop it. Call it once, because each call adds another subscription.
    ''' </summary>
    Private Sub SetUpWaitingIndicator()
        loadingCircle1.BackColor = Color.Transparent
        loadingCircle1.Color = Color.LimeGreen
        loadingCircle1.ForeColor = SystemColors.HotTrack
        loadingCircle1.InnerCircleRadius = 3
        loadingCircle1.Location = New Point(BtnRefresh.Location.X + 10, BtnRefresh.Location.Y + 5)
        loadingCircle1.Name = "loadingCircle1"
        loadingCircle1.NumberSpoke = 10
        loadingCircle1.OuterCircleRadius = 9
        loadingCircle1.RotationSpeed = 70
        loadingCircle1.Size = New Size(19, 19)
        loadingCircle1.SpokeThickness = 2
        loadingCircle1.StylePreset = LoadingCircle.StylePresets.MacOSX
        loadingCircle1.TabIndex = 14
        loadingCircle1.Text = "loadingCircle"

        ' DoEvents pumps pending window messages before the control is added to the form.
        Application.DoEvents()
        Me.Controls.Add(loadingCircle1)
        ' Switch it on.
        AddHandler Master.HideManageOrdersWaitting, AddressOf HideWaiting
    End Sub
    ''' <summary>
    ''' Callable from any thread. Off the UI thread it queues itself with BeginInvoke and returns at
    ''' once, so isShowing is not yet True when such a call returns.
    ''' </summary>
    Private Sub ShowWaiting()
        ' Exceptions from either branch are caught and dropped, so a failed show gives no report
        ' to the caller.
        Try
            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New Action(AddressOf ShowWaiting))
            Else
                isShowing = True
                loadingCircle1.Active = True
                loadingCircle1.BringToFront()
                loadingCircle1.Show()
                loadingCircle1.BackColor = Color.Transparent
                loadingCircle1.InnerCircleRadius = 3
                ' The shown position is 26 px below BtnRefresh, not the 5 px used at setup; with
                ' BtnRefresh at (100, 40) the circle sits at (110, 66).
                loadingCircle1.Location = New Point(BtnRefresh.Location.X + 10, BtnRefresh.Location.Y + 26)
                loadingCircle1.NumberSpoke = 10
                loadingCircle1.OuterCircleRadius = 9
                loadingCircle1.RotationSpeed = 70
                loadingCircle1.SpokeThickness = 2

                Application.DoEvents()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Called directly and through Master.HideManageOrdersWaitting. Off the UI thread it queues
    ''' itself with BeginInvoke like ShowWaiting, and besides hiding the circle it re-enables
    ''' BtnRefresh.
    ''' </summary>
    Public Sub HideWaiting()
        Try
            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New Action(AddressOf HideWaiting))
            Else
                isShowing = False
                BtnRefresh.Enabled = True
                loadingCircle1.Active = False
                loadingCircle1.SendToBack()
                loadingCircle1.Hide()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns a task that completes with True once the item at CUInt(1) in
    ''' IsShowingPreRefreshTrigger reads False. The TaskCompletionSource lets the polling loop set
    ''' the result while the caller awaits ctrl.Task rather than the StartNew task. If that item
    ''' never turns False, the task never completes.
    ''' </summary>
    Private Function WaitForRefresh() As Task(Of Boolean)
        Dim ctrl As New TaskCompletionSource(Of Boolean)()

        Task.Factory.StartNew(Sub()
                                  'check for the refresh happend, refresh happend, reset the prev state to non refresh, cancel refresh waiting loading circle
                                  While True
                                      ' The check comes first, so if the item is already False on
                                      ' entry the loop exits at once and Timer2_Tick never runs.
                                      ' Otherwise Timer2_Tick is called on this pool thread, not
                                      ' the UI thread, every 20 ms.
                                      If Not IsShowingPreRefreshTrigger.Item(CUInt(1)) Then Exit While
                                      Timer2_Tick(Nothing, Nothing)
                                      Thread.Sleep(20)
                                  End While
                                  ctrl.SetResult(True)
                              End Sub)

        Return ctrl.Task
    End Function


    ''' <summary>
    ''' Writes "2" to both the Depth State and CybenixQ Mode settings through SaveSetting before
    ''' opening the depth view for the selected row.
    ''' </summary>
    Private Sub MarketDepthToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketDepthToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        SaveSetting("CybenixTrader", "Depth", "State", "2")
        SaveSetting("CybenixTrader", "CybenixQ", "Mode", "2")
        Application.DoEvents()
        ' The TickerID cell text is converted implicitly to Integer, so it must hold a whole
        ' number; the same id looks up the market in Master.TidVsMKT.
        Dim tid As Integer = Selected_Row.Cells("TickerID").Value.ToString
        Dim sym As String = Selected_Row.Cells("Symbol").Value.ToString

        Master.Start_MDP(tid, sym, Master.TidVsMKT(tid).ToString, MDPID.MarketDepth)
    End Sub

    ''' <summary>
    ''' Compressed depth differs from the item above only in its settings: it writes "1" to Depth
    ''' State and leaves CybenixQ Mode as it is, then opens the same MDPID.MarketDepth view.
    ''' </summary>
    Private Sub MarketDepthCompressedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarketDepthCompressedToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        SaveSetting("CybenixTrader", "Depth", "State", "1")
        Dim tid As Integer = Selected_Row.Cells("TickerID").Value.ToString
        Dim sym As String = Selected_Row.Cells("Symbol").Value.ToString

        Master.Start_MDP(tid, sym, Master.TidVsMKT(tid).ToString, MDPID.MarketDepth)

    End Sub

    ''' <summary>
    ''' Same row lookup as the depth items, but it opens MDPID.FullQuote and writes no settings.
    ''' </summary>
    Private Sub FullQuoteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FullQuoteToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        Dim tid As Integer = Selected_Row.Cells("TickerID").Value.ToString
        Dim sym As String = Selected_Row.Cells("Symbol").Value.ToString

        Master.Start_MDP(tid, sym, Master.TidVsMKT(tid).ToString, MDPID.FullQuote)

    End Sub

    ''' <summary>
    ''' Charts take the ticker id back as a string along with the symbol; no market lookup is done.
    ''' </summary>
    Private Sub ChartsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChartsToolStripMenuItem.Click
        If IsNothing(Selected_Row) Then Exit Sub
        Dim tid As Integer = Selected_Row.Cells("TickerID").Value.ToString
        Dim sym As String = Selected_Row.Cells("Symbol").Value.ToString

        Master.frm.CallChart(tid.ToString, sym)
    End Sub

#End Region


End Class
End Namespace
