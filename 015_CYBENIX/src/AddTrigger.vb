' Collects a conditional order or a price alert for one user and one symbol, checks the entries,
' and sends them as a query string to the server's trigger API. A reply that contains
' "successfully" counts as accepted. Load subscribes to shared events on Master, binds the symbol
' list and applies defaults. Leaving the user box refills the custodian list and starts a
' background user lookup; typing a symbol narrows the list, and leaving it filters custodians by
' the symbol's market. BtnSubmit_Click validates the entries, maps combo indexes to API codes,
' asks for confirmation, sends the request and refreshes triggers on another thread. IsClosed is
' False only between Load and FormClosing, and most handlers return at once outside that window;
' Option Compare Text makes = and <> between strings in this file case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Threading
Imports ZalriVio
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Tools
Imports CYBENIX.Extenders
Imports System.Text.RegularExpressions
Namespace CYBENIX
Public Class AddTrigger
    ''' <summary>
    ''' cbSymbols_KeyPress checks one typed character at a time against this pattern. The anchored
    ''' class accepts ASCII letters, digits and . # _ ^ @ -, and \b inside a class means backspace,
    ''' so deleting still works. For example, "A" or "." passes, while a space or "/" is swallowed.
    ''' </summary>
    Dim pattern As String = "^[A-Za-z0-9.#_^\b@\d_-]+$"
    ''' <summary>
    ''' Holds the two-step Enter/Tab state for cbSymbols_KeyUp. The first Enter or Tab only sets it,
    ''' and the second moves on to the quantity box. txtUName_Enter and any other key reset it to
    ''' False.
    ''' </summary>
    Dim test As Boolean = False
    Public FirstRun = True
    Dim TriggerUrl As String = Master.ServerPath & "/api/triggeractionapi.php?"
    ''' <summary>
    ''' userId through UserEmail hold the query values that BtnSubmit_Click rebuilds on each submit.
    ''' Op and condition are assigned only for the combo indexes it maps, so any other index reuses
    ''' the value left by the previous submit.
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
    ''' <summary>
    ''' The caller sets these before showing the form. When Called is True, Load selects the symbol
    ''' row whose Symbol and Market cells equal Symbol and Mkt. tickerId is overwritten from the
    ''' selected row on every submit.
    ''' </summary>
    Public tickerId As String
    Public Symbol As String
    Public Mkt As String
    ''' <summary>
    ''' When True, the request uses triggerAction "edit" and carries Serial. Load also keeps the
    ''' price type and side as they are, and catchname ignores name replies.
    ''' </summary>
    Public IsModifying As Boolean = False
    Public Serial As String
    ''' <summary>
    ''' Records the last user id handled by txtUName_Leave. Leaving the box again with the same id
    ''' skips both the custodian refill and the background lookup.
    ''' </summary>
    Dim selectedUser As String

    ''' <summary>
    ''' One-shot skip flag: when it is True, the next FillCustodian call only resets it to False and
    ''' returns.
    ''' </summary>
    Private custodianFilled As Boolean = False
    Public CustSelectedFirstTime As Boolean = False
    ''' <summary>
    ''' Starts True so that handlers raised while InitializeComponent builds the controls, before
    ''' Load clears the flag, do nothing.
    ''' </summary>
    Dim IsClosed As Boolean = True
    ''' <summary>
    ''' Set by the caller to open the form prefilled. Load then skips the new-order defaults and
    ''' preselects the symbol and the custodian whose ID equals CustID.
    ''' </summary>
    Public Called As Boolean = False
    Public CustID As String = "0"
    Dim BuySell As String = "1"
    ''' <summary>
    ''' Holds the symbol text recorded when the custodian combo is left. cbSymbols_Leave skips
    ''' FillCustodian while the symbol box still holds this text, so a chosen custodian is not
    ''' reset.
    ''' </summary>
    Dim lastSymbolSelectedForCus As String
    ''' <summary>
    ''' Sets the number format for quantities that contain a decimal point; cbSymbols_RowSelected
    ''' replaces it per ticker. The default "#,0" shows 1234 as "1,234".
    ''' </summary>
    Dim QtyDecimalsFormatString As String = "#,0"

    ''' <summary>
    ''' Drops TopMost while the modal search dialog is open and restores it after the dialog closes.
    ''' On OK it copies Master.lastselectedUserID into the user box and runs txtUName_Leave, so the
    ''' id is processed as if it had been typed.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)
        If IsClosed = True Then Exit Sub
        TopMost = False
        Dim xsearch As New frmSearch
        xsearch.StartPosition = FormStartPosition.CenterScreen
        Dim res As DialogResult = xsearch.ShowDialog()
        If res = DialogResult.OK Then
            txtUName.Text = Master.lastselectedUserID
            txtUName_Leave(Nothing, Nothing)
        End If
        TopMost = True
    End Sub
    ''' <summary>
    ''' Runs on a thread started by txtUName_Leave, which is why the label is cleared through
    ''' Invoke. Master.UserActive counts activations per trimmed id. Afterwards OrderPlaced is set,
    ''' the three last-check times on Master move one minute later, and client users also get
    ''' doallchecks. The outer Try swallows anything the logger itself throws.
    ''' </summary>
    Public Sub userchanged(uid As String, Optional withoutfocuse As Boolean = True)
        Try

            If IsClosed = True Then Exit Sub

            If Me.IsDisposed = True Then Exit Sub

            Try
                If Me.InvokeRequired Then
                    Me.Invoke(New MethodInvoker(Sub() lblname1.Text = ""))
                Else
                    lblname1.Text = ""
                End If

                Dim trimmedId As String = Trim(uid)

                ' Example: the first leave with id "1001" adds UserActive("1001") = 1 and starts
                ' Master.userIDChanged on its own thread. Returning to "1001" after another id
                ' raises the count to 2 and only calls ForcRaiseConsolData.
                If Master.UserActive.ContainsKey(Trim(trimmedId)) = True Then
                    Master.UserActive(trimmedId) += 1
                    Master.objMasterAPIConnection.ForcRaiseConsolData()
                Else
                    Master.UserActive.Add(Trim(trimmedId), 1)
                    Dim alq As New Thread(New ParameterizedThreadStart(AddressOf Master.userIDChanged))
                    alq.Start(trimmedId)
                End If

                Master.OrderPlaced = True
                ' Each time is shifted from its current value, not from Now. Repeated user changes
                ' therefore keep pushing it later by a minute each.
                Master.LastBalanceCheckTime = Master.LastBalanceCheckTime.AddMinutes(1)
                Master.LastusernameCheckTime = Master.LastusernameCheckTime.AddMinutes(1)
                Master.LastSubCheckTime = Master.LastSubCheckTime.AddMinutes(1)
                If Master.UserType = "client" Then Master.objMasterAPIConnection.doallchecks(uid, True)
            Catch ex As Exception
                Call Master.Logger("Consol: TxtID Search Function   ", Now, ex.Message & "|" & ex.StackTrace)
            End Try
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Handler for Master.ActiveUserChanged; an empty id is ignored. Both branches do the same
    ''' thing. The id goes into the user box without running txtUName_Leave. The email box gets
    ''' Master.MappedEmail only if the box was empty and the mapped address is longer than 6
    ''' characters; otherwise it is cleared, which also removes a typed address.
    ''' </summary>
    Public Sub ActiveUserChanged(str As String)
        If str = "" Then Exit Sub
        If Master.UserType = "broker" Then
            txtUName.Text = str
            If txtEmail.Text.Length = 0 And Master.MappedEmail.Length > 6 Then
                txtEmail.Text = Master.MappedEmail
            Else
                txtEmail.Text = ""
            End If
        Else
            txtUName.Text = str

            If txtEmail.Text.Length = 0 And Master.MappedEmail.Length > 6 Then
                txtEmail.Text = Master.MappedEmail
            Else
                txtEmail.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handler for NameReady; it does nothing while modifying. It shows the name looked up for the
    ''' reply's UserId and fills the reply's subUsers. With Lang 1 the label sits left of the user
    ''' box by 6 pixels per character of lblName's caption plus 10; a 5-character caption, for
    ''' example, places it 40 pixels left of txtUName.
    ''' </summary>
    Public Sub catchname(username As MasterAPIConnection.userData)
        If IsClosed = True Then Exit Sub
        If IsModifying = True Then Exit Sub
        Try
            Try
                Dim qq As MasterAPIConnection.userData = username
                Dim ID As String = lblname1.Text
                If Master.UserType = "broker" Then
                    lblname1.Visible = True
                End If
                lblname1.Text = ModAll.UserIdVsUserName(Trim(qq.UserId))
                qq.subUsers = ModAll.UserIdVsUserSubNames(Trim(qq.UserId))

                If Master.Lang = 1 Then
                    lblname1.Left = txtUName.Left - (lblName.Text.Length * 6) - 10
                End If
                If txtEmail.Text.Length = 0 And Master.MappedEmail.Length > 6 Then
                    txtEmail.Text = Master.MappedEmail
                End If

                If qq.subUsers Is Nothing Then
                    Exit Sub
                End If
            Catch ex As Exception
                Call Master.Logger("Consol: Name Income  Function   ", Now, ex.ToString)
            End Try
        Catch ex As Exception
            Call Master.Logger("Consol: Name Income 2  Function   ", Now, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Sends focus back to the user box while it is blank, so the user is always entered before a
    ''' symbol.
    ''' </summary>
    Private Sub cbSymbols_GotFocus(sender As Object, e As EventArgs) Handles cbSymbols.GotFocus
        If IsClosed = True Then Exit Sub
        cbSymbols.SelectAll()


        If Trim(txtUName.Text) = "" Then
            txtUName.Focus()
        Else

        End If
    End Sub
    Private Sub cbSymbols_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbSymbols.KeyPress
        If Regex.IsMatch(e.KeyChar, pattern) Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtUName_GotFocus(sender As Object, e As EventArgs) Handles txtUName.GotFocus
    End Sub
    ''' <summary>
    ''' Runs on focus loss and is also called directly from Load and PictureBox1_Click. Any text
    ''' that Val reads as 0 is cleared, such as "", "0" or "abc", while "12ab" counts as 12 and is
    ''' kept as typed. A new id resets and refills the custodians unless the form's Tag is "Called",
    ''' then runs userchanged on a new thread.
    ''' </summary>
    Public Sub txtUName_Leave(sender As Object, e As EventArgs) Handles txtUName.Leave
        If IsClosed = True Then Exit Sub
        If txtUName.Text = "" Or Val(txtUName.Text) = 0 Then
            txtUName.Text = ""
        Else
            Dim selval As String = txtUName.Text
            If selval = selectedUser Then
            Else
                selectedUser = selval
                If Not Me.Tag = "Called" Then
                    ' FillCustodian takes this same lock again. Monitor locks are re-entrant on
                    ' one thread, so the nested lock does not block.
                    SyncLock CboCustodian
                        CboCustodian.DataSource = Nothing
                        CboCustodian.Text = ""
                        CboCustodian.Enabled = False
                        FillCustodian()
                    End SyncLock
                End If


                Dim alw As New Thread(New ParameterizedThreadStart(AddressOf userchanged))

                alw.Start(txtUName.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selects the editor's whole text and clears FirstRun. txtUName_Enter queues it with
    ''' BeginInvoke, so it runs only after the Enter handler has returned.
    ''' </summary>
    Public Sub onMEnter(txt As UltraWinEditors.UltraTextEditor)
        If IsClosed = True Then Exit Sub
        txt.SelectionStart = 0
        txt.SelectionLength = txt.TextLength
        FirstRun = False
    End Sub
    Public Delegate Sub runtxt(txt As UltraWinEditors.UltraTextEditor)

    ''' <summary>
    ''' Clearing AcceptButton means Enter in the user box presses no default button;
    ''' txtUName_KeyPress turns Enter into a move to the next control instead.
    ''' </summary>
    Private Sub txtUName_Enter(sender As Object, e As EventArgs) Handles txtUName.Enter
        If IsClosed = True Then Exit Sub
        Me.AcceptButton = Nothing
        test = False
        Dim del As New runtxt(AddressOf onMEnter)
        txtUName.BeginInvoke(del, txtUName)
    End Sub
    ''' <summary>
    ''' Applies buy styling and sets operator index 2, which BtnSubmit_Click sends as "GTE", and
    ''' expiration index 1, which it sends as "1". Any operator picked earlier is overwritten
    ''' whenever the side changes.
    ''' </summary>
    Private Sub SwitchToBuy()
        Try
            RBBuy.Font = New Font("Tahoma", 8, FontStyle.Bold)
            RBBuy.ForeColor = Color.Green
            RBSell.Font = New Font("Tahoma", 8, FontStyle.Regular)
            RBSell.ForeColor = Color.Black
            Me.BackColor = Color.FromArgb(194, 217, 247)
            CBOperator.SelectedIndex = 2
            CBOExpiration.SelectedIndex = 1


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sell counterpart of SwitchToBuy; operator index 3 is sent as "LTE".
    ''' </summary>
    Private Sub SwitchToSell()
        Try

            RBSell.Font = New Font("Tahoma", 8, FontStyle.Bold)
            RBSell.ForeColor = Color.Red
            RBBuy.Font = New Font("Tahoma", 8, FontStyle.Regular)
            RBBuy.ForeColor = Color.Black
            Me.BackColor = Color.FromArgb(255, 192, 192)
            CBOperator.SelectedIndex = 3
            CBOExpiration.SelectedIndex = 1
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Sets both the UI culture and the formatting culture of the current thread, then reapplies
    ''' the form's resources and walks every control. Because CurrentCulture changes too, later
    ''' number-to-text conversions on this thread follow the new culture, including the amount
    ''' strings in BtnSubmit_Click.
    ''' </summary>
    Private Sub ApplyLocale(ByVal locale_name As String)
        Dim new_culture As System.Globalization.CultureInfo = New System.Globalization.CultureInfo(locale_name)
        Dim component_resource_manager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(Me.GetType())
        '' Set the CurrentUICulture.
        System.Threading.Thread.CurrentThread.CurrentUICulture = new_culture
        '' Set the CurrentCulture.
        System.Threading.Thread.CurrentThread.CurrentCulture = new_culture
        '' Localize the form's contents.
        component_resource_manager.ApplyResources(Me, "$this", new_culture)
        For Each ctl As Control In Me.Controls
            ApplyLocaleToControl(ctl, component_resource_manager, new_culture)
        Next ctl

        Dim resourceManager1 As System.Resources.ResourceManager = New System.Resources.ResourceManager("Localized.frmNewMaster3", Me.GetType().Assembly)

    End Sub

    '' Apply a locale to a control.
    Private Sub ApplyLocaleToControl(ByVal ctl As Control, _
        ByVal component_resource_manager As System.ComponentModel.ComponentResourceManager, _
        ByVal culture_info As System.Globalization.CultureInfo)
        '' This control.
        component_resource_manager.ApplyResources(ctl, ctl.Name, culture_info)
        '' Its children.
        For Each child_ctl As Control In ctl.Controls
            ' The recursion reaches controls nested in containers, which Me.Controls does not
            ' list.
            ApplyLocaleToControl(child_ctl, component_resource_manager, culture_info)
        Next child_ctl
    End Sub
    ''' <summary>
    ''' Rebuilds the custodian list for the selected symbol's market. It returns early when the form
    ''' is closed, when custodianFilled is set, or when no symbol row is selected; a negative row
    ''' index also disables the combo. Custodians whose column 2 equals the market id are copied
    ''' into a new table. With none, the combo is cleared and disabled; otherwise it is bound and a
    ''' default row is selected, with BeginUpdate and EndUpdate holding off repaints meanwhile.
    ''' </summary>
    Public Sub FillCustodian()
        If IsClosed = True Then Exit Sub
        If custodianFilled = True Then
            custodianFilled = False
            Exit Sub
        End If
        Try
            If cbSymbols.Text = "" Then Exit Sub
            If cbSymbols.SelectedRow Is Nothing = True Then
                Exit Sub
            End If
            If cbSymbols.SelectedRow.Index < 0 Then
                CboCustodian.Enabled = False
                Exit Sub
            End If
            Dim opsOk As Boolean = True
            Dim CustFilt As New List(Of String)
            Dim DtCustFiltered As New DsCustodian.DtCustodianDataTable
            ' Cell 2 of the symbol row is the market symbol. ModAll.GetMarketID turns it into the
            ' id that is matched against custodian column 2.
            Dim MarketId As String = ModAll.GetMarketID(cbSymbols.SelectedRow.Cells(2).Value)
            Dim symbolText As String = cbSymbols.Text.Trim
            Dim selTickerId As String = cbSymbols.SelectedRow.Cells(0).Value
            Dim Sellable As Boolean = False

            If Master.objDtCustodian.Rows.Count = 0 Then
                CboCustodian.Text = ""
                CboCustodian.Enabled = False
                Exit Sub
            End If

            SyncLock CboCustodian
                CboCustodian.BeginUpdate()
                Try
                    For Each row As DataRow In Master.objDtCustodian.Rows
                        If row(2) = MarketId Then
                            DtCustFiltered.ImportRow(row)
                        End If
                    Next

                Catch ex As Exception

                End Try
                ' An empty table is not final here. The loop below finds no row, Sellable stays
                ' False, and the combo ends up disabled.
                If DtCustFiltered.Rows.Count = 0 Then
                    CboCustodian.Text = ""
                    opsOk = True
                End If

                Try
                    ' Every imported row already matched MarketId, so a single row is enough to
                    ' set Sellable and enable the combo.
                    For Each row As DataRow In DtCustFiltered.Rows
                        If row(2) = MarketId Then
                            Sellable = True
                        Else
                            DtCustFiltered.Rows.Remove(row)
                        End If
                    Next

                    If Sellable = True Then
                        opsOk = False
                    Else
                        opsOk = True
                    End If
                    If opsOk = True Then
                        CboCustodian.Text = ""
                        CboCustodian.Enabled = False
                    Else
                        CboCustodian.Enabled = True
                        CboCustodian.DataSource = FormatCustodian(DtCustFiltered)
                        If Master.Lang = "0" Then
                            CboCustodian.DisplayMember = "englishName"
                        Else
                            CboCustodian.DisplayMember = "arabicName"
                        End If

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
                        ' The default custodian is the first row whose column 0 reads "1", or row
                        ' 0 when none does. For example, rows reading "0", "1", "1" select index
                        ' 1.
                        Dim indexx As Integer = 0
                        For rr As Integer = 0 To CboCustodian.Rows.Count - 1
                            If CboCustodian.Rows(rr).Cells(0).Value = "1" Then
                                indexx = rr
                                Exit For
                            End If
                        Next
                        If CustSelectedFirstTime = True Then
                        Else
                            CboCustodian.SelectedRow = CboCustodian.Rows(indexx)
                        End If

                    End If
                Catch ex As Exception
                    Master.Logger(" Error in FillCustodian in TriggersAlerts :: ", Now, ex.ToString)
                End Try

                CboCustodian.EndUpdate()

            End SyncLock
        Catch ex As Exception
            Master.Logger("TriggersAlerts , FillCustodian ", Now, ex.Message + " | " + ex.StackTrace)
        End Try

    End Sub
    ''' <summary>
    ''' Sets captions and hides columns 0, 2, 5 and one name column per language through
    ''' ColumnMapping, then returns the same table instance it was given. While the form is closed
    ''' it returns Nothing.
    ''' </summary>
    Public Function FormatCustodian(ByVal DtCust As DsCustodian.DtCustodianDataTable) As DsCustodian.DtCustodianDataTable
        If IsClosed = True Then Exit Function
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
    ''' IsClosed is set first so that handlers and background callbacks arriving during teardown
    ''' return early. Removing both handlers stops Master's events from holding a reference to the
    ''' closed form.
    ''' </summary>
    Private Sub TriggersAlerts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        IsClosed = True
        RemoveHandler Master.objMasterAPIConnection.NameReady, AddressOf catchname
        RemoveHandler Master.ActiveUserChanged, AddressOf ActiveUserChanged
    End Sub
    Private Sub AddTrigger_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' IsClosed must be cleared first, because the txtUName_Leave and cbSymbols_Leave calls below
    ''' return immediately while it is True. Removing ActiveUserChanged before adding it leaves at
    ''' most one subscription from this form. Column 0 of the symbol list holds the ticker id read
    ''' on submit, and it is hidden.
    ''' </summary>
    Private Sub TriggersAlerts_Load(sender As Object, e As EventArgs) Handles Me.Load
        IsClosed = False
        AddHandler Master.objMasterAPIConnection.NameReady, AddressOf catchname
        RemoveHandler Master.ActiveUserChanged, AddressOf ActiveUserChanged
        AddHandler Master.ActiveUserChanged, AddressOf ActiveUserChanged
        If Master.UserType = "client" Then
            txtUName.Enabled = False
        Else
            txtUName.Enabled = True
        End If
        SyncLock cbSymbols
            cbSymbols.AutoCompleteMode = 4
            cbSymbols.DataSource = Master.DtSymbols
            cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
        End SyncLock
        ' A new, uncalled form starts as a sell order on the first condition, which is sent as
        ' "LAST". The SwitchToSell call further down sets the operator to index 3 ("LTE").
        If Called = False Then
            cbSymbols.Enabled = True
            RBOrder.Checked = True
            RBSell.Checked = True
            SwitchToSell()
            txtprice.Enabled = False
            CBOCondition.SelectedIndex = 0
            CBOperator.SelectedIndex = 0
        End If
        ' An out-of-range trigger expiry, including -1 for no selection, becomes index 5, which
        ' BtnSubmit_Click turns into one year.
        If CBOTriggExp.SelectedIndex < 0 Or CBOTriggExp.SelectedIndex > 5 Then
            CBOTriggExp.SelectedIndex = 5
        End If

        CboCustodian.TabStop = False
        txtEmail.TabStop = False

        ' The SwitchToSell or SwitchToBuy call below resets this to index 1 whenever either side
        ' is checked.
        CBOExpiration.SelectedIndex = 0
        If Master.mappedUserId <> "0" Or Master.mappedUserId <> "" Then
            txtUName.Text = Master.mappedUserId
            txtUName_Leave(Nothing, Nothing)
        End If

        If Master.MappedEmail <> "" Then
            txtEmail.Text = Master.MappedEmail
        End If
        If IsModifying = False Then
            RBMktVal.Checked = True
            If RBAlert.Checked = False Then
                RBSell.Checked = True
            End If
        End If

        If RBSell.Checked = True Then
            SwitchToSell()
        ElseIf RBBuy.Checked = True Then
            SwitchToBuy()
        End If
        ' For a prefilled form, the symbol row must match both Symbol and Mkt. cbSymbols_Leave is
        ' called directly so that the custodian list exists before CustID is searched in its ID
        ' column. A symbol shorter than 2 characters skips that fill.
        If Called = True Then
            SyncLock cbSymbols
                For row As Integer = 0 To cbSymbols.Rows.Count - 1
                    If cbSymbols.Rows(row).Cells("Symbol").Value = Symbol Then
                        If cbSymbols.Rows(row).Cells("Market").Value = Mkt Then
                            cbSymbols.SelectedRow = cbSymbols.Rows(row)
                            Exit For
                        End If
                    End If
                Next
            End SyncLock
            cbSymbols_Leave(Nothing, Nothing)
            If CustID <> "0" Or CustID <> "" Then
                For rr As Integer = 0 To CboCustodian.Rows.Count - 1
                    If CboCustodian.Rows(rr).Cells("ID").Value = CustID Then
                        CboCustodian.SelectedRow = CboCustodian.Rows(rr)
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' The first Enter or Tab only arms test; the second selects row 0 if nothing is selected and
    ''' moves to the quantity box. Up and Down are left to list navigation. Other keys uppercase the
    ''' text, reload matches through LoadItems and close the drop-down, and DoEvents pumps pending
    ''' messages between these steps. A one-character text gets its caret placed after that
    ''' character.
    ''' </summary>
    Private Sub cbSymbols_KeyUp(sender As Object, e As KeyEventArgs)
        If IsClosed = True Then Exit Sub
        Try
            If e.KeyData = Keys.Enter Or e.KeyData = Keys.Tab Then
                If test = False Then
                    test = True
                    e.SuppressKeyPress = False
                Else
                    If IsNothing(cbSymbols.SelectedRow) Then
                        cbSymbols.Rows(0).Selected = True
                    End If
                    txtQty.Focus()
                End If
            Else
                test = False
                If e.KeyData = Keys.Up Or e.KeyData = Keys.Down Then
                    Exit Sub
                End If
                cbSymbols.Text = cbSymbols.Text.ToUpper

                cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
                LoadItems(Nothing)
                Application.DoEvents()
                cbSymbols.PerformAction(UltraComboAction.CloseDropDown)
                cbSymbols.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
                Application.DoEvents()
                If cbSymbols.Text.Length = 1 Then
                    cbSymbols.SelectionStart = cbSymbols.Text.Length
                    cbSymbols.SelectionLength = 0
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Delegate Sub LoadDelegate(dd As Object)
    ''' <summary>
    ''' Off the UI thread, it re-invokes itself on the UI thread with the exact-match rows. That
    ''' branch ignores its argument and reads the combo text instead, then rebinds the combo to at
    ''' most 100 symbols whose column 1 starts with that text.
    ''' </summary>
    Public Sub LoadItems(gr As Object)
        If IsClosed = True Then Exit Sub
        If Me.InvokeRequired Then

            Dim bb As System.Collections.Generic.IEnumerable(Of DataRow) = From q In Master.DtSymbols.Rows.Cast(Of DataRow)() Where q(1).ToString() = cbSymbols.Text
            Dim del As New LoadDelegate(AddressOf LoadItems)
            Me.Invoke(del, New Object() {bb.ToList})

        Else
            Dim txt As String
            Dim tx As String = cbSymbols.Text
            Dim toptx As Object

            Try

                ' Split with no arguments cuts at each whitespace character and keeps empty
                ' pieces. Rejoining with single spaces therefore only turns tabs into spaces: "AB
                ' C" stays "AB  C". An empty text yields "", which StartsWith matches for every
                ' row.
                Dim share() As String = tx.Split()

                For i As Integer = 0 To share.Length - 1
                    txt &= If(i > 0, " ", "") & share(i)
                Next
                tx = txt

            Catch ex As Exception
            End Try

            ' StartsWith is a method call, so Option Compare Text does not apply and the match is
            ' case-sensitive. This is why KeyUp uppercases the text first.
            toptx = (From dr In Master.DtSymbols Where dr.Field(Of String)(1).StartsWith(txt) Select New With {.Id = dr.Field(Of String)("Tid"), .Symbol = dr.Field(Of String)("symbol"), .Market = dr.Field(Of String)("Market")}).Take(100)

            Dim ext As New Extenders
            Dim db As New ToDb
            SyncLock cbSymbols
                cbSymbols.DataSource = db.ConvertToDataTable(toptx)
                cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
                cbSymbols.DataBind()
            End SyncLock
        End If
    End Sub
    ''' <summary>
    ''' Refills custodians for a symbol of at least 2 characters unless it equals the symbol
    ''' CboCustodian_Leave recorded. Clearing the record means the next leave refills again unless
    ''' the custodian combo is visited in between.
    ''' </summary>
    Public Sub cbSymbols_Leave(sender As Object, e As EventArgs) Handles cbSymbols.Leave
        If IsClosed = True Then Exit Sub
        If cbSymbols.Text.Length < 2 Then Exit Sub
        If lastSymbolSelectedForCus = cbSymbols.Text Then
        Else
            lastSymbolSelectedForCus = ""
            FillCustodian()
        End If
    End Sub
    ''' <summary>
    ''' Cell 0 holds the ticker id and cell 2 the market symbol. The description comes from the
    ''' first matching Master.MyTickers entry, and the quantity format is looked up per ticker. Any
    ''' failure is swallowed, leaving the previous labels and format.
    ''' </summary>
    Private Sub cbSymbols_RowSelected(sender As Object, e As RowSelectedEventArgs) Handles cbSymbols.RowSelected
        If IsClosed = True Then Exit Sub
        Try
            Dim mktSymbol As String = e.Row.Cells(2).Value
            Dim TickerDesc As Object = Master.MyTickers.Where(Function(item) item.TickerID = CInt(e.Row.Cells(0).Value))
            For Each _ticker As Tickers In TickerDesc
                lblSymbolDisc.Text = _ticker.Description
                Exit For
            Next
            lblAtMkt.Text = "@" & mktSymbol
            Dim MarketSymbol As Object = From item As Markets In Master.MyMarkets
                                         Where item.MarketSymbol = mktSymbol
                                         Select item
            Dim MarketID As Integer
            For Each _item As Markets In MarketSymbol
                MarketID = _item.MarketID
            Next
            QtyDecimalsFormatString = Master.GetQtyDecimalFormatString(e.Row.Cells(0).Value)
        Catch ex As Exception
        End Try


        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The price box is enabled only for a limit order.
    ''' </summary>
    Private Sub RBMktVal_CheckedChanged(sender As Object, e As EventArgs) Handles RBMktVal.CheckedChanged
        If RBMktVal.Checked = True Then
            txtprice.Enabled = False
        Else
            txtprice.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Turns a formatted quantity back into a plain number for editing: "1,250" becomes "1250".
    ''' </summary>
    Private Sub txtQty_Enter(sender As Object, e As EventArgs) Handles txtQty.Enter
        If IsClosed = True Then Exit Sub
        sender.text = Val(ModAll.StripCommas(sender.text))
    End Sub

    Private Sub txtQty_GotFocus(sender As Object, e As EventArgs) Handles txtQty.GotFocus
        If IsClosed = True Then Exit Sub
        txtQty.SelectAll()
    End Sub

    ''' <summary>
    ''' Allows backspace, digits and a single ".". When the box already holds a point and its value
    ''' is 0, as in "." or "0.", the text resets to "0." with the caret at the end.
    ''' </summary>
    Private Sub txtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQty.KeyPress
        If IsClosed = True Then Exit Sub

        On Error Resume Next
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 8 Then Exit Sub

        If Chr(KeyAscii) <> "." And (UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0") Then
            e.Handled = True
        End If
        If InStr(1, txtQty.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            If Not Val(txtQty.Text) = 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtQty.Text = "0."
                txtQty.Select(txtQty.Text.Length, 0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Quantities with a point use the ticker's format; others use "#,0", so "1250" becomes "1,250"
    ''' and an empty box becomes "0".
    ''' </summary>
    Private Sub txtQty_Leave(sender As Object, e As EventArgs) Handles txtQty.Leave
        If txtQty.Text.Contains(".") Then
            txtQty.Text = Format(CDec(Val(ModAll.StripCommas(txtQty.Text))), QtyDecimalsFormatString)
        Else
            txtQty.Text = Format(Val(ModAll.StripCommas(txtQty.Text)), "#,0")
        End If
        If IsClosed = True Then Exit Sub
    End Sub

    Private Sub txtQty_MouseDown(sender As Object, e As MouseEventArgs) Handles txtQty.MouseDown
        If IsClosed = True Then Exit Sub
        If txtQty.Text.Length > 0 Then txtQty.SelectAll()
    End Sub

    Private Sub txtprice_Enter(sender As Object, e As EventArgs) Handles txtprice.Enter
        If IsClosed = True Then Exit Sub
        If txtprice.Text.Length > 0 Then txtprice.SelectAll()
    End Sub

    Private Sub txtprice_KeyDown(sender As Object, e As KeyEventArgs) Handles txtprice.KeyDown
        If IsClosed = True Then Exit Sub

    End Sub

    ''' <summary>
    ''' Uses the same key filter as txtQty_KeyPress.
    ''' </summary>
    Private Sub txtprice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprice.KeyPress
        If IsClosed = True Then Exit Sub
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 8 Then Exit Sub

        If Chr(KeyAscii) <> "." And (UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0") Then
            e.Handled = True
        End If
        If InStr(1, txtprice.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            If Not Val(txtprice.Text) = 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtprice.Text = "0."
                txtprice.Select(txtprice.Text.Length, 0)
            End If
        End If
    End Sub

    Private Sub txtprice_MouseDown(sender As Object, e As MouseEventArgs) Handles txtprice.MouseDown
        If IsClosed = True Then Exit Sub
        If txtprice.Text.Length > 0 Then txtprice.SelectAll()
    End Sub

    Private Sub txtOpAmount_Enter(sender As Object, e As EventArgs) Handles txtOpAmount.Enter
        If IsClosed = True Then Exit Sub
        If txtOpAmount.Text.Length > 0 Then txtOpAmount.SelectAll()

    End Sub

    Private Sub txtOpAmount_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOpAmount.KeyDown

    End Sub

    ''' <summary>
    ''' Uses the same key filter again, for the condition amount.
    ''' </summary>
    Private Sub txtOpAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOpAmount.KeyPress
        If IsClosed = True Then Exit Sub
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 8 Then Exit Sub

        If Chr(KeyAscii) <> "." And (UCase(Chr(KeyAscii)) > "9" Or UCase(Chr(KeyAscii)) < "0") Then
            e.Handled = True
        End If
        If InStr(1, txtOpAmount.Text, ".") > 0 And Chr(KeyAscii) = "." Then
            If Not Val(txtOpAmount.Text) = 0 Then
                e.Handled = True
            Else
                e.Handled = True
                txtOpAmount.Text = "0."
                txtOpAmount.Select(txtOpAmount.Text.Length, 0)
            End If
        End If
    End Sub

    Private Sub txtOpAmount_Leave(sender As Object, e As EventArgs) Handles txtOpAmount.Leave
        If IsClosed = True Then Exit Sub
    End Sub

    Private Sub txtOpAmount_MouseDown(sender As Object, e As MouseEventArgs) Handles txtOpAmount.MouseDown
        If IsClosed = True Then Exit Sub
        If txtOpAmount.Text.Length > 0 Then txtOpAmount.SelectAll()
    End Sub

    ''' <summary>
    ''' Records the symbol so that leaving the unchanged symbol box later does not rebuild the list
    ''' and reset the chosen custodian to the default.
    ''' </summary>
    Private Sub CboCustodian_Leave(sender As Object, e As EventArgs) Handles CboCustodian.Leave
        If IsClosed = True Then Exit Sub
        lastSymbolSelectedForCus = cbSymbols.Text
    End Sub

    ''' <summary>
    ''' When checking one side clears the other, this handler and RBSell_CheckedChanged both run and
    ''' agree. For example, choosing Sell makes this one take the Else branch and call SwitchToSell.
    ''' </summary>
    Private Sub RBBuy_CheckedChanged(sender As Object, e As EventArgs) Handles RBBuy.CheckedChanged
        If RBBuy.Checked Then
            BuySell = 1
            SwitchToBuy()
        Else
            BuySell = 2
            SwitchToSell()
        End If
    End Sub

    Private Sub RBSell_CheckedChanged(sender As Object, e As EventArgs) Handles RBSell.CheckedChanged
        If RBSell.Checked Then
            BuySell = 2
            SwitchToSell()
        Else
            BuySell = 1
            SwitchToBuy()
        End If

    End Sub

    Private Sub txtEmail_GotFocus(sender As Object, e As EventArgs) Handles txtEmail.GotFocus
        If IsClosed = True Then Exit Sub
        If txtEmail.Text.Length > 0 Then txtEmail.SelectAll()
    End Sub
    ''' <summary>
    ''' Only FormatException turns into False. Nothing or an empty string makes the MailAddress
    ''' constructor raise an argument exception, which reaches the caller.
    ''' </summary>
    Public Function IsAddressValid(ByVal text As String) As Boolean

        Try
            Dim address As New Net.Mail.MailAddress(text)
            Return True
        Catch ex As FormatException
            Return False
        End Try
    End Function
    Private Sub txtEmail_Leave(sender As Object, e As EventArgs) Handles txtEmail.Leave
    End Sub

    ''' <summary>
    ''' Collects every problem into one message, then focuses the first failing field in this order:
    ''' user, condition amount, quantity, limit price, email. Alerts skip the quantity and price
    ''' checks, and market orders skip the price check. After that a symbol is required, indexes are
    ''' mapped to codes, values are escaped, and the user is asked to confirm.
    ''' </summary>
    Private Sub BtnSubmit_Click(sender As Object, e As EventArgs) Handles BtnSubmit.Click
        Dim reg As New RegexUtilities
        Dim str As String = "The Following needs your attention: " & vbCrLf & vbCrLf
        Dim userselected As Boolean = False
        Dim opAmountEntered As Boolean = False
        Dim quantityEntered As Boolean = False
        Dim priceEntered As Boolean = False
        Dim emailEntered As Boolean = False
        If Val(txtUName.Text) = 0 Then
            str &= "You must select a user to set a trigger."
        Else
            userselected = True
        End If

        If Val(txtOpAmount.Text) <= 0 Then
            str &= vbCrLf & "You must set a valid price for the condition."
        Else
            opAmountEntered = True
        End If
        If RBAlert.Checked = False Then
            If Val(txtQty.Text) <= 0 Then
                str &= vbCrLf & "The Value of quantity must be greater then 0."
            Else
                quantityEntered = True
            End If
        Else
            quantityEntered = True
        End If

        If RBAlert.Checked = False Then
            If RBLimit.Checked = True Then
                If Val(txtprice.Text) <= 0 Then
                    str &= vbCrLf & "When you choose a limit order, a limit must be set."
                Else
                    priceEntered = True
                End If
            Else
                priceEntered = True
            End If
        Else
            priceEntered = True
        End If

        If reg.IsValidEmail(txtEmail.Text) = False Then
            str &= vbCrLf & "A valid email address must be entered."
            emailEntered = False
        Else
            emailEntered = True
        End If
        If userselected = False Or opAmountEntered = False Or quantityEntered = False Or priceEntered = False Or emailEntered = False Then
            MessageBox.Show(str, "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If userselected = False Then
                txtUName.Focus()
                txtUName.SelectAll()
                Exit Sub
            ElseIf opAmountEntered = False Then
                txtOpAmount.Focus()
                txtOpAmount.SelectAll()
                Exit Sub
            ElseIf quantityEntered = False Then
                txtQty.Focus()
                txtQty.SelectAll()
                Exit Sub
            ElseIf priceEntered = False Then
                txtprice.Focus()
                txtprice.SelectAll()
                Exit Sub

            End If
            If emailEntered = False Then
                txtEmail.Focus()
                txtEmail.SelectAll()
                Exit Sub

            End If
        End If

        userId = Uri.EscapeDataString(Trim(txtUName.Text))

        If RBOrder.Checked = True Then
            triggerType = "ORDR"
        Else
            triggerType = "ALRT"
        End If
        If cbSymbols.SelectedRow Is Nothing Then
            MessageBox.Show("You must select a symbol.", "Attention!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cbSymbols.Focus()
            Exit Sub
        End If
        tickerId = cbSymbols.SelectedRow.Cells(0).Value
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
        If RBBuy.Checked = True Then
            tradeMode = "1"
        Else
            tradeMode = "-1"
        End If
        ' "1,250.50" becomes 1250.5 through StripCommas, Val and CDec, and ToString then follows
        ' the current culture.
        opamount = CDec(Val(ModAll.StripCommas(txtOpAmount.Text))).ToString
        quantity = CDec(Val(ModAll.StripCommas(txtQty.Text))).ToString
        If RBMktVal.Checked = False Then
            limitAmount = Uri.EscapeDataString(txtprice.Text)
        Else
            limitAmount = "0"
        End If

        If CBOExpiration.SelectedIndex = 0 Then
            expiration = "0"
        Else
            expiration = "1"
        End If

        UserEmail = Uri.EscapeDataString(txtEmail.Text)
        ' A custodian is sent only when the combo is enabled and has rows; its ID comes from
        ' column 1, and otherwise the id is empty.
        If CboCustodian.Enabled = True Then
            If CboCustodian.Rows.Count > 0 Then
                custodianId = CboCustodian.SelectedRow.Cells(1).Value
            Else
                custodianId = ""
            End If
        Else
            custodianId = ""
        End If


        If IsModifying = True Then
            triggerAction = "edit"
        Else
            triggerAction = "add"
        End If

        Dim mydate As DateTime
        Select Case CBOTriggExp.SelectedIndex
            Case 5
                mydate = Now.AddYears(1)
            Case 4
                mydate = Now.AddMonths(6)
            Case 3
                mydate = Now.AddMonths(3)
            Case 2
                mydate = Now.AddMonths(1)
            Case 1
                mydate = Now.AddDays(7)
            Case 0
                mydate = Now.AddHours(25)
            Case Else
                mydate = Now.AddYears(1)
        End Select


        ' The trigger's lifetime is sent as a count of days between now and mydate, not as a date.
        expire = DateDiff(DateInterval.Day, Now, mydate)

        outputType = "xml"
        ' Nothing is sent unless AreYouSure returns True.
        If AreYouSure() = False Then Exit Sub

        Dim fullUrlToSend As String


        ' Alerts leave out side, quantity, limit, expiration and custodian. Edits also carry
        ' Serial.
        If IsModifying = True Then

            If RBAlert.Checked = True Then
                fullUrlToSend = Master.ServerPath.ToString + "/api/triggeractionapi.php?userId=" & userId & "&triggerType=" & triggerType & "&tickerId=" & tickerId & "&operator=" & Op & "&opamount=" & opamount & "&condition=" & condition & "&triggerAction=" & triggerAction & "&serial=" & Serial & "&email=" & UserEmail & "&expire=" & expire & "&outputType=" & outputType
            Else
                fullUrlToSend = Master.ServerPath.ToString + "/api/triggeractionapi.php?userId=" & userId & "&triggerType=" & triggerType & "&tickerId=" & tickerId & "&operator=" & Op & "&condition=" & condition & "&tradeMode=" & tradeMode & "&quantity=" & quantity & "&limitAmount=" & limitAmount & "&expiration=" & expiration & "&opamount=" & opamount & "&custodianId=" & custodianId & "&triggerAction=" & triggerAction & "&serial=" & Serial & "&email=" & UserEmail & "&expire=" & expire & "&outputType=" & outputType
            End If

        Else
            If RBAlert.Checked = True Then
                fullUrlToSend = Master.ServerPath.ToString + "/api/triggeractionapi.php?userId=" & userId & "&triggerType=" & triggerType & "&tickerId=" & tickerId & "&operator=" & Op & "&opamount=" & opamount & "&condition=" & condition & "&triggerAction=" & triggerAction & "&email=" & UserEmail & "&expire=" & expire & "&outputType=" & outputType
            Else
                fullUrlToSend = Master.ServerPath.ToString + "/api/triggeractionapi.php?userId=" & userId & "&triggerType=" & triggerType & "&tickerId=" & tickerId & "&operator=" & Op & "&condition=" & condition & "&tradeMode=" & tradeMode & "&quantity=" & quantity & "&limitAmount=" & limitAmount & "&expiration=" & expiration & "&opamount=" & opamount & "&custodianId=" & custodianId & "&triggerAction=" & triggerAction & "&email=" & UserEmail & "&expire=" & expire & "&outputType=" & outputType
            End If
        End If


        Dim table As String = Master.GetSKPage(fullUrlToSend, False, "", 0, "", "", "", 10000, False, False)
        ' vbTextCompare makes the search case-insensitive, so "Trigger Added Successfully" counts.
        ' Any other reply, including an empty one, fails.
        Dim index1 As Integer = InStr(1, table, "successfully", vbTextCompare)

        If index1 > 0 Then
            If IsModifying = True Then
                MessageBox.Show("Conditional Order Changes Sent Successfully", "Success", MessageBoxButtons.OK)
            Else
                MessageBox.Show("New Conditional Order Inserted Successfully", "Success", MessageBoxButtons.OK)
            End If


            ' After success, the price, quantity and amount are cleared and the expiry returns to
            ' one year, while user, symbol and email stay. Triggers are reloaded on a background
            ' thread.
            txtprice.Text = ""
            txtQty.Text = ""
            CBOTriggExp.SelectedIndex = 5
            txtOpAmount.Text = ""
            cbSymbols.Select()
            Try
                Dim asda3 As New Thread(AddressOf Master.objMasterAPIConnection.GetTriggers)
                asda3.Start()
            Catch ex As Exception

            End Try
        Else
            MessageBox.Show("Process Failed!", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    ''' <summary>
    ''' The prompt is in English when Lang is 0 and in Arabic for any other value, and it is worded
    ''' for an order or an alert. Only Yes returns True.
    ''' </summary>
    Private Function AreYouSure() As Boolean
        If Master.Lang = 0 Then
            Dim str As String = ""
            If RBOrder.Checked = True Then
                str = " Conditional Order ?"
            Else
                str = " Alert ?"
            End If

            If MessageBox.Show(Me, "Are you sure you want to place this" & str, "Confirm",
                             MessageBoxButtons.YesNo,
                             MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Return True
            Else
                Return False

            End If
        Else
            Dim str As String = ""
            If RBOrder.Checked = True Then
                str = " الأمر المشروط ؟"
            Else
                str = " التنبيه ؟"
            End If
            If MessageBox.Show(Me, "هل أنت متأكد أنك تريد وضع هذا" & str, "تأكيد",
                            MessageBoxButtons.YesNo,
                            MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Return True
            Else
                Return False

            End If

        End If
    End Function
    ''' <summary>
    ''' Fills a ConfirmOrder dialog, reformatting the quantity with the ticker's format after
    ''' removing commas, and returns its result; Using disposes the dialog. If the form is closed or
    ''' something throws, it returns the default, DialogResult.None.
    ''' </summary>
    Private Function ConfirmTriggerOrAlert(buysellx As String, qtyx As String, symbolx As String, pricex As String, id As String, uname As String, Optional mOrderID As String = "") As DialogResult
        If IsClosed = True Then Exit Function
        Try
            Using xConfirmOrder As New ConfirmOrder
                xConfirmOrder.buysell.Text = buysellx
                xConfirmOrder.shares.Text = Format(Val(qtyx.Replace(",", "")), QtyDecimalsFormatString)
                xConfirmOrder.symbol.Text = symbolx
                xConfirmOrder.Price.Text = pricex
                xConfirmOrder.TopMost = True
                If IsModifying = True Then
                    xConfirmOrder.IsMofifying = IsModifying
                    xConfirmOrder.Text = "Modifying Order # " & mOrderID
                End If
                If Master.Lang = 0 Then
                    xConfirmOrder.lblname.Text = uname & " - " & id & " ? ".Replace(vbLf, "")
                Else
                    xConfirmOrder.lblname.Text = uname & " - " & id & " ؟ ".Replace(vbLf, "")
                End If
                ConfirmTriggerOrAlert = xConfirmOrder.ShowDialog
            End Using
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Alerts send no order fields, so the order-only controls are disabled. Unchecking re-enables
    ''' them, checks Buy when neither side is checked, and disables the price box again for a market
    ''' order. An empty custodian combo is re-enabled too; submit then sends an empty id because it
    ''' checks the row count.
    ''' </summary>
    Public Sub RBAlert_CheckedChanged(sender As Object, e As EventArgs) Handles RBAlert.CheckedChanged
        If RBAlert.Checked = True Then
            RBBuy.Enabled = False
            RBSell.Enabled = False
            txtQty.Enabled = False
            CboCustodian.Enabled = False
            RBMktVal.Enabled = False
            RBLimit.Enabled = False
            txtprice.Enabled = False
            CBOExpiration.Enabled = False
            BackColor = Color.WhiteSmoke

        Else
            RBBuy.Enabled = True
            RBSell.Enabled = True
            txtQty.Enabled = True
            CboCustodian.Enabled = True
            RBMktVal.Enabled = True
            RBLimit.Enabled = True
            txtprice.Enabled = True
            CBOExpiration.Enabled = True
            If RBBuy.Checked = True Then
                SwitchToBuy()
            ElseIf RBSell.Checked = True Then
                SwitchToSell()
            Else
                RBBuy.Checked = True
                SwitchToBuy()
            End If
            If RBMktVal.Checked Then
                txtprice.Enabled = False
            End If
        End If

    End Sub

    Private Sub txtTriggExp_TextChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' InitializeComponent must run first because ApplyLocale applies resources to the controls it
    ''' creates.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Master.Lang = 1 Then
            ApplyLocale("Ar")
        End If
    End Sub

    Private Sub txtUName_ValueChanged(sender As Object, e As EventArgs) Handles txtUName.ValueChanged

    End Sub

    ''' <summary>
    ''' Enter moves focus to the next tab stop, which raises Leave and so txtUName_Leave, and marks
    ''' the key as handled.
    ''' </summary>
    Private Sub txtUName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUName.KeyPress
        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar.Equals(ChrW(Keys.Return)) Then
                Me.SelectNextControl(DirectCast(sender, Control), True, True, False, True)
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking the box fills an empty email field with a fixed placeholder. Unchecking removes it
    ''' only if the field still holds that placeholder, so a typed address survives.
    ''' </summary>
    Private Sub ChkIgnoreEmail_CheckedChanged(sender As Object, e As EventArgs) Handles ChkIgnoreEmail.CheckedChanged


        If ChkIgnoreEmail.Checked = True Then
            If txtEmail.Text = "" Then
                txtEmail.Text = "ignoreemail@local.com"
            End If
        Else
            If txtEmail.Text = "ignoreemail@local.com" Then
                txtEmail.Text = ""
            End If
        End If
    End Sub
End Class
End Namespace
