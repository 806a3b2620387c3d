' Receives watchlist quote updates and hands each one to ProcessComingRows on a background task.
' It also switches which connection-manager event, WatchlistData or watchlistMsg, feeds the
' control. A timer handler reads comma-separated "time,row,column" entries from Q, restores the
' look of each grid cell once its entry is older than 0.75 seconds, calls ResetBC for that cell,
' and then starts RedrawDirection on a new thread. The other handlers serve menus and buttons for
' the current ticker in Cticker: symbol info, company profile, full quote, news, adding to the web
' symbols, and hiding or showing columns, with drawchecks keeping the column menu's check marks in
' step with the hidden columns. Option Compare Text makes the plain string comparisons and InStr
' calls here case-insensitive unless a call passes CompareMethod.Binary.
Option Compare Text

Imports System.Timers
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports WIE2
Imports ZalriVio

Namespace CYBENIX
Partial Public Class WatchList2
    Inherits System.Windows.Forms.UserControl

#Region "Events"
#End Region

#Region "Variables"
#End Region

#Region "Controls"
#End Region


    ''' <summary>
    ''' Returns at once, because the lambda captures the arguments and ProcessComingRows runs on a
    ''' thread-pool thread, so whoever raises the update is not held up by grid work. Tasks keep no
    ''' order among themselves, so two updates for the same ticker may be processed in a different
    ''' order than they arrived.
    ''' </summary>
    Public Sub WatchlistData(strSymbol As String, strSymbolAlias As String, strDesc As String,
                                 pClose As String, High As String, Low As String, Bid As String,
                                 BidVol As String, Offer As String, OfferVol As String, cPrice As String,
                                 Trades As String, Percent As String, mVolume As String, mValue As String,
                                 vChange As String, TickerID As Integer, AvgPrice As String, mkt As String,
                                 shares As String, avgcoas As String, l52 As String, h52 As String,
                                 open As String, ByVal max As String, min As String, DCH As String, DCL As String, IndicativeOpenPrice As String, IndicativeOpenVolume As String, IndicativeClosePrice As String, IndicativeCloseVolume As String)
        ' Any failure while starting the task is ignored and the update goes unprocessed without
        ' notice.
        On Error Resume Next
        If IsNothing(TickerID) Then Exit Sub
        Task.Factory.StartNew(Sub() ProcessComingRows(strSymbol, strSymbolAlias, strDesc,
                                     pClose, High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades, Percent, mVolume, mValue,
                                     vChange, TickerID, AvgPrice, shares, avgcoas, l52, h52, open, max, min, DCH, DCL, IndicativeOpenPrice, IndicativeOpenVolume, IndicativeClosePrice, IndicativeCloseVolume))
    End Sub


    ''' <summary>
    ''' True routes WatchlistData events to ExtraWL and stops watchlistMsg; False does the reverse.
    ''' Both handlers are removed before one is added, so a second call with the same flag leaves it
    ''' attached once.
    ''' </summary>
    Public Sub watchlistMode(ByVal flage As Boolean)
        ' Any exception is swallowed, so a failure after a RemoveHandler can leave neither handler
        ' attached.
        Try
            If flage = True Then
                RemoveHandler Master.objfrmConnectionManager.watchlistMsg, AddressOf WatchlistMsgHnadler
                RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
                AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
            Else
                RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
                RemoveHandler Master.objfrmConnectionManager.watchlistMsg, AddressOf WatchlistMsgHnadler
                AddHandler Master.objfrmConnectionManager.watchlistMsg, AddressOf WatchlistMsgHnadler
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TmrCon_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each tick makes one call to ConnectToSolvovia.
        ConnectToSolvovia()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only when WatchlistDocked is true does the click re-enable the watchlist selector and
        ' the grid and hide the loading group; otherwise it does nothing.
        If WatchlistDocked Then
            CboWl.Enabled = True
            GrpLoading.Visible = False
            WlGrid.Enabled = True
        End If
    End Sub
    Private Sub ChkSymbols(sender As System.Object, e As ElapsedEventArgs)

    End Sub
    Public Sub CheckActvity(sender As System.Object, e As ElapsedEventArgs)
        Try

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' An entry is read with Peek and dequeued only once it is older than 0.75 seconds, and the
    ''' loop stops at the first younger entry, so entries behind it wait for a later tick. The loop
    ''' end is fixed at Q.Count on entry, so entries added during the pass also wait. An exception
    ''' ends the pass for this tick, but RedrawDirection still starts afterwards. It does not start
    ''' when there is nothing to process.
    ''' </summary>
    Private Sub RestoreAppearance_Tick(sender As Object, e As ElapsedEventArgs)
        Try
            If Q.Count = 0 Then Exit Sub
            Recheck_Ctr += 1
            For i As Integer = 1 To Q.Count
                Dim st As String = Q.Peek
                ' The first comma splits off the time stamp, read with Val, and the second
                ' separates the row from the column. An entry with no comma makes a equal to 0, so
                ' Left gets -1 and throws, which ends the pass while the entry is still at the
                ' head.
                Dim a As Integer = InStr(1, st, ",")

                Dim b As Double = Val(Strings.Left(st, a - 1))
                st = Mid(st, a + 1)

                a = InStr(1, st, ",")
                Dim row As Integer = Strings.Left(st, a - 1)
                Dim Col As Integer = Mid(st, a + 1)

                ' DateAndTime.Timer counts seconds since midnight, so adding 86400 before Mod
                ' keeps the age positive across midnight. For example, a stamp of 86399.5 read at
                ' Timer 0.5 gives (0.5 - 86399.5 + 86400) Mod 86400 = 1, which passes the 0.75
                ' test.
                If (DateAndTime.Timer - b + 86400) Mod 86400 > 0.75 Then
                    Q.Dequeue()

                    If Col = WatchList2.Columns.change Then
                        If (WlGrid.Rows(row).Cells(WatchList2.Columns.change).Value).ToString.Replace(",", "") > (WlGrid.Rows(row).Cells(WatchList2.Columns.high).Value).ToString.Replace(",", "") Then
                            WlGrid.Rows(row).Cells(WatchList2.Columns.change).Appearance.FontData.Bold = True
                        ElseIf (WlGrid.Rows(row).Cells(WatchList2.Columns.change).Value).ToString.Replace(",", "") < (WlGrid.Rows(row).Cells(WatchList2.Columns.high).Value).ToString.Replace(",", "") Then
                            WlGrid.Rows(row).Cells(WatchList2.Columns.change).Appearance.FontData.Bold = True
                        Else
                            WlGrid.Rows(row).Cells(WatchList2.Columns.change).Appearance.FontData.Bold = True
                        End If
                    ElseIf Col = WatchList2.Columns.change_prc Then
                        ' A blank or single-space value only takes the background of the row's
                        ' SYMBOL_ALIAS cell. Any other value is compared with 0 and shown in bold:
                        ' green above zero, red below and blue at zero. A value that cannot be
                        ' read as a number throws after its entry was dequeued, so the remaining
                        ' entries wait for the next tick.
                        If WlGrid.Rows(row).Cells(Columns.change_prc).Value = "" Or WlGrid.Rows(row).Cells(Columns.change_prc).Value = " " Then
                            WlGrid.Rows(row).Cells(Columns.change_prc).Appearance.BackColor = WlGrid.Rows(row).Cells(Columns.SYMBOL_ALIAS).Appearance.BackColor
                        Else
                            If WlGrid.Rows(row).Cells(WatchList2.Columns.change_prc).Value > 0 Then
                                WlGrid.Rows(row).Cells(WatchList2.Columns.change_prc).Appearance.ForeColor = Color.Green
                                WlGrid.Rows(row).Cells(WatchList2.Columns.change_prc).Appearance.FontData.Bold = True
                            ElseIf WlGrid.Rows(row).Cells(WatchList2.Columns.change_prc).Value < 0 Then
                                WlGrid.Rows(row).Cells(WatchList2.Columns.change_prc).Appearance.ForeColor = Color.Red
                                WlGrid.Rows(row).Cells(WatchList2.Columns.change_prc).Appearance.FontData.Bold = True
                            Else
                                WlGrid.Rows(row).Cells(WatchList2.Columns.change_prc).Appearance.ForeColor = Color.Blue
                                WlGrid.Rows(row).Cells(WatchList2.Columns.change_prc).Appearance.FontData.Bold = True
                            End If
                        End If
                    ElseIf Col = WatchList2.Columns.vol Then
                        ' The vol cell follows the same blank and sign rules as change_prc.
                        If WlGrid.Rows(row).Cells(Columns.vol).Value = "" Or WlGrid.Rows(row).Cells(Columns.vol).Value = " " Then
                            WlGrid.Rows(row).Cells(Columns.vol).Appearance.BackColor = WlGrid.Rows(row).Cells(Columns.SYMBOL_ALIAS).Appearance.BackColor
                        Else
                            If WlGrid.Rows(row).Cells(WatchList2.Columns.vol).Value > 0 Then
                                WlGrid.Rows(row).Cells(WatchList2.Columns.vol).Appearance.ForeColor = Color.Green
                                WlGrid.Rows(row).Cells(WatchList2.Columns.vol).Appearance.FontData.Bold = True
                            ElseIf WlGrid.Rows(row).Cells(WatchList2.Columns.vol).Value < 0 Then
                                WlGrid.Rows(row).Cells(WatchList2.Columns.vol).Appearance.ForeColor = Color.Red
                                WlGrid.Rows(row).Cells(WatchList2.Columns.vol).Appearance.FontData.Bold = True
                            Else
                                WlGrid.Rows(row).Cells(WatchList2.Columns.vol).Appearance.ForeColor = Color.Blue
                                WlGrid.Rows(row).Cells(WatchList2.Columns.vol).Appearance.FontData.Bold = True
                            End If
                        End If
                    Else
                        ' Any other column drops all its cell-level appearance settings and falls
                        ' back to the row and column appearance.
                        WlGrid.Rows(row).Cells(Col).Appearance.Reset()
                    End If
                    ' ResetBC runs for every dequeued entry, whichever branch was taken.
                    ResetBC(row, Col)
                Else
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
        Dim restDirection As System.Threading.Thread
        ' A new thread is created on every tick that found entries, whether or not any of them was
        ' dequeued.
        restDirection = New Threading.Thread(AddressOf RedrawDirection)
        restDirection.Start()
    End Sub

    ''' <summary>
    ''' Drains entries the same way as RestoreAppearance_Tick, with three differences. The empty
    ''' check comes before error handling is set. On Error Resume Next skips a failing statement and
    ''' carries on with the next one instead of ending the pass. The change, change_prc and vol
    ''' cells always get the SYMBOL_ALIAS cell's background after their text is styled, with no
    ''' blank-value test.
    ''' </summary>
    Private Sub RestoreAppearance_Tick1(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        If Q.Count = 0 Then Exit Sub
        On Error Resume Next
        Recheck_Ctr += 1
        For i As Integer = 1 To Q.Count
            Dim st As String = Q.Peek
            Dim a As Integer = InStr(1, st, ",")
            Dim b As Double = Val(Strings.Left(st, a - 1))
            st = Mid(st, a + 1)
            a = InStr(1, st, ",")
            Dim RowIndex As Integer = Strings.Left(st, a - 1)
            Dim ColIndex As Integer = Mid(st, a + 1)
            If (DateAndTime.Timer - b + 86400) Mod 86400 > 0.75 Then
                Q.Dequeue()
                If ColIndex = WatchList2.Columns.change Then
                    If WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change).Value.ToString.Replace(",", "") > (WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.high).Value).ToString.Replace(",", "") Then
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change).Appearance.FontData.Bold = True
                    ElseIf WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change).Value.ToString.Replace(",", "") < (WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.high).Value).ToString.Replace(",", "") Then
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change).Appearance.FontData.Bold = True
                    Else
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change).Appearance.FontData.Bold = True
                    End If
                    WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change).Appearance.BackColor = WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.SYMBOL_ALIAS).Appearance.BackColor
                ElseIf ColIndex = WatchList2.Columns.change_prc Then
                    If WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change_prc).Value > 0 Then
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change_prc).Appearance.ForeColor = Color.Green
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change_prc).Appearance.FontData.Bold = True
                    ElseIf WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change_prc).Value < 0 Then
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change_prc).Appearance.ForeColor = Color.Red
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change_prc).Appearance.FontData.Bold = True
                    Else
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change_prc).Appearance.ForeColor = Color.Blue
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change_prc).Appearance.FontData.Bold = True
                    End If
                    WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.change_prc).Appearance.BackColor = WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.SYMBOL_ALIAS).Appearance.BackColor
                ElseIf ColIndex = WatchList2.Columns.vol Then
                    If WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.vol).Value > 0 Then
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.vol).Appearance.ForeColor = Color.Green
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.vol).Appearance.FontData.Bold = True
                    ElseIf WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.vol).Value < 0 Then
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.vol).Appearance.ForeColor = Color.Red
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.vol).Appearance.FontData.Bold = True
                    Else
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.vol).Appearance.ForeColor = Color.Blue
                        WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.vol).Appearance.FontData.Bold = True
                    End If
                    WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.vol).Appearance.BackColor = WlGrid.Rows(RowIndex).Cells(WatchList2.Columns.SYMBOL_ALIAS).Appearance.BackColor
                Else
                    WlGrid.Rows(RowIndex).Cells(ColIndex).Appearance.Reset()
                End If
                ResetBC(RowIndex, ColIndex)
            Else
                Exit For
            End If
        Next
        ' RedrawDirection starts even after skipped errors, because On Error Resume Next never
        ' leaves the method early.
        Dim restDirection As System.Threading.Thread
        restDirection = New Threading.Thread(AddressOf RedrawDirection)
        restDirection.Start()
    End Sub


    Private Sub TMRrefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' tries counts ticks. Starting from 0, ticks 1 to 13 raise it to 13, and tick 14 finds it
        ' above 12, re-enables CmdRefresh and starts the count again from 0.
        If tries > 12 Then
            CmdRefresh.Enabled = True
            tries = 0
        Else
            tries += 1
        End If
    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Fd As New FontDialog
        ' Only the chosen font name is applied to the whole grid layout; the size and style picked
        ' in the dialog are not used.
        If Fd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            WlGrid.DisplayLayout.Appearance.FontData.Name = Fd.Font.Name
        End If
    End Sub

    Private Sub FinancalInfoToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles FinancalInfoToolStripMenuItem.Click
        ' Any failure, such as a TickerID that CInt cannot convert, is logged through
        ' Master.Logger with the method tag and the current time, and no page opens.
        Try
            Dim link As String
            Dim Title As String
            Dim SymToShow = Master.TIDVSSymbol(CInt(Cticker.TickerID))
            Dim mkt = Master.TidVsMKT(CInt(Cticker.TickerID))
            ' The title shows the symbol and market that Master looks up from the ticker ID,
            ' joined as SYMBOL@MARKET.
            Title = "Symbol Info " & SymToShow & "@" & mkt
            ' The page path is relative and carries the ticker ID with each display flag set to 0.
            link = "/brokers/full_symbol_info.php?tickerId=" & Cticker.TickerID & "&displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0&displayCommands=0"
            Master.Open_WEB_ContentPage(link, Title, -1, -1, -1, -1, 0)
        Catch ex As Exception
            Master.Logger("FinancalInfo()", Now, ex.ToString)
        End Try
    End Sub

    Private Sub CompanyProfileToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles CompanyProfileToolStripMenuItem.Click
        ' The position and size are set before the form is shown, MKT and the title suffix after.
        ' If looking up the market fails, the form stays open with its base title.
        Dim frmCompanyProfile1 = New frmCompanyProfile
        frmCompanyProfile1.Sym = Cticker.SymbolAlias
        frmCompanyProfile1.Tid = Cticker.TickerID
        frmCompanyProfile1.StartPosition = FormStartPosition.CenterScreen
        frmCompanyProfile1.Size = New Size(1071, 555)
        frmCompanyProfile1.Show()
        Try
            frmCompanyProfile1.MKT = Master.TidVsMKT(CInt(Cticker.TickerID))
            frmCompanyProfile1.Text &= " " & frmCompanyProfile1.Sym & "@" & frmCompanyProfile1.MKT
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ' The quote fields of Cticker are copied into Master.LastCalledTickerRow before
        ' FullQouteRequest is raised, so any handler of that event already finds them there.
        With Cticker
            Master.LastCalledTickerRow.Tid = .TickerID
            Master.LastCalledTickerRow.Last = .last
            Master.LastCalledTickerRow.ask = .ask
            Master.LastCalledTickerRow.bid = .bid
            Master.LastCalledTickerRow.ch = .ch
            Master.LastCalledTickerRow.per = .per
            Master.LastCalledTickerRow.vol = .vol
            Master.LastCalledTickerRow.Trades = .trades

            RaiseEvent FullQouteRequest(.SymbolAlias, .TickerID)
        End With
    End Sub

    ''' <summary>
    ''' News opens for the ticker itself unless Master.MyTickers holds this TickerID with SecurityID
    ''' 6 or 8, a nonzero underlying ticker ID and a non-empty underlying symbol. In that case it
    ''' opens for the underlying instead. An underlying ID of "0" gives Val 0, so the ticker's own
    ''' news opens.
    ''' </summary>
    Private Sub NewsToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles NewsToolStripMenuItem.Click
        Dim TickerID = Cticker.TickerID
        Dim SymbolAlias = Cticker.SymbolAlias
        Dim st = (From r In Master.MyTickers Where r.TickerID = CInt(Cticker.TickerID))
        Dim itm = st.FirstOrDefault
        If Not itm Is Nothing Then
            If itm.SecurityID = 6 Or itm.SecurityID = 8 Then
                ' And does not short-circuit, so both Nothing tests run; the string tests sit in
                ' the nested If, so they are reached only when both values are set.
                If Not itm.UnderlyingTickerId Is Nothing And Not itm.UnderlyingSymbol Is Nothing Then
                    If Not Val(itm.UnderlyingTickerId) = 0 And Not itm.UnderlyingSymbol = "" Then
                        TickerID = itm.UnderlyingTickerId
                        SymbolAlias = itm.UnderlyingSymbol
                    End If
                End If
            End If
        End If
        Master.OpenNews(TickerID, SymbolAlias)
    End Sub

    Private Sub AddToMyWatchlist_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AddToMyWatchlist.Click
        Try
            ' b carries the single symbol to add and c stays empty, and both go to AddSymbols. Any
            ' exception, including one from a null Cticker, is swallowed and nothing is added.
            Dim b As New ArrayList
            Dim c As New ArrayList
            ' The Binary compare makes this test case-sensitive, overriding Option Compare Text.
            ' The whole name is searched, bare or as NAME@MARKET, so only a name listed in
            ' MyWebSymbols counts as already present and is not added.
            If InStr("," & Master.MyWebSymbols & ",", "," & Trim(Cticker.SymbolName) & ",", CompareMethod.Binary) = 0 And InStr("," & Master.MyWebSymbols, "," & Trim(Cticker.SymbolName) & "@", CompareMethod.Binary) = 0 Then
                b.Add(Cticker.SymbolName)
                AddSymbols(b, c)
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' For each column of band 0, the first item under ShowColumnChooserToolStripMenuItem3 whose
    ''' trimmed text equals the trimmed header caption is checked if the column is visible and
    ''' unchecked if it is hidden. Matching is case-insensitive under Option Compare Text, so a
    ''' hidden column captioned "Vol " unchecks an item reading "vol". Columns with no matching
    ''' item, and items with no matching column, are left unchanged.
    ''' </summary>
    Public Sub drawchecks()
        For I As Integer = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1
            If WlGrid.DisplayLayout.Bands(0).Columns(I).Hidden = True Then
                For ii As Integer = 0 To ShowColumnChooserToolStripMenuItem3.DropDownItems.Count - 1
                    If ShowColumnChooserToolStripMenuItem3.DropDownItems(ii).Text.Trim = WlGrid.DisplayLayout.Bands(0).Columns(I).Header.Caption.Trim Then
                        CType(ShowColumnChooserToolStripMenuItem3.DropDownItems(ii), ToolStripMenuItem).Checked = False
                        Exit For
                    End If
                Next
            Else
                For ii As Integer = 0 To ShowColumnChooserToolStripMenuItem3.DropDownItems.Count - 1
                    If ShowColumnChooserToolStripMenuItem3.DropDownItems(ii).Text.Trim = WlGrid.DisplayLayout.Bands(0).Columns(I).Header.Caption.Trim Then
                        CType(ShowColumnChooserToolStripMenuItem3.DropDownItems(ii), ToolStripMenuItem).Checked = True
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub
    Private Sub DirctionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender is used late-bound for Text and Checked, and the item reading "Direction" maps to
        ' an empty name.
        Dim txt As String = sender.text.ToString.Trim
        If txt = "Direction" Then txt = ""
        ' A checked item puts its name in CboHide, runs CmdOkHide_Click and is then unchecked. An
        ' unchecked item puts its name in CboShow, runs CmdOkShow_Click and is then checked.
        If sender.Checked = True Then
            If txt = "" Then
                CboHide.Text = ""
                CmdOkHide_Click(Nothing, Nothing)
            Else
                CboHide.Text = txt
                CmdOkHide_Click(Nothing, Nothing)
            End If
            sender.Checked = False
        Else
            If txt = "" Then
                CboShow.Text = ""
            Else
                CboShow.Text = txt
            End If
            CmdOkShow_Click(Nothing, Nothing)
            sender.Checked = True
        End If
        ' Runs after either branch, once the check mark has been flipped.
        Master.frm.frmNewMaster_MdiChildActivate(Nothing, Nothing)
    End Sub
    Private Sub WlGrid_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles WlGrid.InitializeLayout
        ' Alternate rows take the template's background, row borders are removed and cell borders
        ' follow the template. Selected appearances are turned off, so selected rows keep their
        ' own cell colouring, including the colours the restore handlers set.
        e.Layout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
        WlGrid.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None
        WlGrid.DisplayLayout.Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle
        e.Layout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.False
    End Sub
End Class
End Namespace
