' Builds a price trigger on one symbol that, once a market condition is met, either places an
' order or sends an email alert. The user ID comes from typing or the search dialog, and the
' symbol from an autocompleting grid combo fed from Master.DtSymbols. Leaving either field refills
' the custodian combo with entries for the symbol's market, and a user change also notifies Master
' on a worker thread. IsClosed is cleared in Load and set again in FormClosing, and most handlers
' check it first; Load subscribes catchname to NameReady and FormClosing removes it. Option
' Compare Text makes every = and <> string comparison here case-insensitive.
Option Compare Text

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Threading

Imports System.Xml
Imports System.Text.RegularExpressions

Imports Telerik.WinControls

Namespace CYBENIX
Public Class TriggersAlerts
    ''' <summary>
    ''' Tested against one keystroke at a time by cbSymbols_KeyPress. Inside a character class \b
    ''' means backspace, so Backspace passes along with letters, digits and . # _ ^ @ -.
    ''' </summary>
    Dim pattern As String = "^[A-Za-z0-9.#_^\b@\d_-]+$"
    ''' <summary>
    ''' Two-step flag for cbSymbols_KeyUp. The first Enter or Tab only sets it, and the second moves
    ''' focus to the quantity box. Any other key, and entering the user field, clear it.
    ''' </summary>
    Dim test As Boolean = False
    Public FirstRun = True
    ''' <summary>
    ''' Evaluated once, when the form instance is created, from the Master.ServerPath value at that
    ''' moment.
    ''' </summary>
    Dim TriggerUrl As String = Master.ServerPath & "/api/triggeractionapi.php?"
    ''' <summary>
    ''' The fields from here down to expire are filled by BtnSubmit_Click as query-string values.
    ''' Those taken from free text go through Uri.EscapeDataString first.
    ''' </summary>
    Dim userId As String
    Dim triggerType As String
    Dim outputType As String
    Dim Op As String
    Dim condition As String
    Dim tradeMode As String
    Dim quantity As String
    Dim limitAmount As String
    Dim expiration As String
    Dim opamount As String
    Dim custodianId As String
    Dim triggerAction As String
    Dim expire As String

    Dim UserEmail As String
    Public tickerId As String
    ''' <summary>
    ''' When Called is True, Load looks for the grid row whose Symbol and Market match these two
    ''' values and preselects it.
    ''' </summary>
    Public Symbol As String
    Public mkt As String
    ''' <summary>
    ''' The user value last handled by txtUName_Leave, so leaving the field again with the same text
    ''' does no repeat work.
    ''' </summary>
    Dim selectedUser As String
    ''' <summary>
    ''' When True, the next FillCustodian call only resets this flag and returns without rebuilding.
    ''' </summary>
    Dim custodianFilled As Boolean = False
    ''' <summary>
    ''' When True, FillCustodian binds the custodians but keeps the default row from being selected
    ''' automatically.
    ''' </summary>
    Public CustSelectedFirstTime As Boolean = False
    ''' <summary>
    ''' Starts True, so handlers raised before Load has run return at once.
    ''' </summary>
    Dim IsClosed As Boolean = True
    ''' <summary>
    ''' Set by the opener before showing the form. When True, Load skips the default radio and price
    ''' settings and preselects Symbol/mkt.
    ''' </summary>
    Public Called As Boolean = False
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' TopMost is dropped while the modal search dialog is open so it can sit above this form,
        ' and it is restored afterwards.
        If IsClosed Then Exit Sub
        TopMost = False
        Dim f As New frmSearch
        f.StartPosition = FormStartPosition.CenterScreen
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtUName.Text = Master.lastselectedUserID
            ' Calling the Leave handler directly runs the same custodian-refresh and user-change
            ' path as tabbing out of the field.
            txtUName_Leave(Nothing, Nothing)
        End If
        TopMost = True
    End Sub
    ''' <summary>
    ''' Normally runs on the worker thread started by txtUName_Leave, which is why the label reset
    ''' below is marshalled to the UI thread when needed.
    ''' </summary>
    Public Sub userchanged(ByVal uid As String, Optional ByVal withoutfocuse As Boolean = True)
        Try
            If IsClosed Then Exit Sub
            If Me.IsDisposed Then Exit Sub
            Try
                If Me.InvokeRequired Then
                    Me.Invoke(New MethodInvoker(Sub() lblname1.Text = ""))
                Else
                    lblname1.Text = ""
                End If
                Dim uidd = Trim(uid)
                ' UserActive works as a per-user counter under a lock shared by all threads. For
                ' example, the first time "123" is seen it adds ("123", 1) and starts
                ' Master.userIDChanged on a new thread. A later call raises the count to 2 and
                ' only forces a consolidated-data refresh.
                SyncLock Master.UserActive
                If Master.UserActive.ContainsKey(Trim(uidd)) Then
                    Master.UserActive(uidd) += 1
                    Master.objMasterAPIConnection.ForcRaiseConsolData()
                Else
                    Master.UserActive.Add(Trim(uidd), 1)
                    Dim o As New Thread(AddressOf Master.userIDChanged)
                    o.Start(uidd)
                End If
                End SyncLock
                Master.OrderPlaced = True
                Master.LastBalanceCheckTime = Master.LastBalanceCheckTime.AddMinutes(1)
                Master.LastusernameCheckTime = Master.LastusernameCheckTime.AddMinutes(1)
                Master.LastSubCheckTime = Master.LastSubCheckTime.AddMinutes(1)
                ' The comparison is case-insensitive under Option Compare Text, so "Client" also
                ' triggers the checks.
                If Master.UserType = "client" Then Master.objMasterAPIConnection.doallchecks(uid, True)
            Catch ex As Exception : Master.Logger("Consol: TxtID Search Function   ", Now, ex.Message & "|" & ex.StackTrace)
            End Try

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Handler for NameReady, attached in Load and detached in FormClosing. It shows the resolved
    ''' name and user ID from the event data and the email from Master.MappedEmail.
    ''' </summary>
    Public Sub catchname(ByVal username As MasterAPIConnection.userData)

        If IsClosed Then Exit Sub
        Try
            Try
                Dim ObjClientPortfolio As MasterAPIConnection.userData
                ObjClientPortfolio = username
                Dim PreviousName As String = lblname1.Text
                If Master.UserType = "broker" Then
                    lblname1.Visible = True
                    If Master.Lang <> 0 Then


                    End If
                End If
                ' The display name and sub-user names are looked up through ModAll by the trimmed
                ' UserId rather than read from the event data.
                lblname1.Text = ModAll.UserIdVsUserName(Trim(ObjClientPortfolio.UserId))
                ObjClientPortfolio.subUsers = ModAll.UserIdVsUserSubNames(Trim(ObjClientPortfolio.UserId))
                txtUName.Text = ObjClientPortfolio.UserId.ToString
                txtEmail.Text = Master.MappedEmail
                If ObjClientPortfolio.subUsers Is Nothing Then Exit Sub

            Catch ex As Exception
                Master.Logger("Consol: Name Income  Function   ", Now, ex.ToString)
            End Try
        Catch ex As Exception
            Master.Logger("Consol: Name Income 2  Function   ", Now, ex.ToString)
        End Try
    End Sub
    Private Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocus
        If IsClosed Then Exit Sub
        cbSymbols.SelectAll()

        ' With no user entered, focus is sent back to the user field, so a symbol can't be picked
        ' before a user.
        If Trim(txtUName.Text) = "" Then

            txtUName.Focus()
        Else
        End If

    End Sub
    Private Sub cbSymbols_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbSymbols.KeyPress

        ' The KeyChar is converted to a one-character string for the match. Any character outside
        ' the pattern is swallowed by setting Handled.
        If Regex.IsMatch(e.KeyChar, pattern) Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtUName_Leave(sender As Object, e As EventArgs) Handles txtUName.Leave
        If IsClosed Then Exit Sub
        Dim s As String = txtUName.Text
        If s = selectedUser Then Exit Sub
        selectedUser = s
        ' A Tag of anything other than "Called", including an unset Tag, clears and disables the
        ' custodian combo before FillCustodian tries to repopulate it.
        If Not (Me.Tag = "Called") = True Then
            SyncLock CboCustodian
                CboCustodian.DataSource = Nothing
                CboCustodian.Text = ""
                CboCustodian.Enabled = False
                FillCustodian()
            End SyncLock
        End If

        ' The user-change work runs on its own thread so it doesn't block the UI. The current text
        ' is passed as the thread argument.
        Dim o As New Thread(AddressOf userchanged)
        o.Start(txtUName.Text)
    End Sub
    ''' <summary>
    ''' Selects the whole text of the given editor and marks that the first entry has happened.
    ''' </summary>
    Public Sub onMEnter(ByVal txt As UltraWinEditors.UltraTextEditor)
        If IsClosed Then Exit Sub
        txt.SelectionStart = 0
        txt.SelectionLength = txt.TextLength
        FirstRun = False
    End Sub
    Public Delegate Sub runtxt(ByVal txt As UltraWinEditors.UltraTextEditor)

    Private Sub txtUName_Enter(sender As Object, e As EventArgs) Handles txtUName.Enter

        If IsClosed Then Exit Sub
        ' With AcceptButton cleared, pressing Enter in the user field doesn't fire a default
        ' button.
        AcceptButton = Nothing
        test = False
        Dim d As New runtxt(AddressOf onMEnter)
        ' Queued with BeginInvoke so the select-all runs after the Enter event has finished rather
        ' than inside it.
        txtUName.BeginInvoke(d, txtUName)

    End Sub
    ''' <summary>
    ''' Rebuilds the custodian combo from the rows of Master.objDtCustodian whose third column
    ''' equals the market ID of the selected symbol. It returns early, with no change, when there is
    ''' no symbol text or no selected row.
    ''' </summary>
    Public Sub FillCustodian()
        If IsClosed Then Exit Sub
        If custodianFilled Then
            custodianFilled = False
            Exit Sub
        End If

        Try

            If cbSymbols.Text = "" Then
                Exit Sub
            End If
            If cbSymbols.SelectedRow Is Nothing Then
                Exit Sub
            End If

            ' A negative row index also disables the combo. The earlier exits leave the combo as
            ' it was.
            If cbSymbols.SelectedRow.Index < 0 Then
                CboCustodian.Enabled = False
                Exit Sub
            End If
            Dim q As Boolean = True
            Dim datatr As New List(Of String)
            Dim dataCust As New DsCustodian.DtCustodianDataTable
            ' The market ID is derived from the third cell of the selected symbol row through
            ' ModAll.GetMarketID.
            Dim mkt As String = ModAll.GetMarketID(cbSymbols.SelectedRow.Cells(2).Value)
            Dim sym As String = cbSymbols.Text.Trim
            Dim tid As String = cbSymbols.SelectedRow.Cells(0).Value
            Dim recieveCustodian As Boolean = False


            ' An empty custodian table means nothing can be offered, so the combo is blanked and
            ' disabled.
            If Master.objDtCustodian.Rows.Count = 0 Then
                CboCustodian.Text = ""
                CboCustodian.Enabled = False
                Exit Sub
            End If

            ' The lock on the combo serialises this rebuild with the reset done in txtUName_Leave.
            ' BeginUpdate holds repainting until EndUpdate below.
            SyncLock CboCustodian
                CboCustodian.BeginUpdate()
                Try
                    ' ImportRow copies each matching row into a fresh typed table, so the shared
                    ' master table is only read. Errors in this loop are ignored.
                    For Each row As DataRow In Master.objDtCustodian.Rows

                        If row(2) = mkt Then
                            dataCust.ImportRow(row)
                        End If
                    Next
                Catch ex As Exception
                End Try
                If dataCust.Rows.Count = 0 Then
                    CboCustodian.Text = ""
                    q = True
                End If
                Try
                    ' Every row here already passed the same market test during import, so
                    ' recieveCustodian ends True exactly when dataCust has at least one row.
                    For Each row As DataRow In dataCust.Rows

                        If row(2) = mkt Then
                            recieveCustodian = True
                        Else
                            dataCust.Rows.Remove(row)

                        End If
                    Next

                    If recieveCustodian = True Then
                        q = False
                    Else
                        q = True
                    End If
                    ' No custodian for this market leaves the combo unbound, blank and disabled.
                    If q = True Then
                        CboCustodian.DataSource = Nothing
                        CboCustodian.Text = ""
                        CboCustodian.Enabled = False
                    Else
                        CboCustodian.Enabled = True
                        ' FormatCustodian sets the column captions and hidden mappings on the
                        ' table before it is bound.
                        CboCustodian.DataSource = FormatCustodian(dataCust)

                        If Master.Lang = "0" Then
                            CboCustodian.DisplayMember = "englishName"
                        Else
                            CboCustodian.DisplayMember = "arabicName"
                        End If

                        ' Columns 0, 2 and 5 are always hidden and column 1 is shown as ID.
                        ' Columns 3 and 4 are the two name columns, and the language setting
                        ' decides which one stays visible.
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

                        ' The default is the first row whose first cell is "1", falling back to
                        ' row 0. For example, first cells "3", "1", "2" select row 1.
                        Dim custodianSelectedIndex As Integer = 0
                        Dim i As Integer
                        For i = 0 To CboCustodian.Rows.Count - 1

                            If CboCustodian.Rows(i).Cells(0).Value = "1" Then
                                custodianSelectedIndex = i
                                Exit For

                            End If
                        Next


                        If Not CustSelectedFirstTime Then
                            CboCustodian.SelectedRow = CboCustodian.Rows(custodianSelectedIndex)
                        Else
                        End If

                    End If

                Catch ex As Exception
                    ' Failures while binding are shown to the user. Failures outside the lock
                    ' section are only logged.
                    MsgBox(" Error in FillCustodian in TriggersAlerts :: " & ex.Message & " | " & ex.StackTrace)
                End Try
                ' Runs after the inner Try, so repainting resumes even if binding failed.
                CboCustodian.EndUpdate()
            End SyncLock

        Catch ex As Exception
            Master.Logger("TriggersAlerts , FillCustodian ", Now, ex.Message & " | " & ex.StackTrace)

        End Try
    End Sub
    ''' <summary>
    ''' Changes column metadata on the given table and returns that same table. It returns Nothing
    ''' once the form is closed.
    ''' </summary>
    Public Function FormatCustodian(ByVal DtCust As DsCustodian.DtCustodianDataTable) As DsCustodian.DtCustodianDataTable
        If IsClosed Then Return Nothing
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
    Private Sub TriggersAlerts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' IsClosed is set first so events and worker callbacks that arrive during or after closing
        ' return early. Removing the handler stops NameReady from reaching this form.
        IsClosed = True
        RemoveHandler Master.objMasterAPIConnection.NameReady, AddressOf catchname
    End Sub
    Private Sub TriggersAlerts_Load(sender As Object, e As EventArgs) Handles Me.Load

        IsClosed = False
        ' Paired with the RemoveHandler in FormClosing. The form must go through both Load and
        ' FormClosing to keep the subscription balanced.
        AddHandler Master.objMasterAPIConnection.NameReady, AddressOf catchname

        cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        ' The combo starts bound to the full symbol table with its first (ID) column hidden.
        ' LoadItems later rebinds it to a filtered copy.
        SyncLock cbSymbols
            cbSymbols.DataSource = Master.DtSymbols
            cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
        End SyncLock
        If Not Called Then
            cbSymbols.Enabled = True
            RBOrder.Checked = True
            RBMktVal.Checked = True
            RBBuy.Checked = True
            txtprice.Enabled = False
        End If

        ' Each combo starts on its first entry, which BtnSubmit maps to GT, LAST and expiration
        ' "0".
        CBOCondition.SelectedIndex = 0
        CBOperator.SelectedIndex = 0
        CBOExpiration.SelectedIndex = 0
        ' A mapped user ID, other than empty or "0", is filled in and processed as if the user had
        ' tabbed out of the field.
        If Master.mappedUserId <> "" AndAlso Master.mappedUserId <> "0" Then
            txtUName.Text = Master.mappedUserId
            txtUName_Leave(Nothing, Nothing)
        End If
        If Master.MappedEmail <> "" Then txtEmail.Text = Master.MappedEmail

        If Called Then
            ' Rows are matched on both Symbol and Market, case-insensitively. With no match no row
            ' is selected, and the Leave call below then leaves the custodian combo as it is.
            For index As Integer = 0 To cbSymbols.Rows.Count - 1
                If cbSymbols.Rows(index).Cells("Symbol").Value = Symbol Then
                    If cbSymbols.Rows(index).Cells("Market").Value = mkt Then
                        cbSymbols.SelectedRow = cbSymbols.Rows(index)
                        Exit For
                    End If
                End If
            Next
            cbSymbols_Leave(Nothing, Nothing)
        End If
    End Sub
    Private Sub cbSymbols_KeyUp(sender As Object, e As KeyEventArgs)

        If IsClosed Then Exit Sub

        Try
            ' The first Enter or Tab only arms the flag. The second one makes sure a row is
            ' selected, falling back to row 0, and moves on to the quantity box.
            If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
                If test Then
                    If IsNothing(cbSymbols.SelectedRow) Then cbSymbols.Rows(0).Selected = True
                    txtQty.Focus()

                Else
                    test = True
                    e.SuppressKeyPress = False

                End If
            Else
                test = False
                ' Arrow keys are left alone so the user can move through the open list.
                If e.KeyData = Keys.Up Or e.KeyData = Keys.Down Then
                Else

                    ' Other keys uppercase the text, rebuild the list filtered by the new prefix
                    ' and close the dropdown. DoEvents lets the rebound combo handle pending
                    ' messages between steps.
                    cbSymbols.Text = cbSymbols.Text.ToUpper
                    cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
                    LoadItems(Nothing)
                    Application.DoEvents()
                    cbSymbols.PerformAction(Infragistics.Win.UltraWinGrid.UltraComboAction.CloseDropdown)
                    cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
                    Application.DoEvents()
                    ' Keeps the caret after a single typed character, so the next keystroke
                    ' appends instead of replacing the selection.
                    If cbSymbols.Text.Length = 1 Then
                        cbSymbols.SelectionStart = cbSymbols.Text.Length
                        cbSymbols.SelectionLength = 0
                    End If


                End If
            End If

        Catch ex As Exception
        End Try

    End Sub

    Public Delegate Sub LoadDelegate(ByVal dd As Object)
    ''' <summary>
    ''' Off the UI thread it builds a row list and marshals the call to the UI thread, passing the
    ''' list as gr. The UI-thread branch doesn't read gr and filters from the combo text instead.
    ''' </summary>
    Public Sub LoadItems(ByVal gr As Object)
        If IsClosed Then Exit Sub
        If Me.InvokeRequired Then
            ' ToList below runs this deferred query on the calling thread before Invoke.
            Dim items As System.Collections.Generic.IEnumerable(Of DataRow) = From q As DataRow In Master.DtSymbols.Rows Where q(1).ToString = cbSymbols.Text Select q
            Dim d As New LoadDelegate(AddressOf LoadItems)
            Me.Invoke(d, New Object() {items.ToList})
        Else
            Dim preText As String = cbSymbols.Text
            Dim data As Object
            Dim extender As Extenders
            Dim dbTools As Tools.ToDb
            Dim filterText As String
            Try
                ' Split breaks on whitespace, and every piece is joined back with a single space
                ' between them.
                Dim arra() As String = preText.Split()
                ' For example, "AB" tab "CD" becomes "AB CD". Empty text becomes "", which every
                ' symbol starts with, so the first 100 rows are shown.
                For i As Integer = 0 To arra.Length - 1
                    filterText &= If(i > 0, " ", "") & arra(i)
                Next
                preText = filterText
            Catch ex As Exception
            End Try
            ' StartsWith is case-sensitive regardless of Option Compare, which is why KeyUp
            ' uppercases the text first. At most 100 rows are projected into Id, Symbol and
            ' Market.
            data = (From dr In Master.DtSymbols.AsEnumerable() Where dr.Field(Of String)(1).StartsWith(filterText) Select New With {Key .Id = dr.Field(Of String)("Tid"), Key .Symbol = dr.Field(Of String)("symbol"), Key .Market = dr.Field(Of String)("Market")}).Take(100)

            extender = New Extenders
            dbTools = New Tools.ToDb
            ' The projected sequence is turned into a DataTable and rebound, with the Id column
            ' hidden again as in Load.
            cbSymbols.DataSource = dbTools.ConvertToDataTable(data)
            cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
            cbSymbols.DataBind()
        End If
    End Sub
    Private Sub cbSymbols_Leave(sender As Object, e As EventArgs) Handles cbSymbols.Leave
        If IsClosed Then Exit Sub
        ' One-character text never triggers a custodian refresh.
        If cbSymbols.Text.Length < 2 Then Exit Sub
        ' Refreshes custodians only when the symbol differs from the one recorded the last time
        ' focus left the custodian combo.
        If lastSymbolSelectedForCus <> cbSymbols.Text Then
            lastSymbolSelectedForCus = ""

            FillCustodian()

        End If
    End Sub
    Private Sub cbSymbols_RowSelected(sender As Object, e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles cbSymbols.RowSelected
        If IsClosed Then Exit Sub
        Try
            If True Then
                ' The label reads Symbol@Market from the second and third cells, so a row with
                ' cells "ABC" and "XYZ" shows "ABC@XYZ". Errors are ignored.
                Dim mk As String = e.Row.Cells(2).Value
                lblSymbolDisc.Text = e.Row.Cells(1).Value & "@" & mk

                Dim xx As Object = From item In Master.MyMarkets Where item.MarketSymbol = mk Select item
                Dim mi As Integer
                For Each RowMarkets As ZalriVio.Markets In xx
                    mi = RowMarkets.MarketID
                Next
            End If

        Catch ex As Exception
        End Try
        Try
            If True Then

            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub RBMktVal_CheckedChanged(sender As Object, e As EventArgs) Handles RBMktVal.CheckedChanged
        ' A market-value order has no limit price, so the price box is disabled.
        If RBMktVal.Checked Then
            txtprice.Enabled = False
        Else
            txtprice.Enabled = True
        End If
    End Sub
    Private Sub txtQty_Enter(sender As Object, e As EventArgs) Handles txtQty.Enter

        If IsClosed Then Exit Sub
        ' On entry, commas are stripped and the value goes through Val so the text is a plain
        ' number, for example "1,250" becomes "1250".
        sender.text = Val(ModAll.StripCommas(sender.text))
    End Sub
    Private Sub txtQty_GotFocus(sender As Object, e As EventArgs) Handles txtQty.GotFocus

        If IsClosed Then Exit Sub
        txtQty.SelectAll()
    End Sub
    Private Sub txtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQty.KeyPress

        If IsClosed Then Exit Sub
        On Error Resume Next
        Dim chCode As Integer
        chCode = Asc(e.KeyChar)
        If chCode = 8 Then Exit Sub ' allow backspace
        ' Only digits and backspace get through, so the quantity is a whole number.
        If UCase(Chr((chCode))) > "9" Or UCase(Chr((chCode))) < "0" Then

            If e.KeyChar = Windows.Forms.Keys.Decimal.ToString Then Exit Sub
            e.Handled = True

        End If
    End Sub
    Private Sub txtQty_Leave(sender As Object, e As EventArgs) Handles txtQty.Leave

        ' Reformats with thousands separators on leave, for example "1250" becomes "1,250".
        txtQty.Text = Format(Val(ModAll.StripCommas(txtQty.Text)), "#,0")
        If IsClosed Then Exit Sub
        ' A quantity that reads as 0, including empty text, shows a message and returns focus to
        ' the box.
        If Val(txtQty.Text) = 0 Then
            MessageBox.Show("Value must be greater then 0 !", "Wrong Value", MessageBoxButtons.OK)
            txtQty.Focus()
            If txtQty.Text.Length > 0 Then txtQty.SelectAll()
        End If
    End Sub
    Private Sub txtQty_MouseDown(sender As Object, e As MouseEventArgs) Handles txtQty.MouseDown
        If IsClosed Then Exit Sub
        If txtQty.Text.Length > 0 Then txtQty.SelectAll()
    End Sub
    Private Sub txtprice_Enter(sender As Object, e As EventArgs) Handles txtprice.Enter

        If IsClosed Then Exit Sub
        If txtprice.Text.Length > 0 Then txtprice.SelectAll()
    End Sub
    Private Sub txtprice_KeyDown(sender As Object, e As KeyEventArgs) Handles txtprice.KeyDown

        If IsClosed Then Exit Sub

    End Sub
    Private Sub txtprice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprice.KeyPress
        If IsClosed Then Exit Sub
        Dim chCode As Integer
        chCode = Asc(e.KeyChar)
        If chCode = 8 Then Exit Sub ' allow backspace
        ' Digits and a dot are allowed. Everything else except backspace is swallowed.
        If Chr((chCode)) <> "." And (UCase(Chr((chCode))) > "9" Or UCase(Chr((chCode))) < "0") Then
            e.Handled = True
        End If
        ' A second dot is always rejected. If the current value reads as zero, for example ".",
        ' the text is reset to "0." with the caret at the end.
        If InStr(1, txtprice.Text, ".") > 0 And Chr((chCode)) = "." Then
            If Not (Val(txtprice.Text) = 0) Then
                e.Handled = True
            Else
                e.Handled = True
                txtprice.Text = "0."
                txtprice.Select(txtprice.Text.Length, 0)
            End If
        End If
    End Sub
    Private Sub txtprice_MouseDown(sender As Object, e As MouseEventArgs) Handles txtprice.MouseDown
        If IsClosed Then Exit Sub
        If txtprice.Text.Length > 0 Then txtprice.SelectAll()
    End Sub
    Private Sub txtOpAmount_Enter(sender As Object, e As EventArgs) Handles txtOpAmount.Enter

        If IsClosed Then Exit Sub
        If txtOpAmount.Text.Length > 0 Then txtOpAmount.SelectAll()
    End Sub
    Private Sub txtOpAmount_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOpAmount.KeyDown

    End Sub
    Private Sub txtOpAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOpAmount.KeyPress

        If IsClosed Then Exit Sub
        Dim chCode As Integer
        chCode = Asc(e.KeyChar)
        If chCode = 8 Then Exit Sub ' allow backspace
        ' Same digit-and-dot filter as the price box, including the "0." reset for a second dot on
        ' a zero value.
        If Chr((chCode)) <> "." And (UCase(Chr((chCode))) > "9" Or UCase(Chr((chCode))) < "0") Then
            e.Handled = True
        End If
        If InStr(1, txtOpAmount.Text, ".") > 0 And Chr((chCode)) = "." Then
            If Not (Val(txtOpAmount.Text) = 0) Then
                e.Handled = True
            Else
                e.Handled = True
                txtOpAmount.Text = "0."
                txtOpAmount.Select(txtOpAmount.Text.Length, 0)
            End If

        End If


    End Sub
    Private Sub txtOpAmount_Leave(sender As Object, e As EventArgs) Handles txtOpAmount.Leave
        If IsClosed Then
            Exit Sub
        End If

    End Sub
    Private Sub txtOpAmount_MouseDown(sender As Object, e As MouseEventArgs) Handles txtOpAmount.MouseDown
        If IsClosed Then Exit Sub
        If txtOpAmount.Text.Length > 0 Then txtOpAmount.SelectAll()
    End Sub
    ''' <summary>
    ''' Set when focus leaves the custodian combo and compared in cbSymbols_Leave to decide whether
    ''' to refill custodians.
    ''' </summary>
    Private lastSymbolSelectedForCus As String
    Private Sub CboCustodian_Leave(sender As Object, e As EventArgs) Handles CboCustodian.Leave
        If IsClosed Then Exit Sub
        lastSymbolSelectedForCus = cbSymbols.Text
    End Sub
    ''' <summary>
    ''' Holds "1" for buy and "2" for sell. BtnSubmit derives tradeMode from RBBuy directly rather
    ''' than from this field.
    ''' </summary>
    Dim BuySell As String = "1"
    Private Sub RBBuy_CheckedChanged(sender As Object, e As EventArgs) Handles RBBuy.CheckedChanged
        If RBBuy.Checked Then
            BuySell = 1
        Else
            BuySell = 2
        End If
    End Sub
    Private Sub RBSell_CheckedChanged(sender As Object, e As EventArgs) Handles RBSell.CheckedChanged
        If RBSell.Checked Then
            BuySell = 2
        Else
            BuySell = 1
        End If
    End Sub
    Private Sub txtEmail_GotFocus(sender As Object, e As EventArgs) Handles txtEmail.GotFocus

        If IsClosed Then Exit Sub
        If txtEmail.Text.Length > 0 Then txtEmail.SelectAll()
    End Sub
    ''' <summary>
    ''' Relies on the MailAddress constructor throwing FormatException for a malformed address.
    ''' </summary>
    Public Function IsAddressValid(ByVal text As String) As Boolean
        Try
            Dim addr As New System.Net.Mail.MailAddress(text)
            Return True
        Catch ex As FormatException
            Return False
        End Try
    End Function
    Private Sub txtEmail_Leave(sender As Object, e As EventArgs) Handles txtEmail.Leave
        ' Empty email is accepted. Non-empty text is checked after trimming, and invalid text
        ' keeps focus in the box.
        If txtEmail.Text.Length > 0 Then
            If Not IsAddressValid(txtEmail.Text.Trim) Then
                MessageBox.Show("Please make sure to enter a valid email !", "Incorrect email formate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtEmail.Focus()
                If IsClosed Then Exit Sub
                txtEmail.SelectAll()
            End If
        End If
    End Sub
    Private Sub txtTriggExp_GotFocus(sender As Object, e As EventArgs) Handles txtTriggExp.GotFocus

        If IsClosed Then Exit Sub
        If txtTriggExp.Text.Length > 0 Then txtTriggExp.SelectAll()
    End Sub
    Private Sub txtTriggExp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTriggExp.KeyPress

        If IsClosed Then Exit Sub
        Dim chCode As Integer
        chCode = Asc(e.KeyChar)
        If chCode = 8 Then Exit Sub ' allow backspace
        ' Only digits and backspace are accepted, so the value is a whole number.
        If UCase(Chr((chCode))) > "9" Or UCase(Chr((chCode))) < "0" Then
            If e.KeyChar = Windows.Forms.Keys.Decimal.ToString Then Exit Sub
            e.Handled = True
        End If
    End Sub
    Private Sub txtTriggExp_Leave(sender As Object, e As EventArgs) Handles txtTriggExp.Leave

        ' Clamps the value to 1..180, for example "0" or "" becomes "1" and "250" becomes "180".
        If Val(txtTriggExp.Text) <= 0 Then txtTriggExp.Text = "1"
        If Val(txtTriggExp.Text) > 180 Then txtTriggExp.Text = 180
    End Sub
    Private Sub BtnSubmit_Click(sender As Object, e As EventArgs) Handles BtnSubmit.Click

        ' Format URL for Trigger
        userId = Uri.EscapeDataString(Trim(txtUName.Text))
        If RBOrder.Checked Then
            triggerType = "ORDR"

        Else
            triggerType = "ALRT"
        End If
        ' Without a selected symbol row nothing is sent.
        If cbSymbols.SelectedRow Is Nothing Then Exit Sub
        tickerId = cbSymbols.SelectedRow.Cells(0).Value
        ' Operator codes follow the combo's item order. An index outside 0..3 keeps the value from
        ' the previous submit.
        Select Case CBOperator.SelectedIndex
            Case 0
                Op = "GT"
            Case 1
                Op = "LT"
            Case 2
                Op = "GTE"
            Case 3
                Op = "LTE"
        End Select
        ' Condition codes follow the combo's item order. An index outside 0..8 keeps the previous
        ' value.
        Select Case CBOCondition.SelectedIndex
            Case 0
                condition = "LAST"
            Case 1
                condition = "BID"
            Case 2
                condition = "ASK"
            Case 3
                condition = "VOL"
            Case 4
                condition = "PCLOSE"
            Case 5
                condition = "NETCHG"
            Case 6
                condition = "HIGH"
            Case 7
                condition = "LOW"
            Case 8
                condition = "CHGPRC"
        End Select

        If RBBuy.Checked Then
            tradeMode = "1"
        Else
            tradeMode = "-1"
        End If

        opamount = Uri.EscapeDataString(txtOpAmount.Text)
        quantity = Uri.EscapeDataString(ModAll.StripCommas(txtQty.Text))

        ' A market-value order sends limitAmount "0" instead of the price text.
        If Not RBMktVal.Checked Then
            limitAmount = Uri.EscapeDataString(txtprice.Text)
        Else
            limitAmount = "0"
        End If

        ' The first expiration item sends "0" and every other item sends "1".
        If CBOExpiration.SelectedIndex = 0 Then
            expiration = "0"
        Else
            expiration = "1"
        End If

        UserEmail = Uri.EscapeDataString(txtEmail.Text)

        ' The custodian ID is the second cell of the selected row, and it is sent empty when the
        ' combo is disabled or has no rows.
        If CboCustodian.Enabled Then
            If CboCustodian.Rows.Count > 0 Then
                custodianId = CboCustodian.SelectedRow.Cells(1).Value
            Else
                custodianId = ""
            End If

        Else
            custodianId = ""
        End If

        triggerAction = "add"
        expire = Uri.EscapeDataString(txtTriggExp.Text)
        outputType = "xml"

        Dim apiUrl As String

        ' An alert request leaves out the trade fields (tradeMode, quantity, limitAmount,
        ' expiration, custodianId). Codes and the grid ticker ID are inserted without escaping.
        If RBAlert.Checked Then
            apiUrl = Master.ServerPath & "/api/triggeractionapi.php?userId=" & userId & _
                   "&triggerType=" & triggerType & _
                   "&tickerId=" & tickerId & _
                   "&operator=" & Op & _
                   "&opamount=" & opamount & _
                   "&condition=" & condition & _
                   "&triggerAction=" & triggerAction & _
                   "&email=" & UserEmail & _
                   "&expire=" & expire & _
                   "&outputType=" & outputType

        Else
            apiUrl = Master.ServerPath & "/api/triggeractionapi.php?userId=" & userId & _
                     "&triggerType=" & triggerType & _
                     "&tickerId=" & tickerId & _
                     "&operator=" & Op & _
                     "&condition=" & condition & _
                     "&tradeMode=" & tradeMode & _
                     "&quantity=" & quantity & _
                     "&limitAmount=" & limitAmount & _
                     "&expiration=" & expiration & _
                     "&opamount=" & opamount & _
                     "&custodianId=" & custodianId & _
                     "&triggerAction=" & triggerAction & _
                     "&email=" & UserEmail & _
                     "&expire=" & expire & _
                     "&outputType=" & outputType
        End If

        ' Sends the request with a 10000 timeout argument. The response text isn't examined before
        ' the refresh below.
        Dim responseString As String = Master.GetSKPage(apiUrl, False, "", 0, "", "", "", 10000, False, False)

        Try
            ' Refreshes the trigger list on a worker thread so the UI isn't blocked.
            Dim o As New Thread(AddressOf Master.objMasterAPIConnection.GetTriggers)
            o.Start()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub RBAlert_CheckedChanged(sender As Object, e As EventArgs) Handles RBAlert.CheckedChanged
        ' Alert mode disables every order-only control. Switching back re-enables all of them,
        ' including the price box and custodian combo, whatever the market-value or custodian
        ' state.
        If RBAlert.Checked Then
            RBBuy.Enabled = False
            RBSell.Enabled = False
            txtQty.Enabled = False
            CboCustodian.Enabled = False
            RBMktVal.Enabled = False
            RBLimit.Enabled = False
            txtprice.Enabled = False
            CBOExpiration.Enabled = False
        Else
            RBBuy.Enabled = True
            RBSell.Enabled = True
            txtQty.Enabled = True
            CboCustodian.Enabled = True
            RBMktVal.Enabled = True
            RBLimit.Enabled = True
            txtprice.Enabled = True
            CBOExpiration.Enabled = True
        End If
    End Sub

    Private Sub txtTriggExp_TextChanged(sender As Object, e As EventArgs) Handles txtTriggExp.TextChanged

    End Sub
End Class
End Namespace
