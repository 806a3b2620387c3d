' Reconciles the bid and offer lists behind the two grids (BidDT, OfferDT) with freshly received
' snapshots (BidDT2, OfferDT2) and marks changed price and quantity cells in UltraGrid1 and
' UltraGrid2. CompareAndFormat first opens or closes the Winsock1 stream depending on whether the
' lists are empty. It then prunes, merges and deletes entries, copies values row by row, and
' finally recalculates. The colours it sets persist until ResetCells clears every cell's
' appearance, and ColorGrid stripes UltraGrid1's rows. A Winsock error waits a second and
' reinitializes. Option Compare Text makes string comparisons here, such as MyQTY <> "",
' case-insensitive.
Option Compare Text

Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports ZalriVio

Imports System.Threading
Imports System.Linq
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinProgressBar
Imports System.ComponentModel

Namespace CYBENIX
Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl



    ''' <summary>
    ''' Expects BidDT2 and OfferDT2 to hold the latest snapshot. Bids and offers follow the same
    ''' steps: prune, add missing levels, drop levels absent from the snapshot, then overwrite by
    ''' index and highlight. Almost every step sits in its own Try, so one failing step does not
    ''' stop the later ones.
    ''' </summary>
    Private Sub CompareAndFormat()
        Try
            Try
                ' With both displayed lists empty the stream is torn down and the port is zeroed.
                ' Otherwise the port is restored from oldStreamPort before reconnecting.
                If (BidDT.Count = 0 And OfferDT.Count = 0) Then
                    isStream = False
                    StreamPort = 0
                    Winsock1.Close()
                Else
                    ' Only BidDT and BidDT2 counts are tested, and both must exceed one, so a book
                    ' with a single bid level does not trigger a reconnect.
                    If (BidDT.Count > 1 Or BidDT2.Count > 1) Then
                        StreamPort = oldStreamPort
                        Winsock1.Connect(StreamServer, StreamPort)
                    End If

                End If
            Catch ex As Exception

            End Try



            ' Calculation and notifications stay suspended while many list entries change, so
            ' formulas are not re-evaluated per edit. The Finally near the end resumes them.
            UltraCalcManager1.SuspendCalc()
            UltraCalcManager1.SuspendNotificationProcessing()
            Dim i As Integer

            Try



            Catch ex As Exception

            End Try

            ' Only this pruning runs under the lock on BidDT; the merge, delete and copy steps
            ' below change BidDT outside it.
            SyncLock BidDT

                Try

                    If (GrpByOpt <> 1) Then
                        ' ToList takes a snapshot first, so removing from BidDT does not alter the
                        ' collection being enumerated.
                        Dim CheckDeleteBid = BidDT.Where(Function(x) x.MyQTY <> "").ToList

                        For Each itemx In CheckDeleteBid
                            Try

                                If (BidDT.Contains(itemx)) Then
                                    BidDT.Remove(itemx)
                                End If

                            Catch ex As Exception

                            End Try
                        Next
                    End If

                Catch ex As Exception

                End Try

            End SyncLock

            ' The match key depends on GrpByOpt: bid price normally, quantity when GrpByOpt is 1.
            If (GrpByOpt <> 1) Then

                Try

                    For Each itembid2 As MD In BidDT2

                        Dim Found As Boolean = False

                        Dim testbid = From itemx As MD In BidDT _
                                      Where itemx.Bid = itembid2.Bid _
                                      Select itemx

                        ' The loop only records whether any entry matched; how many matched does
                        ' not matter.
                        For Each itemx As MD In testbid
                            Found = True
                        Next


                        If (Not Found) Then
                            ' Only Bid, QTY and Shares are copied here; Broker is filled by the
                            ' index-based copy below.
                            Dim MyNewMD As New MD
                            MyNewMD.Bid = itembid2.Bid
                            MyNewMD.QTY = itembid2.QTY
                            MyNewMD.Shares = itembid2.Shares
                            BidDT.Add(MyNewMD)
                        End If

                    Next

                Catch ex As Exception

                End Try



            Else
                Try

                    For Each itembid2 As MD In BidDT2

                        Dim Found As Boolean = False

                        Dim testbid = From itemx As MD In BidDT _
                                      Where itemx.QTY = itembid2.QTY _
                                      Select itemx

                        For Each itemx As MD In testbid
                            Found = True
                        Next


                        If (Not Found) Then
                            Dim MyNewMD As New MD
                            MyNewMD.Bid = itembid2.Bid
                            MyNewMD.Qty = itembid2.Qty
                            MyNewMD.Shares = itembid2.Shares
                            BidDT.Add(MyNewMD)
                        End If

                    Next

                Catch ex As Exception

                End Try

            End If


            Try

                ' Deletion always matches on Bid, even when the merge above matched on QTY.
                ' Example: BidDT bids {10.5, 10.4} and BidDT2 {10.5, 10.3}; the merge appends
                ' 10.3, this step removes 10.4, leaving {10.5, 10.3}.
                Dim DeleteEs = From itemss As MD In BidDT _
                                Where BidDT2.Select(Function(k) k.Bid).Contains(itemss.Bid) = False _
                                Select itemss

                For Each itemE In DeleteEs.ToList()
                    If BidDT.Contains(itemE) Then
                        BidDT.Remove(itemE)
                    End If
                Next
            Catch ex As Exception

            End Try

            Try


                ' Rows are paired by index, not by price. If BidDT or UltraGrid1 has fewer rows
                ' than BidDT2, the indexing throws and that row is skipped by the empty Catch.
                For i = 0 To BidDT2.Count - 1
                    Try


                        If IsDBNull(BidDT(i).Bid) Then
                            BidDT(i).Bid = 0
                        End If

                        ' A rise in the row's price colours cell 0 pink and a fall colours it
                        ' light green; an unchanged price leaves the earlier formatting. Example:
                        ' 10.5 becoming 10.6 turns pink.
                        If BidDT(i).Bid < BidDT2(i).Bid Then
                            BidDT(i).Bid = BidDT2(i).Bid
                            UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = 1
                            UltraGrid1.Rows(i).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                            UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = 1
                        ElseIf BidDT(i).Bid > BidDT2(i).Bid Then
                            BidDT(i).Bid = BidDT2(i).Bid
                            UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = 1
                            UltraGrid1.Rows(i).Cells(0).Appearance.BackColor = Color.LightGreen
                            UltraGrid1.Rows(i).Cells(0).Appearance.FontData.Bold = 1
                        End If

                        ' QTY and Shares are overwritten together, and the result is shown on cell
                        ' 3 with a black border.
                        If (BidDT(i).QTY < BidDT2(i).QTY) Then
                            BidDT(i).QTY = BidDT2(i).QTY
                            BidDT(i).Shares = BidDT2(i).Shares
                            UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = 1
                            UltraGrid1.Rows(i).Cells(3).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                            UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = 1
                            UltraGrid1.Rows(i).Cells(3).Appearance.BorderColor = Color.Black
                        ElseIf (BidDT(i).QTY > BidDT2(i).QTY) Then
                            BidDT(i).QTY = BidDT2(i).QTY
                            BidDT(i).Shares = BidDT2(i).Shares
                            UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = 1
                            UltraGrid1.Rows(i).Cells(3).Appearance.BackColor = Color.LightGreen
                            UltraGrid1.Rows(i).Cells(3).Appearance.FontData.Bold = 1
                            UltraGrid1.Rows(i).Cells(3).Appearance.BorderColor = Color.Black


                        End If

                        ' Broker is copied on every row, whether or not price or quantity changed.
                        BidDT(i).Broker = BidDT2(i).Broker

                    Catch ex As Exception

                    End Try

                Next

                Try

                    ' The offer side repeats the bid steps on OfferDT and OfferDT2, keyed on Ask
                    ' instead of Bid.
                    SyncLock OfferDT

                        Try

                            If (GrpByOpt <> 1) Then
                                Dim CheckDeleteOffer = OfferDT.Where(Function(x) x.MyQTY <> "").ToList

                                For Each itemx In CheckDeleteOffer
                                    Try

                                        If (OfferDT.Contains(itemx)) Then
                                            OfferDT.Remove(itemx)
                                        End If

                                    Catch ex As Exception

                                    End Try
                                Next
                            End If

                        Catch ex As Exception

                        End Try

                    End SyncLock

                    Try

                        If (GrpByOpt <> 1) Then
                            For Each itemoffer2 As MO In OfferDT2

                                Dim Found As Boolean = False

                                Dim testbid = From itemx As MO In OfferDT _
                                              Where itemx.Ask = itemoffer2.Ask _
                                              Select itemx

                                For Each itemx As MO In testbid
                                    Found = True
                                Next


                                If (Not Found) Then
                                    ' Adds the OfferDT2 item itself instead of building a new
                                    ' entry as the bid side does.
                                    OfferDT.Add(itemoffer2)
                                End If

                            Next

                        Else
                            For Each itemoffer2 As MO In OfferDT2

                                Dim Found As Boolean = False

                                Dim testbid = From itemx As MO In OfferDT _
                                             Where itemx.Qty = itemoffer2.Qty _
                                             Select itemx

                                For Each itemx As MO In testbid
                                    Found = True
                                Next


                                If (Not Found) Then
                                    OfferDT.Add(itemoffer2)
                                End If

                            Next
                        End If

                    Catch ex As Exception

                    End Try

                    Try

                        ' As with bids, removal matches on Ask regardless of GrpByOpt.
                        Dim DeleteEs = From itemss As MO In OfferDT _
                                       Where OfferDT2.Select(Function(k) k.Ask).Contains(itemss.Ask) = False _
                                       Select itemss

                        For Each itemE In DeleteEs.ToList
                            If OfferDT.Contains(itemE) Then
                                OfferDT.Remove(itemE)
                            End If

                        Next


                    Catch ex As Exception

                    End Try

                Catch ex As Exception

                End Try


                ' A rise in Ask colours cell 0 pink and a fall colours it light green, matching
                ' the bid colours.
                For i = 0 To OfferDT2.Count - 1
                    Try

                        If IsDBNull(OfferDT(i).Ask) Then
                            OfferDT(i).Ask = 0
                        End If

                        If OfferDT(i).Ask < OfferDT2(i).Ask Then
                            OfferDT(i).Ask = OfferDT2(i).Ask
                            UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = 1
                            UltraGrid2.Rows(i).Cells(0).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                            UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = 1
                        ElseIf OfferDT(i).Ask > OfferDT2(i).Ask Then
                            OfferDT(i).Ask = OfferDT2(i).Ask
                            UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = 1
                            UltraGrid2.Rows(i).Cells(0).Appearance.BackColor = Color.LightGreen
                            UltraGrid2.Rows(i).Cells(0).Appearance.FontData.Bold = 1
                        End If

                        If OfferDT(i).QTY < OfferDT2(i).QTY Then
                            OfferDT(i).QTY = OfferDT2(i).QTY
                            OfferDT(i).Shares = OfferDT2(i).Shares


                            Dim elemBID As UltraProgressBar

                            ' Uses the cell's existing editor component, or a new UltraProgressBar
                            ' if there is none, and writes the snapshot's Shares into its Text.
                            If IsNothing(UltraGrid2.Rows(i).Cells(3).EditorComponent) Then
                                elemBID = New UltraProgressBar
                            Else
                                elemBID = UltraGrid2.Rows(i).Cells(3).EditorComponent
                            End If

                            elemBID.Text = OfferDT2(i).Shares


                            UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = 1
                            UltraGrid2.Rows(i).Cells(3).Appearance.BackColor = Color.FromArgb(255, 192, 192)
                            UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = 1
                            UltraGrid2.Rows(i).Cells(3).Appearance.BorderColor = Color.Black
                        ElseIf OfferDT(i).QTY > OfferDT2(i).QTY Then
                            OfferDT(i).QTY = OfferDT2(i).QTY
                            OfferDT(i).Shares = OfferDT2(i).Shares
                            UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = 1
                            UltraGrid2.Rows(i).Cells(3).Appearance.BackColor = Color.LightGreen
                            UltraGrid2.Rows(i).Cells(3).Appearance.FontData.Bold = 1
                            UltraGrid2.Rows(i).Cells(3).Appearance.BorderColor = Color.Black
                        End If

                        OfferDT(i).Broker = OfferDT2(i).Broker
                    Catch ex As Exception
                        ' Unlike the bid loop, a failing offer row reinitializes with
                        ' SelectedSymbol and SelectedTickerId. This runs once for each row that
                        ' fails.
                        Initlize2(SelectedSymbol, SelectedTickerId)
                    End Try
                Next
            Catch ex As Exception

            Finally
                ' Placed in Finally, so recalculation and resumed notifications happen even when a
                ' comparison step throws.
                Calculate()
                UltraCalcManager1.ResumeCalc()
                UltraCalcManager1.ResumeNotificationProcessing(True)
            End Try

        Catch ex As Exception
            ' Reached only if an exception escapes the inner blocks.
            UltraGrid1.ResumeRowSynchronization()
            UltraGrid2.ResumeRowSynchronization()
        End Try

    End Sub

    ''' <summary>
    ''' Returns its argument unchanged. With no As clause the return type is Object.
    ''' </summary>
    Public Function StripCommas(str As String)
        Return str
    End Function

    Private Sub ColorGrid()
        Dim i As Integer
        For i = 0 To UltraGrid1.Rows.Count - 1
            ' Even indexes (0, 2, 4) get Gainsboro and odd ones white; only UltraGrid1 is striped.
            If i Mod 2 = 0 Then
                UltraGrid1.Rows(i).Appearance.BackColor = Color.Gainsboro

            Else
                UltraGrid1.Rows(i).Appearance.BackColor = Color.White

            End If
        Next
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

    End Sub

    Private Sub ResetCells()
        Dim i As Integer

        For i = 0 To UltraGrid1.Rows.Count - 1
            ' Clears the bold, colour and border settings that CompareAndFormat puts on cells 0 to
            ' 3, in every row of both grids.
            UltraGrid1.Rows(i).Cells(0).Appearance.Reset()

            UltraGrid1.Rows(i).Cells(1).Appearance.Reset()
            UltraGrid1.Rows(i).Cells(2).Appearance.Reset()
            UltraGrid1.Rows(i).Cells(3).Appearance.Reset()
        Next

        For i = 0 To UltraGrid2.Rows.Count - 1
            UltraGrid2.Rows(i).Cells(0).Appearance.Reset()

            UltraGrid2.Rows(i).Cells(1).Appearance.Reset()
            UltraGrid2.Rows(i).Cells(2).Appearance.Reset()
            UltraGrid2.Rows(i).Cells(3).Appearance.Reset()
        Next

        ' Recalculates after the reset so computed values reflect the current lists.
        Calculate()
    End Sub

    Private Sub Winsock1_Error(sender As Object, e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent)

        ' Blocks the thread raising the event for one second before reinitializing with mysym and
        ' myid.
        Thread.Sleep(1000)

        Initlize(mysym, myid)

    End Sub

    Public Sub DisconnectMe()
        Try
            ' Any error from Close, such as on an already closed socket, is swallowed.
            Winsock1.Close()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub MDP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If StreamServer.ToUpper <> "Localhost".ToUpper Or StreamServer <> "127.0.0.1" Then

            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
End Namespace
