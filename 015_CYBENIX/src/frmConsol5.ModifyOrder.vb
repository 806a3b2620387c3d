' Sets up the order-entry form to edit an existing order, and adds helpers for window stacking,
' the user-ID box and default picks in several lookup combos. ModifyOrder sets the buy or sell
' mode from the localized side label and loads the stored order settings through Master. It then
' fills quantity, price and stop price, locks the identity fields, selects the symbol and
' custodian, and works out the expiry date and validity. Most steps sit in their own Try blocks,
' so one failing step does not stop the rest. Helpers called from other threads repost themselves
' to the UI thread, and the isclosed flag makes most entry points return at once after the form is
' closed.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Threading
Imports Telerik.WinControls
Imports Telerik.WinControls.UI


Namespace CYBENIX
Partial Public Class frmConsol5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The isMKtprice argument is overwritten from the price text, and ExpiryID is replaced by the
    ''' stored settings when they load, so the caller's values for both can be ignored.
    ''' </summary>
    Public Sub ModifyOrder(ByVal OrderId As String, ByVal buysello As String, ByVal symbol As String, ByVal qty As String, ByVal price As String, ByVal isMKtprice As Boolean, ByVal username As String, ByVal subusername As String, ByVal TheMkt As String, ByVal DaysToExpiry As String, ByVal orderDate As Date, Optional ByVal xCustodian As String = "", Optional ByVal ExpiryID As String = "")

        If isclosed Then Exit Sub
        Try
            Try
                SelectedOrderID = OrderId
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try


        ' This is provisional; OrderSettings(9) replaces it when the stored settings are
        ' available.
        myorderDate = orderDate
        Dim subID As String
        Dim ExpiryAsString As String
        Try
            ' In English, any label other than "Buy" (case-insensitive under Option Compare Text)
            ' counts as a sell, and BuySell becomes 2. Other languages compare against the Arabic
            ' label instead.
            If Master.Lang = Charting.Language.en_US Then
                If buysello = "Buy" Then
                    setBuyMode()
                    BuySell = 1
                Else
                    setSellMode()
                    BuySell = 2
                End If
            Else
                If buysello = "شراء" Then
                    setBuyMode()
                    BuySell = 1
                Else
                    setSellMode()
                    BuySell = 2
                End If
            End If
            Try
                Switch.Visible = False
            Catch ex As Exception

            End Try
            PictureBox1.Enabled = False
            Dim OrderSettingsString As String
            Try
                ' Removing before adding keeps exactly one subscription, even if ModifyOrder runs
                ' more than once on the same form.
                RemoveHandler Master.objMasterAPIConnection.OrderqtyisChanged, AddressOf OrderQtyChanged
                AddHandler Master.objMasterAPIConnection.OrderqtyisChanged, AddressOf OrderQtyChanged
            Catch ex As Exception

            End Try

            ' The market flag comes from the price text, so "mkt" or "MKT" both mean a market
            ' order.
            If price.ToUpper = "MKT" Then
                isMKtprice = True
            Else
                isMKtprice = False
            End If


            If Master.Lang = Charting.Language.en_US Then
                Me.Text = "Modify -" & OrderId
            Else
                Me.Text = "تعديل-" & OrderId
            End If
            txtUName.Enabled = False
            Try
                ' The result is either "-1" or a pipe-delimited list: index 1 is the custodian, 2
                ' the expiry ID, 8 the stop price and 9 the order date. On "-1", OrderSettings
                ' keeps its earlier value, which may be Nothing, and each read below then fails
                ' inside its own Try.
                OrderSettingsString = Master.GetOrderListSettings(OrderId)
                If Not OrderSettingsString = "-1" Then
                    OrderSettings = OrderSettingsString.Split("|")
                End If
                Try
                    myorderDate = OrderSettings(9)

                Catch ex As Exception

                End Try
                Try
                    ExpiryID = OrderSettings(2)
                Catch ex As Exception

                End Try
            Catch ex As Exception

            End Try
            Try
                ' Val gives 0 for "0" or non-numeric text, so only a positive stop price fills the
                ' box.
                If Val(OrderSettings(8)) > 0 Then
                    txtStopPrice.Text = OrderSettings(8)
                End If
            Catch ex As Exception

            End Try


            cbSymbols.Enabled = False
            ' Thousands separators are stripped, so "1,500" becomes "1500".
            txtqty.Text = qty.Replace(",", "")
            If isMKtprice Then
                chkMarketValue.Checked = True
            Else
                txtPrice.Text = price.Replace(",", "")
            End If

            ' The value is calculated first, then DoComm starts on a background thread that this
            ' method does not wait for.
            Try
                CalculateValue()
                Dim t As New Thread(AddressOf DoComm)
                t.Start()
            Catch ex As Exception

            End Try
            cboOrders.Enabled = False

            ' Client users are locked to their own account. For other user types the user combo is
            ' left unchanged.
            If Master.UserType = "client" Then
                cboUsers.Items.Add(username)
                cboUsers.Text = username
                cboUsers.Enabled = False
                cboInst.Enabled = True
                cbValidity.Enabled = True
                cboDays.Enabled = True
                txtmax.Enabled = False
                txtmin.Enabled = False
            Else

            End If
            isModifying = True
            marketid = GetMarketID(TheMkt)
            ' SelectedTID is used by SearchForID below and by the chart cleanup in the outer
            ' Catch.
            SelectedTID = GetTickerID(symbol, 1, TheMkt)
            ordID = OrderId
            txtqty.Focus()
            Master.isNotModifyEnabled = True


            Try
                ' The symbol text is pushed in with change handling disabled, so it does not
                ' trigger its own selection. The popup is then closed and the row is found by
                ' ticker ID. DoEvents lets the picker finish before the row-selected and leave
                ' handlers run with Nothing arguments.
                cbSymbols.disablechange()
                cbSymbols.UltraTextEditor1.SelectedText = symbol
                cbSymbols.DoFilter()
                cbSymbols.enablechange()
                cbSymbols.StopTimer()
                cbSymbols.ClosePopup()

                cbSymbols.SearchForID(SelectedTID)
                Application.DoEvents()
                Try
                    cbSymbols_RowSelected(Nothing, Nothing)
                Catch ex As Exception
                    Master.Logger("Show TradeStation  ", Now, ex.ToString)
                End Try

                ' Both branches run the leave handler. The only difference is that a Nothing
                ' symbol falls back to myselectedS.
                If IsNothing(symbol) Then
                    symbol = myselectedS
                    Try
                        cbSymbols_Leave(Nothing, Nothing)
                    Catch ex As Exception
                    End Try

                Else
                    Try
                        cbSymbols_Leave(Nothing, Nothing)
                    Catch ex As Exception
                    End Try

                End If

                ' This scans the first column for the stored custodian and stops at the first
                ' match. No match leaves the current selection as it is.
                If Not OrderSettings(1) = "" Then
                    If CboCustodian.Rows.Count > 0 Then
                        For x As Integer = 0 To CboCustodian.Rows.Count - 1
                            If CboCustodian.Rows(x).Cells(0).Value = OrderSettings(1) Then
                                CboCustodian.SelectedRow = CboCustodian.Rows(x)
                                Exit For
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception

            End Try
            txtUName.Enabled = False
            cbosub.Enabled = False

            Dim xDate As Date
            Try
                xDate = Now()

                If isModifying Then
                    xDate = myorderDate
                End If
                Try
                    ' The picker allows dates from ten minutes ago to the end of the current year.
                    ' An order placed on day D with DaysToExpiry "3" shows D+3. A date outside
                    ' that range, or non-numeric text, throws here and the error is swallowed.
                    cboDays.MinDate = Now.AddMinutes(-10)
                    cboDays.MaxDate = New Date(Now.Year, 12, 31)
                    cboDays.Value = orderDate.AddDays(DaysToExpiry).Date
                Catch ex As Exception

                End Try
            Catch ex As Exception

            End Try
            ExpiryAsString = "W " & Format(CDate(orderDate.AddDays(DaysToExpiry)), "dd-MM-yyyy")
            Try
                ' Expiry ID "100" switches validity to Good Till Time. The default time is one
                ' hour past now, shifted by Master.DiffTime minutes. For example, a display of
                ' "14:30" gets a Tag of "14:30:00".
                If ExpiryID = "100" Then
                    Dim xtime As String = Now().AddMinutes(Master.DiffTime).AddHours(1).ToString("HH:mm")

                    cbValidity.Enabled = True
                    cbValidity.Text = "Good Till Time"
                    lblTime.Visible = True
                    lblTime.Text = xtime
                    lblTime.Tag = xtime & ":00"
                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' The failure is logged, instrument, validity and limit fields are locked, and modify
            ' mode is cleared. If the edit came from the chart and no failure reply was sent yet,
            ' Master removes the shadow order (argument 3).
            Master.Logger("TradeStation: ModifyOrder() ", Now(), ex.ToString)
            cboInst.Enabled = False
            cbValidity.Enabled = False

            txtmax.Enabled = False
            txtmin.Enabled = False
            Master.isNotModifyEnabled = False
            If CalledFromChartToModify Then
                If Not RepliedFailModifyToChart Then
                    Master.RemoveShadowOrderFromChart(SelectedTID, OrderIDx, PriceX, Qtyx, TradeTypex, selectedUser, 3)
                End If
            End If
        Finally
            ' This runs on both success and failure, so the user-ID box always ends up disabled.
            txtUName.Enabled = False
        End Try


    End Sub
    ''' <summary>
    ''' Called off the UI thread, this reposts itself with BeginInvoke and returns at once, so
    ''' TopMost changes later on the UI thread.
    ''' </summary>
    Public Sub SetBack()
        If isclosed Then Exit Sub
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf SetBack), New Object() {})
            Exit Sub
        End If

        Me.TopMost = False
    End Sub
    ''' <summary>
    ''' Same marshalling as SetBack, but it raises the form above other windows.
    ''' </summary>
    Public Sub SetFront()
        If isclosed Then Exit Sub
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf SetFront), New Object() {})
            Exit Sub
        End If

        Me.TopMost = True
    End Sub
    ''' <summary>
    ''' Selecting the whole text means the next keystroke replaces it.
    ''' </summary>
    Public Sub onMEnter(ByVal txt As Infragistics.Win.UltraWinEditors.UltraTextEditor)
        If isclosed Then Exit Sub
        txt.SelectionStart = 0
        txt.SelectionLength = txt.TextLength
        FirstRun = False

    End Sub
    Private Sub txtUName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUName.Enter
        If isclosed Then Exit Sub
        ' Clearing AcceptButton stops Enter in this box from firing the form's default button,
        ' leaving Enter to the KeyDown handler.
        Me.AcceptButton = Nothing
        test = False

        ' Posting through BeginInvoke makes the select-all run after the Enter event has finished.
        Dim RunMe As New runtxt(AddressOf onMEnter)
        txtUName.BeginInvoke(RunMe, New Object() {txtUName})
    End Sub
    Private Sub txtUName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUName.GotFocus
        SetLang()
    End Sub


    ''' <summary>
    ''' Escape closes the form. F12 opens the search unfiltered. Enter on a positive number moves to
    ''' the next field, and on anything else it opens the search prefilled with the typed text.
    ''' </summary>
    Private Sub txtUName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUName.KeyDown
        If isclosed Then Exit Sub
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        If e.KeyData = Keys.F12 Then
            ' TopMost is dropped so the modal search can appear in front, then restored after it
            ' closes.
            Me.TopMost = False
            Dim myForm As New frmSearch

            myForm.StartPosition = FormStartPosition.CenterScreen
            If myForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' On OK, the ID picked in the search is copied in and the leave handler runs as if
                ' focus had left the box.
                txtUName.Text = Master.lastselectedUserID
                txtUName_Leave(Nothing, Nothing)
            End If
            Me.TopMost = True
            e.Handled = True
        ElseIf e.KeyData = Keys.Enter Then
            If Val(txtUName.Text) > 0 Then
                SendKeys.Send("{TAB}")
                e.Handled = True
            Else
                Me.TopMost = False
                Dim myForm As New frmSearch
                myForm.StartPosition = FormStartPosition.CenterScreen
                myForm.isCalled = True
                myForm.SearchedText = txtUName.Text
                myForm.TopMost = True
                myForm.StartPosition = FormStartPosition.CenterScreen
                If myForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtUName.Text = Master.lastselectedUserID
                    txtUName_Leave(Nothing, Nothing)
                End If
                Me.TopMost = True
                e.Handled = True
            End If

        End If

    End Sub


    Private Sub txtUName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUName.KeyPress
        If isclosed Then Exit Sub
        Dim cmdset As String = "0123456789mMة"

        ' A typed "ة" is turned into "m" before it reaches the box.
        If CStr(e.KeyChar) = "ة" Then
            e.KeyChar = "m"
        End If
        If e.KeyChar = Chr(Keys.Back) Then

        Else
            If e.KeyChar = Chr(Keys.Tab) Then

            Else

            End If
        End If


    End Sub
    Private Sub txtUName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUName.KeyUp
        If isclosed Then Exit Sub
        Try
            If e.KeyCode = Keys.Enter Then


                e.Handled = False
                e.Handled = False
                ' Releasing Enter resets the search flag.
                search = False

            End If
        Catch ex As Exception
            Master.Logger("TradeStation: TxtName Search Function   ", Now, ex.Message)
        End Try

    End Sub
    Public Sub changeID(ByVal id As String)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New GeneralDelegate2(AddressOf changeID), New Object() {id})
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Invoke is synchronous, so a background caller waits until the selection is made. An empty
    ''' table leaves the combo untouched.
    ''' </summary>
    Public Sub SetCboNin()
        If cboNIN.InvokeRequired Then
            cboNIN.Invoke(New GeneralDelegate(AddressOf SetCboNin))
            Exit Sub
        End If
        Try

            If MyNins._DsNins.Rows.Count > 0 Then
                cboNIN.SelectedRow = cboNIN.Rows(0)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as SetCboNin, driven by the DsCnumber table.
    ''' </summary>
    Public Sub SetCboCnum()
        If cboCnum.InvokeRequired Then
            cboCnum.Invoke(New GeneralDelegate(AddressOf SetCboCnum))
            Exit Sub
        End If
        Try

            If MyNins.DsCnumber.Rows.Count > 0 Then
                cboCnum.SelectedRow = cboCnum.Rows(0)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as SetCboNin, driven by the DsGroups table.
    ''' </summary>
    Public Sub SetCboGroup()
        If cboGroupG.InvokeRequired Then
            cboGroupG.Invoke(New GeneralDelegate(AddressOf SetCboGroup))
            Exit Sub
        End If
        Try

            If MyNins.DsGroups.Rows.Count > 0 Then
                cboGroupG.SelectedRow = cboGroupG.Rows(0)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as SetCboNin, driven by the DsPhone table.
    ''' </summary>
    Public Sub SetCboPhone()
        If cboPhone.InvokeRequired Then
            cboPhone.Invoke(New GeneralDelegate(AddressOf SetCboPhone))
            Exit Sub
        End If
        Try

            If MyNins.DsPhone.Rows.Count > 0 Then
                cboPhone.SelectedRow = cboPhone.Rows(0)
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
