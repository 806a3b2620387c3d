' Drives the symbol, instruction, validity and custodian parts of an order-entry form. Selecting a
' symbol row rebuilds the validity and instruction lists for that symbol's market and shows or
' hides the inputs that depend on them. Leaving the symbol box can restore saved order settings in
' modify mode, start the watchlist background fill, and reload custodians when the symbol text has
' changed. FillCustodian filters the master custodian table by the selected row's market, shapes
' it with FormatCustodian, binds it and picks a default, a remembered or a position-supplied
' custodian. Option Compare Text makes all string comparisons here case-insensitive.
Option Compare Text

Imports System.Windows.Forms.Integration

Imports System.Xml.XPath
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports System.Threading
Imports System.Net.Sockets
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinToolbars
Namespace CYBENIX
Partial Public Class frmConsol3
    Inherits System.Windows.Forms.Form

    ' Symbol text for which custodians were last loaded from the symbol box.
    Private lastSymbolLoadedForCustodians As String = ""

    ''' <summary>
    ''' Leave logic for the symbol box. It closes the popup and restores the form's accept and
    ''' cancel buttons before any early exit, so they are reset even when the form is closing or the
    ''' text is under two characters.
    ''' </summary>
    Sub cbSymbols_Leave_old(ByVal sender As Object, ByVal e As System.EventArgs)

        cbSymbols.UltraPopupControlContainer1.Close()
        Me.AcceptButton = cmdSubmit
        Me.CancelButton = Button1
        If isclosed = True Then
            Exit Sub
        End If

        If cbSymbols.UltraTextEditor1.Text.Length < 2 Then
            Exit Sub
        End If

        ' Typing a symbol other than myselectedS clears CalledFromPos, so FillCustodian no longer
        ' applies the position-supplied custodian.
        If myselectedS <> cbSymbols.UltraTextEditor1.Text Then
            CalledFromPos = False
        End If
        If isModifying = True Then
            Dim k = 0
            Dim stopLimi As Boolean = False
            Try
                ' A non-empty array converts to True here. A Nothing array throws into the outer
                ' Catch, which disables the order inputs.
                If OrderSettings.Length Then
                    Try


                        cbValidity.Items.Clear()
                        Dim myMarketID As String = marketid
                        Dim mk As Integer = 0
                        ' Val compares market ids numerically, so "07" matches "7" and non-numeric
                        ' text counts as 0. Column 2 of each matching expiry row becomes a
                        ' validity item.
                        For mk = 0 To Master.ObjDsAll.DtExp.Rows.Count - 1
                            If Val(Master.ObjDsAll.DtExp.Rows(mk).Item(0)) = Val(myMarketID) Then
                                cbValidity.Items.Add(Master.ObjDsAll.DtExp.Rows(mk).Item(2))

                            End If

                        Next

                        ' OrderSettings(2) holds the saved expiry id and OrderSettings(4) a day
                        ' offset. For example, an offset of 3 puts today plus three days, as a
                        ' short date, into cboDays.
                        Dim rowsMarketExp() As DataRow = Master.ObjDsAll.DtExp.Select("ExpiryId='" & OrderSettings(2) & "'")


                        If rowsMarketExp.Length > 0 Then
                            cbValidity.Text = CType(rowsMarketExp(0), DsObjects.DtExpRow).ExpiryDesc
                            cboDays.Text = FormatDateTime(Now.AddDays(Val(OrderSettings(4))), DateFormat.ShortDate)
                        Else
                            cbValidity.Text = "None"
                        End If
                    Catch ex As Exception
                        Master.Logger("Consol: cbSymbols Leave Function   ", Now(), ex.Message & "|" & ex.StackTrace)
                    End Try

                    Try

                        Try
                            For Each dr As DataRow In Master.ObjDsAll.DtMarketInstruction.Rows
                                If Val(dr(0)) = Val(marketid) Then
                                    Dim newItem As Boolean = True
                                    Dim i As Integer = 0
                                    For i = 0 To cboInst.Items.Count - 1
                                        If dr(1) = cboInst.Items(i).DataValue Then
                                            newItem = False
                                            Exit For
                                        End If

                                    Next

                                    If newItem Then
                                        cboInst.Items.Add(dr(1), dr(2))

                                    End If
                                End If
                            Next
                        Catch ex As Exception

                        End Try


                        Try
                            cboInst.Items.Clear()
                            ' Rebuilds the instruction list from this market's rows, with column 1
                            ' as the value and column 2 as the display text. An inner scan skips
                            ' codes already added, so a code repeated in the table appears once.
                            For Each dr As DataRow In Master.ObjDsAll.DtMarketInstruction.Rows
                                If Val(dr(0)) = Val(marketid) Then
                                    Dim newItem As Boolean = True
                                    Dim i As Integer = 0
                                    For i = 0 To cboInst.Items.Count - 1
                                        If dr(1) = cboInst.Items(i).DataValue Then
                                            newItem = False
                                            Exit For
                                        End If

                                    Next

                                    If newItem Then
                                        cboInst.Items.Add(dr(1), dr(2))

                                    End If
                                End If
                            Next
                            ' Selecting index 0 and calling AfterCloseUp applies the stop-price
                            ' visibility for the default before the saved instruction is restored
                            ' below.
                            cboInst.SelectedIndex = 0
                            cboInst_AfterCloseUp(Nothing, Nothing)

                        Catch ex As Exception

                        End Try
                        Try
                            Dim rowsMarketInst() As DataRow
                            ' Only the first row with that instruction id is used. If its code
                            ' is not in the list, index 0 stays selected.
                            rowsMarketInst = Master.ObjDsAll.DtMarketInstruction.Select("InstructionID = '" & OrderSettings(3) & "'")
                            If rowsMarketInst.Length > 0 Then

                                Dim i As Integer = 0
                                Dim foundedItemIndex As Integer = 0
                                For i = 0 To cboInst.Items.Count - 1
                                    If cboInst.Items(i).DataValue.ToString = rowsMarketInst(0).Item(1).ToString Then
                                        foundedItemIndex = i
                                        Exit For
                                    End If

                                Next
                                cboInst.SelectedIndex = foundedItemIndex
                                ' ValueChanged is called instead of AfterCloseUp, so the
                                ' stop-price box is shown or hidden without taking focus.
                                cboInst_ValueChanged(Nothing, Nothing)
                            Else

                                cboInst.Text = "None"
                            End If
                        Catch ex As Exception

                        End Try


                    Catch ex As Exception
                        Master.Logger("Consol: cbSymbols Leave Function   ", Now(), ex.ToString())
                    End Try
                    ' These indexes sit outside the inner Try blocks, so an array shorter than
                    ' seven elements fails here and lands in the outer Catch. A zero value leaves
                    ' the box empty.
                    If OrderSettings(5) <> 0 Then
                        txtmax.Text = (OrderSettings(5))
                    Else
                        txtmax.Text = ""
                    End If

                    If (OrderSettings(6)) <> 0 Then
                        txtmin.Text = (OrderSettings(6))
                    Else
                        txtmin.Text = ""

                    End If
                End If
            Catch ex As Exception
                ' Any failure while restoring settings locks the instruction, validity, max and
                ' min inputs and clears Master.isNotModifyEnabled.
                cboInst.Enabled = False
                cbValidity.Enabled = False
                txtmax.Enabled = False
                txtmin.Enabled = False
                Master.isNotModifyEnabled = False

            End Try

        End If
        ' A pending fromTab flag is consumed and ends the leave early, skipping the custodian
        ' reload and focus move. Only when calledForSpicialTID is False is the watchlist fill
        ' started, and IsBusy is checked because RunWorkerAsync throws on a busy BackgroundWorker.
        If calledForSpicialTID = False Then
            If fromTab Then
                fromTab = False
                Exit Sub
            End If
            symb = cbSymbols.UltraTextEditor1.Text
            If bkFillWatchlist.IsBusy <> True Then
                bkFillWatchlist.RunWorkerAsync()
            End If
        Else
            If fromTab Then
                fromTab = False
                Exit Sub
            End If
            symb = cbSymbols.UltraTextEditor1.Text
        End If
        ' Custodians reload only when the text differs from the last loaded one, compared
        ' case-insensitively. Clearing lastSymbolSelectedForCus drops the remembered text before
        ' FillCustodian runs.
        If lastSymbolLoadedForCustodians <> cbSymbols.UltraTextEditor1.Text Then
            lastSymbolLoadedForCustodians = cbSymbols.UltraTextEditor1.Text
            lastSymbolSelectedForCus = ""
            FillCustodian()
        End If
        ' DoEvents lets pending UI messages run before focus moves. Focus goes to txtUName when it
        ' is empty or Val gives 0 (for example "abc"), otherwise to quantity.
        Application.DoEvents()
        If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
            txtUName.Focus()
        Else
            txtqty.Focus()
        End If


    End Sub
    Private Sub cboInst_ValueChanged(sender As Object, e As EventArgs) Handles cboInst.ValueChanged
        ' Values 101 and 102 show the stop-price label and box, and any other value hides them.
        ' Value 105 ticks chkMarketValue, but no value unticks it.
        If cboInst.Value = 101 Or cboInst.Value = 102 Then
            lblstop.Visible = True
            txtStopPrice.Visible = True
        Else
            lblstop.Visible = False
            txtStopPrice.Visible = False
        End If
        If cboInst.Value = 105 Then
            chkMarketValue.Checked = True
        End If


    End Sub

    ''' <summary>
    ''' Applies the same visibility rules as ValueChanged and also moves focus into the stop price.
    ''' It does nothing once the form is closed.
    ''' </summary>
    Private Sub cboInst_AfterCloseUp(sender As Object, e As EventArgs) Handles cboInst.AfterCloseUp
        If isclosed = True Then
            Exit Sub
        End If
        If cboInst.Value = 101 Or cboInst.Value = 102 Then
            lblstop.Visible = True
            txtStopPrice.Visible = True
            txtStopPrice.Focus()
        Else
            lblstop.Visible = False
            txtStopPrice.Visible = False
        End If
        If cboInst.Value = 105 Then
            chkMarketValue.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Needs text and a selected symbol row. Without them it returns and leaves the combo as it
    ''' was, while a negative row index also disables the combo.
    ''' </summary>
    Sub FillCustodian()
        If isclosed = True Then
            Exit Sub
        End If
        Try
            Dim cntr As Integer
            If cbSymbols.UltraTextEditor1.Text = "" Then
                Exit Sub
            End If
            If cbSymbols.Selected_Row Is Nothing Then
                Exit Sub
            End If
            If cbSymbols.Selected_Row.Index < 0 Then
                CboCustodian.Enabled = False
                Exit Sub
            End If

            Dim isDelete As Boolean = True : Dim NoCustExi As Boolean = False
            Dim myFoundedRowsForDDL As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)
            Dim myDtCustFilterd As DsCustodian.DtCustodianDataTable = New DsCustodian.DtCustodianDataTable
            Dim dr As DataRow

            Dim selectedMarketId As String = cbSymbols.Selected_Row.Cells("MarketID").Value

            Dim selectedSymbol As String = cbSymbols.UltraTextEditor1.Text.Trim
            Dim tickerID As String = cbSymbols.Selected_Row.Cells("TickerID").Value

            NoCustExi = False
            ' With an empty master custodian table, the combo is cleared and disabled before any
            ' locking or binding.
            If Master.objDtCustodian.Rows.Count = 0 Then

                CboCustodian.Text = ""
                CboCustodian.Enabled = False

                Exit Sub
            End If

            ' SyncLock on the combo serialises this with other code locking the same object.
            ' BeginUpdate holds back repainting, and every path inside, including Exit Try below,
            ' still reaches EndUpdate.
            SyncLock CboCustodian
                CboCustodian.BeginUpdate()
                Try
                    ' ImportRow copies matching rows into a fresh table, so the master table is
                    ' not altered by the later removal and binding. Column 2 holds the market id.
                    For Each dr In Master.objDtCustodian.Rows
                        If dr(2) = selectedMarketId Then
                            myDtCustFilterd.ImportRow(dr)
                        End If
                    Next
                Catch ex As Exception

                End Try


                If myDtCustFilterd.Rows.Count = 0 Then
                    CboCustodian.Text = ""
                    NoCustExi = True


                End If


                Try


                    ' Every imported row already matches the market, so any row sets isDelete to
                    ' False. An empty table leaves isDelete True, which marks the market as having
                    ' no custodians.
                    For Each dr In myDtCustFilterd.Rows
                        If dr(2) = selectedMarketId Then
                            isDelete = False
                        Else
                            myDtCustFilterd.Rows.Remove(dr)
                        End If


                    Next
                    If isDelete = False Then

                        NoCustExi = False
                    Else
                        NoCustExi = True
                    End If

                    ' Exit Try skips binding but still reaches EndUpdate and the position-call
                    ' block after the lock.
                    If NoCustExi = True Then
                        CboCustodian.Text = ""
                        CboCustodian.Enabled = False
                        Exit Try

                    End If

                    ' When the user has not changed custodians, the current combo text is
                    ' remembered here and written back after rebinding.
                    If userchangedForCustodians = False Then

                        Try


                            lastSymbolSelectedForCus = CboCustodian.Text

                        Catch ex As Exception


                        End Try
                    Else


                    End If


                    CboCustodian.Enabled = True
                    ' Binding the formatted table replaces the list. The display member is the
                    ' English name when Master.Lang is "0" and the Arabic name otherwise.
                    CboCustodian.DataSource = FormatCustodian(myDtCustFilterd)

                    If Master.Lang = "0" Then
                        CboCustodian.DisplayMember = "englishName"

                    Else
                        CboCustodian.DisplayMember = "arabicName"
                    End If

                    ' This relies on the custodian column order: 0, 2 and 5 are hidden, 1 is the
                    ' ID, 3 the English name and 4 the Arabic name. Only one name column stays
                    ' visible per language.
                    CboCustodian.DisplayLayout.Bands(0).Columns(0).Hidden = True
                    CboCustodian.DisplayLayout.Bands(0).Columns(2).Hidden = True
                    CboCustodian.DisplayLayout.Bands(0).Columns(5).Hidden = True
                    CboCustodian.DisplayLayout.Bands(0).Columns(1).Header.Caption = "ID"
                    CboCustodian.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الإسم"
                    CboCustodian.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Name"
                    If Master.Lang = 0 Then
                        CboCustodian.DisplayLayout.Bands(0).Columns(4).Hidden = True

                    Else
                        CboCustodian.DisplayLayout.Bands(0).Columns(3).Hidden = True
                    End If

                    If userchangedForCustodians = True Then

                        ' Defaults to the first row whose column 0 is "1", or to row 0 if none is.
                        ' For example, column 0 values "0", "1", "1" select index 1.
                        Dim selectedRowIndex As Integer = 0
                        For cntr = 0 To CboCustodian.Rows.Count - 1
                            If CboCustodian.Rows(cntr).Cells(0).Value = "1" Then
                                selectedRowIndex = cntr
                                Exit For
                            End If

                        Next
                        If CustSelectedFirstTime = False Then
                            ' A position call with a non-empty CalledCust sets that text instead
                            ' of the default. Nothing is selected once CustSelectedFirstTime is
                            ' True.
                            If CalledFromPos = True And CalledCust.Length > 0 Then
                                CboCustodian.Text = CalledCust
                            Else
                                CboCustodian.SelectedRow = CboCustodian.Rows(selectedRowIndex)
                            End If


                        Else

                        End If
                        ' Resetting the flag makes the next reload keep the remembered text
                        ' instead of picking a default.
                        userchangedForCustodians = False
                    Else
                        CboCustodian.Text = lastSymbolSelectedForCus

                    End If
                Catch ex As Exception
                    Master.Logger("Consol3 ", Now(), " Error in FillCustodian in Console :: " & ex.Message & " | " & ex.StackTrace)
                End Try
                CboCustodian.EndUpdate()
            End SyncLock


            Try

                ' Runs after the lock even when no custodians were bound. It passes the position's
                ' quantity and custodian on unless IsCalledFromClosed is set.
                If CalledFromPos = True Then
                    If IsCalledFromClosed = False Then
                        CalledFromClosingPostionTab(qtyFromPos, CustFromPos)
                    End If


                End If
            Catch ex As Exception

            End Try

        Catch ex As Exception
            Master.Logger("Consol3 , FillCustodian ", Now(), ex.Message & " | " & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Changes the captions and column mappings of the given table in place and returns the same
    ''' instance. Columns 0, 2 and 5 are always hidden, plus 4 when Lang is 0 and 3 otherwise. Once
    ''' the form is closed, Exit Function returns Nothing.
    ''' </summary>
    Function FormatCustodian(ByVal DtCust As DsCustodian.DtCustodianDataTable) As DsCustodian.DtCustodianDataTable
        If isclosed = True Then
            Exit Function
        End If
        DtCust.Columns(1).Caption = "ID"
        DtCust.Columns(4).Caption = "Name"
        DtCust.Columns(3).Caption = "Name"
        DtCust.Columns(0).ColumnMapping = MappingType.Hidden
        DtCust.Columns(2).ColumnMapping = MappingType.Hidden
        DtCust.Columns(5).ColumnMapping = MappingType.Hidden
        If Master.Lang = 0 Then
            DtCust.Columns(4).ColumnMapping = MappingType.Hidden

        Else
            DtCust.Columns(3).ColumnMapping = MappingType.Hidden
        End If
        Return DtCust
    End Function

    ''' <summary>
    ''' Ignored while modifying, after close, or for a null row. SelectedTID takes the ticker id
    ''' only when FromWatchLst was already True, and the flag is then set, so later selections
    ''' update it.
    ''' </summary>
    Private Sub cbSymbols_RowSelected(sender As Object, e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
        If isclosed = True Then
            Exit Sub
        End If



        Try
            Dim WatchID As Integer
            Dim mymarketsymbol As String
            If isModifying = False Then
                isModifying = False
            End If
            If isModifying = True Then

                Exit Sub
            End If

            If IsNothing(e.Row) Then
                Exit Sub
            End If
            LookupTickerID = e.Row.Cells("TickerID").Value
            If FromWatchLst Then
                SelectedTID = LookupTickerID
            End If
            FromWatchLst = True
            mymarketsymbol = e.Row.Cells("MarketSymbol").Value
            ' Index rows leave the title unchanged. Other rows get "Buy" or "Sell" in the form
            ' language, chosen by BuySell = 1, followed by "~alias@market".
            If e.Row.Cells("IsIndex").Value = False Then
                If BuySell = 1 Then
                    If Master.Lang = 0 Then
                        Me.Text = "Buy"
                    Else
                        Me.Text = "شراء"
                    End If

                Else
                    If Master.Lang = 0 Then
                        Me.Text = "Sell"
                    Else
                        Me.Text = "بيع"
                    End If
                End If
                Me.Text = Me.Text & "~" & e.Row.Cells("SymbolAlias").Value & "@" & mymarketsymbol
            End If

            ' WatchID ends as the id of the last market whose symbol matches, or 0 if none does.
            ' That id drives the validity, instruction and option lookups below.
            Dim dgcxs = From item In Master.MyMarkets
                        Where item.MarketSymbol = mymarketsymbol



            Dim getdgcx = CType(dgcxs, Object)
            For Each oo As ZalriVio.Markets In getdgcx
                WatchID = oo.MarketID

                Try
                    ' DGCX hides the share option and value box and forces quantity entry. Other
                    ' markets bring them back only while txtContract is hidden.
                    If oo.MarketSymbol = "DGCX" Then
                        RDsh.Visible = False
                        RdQty.Checked = True
                        txtValue.Visible = False
                    Else
                        If txtContract.Visible = False Then
                            RDsh.Visible = True
                            txtValue.Visible = True
                        End If
                    End If
                Catch ex As Exception

                End Try
            Next


            cbValidity.Clear()

            Try
                cbValidity.Items.Clear()
                Dim myMarketID As String = WatchID
                Dim mk As Integer = 0
                For mk = 0 To Master.ObjDsAll.DtExp.Rows.Count - 1
                    If Val(Master.ObjDsAll.DtExp.Rows(mk).Item(0)) = Val(WatchID) Then
                        cbValidity.Items.Add(Master.ObjDsAll.DtExp.Rows(mk).Item(2))

                    End If

                Next
            Catch ex As Exception

            End Try

            Try
                ' Rebuilt with the same duplicate-skipping scan as the leave logic, with the first
                ' instruction selected.
                cboInst.Items.Clear()
                For Each dr As DataRow In Master.ObjDsAll.DtMarketInstruction.Rows
                    If Val(dr(0)) = Val(WatchID) Then
                        Dim newItem As Boolean = True
                        Dim i As Integer
                        For i = 0 To cboInst.Items.Count - 1
                            If dr(1) = cboInst.Items(i).DataValue Then
                                newItem = False
                                Exit For
                            End If

                        Next

                        If newItem Then
                            cboInst.Items.Add(dr(1), dr(2))

                        End If
                    End If
                Next
                cboInst.SelectedIndex = 0

            Catch ex As Exception

            End Try
            Try
                ' The max and min inputs are re-enabled and odd lots hidden before the scan, so
                ' one symbol's limits do not carry over to the next.
                txtmax.Enabled = True
                txtmin.Enabled = True
                cboOddlots.Visible = False

                Dim rowsmarketOptions() As DataRow
                ' For the option row whose column 1 equals the symbol row's cell 2, a zero in
                ' column 5 or 6 disables max or min, and a 1 in column 7 shows odd lots at their
                ' first entry.
                rowsmarketOptions = Master.ObjDsAll.DtMarktOrderOption.Select("Market_Id = " & WatchID)

                For ix = 0 To rowsmarketOptions.Length - 1
                    If Val(rowsmarketOptions(ix).Item(1)) = Val(e.Row.Cells(2).Value) Then
                        If Val(rowsmarketOptions(ix).Item(5)) = 0 Then
                            txtmax.Enabled = False
                        End If
                        If Val(rowsmarketOptions(ix).Item(6)) = 0 Then
                            txtmin.Enabled = False
                        End If
                        If Val(rowsmarketOptions(ix).Item(7)) = 1 Then
                            cboOddlots.Visible = True
                            cboOddlots.SelectedIndex = 0

                        End If

                    End If

                Next

            Catch ex As Exception

            End Try

            Try


            Catch ex As Exception

            End Try




        Catch ex As Exception

        End Try
        Try
            ' The instruction combo and lblSP are hidden when the list is empty or its only item
            ' reads "None" in any case, and shown otherwise.
            Dim icount As Integer = cboInst.Items.Count
            If icount = 0 Then
                cboInst.Visible = False
                lblSP.Visible = False
            ElseIf icount = 1 Then
                If cboInst.Items(0).ToString.ToUpper = "NONE" Then
                    cboInst.Visible = False
                    lblSP.Visible = False
                Else
                    cboInst.Visible = True
                    lblSP.Visible = True
                End If
            Else
                cboInst.Visible = True
                lblSP.Visible = True
            End If

            Dim icountvalidity As Integer = cbValidity.Items.Count

            ' An empty validity list gets the item 1, "Day", so index 0 exists for the selection
            ' that follows.
            If icountvalidity = 0 Then
                cbValidity.Items.Add(1, "Day")
            End If
            cbValidity.SelectedIndex = 0
            If icountvalidity = 0 Then
                cbValidity.TabStop = False
            Else
                cbValidity.TabStop = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Starts DoComm on a new thread on each call and returns without waiting for it. Nothing
    ''' starts after the form is closed.
    ''' </summary>
    Public Sub calcCom()
        If isclosed = True Then
            Exit Sub
        End If
        Dim t As New System.Threading.Thread(AddressOf DoComm)
        t.Start()
    End Sub
End Class
End Namespace
