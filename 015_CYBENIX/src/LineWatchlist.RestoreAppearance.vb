' Keeps a stock watchlist grid (WlGrid) up to date and handles the actions on it. Each row update
' is handed to a background task. A flag chooses which connection-manager event feeds the control.
' Cells that were highlighted are reverted once they have aged, using a queue Q of
' "time,row,column" strings that two timer handlers drain from the head. The rest are context-menu
' and button handlers: they open info, profile, news or full-quote views for the current ticker
' Cticker, add it to the user's own list, change the grid font, and keep the column-chooser checks
' and the grid layout in step.
Option Compare Text
Imports RemotingEvents
Imports System.Timers
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Threading.Tasks
Namespace CYBENIX
Partial Public Class LineWatchlist
    Inherits UserControl

    ''' <summary>
    ''' Receives one row of market fields as strings and returns at once. The whole set, with
    ''' TickerID turned into text and the grid itself, is passed to
    ''' WatchlistExtarFan.Update_WatchlistRowData1 on a pool task. Nothing here waits for that task
    ''' or orders it after the task started by an earlier call.
    ''' </summary>
    Public Sub WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, _
                             ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, _
                             ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String,
                             ByVal Percent As String, mVolume As String, mValue As String, vChange As String, ByVal TickerID As Integer, ByVal AvgPrice As String, _
                             ByVal mkt As String, shares As String, avgcoas As String, l52 As String, h52 As String _
                             , open As String, max As String, min As String, DCH As String, DCL As String _
                            , ByVal IndicativeOpenPrice As String, IndicativeOpenVolume As String, IndicativeClosePrice As String,
                             IndicativeCloseVolume As String)

        ' This covers only the code that runs before the task starts. An exception thrown inside
        ' the lambda is not seen here.
        On Error Resume Next
        If IsNothing(TickerID) Then Exit Sub

        Task.Factory.StartNew(Sub()
                                  WatchlistExtarFan.Update_WatchlistRowData1(strSymbol, strSymbolAlias, strDesc, pClose,
                      High, Low, Bid, BidVol, Offer, OfferVol, cPrice, Trades,
                      Percent, mVolume, mValue, vChange, TickerID.ToString, AvgPrice,
                      mkt, shares, avgcoas, l52, h52, open, max, min, DCH, DCL, _
               IndicativeOpenPrice, IndicativeOpenVolume, IndicativeClosePrice, IndicativeCloseVolume, WlGrid)
                              End Sub)

    End Sub
    ''' <summary>
    ''' True switches the control to the WatchlistData feed handled by ExtraWL. False switches it to
    ''' the watchlistMsg feed handled by WatchlistMsgHnadler. In either case the other handler is
    ''' detached.
    ''' </summary>
    Public Sub watchlistMode(flage As Boolean)
        Try

            If flage = True Then

                ' Each handler is removed before it is added, so repeated calls with the same flag
                ' leave at most one subscription of it. Removing a handler that was never attached
                ' does nothing.
                RemoveHandler Master.objfrmConnectionManager.watchlistMsg, AddressOf WatchlistMsgHnadler
                RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
                AddHandler Master.objfrmConnectionManager.WatchlistData, New FrmConnectionManager.WatchlistDataEventHandler(AddressOf ExtraWL)

            Else

                RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
                RemoveHandler Master.objfrmConnectionManager.watchlistMsg, AddressOf WatchlistMsgHnadler
                AddHandler Master.objfrmConnectionManager.watchlistMsg, AddressOf WatchlistMsgHnadler

            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Calls ConnectToSolvovia again on every tick of the timer it is wired to.
    ''' </summary>
    Private Sub TmrCon_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ConnectToSolvovia()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The loading panel is hidden and the grid unlocked only while the watchlist is docked;
        ' otherwise the click has no effect.
        If WatchlistDocked Then
            GrpLoading.Visible = False
            WlGrid.Enabled = True
        End If
    End Sub

    Private Sub ChkSymbols(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs)

    End Sub

    Public Sub CheckActvity(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs)
        Try


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Works from the head of Q. Each entry reads "seconds since midnight,row,column", for example
    ''' "36000.5,3,13" for row 3, column 13. Once an entry is more than 0.75 s old, its cell's flash
    ''' appearance is replaced by the resting style. After the loop, RedrawDirection is started on a
    ''' new thread, even when the loop ended early or threw.
    ''' </summary>
    Private Sub RestoreAppearance_Tick(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs)

        Try

            If Q.Count = 0 Then Exit Sub

            Dim i As Integer


            ' Counts only ticks that found work, because the empty-queue exit comes first.
            Recheck_Ctr += 1

            ' The loop is bounded by the count at entry, and it always looks at the current head.
            ' It stops at the first entry that is still too young, which leaves it and everything
            ' queued behind it for a later tick.
            For i = 1 To Q.Count
                Dim Info As String = Q.Peek

                Dim Commas As Integer

                Commas = InStr(1, Info, ",")

                ' Val reads the leading number, so "36000.5" gives 36000.5 seconds after midnight.
                Dim tim As Double = Val(Microsoft.VisualBasic.Left(Info, Commas - 1))

                Info = Mid(Info, Commas + 1)

                Commas = InStr(1, Info, ",")

                Dim Row As Integer = (Microsoft.VisualBasic.Left(Info, Commas - 1))
                Dim Colmn As Integer = (Mid(Info, Commas + 1))
                ' Adding 86400 and taking Mod 86400 handles the midnight rollover. Stamp 86399.9
                ' with Timer at 0.8 gives 0.9, which is over 0.75, so the entry is processed.
                If (Microsoft.VisualBasic.Timer() - tim + 86400) Mod 86400 > 0.75 Then

                    Q.Dequeue()

                    ' Column 11 is compared against column 4 with thousands separators stripped.
                    ' Every branch sets bold, so the cell ends up bold whatever the comparison
                    ' gives.
                    If Colmn = 11 Then

                        If WlGrid.Rows(Row).Cells(11).Value.ToString.Replace(",", "") > WlGrid.Rows(Row).Cells(4).Value.ToString.Replace(",", "") Then
                            WlGrid.Rows(Row).Cells(11).Appearance.FontData.Bold = DefaultableBoolean.True

                        ElseIf WlGrid.Rows(Row).Cells(11).Value.ToString.Replace(",", "") < WlGrid.Rows(Row).Cells(4).Value.ToString.Replace(",", "") Then
                            WlGrid.Rows(Row).Cells(11).Appearance.FontData.Bold = DefaultableBoolean.True
                        Else

                            WlGrid.Rows(Row).Cells(11).Appearance.FontData.Bold = DefaultableBoolean.True

                        End If

                    ElseIf Colmn = 13 Then

                        ' A blank change cell only takes the background of column 1 in the same
                        ' row. A non-blank one is coloured by its sign: 2.5 gives green, -1 gives
                        ' red and 0 gives blue, all in bold.
                        If WlGrid.Rows(Row).Cells(13).Value = "" Or WlGrid.Rows(Row).Cells(13).Value = " " Then
                            WlGrid.Rows(Row).Cells(13).Appearance.BackColor = WlGrid.Rows(Row).Cells(1).Appearance.BackColor
                        Else
                            If (WlGrid.Rows(Row).Cells(13).Value > 0) Then
                                WlGrid.Rows(Row).Cells(13).Appearance.ForeColor = Color.Green
                                WlGrid.Rows(Row).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                            ElseIf (WlGrid.Rows(Row).Cells(13).Value < 0) Then
                                WlGrid.Rows(Row).Cells(13).Appearance.ForeColor = Color.Red
                                WlGrid.Rows(Row).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                            Else
                                WlGrid.Rows(Row).Cells(13).Appearance.ForeColor = Color.Blue
                                WlGrid.Rows(Row).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                            End If
                        End If

                    ElseIf Colmn = 16 Then

                        If WlGrid.Rows(Row).Cells(16).Value = "" Or WlGrid.Rows(Row).Cells(16).Value = " " Then
                            WlGrid.Rows(Row).Cells(16).Appearance.BackColor = WlGrid.Rows(Row).Cells(1).Appearance.BackColor
                        Else
                            If (WlGrid.Rows(Row).Cells(16).Value > 0) Then
                                WlGrid.Rows(Row).Cells(16).Appearance.ForeColor = Color.Green
                                WlGrid.Rows(Row).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                            ElseIf (WlGrid.Rows(Row).Cells(16).Value < 0) Then
                                WlGrid.Rows(Row).Cells(16).Appearance.ForeColor = Color.Red
                                WlGrid.Rows(Row).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                            Else
                                WlGrid.Rows(Row).Cells(16).Appearance.ForeColor = Color.Blue
                                WlGrid.Rows(Row).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                            End If
                        End If
                    Else
                        ' Any other column loses its cell-level appearance, so it falls back to
                        ' the row and band styling.
                        WlGrid.Rows(Row).Cells(Colmn).Appearance.Reset()

                    End If

                    ' Runs for every dequeued entry, whatever the column.
                    ResetBC(Row, Colmn)
                Else
                    Exit For

                End If
            Next i
        Catch ex As Exception

        End Try

        Dim thRedrawD As New Threading.Thread(AddressOf RedrawDirection)
        thRedrawD.Start()

    End Sub
    ''' <summary>
    ''' Drains Q with the same timing and parsing rules as RestoreAppearance_Tick. On error it skips
    ''' the failing statement and carries on, rather than abandoning the tick. Columns 13 and 16 are
    ''' coloured without a blank check, and columns 11, 13 and 16 also get their background copied
    ''' from column 1.
    ''' </summary>
    Private Sub RestoreAppearance_Tick1(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs)

        If Q.Count = 0 Then Exit Sub

        On Error Resume Next

        Dim i As Integer


        Recheck_Ctr += 1

        For i = 1 To Q.Count
            Dim Info As String = Q.Peek

            Dim Commas As Integer

            Commas = InStr(1, Info, ",")

            Dim tim As Double = Val(Microsoft.VisualBasic.Left(Info, Commas - 1))

            Info = Mid(Info, Commas + 1)

            Commas = InStr(1, Info, ",")

            Dim Row As Integer = (Microsoft.VisualBasic.Left(Info, Commas - 1))
            Dim Colmn As Integer = (Mid(Info, Commas + 1))
            If (Microsoft.VisualBasic.Timer() - tim + 86400) Mod 86400 > 0.75 Then

                Q.Dequeue()

                If Colmn = 11 Then

                    If WlGrid.Rows(Row).Cells(11).Value.ToString.Replace(",", "") > WlGrid.Rows(Row).Cells(4).Value.ToString.Replace(",", "") Then
                        WlGrid.Rows(Row).Cells(11).Appearance.FontData.Bold = DefaultableBoolean.True

                    ElseIf WlGrid.Rows(Row).Cells(11).Value.ToString.Replace(",", "") < WlGrid.Rows(Row).Cells(4).Value.ToString.Replace(",", "") Then
                        WlGrid.Rows(Row).Cells(11).Appearance.FontData.Bold = DefaultableBoolean.True
                    Else

                        WlGrid.Rows(Row).Cells(11).Appearance.FontData.Bold = DefaultableBoolean.True
                    End If
                    ' Copying column 1's background removes the flash colour and matches whatever
                    ' row shading column 1 currently has.
                    WlGrid.Rows(Row).Cells(11).Appearance.BackColor = WlGrid.Rows(Row).Cells(1).Appearance.BackColor

                ElseIf Colmn = 13 Then

                    If (WlGrid.Rows(Row).Cells(13).Value > 0) Then
                        WlGrid.Rows(Row).Cells(13).Appearance.ForeColor = Color.Green
                        WlGrid.Rows(Row).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                    ElseIf (WlGrid.Rows(Row).Cells(13).Value < 0) Then
                        WlGrid.Rows(Row).Cells(13).Appearance.ForeColor = Color.Red
                        WlGrid.Rows(Row).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                    Else
                        WlGrid.Rows(Row).Cells(13).Appearance.ForeColor = Color.Blue
                        WlGrid.Rows(Row).Cells(13).Appearance.FontData.Bold = DefaultableBoolean.True
                    End If
                    WlGrid.Rows(Row).Cells(13).Appearance.BackColor = WlGrid.Rows(Row).Cells(1).Appearance.BackColor
                ElseIf Colmn = 16 Then

                    If (WlGrid.Rows(Row).Cells(16).Value > 0) Then
                        WlGrid.Rows(Row).Cells(16).Appearance.ForeColor = Color.Green
                        WlGrid.Rows(Row).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                    ElseIf (WlGrid.Rows(Row).Cells(16).Value < 0) Then
                        WlGrid.Rows(Row).Cells(16).Appearance.ForeColor = Color.Red
                        WlGrid.Rows(Row).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                    Else
                        WlGrid.Rows(Row).Cells(16).Appearance.ForeColor = Color.Blue
                        WlGrid.Rows(Row).Cells(16).Appearance.FontData.Bold = DefaultableBoolean.True
                    End If
                    WlGrid.Rows(Row).Cells(16).Appearance.BackColor = WlGrid.Rows(Row).Cells(1).Appearance.BackColor
                Else
                    WlGrid.Rows(Row).Cells(Colmn).Appearance.Reset()

                End If

                ResetBC(Row, Colmn)
            Else
                Exit For

            End If
        Next i

        ' Starts even if statements above failed, because errors only skip the failing line.
        Dim thRedrawD As New Threading.Thread(AddressOf RedrawDirection)
        thRedrawD.Start()

    End Sub

    ''' <summary>
    ''' Re-enables CmdRefresh every 14th tick. Starting from 0, thirteen ticks raise tries to 13.
    ''' The next tick sees 13 &gt; 12, enables the button and resets the count.
    ''' </summary>
    Private Sub TMRrefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If tries > 12 Then

            CmdRefresh.Enabled() = True

            tries = 0

        Else

            tries += 1

        End If


    End Sub
    Public Sub RunTimer()

    End Sub
    ''' <summary>
    ''' The single Object parameter fits a state-callback signature; the state object is not read.
    ''' </summary>
    Public Sub TimerTask(ByVal StateObj As Object)

        RestAfterColoring(False)

    End Sub

    Public Sub RestAfterColoring(ByVal Force As Boolean)

        RestByClass()

    End Sub

    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click
        ' Only the chosen family name is applied to the whole grid layout. Size and style from the
        ' dialog are not applied.
        Dim fD As New FontDialog
        If fD.ShowDialog = DialogResult.OK Then
            WlGrid.DisplayLayout.Appearance.FontData.Name = fD.Font.Name
        End If
    End Sub

    Private Sub FinancalInfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FinancalInfoToolStripMenuItem.Click
        Try

            Dim tit, sym, mkt, URLstring As String

            ' The symbol and its market are looked up from the current ticker's id to build the
            ' window title "Symbol Info SYM@MKT".
            sym = Master.TIDVSSymbol(Cticker.TickerID)
            mkt = Master.TidVsMKT(Cticker.TickerID)
            tit = "Symbol Info " & sym & "@" & mkt
            ' A relative address is built with the ticker id. Its display flags are all 0.
            URLstring = "/brokers/full_symbol_info.php?tickerId=" & Cticker.TickerID & "&displayMenu=0&displayHeader=0&displaySpace=0&displayBreadCrumbs=0&displayCommands=0"
            Master.Open_WEB_ContentPage(URLstring, tit, -1, -1, -1, -1, 0)

        Catch ex As Exception
            ' Failures are logged with the handler's label and the current time instead of being
            ' raised to the menu.
            Logger("FinancalInfo()", Now, ex.ToString)
        End Try
    End Sub

    Private Sub CompanyProfileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompanyProfileToolStripMenuItem.Click

        ' The symbol alias and ticker id are given to the form before it is shown.
        Dim Form = New frmCompanyProfile()
        Form.Sym = Cticker.SymbolAlias
        Form.Tid = Cticker.TickerID

        ' The position and size are set before the form is shown, the market and title after.
        ' If the market lookup throws, the form stays open with its base title.
        Form.StartPosition = FormStartPosition.CenterScreen
        Form.Size = New System.Drawing.Size(1071, 555)
        Form.Show()
        Try
            Form.MKT = Master.TidVsMKT(Cticker.TickerID)
            Form.Text += " " & Form.Sym & "@" & Form.MKT

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

        With Cticker

            ' The current ticker's quote fields are copied into LastCalledTickerRow before the
            ' event is raised. Handlers run synchronously inside RaiseEvent, so they read the row
            ' that was clicked.
            LastCalledTickerRow.Tid = .TickerID
            LastCalledTickerRow.Last = .last
            LastCalledTickerRow.ask = .ask
            LastCalledTickerRow.bid = .bid
            LastCalledTickerRow.ch = .ch
            LastCalledTickerRow.per = .per
            LastCalledTickerRow.vol = .vol
            LastCalledTickerRow.Trades = .trades

            RaiseEvent FullQouteRequest(.SymbolName, .TickerID)

        End With

    End Sub

    Private Sub NewsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewsToolStripMenuItem.Click
        ' Passes both the numeric id and the symbol name of the ticker under the cursor.
        Master.OpenNews(Cticker.TickerID, Cticker.SymbolName)
    End Sub

    Private Sub AddToMyWatchlist_Click(sender As Object, e As EventArgs) Handles AddToMyWatchlist.Click
        Try
            ' AddSymbols takes two lists; here the first carries the single symbol.
            Dim L1 As New Collections.ArrayList
            Dim L2 As New Collections.ArrayList

            ' CompareMethod.Binary overrides Option Compare Text, so the lookup is case-sensitive.
            ' The whole name is searched, bare or as NAME@MARKET, so "AB" is not taken as present
            ' when only "ABC" is in the list. L2 is always passed empty.
            If InStr("," & Master.MyWebSymbols & ",", "," & Trim(Cticker.SymbolName) & ",", CompareMethod.Binary) = 0 And InStr("," & Master.MyWebSymbols, "," & Trim(Cticker.SymbolName) & "@", CompareMethod.Binary) = 0 Then
                L1.Add(Cticker.SymbolName)
                AddSymbols(L1, L2)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Makes each column-chooser menu item's check mark mirror whether the band-0 column with the
    ''' same trimmed caption is visible. Only the first matching item is updated. Columns with no
    ''' matching item are skipped.
    ''' </summary>
    Public Sub drawchecks()


        Dim i As Integer
        For i = 0 To WlGrid.DisplayLayout.Bands(0).Columns.Count - 1

            If WlGrid.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                Dim n As Integer

                For n = 0 To ShowColumnChooserToolStripMenuItem3.DropDownItems.Count - 1

                    If ShowColumnChooserToolStripMenuItem3.DropDownItems(n).Text.Trim = WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption.Trim Then

                        CType(ShowColumnChooserToolStripMenuItem3.DropDownItems(n), ToolStripMenuItem).Checked = True
                        Exit For

                    End If
                Next n

            Else

                Dim n As Integer
                For n = 0 To ShowColumnChooserToolStripMenuItem3.DropDownItems.Count - 1
                    If ShowColumnChooserToolStripMenuItem3.DropDownItems(n).Text.Trim = WlGrid.DisplayLayout.Bands(0).Columns(i).Header.Caption.Trim Then
                        CType(ShowColumnChooserToolStripMenuItem3.DropDownItems(n), ToolStripMenuItem).Checked = False
                        Exit For
                    End If
                Next n

            End If

        Next i

    End Sub

    ''' <summary>
    ''' Toggles a column from its menu item. The item's text is the column name, and the text
    ''' "Direction" stands for an empty name. A checked item hides the column through CboHide and
    ''' CmdOkHide_Click and is then unchecked. An unchecked item shows it through CboShow and
    ''' CmdOkShow_Click and is then checked.
    ''' </summary>
    Private Sub DirctionToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim st As String
        st = sender.text.ToString.Trim


        If st = "Direction" Then
            st = ""
        End If

        If sender.Checked = True Then

            If st = "" Then

                CboHide.Text = ""
                CmdOkHide_Click(Nothing, Nothing)
            Else

                CboHide.Text = st
                CmdOkHide_Click(Nothing, Nothing)

            End If
            sender.Checked = False

        Else

            If st = "" Then

                CboShow.Text = ""

            Else

                CboShow.Text = st

            End If
            CmdOkShow_Click(Nothing, Nothing)
            sender.Checked = True

        End If

        ' Called after either branch, with Nothing for both arguments.
        frm.frmNewMaster_MdiChildActivate(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Applies the default template's alternate-row colour and cell border style and removes row
    ''' borders. Turning off selected appearances makes selected rows and cells keep their own
    ''' colouring, so highlight and sign colours stay visible.
    ''' </summary>
    Private Sub WlGrid_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles WlGrid.InitializeLayout
        e.Layout.Bands(0).Override.RowAlternateAppearance.BackColor = Master.WLtemplateDefault.PRowAlternativeBackground
        WlGrid.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None
        WlGrid.DisplayLayout.Override.BorderStyleCell = Master.WLtemplateDefault.BorderStyle
        e.Layout.Override.SelectedAppearancesEnabled = Infragistics.Win.DefaultableBoolean.[False]
    End Sub

End Class
End Namespace
