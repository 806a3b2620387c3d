' Parses market-depth messages into bid and ask lists and draws each grid row's quantity as a
' progress bar scaled to the largest quantity on either side. DoProcessinThread runs on
' UltraGrid1's UI thread, reads the symbol and market, then walks the DepthData entries inside
' <Buy>…</Buy> and <Sell>…</Sell>, taking price, quantity and a count-or-text value from col1,
' col2 and col3. The first message fills BidDT/OfferDT and raises getAllOrder; later ones fill
' BidDT2/OfferDT2, then gap-fill, compare and publish through Master. Calculate sets the shared
' bmax before calling DocalForAsk and DocalForBid, which read it. Parsing keeps its positions and
' fields in class members i, j, k and Col1–Col3.
Option Compare Text

Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid


Namespace CYBENIX
Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Entry point for one depth message; it may be called from any thread and does all its work on
    ''' the grid's UI thread.
    ''' </summary>
    Sub DoProcessinThread(ByVal strProcess As String)
        ' Set on the calling thread before marshalling, so other code sees the flag during the
        ' synchronous Invoke below.
        inprocess = True
        Try
            If (Me.UltraGrid1.InvokeRequired) Then
                ' Invoke blocks until the re-entrant call, which takes the Else branch on the UI
                ' thread, has finished.
                Me.UltraGrid1.Invoke(New Definitions.GeneralDelegate2(AddressOf DoProcessinThread), New Object() {strProcess})
            Else
                Try
                    Dim bdt As New DSFullQ.BarColDataTable
                    Dim odt As New DSFullQ.BarColDataTable
                    ' Logs the raw message before any parsing, so even a message that exits early
                    ' is recorded.
                    Master.log.Info(strProcess)
                    ' UltraGrid2 serves as the lock object, so only one message at a time updates
                    ' the shared lists, totals and parse positions.
                    SyncLock UltraGrid2

                        ' Reset for each message; the loops below set them only when a side has no
                        ' DepthData entry before its closing tag.
                        noOrderinBid = False
                        noOrdersinAsk = False
                        ' The first message builds the primary BidDT/OfferDT lists; First_Time is
                        ' cleared only after both sides parse without an exception.
                        If (First_Time = True) Then
                            BidDT.Clear()
                            OfferDT.Clear()

                            Try

                                ' Records whether Master already has an order object when the
                                ' first depth arrives.
                                If IsNothing(Master.myorder) Then

                                    MyordersReaded = False

                                Else
                                    MyordersReaded = True
                                End If
                                ' An empty message leaves by Exit Sub, so none of the steps after
                                ' the lock run for it.
                                If strProcess = "" Then Exit Sub
                                ' Offset 8 skips the 7 characters of "Symbol=" plus the opening
                                ' quote. For Symbol="ABC" at position 1, the value starts at 9,
                                ' the closing quote is at 12 and the length is 12-1-8 = 3, giving
                                ' ABC.
                                i = InStr(1, strProcess, "Symbol=", 1)
                                If i > 0 Then
                                    j = InStr(i + 8, strProcess, Chr(34), 1)
                                    Symbol = Mid(strProcess, i + 8, j - i - 8)
                                End If

                                ' "Market=" is also 7 characters, so it uses the same offset of 8
                                ' to read the quoted value.
                                i = InStr(1, strProcess, "Market=", 1)
                                If i > 0 Then
                                    j = InStr(i + 8, strProcess, Chr(34), 1)
                                    strMarketSymbol = Mid(strProcess, i + 8, j - i - 8)
                                End If

                                ' With no <Buy> section the method exits and First_Time stays
                                ' True, so the next message also takes this first-time path.
                                i = InStr(1, strProcess, "<Buy>", 1)
                                If i = 0 Then Exit Sub

                                ' Cuts the string at <Buy> so that every later position, including
                                ' the Sell search, is relative to the buy section.
                                strProcess = Mid(strProcess, i)
                                ' i marks the end of the buy side; if "</Buy>" is missing it is 0,
                                ' and no DepthData entry passes the j < i test.
                                i = InStr(1, strProcess, "</Buy>", 1)
                                j = 1

                                RowIndexB = 0

                                ' Each pass finds the next DepthData at or after j, parses it only
                                ' if it lies before i, then moves j to that entry's col3; the loop
                                ' ends when no entry remains or the next one lies past the closing
                                ' tag.
                                Do
                                    j = InStr(j, strProcess, "DepthData", 1)
                                    If j > 0 And j < i Then
                                        RowIndexB = RowIndexB + 1
                                        ' Offset 6 skips "col1=" (5 characters) plus the opening
                                        ' quote; col1 is read as the price.
                                        k = InStr(j, strProcess, "col1=", 1)
                                        Col1 = Mid(strProcess, (k + 6), (InStr(k + 6, strProcess, Chr(34), 1)) - k - 6)

                                        k = InStr(j, strProcess, "col2=", 1)
                                        ' The quantity is reformatted with thousands separators
                                        ' and rounded to a whole number, e.g. "1500.7" becomes
                                        ' "1,501". Val would stop at the comma and read 1, so
                                        ' every later use strips the commas first.
                                        Col2 = Format(Val(Mid(strProcess, (k + 6), (InStr(k + 6, strProcess, Chr(34), 1)) - k - 6)), "#,0")
                                        ' Running quantity and quantity×price totals for the bid
                                        ' side; this method only adds to them.
                                        TotalB = TotalB + Val(Col2.Replace(",", ""))
                                        TotalVB = TotalVB + (Val(Col2.Replace(",", "")) * Val(Col1))

                                        k = InStr(j, strProcess, "col3=", 1)
                                        Col3 = Mid(strProcess, (k + 6), (InStr(k + 6, strProcess, Chr(34), 1)) - k - 6)
                                        ' Bid bar rows use the first two numeric columns, with the
                                        ' size in thousands: a price of 10.5 and a size of 1,500
                                        ' give (10.5, 1.5, 0, 0).
                                        bdt.AddBarColRow(Val(Col1), (Val(Col2.Replace(",", "")) / 1000), 0.0, 0.0)

                                        Dim arrsym() As String = Symbol.Split("@")

                                        Dim decPrecision As Integer
                                        Try
                                            ' Precision looked up by tickerId; any exception
                                            ' during the lookup falls back to 3.
                                            decPrecision = Master.TickerIdVsPrecision(tickerId)
                                        Catch ex As Exception
                                            decPrecision = 3
                                        End Try

                                        Dim mdrowbid As New MD
                                        Console.WriteLine(decPrecision)
                                        ' Shows at least two and at most five decimals: 12.5 gives
                                        ' "12.50" and 1234.567891 gives "1,234.56789".
                                        mdrowbid.Bid = Format(Val(Col1), "###,##0.00###")
                                        mdrowbid.QTY = Val(Col2.Replace(",", ""))
                                        mdrowbid.Shares = Col2 & "(" & Col3 & ")"
                                        ' Keeps col3's original text when it reads as zero, such
                                        ' as "--", and stores the number otherwise. Calculate
                                        ' later checks for "--" on the ask side.
                                        mdrowbid.Broker = IIf(Val(Col3) = 0.0, Col3, Val(Col3))
                                        BidDT.Add(mdrowbid)
                                        ' Continuing from col3 ensures the next InStr finds the
                                        ' following DepthData, not the same one.
                                        j = k
                                    ElseIf RowIndexB = 0 Then
                                        ' Reached only when the first DepthData found lies beyond
                                        ' the closing tag or is absent, i.e. the side has no rows.
                                        noOrderinBid = True
                                    End If
                                Loop Until j = 0 Or j > i

                                ' Searches from the start of the buy section, so the sell section
                                ' is expected after it; a missing <Sell> exits with First_Time
                                ' unchanged.
                                i = InStr(1, strProcess, "<Sell>", 1)
                                If i = 0 Then Exit Sub
                                strProcess = Mid(strProcess, i)
                                i = InStr(1, strProcess, "</Sell>", 1)
                                j = 1
                                RowIndexS = 0

                                Do
                                    j = InStr(j, strProcess, "DepthData", 1)

                                    If j > 0 And j < i Then
                                        RowIndexS = RowIndexS + 1
                                        k = InStr(j, strProcess, "col1=", 1)
                                        Col1 = Mid(strProcess, (k + 6), (InStr(k + 6, strProcess, Chr(34), 1)) - k - 6)

                                        k = InStr(j, strProcess, "col2=", 1)

                                        Col2 = Format(Val(Mid(strProcess, (k + 6), (InStr(k + 6, strProcess, Chr(34), 1)) - k - 6)), "#,0")
                                        TotalS = TotalS + Val(StripCommas(Col2))
                                        TotalVS = TotalVS + (Val(StripCommas(Col2)) * Val(StripCommas(Col1)))

                                        k = InStr(j, strProcess, "col3=", 1)

                                        Col3 = Mid(strProcess, (k + 6), (InStr(k + 6, strProcess, Chr(34), 1)) - k - 6)

                                        Dim arrsym() As String = Symbol.Split("@")
                                        Dim decPrecision As Integer
                                        Try
                                            decPrecision = Master.TickerIdVsPrecision(tickerId)
                                        Catch ex As Exception
                                            decPrecision = 3
                                        End Try

                                        ' Ask bar rows use the last two columns, mirroring the bid
                                        ' layout, with the size also in thousands.
                                        odt.AddBarColRow(0.0, 0.0, Val(Col1), (Val(Col2.Replace(",", "")) / 1000))

                                        Dim mdrowask As New MO
                                        mdrowask.Ask = Format(Val(Col1), "###,##0.00###")
                                        mdrowask.QTY = Val(Col2.Replace(",", ""))
                                        mdrowask.Shares = Col2 & "(" & Col3 & ")"
                                        mdrowask.Broker = IIf(Val(Col3) = 0.0, Col3, Val(Col3))

                                        OfferDT.Add(mdrowask)

                                        j = k
                                    ElseIf RowIndexS = 0 Then
                                        noOrdersinAsk = True
                                    End If
                                Loop Until j = 0 Or j > i

                                ' Leaves i as one more than the larger side's row count: 5 bids
                                ' and 3 asks give 6.
                                i = RowIndexB
                                If RowIndexS > i Then i = RowIndexS
                                i = i + 1

                                ' Cleared here, after both loops succeed, so later messages take
                                ' the update branch.
                                First_Time = False

                            Catch ex As Exception
                                ' Parse errors are only printed; the watchlist fill and
                                ' getAllOrder below still run with whatever rows were added.
                                System.Console.WriteLine(ex.ToString)
                            End Try

                            'MAKE UP FOR MISSING ONES 

                            If noOrderinBid = True Or noOrdersinAsk = True Then
                                ' Runs when either side came through with no rows.
                                doFillFromWatchlist()
                            End If

                            ' Raised once, after the first snapshot is built, even if parsing
                            ' failed partway.
                            RaiseEvent getAllOrder()

                        Else

                            ' Later messages are parsed into the secondary lists; the primary
                            ' lists are left to the calls that follow the parse.
                            BidDT2.Clear()
                            OfferDT2.Clear()

                            If strProcess = "" Then Exit Sub
                            i = InStr(1, strProcess, "Symbol=", 1)
                            If i > 0 Then
                                j = InStr(i + 8, strProcess, Chr(34), 1)
                                Symbol = Mid(strProcess, i + 8, j - i - 8)
                            End If

                            i = InStr(1, strProcess, "Market=", 1)
                            If i > 0 Then
                                j = InStr(i + 8, strProcess, Chr(34), 1)
                                strMarketSymbol = Mid(strProcess, i + 8, j - i - 8)
                            End If

                            i = InStr(1, strProcess, "<Buy>", 1)
                            If i = 0 Then Exit Sub
                            strProcess = Mid(strProcess, i)
                            i = InStr(1, strProcess, "</Buy>", 1)
                            j = 1
                            RowIndexB = 0

                            Do
                                j = InStr(j, strProcess, "DepthData", 1)
                                If j > 0 And j < i Then
                                    RowIndexB = RowIndexB + 1
                                    k = InStr(j, strProcess, "col1=", 1)
                                    Col1 = Mid(strProcess, (k + 6), (InStr(k + 6, strProcess, Chr(34), 1)) - k - 6)

                                    k = InStr(j, strProcess, "col2=", 1)
                                    Col2 = Format(Val(Mid(strProcess, (k + 6), (InStr(k + 6, strProcess, Chr(34), 1)) - k - 6)), "#,0")
                                    TotalB = TotalB + Val(Col2.Replace(",", ""))
                                    TotalVB = TotalVB + (Val(Col2.Replace(",", "")) * Val(Col1))
                                    k = InStr(j, strProcess, "col3=", 1)
                                    Col3 = Mid(strProcess, (k + 6), (InStr(k + 6, strProcess, Chr(34), 1)) - k - 6)

                                    Dim muf As New MD
                                    muf.Bid = Format(Val(Col1), "###,##0.00###")
                                    muf.QTY = Val(Col2.Replace(",", ""))
                                    muf.Shares = Col2 & "(" & Col3 & ")"
                                    muf.Broker = IIf(Val(Col3) = 0.0, Col3, Val(Col3))
                                    BidDT2.Add(muf)
                                    j = k
                                ElseIf RowIndexB = 0 Then
                                    noOrderinBid = True
                                End If
                            Loop Until j = 0 Or j > i

                            i = InStr(1, strProcess, "<Sell>", 1)
                            If i = 0 Then Exit Sub
                            strProcess = Mid(strProcess, i)
                            i = InStr(1, strProcess, "</Sell>", 1)
                            j = 1
                            RowIndexS = 0

                            Do
                                j = InStr(j, strProcess, "DepthData", 1)

                                If j > 0 And j < i Then
                                    RowIndexS = RowIndexS + 1
                                    k = InStr(j, strProcess, "col1=", 1)
                                    Col1 = Mid(strProcess, (k + 6), (InStr(k + 6, strProcess, Chr(34), 1)) - k - 6)

                                    k = InStr(j, strProcess, "col2=", 1)
                                    Col2 = Format(Val(Mid(strProcess, (k + 6), (InStr(k + 6, strProcess, Chr(34), 1)) - k - 6)), "#,0")
                                    TotalS = TotalS + Val(StripCommas(Col2))
                                    TotalVS = TotalVS + (Val(StripCommas(Col2)) * Val(StripCommas(Col1)))
                                    k = InStr(j, strProcess, "col3=", 1)
                                    Col3 = Mid(strProcess, (k + 6), (InStr(k + 6, strProcess, Chr(34), 1)) - k - 6)

                                    odt.AddBarColRow(0.0, 0.0, Val(Col1), Val(Col2.Replace(",", "")) / 1000)

                                    Dim arrsym() As String = Symbol.Split("@")

                                    Dim moff As New MO
                                    moff.Ask = Format(Val(Col1), "###,##0.00###")
                                    moff.QTY = Val(Col2.Replace(",", ""))
                                    moff.Shares = Col2 & "(" & Col3 & ")"
                                    moff.Broker = IIf(Val(Col3) = 0.0, Col3, Val(Col3))

                                    OfferDT2.Add(moff)
                                    j = k
                                ElseIf RowIndexS = 0 Then
                                    noOrdersinAsk = True
                                End If
                            Loop Until j = 0 Or j > i

                            i = RowIndexB
                            If RowIndexS > i Then i = RowIndexS
                            i = i + 1

                            'MAKE UP FOR MISSING ONES

                            If noOrderinBid = True Or noOrdersinAsk = True Then
                                ' Same condition as on the first-time path, checked again for this
                                ' message's flags.
                                doFillFromWatchlist()
                            Else
                            End If

                            ' Order matters here: gap filling, then CompareAndFormat, then share
                            ' totals, then publication all run after both secondary lists are
                            ' complete.
                            doGapfills2()

                            CompareAndFormat()
                            getAllordersShares()
                            ' Publishes the primary BidDT and OfferDT, not the *2 lists, so what
                            ' the preceding calls leave in the primary lists is what listeners
                            ' receive.
                            Master.FireUpdateBidAskDT(BidDT, OfferDT)
                        End If
                        ' Both flags are cleared here only on the normal path through the lock.
                        inprocess = False
                        isWorking = False
                    End SyncLock
                Catch ex As Exception
                    ' Errors inside the lock are printed, and formulas are still marked dirty
                    ' below.
                    System.Console.WriteLine("Exception in Depth : " + ex.ToString())
                End Try
                ' Runs outside the lock after every message that reaches the end of the lock block
                ' or its exception handler, so grid formulas recalculate against the new values.
                Me.UltraCalcManager1.DirtyAllFormulas()
            End If
        Catch ex As Exception
            System.Console.WriteLine("Exception in Depth : " + ex.ToString())
            ' Ensures an exception outside the inner handler, such as one from Invoke, does not
            ' leave inprocess stuck at True.
            inprocess = False
        End Try
    End Sub

    ''' <summary>
    ''' Wrapper that discards any exception from DoProcessinThread, so the caller never sees a
    ''' failure.
    ''' </summary>
    Private Sub ProcessMessage(ByVal strProcess As String)
        Try
            DoProcessinThread(strProcess)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Gives each bid row's cell 3 a progress-bar editor showing its quantity against bmax; it must
    ''' run after bmax is set.
    ''' </summary>
    Public Sub DocalForBid()
        Try
            Dim c As Integer
            For c = 0 To UltraGrid1.Rows.Count() - 1
                Try
                    Try
                        Dim som As Infragistics.Win.UltraWinProgressBar.UltraProgressBar

                        ' Reuses the cell's existing bar when it has one, so repeated passes
                        ' update the bar in place instead of creating a new one.
                        If IsNothing(UltraGrid1.Rows(c).Cells(3).EditorComponent) Then
                            som = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
                        Else
                            som = UltraGrid1.Rows(c).Cells(3).EditorComponent
                        End If

                        ' A nonzero remainder means an odd row index, which takes the grid's
                        ' alternate row colour so the bar blends with row striping.
                        If c Mod (2) Then
                            som.FillAppearance.BackColor = UltraGrid1.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor
                        Else
                            som.FillAppearance.BackColor = UltraGrid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColor
                        End If

                        som.FillAppearance.ForeColor = Color.Black

                        ' Every bid bar shares the Calculate-computed maximum, so bars are
                        ' comparable across both grids.
                        som.Maximum = bmax
                        som.Step = 1
                        ' In the ungrouped view, text shows the quantity plus cell 2 in brackets,
                        ' or "--" when cell 2 is not positive; in the grouped view it shows cell
                        ' 1's text.
                        If GrpByOpt = 0 Then
                            If CDbl(Val(UltraGrid1.Rows(c).Cells(2).Value)) > 0 Then
                                som.Text = Format(UltraGrid1.Rows(c).Cells(1).Value, "###,###,###") & " (" & UltraGrid1.Rows(c).Cells(2).Text & ")"
                            Else
                                som.Text = "--"
                            End If
                        Else
                            som.Text = UltraGrid1.Rows(c).Cells(1).Text
                        End If

                        som.UseAppStyling = False
                        som.Appearance.ForeColor = Color.White

                        ' Fixed background colour for the bar cell, set separately from the row
                        ' striping.
                        UltraGrid1.Rows(c).Cells(3).Appearance.BackColor = Color.FromArgb(255, 205, 250, 143)
                        UltraGrid1.Rows(c).Cells(3).EditorComponent = som
                        som.PerformLayout()
                    Catch ex As Exception

                    End Try
                    ' Runs even if editor setup failed. The bid value is stored inverted: bmax
                    ' 5,000 and a quantity of 1,200 give 3,800.
                    UltraGrid1.Rows(c).Cells(3).Value = bmax - Val(UltraGrid1.Rows(c).Cells(1).Text.Replace(",", ""))

                Catch ex As Exception

                End Try

            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Ask counterpart of DocalForBid, using UltraGrid2 with a fixed fill colour instead of row
    ''' striping.
    ''' </summary>
    Public Sub DocalForAsk()
        Try
            Dim c As Integer
            For c = 0 To Me.UltraGrid2.Rows.Count() - 1
                Try
                    Try
                        Dim som As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
                        If IsNothing(UltraGrid2.Rows(c).Cells(3).EditorComponent) Then
                            som = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
                        Else
                            som = UltraGrid2.Rows(c).Cells(3).EditorComponent
                        End If

                        ' Operating-system themes and app styling are turned off below so that
                        ' this fill colour is actually drawn.
                        som.FillAppearance.BackColor = Color.FromArgb(255, 253, 181, 188)

                        som.FillAppearance.ForeColor = Color.Black
                        som.FillAppearance.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
                        som.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
                        som.UseAppStyling = False
                        ' set the maximum progress bar value
                        som.Maximum = bmax
                        If GrpByOpt = 0 Then
                            If CDbl(Val(UltraGrid2.Rows(c).Cells(2).Value)) > 0 Then
                                som.Text = Format(UltraGrid2.Rows(c).Cells(1).Value, "###,###,###") & " (" & UltraGrid2.Rows(c).Cells(2).Text & ")"
                            Else
                                som.Text = "--"
                            End If
                        Else
                            som.Text = UltraGrid2.Rows(c).Cells(1).Text
                        End If

                        som.Step = 1
                        ' Unlike the bid side, the ask bar holds the quantity itself, e.g. 1,200
                        ' against a maximum of 5,000.
                        som.Value = Val(UltraGrid2.Rows(c).Cells(1).Value)
                        UltraGrid2.Rows(c).Cells(3).EditorComponent = som

                        som.PerformLayout()
                    Catch ex As Exception

                    End Try
                    ' Cell value mirrors the bar value and is set even if editor setup threw.
                    UltraGrid2.Rows(c).Cells(3).Value = Val(UltraGrid2.Rows(c).Cells(1).Value)

                Catch ex As Exception

                End Try

            Next

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Finds the largest quantity across both sides and redraws both grids' bars against it;
    ''' isWorking is True for the duration.
    ''' </summary>
    Public Sub Calculate()

        isWorking = True
        Dim sv, sx As Double

        sv = 0.0
        sx = 0.0
        bmax = 0.0
        amax = 0.0

        Try

            Dim i As Integer

            ' The empty flags record whether each primary list had any rows at this pass.
            If BidDT.Count = 0 Then
                EmptyBidFlag = True
            Else
                EmptyBidFlag = False

                For i = 0 To BidDT.Count - 1
                    ' QTY came from Val, so removing commas only matters if a string value was
                    ' stored there.
                    bmax = Math.Max(bmax, Val(BidDT.Item(i).QTY.ToString.Replace(",", "")))
                Next

                sv = sv / BidDT.Count
            End If

            sv = 0.0
            sx = 0.0

            If OfferDT.Count = 0 Then
                EmptyOfferFlag = True

            Else
                EmptyOfferFlag = False

                For i = 0 To OfferDT.Count - 1
                    ' Ask rows whose Broker is "--" are left out of the maximum; under Option
                    ' Compare Text, this comparison is case-insensitive.
                    If OfferDT.Item(i).Broker = "--" Then Continue For
                    amax = Math.Max(amax, Val(OfferDT.Item(i).QTY.ToString.Replace(",", "")))
                Next

                sv = sv / OfferDT.Count

            End If

        Catch ex As Exception
        End Try
        ' Shared scale for both grids: bids of 1,200 and 3,000 with asks of 2,500 give bmax 3,000.
        ' If the loops threw, the partial maxima are still used.
        bmax = Math.Max(bmax, amax)

        ' Both Docal methods read bmax, so they run only after it is final.
        DocalForAsk()
        DocalForBid()

        isWorking = False

    End Sub



    ''' <summary>
    ''' Closes the Winsock1 connection and switches to grouped display mode.
    ''' </summary>
    Public Sub disableALL()
        Winsock1.Close()
        ' GrpByOpt 1 makes the Docal methods show cell 1's plain text instead of
        ' quantity-and-count labels.
        GrpByOpt = 1

    End Sub



End Class
End Namespace
