' Menu click handlers for the main MDI form: they open server-side report pages, open trading and
' order tool windows, and toggle user options. Most option handlers follow one pattern: flip the
' menu item's check mark, copy it into a class-level flag that other code reads, then persist it
' with SaveSetting so it survives a restart. Report handlers build a URL from ServerPath plus a
' report path and pass it with the menu text to openWebPage. Text comparison mode is in effect, so
' tests such as UserType <> "broker" ignore case.
Option Compare Text
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports ZallaRex
Imports Infragistics.Win.UltraWinTabControl
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports Infragistics.Win.UltraWinEditors
Imports CookComputing.XmlRpc
Imports System.IO.Compression

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits Form

    Private Sub DerivativesExposureReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DerivativesExposureReportToolStripMenuItem.Click
        ' The query flags set to 0 ask the page to leave out its header, menu, breadcrumbs and
        ' spacing. The result can then sit inside the window that openWebPage creates; the same
        ' flags recur in every report handler below.
        Dim page As String = ServerPath.ToString & "/brokers/derivatives_exposure_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        ' The title comes from the clicked menu item's text through a late-bound call on Object,
        ' which compiles only with Option Strict Off.
        Dim Title As String = sender.Text
        Call openWebPage(page, Title)
    End Sub

    Private Sub DerivativesScriptWisePositionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DerivativesScriptWisePositionsToolStripMenuItem.Click
        Dim page As String = ServerPath.ToString & "/brokers/derivatives_script_wise_positions_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Dim Title As String = sender.Text
        Call openWebPage(page, Title)
    End Sub

    Private Sub MTMReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MTMReportToolStripMenuItem.Click
        Dim page As String = ServerPath.ToString & "/brokers/mtm_report.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Dim Title As String = sender.Text
        Call openWebPage(page, Title)
    End Sub

    ''' <summary>
    ''' Console type is a three-way choice: this item, tlWorkStation and TLConsoleTypeOptions. Each
    ''' handler checks one item, clears the other two and stores a code under Console/State; here
    ''' the code is "1".
    ''' </summary>
    Private Sub tlConsoleAdvanced_Click(sender As Object, e As EventArgs) Handles tlConsoleAdvanced.Click
        SaveSetting("CybenixTrader", "Console", "State", "1")
        TLConsoleTypeOptions.Checked = False
        tlConsoleAdvanced.Checked = True
        tlWorkStation.Checked = False
    End Sub

    Private Sub tlWorkStation_Click(sender As Object, e As EventArgs) Handles tlWorkStation.Click
        ' Stores "2" for the workstation console type. Code that reads Console/State must map
        ' these codes back to the same menu items.
        SaveSetting("CybenixTrader", "Console", "State", "2")
        TLConsoleTypeOptions.Checked = False
        tlConsoleAdvanced.Checked = False
        tlWorkStation.Checked = True
    End Sub

    Private Sub CallRecordingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CallRecordingToolStripMenuItem.Click
        Dim page As String = ServerPath.ToString & "/brokers/call_recording.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Dim Title As String = sender.Text
        Call openWebPage(page, Title)
    End Sub

    Private Sub tlShowWhatsNew_Click(sender As Object, e As EventArgs) Handles tlShowWhatsNew.Click
        ' The key query value is an MD5 hash of a fixed prefix plus today's date as yyyyMMdd. The
        ' key therefore changes each calendar day, and the page opens in the system default
        ' browser, not in openWebPage.
        Dim WhatsNewpage As String = "http://www.desktop-updates.example/desktop/whatsnew.php?key=" + Master.GetMD5Hash("ZT" & Now.ToString("yyyyMMdd"))
        Process.Start(WhatsNewpage)
    End Sub

    Private Sub tlStopShowingInfoTips_Click(sender As Object, e As EventArgs) Handles tlStopShowingInfoTips.Click
        ' A missing value defaults to "1", which means tips are shown. The check mark is inverted
        ' against the stored value: checked means tips are stopped (stored "0").
        Dim showtips = GetSetting("CybenixTrader", "Options", "ShowTips", "1")
        If showtips = "1" Then
            SaveSetting("CybenixTrader", "Options", "ShowTips", "0")
            Me.tlStopShowingInfoTips.Checked = True
        Else
            SaveSetting("CybenixTrader", "Options", "ShowTips", "1")
            Me.tlStopShowingInfoTips.Checked = False
        End If
    End Sub

    Private Sub UseVisualEnhancementsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UseVisualEnhancementsToolStripMenuItem.Click
        ' The branch follows the live Master.UseDoubleBuffering flag rather than the check mark.
        ' The registry value is written as the text "True" or "False" and flips along with the
        ' flag.
        If Master.UseDoubleBuffering Then
            SaveSetting("CybenixTrader", "Options", "UseDoubleBuffering", "False")
            Me.UseVisualEnhancementsToolStripMenuItem.Checked = False
            Master.UseDoubleBuffering = False
        Else
            SaveSetting("CybenixTrader", "Options", "UseDoubleBuffering", "True")
            Me.UseVisualEnhancementsToolStripMenuItem.Checked = True
            Master.UseDoubleBuffering = True
        End If

    End Sub

    ''' <summary>
    ''' Every row the grid initializes is moved to index 0 of its collection, so the latest message
    ''' appears at the top, and then scrolled into view. The lock on the grid serializes this
    ''' move-and-scroll when rows arrive from several threads.
    ''' </summary>
    Private Sub IGMesg_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles IGMesg.InitializeRow
        SyncLock IGMesg
            e.Row.ParentCollection.Move(e.Row, 0)
            DirectCast(IGMesg, UltraGridBase).ActiveRowScrollRegion.ScrollRowIntoView(e.Row)
        End SyncLock
    End Sub

    Private Sub ToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles MassPlacingOrdersToolStripMenuItem15.Click
        ' Only broker users can open the mass order window; for anyone else the click does
        ' nothing.
        If UserType <> "broker" Then Exit Sub
        Dim _obbj As New frmMassPlacingOrders
        _obbj.Show()
    End Sub

    Private Sub SetAveragePrecisionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetAveragePrecisionToolStripMenuItem.Click
        ' The precision window is shown modeless, and each click creates a new instance.
        Dim _obbj As SetAvgPrecision
        _obbj = New SetAvgPrecision
        _obbj.Show()
    End Sub

    Private Sub AllowManualFillInManageOrdersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllowManualFillInManageOrdersToolStripMenuItem.Click
        ' Turning manual fill on or off also forces ShowManualFillOptions to the same state. Its
        ' flag, check mark and stored value ("1"/"0") all move together, so the options can never
        ' stay enabled while manual fill itself is off.
        If AllowManualFillInManageOrders Then
            SaveSetting("CybenixTrader", "Options", "AllowManualFill", "0")
            AllowManualFillInManageOrdersToolStripMenuItem.Checked = False
            AllowManualFillInManageOrders = False
            SaveSetting("CybenixTrader", "Options", "ShowManualFillOptions", "0")
            ShowManualFillOptionsToolStripMenuItem.Checked = False
            ShowManualFillOptions = False
        Else
            SaveSetting("CybenixTrader", "Options", "AllowManualFill", "1")
            AllowManualFillInManageOrdersToolStripMenuItem.Checked = True
            AllowManualFillInManageOrders = True
            SaveSetting("CybenixTrader", "Options", "ShowManualFillOptions", "1")
            ShowManualFillOptionsToolStripMenuItem.Checked = True
            ShowManualFillOptions = True
        End If

    End Sub

    Private Sub ShowManualFillOptionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowManualFillOptionsToolStripMenuItem.Click

        ' Unlike the handler above, this one toggles only the show-options flag and leaves
        ' AllowManualFillInManageOrders unchanged.
        If ShowManualFillOptions Then
            SaveSetting("CybenixTrader", "Options", "ShowManualFillOptions", "0")
            Me.ShowManualFillOptionsToolStripMenuItem.Checked = False
            ShowManualFillOptions = False
        Else
            SaveSetting("CybenixTrader", "Options", "ShowManualFillOptions", "1")
            Me.ShowManualFillOptionsToolStripMenuItem.Checked = True
            ShowManualFillOptions = True
        End If


    End Sub

    Private Sub tlconsoleOptions1_Click(sender As Object, e As EventArgs) Handles tlShowNIN.Click
        ' The check mark is flipped in code rather than by the menu. The flag is then read back
        ' from it, so the flag and the check mark stay equal after every click.
        tlShowNIN.Checked = Not tlShowNIN.Checked
        ShowNININconsole = tlShowNIN.Checked
        SaveSetting("CybenixTrader", "Console", "ShowNIN", ShowNININconsole)
    End Sub

    Private Sub tlShowMKTStatus_Click(sender As Object, e As EventArgs) Handles tlShowMKTStatus.Click
        tlShowMKTStatus.Checked = Not (tlShowMKTStatus.Checked)
        ShowTradingSetting = tlShowMKTStatus.Checked
        ' The value is saved under the section name Watchliat; code that reads it back must use
        ' exactly that section name.
        SaveSetting("CybenixTrader", "Watchliat", "ShowMKTStatus", ShowTradingSetting.ToString)
    End Sub

    Private Sub GroupTradeConsoleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GroupTradeConsoleToolStripMenuItem.Click
        Try
            ' The broker check sits inside the Try, so a non-broker click returns before any
            ' window is made. setBuyMode must run before Show so the console opens already in buy
            ' mode.
            If UserType <> "broker" Then Exit Sub
            Dim _GC As New GroupConsole
            _GC.setBuyMode()
            _GC.SetOnTop()
            _GC.Show()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub NewConditionalOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewConditionalOrderToolStripMenuItem.Click
        Try
            ' The form is shown before its fields are filled. If mappedUserId holds a real id, the
            ' id is placed in txtUName and the form's leave handler runs as though the user had
            ' tabbed out of that box. Focus then moves to the symbol combo. An empty id or "0"
            ' leaves the box blank.
            Dim _obj As New AddTrigger
            _obj.Show()
            _obj.txtUName.Text = mappedUserId
            If mappedUserId = "" Or mappedUserId = "0" Then
                _obj.txtUName.Text = ""
            Else
                _obj.txtUName_Leave(Nothing, Nothing)
                _obj.cbSymbols.Focus()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub NewAlertToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NewAlertToolStripMenuItem1.Click
        Try
            Dim _obj As New AddTrigger
            _obj.Show()
            ' Same flow as the conditional order handler above, but the alert radio button is
            ' checked first. Its CheckedChanged handler is then called directly so the form
            ' switches to alert mode before the user id is processed.
            _obj.RBAlert.Checked = True
            _obj.RBAlert_CheckedChanged(Nothing, Nothing)
            _obj.txtUName.Text = mappedUserId
            If mappedUserId = "" Or mappedUserId = "0" Then
                _obj.txtUName.Text = ""
            Else
                _obj.txtUName_Leave(Nothing, Nothing)
                _obj.cbSymbols.Focus()
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub AskBeforeCancelOrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AskBeforeCancelOrderToolStripMenuItem.Click
        Try
            AskBeforeCancelOrderToolStripMenuItem.Checked = Not AskBeforeCancelOrderToolStripMenuItem.Checked
            AskBeforeCancel = AskBeforeCancelOrderToolStripMenuItem.Checked
            SaveSetting("CybenixTrader", "Options", "AskBeforeCancel", AskBeforeCancel.ToString)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ConnectSelectedUserWithManageOrdersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConnectSelectedUserWithManageOrdersToolStripMenuItem.Click
        Try

            ' Besides saving the flag, this handler rewires every open Manage Orders child,
            ' matched by title with case and surrounding spaces ignored, so the change takes
            ' effect at once. Each such child must be a frmManagorderGrouped for the cast to
            ' succeed.
            ConnectSelectedUserWithManageOrdersToolStripMenuItem.Checked = Not ConnectSelectedUserWithManageOrdersToolStripMenuItem.Checked
            ConnectSelectedUserWithManageOrders = ConnectSelectedUserWithManageOrdersToolStripMenuItem.Checked
            SaveSetting("CybenixTrader", "Options", "ConnectSelectedUserWithManageOrders", ConnectSelectedUserWithManageOrders.ToString)
            For Each frm As Form In Me.MdiChildren
                If frm.Text.ToUpper.Trim = "MANAGE ORDERS" Then

                    If ConnectSelectedUserWithManageOrders = True Then
                        Dim frmManagorder As frmManagorderGrouped = CType(frm, frmManagorderGrouped)
                        ' RemoveHandler runs before AddHandler so a form that was already
                        ' subscribed ends up with exactly one subscription. Without it, repeated
                        ' clicks would deliver each ActiveUserChanged event several times.
                        RemoveHandler Master.ActiveUserChanged, AddressOf frmManagorder.ActiveUserChanged
                        AddHandler Master.ActiveUserChanged, AddressOf frmManagorder.ActiveUserChanged
                    Else
                        Dim frmManagorder As frmManagorderGrouped = CType(frm, frmManagorderGrouped)
                        ' When the option is off, unsubscribing stops open Manage Orders windows
                        ' from following the active user. Windows opened later are not handled
                        ' here.
                        RemoveHandler Master.ActiveUserChanged, AddressOf frmManagorder.ActiveUserChanged
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ShowZeroBalanceInConsoleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowZeroBalanceInConsoleToolStripMenuItem.Click
        Try
            ShowZeroBalanceInConsoleToolStripMenuItem.Checked = Not ShowZeroBalanceInConsoleToolStripMenuItem.Checked
            ShowZeroBalanceInConsole = ShowZeroBalanceInConsoleToolStripMenuItem.Checked
            SaveSetting("CybenixTrader", "Options", "ShowZeroBalanceInConsole", ShowZeroBalanceInConsole.ToString)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MassPlacingConditionalOrdersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MassPlacingConditionalOrdersToolStripMenuItem.Click
        Try
            ' Each click opens a separate modeless mass conditional order window.
            Dim _obj As New frmMassPlacingTriggers
            _obj.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ManageConditionalOrdersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManageConditionalOrdersToolStripMenuItem.Click
        Dim _object As New frmManageTriggers
        _object.Show()
    End Sub

    Private Sub OpenSearchWhenUserIDIsWrongToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenSearchWhenUserIDIsWrongToolStripMenuItem.Click
        OpenSearchWhenUserIDIsWrongToolStripMenuItem.Checked = Not OpenSearchWhenUserIDIsWrongToolStripMenuItem.Checked
        OpenSearchWhenUserIDWrong = OpenSearchWhenUserIDIsWrongToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "OpenSearchWhenUserIDWrong", OpenSearchWhenUserIDWrong.ToString)
    End Sub

    Private Sub OpenWebPagesInTopMostStateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenWebPagesInTopMostStateToolStripMenuItem.Click
        OpenWebPagesInTopMostStateToolStripMenuItem.Checked = Not OpenWebPagesInTopMostStateToolStripMenuItem.Checked
        OpenWebPageInTopMostState = OpenWebPagesInTopMostStateToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "OpenWebPageInTopMostMode", OpenWebPageInTopMostState.ToString)
    End Sub

    Private Sub ConsolidatedStatementOfAccountToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsolidatedStatementOfAccountToolStripMenuItem.Click
        Dim page As String = ServerPath.ToString & "/Component/dynamic_report.php?name=consolidate_statement_of_account&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displayCommands=0&displaySpace=0"
        Dim Title As String = sender.Text
        Call openWebPage(page, Title)
    End Sub

    Private Sub DontAutoFillSymbolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DontAutoFillSymbolToolStripMenuItem.Click
        DontAutoFillSymbolToolStripMenuItem.Checked = Not DontAutoFillSymbolToolStripMenuItem.Checked
        DontAutoFillSymbolInConsole = DontAutoFillSymbolToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "DontAutoFillSymbolInConsole", DontAutoFillSymbolInConsole.ToString)
    End Sub

    Private Sub ContainsSearchStringToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContainsSearchStringToolStripMenuItem.Click
        ' The four search-mode items act as a radio group: each handler checks itself, clears the
        ' other three, and stores a code in DefaultSearchType. The codes are 1 for contains, 2 for
        ' starts with, 3 for ends with and 4 for exact.
        ContainsSearchStringToolStripMenuItem.Checked = True
        StartsWithSearchStringToolStripMenuItem.Checked = False
        EndsWithSearchStringToolStripMenuItem.Checked = False
        ExactStringToolStripMenuItem.Checked = False
        DefaultSearchType = "1"
        SaveSetting("CybenixTrader", "Options", "DefaultSearchType", DefaultSearchType)
    End Sub

    Private Sub StartsWithSearchStringToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StartsWithSearchStringToolStripMenuItem.Click
        ContainsSearchStringToolStripMenuItem.Checked = False
        StartsWithSearchStringToolStripMenuItem.Checked = True
        EndsWithSearchStringToolStripMenuItem.Checked = False
        ExactStringToolStripMenuItem.Checked = False
        ' Code "2" selects starts-with matching and is saved as text, like the other codes.
        DefaultSearchType = "2"
        SaveSetting("CybenixTrader", "Options", "DefaultSearchType", DefaultSearchType)
    End Sub

    Private Sub EndsWithSearchStringToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EndsWithSearchStringToolStripMenuItem.Click
        ContainsSearchStringToolStripMenuItem.Checked = False
        StartsWithSearchStringToolStripMenuItem.Checked = False
        EndsWithSearchStringToolStripMenuItem.Checked = True
        ExactStringToolStripMenuItem.Checked = False
        ' Code "3" selects ends-with matching.
        DefaultSearchType = "3"
        SaveSetting("CybenixTrader", "Options", "DefaultSearchType", DefaultSearchType)
    End Sub

    Private Sub ExactStringToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExactStringToolStripMenuItem.Click
        ContainsSearchStringToolStripMenuItem.Checked = False
        StartsWithSearchStringToolStripMenuItem.Checked = False
        EndsWithSearchStringToolStripMenuItem.Checked = False
        ExactStringToolStripMenuItem.Checked = True
        ' Code "4" selects exact matching.
        DefaultSearchType = "4"
        SaveSetting("CybenixTrader", "Options", "DefaultSearchType", DefaultSearchType)
    End Sub

    Private Sub ShowPlotterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideManageOrdersTabToolStripMenuItem.Click
        ' Hiding the Manage Orders entry also hides the separator ToolStripSeparator18, so the
        ' menu does not show a stray divider. Both take their visibility from the inverse of the
        ' stored flag.
        Me.HideManageOrdersTabToolStripMenuItem.Checked = Not Me.HideManageOrdersTabToolStripMenuItem.Checked
        HideManageOrdersTab = HideManageOrdersTabToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "HideManageOrdersTab", HideManageOrdersTab.ToString)
        ManageToolStripMenuItem.Visible = Not HideManageOrdersTab
        ToolStripSeparator18.Visible = Not HideManageOrdersTab
    End Sub

    Private Sub CloseModifyConsoleOnSubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseModifyConsoleOnSubmitToolStripMenuItem.Click
        Me.CloseModifyConsoleOnSubmitToolStripMenuItem.Checked = Not Me.CloseModifyConsoleOnSubmitToolStripMenuItem.Checked
        CloseModifyConsoleOnSubmit = Me.CloseModifyConsoleOnSubmitToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "CloseModifyConsoleOnSubmit", CloseModifyConsoleOnSubmit.ToString)
    End Sub

    Private Sub NewChartToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NewChartToolStripMenuItem1.Click
        Try
            ' The chart picker is modal and forced topmost. CallChart runs only on OK and takes
            ' the class-level chrTid and chrSymbol values as they stand once the dialog closes.
            Dim _openchart1 As New frmOpenChart
            _openchart1.TopMost = True
            If _openchart1.ShowDialog = DialogResult.OK Then
                CallChart(chrTid, chrSymbol)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly, whatever the dialog result.
            _openchart1.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Forced logout after failed credentials. ImLoggingout guards against re-entry, so a second
    ''' call while one is in progress returns at once, and it is cleared at the end so a later
    ''' forced logout can run again.
    ''' </summary>
    Public Sub Force_Me_Logout()
        If ImLoggingout Then Exit Sub
        ImLoggingout = True
        ' BroadCastBackRequest runs before the message box. The box uses DefaultDesktopOnly, so it
        ' appears on the default desktop without an owner window, and it blocks this handler until
        ' dismissed.
        BroadCastBackRequest()
        ' The caption is WhiteCompanyName when IsZenratraHub is set; otherwise it is the fixed
        ' application title.
        If IsZenratraHub Then
            MessageBox.Show("You failed to provide correct credentials!, you are logged out from this session.", WhiteCompanyName, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
        Else
            MessageBox.Show("You failed to provide correct credentials!, you are logged out from this session.", "CybenixTrader", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
        End If

        ' restrating is set to True before the normal logout handler is invoked with null
        ' arguments. It is not cleared in this method.
        restrating = True
        LogoutToolStripMenuItem_Click(Nothing, Nothing)
        ImLoggingout = False

    End Sub

    Private Sub AskForCredentialsToCancelAllOrdersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AskForCredentialsToCancelAllOrdersToolStripMenuItem.Click
        Try
            ' Turning this protection off needs credentials; turning it on does not. When the
            ' option is on and the user is a broker, FrmCheckCredentials decides the outcome. When
            ' the user is not a broker, no branch runs and the option stays on.
            If AskForCredentialsToCancelAllOrders Then

                If UserType = "broker" Then
                    Dim fobj As New FrmCheckCredentials
                    Dim Xcv As DialogResult = fobj.ShowDialog
                    If Xcv = Windows.Forms.DialogResult.Cancel Then
                        MessageBox.Show("Sorry! you are not allowed to change this unless you provide correct Credentials !")
                        ' Each cancelled prompt adds one failed attempt. For example, with the
                        ' count at 4, another cancel makes it 5, which meets the >= 5 limit and
                        ' calls Force_Logout. The check mark is put back to on in every refusal.
                        NumberOfTrialsToCancelAllConditionalOrders = NumberOfTrialsToCancelAllConditionalOrders + 1
                        If NumberOfTrialsToCancelAllConditionalOrders >= 5 Then Force_Logout()
                        AskForCredentialsToCancelAllOrdersToolStripMenuItem.Checked = True
                        Exit Sub
                    ElseIf Xcv = Windows.Forms.DialogResult.OK Then
                        ' A successful check resets the attempt count to 0 and only then clears
                        ' and saves the option.
                        NumberOfTrialsToCancelAllConditionalOrders = 0
                        AskForCredentialsToCancelAllOrdersToolStripMenuItem.Checked = False
                        AskForCredentialsToCancelAllOrders = AskForCredentialsToCancelAllOrdersToolStripMenuItem.Checked
                        SaveSetting("CybenixTrader", "Options", "AskForCredentialsToCancelAllOrders", AskForCredentialsToCancelAllOrders.ToString)
                    Else
                        ' Any dialog result other than OK or Cancel is treated as a failure. It
                        ' does not add to the attempt count, and the option stays on.
                        MsgBox("Error")
                        AskForCredentialsToCancelAllOrdersToolStripMenuItem.Checked = True
                        Exit Sub
                    End If
                End If
            Else
                ' When the option is currently off, it simply toggles on with no prompt.
                AskForCredentialsToCancelAllOrdersToolStripMenuItem.Checked = Not AskForCredentialsToCancelAllOrdersToolStripMenuItem.Checked
                AskForCredentialsToCancelAllOrders = AskForCredentialsToCancelAllOrdersToolStripMenuItem.Checked
                SaveSetting("CybenixTrader", "Options", "AskForCredentialsToCancelAllOrders", AskForCredentialsToCancelAllOrders.ToString)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub UseF1F2WithGroupConsoleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UseF1F2WithGroupConsoleToolStripMenuItem.Click
        UseF1F2WithGroupConsoleToolStripMenuItem.Checked = Not UseF1F2WithGroupConsoleToolStripMenuItem.Checked
        UseF1F2WithGroupConsole = UseF1F2WithGroupConsoleToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "UseF1F2WithGroupConsole", UseF1F2WithGroupConsole.ToString)
        ' F1 and F2 move between the single-order and group consoles. When the option is on, the
        ' single items lose their keys and the group buy and sell items get F1 and F2. When it is
        ' off, group buy goes back to Ctrl+G, group sell gets no key, and New Trade and New Sell
        ' take F1 and F2 again. In each branch, keys are cleared or reassigned before F1 and F2
        ' are given out, so each key belongs to one item at a time.
        If UseF1F2WithGroupConsole Then
            Me.NewTradeToolStripMenuItem.ShortcutKeys = Keys.None
            Me.NewSellToolStripMenuItem.ShortcutKeys = Keys.None
            GroupTradeConsoleToolStripMenuItem.ShortcutKeys = Keys.F1
            GroupTradeConsoleSellToolStripMenuItem.ShortcutKeys = Keys.F2
        Else
            GroupTradeConsoleToolStripMenuItem.ShortcutKeys = CType((Keys.Control Or Keys.G), Keys)
            GroupTradeConsoleSellToolStripMenuItem.ShortcutKeys = Keys.None
            NewTradeToolStripMenuItem.ShortcutKeys = Keys.F1
            NewSellToolStripMenuItem.ShortcutKeys = Keys.F2
        End If
    End Sub


    Private Sub GroupTradeConsoleSellToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GroupTradeConsoleSellToolStripMenuItem.Click
        Try
            ' Same broker-only check as the buy version; setSellMode makes the group console open
            ' on the sell side.
            If UserType <> "broker" Then Exit Sub
            Dim _GC As New GroupConsole
            _GC.setSellMode()
            _GC.SetOnTop()
            _GC.Show()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TradeDailySummaryToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles TradeDailySummaryToolStripMenuItem.Click
        Dim page As String = ServerPath.ToString & "/brokers/trade_daily_summary.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        ' The menu item text is passed straight through as the window title.
        Call openWebPage(page, sender.Text)
    End Sub

    Private Sub AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem.Click
        AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem.Checked = Not AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem.Checked
        ' Flag and check mark are saved together as "True" or "False", the same scheme as the two
        ' symbol-search options below.
        Always_Use_Limit_Up_Down_With_MKT = AlwaysUseLimtUpDownWithMKTOrdersToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "Always_Use_Limit_Up_Down_With_MKT", Always_Use_Limit_Up_Down_With_MKT.ToString)
    End Sub

    Private Sub HideISINFromSymbolSearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideISINFromSymbolSearchToolStripMenuItem.Click
        HideISINFromSymbolSearchToolStripMenuItem.Checked = Not HideISINFromSymbolSearchToolStripMenuItem.Checked
        ' The value is saved under the key HideISINFromSymbolSerach, spelled exactly like the
        ' flag; any reader of this setting must use the same key.
        HideISINFromSymbolSerach = HideISINFromSymbolSearchToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "HideISINFromSymbolSerach", HideISINFromSymbolSerach.ToString)
    End Sub

    Private Sub HideBloombergFromSymbolSearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideBloombergFromSymbolSearchToolStripMenuItem.Click
        HideBloombergFromSymbolSearchToolStripMenuItem.Checked = Not HideBloombergFromSymbolSearchToolStripMenuItem.Checked
        ' Saved under a key that matches the flag name HideBloombergFromSymbolSerach, following
        ' the same pattern as the ISIN option.
        HideBloombergFromSymbolSerach = HideBloombergFromSymbolSearchToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "HideBloombergFromSymbolSerach", HideBloombergFromSymbolSerach.ToString)

    End Sub

    Private Sub CustomerGainLossToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CustomerGainLossToolStripMenuItem.Click
        Dim page As String = ServerPath.ToString & "/brokers/customer_gain_loss.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Dim Title As String = sender.Text
        Call openWebPage(page, Title)
    End Sub

    Private Sub HistoricalOrdersReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HistoricalOrdersReportToolStripMenuItem.Click
        ' The historical orders report opens a local filter window rather than a server web page.
        Dim _object As frmMngOrderFilter
        _object = New frmMngOrderFilter
        _object.Show()
    End Sub

    Private Sub DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem.Click
        DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem.Checked = Not DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem.Checked
        ' The menu item and the flag differ in name. The flag and its registry key are
        ' DontLaunchBuyConsoleAfterHittingEnterOnWatchList, so the key is what other code must
        ' read.
        DontLaunchBuyConsoleAfterHittingEnterOnWatchList = DontLaunchConsoleAfterHittingEnterOnWatchListToolStripMenuItem.Checked
        SaveSetting("CybenixTrader", "Options", "DontLaunchBuyConsoleAfterHittingEnterOnWatchList", DontLaunchBuyConsoleAfterHittingEnterOnWatchList.ToString)
    End Sub

    Private Sub HistoricalOrdersClientsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HistoricalOrdersClientsToolStripMenuItem1.Click
        ' This report uses the clients path rather than the brokers path; the display flags are
        ' the same as the other reports.
        Dim page As String = ServerPath.ToString & "/clients/manage_order.php?displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        Dim Title As String = sender.Text
        Call openWebPage(page, Title)
    End Sub
End Class
End Namespace
