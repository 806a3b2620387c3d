' Handles clicks on the editor buttons in the bid grid (UltraGrid1) and the ask grid (UltraGrid2),
' and manages the price lists behind them. Each button's Tag is split into a row index and order
' ids, and a price is read from a row's first cell. That price goes to frmModifyAllOrders, which
' moves or cancels the orders. The sort routines rebuild BidDT, OfferDT and their second copies as
' new price-ordered BindingLists, and the button logic relies on that order. DogapBuySide2 totals
' the user's open buy orders per price into BidDT2. Option Compare Text makes every string "=" and
' Select Case here case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports r = Infragistics.Win.UltraWinGrid
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports ZalriVio
Imports Dart.Sockets.Client

Partial Public Class SuperMDP
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Any failure, such as a click that is not on an editor button, a bad Tag or a row index out
    ''' of range, is swallowed by the empty Catch, so the click just does nothing.
    ''' </summary>
    Private Sub UltraGrid1_MouseClick(sender As Object, e As MouseEventArgs) Handles UltraGrid1.MouseClick
        Try
            Dim p = New Point(e.X, e.Y)
            Dim UIE As Infragistics.Win.UIElement = CType(sender, Infragistics.Win.UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(p)
            Dim Button As EditorButton = CType(UIE.GetContext(GetType(Infragistics.Win.UltraWinEditors.EditorButton)), Infragistics.Win.UltraWinEditors.EditorButton)
            ' Keys are matched case-insensitively because of Option Compare Text.
            Select Case Button.Key
                Case "Up"
                    ' The Tag has the form "row@orderids". For example, "5@123" gives row "5" and
                    ' orders "123".
                    Dim results = Button.Tag.ToString.Split(New [Char]() {"@"c})
                    Dim Buysell = results(0)
                    Dim orderid = results(1)
                    ' Up targets the row above. With "5@123" it reads row 4. Because sortBid puts
                    ' bids in descending order, that row is the next higher bid price.
                    Dim orderrow = CInt(Buysell) - 1
                    Dim ToID As String = UltraGrid1.Rows(orderrow).Cells(0).Value
                    CallModifyOrder(ToID, orderid)
                Case "Down"
                    Dim results = Button.Tag.ToString.Split(New [Char]() {"@"c})
                    Dim Buysell = results(0)
                    Dim orderid = results(1)
                    ' Down targets the row below, here row 6, which in the descending bid list is
                    ' the next lower price.
                    Dim orderrow = CInt(Buysell) + 1
                    Dim ToID As String = UltraGrid1.Rows(orderrow).Cells(0).Value
                    CallModifyOrder(ToID, orderid)
                Case "Cancel"
                    Dim results = Button.Tag.ToString.Split(New [Char]() {"@"c})
                    Dim Buysell = results(0)
                    Dim orderid = results(1)
                    ' Cancel uses the order's own row and opens the dialog in mode 2, without
                    ' passing the bid and ask lists.
                    Dim orderrow = CInt(Buysell)
                    Dim ToID As String = UltraGrid1.Rows(orderrow).Cells(0).Value
                    Dim ModifyAllOrder As New frmModifyAllOrders(2)
                    ModifyAllOrder.TopMost = True
                    ModifyAllOrder.myaccount = myaccount
                    ModifyAllOrder.myorders = orderid
                    ModifyAllOrder.mynprice = ToID
                    ' ShowDialog blocks until the form closes, and the form is disposed right
                    ' afterwards.
                    ModifyAllOrder.ShowDialog()
                    ModifyAllOrder.Dispose()

                ' Right moves bid-side orders to row 0 of the ask grid, which is the lowest ask
                ' after sortAsk. The row part of the Tag is not used here.
                Case "Right"
                    Dim results = Button.Tag.ToString.Split(New [Char]() {"@"c})
                    Dim Buysell = results(0)
                    Dim orderid = results(1)
                    Dim ToID As String = UltraGrid2.Rows(0).Cells(0).Value
                    CallModifyOrder(ToID, orderid)

            End Select
        Catch ex As Exception

        End Try



    End Sub


    ''' <summary>
    ''' Mirrors the bid-grid handler for the ask grid. With asks sorted ascending, Up (row - 1) is a
    ''' lower ask and Down (row + 1) a higher one.
    ''' </summary>
    Private Sub UltraGrid2_MouseClick(sender As Object, e As MouseEventArgs) Handles UltraGrid2.MouseClick
        Try
            Dim p = New Point(e.X, e.Y)
            Dim UIE As Infragistics.Win.UIElement = CType(sender, Infragistics.Win.UltraWinGrid.UltraGrid).DisplayLayout.UIElement.ElementFromPoint(p)
            Dim Button As EditorButton = CType(UIE.GetContext(GetType(Infragistics.Win.UltraWinEditors.EditorButton)), Infragistics.Win.UltraWinEditors.EditorButton)
            Select Case Button.Key
                Case "Up"
                    Dim results = Button.Tag.ToString.Split(New [Char]() {"@"c})
                    Dim Buysell = results(0)
                    Dim orderid = results(1)
                    Dim orderrow = CInt(Buysell) - 1
                    Dim ToID As String = UltraGrid2.Rows(orderrow).Cells(0).Value
                    CallModifyOrder(ToID, orderid)
                Case "Down"
                    Dim results = Button.Tag.ToString.Split(New [Char]() {"@"c})
                    Dim Buysell = results(0)
                    Dim orderid = results(1)
                    Dim orderrow = CInt(Buysell) + 1
                    Dim ToID As String = UltraGrid2.Rows(orderrow).Cells(0).Value
                    CallModifyOrder(ToID, orderid)
                Case "Cancel"
                    Dim results = Button.Tag.ToString.Split(New [Char]() {"@"c})
                    Dim Buysell = results(0)
                    Dim orderid = results(1)
                    Dim orderrow = CInt(Buysell)
                    Dim ToID As String = UltraGrid2.Rows(orderrow).Cells(0).Value
                    Dim ModifyAllOrder As New frmModifyAllOrders(2)
                    ModifyAllOrder.TopMost = True
                    ModifyAllOrder.myaccount = myaccount
                    ModifyAllOrder.myorders = orderid
                    ModifyAllOrder.mynprice = ToID
                    ModifyAllOrder.ShowDialog()
                    ModifyAllOrder.Dispose()

                ' Left moves ask-side orders to row 0 of the bid grid, which is the highest bid.
                Case "Left"
                    Dim results = Button.Tag.ToString.Split(New [Char]() {"@"c})
                    Dim orderid = results(1)
                    Dim ToID As String = UltraGrid1.Rows(0).Cells(0).Value
                    CallModifyOrder(ToID, orderid)

            End Select
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Opens the modify dialog in mode 1 with the target price, the order ids, and the live bid and
    ''' ask lists. Errors are swallowed.
    ''' </summary>
    Sub CallModifyOrder(toid As String, ids As String)
        Try
            Dim ModifyAllOrder As New frmModifyAllOrders(1)
            ModifyAllOrder.TopMost = True
            ModifyAllOrder.myaccount = myaccount
            ModifyAllOrder.myorders = ids
            ModifyAllOrder.mynprice = toid
            ModifyAllOrder.BidDT = BidDT
            ModifyAllOrder.AskDT = OfferDT

            ' Both indexes are set to the list counts, one past the last row. For example, with 12
            ' bids, CurrentBidPriceIndex becomes 12.
            ModifyAllOrder.CurrentAskPriceIndex = OfferDT.Count
            ModifyAllOrder.CurrentBidPriceIndex = BidDT.Count
            ModifyAllOrder.ShowDialog()
            ModifyAllOrder.Dispose()

        Catch ex As Exception

        End Try

    End Sub

#Region "Sort"

    ''' <summary>
    ''' Builds a new sorted BindingList instead of sorting in place. No grid is rebound here.
    ''' </summary>
    Sub sortBid2()
        SyncLock BidDT2
            Dim sortedList = (From x As MD In BidDT2 Order By x.Bid Descending).ToList
            BidDT2 = New BindingList(Of MD)(sortedList)
        End SyncLock
    End Sub

    Sub sortBid()
        SyncLock BidDT
            ' The scroll position is saved before rebinding and restored afterwards, so replacing
            ' the DataSource keeps the user's place in the grid.
            Dim oldscrolpos As Object = UltraGrid1.ActiveRowScrollRegion.ScrollPosition
            ' Descending order puts the best (highest) bid in row 0, which the Up, Down and Left
            ' buttons depend on.
            Dim sortedList = (From x As MD In BidDT Order By x.Bid Descending).ToList
            BidDT = New BindingList(Of MD)(sortedList)
            UltraGrid1.DataSource = BidDT
            UltraGrid1.ActiveRowScrollRegion.ScrollPosition = CInt(oldscrolpos)
        End SyncLock
    End Sub
    Sub sortAsk()
        SyncLock OfferDT
            Dim oldscrolpos As Object = UltraGrid2.ActiveRowScrollRegion.ScrollPosition
            ' Ascending order puts the best (lowest) ask in row 0, which the Right button uses.
            Dim sortedList = (From x As MO In OfferDT Order By x.Ask Ascending).ToList
            OfferDT = New BindingList(Of MO)(sortedList)
            UltraGrid2.DataSource = OfferDT
            UltraGrid2.ActiveRowScrollRegion.ScrollPosition = CInt(oldscrolpos)
        End SyncLock

    End Sub

    ''' <summary>
    ''' Same as sortBid2 for the second ask list. It sorts and replaces the list, but rebinds
    ''' nothing.
    ''' </summary>
    Sub sortAsk2()
        SyncLock OfferDT2
            Dim sortedList = (From x As MO In OfferDT2 Order By x.Ask Ascending).ToList
            OfferDT2 = New BindingList(Of MO)(sortedList)
        End SyncLock

    End Sub

    ''' <summary>
    ''' Exits when Val of mappeduserid is 0, which includes non-numeric text.
    ''' </summary>
    Public Sub DogapBuySide2()

        If Val(mappeduserid) = 0 Then Exit Sub
        Try

            Dim data As Object
            ' lang 0 matches the English status and type values. The other branch applies the same
            ' filters using the other language's text.
            If lang = 0 Then


                ' Groups the matching orders by price and sums Val(Remaining) in descending price
                ' order. For example, two orders at 10.5 with 100 and 50 remaining give key0 10.5
                ' and Total 150.
                data = From items In myorder Where items.Symbol = mysymbol And
                    (items.Status = "Active" Or items.Status = "Pending") And
                    items.Type = "Buy" And items.InvNum = mappeduserid And items.SubUserID = mappedsubid And IsNumeric(items.Price) Group By key0 = items.Price Into Group Order By key0 Descending Select key0, Total = Group.Sum(Function(x) Val(x.Remaining))

            Else

                data = From items In myorder Where items.Symbol = mysymbol And
                    (items.Status = "فعّال" Or items.Status = "قيد التنفيذ") And
                    items.Type = "شراء" And items.InvNum = mappeduserid And items.SubUserID = mappedsubid And IsNumeric(items.Price) Group By key0 = items.Price Into Group Order By key0 Descending Select key0, Total = Group.Sum(Function(x) Val(x.Remaining))
            End If

            ' data is typed Object, so item.key0 and item.total are late-bound. The lowercase
            ' "total" still resolves because late binding ignores case.
            For Each item In data
                Try
                    Dim itemexist As Boolean = False
                    Dim xx As Integer
                    ' A linear scan that only records whether the price level already exists.
                    ' Existing levels keep their old MyQTY.
                    For xx = 0 To BidDT2.Count - 1
                        If Not IsDBNull(item.key0) Then
                            If BidDT2(xx).Bid = item.key0 Then
                                itemexist = True
                            End If
                        End If
                    Next
                    ' Adds a new level that shows only the user's own quantity, with zero market
                    ' quantity and "--" for shares.
                    If itemexist = False Then
                        Dim newMd As New MD
                        newMd.Bid = item.key0
                        newMd.QTY = 0
                        newMd.Broker = 0
                        newMd.Shares = "--"
                        newMd.MyQTY = item.total
                        BidDT2.Add(newMd)
                    End If
                Catch ex As Exception
                    ' A failure on one price level is logged, and the loop continues with the next
                    ' one.
                    Console.WriteLine(ex.ToString)
                End Try


            Next


            ' Add appends at the end, so the list is re-sorted to restore descending bid order.
            sortBid2()
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
    End Sub

#End Region
End Class
