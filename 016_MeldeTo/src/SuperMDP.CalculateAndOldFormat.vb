' Rolls bid and offer quantities up into running maxima and a total volume. It also holds an older
' routine that brings BidDT and OfferDT in line with the snapshots BidDT2 and OfferDT2.
' CompareAndFormat_Old trims, adds and removes rows by price, then walks the rows by index to copy
' prices, quantities, shares and brokers, formatting the cells at the same row index in UltraGrid1
' and UltraGrid2. It ends by calling Calculate and forcing UltraCalcManager1 to recalculate, so
' the totals are rebuilt from the merged lists. Option Compare Text makes the string tests here,
' such as the broker and MyQTY checks, case-insensitive.
Option Compare Text
Imports Dart.Sockets
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports ZalriVio

Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

#Region "Variables"
#Disable Warning IDE0044 ' Add readonly modifier
#Enable Warning IDE0044 ' Add readonly modifier

#End Region

#Region "Get Total QTY"


    ''' <summary>
    ''' Sets isWorking for the duration, then recomputes bmax, amax and VolumeSum from scratch.
    ''' Quantities are parsed with Val after stripping commas, so text such as "1,200" counts as
    ''' 1200 and text that does not start with digits counts as 0.
    ''' </summary>
    Public Sub Calculate()
        isWorking = True
        Dim r As Integer
        Dim a As Double
        Dim b As Double
        ' Reset before the scans so repeated calls never carry totals over from earlier runs.
        bmax = 0
        amax = 0
        VolumeSum = 0
        Try

            ' EmptyBidFlag and EmptyOfferFlag record whether each side had rows; an empty side
            ' skips its loop and leaves its maximum at zero.
            If BidDT.Count = 0 Then
                EmptyBidFlag = True
            Else


                EmptyBidFlag = False
                For r = 0 To BidDT.Count - 1

                    bmax = Math.Max(bmax, Val(BidDT(r).QTY.ToString.Replace(",", "")))
                    VolumeSum += Val(BidDT(r).QTY.ToString.Replace(",", ""))

                Next

            End If

            a = 0
            b = 0
            If OfferDT.Count = 0 Then

                EmptyOfferFlag = True

            Else

                EmptyOfferFlag = False
                For r = 0 To OfferDT.Count - 1

                    ' Offer rows whose broker is "--" are left out of both amax and VolumeSum; bid
                    ' rows have no such filter.
                    If OfferDT(r).Broker = "--" Then

                        Continue For

                    Else
                        amax = Math.Max(amax, Val(OfferDT(r).QTY.ToString.Replace(",", "")))
                        VolumeSum += Val(OfferDT(r).QTY.ToString.Replace(",", ""))

                    End If

                Next

            End If
        Catch ex As Exception

        End Try


        ' Any exception in the scans is swallowed, so this tail still runs with whatever partial
        ' totals were reached. Example: bids "1,200" and "800" and offers "1,500" plus a "--" row
        ' of 5000 give bmax 1200, amax 1500 and VolumeSum 3500, then bmax becomes 1500.
        bmax = Math.Max(bmax, amax)
        ' DocalForAsk and DocalForBid run only after bmax holds the larger of the two sides'
        ' maxima.
        DocalForAsk()
        DocalForBid()
        isWorking = False

    End Sub

#End Region
#Region "End All"
    ''' <summary>
    ''' Closes Tcp1 and resets GrpByOpt to 1, the value under which CompareAndFormat_Old keeps rows
    ''' that have a MyQTY value.
    ''' </summary>
    Public Sub disableALL()
        Tcp1.Close()

#Disable Warning BC42016 ' Conversion from 'Object' to 'Integer'.
        GrpByOpt = 1
#Enable Warning BC42016 ' Conversion from 'Object' to 'Integer'.

    End Sub

#End Region
#Region "Old"
    ''' <summary>
    ''' Merges each snapshot into its list in three steps: when GrpByOpt is not 1, drop rows with a
    ''' MyQTY value; add snapshot prices that are missing; remove prices the snapshot no longer has.
    ''' It then pairs rows by index to copy values and format grid cells.
    ''' </summary>
    Private Sub CompareAndFormat_Old()
        Dim r As Integer

        Try
            Try
                If BidDT.Count = 0 And OfferDT.Count = 0 Then

                Else
                    Try

                    Catch ex As Exception

                    End Try

                End If

            Catch ex As Exception

            End Try

            ' Formula calculation and notifications stay suspended while the lists change; the
            ' Finally below resumes them and forces a full recalculation.
            UltraCalcManager1.SuspendCalc()

            UltraCalcManager1.SuspendNotificationProcessing()
            Try

            Catch ex As Exception

            End Try
            ' Under the BidDT lock, rows with a non-empty MyQTY are removed when GrpByOpt is not
            ' 1. The query is materialised with ToList first, so BidDT is not changed while it is
            ' being enumerated.
            SyncLock BidDT
                Try
                    If GrpByOpt <> 1 Then
#Disable Warning BC42016 ' Conversion from 'Object' to 'Integer'.
                        Dim data = (From x In BidDT
                                    Where Not x.MyQTY = ""
                                    ).ToList


#Enable Warning BC42016 ' Conversion from 'Object' to 'Integer'.
                        For Each rowss In data
                            Try
                                If BidDT.Contains(rowss) Then
                                    BidDT.Remove(rowss)

                                End If
                            Catch ex As Exception

                            End Try
                        Next
                    End If

                Catch ex As Exception

                End Try
            End SyncLock


            ' Both branches add each BidDT2 row whose Bid price has no match in BidDT, as a new MD
            ' copying Bid, QTY and Shares. Matching is by price only, so a row already present
            ' keeps its own values until the positional pass.
            If GrpByOpt <> 1 Then

                Try
                    For Each rowss In BidDT2
                        Dim flag As Boolean = False
                        For Each item In (From itemx In BidDT
                                          Where itemx.Bid = rowss.Bid).Select(Function(itemx) itemx)
                            flag = True
                        Next
                        If Not flag Then
                            Dim row As New MD
                            row.Bid = rowss.Bid
                            row.QTY = rowss.QTY
                            row.Shares = rowss.Shares
                            BidDT.Add(row)
                        End If

                    Next
                Catch ex As Exception

                End Try

            Else

                Try
                    For Each rowss In BidDT2
                        Dim flag As Boolean = False
                        For Each item In (From itemx In BidDT
                                          Where itemx.Bid = rowss.Bid).Select(Function(itemx) itemx)
                            flag = True
                        Next
                        If Not flag Then
                            Dim row As New MD
                            row.Bid = rowss.Bid
                            row.QTY = rowss.QTY
                            row.Shares = rowss.Shares
                            BidDT.Add(row)

                        End If
                    Next
                Catch ex As Exception

                End Try
            End If

            ' Removes every BidDT row whose Bid price is absent from BidDT2. Afterwards both lists
            ' hold the same set of prices, though newly added rows sit at the end of BidDT.
            Try
                Dim data = From itemss In BidDT
                           Where Not (From itemk In BidDT2 Select itemk.Bid).Contains(itemss.Bid)
                           Select itemss

                Dim ms = data.ToList

                For Each rows In ms
                    If BidDT.Contains(rows) Then
                        BidDT.Remove(rows)

                    End If
                Next

            Catch ex As Exception


            End Try


            Try
                ' Pairs rows by index r, not by price, over BidDT2's count. An index past the end
                ' of BidDT or the grid throws and is caught for that row alone, so later rows are
                ' still processed.
                For r = 0 To BidDT2.Count - 1
                    Try


                        ' A missing row jumps to ne2 and skips the rest of this row; a DBNull
                        ' price is treated as 0 before comparing.
                        If IsNothing(BidDT(r)) Then GoTo ne2
                        If IsDBNull(BidDT(r).Bid) Then
                            BidDT(r).Bid = 0
                        End If
                        ' A price rise paints cell 0 pink and a fall paints it light green, both
                        ' bold. For example, 10.5 in BidDT against 10.6 in BidDT2 stores 10.6 and
                        ' turns the cell pink. Equal prices leave the cell's appearance as it was.
                        If BidDT(r).Bid < BidDT2(r).Bid Then
                            BidDT(r).Bid = BidDT2(r).Bid
                            UltraGrid1.Rows(r).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                            UltraGrid1.Rows(r).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)

                            UltraGrid1.Rows(r).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True

                        ElseIf BidDT(r).Bid > BidDT2(r).Bid Then
                            BidDT(r).Bid = BidDT2(r).Bid
                            UltraGrid1.Rows(r).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                            UltraGrid1.Rows(r).Cells(0).Appearance.BackColor = Color.LightGreen

                            UltraGrid1.Rows(r).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If

                        Try
                            ' A bid of 99999 gets the "MKT" editor from EditorCache; any other bid
                            ' uses the editor for BidAskFormatString.
                            If Val(BidDT(r).Bid) = 99999 Then

                                Dim r3 = "MKT"
                                UltraGrid1.Rows(r).Cells(0).Editor = EditorCache.GetEditor(r3)
                            Else
                                Dim FormatString = BidAskFormatString

                                Dim New_Editor As EmbeddableEditorBase = EditorCache.GetEditor(FormatString)
                                UltraGrid1.Rows(r).Cells(0).Editor = New_Editor
                            End If
                        Catch ex As Exception

                        End Try


                        ' A quantity change in either direction copies QTY and Shares and bolds
                        ' cell 3. The broker is copied for every row that reaches this point.
                        If BidDT(r).QTY < BidDT2(r).QTY Then
                            BidDT(r).QTY = BidDT2(r).QTY
                            BidDT(r).Shares = BidDT2(r).Shares
                            UltraGrid1.Rows(r).Cells(3).Appearance.FontData.Bold = DefaultableBoolean.True
                        ElseIf BidDT(r).QTY > BidDT2(r).QTY Then
                            BidDT(r).QTY = BidDT2(r).QTY
                            BidDT(r).Shares = BidDT2(r).Shares
                            UltraGrid1.Rows(r).Cells(3).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If
                        BidDT(r).Broker = BidDT2(r).Broker
ne2:
                    Catch ex As Exception

                    End Try
                Next
                ' The offer side repeats the trim, add and remove steps under the OfferDT lock,
                ' with Ask as the price key.
                Try
                    SyncLock OfferDT
                        Try

                            If GrpByOpt <> 1 Then
#Disable Warning BC42016 ' Conversion from 'Object' to 'Integer'.
                                Dim data = (From x In OfferDT
                                            Where Not x.MyQTY = ""
                                            ).ToList

#Enable Warning BC42016 ' Conversion from 'Object' to 'Integer'.
                                For Each rowss In data
                                    Try
                                        If OfferDT.Contains(rowss) Then
                                            OfferDT.Remove(rowss)

                                        End If
                                    Catch ex As Exception

                                    End Try
                                Next
                            End If

                        Catch ex As Exception

                        End Try
                    End SyncLock
                    ' Unlike the bid side, the OfferDT2 row object itself is added to OfferDT
                    ' rather than a new MD copy.
                    Try
                        If GrpByOpt <> 1 Then
                            For Each rowss In OfferDT2
                                Dim flag As Boolean = False
                                For Each item In (From itemx In OfferDT
                                                  Where itemx.Ask = rowss.Ask).Select(Function(itemx) itemx)
                                    flag = True
                                Next
                                If Not flag Then
                                    OfferDT.Add(rowss)

                                End If

                            Next

                        Else

                            For Each rowss In OfferDT2
                                Dim flag As Boolean = False
                                For Each item In (From itemx In OfferDT
                                                  Where itemx.Ask = rowss.Ask).Select(Function(itemx) itemx)
                                    flag = True
                                Next
                                If Not flag Then

                                    OfferDT.Add(rowss)

                                End If
                            Next
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        Dim data = From itemss In OfferDT
                                   Where Not (From itemk In OfferDT2 Select itemk.Ask).Contains(itemss.Ask)
                                   Select itemss

                        Dim ms = data.ToList

                        For Each rows In ms
                            If OfferDT.Contains(rows) Then
                                OfferDT.Remove(rows)
                            End If
                        Next

                    Catch ex As Exception

                    End Try
                Catch ex As Exception

                End Try
                ' Positional pass for offers, mirroring the bid pass on UltraGrid2.
                For r = 0 To OfferDT2.Count - 1
                    Try


                        If IsNothing(OfferDT(r)) Then GoTo ne
                        If IsDBNull(OfferDT(r).Ask) Then
                            OfferDT(r).Ask = 0
                        End If

                        If OfferDT(r).Ask < OfferDT2(r).Ask Then
                            OfferDT(r).Ask = OfferDT2(r).Ask
                            UltraGrid2.Rows(r).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                            UltraGrid2.Rows(r).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)

                            UltraGrid2.Rows(r).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                        ElseIf OfferDT(r).Ask > OfferDT2(r).Ask Then
                            OfferDT(r).Ask = OfferDT2(r).Ask
                            UltraGrid2.Rows(r).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                            UltraGrid2.Rows(r).Cells(0).Appearance.BackColor = Color.LightGreen

                            UltraGrid2.Rows(r).Cells(0).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If
                        Try
                            ' Here a negative ask, rather than 99999, selects the "MKT" editor.
                            If Val(OfferDT(r).Ask) < 0 Then

                                Dim r3 = "MKT"
                                UltraGrid2.Rows(r).Cells(0).Editor = EditorCache.GetEditor(r3)
                            Else
                                Dim FormatString = BidAskFormatString

                                Dim New_Editor As EmbeddableEditorBase = EditorCache.GetEditor(FormatString)
                                UltraGrid2.Rows(r).Cells(0).Editor = New_Editor
                            End If
                        Catch ex As Exception

                        End Try

                        ' On a quantity rise, cell 3 gets an UltraProgressBar editor component,
                        ' created the first time and reused after that, and its text shows the new
                        ' Shares value. A fall only copies the values and bolds the cell.
                        If OfferDT(r).QTY < OfferDT2(r).QTY Then
                            OfferDT(r).QTY = OfferDT2(r).QTY
                            OfferDT(r).Shares = OfferDT2(r).Shares
                            Dim testPr As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
                            If IsNothing(UltraGrid2.Rows(r).Cells(3).EditorComponent) Then
                                testPr = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
                                UltraGrid2.Rows(r).Cells(3).EditorComponent = testPr
                            Else
                                testPr = UltraGrid2.Rows(r).Cells(3).EditorComponent
                            End If


                            testPr.Text = OfferDT2(r).Shares
                            UltraGrid2.Rows(r).Cells(3).Appearance.FontData.Bold = DefaultableBoolean.True
                        ElseIf OfferDT(r).QTY > OfferDT2(r).QTY Then
                            OfferDT(r).QTY = OfferDT2(r).QTY
                            OfferDT(r).Shares = OfferDT2(r).Shares

                            UltraGrid2.Rows(r).Cells(3).Appearance.FontData.Bold = DefaultableBoolean.True
                        End If
                        OfferDT(r).Broker = OfferDT2(r).Broker
ne:
                    Catch ex As Exception
                        ' Any failure on an offer row calls Initlize2 with the current symbol and
                        ' ticker id, and the loop then moves on to the next row.
                        Initlize2(SelectedSymbol, SelectedTickerId)

                    End Try
                Next
            Catch ex As Exception

            Finally
                ' Totals are recomputed on the merged lists before the calc manager resumes.
                ' Deferred calculation is turned off and all formulas are marked dirty, so ReCalc
                ' evaluates every formula.
                Calculate()
                UltraCalcManager1.ResumeCalc()

                UltraCalcManager1.ResumeNotificationProcessing(True)
                UltraCalcManager1.DeferredCalculationsEnabled = False
                UltraCalcManager1.DirtyAllFormulas()
                UltraCalcManager1.ReCalc()
            End Try
        Catch ex As Exception
        Finally
            ' Row synchronisation for both grids is resumed whether or not anything above failed.
            UltraGrid1.ResumeRowSynchronization()
            UltraGrid2.ResumeRowSynchronization()


        End Try
    End Sub


#End Region

End Class
