' Opens watchlist child windows inside this MDI parent, switches the windows between tabbed and
' tiled layouts, keeps a message grid, and runs the periodic clock and housekeeping routines.
' Every watchlist opener first passes the window title to FindTab, which brings forward an
' existing child whose title matches and so stops a second copy from opening. The market depth and
' previous trades handlers look up a ticker's market in TidVsMKT and pass it to Start_MDP with a
' mode number. CatchMsg moves itself onto the UI thread, drops repeated messages, and keeps the
' grid at no more than 200 rows with the newest on top. thrdTimer and thrdTimer2 refresh the title
' bar and pane captions with the offset clock and trim the working set, and thrdTimer also checks
' once when a broker's password expires.
Option Compare Text
#Region "Imports"
Imports System.Runtime.InteropServices
Imports CybenixDesktop
Imports Newtonsoft.Json

#End Region

Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Running sequence number written into the first cell of each message row; CatchMsg raises it
    ''' by one after every row it adds.
    ''' </summary>
    Private afl As Integer


    ''' <summary>
    ''' Menu handler: the sender's Tag carries the market and its Text is the tab title. An open tab
    ''' with that title is always reused here, while CustomWatchlist reuses one only when multiple
    ''' market windows are not allowed. Any exception is swallowed, so a failed open shows nothing.
    ''' </summary>
    Private Sub CustomXWatchlist(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' SelectedMkt changes even when FindTab then finds an existing tab and no new window
            ' opens.
            SelectedMkt = sender.tag
            If FindTab(sender.text) = True Then
                Return
            End If

            Dim FrmNewWatchlist1 = New FrmNewWatchlist(True, UserName, pass, UserType, StreamServer, StreamPort, SelectedMkt, "", Lang, 3, False, False)
            FrmNewWatchlist1.WatchList1.isCustomeWatchlist = True
            AddHandler FrmNewWatchlist1.WatchList1.Filter, AddressOf Myfiter
            FrmNewWatchlist1.MdiParent = Me
            FrmNewWatchlist1.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens a market watchlist in mode 2 with IsMarket set. Unlike CustomXWatchlist it has no Try,
    ''' so an exception here reaches the caller.
    ''' </summary>
    Private Sub CustomWatchlist(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectedMkt = sender.tag
        If AllowMultipleInstancesOfMarketWatchlist = False Then
            If FindTab(sender.text) = True Then
                Return
            End If
        End If

        Dim FrmNewWatchlist1 = New FrmNewWatchlist(True, UserName, pass, UserType, StreamServer, StreamPort, SelectedMkt, "", Lang, 2, False, False)
        FrmNewWatchlist1.WatchList1.IsMarket = True
        AddHandler FrmNewWatchlist1.WatchList1.Filter, AddressOf Myfiter
        FrmNewWatchlist1.MdiParent = Me
        FrmNewWatchlist1.Show()
    End Sub


    ''' <summary>
    ''' Same as CustomWatchlist, but the market and title are passed in directly, an open tab is
    ''' always reused, and no Filter handler is attached.
    ''' </summary>
    Public Sub openwatchlist(ByVal mkt As String, ByVal txt As String, wltype As Integer)
        SelectedMkt = mkt
        If FindTab(txt) = True Then
            Return
        End If
        Dim FrmNewWatchlist1 = New FrmNewWatchlist(True, UserName, pass, UserType, StreamServer, StreamPort, SelectedMkt, "", Lang, 2, False, False)
        FrmNewWatchlist1.WatchList1.IsMarket = True
        FrmNewWatchlist1.MdiParent = Me
        FrmNewWatchlist1.Show()
    End Sub


    ''' <summary>
    ''' Compares only the part of each child's title before the first "~", trimmed and
    ''' case-insensitive. For example, a child titled "Tadawul ~ 12:00" matches "TADAWUL ". The
    ''' first match is activated and True is returned. Split always returns at least one element, so
    ''' title(0) exists even for an empty title.
    ''' </summary>
    Public Function FindTab(ByVal str As String) As Boolean
        Dim frm As Form
        For Each frm In Me.MdiChildren
            Dim title() As String = frm.Text.Split(New Char() {"~"c})
            If title(0).ToUpper.Trim = str.ToUpper.Trim Then
                frm.Activate()
                Return True
            End If
        Next
        Return False
    End Function


    Private Sub TestSocketToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestSocketToolStripMenuItem.Click
        ' Opens Start_MDP in mode 5 for the last selected ticker and symbol.
        Start_MDP(LastSelectedTicker, LastSelectedSymbol, mkt, 5)

    End Sub

#Region "DockManger Related"
#Region "Windows Forms"

    Private Sub TileVirtacllyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVirtacllyToolStripMenuItem.Click

        ' The tabbed manager is switched off first, so the children are arranged as separate MDI
        ' windows.
        UltraTabbedMdiManager1.Enabled = False
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizantallyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizantallyToolStripMenuItem.Click

        UltraTabbedMdiManager1.Enabled = False
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

#End Region

#End Region

    Private Sub HandelWL1MarketDepth(ByVal SymbolName As String, ByVal TickerID As String)

        Try
            ' Any exception from this lookup or from Start_MDP is swallowed, and nothing opens.
            Dim MKTx = IIf(TidVsMKT(TickerID).ToString Is Nothing, "", TidVsMKT(TickerID).ToString).ToString
            Start_MDP(TickerID, SymbolName, MKTx, 1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HandelWL1PreTrades(ByVal SymbolName As String, ByVal TickerID As String)
        Try
            Dim MKTx = IIf(TidVsMKT(TickerID).ToString Is Nothing, "", TidVsMKT(TickerID).ToString).ToString
            ' Same lookup as HandelWL1MarketDepth, but Start_MDP is called in mode 2 instead of 1.
            Start_MDP(TickerID, SymbolName, MKTx, 2)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MarketDepthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarketDepthToolStripMenuItem.Click

        ' With no ticker selected, nothing opens.
        If LastSelectedTicker = "" Then
            Return
        End If
        Start_MDP(Val(LastSelectedTicker), LastSelectedSymbol, mkt, 1)
    End Sub


    Public Sub CatchMsg(ByVal Tme As String, ByVal Category As String, ByVal MsgBody As String, ByVal Colr As String)
        ' A call from another thread is posted with BeginInvoke and re-enters this method with the
        ' same arguments on the UI thread. The caller does not wait for the row to be added.
        If Me.IGMesg.InvokeRequired Then
            Me.IGMesg.BeginInvoke(New insertmsg(AddressOf CatchMsg), New Object() {Tme, Category, MsgBody, Colr})
        Else
            Try

                ' The key is Category and MsgBody joined with "|". A message with the same
                ' category and body is shown only once, and this method never removes keys, so
                ' trimmed rows cannot come back.
                If Not htmsgs.ContainsKey(Category & "|" & MsgBody) Then

                    ' A message containing "Active" in any case is allowed only once per category.
                    ' A later "Active" message in that category returns here even if its body
                    ' differs, and it is not recorded in htmsgs.
                    If InStr(MsgBody, "Active", CompareMethod.Text) > 0 Then
                        If activeht.ContainsKey(Category) = True Then
                            Return
                        Else
                            activeht.Add(Category, 1)
                        End If
                    End If

                    htmsgs.Add(Category & "|" & MsgBody, 1)

                    ' The new row is added and then moved to index 0, so the grid lists the newest
                    ' message first.
                    Dim xrow As Infragistics.Win.UltraWinGrid.UltraGridRow = IGMesg.DisplayLayout.Bands(0).AddNew
                    xrow.Cells(0).SetValue(afl, False)
                    ' The time shown is local time shifted by DiffTime minutes. For example, 10:00
                    ' with a DiffTime of 60 shows as 11:00 AM.
                    xrow.Cells(1).SetValue(Now.AddMinutes(DiffTime).ToString("d/M/yyyy hh:mm tt"), False)
                    xrow.Cells(2).SetValue(Category, False)
                    xrow.Cells(3).SetValue(MsgBody, False)
                    xrow.Cells(4).SetValue(Colr, False)
                    xrow.ParentCollection.Move(xrow, 0)
                    IGMesg.ActiveRowScrollRegion.ScrollRowIntoView(xrow) ''I put this line will auto scroll to the first record.
                    afl += 1
                    ' Each add removes at most one row, so the grid holds no more than 200 rows
                    ' once it is full. The bottom row is the oldest, and it is deleted without a
                    ' prompt.
                    If IGMesg.Rows.Count > 200 Then
                        IGMesg.Rows(IGMesg.Rows.Count - 1).Delete(False)
                    End If

                End If

            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub ReCalCulateMKTTiming(ByVal MktIDx As String)
    End Sub

    Public Sub thrdTimer()
        ' A reentry guard: a call that arrives while an earlier call is still updating the title
        ' returns at once.
        If IsWorkingInTiming = True Then
            Return
        End If
        IsWorkingInTiming = True

        If Me.InvokeRequired Then
            ' From another thread the title update is posted rather than run here. The K specifier
            ' writes the local offset, so the title reads like "Main ~  14:05:09 GMT +04:00".
            Me.BeginInvoke(New MethodInvoker(Sub() Me.Text = myMainTitleText & " ~ " & Now.AddMinutes(DiffTime).ToString(" HH:mm:ss 'GMT' K")))
        Else

            Me.Text = myMainTitleText & " ~ " & Now.AddMinutes(DiffTime).ToString(" HH:mm:ss 'GMT' K")
        End If
        incremantal += 1
        ' Every fifth call asks Windows to trim the process working set; -1 for both sizes
        ' requests the trim.
        If incremantal Mod 5 = 0 Then
            Try
                SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess().Handle, -1, -1)
            Catch ex As Exception ' kernel32 is Windows only
            End Try
        End If
        ' Resetting the counter after it passes 100000 keeps it well inside Integer range.
        If incremantal > 100000 Then
            incremantal = 0
        End If
        ' The guard is cleared before the password check, so the slower network request is not
        ' covered by it.
        IsWorkingInTiming = False

        ' Only broker users are checked, and only until the alert flag is set. The request is
        ' first made on the 21st call and repeated on each later call until it settles.
        If Not PasswordExpirationAlertShown And UserType = "broker" Then
            TimeTillShowPassExpiredNotification += 1
            If TimeTillShowPassExpiredNotification > 20 Then
                Try

                    Dim errMsgx = ""
                    Dim NewsBx = GetSKPage(ServerPath & "/API/PasswordExpiryInquiryAPI.php?outputType=json", False, "", 0, "", "", "", 10000, False, False)

                    ' With no response, the check gives up once the counter passes 25, giving six
                    ' attempts at counts 21 through 26.
                    If NewsBx Is Nothing Then
                        If TimeTillShowPassExpiredNotification > 25 Then
                            PasswordExpirationAlertShown = True
                        End If

                        Return
                    End If
                    ' If data is empty or parsing fails, the Catch leaves
                    ' PasswordExpirationAlertShown False, so the request is tried again on the
                    ' next call.
                    Dim RtRoot = JsonConvert.DeserializeObject(Of JsonAPIsClasses.UserPasswordExpirationRootClass)(NewsBx)

                    ' The expiry date is read only when isLimited evaluates to 1. Any other value
                    ' ends the checks for the session.
                    If Val(RtRoot.data(0).isLimited) = 1 Then

                        Dim ExpireDate = DateTime.ParseExact(RtRoot.data(0).ExpirationDate.ToString(), "yyyy-MM-dd HH:mm:ss",
                                                             System.Globalization.CultureInfo.InvariantCulture)

                        ' Whole days until expiry. An expiry five hours away gives 0 and the
                        ' "TODAY" alert, and one ten days and three hours away gives 10. A date
                        ' already past shows no alert, but the flag is still set.
                        Dim RemainDays = DateDiff(DateInterval.Day, Now, ExpireDate)
                        If RemainDays = 0 Then
                            errMsgx = "Your password will expire TODAY! you are advised to change it to avoid inconvenience"
                            Master.ShowDesktopAlert("Your Password will Expire!", errMsgx, "PassExpired")
                        ElseIf RemainDays > 0 And RemainDays <= 14 Then

                            errMsgx = "Your password will expire within " & RemainDays & " days, you are advised to change it to avoid inconvenience"
                            Master.ShowDesktopAlert("Your Password will Expire!", errMsgx, "PassExpired")
                        End If
                        PasswordExpirationAlertShown = True
                    Else
                        PasswordExpirationAlertShown = True
                    End If

                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared form of the same working-set trim, so it can be called without a form instance.
    ''' </summary>
    Public Shared Sub minimizeMemory()
        Try

            SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess().Handle, -1, -1)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub thrdTimer2()
        Try

            ' Lang 0 gives English captions aligned left; any other value gives Arabic captions
            ' aligned right.
            If Lang = 0 Then

                ' Each pane key must exist. A missing key throws and skips the remaining captions.
                UltraDockManager1.ControlPanes("watchlist").Text = "Watchlist  " & Now.AddMinutes(DiffTime).ToLongTimeString & " @ +4GMT"
                UltraDockManager1.ControlPanes("watchlist").Settings.ActiveCaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Left
                UltraDockManager1.ControlPanes("watchlist").Settings.CaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Left

                UltraDockManager1.ControlPanes("Nav").Settings.ActiveCaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Left
                UltraDockManager1.ControlPanes("Nav").Text = "Navigator"
                UltraDockManager1.ControlPanes("Nav").Settings.CaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Left


                UltraDockManager1.ControlPanes("CNBC").Text = "Daily News"
                UltraDockManager1.ControlPanes("CNBC").Settings.CaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Left

            Else
                UltraDockManager1.ControlPanes("watchlist").Text = "شاشة التداول  " & Now.AddMinutes(DiffTime).ToLongTimeString & " @ +4 عن جرينتش"
                UltraDockManager1.ControlPanes("watchlist").Settings.CaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Right

                UltraDockManager1.ControlPanes("Nav").Text = "المتصفح"
                UltraDockManager1.ControlPanes("Nav").Settings.CaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Right

                UltraDockManager1.ControlPanes("Nav").Settings.ActiveCaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Right

                UltraDockManager1.ControlPanes("CNBC").Text = "الأخبار اليومية"
                UltraDockManager1.ControlPanes("CNBC").Settings.CaptionAppearance.TextHAlign = Infragistics.Win.HAlign.Right

            End If


        Catch ex As Exception
        End Try

        ' Outside the Try, so it runs even when updating the captions failed.
        Reset_All_Tick()
        Try
            SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess().Handle, -1, -1)
        Catch ex As Exception ' kernel32 is Windows only
        End Try
    End Sub

    Public Sub RunTimer()


    End Sub


    ''' <summary>
    ''' Toggles between tabbed and window view. The menu text names the other view, and Tag records
    ''' the current view as "1" for tabbed or "0" for window.
    ''' </summary>
    Public Sub SwitchToWindowViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchToWindowViewToolStripMenuItem.Click
        If UltraTabbedMdiManager1.Enabled = True Then

            UltraTabbedMdiManager1.Enabled = False
            If Lang = 0 Then

                SwitchToWindowViewToolStripMenuItem.Text = "Switch To Tabbed View"
            Else
                SwitchToWindowViewToolStripMenuItem.Text = "تغيير إلى نمط عرض الصفحات"
            End If
            SwitchToWindowViewToolStripMenuItem.Tag = "0"

            ' In window view the tile, minimize and show commands are enabled. The tabbed branch
            ' disables only the three layout items.
            TabbedMDIToolStripMenuItem.Enabled = True
            TileHorizantallyToolStripMenuItem.Enabled = True
            TileVirtacllyToolStripMenuItem.Enabled = True
            MinimizeAllWindowsToolStripMenuItem.Enabled = True
            ShowAllWindowsToolStripMenuItem.Enabled = True
        Else
            UltraTabbedMdiManager1.Enabled = True
            UltraTabbedMdiManager1.ResetOrientation()

            ' DoEvents lets the re-enabled tabbed manager finish its layout before FixTab runs.
            Application.DoEvents()
            FixTab()

            Application.DoEvents()
            If Lang = 0 Then
                SwitchToWindowViewToolStripMenuItem.Text = "Switch To Window View"
            Else
                SwitchToWindowViewToolStripMenuItem.Text = "تغيير إلى نمط عرض النوافذ"

            End If
            SwitchToWindowViewToolStripMenuItem.Tag = "1"

            TabbedMDIToolStripMenuItem.Enabled = False
            TileHorizantallyToolStripMenuItem.Enabled = False
            TileVirtacllyToolStripMenuItem.Enabled = False
        End If
        Application.DoEvents()
    End Sub
    Private Sub MinimizeAllWindowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizeAllWindowsToolStripMenuItem.Click
        MinimizeAllCybenixWindows()
    End Sub

    Private Sub ShowAllWindowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllWindowsToolStripMenuItem.Click
        RestoreAllCybenixWindows()
    End Sub
    Private Sub UltraTree1_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles UltraTree1.AfterSelect
    End Sub

    Private Sub UltraTree1_BackgroundImageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraTree1.BackgroundImageChanged

    End Sub

    Private Sub UltraTree1_ColumnSetGenerated(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.ColumnSetGeneratedEventArgs) Handles UltraTree1.ColumnSetGenerated

    End Sub

    Private Sub UltraTree1_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles UltraTree1.ControlAdded

    End Sub

    Private Sub UltraTree1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UltraTree1.MouseClick

    End Sub

    Private Sub UltraTree1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UltraTree1.MouseDoubleClick
    End Sub

    Private Sub UltraTree1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UltraTree1.MouseDown
        ' Clicking where there is no node clears the selection.
        lastMouseDownPoint = New Point(e.X, e.Y)
        Dim mynde = UltraTree1.GetNodeFromPoint(UltraTree1.PointToClient(MousePosition))
        If mynde Is Nothing Then
            UltraTree1.SelectedNodes.Clear()
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Try

                ' A left click raises SendDragedItem with ItemId 2 and the first selected node,
                ' then starts a copy drag of its text. With no node selected, SelectedNodes(0)
                ' throws, the Catch swallows it, and no drag starts.
                DrgItm.ItemId = 2
                DrgItm.ItemName = UltraTree1.SelectedNodes(0).Text
                DrgItm.ItemObj = UltraTree1.SelectedNodes(0).DataKey
                RaiseEvent SendDragedItem(DrgItm.itemType, DrgItm.ItemName, DrgItm.ItemId, DrgItm.ItemObj)

                UltraTree1.DoDragDrop(UltraTree1.SelectedNodes(0).Text, DragDropEffects.Copy)

            Catch ex As Exception
            End Try
        End If
    End Sub


#Region "Old Grid Color"

    Private Sub ColorGrid()


    End Sub
#End Region

    Private Sub ColorGridPortfolio()

    End Sub

End Class
End Namespace
