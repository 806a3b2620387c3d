' Drives the order form's price-variance popup, its time-picker popup, its buy/sell totals and its
' order-grid filter. DoCalcForPrice turns the percentage typed in txtVarince into a preview price
' in txtLastPrice, and Enter or Button2 copies that preview into txtPrice. DoCal2 sums completed
' orders from the master connection's order list per order type for the selected user and symbol.
' The combo and symbol-box handlers set the shared M* and Need* flags and then call doFilter,
' which rebuilds the grid's column filters from those flags. Option Compare Text makes the string
' comparisons in this file case-insensitive.
Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win

Imports Microsoft.VisualBasic
Imports System.Net.Sockets
Imports System.Text
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports Infragistics.Win.Misc
Imports System.Data.SqlClient
Imports System.Data
Imports ZalriVio
Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves selectedPrice by the absolute percentage in txtVarince, upward when BuySell is "1" and
    ''' downward otherwise, and writes the result to txtLastPrice with two to three decimals.
    ''' </summary>
    Public Sub DoCalcForPrice()
        ' With no usable base price, DoPickPriceType runs first so selectedPrice can be filled
        ' before the calculation.
        If IsNothing(selectedPrice) Or selectedPrice = "" Or selectedPrice = "0" Then
            DoPickPriceType()
        End If

        ' Val yields a Double that is rounded on assignment to Integer, so fractional percentages
        ' are lost: "2.5" becomes 2 and "3.5" becomes 4. Abs drops any sign, so only BuySell
        ' decides the direction.
        Dim IntValue As Integer = Val(txtVarince.Text)
        IntValue = Math.Abs(IntValue)
        ' If the price is still zero after the pick, txtLastPrice keeps its previous text.
        If Val(selectedPrice) = 0 Then Exit Sub
        ' Example: selectedPrice "20" and variance 5 gives 5/100*20 + 20 = "21.00" for a buy and
        ' 20 - 1 = "19.00" for a sell.
        If BuySell = "1" Then
            txtLastPrice.Text = Format((IntValue / 100 * CType(selectedPrice, Double)) + CType(selectedPrice, Double), "###,###,##0.00#")
        Else
            txtLastPrice.Text = Format(CType(selectedPrice, Double) - (IntValue / 100 * CType(selectedPrice, Double)), "###,###,##0.00#")
        End If
        ' Focus is put back in the variance box once the preview is written.
        txtVarince.Focus()
    End Sub


    ''' <summary>
    ''' Esc closes the variance popup and Enter applies the computed price. Backspace is let
    ''' through, and other keys outside 0-9 and the decimal point are swallowed.
    ''' </summary>
    Private Sub txtVarince_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtVarince.KeyPress
        Dim ascii As Integer
        ascii = Asc(e.KeyChar)
        ' After Esc closes the popup, the code falls through, and because character 27 is below
        ' "0" it is swallowed by the filter further down.
        If ascii = 27 Then
            UltraPopupControlContainer1.Close()
            txtPrice.Focus()

        End If
        If ascii = 8 Then
            Exit Sub

        End If
        ' Enter does exactly what the Apply button does: it copies the preview price and closes
        ' the popup.
        If ascii = 13 Then
            Button2_Click(Nothing, Nothing)
        Else
            ' Any character outside "0" to "9" is dropped unless it is the decimal point.
            If UCase(Chr(ascii)) > "9" Or UCase(Chr(ascii)) < "0" Then
                If e.KeyChar = "."c Then

                Else
                    e.Handled = True
                End If

            End If
        End If


    End Sub
    ''' <summary>
    ''' Recalculates on every edit, so txtLastPrice always shows a live preview of the price the
    ''' popup would apply.
    ''' </summary>
    Private Sub txtVarince_TextChanged(sender As Object, e As EventArgs) Handles txtVarince.TextChanged
        DoCalcForPrice()
    End Sub

    Private Sub txtqty_ValueChanged_1(sender As Object, e As EventArgs) Handles txtqty.ValueChanged

    End Sub
    ''' <summary>
    ''' Applies the previewed price as the order price and returns focus to the price box.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        txtPrice.Text = txtLastPrice.Text
        UltraPopupControlContainer1.Close()
        txtPrice.Focus()
    End Sub

    ''' <summary>
    ''' Closes the variance popup without touching txtPrice.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        UltraPopupControlContainer1.Close()
        txtPrice.Focus()

    End Sub

    ''' <summary>
    ''' Opens the time-picker popup just below lblTime.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblTime.LinkClicked

        ' Returns early so a second click does not show the popup again while it is already open.
        If UltraPopupControlContainer2.IsDisplayed Then
            Exit Sub
        End If
        Dim pointFromControl As Point = New Point(lblTime.Location)
        ' The label's location is turned into screen coordinates through its form, because the
        ' popup's Show takes a screen point.
        pointFromControl = lblTime.FindForm.PointToScreen(pointFromControl)
        ' The popup's top edge sits 5 pixels below the label's bottom edge.
        pointFromControl.Y = pointFromControl.Y + (lblTime.Height + 5)
        UltraPopupControlContainer2.Show(Me, pointFromControl)
    End Sub

    ''' <summary>
    ''' Opens the printable order-instruction page for the order ids held in OrderNumToPrint.
    ''' </summary>
    Private Sub lnkPrintOrderDetails_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkPrintOrderDetails.LinkClicked
        Try
            Dim frmO As New FrmOutofMDI()
            ' BroadCastBackRequest is called before the page opens, just as Button6_Click does
            ' before its page.
            Master.BroadCastBackRequest()

            ' Nothing opens when OrderNumToPrint is Nothing or empty. Any exception in this
            ' handler is ignored.
            If Not IsNothing(OrderNumToPrint) Then
                If (OrderNumToPrint.Length <> 0) Then


                    ' customerId is sent empty, and OrderNumToPrint is appended to the query
                    ' string as it stands.
                    Master.openWebPage(Master.ServerPath.ToString & "/brokers/order_instruction_pdf.php?customerId=&orderIds=" & OrderNumToPrint & "&printExecution=off&associatedBroker=-1", "Order Details")
                End If
            End If

        Catch ex As Exception


        End Try


    End Sub


    'step 2: get the selected value on TimeReady and display it
    Private Sub TimeControl1_TimeReady(ByVal str As String)
        lblTime.Text = str
        ' The Tag keeps the time with seconds appended, so "14:30" is shown but stored as
        ' "14:30:00".
        lblTime.Tag = str & ":00"
        UltraPopupControlContainer2.Close()
    End Sub


    Private Sub cbopricetype_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbopricetype.KeyPress
    End Sub

    Private Sub cbopricetype_KeyDown(sender As Object, e As KeyEventArgs) Handles cbopricetype.KeyDown

        ' Esc in the price-type combo closes the variance popup.
        If e.KeyValue = Keys.Escape Then UltraPopupControlContainer1.Close()


    End Sub


    ''' <summary>
    ''' Fills lblTotalBuy and lblTotalSell with the quantity and value totals of matching completed
    ''' orders. A label with no matching group stays empty.
    ''' </summary>
    Public Sub DoCal2()
        Try
            lblTotalBuy.Text = ""
            lblTotalSell.Text = ""

            ' The query runs over a new list filled from OrderList rather than over the
            ' connection's own collection.
            Dim ListOrders As List(Of ZalriVio.Orders) = New List(Of ZalriVio.Orders)()
            ListOrders.AddRange(Master.objMasterAPIConnection.OrderList)
            ' Sums completed orders per Type for the selected user and symbol. Status may be
            ' English or Arabic. User and symbol must match exactly, and an empty user or symbol
            ' matches every order.
            Dim GbuyCustomers As Object = From items In ListOrders
                                          Where (selectedUser.Length = 0 Or items.InvNum = selectedUser) _
                                          And (items.Status = "Completed" Or items.Status = "منجز") _
                                          And (cbSymbols.UltraTextEditor1.Text.Length = 0 Or items.Symbol = cbSymbols.UltraTextEditor1.Text)
                                          Group By key1 = items.Type Into Group
                                          Order By key1
                                          Select key1,
                                              Total = Group.Sum(Function(items)
                                                                    ' Commas are stripped before Val, so "1,250.5" with
                                                                    ' quantity 10 adds 12505, and "10" with quantity 5
                                                                    ' adds 50, for a total of 12555.
                                                                    Return Val(items.Price.Replace(",", "")) * items.Quantity
                                                                End Function),
                                              TotalQ = Group.Sum(Function(items)
                                                                     Return CInt(items.Quantity)
                                                                 End Function)


            ' Each group's fields are read late-bound from Object. An error in one group is
            ' skipped so the other label can still be filled.
            For Each e As Object In GbuyCustomers
                Try
                    ' With TotalQ 15 and Total 12555, the buy label reads "Qty: 15  Value:
                    ' 12,555.0000".
                    If e.key1.ToString.ToUpper = "BUY" Then
                        lblTotalBuy.Text = "Qty: " & FormatNumber(e.TotalQ, 0) & "  Value: " & FormatNumber(e.Total, 4)

                    Else
                        ' Every type other than Buy writes to the sell label. With several such
                        ' types, the last one in key order is the one that remains.
                        lblTotalSell.Text = "Qty: " & FormatNumber(e.TotalQ, 0) & "  Value: " & FormatNumber(e.Total, 4)

                    End If

                Catch ex As Exception

                End Try
            Next



        Catch exx As Exception
            ' Failures are written both to the console and to the master logger.
            Console.WriteLine(exx.ToString)
            Master.Logger("Summry Tab", Now, exx.ToString)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds every filter on band 0 of the grouped grid from the current flags and selections,
    ''' so each call starts from a clean slate.
    ''' </summary>
    Public Sub doFilter()
        ' Calls from another thread are marshalled onto the grid's UI thread, and the method runs
        ' again there.
        If IgroupConsole5.InvokeRequired Then
            IgroupConsole5.Invoke(New Definitions.GeneralDelegate(AddressOf doFilter))


        Else
            ' Does nothing while isLoading is set.
            If (isLoading) Then Exit Sub

            ' Layout and row synchronisation are suspended inside the lock, and the outer catch
            ' means the resume calls at the end always run.
            SyncLock (IgroupConsole5)

                IgroupConsole5.iGridgrouped.SuspendLayout()
                IgroupConsole5.iGridgrouped.SuspendRowSynchronization()
                Try


                    With IgroupConsole5.iGridgrouped.DisplayLayout.Bands(0)
                        ' All existing filters are dropped first, so a condition stays only if the
                        ' code below adds it again.
                        .ColumnFilters.ClearAllFilters()
                        Try
                            ' The user filter on column 2 is added only when a user is selected.
                            ' Its clear button is hidden.
                            If selectedUser.Length > 0 Then
                                .Columns(2).AllowRowFiltering = DefaultableBoolean.[True]
                                .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                                .Columns(2).FilterClearButtonVisible = DefaultableBoolean.[False]
                                .ColumnFilters(2).FilterConditions.Clear()
                                .ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.[Like], selectedUser)
                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            .Columns(17).AllowRowFiltering = DefaultableBoolean.[True]
                            .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                            .ColumnFilters(17).FilterConditions.Clear()

                            ' Column 17 holds the status, and its conditions are joined with And,
                            ' so a row shows only if it matches none of the NotLike values added
                            ' for hidden statuses.
                            .ColumnFilters(17).LogicalOperator = FilterLogicalOperator.And
                            ' When MPending is False, both "Pending" and "Active", or their Arabic
                            ' forms, are excluded.
                            If MPending = False Then
                                If Lang = 0 Then
                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "Pending")

                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "Active")
                                Else
                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "قيد التنفيذ")

                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "فعّال")
                                End If

                            Else

                            End If
                        Catch ex As Exception

                        End Try


                        Try
                            ' Each later status block follows the same pattern. A False flag adds
                            ' one NotLike for that status in the language chosen by Lang.
                            If MCompleted = False Then
                                If Lang = 0 Then
                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "Completed")
                                Else
                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "منجز")

                                End If
                            Else

                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            If MRejected = False Then
                                If Lang = 0 Then
                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "Rejected")

                                Else
                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "مرفوض")

                                End If
                            Else

                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            If MCancelled = False Then
                                If Lang = 0 Then
                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "Cancelled")

                                Else
                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "ملغى")

                                End If
                            Else

                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            If MExpired = False Then
                                If Lang = 0 Then
                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "Expired")

                                Else
                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "انتهت مدته")

                                End If
                            Else

                            End If
                        Catch ex As Exception

                        End Try

                        Try
                            If MSuspended = False Then
                                If Lang = 0 Then
                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "Suspended")

                                Else
                                    .ColumnFilters(17).FilterConditions.Add(FilterComparisionOperator.NotLike, "موقوف")

                                End If
                            Else

                            End If
                        Catch ex As Exception

                        End Try


                        ' Column 4 holds the order side. A False MBuy or MSell hides that side.
                        Try
                            If MBuy = False Then
                                If Lang = 0 Then
                                    .ColumnFilters(4).FilterConditions.Add(FilterComparisionOperator.NotLike, "Buy")

                                Else
                                    .ColumnFilters(4).FilterConditions.Add(FilterComparisionOperator.NotLike, "شراء")

                                End If

                            End If
                            If MSell = False Then
                                If Lang = 0 Then
                                    .ColumnFilters(4).FilterConditions.Add(FilterComparisionOperator.NotLike, "Sell")

                                Else
                                    .ColumnFilters(4).FilterConditions.Add(FilterComparisionOperator.NotLike, "بيع")

                                End If

                            End If

                        Catch ex As Exception

                        End Try
                        Try
                            ' The basket and modified flags work the other way round: when set,
                            ' they keep only rows whose column reads "Yes" or its Arabic form.
                            If MBasket = True Then
                                If Lang = 0 Then
                                    .ColumnFilters("isBasket").FilterConditions.Add(FilterComparisionOperator.[Like], "Yes")

                                Else
                                    .ColumnFilters("isBasket").FilterConditions.Add(FilterComparisionOperator.[Like], "نعم")

                                End If

                            End If
                        Catch ex As Exception

                        End Try
                        Try

                            If MModified = True Then
                                If Lang = 0 Then
                                    .ColumnFilters("isModified").FilterConditions.Add(FilterComparisionOperator.[Like], "Yes")

                                Else
                                    .ColumnFilters("isModified").FilterConditions.Add(FilterComparisionOperator.[Like], "نعم")

                                End If

                            End If

                        Catch ex As Exception

                        End Try
                        Try

                        Catch ex As Exception

                        End Try


                        Try
                            ' The placed-by column is cleared and made unfilterable first. It is
                            ' filtered again only if a real selection exists.
                            .ColumnFilters(7).FilterConditions.Clear()
                            .Columns(7).AllowRowFiltering = DefaultableBoolean.False
                            If NeedPlacBy = True Then


                                ' "All" (any case) means no filter, and the
                                ' "System.Data.DataRowView" text is also skipped, because it is
                                ' the type name produced when a bound row object is turned into a
                                ' string.
                                If (MPlaceBy.ToUpper <> "All".ToUpper) And (MPlaceBy <> "System.Data.DataRowView") Then
                                    .Columns(7).AllowRowFiltering = DefaultableBoolean.True

                                    .ColumnFilters(7).FilterConditions.Clear()
                                    .ColumnFilters(7).FilterConditions.Add(FilterComparisionOperator.[Like], MPlaceBy)

                                Else
                                    .ColumnFilters(7).FilterConditions.Clear()
                                End If
                            Else
                                .ColumnFilters(7).FilterConditions.Clear()

                            End If
                        Catch o_O As Exception
                            log.Error("Error In clearing Placed By filter :" & o_O.ToString)
                        End Try

                        Try

                            ' The custodian filter follows the same rules as placed-by, driven by
                            ' NeeddCust and SelectedCust.
                            .ColumnFilters("CustodianName").FilterConditions.Clear()
                            .Columns("CustodianName").AllowRowFiltering = DefaultableBoolean.False

                            If NeeddCust = True Then


                                If (SelectedCust.ToUpper <> "All".ToUpper) And (SelectedCust <> "System.Data.DataRowView") Then
                                    .Columns("CustodianName").AllowRowFiltering = DefaultableBoolean.True

                                    .ColumnFilters("CustodianName").FilterConditions.Clear()

                                    .ColumnFilters("CustodianName").FilterConditions.Add(FilterComparisionOperator.[Like], SelectedCust)
                                Else
                                    .ColumnFilters("CustodianName").FilterConditions.Clear()

                                End If
                            Else
                                .ColumnFilters("CustodianName").FilterConditions.Clear()

                            End If
                        Catch o_O As Exception
                            log.Error("Error In clearing Cust By filter :" & o_O.ToString)
                        End Try
                        Try
                            ' The order-id column is made filterable with no conditions, so any
                            ' filter on it is cleared.
                            .Columns("orderid").AllowRowFiltering = DefaultableBoolean.True
                            .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                            .ColumnFilters("orderid").FilterConditions.Clear()


                            .Columns(5).AllowRowFiltering = DefaultableBoolean.True
                            .Override.RowFilterMode = RowFilterMode.AllRowsInBand
                            .ColumnFilters(5).FilterConditions.Clear()
                            ' Once NeedSpSymbol is set, column 5 is filtered with Like on the
                            ' symbol box text.
                            If NeedSpSymbol = True Then


                                .ColumnFilters(5).FilterConditions.Add(FilterComparisionOperator.[Like], SymbolTextBox2.UltraTextEditor1.Text)

                            End If
                        Catch o_O As Exception

                        End Try


                    End With

                Catch ex As Exception
                    ' If the rebuild fails, the error is logged and every filter is cleared, so
                    ' the grid shows all rows rather than a partly built filter.
                    Master.Logger("Grouped Manage  Order :Filter ", Now, ex.ToString)
                    With IgroupConsole5.iGridgrouped.DisplayLayout.Bands(0)
                        .ColumnFilters.ClearAllFilters()


                    End With
                End Try

                IgroupConsole5.iGridgrouped.ResumeLayout()
                IgroupConsole5.iGridgrouped.ResumeRowSynchronization()
            End SyncLock

            ' The grouped grid is docked to fill its container after each filter pass.
            IgroupConsole5.Dock = DockStyle.Fill
        End If
    End Sub

    ''' <summary>
    ''' Maps the status combo to the six status flags and refilters.
    ''' </summary>
    Private Sub CboOrderStatus_SelectionChanged(sender As Object, e As EventArgs) Handles CboOrderStatus.SelectionChanged
        ' Every status starts as shown. Index 0 keeps that state, and it is the only index that
        ' shows Expired orders.
        MRejected = True
        MCancelled = True
        MCompleted = True
        MPending = True
        MExpired = True
        MSuspended = True

        ' Index 1 shows only Pending and Active orders, 2 only Completed, 3 only Cancelled, 4 only
        ' Rejected and 5 only Suspended.
        Select Case CboOrderStatus.SelectedIndex
            Case 0

            Case 1
                MRejected = False
                MCancelled = False
                MCompleted = False
                MPending = True
                MExpired = False
                MSuspended = False
            Case 2
                MRejected = False
                MCancelled = False
                MCompleted = True
                MPending = False
                MExpired = False
                MSuspended = False
            Case 3
                MRejected = False
                MCancelled = True
                MCompleted = False
                MPending = False
                MExpired = False
                MSuspended = False
            Case 4
                MRejected = True
                MCancelled = False
                MCompleted = False
                MPending = False
                MExpired = False
                MSuspended = False
            Case 5
                MRejected = False
                MCancelled = False
                MCompleted = False
                MPending = False
                MExpired = False
                MSuspended = True
        End Select
        doFilter()

    End Sub

    ''' <summary>
    ''' Maps the type combo to MBuy and MSell: index 0 shows both, 1 only Buy and 2 only Sell. Then
    ''' it refilters.
    ''' </summary>
    Private Sub CboOrderType_SelectionChanged(sender As Object, e As EventArgs) Handles CboOrderType.SelectionChanged
        MBuy = True
        MSell = True
        Select Case CboOrderType.SelectedIndex
            Case 0

            Case 1
                MBuy = True
                MSell = False
            Case 2
                MBuy = False
                MSell = True
        End Select
        doFilter()

    End Sub

    ''' <summary>
    ''' On leaving the symbol box, Enter is bound to cmdSubmit again and the symbol filter is
    ''' switched on.
    ''' </summary>
    Private Sub SymbolTextBox2_Leave2(sender As Object, e As EventArgs) Handles SymbolTextBox2.Leave2
        AcceptButton = cmdSubmit

        NeedSpSymbol = True

        doFilter()
    End Sub

    ''' <summary>
    ''' While the symbol box has focus, the form has no accept or cancel button, so Enter and Esc
    ''' typed there do not trigger form buttons.
    ''' </summary>
    Private Sub SymbolTextBox2_GotFocued(sender As Object, e As EventArgs) Handles SymbolTextBox2.GotFocued
        AcceptButton = Nothing
        CancelButton = Nothing
    End Sub

    ''' <summary>
    ''' Opens the asset summary page for selectedUser with the header, menu, breadcrumbs and spacing
    ''' turned off.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Master.BroadCastBackRequest()
        Dim url As String = Master.ServerPath & "/brokers/asset_summary.php?userId=" & selectedUser & "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0"
        ' The page title is the clicked control's text, read late-bound from sender.
        Dim txtTitle As String = sender.text

        Master.openWebPage(url, txtTitle)


    End Sub
End Class
End Namespace
