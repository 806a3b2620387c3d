' Collects order-filter choices from combo boxes, check boxes, date pickers and text boxes, turns
' them into string codes held in form fields, and shows the matching orders by pointing an
' embedded browser at a server page built from those codes. Load fills the symbol, custodian and
' security-type lists and creates the instruction table. Shown then loads the market and broker
' sources from Master, binds them and sets the control defaults, so it depends on Load having run
' first. BtnFilter_Click copies the controls into the fields and starts BKGetData, whose DoWork
' moves back to the UI thread to set the session cookie and navigate. Links the page opens in new
' windows are sent to FrmOutofMDI forms instead. Option Compare Text makes the = and Select Case
' string tests in this form ignore letter case.
Option Compare Text
Imports MRG.Controls.UI
Imports System.Threading
Imports System.Threading.Tasks

Imports System.ComponentModel
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
''' <summary>
''' The Dim fields below are shared state between BtnFilter_Click, which writes them, and
''' BKGetData_DoWork, which reads them into the query string. Their initial values matter only for
''' fields the click handler does not overwrite.
''' </summary>
Public Class frmMngOrderFilter

    Inherits System.Windows.Forms.Form

#Region "---Variables---"

    ''' <summary>
    ''' Created with the form, configured and added to Controls in Load, and toggled by ShowWaiting
    ''' and HideWaiting.
    ''' </summary>
    Private loadingCircle1 As New MRG.Controls.UI.LoadingCircle
    Dim xxx As String
    Dim tickerSymbol As String
    ''' <summary>
    ''' No method here reassigns timeStamp, so every request sends 0.
    ''' </summary>
    Dim timeStamp As String = "0"
    Dim startDate As String = "2014-06-01"
    Dim endDate As String = "2014-06-09"
    ''' <summary>
    ''' Set by BtnFilter_Click to "2" for Descending and to "0" for any other sort text.
    ''' </summary>
    Dim sortType As String = "2"
    Dim orderType As String
    Dim pendingOrder As String = "1"
    Dim suspendedOrder As String = "1"
    Dim cancelledOrder As String = "1"
    Dim rejectedOrder As String = "1"
    Dim expiredOrder As String = "1"
    Dim completedOrder As String = "1"
    Dim completedQtyOrder As String = "1"
    Dim allPendingOrder As String = "1"
    Dim allSuspendedOrder As String = "1"
    ''' <summary>
    ''' "0" is the code sent when the market combo reads "All Markets".
    ''' </summary>
    Dim marketId As String = "0"
    Dim subUserIdId As String = "-1"
    Dim customerId As String
    Dim selectedBrokerUserId As String = "-1"
    Dim placedBy As String = "-1"
    Dim orderId As String
    Dim pageNumber As String = "1"
    Dim rowLimit As String = "100"
    Dim marginEnabledOnly As String = "1"
    Dim expiryId As String = "-1"
    ''' <summary>
    ''' "-2" matches the InstId of the "All" row that combMarket_SelectedIndexChanged puts first in
    ''' MktInstructionsDT.
    ''' </summary>
    Dim instructionId As String = "-2"
    Dim custodianId As String = "-1"
    Dim isBasketOrder As String = "-1"
    ''' <summary>
    ''' Set from CBQty's index: 0 gives "less", 1 gives "greater", 2 gives "equal". It is sent
    ''' together with Qty.
    ''' </summary>
    Dim Compare As String = "greater"

    ''' <summary>
    ''' An empty Qty sends qty= with no value. BtnFilter_Click blanks zero and non-numeric input.
    ''' </summary>
    Dim Qty As String = ""
    Dim showPl As String = "0"
    Private IsModified As String = "0"
    Dim isMobileAppOrder As String = "-1"
    Dim SecurityTypeID As String = "-1"
    ''' <summary>
    ''' Set by the caller before the form is shown. Shown copies it into txtCutomerId.
    ''' </summary>
    Public Called_user_id As String
    ''' <summary>
    ''' Assigned to DateTimePicker1.Value in Shown. If the string cannot be converted to a date, the
    ''' exception is caught and the picker keeps its value.
    ''' </summary>
    Public Called_Start_Date As String
    ''' <summary>
    ''' Its three columns are added in Load. It is cleared and refilled on each market change and
    ''' bound to CBInstructionType.
    ''' </summary>
    Private MktInstructionsDT As New DataTable
    ''' <summary>
    ''' A separate copy of the broker table, so CMAssociBroker and combPlacedBy get their own
    ''' binding position. With one shared table, picking a broker in one combo would move the other.
    ''' </summary>
    Private DTBrokersClone As New DataTable

#End Region

    ''' <summary>
    ''' Has the same signature as the DoWork handler, so BKGetData_DoWork can post itself to the UI
    ''' thread with BeginInvoke.
    ''' </summary>
    Public Delegate Sub GetData(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

    ''' <summary>
    ''' When called from a non-UI thread it only posts itself through BeginInvoke and returns. On
    ''' the UI thread it activates, styles and shows the spinner. Any exception is swallowed.
    ''' </summary>
    Private Sub ShowWaiting()
        Try
            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New Action(AddressOf ShowWaiting))
            Else
                loadingCircle1.Active = True
                loadingCircle1.BringToFront()
                loadingCircle1.Show()
                loadingCircle1.BackColor = Color.Transparent
                loadingCircle1.InnerCircleRadius = 10
                ' The circle sits at the button's left edge, 50 pixels above its top. A button at
                ' Left 300, Top 300 puts the circle at (300, 250).
                loadingCircle1.Location = New Point(BtnFilter.Left, BtnFilter.Top - 50)
                loadingCircle1.NumberSpoke = 17
                loadingCircle1.OuterCircleRadius = 25
                loadingCircle1.RotationSpeed = 95
                loadingCircle1.SpokeThickness = 4
                ' Pumps pending messages so the spinner paints before the caller goes on with
                ' other work.
                Application.DoEvents()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors ShowWaiting. Off the UI thread it posts itself; on it, it stops, hides and sends the
    ''' spinner to the back.
    ''' </summary>
    Private Sub HideWaiting()
        Try
            If loadingCircle1.InvokeRequired Then
                loadingCircle1.BeginInvoke(New Action(AddressOf HideWaiting))
            Else
                loadingCircle1.Active = False
                loadingCircle1.SendToBack()
                loadingCircle1.Hide()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the custodian list from Master's table. ToTable(True, ...) keeps only distinct
    ''' ID/description pairs. An "All" row with ID -1 is appended, then the rows are sorted by ID
    ''' and bound. Errors are swallowed.
    ''' </summary>
    Private Sub FillCustodians()
        Try
            Dim dt As New DataTable
            Dim newDT As New DataTable
            dt.Columns.Add("CustodianID")
            dt.Columns.Add("CustodianDesc")
            dt = Master.ObjDsAll.DtCustodians.DefaultView.ToTable(True, "CustodianID", "CustodianDesc")
            ' The -1 row is what BtnFilter_Click sends as custodianId when no specific custodian
            ' is chosen.
            dt.Rows.Add("-1", "All")
            Dim dv As New DataView(dt)
            dv.Sort = " CustodianID ASC"
            newDT = dv.ToTable()
            CBCustodian.DataSource = newDT
            CBCustodian.DisplayMember = "CustodianDesc"
            CBCustodian.ValueMember = "CustodianID"
            ' Selects the "All" row, so the first filter sends custodianId=-1.
            CBCustodian.SelectedValue = "-1"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as FillCustodians for security types. The -1 "All" row becomes
    ''' securityTypeId=-1 in the request.
    ''' </summary>
    Private Sub FillSecurityTypeIDs()
        Try
            Dim dt As New DataTable
            Dim newDT As New DataTable
            dt.Columns.Add("sec_Type_id")
            dt.Columns.Add("sec_Type_Desc")
            dt = Master.ObjDsAll.DtSecurity_Types.DefaultView.ToTable(True, "sec_Type_id", "sec_Type_Desc")
            dt.Rows.Add("-1", "All")
            Dim dv As New DataView(dt)
            dv.Sort = " sec_Type_id ASC"
            newDT = dv.ToTable()
            CBSecurityTypes.DataSource = newDT
            CBSecurityTypes.DisplayMember = "sec_Type_Desc"
            CBSecurityTypes.ValueMember = "sec_Type_id"
            CBSecurityTypes.SelectedValue = "-1"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs before Shown. The instruction table's columns must exist before Shown binds combMarket,
    ''' because that binding raises SelectedIndexChanged, which adds three-value rows to
    ''' MktInstructionsDT.
    ''' </summary>
    Private Sub frmMngOrderFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Format = DateTimePickerFormat.Custom
            ' The picker text is sent as-is except for spaces, so this format sets the date format
            ' the server receives. Month 3, day 5 renders its middle part as 3-05, with no leading
            ' zero on the month.
            DateTimePicker1.CustomFormat = "yyyy-M-dd"
            DateTimePicker2.Format = DateTimePickerFormat.Custom
            DateTimePicker2.CustomFormat = "yyyy-M-dd"
            FillSymbols()
            FillCustodians()
            FillSecurityTypeIDs()
            loadingCircle1.BackColor = Color.Transparent
            loadingCircle1.Color = Color.LimeGreen
            loadingCircle1.ForeColor = SystemColors.HotTrack
            loadingCircle1.InnerCircleRadius = 10
            loadingCircle1.Location = New Point(BtnFilter.Left, BtnFilter.Left - 50)
            loadingCircle1.Name = "loadingCircle1"
            loadingCircle1.NumberSpoke = 17
            loadingCircle1.OuterCircleRadius = 25
            loadingCircle1.RotationSpeed = 95
            loadingCircle1.Size = New System.Drawing.Size(56, 56)
            loadingCircle1.SpokeThickness = 4
            loadingCircle1.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.MacOSX
            loadingCircle1.TabIndex = 14
            loadingCircle1.Text = "loadingCircle"
            Application.DoEvents()
            ' The spinner is configured before it is added to the form's controls, so it appears
            ' with its final settings.
            Me.Controls.Add(loadingCircle1)
            MktInstructionsDT.Columns.Add("MktID")
            MktInstructionsDT.Columns.Add("InstId")
            MktInstructionsDT.Columns.Add("InstDesc")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Selecting the whole symbol text on focus means typing replaces it rather than appending to
    ''' it.
    ''' </summary>
    Private Sub cbSymbols_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSymbols.GotFocus
        cbSymbols.SelectAll()
    End Sub

    ''' <summary>
    ''' Pressing Enter on an empty market box restores "All Markets". BtnFilter_Click maps that text
    ''' to marketId 0, while other text goes through ModAll.GetMarketID.
    ''' </summary>
    Private Sub combMarket_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles combMarket.KeyDown
        Try
            If e.KeyCode.Equals(Keys.Enter) Then
                If combMarket.Text.Length = 0 Then combMarket.Text = "All Markets"
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub combMarket_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combMarket.Leave
        Try
            If combMarket.Text.Length = 0 Then combMarket.Text = "All Markets"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the instruction choices for the chosen market. An "All" row (-2) always comes
    ''' first. For a specific market, each row of DtMarketInstruction whose InstructionID equals the
    ''' market's ID is copied by position: items 0, 1 and 2 become MktID, InstId and InstDesc.
    ''' </summary>
    Private Sub combMarket_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combMarket.SelectedIndexChanged
        Try
            ' Clearing the existing table, instead of creating a new one, keeps the columns added
            ' in Load.
            MktInstructionsDT.Clear()
            MktInstructionsDT.Rows.Add("-2", "-2", "All")
            If combMarket.Text = "All Markets" Then
            Else
                Dim objMarket As ZalriVio.Markets
                ' combMarket has no ValueMember, so SelectedValue is the bound item itself. That
                ' is why it can be cast to ZalriVio.Markets.
                objMarket = combMarket.SelectedValue
                Dim selMarketID As String = objMarket.MarketID
                ' The market ID is placed inside quotes in a DataTable Select filter expression.
                Dim rowBrokers() As DataRow = Master.ObjDsAll.DtMarketInstruction.Select("InstructionID='" & selMarketID & "'")
                If rowBrokers.Length > 0 Then
                    For i As Integer = 0 To rowBrokers.Length - 1
                        Dim MktID As String = CStr(rowBrokers(i).Item(0))
                        Dim InstId As String = CStr(rowBrokers(i).Item(1))
                        Dim InstDesc As String = CStr(rowBrokers(i).Item(2))
                        MktInstructionsDT.Rows.Add(MktID, InstId, InstDesc)
                    Next
                End If
            End If
            ' Rebinding after each rebuild makes the combo show the new rows. InstId is the value
            ' BtnFilter_Click sends as instructionId.
            CBInstructionType.DataSource = MktInstructionsDT
            CBInstructionType.DisplayMember = "InstDesc"
            CBInstructionType.ValueMember = "InstId"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Blank or single-space text is reset to "All", which BtnFilter_Click turns into placedBy -1.
    ''' </summary>
    Private Sub combPlacedBy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combPlacedBy.Leave
        If combPlacedBy.Text = "" Or combPlacedBy.Text = " " Then combPlacedBy.Text = "All"
    End Sub

    ''' <summary>
    ''' Same reset for the associated-broker combo. Its "All" text becomes selectedBrokerUserId -1.
    ''' </summary>
    Private Sub CMAssociBroker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMAssociBroker.Leave
        If CMAssociBroker.Text = "" Or CMAssociBroker.Text = " " Then CMAssociBroker.Text = "All"
    End Sub

    ''' <summary>
    ''' Sets both the UI culture and the formatting culture of the calling thread, so later date and
    ''' number text on that thread follows the locale. It then reapplies the form's own localized
    ''' resources.
    ''' </summary>
    Private Sub ApplyLocale(ByVal locale_name As String)
        ' Change the CurrentUICulture.
        Dim new_culture As New Globalization.CultureInfo(locale_name)
        Dim resources As New System.ComponentModel.ComponentResourceManager(Me.GetType())
        Threading.Thread.CurrentThread.CurrentUICulture = new_culture
        Threading.Thread.CurrentThread.CurrentCulture = new_culture

        ' Apply the resources to the form.
        resources.ApplyResources(Me, "$this", new_culture)

        ' Load resources for the form's controls.
        Dim control_resources As New System.Resources.ResourceManager("Localized.frmMngOrderFilter", Me.GetType().Assembly)
    End Sub

    ''' <summary>
    ''' Master's manage-order datasets are initialized first because every binding below reads them.
    ''' </summary>
    Private Sub frmMngOrderFilter_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Master.initilize_Ds_For_Manage_Order()
        DTBrokersClone = Master.objTickerAllForManageOrder.DtBrokers.Clone
        DTBrokersClone = Master.objTickerAllForManageOrder.DtBrokers.Copy
        ' Binding the market list raises SelectedIndexChanged, which fills the instruction combo
        ' before its default is set below.
        combMarket.DataSource = Master.MyMarketsForManageOrder
        combMarket.DisplayMember = "MarketSymbol"
        combMarket.Text = "All Markets"

        combPlacedBy.DataSource = Master.objTickerAllForManageOrder.DtBrokers
        combPlacedBy.DisplayMember = "BName"
        combPlacedBy.ValueMember = "BrokerID"
        CMAssociBroker.DataSource = DTBrokersClone
        CMAssociBroker.DisplayMember = "BName"
        CMAssociBroker.ValueMember = "BrokerID"

        ' CBQty is set to index 1 and then to index 0 further down. The later value wins, so the
        ' default comparison is "less".
        CBQty.SelectedIndex = 1

        combMarket.SelectedText = "All Markets"
        CMAssociBroker.SelectedText = "All"
        CBInstructionType.SelectedText = "All"
        CBCustodian.SelectedValue = "-1"
        CBQty.SelectedIndex = 0
        txtQty.Text = ""
        cmoOrderType.SelectedIndex = 0
        comboSortType.SelectedIndex = 0
        combPlacedBy.SelectedText = "All"
        CBExpity.SelectedIndex = 0
        CBBasketOrders.SelectedIndex = 0
        ' The caller's values are applied last, so they override the blank customer ID and the
        ' picker's date.
        Try
            txtCutomerId.Text = Called_user_id
            DateTimePicker1.Value = Called_Start_Date
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Converts each control's state into the string codes held in the form fields, then starts
    ''' BKGetData, whose DoWork builds the request from those fields. The click performs no network
    ''' work itself.
    ''' </summary>
    Private Sub BtnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFilter.Click

        ' Removes spaces from the formatted picker text. With the yyyy-M-dd format there are none,
        ' but the step keeps any stray spaces out of the URL.
        startDate = DateTimePicker1.Text.Replace(" ", "")
        endDate = DateTimePicker2.Text.Replace(" ", "")
        If comboSortType.Text = "Descending" Then
            sortType = "2"
        Else
            sortType = "0"
        End If

        ' All or blank gives 0, Buy gives 1 and Sell gives -1. Any other text leaves orderType as
        ' it was after the previous click.
        If cmoOrderType.Text = "All" Or cmoOrderType.Text = "" Or cmoOrderType.Text = " " Then
            orderType = "0"
        Else
            If cmoOrderType.Text = "Buy" Then
                orderType = "1"
            Else
                If cmoOrderType.Text = "Sell" Then orderType = "-1"
            End If
        End If

        If combMarket.Text = "All Markets" Then
            marketId = "0"
        Else
            ' A specific market is resolved from its displayed symbol text to an ID through
            ' ModAll.GetMarketID.
            marketId = ModAll.GetMarketID(combMarket.Text).ToString
        End If
        ' Cleared on every click, so subUserIdId= is sent with no value.
        subUserIdId = ""
        customerId = txtCutomerId.Text
        orderId = txtOrderID.Text
        If CMAssociBroker.Text = "All" Then
            selectedBrokerUserId = "-1"
        Else
            ' SelectedValue is the BrokerID column of DTBrokersClone.
            selectedBrokerUserId = CMAssociBroker.SelectedValue
        End If
        If combPlacedBy.Text = "All" Then
            placedBy = "-1"
        Else
            placedBy = combPlacedBy.SelectedValue
        End If
        tickerSymbol = cbSymbols.Text
        ' Each status check box becomes "1" when checked and "0" when not.
        If chkPending.Checked = True Then
            pendingOrder = "1"
        Else
            pendingOrder = "0"
        End If
        If chkSuspended.Checked = True Then
            suspendedOrder = "1"
        Else
            suspendedOrder = "0"
        End If
        If chkCancelled.Checked = True Then
            cancelledOrder = "1"
        Else
            cancelledOrder = "0"
        End If

        If chkRejected.Checked = True Then
            rejectedOrder = "1"
        Else
            rejectedOrder = "0"
        End If
        If chkExpired.Checked = True Then
            expiredOrder = "1"
        Else
            expiredOrder = "0"
        End If
        If chkCompleted.Checked = True Then
            completedOrder = "1"
        Else
            completedOrder = "0"
        End If

        ' Fixed at "0" on every click. No control feeds it.
        completedQtyOrder = "0"
        If chkAllPending.Checked = True Then
            allPendingOrder = "1"
        Else
            allPendingOrder = "0"
        End If

        If chkAllSuspended.Checked = True Then
            allSuspendedOrder = "1"
        Else
            allSuspendedOrder = "0"
        End If

        If chkLimitToMargin.Checked = True Then
            marginEnabledOnly = "1"
        Else
            marginEnabledOnly = "0"
        End If

        ' Maps the expiry text to its code, from -1 for All up to 6 for Good Till Date. Text
        ' matching no case leaves the previous expiryId.
        Select Case CBExpity.Text
            Case = "All"
                expiryId = "-1"
            Case = "Day"
                expiryId = "0"
            Case = "Good Ttill Cancel"
                expiryId = "1"
            Case = "At The Opening"
                expiryId = "2"
            Case = "Immediate or Cancel"
                expiryId = "3"
            Case = "Fill or Kill"
                expiryId = "4"
            Case = "Good Till Crossing"
                expiryId = "5"
            Case = "Good Till Date"
                expiryId = "6"
        End Select

        ' Index 0 (all) sends -1, index 1 sends 0 and index 2 sends 1.
        Select Case CBBasketOrders.SelectedIndex
            Case = 0
                isBasketOrder = "-1"
            Case = 1
                isBasketOrder = "0"
            Case = 2
                isBasketOrder = "1"
        End Select

        ' The InstId of the selected instruction row, so the "All" row gives -2.
        instructionId = CBInstructionType.SelectedValue.ToString.Trim
        custodianId = CBCustodian.SelectedValue.ToString.Trim

        Select Case CBQty.SelectedIndex
            Case = 0
                Compare = "less"
            Case = 1
                Compare = "greater"
            Case = 2
                Compare = "equal"
        End Select
        ' Val reads the leading number, so "12abc" gives 12 and the text is kept as typed. "abc"
        ' or "0.0" gives 0 and is blanked, so no quantity value is sent.
        Qty = txtQty.Text.Trim
        Try
            If Val(Qty) = 0 Then
                Qty = ""
            End If
        Catch ex As Exception
            Qty = ""
        End Try
        If ChkShowOrdersPL.Checked Then
            showPl = "1"
        Else
            showPl = "0"
        End If

        If ChkModified.Checked Then
            IsModified = "1"
        Else
            IsModified = "0"
        End If
        ' Read from the selected row's sec_Type_id, with -1 for All.
        SecurityTypeID = CBSecurityTypes.SelectedValue.ToString
        ' Every field the request needs is set before the worker starts.
        BKGetData.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Keeps startDate in step with the picker. BtnFilter_Click overwrites it again with the spaces
    ''' removed.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        startDate = DateTimePicker1.Text
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        endDate = DateTimePicker2.Text
    End Sub

    ''' <summary>
    ''' Opens the search dialog modally, tagged with a Caller name. On OK it copies the user ID the
    ''' dialog left in Master into the customer box.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        Dim objSearch As New frmSearch

        objSearch.StartPosition = FormStartPosition.CenterScreen
        objSearch.Caller = "WebManageOrderFilter"
        Dim res As DialogResult = objSearch.ShowDialog

        If res = DialogResult.OK Then
            txtCutomerId.Text = Master.SelectedUIDForWebMngOrder
        End If
    End Sub

    Private Sub cmoOrderType_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmoOrderType.Leave
        If cmoOrderType.Text = "" Or cmoOrderType.Text = " " Then cmoOrderType.Text = "All"
    End Sub

    ''' <summary>
    ''' Public and callable from any thread. Off the UI thread it uses Invoke, which blocks the
    ''' caller until the binding is done. It does nothing once Master reports closed. It binds
    ''' Master.DtSymbols and hides the first column, and logs errors instead of throwing them.
    ''' </summary>
    Public Sub FillSymbols()
        If Master.isClosed Then Exit Sub

        If cbSymbols.InvokeRequired Then
            cbSymbols.Invoke(New Definitions.GeneralDelegate(AddressOf FillSymbols))
        Else
            Try
                ' Updates, layout and row synchronization are suspended while the data source
                ' changes and resumed in reverse order afterwards, so the grid does not redraw for
                ' each row.
                cbSymbols.BeginUpdate()
                cbSymbols.SuspendLayout()
                cbSymbols.SuspendRowSynchronization()
                SyncLock cbSymbols
                    cbSymbols.DataSource = Master.DtSymbols
                    cbSymbols.DisplayLayout.Bands(0).Columns(0).Hidden = True
                End SyncLock

                cbSymbols.Enabled = True
                cbSymbols.ResumeLayout()
                cbSymbols.ResumeRowSynchronization()
                cbSymbols.EndUpdate()
            Catch ex As Exception
                Master.Logger("Console : attache  symbols  ", Now, ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs first on the worker thread. Because the browser is a UI control, that run only posts
    ''' this same method to the UI thread with the same arguments and returns. The second run, on
    ''' the UI thread, sets the cookie, builds the URL and navigates.
    ''' </summary>
    Private Sub BKGetData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BKGetData.DoWork

        If ExtendedWebBrowser1.InvokeRequired Then
            ExtendedWebBrowser1.BeginInvoke(New GetData(AddressOf BKGetData_DoWork), sender, e)
        Else
            Dim hostname As String = Master.ServerPath
            ' The PHPSESSID cookie is set for the server host before Navigate, so the browser's
            ' request carries the NORVARELExtream.PHPSK session value.
            RPCmethods.InternetSetCookie(hostname, "PHPSESSID", NORVARELExtream.PHPSK)

            Dim strNavigate2 As String
            Dim strNavigate3 As String


            strNavigate2 = Master.ServerPath.ToString + "/brokers/manage_orders_view.php?tickerSymbol=" + tickerSymbol + _
                          "&timeStamp=" + timeStamp + "&startDate=" + startDate + "&endDate=" + endDate + "&sortType=" + sortType + _
                          "&orderType=" + orderType + "&pendingOrder=" + pendingOrder + "&suspendedOrder=" + suspendedOrder + "&cancelledOrder=" + cancelledOrder + _
                          "&rejectedOrder=" + rejectedOrder + "&expiredOrder=" + expiredOrder + "&completedOrder=" + completedOrder + _
                          "&completedQtyOrder=" + completedQtyOrder + "&allPendingOrder=" + allPendingOrder + "&allSuspendedOrder=" + allSuspendedOrder + "&marketId=" + _
                          marketId + "&subUserIdId=" + subUserIdId + "&customerId=" + customerId + "&selectedBrokerUserId=" + selectedBrokerUserId + _
                          "&placedBy=" + placedBy + "&orderId=" + orderId + "&pageNumber=0&rowLimit=" + rowLimit + "&marginEnabledOnly=" + marginEnabledOnly + "&fromDesktop=1"

            ' Only the free-text values (symbol, customer ID, order ID) go through
            ' Uri.EscapeDataString, with Nothing turned into an empty string first. For example, a
            ' symbol "A&B" becomes "A%26B" and cannot start a new parameter. The other values are
            ' codes chosen by BtnFilter_Click.
            strNavigate3 = Master.ServerPath.ToString + "/brokers/manage_orders_main.php?tickerSymbol=" + Uri.EscapeDataString(If(tickerSymbol, "")) + _
                         "&timeStamp=" + timeStamp + "&startDate=" + startDate + "&endDate=" + endDate + "&sortType=" + sortType + _
                         "&orderType=" + orderType + "&expiryId=" + expiryId + "&pendingOrder=" + pendingOrder + "&suspendedOrder=" + suspendedOrder + "&cancelledOrder=" + cancelledOrder + _
                         "&rejectedOrder=" + rejectedOrder + "&expiredOrder=" + expiredOrder + "&completedOrder=" + completedOrder + _
                         "&completedQtyOrder=" + completedQtyOrder + "&allPendingOrder=" + allPendingOrder + "&allSuspendedOrder=" + allSuspendedOrder + "&marketId=" + _
                         marketId + "&subUserIdId=" + subUserIdId + "&customerId=" + Uri.EscapeDataString(If(customerId, "")) + "&selectedBrokerUserId=" + selectedBrokerUserId + _
                         "&placedBy=" + placedBy + "&orderId=" + Uri.EscapeDataString(If(orderId, "")) + "&pageNumber=" + pageNumber + "&rowLimit=0&marginEnabledOnly=" + _
                         marginEnabledOnly + "&instructionId=" + instructionId + "&custodianId=" + custodianId + "&isBasketOrder=" + isBasketOrder + _
                         "&compare=" + Compare + "&qty=" + Qty + "&showPl=" + showPl + "&isModified=" + IsModified + "&fromDesktop=1&isMobileAppOrder=-1&securityTypeId=" + SecurityTypeID

            ' Navigate returns at once. The page loads inside the embedded browser.
            ExtendedWebBrowser1.Navigate(strNavigate3)
        End If


    End Sub

    ''' <summary>
    ''' Cancels the browser's default new window and hands the URL to a separate exBrowser instance,
    ''' with script errors suppressed.
    ''' </summary>
    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As exBrowser.WebBrowserNewWindowExtendedEventArgs) Handles ExtendedWebBrowser1.NewWindow
        Dim w As New exBrowser
        w.ScriptErrorsSuppressed = True
        w.Navigate2(e.Url)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Order-history links open in a sized, titled FrmOutofMDI. Any other popup opens in a plain
    ''' FrmOutofMDI. The Binary compare makes the order_history.php match case-sensitive, overriding
    ''' Option Compare Text.
    ''' </summary>
    Private Sub webBrowser1_StartNewWindow(ByVal sender As Object, ByVal e As ExtendedWebBrowser2.BrowserExtendedNavigatingEventArgs) Handles ExtendedWebBrowser1.StartNewWindow

        If InStr(e.Url.AbsoluteUri, "order_history.php", CompareMethod.Binary) > 0 Then

            ' The order ID is taken as the value of the second &-separated part. For
            ' "...order_history.php?win=1&orderId=55", temp(1) is "orderId=55", so Str is "55".
            Dim temp() As String = e.Url.AbsoluteUri.Split("&")
            Dim temp2() As String = temp(1).Split("=")
            Dim Str As String = temp2(1)

            Dim objNewDialog As FrmOutofMDI = New FrmOutofMDI
            objNewDialog.Size = New Size(1040, 420)
            objNewDialog.StartPosition = FormStartPosition.CenterScreen
            ' Master.Lang 0 gives the English title. Any other value gives the Arabic title.
            If Master.Lang = 0 Then
                objNewDialog.Text = " Order History "
            Else
                objNewDialog.Text = " تاريخ الطلب "
            End If
            objNewDialog.Show()
            ' Brokers get the brokers' history page. Other user types get the clients' page with
            ' its header, menu, breadcrumbs and spacing turned off through the display flags.
            If Master.UserType = "broker" Then
                objNewDialog.webBrowser1.Navigate(Master.ServerPath & "/brokers/order_history.php?win=1&orderId=" & Str)
            Else
                objNewDialog.webBrowser1.Navigate(Master.ServerPath & "/Clients/order_history.php?orderId=" & Str & "&displayHeader=0&displayMenu=0&displayBreadCrumbs=0&displaySpace=0")
            End If

            ' Cancelling stops the browser from also opening its own window for the link.
            e.Cancel = True
        Else
            Dim objNewDialog As FrmOutofMDI = New FrmOutofMDI
            objNewDialog.webBrowser1.ScriptErrorsSuppressed = True
            objNewDialog.StartPosition = FormStartPosition.CenterScreen
            objNewDialog.Show()
            objNewDialog.webBrowser1.Navigate(e.Url)
            e.Cancel = True
        End If

    End Sub

    Private Sub CBInstructionType_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBInstructionType.Leave
        If CBInstructionType.Text = "" Or CBInstructionType.Text = " " Then CBInstructionType.Text = "All"
    End Sub

    Private Sub CBCustodian_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBCustodian.Leave
        If CBCustodian.Text = "" Or CBCustodian.Text = " " Then CBCustodian.Text = "All"
    End Sub

    Private Sub CBExpity_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBExpity.Leave
        If CBExpity.Text = "" Or CBExpity.Text = " " Then CBExpity.Text = "All"
    End Sub

    Private Sub CBBasketOrders_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBBasketOrders.Leave
        If CBBasketOrders.Text = "" Or CBBasketOrders.Text = " " Then CBBasketOrders.Text = "All"
    End Sub

    ''' <summary>
    ''' Forces left-to-right entry so typed digits keep their order in the quantity box.
    ''' </summary>
    Private Sub txtQty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.Enter
        Try
            txtQty.RightToLeft = Windows.Forms.RightToLeft.No
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.GotFocus
        txtQty.SelectAll()
    End Sub

    ''' <summary>
    ''' Backspace (8) and '.' (46) pass through. Any other character outside "0" to "9" is marked
    ''' handled and dropped; for example, typing "a" leaves the box unchanged.
    ''' </summary>
    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        Dim keyAscii As Integer = Asc(e.KeyChar)
        Select Case keyAscii
            Case 8, 46
            Case Else
                If UCase(Chr(keyAscii)) > "9" Or UCase(Chr(keyAscii)) < "0" Then
                    If e.KeyChar = Keys.Decimal.ToString Then Exit Sub
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Blank or zero quantities are cleared on leaving, matching what BtnFilter_Click sends for
    ''' them.
    ''' </summary>
    Private Sub txtQty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.Leave
        If txtQty.Text = "" Or txtQty.Text = " " Or Val(txtQty.Text) = 0 Then txtQty.Text = ""
    End Sub

    ''' <summary>
    ''' Blank text resets the combo to its first row instead of writing text, so SelectedValue stays
    ''' a bound row.
    ''' </summary>
    Private Sub CBSecurityTypes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBSecurityTypes.Leave
        If CBSecurityTypes.Text = "" Or CBSecurityTypes.Text = " " Then CBSecurityTypes.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' BtnFilter_Click runs on the form's UI thread here, with Nothing as EventArgs. Any exception
    ''' it throws is caught and dropped.
    ''' </summary>
    Public Async Sub SubmitFormCalled()
        Try
            ' Invoke is synchronous, so the caller waits until the click handler has copied the
            ' controls into the fields and started the worker.
            Me.Invoke(New Action(Sub()
                                     BtnFilter_Click(BtnFilter, Nothing)
                                 End Sub))
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
