' Drives the symbol picker of an order form and the controls that depend on the chosen symbol.
' Typing in cbSymbols reloads and drops down the symbol list, and Enter or Tab moves to the
' quantity box. Selecting a row sets the form title and market, then refills the validity,
' instruction and order-option controls from Master.ObjDsAll. Leaving the box restores saved
' OrderSettings while modifying, starts bkFillWatchlist, and refills custodians through
' FillCustodian and FormatCustodian when the symbol changed. Flags shared across handlers
' (isclosed, test, isModifying, fromTab, custodianFilled, gf) decide which steps run; Option
' Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports Infragistics.Win.UltraWinGrid
Imports System.Threading
Imports Infragistics.Documents.Excel
Imports ZalriVio
Imports System.Xml
Imports System.Runtime.InteropServices
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinTabControl

Namespace CYBENIX
    Partial Public Class frmConsol
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Key handler for the symbol combo: Enter or Tab confirms the symbol and moves on, and any
        ''' other key except the arrows re-runs the lookup. Exceptions, including Rows(0) on an
        ''' empty list, are swallowed by the empty Catch.
        ''' </summary>
        Private Sub cbSymbols_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            If isclosed = True Then Exit Sub
            Try

                If e.KeyData = Windows.Forms.Keys.Enter Or e.KeyData = Windows.Forms.Keys.Tab Then
                    ' test is cleared by every non-Enter/Tab key, so the first Enter or Tab after
                    ' typing only sets test and returns. The following Enter or Tab is the one
                    ' that selects a row and moves focus.
                    If test = False Then 'cheeck  the issue of selecting tab wants to jump directly after selecting with enter, not required to press enter twice 
                        test = True
                        e.SuppressKeyPress = False
                        Exit Sub
                    Else
                    End If
                    ' With no row chosen, the first list row is taken so later handlers such as
                    ' RowSelected and FillCustodian have a SelectedRow to read.
                    If IsNothing(cbSymbols.SelectedRow) Then
                        cbSymbols.Rows(0).Selected = True
                    End If
                    txtqty.Focus()
                Else
                    test = False
                    ' Arrow keys return early so moving through the open dropdown does not reload
                    ' the list and lose the highlighted row.
                    If e.KeyData = Windows.Forms.Keys.Up Or e.KeyData = Windows.Forms.Keys.Down Then
                        Exit Sub
                    End If
                    ' The text is upper-cased before LoadItems. DoEvents lets the reloaded list
                    ' render before the dropdown is opened, and then lets the dropdown paint
                    ' before the caret is adjusted.
                    cbSymbols.Text = cbSymbols.Text.ToUpper
                    cbSymbols.AutoCompleteMode = Windows.Forms.AutoCompleteMode.SuggestAppend
                    LoadItems(Nothing)
                    Application.DoEvents()
                    cbSymbols.PerformAction(Infragistics.Win.UltraWinGrid.UltraComboAction.Dropdown)
                    cbSymbols.AutoCompleteMode = Windows.Forms.AutoCompleteMode.SuggestAppend
                    Application.DoEvents()
                    ' After the first typed character the caret is placed after it with nothing
                    ' selected, so the next keystroke appends instead of replacing the letter.
                    If cbSymbols.Text.Length = 1 Then
                        cbSymbols.SelectionStart = cbSymbols.Text.Length
                        cbSymbols.SelectionLength = 0
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Runs when focus leaves the symbol box; text shorter than two characters is ignored.
        ''' While modifying an order, OrderSettings entries are read by index: 2 expiry id, 3
        ''' instruction key, 4 day offset, 5 maximum, 6 minimum.
        ''' </summary>
        Public Sub cbSymbols_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymbols.Leave
            If isclosed = True Then Exit Sub
            If cbSymbols.Text.Length < 2 Then Exit Sub
            If Me.isModifying = True Then
                Dim MNum As Integer = 0
                Dim found As Boolean = False
                Dim i As Integer
                Try
                    If Me.OrderSettings.Length <> 0 Then
                        Try

                            Me.cbValidity.Items.Clear()
                            Dim marketidd As String = Me.marketid
                            ' DtExp column 0 holds the market id and column 2 the description. Val
                            ' compares the two numerically, so "05" matches "5".
                            For i = 0 To Master.ObjDsAll.DtExp.Rows.Count - 1
                                If Val(Master.ObjDsAll.DtExp.Rows(i).Item(0)) = Val(marketidd) Then
                                    Me.cbValidity.Items.Add(Master.ObjDsAll.DtExp.Rows(i).Item(2))
                                End If
                            Next
                            Dim drExp As DataRow()
                            ' If no expiry row has ExpiryId equal to OrderSettings(2), the
                            ' validity text falls back to "None" and cboDays is left unchanged.
                            drExp = Master.ObjDsAll.DtExp.Select("ExpiryId = " & OrderSettings(2))
                            If drExp IsNot Nothing AndAlso drExp.Length > 0 Then
                                Me.cbValidity.Text = DirectCast(drExp(0), DsObjects.DtExpRow).ExpiryDesc
                                ' The day box shows today plus the saved offset; for example,
                                ' OrderSettings(4) = "3" gives the short date three days from now.
                                Me.cboDays.Text = FormatDateTime(Now.AddDays(Val(OrderSettings(4))), DateFormat.ShortDate)
                            Else
                                Me.cbValidity.Text = "None"
                            End If

                        Catch ex As Exception
                            Master.Logger("Consol: cbSymbols Leave Function   ", Now, ex.Message + "|" + ex.StackTrace)
                        End Try
                        Try
                            Try
                                ' Adds each instruction of this market once. The inner loop jumps
                                ' to notFound on the first duplicate DataValue, so repeated rows
                                ' in DtMarketInstruction do not produce repeated items.
                                For Each dv As DataRow In Master.ObjDsAll.DtMarketInstruction.Rows
                                    If Val(dv.Item(0)) = Val(Me.marketid) Then
                                        Dim insertItem As Boolean = True
                                        For i = 0 To cboInst.Items.Count - 1
                                            If dv.Item(2) = Me.cboInst.Items(i).DataValue Then
                                                insertItem = False
                                                GoTo notFound
                                            End If
                                        Next
notFound:
                                        If insertItem = True Then
                                            Me.cboInst.Items.Add(dv.Item(2))
                                        End If
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                            Try
                                Dim dtx As DataRow()
                                ' Looks up the instruction whose column-1 value equals
                                ' OrderSettings(3), quoted as text, and shows its column-2 value.
                                ' When nothing matches, "None" is shown.
                                dtx = Master.ObjDsAll.DtMarketInstruction.Select("[" & Master.ObjDsAll.DtMarketInstruction.Columns(1).ColumnName & "] = " & "'" & OrderSettings(3) & "'")
                                If dtx.Length > 0 Then
                                    Me.cboInst.Text = dtx(0)(2)
                                Else
                                    Me.cboInst.Text = "None"

                                End If
                            Catch ex As Exception
                            End Try
                        Catch ex As Exception
                            Master.Logger("Consol2: cbSymbols Leave Function   ", Now, ex.ToString)
                        End Try

                        ' A saved value of 0 means no limit was set, so the box is blanked. For
                        ' example, OrderSettings(5) = 0 leaves txtmax empty, while 12.5 shows
                        ' "12.5".
                        If Not OrderSettings(5) = 0.0 Then
                            Me.txtmax.Text = OrderSettings(5)
                        Else
                            Me.txtmax.Text = ""
                        End If
                        If Not OrderSettings(6) = 0.0 Then
                            Me.txtmin.Text = OrderSettings(6)
                        Else
                            Me.txtmin.Text = ""
                        End If
                    End If
                Catch ex As Exception
                    ' Any failure while restoring settings locks the four order-option controls
                    ' and clears Master.isNotModifyEnabled.
                    Me.cboInst.Enabled = False
                    Me.cbValidity.Enabled = False
                    Me.txtmax.Enabled = False
                    Me.txtmin.Enabled = False
                    Master.isNotModifyEnabled = False
                End Try
            End If
            ' In both branches a leave flagged by fromTab only clears the flag and skips the
            ' watchlist load. Otherwise the symbol text goes into symb, and bkFillWatchlist starts
            ' only if it is idle, so a leave during a running load starts nothing new.
            If Me.calledForSpicialTID = False Then
                If Me.fromTab = True Then
                    Me.fromTab = False
                    Exit Sub
                End If
                symb = cbSymbols.Text
                If Me.bkFillWatchlist.IsBusy = False Then
                    Me.bkFillWatchlist.RunWorkerAsync()
                End If
            Else
                If Me.fromTab = True Then
                    Me.fromTab = False
                    Exit Sub
                End If
                symb = cbSymbols.Text
                If Me.bkFillWatchlist.IsBusy = False Then
                    Me.bkFillWatchlist.RunWorkerAsync()
                End If

            End If
            ' lastSymbolSelectedForCus is cleared here and not set in this handler, so
            ' FillCustodian runs whenever the remembered symbol differs from the current text.
            If Me.lastSymbolSelectedForCus <> Me.cbSymbols.Text Then ' change custdian in case of the symbol is chnaged 
                Me.lastSymbolSelectedForCus = ""
                FillCustodian()
            End If
        End Sub
        ''' <summary>
        ''' Rebuilds the custodian combo for the market of the selected symbol by copying matching
        ''' rows of Master.objDtCustodian into a new table. When custodianFilled is set, one call is
        ''' skipped and the flag is cleared. It also exits early when there is no text or no
        ''' selected row.
        ''' </summary>
        Public Sub FillCustodian()

            If isclosed = True Then
                Exit Sub
            End If
            If Me.custodianFilled = True Then
                Me.custodianFilled = False
                Exit Sub
            End If

            Try
                If cbSymbols.Text = "" Then
                    Exit Sub
                End If
                If cbSymbols.SelectedRow Is Nothing Then
                    Exit Sub
                End If
                If cbSymbols.SelectedRow.Index < 0 Then
                    Me.CboCustodian.Enabled = False
                    Exit Sub
                End If

                Dim checkdefault As Boolean = True
                Dim markts As List(Of String) = New List(Of String)
                Dim objNew As New DsCustodian.DtCustodianDataTable

                ' The market id is derived from the market name in cell 2 of the selected symbol
                ' row, and custodian rows are matched on their column 2.
                Dim curMarkt_Id As String = GetMarketID(cbSymbols.SelectedRow.Cells(2).Value)
                Dim symb As String = cbSymbols.Text.Trim
                Dim TickerId As String = CType(cbSymbols.SelectedRow.Cells(0).Value, String)

                Dim isDefault As Boolean

                isDefault = False

                ' With no custodians loaded at all, the combo is blanked and disabled.
                If Master.objDtCustodian.Rows.Count = 0 Then
                    Me.CboCustodian.Text = ""
                    Me.CboCustodian.Enabled = False
                    Exit Sub
                End If

                ' SyncLock serialises concurrent fills on the same combo, and
                ' BeginUpdate/EndUpdate batch the redraw. The inner Catch handles every failure,
                ' so EndUpdate is still reached after an error.
                SyncLock CboCustodian
                    CboCustodian.BeginUpdate()
                    Try
                        For Each dr As DataRow In Master.objDtCustodian.Rows
                            If dr.Item(2) = curMarkt_Id Then
                                objNew.ImportRow(dr)
                            End If
                        Next
                    Catch ex As Exception
                    End Try
                    If objNew.Rows.Count = 0 Then
                        CboCustodian.Text = ""
                        checkdefault = True
                    End If
                    Try
                        ' Every row copied above already matches curMarkt_Id, so isDefault ends
                        ' True exactly when objNew has rows. The combo is enabled only in that
                        ' case.
                        For Each dr As DataRow In objNew.Rows
                            If dr.Item(2) = curMarkt_Id Then

                                isDefault = True
                            Else
                                objNew.Rows.Remove(dr)
                            End If
                        Next
                        If isDefault = True Then
                            checkdefault = False
                        Else
                            checkdefault = True
                        End If
                        If checkdefault = True Then
                            CboCustodian.Text = ""
                            Me.CboCustodian.Enabled = False

                        Else
                            Me.CboCustodian.Enabled = True
                            ' The bound table is the same objNew after FormatCustodian. The
                            ' display column follows Master.Lang: "0" shows englishName, any other
                            ' value shows arabicName.
                            Me.CboCustodian.DataSource = FormatCustodian(objNew)

                            If Master.Lang = "0" Then
                                Me.CboCustodian.DisplayMember = "englishName"
                            Else
                                Me.CboCustodian.DisplayMember = "arabicName"
                            End If

                            ' Columns 0, 2 and 5 are hidden, and only the name column of the
                            ' current language stays visible next to the ID column.
                            Me.CboCustodian.DisplayLayout.Bands(0).Columns(0).Hidden = True
                            Me.CboCustodian.DisplayLayout.Bands(0).Columns(2).Hidden = True

                            Me.CboCustodian.DisplayLayout.Bands(0).Columns(5).Hidden = True
                            Me.CboCustodian.DisplayLayout.Bands(0).Columns(1).Header.Caption = "ID"
                            Me.CboCustodian.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الإسم"
                            Me.CboCustodian.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Name"

                            If Master.Lang = 0 Then
                                Me.CboCustodian.DisplayLayout.Bands(0).Columns(4).Hidden = True
                            Else
                                Me.CboCustodian.DisplayLayout.Bands(0).Columns(3).Hidden = True
                            End If

                            ' The preselected row is the first one whose column 0 equals "1",
                            ' falling back to row 0. For example, column-0 values "0", "1", "1"
                            ' select index 1.
                            Dim RightIndex As Integer = 0
                            Dim I As Integer
                            For I = 0 To Me.CboCustodian.Rows.Count - 1
                                If CboCustodian.Rows(I).Cells(0).Value = "1" Then
                                    RightIndex = I
                                    Exit For
                                End If
                            Next
                            ' Preselection happens only while CustSelectedFirstTime is False. A
                            ' custodian passed in through CalledCust, when CalledFromPos is set,
                            ' takes priority over the default row.
                            If CustSelectedFirstTime = False Then
                                If CalledFromPos = True And CalledCust.Length > 0 Then
                                    Me.CboCustodian.Text = CalledCust
                                Else
                                    Me.CboCustodian.SelectedRow = CboCustodian.Rows(RightIndex)
                                End If
                            Else
                            End If
                        End If
                    Catch ex As Exception
                        MsgBox(" Error in FillCustodian in Console :: " & ex.Message & " | " & ex.StackTrace)
                    End Try

                    CboCustodian.EndUpdate()

                End SyncLock

            Catch ex As Exception
                Master.Logger("Consol2 , FillCustodian ", Now, ex.Message + " | " + ex.StackTrace)
            End Try
        End Sub
        ''' <summary>
        ''' Sets captions and hides columns by marking their ColumnMapping Hidden on the passed
        ''' table, then returns that same table. When isclosed is set, Exit Function returns
        ''' Nothing.
        ''' </summary>
        Public Function FormatCustodian(ByVal DtCust As DsCustodian.DtCustodianDataTable) As DsCustodian.DtCustodianDataTable
            If isclosed = True Then
                Exit Function
            End If
            DtCust.Columns(1).Caption = "ID"
            DtCust.Columns(4).Caption = "Name"
            DtCust.Columns(3).Caption = "Name"
            DtCust.Columns(0).ColumnMapping = MappingType.Hidden
            DtCust.Columns(2).ColumnMapping = MappingType.Hidden
            DtCust.Columns(5).ColumnMapping = MappingType.Hidden

            ' Master.Lang 0 hides column 4 and keeps column 3; any other language hides column 3
            ' instead.
            If Master.Lang = 0 Then

                DtCust.Columns(4).ColumnMapping = MappingType.Hidden
            Else
                DtCust.Columns(3).ColumnMapping = MappingType.Hidden
            End If
            Return DtCust
        End Function
        ''' <summary>
        ''' Row selection is ignored while isModifying is set, so an order under modification keeps
        ''' its restored settings. SelectedTID takes the new ticker only when gf is already True,
        ''' and gf is then set to True for the next selection.
        ''' </summary>
        Private Sub cbSymbols_RowSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
            If isclosed = True Then Exit Sub
            Try
                Dim dgb As String
                If Me.isModifying = False Then
                    Me.isModifying = False
                End If
                If Me.isModifying = True Then
                    Exit Sub
                End If
                Me.LookupTickerID = CType(e.Row.Cells(0).Value, String)
                If Me.gf = True Then
                    Me.SelectedTID = Me.LookupTickerID
                End If
                gf = True
                dgb = CType(e.Row.Cells(2).Value, String)
                If Me.BuySell = 1 Then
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
                ' The title becomes side~symbol@market. For example, BuySell 1, English, cell 1
                ' "ABC" and market "XYZ" give "Buy~ABC@XYZ".
                Me.Text = Me.Text + "~" & e.Row.Cells(1).Value & "@" & dgb
                Dim qrym As Integer
                ' The market is found by its English name; qrym keeps the last match's MarketID
                ' and stays 0 when none matches. DGCX hides RDsh and txtValue, while other markets
                ' show them only when txtContract is hidden.
                Dim linq = From item In Master.MyMarkets Where item.Market_Name_E = dgb.Trim Select item
                For Each it As Markets In linq
                    qrym = it.MarketID
                    Try
                        If it.MarketSymbol = "DGCX" Then
                            RDsh.Visible = False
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

                ' Validity choices are rebuilt from DtExp rows of the selected market, using the
                ' same column layout as in cbSymbols_Leave.
                cbValidity.Clear()
                Try
                    Me.cbValidity.Items.Clear()
                    Dim marketid As String = qrym
                    Dim i As Integer
                    For i = 0 To Master.ObjDsAll.DtExp.Rows.Count - 1
                        If Val(Master.ObjDsAll.DtExp.Rows(i).Item(0)) = Val(qrym) Then
                            Me.cbValidity.Items.Add(Master.ObjDsAll.DtExp.Rows(i).Item(2))
                        End If
                    Next
                Catch ex As Exception
                End Try
                Try
                    ' Instructions are rebuilt without duplicates and the first is selected. On an
                    ' empty list SelectedIndex = 0 throws, and the empty Catch swallows it.
                    Me.cboInst.Items.Clear()
                    For Each dr As DataRow In Master.ObjDsAll.DtMarketInstruction.Rows
                        If Val(dr.Item(0)) = Val(qrym) Then
                            Dim i As Integer
                            Dim insertItem As Boolean = True
                            For i = 0 To cboInst.Items.Count - 1
                                If dr.Item(2) = Me.cboInst.Items(i).DataValue Then
                                    insertItem = False
                                    GoTo notFound
                                End If
                            Next
notFound:
                            If insertItem = True Then
                                Me.cboInst.Items.Add(dr.Item(2))
                            End If

                        End If
                    Next
                    cboInst.SelectedIndex = 0
                Catch ex As Exception
                End Try
                Try
                    Me.txtmax.Enabled = True
                    Me.txtmin.Enabled = True

                    Me.cboOddlots.Visible = False
                    Dim drAll As DataRow()
                    ' For DtMarktOrderOption rows of this market whose column 1 equals the
                    ' symbol's cell 2: column 5 or 6 being zero disables max or min. Column 7
                    ' equal to 1 shows cboOddlots with its first entry chosen.
                    drAll = Master.ObjDsAll.DtMarktOrderOption.Select("Market_Id = " & qrym)

                    Dim i As Integer
                    For i = 0 To drAll.Length - 1
                        If Val(drAll(i).Item(1)) = Val(e.Row.Cells(2).Value) Then
                            If Val(drAll(i).Item(5)) = 0.0 Then
                                Me.txtmax.Enabled = False
                            End If
                            If Val(drAll(i).Item(6)) = 0.0 Then
                                Me.txtmin.Enabled = False
                            End If
                            If Val(drAll(i).Item(7)) = 1 Then
                                Me.cboOddlots.Visible = True
                                Me.cboOddlots.SelectedIndex = 0
                            End If
                        End If
                    Next


                Catch ex As Exception
                End Try
            Catch ex As Exception
            End Try
            Try
                ' The instruction box is hidden when the list is empty or holds only "None", and
                ' shown otherwise.
                If Me.cboInst.Items.Count = 0 Then
                    Me.cboInst.Visible = False
                    Me.lblSP.Visible = False
                ElseIf Me.cboInst.Items.Count = 1 Then
                    If Me.cboInst.Items(0).ToString.ToUpper = "NONE" Then
                        Me.cboInst.Visible = False
                        Me.lblSP.Visible = False
                    Else
                        Me.cboInst.Visible = True
                        Me.lblSP.Visible = True
                    End If
                Else
                    Me.cboInst.Visible = True
                    Me.lblSP.Visible = True
                End If
                ' A market with no validity rows gets a single "Day" entry with value 1, so
                ' selecting index 0 always has an item. The box is kept out of the tab order in
                ' both cases.
                If Me.cbValidity.Items.Count = 0 Then
                    Me.cbValidity.Items.Add(1, "Day")
                End If
                Me.cbValidity.SelectedIndex = 0
                If Me.cbValidity.Items.Count = 0 Then
                    Me.cbValidity.TabStop = False
                Else
                    Me.cbValidity.TabStop = False
                End If
            Catch ex As Exception
            End Try

        End Sub
        ''' <summary>
        ''' Starts DoComm on a new thread and returns at once without waiting. Repeated calls start
        ''' separate threads that can run at the same time.
        ''' </summary>
        Public Sub calcCom()

            If isclosed = True Then Exit Sub
            Dim BT As New Threading.Thread(AddressOf DoComm)
            BT.Start()
        End Sub

    End Class
End Namespace
