' Adds price levels to the user's buy and sell depth tables for their own live orders at prices
' the tables don't show yet. Each side runs on the UI thread under a lock on its grid. It filters
' the myorder list for the current symbol, user and sub-user, and groups those orders by price.
' Any missing price becomes a new row with zero market quantity. The side is then re-sorted
' through sortBid or sortAsk. Option Compare Text makes the string equality tests in these queries
' case-insensitive.
Option Compare Text
Imports CYBENIX.ModulusFE
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports CookComputing.XmlRpc
Imports System.ComponentModel
Namespace CYBENIX
Partial Public Class SuperMDP
    Inherits UserControl

#Region "Variables"
#End Region
#Region "My Order Table"
    Public Sub DogapBuySide()
        ' Calls from other threads are passed to the UI thread, which runs this same method again,
        ' and the calling thread returns.
        If UltraGrid1.InvokeRequired Then
            UltraGrid1.Invoke(New Definitions.GeneralDelegate(AddressOf DogapBuySide))
            Exit Sub
        End If
        SyncLock UltraGrid1
            UltraGrid1.SuspendLayout()
            UltraGrid1.SuspendRowSynchronization()

            Try

                ' This exit still runs the Finally block, so layout and row synchronization are
                ' resumed even when the grid is empty.
                If UltraGrid1.Rows.Count = 0 Then
                    Exit Sub
                End If

                Dim Result

                ' Lang = 0 matches the English status and type literals; any other value matches
                ' the alternative-language literals.
                If Lang = 0 Then

                    ' Groups by price with the highest bid first and sums Val(Remaining), where a
                    ' non-numeric Remaining counts as 0. For example, two buys at 10.5 with
                    ' Remaining "100" and "50" give key0 = 10.5 and Total = 150.
                    Result = From items In myorder Where ((items.Symbol = mysymbol) And (items.Status = "Active" Or items.Status = "Pending") And (items.Type = "Buy") And items.InvNum = mappedUserId And items.SubUserID = mappedsubId And IsNumeric(items.Price)) Group By key0 = items.Price Into Group Order By key0 Descending Select key0, Total = Group.Sum(Function(items) Val(items.Remaining))

                Else

                    Result = From items In myorder Where ((items.Symbol = mysymbol) And (items.Status = "فعّال" Or items.Status = "قيد التنفيذ") And (items.Type = "شراء") And items.InvNum = mappedUserId And items.SubUserID = mappedsubId And IsNumeric(items.Price)) Group By key0 = items.Price Into Group Order By key0 Descending Select key0, Total = Group.Sum(Function(items) Val(items.Remaining))

                End If


                For Each rows In Result
                    Try
                        Dim fSample As Boolean = False
                        ' Looks for an existing bid at this price by scanning the BidDT list.
                        For j As Integer = 0 To BidDT.Count - 1
                            If Not IsDBNull(rows.key0) Then
                                If BidDT(j).Bid = rows.key0 Then
                                    fSample = True
                                End If
                            End If

                        Next
                        If fSample = False Then
                            ' The added row carries only the user's own quantity in MyQTY, while
                            ' QTY, Broker and the "--" Shares mark that no market depth exists at
                            ' this price.
                            Dim dd4 As New MD
                            dd4.Bid = rows.key0
                            dd4.QTY = 0.0
                            dd4.Broker = 0
                            dd4.Shares = "--"
                            dd4.MyQTY = rows.total
                            BidDT.Add(dd4)
                        End If
                    Catch ex As Exception
                        ' A failure on one price level shows a message box and the loop goes on to
                        ' the next level.
                        MsgBox(ex.ToString)
                    End Try
                Next
                sortBid()
            Catch ex As Exception
                ' Failures outside the per-level loop are written to the console only.
                Console.WriteLine(ex.ToString)
            Finally
                UltraGrid1.ResumeLayout()
                UltraGrid1.ResumeRowSynchronization()
                ' Update repaints the grid straight away once layout is resumed.
                UltraGrid1.Update()
            End Try
        End SyncLock
    End Sub
    Public Sub DoGapSellSide()
        If UltraGrid2.InvokeRequired Then
            UltraGrid2.Invoke(New Definitions.GeneralDelegate(AddressOf DoGapSellSide))
            Exit Sub
        End If
        SyncLock UltraGrid2
            UltraGrid2.SuspendLayout()
            UltraGrid2.SuspendRowSynchronization()
            Try

                If UltraGrid2.Rows.Count = 0 Then
                    Exit Sub
                End If
                Dim Result
                If Lang = 0 Then
                    ' Asks are ordered by ascending price, so the lowest offer comes first.
                    Result = From items In myorder Where ((items.Symbol = mysymbol) And (items.Status = "Active" Or items.Status = "Pending") And (items.Type = "Sell") And items.InvNum = mappedUserId And items.SubUserID = mappedsubId And IsNumeric(items.Price)) Group By key0 = items.Price Into Group Order By key0 Select key0, Total = Group.Sum(Function(items) Val(items.Remaining))

                Else
                    Result = From items In myorder Where ((items.Symbol = mysymbol) And (items.Status = "فعّال" Or items.Status = "قيد التنفيذ") And (items.Type = "بيع") And items.InvNum = mappedUserId And items.SubUserID = mappedsubId And IsNumeric(items.Price)) Group By key0 = items.Price Into Group Order By key0 Select key0, Total = Group.Sum(Function(items) Val(items.Remaining))

                End If


                For Each rows In Result
                    Try
                        Dim fSample As Boolean = False
                        ' Unlike the buy side, the check for an existing price reads column 0 of
                        ' the grid rows rather than the OfferDT list.
                        For j As Integer = 0 To UltraGrid2.Rows.Count - 1
                            With UltraGrid2.Rows(j)
                                If Not IsDBNull(.Cells(0).Value) AndAlso .Cells(0).Value = rows.key0 Then
                                    fSample = True
                                End If
                            End With
                        Next
                        If fSample = False Then
                            Dim dd4 As New MO
                            dd4.Ask = rows.key0
                            dd4.QTY = 0.0
                            dd4.Shares = "--"
                            dd4.Broker = 0
                            dd4.MyQTY = rows.total
                            OfferDT.Add(dd4)
                        End If
                    Catch ex As Exception

                    End Try
                Next
                sortAsk()
            Catch ex As Exception

            Finally
                UltraGrid2.ResumeLayout()
                UltraGrid2.ResumeRowSynchronization()
                UltraGrid2.Update()
            End Try
        End SyncLock
    End Sub
#End Region


End Class
End Namespace
