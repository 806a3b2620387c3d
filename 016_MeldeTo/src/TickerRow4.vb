' Shows live market data for one instrument as a single row in UltraGrid1, with a detail list in
' iGridInfo (fed by InfoDS). Initilize records the symbol and ticker id and subscribes
' WatchlistData to objfrmConnectionManager. It then runs Con, which fills row 0 from MyTickers and
' registers "symbol@market" (plus the underlying instrument for SecurityID 6 or 8). Each feed
' event that passes the ticker filter is packed into a RowData and marshalled with BeginInvoke to
' ActionProcessRow. That method colours cells by comparing old and new values, writes the row and
' rebuilds the detail list. SelectedSymbol, mkt, UnderlyingMkt and isRALMETEC carry state from Con
' to the later updates, and discon undoes the subscriptions.
Option Compare Text

Imports System.Collections.Concurrent
Imports System.Threading
Imports ZalriVio.JSonHelper
Imports ZallaRex
Imports ZalriVio
Imports System.ComponentModel
Imports Infragistics.Win

''' <summary>
''' The row is bound to DsWatchlist.DtWatchlistDs and always works on Rows(0). Cell indexes 6, 8,
''' 10, 11, 12, 13 and 15 stand for bid, offer, price, trades, percent, volume and change throughout
''' the class.
''' </summary>
Public Class TickerRow4

    ''' <summary>
    ''' Combined with mkt to form the "symbol@mkt" subscription key used by both Con and discon, so
    ''' both must see the same value.
    ''' </summary>
    Public symbol As String
    ''' <summary>
    ''' Ticker id held as text. It is converted with CInt in Con and CDbl in WatchlistData, so a
    ''' non-numeric value makes those steps throw, and their Try blocks swallow the error.
    ''' </summary>
    Public Ticker As String
    ''' <summary>
    ''' Set from Initilize's mymkt, then from TidVsMKT in Con, then from the matching MyTickers
    ''' entry. The last assignment wins.
    ''' </summary>
    Private mkt As String
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below bind to its connect, authentication and
    ''' error events.
    ''' </summary>
    Private WithEvents sock As New SocketTCP

    ''' <summary>
    ''' Passed to BeginInvoke in WatchlistData, so ActionProcessRow always runs on the control's UI
    ''' thread whatever thread raised the feed event.
    ''' </summary>
    Dim ActRow As New Action(Of RowData)(AddressOf ActionProcessRow)
    Public calledFromSPWatchlist As Boolean = False
    ''' <summary>
    ''' Market of the underlying instrument, set in Con's Finally block. discon reads it to remove
    ''' the same "symbol@market" key that was added, and the info panel shows it.
    ''' </summary>
    Private UnderlyingMkt As String
    ''' <summary>
    ''' Per-instance copy of the selected ticker's static fields, filled in Con. ActionProcessRow
    ''' also stores the latest Bid and Ask here, which the premium calculation later reads.
    ''' </summary>
    Dim SelectedSymbol As New Tickers
    Delegate Sub GeneralDelegate1()
    ''' <summary>
    ''' Replaced on every RunTimer call, so it always belongs to the current TimerItem.
    ''' </summary>
    Dim StateObj As New StateObjClass
    Private TimerDelegate As System.Threading.TimerCallback
    Private TimerItem As System.Threading.Timer
    ''' <summary>
    ''' True when the ticker's market has DataSource "RALMETEC". It is decided in Con and makes
    ''' ActionProcessRow recompute change and percent from grid values.
    ''' </summary>
    Private isRALMETEC As Boolean

    ''' <summary>
    ''' One feed update, kept entirely as strings. Numeric fields are parsed with Val at the point
    ''' of use, and TickerId and vChange arrive as Integer and Double and are converted to text when
    ''' assigned.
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
    ''' Reverses Con: removes the "symbol@mkt" key, then the underlying key under the same
    ''' SecurityID 6/8 test. It then detaches the feed handler and disposes the refresh timer. The
    ''' inner Try lets a failure on the underlying key still reach the handler removal.
    ''' </summary>
    Public Sub discon()
        Try
            objfrmConnectionManager.RemoveFlySymbol(symbol & "@" & mkt)
            Try
                If (SelectedSymbol.SecurityID = 8 Or SelectedSymbol.SecurityID = 6) And SelectedSymbol.UnderlyingTickerId > 0 Then
                    objfrmConnectionManager.RemoveFlySymbol(SelectedSymbol.UnderlyingSymbol & "@" & UnderlyingMkt)

                End If
            Catch ex As Exception

            End Try

            RemoveHandler objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
            If TimerItem IsNot Nothing Then TimerItem.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Called on a worker task by Initilize. It rebuilds row 0 from the static ticker list, then
    ''' subscribes to the feed and starts the timer in Finally, so the subscription happens even
    ''' when loading the row fails.
    ''' </summary>
    Public Sub Con()

        ' Re-enters itself on the UI thread with Invoke, because the grid and its data table must
        ' only be touched there.
        If Me.InvokeRequired Then
            Me.Invoke(New GeneralDelegate(AddressOf Con))
            Exit Sub
        End If

        Try

            Try
                ' These three suspensions are matched by the Resume and EndUpdate calls in the
                ' Finally block, so the grid is always unfrozen even if a step throws.
                Me.UltraGrid1.BeginUpdate()
                Me.UltraGrid1.SuspendLayout()
                Me.UltraGrid1.SuspendRowSynchronization()
                ' First guess at the market. It is overwritten below when a MyTickers entry
                ' matches, so it only survives if the lookup finds nothing.
                If TidVsMKT.ContainsKey(Ticker) Then
                    mkt = TidVsMKT(Ticker)
                End If
                Try
                    Dim tid As String = Ticker
                    Dim sdrows As DataRow()
                    Dim isDown As Boolean
                    If isDown Then


                        If sdrows.Count > 0 Then
                            Me.DsWatchlist.DtWatchlistDs.Rows.Clear()

                            Dim row(20) As Object

                            row(0) = sdrows(0)(1)
                            row(1) = sdrows(0)(1)
                            row(2) = sdrows(0)(3)
                            row(3) = sdrows(0)(4)
                            row(4) = sdrows(0)(5)
                            row(5) = sdrows(0)(6)
                            row(6) = sdrows(0)(7)
                            row(7) = sdrows(0)(8)
                            row(8) = sdrows(0)(9)
                            row(9) = sdrows(0)(10)
                            row(10) = sdrows(0)(11)
                            row(11) = sdrows(0)(12)
                            row(12) = sdrows(0)(13)
                            row(13) = sdrows(0)(14)
                            row(14) = sdrows(0)(15)
                            row(15) = sdrows(0)(16)
                            row(16) = sdrows(0)(17)
                            row(17) = sdrows(0)(18)

                            Me.DsWatchlist.DtWatchlistDs.Rows.Add(row)

                            With Me.DsWatchlist.DtWatchlistDs
                                .Rows(0)("percent") = Format(Val(.Rows(0)("percent")), "##0.000")
                                If .Rows(0)("percent") > 0 Then
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.BackColor = Color.LightGreen
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Green
                                ElseIf .Rows(0)("percent") < 0 Then
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Red
                                End If

                                If Val(.Rows(0)("vchange")) > 0 Then
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.BackColor = Color.LightGreen
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Green
                                ElseIf Val(.Rows(0)("vchange")) < 0 Then
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Red
                                End If
                            End With

                        End If
                    Else

                        Try
                            ' Every matching entry clears the table and adds one fresh row, so row
                            ' 0 ends up holding the last match. If CInt(tid) throws, nothing is
                            ' added and the following .Rows(0) accesses fail inside their own Try
                            ' blocks.
                            For Each Ent As Tickers In (From item In MyTickers Where item.TickerID = CInt(tid) Select item)

                                Me.DsWatchlist.DtWatchlistDs.Rows.Clear()
                                ' Price, volume and change fields start blank. Only identity
                                ' fields, the ticker id, a few zero placeholders and the open
                                ' price are filled, waiting for live updates.
                                Me.DsWatchlist.DtWatchlistDs.AddDtWatchlistDsRow(Ent.Symbol, Ent.SymbolAlias, Ent.Description, "", "", "", "", "", "", "", "", "", "", "", "", "", Ent.TickerID, "0", "", "", Ent.ArabicDescription, "0", "0", Ent.Open)
                                symbol = Ent.Symbol
                                mkt = Ent.MarketSymbol
                                SelectedSymbol.TickerID = Ent.TickerID
                                SelectedSymbol.SymbolAlias = Ent.SymbolAlias
                                SelectedSymbol.Symbol = Ent.Symbol
                                SelectedSymbol.Description = Ent.Description
                                SelectedSymbol.SecurityID = Ent.SecurityID
                                SelectedSymbol.Bond_Distributions = Ent.Bond_Distributions
                                SelectedSymbol.Bond_Dist_Rate = Ent.Bond_Dist_Rate
                                SelectedSymbol.Bond_Issue_Date = Ent.Bond_Issue_Date
                                SelectedSymbol.Bond_Mutu_Date = Ent.Bond_Mutu_Date
                                SelectedSymbol.HasFutures = Ent.HasFutures
                                SelectedSymbol.LimitUP = Ent.LimitUP
                                SelectedSymbol.LimitDown = Ent.LimitDown
                                SelectedSymbol.LastUpdatedTime = Ent.LastUpdatedTime
                                SelectedSymbol.Last_Distribution = Ent.Last_Distribution
                                SelectedSymbol.Next_Distribution = Ent.Next_Distribution

                                ' Underlying fields are what make SecurityID 6 and 8 instruments
                                ' also accept updates for the underlying ticker in WatchlistData.
                                SelectedSymbol.UnderlyingSymbol = Ent.UnderlyingSymbol
                                SelectedSymbol.UnderlyingTickerId = Ent.UnderlyingTickerId
                                SelectedSymbol.SecurityID = Ent.SecurityID
                                SelectedSymbol.MarketSymbol = Ent.MarketSymbol

                            Next
                            ' Computed after mkt has been taken from the ticker entry, so it
                            ' reflects the ticker's own market, not the TidVsMKT guess.
                            isRALMETEC = MyMarkets.Any(Function(m) m.MarketSymbol = mkt AndAlso m.DataSource = "RALMETEC")

                        Catch ex As Exception

                        End Try

                        With Me.DsWatchlist.DtWatchlistDs
                            Try
                                ' On a fresh row percent is blank, and Val("") is 0, so it becomes
                                ' "0.000" and neither colour branch fires. For example, a seeded
                                ' "-1.25" becomes "-1.250" and turns the percent cell red.
                                .Rows(0)("percent") = Format(Val(.Rows(0)("percent")), "##0.000")
                                If Val(.Rows(0)("percent").ToString.Replace(",", "")) > 0 Then
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.BackColor = Color.LightGreen
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Green
                                ElseIf Val(.Rows(0)("percent").ToString.Replace(",", "")) < 0 Then
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Red
                                End If

                                If Val(.Rows(0)("vchange").ToString.Replace(",", "")) > 0 Then
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.BackColor = Color.LightGreen
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Green
                                ElseIf Val(.Rows(0)("vchange").ToString.Replace(",", "")) < 0 Then
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                                    Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Red
                                End If
                            Catch ex As Exception

                            End Try

                            Try
                                ' When this ticker was the last one opened elsewhere, its cached
                                ' bid, ask, last, trades, percent, volume, change and open seed
                                ' the row, so values show before the first feed update. Writes are
                                ' by cell index, matching the indexes used for colouring.
                                If CInt(tid) = CInt(LastCalledTickerRow.Tid) Then
                                    .Rows(0)(6) = LastCalledTickerRow.bid
                                    .Rows(0)(8) = LastCalledTickerRow.ask
                                    .Rows(0)(10) = LastCalledTickerRow.Last
                                    .Rows(0)(11) = LastCalledTickerRow.Trades
                                    .Rows(0)(12) = LastCalledTickerRow.per
                                    .Rows(0)(13) = LastCalledTickerRow.vol
                                    .Rows(0)(15) = LastCalledTickerRow.ch
                                    .Rows(0)(23) = LastCalledTickerRow.open

                                End If
                            Catch ex As Exception

                            End Try
                        End With
                    End If

                Catch ex As Exception

                End Try

            Catch ex As Exception

            End Try
        Finally
            ' Resumes run before subscribing, so a feed update queued through BeginInvoke meets a
            ' grid that is no longer suspended.
            Me.UltraGrid1.ResumeRowSynchronization()
            Me.UltraGrid1.ResumeLayout()
            Me.UltraGrid1.EndUpdate()

            ' Subscribes with whatever symbol and mkt hold now. If the ticker lookup failed, these
            ' are the Initilize arguments.
            objfrmConnectionManager.AddFlySymbol(symbol & "@" & mkt)

            Try
                If (SelectedSymbol.SecurityID = 8 Or SelectedSymbol.SecurityID = 6) And SelectedSymbol.UnderlyingTickerId > 0 Then

                    ' The underlying's market comes from its own MyTickers entry. If none is
                    ' found, nothing is subscribed and UnderlyingMkt keeps its earlier value.
                    Dim vbTickerUnderlying As Tickers = (From r As Tickers In MyTickers Where r.TickerID = SelectedSymbol.UnderlyingTickerId).FirstOrDefault
                    If vbTickerUnderlying IsNot Nothing Then
                        UnderlyingMkt = vbTickerUnderlying.MarketSymbol
                        objfrmConnectionManager.AddFlySymbol(SelectedSymbol.UnderlyingSymbol & "@" & UnderlyingMkt)

                    End If

                End If
            Catch ex As Exception

            End Try
            ' Started last, after every subscription, so each Con call leaves exactly one running
            ' timer.
            RunTimer()

        End Try

    End Sub
    ''' <summary>
    ''' Disposes any earlier timer first, so repeated Con calls do not stack callbacks. The new
    ''' System.Threading.Timer first fires after 3000 ms and then every 3000 ms on a thread-pool
    ''' thread.
    ''' </summary>
    Public Sub RunTimer()
        If TimerItem IsNot Nothing Then TimerItem.Dispose()
        StateObj = New StateObjClass
        StateObj.TimerCanceled = False
        StateObj.SomeValue = 1
        TimerDelegate = New System.Threading.TimerCallback(AddressOf TimerTask)
        TimerItem = New System.Threading.Timer(TimerDelegate, StateObj, 3000, 3000)

        ' Stored in the state object so the callback could reach its own timer.
        StateObj.TimerReference = TimerItem
    End Sub
    ''' <summary>
    ''' Runs on a thread-pool thread, not the UI thread. It only reads row 0's trades cell and
    ''' writes a console line when that cell is blank or zero; any exception, including a missing
    ''' row, is printed.
    ''' </summary>
    Public Sub TimerTask(ByVal StateObj As Object)

        Try
            If Me.DsWatchlist.DtWatchlistDs.Rows(0)("trades") = "" Or Me.DsWatchlist.DtWatchlistDs.Rows(0)("trades") = 0 Then


                Console.WriteLine("refreshing ticker row ")
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Entry point. It removes and then re-adds the handler, so calling it repeatedly leaves
    ''' exactly one WatchlistData subscription. The rest runs under On Error Resume Next, and a
    ''' Nothing symbol exits after the handler is already attached.
    ''' </summary>
    Public Sub Initilize(ByVal symbolT As String, ByVal TickerId As String, Optional ByVal CalledfromSP As Boolean = False, Optional ByVal mymkt As String = "")
        RemoveHandler objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        AddHandler objfrmConnectionManager.WatchlistData, AddressOf WatchlistData
        Console.WriteLine("attaching function to  handler ")
        On Error Resume Next
        If symbolT Is Nothing Then Exit Sub


        symbol = symbolT
        Ticker = TickerId
        Dim i As Integer
        ' Left-aligns both cells and headers of every column in band 0.
        For i = 0 To Me.UltraGrid1.DisplayLayout.Bands(0).Columns.Count - 1
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(i).CellAppearance.TextHAlign = HAlign.Left
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(i).Header.Appearance.TextHAlign = HAlign.Left
        Next
        calledFromSPWatchlist = CalledfromSP
        ' An empty mymkt keeps the current market. A non-empty one is only a starting value that
        ' Con may replace.
        If mymkt <> "" Then
            mkt = mymkt
            Console.WriteLine("changing market to :" & mkt)
        End If
        ' Con is started on a task and marshals itself back to the UI thread, so Initilize returns
        ' without waiting for the row to load.
        Task.Factory.StartNew(AddressOf Con)
    End Sub


    ''' <summary>
    ''' After the socket reports authentication, sends the stream request for this symbol.
    ''' SecurityElement.Escape keeps quotes and angle brackets in the symbol from breaking the XML
    ''' attribute.
    ''' </summary>
    Private Sub sock_Authnticated(ByVal sender As ZallaRex.SocketTCP, ByVal state As Boolean) Handles sock.Authnticated
        Try
            Dim strMessage As Object
            strMessage = "<WatchListStreamRequest LangID=""1"" Symbol=""" & System.Security.SecurityElement.Escape(symbol) & """ />"
            SendData(strMessage)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Every message passes through here. All underscores in the full message text become dots, and
    ''' a carriage return is appended as the terminator; send errors are swallowed.
    ''' </summary>
    Sub SendData(ByVal strMessage As String)
        Try
            sock.SendData(strMessage.Replace("_", ".") & vbCr)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub sock_connected(ByVal state As Boolean) Handles sock.connected

    End Sub

    ''' <summary>
    ''' Sends the authentication element only when UserName is non-empty, with each attribute value
    ''' XML-escaped. The reply is expected through sock_Authnticated.
    ''' </summary>
    Private Sub sock_OnConnect(ByVal sender As ZallaRex.SocketTCP) Handles sock.OnConnect
        If UserName <> "" Then
            SendData("<Authentication UserName=""" & System.Security.SecurityElement.Escape(UserName) & """ Password=""" & System.Security.SecurityElement.Escape(Pass) & """ UserType=""" & usertype & """ />")
        End If
    End Sub


    ''' <summary>
    ''' On any socket error, closes the socket and reconnects to StreamServer and StreamPort, which
    ''' then raises OnConnect again.
    ''' </summary>
    Private Sub sock_OnError(ByVal sender As ZallaRex.SocketTCP, ByVal Number As Short, ByVal Description As String) Handles sock.OnError
        sock.CloseWinsock()
        sock.Connect(StreamServer, StreamPort)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. It compares each incoming value with the current row value and
    ''' colours the cell before overwriting it, then rebuilds the info list. Updates for another
    ''' ticker, such as the underlying, skip the grid part but still reach the info part.
    ''' </summary>
    Public Sub ActionProcessRow(ByVal Rw As RowData)
        Try
            ' A string TickerId compared with the numeric TickerID, so VB converts the two for the
            ' comparison.
            If Rw.TickerId = SelectedSymbol.TickerID Then

                Me.UltraGrid1.BeginUpdate()
                Me.UltraGrid1.SuspendLayout()
                Me.UltraGrid1.SuspendRowSynchronization()

                With Me.DsWatchlist.DtWatchlistDs

                    Try
                        Try
                            Dim i As Integer = 0
                            If isRALMETEC Then
                                ' For RALMETEC markets the change is recomputed from the values already
                                ' in the grid row: cell 10 (cprice) minus cell 3 (pClose). This
                                ' replaces what the feed sent. Example: cprice 10.5 and pClose 10
                                ' give vchange "0.500" and percent 0.5 / 10 * 100 = "5.000".
                                Dim vchange As Double = (Val(Me.UltraGrid1.Rows(i).Cells(10).Value.ToString.Replace(",", "")) - Val(Me.UltraGrid1.Rows(i).Cells(3).Value.ToString.Replace(",", "")))
                                Dim vchangeSt As String = Format(vchange, "##0.000")
                                ' A zero pClose skips the recompute to avoid dividing by zero,
                                ' leaving the feed's own percent and change in Rw.
                                If Val(Me.UltraGrid1.Rows(i).Cells(3).Value.ToString.Replace(",", "")) <> 0 Then
                                    Dim percent As Double = (vchange) / Val(Me.UltraGrid1.Rows(i).Cells(3).Value.ToString.Replace(",", "")) * 100
                                    Dim percentst As String = Format(percent, "##0.000")
                                    ' A zero change blanks both fields instead of showing "0.000".
                                    If vchange = 0 Then
                                        Rw.vChange = " "
                                        Rw.Percent = " "
                                    Else
                                        Rw.Percent = percentst
                                        Rw.vChange = vchangeSt
                                    End If

                                End If

                            End If

                        Catch ex As Exception

                        End Try


                        Try
                            ' Must run before the row is overwritten below. Once the new value is
                            ' written, old and new would be equal and no colour would be set. A
                            ' rise turns the cell light green, a fall light pink.
                            If Val(.Rows(0)("cPrice")) < Val(Rw.cPrice) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.BackColor = Color.LightGreen
                            ElseIf Val(.Rows(0)("cPrice")) > Val(Rw.cPrice) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(10).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            ' Same pattern for percent: light green with green text when it rose,
                            ' pink with red text when it fell. Equal values leave the previous
                            ' colours in place.
                            If Val(.Rows(0)("percent")) < Val(Rw.Percent) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.BackColor = Color.LightGreen
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Green
                            ElseIf Val(.Rows(0)("percent")) > Val(Rw.Percent) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Red
                            End If
                        Catch ex As Exception

                        End Try
                        Try
                            If Val(.Rows(0)("vchange")) < Val(Rw.vChange) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.BackColor = Color.LightGreen
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Green
                            ElseIf Val(.Rows(0)("vchange")) > Val(Rw.vChange) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Red
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            ' A zero change resets the change text to black, overriding the colour
                            ' just set by the comparison above.
                            If Val(Rw.vChange) = 0 Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Black

                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            If Val(Rw.Percent) = 0 Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Black

                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            If Val(.Rows(0)("Bid")) < Val(Rw.Bid) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.BackColor = Color.LightGreen
                            ElseIf Val(.Rows(0)("Bid")) > Val(Rw.Bid) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(6).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            If Val(.Rows(0)("Offer")) < Val(Rw.Offer) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.BackColor = Color.LightGreen
                            ElseIf Val(.Rows(0)("Offer")) > Val(Rw.Offer) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(8).CellAppearance.BackColor = Color.FromArgb(255, 192, 192)
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            ' Both directions set light yellow, so any move of the day's low (or
                            ' high below) is highlighted the same way. An unchanged value sets
                            ' nothing.
                            If Val(.Rows(0)("low")) > Val(Rw.Low) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Low").CellAppearance.BackColor = Color.LightYellow
                            ElseIf Val(.Rows(0)("low")) < Val(Rw.Low) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Low").CellAppearance.BackColor = Color.LightYellow
                            End If
                        Catch ex As Exception

                        End Try
                        Try
                            If Val(.Rows(0)("High")) > Val(Rw.High) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns("High").CellAppearance.BackColor = Color.LightYellow
                            ElseIf Val(.Rows(0)("High")) < Val(Rw.High) Then
                                Me.UltraGrid1.DisplayLayout.Bands(0).Columns("High").CellAppearance.BackColor = Color.LightYellow
                            End If
                        Catch ex As Exception

                        End Try
                    Catch ex As Exception

                    End Try

                    ' These sign tests read this update's vchange and percent.
                    Try
                        If Val(Rw.vChange) > 0 Then
                            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Green
                        End If
                        If Val(Rw.vChange) < 0 Then
                            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).CellAppearance.ForeColor = Color.Red
                        End If
                        If Val(Rw.Percent) > 0 Then
                            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Green
                        End If
                        If Val(Rw.Percent) < 0 Then
                            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).CellAppearance.ForeColor = Color.Red
                        End If
                    Catch ex As Exception
                    End Try

                    ' Normally row 0 already exists from Con and is updated in place. Otherwise a
                    ' row is created from this update alone.
                    If .Rows.Count > 0 Then
                        Try
                            ' Commas are stripped before Val, because Val stops at the first
                            ' comma. For example, "1,234" is read as 1234 and shown again as
                            ' "1,234" with no decimals.
                            .Rows(0)("trades") = FormatNumber(Val(Rw.Trades.Replace(",", "")), 0)
                            .Rows(0)("cPrice") = Rw.cPrice
                            ' Val(" ") is 0, so a blank percent from the RALMETEC branch is shown as
                            ' "0.000" here, while vchange keeps the blank.
                            .Rows(0)("percent") = Format(Val(Rw.Percent), "0.000")
                            .Rows(0)("Offer") = Rw.Offer
                            .Rows(0)("bid") = Rw.Bid
                            ' Kept for the premium calculation, which runs when a later update for
                            ' the underlying ticker arrives.
                            SelectedSymbol.Ask = Rw.Offer
                            SelectedSymbol.Bid = Rw.Bid
                            .Rows(0)("vchange") = Rw.vChange
                            .Rows(0)("mvalue") = Rw.mValue
                            ' For example, "1234567.5" is shown as "1,234,567.5", and a whole
                            ' number such as 1200 is shown as "1,200".
                            .Rows(0)("mVolume") = Format(Val(Rw.mVolume.Replace(",", "")), "#,#0.#####")
                            .Rows(0)("High") = Rw.High
                            .Rows(0)("Low") = Rw.Low
                            .Rows(0)("pclose") = Rw.pClose
                            .Rows(0)("open") = Rw.open
                            .Rows(0)("LimitUp") = Rw.max
                            .Rows(0)("LimitDown") = Rw.min


                            .Rows(0)("avgprice") = Rw.AvgPrice
                        Catch ex As Exception

                        End Try

                    Else
                        Me.DsWatchlist.DtWatchlistDs.AddDtWatchlistDsRow(symbol, "", "", Rw.pClose, Rw.High, Rw.Low, Rw.Bid, "", Rw.Offer, Rw.OfferVol, Rw.cPrice, Rw.Trades, Rw.Percent, Format(Val(Rw.mVolume.Replace(",", "")), "#,#0.#####"), Rw.mValue, Rw.vChange, Rw.TickerId, Rw.AvgPrice, Rw.max, Rw.min, Rw.desc, 0, 0, Rw.open)

                    End If

                End With

            End If

            Try
                ' Configures the Info column's icon, empty caption and 14-pixel width on every
                ' update.
                Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Info").CellAppearance.Image = My.Resources.info1
                Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Info").Header.Caption = ""
                Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Info").Width = 14
                Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Info").CellAppearance.ImageHAlign = HAlign.Center
                Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Info").CellAppearance.ImageVAlign = VAlign.Middle

            Catch ex As Exception

            End Try

            ' Auto-sizes row 0 only on the first processed update of this instance.
            If tofit = False Then
                Me.UltraGrid1.Rows(0).PerformAutoSize()
                tofit = True
            End If
        Catch ex As Exception

        Finally
            ' Runs for every update, including those for another ticker id, so the grid is always
            ' left resumed.
            Me.UltraGrid1.ResumeRowSynchronization()
            Me.UltraGrid1.ResumeLayout()
            Me.UltraGrid1.EndUpdate()

        End Try

        Try

            Me.iGridInfo.BeginUpdate()
            Me.iGridInfo.SuspendLayout()
            Me.iGridInfo.SuspendRowSynchronization()

            Dim dataSet As UltraWinDataSource.UltraDataSource = Me.InfoDS
            ' The ticker id on the update picks the precision, so an underlying update uses the
            ' underlying's precision. An unknown id exits, and the Finally still resumes
            ' iGridInfo.
            Dim vbTickerInfo As Tickers = (From r As Tickers In MyTickers Where r.TickerID = CInt(Rw.TickerId)).FirstOrDefault
            If vbTickerInfo Is Nothing Then
                Exit Sub
            End If

            Dim Prescion As Integer = vbTickerInfo.Prescion


            ' The format string built from the precision is used for every price value in the list
            ' below.
            Dim FormStr As String = FormatSmartly2(Prescion)


            If SelectedSymbol.SecurityID = 6 Or SelectedSymbol.SecurityID = 8 Then

                ' For SecurityID 6 or 8, the list is rebuilt only when the update is for the
                ' underlying ticker. The instrument's own updates leave the list unchanged.
                If Val(Rw.TickerId) = Val(SelectedSymbol.UnderlyingTickerId) Then
                    InfoDS.Rows.Clear()

                    Dim BidPercent As Double

                    Try
                        ' Premium is the instrument's stored bid over the underlying's bid. For
                        ' example, an own bid of 10.5 against an underlying bid of 10 gives (10.5
                        ' - 10) / 10 * 100 = 5. If either is not positive, or the text cannot be
                        ' converted, it stays 0.
                        If Rw.Bid > 0 And SelectedSymbol.Bid > 0 Then
                            BidPercent = (SelectedSymbol.Bid - Rw.Bid) / Rw.Bid * 100

                        Else
                            BidPercent = 0
                        End If
                    Catch ex As Exception

                    End Try

                    Dim AskPercent As Double
                    Try
                        ' Same calculation for the ask side, using the stored Ask against the
                        ' underlying's Offer.
                        If Rw.Offer > 0 And SelectedSymbol.Ask > 0 Then
                            AskPercent = (SelectedSymbol.Ask - Rw.Offer) / Rw.Offer * 100

                        Else
                            AskPercent = 0
                        End If

                    Catch ex As Exception

                    End Try

                    dataSet.Rows.Add(False, New Object() {"Symbol", SelectedSymbol.SymbolAlias})
                    dataSet.Rows.Add(False, New Object() {"Description", SelectedSymbol.Description})
                    dataSet.Rows.Add(False, New Object() {"Underlying Symbol", Rw.SymbolAlias + " @ " + UnderlyingMkt})
                    dataSet.Rows.Add(False, New Object() {"Bid ( Vol )", Format(Val(Rw.Bid.Replace(",", "")), FormStr) + " ( " + Format(Val(Rw.BidVol.Replace(",", "")), "#,#0") + " ) "})
                    dataSet.Rows.Add(False, New Object() {"Bid Premium", Format(Val(BidPercent), FormStr) + " %"})
                    dataSet.Rows.Add(False, New Object() {"Ask Premium", Format(Val(AskPercent), FormStr) + " %"})
                    dataSet.Rows.Add(False, New Object() {"Ask ( Vol )", Format(Val(Rw.Offer.Replace(",", "")), FormStr) + " ( " + Format(Val(Rw.OfferVol.Replace(",", "")), "#,#0") + " )"})
                    dataSet.Rows.Add(False, New Object() {"Trades", Format(Val(Rw.Trades.Replace(",", "")), "#,#0")})
                    dataSet.Rows.Add(False, New Object() {"Day Range", Format(Val(Rw.Low.Replace(",", "")), FormStr) + " - " + Format(Val(Rw.High.Replace(",", "")), FormStr)})
                    dataSet.Rows.Add(False, New Object() {"VWAP", Format(Val(Rw.AvgPrice.Replace(",", "")), FormStr)})

                End If
            ElseIf SelectedSymbol.SecurityID = 3 Then
                InfoDS.Rows.Clear()
                dataSet.Rows.Add(False, New Object() {"Symbol", Rw.SymbolAlias})
                dataSet.Rows.Add(False, New Object() {"Market", mkt})
                dataSet.Rows.Add(False, New Object() {"Description", SelectedSymbol.Description})
                dataSet.Rows.Add(False, New Object() {"Bond Distributions", SelectedSymbol.Bond_Distributions})
                dataSet.Rows.Add(False, New Object() {"Bond Dist. Rate", SelectedSymbol.Bond_Dist_Rate})
                dataSet.Rows.Add(False, New Object() {"Bond Issue Date", SelectedSymbol.Bond_Issue_Date})
                dataSet.Rows.Add(False, New Object() {"Bond Mutu. Date", SelectedSymbol.Bond_Mutu_Date})
                dataSet.Rows.Add(False, New Object() {"Last Updated Time", SelectedSymbol.LastUpdatedTime})
                dataSet.Rows.Add(False, New Object() {"Last Distribution", SelectedSymbol.Last_Distribution})
                dataSet.Rows.Add(False, New Object() {"Next Distribution", SelectedSymbol.Next_Distribution})
                dataSet.Rows.Add(False, New Object() {"Limit Up", SelectedSymbol.LimitUP})
                dataSet.Rows.Add(False, New Object() {"Limit Down", SelectedSymbol.LimitDown})

            Else

                ' For all other security types, the list is rebuilt only from the instrument's own
                ' updates.
                If Val(Rw.TickerId) = Val(SelectedSymbol.TickerID) Then
                    InfoDS.Rows.Clear()
                    dataSet.Rows.Add(False, New Object() {"Symbol", Rw.SymbolAlias})
                    dataSet.Rows.Add(False, New Object() {"Market", mkt})
                    dataSet.Rows.Add(False, New Object() {"Description", SelectedSymbol.Description})

                    dataSet.Rows.Add(False, New Object() {"Bid Vol", Format(Val(Rw.BidVol.Replace(",", "")), "#,#0")})
                    dataSet.Rows.Add(False, New Object() {"Ask Vol", Format(Val(Rw.OfferVol.Replace(",", "")), "#,#0")})
                    dataSet.Rows.Add(False, New Object() {"Trades", Format(Val(Rw.Trades.Replace(",", "")), "#,#0")})
                    dataSet.Rows.Add(False, New Object() {"High", Format(Val(Rw.High.Replace(",", "")), FormStr)})
                    dataSet.Rows.Add(False, New Object() {"Low", Format(Val(Rw.Low.Replace(",", "")), FormStr)})
                    ' Limit values come from the static ticker entry, not from the update's max
                    ' and min fields.
                    dataSet.Rows.Add(False, New Object() {"Limit Up", Format(Val(SelectedSymbol.LimitUP.Replace(",", "")), FormStr)})
                    dataSet.Rows.Add(False, New Object() {"Limit Down", Format(Val(SelectedSymbol.LimitDown.Replace(",", "")), FormStr)})
                    dataSet.Rows.Add(False, New Object() {"VWAP", Format(Val(Rw.AvgPrice.Replace(",", "")), FormStr)})


                End If

            End If

        Catch ex As Exception
        Finally
            Me.iGridInfo.ResumeRowSynchronization()
            Me.iGridInfo.ResumeLayout()
            Me.iGridInfo.EndUpdate()

        End Try


    End Sub

    ''' <summary>
    ''' Raised by objfrmConnectionManager for any subscribed symbol, on the raising thread. It keeps
    ''' only updates for this ticker or its underlying, packs them into a RowData and queues them to
    ''' the UI thread.
    ''' </summary>
    Private Sub WatchlistData(ByVal strSymbol As String, ByVal strSymbolAlias As String, ByVal strDesc As String, ByVal pClose As String, ByVal High As String, ByVal Low As String, ByVal Bid As String, ByVal BidVol As String, ByVal Offer As String, ByVal OfferVol As String, ByVal cPrice As String, ByVal Trades As String, ByVal Percent As String, ByVal mVolume As String, ByVal mValue As String, ByVal vChange As Double, ByVal TickerID As Integer, ByVal AvgPrice As String, ByVal mkt As String, ByVal Shares As String, ByVal AvgCost As String, ByVal max As String, ByVal min As String, ByVal l52 As String, ByVal h52 As String, ByVal open As String)
        Try
            Console.WriteLine("getting  data  for  : " & strSymbol)
            ' An underlying id of 0 also matches a TickerID of 0.
            If Val(CDbl(Ticker)) = Val(TickerID) Or Val(TickerID) = Val(SelectedSymbol.UnderlyingTickerId) Then
                ' Updates with a negative low are dropped entirely.
                If Val(Low) < 0 Then Exit Sub
                Dim dRowIn As New RowData With {.avgCost = AvgCost, .AvgPrice = AvgPrice, .Bid = Bid, .BidVol = BidVol, .cPrice = cPrice, .desc = strDesc, .High = High, .Low = Low, .mValue = mValue, .mVolume = mVolume, .Offer = Offer, .OfferVol = OfferVol, .pClose = pClose, .Percent = Percent, .Shares = Shares, .symbol = strSymbol, .SymbolAlias = strSymbolAlias, .TickerId = TickerID, .Trades = Trades, .vChange = vChange, .open = open, .max = max, .min = min}
                ' BeginInvoke does not wait, so updates are applied in the order they were queued,
                ' after any work already pending on the UI thread.
                Me.BeginInvoke(ActRow, New Object() {dRowIn})

            End If

        Catch ex As Exception

        End Try



    End Sub

    ''' <summary>
    ''' Resets every column's back colour, clearing the up, down and range highlights set by
    ''' ActionProcessRow. Text colours are not reset, so up or down text colours persist until the
    ''' next update.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Dim i As Integer
            For i = 0 To Me.UltraGrid1.DisplayLayout.Bands(0).Columns.Count - 1
                Me.UltraGrid1.DisplayLayout.Bands(0).Columns(i).CellAppearance.ResetBackColor()
            Next

        Catch ex As Exception
            Logger("Consol: Timer  Function   ", Now, ex.Message)
        End Try
    End Sub


    Private Sub UltraGrid1_InitializeRow(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid1.InitializeRow

    End Sub

    ''' <summary>
    ''' "ar" switches the grid to right-to-left and sets Arabic captions, fonts, bold and centring
    ''' on the price, bid, offer, trades, volume and close headers. The percent and change headers
    ''' get font and centring only. Any other value restores the English captions but not the
    ''' direction or fonts.
    ''' </summary>
    Private Sub ChangeLanguage(ByVal lang As String)
        If lang = "ar" Then
            Me.UltraGrid1.RightToLeft = Windows.Forms.RightToLeft.Yes
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Caption = "السعر"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Appearance.FontData.Name = "Times New Roman"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Appearance.FontData.SizeInPoints = 9

            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Caption = "الطلب"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.FontData.Name = "Times New Roman"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.FontData.SizeInPoints = 9

            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Caption = "العرض"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.FontData.Name = "Times New Roman"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.FontData.SizeInPoints = 9

            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Caption = "تداولات"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Appearance.FontData.Name = "Times New Roman"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Appearance.FontData.SizeInPoints = 9

            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(13).Header.Caption = "حجم التداولات"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(13).Header.Appearance.FontData.Name = "Times New Roman"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(13).Header.Appearance.FontData.SizeInPoints = 9

            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("pclose").Header.Caption = "سعر الإغلاق"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("pclose").Header.Appearance.FontData.Name = "Times New Roman"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("pclose").Header.Appearance.FontData.SizeInPoints = 9

            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).Header.Appearance.FontData.Name = "Times New Roman"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).Header.Appearance.FontData.SizeInPoints = 9

            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).Header.Appearance.FontData.Name = "Times New Roman"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).Header.Appearance.FontData.SizeInPoints = 9


            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(13).Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("pclose").Header.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(12).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(13).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(15).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("pclose").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

        Else
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(10).Header.Caption = "Last"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Bid"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(8).Header.Caption = "Ask"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(11).Header.Caption = "Trades"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(13).Header.Caption = "Volume"
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns("pclose").Header.Caption = "P.Close"

        End If
    End Sub

    Private Sub TickerRow2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' lang 1 selects the Arabic layout when the control loads. Otherwise the designer captions
        ' are kept.
        If lang = 1 Then
            ChangeLanguage("ar")
        End If

    End Sub
    ''' <summary>
    ''' Reset only when the control is created, so ActionProcessRow auto-sizes row 0 once per
    ''' instance.
    ''' </summary>
    Dim tofit As Boolean = False
    ''' <summary>
    ''' Uses column layout and gives every column header a label as wide as the column and 20 pixels
    ''' tall, with a 1-by-1 minimum so labels can be shrunk.
    ''' </summary>
    Private Sub UltraGrid1_InitializeLayout(sender As Object, e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        Me.UltraGrid1.DisplayLayout.Bands(0).RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.UltraGrid1.DisplayLayout.Bands(0).Override.AllowRowLayoutLabelSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.Both

        ' Loop through the columns in the band.
        Dim col As Infragistics.Win.UltraWinGrid.UltraGridColumn
        For Each col In Me.UltraGrid1.DisplayLayout.Bands(0).Columns
            ' Set the label size of each column.
            Dim intColHeight As Integer = 20
            ' Set the size of the column header's label for the row layout.
            col.RowLayoutColumnInfo.MinimumLabelSize = New Size(1, 1)
            col.RowLayoutColumnInfo.PreferredLabelSize = New Size(col.Width, intColHeight)
            col.RowLayoutColumnInfo.ActualLabelSize = New Size(col.Width, intColHeight)
        Next
    End Sub

    ''' <summary>
    ''' Hit-tests the click point. If it lands on an Info cell, it shows the popup container 15
    ''' pixels right of the cursor, unless it is already displayed. A click outside any cell gives
    ''' no cell, and the resulting exception is swallowed.
    ''' </summary>
    Private Sub UltraGrid1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UltraGrid1.MouseClick
        Try
            Dim p As New Point(e.X, e.Y)
            Dim mouseolelem As Infragistics.Win.UIElement
            mouseolelem = Me.UltraGrid1.DisplayLayout.UIElement.ElementFromPoint(p)

            Dim mousecell As Infragistics.Win.UltraWinGrid.UltraGridCell
            mousecell = mouseolelem.GetContext(GetType(Infragistics.Win.UltraWinGrid.UltraGridCell))

            If mousecell.Column.Key = "Info" Then
                If Not Me.UltraPopupControlContainer1.IsDisplayed Then

                    Dim mp As Point = New Point(Cursor.Position)
                    mp.X = mp.X + 15
                    Me.UltraPopupControlContainer1.Show(Me, mp)
                End If
            End If

        Catch ex As Exception
        End Try


    End Sub



End Class
