' Turns clicks on the Up, Down and Cancel buttons in the ask grid into order-modify dialogs, keeps
' the bid and ask binding lists sorted by price, and adds the user's own buy price levels to the
' secondary bid list. The grid handler reads a row index and an order stamp from the clicked
' button's Tag and picks a neighbouring or same row's price. It passes that price to
' frmModifyAllOrders. DogapBuySide2 adds the missing levels to BidDT2 and then calls sortBid2.
' Option Compare Text makes every string comparison here, such as the status and type filters,
' case-insensitive.
Option Compare Text
Imports System.Text.RegularExpressions
Imports Infragistics.Win.UltraWinGrid
Imports Newtonsoft.Json
Imports ZalriVio
Imports CYBENIX.Master
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Shared
Imports CYBENIX.SuperMDP
Imports System.Runtime.InteropServices

Namespace CYBENIX
    Partial Public Class SuperMDP
        Inherits System.Windows.Forms.UserControl

        Private Sub UltraGrid2_MouseClick(sender As Object, e As MouseEventArgs) Handles UltraGrid2.MouseClick
            Try
                Dim objPoint As Point
                objPoint = New System.Drawing.Point(e.X, e.Y)

                Dim obj As UIElement
                ' Hit-tests the click point against the grid's UI elements. If the click is not on
                ' an editor button, btn stays Nothing, and the empty Catch swallows the exception
                ' raised when btn.Key is read.
                obj = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(objPoint)

                Dim btn As Infragistics.Win.UltraWinEditors.EditorButton
                btn = CType(obj.GetContext(GetType(Infragistics.Win.UltraWinEditors.EditorButton)), Infragistics.Win.UltraWinEditors.EditorButton)
                Select Case btn.Key
                    Case "Up"
                        ' The Tag is read as "index@stamp". For example, "3@x1" makes Up take its
                        ' price from row 2 and Down from row 4. Reading past either end of the
                        ' grid throws, and that exception is discarded silently.
                        Dim myarray = btn.Tag.ToString.Split("@")
                        Dim index_str = myarray(0)
                        Dim mystamp = myarray(1)
                        Dim index = CInt(index_str) - 1
                        Dim price As String = CStr(UltraGrid2.Rows(index).Cells(0).Value)
                        CallModifyOrder(price, mystamp)
                    Case "Down"
                        Dim myarray = btn.Tag.ToString.Split("@")
                        Dim index_str = myarray(0)
                        Dim mystamp = myarray(1)
                        Dim index = CInt(index_str) + 1
                        Dim price As String = CStr(UltraGrid2.Rows(index).Cells(0).Value)
                        CallModifyOrder(price, mystamp)
                    Case "Cancel"
                        Dim myarray = btn.Tag.ToString.Split("@")
                        Dim index_str = myarray(0)
                        Dim mystamp = myarray(1)
                        Dim index = CInt(index_str)
                        Dim price As String = CStr(UltraGrid2.Rows(index).Cells(0).Value)
                        ' Mode 2 gets only the clicked row's own price and no bid or ask tables,
                        ' unlike the mode 1 path in CallModifyOrder.
                        Dim F As New frmModifyAllOrders(2)
                        F.TopMost = True
                        F.myaccount = myaccount
                        F.myorders = mystamp
                        F.mynprice = price
                        F.ShowDialog()
                End Select
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Opens the modify dialog in mode 1 with the target price and the order stamps. It also
        ''' passes both live tables, with their current row counts as the starting price indexes.
        ''' Errors are shown in a message box rather than ignored.
        ''' </summary>
        Public Sub CallModifyOrder(ByVal toid As String, ByVal ids As String)
            Try

                Dim f As New frmModifyAllOrders(1)
                f.TopMost = True
                f.myaccount = myaccount
                f.myorders = (ids)
                f.mynprice = toid
                f.BidDT = BidDT
                f.AskDT = OfferDT
                f.CurrentAskPriceIndex = OfferDT.Count
                f.CurrentBidPriceIndex = BidDT.Count

                f.ShowDialog()
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End Sub

        Public Sub sortBid2()
            ' Each sort builds a new BindingList from a LINQ-ordered copy and stores it in the
            ' field, so callers that hold the old list do not see the new order.
            SyncLock BidDT2
                Dim list As List(Of MD) = (From x As MD In BidDT2 Order By x.Bid Descending Select x).ToList
                BidDT2 = New System.ComponentModel.BindingList(Of MD)(list)
            End SyncLock
        End Sub
        Public Sub sortBid()
            SyncLock BidDT
                Dim list As List(Of MD) = (From x As MD In BidDT Order By x.Bid Descending Select x).ToList
                BidDT = New System.ComponentModel.BindingList(Of MD)(list)
                ' Only the primary bid and ask sorts rebind their grids; the secondary lists are
                ' sorted without touching any grid.
                UltraGrid1.DataSource = BidDT
            End SyncLock
        End Sub
        Public Sub sortAsk()
            SyncLock OfferDT
                ' Asks sort ascending and bids descending, so the best price is always in row 0.
                Dim list As List(Of MO) = (From y As MO In OfferDT Order By y.Ask Select y).ToList
                OfferDT = New System.ComponentModel.BindingList(Of MO)(list)
                UltraGrid2.DataSource = OfferDT
            End SyncLock
        End Sub
        Public Sub sortAsk2()
            SyncLock OfferDT2
                Dim list As List(Of MO) = (From y As MO In OfferDT2 Order By y.Ask Select y).ToList
                OfferDT2 = New System.ComponentModel.BindingList(Of MO)(list)
            End SyncLock
        End Sub


        Public Sub DogapBuySide2()
            Dim summa
            Try
                ' The status and type literals depend on the UI language because order records
                ' hold localised text.
                If Master.Lang = LANG.EN Then
                    ' Groups the user's active or pending buy orders for this symbol by price and
                    ' sums Remaining through Val, which counts a non-numeric value as 0. For
                    ' example, two orders at 10.5 with 100 and 50 remaining give key0 10.5 and
                    ' total 150.
                    summa = From items In Master.myorder
                            Where items.Symbol = mysymbol And (items.Status = "Active" Or items.Status = "Pending") And items.Type = "Buy" And
                              items.InvNum = Master.mappedUserId And
                              items.SubUserID = Master.mappedsubId And
                              IsNumeric(items.Price)
                            Group By key0 = items.Price Into Group
                            Order By key0 Descending
                            Select New With {.key0 = key0, .total = Group.Sum(Function(items) Val(items.Remaining))}
                Else
                    summa = From items In Master.myorder
                            Where items.Symbol = mysymbol And (items.Status = "فعّال" Or items.Status = "قيد التنفيذ") And items.Type = "شراء" And
                              items.InvNum = Master.mappedUserId And
                              items.SubUserID = Master.mappedsubId And
                              IsNumeric(items.Price)
                            Group By key0 = items.Price Into Group
                            Order By key0 Descending
                            Select New With {.key0 = key0, .total = Group.Sum(Function(items) Val(items.Remaining))}
                End If
                For Each item In summa
                    Try
                        Dim bz As Boolean = False
                        ' Scans the whole list for an existing bid equal to this price level, so a
                        ' level that is already present is not added again.
                        For I As Integer = 0 To BidDT2.Count - 1
                            If Not IsDBNull(item.key0) Then
                                If BidDT2(I).Bid = item.key0 Then
                                    bz = True
                                End If
                            End If


                        Next
                        If Not bz Then
                            ' Added levels carry zero market quantity and broker count, and the
                            ' user's own quantity goes in MyQTY.
                            Dim mdRow As New MD
                            mdRow.Bid = item.key0
                            mdRow.QTY = 0.0
                            mdRow.Broker = 0
                            mdRow.Shares = "--"
                            mdRow.MyQTY = item.total
                            BidDT2.Add(mdRow)
                        End If
                    Catch ex As Exception
                    End Try
                Next
                ' Sorts once after all insertions so the appended levels land in price order.
                sortBid2()
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace
