' Validates order-entry input, shows the broker print link, loads holdings into the order form,
' recalculates value and commission, and passes cash updates to the grid thread. Option Compare
' Text makes the string comparisons here case-insensitive, such as the user-type checks and the
' symbol match on a double-clicked row. Most handlers first check IsClosed so a closing form does
' no further work. IsValidInputs calls BroadCastBackRequest before its checks and
' BroadCastFrontRequiest only on success. Several edits end the same way: CalculateValue, then
' DoingComme reset to False, then calcCom.
Option Compare Text
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports ZalriVio
Namespace CYBENIX
Partial Public Class frmConsol4
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Brings the orders tab of the second tab control to the front.
    ''' </summary>
    Public Sub popupOrder(ByVal id As String)
        UltraTabControl2.SelectedTab = UltraTabControl2.Tabs("orders")
    End Sub
    ''' <summary>
    ''' Shows the print link with the order id for broker users and stores that id in
    ''' OrderNumToPrint. For any other user type the link is hidden. Lang 0 gives English
    ''' left-to-right text, and any other value gives Arabic right-to-left text. All exceptions are
    ''' swallowed.
    ''' </summary>
    Private Sub SetUpLink(ByVal OrderId As String)
        If Me.InvokeRequired Then 'make sure we run on the GUI message pump
            ' BeginInvoke queues the call and returns at once. The queued call re-enters on the UI
            ' thread, where InvokeRequired is False, and runs the body.
            Me.BeginInvoke(New Action(Of String)(AddressOf SetUpLink), OrderId)
            Exit Sub
        End If
        Try

            If Master.UserType = "broker" Then
                OrderNumToPrint = OrderId
                If Master.Lang = 0 Then
                    Try
                        lnkPrintOrderDetails.Text = "Print Order " + OrderId + " Details"
                        lnkPrintOrderDetails.RightToLeft = RightToLeft.No
                        lnkPrintOrderDetails.BackColor = Color.LightGreen
                        lnkPrintOrderDetails.Visible = True
                    Catch ex As Exception

                    End Try
                Else
                    Try
                        lnkPrintOrderDetails.Text = "طباعة تفاصيل الطلب رقم " + OrderId
                        lnkPrintOrderDetails.RightToLeft = RightToLeft.Yes
                        lnkPrintOrderDetails.BackColor = Color.LightGreen
                        lnkPrintOrderDetails.Visible = True
                    Catch ex As Exception

                    End Try

                End If
            Else
                lnkPrintOrderDetails.Visible = False
            End If
        Catch ex As Exception


        End Try

    End Sub



    ''' <summary>
    ''' Runs the checks in order: user id, symbol, quantity, price, then the USD warning for
    ''' clients. The first failure shows a message, focuses the field and returns 0, which converts
    ''' to False. Only the path that passes every check reaches BroadCastFrontRequiest. Each early
    ''' return after BroadCastBackRequest skips it.
    ''' </summary>
    Public Function IsValidInputs() As Boolean


        If IsClosed = True Then
            Return 0
        End If
        Master.BroadCastBackRequest()

        Dim thereisError As Boolean
        ' Val returns 0 for non-numeric text, so "abc" counts as empty. Client users get userid
        ' filled in and validation goes on. Other users get an error.
        If Trim(txtUName.Text) = "" Or Val(txtUName.Text) <= 0 Then
            If Master.UserType = "client" Then
                txtUName.Text = userid
            Else
                If Master.Lang = 0 Then
                    MsgBox("The User ID Must Be Filled!", MsgBoxStyle.Exclamation, "Error")
                Else
                    MsgBox("يجب تعبئة خانة رمز المستخدم", MsgBoxStyle.Exclamation, "خطأ")
                End If
                thereisError = True
                Return 0


            End If
        End If
        If cbSymbols.UltraTextEditor1.Text = "" Then
            If Master.Lang = 0 Then
                MsgBox("Symbol field should not be empty", MsgBoxStyle.Exclamation, "Error")
            Else
                MsgBox("يجب تعبئة خانة الرمز", MsgBoxStyle.Exclamation, "خطأ")

            End If
            thereisError = True
            Me.cbSymbols.Focus()
            Return 0
        End If

        If Val(txtqty.Text) <= 0 Then
            If Master.Lang = 0 Then
                MsgBox("Quantity should be greater than Zero", MsgBoxStyle.Exclamation, "Error")
            Else
                MsgBox("يجب أن يكون عدد الأسهم أكبر من صفر", MsgBoxStyle.Exclamation, "خطأ")

            End If
            thereisError = True
            txtqty.Focus()
            txtqty.SelectAll()
            Return 0
        End If
        ' Commas are stripped because Val stops at the first comma: "1,250" would read as 1. When
        ' chkMarketValue is checked, the price check is skipped.
        If Val(txtPrice.Text.Replace(",", "")) <= 0 And chkMarketValue.Checked = False Then
            If Master.Lang = 0 Then
                MsgBox("Price should be greater than Zero", MsgBoxStyle.Exclamation, "Error")
            Else
                MsgBox("يجب أن يكون السعر أكبر من صفر", MsgBoxStyle.Exclamation, "خطأ")

            End If
            thereisError = True
            Try
                ' With an empty price, lblPrice_LinkClicked runs with Nothing arguments. Exit
                ' Function then returns the default False without focusing the price box.
                If txtPrice.Text = "" Then
                    lblPrice_LinkClicked(Nothing, Nothing)
                    Exit Function
                End If
                txtPrice.Focus()
                txtPrice.SelectAll()
            Catch ex As Exception

            End Try
            Return 0
        End If
        Try
            ' Keeps the TPSL details label in step with the checkbox on every validation pass that
            ' gets this far.
            If chkTPSL.Checked Then
                lblTPSLDetails.Visible = True
            Else
                lblTPSLDetails.Visible = False
            End If
        Catch ex As Exception

        End Try
        If Master.UserType = "client" Then

            If Master.WarnOrderOverUSD > 0 Then

                Dim founf As Boolean = False
                Dim marketexch As Double = 0
                ' Finds markets by the MarketSymbol of the selected symbol row. If several match,
                ' the last one's DollarExchangeRate is used.
                Dim query = From item In Master.MyMarkets Where item.MarketSymbol = cbSymbols.Selected_Row.Cells("MarketSymbol").Value.ToString Select item
                For Each qitem As Markets In query
                    founf = True
                    marketexch = qitem.DollarExchangeRate

                Next
                If founf Then
                    ' The 0.0001 keeps the divisor above zero when the rate is 0. Example: a value
                    ' of "36,500" at rate 3.65 gives 36500 / 3.6501 ≈ 9999.7 USD.
                    Dim invbase As Double = (CDbl(txtValue.Text.Replace(",", "")) / (0.0001 + marketexch))
                    If invbase > Master.WarnOrderOverUSD Then
                        Dim ab As New frmWarning
                        ab.Label1.Text = "Warning! You are attempting to place an order that is greater than or equal to USD " + Format(Master.WarnOrderOverUSD, "###,###,###.00") + ". Are you sure you wish to continue?"
                        Dim ii As DialogResult = ab.ShowDialog()
                        ' Only Cancel blocks the order. Any other dialog result lets validation
                        ' pass.
                        If ii = Windows.Forms.DialogResult.Cancel Then
                            thereisError = True
                            Me.txtPrice.Focus()
                            Me.txtPrice.SelectAll()
                            Return 0
                        End If
                    End If
                End If
            End If
        End If
        Master.BroadCastFrontRequiest()
        Return 1
    End Function
    ''' <summary>
    ''' A price change recomputes the order value first, then the commission from it.
    ''' </summary>
    Public Sub txtPrice_ValueChanged(sender As Object, e As EventArgs) Handles txtPrice.ValueChanged
        If IsClosed = True Then
            Exit Sub
        End If
        CalculateValue()
        DoingComme = False
        calcCom()
    End Sub


    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        setSellMode()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs)
        If IsClosed = True Then
            Exit Sub
        End If
        setBuyMode()
    End Sub

    ''' <summary>
    ''' Saves the grid layout only when the grid has rows. Lang 1 writes consAR.xml and any other
    ''' language writes consw.xml, both in MyDataPath. Failures are logged, not raised.
    ''' </summary>
    Private Sub Holding_AfterColPosChanged(sender As Object, e As AfterColPosChangedEventArgs) Handles Holding.AfterColPosChanged
        Try
            If Holding.Rows.Count > 0 Then
                If Master.Lang <> 1 Then
                    Holding.DisplayLayout.Save(Master.MyDataPath + "consw.xml", PropertyCategories.All)
                Else
                    Holding.DisplayLayout.Save(Master.MyDataPath + "consAR.xml", PropertyCategories.All)
                End If
            End If
        Catch ex As Exception
            Master.Logger("Saving Holdings in Console4 2", Now, ex.ToString)
        End Try
    End Sub

    Private Sub Holding_AfterSortChange(sender As Object, e As BandEventArgs) Handles Holding.AfterSortChange
        If IsClosed = True Then
            Exit Sub
        End If
        ' The first sorted column drives the arrow; every header is reset so only that column
        ' shows one.
        SortIndex = Holding.DisplayLayout.Bands(0).SortedColumns(0).Index
        For Each col As UltraGridColumn In Holding.DisplayLayout.Bands(0).Columns
            col.Header.Appearance.Reset()
        Next
        ' Both branches left-align the header image. Only the arrow image depends on the sort
        ' direction.
        If Holding.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending Then
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Left
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageUp
        Else
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Left
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageDown
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a holding loads it into the order form. When not modifying, a negative cell
    ''' 4 selects buy mode, and zero or a positive value selects sell mode.
    ''' </summary>
    Private Sub Holding_DoubleClickRow(sender As Object, e As DoubleClickRowEventArgs) Handles Holding.DoubleClickRow
        If IsClosed = True Then
            Exit Sub
        End If
        If isModifying = False Then

            If Val(e.Row.Cells(4).Value) < 0 Then
                setBuyMode()
            Else
                setSellMode()
            End If
        End If

        Dim mkt As String
        mkt = e.Row.Cells(2).Value.ToString

        ' While modifying an order, a row whose symbol differs from the current one is ignored
        ' completely.
        If e.Row.Cells(1).Value.ToString <> cbSymbols.UltraTextEditor1.Text And isModifying = True Then
            Exit Sub
        End If
        ' Reloads the symbol picker when the symbol or the market differs. Search is off while the
        ' text is set and filtered, then turned back on. The row matching both market and symbol
        ' is selected, and cbSymbols_Leave runs the usual leave handling.
        If e.Row.Cells(1).Value.ToString <> cbSymbols.UltraTextEditor1.Text Or e.Row.Cells(2).Value.ToString <> MySelectedMKT Then
            cbSymbols.disableSearch()
            cbSymbols.UltraTextEditor1.Text = e.Row.Cells(1).Value.ToString
            cbSymbols.DoFilter()
            cbSymbols.EnableSearch()

            For Each row As UltraGridRow In cbSymbols.UltraGrid1.Rows
                If row.Cells("MarketSymbol").Value.ToString = mkt And row.Cells("Symbol").Value.ToString = cbSymbols.UltraTextEditor1.Text Then
                    cbSymbols.Selected_Row = row
                    Exit For
                End If
            Next
            cbSymbols_Leave(Nothing, Nothing)
            Try

            Catch ex As Exception

            End Try
        End If

        ' The quantity is the absolute available amount plus the TPSL remaining amount when
        ' modifying. That remaining amount comes from the first filtered row of IgroupConsol2's
        ' grid and stays 0 on any error. Example: available "-1,500" with remaining 200 gives
        ' 1700.
        Dim AvaialeQty As Decimal = 0
        Dim remQty As Decimal = 0

        ''get the available qty
        AvaialeQty = System.Math.Abs(Val(e.Row.Cells("available").Value.ToString.Replace(",", "")))

        ''Get the Remaining in TPSL
        Try
            If isModifying Then
                remQty = System.Math.Abs(Val(IgroupConsol2.iGridgrouped.Rows.GetFilteredInNonGroupByRows(0).Cells("Remaining").Value.ToString.Replace(",", "")))
            End If
        Catch ex As Exception

        End Try
        ''set the order quantity
        txtqty.Text = AvaialeQty + remQty



        ' Custodians are refilled before one is selected from cell 10.
        FillCustodian()
        Try
            cbosub.Value = e.Row.Cells(11).Value
        Catch ex As Exception

        End Try

        Try

            ' Only an enabled combo is searched. The first row whose column 1 equals cell 10 is
            ' selected, and custodianFilled is set.
            If e.Row.Cells(10).Value <> "" Then

                If CboCustodian.Enabled = True Then
                    Dim k As Integer
                    For k = 0 To CboCustodian.Rows.Count - 1
                        If CboCustodian.Rows(k).Cells(1).Value = e.Row.Cells(10).Value Then
                            CboCustodian.SelectedRow = CboCustodian.Rows(k)
                            custodianFilled = True
                            Exit For
                        End If


                    Next
                End If
            End If
        Catch ex As Exception

        End Try
        ' Selecting RdQty fires RdQty_GotFocus, which moves focus to txtqty. The following
        ' txtPrice.Select leaves focus on the price box.
        txtValue.Text = ""
        RdQty.Select()
        txtPrice.Select()
    End Sub

    Private Sub RdQty_GotFocus(sender As Object, e As EventArgs) Handles RdQty.GotFocus
        If IsClosed = True Then
            Exit Sub
        End If
        txtqty.Focus()
    End Sub

    ''' <summary>
    ''' Reformats the value with thousands separators and up to eight decimals, so "12500.5" becomes
    ''' "12,500.5". It then moves focus to the price and recalculates.
    ''' </summary>
    Private Sub txtValue_Leave(sender As Object, e As EventArgs) Handles txtValue.Leave
        Try
            If IsClosed = True Then
                Exit Sub
            End If
            txtValue.Text = Format(CDec(Val(StripCommas(txtValue.Text))), "#,0.########")
            txtPrice.Focus()
            CalculateValue()
            DoingComme = False
            calcCom()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtValue_MouseDown(sender As Object, e As MouseEventArgs) Handles txtValue.MouseDown
        If IsClosed = True Then
            Exit Sub
        End If
        If txtValue.Text.Length > 0 Then
            txtValue.SelectAll()
            calcCom()
        End If
    End Sub


    ''' <summary>
    ''' Empty text is ignored. While the box is enabled, the commission and cost labels reset to "0"
    ''' before recalculation.
    ''' </summary>
    Private Sub txtValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
        If IsClosed = True Then
            Exit Sub
        End If


        If txtValue.Text = "" Then Exit Sub
        If txtValue.Enabled = True Then
            lblCom.Text = "0"
            lblcost.Text = "0"
        End If

        CalculateValue()
        DoingComme = False
        calcCom()
    End Sub

    ''' <summary>
    ''' Focus on the market-value checkbox is passed straight to the value box.
    ''' </summary>
    Private Sub chkMarketValue_GotFocus(sender As Object, e As EventArgs) Handles chkMarketValue.GotFocus
        If IsClosed = True Then
            Exit Sub
        End If
        txtValue.Focus()
    End Sub


    ''' <summary>
    ''' Packs the id, name and cash table into a portdata value for ShowCash. A null id or a closed
    ''' form ends the call early.
    ''' </summary>
    Public Sub cashIscoming(ByVal id As String, ByVal name As String, ByVal dt As DsObjects.DtCashNewDataTable)
        If IsClosed = True Then
            Exit Sub
        End If


        If IsNothing(id) Then Exit Sub
        Try
            If IsClosed Then Exit Sub
            ' Off the UI thread, Invoke blocks until ShowCash has run on the grid's thread.
            If UltraGrid2.InvokeRequired Then
                Dim cashData As portdata
                cashData.id = id
                cashData.name = name
                cashData.ds = dt
                ' No Invoke is attempted while the grid is being disposed.
                If UltraGrid2.Disposing Then Exit Sub
                UltraGrid2.Invoke(New GeneralDelegate3(AddressOf ShowCash), cashData)
            Else
                If IsClosed Then Exit Sub
                Dim cashData As portdata
                cashData.id = id
                cashData.name = name
                cashData.ds = dt

                ShowCash(cashData)
            End If
        Catch ex As Exception


        End Try


    End Sub
End Class
End Namespace
