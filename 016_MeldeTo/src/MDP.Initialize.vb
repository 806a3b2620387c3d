' Builds and feeds a two-grid market-depth view, with bids in UltraGrid1 and asks in UltraGrid2.
' Initlize2 does most of the work: it rebuilds the backing DataTables, binds and labels the grids,
' and orders the columns through ColumnsByOrder or ColumnsByPrice. It then connects and sends a
' depth request through SendData. Winsock1_ConnectEvent sends the login message over the same
' SendData path. SendData either writes to Tcp1 or queues Tcp1 on quDis2 and marks the stream as
' down. CheckMKTForFirstTime then gives each price cell a "MKT" editor or a number-format editor,
' based on the row's price value. Option Compare Text makes the = string test in SendData
' case-insensitive.
Option Compare Text

Imports Dart.Sockets

Partial Public Class MDP
    Inherits System.Windows.Forms.UserControl



    ''' <summary>
    ''' Only written by Initlize2, which sets it to False on every third call, when
    ''' DepthSocketTrials passes 2.
    ''' </summary>
    Private ip As Boolean

    ''' <summary>
    ''' Resets the view for a new symbol and ticker index, then requests depth for it. It can be
    ''' called from any thread, because it re-invokes itself on the UI thread before touching the
    ''' grids or tables.
    ''' </summary>
    Public Sub Initlize2(Selectedsymbol As String, tickerIdx As String)
        ' Invoke blocks until the UI-thread call finishes, so the caller returns only after the
        ' whole setup has run.
        If Me.InvokeRequired Then
            Dim MyDelegate As New GeneralDelegate4(AddressOf Initlize2)
            Me.Invoke(MyDelegate, New Object() {Selectedsymbol, tickerIdx})
        Else
            ' This exit comes before the Try, so getMDPFromAPI in the Finally block is skipped as
            ' well.
            If myparentmod = 2 Then
                Exit Sub
            End If


            Try

                ' mysym and myid are assigned before the Nothing check, so a null symbol still
                ' overwrites them, while tickerId, Symbol and DepthSymbol keep their old values.
                mysym = Selectedsymbol
                myid = tickerIdx
                If Selectedsymbol Is Nothing Then
                    Exit Sub
                End If
                tickerId = tickerIdx

                Symbol = Selectedsymbol
                DepthSymbol = Selectedsymbol

                ' Columns are cleared first because adding a column name that already exists
                ' throws DuplicateNameException, so this lets Initlize2 run again for each new
                ' symbol.
                FakeDT.Columns.Clear()
                BidChtDT.Columns.Clear()
                OfferChtDt.Columns.Clear()
                BidDT.Columns.Clear()
                OfferDT.Columns.Clear()
                BidDT2.Columns.Clear()
                OfferDT2.Columns.Clear()


                ' Timer1 is restarted with a 2000 ms interval, so it ticks every 2 seconds once
                ' this setup has run.
                First_Time = True
                Timer1.Interval = 2000
                Timer1.Enabled = True

                FakeDT.Columns.Add("   ", GetType(Double))
                BidChtDT.Columns.Add("x", GetType(Double))
                OfferChtDt.Columns.Add("x", GetType(Double))

                ' Each chart table gets exactly one row holding 0 in its single "x" column.
                BidChtDT.Rows.Clear()
                BidChtDT.Rows.Add()
                BidChtDT.Rows(0)(0) = 0
                OfferChtDt.Rows.Clear()
                OfferChtDt.Rows.Add()
                OfferChtDt.Rows(0)(0) = 0

                ' Bid, Ask, Last and Shares are typed Double, while QTY, Broker and the
                ' blank-named column are added without a type and so hold String.
                BidDT.Columns.Add("Bid", GetType(Double))
                BidDT.Columns.Add("QTY")
                BidDT.Columns.Add("Broker")
                BidDT.Columns.Add("Shares", GetType(Double))

                OfferDT.Columns.Add("Ask", GetType(Double))
                OfferDT.Columns.Add("QTY")
                OfferDT.Columns.Add("Broker")
                OfferDT.Columns.Add("Shares", GetType(Double))


                BidDT.Rows.Clear()
                OfferDT.Rows.Clear()

                BidDT2.Columns.Add("Last", GetType(Double))
                BidDT2.Columns.Add("QTY")
                BidDT2.Columns.Add(" ")
                BidDT2.Columns.Add("Shares", GetType(Double))

                OfferDT2.Columns.Add("Last", GetType(Double))
                OfferDT2.Columns.Add("QTY")
                OfferDT2.Columns.Add(" ")
                OfferDT2.Columns.Add("Shares", GetType(Double))


                ' Grid bands take their columns from the bound tables, so Bands(0).Columns(0..3)
                ' below map to Bid/Ask, QTY, Broker and Shares in that order.
                UltraGrid1.DataSource = BidDT
                UltraGrid2.DataSource = OfferDT
                UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
                UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
                ' Summaries are cleared before they are rebuilt, so repeated calls start from an
                ' empty summary set.
                UltraGrid2.DisplayLayout.Bands(0).Summaries.Clear()
                UltraGrid1.DisplayLayout.Bands(0).Summaries.Clear()

                BuildCurrencySummaryAsk("ASK", UltraGrid2.DisplayLayout.Bands(0).Columns(0))
                BuildCurrencySummaryshares("shares", UltraGrid2.DisplayLayout.Bands(0).Columns(1))
                BuildCurrencySummaryBID("BID", UltraGrid1.DisplayLayout.Bands(0).Columns(0))
                BuildCurrencySummaryshares1("shares", UltraGrid1.DisplayLayout.Bands(0).Columns(1))

                ' When GrpByOpt is 0, column 2 is captioned as an order count and ColumnsByOrder
                ' runs. Any other value captions column 2 as broker and runs ColumnsByPrice. With
                ' lang 0 in that second branch, column 3 keeps its earlier caption.
                If GrpByOpt = 0 Then
                    If Master.lang = 0 Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Bid"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Volume"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Volume"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Orders"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Ask"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Volume"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Orders"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Volume"
                    Else
                        UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "الطلب"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "عدد الأوامر"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"

                        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "العرض"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "عدد الأوامر"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                    End If

                    ColumnsByOrder()
                Else
                    If Master.lang = 0 Then
                        UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Bid"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Volume"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Broker"

                        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Ask"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Volume"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Broker"
                    Else
                        UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "الطلب"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"

                        UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Caption = "العرض"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الكمية"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Caption = "المضارب"
                        UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الكمية"
                    End If

                    ColumnsByPrice()
                End If

                UltraGrid1.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                UltraGrid2.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                ' Columns 1 and 2 are hidden in both grids whatever the grouping, so only the
                ' price column (0) and Shares (3) stay visible.
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Hidden = True
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Hidden = True

                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Hidden = True
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Hidden = True


                UltraGrid1.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

                ' The price column is kept at least 85 pixels wide. ColumnsByOrder and
                ' ColumnsByPrice apply the same minimum.
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).MinWidth = 85
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).MinWidth = 85

                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

                ' Counts calls. For example, calls 1 and 2 leave it at 1 and 2, and call 3 reaches
                ' 3, which is above 2, so it clears ip and resets the counter to 0.
                DepthSocketTrials += 1
                If DepthSocketTrials > 2 Then
                    ip = False
                    DepthSocketTrials = 0
                End If

                ' The flag is cleared just before Connect, so this connection attempt is made even
                ' if it was set earlier.
                DontTryToConnect = False
                Connect()
                ' Built as symbol, "@", then the market looked up in TidVsMKT by the numeric
                ' ticker index. For example, symbol "abc" with market "m" becomes "ABC@M" after
                ' UCase below.
                Dim TidWithMkt As String

                ' CInt throws on a non-numeric tickerIdx. The Catch then logs it and skips the request,
                ' but Finally still runs.
                TidWithMkt = DepthSymbol & "@" & TidVsMKT(CInt(tickerIdx))


                If String.IsNullOrWhiteSpace(TidWithMkt) Then
                    Exit Sub
                End If
                ' GrpByOpt 1 asks for type MBO and any other value asks for MBP. TickerID and
                ' Market are always sent empty, and the symbol is upper-cased and XML-escaped.
                If GrpByOpt = 1 Then
                    SendData("<MarketDepthRequest Type=" & Chr(34) & "MBO" & Chr(34) & " TickerID=" & Chr(34) & Chr(34) &
                          " Symbol=" & Chr(34) & System.Security.SecurityElement.Escape(UCase(TidWithMkt)) & Chr(34) & " Market=" & Chr(34) & Chr(34) & " />")
                Else
                    SendData("<MarketDepthRequest Type=" & Chr(34) & "MBP" & Chr(34) & " TickerID=" & Chr(34) & Chr(34) &
                       " Symbol=" & Chr(34) & System.Security.SecurityElement.Escape(UCase(TidWithMkt)) & Chr(34) & " Market=" & Chr(34) & Chr(34) & " />")
                End If
            Catch ex As Exception
                ' Errors are only logged; the Finally block still calls getMDPFromAPI.
                Console.WriteLine("Market depth request not sent : " & ex.Message)
            Finally
                ' This runs after either early Exit Sub inside the Try and after any logged
                ' exception. It does not run for the myparentmod exit.
                getMDPFromAPI()
            End Try


        End If
    End Sub



    ''' <summary>
    ''' Sets the visible column order for the order-count layout; lang 0 and the other language get
    ''' different orders. Layout is suspended only on UltraGrid1.
    ''' </summary>
    Public Sub ColumnsByOrder()
        UltraGrid1.SuspendLayout()
        If Master.lang = 0 Then

            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
            UltraGrid2.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 2
        Else

            ' In this branch, UltraGrid1 columns 2 and 3 are both given position 0. Column 3 is
            ' assigned last.
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 0
            UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 1
            UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
            UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 0
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
            UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0

        End If
        UltraGrid1.DisplayLayout.Bands(0).Columns(0).MinWidth = 85
        UltraGrid2.DisplayLayout.Bands(0).Columns(0).MinWidth = 85
        UltraGrid1.ResumeLayout()

    End Sub
    ''' <summary>
    ''' Same idea as ColumnsByOrder but for the broker layout. Any exception raised here is caught
    ''' and ignored, so the caller continues.
    ''' </summary>
    Public Sub ColumnsByPrice()
        Try
            UltraGrid1.SuspendLayout()
            If Master.lang = 0 Then

                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 2
            Else

                ' In the non-English layout, the ask grid swaps columns 1 and 2 compared with
                ' ColumnsByOrder, putting column 2 at position 1.
                UltraGrid2.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 0
                UltraGrid2.DisplayLayout.Bands(0).Columns(1).Header.VisiblePosition = 2
                UltraGrid2.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 1
                UltraGrid1.DisplayLayout.Bands(0).Columns(3).Header.VisiblePosition = 0
                UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.VisiblePosition = 2
                UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.VisiblePosition = 1

            End If
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).MinWidth = 85
            UltraGrid2.DisplayLayout.Bands(0).Columns(0).MinWidth = 85

            UltraGrid1.ResumeLayout()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Runs when the socket connects. It marks the stream as live, logs in, and turns UltraLabel1
    ''' green.
    ''' </summary>
    Private Sub Winsock1_ConnectEvent()
        isStream = True

        ' Each credential value is converted with CStr and XML-escaped before it is placed in an
        ' attribute. Compression and GlobalSymbology are both requested as 1.
        SendData("<Authentication UserName=" & Chr(34) & System.Security.SecurityElement.Escape(CStr(UserName)) & Chr(34) & " Password=" & Chr(34) & System.Security.SecurityElement.Escape(CStr(Pass)) & Chr(34) & " UserType=" & Chr(34) & System.Security.SecurityElement.Escape(CStr(usertype)) & Chr(34) & " UseCompression=" & Chr(34) & "1" & Chr(34) & " GlobalSymbology=1 />")
        UltraLabel1.Appearance.BackColor = Color.Green
    End Sub



    ''' <summary>
    ''' Sends one message line over Tcp1. On an empty symbol, a specific configured server, or a
    ''' write error, nothing is written. In the first and third cases Tcp1 is queued on quDis2
    ''' instead.
    ''' </summary>
    Public Sub SendData(strMessage As String)


        Try
            ' Authentication messages are logged as just the tag name, so the user name and
            ' password never reach the console.
            If strMessage.StartsWith("<Authentication") Then
                Console.WriteLine("Sending : <Authentication />")
            Else
                Console.WriteLine("Sending : " & strMessage)
            End If

            ' Symbol="@" appears when both the symbol and the market are empty strings. The
            ' request is dropped, and Tcp1 is queued only if quDis2 is empty, so this path never
            ' adds a second entry.
            If strMessage.Contains("Symbol=" & Chr(34) & "@" & Chr(34)) Then
                If quDis2.Count = 0 Then
                    quDis2.Enqueue(Tcp1)
                End If
                Exit Sub
            End If

            ' Under Option Compare Text this match ignores case. For that server, the stream is
            ' marked down and nothing is sent.
            If StreamServer = "192.168.1.126" Then
                isStream = False

                Exit Sub
            End If
            ' CrLf is appended to every message as its line terminator.
            Tcp1.Write(strMessage & ControlChars.CrLf)
        Catch ex As Exception
            ' Any failure, including a write on a closed socket, marks the stream down and queues
            ' Tcp1 once, using the same empty-queue check as above.
            isStream = False
            If quDis2.Count = 0 Then
                quDis2.Enqueue(Tcp1)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Picks a cell editor for each price cell. It assumes grid row i shows table row i, which
    ''' holds only while the grid keeps the table's row order.
    ''' </summary>
    Public Sub CheckMKTForFirstTime()
        For i = 0 To BidDT.Rows.Count - 1

            Try
                ' On the bid side, the price value 99999 selects the "MKT" editor. Any other value
                ' gets the editor cached under BidAskFormatString. A failure on one row is
                ' swallowed, and the loop moves on to the next row.
                If Val(BidDT.Rows(i)(0)) = 99999 Then
                    Dim TipEditorKey As String
                    TipEditorKey = "MKT"
                    Dim winEditor As Infragistics.Win.EmbeddableEditorBase
                    winEditor = Me.EditorCache.GetEditor(TipEditorKey)
                    UltraGrid1.Rows(i).Cells(0).Editor = winEditor
                Else
                    Dim formatToApply As String = BidAskFormatString
                    Dim numbereditor As Infragistics.Win.EmbeddableEditorBase
                    numbereditor = Me.EditorCache.GetEditor(formatToApply)
                    UltraGrid1.Rows(i).Cells(0).Editor = numbereditor
                End If
            Catch ex As Exception

            End Try

        Next

        For i = 0 To OfferDT.Rows.Count - 1
            Try
                ' The ask side uses a different test: any price below zero selects "MKT", so for
                ' example -1 gets the MKT editor and 0 gets the number editor.
                If Val(OfferDT.Rows(i)(0)) < 0 Then
                    Dim TipEditorKey As String
                    TipEditorKey = "MKT"
                    Dim winEditor As Infragistics.Win.EmbeddableEditorBase
                    winEditor = Me.EditorCache.GetEditor(TipEditorKey)
                    UltraGrid2.Rows(i).Cells(0).Editor = winEditor
                Else
                    Dim formatToApply As String = BidAskFormatString
                    Dim numbereditor As Infragistics.Win.EmbeddableEditorBase
                    numbereditor = Me.EditorCache.GetEditor(formatToApply)
                    UltraGrid2.Rows(i).Cells(0).Editor = numbereditor
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

End Class
