' Parses a market-depth text message into bid and ask row lists for the SuperMDP control, and
' draws quantity bars in its two grids. DoProcessinThread moves itself onto UltraGrid1's thread,
' then, under a lock on UltraGrid2, reads the symbol, the market and the DepthData entries inside
' the <Buy> and <Sell> sections. The first message that parses fully fills BidDT and OfferDT,
' clears First_Time and runs the initial fill, market check and getAllOrder event. Each later
' message fills BidDT2 and OfferDT2, then runs gap filling, comparison and share totals before
' handing the lists to Master. DocalForBid and DocalForAsk turn column 1 of each grid row into a
' progress bar in column 3, scaled by a factor Master derives from VolumeSum. Option Compare Text
' makes plain string comparisons here case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinProgressBar
Imports System.ComponentModel
Imports MeldeTo.Definitions

Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Takes one depth message and updates the shared bid/ask lists and running totals. It also
    ''' uses the class-level counters i, j and k, so calls must not overlap; the SyncLock below
    ''' serializes them.
    ''' </summary>
    Public Sub DoProcessinThread(ByVal strProcess As String)
        ' Set on the calling thread before any marshalling, so other code sees the control as busy
        ' while the Invoke below waits.
        inprocess = True

        Try
            If UltraGrid1.InvokeRequired Then
                ' Invoke is synchronous. It runs this same method again on the grid's UI thread
                ' with the same message, and the calling thread waits until that run finishes.
                UltraGrid1.Invoke(New GeneralDelegate2(AddressOf DoProcessinThread), strProcess)
            Else
                Try

                    Dim rb As DsFullQ.BarColDataTable = New DsFullQ.BarColDataTable
                    Dim rs As DsFullQ.BarColDataTable = New DsFullQ.BarColDataTable

                    ' Holding the lock on UltraGrid2 keeps parsing from interleaving with other
                    ' code that locks the same grid object.
                    SyncLock UltraGrid2
                        ' Both flags are reset for every message and set again only by the loops
                        ' below when a side yields no DepthData row at all.
                        noOrderinBid = False
                        noOrdersinAsk = False

                        ' The first message takes the initial path, which fills BidDT/OfferDT.
                        ' First_Time is cleared only if the whole parse succeeds, so a message
                        ' that throws leaves the next message on this same path.
                        If First_Time = True Then
                            BidDT.Clear()
                            OfferDT.Clear()

                            Try

                                ' MyordersReaded records only whether Master already holds an
                                ' order object at the time of this first message.
                                If IsNothing(Master.myorder) Then
                                    MyordersReaded = False
                                Else
                                    MyordersReaded = True
                                End If

                                ' An empty message leaves here, inside the lock. The inprocess and
                                ' isWorking resets at the end of the lock block are not reached on
                                ' this path.
                                If strProcess = "" Then Exit Sub

                                ' "Symbol=" is 7 characters, so i+7 is the opening quote and i+8
                                ' is the first value character. For Symbol="ABC" at i=1, the
                                ' closing quote is at 12 and Mid takes 12-1-8 = 3 characters,
                                ' giving ABC.
                                i = InStr(1, strProcess, "Symbol=", CompareMethod.Text)
                                If i > 0 Then
                                    'Update the underlying part of the stock. This should be the current stock which is displayed

                                    j = InStr(i + 8, strProcess, """", CompareMethod.Text)
                                    Symbol = Mid(strProcess, i + 8, j - i - 8)
                                End If

                                ' "Market=" is also 7 characters long, so the same +8 offsets read
                                ' the quoted market value.
                                i = InStr(1, strProcess, "Market=", CompareMethod.Text)
                                If i > 0 Then
                                    'Update the underlying part of the stock. This should be the current stock which is displayed

                                    j = InStr(i + 8, strProcess, """", CompareMethod.Text)
                                    strMarketSymbol = Mid(strProcess, i + 8, j - i - 8)
                                End If


                                ' Without a <Buy> section the method leaves before touching either
                                ' side, and First_Time stays True.
                                i = InStr(1, strProcess, "<Buy>", CompareMethod.Text)
                                'in strprocess return everything form <Buy> 
                                If i = 0 Then
                                    Exit Sub
                                End If
                                ' The string is cut to start at <Buy>, so all later positions are
                                ' relative to this shortened text.
                                strProcess = Mid(strProcess, i)

                                ' i marks the end of the bid section. A DepthData found beyond it
                                ' belongs to the sell side and ends the loop.
                                i = InStr(1, strProcess, "</Buy>", CompareMethod.Text)
                                j = 1
                                RowIndexB = 0
                                ' Each pass finds the next DepthData from j. Setting j to the col3
                                ' position at the end of a pass moves the search past the current
                                ' entry. The loop stops when no entry is left (j = 0) or the next
                                ' one lies past </Buy>.
                                Do
                                    j = InStr(j, strProcess, "DepthData", CompareMethod.Text)
                                    'DepthData is BID depth
                                    If j > 0 And j < i Then
                                        ' RowIndexB counts the bid rows parsed from this message.
                                        RowIndexB = RowIndexB + 1

                                        ' "col1=" is 5 characters, so k+5 is the opening quote and
                                        ' k+6 the first value character. The length runs to the
                                        ' next quote.
                                        k = InStr(j, strProcess, "col1=", CompareMethod.Text)
                                        Col1 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """", CompareMethod.Text) - k - 6)

                                        k = InStr(j, strProcess, "col2=", CompareMethod.Text)
                                        ' Passing through Val and Format normalizes the quantity,
                                        ' for example "1500" becomes "1,500". Commas are stripped
                                        ' again wherever it is used as a number, because
                                        ' Val("1,500") would stop at the comma and return 1.
                                        Col2 = Format(Val(Mid(strProcess, k + 6, InStr(k + 6, strProcess, """", CompareMethod.Text) - k - 6)), "#,0.###########")
                                        ' TotalB and TotalVB are never reset in this method, so
                                        ' they keep growing across messages. TotalVB adds quantity
                                        ' times price, for example 1,500 at 10.5 adds 15750.
                                        TotalB = TotalB + Val(StripCommas(Col2))
                                        TotalVB = TotalVB + Val(StripCommas(Col2)) * Val(StripCommas(Col1))


                                        ' A row with price 0 and a positive quantity gets the
                                        ' fixed price 99999. This happens after TotalVB is
                                        ' updated, so such a row adds 0 to the value total.
                                        If Val(Col1.Replace(",", "")) = 0 And Val(Col2.Replace(",", "")) > 0 Then
                                            Col1 = 99999
                                        End If


                                        k = InStr(j, strProcess, "col3=", CompareMethod.Text)
                                        Col3 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """", CompareMethod.Text) - k - 6)
                                        ' Adds a bar row with the bid price and the quantity in
                                        ' thousands in the first two columns and zeros in the ask
                                        ' columns. For example, 1,500 becomes 1.5.
                                        rb.AddBarColRow(Val(Col1), Val(Col2.Replace(",", "")) / 1000, 0, 0)
                                        Dim symbol_1() As String = Symbol.Split("@")

                                        Dim precision_1 As Integer
                                        Try
                                            ' Any failure here, such as tickerId not converting to
                                            ' an integer or a missing key, falls back to 3.
                                            precision_1 = TickerIdVsPrecision(CInt(tickerId))
                                        Catch ex As Exception
                                            precision_1 = 3
                                        End Try

                                        Dim md As New MD()
                                        ' BidAskFormatString sets the displayed precision of the
                                        ' bid price.
                                        md.Bid = Format(Val(Col1), BidAskFormatString)

                                        md.QTY = Val(Col2.Replace(",", ""))
                                        ' Shares shows the formatted quantity with col3 in
                                        ' brackets, for example "1,500(12)".
                                        md.Shares = Col2 & "(" & Col3 & ")"
                                        ' A col3 value that reads as a non-zero number is stored
                                        ' as that number. Zero or non-numeric text, such as "XYZ",
                                        ' is kept as the original string.
                                        md.Broker = IIf(Val(Col3) = 0, Col3, Val(Col3))
                                        BidDT.Add(md)
                                        j = k
                                    ElseIf RowIndexB = 0 Then
                                        ' Set only when the first search finds no bid DepthData
                                        ' before </Buy>, so an empty bid side is flagged once.
                                        noOrderinBid = True
                                    End If
                                Loop Until j = 0 Or j > i

                                ' The sell side is searched after the bid-trimmed string. Without
                                ' <Sell>, the method leaves with the bid list already filled but
                                ' First_Time still True.
                                i = InStr(1, strProcess, "<Sell>", CompareMethod.Text)
                                If i = 0 Then
                                    Exit Sub
                                End If
                                strProcess = Mid(strProcess, i)
                                ' i now marks the end of the sell section for the offer loop,
                                ' which follows the same search rules as the bid loop.
                                i = InStr(1, strProcess, "</Sell>", CompareMethod.Text)
                                j = 1
                                RowIndexS = 0
                                Do
                                    j = InStr(j, strProcess, "DepthData", CompareMethod.Text)
                                    'DepthData is OFFER depth
                                    If j > 0 And j < i Then
                                        RowIndexS = RowIndexS + 1

                                        k = InStr(j, strProcess, "col1=", CompareMethod.Text)
                                        Col1 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """", CompareMethod.Text) - k - 6)

                                        k = InStr(j, strProcess, "col2=", CompareMethod.Text)
                                        Col2 = Format(Val(Mid(strProcess, k + 6, InStr(k + 6, strProcess, """", CompareMethod.Text) - k - 6)), "#,0.###########")

                                        TotalS = TotalS + Val(StripCommas(Col2))
                                        TotalVS = TotalVS + Val(StripCommas(Col2)) * Val(StripCommas(Col1))
                                        k = InStr(j, strProcess, "col3=", CompareMethod.Text)

                                        Col3 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """", CompareMethod.Text) - k - 6)
                                        ' An ask with price 0 and a positive quantity gets the
                                        ' fixed price -0.1. As on the bid side, this comes after
                                        ' the value total has been updated.
                                        If Val(Col1.Replace(",", "")) = 0 And Val(Col2.Replace(",", "")) > 0 Then
                                            Col1 = -0.1
                                        End If
                                        Dim symbol_2() As String = Symbol.Split("@")
                                        Dim precision_2 As Integer
                                        Try
                                            precision_2 = TickerIdVsPrecision(CInt(tickerId))
                                        Catch ex As Exception
                                            precision_2 = 3
                                        End Try


                                        ' Ask bar rows put price and quantity in thousands in the
                                        ' last two columns and leave the bid columns at zero.
                                        rs.AddBarColRow(0, 0, Val(Col1), Val(Col2.Replace(",", "")) / 1000)
                                        Dim mo As New MO
                                        mo.Ask = Format(Val(Col1), BidAskFormatString)
                                        mo.QTY = Val(Col2.Replace(",", ""))
                                        mo.Shares = Col2 & "(" & Col3 & ")"
                                        mo.Broker = IIf(Val(Col3) = 0, Col3, Val(Col3))
                                        OfferDT.Add(mo)
                                        j = k
                                    ElseIf RowIndexS = 0 Then
                                        ' Set only when no sell DepthData appears before </Sell>
                                        ' on the first search.
                                        noOrdersinAsk = True
                                    End If
                                Loop Until j = 0 Or j > i

                                ' Leaves i as the larger of the two row counts plus one. For
                                ' example, 5 bids and 7 asks give 8.
                                i = RowIndexB
                                If RowIndexS > i Then
                                    i = RowIndexS
                                End If
                                i = i + 1

                                ' Reached only when no step above threw, which is what the check
                                ' after the Catch relies on.
                                First_Time = False
                            Catch gre As Exception
                                ' A parse failure is only logged to the console. First_Time stays
                                ' True, so the follow-up steps below are skipped.
                                System.Console.WriteLine("Exception in Depth : " + gre.ToString())
                            End Try

                            ' Runs only when the parse above finished.
                            If First_Time = False Then
                                ' If either side had no depth rows, doFillFromWatchlist is asked
                                ' to supply data before the market check runs.
                                If noOrderinBid = True Or noOrdersinAsk = True Then
                                    doFillFromWatchlist()
                                End If

                                CheckMKTForFirstTime()

                                ' Raised only once per successful first parse, so listeners of
                                ' getAllOrder load orders after the first depth lists exist.
                                RaiseEvent getAllOrder()
                            End If

                        Else
                            ' Later messages fill the second pair of lists and leave BidDT/OfferDT
                            ' in place for the comparison steps below.
                            BidDT2.Clear()
                            OfferDT2.Clear()
                            ' The later-message path repeats the first-time parse, with the same
                            ' offsets and loop rules, but without its own Try around the parse.
                            If strProcess = "" Then Exit Sub

                            i = InStr(1, strProcess, "Symbol=", CompareMethod.Text)
                            If i > 0 Then
                                'Update the underlying part of the stock. This should be the current stock which is displayed

                                j = InStr(i + 8, strProcess, """", CompareMethod.Text)
                                Symbol = Mid(strProcess, i + 8, j - i - 8)
                            End If

                            i = InStr(1, strProcess, "Market=", CompareMethod.Text)
                            If i > 0 Then
                                'Update the underlying part of the stock. This should be the current stock which is displayed

                                j = InStr(i + 8, strProcess, """", CompareMethod.Text)
                                strMarketSymbol = Mid(strProcess, i + 8, j - i - 8)
                            End If


                            i = InStr(1, strProcess, "<Buy>", CompareMethod.Text)
                            'in strprocess return everything form <Buy> 
                            If i = 0 Then
                                Exit Sub
                            End If
                            strProcess = Mid(strProcess, i)

                            ' As on the first pass, i bounds the bid loop at </Buy> and j steps
                            ' past each entry it has read.
                            i = InStr(1, strProcess, "</Buy>", CompareMethod.Text)
                            j = 1
                            RowIndexB = 0
                            Do
                                j = InStr(j, strProcess, "DepthData", CompareMethod.Text)
                                'DepthData is BID depth
                                If j > 0 And j < i Then
                                    RowIndexB = RowIndexB + 1
                                    k = InStr(j, strProcess, "col1=", CompareMethod.Text)
                                    Col1 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """", CompareMethod.Text) - k - 6)
                                    k = InStr(j, strProcess, "col2=", CompareMethod.Text)
                                    Col2 = Format(Val(Mid(strProcess, k + 6, InStr(k + 6, strProcess, """", CompareMethod.Text) - k - 6)), "#,0.###########")
                                    ' Totals keep accumulating on every message here as well.
                                    TotalB = TotalB + Val(StripCommas(Col2))
                                    TotalVB = TotalVB + Val(StripCommas(Col2)) * Val(StripCommas(Col1))
                                    k = InStr(j, strProcess, "col3=", CompareMethod.Text)
                                    Col3 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """", CompareMethod.Text) - k - 6)
                                    ' Zero-priced bids with a positive quantity get 99999,
                                    ' matching the first-time path.
                                    If Val(Col1.Replace(",", "")) = 0 And Val(Col2.Replace(",", "")) > 0 Then
                                        Col1 = 99999
                                    End If

                                    Dim md As New MD()
                                    md.Bid = Format(Val(Col1), BidAskFormatString)
                                    md.QTY = Val(Col2.Replace(",", ""))
                                    md.Shares = Col2 & "(" & Col3 & ")"
                                    md.Broker = IIf(Val(Col3) = 0, Col3, Val(Col3))
                                    ' Bid rows of later messages go to BidDT2 only.
                                    BidDT2.Add(md)
                                    j = k
                                ElseIf RowIndexB = 0 Then
                                    noOrderinBid = True
                                End If
                            Loop Until j = 0 Or j > i

                            i = InStr(1, strProcess, "<Sell>", CompareMethod.Text)
                            If i = 0 Then
                                Exit Sub
                            End If
                            strProcess = Mid(strProcess, i)
                            i = InStr(1, strProcess, "</Sell>", CompareMethod.Text)
                            j = 1
                            RowIndexS = 0
                            Do
                                j = InStr(j, strProcess, "DepthData", CompareMethod.Text)
                                'DepthData is OFFER depth
                                If j > 0 And j < i Then
                                    RowIndexS = RowIndexS + 1

                                    k = InStr(j, strProcess, "col1=", CompareMethod.Text)
                                    Col1 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """", CompareMethod.Text) - k - 6)

                                    k = InStr(j, strProcess, "col2=", CompareMethod.Text)
                                    Col2 = Format(Val(Mid(strProcess, k + 6, InStr(k + 6, strProcess, """", CompareMethod.Text) - k - 6)), "#,0.###########")

                                    TotalS = TotalS + Val(StripCommas(Col2))
                                    TotalVS = TotalVS + Val(StripCommas(Col2)) * Val(StripCommas(Col1))

                                    k = InStr(j, strProcess, "col3=", CompareMethod.Text)
                                    Col3 = Mid(strProcess, k + 6, InStr(k + 6, strProcess, """", CompareMethod.Text) - k - 6)
                                    ' Zero-priced asks with a positive quantity get -0.1, matching
                                    ' the first-time path.
                                    If Val(Col1.Replace(",", "")) = 0 And Val(Col2.Replace(",", "")) > 0 Then
                                        Col1 = -0.1
                                    End If

                                    ' The offer bar row is added to the local rs table, laid out
                                    ' like the first-time path.
                                    rs.AddBarColRow(0, 0, Val(Col1), Val(Col2.Replace(",", "")) / 1000)
                                    Dim xx() As String = Symbol.Split("@")

                                    Dim mo As New MO
                                    mo.Ask = Format(Val(Col1), BidAskFormatString)
                                    mo.QTY = Val(Col2.Replace(",", ""))
                                    mo.Shares = Col2 & "(" & Col3 & ")"
                                    mo.Broker = IIf(Val(Col3) = 0, Col3, Val(Col3))
                                    OfferDT2.Add(mo)
                                    j = k
                                ElseIf RowIndexS = 0 Then
                                    noOrdersinAsk = True
                                End If
                            Loop Until j = 0 Or j > i


                            i = RowIndexB
                            If RowIndexS > i Then
                                i = RowIndexS
                            End If
                            i = i + 1


                            ' An empty side on a later message also falls back to
                            ' doFillFromWatchlist.
                            If noOrderinBid = True Or noOrdersinAsk = True Then
                                doFillFromWatchlist()
                            Else

                            End If
                            Try
                                ' Any failure in doGapfills2 is ignored, so comparison and share
                                ' totals still run.
                                doGapfills2()
                            Catch ex As Exception

                            End Try
                            ' CompareAndFormat runs after both list pairs are filled, then share
                            ' totals are gathered.
                            CompareAndFormat()
                            getAllordersShares()
                            ' Master receives BidDT and OfferDT at the end of each later message.
                            Master.FireUpdateBidAskDT(BidDT, OfferDT)
                        End If

                        ' Both flags are cleared only when the lock block ends normally. An
                        ' exception caught just below skips them.
                        inprocess = False
                        isWorking = False
                    End SyncLock
                Catch ex As Exception

                End Try

                ' Formula recalculation is requested after every message handled on the UI thread,
                ' including one whose inner processing threw.
                UltraCalcManager1.DirtyAllFormulas()
            End If
        Catch exm As Exception
            System.Console.WriteLine("Exception in Depth : " + exm.ToString())
            ' Only a failure outside the inner handler, such as in Invoke, clears inprocess here.
            inprocess = False
        End Try
    End Sub


    ''' <summary>
    ''' Wraps DoProcessinThread so no exception reaches the caller.
    ''' </summary>
    Private Sub ProcessMessage(ByVal strProcess As String)

        Try

            DoProcessinThread(strProcess)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills column 3 of each bid grid row with a progress bar based on the quantity in column 1.
    ''' Any error for a row is skipped, so the remaining rows still update.
    ''' </summary>
    Public Sub DocalForBid()

        Try

            Dim xFactor As Integer = 1
            ' xFactor scales both the bar maximum and the values. Master derives it from the
            ' current VolumeSum.
            xFactor = Master.GetXFactorViaVolume(VolumeSum)

            If Not UltraGrid1.Rows Is Nothing Then
                For n = 0 To UltraGrid1.Rows.Count - 1
                    Try
                        Try
                            Dim ub As UltraProgressBar
                            ' An existing progress bar editor in the cell is reused. A new one is
                            ' created only when the cell has none.
                            If IsNothing(UltraGrid1.Rows(n).Cells(3).EditorComponent) Then
                                ub = New UltraProgressBar
                            Else
                                ub = UltraGrid1.Rows(n).Cells(3).EditorComponent
                            End If
                            ' Odd rows take the band's alternate row colour and even rows the
                            ' normal row colour, so the bar fill matches the grid striping.
                            If n Mod 2 <> 0 Then
                                ub.FillAppearance.BackColor = UltraGrid1.DisplayLayout.Bands(0).Override.RowAlternateAppearance.BackColor
                            Else
                                ub.FillAppearance.BackColor = UltraGrid1.DisplayLayout.Bands(0).Override.RowAppearance.BackColor
                            End If
                            ub.FillAppearance.ForeColor = System.Drawing.Color.Black
                            ' For example, bmax 1000 and xFactor 2 give a maximum of 2000.
                            ub.Maximum = CInt(bmax * xFactor)
                            ub.Step = 1 * xFactor
                            ' With GrpByOpt 0, the text shows the quantity and the column 2 figure
                            ' in brackets, or "--" when that figure is 0. Any other GrpByOpt shows
                            ' the column 1 text alone.
                            If GrpByOpt = 0 Then
                                If Val(UltraGrid1.Rows(n).Cells(2).Value) > 0 Then
                                    ub.Text = Format(UltraGrid1.Rows(n).Cells(1).Value, "#,0.###########") & " (" & UltraGrid1.Rows(n).Cells(2).Text & ")"
                                Else
                                    ub.Text = "--"
                                End If
                            Else
                                ub.Text = UltraGrid1.Rows(n).Cells(1).Text
                            End If
                            ub.UseAppStyling = False


                            ub.Appearance.ForeColor = Color.White
                            UltraGrid1.Rows(n).Cells(3).Appearance.BackColor = Color.FromArgb(255, 205, 250, 143)
                            UltraGrid1.Rows(n).Cells(3).EditorComponent = ub
                            ub.PerformLayout()

                        Catch exsa As Exception

                        End Try

                        ' Styling failures are caught above, so the cell value is still set below.
                        Dim r As Double = 0
                        If Double.TryParse(UltraGrid1.Rows(n).Cells(1).Text.Replace(",", ""), r) Then
                            ' The bid value is the complement of the quantity. With bmax 1000,
                            ' xFactor 2 and quantity 300, the value is 2000 - 600 = 1400.
                            UltraGrid1.Rows(n).Cells(3).Value = (CInt(bmax * xFactor - r * xFactor)).ToString

                        Else
                            ' A quantity that does not parse after removing commas clears the
                            ' cell.
                            UltraGrid1.Rows(n).Cells(3).Value = ""
                        End If
                    Catch ex As Exception

                    End Try
                Next
            End If
        Catch exm As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Does for the ask grid what DocalForBid does for the bid grid, with a fixed pink fill and the
    ''' quantity itself as the bar value.
    ''' </summary>
    Public Sub DocalForAsk()
        Try
            Dim xFactor As Integer = 1
            ' Uses the same scaling factor as the bid side, so both grids share one scale for the
            ' same VolumeSum.
            xFactor = Master.GetXFactorViaVolume(VolumeSum)
            If Not UltraGrid2.Rows Is Nothing Then
                For n = 0 To UltraGrid2.Rows.Count - 1
                    Try

                        Try
                            Dim ub As UltraProgressBar
                            ' As on the bid side, an existing editor is reused, which keeps one
                            ' bar per cell across calls.
                            If IsNothing(UltraGrid2.Rows(n).Cells(3).EditorComponent) Then
                                ub = New UltraProgressBar
                            Else

                                ub = UltraGrid2.Rows(n).Cells(3).EditorComponent

                            End If

                            ' The ask fill colour is fixed and theming is turned off, so the
                            ' colour is drawn as set instead of the OS theme.
                            ub.FillAppearance.BackColor = Color.FromArgb(255, 253, 181, 188)
                            ub.FillAppearance.ForeColor = System.Drawing.Color.Black
                            ub.FillAppearance.ThemedElementAlpha = Infragistics.Win.Alpha.Opaque
                            ub.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
                            ub.UseAppStyling = False
                            ub.Maximum = CInt(bmax * xFactor)
                            If GrpByOpt = 0 Then
                                If Val(UltraGrid2.Rows(n).Cells(2).Value) > 0 Then
                                    ub.Text = Format(UltraGrid2.Rows(n).Cells(1).Value, "#,0.###########") & " (" & UltraGrid2.Rows(n).Cells(2).Text & ")"
                                Else
                                    ub.Text = "--"
                                End If
                            Else
                                ub.Text = UltraGrid2.Rows(n).Cells(1).Text
                            End If
                            ub.Step = 1 * xFactor
                            ' Unlike the bid side, the value is the quantity times xFactor, for
                            ' example 300 × 2 = 600.
                            ub.Value = Val(UltraGrid2.Rows(n).Cells(1).Value) * xFactor

                            UltraGrid2.Rows(n).Cells(3).EditorComponent = ub
                            ub.PerformLayout()
                        Catch sd As Exception

                        End Try
                        Dim r As Double = 0
                        ' The column 1 value is parsed without removing commas first, unlike the
                        ' bid side.
                        If Double.TryParse(UltraGrid2.Rows(n).Cells(1).Value, r) Then
                            r = r * xFactor

                            ' Cell 3 holds the scaled quantity as text, matching the bar value set
                            ' above.
                            UltraGrid2.Rows(n).Cells(3).Value = r.ToString
                        Else
                            ' A non-numeric quantity clears the cell.
                            UltraGrid2.Rows(n).Cells(3).Value = ""
                        End If

                    Catch ex As Exception

                    End Try
                Next
            End If
        Catch exm As Exception

        End Try
    End Sub

End Class
