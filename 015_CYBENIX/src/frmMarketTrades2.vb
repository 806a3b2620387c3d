' Shows a live list of trades for one market chosen in the combo box, each with its price and the
' quantity traded since the previous update. Pressing Submit maps the chosen market name to a
' code, clears the per-symbol baselines and, for today's date only, subscribes ExtraWL to the
' connection manager's WatchlistData event. ExtraWL keeps updates for that market and queues them
' onto the UI thread with BeginInvoke. ActionProcessRow then turns the rise in a symbol's
' cumulative volume into a grid row and colours the price cell by direction. A second path,
' ProcessMessage, reads raw "<row " text from the socket buffer and keeps its baselines in the
' Mtrades table. Changing the selection or closing the form removes the subscription.
Option Compare Text
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Public Class frmMarketTrades2
    ''' <summary>
    ''' Baselines for the symbol being processed: the stored trade count and cumulative volume that
    ''' the new totals are compared against.
    ''' </summary>
    Public LastTrades As Long, LastOverallQty As Long
    ''' <summary>
    ''' Characters of the incoming stream build up here until a NUL, CR or LF arrives, so a message
    ''' split across two arrivals is joined before it is parsed.
    ''' </summary>
    Dim WinsockMessageQ As String

    ''' <summary>
    ''' Holds two tables: Mtrades keeps the last trade count and volume per alias for the socket
    ''' path, and MkP holds the displayed trade rows that the grid is bound to.
    ''' </summary>
    Dim ds As New MpTrades
    Private LastSelectedRow As Integer
    Dim LookupTickerID As Integer
    ''' <summary>
    ''' Set before the form is shown to open it on mymkt; Shown selects that market and submits, and
    ''' SelectedIndexChanged consumes the flag once so that this selection does not unsubscribe.
    ''' </summary>
    Public OutCalled As Boolean
    ''' <summary>
    ''' Keyed by Integer ticker id, holds the last price as a Double; ActionProcessRow uses it to
    ''' choose the up or down colour.
    ''' </summary>
    Private PriceHashTable As New System.Collections.Hashtable
    Private firstTime As Boolean = True
    Private dv As New DataView
    ''' <summary>
    ''' Keyed by trimmed symbol, holds the last cumulative volume. A symbol with no entry has not
    ''' yet been seen since the last Submit, so its first update only seeds this table.
    ''' </summary>
    Dim HTbl As New System.Collections.Hashtable
    ''' <summary>
    ''' Market code with all spaces removed; an update is kept only if this code appears inside the
    ''' update's market string.
    ''' </summary>
    Public mymkt As String

    Public first As Boolean = True

    ''' <summary>
    ''' Empties both tables and rebinds the grid to MkP. The handler is added on every call, and
    ''' RemoveHandler in SelectedIndexChanged and FormClosing pairs with it.
    ''' </summary>
    Public Sub DoLookup()

        Me.ds.Mtrades.Clear()
        Me.ds.MkP.Clear()
        Me.iGrid1.DataSource = Me.ds.MkP

        ' Both dates are formatted as short-date strings, so only the day is compared. A past date
        ' leaves the grid empty with no subscription.
        If FormatDateTime(Me.DateTimePicker1.Value, DateFormat.ShortDate) = FormatDateTime(DateTime.Now.Date, DateFormat.ShortDate) Then
            objfrmConnectionManager.addMarket(mymkt)
            AddHandler objfrmConnectionManager.WatchlistData, AddressOf ExtraWL
        End If

    End Sub

    ''' <summary>
    ''' Called for each watchlist update. InStr with Binary compare is case-sensitive and matches
    ''' substrings: mymkt "AB" accepts mkt "XABY" but not "xaby". An empty mymkt rejects everything.
    ''' The needed fields are copied into a RowData; vChange and TickerID are converted to String
    ''' when assigned.
    ''' </summary>
    Public Sub ExtraWL(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal shares As String, ByVal avgcost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String, ByVal DCH As String, ByVal DCL As String, ByVal IndicativeOpenPrice As String, ByVal IndicativeOpenVolume As String, ByVal IndicativeClosePrice As String, ByVal IndicativeCloseVolume As String)
        If mymkt <> "" AndAlso InStr(mkt, mymkt, CompareMethod.Binary) > 0 Then


            Dim newrowdata As RowData
            newrowdata.avgCost = avgcost
            newrowdata.AvgPrice = AvgPrice
            newrowdata.Bid = Bid
            newrowdata.BidVol = BidVol
            newrowdata.cPrice = cPrice
            newrowdata.desc = strDesc
            newrowdata.High = High
            newrowdata.Low = Low
            newrowdata.mValue = mValue
            newrowdata.mVolume = mVolume
            newrowdata.Offer = Offer
            newrowdata.OfferVol = OfferVol
            newrowdata.pClose = pClose
            newrowdata.Percent = Percent
            newrowdata.Shares = shares
            newrowdata.symbol = strSymbol
            newrowdata.SymbolAlias = strSymbolAlias
            newrowdata.TickerId = TickerID
            newrowdata.Trades = Trades
            newrowdata.vChange = vChange

            Try
                ' BeginInvoke queues the work on the form's UI thread and returns at once. Any
                ' failure here, for example when the form's handle is gone, drops the update
                ' without notice.
                Me.BeginInvoke(New Action(Of RowData)(AddressOf ActionProcessRow), New Object() {newrowdata})
            Catch ex As Exception

            End Try
        End If


    End Sub


    ''' <summary>
    ''' Produces at most one grid row per update. Example: if HTbl holds 1250 for the symbol and the
    ''' update carries mVolume "1,400", the row shows quantity 150 and HTbl becomes 1400. The first
    ''' update for a symbol only seeds HTbl and PriceHashTable, so it never shows.
    ''' </summary>
    Public Sub ActionProcessRow(ByVal Rw As RowData)
        ' Persists across calls and Submits. It grows by 4 for each row added, so later rows
        ' always get a larger seq.
        Static rowSeq As Integer
        Try
            ' Locks the dataset so only one update at a time changes the tables; calls arriving
            ' through BeginInvoke already run one at a time on the UI thread.
            SyncLock ds
                If HTbl.ContainsKey(Trim(Rw.symbol)) Then
                    ' Alias and description are replaced from lookups by ticker id. A description
                    ' shorter than 2 characters drops the update before the baselines change.
                    Rw.SymbolAlias = TIDVSSymbol(Rw.TickerId)
                    Rw.desc = TidVsDesc(Rw.TickerId)
                    If Rw.desc.Length < 2 Then
                        Exit Sub
                    End If

                    LastOverallQty = CType(HTbl(Trim(Rw.symbol)), Long)

                    Dim Rw2(5) As String
                    ' Time is shifted by DiffTime minutes and shown on a 24-hour clock.
                    Rw2(0) = Format(Now.AddMinutes(DiffTime), "HH:mm:ss")

                    Rw2(1) = Rw.cPrice  'cPrice
                    ' Format with "#,###" gives an empty string for zero, so an unchanged volume
                    ' becomes "" and fails the check at 102.
                    Rw2(2) = Format(Val(StripCommas(Rw.mVolume)) - LastOverallQty, "#,###") 'mVolume

                    Rw2(3) = Rw.SymbolAlias
                    Rw2(4) = Rw.desc

                    ' Val stops at the first comma, so "1,234.50" reads as 1. This test only
                    ' rejects zero, negative or non-numeric prices. Leaving here does not update
                    ' HTbl, so the next accepted row's quantity also includes the skipped volume.
                    If Val(Rw2(1)) <= 0 Then Exit Sub
                    ' Aliases containing "^" never produce rows, and their volume baseline stays
                    ' at its first value.
                    If InStr(Rw.SymbolAlias, "^") > 0 Then
                        Rw.cPrice = ""
                        Exit Sub
                    End If
                    ' Rw2(2) is already formatted with commas, so Val only tests its sign. A
                    ' volume that fell, for example from 1400 to 1300, gives "-100" and is
                    ' dropped.
                    If Rw2(2) Is Nothing Or Val(Rw2(2)) <= 0 Then Exit Sub

                    ' Arguments go in the order time, price, alias, description, quantity, seq,
                    ' which is why Rw2(2) comes after Rw2(4).
                    ds.MkP.AddMkPRow(Rw2(0), Rw2(1), Rw2(3), Rw2(4), Rw2(2), rowSeq)

                    rowSeq += 2
                    ' The baseline is stored as a number, so the CType to Long at 85 reads a
                    ' Double on every later update.
                    HTbl(Trim(Rw.symbol)) = Val(StripCommas(Rw.mVolume))

                    rowSeq += 2
                    ' Past 200 rows, the oldest row at the bottom is deleted per added trade, keeping
                    ' the list near 200; False stops the grid asking for confirmation.
                    If ds.MkP.Rows.Count > 200 Then
                        iGrid1.Rows(iGrid1.Rows.Count - 1).Delete(False)
                    End If
                    ' With a descending indicator on seq, the row with the largest seq sorts
                    ' first, so Rows(0) below is the row just added.
                    iGrid1.DisplayLayout.Bands(0).Columns("seq").SortIndicator = SortIndicator.Descending
                    ds.MkP.DefaultView.Sort = "seq"

                    ' Clears the active row and any selection so that no row stays highlighted as
                    ' rows are inserted above it.
                    If iGrid1.ActiveRow IsNot Nothing Then
                        iGrid1.ActiveRow.Activated = False
                    End If
                    iGrid1.Selected.Rows.Clear()
                    If firstTime Then
                        LastSelectedRow = 0
                        firstTime = False
                    End If
                    ' Keeps the remembered index under 199, inside the roughly 200 rows that are
                    ' kept.
                    If LastSelectedRow >= 199 Then LastSelectedRow = 195

                    ' Commas are removed before Val so that a price such as "1,250.5" compares as
                    ' 1250.5 and not 1.
                    Dim LastPrice As Double = Val(PriceHashTable.Item(CType(Rw.TickerId, Integer)).ToString.Replace(",", ""))
                    Dim currentRowPrice As Double = Val(Rw.cPrice.Replace(",", ""))

                    ' An equal price leaves the cell as it is. A rise, for example from 5.10 to
                    ' 5.20, gives a light-green gradient, and a fall gives a light-red one; only
                    ' the price cell of the newest row is coloured.
                    If LastPrice = currentRowPrice Then
                    ElseIf LastPrice < currentRowPrice Then

                        iGrid1.Rows(0).Cells(1).Appearance.BackColor = Color.LightGreen
                        iGrid1.Rows(0).Cells(1).Appearance.BackColor2 = Color.White
                        iGrid1.Rows(0).Cells(1).Appearance.BackGradientStyle = GradientStyle.ForwardDiagonal
                    Else
                        iGrid1.Rows(0).Cells(1).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                        iGrid1.Rows(0).Cells(1).Appearance.BackColor2 = Color.White
                        iGrid1.Rows(0).Cells(1).Appearance.BackGradientStyle = GradientStyle.ForwardDiagonal
                    End If
                    ' Stores the new price so the next update for this ticker is compared against
                    ' it.
                    PriceHashTable.Item(CType(Rw.TickerId, Integer)) = currentRowPrice
                Else
                    ' First sighting after Submit: the raw volume string is stored as the
                    ' baseline, and no row is added.
                    HTbl.Add(Trim(Rw.symbol), Rw.mVolume)
                    PriceHashTable.Add(CType(Rw.TickerId, Integer), Val(Rw.cPrice.Replace(",", "")))
                End If
            End SyncLock
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts only when Master.Lang is 1. Each top-level control gets resources by name from the
    ''' frmMarketTrades type, the five column headers get fixed captions, and the form's own "$this"
    ''' resources are applied from this type.
    ''' </summary>
    Public Sub ChangeLanguage(ByVal lang As String)
        If Master.Lang = 1 Then
            For Each c As Control In Me.Controls
                Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(frmMarketTrades))
                resources.ApplyResources(c, c.Name, New System.Globalization.CultureInfo(lang))
            Next

            iGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "ÇáæÞÊ"
            iGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "ÇáÓÚÑ"
            iGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "ÇáÑãÒ"
            iGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "ÇáÇÓã"
            iGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "ÇáßãíÉ"

            Me.Icon = Nothing
            Dim culture As New System.Globalization.CultureInfo(lang)
            Dim resources00 As New System.ComponentModel.ComponentResourceManager(Me.GetType())
            ' Setting both cultures on the UI thread changes how later Format and date calls on
            ' this thread render values, including the time strings in the trade rows.
            System.Threading.Thread.CurrentThread.CurrentUICulture = culture
            System.Threading.Thread.CurrentThread.CurrentCulture = culture
            resources00.ApplyResources(Me, "$this", culture)

        End If
    End Sub

    Private Sub frmPrevTrade_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Undoes what Submit and Load registered: the market subscription, the WatchlistData handler
    ''' and the GoBack/GoFront handlers. Without this, the closed form would keep receiving events.
    ''' </summary>
    Private Sub frmMarketTrades_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        objfrmConnectionManager.RemoveMkt(mymkt, False)

        RemoveHandler objfrmConnectionManager.WatchlistData, AddressOf ExtraWL

        RemoveHandler Master.GoBack, AddressOf SetBack
        RemoveHandler Master.GoFront, AddressOf SetFront

    End Sub

    ''' <summary>
    ''' Fills the combo with full market names in the current language, skipping MarketID 999.
    ''' arrMarkets is read from 1 to NumOfMarkets.
    ''' </summary>
    Private Sub frmPrevTrade_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 1 To NumOfMarkets
            If arrMarkets(i).MarketID = 999 Then Continue For
            If Master.Lang = 0 Then
                Me.txtSymbol.Items.Add(Master.MktsVsMKTFullName(arrMarkets(i).MarketSymbol))
            Else
                Me.txtSymbol.Items.Add(Master.MKtsVsMKTFullArName(arrMarkets(i).MarketSymbol))
            End If
        Next

        ' Each column gets one fifth of the grid width plus an offset. The offsets -10, -15, -15,
        ' +75 and -35 add up to 0, so the five columns together fill the grid width.
        Me.iGrid1.DisplayLayout.Bands(0).Columns(0).Width = iGrid1.Width / 5 - 10
        Me.iGrid1.DisplayLayout.Bands(0).Columns(1).Width = iGrid1.Width / 5 - 15
        Me.iGrid1.DisplayLayout.Bands(0).Columns(2).Width = iGrid1.Width / 5 - 15
        Me.iGrid1.DisplayLayout.Bands(0).Columns(3).Width = iGrid1.Width / 5 + 75
        Me.iGrid1.DisplayLayout.Bands(0).Columns(4).Width = iGrid1.Width / 5 - 35
        iGrid1.DisplayLayout.Override.SelectTypeCol = SelectType.None


        txtSymbol.Focus()

        ' Passes the Master values back through the setters, leaving them unchanged.
        Me.setServer(Master.StreamServer)
        Me.setPort(Master.StreamPort)
        Me.setUserName(Master.UserName)
        Me.setUserType(Master.UserType)

        ' Lets the application move this form behind or in front of other windows by toggling
        ' TopMost.
        AddHandler Master.GoBack, AddressOf SetBack
        AddHandler Master.GoFront, AddressOf SetFront

        If Master.Lang = 1 Then
            ChangeLanguage("ar-JO")

        End If

    End Sub

    Public Sub SetBack()
        Me.TopMost = False
    End Sub

    Public Sub SetFront()
        Me.TopMost = True
    End Sub
    ''' <summary>
    ''' Runs on the thread started by Timer1. If called off the UI thread, it re-runs itself on that
    ''' thread through Invoke, which waits, and then returns.
    ''' </summary>
    Public Sub doall()
        If txtSymbol.InvokeRequired Then

            Dim fld As New FileListDelegat(AddressOf doall)
            txtSymbol.Invoke(fld)
            Exit Sub

        End If

        ' When Tag is empty, adds every symbol from arrSymbols (1 to NumOfSymbols) to the combo
        ' and shows LastSelectedSymbol if it is in the list. The combo is disabled while it fills.
        If Me.Tag = "" Then
            Me.txtSymbol.Enabled = False
            For i As Integer = 1 To NumOfSymbols
                'add sybmols to the list and set text to the first symobls in each market
                txtSymbol.Items.Add(arrSymbols(i).Symbol)

                'remember last selected symbol if 
                If LastSelectedSymbol = arrSymbols(i).Symbol Then
                    txtSymbol.Text = arrSymbols(i).Symbol
                End If

            Next
            Me.txtSymbol.Enabled = True
        End If
        txtSymbol.Focus()


        Me.setServer(Master.StreamServer)

        Me.setPort(Master.StreamPort)
        Me.setUserName(Master.UserName)
        Me.setUserType(Master.UserType)

    End Sub

    ''' <summary>
    ''' These four setters write into the shared Master settings. Their parameters have no type, so
    ''' any value is accepted.
    ''' </summary>
    Public Sub setUserName(ByVal txtUserName)
        Master.UserName = txtUserName
    End Sub

    Public Sub setUserType(ByVal txtUserType)
        Master.UserType = txtUserType
    End Sub

    Public Sub setServer(ByVal txtServer)
        Master.StreamServer = txtServer
    End Sub

    Public Sub setPort(ByVal intPort)
        Master.StreamPort = intPort
    End Sub

    ''' <summary>
    ''' Shows the orange "not connected" status when the socket closes; the error handler at 567
    ''' does the same.
    ''' </summary>
    Private Sub Winsock1_CloseEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Label3.Text = "Resoving Host"
        Label3.BackColor = Color.Orange

    End Sub

    Private Sub Winsock1_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Authentication is sent only when UserName is not empty. The attribute values are wrapped
        ' in double quotes using ControlChars.Quote.
        If Not UserName = "" Then SendData("<Authentication UserName=" & ControlChars.Quote & Master.UserName & ControlChars.Quote & " Password=" & ControlChars.Quote & pass & ControlChars.Quote & " UserType=" & ControlChars.Quote & Master.UserType & ControlChars.Quote & " />")

        Label3.Text = "Connected"
        Label3.BackColor = Color.FromArgb(255, 97, 192, 80)
    End Sub
    Public Sub ConnectSocket()

    End Sub
    ''' <summary>
    ''' Each byte becomes one character through Chr. Each NUL, CR or LF passes the buffered text to
    ''' ProcessMessage and clears the buffer. For "abc" CR LF "def": "abc" is processed, the empty
    ''' text between CR and LF is ignored by ProcessMessage, and "def" waits for the next arrival.
    ''' </summary>
    Private Sub Winsock1_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent)
        Dim newdata As Object, msg As String, i As Long

        Dim newMsg As String = ""
        For Each dataByte As Byte In newdata
            newMsg += Chr(dataByte)
        Next
        msg = newMsg

        'Loop as long as there are carriage returns
        For i = 1 To Len(msg)

            If Mid(msg, i, 1) <> Chr(0) And Mid(msg, i, 1) <> Chr(13) And Mid(msg, i, 1) <> Chr(10) Then

                'Read to buffer until a marks the end of the message
                WinsockMessageQ = WinsockMessageQ & Mid(msg, i, 1)
            Else
                Dim completeMessage As String = WinsockMessageQ
                'Clear que buffer when all the messages have been replied
                WinsockMessageQ = ""
                ProcessMessage(completeMessage)
            End If
        Next i

        Label3.Text = "Connected"
        Label3.BackColor = Color.FromArgb(255, 97, 192, 80)
    End Sub

    Public Sub SendData(ByVal strMessage As String)

    End Sub

    ''' <summary>
    ''' Handles one complete message: an authentication success triggers the watchlist request, and
    ''' a "&lt;row " message may add a trade row. Any other message is ignored.
    ''' </summary>
    Private Sub ProcessMessage(Optional ByVal strProcess As String = "")
        Static tradeSeq As Integer
        If strProcess = "" Then strProcess = WinsockMessageQ


        If strProcess = "" Then Exit Sub

        ' The literal is exactly 30 characters long, so only a reply whose first 30 characters
        ' match it, ignoring case, counts as a successful login.
        If LCase(Strings.Left(strProcess, 30)) = LCase("<AuthenticationReply Value=""1""") Then

            ' Requests all symbols ("*") for the market text currently shown in the combo.
            Dim qW As String = "<WatchListStreamRequest LangID=""1"" Symbol= ""*"" Market=""" & txtSymbol.Text & """/>"
            SendData(qW)
            Exit Sub
        End If

        ' Each attribute is read by finding its name followed by ='; the search ignores case. The
        ' value runs up to the next apostrophe. A missing attribute leaves its variable Nothing.
        If LCase(Strings.Left(strProcess, 5)) = "<row " Then
            Dim strlookfor As String = "Symbol='"
            Dim pos1 As Integer = InStr(1, strProcess, strlookfor, vbTextCompare)
            Dim pos2 As Integer
            Dim Symbol As String
            Dim SymbolAlias As String
            Dim desc As String
            Dim pClose As String
            Dim high As String
            Dim low As String
            Dim bid As String
            Dim bidvol As String
            Dim offer As String
            Dim offervol As String
            Dim cprice As String
            Dim trades As String
            Dim percent As String
            Dim mvolume As String
            Dim mvalue As String
            Dim vchange As String
            Dim tickerid As String
            Dim avgprice As String
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                Symbol = Mid(strProcess, pos1, pos2 - pos1)
            End If
            strlookfor = "SymbolAlias='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                SymbolAlias = Mid(strProcess, pos1, pos2 - pos1)
            End If

            strlookfor = "Description='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                desc = Mid(strProcess, pos1, pos2 - pos1)
            End If

            strlookfor = "pClose='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                pClose = Mid(strProcess, pos1, pos2 - pos1)
            End If

            strlookfor = "high='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                high = Mid(strProcess, pos1, pos2 - pos1)
            End If

            strlookfor = "low='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                low = Mid(strProcess, pos1, pos2 - pos1)
            End If


            strlookfor = "bid='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                bid = Mid(strProcess, pos1, pos2 - pos1)
            End If


            strlookfor = "bidvol='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                bidvol = Mid(strProcess, pos1, pos2 - pos1)
            End If


            strlookfor = "offer='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                offer = Mid(strProcess, pos1, pos2 - pos1)
            End If

            strlookfor = "offervol='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                offervol = Mid(strProcess, pos1, pos2 - pos1)
            End If


            strlookfor = "cprice='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                cprice = Mid(strProcess, pos1, pos2 - pos1)
            End If

            strlookfor = "trades='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                trades = Mid(strProcess, pos1, pos2 - pos1)
            End If

            strlookfor = "percent='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                percent = Mid(strProcess, pos1, pos2 - pos1)
            End If

            strlookfor = "mvolume='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                mvolume = Mid(strProcess, pos1, pos2 - pos1)
            End If


            strlookfor = "mvalue='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                mvalue = Mid(strProcess, pos1, pos2 - pos1)
            End If

            strlookfor = "vchange='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                vchange = Mid(strProcess, pos1, pos2 - pos1)
            End If

            strlookfor = "ticker_id='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                tickerid = Mid(strProcess, pos1, pos2 - pos1)
            End If

            strlookfor = "avgPrice='"
            pos1 = InStr(1, strProcess, strlookfor, vbTextCompare)
            If pos1 > 0 Then
                pos1 = pos1 + Len(strlookfor)
                pos2 = InStr(pos1, strProcess, "'", vbTextCompare)
                avgprice = Mid(strProcess, pos1, pos2 - pos1)
            End If

            Try


                ' A row with neither a bid nor an offer is ignored, and it does not update
                ' Mtrades.
                If bid = "" And offer = "" Then Exit Sub


                ' Apostrophes in the alias are doubled so the filter expression stays valid. If no
                ' row exists, row(0) throws, and the Catch below seeds Mtrades with the current
                ' totals instead of adding a trade row.
                Dim row As System.Data.DataRow() = ds.Mtrades.Select("Sym like '" & Replace(SymbolAlias, "'", "''") & "'")
                LastTrades = CType(row(0).Item(1), Long)
                LastOverallQty = CType(row(0).Item(2), Long)
                ' A row is added only when the trade count has grown. Example: with stored trades
                ' 40 and volume 10000, a message with trades "42" and mvolume "10,600" adds
                ' quantity "600" and stores 42 and 10600.
                If Val(StripCommas(trades)) > LastTrades Then

                    Dim Rw2(5) As String
                    ' Date and long time are joined, with "/" replaced by "-" in whatever the
                    ' current culture produces.
                    Rw2(0) = (System.DateTime.Now.ToShortDateString + " " + Now.ToLongTimeString).Replace("/", "-")
                    Rw2(1) = cprice
                    Rw2(2) = Format(Val(StripCommas(mvolume)) - LastOverallQty, "#,###")
                    Rw2(3) = SymbolAlias
                    Rw2(4) = desc
                    If Val(Rw2(1)) <= 0 Then Exit Sub
                    If InStr(SymbolAlias, "^") > 0 Then
                        Exit Sub
                    End If

                    If Rw2(2) Is Nothing Or Rw2(2) = 0 Then Exit Sub
                    ds.MkP.AddMkPRow(Rw2(0), Rw2(1), Rw2(3), Rw2(4), Rw2(2), tradeSeq)
                    row(0).Item(1) = Val(StripCommas(trades))
                    row(0).Item(2) = Val(StripCommas(mvolume))
                    tradeSeq += 2
                    ' A new view sorted by Time then Seq, both descending, is bound on each added
                    ' row, so the newest trade comes first.
                    Dim dtv As New DataView
                    dtv.Table = ds.MkP
                    dtv.Sort = "Time DESC , Seq DESC "

                    iGrid1.DisplayLayout.Bands(0).Columns("Seq").SortIndicator = SortIndicator.Descending

                    ' The selection moves down one row for each added trade; row 0 is deselected
                    ' and the row at LastSelectedRow is selected.
                    LastSelectedRow += 1
                    Me.iGrid1.DataSource = dtv
                    iGrid1.Rows(0).Selected = False
                    iGrid1.Rows(LastSelectedRow).Selected = True

                    ' Processes pending window messages, including repaints, before the next
                    ' message is parsed.
                    Application.DoEvents()

                End If

            Catch ex As Exception
                Try
                    ' Seeds the baseline for an alias seen for the first time. Any failure here is
                    ' ignored.
                    ds.Mtrades.AddMtradesRow(SymbolAlias, Val(StripCommas(trades)), Val(StripCommas(mvolume)))
                Catch exp As Exception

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
    ''' Clears both baselines so that each symbol's first update after Submit only seeds them. The
    ''' market name is mapped to its code through hsh, and every space is removed, so " A B "
    ''' becomes "AB". Submit stays disabled until the selection changes.
    ''' </summary>
    Private Sub cmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubmit.Click

        HTbl.Clear()
        PriceHashTable.Clear()

        Dim selectedMarket As String = hsh.Item(txtSymbol.Text)
        cmdSubmit.Enabled = False
        mymkt = Trim(selectedMarket)
        mymkt = mymkt.Replace(" ", "")
        mymkt = mymkt.TrimStart()
        DoLookup()

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub txtSymbol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSymbol.KeyDown
        ' Marking every key as handled stops typed input, so the market can only be picked from
        ' the list.
        e.Handled = True
    End Sub

    Private Sub txtSymbol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSymbol.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Unless the change came from Shown, switching markets unsubscribes the old one and re-enables
    ''' Submit. No updates arrive until Submit is pressed again.
    ''' </summary>
    Private Sub txtSymbol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSymbol.SelectedIndexChanged
        If OutCalled Then
            OutCalled = False
            Exit Sub
        End If
        firstTime = True
        cmdSubmit.Enabled = True
        objfrmConnectionManager.RemoveMkt(mymkt, False)
        RemoveHandler objfrmConnectionManager.WatchlistData, AddressOf ExtraWL

    End Sub

    ''' <summary>
    ''' The first tick only counts. On the second tick the timer stops and doall runs once on a new
    ''' thread.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Static tickCount As Integer
        If tickCount >= 1 Then
            Timer1.Enabled = False


            Dim t As New Threading.Thread(AddressOf doall)
            t.Start()
        End If
        tickCount += 1

    End Sub

    Private Sub frmMarketTrades_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Finds the position of mymkt's full name in the language shown. Setting SelectedIndex raises
    ''' SelectedIndexChanged, which clears OutCalled, and the simulated Submit then subscribes.
    ''' </summary>
    Private Sub frmPrevTrade_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If OutCalled Then
            Dim index As Integer = 0
            If Master.Lang = 0 Then
                For Each current As String In Me.txtSymbol.Items
                    If current = MktsVsMKTFullName(mymkt) Then Exit For
                    index += 1

                Next

            Else
                For Each current As String In Me.txtSymbol.Items
                    If current = MKtsVsMKTFullArName(mymkt) Then Exit For
                    index += 1

                Next


            End If
            txtSymbol.SelectedIndex = index

            cmdSubmit_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Remembers the clicked row index as the starting point for the moving selection.
    ''' </summary>
    Private Sub IGrid1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        LastSelectedRow = e.RowIndex

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub



    ''' <summary>
    ''' Reads a previous price keyed by cell 2 and the new price from cell 1, then stores the new
    ''' price under the value of cell 0; the comparison branches change nothing.
    ''' </summary>
    Private Sub IGrid1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)

        Dim LastPrice As Double = PriceHashTable.Item(iGrid1.Rows(e.RowIndex).Cells(2).Value)
        Dim currentRowPrice As Double = Val(iGrid1.Rows(e.RowIndex).Cells(1).Value.Replace(",", ""))

        If LastPrice = currentRowPrice Then
        ElseIf LastPrice > currentRowPrice Then
        Else
        End If
        PriceHashTable.Item(iGrid1.Rows(e.RowIndex).Cells(0).Value) = currentRowPrice


    End Sub

    Private Sub Igrid1_AfterRowInsert(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs)

    End Sub

    Private Sub Igrid1_ClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs)
    End Sub

    ''' <summary>
    ''' Parameterless delegate used by doall to call itself again through Invoke.
    ''' </summary>
    Public Delegate Sub FileListDelegat()
    ''' <summary>
    ''' Carries one watchlist update from ExtraWL to ActionProcessRow. As a structure it is copied,
    ''' so each queued call works on its own values. Shares and avgCost are set but not read there.
    ''' </summary>
    Public Structure RowData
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
End Class
End Namespace
