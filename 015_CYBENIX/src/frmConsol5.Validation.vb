' Handles the order-entry side of a consolidated trading form: it shows a print link for brokers,
' validates symbol, quantity, price and order size before an order goes out, and turns
' holding-grid double-clicks into a pre-filled buy or sell order. Incoming cash data from other
' threads is marshalled to the UI thread through cashIscoming, which calls doPrort. doPrort
' rebuilds the cash grid and then calls UpdateCashCBO, which merges the rows into crMain behind
' the available-for-trading combo. Many handlers return early once isclosed is set, so late events
' after closing do nothing. Option Compare Text makes every string "=" here case-insensitive, so
' "Broker" matches "broker".
Option Compare Text

Imports ZalriVio

Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

#Region "Delegates"


#End Region

#Region "Variables"

#End Region

#Region "Controls"
#End Region


    ''' <summary>
    ''' Remembers the order id in OrderNumToPrint and shows a green print link for brokers only;
    ''' every other user type gets the link hidden. BeginInvoke queues the call on the UI thread and
    ''' returns at once, so a caller on a worker thread does not wait for the link to change.
    ''' </summary>
    Private Sub SetUpLink(ByVal OrderId As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of String)(AddressOf SetUpLink), OrderId)
        Else
            Try
                If UserType = "broker" Then
                    OrderNumToPrint = OrderId
                    ' Lang 0 gives English text laid out left to right; any other value gives
                    ' Arabic text laid out right to left.
                    If Lang = 0 Then
                        Try
                            lnkPrintOrderDetails.Text = "Print Order " & OrderId & " Details"
                            lnkPrintOrderDetails.RightToLeft = Windows.Forms.RightToLeft.No
                            lnkPrintOrderDetails.BackColor = Color.LightGreen
                            lnkPrintOrderDetails.Visible = True
                        Catch ex As Exception

                        End Try



                    Else
                        Try
                            lnkPrintOrderDetails.Text = "طباعة تفاصيل الطلب رقم " & OrderId
                            lnkPrintOrderDetails.RightToLeft = Windows.Forms.RightToLeft.Yes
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


        End If

    End Sub

#Region "Validate cbo values"


#End Region


#Region "Validate input"
    ''' <summary>
    ''' Returns True only when every check passes and the final watchlist check succeeds. NotError
    ''' starts False and is set in one place, so every early exit and every failed branch returns
    ''' False.
    ''' </summary>
    Function ValidateInputs() As Boolean
        Dim temp As Boolean
        Dim NotError As Boolean

        If isclosed Then Return NotError
        Master.BroadCastBackRequest()
        ' A blank, zero or non-numeric user field sets temp; for clients it is refilled with
        ' userid. temp stays True, so this call still returns False and the user must submit
        ' again.
        If Trim(txtUName.Text) = "" Or Val(txtUName.Text) <= 0 Then
            temp = True
            If Master.UserType = "client" Then
                txtUName.Text = userid
            Else

            End If

        End If



        ' The checks run in order and stop at the first failure: symbol, quantity, then price.
        ' Each failure shows one message in the form language and moves focus to the field at
        ' fault.
        If cbSymbols.UltraTextEditor1.Text = "" Then
            If Master.Lang = 0 Then
                MsgBox("Symbol field should not be empty", vbExclamation, "Error")

            Else
                MsgBox("يجب تعبئة خانة الرمز", vbExclamation, "خطأ")
            End If
            temp = True
            cbSymbols.Focus()
        ElseIf Val(txtqty.Text) <= 0 Then
            If Master.Lang = 0 Then
                MsgBox("Quantity should be greater than Zero", vbExclamation, "Error")
            Else
                MsgBox("يجب أن يكون عدد الأسهم أكبر من صفر", vbExclamation, "خطأ")
            End If
            temp = True
            txtqty.Focus()
            txtqty.SelectAll()
        ElseIf Val(txtPrice.Text.Replace(",", "")) <= 0 And Not chkMarketValue.Checked Then
            If Master.Lang = 0 Then
                MsgBox("Price should be greater than Zero", vbExclamation, "Error")
            Else
                MsgBox("يجب أن يكون السعر أكبر من صفر", vbExclamation, "خطأ")
            End If
            temp = True
            Try
                ' An empty price opens the price link handler with no sender or args instead of
                ' just focusing the box.
                If txtPrice.Text = "" Then
                    lblPrice_LinkClicked(Nothing, Nothing)
                Else
                    txtPrice.Focus()
                    txtPrice.SelectAll()
                End If

            Catch ex As Exception

            End Try

        Else
            If Master.UserType = "client" Then
                ' The order-size warning runs only for clients and only when WarnOrderOverUSD is
                ' positive; zero or below turns it off.
                If Master.WarnOrderOverUSD > 0 Then
                    Dim TestBool As Boolean = False
                    Dim ExchangeOfSymbol As Double = 0
                    ' Looks for markets whose MarketSymbol matches the selected symbol row. If
                    ' several match, the last one's rate wins; TestBool records that at least one
                    ' was found.
                    For Each item As Markets In MyMarkets.Where(
                        Function(mkt)
                            Return mkt.MarketSymbol = cbSymbols.Selected_Row.Cells("MarketSymbol").Value
                        End Function).Select(Function(mkt)
                                                 Return mkt
                                             End Function)
                        'Now i need to get the exchange of it
                        TestBool = True
                        ExchangeOfSymbol = item.DollarExchangeRate

                    Next
                    If TestBool Then


                        ' The 0.0001 keeps a zero rate from dividing by zero. For example, a value
                        ' of "37,500" with rate 3.75 gives 37500 / 3.7501 ≈ 9999.7, which is
                        ' compared with the threshold.
                        Dim tempv As Double = CDbl((txtValue.Text.Replace(",", ""))) / (0.0001 + ExchangeOfSymbol)
                        If tempv > Master.WarnOrderOverUSD Then
                            Dim f As New frmWarning()
                            f.Label1.Text = "Warning! You are attempting to place an order that is greater than or equal to USD " & Format(Master.WarnOrderOverUSD, "###,###,###.00") & ". Are you sure you wish to continue?"
                            Dim dr As DialogResult = f.ShowDialog()
                            f.Dispose()
                            ' Only Cancel blocks the order; any other result of the warning dialog
                            ' lets it go on.
                            If dr = Windows.Forms.DialogResult.Cancel Then
                                temp = True
                                txtPrice.Focus()
                                txtPrice.SelectAll()
                            End If
                        End If
                    End If

                End If
            End If

            ' Reads column 16 of the first watchlist row, so the table needs at least one row. A
            ' zero there fails the check even when all the fields above passed.
            If Me.DsWatchlist.DtWatchlistDs.Rows(0)(16) = 0 Then
                temp = True
                Me.cbSymbols.Focus()
                cbSymbols.Select()
                Master.BroadCastFrontRequiest()
            Else
                NotError = Not temp
                Master.BroadCastFrontRequiest()
            End If
        End If


        Return NotError


    End Function

#Region "Calc Values"


#End Region

#End Region


#Region "Form Events"
    ''' <summary>
    ''' A price change recomputes the order value and then the commission, in that order.
    ''' </summary>
    Public Sub txtPrice_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.ValueChanged

        If isclosed Then Return
        CalculateValue()
        calcCom()
    End Sub

#End Region

#Region "ToolStrip"

    ''' <summary>
    ''' Switches to sell mode from the tool strip. Unlike its buy counterpart, it does not check
    ''' isclosed first.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
        setSellMode()
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs)
        If isclosed Then Return
        setBuyMode()
    End Sub

#End Region


#Region "Holding Grid Edits"
    ''' <summary>
    ''' Saves the holding grid layout whenever a column is moved, as long as the grid has rows. Lang
    ''' 1 writes the Arabic file and any other value writes cons.xml; save errors are ignored.
    ''' </summary>
    Private Sub Holding_AfterColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterColPosChangedEventArgs) Handles Holding.AfterColPosChanged
        Try
            If Holding.Rows.Count > 0 Then
                If Not Lang = 1 Then
                    Holding.DisplayLayout.Save(MyDataPath & "cons.xml") 'Saving 1
                Else
                    Holding.DisplayLayout.Save(MyDataPath & "consAR.xml") 'Saving 1
                End If
            End If
        Catch
        End Try

    End Sub
    Private Sub Holding_AfterSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BandEventArgs) Handles Holding.AfterSortChange
        If isclosed Then Return
        ' Only the primary sort column gets an arrow; the header images of all columns are
        ' cleared first so the old arrow disappears.
        SortIndex = CType(Holding.DisplayLayout.Bands(0).SortedColumns(0).Index, Integer)
        Holding.DisplayLayout.Bands(0).Columns(0).Header.Appearance.Reset()
        Holding.DisplayLayout.Bands(0).Columns(1).Header.Appearance.Reset()
        Holding.DisplayLayout.Bands(0).Columns(2).Header.Appearance.Reset()
        Holding.DisplayLayout.Bands(0).Columns(3).Header.Appearance.Reset()
        Holding.DisplayLayout.Bands(0).Columns(4).Header.Appearance.Reset()
        For Each col As Infragistics.Win.UltraWinGrid.UltraGridColumn In Holding.DisplayLayout.Bands(0).Columns
            col.Header.Appearance.Reset()
        Next
        ' The primary sort column gets a right-aligned up arrow when ascending and a down arrow
        ' otherwise.
        If Holding.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Ascending Then
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Right
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageUp
        Else
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Right
            Holding.DisplayLayout.Bands(0).Columns(SortIndex).Header.Appearance.Image = Definitions.ImageDown
        End If

    End Sub
    ''' <summary>
    ''' Turns a double-clicked holding into a new order. Unless an order is being modified, a
    ''' negative cell 4 (for example -100) selects buy mode and zero or positive selects sell mode.
    ''' </summary>
    Private Sub Holding_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles Holding.DoubleClickRow
        If isclosed Then Return
        If Not isModifying Then
            If e.Row.Cells(4).Value < 0 Then
                setBuyMode()
            Else
                setSellMode()
            End If
        End If

        Dim testMarketSymbol As String = e.Row.Cells(2).Value
        ' While modifying, a row for another symbol is ignored, so the symbol of the order under
        ' edit cannot change.
        If e.Row.Cells(1).Value <> cbSymbols.UltraTextEditor1.Text And isModifying Then Exit Sub

        If e.Row.Cells(1).Value <> cbSymbols.UltraTextEditor1.Text Then
            ' Search is off while the symbol text is written, so typing it does not trigger a
            ' search; the list is then filtered and the leave handler run. The loop picks the row
            ' whose market and symbol both match, because one symbol can appear under several
            ' markets.
            cbSymbols.disableSearch()
            cbSymbols.UltraTextEditor1.Text = e.Row.Cells(1).Value
            cbSymbols.DoFilter()
            cbSymbols.EnableSearch()
            cbSymbols_Leave(Nothing, Nothing)
            For Each item As Infragistics.Win.UltraWinGrid.UltraGridRow In cbSymbols.UltraGrid1.Rows
                If (item.Cells("MarketSymbol").Value = testMarketSymbol) And (item.Cells("Symbol").Value = cbSymbols.UltraTextEditor1.Text) Then
                    cbSymbols.Selected_Row = item
                    Exit For
                End If
            Next
            Try

            Catch ex As Exception

            End Try
        End If

        ' Takes the size of the available quantity, so a position of -200 fills 200 into the
        ' quantity box.
        txtqty.Text = Math.Abs(CInt(e.Row.Cells("available").Value))


        FillCustodian()
        Try
            cbosub.Value = e.Row.Cells(11).Value
        Catch ex As Exception 'Just for casing a value

        End Try

        ' The custodian is matched on column 1 only when the combo is enabled. custodianFilled is
        ' set on the first match, and a row with no custodian leaves the combo as it is.
        Try
            If e.Row.Cells(10).Value <> "" Then
                If CboCustodian.Enabled Then
                    For i As Integer = 0 To CboCustodian.Rows.Count - 1
                        If CboCustodian.Rows(i).Cells(1).Value = e.Row.Cells(10).Value Then
                            CboCustodian.SelectedRow = CboCustodian.Rows(i)
                            custodianFilled = True
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception '=If the custodian cannot be found in the list, do nothing

        End Try

        ' The value is cleared so it is recalculated from the new quantity and price.
        txtValue.Text = ""

        ' Selecting RdQty fires its GotFocus, which moves focus to the quantity box; the price box
        ' is then selected, so focus ends on the price.
        RdQty.Select()
        txtPrice.Select()
    End Sub

#Region "Value Test"


#End Region

#End Region


    ''' <summary>
    ''' Focus arriving on the quantity radio button goes straight on to the quantity box.
    ''' </summary>
    Private Sub RdQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdQty.GotFocus
        If isclosed Then Return
        txtqty.Focus()
    End Sub

    Private Sub txtValue_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.Leave
        Try
            If isclosed Then Return
            ' Stripping commas, Fix and CLng cut the value to whole units before it is regrouped.
            ' For example, "12,345.67" becomes 12345.67, then 12345, then "12,345". Any error in
            ' this handler is ignored.
            txtValue.Text = Format(CLng(Fix(Val(StripCommas(txtValue.Text)))), "#,0.####")

            txtPrice.Focus()
            CalculateValue()
            ' DoingComme is cleared before calcCom so the commission is recomputed from the
            ' reformatted value.
            DoingComme = False
            calcCom()
        Catch
        End Try

    End Sub

    Private Sub txtValue_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtValue.MouseDown
        If isclosed Then Return
        ' Clicking a non-empty value box selects all its text for overtyping and refreshes the
        ' commission.
        If txtValue.Text.Length > 0 Then
            txtValue.SelectAll()
            calcCom()
        End If
    End Sub

    Private Sub txtValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
        If isclosed Then Return
        CalculateValue()

    End Sub

    ''' <summary>
    ''' Focus arriving on the market-value checkbox goes on to the value box.
    ''' </summary>
    Private Sub chkMarketValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMarketValue.GotFocus
        If isclosed Then Return
        txtValue.Focus()
    End Sub

    ''' <summary>
    ''' Receives cash data for one user id and packs id, name and table into a portdata for doPrort.
    ''' Invoke is synchronous, so a calling worker thread waits until doPrort has finished on the UI
    ''' thread. Any error here is ignored.
    ''' </summary>
    Public Sub cashIscoming(ByVal id As String, ByVal name As String, ByVal dt As DsObjects.DtCashNewDataTable)
        If isclosed Then Return
        Try
            If isclosed Then Return
            If UltraGrid2.InvokeRequired Then

                Dim Porte As frmConsol4.portdata
                Porte.id = id
                Porte.name = name
                Porte.ds = dt
                'That check was added for solving issue I was facing where form was getting closed but function was still running and then raising invalid operation error. Now it shouldn't.
                If UltraGrid2.Disposing Then Return
                UltraGrid2.Invoke(New Definitions.GeneralDelegate3(AddressOf doPrort), Porte)

            Else
                If isclosed Then Return
                Dim Porte As frmConsol4.portdata
                Porte.id = id
                Porte.name = name
                Porte.ds = dt
                doPrort(Porte)
            End If

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Merges a fresh available-for-trade table into crMain, using CurrencySymbol plus UserId as
    ''' the key. If crMain holds USD and EUR for one user and cr holds USD and GBP, USD's Amount is
    ''' updated, EUR is removed and GBP is added. Runs on the UI thread through Invoke.
    ''' </summary>
    Public Sub UpdateCashCBO(cr As DsObjects.DtAvailableForTradeDataTable)
        If cboAvForTrading.InvokeRequired Then
            cboAvForTrading.Invoke(New Definitions.GeneralDelegate3(AddressOf UpdateCashCBO), cr)

        Else
            Dim SelectedCBORow As Infragistics.Win.UltraWinGrid.UltraGridRow
            Try
                If Not IsNothing(cboAvForTrading.SelectedRow) Then
                    SelectedCBORow = cboAvForTrading.SelectedRow
                End If
            Catch ex As Exception

            End Try

            cboAvForTrading.SuspendLayout()
            cboAvForTrading.SuspendRowSynchronization()
            ' An empty crMain just receives a copy of every incoming row. Rows are copied through
            ' ItemArray because a DataRow can belong to only one DataTable.
            If crMain.Rows.Count = 0 Then
                For Each r As DsObjects.DtAvailableForTradeRow In cr.Rows
                    crMain.Rows.Add(r.ItemArray)
                Next
            Else
                Dim ExistingRows As New Queue(Of DsObjects.DtAvailableForTradeRow)
                Dim NewRows As New Queue(Of DsObjects.DtAvailableForTradeRow)

                ' Rows to remove and to add go into queues and are applied only after both loops
                ' end. Changing crMain.Rows while it is being enumerated would throw.
                For Each r As DsObjects.DtAvailableForTradeRow In crMain.Rows
                    Dim IsExisting As Boolean = False
                    For Each nr As DsObjects.DtAvailableForTradeRow In cr.Rows
                        If (r("CurrencySymbol") = nr("CurrencySymbol")) And (r("UserId") = nr("UserId")) Then
                            r("Amount") = nr("Amount")
                            IsExisting = True

                        End If

                    Next
                    If Not IsExisting Then
                        ExistingRows.Enqueue(r)
                    End If
                Next
                For Each r As DsObjects.DtAvailableForTradeRow In cr.Rows
                    Dim IsExisting As Boolean = False
                    For Each nr As DsObjects.DtAvailableForTradeRow In crMain.Rows
                        If (r("CurrencySymbol") = nr("CurrencySymbol")) And (r("UserId") = nr("UserId")) Then
                            IsExisting = True
                        End If

                    Next
                    If Not IsExisting Then
                        NewRows.Enqueue(r)
                    End If

                Next

                Try
                    If ExistingRows.Count > 0 Then
                        Do While ExistingRows.Count <> 0
                            crMain.Rows.Remove(ExistingRows.Dequeue)
                        Loop
                    End If
                Catch ex As Exception

                End Try
                Try
                    If NewRows.Count > 0 Then

                        Do While NewRows.Count <> 0
                            Dim r As DsObjects.DtAvailableForTradeRow = NewRows.Dequeue
                            crMain.Rows.Add(r.ItemArray)


                        Loop

                    End If
                Catch ex As Exception

                End Try

            End If
            ' The previous selection is put back. If there was none, the first row is selected,
            ' which needs at least one row.
            If Not IsNothing(SelectedCBORow) Then
                cboAvForTrading.SelectedRow = SelectedCBORow
            Else
                cboAvForTrading.SelectedRow = cboAvForTrading.Rows(0)
            End If
            cboAvForTrading.ResumeLayout()
            cboAvForTrading.ResumeRowSynchronization()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the cash grid from a portdata, but only when its id is numerically equal to the
    ''' user field. Val makes "0042" match "42". The SyncLock on UltraGrid2 keeps two of these
    ''' updates from interleaving.
    ''' </summary>
    Public Sub doPrort(ByVal obj As Object)
        If isclosed Then Return

        SyncLock UltraGrid2
            Dim data As frmConsol4.portdata = CType(obj, frmConsol4.portdata)

            Dim id As String = data.id
            Dim name As String = data.name

            ' The scroll position is saved before the rebind so the view can be put back
            ' afterwards; errors from DoCal2 do not stop the update.
            Dim selected As Object = UltraGrid2.ActiveRowScrollRegion.ScrollPosition
            UltraGrid2.SuspendLayout()
            UltraGrid2.SuspendRowSynchronization()
            Try
                DoCal2()

            Catch

            End Try


            If Val(id) = Val(txtUName.Text) Then
                txtUName.Enabled = Not isModifying
                ' With no table, layout and row sync are resumed before leaving, so the grid is
                ' not left suspended. Exit Sub inside SyncLock still releases the lock.
                If IsNothing(data.ds) Then UltraGrid2.ResumeLayout() : UltraGrid2.ResumeRowSynchronization() : Exit Sub
                Try
                    UczCashCntrl1.doPortFromConsole(obj)

                Catch ex As Exception

                End Try
                Try
                    Dim ds As DsObjects.DtCashNewDataTable = data.ds
                    Dim pds As New DsObjects.DtAvailableForTradeDataTable
                    ' An empty table leaves the grid and the combo as they were.
                    If ds.Rows.Count > 0 Then
                        For intcounter = 0 To ds.Rows.Count - 1
                            ' Each cash row is taken from column 1 and column 3, plus the user id,
                            ' "Trading" and 0. Column 3 has commas stripped and is regrouped with
                            ' at least two decimals, so "1,234.5" becomes "1,234.50".
                            pds.AddDtAvailableForTradeRow(ds.Rows(intcounter)(1), id, "Trading", 0, Format(Val(ds.Rows(intcounter)(3).ToString.Replace(",", "")), "###,##0.00#"))
                        Next
                        UltraGrid2.DataSource = pds
                        UltraGrid2.DataBind()
                        UltraGrid2.ActiveRowScrollRegion.ScrollPosition = selected
                        ' On the UI thread UpdateCashCBO runs at once, so the combo is merged
                        ' before the grid resumes.
                        UpdateCashCBO(pds)
                    End If

                Catch ex As Exception
                    Master.Logger("TradeStation: Protfolio Income  Function   ", Now, ex.Message & " | " & ex.StackTrace)
                End Try


            End If
            UltraGrid2.ResumeLayout()
            UltraGrid2.ResumeRowSynchronization()
        End SyncLock

    End Sub

End Class
End Namespace
