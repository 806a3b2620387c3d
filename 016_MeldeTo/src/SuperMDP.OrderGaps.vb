' Adds the user's own resting orders to the market-depth books as extra price levels, one method
' per side, each run on the grid's UI thread. Each method picks the current symbol's active or
' pending orders for the mapped user and sub-user. It groups them by price and sums their
' remaining quantity. Any price not already in the book gets a placeholder row carrying only that
' total, and then the book is re-sorted. Option Compare Text makes the status and type tests
' case-insensitive, and Option Strict Off allows the late-bound item.key0 and item.Total below.
Option Compare Text
Option Strict Off
Imports System.Windows

Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl


    Public Sub DogapBuySide()
        ' A call from another thread re-enters this method through Invoke, so the grid and BidDT
        ' are only touched on the control's own thread.
        If Me.UltraGrid1.InvokeRequired Then
            Me.UltraGrid1.Invoke(New Definitions.GeneralDelegate(AddressOf DogapBuySide))
        Else
            ' The lock on the grid keeps the scan of BidDT and the additions to it together as one
            ' step against other code that locks the same grid.
            SyncLock Me.UltraGrid1
                Me.UltraGrid1.SuspendLayout()
                Me.UltraGrid1.SuspendRowSynchronization()


                Try
                    ' An empty grid skips all work, but Exit Sub still passes through Finally, so
                    ' layout and row sync are resumed and the lock is released.
                    If Me.UltraGrid1.Rows.Count = 0 Then
                        Exit Sub
                    End If

                    'dogapr
                    Dim dogap1 As Object
                    ' When lang is not 0, the filter below uses the localized status and type
                    ' texts.
                    If Master.lang = 0 Then
                        ' Worked example: two buy orders at 10.5 with Remaining "100" and "50"
                        ' make one group, key0 10.5 and Total 150. Val turns Remaining text that
                        ' is not numeric into 0. Bids come out highest price first.
                        dogap1 = Master.myorder.Where(Function(items) items.Symbol = mysymbol And (items.Status = "Active" Or items.Status = "Pending") And items.Type = "Buy" And items.InvNum = Master.mappeduserid And items.SubUserID = Master.mappedsubid And IsNumeric(items.Price)).GroupBy(Function(items) items.Price, Function(items) items, Function(key0, a) New With {.key0 = key0, .Group = a}).OrderByDescending(Function(a) a.key0).Select(Function(a) New With {.key0 = a.key0, .Total = a.Group.Sum(Function(items) Val(items.Remaining))})
                    Else
                        dogap1 = Master.myorder.Where(Function(items) items.Symbol = mysymbol And (items.Status = "فعّال" Or items.Status = "قيد التنفيذ") And items.Type = "شراء" And items.InvNum = Master.mappeduserid And items.SubUserID = Master.mappedsubid And IsNumeric(items.Price)).GroupBy(Function(items) items.Price, Function(items) items, Function(key0, a) New With {.key0 = key0, .Group = a}).OrderByDescending(Function(a) a.key0).Select(Function(a) New With {.key0 = a.key0, .Total = a.Group.Sum(Function(items) Val(items.Remaining))})
                    End If


                    For Each item In dogap1
                        Try
                            Dim i As Integer
                            Dim found As Boolean = False

                            ' Every BidDT entry is checked, with no early exit, to see whether
                            ' this price already has a row.
                            For i = 0 To BidDT.Count - 1
                                If IsDBNull(item.key0) = False Then
                                    If BidDT(i).Bid = item.key0 Then
                                        found = True
                                    End If
                                End If
                            Next
                            If found = False Then
                                ' A level made only of the user's orders has no market quantity,
                                ' so QTY and Broker are 0 and Shares shows "--".
                                Dim ns As New MD
                                ns.Bid = item.key0
                                ns.QTY = 0
                                ns.Broker = 0
                                ns.Shares = "--"
                                ns.MyQTY = CStr(item.total)

                                BidDT.Add(ns)
                            End If
                        Catch ex As Exception
                            MsgBox(ex.ToString)
                        End Try
                    Next

                    ' Rows added here are appended at the end, so sorting places them at their
                    ' price position.
                    sortBid()


                Catch ex As Exception
                    Console.WriteLine(ex.ToString)
                Finally
                    ' These calls run even when the query throws or the grid has no rows.
                    Me.UltraGrid1.ResumeLayout()

                    Me.UltraGrid1.ResumeRowSynchronization()

                    Me.UltraGrid1.Update()
                End Try
            End SyncLock
        End If
    End Sub
    Public Sub DoGapSellSide()
        If Me.UltraGrid2.InvokeRequired Then
            ' Same thread marshalling as the buy side, for the offer grid.
            Me.UltraGrid2.Invoke(New Definitions.GeneralDelegate(AddressOf DoGapSellSide))
        Else
            SyncLock Me.UltraGrid2
                Me.UltraGrid2.SuspendLayout()
                Me.UltraGrid2.SuspendRowSynchronization()


                Try
                    If Me.UltraGrid2.Rows.Count = 0 Then
                        Exit Sub
                    End If

                    'dogapr
                    Dim dogap2 As Object
                    If Master.lang = 0 Then
                        ' Asks are grouped the same way but ordered lowest price first.
                        dogap2 = Master.myorder.Where(Function(items) items.Symbol = mysymbol And (items.Status = "Active" Or items.Status = "Pending") And items.Type = "Sell" And items.InvNum = Master.mappeduserid And items.SubUserID = Master.mappedsubid And IsNumeric(items.Price)).GroupBy(Function(items) items.Price, Function(items) items, Function(key0, a) New With {.key0 = key0, .Group = a}).OrderBy(Function(a) a.key0).Select(Function(a) New With {.key0 = a.key0, .Total = a.Group.Sum(Function(items) Val(items.Remaining))})
                    Else
                        dogap2 = Master.myorder.Where(Function(items) items.Symbol = mysymbol And (items.Status = "فعّال" Or items.Status = "قيد التنفيذ") And items.Type = "بيع" And items.InvNum = Master.mappeduserid And items.SubUserID = Master.mappedsubid And IsNumeric(items.Price)).GroupBy(Function(items) items.Price, Function(items) items, Function(key0, a) New With {.key0 = key0, .Group = a}).OrderBy(Function(a) a.key0).Select(Function(a) New With {.key0 = a.key0, .Total = a.Group.Sum(Function(items) Val(items.Remaining))})

                    End If


                    For Each item In dogap2
                        Try
                            Dim i As Integer
                            Dim found As Boolean = False

                            ' Existing prices are read from the first cell of each offer-grid row,
                            ' skipping null cells.
                            For i = 0 To Me.UltraGrid2.Rows.Count - 1
                                If Not IsDBNull(Me.UltraGrid2.Rows(i).Cells(0).Value) AndAlso Me.UltraGrid2.Rows(i).Cells(0).Value = item.key0 Then
                                    found = True
                                End If
                            Next
                            If found = False Then
                                ' The placeholder MO row has the same shape as the bid one, with
                                ' the price in Ask.
                                Dim ns As New MO
                                ns.Ask = item.key0
                                ns.QTY = 0
                                ns.Shares = "--"
                                ns.Broker = 0
                                ns.MyQTY = CStr(item.total)
                                OfferDT.Add(ns)
                            End If
                        Catch ex As Exception
                            Console.WriteLine(ex.ToString)
                        End Try
                    Next
                    ' New ask levels are put in price order.
                    sortAsk()

                Catch ex As Exception
                    Console.WriteLine(ex.ToString)
                Finally
                    Me.UltraGrid2.ResumeLayout()

                    Me.UltraGrid2.ResumeRowSynchronization()

                    Me.UltraGrid2.Update()
                End Try
            End SyncLock
        End If
    End Sub

End Class
