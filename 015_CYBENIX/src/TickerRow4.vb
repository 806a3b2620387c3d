' Shows live market data for a single ticker in a one-row grid. Initilize stores the symbol and
' ticker id, then posts Con to the UI thread. Con seeds the row from Master.MyTickers and the
' last-called snapshot, registers "symbol@mkt" with the connection manager and subscribes to
' WatchlistData. Each matching WatchlistData event is packed into a RowData and marshalled to
' ActionProcessRow. ActionProcessRow flashes cells by comparing the stored values with the
' incoming ones, writes the new values, and Timer1 later clears the flashes. discon undoes Con's
' subscription, and Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports ZallaRex
Imports CYBENIX
Imports ZalriVio

Namespace CYBENIX
Public Class TickerRow4
    ''' <summary>
    ''' Parameterless signature that lets Initilize queue Con through BeginInvoke.
    ''' </summary>
    Public Delegate Sub GeneralDelegate1()

    ''' <summary>
    ''' Carries one streamed update, with every field as a string, from the event thread to
    ''' ActionProcessRow on the UI thread.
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
        Public open As String
        Public max As String
        Public min As String
    End Structure

    ''' <summary>
    ''' Set by Initilize, then replaced by the matching MyTickers symbol in Con. Joined with mkt to
    ''' form the "symbol@mkt" key and also used in the stream request and tooltip header.
    ''' </summary>
    Public symbol As String
    ''' <summary>
    ''' Ticker id kept as text. Con parses it with CInt and WatchlistData converts it to Double, so
    ''' a non-numeric value makes both fail inside their catch blocks.
    ''' </summary>
    Public Ticker As String
    ''' <summary>
    ''' Starts from Master.TidVsMKT and is then overwritten by the ticker's MarketSymbol. discon
    ''' must see the same value Con used so the removed key matches the added one.
    ''' </summary>
    Dim mkt As String

    ''' <summary>
    ''' Reverses Con: detaches the event handler first, then removes the same "symbol@mkt" key Con
    ''' registered.
    ''' </summary>
    Public Sub discon()

        RemoveHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData

        Master.objfrmConnectionManager.RemoveFlySymbol(symbol & "@" & mkt)

    End Sub

    ''' <summary>
    ''' Runs on the UI thread via BeginInvoke. The Finally block always resumes the grid, registers
    ''' the symbol and attaches the handler, even if every lookup failed. Each call therefore adds
    ''' one more handler, and each one needs a matching discon.
    ''' </summary>
    Public Sub Con()

        Try
            UltraGrid1.BeginUpdate()
            UltraGrid1.SuspendLayout()
            UltraGrid1.SuspendRowSynchronization()
            ' Fallback market for the key if no MyTickers entry matches below.
            mkt = Master.TidVsMKT(Ticker)
            Try
                Dim deq = Ticker

                Try
                    ' CInt(deq) throws for a non-numeric ticker; the empty catch then leaves the
                    ' table and symbol unchanged.
                    Dim query = From item In Master.MyTickers
                                Where item.TickerID = CInt(deq)
                                Select item
                    For Each r In query
                        ' The table is cleared before each add, so at most one row survives: the
                        ' last match.
                        DsWatchlist.DtWatchlistDs.Rows.Clear()
                        DsWatchlist.DtWatchlistDs.AddDtWatchlistDsRow(r.Symbol, r.SymbolAlias, r.Description, "", "", "", "", "", "", "", "", "", "", "", "", "", r.TickerID, "0", "", "", r.ArabicDescription, "0", "0", r.Open)
                        symbol = r.Symbol
                        mkt = r.MarketSymbol
                    Next
                Catch ex As Exception

                End Try

                Dim dt As DsWatchlist.DtWatchlistDsDataTable
                dt = DsWatchlist.DtWatchlistDs
                Try
                    ' If the table is empty, Rows(0) throws and all colouring here is skipped. A
                    ' freshly seeded row has "" for percent: Val gives 0, which is stored as
                    ' "0.000", and neither colour branch fires.
                    dt.Rows(0)("percent") = Format(Val(dt.Rows(0)("percent")), "##0.000")
                    If dt.Rows(0)("percent") > 0 Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.BackColor = Color.LightGreen
                        UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Green
                    ElseIf dt.Rows(0)("percent") < 0 Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                        UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Red
                    End If
                    If dt.Rows(0)("vchange") > 0 Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.BackColor = Color.LightGreen
                        UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Green
                    ElseIf dt.Rows(0)("vchange") < 0 Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                        UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Red
                    End If
                Catch ex As Exception

                End Try
                Try
                    ' Overwrites the seeded row by ordinal with the last-called snapshot when its
                    ' Tid matches. Ordinals 6, 8, 10, 12 and 15 are the same grid column indexes
                    ' coloured elsewhere. This runs after the colouring above, so those colours
                    ' reflect the MyTickers values, not the snapshot.
                    If CInt(deq) = CInt(Master.LastCalledTickerRow.Tid) Then
                        dt.Rows(0)(6) = Master.LastCalledTickerRow.bid
                        dt.Rows(0)(8) = Master.LastCalledTickerRow.ask
                        dt.Rows(0)(10) = Master.LastCalledTickerRow.Last
                        dt.Rows(0)(11) = Master.LastCalledTickerRow.Trades
                        dt.Rows(0)(12) = Master.LastCalledTickerRow.per
                        dt.Rows(0)(13) = Master.LastCalledTickerRow.vol
                        dt.Rows(0)(15) = Master.LastCalledTickerRow.ch
                        dt.Rows(0)(23) = Master.LastCalledTickerRow.open
                    End If
                Catch exx As Exception

                End Try
                ' Only drops the local reference; the shared table keeps its row.
                dt = Nothing

            Catch ex As Exception

            End Try
        Catch ex As Exception

        Finally
            ' Resumes in reverse order of the suspend calls made at the top of the Try.
            UltraGrid1.ResumeRowSynchronization()
            UltraGrid1.ResumeLayout()
            UltraGrid1.EndUpdate()
            ' The key is built from the fields as they stand after the lookup, which discon
            ' rebuilds the same way.
            Master.objfrmConnectionManager.AddFlySymbol(symbol & "@" & mkt)
            AddHandler Master.objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        End Try
    End Sub

    ''' <summary>
    ''' Any failing statement is skipped because of On Error Resume Next. A Nothing symbol returns
    ''' before anything is stored. BeginInvoke needs the control's handle to exist; otherwise the
    ''' call fails silently and Con never runs.
    ''' </summary>
    Public Sub Initilize(ByVal symbolT As String, ByVal TickerId As String, Optional ByVal CalledfromSP As Boolean = False)
        On Error Resume Next
        If symbolT Is Nothing Then Exit Sub
        symbol = symbolT
        Ticker = TickerId
        For i As Integer = 0 To UltraGrid1.DisplayLayout.Bands(0).Columns.Count - 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(i).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(i).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        Next
        ' Only stored here; nothing in this class reads it.
        calledFromSPWatchlist = CalledfromSP
        Dim taskGeneral As New GeneralDelegate1(AddressOf Con)
        Me.BeginInvoke(taskGeneral)

    End Sub

    ''' <summary>
    ''' Stream socket whose events drive a handshake: OnConnect sends credentials, Authnticated
    ''' sends the watch request, and OnError closes and reconnects.
    ''' </summary>
    Private WithEvents sock As New SocketTCP

    ''' <summary>
    ''' Cached delegate so WatchlistData can queue ActionProcessRow with a RowData argument without
    ''' building a new delegate per update.
    ''' </summary>
    Private ActRow As New Action(Of RowData)(AddressOf ActionProcessRow)

    Public calledFromSPWatchlist As Boolean = False

    ''' <summary>
    ''' Guards the one-time row autosize done after the first processed update.
    ''' </summary>
    Private tofit As Boolean = False

    Private Sub sock_Authnticated(sender As SocketTCP, state As Boolean) Handles sock.Authnticated
        Try
            ' The state flag is not checked, so the request is sent whichever value the event
            ' reports. The symbol is escaped before it goes into the attribute.
            Dim data = "<WatchListStreamRequest LangID=""1"" Symbol=""" & XmlAttributeText(symbol) & """ />"

            SendData(data)
        Catch ex As Exception

        End Try
    End Sub


    Public Sub SendData(ByVal strMessage As String)
        Try
            ' Every underscore in the whole message becomes a dot, including inside escaped
            ' credentials; for example, Symbol="AB_C" is sent as Symbol="AB.C". Each message ends
            ' with a carriage return.
            sock.SendData(strMessage.Replace("_", ".") & vbCr)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub sock_connected(state As Boolean) Handles sock.connected
    End Sub

    Private Sub sock_OnConnect(sender As SocketTCP) Handles sock.OnConnect
        ' In VB, Nothing equals "", so a missing user name also suppresses the authentication
        ' message.
        If Master.UserName <> "" Then SendData("<Authentication UserName=""" & XmlAttributeText(Master.UserName) & """ Password=""" & XmlAttributeText(PublicDiff.pass) & """ UserType=""" & XmlAttributeText(Master.UserType) & """ />")
    End Sub

    ''' <summary>
    ''' Escapes &lt;, &gt;, quotes and &amp; for use inside an XML attribute. Nothing becomes "" so
    ''' the concatenated markup still has an empty attribute value.
    ''' </summary>
    Private Shared Function XmlAttributeText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return System.Security.SecurityElement.Escape(value)
    End Function

    ''' <summary>
    ''' Closes and reopens the connection to the configured stream server on any reported error,
    ''' which restarts the OnConnect handshake.
    ''' </summary>
    Private Sub sock_OnError(sender As SocketTCP, Number As Short, Description As String) Handles sock.OnError

        sock.CloseWinsock()
        sock.Connect(Master.StreamServer, Master.StreamPort)
    End Sub

    ''' <summary>
    ''' Must run on the UI thread, and WatchlistData queues it there. All comparisons read the
    ''' stored row before it is overwritten further down. Rising values turn light green, falling
    ''' ones pink, and equal ones keep their current colour until Timer1 resets the back colours.
    ''' </summary>
    Public Sub ActionProcessRow(ByVal Rw As RowData)
        Try
            UltraGrid1.BeginUpdate()
            UltraGrid1.SuspendLayout()
            UltraGrid1.SuspendRowSynchronization()
            Dim dt As DsWatchlist.DtWatchlistDsDataTable
            dt = DsWatchlist.DtWatchlistDs
            Try
                Try
                    ' Example: stored "10.5" and incoming "10.7" give 10.5 < 10.7, so column 10
                    ' turns light green. Incoming "10.3" instead turns it pink.
                    If Val(dt.Rows(0)("cPrice")) < Val(Rw.cPrice) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.BackColor = Color.LightGreen
                    ElseIf (Val(dt.Rows(0)("cPrice")) > Val(Rw.cPrice)) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                    End If
                Catch ex As Exception

                End Try
                Try

                    If Val(dt.Rows(0)("percent")) < Val(Rw.Percent) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.BackColor = Color.LightGreen
                        UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Green
                    ElseIf (Val(dt.Rows(0)("percent")) > Val(Rw.Percent)) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                        UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Red
                    End If
                Catch ex As Exception

                End Try
                Try
                    If Val(dt.Rows(0)("vchange")) < Val(Rw.vChange) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.BackColor = Color.LightGreen
                        UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Green

                    ElseIf (Val(dt.Rows(0)("vchange")) > Val(Rw.vChange)) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                        UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Red
                    End If
                Catch ex As Exception

                End Try
                Try
                    ' Checks the stored change before overwrite and makes its text black when
                    ' zero. The incoming-sign block below can still recolour it.
                    If dt.Rows(0)("vchange") = 0 Then UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Black
                Catch ex As Exception
                End Try

                Try
                    If dt.Rows(0)("percent") = 0 Then UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Black
                Catch ex As Exception
                End Try
                Try
                    If Val(dt.Rows(0)("Bid")) < Val(Rw.Bid) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.BackColor = Color.LightGreen
                    ElseIf (Val(dt.Rows(0)("Bid")) > Val(Rw.Bid)) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                    End If
                Catch ex As Exception

                End Try
                Try
                    If Val(dt.Rows(0)("Offer")) < Val(Rw.Offer) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.BackColor = Color.LightGreen
                    ElseIf (Val(dt.Rows(0)("Offer")) > Val(Rw.Offer)) Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                    End If
                Catch ex As Exception

                End Try
                Try
                    ' Both directions set the same light yellow, so any change in Low or High is
                    ' highlighted.
                    If dt.Rows(0)("low") > Rw.Low Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns("Low").CellAppearance.BackColor = Color.LightYellow
                    ElseIf dt.Rows(0)("low") < Rw.Low Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns("Low").CellAppearance.BackColor = Color.LightYellow
                    End If
                Catch ex As Exception

                End Try
                Try
                    If dt.Rows(0)("High") > Rw.High Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns("High").CellAppearance.BackColor = Color.LightYellow
                    ElseIf dt.Rows(0)("High") < Rw.High Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns("High").CellAppearance.BackColor = Color.LightYellow
                    End If
                Catch ex As Exception

                End Try
            Catch ex As Exception

            End Try

            ' Runs after the comparisons, so the incoming sign decides the final text colour. A
            ' zero incoming value leaves whatever colour the earlier blocks set.
            Try
                ' This reads the incoming values, since the row is written further down.
                If Val(Rw.vChange) > 0 Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Green


                End If
                If Val(Rw.vChange) < 0 Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Red


                End If
                If Val(Rw.Percent) > 0 Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Green


                End If
                If Val(Rw.Percent) < 0 Then
                    UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Red


                End If


            Catch ex As Exception

            End Try
            ' Updates by column name when a row exists. Commas are stripped from trades before
            ' reformatting with no decimals: "1,234" becomes 1234 and is shown with group
            ' separators. Percent is fixed to three decimals: "1.5" becomes "1.500". Symbol and
            ' BidVol are not updated here.
            If dt.Rows.Count > 0 Then
                Try
                    dt.Rows(0)("trades") = FormatNumber(Val(Rw.Trades.Replace(",", "")), 0)

                    dt.Rows(0)("cPrice") = Rw.cPrice
                    dt.Rows(0)("percent") = Format(Val(Rw.Percent), "0.000")
                    dt.Rows(0)("Offer") = Rw.Offer
                    dt.Rows(0)("bid") = Rw.Bid
                    dt.Rows(0)("vchange") = Rw.vChange
                    dt.Rows(0)("mvalue") = Rw.mValue
                    dt.Rows(0)("mVolume") = Rw.mVolume
                    dt.Rows(0)("High") = Rw.High
                    dt.Rows(0)("Low") = Rw.Low
                    dt.Rows(0)("pclose") = Rw.pClose
                    dt.Rows(0)("open") = Rw.open
                    dt.Rows(0)("LimitUp") = Rw.max
                    dt.Rows(0)("LimitDown") = Rw.min
                    dt.Rows(0)("avgprice") = Rw.AvgPrice
                Catch ex As Exception

                End Try
            Else
                ' With an empty table, a row is added by position; because dt points at the same
                ' table, the tooltip code below can read Rows(0).
                DsWatchlist.DtWatchlistDs.AddDtWatchlistDsRow(symbol, "", "", Rw.pClose, Rw.High, Rw.Low, Rw.Bid, "", Rw.Offer, Rw.OfferVol, Rw.cPrice, Rw.Trades, Rw.Percent, Rw.mVolume, Rw.mValue, Rw.vChange, Rw.TickerId, Rw.AvgPrice, Rw.max, Rw.min, Rw.desc, 0, 0, Rw.open)
            End If
            Try
                ' A -1 limit is shown as "0.0" in the tooltip only. LimitUp and LimitDown already
                ' received the raw value, and Rw is a ByVal copy, so the caller is unaffected.
                Rw.min = IIf(Val(Rw.min) = -1, "0.0", Rw.min)
                Rw.max = IIf(Val(Rw.max) = -1, "0.0", Rw.max)

                Dim ccol As String
                'change to html
                Dim line As String = "<hr NoShade=""true"" style=""color:blue"" size=""1px""/>"

                ' Builds the tooltip body from the limits and from the table values just written,
                ' with a blue rule between lines.
                ccol = "<p> Trading Limit : " & Rw.min & " - " & Rw.max & "</p>" & line
                ccol = ccol & "<p> Day Range :    " & dt.Rows(0)("Low") & " - " & dt.Rows(0)("High") & "</p>" & line
                ccol = ccol & "<p> Day Trades :    " & dt.Rows(0)("trades") & "</p>" & line
                ccol = ccol & "<p> Volume Traded : " & dt.Rows(0)("mVolume") & "</p>" & line
                ccol = ccol & "<p> Value Traded :  " & dt.Rows(0)("mvalue") & "</p>" & line
                ccol = ccol & "<p> VWAP : " & dt.Rows(0)("avgPrice") & "</p>"
                ' A new tooltip object is built and attached on every update, replacing the
                ' previous one.
                Dim tooltipInfo As New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo
                tooltipInfo.ToolTipTextStyle = Infragistics.Win.ToolTipTextStyle.Formatted

                UltraToolTipManager1.SetUltraToolTip(UltraGrid1, tooltipInfo)

                UltraToolTipManager1.DisplayStyle = Infragistics.Win.ToolTipDisplayStyle.Office2007

                tooltipInfo.ToolTipTextFormatted = "<p style='color:Black; font-family:verdana; font-weight:bold; text-smoothing-mode:AntiAlias;'> " & symbol & "</p>" & " " &
                    "<p style='color:Black; font-family:verdana; font-weight:bold; text-smoothing-mode:AntiAlias;'> " & ccol & "</p>"
            Catch ex As Exception

            End Try
            dt = Nothing

            ' Autosizes row 0 once, after the first update has filled it, then never again.
            If tofit = False Then
                UltraGrid1.Rows(0).PerformAutoSize()
                tofit = True
            End If
        Catch ex As Exception

        Finally
            ' Always restores the grid, even if processing threw, so later updates can still
            ' repaint.
            UltraGrid1.ResumeRowSynchronization()
            UltraGrid1.ResumeLayout()
            UltraGrid1.EndUpdate()
        End Try

    End Sub
    ''' <summary>
    ''' Event handler for the connection manager's shared feed, which carries every subscribed
    ''' ticker. Updates for other ticker ids are dropped, and so are updates whose Low is negative.
    ''' The Double vChange and Integer TickerID are converted to text in RowData. Several
    ''' parameters, including the mkt parameter that shadows the field, are not used.
    ''' </summary>
    Private Sub WatchlistData(strSymbol As String, strSymbolAlias As String, strDesc As String, pClose As String, High As String, Low As String, Bid As String, BidVol As String, Offer As String, OfferVol As String, cPrice As String, Trades As String, Percent As String, mVolume As String, mValue As String, vChange As Double, TickerID As Integer, AvgPrice As String, mkt As String, Shares As String, AvgCost As String, max As String, min As String, l52 As String, h52 As String, open As String, DCH As String, DCL As String, IndicativeOpenPrice As String, IndicativeOpenVolume As String, IndicativeClosePrice As String, IndicativeCloseVolume As String)
        Try
            ' Implicit string-to-Double conversion; a non-numeric Ticker throws here and the
            ' update is silently dropped.
            Dim q As Double = Ticker
            If Val(q) <> Val(TickerID) Then
                Exit Sub
            End If
            If Val(Low) < 0 Then Exit Sub
            Dim Rw As New RowData
            Rw.avgCost = AvgCost
            Rw.AvgPrice = AvgPrice
            Rw.Bid = Bid
            Rw.BidVol = BidVol
            Rw.cPrice = cPrice
            Rw.desc = strDesc
            Rw.High = High
            Rw.Low = Low
            Rw.mValue = mValue
            Rw.mVolume = mVolume
            Rw.Offer = Offer
            Rw.OfferVol = OfferVol
            Rw.pClose = pClose
            Rw.Percent = Percent
            Rw.Shares = Shares
            Rw.symbol = strSymbol
            Rw.SymbolAlias = strSymbolAlias
            Rw.TickerId = TickerID
            Rw.Trades = Trades
            Rw.vChange = vChange
            Rw.open = open
            Rw.max = max
            Rw.min = min
            ' The RowData copy is queued to ActionProcessRow on the UI thread, so the grid is
            ' never touched from this handler's thread.
            Me.BeginInvoke(ActRow, Rw)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears every column's back colour, ending the green, pink and yellow flashes. Text colours
    ''' are left alone, and errors are logged instead of ignored.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            For i As Integer = 0 To UltraGrid1.DisplayLayout.Bands(0).Columns.Count - 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(i).CellAppearance.ResetBackColor()
            Next


        Catch ex As Exception
            Master.Logger("Consol: Timer  Function   ", Now, ex.Message)
        End Try
    End Sub




    Private Sub UltraGrid1_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid1.InitializeRow

    End Sub
    ''' <summary>
    ''' The "ar" branch switches the grid to right-to-left and sets Arabic captions with a fixed
    ''' font, weight and alignment. Captions for columns 12 and 15 are left unchanged. The other
    ''' branch restores English captions only; the direction and fonts stay as they were.
    ''' </summary>
    Private Sub ChangeLanguage(ByVal lang As String)
        If lang = "ar" Then
            UltraGrid1.RightToLeft = RightToLeft.Yes
            UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Caption = "السعر"
            UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Appearance.FontData.SizeInPoints = 9

            UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Caption = "الطلب"
            UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.FontData.SizeInPoints = 9

            UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Caption = "العرض"
            UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.FontData.SizeInPoints = 9

            UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Caption = "تداولات"
            UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Appearance.FontData.SizeInPoints = 9

            UltraGrid1.DisplayLayout.Bands(0).Columns(13).Header.Caption = "حجم التداولات"
            UltraGrid1.DisplayLayout.Bands(0).Columns(13).Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns(13).Header.Appearance.FontData.SizeInPoints = 9

            UltraGrid1.DisplayLayout.Bands(0).Columns("pclose").Header.Caption = "سعر الإغلاق"
            UltraGrid1.DisplayLayout.Bands(0).Columns("pclose").Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns("pclose").Header.Appearance.FontData.SizeInPoints = 9

            UltraGrid1.DisplayLayout.Bands(0).Columns(12).Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns(12).Header.Appearance.FontData.SizeInPoints = 9
            UltraGrid1.DisplayLayout.Bands(0).Columns(15).Header.Appearance.FontData.Name = "Times New Roman"
            UltraGrid1.DisplayLayout.Bands(0).Columns(15).Header.Appearance.FontData.SizeInPoints = 9

            UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False

            UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False

            UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False

            UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
            UltraGrid1.DisplayLayout.Bands(0).Columns(13).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False

            UltraGrid1.DisplayLayout.Bands(0).Columns("pclose").Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False

            UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

            UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

            UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

            UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(12).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            UltraGrid1.DisplayLayout.Bands(0).Columns(13).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

            UltraGrid1.DisplayLayout.Bands(0).Columns(15).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

            UltraGrid1.DisplayLayout.Bands(0).Columns("pclose").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center


        Else
            UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Caption = "Last"
            UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Bid"
            UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Caption = "Ask"
            UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Caption = "Trades"
            UltraGrid1.DisplayLayout.Bands(0).Columns(13).Header.Caption = "Volume"
            UltraGrid1.DisplayLayout.Bands(0).Columns("pclose").Header.Caption = "P.Close"
        End If
    End Sub
    ''' <summary>
    ''' ChangeLanguage runs only when Master.Lang is 1; otherwise the designer captions stay.
    ''' </summary>
    Private Sub TickerRow2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Master.Lang = 1 Then ChangeLanguage("ar")
    End Sub


    ''' <summary>
    ''' Column layout lets header labels be sized. Each label gets the column's width and a height
    ''' of 20, with a 1x1 minimum so it can shrink.
    ''' </summary>
    Private Sub UltraGrid1_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        UltraGrid1.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout

        UltraGrid1.DisplayLayout.Bands(0).Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.Both

        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In UltraGrid1.DisplayLayout.Bands(0).Columns

            Dim height As Int32 = 20
            col.RowLayoutColumnInfo.MinimumLabelSize = New Size(1, 1)
            col.RowLayoutColumnInfo.PreferredLabelSize = New Size(col.Width, height)
            col.RowLayoutColumnInfo.ActualLabelSize = New Size(col.Width, height)
        Next
    End Sub
    ''' <summary>
    ''' Builds the designer controls that every other member here relies on.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
End Class
End Namespace
