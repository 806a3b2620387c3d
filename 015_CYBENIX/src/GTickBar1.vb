' Shows a scrolling tape of recent trades for one market or for a custom watch list, and folds
' into a thin borderless strip when it loses focus. The user picks an entry in CbMarkets,
' cmdSubmit_Click sets mymkt and isCustomWL, and DoLookup subscribes through the connection
' manager and hooks ExtraWL to its WatchlistData event. ExtraWL filters each incoming quote and
' queues it onto the UI thread, where ActionProcessRow subtracts the last cumulative volume it saw
' for that symbol (HTbl) to get the traded quantity. It adds a grid row when the trade value
' reaches iLimit and can raise PlayDing. A second, text-based path (Winsock1_DataArrival to
' ProcessMessage) splits a character stream into lines and parses "<row " messages by searching
' for attributes. Option Compare Text makes plain string comparisons and InStr case-insensitive
' unless a call asks for binary comparison.
Option Compare Text

Namespace CYBENIX
''' <summary>
''' The form overrides WndProc and handles its own Load, Shown, Activated, Deactivate and
''' FormClosing events; all grid updates run on its UI thread.
''' </summary>
Public Class GTickBar1

    ''' <summary>
    ''' LastOverallQty is overwritten with the previous cumulative volume just before each
    ''' subtraction in ActionProcessRow and ProcessMessage. LastTrades holds the previous trade
    ''' count in ProcessMessage.
    ''' </summary>
    Public LastTrades As Long
    Public LastOverallQty As Long
    ''' <summary>
    ''' Holds characters of a partly received line between Winsock1_DataArrival calls until a NUL,
    ''' CR or LF arrives.
    ''' </summary>
    Private WinsockMessageQ As String
    ''' <summary>
    ''' MkP is the table bound to the grid, and Mtrades keeps per-alias trade count and volume for
    ''' ProcessMessage. ActionProcessRow also locks on this object.
    ''' </summary>
    Private ds As New MpTrades
    Private LastSelectedRow As Integer
    Private LookupTickerID As Integer
    ''' <summary>
    ''' Carries one quote snapshot, all as strings, from ExtraWL to ActionProcessRow. Only the
    ''' fields ExtraWL copies are ever filled.
    ''' </summary>
    Structure RowData
        Dim symbol As String
        Dim SymbolAlias As String
        Dim desc As String
        Dim pClose As String
        Dim High As String
        Dim Low As String
        Dim Bid As String
        Dim BidVol As String
        Dim Offer As String
        Dim OfferVol As String
        Dim cPrice As String
        Dim Trades As String
        Dim Percent As String
        Dim mVolume As String
        Dim mValue As String
        Dim vChange As String
        Dim TickerId As String
        Dim AvgPrice As String
        Dim Shares As String
        Dim avgCost As String


    End Structure
    Public OutCalled As Boolean
    ''' <summary>
    ''' CurrentCustomSymbols is keyed and valued by integer ticker id. PrepareSymbols fills it,
    ''' ExtraWL uses it to filter, and it is cleared whenever the market selection changes.
    ''' </summary>
    Private Syms As String, Ids As String, CurrentCustomSymbols As New Hashtable
    ''' <summary>
    ''' PriceHashTable maps integer ticker id to the last seen price and drives the up, down or
    ''' equal marker. Setting firstTime back to True makes the next processed row reset
    ''' LastSelectedRow.
    ''' </summary>
    Private PriceHashTable As New Hashtable, firstTime As Boolean = True, dv As New DataView
    ''' <summary>
    ''' Minimum trade value (price times quantity) that adds a row and sounds an alert. It is set
    ''' from txtLimit on Leave; 0 lets through every positive trade.
    ''' </summary>
    Public iLimit As Double = 0
    ''' <summary>
    ''' Mkthsh maps a market display name to its symbol for the combo. HTbl maps a trimmed symbol to
    ''' the last cumulative volume seen, which is the baseline for the next quantity.
    ''' </summary>
    Private Mkthsh As New Hashtable, count1 As Integer, HTbl As New Hashtable
    Public mymkt As String
    ''' <summary>
    ''' True only after cmdSubmit_Click picks a custom watch list. It selects both the subscription
    ''' call in DoLookup and the filter in ExtraWL.
    ''' </summary>
    Private isCustomWL As Boolean = False
    ''' <summary>
    ''' When True, the next updatechart call adds its point without comparing times.
    ''' </summary>
    Public first As Boolean = True
    ' Add WindowProc override to listen for window messages
    Public LastWindowWidth As Integer = 180 ' Store your custom width here
    ''' <summary>
    ''' Standard Win32 system-command message, plus its minimize and restore command codes carried
    ''' in WParam.
    ''' </summary>
    Const WM_SYSCOMMAND As Integer = &H112
    Const SC_MINIMIZE As Integer = &HF020
    Const SC_RESTORE As Integer = &HF120
    ''' <summary>
    ''' Saves the width before a minimize, because the restored size is rebuilt from it with the
    ''' fixed expanded height 152 used in Activated.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = WM_SYSCOMMAND Then
            If m.WParam.ToInt32() = SC_MINIMIZE Then
                ' Window is about to be minimized
                System.Diagnostics.Debug.WriteLine("Minimizing...")
                LastWindowWidth = Me.Size.Width
            ElseIf m.WParam.ToInt32() = SC_RESTORE Then
                ' Window is about to be restored
                System.Diagnostics.Debug.WriteLine("Restoring...")
                ' Set the size to your desired width and the current height
                Me.Size = New Size(LastWindowWidth, 152)
            End If
        End If
        ' The message is always passed on, so minimizing and restoring still happen after the
        ' width bookkeeping.
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Resets both tables and rebinds the grid, then subscribes to live data. It subscribes only
    ''' when DateTimePicker1 shows today's date.
    ''' </summary>
    Public Sub DoLookup()
        ds.Mtrades.Clear()
        ds.MkP.Clear()
        Igrid1.DataSource = ds.MkP

        ' Turns off cell, column and row selection so clicks do not highlight rows in the tape.
        With Igrid1.DisplayLayout.Override
            .SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
            .SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
            .SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
        End With

        ' Both sides are formatted as short dates, so only the calendar day is compared and the
        ' time of day is ignored.
        If FormatDateTime(DateTimePicker1.Value, DateFormat.ShortDate) = FormatDateTime(Now.Date, DateFormat.ShortDate) Then

            If isCustomWL Then
                ' Cleared first because PrepareSymbols only appends to these strings.
                Syms = ""
                Ids = ""
                PrepareSymbols()

                ' A custom list subscribes by explicit ids and symbols; a plain market subscribes
                ' by its symbol alone.
                Master.objfrmConnectionManager.addMarkets(mymkt, Syms, Ids)
            Else
                Master.objfrmConnectionManager.addMarket(mymkt)
            End If
            ' The handler is removed again in txtSymbol_SelectedIndexChanged and in FormClosing.
            AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
        End If


    End Sub
    ''' <summary>
    ''' Reads the custom list file and builds comma-terminated lists. For example, ids 101 and 205
    ''' with symbols AAA and BBB mapped to market X give Ids "101,205," and Syms "AAA@X,BBB@X,".
    ''' </summary>
    Private Sub PrepareSymbols()

        Dim ds As DataSet, sym As String, cnt As Integer = 0, count As Integer
        Dim id, d As String
        Try
            ds = New DataSet
            ' A relative path, resolved against the process working directory. A missing or
            ' unreadable file ends up in the outer catch and shows a message box.
            ds.ReadXml("WLCustome\" + mymkt + ".xml")

            ' Column 0 of each row is the ticker id and column 19 the symbol.
            For cnt = 0 To ds.Tables(0).Rows.Count - 1
                ' The per-row catch skips only the failing row. A failure at the Add step comes
                ' after Ids and Syms were already appended for that row.
                Try
                    id = ds.Tables(0).Rows(cnt).Item(0)
                    sym = ds.Tables(0).Rows(cnt).Item(19)
                    d = TidVsMKT.Item(id)
                    Ids += id + ","
                    Syms += sym & "@" & d & ","
                    CurrentCustomSymbols.Add(CInt(id), CInt(id))
                Catch ex As Exception

                End Try
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' Handler for the connection manager's WatchlistData event. It copies the needed fields into a
    ''' RowData and hands it to ActionProcessRow on the form's UI thread.
    ''' </summary>
    Public Sub ExtraWL(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, _
                         ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, _
                         ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal shares As String, ByVal avgcost As String, _
                           ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, _
                           ByVal IndicativeOpenPrice As String, _
                           ByVal IndicativeOpenVolume As String, _
                           ByVal IndicativeClosePrice As String, _
                           ByVal IndicativeCloseVolume As String)

        If isCustomWL = False Then

            ' Binary compare makes this match case-sensitive despite Option Compare Text. It is a
            ' substring test, so mymkt "AB" also accepts mkt "ABC".
            If InStr(mkt, mymkt, CompareMethod.Binary) > 0 Then
                Dim myrowdata As New RowData
                myrowdata.avgCost = avgcost
                myrowdata.AvgPrice = AvgPrice
                myrowdata.Bid = Bid
                myrowdata.BidVol = BidVol
                myrowdata.cPrice = cPrice
                myrowdata.desc = strDesc
                myrowdata.High = High
                myrowdata.Low = Low
                myrowdata.mValue = mValue
                myrowdata.mVolume = mVolume
                myrowdata.Offer = Offer
                myrowdata.OfferVol = OfferVol
                myrowdata.pClose = pClose
                myrowdata.Percent = Percent
                myrowdata.Shares = shares
                myrowdata.symbol = strSymbol
                myrowdata.SymbolAlias = strSymbolAlias
                myrowdata.TickerId = TickerID
                myrowdata.Trades = Trades
                myrowdata.vChange = vChange
                Try
                    ' BeginInvoke queues the work and returns at once. If the form's handle is not
                    ' available, the call throws and the quote is dropped by the empty catch.
                    Me.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), myrowdata)
                Catch ex As Exception
                End Try
            End If
        Else
            ' The keys were added with CInt, so the integer TickerID matches them directly.
            If CurrentCustomSymbols.Contains(TickerID) Then
                Dim myrowdata As New RowData
                myrowdata.avgCost = avgcost
                myrowdata.AvgPrice = AvgPrice
                myrowdata.Bid = Bid
                myrowdata.BidVol = BidVol
                myrowdata.cPrice = cPrice
                myrowdata.desc = strDesc
                myrowdata.High = High
                myrowdata.Low = Low
                myrowdata.mValue = mValue
                myrowdata.mVolume = mVolume
                myrowdata.Offer = Offer
                myrowdata.OfferVol = OfferVol
                myrowdata.pClose = pClose
                myrowdata.Percent = Percent
                myrowdata.Shares = shares
                myrowdata.symbol = strSymbol
                myrowdata.SymbolAlias = strSymbolAlias
                myrowdata.TickerId = TickerID
                myrowdata.Trades = Trades
                myrowdata.vChange = vChange
                Try
                    Me.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), myrowdata)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' The first quote for a symbol only seeds HTbl and PriceHashTable (the Else branch). Later
    ''' quotes turn the rise in cumulative volume into a traded quantity, and a row is shown only
    ''' when the trade value reaches iLimit. Worked case: stored 10000, new mVolume "12,500" and
    ''' price "3.20" give V = 2500 and a value of 8000. With iLimit 5000 that adds a row with
    ''' quantity "2,500".
    ''' </summary>
    Public Sub ActionProcessRow(ByVal Rw As RowData)
        ' Static, so it keeps counting across calls. It grows by 4 per processed quote and gives
        ' the grid its ascending "seq" sort key.
        Static SeqNo As Integer
        Try

            SyncLock ds
                If HTbl.ContainsKey(Trim(Rw.symbol)) Then
                    ' Alias and description are replaced from the ticker-id lookups. A description
                    ' under two characters drops the quote before the volume baseline is updated.
                    Rw.SymbolAlias = TIDVSSymbol.Item(Rw.TickerId)
                    Rw.desc = TidVsDesc.Item(Rw.TickerId)
                    If Rw.desc.Length < 2 Then
                        Exit Sub
                    End If

                    ' Any Exit Sub below, up to the HTbl update, leaves this baseline unchanged,
                    ' so the next quantity is measured from the older volume.
                    LastOverallQty = HTbl.Item(Trim(Rw.symbol))
                    Dim DataString(5) As String

                    ' The clock is shifted by DiffTime minutes before formatting as 24-hour time.
                    DataString(0) = Format(Now.AddMinutes(DiffTime), "HH:mm:ss")
                    DataString(1) = Rw.cPrice
                    ' "#,###" gives an empty string for 0, so a zero change fails the check before
                    ' the row is added. Val stops at the first comma, so "2,500" reads as 2; that
                    ' is still positive and passes the check.
                    DataString(2) = Format(Val(StripCommas(Rw.mVolume)) - LastOverallQty, "#,###")
                    DataString(3) = Rw.SymbolAlias
                    DataString(4) = Rw.desc
                    Dim isAlert As Boolean = False
                    Dim IsAlertOnly As Boolean = True

                    Dim V As Double = Val(StripCommas(Rw.mVolume)) - LastOverallQty
                    ' Trade value is price times quantity. A non-numeric price makes CDbl throw,
                    ' and the outer catch silently drops the quote.
                    Dim gg As Double = CDbl(Rw.cPrice.Replace(",", "")) * V

                    ' An alert, and with it a visible row, happens only if no sound is already
                    ' playing. Otherwise the quote is still counted but not shown.
                    If gg >= iLimit And SoundIsPlaying = False Then

                        isAlert = True
                        IsAlertOnly = False
                    End If
                    If Val(DataString(1)) <= 0 Then Exit Sub

                    ' Tickers listed in GeneralIndexTable, and aliases containing "^", are never
                    ' shown.
                    If GeneralIndexTable.ContainsKey(Rw.TickerId) Then
                        Exit Sub
                    End If
                    If InStr(Rw.SymbolAlias, "^") > 0 Then
                        Rw.cPrice = ""
                        Exit Sub
                    End If
                    ' Filters out zero or negative volume changes. For example, a drop from 12,500
                    ' to 11,300 formats as "-1,200", and Val reads it as -1.
                    If (DataString(2)) Is Nothing Or Val(DataString(2)) <= 0 Then Exit Sub

                    If isAlert Then
                        ' WantToPlayTime is stamped before the event is raised, so its handlers
                        ' see the current time.
                        WantToPlayTime = Now
                        RaiseEvent PlayDing()

                    End If
                    If IsAlertOnly = False Then
                        ' Arguments go in the order time, price, alias, description, quantity,
                        ' sequence.
                        ds.MkP.AddMkPRow(DataString(0), DataString(1), DataString(3), DataString(4), DataString(2), SeqNo)

                    End If
                    SeqNo = SeqNo + 2

                    HTbl.Item(Trim(Rw.symbol)) = Val(StripCommas(Rw.mVolume))

                    SeqNo = SeqNo + 2

                    ' Keeps the tape at about 200 rows. The ascending seq sort puts the oldest row
                    ' at index 0, and False deletes it without a confirmation prompt.
                    If ds.MkP.Rows.Count > 200 Then
                        Igrid1.Rows(0).Delete(False)
                    End If

                    Igrid1.DisplayLayout.Bands(0).Columns.Item("seq").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending

                    ds.MkP.DefaultView.Sort = "seq"
                    ' Scrolls so the newest (last) row stays visible.
                    Igrid1.Rows.ScrollCardIntoView(Igrid1.Rows(Igrid1.Rows.Count - 1))

                    Try
                        Dim intPercent As Double = Val(Rw.Percent)
                        ' With no new row added, the last grid row belongs to an earlier trade, so
                        ' colouring is skipped.
                        If IsAlertOnly Then Exit Try
                        ' Bands by percent change, first match wins: below -4 dark red, -4 to
                        ' under -2 red, -2 to under -1 light cyan, -1 to 1 pink, over 1 to 2 light
                        ' green, over 2 to 3 green, above 3 dark green. For example, -1.5 gives
                        ' light cyan and 2.5 gives green.
                        Select Case intPercent
                            Case Is < -4
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Cells(0).Appearance.BackColor2 = Color.DarkRed
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Appearance.BackGradientStyle = CType(27, Infragistics.Win.GradientStyle)
                            Case Is < -2
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Cells(0).Appearance.BackColor2 = Color.Red
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Appearance.BackGradientStyle = CType(27, Infragistics.Win.GradientStyle)
                            Case Is < -1
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Cells(0).Appearance.BackColor2 = Color.LightCyan
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Appearance.BackGradientStyle = CType(27, Infragistics.Win.GradientStyle)
                            Case Is < 0
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Cells(0).Appearance.BackColor2 = Color.FromArgb(255, 192, 192)
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Appearance.BackGradientStyle = CType(27, Infragistics.Win.GradientStyle)
                            Case Is <= 1
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Cells(0).Appearance.BackColor2 = Color.FromArgb(255, 192, 192)
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Appearance.BackGradientStyle = CType(27, Infragistics.Win.GradientStyle)
                            Case Is <= 2
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Cells(0).Appearance.BackColor2 = Color.LightGreen
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Appearance.BackGradientStyle = CType(27, Infragistics.Win.GradientStyle)
                            Case Is <= 3
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Cells(0).Appearance.BackColor2 = Color.Green
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Appearance.BackGradientStyle = CType(27, Infragistics.Win.GradientStyle)
                            Case Else
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Cells(0).Appearance.BackColor2 = Color.DarkGreen
                                Igrid1.Rows(Igrid1.Rows.Count - 1).Appearance.BackGradientStyle = CType(27, Infragistics.Win.GradientStyle)
                        End Select
                    Catch ex As Exception
                    End Try

                    ' Clears the active row and the selection so no row stays highlighted as the
                    ' tape moves.
                    If (Igrid1.ActiveRow Is Nothing) = False Then
                        Igrid1.ActiveRow.Activated = False
                    End If


                    Igrid1.Selected.Rows.Clear()
                    If firstTime = True Then
                        LastSelectedRow = 0
                        firstTime = False
                    End If
                    ' While LastSelectedRow is 5 or less, it follows the last row index.
                    If LastSelectedRow <= 5 Then
                        LastSelectedRow = Igrid1.Rows.Count - 1

                    End If

                    Dim row As Integer = Igrid1.Rows.Count - 1
                    Dim OldPrice As Double
                    Dim newPrice As Double

                    ' PriceHashTable was seeded with this ticker's price on its first quote, so
                    ' this reads the previous price.
                    OldPrice = Val(PriceHashTable.Item(CInt(Rw.TickerId)).ToString.Replace(",", ""))
                    newPrice = Val(Rw.cPrice.Replace(",", ""))
                    ' Stored before the alert-only exit, so the next comparison uses the latest
                    ' price even when no row was shown.
                    PriceHashTable.Item(CInt(Rw.TickerId)) = newPrice
                    If IsAlertOnly = True Then
                        Exit Sub
                    End If

                    ' Column 6 gets an equal, up or down image. On a change, the price cell
                    ' (column 1) gets a green or pink diagonal fade to white.
                    If OldPrice = newPrice Then
                        Igrid1.Rows(row).Cells(6).Appearance.Image = ImageEqual
                    ElseIf OldPrice < newPrice Then
                        Igrid1.Rows(row).Cells(1).Appearance.BackColor = Color.LightGreen
                        Igrid1.Rows(row).Cells(1).Appearance.BackColor2 = Color.White
                        Igrid1.Rows(row).Cells(1).Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
                        Igrid1.Rows(row).Cells(6).Appearance.Image = ImageUp
                    Else
                        Igrid1.Rows(row).Cells(1).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                        Igrid1.Rows(row).Cells(1).Appearance.BackColor2 = Color.White
                        Igrid1.Rows(row).Cells(1).Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
                        Igrid1.Rows(row).Cells(6).Appearance.Image = ImageDown
                    End If
                    PriceHashTable.Item(CInt(Rw.TickerId)) = newPrice

                Else
                    ' First quote for a symbol: it becomes the baseline, and no row is shown for
                    ' it.
                    HTbl.Add((Trim(Rw.symbol)), Rw.mVolume)
                    PriceHashTable.Add(CInt(Rw.TickerId), Val((Rw.cPrice).Replace(",", "")))

                End If

            End SyncLock
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Applies only when Master.Lang is 1. It reloads control resources for the given culture name
    ''' and sets the first five grid captions.
    ''' </summary>
    Public Sub ChangeLanguage(ByVal lang As String)

        If Master.Lang = 1 Then

            Dim ctrl As Control
            For Each ctrl In Me.Controls

                Dim ctrlResources As New System.ComponentModel.ComponentResourceManager(GetType(GTickBar1))
                ' Each control is re-localised by its Name from the form's resources.
                ctrlResources.ApplyResources(ctrl, ctrl.Name, New System.Globalization.CultureInfo(lang))
            Next

            With Me.Igrid1.DisplayLayout.Bands(0).Columns
                .Item(0).Header.Caption = "�����"
                .Item(1).Header.Caption = "�����"
                .Item(2).Header.Caption = "�����"
                .Item(3).Header.Caption = "�����"
                .Item(4).Header.Caption = "������"


            End With


            Me.Icon = Nothing
            Dim Culture As New Globalization.CultureInfo(lang)
            Dim resources As New System.ComponentModel.ComponentResourceManager(Me.GetType)

            ' Changes the culture of the UI thread, which then affects later number and time
            ' formatting and parsing on that thread, such as Format and CDbl in ActionProcessRow.
            System.Threading.Thread.CurrentThread.CurrentUICulture = Culture
            System.Threading.Thread.CurrentThread.CurrentCulture = Culture

            resources.ApplyResources(Me, "$this", Culture)

        End If
    End Sub
    ''' <summary>
    ''' Unsubscribes inside its own Try so a failure there still lets the GoBack, GoFront and
    ''' PlayDing handlers be detached. Removing a handler that was never added does nothing.
    ''' </summary>
    Private Sub frmMarketTrades_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Master.objfrmConnectionManager.RemoveMkt(mymkt, False)
            RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
        Catch ex As Exception

        End Try
        RemoveHandler Master.GoBack, AddressOf SetBack
        RemoveHandler Master.GoFront, AddressOf SetFront
        RemoveHandler Me.PlayDing, AddressOf Master.PlayingDing

    End Sub

    ''' <summary>
    ''' Fills UltraDataSource2 with one row per market, then one per custom watch list. Column 0 is
    ''' an icon, column 1 the display name and column 2 the symbol. Any failure is logged.
    ''' </summary>
    Public Sub InitializeMktList()

        Dim row As Infragistics.Win.UltraWinDataSource.UltraDataRow
        Try
            For Each mk As ZalriVio.Markets In Master.MyMarkets
                Try
                    ' Lang 0 uses MarketName as the display name; otherwise MArketArabicName. A
                    ' duplicate name makes Add throw, and that market is skipped.
                    If Lang = 0 Then
                        Mkthsh.Add(mk.MarketName, mk.MarketSymbol)
                    Else
                        Mkthsh.Add(mk.MArketArabicName, mk.MarketSymbol)

                    End If
                Catch ex As Exception
                End Try

            Next

            SortHashtable(Mkthsh)
            For Each key As String In Mkthsh.Keys
                row = Me.UltraDataSource2.Rows.Add()
                Try

                    ' The icon file is named after the trimmed market symbol. If it is missing,
                    ' the row keeps an empty icon cell.
                    row(0) = Image.FromFile(Master.SetFolder & "img\" & Mkthsh.Item(key).trim & ".png")

                Catch ex As Exception

                End Try
                row(1) = key
                row(2) = (Mkthsh.Item(key)).trim()

            Next
            ' The file lists one custom watch list name per line. If it cannot be read, the outer
            ' catch logs the error and the combo is never bound at the end.
            Dim mytext As String = System.IO.File.ReadAllText("WLCustome\all.WL")

            Dim myarr() As String = mytext.Split(vbCrLf)
            Dim cnt As Integer
            For cnt = 0 To myarr.Length - 1
                Dim WL As String
                WL = myarr(cnt)
                ' Removes any line feed left on a piece after the split, so names compare equal.
                ' Empty pieces are skipped and duplicate names are added once.
                WL = WL.Replace(vbLf, "")

                If Len(WL) > 0 Then
                    Try
                        If CustomWLs.ContainsKey(WL) = False Then
                            CustomWLs.Add(WL, WL)
                        End If
                    Catch ex As Exception

                    End Try
                End If

            Next
            ' Add rows and initialize the cell values.

            For Each key As String In CustomWLs.Keys
                row = Me.UltraDataSource2.Rows.Add()
                Try

                    ' Every custom list row shares the same user icon, and its name serves as both
                    ' display text and symbol.
                    row(0) = Image.FromFile(Master.SetFolder & "img\user" & ".png")

                Catch ex As Exception

                End Try
                row(1) = key
                row(2) = (CustomWLs.Item(key)).trim()

            Next

            ' Binding happens last, so the combo shows only a fully built list.
            Me.CbMarkets.DataSource = Me.UltraDataSource2

        Catch ex As Exception
            Logger("TickerBar , Initialmktlist ", Now, ex.Message & "|" & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the alert sound bytes and the market list, styles the grid and attaches the GoBack and
    ''' GoFront handlers that FormClosing removes.
    ''' </summary>
    Private Sub frmPrevTrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Read outside the Try, so a missing sound file is not handled by the catch below.
        WavAlert = System.IO.File.ReadAllBytes("Sounds\AlertLimit.wav")

        Try
            CustomWLs.Clear()
            InitializeMktList()
        Catch ex As Exception
            Logger("GTickerBar.Load ", Now, ex.Message & " | " & ex.StackTrace)
        End Try

        With Me.Igrid1.DisplayLayout.Override
            .SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
            .BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None
            .BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Solid

        End With

        EndPlayTime = Now

        txtSymbol.Focus()
        setServer(StreamServer)
        setPort(StreamPort)
        setUserName(UserName)
        setUserType(UserType)

        AddHandler Master.GoBack, AddressOf SetBack
        AddHandler Master.GoFront, AddressOf SetFront
        ' Switches to the ar-JO culture; ChangeLanguage itself also checks Master.Lang.
        If Lang = 1 Then
            ChangeLanguage("ar-JO")
        End If

    End Sub

    ''' <summary>
    ''' SetBack and SetFront are raised through Master.GoBack and Master.GoFront and toggle whether
    ''' the form stays on top.
    ''' </summary>
    Sub SetBack()
        Me.TopMost = False
    End Sub


    Sub SetFront()
        Me.TopMost = True
    End Sub
    Public Delegate Sub FileListDelegat()
    ''' <summary>
    ''' Runs first on the thread started by Timer1_Tick and re-enters itself through Invoke on
    ''' txtSymbol's thread. When Tag is empty, it fills txtSymbol from arrSymbols indexes 1 to
    ''' NumOfSymbols and selects LastSelectedSymbol.
    ''' </summary>
    Public Sub doall()
        If Me.txtSymbol.InvokeRequired Then
            Dim datadel As New FileListDelegat(AddressOf doall)
            Me.txtSymbol.Invoke(datadel)

        Else
            If Me.Tag = "" Then

                ' The combo is disabled while items are added and re-enabled after the loop.
                Me.txtSymbol.Enabled = False
                For idx As Integer = 1 To NumOfSymbols

                    Me.txtSymbol.Items.Add(arrSymbols(idx).Symbol)

                    If LastSelectedSymbol = arrSymbols(idx).Symbol Then
                        txtSymbol.Text = arrSymbols(idx).Symbol
                    End If
                Next idx
                Me.txtSymbol.Enabled = True
            End If

            txtSymbol.Focus()
            setServer(StreamServer)
            setPort(StreamPort)
            setUserName(UserName)
            setUserType(UserType)
        End If
    End Sub
    ''' <summary>
    ''' These setters take untyped (Object) parameters and write straight to the shared connection
    ''' settings.
    ''' </summary>
    Sub setUserName(ByVal txtUserName)
        UserName = txtUserName
    End Sub

    Sub setUserType(ByVal txtUserType)
        UserType = txtUserType
    End Sub

    Sub setServer(ByVal txtServer)
        StreamServer = txtServer
    End Sub

    Sub setPort(ByVal intPort)
        StreamPort = intPort
    End Sub

    ''' <summary>
    ''' Shows an orange status when the socket closes; Winsock1_Error uses the same display.
    ''' </summary>
    Private Sub Winsock1_CloseEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Label3.Text = "Resoving Host"
        Label3.BackColor = Color.Orange
    End Sub

    ''' <summary>
    ''' On connect, sends the credentials element only when a user name is set. The reply is
    ''' recognised in ProcessMessage.
    ''' </summary>
    Private Sub Winsock1_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        'Connection successfull
        'Send Authentication code to server if username is not empty

        If UserName <> "" Then SendData("<Authentication UserName=""" & UserName & """ Password=""" & pass & """ UserType=""" & UserType & """ />")

        Label3.Text = "Connected"
        Label3.BackColor = Color.FromArgb(255, 97, 192, 80)

    End Sub
    Public Sub ConnectSocket()

    End Sub
    ''' <summary>
    ''' Turns received bytes into characters with Chr, then cuts the stream at each NUL, CR or LF.
    ''' Text after the last terminator stays in WinsockMessageQ for the next call. For "&lt;row
    ''' a/&gt;" followed by CR LF, the CR sends "&lt;row a/&gt;" to ProcessMessage, and the LF sends
    ''' an empty string, which ProcessMessage ignores.
    ''' </summary>
    Private Sub Winsock1_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent)

        Dim vData As Object, sData As String, strData As String
        Dim lngLen As Long, idx As Long, intUnicode As Byte, strChar As String
        Dim x As String

        For Each intUnicode In vData
            strData = strData & Chr(intUnicode)
        Next
        sData = strData


        'Loop through it
        lngLen = Len(sData)
        For idx = 1 To lngLen

            'Get each character
            strChar = Mid(sData, idx, 1)

            If strChar <> Chr(0) And strChar <> Chr(13) And strChar <> Chr(10) Then
                'Keep adding the characters
                WinsockMessageQ = WinsockMessageQ & Mid(sData, idx, 1)
            Else
                'Process line
                x = WinsockMessageQ
                WinsockMessageQ = ""
                ProcessMessage(x)

            End If
        Next idx

        'Set label to connected 
        Label3.Text = "Connected"
        Label3.BackColor = Color.FromArgb(255, 97, 192, 80)


    End Sub

    Sub SendData(ByVal strMessage As String)

    End Sub

    ''' <summary>
    ''' Its Static SeqNo is separate from the one in ActionProcessRow.
    ''' </summary>
    Private Sub ProcessMessage(Optional ByVal strProcess As String = "")
        Static SeqNo As Integer
        Dim lngTokenStart As Integer, lngTokenEnd As Integer, strToken As String, strTokenStart, strret As String

        ' An empty argument falls back to the queued text, and when that is also empty nothing
        ' happens.
        If strProcess = "" Then strProcess = WinsockMessageQ
        If strProcess = "" Then Exit Sub

        'Successful Authentication
        If LCase(Strings.Left(strProcess, 30)) = LCase("<AuthenticationReply Value=""1""") Then

            strTokenStart = "<WatchListStreamRequest LangID=""1"" Symbol= ""*"" Market=""" & Me.txtSymbol.Text & """/>"

            SendData(strTokenStart)
            Exit Sub
        End If

        ' Each attribute is found by searching for its name followed by =' (text compare, so
        ' case-insensitive), and its value runs to the next single quote. For "<row Symbol='ABC'
        ' cprice='1.5'", strsym is "ABC" and cprice is "1.5". An attribute not found leaves its
        ' variable Nothing.
        If LCase(Strings.Left(strProcess, 5)) = "<row " Then
            strTokenStart = "Symbol='"
            Dim strsym As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                strsym = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)
            End If
            strTokenStart = "SymbolAlias='"

            Dim SymbolAliasA As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                SymbolAliasA = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)
            End If
            strTokenStart = "Description='"
            Dim strdesc As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                strdesc = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)
            End If

            strTokenStart = "pClose='"
            Dim pclose As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                pclose = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)
            End If

            strTokenStart = "high='"
            Dim high As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                high = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)
            End If

            strTokenStart = "low='"
            Dim low As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                low = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)
            End If
            strTokenStart = "bid='"
            Dim bid As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                bid = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)
            End If

            strTokenStart = "bidvol='"
            Dim bidvol As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                bidvol = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)
            End If

            strTokenStart = "offer='"
            Dim offer As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                offer = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)
            End If

            strTokenStart = "offervol='"
            Dim offervol As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                offervol = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)
            End If

            strTokenStart = "cprice='"
            Dim cprice As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                cprice = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)
            End If

            strTokenStart = "trades='"
            Dim trades As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                trades = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)

            End If
            strTokenStart = "percent='"
            Dim percent As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                percent = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)

            End If

            strTokenStart = "mvolume='"
            Dim mvolume As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                mvolume = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)

            End If

            strTokenStart = "mvalue='"
            Dim mvalue As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                mvalue = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)

            End If

            strTokenStart = "vchange='"
            Dim vchange As String
            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                vchange = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)

            End If
            strTokenStart = "ticker_id='"
            Dim ticker_id As String

            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                ticker_id = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)

            End If

            strTokenStart = "avgPrice='"
            Dim avgPrice As String

            lngTokenStart = InStr(1, strProcess, strTokenStart, CompareMethod.Text)
            If lngTokenStart > 0 Then
                lngTokenStart = lngTokenStart + Len(strTokenStart)
                lngTokenEnd = InStr(lngTokenStart, strProcess, "'", CompareMethod.Text)
                avgPrice = Mid(strProcess, lngTokenStart, lngTokenEnd - lngTokenStart)

            End If

            Try

                ' Messages with neither bid nor offer are ignored.
                If bid = "" And offer = "" Then Exit Sub
                Dim dd() As DataRow
                ' Single quotes in the alias are doubled for the filter syntax. When no stored row
                ' matches, dd(0) throws, and the catch records this message as the baseline.
                dd = ds.Mtrades.Select("Sym like '" & Replace(SymbolAliasA, "'", "''") & "'")

                LastTrades = dd(0).Item(1)
                LastOverallQty = dd(0).Item(2)
                ' A row is added only when the trade count rose. Worked case: stored 40 trades and
                ' 10,000 volume, new trades "42" and mvolume "10,600" give quantity "600". The
                ' stored values then become 42 and 10600.
                If Val(StripCommas(trades)) > LastTrades Then
                    Dim data(5) As String

                    ' Date and long time together, with "/" replaced by "-".
                    data(0) = (Date.Now.ToShortDateString & " " & Now.ToLongTimeString).Replace("/", "-")

                    data(1) = cprice

                    data(2) = Format(Val(StripCommas(mvolume)) - LastOverallQty, "#,###")
                    data(3) = SymbolAliasA
                    data(4) = strdesc
                    If Val(data(1)) <= 0 Then Exit Sub
                    If InStr(SymbolAliasA, "^") > 0 Then Exit Sub

                    If (data(2)) Is Nothing Or data(2) = 0 Then Exit Sub

                    ds.MkP.AddMkPRow(data(0), data(1), data(3), data(4), data(2), SeqNo)
                    dd(0).Item(1) = Val(StripCommas(trades))

                    dd(0).Item(2) = Val(StripCommas(mvolume))
                    SeqNo = SeqNo + 2

                    ' A fresh view sorted newest first (Time, then Seq, both descending) is built
                    ' and bound on every added row.
                    Dim dvGrid As New DataView
                    dvGrid.Table = ds.MkP

                    dvGrid.Sort = "Time DESC , Seq DESC "


                    Igrid1.DisplayLayout.Bands(0).Columns.Item("Seq").SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Descending

                    ' New rows appear at the top in this order, so the selected index moves down
                    ' by one to stay on the same row.
                    LastSelectedRow += 1

                    Igrid1.DataSource = dvGrid
                    Igrid1.Rows(0).Selected = False
                    Igrid1.Rows(LastSelectedRow).Selected = True


                    ' Processes pending window messages so the grid repaints during a burst of
                    ' lines.
                    Application.DoEvents()
                End If
            Catch ex As Exception

                Try
                    ' Baseline row for a newly seen alias: its current trade count and volume. Any
                    ' failure here is ignored.
                    ds.Mtrades.AddMtradesRow(SymbolAliasA, Val(StripCommas(trades)), Val(StripCommas(mvolume)))
                Catch xx As Exception

                End Try

            End Try

        End If
    End Sub


    Private Sub Winsock1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Winsock1_Error(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent)
        Label3.Text = "Resovling Host"
        Label3.BackColor = Color.Orange
    End Sub


    ''' <summary>
    ''' Clearing HTbl restarts every volume baseline, so the first quote per symbol after submit
    ''' only seeds. Submit stays disabled until the selection changes again.
    ''' </summary>
    Private Sub cmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click
        HTbl.Clear()

        Dim mysym As String = CbMarkets.Text.Trim
        ' A custom watch list name is used as the market key directly; any other name is mapped to
        ' its symbol through Master.hsh.
        If Master.CustomWLs.ContainsKey(mysym) Then

            cmdSubmit.Enabled = False

            mymkt = Trim(mysym)
            ' All spaces are removed, so the key used for subscribing and for file names has none.
            mymkt = mymkt.Replace(" ", "")
            mymkt = mymkt.TrimStart
            isCustomWL = True

        Else
            mysym = Master.hsh.Item(CbMarkets.Text.Trim)

            cmdSubmit.Enabled = False

            mymkt = Trim(mysym)
            mymkt = mymkt.Replace(" ", "")
            mymkt = mymkt.TrimStart
        End If
        Me.DoLookup()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' These key handlers mark each key as handled, blocking typing so the combos can only be
    ''' changed by picking an entry.
    ''' </summary>
    Private Sub txtSymbol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSymbol.KeyDown
        e.Handled = True

    End Sub

    Private Sub txtSymbol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSymbol.KeyPress
        e.Handled = True

    End Sub

    Private Sub CbMarkets_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CbMarkets.KeyDown
        e.Handled = True

    End Sub

    Private Sub CbMarkets_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CbMarkets.KeyPress
        e.Handled = True

    End Sub

    Private Sub CbMarkets_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CbMarkets.KeyUp
        e.Handled = True

    End Sub

    ''' <summary>
    ''' Handles both CbMarkets.TextChanged and txtSymbol.SelectedIndexChanged. While OutCalled is
    ''' True, one change is absorbed and the flag is cleared. Otherwise the current market is
    ''' unsubscribed and custom-list state reset, ready for the next submit.
    ''' </summary>
    Private Sub txtSymbol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbMarkets.TextChanged, txtSymbol.SelectedIndexChanged
        Try

            If OutCalled Then
                OutCalled = False
                Exit Sub
            End If

            firstTime = True
            isCustomWL = False
            cmdSubmit.Enabled = True
            CurrentCustomSymbols.Clear()
            Master.objfrmConnectionManager.RemoveMkt(mymkt, False)
            RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf ExtraWL

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' The first tick only counts. The second disables the timer and runs doall on a new thread,
    ''' which marshals itself back to the UI thread.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Static count As Integer

        If count >= 1 Then

            Timer1.Enabled = False
            Dim myTh As New System.Threading.Thread(AddressOf doall)

            myTh.Start()

        End If

        count += 1

    End Sub


    Private Sub frmMarketTrades_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' When the form is opened with OutCalled and mymkt already set, this selects the matching full
    ''' name in the market combo and submits it; a market that the combo does not list is left unselected.
    ''' </summary>
    Private Sub frmPrevTrade_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If OutCalled Then
            Dim i As Integer = 0
            If Lang = 0 Then
                ' Lang 0 matches against the English full name of mymkt; other values use
                ' MKtsVsMKTFullArName.
                For Each Row As Infragistics.Win.UltraWinGrid.UltraGridRow In Me.CbMarkets.Rows

                    If Row.Cells("MktFullName").Text = Master.MktsVsMKTFullName(mymkt) Then

                        Exit For
                    End If
                    i += 1
                Next

            Else
                For Each Row As Infragistics.Win.UltraWinGrid.UltraGridRow In Me.CbMarkets.Rows

                    If Row.Cells("MktFullName").Text = Master.MKtsVsMKTFullArName(mymkt) Then

                        Exit For
                    End If
                    i += 1
                Next

            End If


            If i = Me.CbMarkets.Rows.Count Then Exit Sub
            Me.CbMarkets.SelectedRow = Me.CbMarkets.Rows(i)

            ' Calling the click handler directly subscribes to the matched market without a user
            ' click.
            cmdSubmit_Click(sender, e)

        End If

    End Sub


    ''' <summary>
    ''' Records the clicked row index in LastSelectedRow, which ProcessMessage then moves and
    ''' selects.
    ''' </summary>
    Private Sub IGrid1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        LastSelectedRow = e.RowIndex
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub IGrid1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)


        Dim OldPrice As Double
        Dim newPrice As Double
        OldPrice = CDbl(PriceHashTable.Item(Igrid1.Rows(e.RowIndex).Cells(2).Value))
        newPrice = Val(Igrid1.Rows(e.RowIndex).Cells(1).Value.Replace(",", ""))

        If OldPrice = newPrice Then
        ElseIf OldPrice > newPrice Then
        Else
        End If

        PriceHashTable.Item(Igrid1.Rows(e.RowIndex).Cells(0).Value) = newPrice

    End Sub


    Private Sub Igrid1_AfterRowInsert(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs)

    End Sub

    Private Sub Igrid1_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs)

    End Sub

    ''' <summary>
    ''' InitializeComponent creates the designer controls, and it must run before any member touches
    ''' them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The first call, or any call after first is set back to True, always adds a point. Later
    ''' points are added only when DateDiff in seconds from the last stored row is positive. For
    ''' example, a last point at 10:00:00 and a new time of 10:00:03 give n = 3, and the point is
    ''' added; an equal time gives 0 and is skipped.
    ''' </summary>
    Private Sub updatechart(ByVal time As Date, ByVal price As Double)
        Static ActionOnTime As Date
        Try

            If first Then

                DsFullQ1.Intera.AddInteraRow(time, price)

                ActionOnTime = time
                first = False
                Exit Sub
            Else
                Dim n As Integer = DateDiff(DateInterval.Second, DsFullQ1.Intera.Rows(DsFullQ1.Intera.Rows.Count - 1).Item(0), time)

                If n > 0 Then
                    DsFullQ1.Intera.AddInteraRow(time, price)
                End If

                ActionOnTime = time

            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Sub Igrid1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Igrid1.MouseEnter
    End Sub

    ''' <summary>
    ''' Expanded mode: shows the border, controls and scrollbars. Minimum and maximum heights are
    ''' both 152, so only the width can be resized.
    ''' </summary>
    Private Sub frmPrevTrade_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable

        Label1.Visible = True
        cmdSubmit.Visible = True
        Panel1.Visible = True
        lblLimit.Visible = True
        txtLimit.Visible = True
        PictureBox1.Visible = True
        Me.Igrid1.DisplayLayout.Scrollbars = CType(1, Infragistics.Win.UltraWinGrid.Scrollbars)

        Me.Height = 152


        Me.MinimumSize = New System.Drawing.Size(300, 152)
        Me.MaximumSize = New System.Drawing.Size(52000, 152)

        Me.Igrid1.DisplayLayout.Bands(0).CardSettings.CardScrollbars = CType(0, Infragistics.Win.UltraWinGrid.CardScrollbars)

    End Sub

    ''' <summary>
    ''' Compact mode when focus leaves: a borderless 84-pixel strip with the controls hidden.
    ''' Heights are again locked by equal minimum and maximum.
    ''' </summary>
    Private Sub GTickBar1_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

        Label1.Visible = False
        cmdSubmit.Visible = False
        Panel1.Visible = False

        lblLimit.Visible = False
        txtLimit.Visible = False
        PictureBox1.Visible = False

        Me.Igrid1.DisplayLayout.Scrollbars = CType(0, Infragistics.Win.UltraWinGrid.Scrollbars)
        Me.Igrid1.DisplayLayout.ScrollBarLook.MinimumThumbWidth = 40

        Me.Igrid1.DisplayLayout.ScrollBarLook.ViewStyle = CType(5, Infragistics.Win.UltraWinScrollBar.ScrollBarViewStyle)
        Me.Height = 84
        Me.MinimumSize = New System.Drawing.Size(180, 84)
        Me.MaximumSize = New System.Drawing.Size(52000, 84)

        Me.Igrid1.DisplayLayout.Bands(0).CardSettings.CardScrollbars = CType(0, Infragistics.Win.UltraWinGrid.CardScrollbars)
    End Sub

    ''' <summary>
    ''' Allows only digits, Backspace and Tab, so a decimal point or minus sign cannot be typed.
    ''' </summary>
    Private Sub txtLimit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLimit.KeyPress
        Dim allowedChars As String = "0123456789"
        If Not e.KeyChar = ControlChars.Back Then
            If Not e.KeyChar = ControlChars.Tab Then
                If allowedChars.IndexOf(e.KeyChar) = -1 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus on with a Tab, which fires txtLimit_Leave and commits the limit.
    ''' </summary>
    Private Sub txtLimit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLimit.KeyUp
        If e.KeyData = Keys.Return Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' An empty box sets iLimit to 0, and "12,000" becomes 12000. Text that cannot be parsed leaves
    ''' iLimit unchanged, because the exception is swallowed.
    ''' </summary>
    Private Sub txtLimit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLimit.Leave
        Try
            If txtLimit.Text.Trim = "" Then
                iLimit = 0
            Else
                iLimit = CDbl(txtLimit.Text.Trim.Replace(",", ""))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Raised from ActionProcessRow when a trade's value reaches iLimit. Master.PlayingDing
    ''' receives it only while the sound icon is on.
    ''' </summary>
    Public Event PlayDing()

    Public FirstTimePlay As Boolean = True

    ''' <summary>
    ''' Toggles sound by the Tag string. Any Tag other than "SoundOn" counts as off, so that click
    ''' attaches the handler and marks FirstTimePlay. Rows are still added either way.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        If (PictureBox1.Tag = "SoundOn") Then
            PictureBox1.Image = My.Resources.SoundOff
            PictureBox1.Tag = "SoundOff"
            RemoveHandler Me.PlayDing, AddressOf Master.PlayingDing

        Else
            PictureBox1.Image = My.Resources.SoundOn
            PictureBox1.Tag = "SoundOn"
            AddHandler Me.PlayDing, AddressOf Master.PlayingDing
            FirstTimePlay = True
        End If
    End Sub


    Private Sub txtLimit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLimit.TextChanged

    End Sub


End Class
End Namespace
